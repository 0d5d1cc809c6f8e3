' Réactions des pieux et classe de flexion du poteau, sur le modèle à 2 pieux que posent les
' formulaires (Modele.Poser, méthode 1), avec un vent W (0,44 MN et le moment My_W) en plus.
Public Class Effort_Pieu

    ' Combinaisons saisies: ELU 1 = 1,35 G + 1,5 Q, ELU 2 = 1,35 G + 1,5 W, ELS 3 = G + Q.
    Private Shared Sub Modele_Vent(ByVal My_W As Double)
        Modele.Poser(2, 1)
        Semel.Chge.Add(New Charge With {.Num = 3, .N = 0.44, .My = My_W, .Nature = 11})
        Combinaisons.Clear()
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
    End Sub

    <Fact>
    Public Sub La_reaction_maximale_vient_de_Rb_de_la_seconde_combinaison()
        ' ELU 1: Ra = Rb = 2,1 / 2 = 1,050 MN. ELU 2: N = 2,01 MN, My = 0,1275 MN.m, donc
        ' Ra = 1,005 - 0,071 = 0,934 MN et Rb = 1,005 + 0,071 = 1,076 MN, le maximum.
        Modele_Vent(0.085)
        Assert.Contains("RmaxU = 1,076 MN", Modele.Note())
    End Sub

    <Fact>
    Public Sub La_classe_de_flexion_compare_l_excentricite_au_sixieme_du_poteau()
        ' e = 0,1275 / 2,01 = 0,063 m <= 0,45 / 6 = 0,075 m: base entièrement comprimée.
        Modele_Vent(0.085)
        Assert.Equal(1, Poto.FlexionX)
        Assert.Equal(0, Poto.FlexionY)
        ' Un moment négatif compte par sa valeur: e = 0,45 / 2,01 = 0,22 m > 0,075 m.
        Modele_Vent(-0.3)
        Assert.Equal(2, Poto.FlexionX)
    End Sub
End Class
