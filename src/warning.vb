' A floating statistics window that starts Timer1 on load and, on each tick, shows the text of
' three shared objects in a label. Closing it hides the form instead of disposing it.
#Region " Imports "

Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

#End Region

#Region " warning "

Public Class warning
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        '
        'The Me.InitializeComponent call is required for Windows Forms designer support.
        '
        InitializeComponent()
    End Sub

#End Region
    ''' <summary>
    ''' Timer1_Tick reads a text member from each of these through late binding, so all three must
    ''' be assigned before the first tick.
    ''' </summary>
    Public Shared objSumma As Object
    Public Shared objTime As Object
    Public Shared objTraffic As Object
#Region "Загрузка Формы"
    Private Sub warning_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True


    End Sub


#End Region

#Region "Обновление информации"
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim ComboText As String = "Статистика:" & vbNewLine
        ' Lines appear in the order traffic, time, sum.
        ComboText += objTraffic.text + vbNewLine + objTime.text + vbNewLine + objSumma.text
        lbTxtWarning.Text = ComboText
    End Sub


#End Region

    Private Sub warning_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling keeps this instance alive so it can be shown again later.
        e.Cancel = True
        'Отмечаем флоатинговое окно как невидимое
        Form1.floatWindowVisible = False
        Me.Hide()
    End Sub
End Class
#End Region
