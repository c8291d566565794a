' Application-level event handlers. When a further launch raises StartupNextInstance, the existing
' frmScada window is brought forward.
Namespace My

	Partial Friend Class MyApplication

		Private Sub MyApplication_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
			On Error GoTo L0
			Exit Sub
L0:
			Resume Next
		End Sub

		Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
			' A minimized window is restored as maximized, not to its earlier size, and made
			' visible before activation.
			If My.Forms.frmScada.WindowState = FormWindowState.Minimized Then
				My.Forms.frmScada.WindowState = FormWindowState.Maximized
				My.Forms.frmScada.Visible = True
				My.Forms.frmScada.Activate()
			Else
				My.Forms.frmScada.Activate()
			End If
		End Sub
	End Class
End Namespace
