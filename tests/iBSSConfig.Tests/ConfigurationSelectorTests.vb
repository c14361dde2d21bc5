Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The configuration selector's jobs: start and list, New, Update, Delete, Rename, Refresh, the
''' Tool bar toggle, Help > About and Exit, driven through its menus on a UI thread (RunTestKit).
''' </summary>
Public Class ConfigurationSelectorTests

    ''' <summary>
    ''' Label resolves a label id through the program's own lookup, so expected captions follow the
    ''' label file rather than fixed English text.
    ''' </summary>
    Private Shared Function Label(ByVal sId As String) As String
        Return iBSSConfig.GetI18NString(sId)
    End Function

    Private Shared Function Editor(ByVal action As Action(Of iBSSConfig.frmEditConfiguration)) As Dictionary(Of String, Action(Of Form))
        ' The answers are keyed by form name: the editor gets the test's action on its typed form,
        ' and every name dialog is answered newconf and OK, so a save lands in newconf.sss.
        Return New Dictionary(Of String, Action(Of Form)) From {
            {"frmEditConfiguration", Sub(f) action(DirectCast(f, iBSSConfig.frmEditConfiguration))},
            {"frmConfigFileSelector", Sub(f)
                                          Field(f, "txtFileName").Text = "newconf"
                                          PressOk(f)
                                      End Sub}}
    End Function

    Private Shared Function ListedNames(ByVal main As iBSSConfig.frmConfigurationSelector) As String()
        ' The names are sorted so the checks do not depend on the order the list view shows them
        ' in.
        Return main.LVConfig.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(s) s).ToArray()
    End Function

    <Fact>
    Public Sub Start_ListsTheConfigurationsWithTheirColumnsAndCaptionsFromTheLabels()
        ' mns.sss starts with an [SMS] section line ahead of its keys; the assertions below expect
        ' it bold and plain.sss not.
        PrepareProgramDir(SssFile("plain.sss", Config("1028", "ibss_ss")), SssFile("mns.sss", "[SMS]" & vbCrLf & Config("4009", "ibss_sms")))
        Dim columns As String() = Nothing, row As String() = Nothing
        Dim bPlainBold, bMnSBold As Boolean
        Dim captions As New List(Of String)

        WithMainWindow(
            Sub(main)
                columns = main.LVConfig.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text).ToArray()
                Dim plain As ListViewItem = main.LVConfig.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "plain.sss")
                row = plain.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray()
                bPlainBold = plain.Font.Bold
                bMnSBold = main.LVConfig.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "mns.sss").Font.Bold
                captions.Add(main.Text)
                ' Each top-level menu item and the menu items directly under it contribute their
                ' text; OfType leaves out separators and other kinds of item.
                captions.AddRange(main.MainMenu1.Items.Cast(Of ToolStripMenuItem)().SelectMany(Function(m) {m}.Concat(m.DropDownItems.OfType(Of ToolStripMenuItem)())).Select(Function(m) m.Text))
                ' The six toolbar buttons are checked by their tooltips, which must be label texts
                ' too.
                captions.AddRange({main._tbNED_Button1, main._tbNED_Button2, main._tbNED_Button3, main._tbExecute_Button1, main._tbRefresh_Button1, main._tbExit_Button1}.Select(Function(b) b.ToolTipText))
            End Sub)

        ' The seven column headers come from these label ids, in this order.
        Assert.Equal({"SLBL0351", "SLBL0025", "SLBL0352", "SLBL0135", "SLBL0353", "SLBL0355", "SLBL0354"}.Select(AddressOf Label).ToArray(), columns)
        ' The cells follow the headers: application 1028 shows as the text of SLBL0370, as the
        ' editor's application box shows it in the Update test, and the log folder lies below the
        ' program folder.
        Assert.Equal({"plain.sss", Label("SLBL0370"), "ibss_ss", "ibss_ss", DbUser, "BC1028", ProgramDir & "/log"}, row)
        Assert.False(bPlainBold)
        Assert.True(bMnSBold)
        Dim oLabels As New Xml.XmlDocument
        oLabels.Load(Path.Combine(ProgramDir, "I18nText.xml"))
        ' Every text element under the label file's root counts as a known label.
        Dim labels As String() = oLabels.DocumentElement.ChildNodes.OfType(Of Xml.XmlElement)().Select(Function(e) e.InnerText).ToArray()
        ' The merge-and-split item keeps its designer caption; the code sets none for it.
        Assert.Empty(captions.Where(Function(c) Not labels.Contains(c) AndAlso c <> "Merge and Split Configuration" AndAlso c <> "Run Java Server"))
        ' The window title is the text of SLBL0372, the same name the About box shows.
        Assert.Equal(Label("SLBL0372"), captions(0))
    End Sub

    <Fact>
    Public Sub Start_CreatesTheLibAndLogFoldersWhenMissing()
        PrepareProgramDir()
        ' The lib folder and, if present, the log folder are removed before the window starts.
        Directory.Delete(LibDir, True)
        If Directory.Exists(Path.Combine(ProgramDir, "log")) Then Directory.Delete(Path.Combine(ProgramDir, "log"), True)
        Dim iCount As Integer = -1

        Dim messages = WithMainWindow(Sub(main) iCount = main.LVConfig.Items.Count)

        ' Creating both folders shows no message, and the list is simply empty.
        Assert.Empty(messages)
        Assert.Equal(0, iCount)
        Assert.True(Directory.Exists(LibDir))
        Assert.True(Directory.Exists(Path.Combine(ProgramDir, "log")))
    End Sub

    <Fact>
    Public Sub New_SavesUnderTheGivenNameWithEveryKeyAndTheEncodedPasswordAndListsIt()
        PrepareProgramDir()
        Dim sTitle As String = "", listed As String() = Nothing
        Dim answers = Editor(Sub(e)
                                 sTitle = e.Text
                                 ' Index 1 of the application box gives SatelliteAppln=1028 in the
                                 ' file below.
                                 e.ComboApplication.SelectedIndex = 1
                                 e.txtdsn.Text = "ibss_ss"
                                 e.txtdatabase.Text = "ss"
                                 e.txtmachine.Text = "dbhost"
                                 e.txtusername.Text = "u1"
                                 ' The password is typed as pw with saving checked, so the file
                                 ' must hold it in its stored form, not as typed.
                                 e.txtpassword.Text = "pw"
                                 e.ChkSavePass.Checked = True
                                 e.txtconnection.Text = "cn=bc, o=root"
                                 e.cmdOK.PerformClick()
                             End Sub)

        Dim messages = WithMainWindow(Sub(main)
                                          main.mnuNew.PerformClick()
                                          listed = ListedNames(main)
                                      End Sub, answers)

        Assert.Empty(messages)
        ' For a new configuration the title puts the text of SLBL0371 in brackets after SLBL0496;
        ' Update puts the file name there instead.
        Assert.Equal(Label("SLBL0496") & " (" & Label("SLBL0371") & ")", sTitle)
        ' All 21 keys are written in this order, empty ones included; the log folder is joined
        ' with a backslash, and batchsize 100 and delay 30 appear though the test types neither.
        Assert.Equal({"SatelliteAppln=1028", "ldbp=1", "dsn=ibss_ss", "database=ss", "dbmachinename=dbhost", "user=u1", "savepass=1",
                      "password=qv", "autologin=0", "owbuscomponent=cn=bc, o=root", "ImplementationType=0", "logdirectory=" & ProgramDir & "\log",
                      "webdirectory=", "tablequeuetimer=", "timer=", "gridcols=", "paneratio=", "currenttable=", "screen=", "batchsize=100", "delay=30"},
                     File.ReadAllLines(Path.Combine(LibDir, "newconf.sss")))
        Assert.Equal({"newconf.sss"}, listed)
    End Sub

    <Fact>
    Public Sub New_AsksBeforeOverwritingAnExistingName()
        ' An existing newconf.sss with application 4010 is what the save must replace.
        PrepareProgramDir(SssFile("newconf.sss", Config("4010", "old")))
        Dim answers = Editor(Sub(e)
                                 e.txtdsn.Text = "fresh"
                                 e.cmdOK.PerformClick()
                             End Sub)

        Dim messages = WithMainWindow(Sub(main) main.mnuNew.PerformClick(), answers)

        ' RunTestKit answers the question Yes.
        Assert.Equal({Label("SLBL0227")}, messages)
        ' The old file now holds the new values.
        Assert.Contains("dsn=fresh", File.ReadAllLines(Path.Combine(LibDir, "newconf.sss")))
    End Sub

    <Fact>
    Public Sub New_WritesNothingWhenTheNameDialogIsClosedWithoutOk()
        PrepareProgramDir()
        Dim bStillOpen As Boolean
        Dim answers As New Dictionary(Of String, Action(Of Form)) From {
            {"frmEditConfiguration", Sub(f)
                                         Dim e = DirectCast(f, iBSSConfig.frmEditConfiguration)
                                         e.txtdsn.Text = "typed"
                                         ' This OK opens the name dialog, which is closed below
                                         ' without OK, so its name comes back empty.
                                         e.cmdOK.PerformClick()
                                         ' The editor is still shown after a cancelled name, and
                                         ' is then closed with Cancel so the run can end.
                                         bStillOpen = e.Visible
                                         e.cmdCancel.PerformClick()
                                     End Sub},
            {"frmConfigFileSelector", Sub(f)
                                          Field(f, "txtFileName").Text = "typed"
                                          f.Close()
                                      End Sub}}

        Dim messages = WithMainWindow(Sub(main) main.mnuNew.PerformClick(), answers)

        Assert.Empty(messages)
        Assert.True(bStillOpen)
        ' Nothing is written to lib when the name is cancelled, and no message is shown.
        Assert.Empty(Directory.GetFiles(LibDir))
    End Sub

    <Fact>
    Public Sub New_TwiceInOneRun_TakesEachNameTypedIntoTheFocusedField()
        PrepareProgramDir()
        ' Each of the two name dialogs takes the next name from this queue.
        Dim names As New Queue(Of String)({"first", "second"})
        Dim answers As New Dictionary(Of String, Action(Of Form)) From {
            {"frmEditConfiguration", Sub(f)
                                         Dim e = DirectCast(f, iBSSConfig.frmEditConfiguration)
                                         e.txtdsn.Text = "dsn"
                                         e.cmdOK.PerformClick()
                                         ' A name taken as cancelled leaves the editor open.
                                         If e.Visible Then e.cmdCancel.PerformClick()
                                     End Sub},
            {"frmConfigFileSelector", Sub(f)
                                          ' Typed into the focused control, then Enter, as a user does.
                                          f.ActiveControl.Text = names.Dequeue()
                                          ' ProcessDialogKey is protected, so it is reached by
                                          ' reflection; Enter is then handled as the form handles
                                          ' a real key press, with no button clicked directly.
                                          GetType(Form).GetMethod("ProcessDialogKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Keys.Enter})
                                      End Sub}}

        Dim messages = WithMainWindow(Sub(main)
                                          main.mnuNew.PerformClick()
                                          ' The same reused name dialog opens twice; each time its
                                          ' visible handler must empty the name and focus the box,
                                          ' or the typed text would go elsewhere and the second
                                          ' save would not be second.sss.
                                          main.mnuNew.PerformClick()
                                      End Sub, answers)

        Assert.Empty(messages)
        ' Two files, one per name, show that neither run kept the other's name.
        Assert.Equal({"first.sss", "second.sss"}, Directory.GetFiles(LibDir).Select(AddressOf Path.GetFileName).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub Update_LoadsTheSelectedFileAndSavesTheChangeBack()
        PrepareProgramDir(SssFile("a.sss", Config("4010", "first")), SssFile("b.sss", Config("1028", "ibss_ss")))
        Dim sLoaded As String = ""
        Dim answers = Editor(Sub(e)
                                 ' The loaded values are taken before anything is changed: title,
                                 ' DSN, password as shown and application text.
                                 sLoaded = e.Text & "|" & e.txtdsn.Text & "|" & e.txtpassword.Text & "|" & e.ComboApplication.Text
                                 e.txtdsn.Text = "changed"
                                 e.cmdOK.PerformClick()
                             End Sub)

        Dim messages = WithMainWindow(Sub(main)
                                          SelectFiles(main, "b.sss")
                                          main.mnuUpdate.PerformClick()
                                      End Sub, answers)

        Assert.Empty(messages)
        ' The password box shows DbPassword, while the file keeps DbPasswordInFile after the save.
        Assert.Equal(Label("SLBL0496") & " (b.sss)|ibss_ss|" & DbPassword & "|" & Label("SLBL0370"), sLoaded)
        Dim saved As String() = File.ReadAllLines(Path.Combine(LibDir, "b.sss"))
        Assert.Contains("dsn=changed", saved)
        Assert.Contains("password=" & DbPasswordInFile, saved)
        ' Only the selected file is saved; a.sss keeps its own DSN.
        Assert.Contains("dsn=first", File.ReadAllLines(Path.Combine(LibDir, "a.sss")))
    End Sub

    <Fact>
    Public Sub Update_OfAMobileServiceConfigurationRefusesAMissingWebDirectory()
        PrepareProgramDir(SssFile("sms.sss", Config("4009", "ibss_sms")))
        Dim sBefore As String = File.ReadAllText(Path.Combine(LibDir, "sms.sss"))
        Dim answers = Editor(Sub(e)
                                 ' An empty web folder is refused first, then a folder that does
                                 ' not exist; each OK shows one message and leaves the editor
                                 ' open, so Cancel then closes it.
                                 e.txtwebdirectory.Text = ""
                                 e.cmdOK.PerformClick()
                                 e.txtwebdirectory.Text = Path.Combine(ProgramDir, "no such folder")
                                 e.cmdOK.PerformClick()
                                 e.cmdCancel.PerformClick()
                             End Sub)

        Dim messages = WithMainWindow(Sub(main) main.mnuUpdate.PerformClick(), answers)

        ' The two messages arrive in this order, one per refused OK.
        Assert.Equal({Label("SLBL0494"), Label("SLBL0498")}, messages)
        ' Neither refused OK nor the Cancel changed the file.
        Assert.Equal(sBefore, File.ReadAllText(Path.Combine(LibDir, "sms.sss")))
    End Sub

    <Fact>
    Public Sub Delete_AfterTheQuestionRemovesTheSelectedFile()
        PrepareProgramDir(SssFile("a.sss", Config("1028", "a")), SssFile("b.sss", Config("1028", "b")))
        Dim listed As String() = Nothing

        Dim messages = WithMainWindow(Sub(main)
                                          SelectFiles(main, "b.sss")
                                          ' Delete asks first with SLBL0029; once that is answered
                                          ' Yes, the file goes from both the disk and the list.
                                          main.mnuDelete.PerformClick()
                                          listed = ListedNames(main)
                                      End Sub)

        Assert.Equal({Label("SLBL0029")}, messages)
        Assert.Equal({"a.sss"}, Directory.GetFiles(LibDir).Select(Function(f) Path.GetFileName(f)).ToArray())
        Assert.Equal({"a.sss"}, listed)
    End Sub

    <Fact>
    Public Sub Rename_RenamesTheFileAndRefreshKeepsItSelected()
        PrepareProgramDir(SssFile("a.sss", Config("1028", "a")), SssFile("b.sss", Config("1028", "b")))
        Dim sSelected As String = "", sCurrent As String = "", sAfterFailure As String = ""

        Dim messages = WithMainWindow(
            Sub(main)
                Dim rename = Sub(sName As String)
                                 ' Rename starts the list view's in-place edit of the selected
                                 ' item.
                                 main.mnuRename.PerformClick()
                                 ' Mono's ListView keeps its edit box in its inner item control.
                                 Dim items As Object = GetType(ListView).GetField("item_control", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main.LVConfig)
                                 Dim edit = DirectCast(items.GetType().GetField("edit_text_box", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(items), TextBox)
                                 edit.Text = sName
                                 ' Enter ends the in-place edit, as a user's key press does.
                                 edit.GetType().GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(edit, {New KeyEventArgs(Keys.Enter)})
                             End Sub
                SelectFiles(main, "b.sss")
                ' The typed name gets .sss added, so the file becomes renamed.sss.
                rename("renamed")
                main.mnuRefresh.PerformClick()
                sSelected = String.Join(",", main.LVConfig.SelectedItems.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                ' After Refresh the program's current file path follows the rename, written with
                ' backslashes below ProgramDir.
                sCurrent = iBSSConfig.strConfigFileNameWithPath
                ' A rename onto an existing file fails, and the item keeps its name.
                rename("a")
                sAfterFailure = String.Join(",", main.LVConfig.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            End Sub)

        ' The single message comes from the failed rename onto a.sss; the successful rename shows
        ' none.
        Assert.Equal(1, messages.Count)
        Assert.Equal({"a.sss", "renamed.sss"}, Directory.GetFiles(LibDir).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        Assert.Equal("renamed.sss", sSelected)
        Assert.Equal(ProgramDir & "\lib\renamed.sss", sCurrent)
        ' After the failure both items keep their names.
        Assert.Equal("a.sss,renamed.sss", sAfterFailure)
    End Sub

    <Fact>
    Public Sub Refresh_ListsNewFilesAndKeepsTheSelection()
        PrepareProgramDir(SssFile("a.sss", Config("1028", "a")), SssFile("b.sss", Config("1028", "b")))
        Dim listed As String() = Nothing, sSelected As String = ""

        WithMainWindow(Sub(main)
                           SelectFiles(main, "b.sss")
                           ' c.sss is added while the window is open, together with a file of
                           ' another extension.
                           File.WriteAllText(Path.Combine(LibDir, "c.sss"), Config("4010", "c"))
                           File.WriteAllText(Path.Combine(LibDir, "notes.txt"), "")
                           main.mnuRefresh.PerformClick()
                           listed = ListedNames(main)
                           sSelected = String.Join(",", main.LVConfig.SelectedItems.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                       End Sub)

        ' Refresh picks up c.sss and lists only .sss files, so notes.txt is left out.
        Assert.Equal({"a.sss", "b.sss", "c.sss"}, listed)
        ' The selection made before Refresh survives it.
        Assert.Equal("b.sss", sSelected)
    End Sub

    <Fact>
    Public Sub ToolBar_TogglesTheToolbars()
        PrepareProgramDir()
        Dim states As New List(Of Boolean)

        WithMainWindow(Sub(main)
                           For i As Integer = 1 To 2
                               main.mnuToolbar.PerformClick()
                               ' After each click the menu check and the four toolbars' visibility
                               ' are recorded.
                               states.AddRange({main.mnuToolbar.Checked, main.tbNED.Visible, main.tbExecute.Visible, main.tbRefresh.Visible, main.tbExit.Visible})
                           Next
                       End Sub)

        ' The first click hides all four toolbars and unchecks the item; the second shows them
        ' again and checks it.
        Assert.Equal({False, False, False, False, False, True, True, True, True, True}, states)
    End Sub

    <Fact>
    Public Sub About_ShowsNameVersionAndPatchLevel_AndOpensWithoutTheRegistryKey()
        PrepareProgramDir()
        Const sKey As String = "SOFTWARE\DORVODOR Global\DORVODOR Service Synchronizer"
        Dim shown As New List(Of String)
        Dim answers As New Dictionary(Of String, Action(Of Form)) From {
            {"frmAbout", Sub(f)
                             Dim about = DirectCast(f, iBSSConfig.frmAbout)
                             shown.Add(about.lblTitle.Text & "|" & about.lblVersion.Text & "|" & about.lblPatchLevel.Text)
                             PressOk(f)
                         End Sub}}
        ' The key is removed first, without error if absent, so the first opening has no patch
        ' level; Finally removes it again so the machine is left as found.
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(sKey, False)
        Try
            Assert.Empty(WithMainWindow(Sub(main) main.mnuAbout.PerformClick(), answers))
            ' The second opening must show SP7, the Solution value set here.
            Microsoft.Win32.Registry.LocalMachine.CreateSubKey(sKey).SetValue("Solution", "SP7")
            Assert.Empty(WithMainWindow(Sub(main) main.mnuAbout.PerformClick(), answers))
        Finally
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(sKey, False)
        End Try

        Dim sVersion As String = GetType(iBSSConfig.frmAbout).Assembly.GetName().Version.ToString()
        ' Without the key the label ends after "Patch level " with nothing behind it; with it, SP7
        ' follows; the version is the program assembly's.
        Assert.Equal({Label("SLBL0372") & "|Version " & sVersion & "|Patch level ", Label("SLBL0372") & "|Version " & sVersion & "|Patch level SP7"}, shown)
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheMainWindow()
        PrepareProgramDir()
        Dim bClosed As Boolean

        WithMainWindow(Sub(main)
                           main.mnuExit.PerformClick()
                           ' Exit must leave the main window disposed, not only hidden.
                           bClosed = main.IsDisposed
                       End Sub)

        Assert.True(bClosed)
    End Sub
End Class
