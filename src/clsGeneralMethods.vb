Imports System
Imports System.IO
Imports System.Net.Mail
Imports System.Reflection
Imports System.Configuration
Imports System.Xml.XPath
Imports System.Data.SqlClient

Imports DeKlarit.Common

Public Class clsGeneralMethods

    '****************************************************************************'
    ' Read Image File and Store in Byte Array                                   '
    '****************************************************************************'

    Public Shared Function ReadImageToByteArray(ByVal strFileName As String) As Byte()
        Dim fs As System.IO.FileStream = Nothing
        Dim bytImage() As Byte
        Try
            fs = New System.IO.FileStream(strFileName, FileMode.Open, FileAccess.Read)
            Dim fi As New FileInfo(strFileName)
            ' Convert.ToInt32 throws for files larger than Int32.MaxValue bytes. That exception is
            ' caught, so the message is shown and no array is filled.
            Dim numBytes As Integer = Convert.ToInt32(fi.Length)
            'read the bytes

            ReDim bytImage(numBytes - 1)
            fs.Read(bytImage, 0, numBytes)

        Catch ex As Exception
            MessageBox.Show("Error reading image to array :" & ex.Message)
        Finally
            If fs IsNot Nothing Then fs.Close()
        End Try
        ' If the open or the length step fails, bytImage was never dimensioned and Nothing is
        ' returned after the message box. A 1,024-byte file gives an array indexed 0 to 1023.
        Return bytImage
    End Function

    '****************************************************************************'
    ' Convert ByteArray back to Image                                            '
    '****************************************************************************'

    Public Shared Function GetImageFromByteArray(ByVal bytePicture() As Byte) As System.Drawing.Image
        Dim imgResult As Image
        Dim mstream As MemoryStream
        Try
            mstream = New MemoryStream(bytePicture)
            ' Copied into a bitmap of its own, as an image read from a stream needs that stream open.
            imgResult = New System.Drawing.Bitmap(System.Drawing.Image.FromStream(mstream))
        Catch ex As Exception
            MessageBox.Show("GetImageFromByteArray :" & ex.Message)
        Finally
            ' mstream is still Nothing if the MemoryStream constructor threw, for example on a
            ' Nothing array; the test avoids a second exception here.
            If mstream IsNot Nothing Then
                mstream.Close()
                mstream.Dispose()
            End If
        End Try
        ' On any failure imgResult is never assigned, so Nothing is returned.
        Return imgResult
    End Function

    '****************************************************************************'
    ' Check if String is Positive Integer                                        '
    '****************************************************************************'

    Public Shared Function IsPositiveInteger(ByVal str As String) As Boolean

        ' Zero counts as positive, since only res < 0 clears the flag. So "0" and "+7" give True,
        ' while "-5", "3.5", "abc" and values beyond Integer range give False.
        Dim blnOk As Boolean = True
        Dim res As Integer = 0
        Try
            res = Integer.Parse(str)
            If res < 0 Then blnOk = False
        Catch ex As Exception
            blnOk = False
        End Try
        Return blnOk

    End Function

    '****************************************************************************'
    ' Convert String to Integer                                                  '
    '****************************************************************************'

    Public Shared Function ConvertToInteger(ByVal str As String) As Integer

        ' A parse failure gives 0, so callers cannot tell "0" from unparseable text.
        Dim intResult As Integer = 0
        Try
            intResult = Integer.Parse(str)
        Catch ex As Exception
            intResult = 0
        End Try
        Return intResult

    End Function


    '****************************************************************************'
    ' Send Email                                                                 '
    '****************************************************************************'

    ' using ChilKat email - as System.Net Namespace throws an error everytime - does not matter what the Authentication of the Smtp Server is set too...
    Public Shared Function SendEmail(ByVal strSubject As String, _
                                   ByVal strBody As String, _
                                   ByVal strFrom As String, _
                                   ByVal strToName As String, _
                                   ByVal strToEmail As String) As Boolean

        Dim objMailMan As New Chilkat.MailMan
        Dim oEmail As Chilkat.Email
        Dim success As Boolean = False

        ' The SMTP host and credentials come from ApplicationVariables globals; nothing is sent
        ' until the component unlocks.
        success = objMailMan.UnlockComponent(ApplicationVariables.gChilkatUnlockCode)

        If success = False Then
            MsgBox("Chilkat license has expired. Please contact support", MsgBoxStyle.Exclamation, "Chilkat Mail")
            ' Exit Function returns the Boolean default, False.
            Exit Function
        End If

        objMailMan.SmtpHost = ApplicationVariables.gSmtpHost
        objMailMan.SmtpUsername = ApplicationVariables.gEMailUserName
        objMailMan.SmtpPassword = ApplicationVariables.gEmailPassword

        oEmail = New Chilkat.Email
        oEmail.Subject = strSubject
        oEmail.Body = strBody
        oEmail.From = strFrom
        oEmail.AddTo(strToName, strToEmail)

        ' A failed send is logged with the library's LastErrorText and reported to the user, and
        ' False is returned.
        success = objMailMan.SendEmail(oEmail)

        If (success = False) Then
            WriteToLogFile("SendEmail", objMailMan.LastErrorText)
            MsgBox("Error Sending Email!" & vbCrLf & "Please check Email Setting Defaults", MsgBoxStyle.OkOnly)
            Return success
        End If

        ' From here the result reflects closing the connection, so False is returned when the
        ' close fails even though the email went out; "Email sent" is still logged.
        success = objMailMan.CloseSmtpConnection()
        If (success = False) Then
            WriteToLogFile("SendEmail", "Connection to SMTP server not closed cleanly")
            WriteToLogFile("SendEmail", objMailMan.LastErrorText)
        End If

        WriteToLogFile("SendEmail", "Email sent to:" & strToEmail)

        Return success

    End Function

    '****************************************************************************'
    ' Write to Log File                                                          '
    '****************************************************************************'

    Public Shared Sub WriteToLogFile(ByVal location As String, ByVal err As String)
        ' Appends an entry made of a blank line, the current time, a dashed line, "location, err"
        ' and another dashed line. The entry goes to a log file for each day, under the startup
        ' folder. Every exception is swallowed, so logging never throws to its callers.
        Dim fsLog As FileStream = Nothing
        Dim fsLogWrite As FileStream = Nothing
        Dim LogFolder As String
        Dim swLogDummy As StreamWriter = Nothing
        Dim swLog As StreamWriter = Nothing
        Try
            ' Build the Logfile name.
            LogFolder = Application.StartupPath & "\Log_" & Format(Today(), "dd-MM-yy") & ".txt"
            ' The first open with OpenOrCreate only makes sure the file exists; it is then
            ' reopened in Append mode so new entries go to the end.
            fsLog = New FileStream(LogFolder, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            swLogDummy = New StreamWriter(fsLog)
            ' Create a new Logfile if none exists.
            swLogDummy.Close()
            fsLog.Close()

            fsLogWrite = New FileStream(LogFolder, FileMode.Append, FileAccess.Write)
            swLog = New StreamWriter(fsLogWrite)
            ' Write current date and time to the Log.
            swLog.WriteLine("")
            swLog.WriteLine(Now())
            swLog.WriteLine("--------------------------------------------")
            swLog.WriteLine(location & ", " & err)
            swLog.WriteLine("--------------------------------------------")
            swLog.Close()
            fsLogWrite.Close()

        Catch ex As Exception
            ' Occur an error. - terminate silently!
        End Try
    End Sub

    '****************************************************************************'
    ' Create Start Up Shortcut in System Start Up Folder                            '
    '****************************************************************************'

    Public Shared Sub CreateStartUpShortcut()
        ' Any previous shortcut files are deleted first, because the CreateNew open below throws
        ' if the file already exists.
        If System.IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\ValvaRio.lnk") Then
            System.IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\ValvaRio.lnk")
        End If

        If System.IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\ValvaRio.appref-ms") Then
            System.IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\ValvaRio.appref-ms")
        End If

        Dim fsLogWrite As FileStream = Nothing
        Dim strPath As String
        Dim swFile As StreamWriter = Nothing
        Try
            strPath = Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\ValvaRio.appref-ms"
            fsLogWrite = New FileStream(strPath, FileMode.CreateNew, FileAccess.ReadWrite)
            ' Written as Unicode, which is UTF-16, and the file's whole content is the single line
            ' that follows.
            swFile = New StreamWriter(fsLogWrite, System.Text.Encoding.Unicode)
            swFile.WriteLine("http://deploy.example/Messaging/Ver001/ValvaRio.application#ValvaRio.application, Culture=neutral, PublicKeyToken=b03243c6897eafe8, processorArchitecture=x86")
            swFile.Close()
            fsLogWrite.Close()
        Catch ex As Exception
            ' Occur an error. - terminate silently!
            If Not fsLogWrite Is Nothing Then fsLogWrite.Close()
            If Not swFile Is Nothing Then swFile.Close()
        End Try
    End Sub

    '****************************************************************************'
    ' Restore config file from last successful backup                           '
    '****************************************************************************'

    Public Shared Function RestoreConfig(ByVal strApplicationFolderName As String) As Boolean

        ' Copies the config backup from the local application data folder over the config in the
        ' startup folder, then reads its ConnectionString setting. If a connection with it opens,
        ' the string is stored in ApplicationVariables.gStringConnection and True is returned;
        ' otherwise the result is False.
        Dim blnResult As Boolean = True
        Dim strConfigPath As String = ""
        Dim strConnect As String = ""

        Try

            ' GetFileName strips the folder from the assembly location plus ".config", so
            ' "C:\App\Prog.exe" gives "Prog.exe.config".
            strConfigPath = Environment.GetFolderPath _
                (Environment.SpecialFolder.LocalApplicationData) & "\" & strApplicationFolderName & "\" & _
                System.IO.Path.GetFileName(System.Reflection.Assembly.GetExecutingAssembly().Location & ".config")

            If System.IO.File.Exists(strConfigPath) Then
                System.IO.File.Copy(strConfigPath, Application.StartupPath & "\" & System.IO.Path.GetFileName(strConfigPath), True)
                strConnect = clsGeneralMethods.GetNodeValueFromXML("configuration/appSettings", strConfigPath)
            End If

            ' Or evaluates both sides, so ConnectToDatabase runs even on an empty string. When no
            ' backup exists strConnect stays empty and the result is False.
            If (Not clsGeneralMethods.ConnectToDatabase(strConnect)) Or strConnect.Length = 0 Then
                blnResult = False
            Else
                ApplicationVariables.gStringConnection = strConnect
            End If

        Catch ex As Exception
            blnResult = False
            clsGeneralMethods.WriteToLogFile("RestoreConfig", ex.Message)
        End Try

        Return blnResult

    End Function

    '****************************************************************************'
    ' Backups the config file for the applicadtion                              '
    '****************************************************************************'

    Public Shared Sub BackUpConfig(ByVal strFolderName As String)

        Dim strConfigPath As String
        Dim strAppDataFolder As String

        ' This is the same file name that RestoreConfig looks for, so a backup made here is what
        ' it restores.
        strConfigPath = System.Reflection.Assembly.GetExecutingAssembly().Location & ".config"

        strAppDataFolder = Environment.GetFolderPath _
            (Environment.SpecialFolder.LocalApplicationData) & "\" & strFolderName

        Try

            If Not System.IO.Directory.Exists(strAppDataFolder) Then
                System.IO.Directory.CreateDirectory(strAppDataFolder)
            End If

            If System.IO.File.Exists(strConfigPath) Then
                System.IO.File.Copy(strConfigPath, strAppDataFolder & "\" & _
                System.IO.Path.GetFileName(strConfigPath), True)
            End If

        Catch ex As Exception
            clsGeneralMethods.WriteToLogFile("BackUpConfig", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Selects nodes by the XPath in strNode and walks every descendant element of each. It returns
    ''' the value attribute of the first element whose key attribute is "ConnectionString", and ""
    ''' when there is none. Exit Do leaves only the inner loop, so a match under a later selected
    ''' node overwrites an earlier one. Load errors are not caught here.
    ''' </summary>
    Public Shared Function GetNodeValueFromXML(ByVal strNode As String, ByVal strXMLPath As String)

        Dim strValue As String = ""

        Dim doc As System.Xml.XPath.XPathDocument
        Dim nodeDescIterator As XPathNodeIterator
        Dim node As XPathNavigator

        doc = New System.Xml.XPath.XPathDocument(strXMLPath)
        node = doc.CreateNavigator()
        nodeDescIterator = node.Select(strNode)

        Do While nodeDescIterator.MoveNext

            Dim childIterator As XPathNodeIterator = nodeDescIterator.Current.SelectDescendants(XPathNodeType.Element, False)

            Do While childIterator.MoveNext

                If (childIterator.Current.GetAttribute("key", "").Equals("ConnectionString")) Then
                    strValue = childIterator.Current.GetAttribute("value", "")
                    Exit Do
                End If

            Loop

        Loop

        Return strValue

    End Function

    ''' <summary>
    ''' Opens and closes a connection only as a test. Any exception, including a badly formed
    ''' connection string, gives False, and the Finally closes the connection on both paths.
    ''' </summary>
    Public Shared Function ConnectToDatabase(ByVal strConnectionString As String) As Boolean

        Dim mConnection As SqlConnection = Nothing

        Try

            mConnection = New SqlConnection(strConnectionString)
            mConnection.Open()

        Catch exc As Exception
            Return False
        Finally
            If mConnection IsNot Nothing Then mConnection.Close()
        End Try

        Return True

    End Function


End Class
