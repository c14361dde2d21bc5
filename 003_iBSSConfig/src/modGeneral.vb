''' <summary>
''' Holds the configuration tool's shared global state and helpers: product IDs, config-file paths
''' and the `PC` settings record. `Main` opens the selector form, and `GetConfigFileNameWithPath`
''' uses `BuildBSSFileName` to pick a `.sss` file. `UpdateConfiguration` parses a `":::"`-separated
''' command into `PC`, and `saveConfigurationFromComandLine` then writes `PC` as `key=value` lines
''' through `WritePropertyToFile`. `GetI18NString` resolves label IDs from `I18nText.xml` beside the
''' executable. Passwords pass through a reversible XOR encoding.
''' </summary>
Module modGeneral
  Public APPLICATION_NAME As String     'Stores the currently called application

  'Solution specific
  Public Const ProductID_EServiceRemote As String = "4009"
  ''' <summary>
  ''' These product-name fields have no `As` clause, so they are typed `Object`.
  ''' </summary>
  Public ProductName_EServiceRemote
  Public Const ProductID_EService As String = "4010"
  Public ProductName_EService
  Public Const ProductID_BSS As String = "1028"
  Public ProductName_BSS

  Public New_Config_Title As String

  'Configuration file handler
  Public Const strConfigFileExtn As String = ".sss"
  Public Const ExtensionSeperator As String = "."
  Public strConfigFileName As String
  ''' <summary>
  ''' `GetConfigFileNameWithPath` builds its result from this folder, so it must be set before that
  ''' call.
  ''' </summary>
  Public strConfigFileParentFolder As String
  Public strConfigFileNameWithPath As String
  Public strDefaultLogPath As String
  Public bMnSFileSelected As Boolean

  ''' <summary>
  ''' Filled by `UpdateConfiguration` and read field by field by `saveConfigurationFromComandLine`.
  ''' </summary>
  Public PC As BSSConfigurationSettings

  Structure ArgsDetails
    Dim sFilename As String 'Config filename incl path
    Dim iProductID As Short 'Solution product ID
    Dim sDsn As String
    Dim sUser As String
    Dim sPwd As String
    Dim iDBtype As Short
    Dim sDBmachine As String
  End Structure
  Public argsArray() As ArgsDetails

  ''' <summary>
  ''' Every field is a `String`, so numeric assignments such as `batchSize = 100` are stored as
  ''' their text, `"100"`.
  ''' </summary>
  Structure BSSConfigurationSettings
    'BSS specific properties
    Dim SatelliteAppln As String
    Dim ldbp As String
    Dim dsn As String
    Dim database As String
    Dim DBMachineName As String
    Dim user As String
    Dim password As String
    Dim autologin As String
    Dim savepass As String
    Dim owbuscomponent As String
    Dim logdirectory As String
    Dim webdirectory As String

    Dim currenttable As String
    Dim gridcols As String
    Dim paneratio As String
    Dim screen As String
    Dim tablequeuetimer As String
    Dim timer As String
    Dim batchSize As String
    Dim Delay As String
    Dim ImplimentationType As String
  End Structure
  Structure SelectorSettings
    Dim configstoragepath As String
  End Structure

  ''' <summary>
  ''' Returns `True` with the full path in `CFName`. An empty name, a declined overwrite or any
  ''' runtime error leaves `CFName` as `""` and returns `False`. For example, typing `site1` gives
  ''' `&lt;strConfigFileParentFolder&gt;\site1.sss`.
  ''' </summary>
  Public Function GetConfigFileNameWithPath(ByRef CFName As String) As Boolean
    On Error GoTo err_handler
    Dim ConFileName As String
    Dim ConFileWithPath As String

    GetConfigFileNameWithPath = False

    ' Uses the form's default instance; the text box is read after the modal dialog closes.
    frmConfigFileSelector.ShowDialog()
    ConFileName = frmConfigFileSelector.txtFileName.Text
    If ConFileName = "" Then
      CFName = ""
      Exit Function
    End If

    ConFileName = BuildBSSFileName(ConFileName)
    ConFileWithPath = strConfigFileParentFolder & "\" & ConFileName

    ' An existing file triggers the `SLBL0227` yes/no prompt, and answering No cancels the
    ' selection.
    If IO.File.Exists(ConFileWithPath) Then
      If MsgBox(modGeneral.GetI18NString("SLBL0227"), MsgBoxStyle.YesNo) = MsgBoxResult.No Then
        CFName = ""
        Exit Function
      End If
    End If
    CFName = ConFileWithPath
    GetConfigFileNameWithPath = True
    Exit Function
err_handler:
    CFName = ""
  End Function

  ''' <summary>
  ''' `strFileName` is `ByRef`, so the caller's variable also receives the extension: `abc` becomes
  ''' `abc.sss`, while `abc.sss` is left as is.
  ''' </summary>
  Public Function BuildBSSFileName(ByRef strFileName As String) As String
    If isBSSFile(strFileName) Then
      strFileName = strFileName
    Else
      strFileName = strFileName & strConfigFileExtn
    End If
    BuildBSSFileName = strFileName
  End Function
  Public Function isBSSFile(ByRef strFileName As String) As Boolean
    isBSSFile = False
    If Not Trim(strFileName) = "" Then
      ' Compares the last four characters of the trimmed name with `.sss`. Under binary comparison
      ' `A.SSS` does not match, so it would get `.sss` appended.
      If Right(Trim(strFileName), 4) = strConfigFileExtn Then isBSSFile = True
    End If

  End Function

  Private bI18nLoaded As Boolean
  Private oI18nXMLDom

  Public Function GetI18NString(ByVal sLabelID As String) As String
    GetI18NString = GetI18NString_XML(sLabelID)
  End Function

  Public Function GetI18NString_XML(ByVal i_sLabelID As String) As String
    On Error GoTo ErrorHandler
    Dim sPath As String
    Dim oDocNode
    ' A new DOM is created and the XML file reloaded on every lookup.
    oI18nXMLDom = CreateObject("MSXML2.DomDocument")
    ' The label ID is the default result, so a missing file or node shows the ID itself.
    GetI18NString_XML = i_sLabelID
    oI18nXMLDom.async = False
    oI18nXMLDom.resolveExternals = False
    If oI18nXMLDom.Load(My.Application.Info.DirectoryPath & "\I18nText.xml") Then
      bI18nLoaded = True
    End If
    If bI18nLoaded Then
      ' Looks for a child of the root element named after the label, e.g. `I18NTEXT/SLBL0227`.
      sPath = "I18NTEXT/" & i_sLabelID
      oDocNode = oI18nXMLDom.selectSingleNode(sPath)
      If Not oDocNode Is Nothing Then
        GetI18NString_XML = oDocNode.Text
      End If
      oDocNode = Nothing
    End If
    Exit Function
' Any runtime error yields an empty string and clears the loaded flag.
ErrorHandler:
    GetI18NString_XML = ""
    oDocNode = Nothing
    bI18nLoaded = False
  End Function
  ''' <summary>
  ''' Only the form's top-level controls are visited. Labels, buttons and checkboxes take their text
  ''' key from `Tag`. Tab pages use `Tag` for the caption and their current `ToolTipText` as the
  ''' tooltip key, and pages 0 and 1 must exist.
  ''' </summary>
  Public Function SetI18NLabel_frmEditConf()
    Dim objControls
    Dim tbctrls
    For Each objControls In frmEditConfiguration.Controls
      If TypeOf objControls Is Label Or TypeOf objControls Is Button Or TypeOf objControls Is CheckBox Then
        objControls.Text = GetI18NString(CStr(objControls.Tag))
      End If
      If TypeOf objControls Is TabControl Then
        objControls.TabPages(0).Text = GetI18NString(CStr(objControls.TabPages(0).Tag))
        objControls.TabPages(0).ToolTipText = GetI18NString(CStr(objControls.TabPages(0).ToolTipText))

        objControls.TabPages(1).Text = GetI18NString(CStr(objControls.TabPages(1).Tag))
        objControls.TabPages(1).ToolTipText = GetI18NString(CStr(objControls.TabPages(1).ToolTipText))
      End If
    Next objControls

    frmEditConfiguration.Text = GetI18NString(CStr(frmEditConfiguration.Tag))
  End Function
  ''' <summary>
  ''' Entry point that shows the configuration selector modally and ends when it closes.
  ''' </summary>
  Public Sub Main()
    Dim frmConfigSelector As New frmConfigurationSelector
    frmConfigSelector.ShowDialog()
  End Sub
  Private Function saveConfigurationFromComandLine()
    On Error GoTo ErrHandler

    Dim config_name As String
    Dim fsoStream As IO.StreamWriter


    ' The target is `lib\<database>_<SatelliteAppln>.sss`; for example, database `DB1` with
    ' application `BSS` gives `lib\DB1_BSS.sss`. `StreamWriter` overwrites any existing file.
    config_name = My.Application.Info.DirectoryPath & "\lib\" & PC.database & "_" & PC.SatelliteAppln & strConfigFileExtn
    fsoStream = New IO.StreamWriter(config_name)

    WritePropertyToFile(fsoStream, "SatelliteAppln", PC.SatelliteAppln)
    WritePropertyToFile(fsoStream, "ldbp", PC.ldbp)
    WritePropertyToFile(fsoStream, "dsn", PC.dsn)
    WritePropertyToFile(fsoStream, "database", PC.database)
    WritePropertyToFile(fsoStream, "dbmachinename", PC.DBMachineName)
    WritePropertyToFile(fsoStream, "user", PC.user)
    WritePropertyToFile(fsoStream, "savepass", PC.savepass)
    ' Only when `savepass` evaluates to 1 is the encoded password stored; otherwise the
    ' `password=` line is still written, but empty.
    If Val(PC.savepass) = 1 Then
      WritePropertyToFile(fsoStream, "password", EncodePWD(PC.password))
    Else
      WritePropertyToFile(fsoStream, "password", "")
    End If

    WritePropertyToFile(fsoStream, "autologin", PC.autologin)
    WritePropertyToFile(fsoStream, "owbuscomponent", PC.owbuscomponent)
    WritePropertyToFile(fsoStream, "logdirectory", PC.logdirectory)
    WritePropertyToFile(fsoStream, "webdirectory", PC.webdirectory)
    WritePropertyToFile(fsoStream, "tablequeuetimer", PC.tablequeuetimer)
    WritePropertyToFile(fsoStream, "timer", PC.timer)
    WritePropertyToFile(fsoStream, "gridcols", PC.gridcols)
    WritePropertyToFile(fsoStream, "paneratio", PC.paneratio)
    WritePropertyToFile(fsoStream, "currenttable", PC.currenttable)
    WritePropertyToFile(fsoStream, "screen", PC.screen)
    WritePropertyToFile(fsoStream, "batchsize", PC.batchSize)
    WritePropertyToFile(fsoStream, "delay", PC.Delay)
    saveConfigurationFromComandLine = True

    fsoStream.Close()

    Exit Function

' Closes any open stream, clears the stored path and shows message `SLBL0356`.
ErrHandler:
    saveConfigurationFromComandLine = False
    If Not fsoStream Is Nothing Then fsoStream.Close()
    strConfigFileNameWithPath = ""
    MsgBox(modGeneral.GetI18NString("SLBL0356"))
  End Function
  ''' <summary>
  ''' Writes one `key=value` line and reports a write error by returning `False` instead of raising
  ''' it.
  ''' </summary>
  Public Function WritePropertyToFile(ByRef ConfigText As IO.StreamWriter, ByRef strProperty As String, ByRef strValue As String) As Boolean
    WritePropertyToFile = True

    On Error GoTo ErrHandler
    ConfigText.WriteLine(strProperty & "=" & strValue)
    Exit Function

ErrHandler:

    WritePropertyToFile = False
  End Function
  ''' <summary>
  ''' Expects at least eight `":::"`-separated fields in this order: SatelliteAppln, ldbp, dsn,
  ''' database, DBMachineName, user, password, owbuscomponent. Extra fields are ignored, and fewer
  ''' raise an index error because there is no handler. `savepass` and `autologin` are forced to 1,
  ''' batch size to 100, delay to 30, and the log directory to `&lt;app&gt;\log`.
  ''' </summary>
  Function UpdateConfiguration(ByVal sCmd As String)
    Dim strArr() As String

    strArr = Split(sCmd, ":::")
    PC.SatelliteAppln = strArr(0)
    PC.ldbp = strArr(1)
    PC.dsn = strArr(2)
    PC.database = strArr(3)
    PC.DBMachineName = strArr(4)
    PC.user = strArr(5)
    PC.savepass = 1
    PC.password = strArr(6)
    PC.autologin = 1
    PC.owbuscomponent = strArr(7)
    PC.logdirectory = My.Application.Info.DirectoryPath & "\log"
    PC.webdirectory = ""

    PC.tablequeuetimer = ""
    PC.timer = ""
    PC.gridcols = ""
    PC.paneratio = ""
    PC.currenttable = ""
    PC.screen = ""
    PC.batchSize = 100
    PC.Delay = 30
  End Function

  ''' <summary>
  ''' Only the file names of the three arguments are used, all resolved inside `&lt;app&gt;\lib`.
  ''' The output holds `[SMS]`, the SMS file's text and a newline, then `[SS]` and the SS file's
  ''' text, replacing any existing file. Without an error handler, a missing input file raises an
  ''' exception.
  ''' </summary>
  Public Function createSSSFileforMergeAndSplit(ByRef SMSFile As String, ByRef SSFile As String, ByRef sMnSFilename As String)
    Dim sCmpntMnSFile
    Dim sCmpntSMSFile As String
    Dim sCmpntSSFile As String

    Dim strConfigText As String
    Dim objConfigFile As System.IO.StreamWriter


    sCmpntMnSFile = My.Application.Info.DirectoryPath & "\lib\" & FileIO.FileSystem.GetName(sMnSFilename)
    sCmpntSMSFile = My.Application.Info.DirectoryPath & "\lib\" & FileIO.FileSystem.GetName(SMSFile)
    sCmpntSSFile = My.Application.Info.DirectoryPath & "\lib\" & FileIO.FileSystem.GetName(SSFile)
    Dim filestream As System.IO.StreamReader
    'read the Two Files
    filestream = System.IO.File.OpenText(sCmpntSMSFile)
    strConfigText = "[SMS]" & vbNewLine & filestream.ReadToEnd & vbNewLine
    filestream.Close()

    filestream = System.IO.File.OpenText(sCmpntSSFile)
    strConfigText = strConfigText & "[SS]" & vbNewLine & filestream.ReadToEnd
    filestream.Close()

    'create an new MnSFile
    objConfigFile = System.IO.File.CreateText(sCmpntMnSFile)
    objConfigFile.Write(strConfigText)
    objConfigFile.Close()


  End Function


  ''' <summary>
  ''' XORs each character code with 1, flipping its lowest bit; for example `ab` (97, 98) becomes ``
  ''' `c `` (96, 99).
  ''' </summary>
  Public Function EncodePWD(ByVal sInputString As String) As String
    Dim str1 As String
    Dim i As Integer

    Const DECODEKEY = Chr(1)

    str1 = sInputString
    For i = 1 To Len(str1)
      EncodePWD = EncodePWD & Chr(Asc(Mid(str1, i, 1)) Xor Asc(DECODEKEY))
    Next i
  End Function

  ''' <summary>
  ''' Because XOR with the same key undoes itself, encoding an encoded string restores the original.
  ''' </summary>
  Public Function DecodePWD(ByVal sInputString As String) As String
    DecodePWD = EncodePWD(sInputString)
  End Function

End Module
