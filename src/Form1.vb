Imports Microsoft.Win32

Public Class Form1

    ' Tariffs, edited by the tariffs window. Money and the warning sum are in money units,
    ' decShowInterval in tenths of a second, intTimerInterval in milliseconds, intReWarnInterval
    ' in seconds, packet sizes in Kb.
    Public blWholeCalc As Boolean = True
    Public priceInTraffic As Decimal = 0
    Public priceOutTraffic As Decimal = 0
    Public inPacketSize As Integer = 0
    Public outPacketSize As Integer = 0
    Public priceTime As Decimal = 0
    Public intTimerInterval As Integer = 1000
    Public blAllowWarnings As Boolean = False
    Public bldontCountErrTime As Boolean = True
    Public intSummWarning As Decimal = 1
    Public decShowInterval As Decimal = 15
    Public intReWarnInterval As Integer = 10

    Public floatWindowVisible As Boolean = False

    <STAThread()> Shared Sub Main()
        ' The default instance, since the other windows read and write Form1's members through it.
        Application.Run(My.Forms.Form1)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        loadSettings()
    End Sub

    ''' <summary>
    ''' Reads back what tariffs.saveData writes: money and the warning sum in hundredths, the
    ''' interval in milliseconds, the show time in tenths. Without the key the defaults stay.
    ''' </summary>
    Protected Friend Sub loadSettings()
        Dim reg As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\oblelin\traffic")
        If reg Is Nothing Then Exit Sub
        priceInTraffic = reg.GetValue("priceInTraffic", priceInTraffic * 100) / 100
        priceOutTraffic = reg.GetValue("priceOutTraffic", priceOutTraffic * 100) / 100
        blWholeCalc = reg.GetValue("blWholeCalc", blWholeCalc)
        bldontCountErrTime = reg.GetValue("bldontCountErrTime", bldontCountErrTime)
        inPacketSize = reg.GetValue("inPacketSize", inPacketSize)
        outPacketSize = reg.GetValue("outPacketSize", outPacketSize)
        priceTime = reg.GetValue("priceTime", priceTime * 100) / 100
        intTimerInterval = reg.GetValue("intTimerInterval", intTimerInterval)
        blAllowWarnings = reg.GetValue("blAllowWarnings", blAllowWarnings)
        intSummWarning = reg.GetValue("intSummWarning", intSummWarning * 100) / 100
        decShowInterval = reg.GetValue("intShowInterval", decShowInterval)
        intReWarnInterval = reg.GetValue("intRewarnInterval", intReWarnInterval)
        reg.Close()
    End Sub

    Private Sub mnuSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSettings.Click
        Dim dlg As New tariffs
        dlg.ShowDialog(Me)
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim dlg As New about
        dlg.ShowDialog(Me)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Close()
    End Sub
End Class
