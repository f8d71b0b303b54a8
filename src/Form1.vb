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

    ' The counters of the chosen connection; their RawValue is the total of bytes so far.
    Private Const networkCategoryName As String = "Network Interface"
    Private counterIn, counterOut As PerformanceCounter
    Private startIn, startOut As Long
    Protected Friend bytesIn, bytesOut, msCounted As Long
    Protected Friend summa As Decimal
    Private nextWarning As Date = Date.MinValue
    ' The warning window, which is also the floating window.
    Protected Friend frmWarning As warning

    <STAThread()> Shared Sub Main()
        ' The registration window comes first: only its continue button (OK) goes on to counting.
        ' The default instance, since the other windows read and write Form1's members through it.
        If New regact().ShowDialog() = DialogResult.OK Then Application.Run(My.Forms.Form1)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        loadSettings()
        ' warning reads these by late binding on every tick, so they are set before it loads.
        warning.objTraffic = lbTraffic
        warning.objTime = lbTime
        warning.objSumma = lbSumma
        frmWarning = New warning
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim names() As String = New PerformanceCounterCategory(networkCategoryName).GetInstanceNames()
        If names.Length = 1 Then
            protocol_selection.instanceName = names(0)
        Else
            Dim dlg As New protocol_selection
            dlg.ShowDialog(Me)
        End If
        If protocol_selection.instanceName IsNot Nothing Then startCounting(protocol_selection.instanceName)
    End Sub

    Protected Friend Sub startCounting(ByVal instanceName As String)
        counterIn = New PerformanceCounter(networkCategoryName, "Bytes Received/sec", instanceName, True)
        counterOut = New PerformanceCounter(networkCategoryName, "Bytes Sent/sec", instanceName, True)
        startIn = counterIn.RawValue
        startOut = counterOut.RawValue
        Timer1.Interval = intTimerInterval
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        countTick()
    End Sub

    ''' <summary>
    ''' One tick: the traffic since the start, the time counted and the sum to pay by the tariffs,
    ''' and the warning once the sum is past intSummWarning.
    ''' </summary>
    Protected Friend Sub countTick()
        Dim readable As Boolean
        Try
            ' Mono reads a connection that is gone as 0 instead of failing, so its name is looked up.
            readable = Array.IndexOf(New PerformanceCounterCategory(networkCategoryName).GetInstanceNames(), counterIn.InstanceName) >= 0
            If readable Then
                bytesIn = counterIn.RawValue - startIn
                bytesOut = counterOut.RawValue - startOut
            End If
        Catch
            readable = False
        End Try
        ' When the counters can't be read, the time counts only with bldontCountErrTime off.
        If readable Or Not bldontCountErrTime Then msCounted += intTimerInterval
        If blWholeCalc Then
            summa = trafficCost(bytesIn, priceInTraffic, inPacketSize) + trafficCost(bytesOut, priceInTraffic, inPacketSize)
        Else
            summa = trafficCost(bytesIn, priceInTraffic, inPacketSize) + trafficCost(bytesOut, priceOutTraffic, outPacketSize)
        End If
        summa += msCounted * priceTime / 3600000D
        lbTraffic.Text = "Трафик: " & Format(bytesIn / 1024, "0.0") & " / " & Format(bytesOut / 1024, "0.0") & " Кб"
        lbTime.Text = "Время: " & TimeSpan.FromMilliseconds(msCounted).ToString()
        lbSumma.Text = "Сумма: " & Format(summa, "0.00")
        If blAllowWarnings And summa > intSummWarning And Now >= nextWarning Then
            frmWarning.Show()
            tmrWarning.Interval = decShowInterval * 100
            tmrWarning.Start()
            nextWarning = Now.AddSeconds(intReWarnInterval)
        End If
    End Sub

    ''' <summary>
    ''' The price is per megabyte; a packet size in Kb rounds the bytes up to whole packets, 0 bills
    ''' by the byte.
    ''' </summary>
    Private Shared Function trafficCost(ByVal bytes As Long, ByVal price As Decimal, ByVal packetKb As Integer) As Decimal
        If packetKb > 0 Then bytes = Math.Ceiling(bytes / (packetKb * 1024)) * packetKb * 1024
        Return bytes / 1048576D * price
    End Function

    Private Sub tmrWarning_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWarning.Tick
        tmrWarning.Stop()
        If Not floatWindowVisible Then frmWarning.Hide()
    End Sub

    Private Sub mnuFloat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFloat.Click
        floatWindowVisible = True
        frmWarning.Show()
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
        Timer1.Interval = intTimerInterval
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim dlg As New about
        dlg.ShowDialog(Me)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Close()
    End Sub
End Class
