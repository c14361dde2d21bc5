Option Strict Off
Option Explicit On
Module ShellProcess
	
	Public sFilesForMnS_SMS As String 'Will store files for SMS product after splitting it from the FileWithPath SSSFileWithPath
	Public sFilesForMnS_SS As String 'Will store files for SS product after splitting it from the FileWithPath SSSFileWithPath
	
	' Product types
	Public Enum PRODUCT_IDENTIFIER
		enumMobileService = 0
		enumServiceScheduler = 1
		enumeService = 2
	End Enum
	
	' data structure to be used with mergeAndsplit screen
	Public Structure DBInfo
        Dim iProduct As String
        Dim sDBTyp As String
        Dim sDsn As String
        Dim sUser As String
        Dim sPwd As String
        Dim DBName As String
        Dim MachineName As String
        Dim BackEND As String
    End Structure
    Private DBInformation() As DBInfo
	
    Public SSConnection As New System.Data.Odbc.OdbcConnection
    Public SMSConnection As New System.Data.Odbc.OdbcConnection
    Public oConnection As System.Data.Odbc.OdbcConnection
	
	Public Structure PROCESS_INFORMATION
		Dim hProcess As Integer
		Dim hThread As Integer
		Dim dwProcessID As Integer
		Dim dwThreadID As Integer
	End Structure
	Public Structure STARTUPINFO
		Dim cb As Integer
		Dim lpReserved As String
		Dim lpDesktop As String
		Dim lpTitle As String
		Dim dwX As Integer
		Dim dwY As Integer
		Dim dwXSize As Integer
		Dim dwYSize As Integer
		Dim dwXCountChars As Integer
		Dim dwYCountChars As Integer
		Dim dwFillAttribute As Integer
		Dim dwFlags As Integer
		Dim wShowWindow As Short
		Dim cbReserved2 As Short
		Dim lpReserved2 As Integer
		Dim hStdInput As Integer
		Dim hStdOutput As Integer
		Dim hStdError As Integer
	End Structure
	
	'global variables
	Public Const NORMAL_PRIORITY_CLASS As Integer = &H20
	Public Const INFINITE As Short = -1 'Infinite timeout
	
	'********************************API Functions used for executing the batch on server start********************************
	Public Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
	'*********************WaitForSingleObject: Waits until the specified object is in the signaled state or the time-out interval elapses.*********************
	
	Public Declare Function CreateProcessA Lib "kernel32" (ByVal lpApplicationName As Integer, ByVal lpCommandLine As String, ByVal lpProcessAttributes As Integer, ByVal lpThreadAttributes As Integer, ByVal bInheritHandles As Integer, ByVal dwCreationFlags As Integer, ByVal lpEnvironment As Integer, ByVal lpCurrentDirectory As Integer, ByRef lpStartupInfo As STARTUPINFO, ByRef lpProcessInformation As PROCESS_INFORMATION) As Integer
	'CreateProcess: Creates a new process and its primary thread. The new process runs in the security context of the calling process.
	
	Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
	'CloseHandle: Closes an open object handle.
	
	Public Declare Sub ExitProcess Lib "kernel32" (ByVal uExitCode As Integer)
	'ExitProcess: Ends a process and all of its threads.
	
	'************************************End API functions******************************************************************
	
	'********************************************************
	'*Procedure name:  executeBatch
	'*Arguments:       sCmdLine: Command to be executed
	'*Return value:
	'*Function:        This procedure is used to execute Batch file
	'********************************************************
	Public Sub ExecuteBatch(ByRef sCmdLine As String, Optional ByRef bWaitInfinite As Boolean = True, Optional ByRef lTimeOut As Integer = 0)
        Dim retval As Integer
        Dim ProcessInfo As ShellProcess.PROCESS_INFORMATION
        Dim StartupInfo As ShellProcess.STARTUPINFO
		
		'SET CB tO length of the STARTUPINFO data type
		StartupInfo.cb = Len(StartupInfo)
		'Set dwFlags to &H1 - This definition is found in the WINBASE.H header file.
		StartupInfo.dwFlags = &H1S
		'Set wShowWindow to 0 (SW_HIDE).
		StartupInfo.wShowWindow = 0
		'Trim lead/trailing spaces in the string.
		sCmdLine = Trim(sCmdLine)
		
		'Run the Process.
		retval = CreateProcessA(0, sCmdLine, 0, 0, 1, NORMAL_PRIORITY_CLASS, 0, 0, StartupInfo, ProcessInfo)
		
		'If bWaitInfinite is true then wait infinitely for the process to end else wait for lTimeout(millisec).
		If bWaitInfinite = True Then
			retval = WaitForSingleObject(ProcessInfo.hProcess, INFINITE)
		Else
			retval = WaitForSingleObject(ProcessInfo.hProcess, lTimeOut)
		End If
		
		'Close the process handle
		retval = CloseHandle(ProcessInfo.hProcess)
		retval = CloseHandle(ProcessInfo.hThread)
	End Sub
	
	Public Function ExecuteJavaCommand(ByRef sBusCompType As String, ByRef sConnPointSvr As String, ByRef sConnPointPort As String, ByRef sLdapUID As String, ByRef sLdapPwd As String, ByRef sBusComponentName As String, ByRef sCompany As String) As Boolean
        Dim sCmdLine As String
        Dim sConnPoint As String
		
		sConnPoint = "socket://" & Trim(sConnPointSvr) & ":" & Trim(sConnPointPort)
		' Construct java command lines
		' java MyLDAP "uid;pwd;mode;parm3;parm4;parm5"
		sCmdLine = "java MyLDAP """ & _
		sLdapUID & ";" & _
		sLdapPwd & ";" & _
		"3" & ";" & _
		sBusComponentName & ";" & _
		sConnPoint & ";0"""
        ExecuteBatch(sCmdLine, True, 0)
        ' Now detect if there is any faliure and display to user as soon as error occurs
        ExecuteJavaCommand = ShowErrorIfFaliure(sBusComponentName)
	End Function
	
	'  Purpose   : Display error message to user if faliure.log is created
	Private Function ShowErrorIfFaliure(ByRef sBusComponent As String) As Boolean
		
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & "faliure.log") Then
            MsgBox("Creation of Bus Component '" & sBusComponent & "' Encountered Errors!" & vbCrLf & System.IO.File.ReadAllText(My.Application.Info.DirectoryPath & "\" & "faliure.log"))
            System.IO.File.Delete(My.Application.Info.DirectoryPath & "\" & "faliure.log")
            ShowErrorIfFaliure = False
        ElseIf System.IO.File.Exists(My.Application.Info.DirectoryPath & "\" & "success.log") Then
            MsgBox("Bus Component " & sBusComponent & " created successfully!")
            System.IO.File.Delete(My.Application.Info.DirectoryPath & "\" & "success.log")
            ShowErrorIfFaliure = True
        End If
	End Function
	
	' Obtain DSN, UID and PWd values and Open Connection
	Public Function DatabaseConnection(ByRef iProduct As PRODUCT_IDENTIFIER, ByRef sDsn As String, ByRef sUser As String, ByRef sPwd As String, Optional ByRef bCloseConn As Boolean = True) As Boolean
        On Error GoTo ErrHandler
        oConnection = New System.Data.Odbc.OdbcConnection
		
		oConnection.ConnectionString = "DSN=" & sDsn & ";" & "UID=" & sUser & ";" & "PWD=" & sPwd & ";"
		
		oConnection.Open()
		If bCloseConn = False Then
            If iProduct = PRODUCT_IDENTIFIER.enumMobileService Then
				SMSConnection = oConnection
			ElseIf iProduct = PRODUCT_IDENTIFIER.enumServiceScheduler Then 
				SSConnection = oConnection
			End If
		Else
			oConnection.Close()
			oConnection = Nothing
		End If
		DatabaseConnection = True
		Exit Function
		
ErrHandler: 
		If iProduct = PRODUCT_IDENTIFIER.enumMobileService Then 
			MsgBox("Database connection failed for Mobile Service DSN. Program will Exit!", MsgBoxStyle.Critical)
		ElseIf iProduct = PRODUCT_IDENTIFIER.enumServiceScheduler Then 
			MsgBox("Database connection failed for Service Scheduler DSN. Program will Exit!", MsgBoxStyle.Critical)
        ElseIf iProduct = PRODUCT_IDENTIFIER.enumeService Then
            MsgBox("Database connection failed for eService DSN. Program will Exit!", MsgBoxStyle.Critical)
        End If

        DatabaseConnection = False
		End
		oConnection = Nothing
	End Function
	
    Public Function UpdateDatabaseWithClientBusComponents(ByRef iProduct As PRODUCT_IDENTIFIER, Optional ByRef iTableID As Short = 0)
        Dim sUpdateDBStmt As String
        Dim sPRODUCTID As String

        On Error GoTo ErrHandler
        'First convert product codes to IDs
        Select Case iProduct
            Case PRODUCT_IDENTIFIER.enumMobileService ' MobileService
                sPRODUCTID = ProductID_EServiceRemote
            Case PRODUCT_IDENTIFIER.enumServiceScheduler ' Service Scheduler
                sPRODUCTID = ProductID_BSS
        End Select
		
		sUpdateDBStmt = "UPDATE S3BCDETAILS SET publisherBC = ?"
		
		sUpdateDBStmt = sUpdateDBStmt & " WHERE tableid = " & iTableID & " and productID = N'" & sPRODUCTID & "'"
		
		If iProduct = PRODUCT_IDENTIFIER.enumMobileService Then 'Mobile Service DSN
			' Execute Update Statement on ODBC Database
			Dim OdbcComm As New System.Data.Odbc.OdbcCommand 'Trappable problem at the Object Variable Level
			OdbcComm = SMSConnection.CreateCommand()
			OdbcComm.CommandText = sUpdateDBStmt
			OdbcComm.Parameters.AddWithValue("publisherBC", Trim(frmMergeAndSplit.txtPublisherBusComp.Text))
			OdbcComm.ExecuteNonQuery()
		Else 'Service Scheduler DSN
			' Execute Update Statement on ODBC Database
			Dim OdbcComm As New System.Data.Odbc.OdbcCommand 'Trappable problem at the Object Variable Level
			OdbcComm = SSConnection.CreateCommand()
			OdbcComm.CommandText = sUpdateDBStmt
			OdbcComm.Parameters.AddWithValue("publisherBC", Trim(frmMergeAndSplit.txtPublisherBusComp.Text))
			OdbcComm.ExecuteNonQuery()
		End If
		
		Exit Function
		
ErrHandler: 
		MsgBox("Error occured while updating database." & vbCrLf & _
		Err.Description)
	End Function
End Module
