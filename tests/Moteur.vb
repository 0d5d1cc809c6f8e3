' Le modèle posé comme le posent les formulaires (Géométrie, Charge, Matériaux, Modélisation),
' puis la note écrite comme frmSemelle l'écrit (hypothèses puis moteur de calcul).
Public Module Modele
    ''' <summary>Semelle sur nbPieux pieux (cotes en cm comme saisies), charges G et Q en kN.</summary>
    Public Sub Poser(ByVal nbPieux As Integer, ByVal methode As Integer, Optional ByVal G_My As Double = 0, Optional ByVal Q_My As Double = 0)
        Dossier.Vide()
        Directory.CreateDirectory("Note_de_calcul")
        Semel = New clsSemelle : Poto = New clsPoteau : Pieu = New clsPieu
        bet = New clsBeton : aci = New clsAcier : Aff = New clsAffaire
        Combinaisons.Clear()
        Variables_generales()
        ' Géométrie (frmGeom.Lecture)
        Semel.type = nbPieux
        If nbPieux = 1 Then
            Pieu.Øpieu = 80 / 100 : Semel.bx = 100 / 100 : Semel.by = 100 / 100 : Semel.h = 80 / 100
        Else
            Pieu.Øpieu = 60 / 100 : Pieu.pieuLx = 180 / 100 : Semel.bx = 260 / 100 : Semel.by = 100 / 100 : Semel.h = 100 / 100
        End If
        Poto.CoffragePoteau = 1 : Poto.px = 45 / 100 : Poto.py = Poto.px
        Semel.Defini = True : Pieu.Defini = True : Poto.Defini = True
        ' Charge (frmCharge.Lecture_Charge, Lecture_Combinaison): kN et kN.m lus puis divisés par 1000
        Semel.Chge.Add(New Charge With {.Num = 1, .Nature = 1, .N = 1000 / 1000, .My = G_My / 1000})
        Semel.Chge.Add(New Charge With {.Num = 2, .Nature = 2, .N = 500 / 1000, .My = Q_My / 1000})
        For Each c In {New Combinaison With {.Num = 1, .Type = 1, .Charge = 1, .Pond = 1.35},
                       New Combinaison With {.Num = 1, .Type = 1, .Charge = 2, .Pond = 1.5},
                       New Combinaison With {.Num = 1, .Type = 3, .Charge = 1, .Pond = 1},
                       New Combinaison With {.Num = 1, .Type = 3, .Charge = 2, .Pond = 1}}
            Combinaisons.Add(c)
        Next
        ' Matériaux (frmMateriaux.Lecture): C25/30, granulat 20 mm
        bet.fck = 25 : bet.dg = 0.02
        ' Modélisation (frmEnvironnement.Lecture): méthode, classe d'exposition XC2
        Semel.Methode_de_Calcul = methode
        Semel.XC2 = True : Semel.Enrobage = False
        ' Calcul (frmSemelle.Coherence_donnees)
        Aff.Combinaison_ELU_ELS()
        Poto.Verif_Flexion()
        If nbPieux = 2 Then
            If Semel.Cadre_Stmin = 0 Then Semel.Cadre_Stmin = Semel.stminConf
            If Semel.Cadre_StMax = 0 Then Semel.Cadre_StMax = Semel.stMaxConf
        End If
    End Sub

    ''' <summary>Texte de la note écrite comme par Calcul: RTF dépouillé, une tabulation après chaque
    ''' cellule de tableau, [image] pour chaque image.</summary>
    Public Function Note() As String
        Dim sw As New StringWriter
        Dim rw As New To_Rtf.RtfAnsiTextWriter(sw, New Drawing.Font(Drawing.FontFamily.GenericSerif, 12))
        Dim Verif As Boolean = True
        Aff.msg_Avertiss.Clear()
        Ecriture_Hypothese_Note_de_calcul(rw)
        Calcul_Semelle_Pieux_EC2.Calcul_Semelle_Sur_Pieux_Suivant_EC2(1, Verif, rw) ' 1 comme frmSemelle
        Assert.True(Verif)
        rw.Generate()
        Dim t = Regex.Replace(Regex.Replace(sw.ToString(), "\{\\pict[^}]*\}", "[image]"), "\\u(-?\d+)\?", Function(m) ChrW(CInt(m.Groups(1).Value) And &HFFFF))
        t = Regex.Replace(t, "\\(line|par)\b ?", vbLf)
        t = Regex.Replace(t, "\\cell\b ?", vbTab)
        Return Regex.Replace(t, "\\[a-z]+-?\d* ?|[{}]", "")
    End Function

    ''' <summary>Numéros des titres de chapitre ("N - Titre"), dans l'ordre de la note.</summary>
    Public Function Chapitres(ByVal texte As String) As List(Of Integer)
        Dim l As New List(Of Integer)
        For Each m As Match In Regex.Matches(texte, "(?m)^\s*(\d+) +- +(?=\p{L})")
            l.Add(CInt(m.Groups(1).Value))
        Next
        Return l
    End Function
End Module

Public Class Moteur
    ' Note écrite sur le modèle posé; ses titres de chapitre doivent se suivre 1, 2, 3...
    Private Shared Function Note() As String
        Dim t = Modele.Note()
        Dim c = Modele.Chapitres(t)
        Assert.Equal(Enumerable.Range(1, c.Count), c)
        Assert.True(c.Count >= 6)
        Return t
    End Function

    <Fact>
    Public Sub Un_pieu_bielle_tirant()
        ' h = 0,80: 3 cadres de 2 brins; HA10 donne 3 × 2 × 0,785 = 4,71 cm² >= 4,44 cm².
        Modele.Poser(1, 1)
        Dim t = Note()
        Assert.Contains("As = 4,44 cm²", t)
        Assert.Contains("3 cadres HA10 pour une section totale de 4,71 cm²", t)
    End Sub

    <Fact>
    Public Sub Un_pieu_bielle_tirant_semelle_etroite_equation_6_58()
        ' b = 0,60 <= H/2 = 0,625: T = ¼·(1 − 0,30/0,60)·2100 = 262,50 kN, As = 0,2625/434,8 = 6,04 cm².
        Modele.Poser(1, 1)
        Semel.bx = 0.6 : Semel.by = 0.6 : Semel.h = 1.25 : Poto.px = 0.3 : Poto.py = 0.3 : Pieu.Øpieu = 0.4
        Dim t = Note()
        Assert.Contains("T : 262,50 kN", t)
        Assert.Contains("As = 6,04 cm²", t)
    End Sub

    <Fact>
    Public Sub Un_pieu_semelle_sur_rocher_sans_passer_par_Ferraillage()
        Modele.Poser(1, 2)
        Assert.Contains("7 cadres HA8 pour une section totale de 7,04 cm²", Note())
    End Sub

    ' Cadres d'éclatement: sous G 1200 kN, HA8 atteint la section au pas où l'espacement passe sous le
    ' minimum: il est rejeté et HA10 est essayé. Sous G 3000 kN aucun diamètre ne convient: HA12, le
    ' nombre de cadres monté depuis 2 jusqu'à l'espacement maximal seulement.
    <Theory>
    <InlineData(1200, "5 cadres HA10 pour une section totale de 7,85 cm²")>
    <InlineData(3000, "il est pris 4 cadres HA12")>
    Public Sub Un_pieu_semelle_sur_rocher_cadres_d_eclatement(ByVal G_N As Double, ByVal attendu As String)
        Modele.Poser(1, 2)
        Semel.bx = 0.9 : Semel.by = 0.9
        Semel.Chge(0).N = G_N / 1000 : Semel.Chge(1).N = G_N / 2000
        Assert.Contains(attendu, Note() & String.Join(vbLf, Aff.msg_Avertiss))
    End Sub

    <Fact>
    Public Sub Un_pieu_ferraillage_minimal()
        Modele.Poser(1, 3)
        Assert.Contains("5cadres verticaux HA8", Note())
    End Sub

    <Fact>
    Public Sub Deux_pieux_bielles_et_flexion()
        Modele.Poser(2, 1)
        Dim t = Note()
        Assert.Contains("RmaxU = 1,050 MN", t)
        Assert.Contains("1 lit composé de 5 barres HA25", t)
    End Sub

    <Fact>
    Public Sub Deux_pieux_semelle_poutre_semi_rigide_plafonne_L_sur_z_a_2_90()
        ' Semelle poutre, lt = 1,85 < 3h: z = 0,9·(0,80 − 0,065 − 0,035) = 0,63, L/z = 2,94 ramené à
        ' 2,90, soit λ = (2,90 − 1)/2 = 0,95.
        Modele.Poser(2, 1)
        Semel.SemelPoutre = True : Semel.h = 0.8 : Pieu.pieuLx = 1.85
        Assert.Contains("le rapport L/z est égal à 2,90", Note())
    End Sub

    <Fact>
    Public Sub Deux_pieux_metre_compte_les_epingles_des_cadres_verticaux()
        ' HA10 (colonnes HA6 vide, HA8, HA10): 10 cadres × 4,04 + 10 × 3 épingles × 1,12 + 4 cadres
        ' à plat × 6,56 + 24 épingles transversales × 1,148 = 127,80 m (94,20 m sans les 30 épingles).
        Modele.Poser(2, 1)
        Assert.Contains("Longueur (m)" & vbTab & vbTab & "17,53" & vbTab & "127,80" & vbTab, Note())
    End Sub

    <Fact>
    Public Sub Deux_pieux_metre_compte_les_etriers_des_cadres_verticaux()
        ' Ferraillage, Armatures transversales: Étriers. HA10: 8 cadres et 8 x 1 étriers de 2,05 m,
        ' 78,78 m et 88,1 kg en tout (62,38 m et 78,0 kg sans les étriers).
        Modele.Poser(2, 1)
        Semel.by = 0.9 : Poto.px = 0.4 : Poto.py = 0.4 : Semel.Chge(0).N = 0.6 : Semel.Chge(1).N = 0.3 : Semel.PoidsPropre = True
        Semel.Cadre_Modele = 2
        Dim t = Note()
        Assert.Contains("8 x 1 étriers HA10", t)
        Assert.Contains("Longueur (m)" & vbTab & vbTab & "12,47" & vbTab & "78,78" & vbTab, t)
        Assert.Contains("Armatures – masse totale  (kg)" & vbTab & "88,1", t)
    End Sub

    <Fact>
    Public Sub Deux_pieux_recommandations_pieu_sous_1_10_MN_cadres_HA10()
        Modele.Poser(2, 2)
        Dim t = Note()
        Assert.Contains("Effort par pieu (= 1,050 MN) < 1,10 MN", t)
        Assert.Matches("\d\d cadres HA10 avec espacement initial de \d,\d\d cm complété par \d\d espacements courants de 12,00 cm", t)
    End Sub

    <Fact>
    Public Sub Deux_pieux_recommandations_hauteur_limite_basse_a_45_degres()
        ' Hutile = h − 0,065 − 0,035 et tan 45° = 1: h = 0,90 − 0,45/4 + 0,065 + 0,035 = 0,8875 m.
        Modele.Poser(2, 2)
        Semel.h = 0.85
        Assert.Contains("< 45°- hauteur limite basse de la semelle:  88,75 cm", Note())
    End Sub

    <Fact>
    Public Sub Deux_pieux_recommandations_contrainte_en_tete_de_pieu()
        ' σ = RmaxU/(Apieu·sin²αO): hp = 1,00 − 0,065 − 0,015 = 0,92 m, tan αO = 0,92/(0,90 − 0,45/4)
        ' = 1,168, sin²αO = 0,577, Apieu = π·0,60²/4 = 0,283 m², σ = 1,050/(0,283 × 0,577) = 6,43 MPa.
        Modele.Poser(2, 2)
        Assert.Contains("tête de pieu σ = 6,43 Mpa", Note())
    End Sub

    <Fact>
    Public Sub Deux_pieux_bielle_tirant_metre_sans_cadres_horizontaux()
        Modele.Poser(2, 3)
        Dim t = Note()
        Assert.Contains("As = 23,48 cm²", t)
        Assert.Contains("Quantitatif des armatures par diamètre HA", t)
    End Sub

    <Fact>
    Public Sub Deux_pieux_bielle_tirant_armatures_transversales()
        ' Chapitre 8: T = 131,2 kN sur 0,32 m, soit 9,45 cm²/ml, repris par des épingles HA10.
        Modele.Poser(2, 3)
        Assert.Contains("Soit un total de 30 épingles HA 10 avec 5 rangs de 6 épingles chacunes.", Note())
    End Sub

    <Fact>
    Public Sub Deux_pieux_poteau_flechi_bielles()
        Modele.Poser(2, 1, 150, 105)
        Assert.Contains("R max : 1,250 MN", Note())
        ' Poids propre une fois par combinaison, ici faite de G seul: 1,35 × 0,065 / 2 de plus.
        Modele.Poser(2, 1, 150, 105)
        Semel.PoidsPropre = True
        Combinaisons.RemoveAll(Function(c) c.Charge = 2)
        Assert.Contains("R max : 0,831 MN", Note())
    End Sub

    <Fact>
    Public Sub Deux_pieux_semelle_trop_mince_noeud_sous_poteau_non_satisfaisant()
        ' h = 0,50: la facette S0 n'a pas de profondeur possible (racine d'un nombre négatif).
        Modele.Poser(2, 1)
        Semel.h = 0.5
        Using New Reponse(DialogResult.Yes)
            Assert.Contains("σRd2 = NaN MPa > σRdmax = 15,00 MPa (taux de compression maximum autorisé) -- Non Satisfaisant", Note())
        End Using
        ' Poteau fléchi: l'avertissement est donné; Non arrête le calcul.
        Modele.Poser(2, 1, 150, 105)
        Semel.h = 0.5
        Dim Verif As Boolean = True
        Aff.msg_Avertiss.Clear()
        Using New Reponse(DialogResult.No)
            Calcul_Semelle_Pieux_EC2.Calcul_Semelle_Sur_Pieux_Suivant_EC2(1, Verif, New To_Rtf.RtfAnsiTextWriter(New StringWriter, New Drawing.Font(Drawing.FontFamily.GenericSerif, 12)))
        End Using
        Assert.False(Verif)
        Assert.StartsWith("Bielle droite sous poteau", Aff.msg_Avertiss(0))
    End Sub

    <Fact>
    Public Sub Deux_pieux_poteau_flechi_recommandations()
        Modele.Poser(2, 2, 150, 105)
        Assert.Contains("Effort par pieu (= 1,250 MN) > 1,10 MN", Note())
    End Sub

    <Fact>
    Public Sub Deux_pieux_armatures_inferieures_au_dela_de_100_cm2()
        Modele.Poser(2, 2)
        Pieu.Øpieu = 1.2 : Pieu.pieuLx = 3.6 : Poto.px = 1.0 : Poto.py = 1.0
        Semel.bx = 5.0 : Semel.by = 1.6 : Semel.h = 1.7
        Semel.Chge(0).N = 4.5 : Semel.Chge(1).N = 2.0
        Dim t = Note()
        Assert.Matches("As = 1\d\d,\d\d cm²", t)
        Assert.Contains("1 lit composé de 15 barres HA32", t)
    End Sub
End Class
