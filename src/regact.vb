Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Configuration.ConfigurationSettings
Imports System.Xml
''' <summary>
''' Runs a registration and trial-countdown dialog. It reads a stored state string from the machine
''' registry hive, then the current-user hive, then the application config file, and checks whether
''' that string is the registered code or one of the hashed trial counter values. A registered code
''' is the Base64 SHA-1 of "65536" joined to the Base64 MD5 of a machine identity string, and trial
''' states are Base64 MD5 hashes of small integers. On load, readConf runs first; if it sets
''' withError the form closes, otherwise preparer builds an RSA-encrypted request string. The count
''' button moves the trial counter down and persists it, while the register button checks the
''' entered code through chrg.
''' </summary>
Public Class regact
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    ''' <summary>
    ''' Set only by readConf when no source yields a stored state; regact_Load reads it right after
    ''' readConf to decide whether to close instead of building the request.
    ''' </summary>
    Protected withError As Boolean = False
    Public welcomeMsg As String = "Критическая ошибка." & vbCrLf & "Не удается запустить один или более компонентов программы." & vbCrLf & _
    "Пожалуйста, удалите и затем заново установите " & Application.ProductName
    ''' <summary>
    ''' UnicodeEncoding is UTF-16 little-endian, so each character becomes two bytes; every hash
    ''' here goes through this, so changing the encoding would change every stored and expected
    ''' value.
    ''' </summary>
    Public Shared Function ConvertStringToByteArray(ByVal s As String) As Byte()
        Dim encoding As New System.Text.UnicodeEncoding()
        ConvertStringToByteArray = encoding.GetBytes(s)
    End Function 'ConvertStringToByteArray
    ''' <summary>
    ''' The result is the Base64 of a 16-byte MD5 digest, always 24 characters. Callers passing
    ''' integers get their decimal text hashed, so hashData(3) and hashData("3") are equal.
    ''' </summary>
    Protected Friend Shared Function hashData(ByVal inStr As String) As String
        Dim plainTextBytes As Byte() = ConvertStringToByteArray(inStr)
        Dim hashBytes As Byte() = CType(CryptoConfig.CreateFromName("MD5"), HashAlgorithm).ComputeHash(plainTextBytes)
        Dim hashString As String = Convert.ToBase64String(hashBytes)
        Return hashString
    End Function
    ''' <summary>
    ''' Keeps at most the first two characters before hashing, so "123" and "12" give the same raw
    ''' 16-byte digest.
    ''' </summary>
    Public Shared Function hash2byte(ByVal instr As String) As Byte()
        If instr.Length > 2 Then
            instr = instr.Substring(0, 2)
        End If
        Dim plainTextBytes As Byte() = ConvertStringToByteArray(instr)
        Return CType(CryptoConfig.CreateFromName("MD5"), HashAlgorithm).ComputeHash(plainTextBytes)
    End Function
    ''' <summary>
    ''' The user name box is filled from the registered owner first, with failures ignored. The
    ''' state is then read from HKLM, then HKCU, then the config file, each tried only when the one
    ''' before throws; only when all three throw is withError set.
    ''' </summary>
    Public Sub readConf()
        Dim multi As Boolean = True

        Dim i As Integer
        Dim AS3 As String = "SOFTWARE\oblelin\traffic"
        Dim regKey As RegistryKey
        Dim Val As Object
        Try
            regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion", False)
            Dim serial As String = CStr(regKey.GetValue("RegisteredOwner"))
            regKey.Close()
            strUserName.Text = serial
        Catch
        End Try
        Try
            regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\C5l3G", True)
            Val = CStr(regKey.GetValue("tsamp"))
            regKey.Close()
        Catch
            Try
                regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\C5l3G", True)
                Val = CStr(regKey.GetValue("tsamp"))
                regKey.Close()
            Catch
                Try
                    Val = ReadConfig()
                Catch
                    MsgBox(welcomeMsg, MsgBoxStyle.Critical, Application.ProductName)
                    withError = True
                    Exit Sub
                End Try
            End Try
        End Try
        ' A key that opens but lacks the value yields Nothing without throwing, so this second
        ' block fills the state from the config file in that case.
        Try
            If Val = Nothing Then
                Val = ReadConfig()
            End If
        Catch
            Try
                Val = ReadConfig()
            Catch
                MsgBox(welcomeMsg, MsgBoxStyle.Critical, Application.ProductName)
                withError = True
                Exit Sub
            End Try
        End Try
        ' Each pass tests for the registered code first, then compares the state text to the hash
        ' of i, from 35 down to 0. The label therefore shows the highest counter whose hash
        ' matches; with no match the label keeps its previous text.
        For i = 35 To 0 Step -1
            If (compdatas(Val, nst(65536)) = multi) Then
                lbLL.Text = "registered"
                Exit For
            End If
            If Val = hashData(i) Then
                lbLL.Text = i
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Both inputs are Base64-decoded and compared byte by byte; different lengths return False at
    ''' once, and bad Base64 or Nothing lands in the Catch and returns False. Example: a
    ''' 24-character MD5 string against a 28-character SHA-1 string decodes to 16 and 20 bytes, so
    ''' it returns False.
    ''' </summary>
    Public Function compdatas(ByVal inputA As String, ByVal inputB As String) As Boolean
        compdatas = True
        Try
            Dim i As Integer
            Dim stA As Byte() = Convert.FromBase64String(inputA)
            Dim stB As Byte() = Convert.FromBase64String(inputB)
            If stA.Length <> stB.Length Then
                Return False
            End If
            For i = 0 To stA.Length - 1
                If stA(i) <> stB(i) Then
                    compdatas = False
                    Exit For
                End If
            Next
        Catch
            compdatas = False
        End Try
    End Function
    ''' <summary>
    ''' Reads the state in the same order as readConf, but a total failure only shows the message
    ''' and carries on. A registered state is rewritten to the config file. Otherwise the matching
    ''' counter is found and the hash of the next lower value is stored.
    ''' </summary>
    Public Function countdown()
        Dim regKey As RegistryKey
        Dim regVal As Object
        Dim multi As Boolean = True
        Dim AS3 As String = "SOFTWARE\oblelin\traffic"
        Dim i As Integer

        Dim k3 As String
        Try
            regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\C5l3G", True)
            regVal = CStr(regKey.GetValue("tsamp"))
            regKey.Close()
        Catch
            Try
                regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\C5l3G", True)
                regVal = CStr(regKey.GetValue("tsamp"))
                regKey.Close()
            Catch
                Try
                    regVal = ReadConfig()
                Catch
                    MsgBox(welcomeMsg, MsgBoxStyle.Critical, Application.ProductName)
                End Try
            End Try
        End Try

        Try
            If regVal = Nothing Then
                regVal = ReadConfig()
            End If
        Catch
            Try
                regVal = ReadConfig()
            Catch
                MsgBox(welcomeMsg, MsgBoxStyle.Critical, Application.ProductName)
            End Try
        End Try
        If compdatas(regVal, nst(65536)) = multi Then
            lbLL.Text = "registered"
            xmlwriteconfig(nst(65536))
            Exit Function
        Else
            ' k3 is the decimal text of i - 1, which hashes the same as the integer would.
            ' Example: a state equal to hashData(5) matches at i = 5, so hashData("4") is written
            ' and the next run matches 4. A match at 0 sets the dialog result to Cancel without
            ' writing.
            For i = 25 To 0 Step -1
                k3 = CStr(i - 1)
                MsgBox(compdatas(regVal, hashData(i)) & vbCrLf & i & vbCrLf & regVal & vbCrLf & hashData(i))
                If compdatas(regVal, hashData(i)) = multi Then
                    If i = 0 Then
                        MsgBox("trial is expired!" & vbCrLf & "App will now exit", MsgBoxStyle.Critical)
                        Me.DialogResult = DialogResult.Cancel
                        Exit Function
                    End If
                    ' Four writes are tried in order: open HKLM writable, create under HKLM, open
                    ' under HKCU, create under HKCU. Each failure falls through to the next, and
                    ' the permission message appears only when all four throw.
                    Try
                        regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\C5l3G", True)
                        regKey.SetValue("tsamp", hashData(k3))
                    Catch
                        Try
                            regKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\C5l3G")
                            regKey.SetValue("tsamp", hashData(k3))
                        Catch
                            Try
                                regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\C5l3G")
                                regKey.SetValue("tsamp", hashData(k3))
                            Catch
                                Try
                                    regKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\C5l3G")
                                    regKey.SetValue("tsamp", hashData(k3))
                                Catch ex As Exception
                                    MsgBox("Похоже, что у учетной записи, с которой выполнен вход " & _
                                    "недостаточно прав для выполнения данной программы. Чтобы решить эту проблему, " & _
                                    "свяжитесь с администратором компьютера.", MsgBoxStyle.Critical)
                                End Try
                            End Try

                        End Try
                    End Try

                    ' Writes again through whatever key the chain left in regKey and releases it;
                    ' any error here is ignored.
                    Try
                        regKey.SetValue("tsamp", hashData(k3))
                        regKey.Close()
                        regKey = Nothing
                    Catch

                    End Try
                    ' The config file gets the same value, so the third fallback source stays in
                    ' step with the registry.
                    Try
                        xmlwriteconfig(hashData(k3))

                    Catch

                    End Try
                    Exit For
                End If
            Next
            ' After Exit For, i still holds the matched counter, so the label shows the value just
            ' stored, for example 4 after a match at 5.
            lbLL.Text = CStr(i - 1)
        End If
    End Function
    ''' <summary>
    ''' GetConfig returns the tsamp section as a dictionary. If the section is absent, indexing
    ''' Nothing throws, which the callers treat as the last source failing.
    ''' </summary>
    Public Function ReadConfig() As String
        Dim myXmlDoc As IDictionary = CType(GetConfig("tsamp"), IDictionary)

        Dim a3exit As String = CStr(myXmlDoc("setting"))
        Return a3exit
    End Function
    Public Sub ReadMySettings()
        Dim myXmlDoc As IDictionary = CType(GetConfig("sampleSection"), IDictionary)

        Dim s1 As String = CStr(myXmlDoc("setting1"))
        Dim s2 As String = CStr(myXmlDoc("setting2"))
        Dim s3 As String = CStr(myXmlDoc("setting3"))

        myXmlDoc = CType(GetConfig("tsamp"), IDictionary)
        Dim ss1 As String = CStr(myXmlDoc("setting"))
    End Sub



    ''' <summary>
    ''' Clears file attributes so the file can be written, then loads it with XmlResolver set to
    ''' Nothing so external resources are not fetched. It sets "setting" on the first tsamp element
    ''' and saves, then hides the file again. Load errors are not caught here, so countdown wraps
    ''' the call.
    ''' </summary>
    Public Shared Sub xmlwriteconfig(ByVal confValue As String)
        Try
            SetAttr("networkexperiments.exe.config", FileAttribute.Normal)
        Catch
        End Try

        Dim objxmldoc As New XmlDocument()
        objxmldoc.XmlResolver = Nothing
        objxmldoc.Load("networkexperiments.exe.config")

        Dim objElement As XmlElement
        Dim objXmlNodeList As XmlNodeList = objxmldoc.GetElementsByTagName("tsamp")
        objElement = CType(objXmlNodeList.Item(0), XmlElement)

        Dim objNewAttr As XmlAttribute = objxmldoc.CreateAttribute("setting")
        objNewAttr.Value = confValue

        ' Appending an attribute whose name already exists replaces the old one, so repeated calls
        ' keep a single "setting" value.
        objElement.Attributes.Append(objNewAttr)
        ' AppendChild on a node already in the document moves it to the end of the root element
        ' rather than duplicating it.
        objxmldoc.DocumentElement.AppendChild(objElement)
        Try
            objxmldoc.Save("networkexperiments.exe.config")
        Catch
        End Try
        Try
            SetAttr("networkexperiments.exe.config", FileAttribute.Hidden)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for setting1 on the first sampleSection element. No attribute changes are made
    ''' and nothing is caught, so any load or save error reaches the caller.
    ''' </summary>
    Public Shared Sub xmlwriteconfig2(ByVal confValue As String)
        Dim objxmldoc As New XmlDocument()
        objxmldoc.XmlResolver = Nothing
        objxmldoc.Load("networkexperiments.exe.config")

        Dim objElement As XmlElement
        Dim objXmlNodeList As XmlNodeList = objxmldoc.GetElementsByTagName("sampleSection")
        objElement = CType(objXmlNodeList.Item(0), XmlElement)

        Dim objNewAttr As XmlAttribute = objxmldoc.CreateAttribute("setting1")
        objNewAttr.Value = confValue

        objElement.Attributes.Append(objNewAttr)
        objxmldoc.DocumentElement.AppendChild(objElement)
        objxmldoc.Save("networkexperiments.exe.config")
    End Sub

    Private Sub btnCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCount.Click
        countdown()
    End Sub
    ''' <summary>
    ''' Loads a fixed 1024-bit public key and encrypts with PKCS#1 v1.5 padding (fOAEP False), which
    ''' allows at most 117 plaintext bytes, about 58 UTF-16 characters. On any error it shows a
    ''' message and returns Nothing.
    ''' </summary>
    Protected Function asencd(ByVal inStr As String)
        Try
            Dim RCSP As New RSACryptoServiceProvider(1024)

            Dim plainTextBytes As Byte() = ConvertStringToByteArray(inStr)

            Dim RSAKPV As String
            RSAKPV = "<RSAKeyValue><Modulus>" & _
    "rwEJvWctKnOY3kgX+zwK+Vi8Vm/ncXrlEqg2HBvOCj7CYIhQc0FO5aWPvOLEfQfT" & _
    "DI5y96aTL2AfYntos0OUV8Xx4wdSZu3gPyiCQpiulNAzdXSiqDqUOVGxEVW8PSu5" & _
    "BcpSb4gunuu+ARUwCI9oC0a1Q4xFNmLAa8X1yyMoS3U=" & _
    "</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"
            RCSP.FromXmlString(RSAKPV)
            Dim encryptedData As Byte() = RCSP.Encrypt(plainTextBytes, False)
            Return encryptedData
        Catch
            MsgBox("An exception occured", MsgBoxStyle.Critical, Application.ProductName)
        End Try
    End Function
    ''' <summary>
    ''' The identity string is the MachineGuid, a line break, CurrentVersion plus ".", BuildLab plus
    ''' " ", then the hex volume serial of the drive holding the Windows folder
    ''' (GetSpecialFolder(0)). Any change to these values changes every expected registration code.
    ''' </summary>
    Public Shared Function getIndividual()
        Dim rkey As RegistryKey
        rkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Cryptography", False)
        Dim sdata_i As Object
        Dim UUID As String
        sdata_i = rkey.GetValue("MachineGuid")
        rkey.Close()
        rkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion", False)
        UUID = CType(sdata_i + vbCrLf, String)
        UUID = CType(UUID + (rkey.GetValue("CurrentVersion") + "."), String)
        UUID = CType(UUID + (rkey.GetValue("BuildLab") + " "), String)

        rkey.Close()
        Dim fs As Object
        fs = CreateObject("Scripting.FileSystemObject")
        Dim drv As Object
        Dim d As Object
        drv = fs.GetSpecialFolder(0)
        fs.GetAbsolutePathName(drv)
        d = fs.GetDrive(fs.GetDriveName(drv))
        UUID = UUID & Hex(d.SerialNumber)
        fs = Nothing
        Return UUID
    End Function
    ''' <summary>
    ''' Prefixes the integer's decimal text to the MD5 of the identity and returns a 28-character
    ''' Base64 SHA-1. With 65536 this equals the value chrg computes inline.
    ''' </summary>
    Public Shared Function nst(ByVal intVal As Integer) As String

        nst = inout(CType(CType(intVal, String) & hashData(getIndividual), String))
    End Function
    Public Shared Function inout(ByVal inparameter As String) As String
        Dim plainTextBytes As Byte() = ConvertStringToByteArray(inparameter)
        Dim hashBytes As Byte() = CType(CryptoConfig.CreateFromName("SHA1"), HashAlgorithm).ComputeHash(plainTextBytes)
        Dim hashString As String = Convert.ToBase64String(hashBytes)
        Return hashString
    End Function
    ''' <summary>
    ''' The entered code must equal the expected string exactly, so case and surrounding spaces
    ''' matter. On a match it writes the config file first and then HKLM; a failure in either shows
    ''' the permission message.
    ''' </summary>
    Protected Sub chrg()
        Dim value As Object
        value = "65536" & hashData(getIndividual)
        If (strCode.Text = inout(CType(value, String))) Then

            MsgBox("Благодарю за поддержку." & vbCrLf & vbCrLf & _
            "Перезапустите " & Application.ProductName & _
            ", чтобы регистрация вступила в силу.", MsgBoxStyle.Information, Application.ProductName)
            Try
                xmlwriteconfig(strCode.Text)
                Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\C5l3G", True)
                regKey.SetValue("tsamp", strCode.Text)

                regKey.Close()
                regKey = Nothing

            Catch ex As Exception
                MsgBox("Недостаточно прав, чтобы зарегистрировать приложение." & vbCrLf & _
                "Обратитесь к администратору компьютера.", MsgBoxStyle.Exclamation, Application.ProductName)
            End Try
            ' Disabled even when storing failed, because btr_Click uses the Enabled state to tell
            ' acceptance from rejection.
            btr.Enabled = False
        Else
            MsgBox("Регистрация не выполнена. Проверьте введенные данные.", MsgBoxStyle.Exclamation, Application.ProductName)
        End If
    End Sub
    ''' <summary>
    ''' Names shorter than 2 characters become "anonymous" and longer ones are cut to 13. That keeps
    ''' the text within the RSA limit: 24 hash characters, a line break, 13 name characters and two
    ''' hyphens make 41, leaving 17 for version and date. The Base64 result is also put on the
    ''' clipboard.
    ''' </summary>
    Protected Function preparer()
        Dim encodedString As String
        Dim str1 As String = strUserName.Text
        If str1.Length < 2 Then
            str1 = "anonymous"

        End If
        If str1.Length > 13 Then
            str1 = str1.Substring(0, 13)
        End If
        encodedString = hashData(getIndividual) & vbCrLf & str1 & "-" & Application.ProductVersion & "-" & Date.Today
        Dim plainText As Byte()
        ' If asencd fails it returns Nothing, and ToBase64String below then throws.
        plainText = CType(asencd(encodedString), Byte())
        btr.Enabled = True
        Clipboard.SetDataObject(Convert.ToBase64String(plainText), False)
        Return Convert.ToBase64String(plainText)
    End Function

    ''' <summary>
    ''' readConf must run before preparer, because it fills the user name that preparer embeds.
    ''' </summary>
    Private Sub regact_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        readConf()
        If withError Then
            Close()
        Else
            txEnc.Text = CType(preparer(), String)
        End If
    End Sub

    ''' <summary>
    ''' chrg leaves the button enabled only when the code was rejected, and only then is the dialog
    ''' result set to Cancel.
    ''' </summary>
    Private Sub btr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btr.Click
        Dim multi As Boolean = True
        chrg()
        If btr.Enabled = multi Then
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the request when focus leaves the name box, so the request carries the edited name.
    ''' </summary>
    Private Sub strUserName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles strUserName.Leave

        txEnc.Text = CType(preparer(), String)
    End Sub

    Private Sub lnkAuthor_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAuthor.LinkClicked
        Try
            Dim shl As Object
            shl = CreateObject("WScript.Shell")
            shl.Run("mailto:support@shareware.example")
        Catch
            MsgBox("Произошла неизвестная ошибка при выполнении команды. Пожалуйста, для получения регистрационной информации отправьте письмо по адресу support@shareware.example", MsgBoxStyle.Information, Application.ProductName)
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Dim shl As Object
            shl = CreateObject("WScript.Shell")
            shl.Run("http://programs.example/programs/")
        Catch
            MsgBox("Произошла неизвестная ошибка при выполнении команды. Адрес сайта в интернете: http://programs.example/programs/ (зеркало: http://mirror.example/) ", MsgBoxStyle.Information, Application.ProductName)
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            Dim shl As Object
            shl = CreateObject("WScript.Shell")
            shl.Run("iexplore.exe " & Application.StartupPath & "\readme.htm#registration")
        Catch
            MsgBox("Произошла неизвестная ошибка при выполнении команды. Адрес сайта в интернете: http://programs.example/programs/ (зеркало: http://mirror.example/) ", MsgBoxStyle.Information, Application.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' The tooltip label is shown only while the request box has focus and is hidden again on
    ''' Leave.
    ''' </summary>
    Private Sub txEnc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txEnc.Enter
        lbToolTip.Visible = True
    End Sub

    Private Sub txEnc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txEnc.Leave
        lbToolTip.Visible = False

    End Sub
End Class
