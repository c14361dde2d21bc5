Imports System.Xml
Imports System.Data.Odbc
Imports System.IO
Imports SynchronizerDataCopyLN.General

Public Class XMLToDBUpdate
    ''' <summary>
    ''' Holds the ControlArea values of the current message, keyed by element name.
    ''' UpdateDatabseFromXML replaces it for each message and getControlAreaAttribute reads it;
    ''' before the first message it is Nothing, and lookups then return "".
    ''' </summary>
    Dim oControlArea As Collection
    ''' <summary>
    ''' The eventEntity text of the current message. It picks the special cases in
    ''' ExcludeChildNodeProcess, MergeChildrenToParent, ProcessRecordNode and
    ''' AddParentPrimaryKeysToChild, and it is the value UpdateTableFlags and UpdateTstables match
    ''' against tstables.
    ''' </summary>
    Dim sCurrentBDE As String
    ''' <summary>
    ''' Set to ";" on Oracle and to "" on other databases. It ends each generated statement, so
    ''' statements placed inside the PL/SQL block built by ExecuteSQLCommands are terminated as
    ''' Oracle requires.
    ''' </summary>
    Dim sOracleDelimitor As String
    Dim oUIMessageHandler As Object
    ''' <summary>
    ''' The settings collection kept by Initalize, so that BuildFieldAndEnumCollection can read
    ''' implementationtype again.
    ''' </summary>
    Dim oSSSFileCollection As Collection

    ''' <summary>
    ''' Must run before UpdateDatabseFromXML. It reads the settings keys, opens g_Connection, and
    ''' fills the globals that later steps read: database type, application number, company number
    ''' and the mapping collections. It returns True only when the connection opened and the mapping
    ''' load succeeded. A missing key makes Collection.Item throw; the error is logged with the
    ''' current step and False is returned.
    ''' </summary>
    Public Function Initalize(ByVal oSSSFile As Collection) As Boolean
        Dim sDSN As String = ""
        Dim sPWD As String = ""
        Dim sUser As String = ""
        Dim sStep As String = ""
        Dim bSuccess As Boolean = False
        Try
            m_LogLevel = 1

            sStep = "Reading the SSS file..."
            oSSSFileCollection = oSSSFile
            sDSN = CStr(oSSSFile.Item("dsn"))
            sUser = CStr(oSSSFile.Item("user"))
            ' The stored password goes through EncodePWD, which flips the lowest bit of each
            ' character code, before it reaches OpenDatabaseConnection.
            sPWD = EncodePWD(CStr(oSSSFile.Item("password")))
            g_WebDirectoryPath = CStr(oSSSFile.Item("webdirectory"))
            ' Integer.Parse throws on a non-numeric ldbp value. The Catch below turns that into a
            ' logged failure at the "Reading the SSS file..." step.
            g_DatabaseType = Integer.Parse(CStr(oSSSFile.Item("ldbp")))
            g_CurrentAppln = CInt(oSSSFile.Item("SatelliteAppln"))

            sStep = "getting connection..."
            g_Connection = OpenDatabaseConnection(sDSN, sUser, sPWD)
            ' The delimiter and implementation type are set before the connection is checked, so
            ' they hold their values even when Initalize returns False.
            If g_DatabaseType = DB_TYPE.ORACLE Then
                sOracleDelimitor = ";"
            Else
                sOracleDelimitor = ""
            End If
            ' Any value other than "0" selects BSTUDIO here. BuildFieldAndEnumCollection loads the
            ' BStudio mapping rows only for "1", and the BOLBOR rows for every other value.
            If oSSSFile.Item("implementationtype") = "0" Then
                iImplimentationType = IMPLIMENTATIONTYPE.BOLBOR
            Else
                iImplimentationType = IMPLIMENTATIONTYPE.BSTUDIO
            End If
            If g_Connection Is Nothing Then
                General.WriteToLogFile("Connection with database failed. cannot not proceed further", 1, False, False)
            Else
                ' Read before the mapping load, because AppendFieldNameAndValuesToSQL and
                ' WriteChangeDataXMLForMobileService both put g_CompanyNumber into their output.
                g_CompanyNumber = GetCompanyNumber()
                sStep = "building the filed and enum collection"
                If BuildFieldAndEnumCollection() = False Then
                    General.WriteToLogFile("BuildFieldAndEnumCollection() failed. cannot not proceed further", 1, False, False)
                Else
                    bSuccess = True
                End If
            End If
        Catch ex As Exception
            General.WriteToLogFile("Error in Initalize at " & sStep & " " & ex.Message, 1, False, False)
        End Try
        Return bSuccess
    End Function

    ''' <summary>
    ''' Entry point for one XML message. It rebuilds the control area, which also sets sCurrentBDE
    ''' and g_BDEActionTaken, then hands the document to ParseDataArea and returns that result. The
    ''' return value of BuildControlAreaCollection is not checked. A bad ControlArea therefore shows
    ''' up later as a failed eventEntity lookup in ParseDataArea.
    ''' </summary>
    Public Function UpdateDatabseFromXML(ByVal oXML As System.Xml.XmlDocument) As Boolean
        Dim bResult As Boolean = False
        Dim sStep As String = ""

        Try
            ' A fresh collection per message, so keys such as eventHasMoreBatches from a previous
            ' message cannot leak into this one.
            oControlArea = New Collection()
            sStep = "Reading control area"
            BuildControlAreaCollection(oXML, oControlArea)
            sStep = "checking update flag"

            If getControlAreaAttribute("eventAction") = "list" Then
            End If

            sStep = "parsing data area"
            If ParseDataArea(oXML, oControlArea) = True Then
                bResult = True
            End If
        Catch ex As Exception
            General.WriteToLogFile("Error in UpdateDatabseFromXML at " & sStep & " " & ex.Message, 1, False, False)
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' Copies each direct child of DocumentElement/ControlArea into the collection as InnerText
    ''' keyed by element name. Example: children eventEntity "Employee" and eventAction "change"
    ''' give the keys eventEntity and eventAction with those texts. A missing ControlArea raises a
    ''' null reference, and a repeated element name makes Collection.Add throw. Both are logged and
    ''' return False, leaving whatever was added before the failure.
    ''' </summary>
    Public Function BuildControlAreaCollection(ByVal oXMLDoc As System.Xml.XmlDocument, ByRef ControlAreaColl As Collection)
        Dim sNodeName As String = ""
        Dim sNodeVal As String = ""
        Dim sStep As String = ""
        Dim bStatus As Boolean = False
        Try
            sStep = "Clearing collection"
            ControlAreaColl.Clear()

            sStep = "for Each Node Loop"
            Dim oXMLNode As XmlNode
            For Each oXMLNode In oXMLDoc.DocumentElement.SelectSingleNode("ControlArea").ChildNodes
                sNodeName = oXMLNode.Name
                sNodeVal = oXMLNode.InnerText

                ' The two globals are assigned before the Add, so they take the child's value even
                ' when the Add then fails on a duplicate key.
                Select Case sNodeName
                    Case "eventEntity"
                        sCurrentBDE = sNodeVal
                    Case "eventAction"
                        g_BDEActionTaken = sNodeVal
                End Select

                ControlAreaColl.Add(sNodeVal, sNodeName)
            Next
            bStatus = True
            sStep = " Finished BuildControlAreaCollection "
        Catch exception As Exception
            WriteToLogFile("Error in BuildControlAreaCollection at " & sStep & " " & exception.Message, 1, False, False)
        End Try
        Return bStatus
    End Function

    ''' <summary>
    ''' Collection.Item throws for an absent key, and so does a call made before any message has
    ''' been read. Both cases are logged and return "", which callers treat as "attribute not
    ''' present". Collection keys compare without regard to case.
    ''' </summary>
    Public Function getControlAreaAttribute(ByVal sAttribute As String) As String
        Dim sStep As String = ""
        Try
            sStep = "getting attribute "
            getControlAreaAttribute = oControlArea.Item(sAttribute)
        Catch exception As Exception
            WriteToLogFile("Error in getControlAreaAttribute at " & sStep & " " & exception.Message, 1, False, False)
            getControlAreaAttribute = ""
        End Try

    End Function

    ''' <summary>
    ''' Uses the eventEntity text as an XPath relative to DataArea, so every matching element is one
    ''' top-level record. The records are flattened into one field collection. That collection is
    ''' turned into SQL, optionally written as mobile XML, executed, and then the sync flags are
    ''' updated. It returns True only when the SQL ran without error.
    ''' </summary>
    Public Function ParseDataArea(ByVal oXMLDoc As System.Xml.XmlDocument, ByVal ControlAreaColl As Collection) As Boolean

        Dim sXpath As String = ControlAreaColl.Item("eventEntity")
        Dim iCount As Integer
        Dim sStep As String = ""
        Dim oNodeList As XmlNodeList
        Dim oXMLNode As XmlNode
        Dim oRecordColl As Collection
        Dim oPK As Collection
        Dim bReturnStatus As Boolean = False

        Try
            sStep = "getting the Nodelist"
            ' DocumentElement.Item returns Nothing when there is no DataArea child; the null
            ' reference is caught below and the method returns False.
            oNodeList = oXMLDoc.DocumentElement.Item("DataArea").SelectNodes(sXpath)

            oPK = New Collection()

            sStep = "For each Node..."
            oRecordColl = New Collection
            ' iCount is passed ByRef and starts at zero, so the first record gets row pointer 1.
            ' When ProcessRecordNode gives nested elements their own rows, it advances the
            ' counter. Example: record one with two nested elements uses rows 1 to 3, and the next
            ' record starts at 4.
            For Each oXMLNode In oNodeList
                iCount += 1
                ProcessRecordNode(oXMLNode, oRecordColl, iCount)
            Next

            ' When no field was mapped, nothing is executed, the table flags stay untouched, and
            ' the method returns False.
            If oRecordColl.Count = 0 Then
                General.WriteToLogFile("Exiting ParseDataArea --- FieldCollection is empty", 1, False, False)
            Else
                Dim oSQLColl As Collection
                oSQLColl = MakeSQL(oRecordColl)

                ' The mobile XML is written before the SQL runs. Its result is ignored, so the
                ' files exist even if the database update then fails.
                If g_CurrentAppln = 4009 And g_BDEActionTaken <> "list" Then
                    WriteChangeDataXMLForMobileService(oRecordColl)
                End If

                If ExecuteSQLCommands(oSQLColl) = True Then
                    bReturnStatus = True
                End If

                ' An absent eventHasMoreBatches marks the final batch. That triggers the delete of
                ' rows still flagged upd_Flag = 1 and the status callback. Earlier batches only
                ' stamp tstables. This step runs whether or not the SQL succeeded.
                If getControlAreaAttribute("eventHasMoreBatches") = "" Then
                    UpdateTableFlags()
                Else
                    UpdateTstables(False)
                End If

            End If

        Catch ex As Exception
            WriteToLogFile("Error in ParseDataArea at " & sStep & " " & ex.Message, 1, False, False)
        End Try

        ParseDataArea = bReturnStatus
    End Function

    ''' <summary>
    ''' Flattens one XML element recursively into oFieldCollection. Leaf children become TABLEDATA
    ''' entries keyed BDE_field_row. Nested children are then handled with the same method, each on
    ''' a new row unless MergeChildrenToParent holds. Before recursing, each nested row receives the
    ''' parent's key fields. It returns True when no exception occurred, even if no field was
    ''' mapped.
    ''' </summary>
    Public Function ProcessRecordNode(ByVal oNode As XmlNode, ByRef oFieldCollection As Collection, ByRef iRowPointer As Integer, Optional ByRef oPK As Collection = Nothing) As Boolean
        Dim i As Integer
        Dim oChildNode As XmlNode
        Dim sField As String = ""
        Dim sValue As String = ""
        Dim sDBFieldName As String = ""
        Dim sDBFieldValue As String = ""
        Dim sDBTableName As String = ""
        Dim sBDEName As String = ""
        Dim sUnformattedValue As String = ""
        Dim bIsPKKey As Field_Type = Field_Type.NONE
        Dim bSuccess As Boolean = False
        Dim sStep As String = ""
        Dim sActionType As String = ""
        Dim sCC As String = ""
        Dim sFieldCollKey As String = ""
        Dim oTempTableData As TABLEDATA
        Dim oPKColl As Collection

        ' A missing node returns False without logging anything.
        If oNode Is Nothing Then Exit Function
        Try

            sStep = "for each node.."

            oPKColl = New Collection

            'to make sure that the last occurance of PK is set in PK variable --- mainly used for merging children
            If Not oPK Is Nothing Then
                ' Parent keys are stored by DB column name. In merge mode the later Contains check
                ' keeps the value that was stored first for a column.
                For i = 1 To oPK.Count
                    Dim oData As TABLEDATA = oPK(i)
                    If Not oPKColl.Contains(oData.DBFieldName) Then
                        oPKColl.Add(oPK(i), oData.DBFieldName)
                    End If
                Next
            End If

            ' Once the node has any attribute, actionType must be among them. Otherwise Attributes
            ' returns Nothing, the null reference is caught, and the whole node is abandoned.
            ' Nodes without attributes leave sActionType as "".
            If oNode.Attributes.Count > 0 Then
                sActionType = oNode.Attributes("actionType").InnerText

            End If

            For Each oChildNode In oNode.ChildNodes
                sStep = " Parsing " & oChildNode.Name

                ' This is the name of oNode itself. For ResourceLine it is extended with the
                ' node's costType text, so each cost type finds its own mapping rows; a missing
                ' costType element ends the node with a logged error.
                sBDEName = oChildNode.ParentNode.Name


                If sBDEName = "ResourceLine" Then

                    sCC = oNode.SelectSingleNode("costType").InnerText
                    sBDEName = sBDEName & sCC

                End If

                ' SelectNodes("*") counts only element children, so a text-only element and an
                ' empty element are both leaves. An empty element yields the value "".
                If oChildNode.SelectNodes("*").Count = 0 Then


                    sField = oChildNode.Name
                    sValue = oChildNode.InnerText

                    oTempTableData.RowPointer = iRowPointer
                    oTempTableData.FieldName = sField
                    oTempTableData.FieldValue = sValue


                    sStep = " calling ParseToDBField()"
                    ' For a field with no mapping, ParseToDBField leaves sDBFieldName empty. The
                    ' length test below then drops that field.
                    ParseToDBField(sBDEName, sField, sValue, sDBFieldName, sDBFieldValue, sDBTableName, bIsPKKey, sUnformattedValue)

                    If Len(Trim(sDBFieldName)) > 0 Then


                        oTempTableData.BDEName = sBDEName
                        oTempTableData.BDEFieldName = sField
                        oTempTableData.DBFieldName = sDBFieldName
                        oTempTableData.DBFieldValue = sDBFieldValue
                        oTempTableData.DBIsPKKey = bIsPKKey
                        oTempTableData.DBTableName = sDBTableName
                        oTempTableData.BDEActionType = sActionType
                        oTempTableData.DBFieldActualValue = sUnformattedValue

                        ' Fields mapped to NOT_IMPLEMENTED are not stored, but they still feed the
                        ' duplicate-field and key handling below. Example key: BDE Employee, field
                        ' name, row 3 gives "Employee_name_3". The first occurrence per row wins.
                        If oTempTableData.DBTableName <> "NOT_IMPLEMENTED" Then
                            sFieldCollKey = sBDEName & "_" & sField & "_" & iRowPointer

                            If Not oFieldCollection.Contains(sFieldCollKey) Then
                                oFieldCollection.Add(oTempTableData, sFieldCollKey)
                            End If

                        End If
                        ' Adds an extra entry for every DuplicateField mapping of this BDE whose
                        ' BDE field name starts with this entry's DB column.
                        oFieldCollection = FillDuplicateFieldifAny(oTempTableData, oFieldCollection)

                        'sField is blank in CRM-OB for child items of serialized Service items, which creates many rows for same table. crob_ is appended to make the entry unique in collection ( to add more rows to a table target table)
                        If sCurrentBDE = "SerializedServiceItem" And sField = "item" Then
                            sStep = "SItem special case"

                            sFieldCollKey = sBDEName & "_crob_" & iRowPointer
                            If Not oFieldCollection.Contains(sFieldCollKey) Then
                                oTempTableData.DBIsPKKey = Field_Type.NONE
                                oTempTableData.DBFieldName = "ITEM"
                                oFieldCollection.Add(oTempTableData, sFieldCollKey)
                            End If
                        End If


                        ' Key fields are collected for the nested rows. In merge mode there is one
                        ' entry per DB column. Otherwise they are appended without a key, so
                        ' repeated columns are kept.
                        If bIsPKKey = Field_Type.PK Or bIsPKKey = Field_Type.REFKey Then
                            sStep = " adding to PK coll"

                            If MergeChildrenToParent() Then
                                If Not oPKColl.Contains(oTempTableData.DBFieldName) Then
                                    oPKColl.Add(oTempTableData, oTempTableData.DBFieldName)
                                End If
                            Else
                                oPKColl.Add(oTempTableData)
                            End If

                        End If

                    End If
                End If

            Next

            ' A second pass, run after all leaves are done, so that oPKColl holds every key of
            ' this node before any nested element is processed. ExcludeChildNodeProcess suppresses
            ' all nesting for the current BDE.
            For Each oChildNode In oNode.ChildNodes
                If Not ExcludeChildNodeProcess() And (oChildNode.SelectNodes("*").Count <> 0) Then
                    sStep = " Processing child"

                    ' The row counter is shared ByRef across the whole recursion. Merged children
                    ' keep the parent's row pointer, so MakeSQL folds their columns into the
                    ' parent's statement.
                    If Not MergeChildrenToParent() Then
                        iRowPointer += 1
                        sStep = " Not merge to parent"

                    End If

                    sBDEName = oChildNode.Name
                    sStep = " sBDEname = " & sBDEName

                    If sBDEName = "ResourceLine" Then

                        sCC = oChildNode.SelectSingleNode("costType").InnerText
                        sBDEName = sBDEName & sCC
                    End If

                    If Not MergeChildrenToParent() Then
                        ' Parent keys are added before the child's own leaves, so they come first
                        ' in the child's row and are available to PrepareWhereCondition for that
                        ' row.
                        AddParentPrimaryKeysToChild(sBDEName, oPKColl, iRowPointer, oFieldCollection)
                    End If

                    sStep = " calling ProcessRecordNode()"
                    ProcessRecordNode(oChildNode, oFieldCollection, iRowPointer, oPKColl)

                End If
            Next

            bSuccess = True

            ' In merge mode the caller's key collection is replaced by this node's collection,
            ' which already contains the caller's keys. Later siblings then see the keys collected
            ' here.
            If MergeChildrenToParent() Then

                oPK = oPKColl
            End If

        Catch ex As Exception
            WriteToLogFile("Error in ProcessRecordNode at " & sStep & " " & ex.Message, 1, False, False)
        End Try
        ProcessRecordNode = bSuccess
    End Function

    ''' <summary>
    ''' Looks up the mapping for BDE_field in g_MappingSchemaColl, which BuildFieldAndEnumCollection
    ''' fills. It returns the DB column, table and key status, plus the SQL literal produced by
    ''' ParseValueByDataType. The conversion uses the mapping's BDE data type column.
    ''' </summary>
    Private Function ParseToDBField(ByVal sBDEName As String, ByVal sFieldName As String, ByVal sFieldValue As String, ByRef sDBFieldName As String, ByRef sDBFieldValue As String, ByRef sDBTableName As String, ByRef bIsPKKey As Field_Type, ByRef sUnformattedValue As String) As Boolean
        Dim oMappingSchema As MAPPINGSCHEMA
        Dim bReturnStatus As Boolean
        Dim sStep As String = ""
        Dim sKey As String = ""

        oMappingSchema = Nothing
        Try
            sStep = "getting the mapping schema for " & sBDEName & "_" & sFieldName
            sKey = sBDEName & "_" & sFieldName
            If g_MappingSchemaColl.Contains(sKey) Then
                oMappingSchema = g_MappingSchemaColl.Item(sKey)
            End If

            sDBFieldName = oMappingSchema.DBFieldName
            bIsPKKey = oMappingSchema.DBIsPKKey
            sDBTableName = oMappingSchema.DBTableName
            sDBFieldValue = ParseValueByDataType(sDBFieldName, sFieldValue, oMappingSchema.sBDEDataType, oMappingSchema.oEnum, sUnformattedValue)
        Catch ex As Exception
            ' Clearing the name here makes ProcessRecordNode skip the field. This is what happens
            ' when, for example, an Enum value has no matching name.
            WriteToLogFile("Error in ParseToDBField at " & sStep & " " & ex.Message, 1, False, False)
            sDBFieldValue = ""
            sDBFieldName = ""
        End Try
        Return bReturnStatus


    End Function

    ''' <summary>
    ''' Builds one CMDSQL per row by walking the entries in collection order. Consecutive entries
    ''' with the same RowPointer form one row, so a row must be contiguous; a pointer that reappears
    ''' later starts another statement. The table comes from the row's first entry, because
    ''' AppendFieldNameAndValuesToSQL uses it only when a new statement starts. Returns Nothing on
    ''' error.
    ''' </summary>
    Public Function MakeSQL(ByVal oFieldsCollection As Collection) As Collection
        Dim bNewSQL As Boolean
        Dim sql As CMDSQL
        Dim sInsSQLFields As String = ""
        Dim sInsSQLValues As String = ""
        Dim sUpdSQL As String = ""
        Dim sWHERE As String = ""
        Dim sDeleteSQL As String = ""
        Dim sBDEName As String = "" 'this is the current bde being processed
        Dim sTableName As String = ""
        Dim sFieldName As String = ""
        Dim sFieldValue As String = ""
        Dim i As Integer
        Dim oCollectionOfSQLs As New Collection
        Dim sStep As String = ""
        Dim oRecord As TABLEDATA
        Dim iPreviousPTR As Integer
        Dim sSelectSQL As String = ""

        Try
            If oFieldsCollection.Count = 0 Then
                MakeSQL = oCollectionOfSQLs
                GoTo End_MakeSQL
            End If

            ' Row pointers start at 1, so zero means "no row open yet" and stops an empty
            ' statement from being closed on the first entry.
            iPreviousPTR = 0
            bNewSQL = True

            For i = 1 To oFieldsCollection.Count
                oRecord = oFieldsCollection.Item(i)
                sFieldName = oRecord.DBFieldName
                sFieldValue = oRecord.DBFieldValue

                If iPreviousPTR <> oRecord.RowPointer And iPreviousPTR <> 0 Then

                    sStep = "closing sql stmt and adding to collection"

                    ' Closes the open row. Every insert gets upd_flag 0 and every update sets
                    ' upd_flag=0. After the last batch, UpdateTableFlags deletes rows whose
                    ' upd_Flag is 1. Example: entries EMNO=5 and NAME=N'A' give "INSERT INTO
                    ' T(EMNO,NAME,upd_flag) Values(5,N'A',0)".
                    sInsSQLFields = sInsSQLFields & "upd_flag)"
                    sInsSQLValues = sInsSQLValues & "0)"
                    sUpdSQL = sUpdSQL & "upd_flag=0 "
                    ' Uses the previous row's BDE, table and pointer. It also fills sSelectSQL
                    ' with the count query that ExecuteSQLCommands wraps around the insert and the
                    ' update.
                    sWHERE = PrepareWhereCondition(sBDEName, sTableName, iPreviousPTR, oFieldsCollection, sSelectSQL)
                    sql.eType = ""
                    ' The delete form is used when the message action is delete or when the row's
                    ' last entry carries actionType delete. An empty select makes
                    ' ExecuteSQLCommands run only the delete.
                    If g_BDEActionTaken = "delete" Or oFieldsCollection.Item(i - 1).BDEActionType = "delete" Then
                        sql.sDeleteStmt = sDeleteSQL & " " & sWHERE & sOracleDelimitor
                        sql.sUpdateStmt = ""
                        sql.sInsertStmt = ""
                        sql.sSelectStmt = ""
                    Else
                        sql.sDeleteStmt = sDeleteSQL & " " & sWHERE & sOracleDelimitor
                        sql.sUpdateStmt = sUpdSQL & sWHERE & sOracleDelimitor
                        sql.sInsertStmt = sInsSQLFields & sInsSQLValues & sOracleDelimitor
                        sql.sSelectStmt = sSelectSQL & sOracleDelimitor

                    End If

                    oCollectionOfSQLs.Add(sql)
                    bNewSQL = True

                End If
                ' Updated only after the close above, so the close still sees the previous row's
                ' BDE and table.
                sBDEName = oRecord.BDEName
                sTableName = oRecord.DBTableName

                sStep = "calling AppendFieldNameAndValuesToSQL()"
                AppendFieldNameAndValuesToSQL(sTableName, sFieldName, sFieldValue, sInsSQLFields, sInsSQLValues, sUpdSQL, sDeleteSQL, bNewSQL)
                bNewSQL = False
                iPreviousPTR = oRecord.RowPointer

            Next

            ' The last row is closed after the loop. Here "upd_flag=0 " is added directly while
            ' the update statement is assembled, which produces the same text as the in-loop path.
            sStep = "out side for loop - processing the last record"
            sInsSQLFields = sInsSQLFields & "upd_flag)"
            sInsSQLValues = sInsSQLValues & "0)"
            sWHERE = PrepareWhereCondition(oRecord.BDEName, sTableName, iPreviousPTR, oFieldsCollection, sSelectSQL)
            sql.eType = ""
            If g_BDEActionTaken = "delete" Or oRecord.BDEActionType = "delete" Then
                sql.sDeleteStmt = sDeleteSQL & " " & sWHERE & sOracleDelimitor
                sql.sUpdateStmt = ""
                sql.sInsertStmt = ""
                sql.sSelectStmt = ""
            Else
                sql.sDeleteStmt = sDeleteSQL & " " & sWHERE & sOracleDelimitor
                sql.sUpdateStmt = sUpdSQL & "upd_flag=0 " & sWHERE & sOracleDelimitor
                sql.sInsertStmt = sInsSQLFields & sInsSQLValues & sOracleDelimitor
                sql.sSelectStmt = sSelectSQL & sOracleDelimitor
            End If

            oCollectionOfSQLs.Add(sql)
            MakeSQL = oCollectionOfSQLs
        Catch ex As Exception
            WriteToLogFile("Error in MakeSQL at " & sStep & " " & ex.Message, 1, False, False)
            MakeSQL = Nothing
        End Try

End_MakeSQL:
    End Function

    ''' <summary>
    ''' Extends the four statement buffers by one column. On a new statement it starts them afresh;
    ''' when g_CurrentAppln is 4009 the insert also gets COMP with g_CompanyNumber unquoted. Example
    ''' for table T, field NAME, value N'A': "INSERT INTO T(NAME,", " Values(N'A',", "UPDATE T SET
    ''' NAME = N'A',". The trailing commas are closed by the upd_flag column that MakeSQL appends.
    ''' </summary>
    Public Function AppendFieldNameAndValuesToSQL(ByVal sTableName As String, ByVal sFieldName As String, ByVal sFieldValue As String, ByRef sInsertSQLFields As String, ByRef sInsertSQLValues As String, ByRef sUpdateSQL As String, ByRef sDeleteSQL As String, ByVal bNewSQL As Boolean) As Boolean
        Dim sTable As String = ""
        Dim sStep As String = ""
        Try

            If bNewSQL Then
                sStep = "Preparing for new SQL"
                sTable = sTableName

                If g_CurrentAppln = 4009 Then
                    sInsertSQLFields = "INSERT INTO " & sTable & "(COMP,"
                    sInsertSQLValues = " Values(" & g_CompanyNumber & ","
                Else
                    sInsertSQLFields = "INSERT INTO " & sTable & "("
                    sInsertSQLValues = " Values("
                End If

                sUpdateSQL = "UPDATE " & sTable & " SET "
                sDeleteSQL = "DELETE FROM " & sTable
            End If

            sStep = "insert statment"
            sInsertSQLFields = sInsertSQLFields & sFieldName & ","
            sInsertSQLValues = sInsertSQLValues & sFieldValue & ","

            sStep = "updatestmt"
            sUpdateSQL = sUpdateSQL & sFieldName & " = " & sFieldValue & ","

        Catch ex As Exception
            WriteToLogFile("Error in MakeSQL at " & sStep & " " & ex.Message, 1, False, False)
        End Try

    End Function

    Public Function WriteCollectionToTextFile(ByVal oSQLCollection As Collection) As Boolean
        Dim i As Integer
        Dim sql As CMDSQL
        Dim oWriter As StreamWriter
        Dim sStart As String = ""
        Dim sMssqlPart2a As String = ""
        Dim sMssqlPart2b As String = ""
        Dim sMssqlPart3 As String = ""
        Dim sOutString As String = ""
        Dim sEntity As String
        If g_DatabaseType = DB_TYPE.MSSQL Then
            sStart = "DECLARE @iCount int" & vbCrLf & "BEGIN" & vbCrLf
            sMssqlPart2a = "IF(@iCount) = 0" & vbCrLf & "BEGIN" & vbCrLf
            sMssqlPart2b = "END" & vbCrLf & "ELSE" & vbCrLf & "BEGIN" & vbCrLf
            sMssqlPart3 = "END" & vbCrLf & "END" & vbCrLf
        Else
            sStart = "DECLARE @iCount NUMBER" & vbCrLf & "BEGIN" & vbCrLf
            sMssqlPart2a = "IF(@iCount) = 0 THEN" & vbCrLf
            sMssqlPart2b = "ELSE" & vbCrLf
            sMssqlPart3 = "END IF" & vbCrLf & "END" & vbCrLf & "/"
        End If
        sEntity = getControlAreaAttribute("eventEntity")

        oWriter = New StreamWriter("c:\temp\test\" & sEntity & "_SQLOutput.sql", True)

        For i = 1 To oSQLCollection.Count
            sql = oSQLCollection.Item(i)
            If sql.sSelectStmt.Length > 0 Then
                sOutString = sStart & sql.sSelectStmt & vbCrLf
                sOutString = sOutString & sMssqlPart2a
                sOutString = sOutString & sql.sInsertStmt & vbCrLf
                sOutString = sOutString & sMssqlPart2b
                sOutString = sOutString & sql.sUpdateStmt & vbCrLf
                sOutString = sOutString & sMssqlPart3
                oWriter.WriteLine(sOutString)
                oWriter.WriteLine(" ")
            Else
                oWriter.WriteLine(sql.sDeleteStmt)
                oWriter.WriteLine(" ")
            End If
        Next
        oWriter.Close()
    End Function

    ''' <summary>
    ''' Saves the document under a fixed folder, using the file name part of path, and always
    ''' returns True.
    ''' </summary>
    Public Function UpdateDatabseFromXMLDummy(ByVal oXML As System.Xml.XmlDocument, ByVal path As String) As Boolean
        oXML.Save("D:\DotNet\XMLFileWatcherTest\OutXML\" & FileIO.FileSystem.GetName(path))
        Return True
    End Function

    ''' <summary>
    ''' Loads tsERPBDEDBMAPLN for the chosen implementation type plus COMMON, and fills three
    ''' globals. g_MappingSchemaColl is keyed BDEName_BDEFieldName. g_PKCollection is keyed
    ''' BDEName_DBTableName and holds that table's PK rows in read order. g_DuplicateFieldCollection
    ''' lists the DuplicateField rows. A repeated BDEName_BDEFieldName pair makes Add throw, which
    ''' returns False with the collections partly filled.
    ''' </summary>
    Public Function BuildFieldAndEnumCollection() As Boolean
        Dim sBDEName As String
        Dim sBDEFieldName As String
        Dim sDBFieldName As String
        Dim sDBTable As String
        Dim bStatus As Boolean = False
        Dim iPKStatus As Field_Type
        Dim sDatatype As String
        Dim oSQLCommand As OdbcCommand
        Dim sStep As String = ""
        Dim oData As MAPPINGSCHEMA
        Dim oReader As OdbcDataReader = Nothing
        Dim sBDEDataType As String
        Dim sKey As String
        Dim oTempResultColl As Collection

        oData = Nothing
        ' The globals are reset before the query, so a failed load leaves them empty or partial
        ' rather than holding the previous load.
        g_DuplicateFieldCollection = New Collection
        g_PKCollection = New Collection
        Try

            g_MappingSchemaColl = New Collection
            sStep = "creating command"
            oSQLCommand = g_Connection.CreateCommand
            If oSSSFileCollection.Item("implementationtype") = "1" Then

                oSQLCommand.CommandText = "SELECT * FROM tsERPBDEDBMAPLN where implementationType =" & "'BStudio' or implementationType =" & "'COMMON'"
            Else
                oSQLCommand.CommandText = "SELECT * FROM tsERPBDEDBMAPLN where implementationType =" & "'BOLBOR' or implementationType =" & "'COMMON'"

            End If
            oReader = oSQLCommand.ExecuteReader
            sStep = "Reader executed "

            Do While oReader.Read()
                sBDEName = oReader.Item("BDEName").ToString
                sBDEFieldName = oReader.Item("BDEFieldName").ToString
                sDBFieldName = oReader.Item("DBFieldName").ToString
                sDBTable = oReader.Item("DBTableName").ToString
                ' The PK column is converted to Field_Type; a null in that column throws and ends
                ' the load.
                iPKStatus = oReader.Item("PK")
                sDatatype = oReader.Item("datatype").ToString
                sBDEDataType = oReader.Item("BDEdatatype").ToString

                sKey = sBDEName & "_" & sBDEFieldName
                oData.DBTableName = sDBTable
                oData.DBFieldName = sDBFieldName
                oData.sBDEDataType = sBDEDataType
                oData.DBIsPKKey = iPKStatus
                oData.sDataType = sDatatype
                oData.BDEName = sBDEName
                oData.BDEFieldName = sBDEFieldName
                If sDatatype = "Enum" Then
                    ' BuildEnumCollection opens its own connection from g_DBConnString, while this
                    ' reader stays open on g_Connection.
                    oData.oEnum = BuildEnumCollection(oData.DBTableName, oData.DBFieldName)
                End If


                ' The existing key list is removed and added again under the same key. Example:
                ' two PK rows for BDE Employee and table EMP leave "Employee_EMP" holding both,
                ' and PrepareWhereCondition joins them with AND in that order.
                If iPKStatus = Field_Type.PK Then
                    If g_PKCollection.Contains(sBDEName & "_" & sDBTable) Then
                        oTempResultColl = g_PKCollection.Item(sBDEName & "_" & sDBTable)
                        g_PKCollection.Remove(sBDEName & "_" & sDBTable)
                    Else
                        oTempResultColl = New Collection
                    End If
                    oTempResultColl.Add(oData)
                    g_PKCollection.Add(oTempResultColl, sBDEName & "_" & sDBTable)

                End If

                ' DuplicateField rows are also added to the mapping collection below, so such a
                ' field is mapped in its own right and also acts as a duplicate source.
                If iPKStatus = Field_Type.DuplicateField Then
                    g_DuplicateFieldCollection.Add(oData)
                End If

                g_MappingSchemaColl.Add(oData, sKey)
            Loop
            oReader.Close()
            oSQLCommand = Nothing

            sStep = "building done!"
            bStatus = True
        Catch ex As Exception
            WriteToLogFile("Error in BuildFieldAndEnumCollection at " & sStep & " " & ex.Message, 1, False, False)
            If Not oReader Is Nothing AndAlso Not oReader.IsClosed Then
                oReader.Close()
                oSQLCommand = Nothing
            End If
        End Try
        BuildFieldAndEnumCollection = bStatus

    End Function

    ''' <summary>
    ''' Returns the tatables TableName whose BOLBOR or BStudio ERP table id equals the BDE name. It
    ''' returns "" when no row matches or the query fails. ODBC parameters are positional, so the
    ''' parameter name does not matter.
    ''' </summary>
    Public Function GetTableNameFromBDEName(ByVal sBDEName As String) As String
        Dim sTableName As String
        Dim sSQLCMD As OdbcCommand
        Dim sStep As String = ""
        Dim oReader As OdbcDataReader = Nothing

        sTableName = ""

        Try
            sStep = "Creating command obj "
            sSQLCMD = g_Connection.CreateCommand()

            If iImplimentationType = IMPLIMENTATIONTYPE.BOLBOR Then
                sSQLCMD.CommandText = "SELECT TableName FROM tatables WHERE ERPTableidBOLBOR = ?"
            Else
                sSQLCMD.CommandText = "SELECT TableName FROM tatables WHERE ERPTableidBStudio = ?"
            End If
            sSQLCMD.Parameters.AddWithValue("@BDEName", sBDEName)
            sStep = "executing reader "
            oReader = sSQLCMD.ExecuteReader()
            If oReader.Read() Then
                sTableName = oReader.Item("Tablename").ToString
            End If
            oReader.Close()
        Catch ex As Exception
            WriteToLogFile("Error in GetTableNameFromBDEName at " & sStep & " " & ex.Message, 1, False, False)
            If Not oReader Is Nothing AndAlso Not oReader.IsClosed Then
                oReader.Close()
            End If
            sTableName = ""
        End Try
        Return sTableName
    End Function

    ''' <summary>
    ''' Maps enum names to stored values for one DB table and field, for example name "Active" to
    ''' value 1. ParseValueByDataType looks up incoming text by name. Because Collection keys ignore
    ''' case, two names that differ only in case make Add throw. Any error closes the reader and
    ''' connection and returns Nothing.
    ''' </summary>
    Public Function BuildEnumCollection(ByVal sDBTableName As String, ByVal sDBFieldName As String) As Collection

        Dim sSQLCMD As OdbcCommand
        Dim oEnumColls As Collection
        Dim sStep As String = ""
        Dim odbcReader As OdbcDataReader = Nothing
        Dim oTempConnection As OdbcConnection = Nothing

        Try
            oTempConnection = New OdbcConnection(g_DBConnString)
            sStep = "opening temp connection"
            oTempConnection.Open()
            sSQLCMD = oTempConnection.CreateCommand()
            sSQLCMD.CommandText = "SELECT * FROM tsERPDBENUMLN  WHERE TABLENAME = ? and FIELDNAME= ?"
            sSQLCMD.Parameters.AddWithValue("@TableName", sDBTableName)
            sSQLCMD.Parameters.AddWithValue("@FieldName", sDBFieldName)
            sStep = "executing reader"
            odbcReader = sSQLCMD.ExecuteReader()
            oEnumColls = New Collection
            sStep = "looping reader"
            Do While odbcReader.Read()
                oEnumColls.Add(odbcReader.Item("ERPENUMVALUE"), odbcReader.Item("ERPENUMNAME").ToString)
            Loop
            odbcReader.Close()
            oTempConnection.Close()
            sSQLCMD = Nothing
            sStep = "looping done"
            BuildEnumCollection = oEnumColls

        Catch ex As Exception
            WriteToLogFile("Error in BuildEnumCollection at " & sStep & " " & ex.Message, 1, False, False)
            If Not odbcReader Is Nothing AndAlso Not odbcReader.IsClosed Then
                odbcReader.Close()
            End If
            If Not oTempConnection Is Nothing Then
                oTempConnection.Close()
            End If
            sSQLCMD = Nothing
            BuildEnumCollection = Nothing
        End Try
        Return BuildEnumCollection

    End Function

    Public Function ExecuteSQLCommands(ByVal oSQLCollection As Collection) As Boolean
        Dim bStatus As Boolean
        Dim sql As CMDSQL
        Dim i As Integer
        Dim sOdbcCommand As OdbcCommand
        Dim sStep As String = ""
        Dim sFullSQL As String = ""
        Dim sStart As String = ""
        Dim sMssqlPart2a As String = ""
        Dim sMssqlPart2b As String = ""
        Dim sMssqlPart3 As String = ""
        bStatus = False
        Try
            ' Only MSSQL is tested explicitly; every other database type gets the Oracle block.
            If g_DatabaseType = DB_TYPE.MSSQL Then
                sStart = "DECLARE @iCount int" & vbCrLf & "BEGIN" & vbCrLf
                sMssqlPart2a = "IF(@iCount) = 0" & vbCrLf & "BEGIN" & vbCrLf
                sMssqlPart2b = "END" & vbCrLf & "ELSE" & vbCrLf & "BEGIN" & vbCrLf
                sMssqlPart3 = "END" & vbCrLf & "END" & vbCrLf
            Else
                sStart = "DECLARE " & vbCrLf & " iCount NUMBER;" & vbCrLf & "BEGIN" & vbCrLf
                sMssqlPart2a = "IF(iCount) = 0 THEN" & vbCrLf
                sMssqlPart2b = "ELSE" & vbCrLf
                sMssqlPart3 = "END IF;" & vbCrLf & "END;"
            End If
            For i = 1 To oSQLCollection.Count
                sql = oSQLCollection.Item(i)
                If sql.sSelectStmt.Length > 0 Then
                    sFullSQL = sStart & sql.sSelectStmt & vbCrLf
                    sFullSQL = sFullSQL & sMssqlPart2a
                    sFullSQL = sFullSQL & sql.sInsertStmt & vbCrLf
                    sFullSQL = sFullSQL & sMssqlPart2b
                    sFullSQL = sFullSQL & sql.sUpdateStmt & vbCrLf
                    sFullSQL = sFullSQL & sMssqlPart3
                Else
                    sFullSQL = sql.sDeleteStmt
                End If

                sOdbcCommand = g_Connection.CreateCommand
                sOdbcCommand.CommandText = sFullSQL
                ' The step holds the full SQL text, so a failure logs the exact statement. The
                ' loop stops at that statement, earlier commands are not undone here, and the
                ' method returns False.
                sStep = sFullSQL
                sOdbcCommand.ExecuteNonQuery()
                sOdbcCommand = Nothing
                sFullSQL = ""

            Next
            bStatus = True
        Catch ex As Exception
            WriteToLogFile("Error in ExecuteSQLCommands at " & sStep & " " & ex.Message, 1, False, False)
        End Try

        ExecuteSQLCommands = bStatus

    End Function

    ''' <summary>
    ''' Turns one BDE text value into a SQL literal and also returns the plain value through
    ''' sUnformattedValue, which is what the mobile XML uses. The type name picks the case; an
    ''' unknown or missing type falls into Case Else, which quotes the value without the N prefix.
    ''' </summary>
    Public Function ParseValueByDataType(ByVal sFieldName As String, ByVal sFieldVal As String, ByVal sDataType As String, ByVal oEnumColl As Collection, ByRef sUnformattedValue As String) As String
        Dim sValue As String
        Dim sFormattedDate As String
        Dim sFmt As String
        Dim sStep As String
        Select Case sDataType
            Case "String"

                sStep = "entered in String case"
                ' CCAL is cut to its first 8 characters. AddParentPrimaryKeysToChild puts the
                ' remainder of a calendarCode into its own ract entry.
                If sFieldName = "CCAL" Then
                    If sFieldVal.Length > 0 And sFieldVal.Length > 8 Then
                        sFieldVal = sFieldVal.Substring(0, 8)
                    End If

                End If
                sUnformattedValue = sFieldVal
                ' Whitespace-only text becomes N'', while the unformatted value keeps the original
                ' text. Quotes are doubled, so O'Neil becomes N'O''Neil'.
                If sFieldVal.Trim.Length = 0 Then
                    sFieldVal = "N''"
                Else
                    sFieldVal = "N'" & sFieldVal.Replace("'", "''") & "'"
                End If
                sValue = sFieldVal
            Case "Enum"
                sStep = "entered in enum case"
                If (Len(sFieldVal) = 0) Then
                    sValue = "0"
                Else
                    ' An empty value becomes 0. A name that is not in the collection, or a
                    ' collection that is Nothing, throws to the caller. ParseToDBField catches
                    ' this and drops the field, while FillDuplicateFieldifAny lets it end the
                    ' whole node.
                    sValue = oEnumColl.Item(sFieldVal)
                End If
                sUnformattedValue = sValue
            Case "Date", "DateOnly", "TimeOnly", "NumericTime"
                sStep = "entered in date case"
                Select Case sDataType
                    Case "Date"
                        ' These Oracle to_date masks correspond to the .NET formats used in
                        ' ConvertBDEDateToDBDate for the same type.
                        sFmt = "yyyy-mm-dd hh24:mi:ss"
                    Case "DateOnly"
                        sFmt = "yyyy-mm-dd"
                    Case "TimeOnly"
                        sFmt = "hh24:mi:ss"
                    Case Else
                        sFmt = "yyyy-mm-dd hh24:mi:ss"
                End Select

                If sFieldVal.Length > 0 Then
                    sFormattedDate = ConvertBDEDateToDBDate(sFieldVal, g_DatabaseType, sDataType)
                    sUnformattedValue = sFormattedDate
                    ' NumericTime is stored as an unquoted hour-minute number. Example: 09:05
                    ' becomes 905 and 14:30 becomes 1430.
                    If sDataType = "NumericTime" Then
                        sFormattedDate = ConvertTimeToNumeric(sFormattedDate)
                        sUnformattedValue = sFormattedDate
                    Else
                        If g_DatabaseType = DB_TYPE.ORACLE Then
                            sFormattedDate = "to_date('" & sFormattedDate.Replace("'", "''") & "','" & sFmt & "')"
                        Else
                            sFormattedDate = "'" & sFormattedDate.Replace("'", "''") & "'"
                        End If
                    End If
                Else
                    ' An empty date becomes the unquoted NULL keyword, in the SQL and in the
                    ' unformatted value alike.
                    sFormattedDate = "NULL"
                    sUnformattedValue = sFormattedDate
                End If
                sValue = sFormattedDate
            Case "Number"
                sValue = "0"
                Dim dValue As Decimal
                ' The parse uses the invariant culture with Float style, which accepts a sign,
                ' decimal point and exponent but no thousands separator. So "3e2" gives 300,
                ' "12.50" keeps its scale as 12.50, and "1,5" or empty text gives 0.
                If Decimal.TryParse(sFieldVal.Trim(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, dValue) Then
                    sValue = dValue.ToString(Globalization.CultureInfo.InvariantCulture)
                End If
                sUnformattedValue = sValue
            Case "Period"


                ' Only text containing P is treated as an ISO duration; anything else is stored as
                ' 0.
                If InStr(sFieldVal, "P") <> 0 Then
                    sValue = ConvertBDEPeriodDateToNumeric(sFieldVal)
                Else
                    sValue = 0
                End If
                sUnformattedValue = sValue
            Case Else
                sStep = "entered in else case"
                sValue = "'" & sFieldVal.Replace("'", "''") & "'"
                sUnformattedValue = sFieldVal
        End Select
        Return sValue
    End Function

    ''' <summary>
    ''' Reformats an ISO-style timestamp into the text layout the database expects for the given
    ''' type; blank input returns NULL. A value with both T and Z is parsed without its Z, which
    ''' leaves its kind unspecified. ToLocalTime treats such a value as UTC, so on a UTC+2 server
    ''' 10:00Z becomes 12:00. A value with T only is reformatted without a shift, and a value
    ''' without T is returned as given.
    ''' </summary>
    Public Function ConvertBDEDateToDBDate(ByVal sBDEDate As String, ByVal iDBType As Integer, ByVal sDBDataType As String) As String
        Dim dt As Date
        Dim sDBDate As String
        Dim sFmt As String
        Dim sStep As String
        Select Case sDBDataType
            Case "Date", "NumericTime"
                sFmt = "yyyy-MM-dd HH:mm:ss"
            Case "DateOnly"
                sFmt = "yyyy-MM-dd"
            Case "TimeOnly"
                sFmt = "HH:mm:ss"
            Case Else
                sFmt = "yyyy-MM-dd HH:mm:ss"
        End Select

        sStep = ""
        sDBDate = sBDEDate
        Try
            sStep = "check if date = null"
            If (Len(Trim(sDBDate)) = 0) Then
                ConvertBDEDateToDBDate = "NULL"
                sStep = "date is null = true"
                ' The jump skips the final assignment below, so NULL is what gets returned.
                GoTo End_ConvertBDEDateToDBDate
            End If
            sStep = "check if contains time"
            If sDBDate.Contains("T") And sDBDate.Contains("Z") Then
                sStep = "contains time"
                sDBDate = sDBDate.Replace("T", " ")
                sDBDate = sDBDate.Replace("Z", "")
                sStep = "convert to local time"
                If DateTime.TryParse(sDBDate, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dt) Then
                    dt = dt.ToLocalTime()
                    sDBDate = dt.ToString(sFmt, Globalization.CultureInfo.InvariantCulture)
                Else
                    sStep = "convert to local time - error"
                    ' Unparsable text is returned with T already replaced by a space.
                    sDBDate = sDBDate
                End If
            Else
                If sDBDate.Contains("T") Then
                    sStep = "contains T only"
                    sDBDate = sDBDate.Replace("T", " ")
                    sStep = "convert to local time"

                    If DateTime.TryParse(sDBDate, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dt) Then
                        sDBDate = dt.ToString(sFmt, Globalization.CultureInfo.InvariantCulture)
                    Else
                        sStep = "convert to local time - error"
                        sDBDate = sDBDate
                    End If
                End If
            End If

        Catch ex As Exception
            WriteToLogFile("Error in ConvertBDEDateToDBDate at " & sStep & " " & ex.Message, 1, False, False)
            sDBDate = ""
        End Try
        ConvertBDEDateToDBDate = sDBDate
End_ConvertBDEDateToDBDate:
    End Function

    ''' <summary>
    ''' Converts an ISO duration into hours, counting a year as 365 days and a month as 30 days,
    ''' plus days, hours and minutes/60. Example: P1DT2H30M gives 24 + 2 + 0.5 = 26.5, returned in
    ''' invariant form as "26.5". When a part fails to convert, the error is logged and the total
    ''' built so far (zero if none) is returned.
    ''' </summary>
    Public Function ConvertBDEPeriodDateToNumeric(ByVal sBDEPeriod As String) As String
        Dim sYears As String = "0"
        Dim sMonths As String = "0"
        Dim sDays As String = "0"
        Dim sHours As String = "0"
        Dim sMinutes As String = "0"
        Dim sSeconds As String = "0"

        Dim dNewPeriod As Decimal
        Dim sStepName As String = ""
        Try
            Dim sCutPeriodString As String = sBDEPeriod.Replace("P", "")


            If sCutPeriodString.Contains("Y") Then
                sYears = Mid(sCutPeriodString, 1, sCutPeriodString.IndexOf("Y"))
                sCutPeriodString = sCutPeriodString.Replace(sYears & "Y", "")
            End If
            ' Only the part before T is searched for M, so a month M is not confused with the
            ' minutes M that comes after T. Example: P2M gives 2 × 30 × 24 = 1440.
            If sCutPeriodString.Split("T"c)(0).Contains("M") Then
                sMonths = Mid(sCutPeriodString, 1, sCutPeriodString.IndexOf("M"))
                sCutPeriodString = sCutPeriodString.Substring(sCutPeriodString.IndexOf("M") + 1)
            End If
            If sCutPeriodString.Contains("D") Then
                sDays = Mid(sCutPeriodString, 1, sCutPeriodString.IndexOf("D"))
                sCutPeriodString = sCutPeriodString.Replace(sDays & "D", "")
            End If

            sCutPeriodString = sCutPeriodString.Replace("T", "")
            If InStr(sCutPeriodString, "H") <> 0 Then
                ' Each Mid takes the characters before the unit letter, because the letters that
                ' came before it have already been removed. Example: in "2H30M", IndexOf("H") is
                ' 1, so sHours is "2".
                sHours = Mid(sCutPeriodString, 1, sCutPeriodString.IndexOf("H"))
            End If
            If InStr(sCutPeriodString, "M") <> 0 Then
                sCutPeriodString = sCutPeriodString.Replace(sHours & "H", "")
                sMinutes = Mid(sCutPeriodString, 1, sCutPeriodString.IndexOf("M"))
            End If
            If InStr(sCutPeriodString, "S") <> 0 Then
                sCutPeriodString = sCutPeriodString.Replace(sMinutes & "M", "")
                sSeconds = Mid(sCutPeriodString, 1, sCutPeriodString.IndexOf("S"))
            End If

            dNewPeriod = CInt(sYears) * 365 * 24
            dNewPeriod = dNewPeriod + (CInt(sMonths) * 30 * 24)
            dNewPeriod = dNewPeriod + (CInt(sDays) * 24)
            dNewPeriod = dNewPeriod + CInt(sHours)
            dNewPeriod = dNewPeriod + (CInt(sMinutes) / 60)
        Catch ex As Exception
            WriteToLogFile("Error in ConvertBDEPeriodDateToNumeric at " & sStepName & " " & ex.Message, 1, False, False)
        End Try
        Return dNewPeriod.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Function PrepareWhereCondition(ByVal sBDEName As String, ByVal sTablename As String, ByVal iRowPointer As Integer, ByVal oFieldColl As Collection, ByRef sSelectStmt As String) As String
        Dim oTempColl As Collection
        Dim oTempData As TABLEDATA
        Dim oTempMappingData As MAPPINGSCHEMA
        Dim sWhere As String = ""
        Dim sWhereValues As String = CStr(False)
        Dim sBDEFieldName As String
        Dim sDBFieldName As String
        Dim i As Integer
        Dim sStep As String = ""
        Dim sFieldValue As String
        Dim sKey As String
        Dim sDBTableName As String = ""
        Dim sSetColumns As String = ""
        Dim bFound As Boolean = False

        Try

            oTempColl = New Collection
            ' These BDE names are folded into a shared name, so their PK mappings, and the field
            ' keys looked up for them, use BusinessPartner or Warehouses.
            Select Case sBDEName
                Case "InvoiceFromBusinessPartner", "InvoiceToBusinessPartner", "SoldToBusinessPartner"
                    sBDEName = "BusinessPartner"
                Case "GeneralWarehouse", "Warehouses"
                    sBDEName = "Warehouses"
            End Select
            sKey = sBDEName & "_" & sTablename

            If g_PKCollection.Contains(sKey) Then
                oTempColl = g_PKCollection.Item(sKey)
            End If

            For i = 1 To oTempColl.Count
                oTempMappingData = oTempColl.Item(i)

                sBDEFieldName = oTempMappingData.BDEFieldName
                sDBFieldName = oTempMappingData.DBFieldName
                sDBTableName = oTempMappingData.DBTableName
                sKey = sBDEName & "_" & sBDEFieldName & "_" & iRowPointer

                If oFieldColl.Contains(sKey) Then
                    oTempData = oFieldColl.Item(sKey)
                    sFieldValue = oTempData.DBFieldValue

                    sWhere = sWhere & sDBFieldName & " = " & sFieldValue & " AND "
                    sSetColumns &= sDBFieldName & " , "

                Else
                    sWhere = sWhere & sDBFieldName & " = ???? AND "
                End If
            Next
            ' Cuts the text at the last AND, which removes the final joiner and leaves a trailing
            ' space.
            If sWhere.Length > 0 Then sWhere = sWhere.Substring(0, sWhere.LastIndexOf("AND"))
            sWhere = " WHERE " & sWhere
            If sSetColumns.Length > 0 Then
                sSetColumns = sSetColumns.Substring(0, sSetColumns.LastIndexOf(","))
            End If

            ' The table in the count query comes from the last PK mapping row. The Oracle form
            ' selects into iCount, the variable that ExecuteSQLCommands declares.
            If g_DatabaseType = DB_TYPE.ORACLE Then
                sSelectStmt = "SELECT Count(*) into iCount FROM " & sDBTableName & sWhere

            Else
                sSelectStmt = "SELECT @iCount = Count(*)  FROM " & sDBTableName & sWhere

            End If
            sWhereValues = sWhere

        Catch ex As Exception
            WriteToLogFile("Error in PrepareWhereCondition at " & sStep & " " & ex.Message, 1, False, False)
        End Try
        Return sWhereValues
    End Function

    ''' <summary>
    ''' Copies each parent key entry into the child's row. It gives the entry the child row pointer
    ''' and, outside merge mode, the child BDE name. It also takes the child's table for that BDE
    ''' field when the child has a mapping for it, and otherwise keeps the parent's table. An entry
    ''' already present at BDE_field_row is not replaced.
    ''' </summary>
    Public Function AddParentPrimaryKeysToChild(ByVal sBDEName As String, ByVal oParentPKColl As Collection, ByVal iRowPointer As Integer, ByRef oFieldCol As Collection) As Boolean
        Dim oMappingdata As MAPPINGSCHEMA
        Dim oTempData As TABLEDATA
        Dim sBDEFieldName As String
        Dim sValue As String = ""
        Dim sStep As String = ""
        Dim sKey As String

        Try
            For Each oTempData In oParentPKColl
                oTempData.RowPointer = iRowPointer
                If (Not MergeChildrenToParent()) Then
                    oTempData.BDEName = sBDEName
                End If
                sBDEFieldName = oTempData.BDEFieldName


                sKey = sBDEName & "_" & sBDEFieldName
                sStep = "processing " & sKey
                If g_MappingSchemaColl.Contains(sKey) Then
                    oMappingdata = g_MappingSchemaColl.Item(sKey)
                    oTempData.DBTableName = oMappingdata.DBTableName


                End If
                sKey = sBDEName & "_" & sBDEFieldName & "_" & iRowPointer
                sStep = "processing " & sKey
                If oFieldCol.Contains(sKey) = False Then

                    oFieldCol.Add(oTempData, sKey)

                End If

                If g_CurrentAppln <> 4009 Then

                    ' Applies only when g_CurrentAppln is not 4009. It adds a further PK entry
                    ' under column ract, holding calendarCode from the ninth character on;
                    ' ParseValueByDataType keeps the first 8 characters as CCAL. A code shorter
                    ' than 8 characters makes Substring throw, which ends the loop for the
                    ' remaining keys.
                    If sCurrentBDE = "Calendar_v2" And sBDEFieldName = "calendarCode" Then
                        sStep = "calendar special case"

                        sKey = sBDEName & "_CCAL_" & iRowPointer
                        If Not oFieldCol.Contains(sKey) Then
                            oTempData.DBIsPKKey = Field_Type.PK
                            oTempData.DBFieldName = "ract"
                            sValue = oTempData.FieldValue.Substring(8, oTempData.FieldValue.Length - 8)
                            oTempData.DBFieldValue = "'" & sValue.Replace("'", "''") & "'"
                            oTempData.BDEFieldName = "CCAL"
                            oTempData.FieldValue = sValue
                            oFieldCol.Add(oTempData, sKey)
                        End If
                    End If

                End If

            Next

        Catch ex As Exception
            WriteToLogFile("Error in AddParentPrimaryKeysToChild at " & sStep & " " & ex.Message, 1, False, False)
        End Try
    End Function

    ''' <summary>
    ''' Writes the field entries as XML files in g_WebDirectoryPath. Each file has a VOMasterData
    ''' root with COMP and a UTC TIME attribute, a table element, and one element per column holding
    ''' its plain value. A new file starts whenever the table differs from the previous entry's
    ''' table. The first file is written as test.xml and renamed at the end to &lt;first
    ''' table&gt;-&lt;time&gt;.xml.
    ''' </summary>
    Public Function WriteChangeDataXMLForMobileService(ByVal oFieldsCollection As Collection) As Boolean
        Dim oWriter As System.Xml.XmlWriter = Nothing
        Dim xmlSettings As System.Xml.XmlWriterSettings
        Dim i As Integer
        Dim oData As TABLEDATA
        Dim sDBFieldName As String
        Dim sValue As String
        Dim sTime As String
        Dim sFileTime As String
        Dim sFileName As String = "test"
        Dim sTableName As String
        Dim sActionType As String
        Dim oPreviousTableName As String = ""
        Dim sStep As String = ""
        Dim bResult As Boolean = False


        Try
            sStep = "Writing Change Data XML..."

            xmlSettings = New System.Xml.XmlWriterSettings()

            xmlSettings.OmitXmlDeclaration = True
            sTime = Date.UtcNow.ToString("yyyyMMddHHmmss")
            sFileTime = Date.UtcNow.ToString("yyyy-MM-dd HH-mm-ss")
            oWriter = Xml.XmlWriter.Create(g_WebDirectoryPath & "\" & "test.xml", xmlSettings)
            oWriter.WriteStartElement("VOMasterData")
            oWriter.WriteAttributeString("COMP", g_CompanyNumber)
            oWriter.WriteAttributeString("TIME", sTime)

            For i = 1 To oFieldsCollection.Count
                oData = oFieldsCollection.Item(i)
                sDBFieldName = oData.DBFieldName
                sValue = oData.DBFieldActualValue
                sTableName = oData.DBTableName
                sActionType = oData.BDEActionType

                If oPreviousTableName <> sTableName Then

                    If oPreviousTableName = "" Then
                        oWriter.WriteStartElement(sTableName)
                        sFileName = oData.DBTableName
                    Else
                        ' Closing the writer also closes its open elements. Files for later tables
                        ' are created without the settings object, so they carry an XML
                        ' declaration.
                        oWriter.Close()
                        oWriter = Xml.XmlWriter.Create(g_WebDirectoryPath & "\" & sTableName & "-" & sFileTime & ".xml")
                        oWriter.WriteStartElement("VOMasterData")
                        oWriter.WriteAttributeString("COMP", g_CompanyNumber)
                        oWriter.WriteAttributeString("TIME", sTime)
                        oWriter.WriteStartElement(sTableName)
                    End If

                End If
                If oData.DBIsPKKey = Field_Type.PK Then
                    oWriter.WriteStartElement(sDBFieldName)
                    oWriter.WriteAttributeString(sDBFieldName, sValue)
                    oWriter.WriteAttributeString("GENDATE", sTime)

                    Select Case g_BDEActionTaken
                        Case "create"
                            oWriter.WriteAttributeString("STATUS", "I")
                        Case "change"
                            Select Case sActionType
                                Case "create"
                                    oWriter.WriteAttributeString("STATUS", "I")

                                Case "change"
                                    oWriter.WriteAttributeString("STATUS", "M")

                                Case "delete"
                                    oWriter.WriteAttributeString("STATUS", "D")

                            End Select
                        Case "delete"
                            oWriter.WriteAttributeString("STATUS", "D")

                    End Select
                    oWriter.WriteEndElement()
                End If
                ' In SERVICECONTRACTS the DSCA column is written as DESC.
                If sTableName = "SERVICECONTRACTS" And sDBFieldName = "DSCA" Then
                    sDBFieldName = "DESC"
                End If
                oWriter.WriteElementString(sDBFieldName, sValue)
                oPreviousTableName = sTableName
            Next

            oWriter.Close()
            FileIO.FileSystem.RenameFile(g_WebDirectoryPath & "\" & "test.xml", sFileName & "-" & sFileTime & ".xml")
            bResult = True
        Catch ex As Exception
            ' On failure the open writer is closed and the temporary test.xml is removed.
            If Not oWriter Is Nothing Then
                oWriter.Close()
                Kill(g_WebDirectoryPath & "\" & "test.xml")
            End If
            WriteToLogFile("Error in WriteChangeDataXML at " & sStep & " " & ex.Message, 1, False, False)
        End Try

        Return bResult

    End Function
    ''' <summary>
    ''' Returns COMP from the first row of tsparameters. It returns "0" when the table is empty or
    ''' the query fails.
    ''' </summary>
    Public Function GetCompanyNumber() As String
        Dim sQuery As String
        Dim sSQLCMD As OdbcCommand
        Dim sCompanyNumber As String = "0"
        Dim oReader As OdbcDataReader = Nothing
        Dim sStep As String = ""

        Try
            sStep = "creating command "
            sQuery = "SELECT COMP from tsparameters"
            sSQLCMD = g_Connection.CreateCommand()
            sSQLCMD.CommandText = sQuery
            oReader = sSQLCMD.ExecuteReader()
            sStep = "reader executed "
            If oReader.Read() Then
                sCompanyNumber = oReader.Item("comp").ToString

            End If
            oReader.Close()
        Catch ex As Exception
            WriteToLogFile("Error occured in GetCompanyNumber at: " & sStep & " " & ex.Message, 1, False, False)
            If Not oReader Is Nothing Then
                oReader.Close()
            End If

        End Try
        Return sCompanyNumber
    End Function

    Public Function ReadSSSFile(ByVal sSSSFile As Collection, ByRef sDSN As String, ByRef sUser As String, ByRef sPwd As String) As Boolean


    End Function
    ''' <summary>
    ''' XORs each character code with 1, which flips its lowest bit. Example: "ab" (97, 98) becomes
    ''' "`c" (96, 99). Applying the method twice restores the input.
    ''' </summary>
    Public Function EncodePWD(ByVal sInputString As String) As String
        Dim sFactor As String = ""
        sFactor = Chr(1)
        Dim i As Integer
        Dim sOutput As String = ""
        Dim sInput As String = ""
        sInput = sInputString
        For i = 1 To Len(sInput)
            sOutput += Chr(Asc(Mid(sInput, i, 1)) Xor Asc(sFactor))
        Next
        Return sOutput


    End Function
    ''' <summary>
    ''' True makes ProcessRecordNode skip every nested element of the record. That is always the
    ''' case for Warehouses, for InstallationCluster when g_CurrentAppln is 1028, and for Employee
    ''' when it is 4009. Every other BDE, BusinessPartner included, gets False.
    ''' </summary>
    Public Function ExcludeChildNodeProcess() As Boolean
        ExcludeChildNodeProcess = False
        Select Case sCurrentBDE
            Case "BusinessPartner"

            Case "InstallationCluster"
                If g_CurrentAppln = 1028 Then
                    ExcludeChildNodeProcess = True
                End If

            Case "Employee"
                If g_CurrentAppln = 4009 Then
                    ExcludeChildNodeProcess = True
                End If
            Case "Warehouses"

                ExcludeChildNodeProcess = True
        End Select
    End Function

    ''' <summary>
    ''' True for BusinessPartner and Warehouse. Their nested elements then share the parent's row
    ''' pointer and key collection instead of forming rows of their own.
    ''' </summary>
    Public Function MergeChildrenToParent() As Boolean
        MergeChildrenToParent = False
        Select Case sCurrentBDE
            Case "BusinessPartner"
                MergeChildrenToParent = True
            Case "Warehouse"
                MergeChildrenToParent = True

        End Select

    End Function

    ''' <summary>
    ''' For the current entry's BDE (compared without regard to case), it finds each DuplicateField
    ''' mapping whose BDE field name starts with the entry's DB column. For each one it adds an
    ''' entry at BDE_dupfield_row with that mapping's column and with the raw value parsed again by
    ''' the mapping's data type. The added entry is never a key. Enum lookup errors are not caught
    ''' here.
    ''' </summary>
    Private Function FillDuplicateFieldifAny(ByVal oCurrentRecord As TABLEDATA, ByVal oFieldColl As Collection) As Collection

        Dim oTempMappingData As MAPPINGSCHEMA
        Dim sData As String = ""
        Dim oTempTableData As TABLEDATA
        Dim sFieldCollKey As String
        If g_DuplicateFieldCollection.Count = 0 Then
            FillDuplicateFieldifAny = oFieldColl
            Exit Function
        End If

        For Each oTempMappingData In g_DuplicateFieldCollection
            If oCurrentRecord.BDEName.Equals(oTempMappingData.BDEName, System.StringComparison.InvariantCultureIgnoreCase) Then
                oTempTableData = oCurrentRecord
                sData = ""
                If oTempMappingData.BDEFieldName.StartsWith(oCurrentRecord.DBFieldName) = True Then
                    sFieldCollKey = oTempMappingData.BDEName & "_" & oTempMappingData.BDEFieldName & "_" & oCurrentRecord.RowPointer
                    If Not oFieldColl.Contains(sFieldCollKey) Then
                        oTempTableData.BDEFieldName = oTempMappingData.BDEFieldName
                        oTempTableData.DBFieldName = oTempMappingData.DBFieldName
                        oTempTableData.DBIsPKKey = Field_Type.NONE
                        Dim oMappingSchema As MAPPINGSCHEMA = g_MappingSchemaColl.Item(oTempMappingData.BDEName & "_" & oTempMappingData.BDEFieldName)
                        oTempTableData.DBFieldValue = ParseValueByDataType(oTempMappingData.BDEFieldName, oCurrentRecord.FieldValue, oMappingSchema.sDataType, oMappingSchema.oEnum, sData)
                        oTempTableData.DBFieldActualValue = sData
                        oFieldColl.Add(oTempTableData, sFieldCollKey)
                    End If

                End If

            End If
        Next
        FillDuplicateFieldifAny = oFieldColl
    End Function
    ''' <summary>
    ''' Final-batch cleanup. It lists the tables that tstables registers for sCurrentBDE and deletes
    ''' their rows still at upd_Flag = 1 in one batch. On Oracle that batch is wrapped in BEGIN ...
    ''' END;. It then stamps tstables and reports SYNEND, UPDTM and WTMB, each holding the BDE name,
    ''' through g_oStatusCallBack. A failure is only logged, because ParseDataArea ignores the
    ''' result.
    ''' </summary>
    Private Function UpdateTableFlags() As Boolean
        Dim oCmd As OdbcCommand
        Dim oTable As Hashtable
        Dim oReader As OdbcDataReader = Nothing
        Dim sTableName As String = ""
        Dim sStep As String = ""
        Dim bOutput As Boolean = False
        Dim sSql As String
        Dim sDeleteSQL As String
        Dim sAllQS As String = ""

        oTable = New Hashtable
        Try
            sStep = "Creating cmd object"
            oCmd = g_Connection.CreateCommand()

            If iImplimentationType = IMPLIMENTATIONTYPE.BOLBOR Then
                sSql = "SELECT Distinct tablename FROM tstables WHERE BDENameBOLBOR = ?"

            Else
                sSql = "SELECT Distinct tablename FROM tstables WHERE BDENameBStudio = ?"

            End If
            oCmd.CommandText = sSql
            oCmd.Parameters.AddWithValue("@BDEName", sCurrentBDE)
            sStep = sSql
            oReader = oCmd.ExecuteReader
            Do While oReader.Read
                sTableName = CStr(oReader.Item("tablename"))
                ' Example with tables A and B on MSSQL: "DELETE FROM A WHERE upd_Flag = 1" and
                ' "DELETE FROM B WHERE upd_Flag = 1" on separate lines; on Oracle each line ends
                ' with ";".
                sDeleteSQL = "DELETE FROM " & sTableName & " WHERE upd_Flag = 1" & sOracleDelimitor & vbCrLf
                sAllQS &= sDeleteSQL
            Loop

            ' The reader is closed and the parameter removed, because the same command object then
            ' runs the delete batch, which has no placeholders.
            oReader.Close()
            oCmd.Parameters.Clear()
            If sAllQS.Length > 0 Then
                If g_DatabaseType = DB_TYPE.ORACLE Then sAllQS = "BEGIN" & vbCrLf & sAllQS & "END;"
                oCmd.CommandText = sAllQS
                oCmd.ExecuteNonQuery()
                sStep = "Delete where upd_Flag = 1 DONE"
            End If
            UpdateTstables(False)
            oTable.Add("SYNEND", sCurrentBDE)
            oTable.Add("UPDTM", sCurrentBDE)
            oTable.Add("WTMB", sCurrentBDE)
            g_oStatusCallBack.Invoke(oTable)
            bOutput = True


        Catch ex As Exception
            WriteToLogFile("Error in UpdateTableFlags at " & sStep & " " & ex.Message, 1, False, False)
            If Not oReader Is Nothing Then
                oReader.Close()
            End If

        End Try

        UpdateTableFlags = bOutput
    End Function
    ''' <summary>
    ''' Sets lutm on the tstables rows whose BOLBOR or BStudio ERP table id equals sCurrentBDE. The
    ''' time is UTC when g_CurrentAppln is 4009 and local otherwise. For a list message it also sets
    ''' LastPL to local time. Values are wrapped in to_date on Oracle and quoted otherwise.
    ''' </summary>
    Private Sub UpdateTstables(ByVal ResetIn_Use As Boolean)
        Dim oCmd As OdbcCommand
        Dim sSql As String
        Dim sDate As String
        Dim sStep As String = ""
        Dim sDate2 As String

        Try
            oCmd = g_Connection.CreateCommand()
            If g_CurrentAppln = 4009 Then
                sDate = DateTime.UtcNow.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
            Else
                sDate = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
            End If
            sStep = "date converted to UTC"

            If (g_DatabaseType = DB_TYPE.ORACLE) Then
                sDate = "to_date('" & sDate & "','yyyy-mm-dd hh24:mi:ss')"
                sDate2 = "to_date('" & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "','yyyy-mm-dd hh24:mi:ss')"

            Else
                sDate = "'" & sDate & "'"
                sDate2 = "'" & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
            End If
            If getControlAreaAttribute("eventAction") = "list" Then
                sSql = "Update tstables Set lutm = " & sDate & ", LastPL = " & sDate2
            Else
                sSql = "Update tstables Set lutm = " & sDate
            End If

            If iImplimentationType = IMPLIMENTATIONTYPE.BOLBOR Then
                sSql = sSql & " where ERPTableIDBOLBOR = ?" & sOracleDelimitor
            Else
                sSql = sSql & " where ERPTableIDBStudio = ?" & sOracleDelimitor
            End If

            oCmd.CommandText = sSql
            oCmd.Parameters.AddWithValue("@BDEName", sCurrentBDE)
            sStep = sSql
            oCmd.ExecuteNonQuery()
            sStep = "non query executed"

        Catch ex As Exception
            WriteToLogFile("Error in UpdateTstables at " & sStep & " " & Err.Description, 1, False, False)

        End Try

    End Sub
    ''' <summary>
    ''' Joins the hour (not padded) with the minute (padded to two digits). Example: 09:05 gives
    ''' "905" and midnight gives "000". Text that Date.Parse cannot read under the current culture
    ''' gives "0".
    ''' </summary>
    Private Function ConvertTimeToNumeric(ByVal sValue As String) As String
        Dim dt As Date
        Dim sHrs As String
        Dim sMins As String
        Dim sFinal As String

        Try
            dt = Date.Parse(sValue)
            sHrs = dt.Hour.ToString
            sMins = dt.Minute.ToString
            sFinal = sHrs & sMins
            If dt.Minute < 10 Then
                sFinal = sHrs & "0" & sMins
            End If
            Return sFinal
        Catch ex As Exception
            Return "0"
        End Try

    End Function

End Class
