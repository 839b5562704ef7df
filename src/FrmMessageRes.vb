' A simple message form that does nothing but close when its OK button is clicked.
Option Strict Off
Option Explicit On
Friend Class FrmMessageRes
	Inherits System.Windows.Forms.Form

	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		Me.Close()
	End Sub

    Private Sub FrmMessageRes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The "valider" resource is an Icon, so ToBitmap converts it into the Image the button
        ' needs.
        CmdOK.Image = CType(My.Resources.ResourceManager.GetObject("valider"), System.Drawing.Icon).ToBitmap
    End Sub
End Class
