Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Helpers of the Run and merge-and-split tests: the program's folder with its lib\ files and the
''' stand-ins' records, the ibss_ databases and DSNs on the local MariaDB, and a UI thread on which
''' the program's forms run while open dialogs and message boxes are answered.
''' </summary>
Friend Module RunTestKit
    Public Const DbUser As String = "ibss_user"
    Public Const DbPassword As String = "pw"
    ' The password as the .sss files keep it (EncodePWD).
    Public Const DbPasswordInFile As String = "qv"

    Public ReadOnly ProgramDir As String = Path.GetDirectoryName(GetType(iBSSConfig.frmConfigurationSelector).Assembly.Location)
    Public ReadOnly LibDir As String = Path.Combine(ProgramDir, "lib")

    ''' <summary>The lib folder holds only the given files; the stand-ins' records are gone.</summary>
    Public Sub PrepareProgramDir(ByVal ParamArray files() As KeyValuePair(Of String, String))
        Environment.CurrentDirectory = ProgramDir
        Directory.CreateDirectory(LibDir)
        For Each f In Directory.GetFiles(LibDir) : File.Delete(f) : Next
        For Each f In {"iBSrvSyn.log", "RunServer.log"} : File.Delete(Path.Combine(ProgramDir, f)) : Next
        For Each d In Directory.GetDirectories(Path.Combine(ProgramDir, "OAComponents")) : Directory.Delete(d, True) : Next
        For Each f In files : File.WriteAllText(Path.Combine(LibDir, f.Key), f.Value) : Next
    End Sub

    Public Function SssFile(ByVal name As String, ByVal text As String) As KeyValuePair(Of String, String)
        Return New KeyValuePair(Of String, String)(name, text)
    End Function

    ''' <summary>The key=value lines of a product's configuration, as the editor writes them.</summary>
    Public Function Config(ByVal product As String, ByVal dsn As String, Optional ByVal ldbp As Integer = 1) As String
        Return "SatelliteAppln=" & product & vbCrLf & "ldbp=" & ldbp & vbCrLf & "dsn=" & dsn & vbCrLf & "database=" & dsn & vbCrLf &
            "dbmachinename=localhost" & vbCrLf & "user=" & DbUser & vbCrLf & "savepass=1" & vbCrLf & "password=" & DbPasswordInFile & vbCrLf &
            "autologin=1" & vbCrLf & "owbuscomponent=BC" & product & vbCrLf & "logdirectory=" & ProgramDir & "/log" & vbCrLf &
            "webdirectory=" & ProgramDir & vbCrLf & "batchsize=100" & vbCrLf & "delay=30" & vbCrLf
    End Function

    ''' <summary>The lines a stand-in has recorded in its log, waiting until there are at least count.</summary>
    Public Function Recorded(ByVal logFile As String, ByVal count As Integer, Optional ByVal seconds As Integer = 20) As String()
        Dim lines As String() = {}
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            If File.Exists(logFile) Then lines = File.ReadAllLines(logFile)
            If lines.Length >= count OrElse Now > until Then Return lines
            Threading.Thread.Sleep(100)
        Loop
    End Function

    '--- Databases -------------------------------------------------------------------------------

    Private ReadOnly OdbcIni As String = WriteOdbcIni()

    ' One DSN file for the whole run, named by ODBCINI, which unixODBC reads at connect time.
    ' DSN "localhost" is the name the driver reports as the server's (the Oracle TNS name that
    ' getTNSName fetches); it leads to the ibss_sms database. An empty DSN name takes Default,
    ' whose database does not exist.
    Private Function WriteOdbcIni() As String
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "ibss_tests_odbc.ini")
        Dim sText As String = ""
        For Each dsn In {"Default", "ibss_sms", "ibss_ss", "localhost"}
            sText &= "[" & dsn & "]" & vbLf & "Driver=MariaDB Unicode" & vbLf & "Server=localhost" & vbLf &
                "Database=" & If(dsn = "localhost", "ibss_sms", If(dsn = "Default", "ibss_none", dsn)) & vbLf &
                "InitStmt=SET sql_mode='ORACLE,NO_BACKSLASH_ESCAPES'" & vbLf
        Next
        File.WriteAllText(sFile, sText)
        Environment.SetEnvironmentVariable("ODBCINI", sFile)
        Return sFile
    End Function

    ''' <summary>Runs SQL as the server's root through the mysql client; returns its output.</summary>
    Public Function RootSql(ByVal sql As String) As String
        Dim psi As New ProcessStartInfo("mysql", "-u root -N -B") With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using p As Process = Process.Start(psi)
            p.StandardInput.Write(sql)
            p.StandardInput.Close()
            Dim sOut As String = p.StandardOutput.ReadToEnd()
            Dim sErr As String = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception("mysql: " & sErr)
            Return sOut
        End Using
    End Function

    ''' <summary>
    ''' Creates database db afresh, reached through the DSN of the same name by ibss_user, with
    ''' tsparameters(backendversion) and S3BCDETAILS holding the given rows
    ''' ("(tableid, 'productID', 'publisherBC', 'BCname')", ...).
    ''' </summary>
    Public Sub CreateDatabase(ByVal db As String, ByVal backendVersion As Integer, ByVal ParamArray s3bcRows() As String)
        Dim sDsnFile As String = OdbcIni ' the DSNs are in place
        RootSql("DROP DATABASE IF EXISTS " & db & "; CREATE DATABASE " & db & ";" &
                "CREATE OR REPLACE USER '" & DbUser & "'@'localhost' IDENTIFIED BY '" & DbPassword & "';" &
                "GRANT ALL ON ibss_sms.* TO '" & DbUser & "'@'localhost'; GRANT ALL ON ibss_ss.* TO '" & DbUser & "'@'localhost';" &
                "USE " & db & "; CREATE TABLE tsparameters(backendversion INT); INSERT INTO tsparameters VALUES (" & backendVersion & ");" &
                "CREATE TABLE S3BCDETAILS(tableid INT, productID NVARCHAR(10), publisherBC NVARCHAR(50), BCname NVARCHAR(50));" &
                If(s3bcRows.Length > 0, "INSERT INTO S3BCDETAILS VALUES " & String.Join(",", s3bcRows) & ";", ""))
    End Sub

    '--- The program's forms on a UI thread -------------------------------------------------------

    ''' <summary>
    ''' Runs action on a new STA thread, as the program's Main does, so the forms' default
    ''' instances are fresh. While it runs, every message box is answered Yes and its text kept in
    ''' messages, the splash is closed, and a form whose type name is a key of answers is handed to
    ''' that answer each time it shows.
    ''' </summary>
    Public Function RunOnUiThread(ByVal action As Action, Optional ByVal answers As Dictionary(Of String, Action(Of Form)) = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim failure As Exception = Nothing
        Dim ui As New Threading.Thread(
            Sub()
                Dim answered As New HashSet(Of Form)
                Dim timer As New Timer With {.Interval = 100}
                AddHandler timer.Tick,
                    Sub()
                        ' A reused form that was hidden is answered again when it shows again.
                        answered.RemoveWhere(Function(f) Not f.Visible)
                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                            If Not f.Visible OrElse answered.Contains(f) Then Continue For
                            Dim sType As String = f.GetType().Name
                            If sType = "MessageBoxForm" Then
                                answered.Add(f)
                                messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                f.DialogResult = DialogResult.Yes
                            ElseIf sType = "frmSplash" Then
                                answered.Add(f)
                                f.Close()
                            ElseIf answers IsNot Nothing AndAlso answers.ContainsKey(sType) Then
                                ' Answered from the message loop, not inside this tick, so that
                                ' the dialogs it opens are answered in turn.
                                answered.Add(f)
                                Dim answer As Action(Of Form) = answers(sType)
                                f.BeginInvoke(New MethodInvoker(
                                    Sub()
                                        Try
                                            answer(f)
                                            ' A form the answer closed is answered again when it shows again.
                                            If Not f.Visible Then answered.Remove(f)
                                        Catch ex As Exception
                                            failure = ex
                                            f.Close()
                                        End Try
                                    End Sub))
                            ElseIf f.Modal Then
                                answered.Add(f)
                                messages.Add("unexpected " & sType & ": " & f.Text)
                                f.Close()
                            End If
                        Next
                    End Sub
                timer.Start()
                Try
                    action()
                Catch ex As Exception
                    If failure Is Nothing Then failure = ex
                Finally
                    timer.Stop()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList() : f.Close() : f.Dispose() : Next
                End Try
            End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then Throw New Exception("On the UI thread: " & failure.Message, failure)
        Return messages
    End Function

    ''' <summary>Runs steps on the shown main window, answering the dialogs in answers.</summary>
    Public Function WithMainWindow(ByVal steps As Action(Of iBSSConfig.frmConfigurationSelector), Optional ByVal answers As Dictionary(Of String, Action(Of Form)) = Nothing) As List(Of String)
        Return RunOnUiThread(Sub() steps(ShowMainWindow()), answers)
    End Function

    ''' <summary>Shows the main window (its Load lists lib\) and returns it.</summary>
    Public Function ShowMainWindow() As iBSSConfig.frmConfigurationSelector
        Dim main As iBSSConfig.frmConfigurationSelector = iBSSConfig.My.MyProject.Forms.frmConfigurationSelector
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Selects exactly the listed files in the main window's list.</summary>
    Public Sub SelectFiles(ByVal main As iBSSConfig.frmConfigurationSelector, ByVal ParamArray names() As String)
        For Each item As ListViewItem In main.LVConfig.Items
            item.Selected = names.Contains(item.Text)
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Presses a dialog's OK (its AcceptButton, else the button captioned OK).</summary>
    Public Sub PressOk(ByVal dialog As Form)
        Dim ok As IButtonControl = dialog.AcceptButton
        If ok Is Nothing Then ok = FindControls(dialog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "").ToUpper() = "OK")
        ok.PerformClick()
    End Sub

    Public Function FindControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(FindControls(c)))
    End Function

    ''' <summary>A control of a form, found by name however deep it sits.</summary>
    Public Function Field(ByVal dialog As Form, ByVal name As String) As Control
        Return FindControls(dialog).First(Function(c) c.Name = name)
    End Function
End Module
