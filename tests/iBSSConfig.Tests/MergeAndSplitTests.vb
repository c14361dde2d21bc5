Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>Merge and split: run a merged file, create one from two configurations, edit one.</summary>
Public Class MergeAndSplitTests

    ''' <summary>
    ''' Builds a merged configuration: an [SMS] header with product 4009's lines on ibss_sms, then
    ''' an [SS] header with product 1028's lines on ibss_ss at ldbp 2. Config ends every line with
    ''' vbCrLf, so each header starts its own line.
    ''' </summary>
    Private Shared Function Merged() As String
        Return "[SMS]" & vbCrLf & Config("4009", "ibss_sms") & "[SS]" & vbCrLf & Config("1028", "ibss_ss", ldbp:=2)
    End Function

    ''' <summary>
    ''' Reads a file's lines and drops the empty ones. This keeps blank lines from shifting an index
    ''' such as sMerged(0) or disturbing the TakeWhile/SkipWhile split at "[SS]".
    ''' </summary>
    Private Shared Function Lines(ByVal file As String) As String()
        Return System.IO.File.ReadAllLines(file).Where(Function(l) l <> "").ToArray()
    End Function

    ''' <summary>Opens the merged file mns.sss in its editor, answered by answers.</summary>
    Private Shared Function EditMerged(ByVal answers As Dictionary(Of String, Action(Of Form))) As List(Of String)
        ' Selects only mns.sss and clicks Update. The edit form that opens is handled by the
        ' answer keyed by its type name, and the texts of any message boxes are returned.
        Return WithMainWindow(
            Sub(main)
                SelectFiles(main, "mns.sss")
                main.mnuUpdate.PerformClick()
            End Sub, answers)
    End Function

    <Fact>
    Public Sub RunServerConsole_OnAMergedFile_SplitsItStartsTheJavaServerAndADispatcherForEachPublisher()
        ' Row 2 has an empty publisherBC. No publisher folder is expected for it, so BCX reaches
        ' no dispatcher.
        CreateDatabase("ibss_sms", 6, "(0,'4009','PUB1','BCA')", "(1,'4009','PUB2','BCB')", "(2,'4009','','BCX')")
        ' A padded publisher is the same publisher; a consumer whose name is part of another's still counts.
        CreateDatabase("ibss_ss", 6, "(0,'1028','PUB1','BCC')", "(1,'1028','PUB1 ','BCD')", "(2,'1028','PUB3','BCE')", "(3,'1028',NULL,'BCY')", "(4,'1028','PUB2','BC')")
        ' The file name holds a space, so the expected command lines below quote the path.
        PrepareProgramDir(SssFile("m ns.sss", Merged()))

        Dim messages = WithMainWindow(
            Sub(main)
                SelectFiles(main, "m ns.sss")
                main.mnuExecute.PerformClick()
            End Sub)

        Assert.Empty(messages)
        Dim sFile As String = """" & ProgramDir & "\lib\m ns.sss"""
        ' There is one synchronizer run per section, each given the same file with /C naming the
        ' section. The lines are sorted because the two runs may record in either order, and
        ' Recorded waits until two lines exist.
        Assert.Equal({"/F " & sFile & " /C SMS", "/F " & sFile & " /C SS"}, Recorded(Path.Combine(ProgramDir, "iBSrvSyn.log"), 2).OrderBy(Function(s) s).ToArray())
        ' Passwords decoded; the Oracle SS part passes the TNS name that the driver reports.
        Assert.Equal({"4009;ibss_sms;ibss_user;pw;1 1028;localhost;ibss_user;pw;2"}, Recorded(Path.Combine(ProgramDir, "RunServer.log"), 1))
        Dim oaDir As String = Path.Combine(ProgramDir, "OAComponents")
        ' There is one folder per distinct publisher. 'PUB1 ' joins PUB1, while the NULL and empty
        ' publishers give no folder, so there are exactly three.
        Assert.Equal({"PUB1", "PUB2", "PUB3"}, Directory.GetDirectories(oaDir).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(d) d).ToArray())
        ' Each entry is "publisher:sorted consumers". For example, PUB1 gathers BCA from ibss_sms
        ' plus BCC and BCD (the padded row) from ibss_ss. PUB2 gathers BCB and BC, and BC sorts
        ' first because it is a prefix of BCB.
        For Each pub In {"PUB1:BCA;BCC;BCD", "PUB2:BC;BCB", "PUB3:BCE"}
            Dim sPub As String = pub.Split(":"c)(0), sDir As String = Path.Combine(oaDir, sPub)
            Dim props As String() = Lines(Path.Combine(sDir, "eventdispatcher.properties"))
            Assert.Contains("publisher=" & sPub, props)
            ' Substring(10) strips the 10 characters of "consumers="; Single fails if that key is
            ' missing or repeated.
            Dim sConsumers As String = props.Single(Function(l) l.StartsWith("consumers=")).Substring(10)
            ' The order of consumers in the file is not fixed, so the written list is sorted
            ' before comparing.
            Assert.Equal(pub.Split(":"c)(1), String.Join(";", sConsumers.Split(";"c).OrderBy(Function(c) c)))
            Assert.True(File.Exists(Path.Combine(sDir, "eventdispatcher.jar")))
            ' Every publisher folder gets its own jar and a start log holding the single line
            ' "started ".
            Assert.Equal({"started "}, Recorded(Path.Combine(sDir, "startEventDispatcher.log"), 1))
        Next
    End Sub

    <Fact>
    Public Sub Create_FromAMobileServiceAndAServiceSchedulerFile_SetsThePublisherInBothDatabasesAndListsTheMergedFileBold()
        ' Every row starts with a NULL publisher. Afterwards only ibss_sms tableid 0 and ibss_ss's
        ' one row should carry PUBX, while tableid 1 stays NULL.
        CreateDatabase("ibss_sms", 6, "(0,'4009',NULL,'BCA')", "(1,'4009',NULL,'BCB')")
        CreateDatabase("ibss_ss", 6, "(0,'1028',NULL,'BCC')")
        PrepareProgramDir(SssFile("sms.sss", Config("4009", "ibss_sms")), SssFile("ss.sss", Config("1028", "ibss_ss")))
        Dim bBold As Boolean
        ' The merge dialog is given publisher PUBX and confirmed. The file-name dialog then gets
        ' "merged", and the asserts expect ".sss" appended.
        Dim answers As New Dictionary(Of String, Action(Of Form)) From {
            {"frmMergeAndSplit", Sub(f)
                                     Field(f, "txtPublisherBusComp").Text = "PUBX"
                                     PressOk(f)
                                 End Sub},
            {"frmConfigFileSelector", Sub(f)
                                          Field(f, "txtFileName").Text = "merged"
                                          PressOk(f)
                                      End Sub}}

        Dim messages = WithMainWindow(
            Sub(main)
                SelectFiles(main, "sms.sss", "ss.sss")
                main.MnSConfig.PerformClick()
                ' The font is read on the UI thread, because every form is closed and disposed
                ' once WithMainWindow returns.
                bBold = main.LVConfig.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "merged.sss").Font.Bold
            End Sub, answers)

        Assert.Empty(messages)
        ' The mysql client, run with -N -B, prints tab-separated columns, one line per row, and
        ' NULL as the word NULL.
        Assert.Equal("PUBX" & vbTab & "BCA" & vbLf & "NULL" & vbTab & "BCB" & vbLf, RootSql("SELECT publisherBC, BCname FROM ibss_sms.S3BCDETAILS ORDER BY tableid"))
        Assert.Equal("PUBX" & vbTab & "BCC" & vbLf, RootSql("SELECT publisherBC, BCname FROM ibss_ss.S3BCDETAILS"))
        ' Lines drops blanks, so index 0 must be the [SMS] header, and each dsn line must fall on
        ' its own side of "[SS]".
        Dim sMerged As String() = Lines(Path.Combine(LibDir, "merged.sss"))
        Assert.Equal("[SMS]", sMerged(0))
        Assert.Contains("dsn=ibss_sms", sMerged.TakeWhile(Function(l) l <> "[SS]"))
        Assert.Contains("dsn=ibss_ss", sMerged.SkipWhile(Function(l) l <> "[SS]"))
        Assert.True(bBold)
    End Sub

    <Fact>
    Public Sub Create_RefusesAPairOtherThanMobileServiceAndServiceScheduler()
        ' a.sss and b.sss are the same product, 4009, twice; a.sss and e.sss pair 4009 with 4010.
        ' Neither pair is 4009 with 1028.
        PrepareProgramDir(SssFile("a.sss", Config("4009", "ibss_sms")), SssFile("b.sss", Config("4009", "ibss_ss")), SssFile("e.sss", Config("4010", "ibss_ss")))
        Dim bOpened As Boolean
        Dim answers As New Dictionary(Of String, Action(Of Form)) From {{"frmMergeAndSplit", Sub(f)
                                                                                               bOpened = True
                                                                                               f.Close()
                                                                                           End Sub}}
        Dim messages As New List(Of String)
        ' Each pair runs on a fresh UI thread, so the main window is a new instance and its
        ' selection starts over.
        For Each pair In {({"a.sss", "b.sss"}), ({"a.sss", "e.sss"})}
            messages.AddRange(WithMainWindow(
                Sub(main)
                    SelectFiles(main, pair)
                    main.MnSConfig.PerformClick()
                End Sub, answers))
        Next

        Assert.Equal({"invalid products for Merge and split", "invalid products for Merge and split"}, messages)
        Assert.False(bOpened)
        ' The lib folder still holds only the three input files, so no merged file was written for
        ' either pair.
        Assert.Equal(3, Directory.GetFiles(LibDir).Length)
    End Sub

    <Fact>
    Public Sub Edit_LoadsBothSectionsAndSavesThemBack()
        PrepareProgramDir(SssFile("mns.sss", Merged()))
        Dim loaded As String = ""
        Dim answers As New Dictionary(Of String, Action(Of Form)) From {
            {"frmEditConfigurationMergeSplit", Sub(f)
                                                   Dim edit = DirectCast(f, iBSSConfig.frmEditConfigurationMergeSplit)
                                                   ' This is captured before any change, to show both
                                                   ' sections loaded. The password appears as "pw" even
                                                   ' though the file keeps DbPasswordInFile.
                                                   loaded = edit.txtdsn_MS.Text & " " & edit.txtdsn_SS.Text & " " & edit.txtpassword_MS.Text & " " & edit.txtwebdirectory.Text
                                                   edit.txtdsn_SS.Text = "ibss_other"
                                                   edit.txtconnection_SS.Text = "NEWBC"
                                                   ' The single check box sets autologin=0 in both
                                                   ' sections, as the asserts on sSS and sSMS show.
                                                   edit.ChkAutoLogin.Checked = False
                                                   edit.bOk.PerformClick()
                                               End Sub}}

        Dim messages = EditMerged(answers)

        Assert.Empty(messages)
        Assert.Equal("ibss_sms ibss_ss pw " & ProgramDir, loaded)
        Dim sFile As String() = Lines(Path.Combine(LibDir, "mns.sss"))
        Dim sSS As String() = sFile.SkipWhile(Function(l) l <> "[SS]").ToArray()
        Dim sSMS As String() = sFile.TakeWhile(Function(l) l <> "[SS]").ToArray()
        Assert.Contains("dsn=ibss_other", sSS)
        Assert.Contains("owbuscomponent=NEWBC", sSS)
        ' ldbp=2 from Merged's [SS] section must survive the save, although the form never touched
        ' it.
        Assert.Contains("ldbp=2", sSS)
        Assert.Contains("autologin=0", sSS)
        Assert.Contains("autologin=0", sSMS)
        Assert.Contains("dsn=ibss_sms", sSMS)
        Assert.Contains("password=" & DbPasswordInFile, sSMS)
        ' mns=1 is not among Config's lines, so the save adds it to the SMS section.
        Assert.Contains("mns=1", sSMS)
        ' There must be exactly one dsn line in [SS], so the new value replaces the old one rather
        ' than being appended.
        Assert.Equal(1, sSS.Count(Function(l) l.StartsWith("dsn=")))
    End Sub

    <Fact>
    Public Sub Edit_RefusesAMissingWebDirectoryOrBusComponent()
        PrepareProgramDir(SssFile("mns.sss", Merged()))
        ' The file's text is kept to prove that no refused OK rewrites the file.
        Dim sBefore As String = File.ReadAllText(Path.Combine(LibDir, "mns.sss"))
        Dim messages As New List(Of String), stillOpen As New List(Of Boolean)
        ' Three runs are made, one per change: an empty web directory, a web directory that does
        ' not exist, and a blank MS bus component. The messages are expected in that same order.
        For Each change As Action(Of iBSSConfig.frmEditConfigurationMergeSplit) In {
                Sub(e) e.txtwebdirectory.Text = "",
                Sub(e) e.txtwebdirectory.Text = Path.Combine(ProgramDir, "no such folder"),
                Sub(e) e.txtconnection_MS.Text = " "}
            Dim answers As New Dictionary(Of String, Action(Of Form)) From {
                {"frmEditConfigurationMergeSplit", Sub(f)
                                                       change(DirectCast(f, iBSSConfig.frmEditConfigurationMergeSplit))
                                                       DirectCast(f, iBSSConfig.frmEditConfigurationMergeSplit).bOk.PerformClick()
                                                       ' Visible is recorded after OK to show that a
                                                       ' refusal leaves the form open; the form is then
                                                       ' closed so the run can end.
                                                       stillOpen.Add(f.Visible)
                                                       f.Close()
                                                   End Sub}}
            messages.AddRange(EditMerged(answers))
        Next

        Assert.Equal({iBSSConfig.GetI18NString("SLBL0494"), iBSSConfig.GetI18NString("SLBL0498"), "Please fill valid data in Galravio tab"}, messages)
        Assert.Equal({True, True, True}, stillOpen)
        Assert.Equal(sBefore, File.ReadAllText(Path.Combine(LibDir, "mns.sss")))
    End Sub

    <Fact>
    Public Sub Edit_CancelledFolderBrowserLeavesAnEmptyFolderEmpty()
        PrepareProgramDir(SssFile("mns.sss", Merged()))
        Dim folders As String = Nothing
        Dim answers As New Dictionary(Of String, Action(Of Form)) From {
            {"DialogForm", Sub(f) f.Close()},
            {"frmEditConfigurationMergeSplit", Sub(f)
                                                   Dim edit = DirectCast(f, iBSSConfig.frmEditConfigurationMergeSplit)
                                                   For Each pair In {({edit.txtwebdirectory, edit.cmdBrowse2}), ({edit.txtLogpath_MS, edit.BtnBrowseLog_MS}), ({edit.txtLogpath_SS, edit.BtnBrowseLog_SS})}
                                                       pair(0).Text = ""
                                                       DirectCast(pair(1), Button).PerformClick()
                                                       ' The brackets show each field still empty after its
                                                       ' browse was cancelled, giving "[]" three times.
                                                       folders &= "[" & pair(0).Text & "]"
                                                   Next
                                                   f.Close()
                                               End Sub}}

        Dim messages = EditMerged(answers)

        Assert.Empty(messages)
        Assert.Equal("[][][]", folders)
    End Sub
End Class
