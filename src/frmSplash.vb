Public Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblVersion.Text = "Version " + My.Application.Info.Version.ToString
        LblCopyright.Text = "2004 - " + Date.Now.Year.ToString()
    End Sub

    Private Sub Fermeture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click, MyBase.Click, LblTitre.Click, LblVersion.Click, LblCopyright.Click
        Me.Close()
    End Sub

End Class
