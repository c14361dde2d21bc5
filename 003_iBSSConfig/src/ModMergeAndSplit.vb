Option Strict Off
Option Explicit On
Module ModMergeAndSplit

	
	'*************************************************************************************************
	'* Function:    ExecuteMergeAndSplit
	'*
	'* Inputs:      sFileName for which the config has to be created
	'**************************************************************************************************
	Public Function ExecuteMergeAndSplit(ByRef SSSFileWithPath As String)
        On Error GoTo ErrHandler

        If SplitSSSFiles(SSSFileWithPath) <> 1 Then Exit Function 'split the serverside selected file to different Files for various Products

        Dim sArgument As String

        sArgument = PrepareArgumentsForJavaServer("SMS") & " " & PrepareArgumentsForJavaServer("SS")
        'RunServer is a file that contains the command for executing Server
        'It is Dynamically created
        Shell("RunServer.bat " & sArgument, AppWinStyle.MinimizedNoFocus)

        ExecuteDispatcher()

        Exit Function
ErrHandler:
        MsgBox("Errors while starting Merge and Split configuration..." & vbCrLf & Err.Description)
    End Function

    Public Function PrepareArgumentsForJavaServer(ByRef sApp As String) As String
        Dim sDSN As String
        Dim sAppln As String, sUserID As String, sPassWd As String
        Dim sLdbp As String

        'Preparing the Arguments and creating Actual string that will execute Server

        'Extracting DSN from Individual product file selected.
        With frmEditConfigurationMergeSplit
            sAppln = .GetAttributeValueFromSSS(sApp, "SatelliteAppln")
            sUserID = .GetAttributeValueFromSSS(sApp, "user")
            sPassWd = EncodePWD(.GetAttributeValueFromSSS(sApp, "password"))
            sLdbp = .GetAttributeValueFromSSS(sApp, "ldbp")
            'Return values in ""IF Application Name;DSN;UID;PW;Server Mode""
            If CDbl(.GetAttributeValueFromSSS(sApp, "ldbp")) = 2 Then
                'for Oracle TNSName is fetched, because it is written to Init file. Refer frmSetCnxn
                sDSN = frmConfigurationSelector.getTNSName(.GetAttributeValueFromSSS(sApp, "dsn"), sUserID, sPassWd)
            Else
                sDSN = .GetAttributeValueFromSSS(sApp, "dsn")
            End If
        End With
        PrepareArgumentsForJavaServer = """" & sAppln & ";" & sDSN & ";" & sUserID & ";" & sPassWd & ";" & sLdbp & """"
    End Function

    '****************************************************************************************************
    '* Function:    SplitSSSFiles
    '*
    '* Inputs:      sFile : Name Of File
    '* Outputs:     1 if success
    '****************************************************************************************************
    Public Function SplitSSSFiles(ByVal sFile As String) As Short
        On Error GoTo ErrHandler
        If executeConsole(sFile, "SMS") <> 1 Then Exit Function 'Run the program for SMS product
        If executeConsole(sFile, "SS") <> 1 Then Exit Function 'Run the program For SS Product
        SplitSSSFiles = 1 'If everything in the function goes all right, Return 1
        Exit Function
ErrHandler:
        MsgBox(Err.Description)
        SplitSSSFiles = False 'Otherwise Return False
    End Function

    '****************************************************************************************************
    '* Function:    WriteSectionToMNSFile
    '*
    '* Outputs:     True if the section has been written
    '****************************************************************************************************
    Public Function WriteSectionToMNSFile(ByRef sApp As String, ByRef sFilename As String) As Boolean
        Dim sPath As String
        Dim sBuffer As String
        sPath = My.Application.Info.DirectoryPath & "\lib\" & sFilename
        Dim oFile As System.IO.StreamWriter
        Dim lLength As Integer
        WriteSectionToMNSFile = False

        sBuffer = Space(32767)

        'Default -- 32767, the largest section the profile functions return
        lLength = GetPrivateProfileSection(sApp, sBuffer, 32767, strConfigFileNameWithPath)
        sBuffer = Replace(Left(sBuffer, lLength), Chr(0), vbCrLf)
        oFile = System.IO.File.CreateText(sPath)
        oFile.Write(sBuffer)
        oFile.Close()
        WriteSectionToMNSFile = True
        Exit Function
    End Function
    '********************************************************
    '*Procedure name:  executeConsole
    '*Arguments:       strFile : .sss FileWith Path and sApp the Application Name
    '*Return value:
    '*Function: runs the .exe that will Split the .sss file
    '********************************************************
    Public Function executeConsole(ByRef strFile As String, ByRef sApp As String) As Short
        On Error GoTo ErrHandler
        Dim argstring As String
        Dim s As Object

        executeConsole = False
        argstring = " /F """ & strFile & """ /C " & sApp

        s = Shell("iBSrvSyn.exe " & argstring, AppWinStyle.NormalFocus)
        executeConsole = 1
        Exit Function


ErrHandler:
        s = Replace(GetI18NString("SLBL0126"), "%1", vbCrLf)
        s = Replace(s, "%2", Err.Description)
        MsgBox(s, MsgBoxStyle.Critical)
        executeConsole = False
    End Function

    '***********************************************************************************************************************************
    'Purpose   : Execute the Event Dispatcher Utility for creating Dispatcher.properties files and execute
    '***********************************************************************************************************************************
    ' <PublisherBuscomponent> - Value of this is read from Database against PublisherBusComp field
    ' <ConsumerBusComponents> - Consumer Bus Component list gets created from Database
    '***********************************************************************************************************************************
    Private Function ExecuteDispatcher() As Boolean
        Dim sDirLdapDispMain As String, sDirLdapDisp As String
        Dim sTemp As String
        Dim oFoundRows() As DataRow
        Dim sClientBusComp As Object
        Dim sPublisherBusComp As Object, sConsumerBusComp As Object
        Dim iRow As Integer
        Dim OdbcComm As New System.Data.Odbc.OdbcCommand 'Trappable problem at the Object Variable Level
        Dim dTRd As System.Data.DataTableReader
        Dim oDataTable As New System.Data.DataTable
        Dim oDataRow As System.Data.DataRow
        Dim oDataColumn As System.Data.DataColumn
        Dim oOdbcDataReader As System.Data.Odbc.OdbcDataReader

        On Error GoTo ErrHandler
        ExecuteDispatcher = False

        ' Main Directory where Bus Component Directories are located.
        sDirLdapDispMain = My.Application.Info.DirectoryPath & "\" & "OAComponents"
        ' Columns of DataTable to carry Bus Comp details

        ' Create Data Table
        oDataColumn = New System.Data.DataColumn()
        oDataColumn.DataType = System.Type.GetType("System.String")
        oDataColumn.MaxLength = 50
        oDataColumn.ColumnName = "PublisherBusComp"
        oDataTable.Columns.Add(oDataColumn)

        oDataColumn = New System.Data.DataColumn()
        oDataColumn.DataType = System.Type.GetType("System.String")
        oDataColumn.MaxLength = 2000
        oDataColumn.ColumnName = "ClientBusComp"
        oDataTable.Columns.Add(oDataColumn)

        'Open Database Connection with SMS
        Dim oOdbcConnection As New System.Data.Odbc.OdbcConnection
        oOdbcConnection.ConnectionString = "DSN=" & frmEditConfigurationMergeSplit.GetAttributeValueFromSSS("SMS", "dsn") & ";" & "UID=" & frmEditConfigurationMergeSplit.GetAttributeValueFromSSS("SMS", "user") & ";" & "PWD=" & DecodePWD(frmEditConfigurationMergeSplit.GetAttributeValueFromSSS("SMS", "password")) & ";"
        oOdbcConnection.Open()
        OdbcComm.Connection = oOdbcConnection

        'Looping to add rows from SMS
        sTemp = "SELECT DISTINCT publisherBC,BCname FROM S3BCDETAILS WHERE publisherBC !='' AND NOT (publisherBC is NULL) GROUP BY BCname,publisherBC "
        OdbcComm.CommandText = sTemp
        oOdbcDataReader = OdbcComm.ExecuteReader()

        Do While oOdbcDataReader.Read
            sPublisherBusComp = Trim(oOdbcDataReader("publisherBC"))
            sConsumerBusComp = Trim(oOdbcDataReader("BCName"))

            oDataRow = oDataTable.NewRow()
            oDataRow("PublisherBusComp") = sPublisherBusComp
            oDataRow("ClientBusComp") = sConsumerBusComp
            oDataTable.Rows.Add(oDataRow)
        Loop
        oOdbcDataReader.Close()
        oOdbcConnection.Close()

        'Open Database Connection with SS
        'Writing date from SS Database
        oOdbcConnection.ConnectionString = "DSN=" & frmEditConfigurationMergeSplit.GetAttributeValueFromSSS("SS", "dsn") & ";" & "UID=" & frmEditConfigurationMergeSplit.GetAttributeValueFromSSS("SS", "user") & ";" & "PWD=" & DecodePWD(frmEditConfigurationMergeSplit.GetAttributeValueFromSSS("SS", "password")) & ";"
        oOdbcConnection.Open()

        OdbcComm.CommandText = sTemp
        oOdbcDataReader = OdbcComm.ExecuteReader()

        Do While oOdbcDataReader.Read
            sPublisherBusComp = Trim(oOdbcDataReader("publisherBC"))
            sConsumerBusComp = Trim(oOdbcDataReader("BCName"))

            ' Check if Rows with PublisherBusComp in Table
            oFoundRows = oDataTable.Select("PublisherBusComp='" & Replace(sPublisherBusComp, "'", "''") & "'")
            If oFoundRows.Length = 0 Then ' Publisher bus comp not previously added to datatable
                oDataRow = oDataTable.NewRow()
                oDataRow("PublisherBusComp") = sPublisherBusComp
                oDataRow("ClientBusComp") = sConsumerBusComp
                oDataTable.Rows.Add(oDataRow)
            Else
                sClientBusComp = oFoundRows(0)("ClientBusComp") 'Client Bus Comp
                ' Deal with the found row
                If Array.IndexOf(Split(sClientBusComp, ";"), sConsumerBusComp) < 0 Then
                    oFoundRows(0)("ClientBusComp") = sClientBusComp & ";" & sConsumerBusComp
                End If
            End If
        Loop
        oOdbcDataReader.Close()
        oOdbcConnection.Close()

        'Now add this datatable into DataReader
        dTRd = New System.Data.DataTableReader(oDataTable)
        If dTRd.HasRows Then
            For iRow = 0 To oDataTable.Rows.Count - 1
                ' Create dispatcher.properties file, so that can be executed.
                oDataRow = oDataTable.Rows(iRow)
                sPublisherBusComp = oDataRow("PublisherBusComp")
                sDirLdapDisp = sDirLdapDispMain & "\" & sPublisherBusComp
                ' Does file already exist?
                If System.IO.Directory.Exists(sDirLdapDisp) = False Then
                    System.IO.Directory.CreateDirectory(sDirLdapDisp)
                End If

                System.IO.File.Copy(sDirLdapDispMain & "\" & "eventdispatcher.jar", sDirLdapDisp & "\" & "eventdispatcher.jar", True)
                System.IO.File.Copy(sDirLdapDispMain & "\" & "startEventDispatcher.bat", sDirLdapDisp & "\" & "startEventDispatcher.bat", True)
                System.IO.File.Copy(sDirLdapDispMain & "\eventdispatcher.properties", sDirLdapDisp & "\eventdispatcher.properties", True)
                ' Now write the dispatcher.properties file

                sTemp = System.IO.File.ReadAllText(sDirLdapDisp & "\eventdispatcher.properties")
                sTemp = Replace(sTemp, "<PublisherBuscomponent>", sPublisherBusComp)
                sTemp = Replace(sTemp, "<ConsumerBusComponents>", oDataRow("ClientBusComp"))

                System.IO.File.WriteAllText(sDirLdapDisp & "\eventdispatcher.properties", sTemp)

                'Running the Bat file
                Shell("""" & sDirLdapDisp & "\" & "startEventDispatcher.bat""", AppWinStyle.MinimizedFocus)
            Next
        End If
        dTRd.Close()

        ExecuteDispatcher = True
        Exit Function

ErrHandler:
        If Not oOdbcDataReader Is Nothing Then oOdbcDataReader.Close()
        oOdbcConnection.Close()
        If Not dTRd Is Nothing Then dTRd.Close()
        MsgBox("Could Not Execute Dispatcher component..." & vbCrLf & "Reason: " & vbCrLf & Err.Description)
        ExecuteDispatcher = False

    End Function

End Module
