' Réactions des pieux et classe de flexion du poteau, sur le modèle que posent les formulaires:
' semelle 260 x 100 x 100 cm sur 2 pieux Ø60 à 180 cm, poteau 40 x 40, fck 25, S500, méthode 1.
Public Class Effort_Pieu

    ' Charges G (1,0 MN), Q (0,5 MN) et W (0,44 MN avec le moment My_W), combinaisons saisies:
    ' ELU 1 = 1,35 G + 1,5 Q, ELU 2 = 1,35 G + 1,5 W, ELS 3 = G + Q.
    Private Shared Sub Modele(ByVal My_W As Double)
        Dossier.Vide()
        ' Fichiers d'image que le calcul efface après les avoir écrits.
        File.WriteAllText("test1.bmp", "") : File.WriteAllText("test2.bmp", "")
        Semel = New clsSemelle : Poto = New clsPoteau : Pieu = New clsPieu : Barrette = New clsBarrette
        Combinaisons = New List(Of Combinaison) : bet = New clsBeton : aci = New clsAcier : Aff = New clsAffaire
        Variables_generales()
        Semel.type = 2 : Semel.bx = 2.6 : Semel.by = 1.0 : Semel.h = 1.0 : Semel.Defini = True
        Pieu.Øpieu = 0.6 : Pieu.pieuLx = 1.8 : Pieu.Defini = True
        Poto.px = 0.4 : Poto.py = 0.4 : Poto.Defini = True
        Semel.Methode_de_Calcul = 1
        Semel.Chge.Add(New Charge With {.Num = 1, .N = 1.0, .Nature = 1})
        Semel.Chge.Add(New Charge With {.Num = 2, .N = 0.5, .Nature = 2})
        Semel.Chge.Add(New Charge With {.Num = 3, .N = 0.44, .My = My_W, .Nature = 11})
        For Each c In {New Combinaison With {.Num = 1, .Charge = 1, .Pond = 1.35, .Type = 1},
                       New Combinaison With {.Num = 1, .Charge = 2, .Pond = 1.5, .Type = 1},
                       New Combinaison With {.Num = 2, .Charge = 1, .Pond = 1.35, .Type = 1},
                       New Combinaison With {.Num = 2, .Charge = 3, .Pond = 1.5, .Type = 1},
                       New Combinaison With {.Num = 3, .Charge = 1, .Pond = 1.0, .Type = 3},
                       New Combinaison With {.Num = 3, .Charge = 2, .Pond = 1.0, .Type = 3}}
            Combinaisons.Add(c)
        Next
        ' Ce que fait Coherence_donnees avant le calcul.
        Aff.Combinaison_ELU_ELS()
        Poto.Verif_Flexion()
        Semel.Cadre_Stmin = Semel.stminConf : Semel.Cadre_StMax = Semel.stMaxConf
    End Sub

    <Fact>
    Public Sub La_reaction_maximale_vient_de_Rb_de_la_seconde_combinaison()
        ' ELU 1: Ra = Rb = 2,1 / 2 = 1,050 MN. ELU 2: N = 2,01 MN, My = 0,1275 MN.m, donc
        ' Ra = 1,005 - 0,071 = 0,934 MN et Rb = 1,005 + 0,071 = 1,076 MN, le maximum.
        Modele(0.085)
        Dim sw As New StringWriter
        Dim rw As New To_Rtf.RtfAnsiTextWriter(sw, New Drawing.Font(Drawing.FontFamily.GenericSerif, 12))
        Dim Verif As Boolean = True
        Aff.msg_Avertiss.Clear()
        Ecriture_Hypothese_Note_de_calcul(rw)
        Calcul_Semelle_Pieux_EC2.Calcul_Semelle_Sur_Pieux_Suivant_EC2(0, Verif, rw)
        rw.Generate()
        Assert.True(Verif)
        Assert.Contains("RmaxU = " & (1.076).ToString("#0.000") & " MN", sw.ToString())
    End Sub

    <Fact>
    Public Sub La_classe_de_flexion_compare_l_excentricite_au_sixieme_du_poteau()
        ' e = 0,1275 / 2,01 = 0,063 m <= 0,40 / 6 = 0,067 m: base entièrement comprimée.
        Modele(0.085)
        Assert.Equal(1, Poto.FlexionX)
        Assert.Equal(0, Poto.FlexionY)
        ' Un moment négatif compte par sa valeur: e = 0,45 / 2,01 = 0,22 m > 0,067 m.
        Modele(-0.3)
        Assert.Equal(2, Poto.FlexionX)
    End Sub
End Class
