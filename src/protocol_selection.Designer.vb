Partial Class protocol_selection
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboNet As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(protocol_selection))
        Me.comboNet = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnGo = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'comboNet
        '
        Me.comboNet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboNet.Location = New System.Drawing.Point(9, 57)
        Me.comboNet.Name = "comboNet"
        Me.comboNet.Size = New System.Drawing.Size(328, 21)
        Me.comboNet.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(328, 40)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Обнаружено, что на компьютере в данный момент активно более одного сетевого подкл" & _
            "ючения. Пожалуйста, выберите подключение, данные которого надо собрать."
        '
        'btnGo
        '
        Me.btnGo.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnGo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGo.Location = New System.Drawing.Point(136, 87)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.TabIndex = 0
        Me.btnGo.Text = "OK"
        '
        'protocol_selection
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(346, 117)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnGo, Me.Label1, Me.comboNet})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "protocol_selection"
        Me.Text = "Выбор подключения для сбора данных"
        Me.ResumeLayout(False)

    End Sub

End Class
