Public Class frmAide

    ' Affiche la page Aff.FichierAide du dossier Aide, fixée par le bouton d'aide avant Show.
    Private Sub frmAide_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Page As String = System.IO.Directory.GetCurrentDirectory().ToString + "\Aide\" + General.Aff.FichierAide.ToString + ".rtf"
        Try
            RtbAide.LoadFile(Page, RichTextBoxStreamType.RichText)
        Catch ex As Exception
            MessageBox.Show("Page d'aide introuvable : " + Page, "Aide", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        End Try
    End Sub

End Class
