Imports System
Imports System.Diagnostics

Public Class protocol_selection

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

Public instanceNames() As String
Public Shared instanceName As String

    Private Sub protocol_selection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connections are the instances of the network counters' category.
        Dim myPCC As PerformanceCounterCategory
        Dim networkCategoryName As String = "Network Interface"
        myPCC = New PerformanceCounterCategory(networkCategoryName)

        Dim i As Integer

        Try
            ' Throws if the category does not exist; the Catch reports it.
            instanceNames = myPCC.GetInstanceNames
            comboNet.BeginUpdate()
            For i = 0 To instanceNames.Length - 1 Step 1
                comboNet.Items.Add(instanceNames(i))
            Next
            comboNet.EndUpdate()
            ' Preselects the last instance; with no instances this sets -1.
            comboNet.SelectedIndex = comboNet.Items.Count - 1
        Catch ex As Exception

            MessageBox.Show("Произошла ошибка:" + ControlChars.NewLine + ex.Message)
        End Try
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        ' Shared, so the choice outlives this form. The items were added in instanceNames order,
        ' so the selected index maps straight back to the array. With no instances nothing is chosen.
        If comboNet.SelectedIndex >= 0 Then instanceName = instanceNames(comboNet.SelectedIndex)
    End Sub
End Class
