' Windows Forms and the registry are shared by all tests: run them one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers
    ''' <summary>Runs action, answering every message box it opens; returns the texts shown.</summary>
    Function Answering(ByVal answer As DialogResult, ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                       texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                       f.DialogResult = answer
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>Handles window messages until the condition holds or the time runs out.</summary>
    Sub PumpUntil(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 3000)
        Dim deadline = Now.AddMilliseconds(milliseconds)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Module

''' <summary>Keeps a registry key's values and puts them back as they were (or removes the key) on Dispose.</summary>
Class KeySnapshot
    Implements IDisposable
    Private ReadOnly root As RegistryKey, path As String
    Private ReadOnly values As New Dictionary(Of String, Object)
    Private ReadOnly existed As Boolean

    Sub New(ByVal root As RegistryKey, ByVal path As String)
        Me.root = root : Me.path = path
        Using k = root.OpenSubKey(path)
            existed = k IsNot Nothing
            If existed Then
                For Each n In k.GetValueNames() : values(n) = k.GetValue(n) : Next
            End If
        End Using
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        root.DeleteSubKeyTree(path, False)
        If existed Then
            Using k = root.CreateSubKey(path)
                For Each v In values : k.SetValue(v.Key, v.Value) : Next
            End Using
        End If
    End Sub
End Class
