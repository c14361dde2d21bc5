' Edits the "SMS" and "SS" sections of a profile file at strConfigFileNameWithPath through the
' Windows GetPrivateProfileString and WritePrivateProfileString calls. On load the combo lists are
' filled first, and the fields are read from the file only when bMnSFileSelected is True. OK runs
' ValidateInputs, then SaveMergeAndSplitConfiguration once per section, then closes. One Save
' Password box and one Auto Login box serve both sections, so each load and save reads or writes
' them for whichever section it handles. The Leave handlers move the tab page and the focus
' between sections.
Option Strict Off
Option Explicit On

'UPGRADE_ISSUE: Form property frmEditConfigurationMergeSplit.AutoRedraw was not upgraded. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0B9192DD-341D-475D-8DF9-1111CD8A8CDF"'
Friend Class frmEditConfigurationMergeSplit
	Inherits System.Windows.Forms.Form
	Dim intflg As Short
	
    ''' <summary>
    ''' Closes and disposes without writing anything, so edits made since load are dropped.
    ''' </summary>
    Private Sub bCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub bOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bOk.Click
        ' Nothing is written, and the form stays open, unless every check passes. The SMS section
        ' is saved before SS.
        If ValidateInputs() Then
            SaveMergeAndSplitConfiguration("SMS", 0)
            SaveMergeAndSplitConfiguration("SS", 1)
            Me.Close()
            Me.Dispose()
        End If
    End Sub
	
	''' <summary>
	''' When focus leaves the SS log browse button, page 2 is selected and SSTab1_Leave is called
	''' directly, which focuses txtconnection_MS.
	''' </summary>
	Private Sub BtnBrowseLog_SS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnBrowseLog_SS.Leave
		SSTab1.SelectedIndex = 2
		SSTab1_Leave(SSTab1, New System.EventArgs())
	End Sub
	'UPGRADE_WARNING: Event BtnBrowseLog.Leave may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub BtnBrowseLog_MS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnBrowseLog_MS.Leave
		' When focus leaves the MS log browse button, page 1 is selected and SSTab1_Leave then
		' focuses txtdsn_SS.
		SSTab1.SelectedIndex = 1
		SSTab1_Leave(SSTab1, New System.EventArgs())
	End Sub
	
    ''' <summary>
    ''' Auto Login can be changed only while Save Password is checked. Its checked state is kept
    ''' when it is disabled, and the save ignores it in that case.
    ''' </summary>
    Private Sub ChkSavePass_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkSavePass.Click
        If ChkSavePass.Checked Then
            ChkAutoLogin.Enabled = True
        Else
            ChkAutoLogin.Enabled = False
        End If
    End Sub

    Private Sub cmdBrowse2_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse2.Click
        ' Any error jumps to LabelHandler, whose check does nothing, so the handler ends without a
        ' message.
        On Error GoTo LabelHandler
        oBrowseFolder.Description = GetI18NString("SLBL0690")
        ' The folder dialog starts at the current web directory text, or at the application's
        ' startup folder when the box is empty.
        If txtwebdirectory.Text.Length > 0 Then
            oBrowseFolder.SelectedPath = txtwebdirectory.Text
        Else
            oBrowseFolder.SelectedPath = System.Windows.Forms.Application.StartupPath
        End If
        ' A cancelled dialog leaves the box as it was.
        If oBrowseFolder.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            txtwebdirectory.Text = oBrowseFolder.SelectedPath
        End If
LabelHandler: 
        If Err.Description <> vbNullString Then
        End If
    End Sub
	''' <summary>
	''' Relabels the SS database and machine fields from the SS combo's text, using the same rule as
	''' InitalizeSettings: one pair of labels when the text equals localized key SLBL0259, another
	''' pair otherwise.
	''' </summary>
	Private Sub ComboPlatform_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboPlatform.TextChanged
		If ComboPlatform_SS.Text = GetI18NString("SLBL0259") Then
			lblDatabase_SS.Text = GetI18NString("SLBL0285")
			lblmachine_SS.Text = GetI18NString("SLBL0509")
		Else
			lblDatabase_SS.Text = GetI18NString("SLBL0135")
			lblmachine_SS.Text = GetI18NString("SLBL0508")
		End If
	End Sub

    Private Sub frmEditConfigurationMergeSplit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The combo items must exist before LoadMergeSplitConfiguration sets SelectedIndex to 1,
        ' which would fail on an empty list.
        InitalizeSettings()
        If bMnSFileSelected = True Then
            ' SMS is loaded before SS, so the shared Save Password and Auto Login boxes end up
            ' showing the SS section's values.
            LoadMergeSplitConfiguration("SMS")
            LoadMergeSplitConfiguration("SS")
        End If
    End Sub
	
	''' <summary>
	''' Copies one section's keys into that section's text boxes. A missing key reads as an empty
	''' string. The function's Integer result is assigned True, which converts to -1.
	''' </summary>
	Private Function LoadMergeSplitConfiguration(ByVal sApp As String) As Integer
		Dim Temp As String
		
        ' The platform combo shows the stored ldbp ("2" is the second item) and always has a
        ' selection after a load.
        If sApp = "SS" Then
            ComboPlatform_SS.SelectedIndex = If(GetAttributeValueFromSSS(sApp, "ldbp") = "2", 1, 0)
        End If
        Select Case sApp
            Case "SS"
                txtdsn_SS.Text = GetAttributeValueFromSSS(sApp, "dsn")
                txtdatabase_SS.Text = GetAttributeValueFromSSS(sApp, "database")
                txtmachine_SS.Text = GetAttributeValueFromSSS(sApp, "dbmachinename")
                txtusername_SS.Text = GetAttributeValueFromSSS(sApp, "user")
                txtLogpath_SS.Text = GetAttributeValueFromSSS(sApp, "logdirectory")
                txtconnection_SS.Text = GetAttributeValueFromSSS(sApp, "owbuscomponent")
                txtBatch_SS.Text = GetAttributeValueFromSSS(sApp, "batchSize")
            Case "SMS"
                txtdsn_MS.Text = GetAttributeValueFromSSS(sApp, "dsn")
                txtdatabase_MS.Text = GetAttributeValueFromSSS(sApp, "database")
                txtmachine_MS.Text = GetAttributeValueFromSSS(sApp, "dbmachinename")
                txtusername_MS.Text = GetAttributeValueFromSSS(sApp, "user")
                txtLogpath_MS.Text = GetAttributeValueFromSSS(sApp, "logdirectory")
                txtconnection_MS.Text = GetAttributeValueFromSSS(sApp, "owbuscomponent")
                txtBatch_MS.Text = GetAttributeValueFromSSS(sApp, "batchSize")
        End Select

        If sApp = "SMS" Then
            txtDelay_MS.Text = GetAttributeValueFromSSS(sApp, "Delay")
        End If
        ' Only the exact value "1" checks Save Password and loads the stored password through
        ' EncodePWD. Any other value, including a missing key, unchecks the box and clears that
        ' section's password field.
        Temp = GetAttributeValueFromSSS(sApp, "savepass")
        If Temp = "1" Then
            ChkSavePass.CheckState = System.Windows.Forms.CheckState.Checked
            ChkAutoLogin.Enabled = True
            If sApp = "SS" Then
                txtpassword_SS.Text = EncodePWD(GetAttributeValueFromSSS(sApp, "password"))
            ElseIf sApp = "SMS" Then
                txtpassword_MS.Text = EncodePWD(GetAttributeValueFromSSS(sApp, "password"))
            End If
        Else
            ChkSavePass.CheckState = System.Windows.Forms.CheckState.Unchecked
            ChkAutoLogin.Enabled = False
            If sApp = "SS" Then
                txtpassword_SS.Text = vbNullString
            ElseIf sApp = "SMS" Then
                txtpassword_MS.Text = vbNullString
            End If
        End If

        ' Auto Login is checked only when the stored value is exactly "1".
        Temp = GetAttributeValueFromSSS(sApp, "autologin")
        If Temp = "1" Then
            ChkAutoLogin.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            ChkAutoLogin.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If sApp = "SMS" Then
            txtwebdirectory.Text = GetAttributeValueFromSSS(sApp, "webdirectory")
        End If

        LoadMergeSplitConfiguration = True
    End Function

    ''' <summary>
    ''' Reads into a buffer of 255 spaces and passes "" as the default for a missing key. The API
    ''' ends the value with a null character, and the text before that null is returned, so values
    ''' are limited by the 255-character buffer.
    ''' </summary>
    Public Function GetAttributeValueFromSSS(ByRef sApp As String, ByRef sKeyName As String) As String
        Dim lRetVal As Integer
        Dim sKeyValue As String
        sKeyValue = Space(255)

        lRetVal = GetPrivateProfileString(sApp, sKeyName, "", sKeyValue, 255, strConfigFileNameWithPath)
        sKeyValue = Mid(sKeyValue, 1, InStr(sKeyValue, Chr(0)) - 1)
        GetAttributeValueFromSSS = sKeyValue
    End Function

    ''' <summary>
    ''' Returns the API's result unchanged. Every caller in this form ignores it.
    ''' </summary>
    Private Function SaveAttributeValueToSSS(ByRef sApp As String, ByRef sKeyName As String, ByRef sValue As String) As Integer

        SaveAttributeValueToSSS = WritePrivateProfileString(sApp, sKeyName, sValue, strConfigFileNameWithPath)
    End Function

    ''' <summary>
    ''' Writes one section from the controls that belong to it. iIndex 0 also writes webdirectory,
    ''' and bOk_Click passes 0 only with "SMS", so webdirectory goes to the SMS section. The
    ''' function always returns 1.
    ''' </summary>
    Private Function SaveMergeAndSplitConfiguration(ByVal sApp As String, ByVal iIndex As Short) As Integer
        Select Case sApp
            Case "SMS"
                SaveAttributeValueToSSS(sApp, "dsn", txtdsn_MS.Text)
                SaveAttributeValueToSSS(sApp, "database", txtdatabase_MS.Text)
                SaveAttributeValueToSSS(sApp, "dbmachinename", txtmachine_MS.Text)
                SaveAttributeValueToSSS(sApp, "user", txtusername_MS.Text)
                SaveAttributeValueToSSS(sApp, "owbuscomponent", txtconnection_MS.Text)
                SaveAttributeValueToSSS(sApp, "logdirectory", txtLogpath_MS.Text)
            Case "SS"
                SaveAttributeValueToSSS(sApp, "dsn", txtdsn_SS.Text)
                SaveAttributeValueToSSS(sApp, "database", txtdatabase_SS.Text)
                SaveAttributeValueToSSS(sApp, "dbmachinename", txtmachine_SS.Text)
                SaveAttributeValueToSSS(sApp, "user", txtusername_SS.Text)
                SaveAttributeValueToSSS(sApp, "owbuscomponent", txtconnection_SS.Text)
                SaveAttributeValueToSSS(sApp, "logdirectory", txtLogpath_SS.Text)
        End Select

        If sApp = "SS" Then
            ' Stores the SS platform as a 1-based number: first item gives "1", second gives "2".
            SaveAttributeValueToSSS(sApp, "ldbp", CStr(ComboPlatform_SS.SelectedIndex + 1))
        End If
        If sApp = "SMS" Then
            SaveAttributeValueToSSS(sApp, "Delay", txtDelay_MS.Text)
            SaveAttributeValueToSSS(sApp, "batchSize", txtBatch_MS.Text)
        End If

        If sApp = "SS" Then
            SaveAttributeValueToSSS(sApp, "batchSize", txtBatch_SS.Text)
        End If
        ' The web directory box has no section suffix and is written only for index 0.
        If iIndex = 0 Then
            SaveAttributeValueToSSS(sApp, "webdirectory", (txtwebdirectory.Text))
        End If
        
        ' With Save Password checked, the section's password is written through EncodePWD.
        ' Otherwise the stored password is overwritten with an empty string, and savepass is set
        ' to "0".
        If ChkSavePass.CheckState = System.Windows.Forms.CheckState.Checked Then
            If sApp = "SS" Then
                SaveAttributeValueToSSS(sApp, "password", EncodePWD(txtpassword_SS.Text))
            ElseIf sApp = "SMS" Then
                SaveAttributeValueToSSS(sApp, "password", EncodePWD(txtpassword_MS.Text))
            End If
            SaveAttributeValueToSSS(sApp, "savepass", "1")
        Else
            SaveAttributeValueToSSS(sApp, "password", "")
            SaveAttributeValueToSSS(sApp, "savepass", "0")
        End If
        ' autologin follows the Auto Login box, which counts only with Save Password; mns is
        ' written as 1 on every save.
        SaveAttributeValueToSSS(sApp, "autologin", If(ChkSavePass.Checked And ChkAutoLogin.Checked, "1", "0"))
        SaveAttributeValueToSSS(sApp, "mns", "1")
        SaveMergeAndSplitConfiguration = 1
    End Function

    ''' <summary>
    ''' The SS list is cleared before its two items are added. The MS list is not cleared; it is
    ''' fixed to its first item and disabled, so the MS platform cannot be changed here.
    ''' </summary>
    Private Sub InitalizeSettings()
        ComboPlatform_SS.Items.Clear()
        ComboPlatform_SS.Items.Add(GetI18NString("SLBL0464"))
        ComboPlatform_SS.Items.Add(GetI18NString("SLBL0259"))

        ComboPlatform_MS.Items.Add(GetI18NString("SLBL0464"))
        ComboPlatform_MS.Items.Add(GetI18NString("SLBL0259"))

        ComboPlatform_MS.SelectedIndex = 0
        ComboPlatform_MS.Enabled = False
        ' This is the same label rule as ComboPlatform_Change, applied once so the labels are set
        ' before any value is loaded.
        If ComboPlatform_SS.Text = GetI18NString("SLBL0259") Then
            lblDatabase_SS.Text = GetI18NString("SLBL0285")
            lblmachine_SS.Text = GetI18NString("SLBL0509")
        Else
            lblDatabase_SS.Text = GetI18NString("SLBL0135")
            lblmachine_SS.Text = GetI18NString("SLBL0508")
        End If
    End Sub
	
	''' <summary>
	''' Checks run in order, and only the first failure shows a message, in which case the function
	''' returns False. The web directory must be non-empty and must name an existing folder, which
	''' Dir is asked to find after trimming. Both connection boxes must hold something other than
	''' spaces.
	''' </summary>
	Private Function ValidateInputs() As Boolean
        ValidateInputs = False

        If Len(txtwebdirectory.Text) = 0 Then
            MsgBox(GetI18NString("SLBL0494"), MsgBoxStyle.Critical)
        ElseIf Len(Dir(Trim(txtwebdirectory.Text), FileAttribute.Directory)) = 0 Then
            MsgBox(GetI18NString("SLBL0498"), MsgBoxStyle.Critical)
        ElseIf Len(Trim(txtconnection_MS.Text)) = 0 Or Len(Trim(txtconnection_SS.Text)) = 0 Then
            MsgBox("Please fill valid data in Galravio tab", MsgBoxStyle.Critical)
        Else
            ValidateInputs = True
        End If

    End Function
	
	''' <summary>
	''' Focuses the first field of the selected page: page 0 gives txtdsn_MS, page 1 gives
	''' txtdsn_SS, page 2 gives txtconnection_MS. Any other index leaves the focus where it is.
	''' </summary>
	Private Sub SSTab1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.Leave
        If SSTab1.SelectedIndex = 0 Then
            txtdsn_MS.Focus()
        ElseIf SSTab1.SelectedIndex = 1 Then
            txtdsn_SS.Focus()
        ElseIf SSTab1.SelectedIndex = 2 Then
            txtconnection_MS.Focus()
        End If
    End Sub
	
	''' <summary>
	''' Returns 0 and does nothing else.
	''' </summary>
	Public Function ExecuteDispatcher() As Object
		ExecuteDispatcher = 0
	End Function
	
    ''' <summary>
    ''' The folder dialog starts at the MS log path, or at a Log folder under the startup path when
    ''' the box is empty. A cancelled dialog keeps the old text, and errors are passed to the empty
    ''' LabelHandler.
    ''' </summary>
    Private Sub BtnBrowseLog_MS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowseLog_MS.Click
        On Error GoTo LabelHandler
        oBrowseFolder.Description = "Select Log Directory" & vbNewLine & "specifies the path where the application log files are created"
        If txtLogpath_MS.Text.Length > 0 Then
            oBrowseFolder.SelectedPath = txtLogpath_MS.Text
        Else
            oBrowseFolder.SelectedPath = System.Windows.Forms.Application.StartupPath & "\Log"
        End If
        If oBrowseFolder.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            txtLogpath_MS.Text = oBrowseFolder.SelectedPath
        End If
LabelHandler: 
        If Err.Description <> vbNullString Then
        End If
    End Sub

    ''' <summary>
    ''' This works like the MS handler but fills txtLogpath_SS, starting at the current SS log path
    ''' or at the startup path's Log folder.
    ''' </summary>
    Private Sub BtnBrowseLog_SS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowseLog_SS.Click
        On Error GoTo LabelHandler
        oBrowseFolder.Description = "Select Log Directory" & vbNewLine & "specifies the path where the application log files are created"
        If txtLogpath_SS.Text.Length > 0 Then
            oBrowseFolder.SelectedPath = txtLogpath_SS.Text
        Else
            oBrowseFolder.SelectedPath = System.Windows.Forms.Application.StartupPath & "\Log"
        End If
        If oBrowseFolder.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            txtLogpath_SS.Text = oBrowseFolder.SelectedPath
        End If
LabelHandler: 
        If Err.Description <> vbNullString Then
        End If
    End Sub

    Private Sub fraOWsettings_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraOWsettings.Enter

    End Sub
End Class
