<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Le programme travaille dans le dossier courant: chaque test part d'un dossier vide.
Public Module Dossier
    Public Function Vide() As String
        Dim chemin = Path.Combine(Path.GetTempPath(), "semelle_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(chemin)
        Directory.SetCurrentDirectory(chemin)
        Return chemin
    End Function

    ''' <summary>Démarrage du programme dans un dossier vide, Aide.zip fait par la compilation posé
    ''' à côté comme au premier démarrage.</summary>
    Public Function Demarrer() As frmSemelle
        Dim chemin = Vide()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Aide.zip"), Path.Combine(chemin, "Aide.zip"))
        Dim f As New frmSemelle
        f.Show()
        Application.DoEvents()
        Return f
    End Function
End Module

''' <summary>Répond comme l'utilisateur à chaque boîte de message qui s'ouvre, jusqu'à Dispose; garde
''' leurs titres.</summary>
Public Class Reponse
    Implements IDisposable
    Public ReadOnly Titres As New List(Of String)
    Private ReadOnly R As DialogResult
    Private WithEvents T As New Timer With {.Interval = 100}

    Public Sub New(ByVal r As DialogResult)
        Me.R = r
        T.Start()
    End Sub

    Private Sub T_Tick(sender As Object, e As EventArgs) Handles T.Tick
        For Each f In Application.OpenForms.OfType(Of Form)().Where(Function(x) x.Modal).ToList()
            Titres.Add(f.Text)
            f.DialogResult = R
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        T.Dispose()
    End Sub
End Class

Public Class Demarrage
    <Fact>
    Public Sub Le_demarrage_cree_les_dossiers_et_le_fichier_ini_et_ouvre_les_donnees()
        Dim f = Dossier.Demarrer()
        Dim chemin = Directory.GetCurrentDirectory()
        Assert.True(Directory.Exists(Path.Combine(chemin, "Data")))
        Assert.True(Directory.Exists(Path.Combine(chemin, "Note_de_calcul")))
        Assert.True(File.Exists(Path.Combine(chemin, "cfg_SemellePieux_EC2.ini")))
        Assert.Equal(12, Directory.GetFiles(Path.Combine(chemin, "Aide"), "*.rtf").Length)
        Assert.IsType(Of frmDonnees)(f.MdiChildren(0))
        f.Dispose()
    End Sub
End Class
