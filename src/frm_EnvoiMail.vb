Option Strict Off
Option Explicit On
Friend Class frm_EnvoiMail
    Inherits System.Windows.Forms.Form

    ' FrmImprimer shows this same window at each send: Close only hides a window shown by ShowDialog.
    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        ' ValidationEnvoiMessage is set before Close, so it already holds the choice when
        ' ShowDialog returns to the code that showed this window.
        ValidationEnvoiMessage = True
        Me.Close()
    End Sub

    Private Sub CmdAnnuler_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnuler.Click
        ValidationEnvoiMessage = False
        Me.Close()
    End Sub

    Private Sub frm_EnvoiMail_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The resources hold these images as icons, and Button.Image needs an Image, hence
        ' ToBitmap.
        CmdOK.Image = CType(My.Resources.ResourceManager.GetObject("valider"), System.Drawing.Icon).ToBitmap
        CmdAnnuler.Image = CType(My.Resources.ResourceManager.GetObject("annuler"), System.Drawing.Icon).ToBitmap
    End Sub
End Class
