''' <summary>
''' Puts "Version " and the assembly version into the label on load.
''' </summary>
Public Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblVersion.Text = "Version " + My.Application.Info.Version.ToString
    End Sub

End Class
