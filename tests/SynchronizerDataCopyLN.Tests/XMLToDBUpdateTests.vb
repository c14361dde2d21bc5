Imports System.IO
Imports System.Xml
Imports Xunit
Imports SynchronizerDataCopyLN
Imports SynchronizerDataCopyLN.General

' The library keeps its state in module globals: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class XMLToDBUpdateTests
    ''' <summary>
    ''' The lead time P0Y0M2DT3H30M is 2 days, 3 hours and 30 minutes, 48 + 3.5 = 51.5 hours, which
    ''' the tests expect in LDTM as 51.50; the nested ItemLine makes one create fill both ITEMS and
    ''' ITEMLINES.
    ''' </summary>
    Private Const Bolt As String = "<Item actionType='create'><code>A1</code><description>Bolt</description><kind>manufactured</kind>" &
        "<created>2024-05-01T10:30:00</created><leadTime>P0Y0M2DT3H30M</leadTime><ItemLine><line>1</line><quantity>5</quantity></ItemLine></Item>"

    ''' <summary>
    ''' Every test starts from a freshly built database, and a False from Initalize fails the test
    ''' here rather than later.
    ''' </summary>
    Private Function Start(Optional ByVal sAppln As String = "1028") As XMLToDBUpdate
        Dim oSync As New XMLToDBUpdate()
        Assert.True(oSync.Initalize(Reset(sAppln)))
        Return oSync
    End Function

    <Fact>
    Public Sub Initalize_ConnectsAndLoadsCompanyAndMappings()
        Assert.True(New XMLToDBUpdate().Initalize(Reset()))
        ' After Initalize, g_CompanyNumber must hold 42, the company number in the test data.
        Assert.Equal("42", g_CompanyNumber)
        ' Mapping rows are looked up by entity and field name joined with "_", and an Enum field
        ' carries its values by name: manufactured maps to 2, the KITM value later tests expect.
        Dim oKind As MAPPINGSCHEMA = g_MappingSchemaColl("Item_kind")
        Assert.Equal(2, CInt(oKind.oEnum("manufactured")))
    End Sub

    <Fact>
    Public Sub Initalize_AnswersFalseOnFailedConnectionOrMissingKey()
        Dim oKeys = Reset()
        ' A Collection cannot replace an entry under a key, so each changed key is removed and
        ' added again.
        oKeys.Remove("password")
        oKeys.Add("Sync-pw1", "password") ' stored without the configuration program's encoding
        ' The plain password fails the connection, and Initalize answers False rather than
        ' throwing.
        Assert.False(New XMLToDBUpdate().Initalize(oKeys))
        oKeys = Reset()
        oKeys.Remove("webdirectory")
        Assert.False(New XMLToDBUpdate().Initalize(oKeys))
    End Sub

    <Fact>
    Public Sub Initalize_BStudioLoadsOnlyItsOwnAndCommonMappings()
        Dim oKeys = Reset()
        oKeys.Remove("ImplementationType")
        ' 1 selects IMPLIMENTATIONTYPE.BSTUDIO, so only BSTUDIO's mappings and those common to
        ' both types are loaded.
        oKeys.Add("1", "ImplementationType")
        Dim oSync As New XMLToDBUpdate()
        Assert.True(oSync.Initalize(oKeys))
        Assert.True(oSync.UpdateDatabseFromXML(Msg("create", Bolt)))
        Assert.Equal("A1|NULL|2", Rows("SELECT ITEM, DSCA, KITM FROM ITEMS")) ' description is mapped for BOLBOR only
    End Sub

    <Fact>
    Public Sub Initalize_ClosesTheConnectionsItOpensForEnums()
        Start()
        ' Exactly one session of sync_tester may remain after Initalize; this query's own session
        ' runs as root and is not counted.
        Assert.Equal("1", Rows("SELECT COUNT(*) FROM information_schema.PROCESSLIST WHERE USER = 'sync_tester'"))
    End Sub

    <Fact>
    Public Sub UpdateDatabseFromXML_CreatesChangesAndDeletesRows()
        Dim oSync = Start()
        Assert.True(oSync.UpdateDatabseFromXML(Msg("create", Bolt)))
        Assert.Equal("A1|Bolt|2|2024-05-01 10:30:00|51.50", Rows("SELECT ITEM, DSCA, KITM, CRDT, LDTM FROM ITEMS"))
        Assert.Equal("A1|1|5", Rows("SELECT ITEM, PONO, QTY FROM ITEMLINES"))
        ' The change names only description, and the check after it shows KITM keeping its value 2
        ' from the create.
        Assert.True(oSync.UpdateDatabseFromXML(Msg("change", "<Item actionType='change'><code>A1</code><description>Nut</description></Item>")))
        Assert.Equal("A1|Nut|2", Rows("SELECT ITEM, DSCA, KITM FROM ITEMS"))
        Assert.True(oSync.UpdateDatabseFromXML(Msg("delete", "<Item actionType='delete'><code>A1</code></Item>")))
        Assert.Equal("", Rows("SELECT ITEM FROM ITEMS"))
    End Sub

    <Fact>
    Public Sub UpdateDatabseFromXML_LastBatchRemovesFlaggedRowsStampsAndReports()
        Dim oSync = Start()
        Dim oStatus As Hashtable = Nothing
        g_oStatusCallBack = Sub(oTable As Hashtable) oStatus = oTable
        ' OLD carries upd_flag 1; after a message without eventHasMoreBatches only A1 remains in
        ' ITEMS.
        Rows("INSERT INTO ITEMS (ITEM, upd_flag) VALUES ('OLD', 1)")
        Assert.True(oSync.UpdateDatabseFromXML(Msg("create", Bolt)))
        Assert.Equal("A1", Rows("SELECT ITEM FROM ITEMS"))
        ' Each of the three status keys carries the entity name, Item.
        Assert.Equal("Item|Item|Item", oStatus("SYNEND") & "|" & oStatus("UPDTM") & "|" & oStatus("WTMB"))
        ' A create stamps lutm in two tstables rows but LastPL in none; the list message
        ' afterwards stamps both columns in both rows.
        Assert.Equal("2|0", Rows("SELECT COUNT(lutm), COUNT(LastPL) FROM tstables"))
        Assert.True(oSync.UpdateDatabseFromXML(Msg("list", Bolt)))
        Assert.Equal("2|2", Rows("SELECT COUNT(lutm), COUNT(LastPL) FROM tstables"))
    End Sub

    <Fact>
    Public Sub UpdateDatabseFromXML_MoreBatchesKeepFlaggedRowsAndDoNotReport()
        Dim oSync = Start()
        Dim bReported As Boolean = False
        g_oStatusCallBack = Sub(oTable As Hashtable) bReported = True
        Rows("INSERT INTO ITEMS (ITEM, upd_flag) VALUES ('OLD', 1)")
        ' With eventHasMoreBatches true the flagged row stays and no status is reported, yet the
        ' list still stamps lutm and LastPL.
        Assert.True(oSync.UpdateDatabseFromXML(Msg("list", Bolt, "<eventHasMoreBatches>true</eventHasMoreBatches>")))
        Assert.Equal("A1;OLD", Rows("SELECT ITEM FROM ITEMS ORDER BY ITEM"))
        Assert.False(bReported)
        Assert.Equal("2|2", Rows("SELECT COUNT(lutm), COUNT(LastPL) FROM tstables"))
    End Sub

    <Fact>
    Public Sub UpdateDatabseFromXML_EachRecordOfAChangeKeepsItsOwnAction()
        Dim oSync = Start()
        Assert.True(oSync.UpdateDatabseFromXML(Msg("create", "<Item actionType='create'><code>A1</code></Item><Item actionType='create'><code>B2</code></Item>")))
        ' The message's action is change, but the first record's own actionType delete removes A1
        ' while the second changes B2.
        Assert.True(oSync.UpdateDatabseFromXML(Msg("change", "<Item actionType='delete'><code>A1</code></Item>" &
                                                             "<Item actionType='change'><code>B2</code><description>Nut</description></Item>")))
        Assert.Equal("B2|Nut", Rows("SELECT ITEM, DSCA FROM ITEMS"))
    End Sub

    <Fact>
    Public Sub UpdateDatabseFromXML_KeepsQuotesInTextOfOtherTypes()
        Dim oSync = Start()
        ' The apostrophe must reach NOTE unchanged and must not break the statement.
        Assert.True(oSync.UpdateDatabseFromXML(Msg("create", "<Item actionType='create'><code>A1</code><note>O'Brien</note></Item>")))
        Assert.Equal("A1|O'Brien", Rows("SELECT ITEM, NOTE FROM ITEMS"))
    End Sub

    <Fact>
    Public Sub UpdateDatabseFromXML_KeepsQuotesInTheCalendarCode()
        Dim oSync = Start()
        ' The calendar code is stored in two columns: the test expects CAL00001 in CCAL and the
        ' rest, O'Brien with its quote, in ract.
        Assert.True(oSync.UpdateDatabseFromXML(Msg("create", "<Calendar_v2 actionType='create'><calendarCode>CAL00001O'Brien</calendarCode>" &
                                                             "<CalendarDay><hours>8</hours></CalendarDay></Calendar_v2>", , "Calendar_v2")))
        Assert.Equal("CAL00001|O'Brien|8", Rows("SELECT CCAL, ract, HRS FROM CALENDARDAYS"))
    End Sub

    <Fact>
    Public Sub UpdateDatabseFromXML_PeriodsWithoutYearsKeepTheirMonthsAndDays()
        Dim oSync = Start()
        ' P2DT3H30M has no year or month part and still gives 51.50 hours; P1M gives 720.00, a
        ' month counted as 30 days of 24 hours.
        Assert.True(oSync.UpdateDatabseFromXML(Msg("create", "<Item actionType='create'><code>A1</code><leadTime>P2DT3H30M</leadTime></Item>" &
                                                             "<Item actionType='create'><code>B2</code><leadTime>P1M</leadTime></Item>")))
        Assert.Equal("A1|51.50;B2|720.00", Rows("SELECT ITEM, LDTM FROM ITEMS ORDER BY ITEM"))
    End Sub

    <Fact>
    Public Sub UpdateDatabseFromXML_WritesDatesAndPeriodsTheSameInAnyCulture()
        Dim oSync = Start()
        Dim oCulture = Threading.Thread.CurrentThread.CurrentCulture
        ' Finnish writes times with "." and decimals with ",".
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fi-FI")
        Try
            Assert.True(oSync.UpdateDatabseFromXML(Msg("create", Bolt)))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = oCulture
        End Try
        ' The date and hours must be written as they are under other cultures, so the SQL text
        ' does not follow the thread's culture.
        Assert.Equal("2024-05-01 10:30:00|51.50", Rows("SELECT CRDT, LDTM FROM ITEMS"))
    End Sub

    <Fact>
    Public Sub UpdateDatabseFromXML_AnswersFalseWhenTheDatabaseRefuses()
        Dim oSync = Start()
        ' With ITEMLINES gone the statement for the ItemLine fails, and the whole call answers
        ' False.
        Rows("DROP TABLE ITEMLINES")
        Assert.False(oSync.UpdateDatabseFromXML(Msg("create", Bolt)))
    End Sub

    <Fact>
    Public Sub MobileService_WritesChangeDataXmlToTheWebDirectory()
        ' Application 4009 is the Mobile Service case: rows get the company number in COMP, and
        ' each touched table gets a change-data XML file in WebDir.
        Dim oSync = Start("4009")
        Assert.True(oSync.UpdateDatabseFromXML(Msg("create", Bolt)))
        Assert.Equal("42|A1", Rows("SELECT COMP, ITEM FROM ITEMS"))
        Dim oDoc As New XmlDocument()
        ' The file name starts with the table name, and Single also checks that exactly one was
        ' written for ITEMS.
        oDoc.Load(Directory.GetFiles(WebDir, "ITEMS-*.xml").Single())
        Assert.Equal("A1", oDoc.SelectSingleNode("/VOMasterData/ITEMS/ITEM[@STATUS='I']/@ITEM").Value)
        Assert.Equal("Bolt", oDoc.SelectSingleNode("/VOMasterData/ITEMS/DSCA").InnerText)
        Assert.Single(Directory.GetFiles(WebDir, "ITEMLINES-*.xml"))
    End Sub

    <Fact>
    Public Sub MobileService_ChangeDataXmlCarriesTheDatabasesCompanyNumber()
        Dim oSync = Start("4009")
        Assert.True(oSync.UpdateDatabseFromXML(Msg("create", Bolt)))
        For Each sTable In {"ITEMS", "ITEMLINES"}
            Dim oDoc As New XmlDocument()
            oDoc.Load(Directory.GetFiles(WebDir, sTable & "-*.xml").Single())
            ' The root element of each table's file carries the company number 42 as COMP.
            Assert.Equal("42", oDoc.DocumentElement.GetAttribute("COMP"))
        Next
    End Sub

    <Fact>
    Public Sub WriteCollectionToTextFile_WritesTheScriptAndDummySavesTheMessage()
        ' The library's fixed Windows folders; under Mono (MONO_IOMAP=all) they lie below the current directory.
        Directory.CreateDirectory("c:/temp/test")
        Directory.CreateDirectory("D:/DotNet/XMLFileWatcherTest/OutXML")
        Dim oSync = Start()
        Dim oMsg = Msg("create", Bolt)
        Assert.True(oSync.UpdateDatabseFromXML(oMsg))
        Dim oFields As New Collection
        ' ProcessRecordNode fills oFields with the fields of the first Item record, numbered 1,
        ' which MakeSQL turns into statements for WriteCollectionToTextFile to write out.
        oSync.ProcessRecordNode(oMsg.SelectSingleNode("/root/DataArea/Item"), oFields, 1)
        oSync.WriteCollectionToTextFile(oSync.MakeSQL(oFields))
        Dim sScript = File.ReadAllText("c:/temp/test/Item_SQLOutput.sql")
        ' The script file is named after the entity, and the inserted line row writes A1 as an
        ' N'...' literal with upd_flag 0.
        Assert.Contains("INSERT INTO ITEMLINES(ITEM,PONO,QTY,upd_flag) Values(N'A1',1,5,0);", sScript)
        ' The dummy run saves the message under the file name of the path it is given, Item_1.xml,
        ' in the fixed output folder.
        Assert.True(oSync.UpdateDatabseFromXMLDummy(oMsg, Path.Combine("in", "Item_1.xml")))
        Assert.True(File.Exists("D:/DotNet/XMLFileWatcherTest/OutXML/Item_1.xml"))
        ' Both files are removed so the next run starts without them.
        File.Delete("c:/temp/test/Item_SQLOutput.sql")
        File.Delete("D:/DotNet/XMLFileWatcherTest/OutXML/Item_1.xml")
    End Sub
End Class
