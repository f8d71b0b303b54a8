Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFloat As System.Windows.Forms.MenuItem
    Friend WithEvents lbTraffic As System.Windows.Forms.Label
    Friend WithEvents lbTime As System.Windows.Forms.Label
    Friend WithEvents lbSumma As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tmrWarning As System.Windows.Forms.Timer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuSettings = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.mnuFloat = New System.Windows.Forms.MenuItem
        Me.lbTraffic = New System.Windows.Forms.Label
        Me.lbTime = New System.Windows.Forms.Label
        Me.lbSumma = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrWarning = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuHelp})
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSettings, Me.mnuFloat, Me.mnuExit})
        Me.mnuFile.Text = "Файл"
        Me.mnuSettings.Text = "Параметры..."
        Me.mnuFloat.Text = "Плавающее окно"
        Me.mnuExit.Text = "Выход"
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAbout})
        Me.mnuHelp.Text = "Справка"
        Me.mnuAbout.Text = "О программе..."
        Me.lbTraffic.Location = New System.Drawing.Point(8, 8)
        Me.lbTraffic.Size = New System.Drawing.Size(304, 16)
        Me.lbTime.Location = New System.Drawing.Point(8, 32)
        Me.lbTime.Size = New System.Drawing.Size(304, 16)
        Me.lbSumma.Location = New System.Drawing.Point(8, 56)
        Me.lbSumma.Size = New System.Drawing.Size(304, 16)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbTraffic, Me.lbTime, Me.lbSumma})
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 80)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "Учет трафика"
        Me.ResumeLayout(False)
    End Sub

End Class
