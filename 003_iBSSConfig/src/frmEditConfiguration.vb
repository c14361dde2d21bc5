' Edits a key=value configuration file through a dialog. On load it fills the combo boxes with
' localized entries, reads the file into both the controls and the shared PC record, and links
' dependent controls such as platform, the application-specific frame and auto-login. PC holds the
' last loaded or saved state: on OK, ConfigDataChanged compares it with the controls, and only if
' something differs does SaveConfiguration copy the controls into PC through UpdatePC and rewrite
' the whole file. The combo boxes must be filled before LoadConfiguration runs, because loading
' selects entries by index and by localized text. Keys with no control on the form are carried in
' PC so they are written back unchanged.
Option Strict Off
Option Explicit On
Friend Class frmEditConfiguration
    Inherits System.Windows.Forms.Form
    Private Const Button_Gap As Short = 700
    Private bInsideResize As Boolean
    Dim intFillflg As Short

    Private Sub cmdcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Validation runs before the change check. With the application at index 3 (the
    ''' ProductName_EServiceRemote entry), an empty or nonexistent web directory shows a message and
    ''' keeps the dialog open.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        'If the application settings is sellected: mobile service , web directory has to be filled up
        If ComboApplication.SelectedIndex = 3 Then
            If Len(txtwebdirectory.Text) = 0 Then
                MsgBox(modGeneral.GetI18NString("SLBL0494"), MsgBoxStyle.Critical)
                Exit Sub
            Else
                ' Dir returns an empty name when nothing matches the trimmed path, so a typed path
                ' that does not exist is rejected.
                If Len(Dir(Trim(txtwebdirectory.Text), FileAttribute.Directory)) = 0 Then
                    MsgBox(modGeneral.GetI18NString("SLBL0498"), MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If
        End If


        ' If nothing differs from PC, the dialog closes without touching the file. If saving
        ' fails, it stays open so the user can retry or cancel.
        If ConfigDataChanged() = True Then
            If SaveConfiguration(strConfigFileNameWithPath) Then
                Me.Close()
                Me.Dispose()
            End If
        Else
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub ChkSavePass_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If ChkSavePass.Checked Then
            ChkAutoLogin.Enabled = True
        Else
            ChkAutoLogin.Checked = False
            ChkAutoLogin.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Application index 1 (ProductName_BSS) is the only choice that allows a platform. Any other
    ''' choice resets the platform to index 0, the SQL Server entry, and locks it. Index 3 reveals
    ''' the frame holding the web directory fields.
    ''' </summary>
    Private Sub ComboApplication_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboApplication.SelectedIndexChanged
        If ComboApplication.SelectedIndex = 1 Then
            ComboPlatform.Enabled = True
        Else
            ComboPlatform.SelectedIndex = 0
            ComboPlatform.Enabled = False
        End If

        If ComboApplication.SelectedIndex = 3 Then
            fraAppSetting.Visible = True
        Else
            fraAppSetting.Visible = False
        End If

        ' if the selected application is bookit server(Bssserver), implementation type field is 
        ' disabled, else it is enabled 
        If ComboApplication.SelectedIndex = 2 Then
            cmbImplimentationType.Enabled = False
        Else
            cmbImplimentationType.Enabled = True
        End If

        ' Called last because the platform may just have been reset, which changes which database
        ' and machine labels apply.
        Call AdjustPlatform()
    End Sub

    Private Sub frmEditConfiguration_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData carries modifier flags above the low 16 bits, so dividing by &H10000 gives 1 for
        ' Shift, 2 for Control and 4 for Alt. Ctrl+Tab gives 2 and toggles the tab control between
        ' tabs 1 and 2. Ctrl+Shift+Tab gives 3 and is ignored.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = Keys.Tab And Shift = 2 Then
            If Me.TSConfig.SelectedIndex = 1 Then
                Me.TSConfig.SelectedIndex = 2
            Else
                Me.TSConfig.SelectedIndex = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. The product names must be set before InitializeComboBoxControls adds
    ''' them, and the combos must be filled before LoadConfiguration selects entries by index.
    ''' </summary>
    Private Sub frmEditConfiguration_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        modGeneral.APPLICATION_NAME = modGeneral.GetI18NString("SLBL0372")
        modGeneral.ProductName_EServiceRemote = modGeneral.GetI18NString("SLBL0368")
        modGeneral.ProductName_EService = modGeneral.GetI18NString("SLBL0369")
        modGeneral.ProductName_BSS = modGeneral.GetI18NString("SLBL0370")
        modGeneral.New_Config_Title = modGeneral.GetI18NString("SLBL0371")

        SetToolTipTexts()
        InitializeComboBoxControls()
        Call modGeneral.SetI18NLabel_frmEditConf()

        ' display the config file name on form caption
        Me.Text = Me.Text & " (" & strConfigFileName & ")"
        ' The default log path is shown first and is replaced only if the file has a logdirectory
        ' line.
        txtLog.Text = strDefaultLogPath
        cmdBrowse1.Enabled = False
        'populates the values for each control in the configuration file
        Call LoadConfiguration(strConfigFileNameWithPath)
        ' Re-applies the rule that auto-login is available only when the password is saved, now
        ' that both flags have been loaded.
        If ChkSavePass.Checked Then
            ChkAutoLogin.Enabled = True
        Else
            ChkAutoLogin.Enabled = False
        End If
        Call AdjustPlatform()
        ' KeyPreview lets the form's KeyUp see keys pressed while a child control has focus, which
        ' the Ctrl+Tab switch relies on.
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Labels follow the platform only when focus leaves the combo, not on each selection change.
    ''' Load and the application handler also call AdjustPlatform.
    ''' </summary>
    Private Sub ComboPlatform_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboPlatform.Leave
        AdjustPlatform()
    End Sub

    Private Sub txtconnection_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        txtconnection.Select(3, determineComponentLength(txtconnection.Text))
    End Sub

    ''' <summary>
    ''' Counts characters from the fourth character up to the first comma, so the caller can select
    ''' that segment starting at zero-based index 3. For "abcComp1,xyz" the comma is at position 9,
    ''' the count is 5 and "Comp1" is selected. With no comma at or after position 4, it returns 0.
    ''' </summary>
    Private Function determineComponentLength(ByVal i_buscomp As String) As Integer
        Dim i As Integer
        Dim length As Integer 'length of bus obj/component(s) without spaces
        Dim l_BOLen As Integer
        length = 0
        For i = 4 To Len(i_buscomp)
            If Mid(i_buscomp, i, 1) = "," Then
                l_BOLen = length
                Exit For
            Else
                length = length + 1
            End If
        Next i
        determineComponentLength = l_BOLen
    End Function

    Private Sub txtdatabase_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        txtdatabase.Select(0, Len(txtdatabase.Text))
    End Sub

    Private Sub txtdsn_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        txtdsn.Select(0, Len(txtdsn.Text))
    End Sub

    Private Sub txtlog_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLog.Enter
        ' Selecting all the text on entry lets typed input replace the old value.
        txtLog.Select(0, Len(txtLog.Text))
    End Sub

    Private Sub txtPassword_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtpassword.Enter
        txtpassword.Select(0, Len(txtpassword.Text))
    End Sub

    Private Sub txtUserName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtusername.Enter
        txtusername.Select(0, Len(txtusername.Text))
    End Sub

    Private Sub SetToolTipTexts()
        ToolTip1.SetToolTip(txtdsn, GetI18NString("SLBL0305"))
        ToolTip1.SetToolTip(ComboPlatform, GetI18NString("SLBL0306"))
        ToolTip1.SetToolTip(txtdatabase, GetI18NString("SLBL0313"))
        ToolTip1.SetToolTip(txtusername, GetI18NString("SLBL0314"))
        ToolTip1.SetToolTip(txtpassword, GetI18NString("SLBL0260"))
        ToolTip1.SetToolTip(ChkSavePass, GetI18NString("SLBL0040"))
        ToolTip1.SetToolTip(ChkAutoLogin, GetI18NString("SLBL0038"))
        ToolTip1.SetToolTip(txtconnection, GetI18NString("SLBL0309"))
        ToolTip1.SetToolTip(txtLog, GetI18NString("SLBL0307"))
        ToolTip1.SetToolTip(picHelpImplType, GetI18NString("SLBL0530"))
    End Sub

    Private Sub InitializeComboBoxControls()
        ComboPlatform.Items.Clear()
        ComboPlatform.Items.Add(GetI18NString("SLBL0464")) 'Microsoft SQL Server
        ComboPlatform.Items.Add(GetI18NString("SLBL0259")) 'Oracle
        ' The item order fixes the indices used across the form. For the application, 0 is blank,
        ' 1 is ProductName_BSS, 2 is ProductName_EService and 3 is ProductName_EServiceRemote. For
        ' the platform, 0 is SQL Server and 1 is Oracle.
        ComboApplication.Items.Clear()
        ComboApplication.Items.Add("")
        ComboApplication.Items.Add(ProductName_BSS)
        ComboApplication.Items.Add(ProductName_EService)
        ComboApplication.Items.Add(ProductName_EServiceRemote)

        cmbImplimentationType.Items.Clear()
        ' Implementation type is stored as the selected index, so the first entry is written as
        ' "0" and the second as "1".
        cmbImplimentationType.Items.Add(GetI18NString("SLBL0528"))
        cmbImplimentationType.Items.Add(GetI18NString("SLBL0529"))
        cmbImplimentationType.SelectedIndex = 0
    End Sub

    ' If the platform selected is Oracle, the Oracle labels are used for the database and machine fields,
    ' otherwise the default labels
    Private Sub AdjustPlatform()
        ' Compares the displayed text with the same localized string used to add the Oracle item,
        ' so the match depends on GetI18NString returning the same text for that key both times.
        If ComboPlatform.Text = GetI18NString("SLBL0259") Then
            lblDatabase.Text = GetI18NString("SLBL0285")
            lblmachine.Text = GetI18NString("SLBL0509")
        Else
            lblDatabase.Text = GetI18NString("SLBL0135")
            lblmachine.Text = GetI18NString("SLBL0508")
        End If
    End Sub

    Private Sub txtwebdirectory_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        txtwebdirectory.Select(0, Len(txtwebdirectory.Text))
    End Sub

    ''' <summary>
    ''' Returns True only after the whole file is read. An empty path instead seeds PC from the
    ''' controls' current values via InitializePC and returns False without a message. Any error,
    ''' such as a missing file or a malformed value, closes the reader, shows a message and returns
    ''' False, leaving controls and PC holding whatever was read before the error.
    ''' </summary>
    Public Function LoadConfiguration(ByRef ConfigFilePath As String) As Boolean
        On Error GoTo Err
        LoadConfiguration = False
        If ConfigFilePath = "" Then
            InitializePC()
            Exit Function
        End If

        Dim ConfigInput As New System.IO.StreamReader(ConfigFilePath)
        Dim strProperty, strValue As String
        Dim pos As Integer
        Dim iVal As Integer

        ' Checked before the Do loop, whose body always runs at least once, so an empty file reads
        ' no line.
        If ConfigInput.EndOfStream = False Then
            'Read until end of file
            Do
                Dim ConfigLine As String = ConfigInput.ReadLine()
                'Skip blank lines
                If Trim(ConfigLine) <> "" Then
                    ' The key is everything before the first "=", lower-cased so that
                    ' "SatelliteAppln" and "ImplementationType", as written by SaveConfiguration,
                    ' match their cases. The value is everything after it, trimmed. For
                    ' "database=Sales", pos is 9, the key is "database" and the value is "Sales".
                    ' A non-blank line without "=" gives pos 0, and Left with length -1 raises an
                    ' error that ends the load.
                    pos = InStr(1, ConfigLine, "=")
                    strProperty = LCase(Strings.Left(ConfigLine, pos - 1))
                    strValue = Trim(Strings.Right(ConfigLine, Len(ConfigLine) - pos))
                    ' Keys not listed here, or with spaces before the "=", match no case and are
                    ' skipped, and SaveConfiguration will not write them back.
                    Select Case strProperty
                        Case "satelliteappln"
                            ' Setting SelectedIndex raises the application combo's
                            ' SelectedIndexChanged handler, which resets the platform unless index
                            ' 1 is chosen. Because SaveConfiguration writes SatelliteAppln before
                            ' ldbp, the platform line is applied after that reset.
                            If Trim(strValue) = ProductID_BSS Then
                                ComboApplication.SelectedIndex = 1
                                fraAppSetting.Visible = False
                            ElseIf Trim(strValue) = ProductID_EService Then
                                ComboApplication.SelectedIndex = 2
                                fraAppSetting.Visible = False
                            ElseIf Trim(strValue) = ProductID_EServiceRemote Then
                                ComboApplication.SelectedIndex = 3
                                fraAppSetting.Visible = True
                            Else
                                ComboApplication.SelectedIndex = 0
                            End If
                            PC.SatelliteAppln = Trim(strValue)
                        Case "ldbp" 'platform selection
                            ' Only 1 selects SQL Server (index 0). Any other number, including a
                            ' non-numeric value that Val turns into 0, selects Oracle.
                            iVal = CInt(Val(strValue))
                            If iVal = 1 Then
                                ComboPlatform.SelectedIndex = 0
                            Else
                                ComboPlatform.SelectedIndex = 1
                            End If
                            PC.ldbp = strValue
                        Case "dsn" 'Data source name (OLEDB)
                            txtdsn.Text = strValue
                            PC.dsn = strValue
                        Case "database" 'Database name
                            txtdatabase.Text = strValue
                            PC.database = strValue
                        Case "dbmachinename" 'Database machine name
                            txtmachine.Text = strValue
                            PC.DBMachineName = strValue
                        Case "user" 'User name
                            txtusername.Text = strValue
                            PC.user = strValue
                        Case "password" 'Password
                            ' PC keeps the decoded password, so ConfigDataChanged can compare it
                            ' directly with the text box and SaveConfiguration re-encodes it.
                            txtpassword.Text = DecodePWD(strValue)
                            PC.password = DecodePWD(strValue)
                        Case "savepass" 'Save password
                            If Val(strValue) = 1 Then
                                ChkSavePass.Checked = True
                            Else
                                ChkSavePass.Checked = False
                            End If
                            PC.savepass = strValue
                        Case "autologin"
                            iVal = CInt(Val(strValue))
                            If iVal = 1 Then
                                ChkAutoLogin.Checked = True
                            Else
                                ChkAutoLogin.Checked = False
                            End If
                            ' The order of the savepass and autologin lines in the file decides
                            ' which save-password state is seen here. Load re-applies the rule
                            ' afterwards.
                            If ChkSavePass.Checked Then
                                ChkAutoLogin.Enabled = True
                            Else
                                ChkAutoLogin.Enabled = False
                            End If
                            PC.autologin = strValue
                        Case "owbuscomponent" 'OW bus object component
                            txtconnection.Text = strValue
                            PC.owbuscomponent = strValue
                        Case "implementationtype"
                            ' CDbl raises an error on a non-numeric value, which ends the load.
                            ' Values other than 0 and 1 leave the combo at index 0, set by
                            ' InitializeComboBoxControls, while PC keeps the raw text. For
                            ' example, "1.0" selects the second item, but PC holds "1.0", which
                            ' ConfigDataChanged treats as different from "1".
                            If CDbl(Trim(strValue)) = 0 Then
                                cmbImplimentationType.SelectedItem = GetI18NString("SLBL0528")
                            ElseIf CDbl(Trim(strValue)) = 1 Then
                                cmbImplimentationType.SelectedItem = GetI18NString("SLBL0529")
                            End If
                            PC.ImplimentationType = strValue
                        Case "logdirectory" 'Directory for log files
                            txtLog.Text = strValue
                            PC.logdirectory = strValue
                        Case "webdirectory" 'Directory for Mobile service getdata xml files
                            txtwebdirectory.Text = strValue
                            PC.webdirectory = strValue
                        ' These keys have no control on this form. Keeping them in PC lets
                        ' SaveConfiguration write them back unchanged.
                        Case "currenttable"
                            PC.currenttable = strValue
                        Case "gridcols"
                            PC.gridcols = strValue
                        Case "paneratio"
                            PC.paneratio = strValue
                        Case "screen"
                            PC.screen = strValue
                        Case "tablequeuetimer"
                            PC.tablequeuetimer = strValue
                        Case "timer"
                            PC.timer = strValue
                        Case "batchsize"
                            PC.batchSize = strValue
                        Case "delay"
                            PC.Delay = strValue
                    End Select
                End If

            Loop Until ConfigInput.EndOfStream = True
        End If

        LoadConfiguration = True
        ConfigInput.Close()
        Exit Function

Err:
        LoadConfiguration = False
        ' ConfigInput is still Nothing if opening the file was what failed.
        If Not ConfigInput Is Nothing Then ConfigInput.Close()
        MsgBox(GetI18NString("SLBL0167"))
    End Function

    ''' <summary>
    ''' With an empty path, GetConfigFileNameWithPath supplies one. If it returns False, nothing is
    ''' written and the result is False. Any path placed in ConfigFilePath here reaches the caller's
    ''' variable because the parameter is ByRef.
    ''' </summary>
    Public Function SaveConfiguration(ByRef ConfigFilePath As String) As Boolean
        On Error GoTo Err
        SaveConfiguration = False
        Dim ConfigText As System.IO.StreamWriter

        If ConfigFilePath = "" Then
            If GetConfigFileNameWithPath(ConfigFilePath) = False Then
                Exit Function
            End If
            ConfigText = System.IO.File.CreateText(ConfigFilePath)
        Else
            ' A StreamWriter on an existing path replaces its contents, so the whole file is
            ' rewritten from PC.
            ConfigText = New System.IO.StreamWriter(ConfigFilePath)
        End If

        ' UpdatePC runs after the file is opened and before writing, so PC matches the controls
        ' and becomes the new baseline for ConfigDataChanged.
        Call UpdatePC()

        WritePropertyToFile(ConfigText, "SatelliteAppln", PC.SatelliteAppln)
        WritePropertyToFile(ConfigText, "ldbp", PC.ldbp)
        WritePropertyToFile(ConfigText, "dsn", PC.dsn)
        WritePropertyToFile(ConfigText, "database", PC.database)
        WritePropertyToFile(ConfigText, "dbmachinename", PC.DBMachineName)
        WritePropertyToFile(ConfigText, "user", PC.user)
        WritePropertyToFile(ConfigText, "savepass", PC.savepass)
        ' The password is stored, encoded, only when save-password is "1". Otherwise an empty
        ' password line is written.
        If Val(PC.savepass) = 1 Then
            WritePropertyToFile(ConfigText, "password", EncodePWD(PC.password))
        Else
            WritePropertyToFile(ConfigText, "password", "")
        End If

        WritePropertyToFile(ConfigText, "autologin", PC.autologin)
        WritePropertyToFile(ConfigText, "owbuscomponent", PC.owbuscomponent)
        WritePropertyToFile(ConfigText, "ImplementationType", PC.ImplimentationType)
        WritePropertyToFile(ConfigText, "logdirectory", PC.logdirectory)
        WritePropertyToFile(ConfigText, "webdirectory", PC.webdirectory)
        WritePropertyToFile(ConfigText, "tablequeuetimer", PC.tablequeuetimer)
        WritePropertyToFile(ConfigText, "timer", PC.timer)
        WritePropertyToFile(ConfigText, "gridcols", PC.gridcols)
        WritePropertyToFile(ConfigText, "paneratio", PC.paneratio)
        WritePropertyToFile(ConfigText, "currenttable", PC.currenttable)
        WritePropertyToFile(ConfigText, "screen", PC.screen)
        WritePropertyToFile(ConfigText, "batchsize", PC.batchSize)
        WritePropertyToFile(ConfigText, "delay", PC.Delay)

        SaveConfiguration = True
        ConfigText.Close()
        Exit Function
Err:
        SaveConfiguration = False
        If Not ConfigText Is Nothing Then ConfigText.Close()
        ' Clearing the shared path after a failure means the next save from OK goes through the
        ' empty-path branch and asks for a path again.
        strConfigFileNameWithPath = ""
        MsgBox(GetI18NString("SLBL0356"))
    End Function

    ''' <summary>
    ''' Returns False when WriteLine fails. The error is handled here instead of reaching the
    ''' caller's handler.
    ''' </summary>
    Public Function WritePropertyToFile(ByRef ConfigText As System.IO.StreamWriter, ByRef strProperty As String, ByRef strValue As String) As Boolean
        'Each property is written on its own line as property=value
        WritePropertyToFile = True

        On Error GoTo Err
        ConfigText.WriteLine(strProperty & "=" & strValue)

        Exit Function
Err:
        WritePropertyToFile = False
    End Function

    ''' <summary>
    ''' Sets the starting state for a new configuration. Text fields take the controls' current
    ''' trimmed values, so an unedited form compares as unchanged. The flags start at "0", the
    ''' platform at "1" (SQL Server), the batch size at "100" and the delay at "30". The other
    ''' stored keys start empty.
    ''' </summary>
    Public Sub InitializePC()
        PC.autologin = "0"
        PC.savepass = "0"
        PC.ldbp = "1"
        PC.database = Trim(txtdatabase.Text)
        PC.DBMachineName = Trim(txtmachine.Text)
        PC.dsn = Trim(txtdsn.Text)
        PC.logdirectory = Trim(txtLog.Text)
        PC.owbuscomponent = Trim(txtconnection.Text)
        PC.ImplimentationType = CStr(cmbImplimentationType.SelectedIndex)
        PC.password = Trim(txtpassword.Text)
        PC.user = Trim(txtusername.Text)
        PC.webdirectory = Trim(txtwebdirectory.Text)
        PC.currenttable = ""
        PC.paneratio = ""
        PC.screen = ""
        PC.tablequeuetimer = ""
        PC.timer = ""
        PC.gridcols = ""
        PC.batchSize = "100"
        PC.Delay = "30"
    End Sub

    ''' <summary>
    ''' Copies the controls into PC using the file's encodings: the product ID for the application
    ''' (empty for index 0 or no selection), "1"/"0" for the check boxes, "2" for Oracle and "1"
    ''' otherwise for the platform, and the selected index for the implementation type. Keys without
    ''' a control keep their loaded values.
    ''' </summary>
    Public Sub UpdatePC()
        If ComboApplication.SelectedIndex = 1 Then
            PC.SatelliteAppln = ProductID_BSS
        ElseIf ComboApplication.SelectedIndex = 2 Then
            PC.SatelliteAppln = ProductID_EService
        ElseIf ComboApplication.SelectedIndex = 3 Then
            PC.SatelliteAppln = ProductID_EServiceRemote
        Else
            PC.SatelliteAppln = ""
        End If

        Dim strValue As String

        If ChkAutoLogin.Checked Then
            strValue = "1"
        Else
            strValue = "0"
        End If
        PC.autologin = strValue

        If ChkSavePass.Checked Then
            strValue = "1"
        Else
            strValue = "0"
        End If
        PC.savepass = strValue

        If Trim(ComboPlatform.Text) = GetI18NString("SLBL0259") Then
            'Oracle
            strValue = "2"
        Else
            'Microsoft SQL Server
            strValue = "1"
        End If
        PC.ldbp = strValue

        PC.database = Trim(txtdatabase.Text)
        PC.DBMachineName = Trim(txtmachine.Text)
        PC.dsn = Trim(txtdsn.Text)
        PC.logdirectory = Trim(txtLog.Text)
        PC.owbuscomponent = Trim(txtconnection.Text)
        PC.ImplimentationType = CStr(cmbImplimentationType.SelectedIndex)
        PC.password = Trim(txtpassword.Text)
        PC.user = Trim(txtusername.Text)
        PC.webdirectory = Trim(txtwebdirectory.Text)
    End Sub

    ''' <summary>
    ''' Returns True if any compared control differs from PC. It builds the flag, platform and
    ''' application values the same way UpdatePC does, so values loaded unchanged compare equal.
    ''' Every check still runs after a difference is found.
    ''' </summary>
    Public Function ConfigDataChanged() As Boolean
        ConfigDataChanged = False

        If PC.database <> Trim(txtdatabase.Text) Then ConfigDataChanged = True
        If PC.dsn <> Trim(txtdsn.Text) Then ConfigDataChanged = True
        If PC.logdirectory <> Trim(txtLog.Text) Then ConfigDataChanged = True
        If PC.owbuscomponent <> Trim(txtconnection.Text) Then ConfigDataChanged = True
        If PC.ImplimentationType <> Trim(CStr(cmbImplimentationType.SelectedIndex)) Then ConfigDataChanged = True
        If PC.password <> txtpassword.Text Then ConfigDataChanged = True
        If PC.user <> Trim(txtusername.Text) Then ConfigDataChanged = True
        If PC.webdirectory <> Trim(txtwebdirectory.Text) Then ConfigDataChanged = True

        Dim strValue As String

        If ChkAutoLogin.Checked Then
            strValue = "1"
        Else
            strValue = "0"
        End If
        If PC.autologin <> strValue Then ConfigDataChanged = True

        If ChkSavePass.Checked Then
            strValue = "1"
        Else
            strValue = "0"
        End If
        If PC.savepass <> strValue Then ConfigDataChanged = True

        If Trim(ComboPlatform.Text) = GetI18NString("SLBL0259") Then
            'Oracle
            strValue = "2"
        Else
            'Microsoft SQL Server
            strValue = "1"
        End If
        If PC.ldbp <> strValue Then ConfigDataChanged = True

        If ComboApplication.SelectedIndex = 1 Then
            strValue = ProductID_BSS
        ElseIf ComboApplication.SelectedIndex = 2 Then
            strValue = ProductID_EService
        ElseIf ComboApplication.SelectedIndex = 3 Then
            strValue = ProductID_EServiceRemote
        Else
            strValue = ""
        End If
        If PC.SatelliteAppln <> strValue Then ConfigDataChanged = True
    End Function

    ''' <summary>
    ''' The folder dialog starts at the current web directory, or at the application's startup
    ''' folder when that is empty. Only OK updates the text box. Any error jumps to PROC_ERR, which
    ''' takes no action, so the handler simply ends.
    ''' </summary>
    Private Sub cmdBrowse2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse2.Click
        On Error GoTo PROC_ERR
        oBrowseFolder.Description = "Mobile Service Masterdata Folder" & vbNewLine & _
        "Change data XML are generated as a result of change data sync. select the location of mobile service masterdata directory"

        If txtwebdirectory.Text.Length > 0 Then
            oBrowseFolder.SelectedPath = txtwebdirectory.Text
        Else
            oBrowseFolder.SelectedPath = Windows.Forms.Application.StartupPath
        End If
        If oBrowseFolder.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            txtwebdirectory.Text = oBrowseFolder.SelectedPath
        End If
PROC_ERR:
        If Err.Description <> Nothing Then
        End If
    End Sub

    ''' <summary>
    ''' Only enables or disables auto-login and leaves its checked state alone.
    ''' </summary>
    Private Sub ChkSavePass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSavePass.CheckedChanged
        If ChkSavePass.Checked Then
            ChkAutoLogin.Enabled = True
        Else
            ChkAutoLogin.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Starts at the current log path, or at a Log folder under the startup path. The button is
    ''' disabled in Load, and this form does not enable it.
    ''' </summary>
    Private Sub cmdBrowse1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse1.Click
        oBrowseFolder.Description = "Select Log Directory" & vbNewLine & _
        "specifies the path where the application log files are created"
        If txtLog.Text.Length > 0 Then
            oBrowseFolder.SelectedPath = txtLog.Text
        Else
            oBrowseFolder.SelectedPath = Windows.Forms.Application.StartupPath & "\Log"
        End If
        If oBrowseFolder.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            txtLog.Text = oBrowseFolder.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Disposes on every close, including closing from the title bar without the Cancel or OK
    ''' buttons.
    ''' </summary>
    Private Sub frmClose(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
End Class
