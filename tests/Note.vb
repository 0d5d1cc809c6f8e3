' La note de calcul en RTF, écrite comme par Calcul: titres, tableau des charges et images.
Public Class Note
    <Fact>
    Public Sub La_note_tient_ses_titres_le_tableau_des_charges_et_les_deux_images()
        Modele.Poser(2, 1)
        Dim texte = Modele.Note()
        Assert.Contains("1 - Rappel des hypothèses", texte)
        Assert.Contains("2 - Vérification des dimensions", texte)
        Assert.Contains("2" & vbTab & "Exploit. Cat. A" & vbTab & "500,0" & vbTab, texte)
        ' Les deux images insérées: le croquis de la géométrie et le plan de la semelle.
        Assert.Equal(2, Regex.Matches(texte, "\[image\]").Count)
    End Sub

    <Fact>
    Public Sub La_note_liste_une_classe_de_gel_seule()
        Modele.Poser(2, 1)
        Semel.XC2 = False : Semel.XF1 = True
        Assert.Contains("Classement :  XF1" & vbLf, Modele.Note())
    End Sub
End Class
