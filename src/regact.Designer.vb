Partial Class regact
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnCount As System.Windows.Forms.Button
    Friend WithEvents lbToolTip As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lbLL As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btr As System.Windows.Forms.Button
    Friend WithEvents lnkAuthor As System.Windows.Forms.LinkLabel
    Friend WithEvents txEnc As System.Windows.Forms.TextBox
    Friend WithEvents strCode As System.Windows.Forms.TextBox
    Friend WithEvents strUserName As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.strUserName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txEnc = New System.Windows.Forms.TextBox
        Me.lbToolTip = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.strCode = New System.Windows.Forms.TextBox
        Me.btr = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbLL = New System.Windows.Forms.Label
        Me.lnkAuthor = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.btnCount = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.Label4.Location = New System.Drawing.Point(64, 8)
        Me.Label4.Size = New System.Drawing.Size(320, 48)
        Me.Label4.Text = "Это незарегистрированная копия программы. Отправьте код запроса автору, чтобы получить регистрационный код."
        Me.Label1.Location = New System.Drawing.Point(8, 68)
        Me.Label1.Size = New System.Drawing.Size(136, 16)
        Me.Label1.Text = "Имя пользователя:"
        Me.strUserName.Location = New System.Drawing.Point(144, 64)
        Me.strUserName.Size = New System.Drawing.Size(240, 21)
        Me.Label2.Location = New System.Drawing.Point(8, 96)
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.Text = "Код запроса:"
        Me.txEnc.Location = New System.Drawing.Point(144, 92)
        Me.txEnc.Multiline = True
        Me.txEnc.ReadOnly = True
        Me.txEnc.Size = New System.Drawing.Size(240, 56)
        Me.lbToolTip.Location = New System.Drawing.Point(8, 116)
        Me.lbToolTip.Size = New System.Drawing.Size(136, 32)
        Me.lbToolTip.Text = "Код уже скопирован в буфер обмена"
        Me.lbToolTip.Visible = False
        Me.Label3.Location = New System.Drawing.Point(8, 160)
        Me.Label3.Size = New System.Drawing.Size(136, 16)
        Me.Label3.Text = "Регистрационный код:"
        Me.strCode.Location = New System.Drawing.Point(144, 156)
        Me.strCode.Size = New System.Drawing.Size(240, 21)
        Me.btr.Enabled = False
        Me.btr.Location = New System.Drawing.Point(264, 184)
        Me.btr.Size = New System.Drawing.Size(120, 24)
        Me.btr.Text = "Зарегистрировать"
        Me.Label5.Location = New System.Drawing.Point(8, 190)
        Me.Label5.Size = New System.Drawing.Size(136, 16)
        Me.Label5.Text = "Осталось запусков:"
        Me.lbLL.Location = New System.Drawing.Point(144, 190)
        Me.lbLL.Size = New System.Drawing.Size(96, 16)
        Me.lnkAuthor.Location = New System.Drawing.Point(8, 218)
        Me.lnkAuthor.Size = New System.Drawing.Size(184, 16)
        Me.lnkAuthor.Text = "support@shareware.example"
        Me.LinkLabel2.Location = New System.Drawing.Point(200, 218)
        Me.LinkLabel2.Size = New System.Drawing.Size(184, 16)
        Me.LinkLabel2.Text = "Как зарегистрироваться?"
        Me.btnCount.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnCount.Location = New System.Drawing.Point(184, 244)
        Me.btnCount.Size = New System.Drawing.Size(96, 24)
        Me.btnCount.Text = "Продолжить"
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(288, 244)
        Me.Button2.Size = New System.Drawing.Size(96, 24)
        Me.Button2.Text = "Выход"
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(392, 276)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.Label4, Me.Label1, Me.strUserName, Me.Label2, Me.txEnc, Me.lbToolTip, Me.Label3, Me.strCode, Me.btr, Me.Label5, Me.lbLL, Me.lnkAuthor, Me.LinkLabel2, Me.btnCount, Me.Button2})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Регистрация"
        Me.ResumeLayout(False)
    End Sub
End Class
