' About dialog: the constructor shows the admin picture box only when the global admin flag is
' set, adds the provider id to the caption, and appends the runtime version; the picture boxes
' open a debug dialog or resize the tab window.
Imports Melralin.Solutions.globals
Public Class About

	Private Sub pbAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAdmin.Click
		Dim frmDebug As New AdminDebug
		frmDebug.ShowDialog()
		' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
		' explicitly.
		frmDebug.Dispose()
	End Sub


	Private Sub pbResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbResize.Click
		' The tab window ends up 4 pixels smaller than the MDI client area in each dimension.
		swglobals.gMdiTabWindow.Height = swglobals.gMdiClientWindowHandle.Height - 4
		swglobals.gMdiTabWindow.Width = swglobals.gMdiClientWindowHandle.Width - 4
	End Sub

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		If gbAdmin = True Then
			pbAdmin.Visible = True
		Else
			pbAdmin.Visible = False
		End If

		lblVersion.Text = "ChiroWrite 3.0.0.0"
		lblServicePack.Text = ""

		Me.Text = Me.Text + " (" + gWebServiceProviderId.ToString() + ")"
		lblFramework.Text = lblFramework.Text + " " + Environment.Version.ToString()

	End Sub

End Class
