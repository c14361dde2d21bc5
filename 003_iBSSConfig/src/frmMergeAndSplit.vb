Option Strict Off
Option Explicit On
''' <summary>
''' Merges the Mobile Service file (sFilesForMnS_SMS) and the Service Scheduler file
''' (sFilesForMnS_SS) chosen in MnSConfig_Click into one merge-and-split file. OK names the new
''' file, sets the publisher bus component in both databases and writes the file; Cancel writes
''' nothing.
''' </summary>
Friend Class frmMergeAndSplit
    Inherits System.Windows.Forms.Form

    Private Sub frmMergeAndSplit_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
        ' The default instance is reused, so every opening shows the files chosen for it.
        If Not Me.Visible Then Exit Sub
        lblSMS.Text = ProductName_EServiceRemote
        lblSS.Text = ProductName_BSS
        lblSMSFile.Text = FileIO.FileSystem.GetName(sFilesForMnS_SMS)
        lblSSFile.Text = FileIO.FileSystem.GetName(sFilesForMnS_SS)
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim sMnSFile As String = ""
        Dim SMSInfo, SSInfo As DBInfo

        ' A cancelled name keeps this dialog open and writes nothing.
        If Not GetConfigFileNameWithPath(sMnSFile) Then Exit Sub

        SMSInfo = GetDBInfo(sFilesForMnS_SMS)
        SSInfo = GetDBInfo(sFilesForMnS_SS)
        ' With bCloseConn False the connections stay open as SMSConnection and SSConnection, which
        ' UpdateDatabaseWithClientBusComponents uses with txtPublisherBusComp.
        DatabaseConnection(PRODUCT_IDENTIFIER.enumMobileService, SMSInfo.sDsn, SMSInfo.sUser, SMSInfo.sPwd, False)
        DatabaseConnection(PRODUCT_IDENTIFIER.enumServiceScheduler, SSInfo.sDsn, SSInfo.sUser, SSInfo.sPwd, False)
        UpdateDatabaseWithClientBusComponents(PRODUCT_IDENTIFIER.enumMobileService)
        UpdateDatabaseWithClientBusComponents(PRODUCT_IDENTIFIER.enumServiceScheduler)
        SMSConnection.Close()
        SSConnection.Close()

        createSSSFileforMergeAndSplit(sFilesForMnS_SMS, sFilesForMnS_SS, sMnSFile)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The connection values FillListView read from the listed file sFile; the password there is
    ''' already decoded.
    ''' </summary>
    Private Function GetDBInfo(ByVal sFile As String) As DBInfo
        Dim oArgs As ArgsDetails
        For Each oArgs In argsArray
            If oArgs.sFilename = sFile Then
                GetDBInfo.sDsn = oArgs.sDsn
                GetDBInfo.sUser = oArgs.sUser
                GetDBInfo.sPwd = oArgs.sPwd
            End If
        Next
    End Function
End Class
