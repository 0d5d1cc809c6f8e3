' Le dessin de coffrage et ferraillage d'une semelle calculée, tracé sur une image comme à l'écran.
Public Class Dessin
    ''' <summary>Modèle posé comme par les formulaires (cotes en m, charges en MN), puis calcul comme Calcul.</summary>
    Private Sub Calculer(ByVal nbPieux As Integer, ByVal methode As Integer, ByVal modele As Integer)
        Dossier.Vide()
        Directory.CreateDirectory("Note_de_calcul")
        Semel = New clsSemelle : Poto = New clsPoteau : Pieu = New clsPieu
        bet = New clsBeton : aci = New clsAcier : Aff = New clsAffaire
        Combinaisons.Clear()
        Variables_generales()
        Semel.type = nbPieux
        If nbPieux = 1 Then
            Pieu.Øpieu = 0.8 : Semel.bx = 1.0 : Semel.by = 1.0 : Semel.h = 0.8
        Else
            Pieu.Øpieu = 0.6 : Pieu.pieuLx = 1.8 : Semel.bx = 2.6 : Semel.by = 1.0 : Semel.h = 1.0
        End If
        Poto.CoffragePoteau = 1 : Poto.px = 0.4 : Poto.py = 0.4
        Semel.Defini = True : Pieu.Defini = True : Poto.Defini = True
        Semel.Chge.Add(New Charge With {.Num = 1, .Nature = 1, .N = 1.0})
        Semel.Chge.Add(New Charge With {.Num = 2, .Nature = 2, .N = 0.5})
        For Each c In {New Combinaison With {.Num = 1, .Type = 1, .Charge = 1, .Pond = 1.35},
                       New Combinaison With {.Num = 1, .Type = 1, .Charge = 2, .Pond = 1.5},
                       New Combinaison With {.Num = 1, .Type = 3, .Charge = 1, .Pond = 1},
                       New Combinaison With {.Num = 1, .Type = 3, .Charge = 2, .Pond = 1}}
            Combinaisons.Add(c)
        Next
        bet.fck = 25 : bet.dg = 0.02
        Semel.Methode_de_Calcul = methode
        Semel.Modele_Arma_1pieu = modele
        Semel.XC2 = True
        Aff.Combinaison_ELU_ELS()
        Poto.Verif_Flexion()
        If nbPieux = 2 Then Semel.Cadre_Stmin = Semel.stminConf : Semel.Cadre_StMax = Semel.stMaxConf
        Dim rw As New To_Rtf.RtfAnsiTextWriter(New StringWriter, New Drawing.Font(Drawing.FontFamily.GenericSerif, 12))
        Dim Verif As Boolean = True
        Ecriture_Hypothese_Note_de_calcul(rw)
        Calcul_Semelle_Pieux_EC2.Calcul_Semelle_Sur_Pieux_Suivant_EC2(0, Verif, rw)
        Assert.True(Verif)
    End Sub

    ' 1 pieu, méthode 2, modèle 3 (deux demi-paniers): le moteur ne dimensionne pas LitInf, LitInf_Y
    ' ni LitSup, que lisait Armatures_Coupe_1Pieu_2demiPanier. 2 pieux, méthode 1: le cas courant.
    <Theory>
    <InlineData(1, 2, 3)>
    <InlineData(2, 1, 4)>
    Public Sub Le_dessin_d_une_semelle_calculee_se_trace_sur_une_image(ByVal nbPieux As Integer, ByVal methode As Integer, ByVal modele As Integer)
        Calculer(nbPieux, methode, modele)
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
End Class
