Option Strict Off
Option Explicit On
''' <summary>
''' Asks for a configuration file name for GetConfigFileNameWithPath, which reads txtFileName after
''' ShowDialog returns. An empty name means the dialog was cancelled.
''' </summary>
Friend Class frmConfigFileSelector
    Inherits System.Windows.Forms.Form

    Private Sub frmConfigFileSelector_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.VisibleChanged
        ' The default instance is reused, so every opening starts with an empty name and the focus in it.
        If Me.Visible Then
            txtFileName.Text = ""
            Me.ActiveControl = txtFileName
        End If
    End Sub

    Private Sub frmConfigFileSelector_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Only OK hands the name on; Cancel, Escape or the close box leave it empty.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then txtFileName.Text = ""
    End Sub
End Class
