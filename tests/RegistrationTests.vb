Imports System.IO
Imports System.Xml.Linq

''' <summary>
''' Every test starts as a first run. The constructor keeps the registry keys and the config text,
''' deletes the trial keys and writes the host values, and Dispose puts all of them back.
''' </summary>
Public Class RegistrationTests
    Implements IDisposable

    ' The file that xmlwriteconfig rewrites, in the working folder as the program is started.
    Private Const Config As String = "networkexperiments.exe.config"
    Private ReadOnly snapshots As New List(Of KeySnapshot)
    Private ReadOnly configText As String

    Sub New()
        ' The config file is read relative to the working folder, so the working folder is set to
        ' the test output folder.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        configText = File.ReadAllText(Config)
        For Each k In {"SOFTWARE\C5l3G", "SOFTWARE\Microsoft\Cryptography", "SOFTWARE\Microsoft\Windows NT\CurrentVersion"}
            snapshots.Add(New KeySnapshot(Registry.LocalMachine, k))
        Next
        snapshots.Add(New KeySnapshot(Registry.CurrentUser, "SOFTWARE\C5l3G"))
        ' A first run: the trial state is in the config file alone.
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\C5l3G", False)
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\C5l3G", False)
        ' This writes the machine id, kernel release and user name values that regact reads.
        HostRegistry.Main()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        File.WriteAllText(Config, configText)
        ' Each snapshot deletes its key, then writes back the kept values, or leaves the key
        ' removed if it did not exist.
        For Each s In snapshots : s.Dispose() : Next
    End Sub

    Private Function stamp() As Object
        Using k = Registry.LocalMachine.OpenSubKey("SOFTWARE\C5l3G")
            ' This gives Nothing when the key is absent, which lets the tests check that no stamp
            ' was written.
            Return k?.GetValue("tsamp")
        End Using
    End Function

    <Fact> Sub ReadConfShowsRunsLeftFromConfigThenRegistry()
        Using r As New regact
            r.readConf()
            ' With no registry stamp, the runs left come from the config file. Once the registry
            ' holds a hashed count, readConf shows that count instead.
            Assert.Equal("25", r.lbLL.Text)
            Assert.Equal(Environment.UserName, r.strUserName.Text)
            Registry.LocalMachine.CreateSubKey("SOFTWARE\C5l3G").SetValue("tsamp", regact.hashData("7"))
            r.readConf()
            Assert.Equal("7", r.lbLL.Text)
        End Using
    End Sub

    <Fact> Sub LoadMakesTheRequestCodeAndCopiesIt()
        Using r As New regact
            r.Show()
            ' The request code is the Base64 form of 128 bytes, and loading also copies it to the
            ' clipboard.
            Assert.Equal(128, Convert.FromBase64String(r.txEnc.Text).Length)
            Assert.Equal(r.txEnc.Text, Clipboard.GetText())
            Assert.True(r.btr.Enabled)
        End Using
    End Sub

    <Fact> Sub CountdownTakesOneRun()
        Using r As New regact
            ' Answering closes the message box that countdown opens. The count drops from 25 to
            ' 24, and the hashed value goes to both the registry and the config.
            Answering(DialogResult.OK, Sub() r.countdown())
            Assert.Equal("24", r.lbLL.Text)
            Assert.Equal(regact.hashData("24"), stamp())
            Assert.Equal(regact.hashData("24"), XDocument.Load(Config).Root.Element("tsamp").Attribute("setting").Value)
        End Using
    End Sub

    <Fact> Sub ContinuingAtZeroRunsEndsTheProgram()
        Registry.LocalMachine.CreateSubKey("SOFTWARE\C5l3G").SetValue("tsamp", regact.hashData("0"))
        Using r As New regact
            r.Show()
            Dim texts = Answering(DialogResult.OK, Sub() r.btnCount.PerformClick())
            Assert.StartsWith("trial is expired!", texts.Last())
            ' Form1.Main goes on to the main window only on OK.
            Assert.Equal(DialogResult.Cancel, r.DialogResult)
            ' The zero stamp is not counted down any further.
            Assert.Equal(regact.hashData("0"), stamp())
        End Using
    End Sub

    <Fact> Sub WrongRegistrationCodeIsRefusedAndWritesNothing()
        Using r As New regact
            r.Show()
            r.strCode.Text = "wrong"
            ' A refused code shows exactly one box and changes neither the registry stamp nor the
            ' config.
            Dim texts = Answering(DialogResult.OK, Sub() r.btr.PerformClick())
            Assert.StartsWith("Регистрация не выполнена", texts.Single())
            Assert.Equal(DialogResult.Cancel, r.DialogResult)
            Assert.Null(stamp())
            Assert.Equal(configText, File.ReadAllText(Config))
        End Using
    End Sub
End Class
