Partial Class about
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbAppName As System.Windows.Forms.Label
    Friend WithEvents lnkAuthor As System.Windows.Forms.LinkLabel
    Friend WithEvents lbAppVer As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbCprt As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lbAppName = New System.Windows.Forms.Label
        Me.lbAppVer = New System.Windows.Forms.Label
        Me.lnkAuthor = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.lbCprt = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.lbAppName.Location = New System.Drawing.Point(64, 8)
        Me.lbAppName.Size = New System.Drawing.Size(224, 16)
        Me.lbAppVer.Location = New System.Drawing.Point(64, 28)
        Me.lbAppVer.Size = New System.Drawing.Size(224, 16)
        Me.lnkAuthor.Location = New System.Drawing.Point(64, 52)
        Me.lnkAuthor.Size = New System.Drawing.Size(224, 16)
        Me.lnkAuthor.Text = "author@mail.example"
        Me.LinkLabel1.Location = New System.Drawing.Point(64, 72)
        Me.LinkLabel1.Size = New System.Drawing.Size(224, 16)
        Me.LinkLabel1.Text = "http://site.example/programs/"
        Me.lbCprt.Location = New System.Drawing.Point(64, 96)
        Me.lbCprt.Size = New System.Drawing.Size(224, 16)
        Me.lbCprt.Text = "© Автор программы."
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Location = New System.Drawing.Point(112, 124)
        Me.btnClose.Size = New System.Drawing.Size(72, 24)
        Me.btnClose.Text = "Закрыть"
        Me.AcceptButton = Me.btnClose
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(296, 158)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.lbAppName, Me.lbAppVer, Me.lnkAuthor, Me.LinkLabel1, Me.lbCprt, Me.btnClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "О программе"
        Me.ResumeLayout(False)
    End Sub
End Class
