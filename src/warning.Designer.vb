<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class warning
    Inherits System.Windows.Forms.Form

    'Форма переопределяет метод Dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lbTxtWarning As System.Windows.Forms.Label

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Можно изменять с помощью конструктора форм Windows Form.  
    'Не изменяйте с помощью редактора исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lbTxtWarning = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'lbTxtWarning
        '
        Me.lbTxtWarning.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbTxtWarning.Location = New System.Drawing.Point(0, 0)
        Me.lbTxtWarning.Name = "lbTxtWarning"
        Me.lbTxtWarning.Size = New System.Drawing.Size(234, 68)
        Me.lbTxtWarning.TabIndex = 0
        '
        'warning
        '
        Me.BackColor = System.Drawing.Color.Ivory
        Me.ClientSize = New System.Drawing.Size(234, 68)
        Me.Controls.Add(Me.lbTxtWarning)
        Me.Name = "warning"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Предупреждение..."
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
End Class
