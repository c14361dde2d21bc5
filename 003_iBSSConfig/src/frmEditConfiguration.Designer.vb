<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmEditConfiguration
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents TSConfig As System.Windows.Forms.TabControl
	Public WithEvents FraConfig As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditConfiguration))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FraConfig = New System.Windows.Forms.Panel
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.TSConfig = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.fraDBDetails = New System.Windows.Forms.GroupBox
        Me.txtmachine = New System.Windows.Forms.TextBox
        Me.ChkAutoLogin = New System.Windows.Forms.CheckBox
        Me.ChkSavePass = New System.Windows.Forms.CheckBox
        Me.txtpassword = New System.Windows.Forms.TextBox
        Me.txtusername = New System.Windows.Forms.TextBox
        Me.txtdatabase = New System.Windows.Forms.TextBox
        Me.txtdsn = New System.Windows.Forms.TextBox
        Me.ComboPlatform = New System.Windows.Forms.ComboBox
        Me.ComboApplication = New System.Windows.Forms.ComboBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblUsername = New System.Windows.Forms.Label
        Me.lblDatabase = New System.Windows.Forms.Label
        Me.lblDSN = New System.Windows.Forms.Label
        Me.lblPlatform = New System.Windows.Forms.Label
        Me.lblAppln = New System.Windows.Forms.Label
        Me.lblmachine = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.fraOW = New System.Windows.Forms.Panel
        Me.fraOWsettings = New System.Windows.Forms.GroupBox
        Me.picHelpImplType = New System.Windows.Forms.PictureBox
        Me.cmbImplimentationType = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtconnection = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblOWSettings = New System.Windows.Forms.Label
        Me.fraAppSetting = New System.Windows.Forms.GroupBox
        Me.cmdBrowse2 = New System.Windows.Forms.Button
        Me.txtwebdirectory = New System.Windows.Forms.TextBox
        Me.lblwebdirectory = New System.Windows.Forms.Label
        Me.lblAppSetting = New System.Windows.Forms.Label
        Me.fraLogSettings = New System.Windows.Forms.GroupBox
        Me.cmdBrowse1 = New System.Windows.Forms.Button
        Me.txtLog = New System.Windows.Forms.TextBox
        Me.lblLog = New System.Windows.Forms.Label
        Me.lbllogsettings = New System.Windows.Forms.Label
        Me.oBrowseFolder = New System.Windows.Forms.FolderBrowserDialog
        Me.FraConfig.SuspendLayout()
        Me.TSConfig.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.fraDBDetails.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.fraOW.SuspendLayout()
        Me.fraOWsettings.SuspendLayout()
        CType(Me.picHelpImplType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraAppSetting.SuspendLayout()
        Me.fraLogSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'FraConfig
        '
        Me.FraConfig.BackColor = System.Drawing.SystemColors.Control
        Me.FraConfig.Controls.Add(Me.cmdCancel)
        Me.FraConfig.Controls.Add(Me.cmdOK)
        Me.FraConfig.Controls.Add(Me.TSConfig)
        Me.FraConfig.Cursor = System.Windows.Forms.Cursors.Default
        Me.FraConfig.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FraConfig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraConfig.Location = New System.Drawing.Point(4, 5)
        Me.FraConfig.Name = "FraConfig"
        Me.FraConfig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FraConfig.Size = New System.Drawing.Size(399, 402)
        Me.FraConfig.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(289, 372)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(100, 27)
        Me.cmdCancel.TabIndex = 16
        Me.cmdCancel.Tag = "SLBL0428"
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(183, 372)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(100, 27)
        Me.cmdOK.TabIndex = 15
        Me.cmdOK.Tag = "SLBL0423"
        Me.cmdOK.Text = "Save"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'TSConfig
        '
        Me.TSConfig.Controls.Add(Me.TabPage2)
        Me.TSConfig.Controls.Add(Me.TabPage1)
        Me.TSConfig.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSConfig.Location = New System.Drawing.Point(6, 3)
        Me.TSConfig.Name = "TSConfig"
        Me.TSConfig.SelectedIndex = 0
        Me.TSConfig.Size = New System.Drawing.Size(387, 359)
        Me.TSConfig.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.fraDBDetails)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(379, 333)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Database"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'fraDBDetails
        '
        Me.fraDBDetails.BackColor = System.Drawing.SystemColors.Control
        Me.fraDBDetails.Controls.Add(Me.txtmachine)
        Me.fraDBDetails.Controls.Add(Me.ChkAutoLogin)
        Me.fraDBDetails.Controls.Add(Me.ChkSavePass)
        Me.fraDBDetails.Controls.Add(Me.txtpassword)
        Me.fraDBDetails.Controls.Add(Me.txtusername)
        Me.fraDBDetails.Controls.Add(Me.txtdatabase)
        Me.fraDBDetails.Controls.Add(Me.txtdsn)
        Me.fraDBDetails.Controls.Add(Me.ComboPlatform)
        Me.fraDBDetails.Controls.Add(Me.ComboApplication)
        Me.fraDBDetails.Controls.Add(Me.lblPassword)
        Me.fraDBDetails.Controls.Add(Me.lblUsername)
        Me.fraDBDetails.Controls.Add(Me.lblDatabase)
        Me.fraDBDetails.Controls.Add(Me.lblDSN)
        Me.fraDBDetails.Controls.Add(Me.lblPlatform)
        Me.fraDBDetails.Controls.Add(Me.lblAppln)
        Me.fraDBDetails.Controls.Add(Me.lblmachine)
        Me.fraDBDetails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDBDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDBDetails.Location = New System.Drawing.Point(8, 8)
        Me.fraDBDetails.Name = "fraDBDetails"
        Me.fraDBDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDBDetails.Size = New System.Drawing.Size(361, 299)
        Me.fraDBDetails.TabIndex = 19
        Me.fraDBDetails.TabStop = False
        '
        'txtmachine
        '
        Me.txtmachine.Location = New System.Drawing.Point(136, 152)
        Me.txtmachine.Name = "txtmachine"
        Me.txtmachine.Size = New System.Drawing.Size(201, 20)
        Me.txtmachine.TabIndex = 6
        '
        'ChkAutoLogin
        '
        Me.ChkAutoLogin.Enabled = False
        Me.ChkAutoLogin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAutoLogin.Location = New System.Drawing.Point(176, 264)
        Me.ChkAutoLogin.Name = "ChkAutoLogin"
        Me.ChkAutoLogin.Size = New System.Drawing.Size(145, 25)
        Me.ChkAutoLogin.TabIndex = 28
        Me.ChkAutoLogin.Text = "Auto Login"
        '
        'ChkSavePass
        '
        Me.ChkSavePass.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSavePass.Location = New System.Drawing.Point(24, 264)
        Me.ChkSavePass.Name = "ChkSavePass"
        Me.ChkSavePass.Size = New System.Drawing.Size(145, 25)
        Me.ChkSavePass.TabIndex = 9
        Me.ChkSavePass.Text = "Save Password"
        '
        'txtpassword
        '
        Me.txtpassword.Location = New System.Drawing.Point(136, 216)
        Me.txtpassword.Name = "txtpassword"
        Me.txtpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpassword.Size = New System.Drawing.Size(201, 20)
        Me.txtpassword.TabIndex = 8
        '
        'txtusername
        '
        Me.txtusername.Location = New System.Drawing.Point(136, 184)
        Me.txtusername.Name = "txtusername"
        Me.txtusername.Size = New System.Drawing.Size(201, 20)
        Me.txtusername.TabIndex = 7
        '
        'txtdatabase
        '
        Me.txtdatabase.Location = New System.Drawing.Point(136, 120)
        Me.txtdatabase.Name = "txtdatabase"
        Me.txtdatabase.Size = New System.Drawing.Size(201, 20)
        Me.txtdatabase.TabIndex = 5
        '
        'txtdsn
        '
        Me.txtdsn.Location = New System.Drawing.Point(136, 88)
        Me.txtdsn.Name = "txtdsn"
        Me.txtdsn.Size = New System.Drawing.Size(201, 20)
        Me.txtdsn.TabIndex = 4
        '
        'ComboPlatform
        '
        Me.ComboPlatform.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPlatform.Location = New System.Drawing.Point(136, 56)
        Me.ComboPlatform.Name = "ComboPlatform"
        Me.ComboPlatform.Size = New System.Drawing.Size(201, 22)
        Me.ComboPlatform.TabIndex = 3
        '
        'ComboApplication
        '
        Me.ComboApplication.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboApplication.Location = New System.Drawing.Point(136, 24)
        Me.ComboApplication.Name = "ComboApplication"
        Me.ComboApplication.Size = New System.Drawing.Size(201, 22)
        Me.ComboApplication.TabIndex = 2
        '
        'lblPassword
        '
        Me.lblPassword.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(16, 224)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(129, 25)
        Me.lblPassword.TabIndex = 27
        Me.lblPassword.Text = "Password"
        '
        'lblUsername
        '
        Me.lblUsername.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsername.Location = New System.Drawing.Point(16, 184)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(129, 25)
        Me.lblUsername.TabIndex = 26
        Me.lblUsername.Text = "User Name"
        '
        'lblDatabase
        '
        Me.lblDatabase.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatabase.Location = New System.Drawing.Point(16, 120)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(129, 25)
        Me.lblDatabase.TabIndex = 25
        Me.lblDatabase.Text = "Database"
        '
        'lblDSN
        '
        Me.lblDSN.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDSN.Location = New System.Drawing.Point(16, 88)
        Me.lblDSN.Name = "lblDSN"
        Me.lblDSN.Size = New System.Drawing.Size(129, 25)
        Me.lblDSN.TabIndex = 24
        Me.lblDSN.Text = "DSN"
        '
        'lblPlatform
        '
        Me.lblPlatform.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlatform.Location = New System.Drawing.Point(16, 56)
        Me.lblPlatform.Name = "lblPlatform"
        Me.lblPlatform.Size = New System.Drawing.Size(129, 25)
        Me.lblPlatform.TabIndex = 23
        Me.lblPlatform.Text = "Platform"
        '
        'lblAppln
        '
        Me.lblAppln.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppln.Location = New System.Drawing.Point(16, 24)
        Me.lblAppln.Name = "lblAppln"
        Me.lblAppln.Size = New System.Drawing.Size(129, 25)
        Me.lblAppln.TabIndex = 22
        Me.lblAppln.Text = "Application"
        '
        'lblmachine
        '
        Me.lblmachine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmachine.Location = New System.Drawing.Point(16, 152)
        Me.lblmachine.Name = "lblmachine"
        Me.lblmachine.Size = New System.Drawing.Size(121, 25)
        Me.lblmachine.TabIndex = 35
        Me.lblmachine.Text = "Database Server Name"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.fraOW)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(379, 333)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "GalraVio"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'fraOW
        '
        Me.fraOW.BackColor = System.Drawing.SystemColors.Control
        Me.fraOW.Controls.Add(Me.fraOWsettings)
        Me.fraOW.Controls.Add(Me.fraAppSetting)
        Me.fraOW.Controls.Add(Me.fraLogSettings)
        Me.fraOW.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraOW.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOW.Location = New System.Drawing.Point(9, 6)
        Me.fraOW.Name = "fraOW"
        Me.fraOW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraOW.Size = New System.Drawing.Size(361, 312)
        Me.fraOW.TabIndex = 18
        '
        'fraOWsettings
        '
        Me.fraOWsettings.BackColor = System.Drawing.SystemColors.Control
        Me.fraOWsettings.Controls.Add(Me.picHelpImplType)
        Me.fraOWsettings.Controls.Add(Me.cmbImplimentationType)
        Me.fraOWsettings.Controls.Add(Me.Label2)
        Me.fraOWsettings.Controls.Add(Me.txtconnection)
        Me.fraOWsettings.Controls.Add(Me.Label1)
        Me.fraOWsettings.Controls.Add(Me.lblOWSettings)
        Me.fraOWsettings.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOWsettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOWsettings.Location = New System.Drawing.Point(6, 12)
        Me.fraOWsettings.Name = "fraOWsettings"
        Me.fraOWsettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraOWsettings.Size = New System.Drawing.Size(340, 121)
        Me.fraOWsettings.TabIndex = 19
        Me.fraOWsettings.TabStop = False
        Me.fraOWsettings.Text = "GalraVio Settings"
        '
        'picHelpImplType
        '
        Me.picHelpImplType.Image = CType(resources.GetObject("picHelpImplType.Image"), System.Drawing.Image)
        Me.picHelpImplType.Location = New System.Drawing.Point(156, 88)
        Me.picHelpImplType.Name = "picHelpImplType"
        Me.picHelpImplType.Size = New System.Drawing.Size(22, 22)
        Me.picHelpImplType.TabIndex = 33
        Me.picHelpImplType.TabStop = False
        '
        'cmbImplimentationType
        '
        Me.cmbImplimentationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImplimentationType.Location = New System.Drawing.Point(16, 84)
        Me.cmbImplimentationType.Name = "cmbImplimentationType"
        Me.cmbImplimentationType.Size = New System.Drawing.Size(134, 22)
        Me.cmbImplimentationType.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Implementation Type"
        '
        'txtconnection
        '
        Me.txtconnection.Location = New System.Drawing.Point(16, 37)
        Me.txtconnection.Name = "txtconnection"
        Me.txtconnection.Size = New System.Drawing.Size(313, 20)
        Me.txtconnection.TabIndex = 10
        Me.txtconnection.Text = "cn=<mycomponent>, o=<myroot>"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 14)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Component String"
        '
        'lblOWSettings
        '
        Me.lblOWSettings.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOWSettings.Location = New System.Drawing.Point(8, 0)
        Me.lblOWSettings.Name = "lblOWSettings"
        Me.lblOWSettings.Size = New System.Drawing.Size(105, 17)
        Me.lblOWSettings.TabIndex = 29
        Me.lblOWSettings.Text = "GalraVio Settings"
        '
        'fraAppSetting
        '
        Me.fraAppSetting.BackColor = System.Drawing.SystemColors.Control
        Me.fraAppSetting.Controls.Add(Me.cmdBrowse2)
        Me.fraAppSetting.Controls.Add(Me.txtwebdirectory)
        Me.fraAppSetting.Controls.Add(Me.lblwebdirectory)
        Me.fraAppSetting.Controls.Add(Me.lblAppSetting)
        Me.fraAppSetting.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAppSetting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAppSetting.Location = New System.Drawing.Point(6, 235)
        Me.fraAppSetting.Name = "fraAppSetting"
        Me.fraAppSetting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAppSetting.Size = New System.Drawing.Size(340, 74)
        Me.fraAppSetting.TabIndex = 21
        Me.fraAppSetting.TabStop = False
        Me.fraAppSetting.Text = "Application Settings"
        '
        'cmdBrowse2
        '
        Me.cmdBrowse2.Location = New System.Drawing.Point(304, 37)
        Me.cmdBrowse2.Name = "cmdBrowse2"
        Me.cmdBrowse2.Size = New System.Drawing.Size(25, 25)
        Me.cmdBrowse2.TabIndex = 14
        Me.cmdBrowse2.Text = "..."
        '
        'txtwebdirectory
        '
        Me.txtwebdirectory.Location = New System.Drawing.Point(16, 37)
        Me.txtwebdirectory.Name = "txtwebdirectory"
        Me.txtwebdirectory.Size = New System.Drawing.Size(281, 20)
        Me.txtwebdirectory.TabIndex = 13
        '
        'lblwebdirectory
        '
        Me.lblwebdirectory.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwebdirectory.Location = New System.Drawing.Point(16, 20)
        Me.lblwebdirectory.Name = "lblwebdirectory"
        Me.lblwebdirectory.Size = New System.Drawing.Size(113, 14)
        Me.lblwebdirectory.TabIndex = 34
        Me.lblwebdirectory.Text = "Web Directory"
        '
        'lblAppSetting
        '
        Me.lblAppSetting.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppSetting.Location = New System.Drawing.Point(8, 0)
        Me.lblAppSetting.Name = "lblAppSetting"
        Me.lblAppSetting.Size = New System.Drawing.Size(113, 17)
        Me.lblAppSetting.TabIndex = 33
        Me.lblAppSetting.Text = "Application Settings"
        '
        'fraLogSettings
        '
        Me.fraLogSettings.BackColor = System.Drawing.SystemColors.Control
        Me.fraLogSettings.Controls.Add(Me.cmdBrowse1)
        Me.fraLogSettings.Controls.Add(Me.txtLog)
        Me.fraLogSettings.Controls.Add(Me.lblLog)
        Me.fraLogSettings.Controls.Add(Me.lbllogsettings)
        Me.fraLogSettings.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLogSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraLogSettings.Location = New System.Drawing.Point(6, 148)
        Me.fraLogSettings.Name = "fraLogSettings"
        Me.fraLogSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLogSettings.Size = New System.Drawing.Size(340, 74)
        Me.fraLogSettings.TabIndex = 20
        Me.fraLogSettings.TabStop = False
        Me.fraLogSettings.Text = "Log Settings"
        '
        'cmdBrowse1
        '
        Me.cmdBrowse1.Location = New System.Drawing.Point(304, 37)
        Me.cmdBrowse1.Name = "cmdBrowse1"
        Me.cmdBrowse1.Size = New System.Drawing.Size(25, 25)
        Me.cmdBrowse1.TabIndex = 12
        Me.cmdBrowse1.Text = "..."
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(16, 37)
        Me.txtLog.Name = "txtLog"
        Me.txtLog.Size = New System.Drawing.Size(281, 20)
        Me.txtLog.TabIndex = 11
        '
        'lblLog
        '
        Me.lblLog.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLog.Location = New System.Drawing.Point(16, 20)
        Me.lblLog.Name = "lblLog"
        Me.lblLog.Size = New System.Drawing.Size(137, 14)
        Me.lblLog.TabIndex = 32
        Me.lblLog.Text = "Log directory"
        '
        'lbllogsettings
        '
        Me.lbllogsettings.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllogsettings.Location = New System.Drawing.Point(8, 0)
        Me.lbllogsettings.Name = "lbllogsettings"
        Me.lbllogsettings.Size = New System.Drawing.Size(73, 17)
        Me.lbllogsettings.TabIndex = 31
        Me.lbllogsettings.Text = "Log Sittings"
        '
        'frmEditConfiguration
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(406, 407)
        Me.Controls.Add(Me.FraConfig)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(20, 24)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditConfiguration"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "SLBL0496"
        Me.Text = "Configuration Editor"
        Me.FraConfig.ResumeLayout(False)
        Me.TSConfig.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.fraDBDetails.ResumeLayout(False)
        Me.fraDBDetails.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.fraOW.ResumeLayout(False)
        Me.fraOWsettings.ResumeLayout(False)
        Me.fraOWsettings.PerformLayout()
        CType(Me.picHelpImplType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraAppSetting.ResumeLayout(False)
        Me.fraAppSetting.PerformLayout()
        Me.fraLogSettings.ResumeLayout(False)
        Me.fraLogSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents fraDBDetails As System.Windows.Forms.GroupBox
	Public WithEvents txtmachine As System.Windows.Forms.TextBox
	Public WithEvents ChkAutoLogin As System.Windows.Forms.CheckBox
	Public WithEvents ChkSavePass As System.Windows.Forms.CheckBox
	Public WithEvents txtpassword As System.Windows.Forms.TextBox
	Public WithEvents txtusername As System.Windows.Forms.TextBox
	Public WithEvents txtdatabase As System.Windows.Forms.TextBox
	Public WithEvents txtdsn As System.Windows.Forms.TextBox
	Public WithEvents ComboPlatform As System.Windows.Forms.ComboBox
	Public WithEvents ComboApplication As System.Windows.Forms.ComboBox
	Public WithEvents lblPassword As System.Windows.Forms.Label
	Public WithEvents lblUsername As System.Windows.Forms.Label
	Public WithEvents lblDatabase As System.Windows.Forms.Label
	Public WithEvents lblDSN As System.Windows.Forms.Label
	Public WithEvents lblPlatform As System.Windows.Forms.Label
	Public WithEvents lblAppln As System.Windows.Forms.Label
	Public WithEvents lblmachine As System.Windows.Forms.Label
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents fraOW As System.Windows.Forms.Panel
	Public WithEvents fraOWsettings As System.Windows.Forms.GroupBox
	Public WithEvents txtconnection As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblOWSettings As System.Windows.Forms.Label
	Public WithEvents fraAppSetting As System.Windows.Forms.GroupBox
	Public WithEvents cmdBrowse2 As System.Windows.Forms.Button
	Public WithEvents txtwebdirectory As System.Windows.Forms.TextBox
	Public WithEvents lblwebdirectory As System.Windows.Forms.Label
	Public WithEvents lblAppSetting As System.Windows.Forms.Label
	Public WithEvents fraLogSettings As System.Windows.Forms.GroupBox
	Public WithEvents cmdBrowse1 As System.Windows.Forms.Button
	Public WithEvents txtLog As System.Windows.Forms.TextBox
	Public WithEvents lblLog As System.Windows.Forms.Label
	Public WithEvents lbllogsettings As System.Windows.Forms.Label
	Friend WithEvents oBrowseFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picHelpImplType As System.Windows.Forms.PictureBox
    Friend WithEvents cmbImplimentationType As System.Windows.Forms.ComboBox
#End Region
End Class
