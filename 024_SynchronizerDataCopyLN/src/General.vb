Imports System.Data.Odbc
Imports System.IO

Public Module General

    ' The platform values (ldbp) that the configuration program stores in the .sss file.
    Public Enum DB_TYPE
        MSSQL = 1
        ORACLE = 2
    End Enum

    Public Enum IMPLIMENTATIONTYPE
        BOLBOR = 0
        BSTUDIO = 1
    End Enum

    ' Values of tsERPBDEDBMAPLN.PK.
    Public Enum Field_Type
        NONE = 0
        PK = 1
        REFKey = 2
        DuplicateField = 3
    End Enum

    ' One field of one record of a message, with its mapped column and SQL-ready value.
    Public Structure TABLEDATA
        Public RowPointer As Integer
        Public FieldName As String
        Public FieldValue As String
        Public BDEName As String
        Public BDEFieldName As String
        Public BDEActionType As String
        Public DBTableName As String
        Public DBFieldName As String
        Public DBFieldValue As String
        Public DBFieldActualValue As String
        Public DBIsPKKey As Field_Type
    End Structure

    ' One row of tsERPBDEDBMAPLN, with the enum values of an Enum field (name -> value).
    Public Structure MAPPINGSCHEMA
        Public BDEName As String
        Public BDEFieldName As String
        Public DBTableName As String
        Public DBFieldName As String
        Public DBIsPKKey As Field_Type
        Public sDataType As String
        Public sBDEDataType As String
        Public oEnum As Collection
    End Structure

    ' The statements made for one record.
    Public Structure CMDSQL
        Public eType As String
        Public sSelectStmt As String
        Public sInsertStmt As String
        Public sUpdateStmt As String
        Public sDeleteStmt As String
    End Structure

    ' The host's status callback; receives the keys SYNEND, UPDTM and WTMB with the entity's name.
    Public Delegate Sub StatusCallBack(ByVal oStatus As Hashtable)

    Public g_oStatusCallBack As StatusCallBack
    Public g_Connection As OdbcConnection
    Public g_DBConnString As String = ""
    Public g_DatabaseType As DB_TYPE
    Public g_CurrentAppln As Integer
    Public g_WebDirectoryPath As String = ""
    Public g_CompanyNumber As String = "0"
    Public g_BDEActionTaken As String = ""
    Public iImplimentationType As IMPLIMENTATIONTYPE
    Public m_LogLevel As Integer
    Public g_MappingSchemaColl As Collection
    Public g_PKCollection As Collection
    Public g_DuplicateFieldCollection As Collection

    Public Function OpenDatabaseConnection(ByVal sDSN As String, ByVal sUser As String, ByVal sPWD As String) As OdbcConnection
        Dim oConnection As OdbcConnection = Nothing
        Try
            g_DBConnString = "DSN=" & sDSN & ";UID=" & sUser & ";PWD=" & sPWD & ";"
            oConnection = New OdbcConnection(g_DBConnString)
            oConnection.Open()
        Catch ex As Exception
            WriteToLogFile("Error in OpenDatabaseConnection for DSN " & sDSN & " " & ex.Message, 1, False, False)
            oConnection = Nothing
        End Try
        Return oConnection
    End Function

    ' Appends the message to SynchronizerDataCopyLN.log in the program's folder when its level is within m_LogLevel.
    ' Every caller passes False for both flags; what they stand for is not known, and they are not used.
    Public Sub WriteToLogFile(ByVal sMessage As String, ByVal iLevel As Integer, ByVal bFlag1 As Boolean, ByVal bFlag2 As Boolean)
        If iLevel > m_LogLevel Then Exit Sub
        Try
            File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SynchronizerDataCopyLN.log"), _
                               DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & sMessage & Environment.NewLine)
        Catch
        End Try
    End Sub

End Module
