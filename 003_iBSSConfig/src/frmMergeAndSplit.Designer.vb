Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMergeAndSplit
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
    Public WithEvents lblSMS As System.Windows.Forms.Label
    Public WithEvents lblSMSFile As System.Windows.Forms.Label
    Public WithEvents lblSS As System.Windows.Forms.Label
    Public WithEvents lblSSFile As System.Windows.Forms.Label
    Public WithEvents lblPublisherBusComp As System.Windows.Forms.Label
    Public WithEvents txtPublisherBusComp As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblSMS = New System.Windows.Forms.Label
        Me.lblSMSFile = New System.Windows.Forms.Label
        Me.lblSS = New System.Windows.Forms.Label
        Me.lblSSFile = New System.Windows.Forms.Label
        Me.lblPublisherBusComp = New System.Windows.Forms.Label
        Me.txtPublisherBusComp = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblSMS
        '
        Me.lblSMS.Location = New System.Drawing.Point(12, 15)
        Me.lblSMS.Name = "lblSMS"
        Me.lblSMS.Size = New System.Drawing.Size(150, 17)
        Me.lblSMS.TabIndex = 0
        Me.lblSMS.Text = "Mobile Service"
        '
        'lblSMSFile
        '
        Me.lblSMSFile.Location = New System.Drawing.Point(168, 15)
        Me.lblSMSFile.Name = "lblSMSFile"
        Me.lblSMSFile.Size = New System.Drawing.Size(210, 17)
        Me.lblSMSFile.TabIndex = 1
        '
        'lblSS
        '
        Me.lblSS.Location = New System.Drawing.Point(12, 38)
        Me.lblSS.Name = "lblSS"
        Me.lblSS.Size = New System.Drawing.Size(150, 17)
        Me.lblSS.TabIndex = 2
        Me.lblSS.Text = "Service Scheduler"
        '
        'lblSSFile
        '
        Me.lblSSFile.Location = New System.Drawing.Point(168, 38)
        Me.lblSSFile.Name = "lblSSFile"
        Me.lblSSFile.Size = New System.Drawing.Size(210, 17)
        Me.lblSSFile.TabIndex = 3
        '
        'lblPublisherBusComp
        '
        Me.lblPublisherBusComp.Location = New System.Drawing.Point(12, 68)
        Me.lblPublisherBusComp.Name = "lblPublisherBusComp"
        Me.lblPublisherBusComp.Size = New System.Drawing.Size(150, 17)
        Me.lblPublisherBusComp.TabIndex = 4
        Me.lblPublisherBusComp.Text = "Publisher Bus Component"
        '
        'txtPublisherBusComp
        '
        Me.txtPublisherBusComp.Location = New System.Drawing.Point(168, 65)
        Me.txtPublisherBusComp.Name = "txtPublisherBusComp"
        Me.txtPublisherBusComp.Size = New System.Drawing.Size(210, 20)
        Me.txtPublisherBusComp.TabIndex = 5
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(172, 100)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 27)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(278, 100)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 27)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        '
        'frmMergeAndSplit
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(390, 139)
        Me.Controls.Add(Me.lblSMS)
        Me.Controls.Add(Me.lblSMSFile)
        Me.Controls.Add(Me.lblSS)
        Me.Controls.Add(Me.lblSSFile)
        Me.Controls.Add(Me.lblPublisherBusComp)
        Me.Controls.Add(Me.txtPublisherBusComp)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMergeAndSplit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Merge and Split Configuration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
