' Provides the tariff settings dialog, which edits pricing and warning values held as shared
' fields on Form1. The constructor fills the controls from Form1 through loadData. The OK button
' runs allChecks and, only if it passes, calls saveData, which copies the controls back to Form1
' and then writes them under the current user's registry key. Prices and the warning sum are
' stored as whole hundredths, and the interval is stored in milliseconds. Option Strict Off lets
' text boxes and numbers convert into each other implicitly throughout.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32

Public Class tariffs
    Inherits System.Windows.Forms.Form

    Public Function loadData()
        ' Setting this raises CheckedChanged when the value changes, so the out-cost controls are
        ' enabled or hidden to match before the prices are shown.
        chkSeparate.Checked = Form1.blWholeCalc

        lbInCost.Text = Form1.priceInTraffic
        lbInPacketSize.Text = Form1.inPacketSize
        lbOutPacketSize.Text = Form1.outPacketSize

        ' The outgoing price is loaded only when the box is unchecked, which is the mode where
        ' incoming and outgoing traffic are priced separately.
        If chkSeparate.Checked = False Then lbOutCost.Text = Form1.priceOutTraffic
        lbTimeCost.Text = Form1.priceTime
        ' Form1 keeps milliseconds and the dialog shows seconds, so 1000 becomes 1.
        lbTimeTarifInterval.Text = Form1.intTimerInterval / 1000
        chkAllowWarnings.Checked = Form1.blAllowWarnings
        chkdontCountErrTime.Checked = Form1.bldontCountErrTime
        lbSummWarning.Text = Form1.intSummWarning
        ' Form1 holds ten times the shown value, so 50 appears as 5.
        nudShowWarnTime.Value = Form1.decShowInterval / 10
        nudRewarnInterval.Value = Form1.intReWarnInterval

        ToolTip.SetToolTip(lbInPacketSize, "Размер загружаемого пакета." + vbCrLf + "0 - тарификация побайтная" + vbCrLf + "При неодинаковой тарификации трафика - размер входящего пакета")
        ToolTip.SetToolTip(lbOutPacketSize, "Размер исходящего загружаемого пакета")

    End Function

    Public Function saveData()
        ' Each text is converted implicitly on assignment, and text that is not a number throws.
        ' The catch then reports it and returns before anything reaches the registry. Fields
        ' assigned before the failing line keep their new values.
        Try
            Form1.priceTime = lbTimeCost.Text
            Form1.intTimerInterval = CInt(lbTimeTarifInterval.Text) * 1000
            Form1.blWholeCalc = chkSeparate.Checked
            Form1.bldontCountErrTime = chkdontCountErrTime.Checked
            Form1.inPacketSize = lbInPacketSize.Text
            Form1.outPacketSize = lbOutPacketSize.Text
            Form1.priceInTraffic = lbInCost.Text
            If chkSeparate.Checked = False Then Form1.priceOutTraffic = lbOutCost.Text
            Form1.blAllowWarnings = chkAllowWarnings.Checked
            Form1.intSummWarning = lbSummWarning.Text
            Form1.decShowInterval = nudShowWarnTime.Value * 10
            Form1.intReWarnInterval = nudRewarnInterval.Value
        Catch ex As Exception
            MsgBox("Ошибка при применении настроек." + vbCrLf + " Проверьте настройки.", MsgBoxStyle.Exclamation, Application.ProductName)
            Exit Function
        End Try

        Dim regKeyPath = "SOFTWARE\oblelin\traffic", reg As RegistryKey
        Try
            ' Opening with write access only checks whether the key exists. CreateSubKey below
            ' opens an existing key or creates a missing one.
            reg = Registry.CurrentUser.OpenSubKey(regKeyPath, True)
            If reg IsNot Nothing Then reg.Close()
            reg = Registry.CurrentUser.CreateSubKey(regKeyPath)
            ' Money is stored as rounded integer hundredths, so 1.25 is stored as 125.
            reg.SetValue("priceInTraffic", CInt(lbInCost.Text * 100))
            reg.SetValue("priceOutTraffic", CInt(lbOutCost.Text * 100))
            reg.SetValue("blWholeCalc", chkSeparate.Checked)
            reg.SetValue("bldontCountErrTime", chkdontCountErrTime.Checked)
            reg.SetValue("inPacketSize", CInt(lbInPacketSize.Text))
            reg.SetValue("outPacketSize", CInt(lbOutPacketSize.Text))

            reg.SetValue("priceTime", CInt(lbTimeCost.Text * 100))
            ' The value is converted from seconds to milliseconds, so 1 is stored as 1000.
            reg.SetValue("intTimerInterval", CInt(lbTimeTarifInterval.Text * 1000))
            reg.SetValue("blAllowWarnings", chkAllowWarnings.Checked)
            reg.SetValue("intSummWarning", CInt(lbSummWarning.Text * 100))
            reg.SetValue("intShowInterval", CInt(nudShowWarnTime.Value * 10))
            reg.SetValue("intRewarnInterval", CInt(nudRewarnInterval.Value))
            reg.Close()
        Catch ex As Exception
            ' The same values are written once more. A second failure shows a notice and gives up.
            Try
                reg = Registry.CurrentUser.CreateSubKey(regKeyPath)
                reg.SetValue("priceInTraffic", CInt(lbInCost.Text * 100))
                reg.SetValue("priceOutTraffic", CInt(lbOutCost.Text * 100))
                reg.SetValue("blWholeCalc", chkSeparate.Checked)
                reg.SetValue("bldontCountErrTime", chkdontCountErrTime.Checked)
                reg.SetValue("inPacketSize", CInt(lbInPacketSize.Text))
                reg.SetValue("outPacketSize", CInt(lbOutPacketSize.Text))

                reg.SetValue("priceTime", CInt(lbTimeCost.Text * 100))
                reg.SetValue("intTimerInterval", CInt(lbTimeTarifInterval.Text * 1000))
                reg.SetValue("blAllowWarnings", chkAllowWarnings.Checked)
                reg.SetValue("intSummWarning", CInt(lbSummWarning.Text * 100))
                reg.SetValue("intShowInterval", CInt(nudShowWarnTime.Value * 10))
                reg.SetValue("intRewarnInterval", CInt(nudRewarnInterval.Value))
                reg.Close()
            Catch ex2 As Exception
                MsgBox("Не удается записать настройки.", MsgBoxStyle.Information, Application.ProductName)
                Exit Function
            End Try
        End Try

    End Function

    ''' <summary>
    ''' The result stays False on every early exit and becomes True only when each check passed or
    ''' the user accepted the offered correction.
    ''' </summary>
    Public Function allChecks() As Boolean
        allChecks = False

        Dim DLGERR As Object = "Неправильный параметр"

        ' Only a one-second interval is accepted. Yes resets it to 1. A box that holds no number is
        ' left to saveData, which reports it.
        If IsNumeric(lbTimeTarifInterval.Text) AndAlso CInt(lbTimeTarifInterval.Text) <> 1 Then
            Dim rez = MsgBox("В стадии разработки" + vbCrLf + "Выбран неправильный интервал. Исправить?", MsgBoxStyle.YesNo, DLGERR)

            If rez = MsgBoxResult.Yes Then
                lbTimeTarifInterval.Text = 1
            Else
                Exit Function
            End If
        End If

        ' A zero warning threshold is accepted only if the user agrees with OK to switch warnings
        ' off.
        If IsNumeric(lbSummWarning.Text) AndAlso CDec(lbSummWarning.Text) = 0 Then
            Dim rez = MsgBox("Выбран слишком низкий порог предупреждений. Предупреждения будут отключены.", MsgBoxStyle.OKCancel, DLGERR)

            If rez = MsgBoxResult.Ok Then
                chkAllowWarnings.Checked = False
            Else
                Exit Function
            End If
        End If

        allChecks = True
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Nothing is saved when a check is refused.
        If allChecks() = True Then saveData()
    End Sub

    Private Sub chkSeparate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSeparate.CheckedChanged
        ' When the box is unchecked, the in and out costs are entered separately. When it is
        ' checked, the out fields are disabled or hidden, and the in-cost label changes to a
        ' single per-megabyte price.
        If chkSeparate.Checked = False Then
            lbOutCost.Enabled = True
            lbTxtOutCost.Enabled = True

            lbOutPacketSize.Visible = True
            lbOutKb.Visible = True

            lbTxtInCost.Text = "Стоимость входящего мегабайта"
        Else
            lbOutCost.Enabled = False
            lbTxtOutCost.Enabled = False

            lbOutPacketSize.Visible = False
            lbOutKb.Visible = False

            lbTxtInCost.Text = "Стоимость мегабайта"
        End If
    End Sub

    ''' <summary>
    ''' loadData must follow InitializeComponent, because it writes into controls that
    ''' InitializeComponent creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        loadData()
    End Sub

End Class
