Option Strict Off
Option Explicit On
''' <summary>
''' Splash form that closes itself on the first tick of its wait timer.
''' </summary>
Friend Class frmSplash
    Inherits System.Windows.Forms.Form
	Private Sub tmrWait_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrWait.Tick
		' Stop the timer first so this handler does not run again.
		tmrWait.Enabled = False
		Me.Close()
	End Sub
End Class
