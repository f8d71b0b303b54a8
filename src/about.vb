''' <summary>
''' About window that fills two labels with the application's product name and version on load. Its
''' two link labels each open an external target through a late-bound Windows Script Host shell, and
''' show an information box with that target as text if the launch fails.
''' </summary>
Public Class about
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbAppName.Text = Application.ProductName
        lbAppVer.Text = Application.ProductVersion
    End Sub

    Private Sub lnkAuthor_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAuthor.LinkClicked
        Try
            Dim shell As Object
            ' Run passes the mailto string to the shell, which opens it with the default mail
            ' handler.
            shell = CreateObject("WScript.Shell")
            shell.Run("mailto:author@mail.example")
        Catch
            ' The bare Catch handles any failure, in creating the object or in launching, by
            ' showing the address for manual use.
            MsgBox("Произошла неизвестная ошибка при выполнении команды. Пожалуйста, для получения регистрационной информации отправьте письмо по адресу author@mail.example", MsgBoxStyle.Information, Application.ProductName)
        End Try
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim shell As Object
            shell = CreateObject("WScript.Shell")
            shell.Run("http://site.example/programs/")
        Catch
            MsgBox("Произошла неизвестная ошибка при выполнении команды. Адрес сайта в интернете: http://site.example/programs/ (зеркало: http://mirror.example/) ", MsgBoxStyle.Information, Application.ProductName)
        End Try
    End Sub
End Class
