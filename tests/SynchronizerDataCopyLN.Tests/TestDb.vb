Imports System.Diagnostics
Imports System.IO
Imports System.Xml
Imports SynchronizerDataCopyLN.General

' Gives each test a fresh MariaDB database sync_tests (the library's Schema.sql and TestData.sql), its
' user, a DSN in a temporary odbc.ini named by ODBCINI, and the .sss keys the host hands to Initalize.
Friend Module TestDb
    ''' <summary>
    ''' Reset deletes and recreates this folder on every call and hands it to the library as the
    ''' webdirectory key, so change-data files from one test never reach the next.
    ''' </summary>
    Friend ReadOnly WebDir As String = Path.Combine(Path.GetTempPath(), "sync_tests_web")

    ' Runs SQL as root through the mysql client; returns the rows, columns joined by "|", rows by ";".
    Friend Function Rows(ByVal sSql As String, Optional ByVal sDatabase As String = "sync_tests") As String
        ' -N leaves out the column-name header and -B prints tab-separated rows, one per line,
        ' which the Replace calls below rely on; the SQL goes in on standard input, not on the
        ' command line.
        Dim oInfo As New ProcessStartInfo("mysql", "-u root -N -B " & sDatabase) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using oProcess = Process.Start(oInfo)
            oProcess.StandardInput.Write(sSql)
            ' Closing standard input marks the end of the script; until then mysql keeps waiting
            ' for more and the reads below would not finish.
            oProcess.StandardInput.Close()
            Dim sOut = oProcess.StandardOutput.ReadToEnd()
            Dim sErr = oProcess.StandardError.ReadToEnd()
            oProcess.WaitForExit()
            ' A failing statement raises an exception with mysql's own error text, so a broken
            ' setup stops the test at once.
            If oProcess.ExitCode <> 0 Then Throw New Exception(sErr)
            ' Two rows A1/Bolt and B2/Nut come back as "A1|Bolt;B2|Nut": the last newline is
            ' trimmed first, so no ";" trails, and no rows give "".
            Return sOut.TrimEnd(ChrW(10)).Replace(vbTab, "|").Replace(vbLf, ";")
        End Using
    End Function

    Friend Function Reset(Optional ByVal sAppln As String = "1028") As Collection
        ' The library's shared connection from an earlier test is closed before the database under
        ' it is dropped.
        If g_Connection IsNot Nothing Then g_Connection.Close()
        ' These statements run with an empty database name, so without a default database, since
        ' sync_tests may not exist yet.
        Rows("DROP DATABASE IF EXISTS sync_tests; CREATE DATABASE sync_tests; " &
             "CREATE USER IF NOT EXISTS 'sync_tester'@'localhost' IDENTIFIED BY 'Sync-pw1'; " &
             "GRANT ALL ON sync_tests.* TO 'sync_tester'@'localhost';", "")
        Dim sBase = AppDomain.CurrentDomain.BaseDirectory
        Rows(File.ReadAllText(Path.Combine(sBase, "Schema.sql")) & File.ReadAllText(Path.Combine(sBase, "TestData.sql")))
        Dim sIni = Path.Combine(Path.GetTempPath(), "sync_tests_odbc.ini")
        File.WriteAllText(sIni, "[sync_tests]" & vbLf & "Driver=MariaDB Unicode" & vbLf &
                          "Server=localhost" & vbLf & "Database=sync_tests" & vbLf &
                          "InitStmt=SET sql_mode='ORACLE,NO_BACKSLASH_ESCAPES'" & vbLf & "Option=67108864" & vbLf)
        ' ODBCINI points the ODBC driver manager at the file just written, so the DSN sync_tests
        ' in the keys below resolves to this freshly built database.
        Environment.SetEnvironmentVariable("ODBCINI", sIni)
        If Directory.Exists(WebDir) Then Directory.Delete(WebDir, True)
        Directory.CreateDirectory(WebDir)

        Dim oKeys As New Collection
        oKeys.Add(sAppln, "SatelliteAppln")
        ' In the library's General module, ldbp 2 is DB_TYPE.ORACLE and ImplementationType 0 is
        ' IMPLIMENTATIONTYPE.BOLBOR.
        oKeys.Add("2", "ldbp")
        oKeys.Add("sync_tests", "dsn")
        oKeys.Add("sync_tester", "user")
        oKeys.Add("Rxob,qv0", "password") ' Sync-pw1 as the configuration program stores it
        oKeys.Add("0", "ImplementationType")
        oKeys.Add(WebDir, "webdirectory")
        Return oKeys
    End Function

    ''' <summary>
    ''' sMore is placed inside ControlArea after eventAction, which is how a test adds
    ''' eventHasMoreBatches; sRecords is copied into DataArea as it stands, so each record element
    ''' carries its own name and actionType.
    ''' </summary>
    Friend Function Msg(ByVal sAction As String, ByVal sRecords As String, Optional ByVal sMore As String = "", Optional ByVal sEntity As String = "Item") As XmlDocument
        Dim oDoc As New XmlDocument()
        oDoc.LoadXml("<root><ControlArea><eventEntity>" & sEntity & "</eventEntity><eventAction>" & sAction & "</eventAction>" & sMore &
                     "</ControlArea><DataArea>" & sRecords & "</DataArea></root>")
        Return oDoc
    End Function
End Module
