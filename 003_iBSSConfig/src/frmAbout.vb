Option Strict Off
Option Explicit On
''' <summary>
''' Help > About: the program's name and version and the installed patch level.
''' </summary>
Friend Class frmAbout
    Inherits System.Windows.Forms.Form

    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = APPLICATION_NAME
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString()
        ' With the registry key missing, the box shows no patch level.
        lblPatchLevel.Text = "Patch level " & GetPatchLevelFromRegistry()
    End Sub
End Class
