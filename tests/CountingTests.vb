Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Each test builds its own main window and calls countTick directly with Timer1 stopped, so the
''' number of ticks, not the clock, sets the time counted.
''' </summary>
Public Class CountingTests
    ''' <summary>A main window counting the loopback connection, as Form1_Load starts it after the choice; the test ticks it itself.</summary>
    Private Function countingLoopback() As Form1
        ' The constructor runs loadSettings, so the tariffs read from the registry are reset here.
        ' An interval of 1000 makes each tick add exactly 1000 ms.
        Dim f As New Form1
        f.priceInTraffic = 0 : f.priceOutTraffic = 0 : f.priceTime = 0
        f.inPacketSize = 0 : f.outPacketSize = 0 : f.intTimerInterval = 1000
        f.blAllowWarnings = False
        f.startCounting("lo")
        ' startCounting starts Timer1, and stopping it keeps every tick under the test's control.
        f.Timer1.Stop()
        Return f
    End Function

    ''' <summary>
    ''' The test waits for Receive, so the datagram has passed through the loopback interface before
    ''' the counters are read.
    ''' </summary>
    Private Sub sendLoopback(ByVal count As Integer)
        Using receiver As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0)), sender As New UdpClient
            sender.Send(New Byte(count - 1) {}, count, CType(receiver.Client.LocalEndPoint, IPEndPoint))
            receiver.Receive(Nothing)
        End Using
    End Sub

    <Fact> Sub CountsLoopbackBytesAndPricesThemByTariff()
        Dim f = countingLoopback()
        ' One tariff for both directions: both at the incoming price, here one per byte.
        f.blWholeCalc = True
        ' A price of 1048576 per megabyte is one per byte, so with packet size 0 summa equals
        ' bytes in plus bytes out. While blWholeCalc is on, the outgoing price of 99 is never
        ' used.
        f.priceInTraffic = 1048576
        f.priceOutTraffic = 99
        sendLoopback(20000)
        f.countTick()
        ' The counters also take in headers and any other loopback traffic, so only a range is
        ' checked.
        Assert.InRange(f.bytesIn, 20000, 200000)
        Assert.InRange(f.bytesOut, 20000, 200000)
        Assert.Equal(CDec(f.bytesIn + f.bytesOut), f.summa)

        ' Separate tariffs, received bytes rounded up to 1 Kb packets, sent ones to 4 Kb packets.
        f.blWholeCalc = False
        ' This is two per sent byte. For example, 20500 sent bytes round up to ceil(20500/4096) =
        ' 6 packets, which is 24576 bytes, billed as 49152.
        f.priceOutTraffic = 2097152
        f.inPacketSize = 1
        f.outPacketSize = 4
        f.countTick()
        ' This mirrors trafficCost's rounding: 20300 received bytes become ceil(20300/1024) = 20
        ' packets, which is 20480 bytes.
        Dim billedIn = Math.Ceiling(f.bytesIn / 1024) * 1024, billedOut = Math.Ceiling(f.bytesOut / 4096) * 4096
        Assert.Equal(CDec(billedIn + 2 * billedOut), f.summa)
        Assert.Equal(0D, f.summa Mod 1024)
    End Sub

    <Fact> Sub CountsTimeAndSkipsTicksWhoseCounterFails()
        Dim f = countingLoopback()
        ' 3600 per hour is one per 1000 ms tick, so two ticks give 2000 ms and a sum of 2.
        f.priceTime = 3600
        f.countTick()
        f.countTick()
        Assert.Equal(2000L, f.msCounted)
        Assert.Equal(2D, f.summa)
        Assert.Equal("Время: 00:00:02", f.lbTime.Text)

        ' "gone0" is not among the category's instance names, so countTick finds the counters
        ' unreadable and leaves the byte totals as they were.
        f.startCounting("gone0")
        f.Timer1.Stop()
        f.bldontCountErrTime = True
        f.countTick()
        Assert.Equal(2000L, f.msCounted)
        f.bldontCountErrTime = False
        f.countTick()
        Assert.Equal(3000L, f.msCounted)
    End Sub

    <Fact> Sub WarnsPastTheSumAndHidesAfterTheShowTime()
        Dim f = countingLoopback()
        ' The first tick gives a sum of 1, which is not past intSummWarning because the test is
        ' strictly greater. The second tick gives 2 and shows the warning.
        f.priceTime = 3600
        f.blAllowWarnings = True
        f.intSummWarning = 1
        ' 2 tenths makes tmrWarning run 200 ms. Its tick hides the window because
        ' floatWindowVisible is off.
        f.decShowInterval = 2
        f.intReWarnInterval = 10
        f.countTick()
        Assert.False(f.frmWarning.Visible)
        f.countTick()
        Assert.True(f.frmWarning.Visible)
        PumpUntil(Function() Not f.frmWarning.Visible)
        Assert.False(f.frmWarning.Visible)
        ' Not again before intReWarnInterval has passed.
        f.countTick()
        Assert.False(f.frmWarning.Visible)
    End Sub

    <Fact> Sub FloatingWindowShowsTheCountAndReopensAfterClosing()
        ' warning_Closing clears the flag of the default instance, the one the program runs.
        networkexperiments.My.MyProject.Forms.Form1 = Nothing
        ' Reading the cleared default instance creates a fresh Form1, so floatWindowVisible starts
        ' off.
        Dim f = networkexperiments.My.MyProject.Forms.Form1
        f.priceTime = 3600
        f.startCounting("lo")
        f.Timer1.Stop()
        f.countTick()
        Assert.Equal(1D, f.summa)
        f.mnuFloat.PerformClick()
        Assert.True(f.floatWindowVisible)
        ' The window's text is filled from these labels by its own updating, so messages are
        ' pumped until it contains the sum.
        PumpUntil(Function() f.frmWarning.lbTxtWarning.Text.Contains(f.lbSumma.Text))
        Assert.Equal("Статистика:" & vbNewLine & f.lbTraffic.Text & vbNewLine & f.lbTime.Text & vbNewLine & f.lbSumma.Text, f.frmWarning.lbTxtWarning.Text)

        f.frmWarning.Close()
        Assert.False(f.floatWindowVisible)
        Assert.False(f.frmWarning.Visible)
        f.mnuFloat.PerformClick()
        Assert.True(f.frmWarning.Visible)
        f.frmWarning.Close()
    End Sub

    <Fact> Sub ConnectionChoiceListsLoopbackAndStoresIt()
        Using dlg As New protocol_selection
            dlg.Show()
            Assert.Contains("lo", dlg.comboNet.Items.Cast(Of String))
            dlg.comboNet.SelectedItem = "lo"
            dlg.btnGo.PerformClick()
            Assert.Equal("lo", protocol_selection.instanceName)
        End Using
    End Sub
End Class
