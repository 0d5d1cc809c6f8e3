' Fichier > Enregistrer sous puis Fichier > Ouvrir, comme frmSemelle les enchaîne.
Public Class Fichiers

    <Fact>
    Public Sub Enregistrer_sous_un_autre_dossier_puis_ouvrir_rend_le_modele()
        Modele.Poser(2, 1)
        Dim chemin = Directory.GetCurrentDirectory()
        Directory.CreateDirectory(Path.Combine(chemin, "Autre"))
        ' Chemin tel que le donne la boîte de dialogue de Mono, avec des '/'.
        Aff.FileName = chemin & "/Autre/Projet 1.txt"
        SerializeData()

        ' Ouvrir: objets remis à neuf, puis Lecture_chaine et DeSerializeData.
        Semel = New clsSemelle : Pieu = New clsPieu : Aff = New clsAffaire
        Combinaisons.Clear()
        Aff.FileName = chemin & "/Autre/Projet 1.txt"
        Dim T1 As String = Aff.FileName, T2 As String = String.Empty
        frmSemelle.Lecture_chaine(T1, T2, True)
        Assert.Equal("Projet 1.txt", T1)
        Dim vrf As Boolean = True
        DeSerializeData(T2, vrf)

        Assert.True(Semel.Defini)
        Assert.Equal(2, Semel.type)
        Assert.Equal(2.6, Semel.bx)
        Assert.Equal(1.8, Pieu.pieuLx)
        Assert.Equal(2, Semel.Chge.Count)
        Assert.Equal(0.5, Semel.Chge(1).N)
        Assert.Equal(4, Combinaisons.Count)
        Assert.Equal(1.5, Combinaisons(1).Pond)
        Assert.Equal(Path.Combine(chemin, "Data"), Aff.msgData.Replace("\", "/"))
    End Sub

    <Fact>
    Public Sub Ouvrir_un_index_illisible_ne_charge_rien()
        Dim chemin = Dossier.Vide()
        Aff.FileName = chemin & "/absent.txt"
        Dim vrf As Boolean = True
        Using New Reponse(DialogResult.OK)
            DeSerializeData(chemin & "/", vrf)
        End Using
        Assert.False(vrf)
    End Sub

    <Fact>
    Public Sub Nouveau_apres_un_calcul_redessine_les_donnees()
        Modele.Poser(2, 1)
        Dim f = Dossier.Demarrer()
        ' Après un calcul, la fenêtre active est le dessin.
        Dim d As New frmDessin With {.MdiParent = f}
        d.Show()
        f.NewToolStripMenuItem.PerformClick()
        ' Le dessin de l'ancien projet est fermé: il se redessinerait à partir de listes vides.
        Assert.True(d.IsDisposed)
        Assert.False(Semel.Defini)
        Assert.Equal(0, Semel.Chge.Count)
        f.Dispose()
    End Sub
End Class
