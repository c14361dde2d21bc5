Imports System.Data.Odbc  '--used for passing password value ODBc
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.String
Imports System.Int16

''' <summary>
''' Main window listing the configuration files in the lib folder. The selected file is held in
''' strConfigFileName, the list text, and strConfigFileNameWithPath, the lib folder plus that text.
''' The actions here work on that pair.
''' </summary>
Friend Class frmConfigurationSelector
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread. Application.Run with the
    ''' class name uses the form's default instance.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(frmConfigurationSelector)
    End Sub

    ''' <summary>
    ''' The splash is modal, so nothing below runs until it closes.
    ''' </summary>
    Private Sub frmConfigurationSelector_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'UPGRADE_WARNING: Form method frmSplash.Show has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
        frmSplash.ShowDialog()

        'Set Application names
        APPLICATION_NAME = GetI18NString("SLBL0372")
        ' These names must be set before FillListView, which copies them into the Application
        ' column.
        ProductName_EServiceRemote = GetI18NString("SLBL0368")
        ProductName_EService = GetI18NString("SLBL0369")
        ProductName_BSS = GetI18NString("SLBL0370")
        New_Config_Title = GetI18NString("SLBL0371")

        With Me
            .Text = GetI18NString("SLBL0372")
            .mnuFile.Text = GetI18NString("SLBL0398")
            .mnuExit.Text = GetI18NString("SLBL0381")
            .mnuNew.Text = GetI18NString("SLBL0399")
            .mnuUpdate.Text = GetI18NString("SLBL0400")
            .mnuDelete.Text = GetI18NString("SLBL0401")
            .mnuRename.Text = GetI18NString("SLBL0458") ' Rename
            .mnuView.Text = GetI18NString("SLBL0382")
            .mnuToolbar.Text = GetI18NString("SLBL0402")
            .mnuStatusbar.Text = GetI18NString("SLBL0403")
            .mnuRefresh.Text = GetI18NString("SLBL0384")
            .mnuRun.Text = GetI18NString("SLBL0404")
            .mnuExecute.Text = GetI18NString("SLBL0405")
            .mnuHelp.Text = GetI18NString("SLBL0392")
            .mnuAbout.Text = GetI18NString("SLBL0391")
            .mnuSetDefault.Text = GetI18NString("SLBL0406")
            .mnuTools.Text = GetI18NString("SLBL0390")
            .mnuOptions.Text = GetI18NString("SLBL0407")
        End With

        ' The designer stores resource keys in these tooltips, and each key is replaced once here
        ' by its translated text.
        With Me
            ._tbExit_Button1.ToolTipText = GetI18NString(._tbExit_Button1.ToolTipText)
            ._tbExecute_Button1.ToolTipText = GetI18NString(._tbExecute_Button1.ToolTipText)
            ._tbNED_Button1.ToolTipText = GetI18NString(._tbNED_Button1.ToolTipText)
            ._tbNED_Button2.ToolTipText = GetI18NString(._tbNED_Button2.ToolTipText)
            ._tbNED_Button3.ToolTipText = GetI18NString(._tbNED_Button3.ToolTipText)
            ._tbRefresh_Button1.ToolTipText = GetI18NString(._tbRefresh_Button1.ToolTipText)
        End With

        ' The handler covers only the steps from here on, so a failing lookup above is not caught
        ' by it.
        On Error GoTo ErrHandler

        'Check Existence of log directory, If not exists create it
        strDefaultLogPath = My.Application.Info.DirectoryPath & "\log"
        If Not Directory.Exists(strDefaultLogPath) Then Directory.CreateDirectory(strDefaultLogPath)

        'Check Existence of lib directory, If not exists create it
        strConfigFileParentFolder = My.Application.Info.DirectoryPath & "\lib"
        ' Directory.GetFiles in FillListView throws on a missing folder, so lib must exist before
        ' the list is filled.
        If Not Directory.Exists(strConfigFileParentFolder) Then Directory.CreateDirectory(strConfigFileParentFolder)

        'Create Header for listview
        CreateListViewHeader()

        'Fill the available configuration files in the listview
        FillListView()

        ' It is turned on only when exactly two items are selected, in
        ' LVConfig_ItemSelectionChanged.
        _tbNED_Button4.Enabled = False   'Disable Configure Merge and Split Initially

        Exit Sub

ErrHandler:
        MsgBox(Str(Err.Number) & " " & Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Rebuilds the list and argsArray from every file in the lib folder that isBSSFile accepts.
    ''' List item n always pairs with argsArray(n + 1), and slot 0 is never filled here. The first
    ''' accepted file becomes item 0 and argsArray(1).
    ''' </summary>
    Public Sub FillListView()
        Dim sFile As String
        Dim lvItm As System.Windows.Forms.ListViewItem
        Dim i As Short
        Dim iProductIndex As Short
        Dim sString, sKey As String

        '--clear the listview before we refresh it
        Call LVConfig.Items.Clear()

        Dim sFiles() As String
        sFiles = Directory.GetFiles(strConfigFileParentFolder)

        '--Initialize the argsArrays to a size equal to that of sfiles
        ReDim argsArray(UBound(sFiles) + 1)

        iProductIndex = 0
        For Each sFile In sFiles
            If isBSSFile(sFile) Then
                iProductIndex = iProductIndex + 1

                'Add the config file to the LV
                lvItm = LVConfig.Items.Add(FileIO.FileSystem.GetName(sFile), iProductIndex)
                argsArray(iProductIndex).sFilename = sFile

                'Read the contents of the config-file and populate the listview
                For Each sString In System.IO.File.ReadAllLines(sFile)

                    ' An [SMS] line marks a merge-and-split file. The bold font is the only marker
                    ' the selection handler reads to set bMnSFileSelected. Reading stops here, so
                    ' keys after this line are not shown.
                    If VB.Trim(sString) = "[SMS]" Then
                        'make it bold 
                        LVConfig.Items(iProductIndex - 1).Font = New System.Drawing.Font(LVConfig.Items(iProductIndex - 1).Font, System.Drawing.FontStyle.Bold)
                        Exit For
                    End If

                    If VB.Trim(sString) = "" Then
                        GoTo LoopNext
                    End If

                    ' The first non-blank line without "=" ends reading of this file, so only the
                    ' leading key=value block is used.
                    i = InStr(1, sString, "=", CompareMethod.Binary)
                    If i = 0 Then Exit For

                    ' The key is lower-cased but not trimmed, so it must sit right against "=".
                    ' The value is trimmed. "Dsn=Sales " gives key "dsn" and value "Sales", while
                    ' "Dsn =Sales" gives "dsn " and matches no case.
                    sKey = LCase(VB.Left(sString, i - 1))
                    sString = VB.Trim(VB.Right(sString, Len(sString) - i))

                    ' Sub-item positions follow the column order in CreateListViewHeader: 1
                    ' Application, 2 DSN, 3 Database, 4 User, 5 OW Bus Component, 6 Log Directory.
                    ' When a position already exists its text is replaced, so a repeated key keeps
                    ' its last value.
                    Select Case sKey
                        Case "satelliteappln"
                            ' Only 1028, 4010 and 4009 set iProductID. Any other value shows an
                            ' empty Application column and leaves iProductID as ReDim left it.
                            If sString = ProductID_BSS Then
                                If lvItm.SubItems.Count > 1 Then
                                    lvItm.SubItems(1).Text = CStr(ProductName_BSS)
                                Else
                                    lvItm.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, CStr(ProductName_BSS)))
                                End If
                                argsArray(iProductIndex).iProductID = CShort(sString)
                            ElseIf sString = ProductID_EService Then
                                If lvItm.SubItems.Count > 1 Then
                                    lvItm.SubItems(1).Text = CStr(ProductName_EService)
                                Else
                                    lvItm.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, CStr(ProductName_EService)))
                                End If
                                argsArray(iProductIndex).iProductID = CShort(sString)
                            ElseIf sString = ProductID_EServiceRemote Then
                                If lvItm.SubItems.Count > 1 Then
                                    lvItm.SubItems(1).Text = CStr(ProductName_EServiceRemote)
                                Else
                                    lvItm.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, CStr(ProductName_EServiceRemote)))
                                End If
                                argsArray(iProductIndex).iProductID = CShort(sString)
                            Else
                                If lvItm.SubItems.Count > 1 Then
                                    lvItm.SubItems(1).Text = ""
                                Else
                                    lvItm.SubItems.Insert(1, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ""))
                                End If
                            End If

                        Case "dsn"
                            If lvItm.SubItems.Count > 2 Then
                                lvItm.SubItems(2).Text = sString
                            Else
                                lvItm.SubItems.Insert(2, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, sString))
                            End If
                            argsArray(iProductIndex).sDsn = sString

                        Case "database"
                            If lvItm.SubItems.Count > 3 Then
                                lvItm.SubItems(3).Text = sString
                            Else
                                lvItm.SubItems.Insert(3, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, sString))
                            End If

                        Case "user"
                            If lvItm.SubItems.Count > 4 Then
                                lvItm.SubItems(4).Text = sString
                            Else
                                lvItm.SubItems.Insert(4, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, sString))
                            End If
                            argsArray(iProductIndex).sUser = sString

                        Case "owbuscomponent"
                            If lvItm.SubItems.Count > 5 Then
                                lvItm.SubItems(5).Text = sString
                            Else
                                lvItm.SubItems.Insert(5, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, sString))
                            End If

                        Case "logdirectory"
                            If lvItm.SubItems.Count > 6 Then
                                lvItm.SubItems(6).Text = sString
                            Else
                                lvItm.SubItems.Insert(6, New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, sString))
                            End If

                        Case "webdirectory"

                        Case "masterdatadirectory"

                        Case "ldbp"
                            ' CShort raises an error on a non-numeric value. FillListView has no
                            ' handler of its own, so the error ends the fill in whatever handler
                            ' the caller has.
                            argsArray(iProductIndex).iDBtype = CShort(sString)

                        Case "password"
                            ' Only the EncodePWD result is kept. The ODBC connection strings and
                            ' the Java server arguments use this stored form as it is.
                            argsArray(iProductIndex).sPwd = EncodePWD(sString)

                        Case "dbmachinename"
                            argsArray(iProductIndex).sDBmachine = sString

                    End Select
LoopNext:
                Next sString
            End If
        Next

        '--Select the first item in the listview after filling it
        If LVConfig.Items.Count > 0 Then
            LVConfig.Items(0).Selected = True
            LVConfig.Items(0).Focused = True
            strConfigFileName = LVConfig.Items(0).Text
            strConfigFileNameWithPath = strConfigFileParentFolder & "\" & strConfigFileName
        Else
            strConfigFileName = ""
            strConfigFileNameWithPath = ""
        End If

        '--enable disable the CoolBar based on availability of config files
        HandleCoolBar()
    End Sub

    ''' <summary>
    ''' Depends only on whether any file is listed. The merge-and-split button is left to the
    ''' selection handler.
    ''' </summary>
    Public Sub HandleCoolBar()
        If LVConfig.Items.Count = 0 Then
            _tbNED_Button2.Enabled = False
            _tbNED_Button3.Enabled = False
            _tbExecute_Button1.Enabled = False
            mnuExecute.Enabled = False
            mnuUpdate.Enabled = False
            mnuDelete.Enabled = False
        Else
            _tbNED_Button2.Enabled = True
            _tbNED_Button3.Enabled = True
            _tbExecute_Button1.Enabled = True
            mnuExecute.Enabled = True
            mnuUpdate.Enabled = True
            mnuDelete.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Called from Load only; a second call would add all seven columns again. The column order
    ''' fixes the sub-item indexes that FillListView writes to.
    ''' </summary>
    Public Sub CreateListViewHeader()
        Call LVConfig.Columns.Add("Filename", GetI18NString("SLBL0351"), 100)
        Call LVConfig.Columns.Add("Application", GetI18NString("SLBL0025"), 100)
        Call LVConfig.Columns.Add("DSN", GetI18NString("SLBL0352"), 70)
        Call LVConfig.Columns.Add("Database", GetI18NString("SLBL0135"), 80)
        Call LVConfig.Columns.Add("User", GetI18NString("SLBL0353"), 60)
        Call LVConfig.Columns.Add("OW Bus Component", GetI18NString("SLBL0355"), 100)
        Call LVConfig.Columns.Add("Log Directory", GetI18NString("SLBL0354"), 105)
    End Sub

    ''' <summary>
    ''' A cancelled or unchanged edit gives a Nothing label, which the length test rejects.
    ''' </summary>
    Private Sub LVConfig_AfterLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles LVConfig.AfterLabelEdit
        Dim Label As String = eventArgs.Label

        On Error GoTo ErrHandler

        '--make sure that we alter the configuration file name if someone does in-place edit of the LV item label
        If Label <> strConfigFileName And Len(VB.Trim(Label)) <> 0 Then
            Dim strNewConfigFilename, strNewConfigFilenameWithPath As String

            '--Build the config file name with the BSS extension
            strNewConfigFilename = BuildBSSFileName(Label)
            strNewConfigFilenameWithPath = strConfigFileParentFolder & "\" & strNewConfigFilename
            ' The new name gets its extension from BuildBSSFileName. A failed rename goes to the
            ' message below, leaves the stored path unchanged and cancels the edit.
            FileSystem.Rename(strConfigFileNameWithPath, strNewConfigFilenameWithPath)
            strConfigFileNameWithPath = strNewConfigFilenameWithPath
            strConfigFileName = strNewConfigFilename
            ' The item shows the name with its extension, as FillListView lists it.
            eventArgs.CancelEdit = True
            LVConfig.Items(eventArgs.Item).Text = strNewConfigFilename
        End If

        Exit Sub

ErrHandler:
        eventArgs.CancelEdit = True
        MsgBox(Err.Description)
    End Sub

    Private Sub LVConfig_ItemClick(ByVal Item As System.Windows.Forms.ListViewItem)
        Dim iSelectedCount As Short
        Dim iItemCount As Short

        iSelectedCount = 0
        For iItemCount = 0 To LVConfig.Items.Count - 1
            If LVConfig.Items(iItemCount).Selected Then
                LVConfig.Items(iItemCount).Focused = True
                iSelectedCount = iSelectedCount + 1
            End If
        Next

        If iSelectedCount > 1 Then
            Me.tbExecute.Items(0).Enabled = False
            _tbNED_Button2.Enabled = False
            _tbNED_Button3.Enabled = False
            _tbExecute_Button1.Enabled = False
        Else
            Me.tbExecute.Items(0).Enabled = True
            _tbNED_Button2.Enabled = True
            _tbNED_Button3.Enabled = True
            _tbExecute_Button1.Enabled = True
        End If

        If iSelectedCount = 2 Then
            _tbNED_Button4.Enabled = True
        Else
            _tbNED_Button4.Enabled = False
        End If

        If iSelectedCount = 1 Then
            If LVConfig.FocusedItem.Font.Bold Then
                bMnSFileSelected = True
            Else
                bMnSFileSelected = False
            End If
            strConfigFileName = LVConfig.FocusedItem.Text
            strConfigFileNameWithPath = strConfigFileParentFolder & "\" & strConfigFileName
        End If
    End Sub

    Private Sub LVConfig_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs)
        '--this wud be an interesting bit of code on doing a sort of items on the listview

        If LVConfig.Sorting = System.Windows.Forms.SortOrder.Ascending Then
            LVConfig.Sorting = System.Windows.Forms.SortOrder.Descending
        Else
            LVConfig.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If

    End Sub

    Private Sub LVConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LVConfig.Click
    End Sub

    ''' <summary>
    ''' mnuExecute itself chooses between merge-and-split and a plain run from bMnSFileSelected.
    ''' </summary>
    Private Sub LVConfig_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LVConfig.DoubleClick
        '--Double Click is equal to Clicking the Run Server menu/Configure Merge and Split Menu--'    
        If LVConfig.Items.Count > 0 Then
            If bMnSFileSelected Then
                mnuExecute_Click(eventSender, eventArgs)
            Else
                mnuExecute_Click(eventSender, eventArgs)
            End If
        End If
    End Sub 'LVConfig_DoubleClick

    ''' <summary>
    ''' Scans the selected items for one with product 4009 and one with 1028 and stores their paths
    ''' in sFilesForMnS_SMS and sFilesForMnS_SS. It opens frmMergeAndSplit once both are set. It
    ''' reads argsArray(index + 1), the pairing FillListView builds.
    ''' </summary>
    Public Sub MnSConfig_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnSConfig.Click
        '############################################################

        Dim sProduct As String
        Dim iItemCount As Short

        '--Check whether we have a merge and split file selected
        '--Call the Merg And Split frmMnSForm and let it handle the work
        sProduct = ""

        For iItemCount = 0 To LVConfig.Items.Count - 1
            If LVConfig.Items(iItemCount).Selected Then
                '--get the path of the file -> echo it out
                '--get the App we go that of the file with both SS and SMS informatio         
                If sProduct = "" Or sProduct = "0" Then
                    ' A first selection with product 0 or 4010 stops the scan with a message.
                    sProduct = CStr(argsArray(iItemCount + 1).iProductID)
                    If sProduct = "0" Then
                        MsgBox("invalid products for Merge and split")
                        Exit For
                    ElseIf sProduct = ProductID_EService Then
                        MsgBox("invalid products for Merge and split")
                        Exit For
                    Else
                        If sProduct = ProductID_EServiceRemote Then
                            sFilesForMnS_SMS = argsArray(iItemCount + 1).sFilename
                        ElseIf sProduct = ProductID_BSS Then
                            sFilesForMnS_SS = argsArray(iItemCount + 1).sFilename
                        End If
                    End If
                Else
                    ' A second selection is refused if it has the same product as the first or has
                    ' 4010. A pair of 1028 and 4009 passes.
                    If sProduct = argsArray(iItemCount + 1).iProductID Or argsArray(iItemCount + 1).iProductID = ProductID_EService Then
                        MsgBox("invalid products for Merge and split")
                        Exit For
                    Else
                        If argsArray(iItemCount + 1).iProductID = ProductID_EServiceRemote Then
                            sFilesForMnS_SMS = argsArray(iItemCount + 1).sFilename
                        ElseIf argsArray(iItemCount + 1).iProductID = ProductID_BSS Then
                            sFilesForMnS_SS = argsArray(iItemCount + 1).sFilename
                        End If

                        If Not Len(VB.Trim(sFilesForMnS_SMS)) = 0 And Not Len(VB.Trim(sFilesForMnS_SS)) = 0 Then
                            '--We have both the SMS and SS files to do the merging call the form
                            'UPGRADE_WARNING: Form method frmMergeAndSplit.Show has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
                            frmMergeAndSplit.ShowDialog()
                            '--Call the Refresh code

                            Call mnuRefresh_Click(mnuRefresh, New System.EventArgs())
                        End If
                    End If
                End If
            End If
        Next

    End Sub

    Public Sub mnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAbout.Click
        'UPGRADE_WARNING: Form method frmAbout.Show has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' HandleCoolBar disables the delete button and menu when no file is listed.
    ''' </summary>
    Public Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
        If MsgBox(GetI18NString("SLBL0029"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            DeleteConfigFile(strConfigFileNameWithPath)
            Call mnuRefresh_Click(mnuRefresh, New System.EventArgs())
        End If
    End Sub

    Public Sub mnuExecute_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExecute.Click
        '--Build the base command string
        On Error GoTo ErrorHandler
        Dim sStartCommand, sBaseCommand As String
        Dim ProcessId As Object
        If bMnSFileSelected Then
            ExecuteMergeAndSplit(strConfigFileNameWithPath)
        Else
            sBaseCommand = " /F """ & strConfigFileNameWithPath & """"
            '--Start the SS Process with the argument
            sStartCommand = "iBSrvSyn.exe " & sBaseCommand
            ' The executable is named without a folder, so Windows finds it by its usual search
            ' order, starting with the program's own folder.
            ProcessId = Shell(sStartCommand, AppWinStyle.NormalFocus)

            '--if we have run sms then also run the JavaServer
            If LVConfig.FocusedItem.SubItems.Count < 2 OrElse LVConfig.FocusedItem.SubItems(1).Text <> "SSA eService" Then
                If bMnSFileSelected Then
                    Call mnuExecuteJS_Click(mnuExecuteJS, New System.EventArgs())
                End If
            End If
        End If
        Exit Sub

        '--move to here if error occurred during any of the above statements
ErrorHandler:
        ' The resource text carries %1 for a line break and %2 for the error description.
        Dim sMsg2 As Object
        '--Loca 126 : Error during execution of Server.Errordescription
        sMsg2 = VB.Replace(GetI18NString("SLBL0126"), "%1", vbCrLf)
        sMsg2 = VB.Replace(sMsg2, "%2", Err.Description)
        MsgBox(sMsg2, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Builds one quoted argument for each selected item that is not 4010, in the form
    ''' "product;dsn;user;password;dbtype", for example "1028;Sales;u1;p1;1". An iDBtype of 2 takes
    ''' the DSN through getTNSName first. Any item that fails IsLNApplication ends the sub before
    ''' the batch file starts.
    ''' </summary>
    Public Sub mnuExecuteJS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExecuteJS.Click
        On Error GoTo ErrorHandler
        Dim sDSN As String
        Dim sJavaServerargs As String
        Dim iItemcount As Short

        '--Get the information from the configuration file to execute the java server process
        '--based on choride selected entries on verify the data to make sure whether a valid BSSm or SSA eservice has been chosen
        sJavaServerargs = ""
        For iItemcount = 0 To LVConfig.Items.Count - 1
            If LVConfig.Items(iItemcount).Selected Then
                '--Verify the data to make sure that it is BSS data and then we gather that information to pass on to the batch file
                If argsArray(iItemcount + 1).iProductID = ProductID_EService Then
                    '--skip this... validate for BSS data only not SSA data
                Else
                    '--Check whether we need the DSN or Connect string
                    If argsArray(iItemcount + 1).iDBtype = 2 Then
                        sDSN = getTNSName(argsArray(iItemcount + 1).sDsn, argsArray(iItemcount + 1).sUser, argsArray(iItemcount + 1).sPwd)
                    Else
                        sDSN = argsArray(iItemcount + 1).sDsn
                    End If

                    If Not IsLNApplication(sDSN, argsArray(iItemcount + 1).sUser, argsArray(iItemcount + 1).sPwd) Then
                        Exit Sub
                    End If

                    sJavaServerargs = sJavaServerargs & """" & CStr(argsArray(iItemcount + 1).iProductID) & ";" & sDSN & ";" & argsArray(iItemcount + 1).sUser & ";" & argsArray(iItemcount + 1).sPwd & ";" & CStr(argsArray(iItemcount + 1).iDBtype) & """ "
                End If
            End If
        Next iItemcount

        ' With no qualifying selection the batch file still starts, with no arguments.
        Call Shell("RunServer.bat " & sJavaServerargs, AppWinStyle.MinimizedNoFocus)
        Exit Sub

ErrorHandler:
        MsgBox("Java Server Could Not be started..." & vbCrLf & "Reason :" & Err.Description)
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Before the editor opens, the current path is blanked and the name is set to the
    ''' new-configuration title. The refresh afterwards shows any file the editor saved.
    ''' </summary>
    Public Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        strConfigFileNameWithPath = ""
        strConfigFileName = New_Config_Title
        'UPGRADE_WARNING: Form method frmEditConfiguration.Show has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
        frmEditConfiguration.ShowDialog()
        mnuRefresh_Click(mnuRefresh, New System.EventArgs())
    End Sub

    Public Sub mnuOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptions.Click
    End Sub

    ''' <summary>
    ''' Keeps the focused item's text across the reload and reselects that item by name. Each
    ''' Selected change raises ItemSelectionChanged. If the name is gone, every item ends deselected
    ''' and the current file stays as FillListView set it, item 0.
    ''' </summary>
    Public Sub mnuRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRefresh.Click
        '--Reload the configuration file lsit from the CFG folder
        Dim bFound As Boolean
        Dim iItemCount As Integer
        Dim Selectedtext As String

        Selectedtext = ""
        If LVConfig.Items.Count > 0 Then
            Selectedtext = LVConfig.FocusedItem.Text
        End If

        '--fill in the listview control with the files 
        Call FillListView()

        '--now we have the file list                 
        '--run through each and check for the one that was selected before 
        bFound = False
        For iItemCount = 0 To LVConfig.Items.Count - 1
            If LVConfig.Items(iItemCount).Text = Selectedtext Then
                LVConfig.Items(iItemCount).Selected = True
                LVConfig.Items(iItemCount).Focused = True
                bFound = True
                Exit For
            Else
                LVConfig.Items(iItemCount).Selected = False
            End If
        Next iItemCount

        If bFound Then
            strConfigFileName = LVConfig.FocusedItem.Text
            strConfigFileNameWithPath = strConfigFileParentFolder & "\" & strConfigFileName
        End If

        LVConfig.Focus()
    End Sub

    ''' <summary>
    ''' This only starts the in-place edit. The file is renamed in LVConfig_AfterLabelEdit.
    ''' </summary>
    Public Sub mnuRename_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRename.Click
        If Not LVConfig.FocusedItem Is Nothing Then LVConfig.FocusedItem.BeginEdit()
    End Sub

    Public Sub mnuStatusbar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStatusbar.Click

        If mnuStatusbar.Checked = True Then
            mnuStatusbar.Checked = False
            StatusBar1.Visible = False
        Else
            mnuStatusbar.Checked = True
            StatusBar1.Visible = True
        End If

    End Sub

    Public Sub mnuToolbar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuToolbar.Click
        If mnuToolbar.Checked = True Then
            mnuToolbar.Checked = False
            cbMain.Visible = False

            tbNED.Visible = False
            tbExecute.Visible = False
            tbRefresh.Visible = False
            tbExit.Visible = False
        Else
            mnuToolbar.Checked = True
            cbMain.Visible = True
            tbNED.Visible = True
            tbExecute.Visible = True
            tbRefresh.Visible = True
            tbExit.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The bold marker chooses the merge-and-split editor. A blank path means no file is current,
    ''' so the editor opens under the new-configuration title.
    ''' </summary>
    Public Sub mnuUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpdate.Click
        If bMnSFileSelected Then
            'UPGRADE_WARNING: Form method frmEditConfigurationMergeSplit.Show has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
            frmEditConfigurationMergeSplit.ShowDialog()
        Else
            If strConfigFileNameWithPath = "" Then strConfigFileName = New_Config_Title
            'UPGRADE_WARNING: Form method frmEditConfiguration.Show has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
            frmEditConfiguration.ShowDialog()
        End If
        Call mnuRefresh_Click(mnuRefresh, New System.EventArgs())
    End Sub


    ''' <summary>
    ''' Returns False and shows a message when the delete raises an error. File.Delete raises none
    ''' for a path that does not exist, so that case returns True. An empty path does raise one.
    ''' </summary>
    Public Function DeleteConfigFile(ByRef ConfigFileName As String) As Boolean
        '--Delete the selected configuration file
        On Error Resume Next
        DeleteConfigFile = True
        System.IO.File.Delete(ConfigFileName)
        If Err.Number <> 0 Then
            MsgBox(GetI18NString("SLBL0119"), MsgBoxStyle.Information)
            DeleteConfigFile = False
        End If
    End Function

    Private Sub tbExit_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tbExit_Button1.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub tbNED_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Button As System.Windows.Forms.ToolStripItem = CType(eventSender, System.Windows.Forms.ToolStripItem)

        Select Case LCase(Button.Name)
            Case "new"
                Call mnuNew_Click(mnuNew, New System.EventArgs())
            Case "edit"
                Call mnuUpdate_Click(mnuUpdate, New System.EventArgs())
            Case "delete"
                Call mnuDelete_Click(mnuDelete, New System.EventArgs())
            Case "configmns"
                Call MnSConfig_Click(MnSConfig, New System.EventArgs())
        End Select

    End Sub

    Private Sub tbexecute_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tbExecute_Button1.Click
        mnuExecute_Click(mnuExecute, New System.EventArgs())
    End Sub

    Private Sub tbRefresh_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tbRefresh_Button1.Click
        Call mnuRefresh_Click(eventSender, eventArgs)
    End Sub

    Private Sub tlbJS_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Button As System.Windows.Forms.ToolStripItem = CType(eventSender, System.Windows.Forms.ToolStripItem)
        Select Case LCase(Button.Name)
            Case "runjs"
                Call mnuExecuteJS_Click(mnuExecuteJS, New System.EventArgs())
        End Select
    End Sub

    '############################################################
    '-----------------------------------------------------------------------------------------------------
    'Name         : getTNSName
    'Arguments    : DSN         - System DSN to be used to connection to the web db
    ' :          : Username    - DB username to be used to connection to the web db
    ' :          : Password    - DB password to be used to connection to the web db
    'Returns      : The connect string for the respetive database (eignet version 4.x)
    'Description  : Returns the Connect string for the SYSTEM DSN provided (versions of eignet(db2000) 4.x and above)
    '-----------------------------------------------------------------------------------------------------
    Public Function getTNSName(ByVal sDSNname As Object, ByVal sUsername As Object, ByVal sPassword As Object) As String

        Dim sSysteminfo As String
        '--Get the TSn name
        On Error GoTo generice_errhandler  '--use error handling
        '--Construct connect string
        sSysteminfo = "DSN=" & sDSNname & ";" & "UID=" & sUsername & ";" & "PWD=" & sPassword & ";"
        Dim cn As New OdbcConnection(sSysteminfo)
        cn.Open()
        '----make a DB connection and verify that we can work on the BSS db
        '--we use the provided username, password and DSN to connect to the db
        getTNSName = cn.DataSource
        cn.Close()
        Exit Function

generice_errhandler:
        MsgBox(Err.Description)
        getTNSName = ""
        cn = Nothing
        Exit Function

    End Function 'getTSNName
    '############################################################
    '-----------------------------------------------------------------------------------------------------
    'Name         : IsLNApplication
    'Arguments    : DSN         - System DSN to be used to connect to the webdb
    '             : Username    - DB username to be used to connect to the webdb
    '             : Password    - DB password to be used to connect to the webdb
    'Returns      : True if it is a LN BSS application
    '             : false if it is not
    'Description  : Returns True if the DSN corresponds to a LN Web Application 
    '-----------------------------------------------------------------------------------------------------
    Private Function IsLNApplication(ByVal sDSNname As Object, ByVal sUsername As Object, ByVal sPassword As Object) As Boolean
        Dim bIsLN As Boolean
        Dim iBackendVersion As Short
        Dim sSysteminfo As String
        '--test for LN Check
        On Error GoTo generice_errhandler  '--use error handling

        '--Construct connect string
        sSysteminfo = "DSN=" & sDSNname & ";" & "UID=" & sUsername & ";" & "PWD=" & sPassword & ";"
        Dim cn As OdbcConnection = New OdbcConnection(sSysteminfo)
        cn.Open()
        '----make a DB connection and verify that we can work on the BSS db
        '--we use the provided username, password and DSN to connect to the db


        Dim sCommand As String
        sCommand = "SELECT backendversion FROM tsparameters"
        Dim dCmd As OdbcCommand
        dCmd = cn.CreateCommand
        dCmd.CommandText = sCommand
        Dim dr As OdbcDataReader
        dr = dCmd.ExecuteReader
        If dr.Read() Then
            iBackendVersion = dr.Item("backendversion")
        End If
        ' Only backend version 6 counts. A table with no rows leaves 0 and gives False.
        If iBackendVersion = 6 Then
            bIsLN = True
        Else
            bIsLN = False
        End If

        cn.Close()
        dr = Nothing
        Return bIsLN

generice_errhandler:
        '--wud throw a error message asking the SyncRunner to start the service
        MsgBox(Err.Description)
        IsLNApplication = False
        cn.Close()
        dr = Nothing

    End Function 'IsLNApplication

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LVConfig.Items(0).Selected = False
        strConfigFileNameWithPath = ""
        strConfigFileName = New_Config_Title
        frmEditConfiguration.ShowDialog()
        Call mnuRefresh_Click(mnuRefresh, New System.EventArgs())
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox(GetI18NString("SLBL0029"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            DeleteConfigFile(strConfigFileNameWithPath)
            Call mnuRefresh_Click(mnuRefresh, New System.EventArgs())
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bMnSFileSelected Then
            frmEditConfigurationMergeSplit.ShowDialog()
        Else
            If strConfigFileNameWithPath = "" Then strConfigFileName = New_Config_Title
            frmEditConfiguration.ShowDialog()
        End If
        Call mnuRefresh_Click(mnuRefresh, New System.EventArgs())

    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim sProduct As String
        Dim iItemCount As Short

        '--Check whether we have a merge and split file selected
        '--Call the Merg And Split frmMnSForm and let it handle the work
        sProduct = ""

        For iItemCount = 0 To LVConfig.Items.Count - 1
            If LVConfig.Items(iItemCount).Selected Then
                '--get the path of the file -> echo it out
                '--get the App we go that of the file with both SS and SMS informatio         
                If sProduct = "" Or sProduct = "0" Then
                    sProduct = CStr(argsArray(iItemCount).iProductID)
                    If sProduct = ProductID_EService Then
                        MsgBox("invalid products for Merge and split")
                        Exit For
                    Else
                        If sProduct = ProductID_EServiceRemote Then
                            sFilesForMnS_SMS = argsArray(iItemCount).sFilename
                        ElseIf sProduct = ProductID_BSS Then
                            sFilesForMnS_SS = argsArray(iItemCount).sFilename
                        End If
                    End If
                Else
                    If sProduct = argsArray(iItemCount).iProductID Or argsArray(iItemCount).iProductID = ProductID_EService Then
                        MsgBox("invalid products for Merge and split")
                        Exit For
                    Else
                        If argsArray(iItemCount).iProductID = ProductID_EServiceRemote Then
                            sFilesForMnS_SMS = argsArray(iItemCount).sFilename
                        ElseIf argsArray(iItemCount).iProductID = ProductID_BSS Then
                            sFilesForMnS_SS = argsArray(iItemCount).sFilename
                        End If

                        If Not Len(VB.Trim(sFilesForMnS_SMS)) = 0 And Not Len(VB.Trim(sFilesForMnS_SS)) = 0 Then
                            '--We have both the SMS and SS files to do the merging call the form
                            Show(frmMergeAndSplit)
                            '--Call the Refresh code

                            Call mnuRefresh_Click(mnuRefresh, New System.EventArgs())
                        End If
                    End If
                End If
            End If
        Next

    End Sub
    Private Sub tbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mnuNew_Click(sender, e)
    End Sub

    Private Sub tbConfigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mnuUpdate_Click(sender, e)
    End Sub

    Private Sub tbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mnuDelete_Click(sender, e)
    End Sub

    Private Sub ToolStripButton4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MnSConfig_Click(sender, e)
    End Sub

    Private Sub _tbNED_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tbNED_Button1.Click
        '--New
        mnuNew_Click(sender, e)
    End Sub

    Private Sub _tbNED_Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tbNED_Button2.Click
        '--Update i.e Configuration
        mnuUpdate_Click(sender, e)
    End Sub

    Private Sub _tbNED_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tbNED_Button3.Click
        '--Delete
        mnuDelete_Click(sender, e)
    End Sub

    Private Sub _tbNED_Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tbNED_Button4.Click
        '--Configure Merge and Split
        MnSConfig_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Runs on every change to any item's selection, so during a multi-item change it can see
    ''' intermediate counts. Exactly one selected item makes that item the current file. With none
    ''' selected, the current file is left as it was. Only toolbar buttons change here; the Update
    ''' and Delete menu items keep the state HandleCoolBar gave them.
    ''' </summary>
    Private Sub LVConfig_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles LVConfig.ItemSelectionChanged
        Dim iSelectedCount As Short
        Dim iItemCount As Short

        iSelectedCount = 0
        For iItemCount = 0 To LVConfig.Items.Count - 1
            If LVConfig.Items(iItemCount).Selected Then
                ' Focus moves through the selected items in index order, so the last selected one
                ' ends focused and is the one read below.
                LVConfig.Items(iItemCount).Focused = True
                iSelectedCount = iSelectedCount + 1
            End If
        Next

        If iSelectedCount > 1 Then
            Me.tbExecute.Items(0).Enabled = False
            _tbNED_Button2.Enabled = False
            _tbNED_Button3.Enabled = False
            _tbExecute_Button1.Enabled = False
        Else
            Me.tbExecute.Items(0).Enabled = True
            _tbNED_Button2.Enabled = True
            _tbNED_Button3.Enabled = True
            _tbExecute_Button1.Enabled = True
        End If

        If iSelectedCount = 2 Then
            _tbNED_Button4.Enabled = True
        Else
            _tbNED_Button4.Enabled = False
        End If

        If iSelectedCount = 1 Then
            ' FillListView sets bold only for files with an [SMS] line.
            If LVConfig.FocusedItem.Font.Bold Then
                bMnSFileSelected = True
            Else
                bMnSFileSelected = False
            End If
            strConfigFileName = LVConfig.FocusedItem.Text
            strConfigFileNameWithPath = strConfigFileParentFolder & "\" & strConfigFileName
        End If
    End Sub
    Private Sub LVConfig_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LVConfig.SelectedIndexChanged

    End Sub
End Class
