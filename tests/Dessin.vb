' Le dessin de coffrage et ferraillage d'une semelle calculée, tracé sur une image comme à l'écran.
Public Class Dessin
    ' 1 pieu, méthode 2, modèle 3 (deux demi-paniers): le moteur ne dimensionne pas LitInf, LitInf_Y
    ' ni LitSup, que lisait Armatures_Coupe_1Pieu_2demiPanier. 2 pieux, méthode 1: le cas courant;
    ' sous G 2000 kN, 6 cadres horizontaux portent 3 rangs d'épingles, un rang sur deux.
    <Theory>
    <InlineData(1, 2, 1000)>
    <InlineData(2, 1, 1000)>
    <InlineData(2, 1, 2000)>
    Public Sub Le_dessin_d_une_semelle_calculee_se_trace_sur_une_image(ByVal nbPieux As Integer, ByVal methode As Integer, ByVal G_N As Double)
        Modele.Poser(nbPieux, methode)
        Semel.Chge(0).N = G_N / 1000 : Semel.Chge(1).N = G_N / 2000
        Semel.Modele_Arma_1pieu = 3 'lu pour 1 pieu seulement
        Modele.Note()
        Using bmp As New Drawing.Bitmap(1250, 890), g = Drawing.Graphics.FromImage(bmp)
            g.Clear(Drawing.Color.White)
            Affichage_Coffrage_Ferraillage.Affichage_Coffrage_Ferraillage_Semelle(g, 1, 1250, 890, True)
            Dim noirs As Integer
            For x = 0 To bmp.Width - 1 Step 5
                For y = 0 To bmp.Height - 1 Step 5
                    If bmp.GetPixel(x, y).R < 128 Then noirs += 1
                Next
            Next
            Assert.True(noirs > 100)
        End Using
    End Sub

    ' La vue des données (frmDonnees) place la semelle au-dessus de l'amorce des pieux: avec 1 m
    ' d'amorce, les pieux s'arrêtent dans la marge du bas au lieu de sortir de l'image.
    <Fact>
    Public Sub La_vue_des_donnees_montre_les_pieux_avec_leur_amorce()
        Modele.Poser(2, 1)
        Pieu.amorce = 1.0
        Dim profondeur = 0.3 + Poto.amorce + Semel.h + Pieu.amorce + 0.3
        Using bmp As New Drawing.Bitmap(900, 400), g = Drawing.Graphics.FromImage(bmp), d As New frmDonnees
            d.Affichage_Dessin_Geometrie(g, 1, 900, 400, 400 * 0.8 / profondeur, profondeur)
            For x = 0 To 599
                For y = 370 To 399
                    Assert.True(bmp.GetPixel(x, y).R > 100, "trait en " & x & ", " & y)
                Next
            Next
        End Using
    End Sub
End Class
