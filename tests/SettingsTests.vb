Imports System.Globalization
Imports System.Threading

Public Class SettingsTests
    Sub New()
        ' The tariff texts such as "2.5" are parsed and shown by the current culture, so invariant
        ' culture keeps the dot as the separator.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
    End Sub

    <Fact> Sub AboutShowsNameAndVersion()
        Using a As New about
            a.Show()
            Assert.Equal("networkexperiments", a.lbAppName.Text)
            Assert.Equal("1.0", a.lbAppVer.Text)
        End Using
    End Sub

    <Fact> Sub SaveThenLoadRoundTripsThroughForm1AndRegistry()
        Dim main = networkexperiments.My.MyProject.Forms.Form1
        ' The snapshot restores the user's tariff key after the test.
        Using New KeySnapshot(Registry.CurrentUser, "SOFTWARE\oblelin\traffic")
            Using t As New tariffs
                t.chkSeparate.Checked = False
                t.lbInCost.Text = "2.5"
                t.lbOutCost.Text = "1.25"
                t.lbInPacketSize.Text = "4"
                t.lbOutPacketSize.Text = "8"
                t.lbTimeCost.Text = "30"
                t.chkdontCountErrTime.Checked = False
                t.chkAllowWarnings.Checked = True
                t.lbSummWarning.Text = "7.5"
                t.nudRewarnInterval.Value = 20
                t.saveData()
            End Using
            Assert.Equal(2.5D, main.priceInTraffic)
            Assert.Equal(1.25D, main.priceOutTraffic)

            ' A new main window reads back what saveData wrote.
            Dim started As New Form1
            Assert.False(started.blWholeCalc)
            Assert.Equal(2.5D, started.priceInTraffic)
            Assert.Equal(1.25D, started.priceOutTraffic)
            Assert.Equal(4, started.inPacketSize)
            Assert.Equal(8, started.outPacketSize)
            Assert.Equal(30D, started.priceTime)
            ' The interval and show time were never edited, so their defaults return. tariffs
            ' shows the 1000 ms interval as "1" and the 15 tenths as 1.5.
            Assert.Equal(1000, started.intTimerInterval)
            Assert.False(started.bldontCountErrTime)
            Assert.True(started.blAllowWarnings)
            Assert.Equal(7.5D, started.intSummWarning)
            Assert.Equal(15D, started.decShowInterval)
            Assert.Equal(20, started.intReWarnInterval)

            Using t As New tariffs
                Assert.False(t.chkSeparate.Checked)
                Assert.Equal("2.5", t.lbInCost.Text)
                Assert.Equal("1.25", t.lbOutCost.Text)
                Assert.Equal("1", t.lbTimeTarifInterval.Text)
                Assert.Equal("7.5", t.lbSummWarning.Text)
                Assert.Equal(1.5D, t.nudShowWarnTime.Value)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' A timer interval of "2" asks a Yes/No question: No refuses and keeps the text, while Yes
    ''' accepts it and resets it to "1". A zero warning sum turns warnings off after a message.
    ''' </summary>
    <Fact> Sub AllChecksRefusesIntervalAndZeroSumTurnsWarningsOff()
        Using t As New tariffs
            Dim ok As Boolean = True
            t.lbTimeTarifInterval.Text = "2"
            Assert.Single(Answering(DialogResult.No, Sub() ok = t.allChecks()))
            Assert.False(ok)
            Assert.Equal("2", t.lbTimeTarifInterval.Text)

            Answering(DialogResult.Yes, Sub() ok = t.allChecks())
            Assert.True(ok)
            Assert.Equal("1", t.lbTimeTarifInterval.Text)

            t.chkAllowWarnings.Checked = True
            t.lbSummWarning.Text = "0"
            Answering(DialogResult.OK, Sub() ok = t.allChecks())
            Assert.True(ok)
            Assert.False(t.chkAllowWarnings.Checked)

            ' An empty threshold box: OK reports it instead of throwing.
            t.Show()
            t.lbSummWarning.Text = ""
            Assert.StartsWith("Ошибка при применении настроек", Assert.Single(Answering(DialogResult.OK, Sub() t.btnOK.PerformClick())))
        End Using
    End Sub
End Class
