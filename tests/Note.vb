' La note de calcul en RTF, écrite comme par Calcul: titres, tableau des charges et images.
Public Class Note
    <Fact>
    Public Sub La_note_tient_ses_titres_le_tableau_des_charges_et_les_deux_images()
        Modele.Poser(2, 1)
        Dim texte = Modele.Note()
        Assert.StartsWith("{\rtf1", Modele.Rtf)
        Assert.Contains("\b \ul 1 - Rappel des hypoth\u232?ses", Modele.Rtf)
        Assert.Contains("\intbl 2\cell \pard\intbl Exploit. Cat. A\cell \pard\intbl 500,0\cell", Modele.Rtf)
        Assert.Equal(2, Regex.Matches(Modele.Rtf, "\{\\pict\\pngblip").Count)
        Assert.Contains("2 - Vérification des dimensions", texte)
    End Sub
End Class
