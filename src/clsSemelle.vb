Imports System.Xml.Serialization

''' <summary>
''' This class is marked for binary serialization and is also written with XmlSerializer. Only
''' public read/write members without XmlIgnore reach the XML form.
''' </summary>
<Serializable()> Public Class clsSemelle
    Private _bx, _by, _h As Double 'dimensions de la semelle (m)
    Private _Traction As Boolean = False ' indique si la semelle est en traction
    Property Defini As Boolean = False ' defini si la semelle a été définie
    Property Nom As String = "S1" 'nom de la semelle
    Property NbSemel As Integer = 1 'nombre de semelle de même type ayant les mêmes réactions au poteau
    Property type As Integer = 1 '1 force ; 2 sur 1 pieu ; 3 sur 1 barrette ; 4 filante
    Property bx() As Double 'dimension de la semelle suivant X (m)
        Get
            Return _bx
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then Throw New ArgumentException("La valeur de la dimension de la semelle suivant X n'est pas numérique.")
            ' Zero is accepted; only negative values are rejected.
            If value < 0 Then Throw New ArgumentException("La valeur de la dimension de la semelle suivant X doit être positive.")
            _bx = value
        End Set
    End Property
    Property by() As Double 'dimension de la semelle suivant Y (m)
        Get
            Return _by
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then Throw New ArgumentException("La valeur de la dimension de la semelle suivant Y n'est pas numérique.")
            If value < 0 Then Throw New ArgumentException("La valeur de la dimension de la semelle suivant Y doit être positive.")
            _by = value
        End Set
    End Property
    Property h() As Double 'hauteur de la semelle (m)
        Get
            Return _h
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then Throw New ArgumentException("La valeur de la hauteur de la semelle n'est pas numérique.")
            If value < 0 Then Throw New ArgumentException("La valeur de la hauteur de la semelle doit être positive.")
            _h = value
        End Set
    End Property
    Property Tolerance_implantationEN1536 As Boolean = False 'tolerance d'implantation du pieu/barrette
    Property Tolerance_implantationEN12699 As Boolean = False 'tolerance d'implantation du pieu/barrette foré à la tarière (EN12699)
    Property debordPieu As Double = 0.1 'débord de semelle par rapport au pieu en m
    Property debordPoteau As Double = 0.15 'débord de semelle par rapport au poteau en m
    Property enrLat As Double = 0.02 'enrobage lateral par rapport au pieu/barrette en m
    Property enrInf As Double = 0.02 'enrobage sous armatures en m
    Property enrSup As Double = 0.02 'enrobage sur chaperons en m
    Property enrminLatSup As Double = 0.03 'enrobage lateral minimum par rapport au pieu/barrette en m (EC2 §4.4.1.1)
    Property enrminInf As Double = 0.065 'enrobage sous armatures en m
    Property Enrobage As Boolean = False 'indique si les enrobages sont imposés (True) ou calculés (False)
    Property XC1 As Boolean = False 'enrobage si aggressivité X
    Property XC2 As Boolean = False
    Property XC3 As Boolean = False
    Property XC4 As Boolean = False
    Property XD1 As Boolean = False
    Property XD2 As Boolean = False
    Property XD3 As Boolean = False
    Property XS1 As Boolean = False
    Property XS2 As Boolean = False
    Property XS3 As Boolean = False
    Property XF1 As Boolean = False
    Property XF2 As Boolean = False
    Property XF3 As Boolean = False
    Property XF4 As Boolean = False
    Property XA1 As Boolean = False
    Property XA2 As Boolean = False
    Property XA3 As Boolean = False
    ''' <summary>
    ''' This is fixed at 0.01 m and cannot be changed from outside the class.
    ''' </summary>
    ReadOnly Property ΔCdev As Double = 0.01 'valeur prise en compte pour le calcul de l'enrobage minimum pour prise en compte d'une classe structurale réduite
    Property Wmax As Double = 0.0004 'ouverture des fissures maximum en m selon EC2 § 7.3.1
    Property BetonProprete As Boolean = False 'definit si un béton de propreté est prévu
    Property FaceCoffree As Boolean = True 'défini si une face de la semelle est coffrée ou non (True : coffrée ; False : non coffrée)
    Property Modele_Arma_1pieu As Integer = 4 'modele de ferraillage des semelles sur 1 pieu quand les charges sont définies (1 semelle : 1 poteau)
    Property Modele_Ferraillage_1pieu As Integer = 1 '2 : ferraillage lié et avalaisé ; 1 : ferraillage lié et rectiligne
    Property nepingleX As Integer = 1 'nombre de pingle suivant x pour ferraillage d'angle des semelles
    Property nepingleY As Integer = 1
    Property stMaxCadreEclat As Double = 0.3 'espacement max entre cadre d'éclatement en mode de calcul simplifié
    Property stminCadreEclat As Double = 0.1 'espacement min entre cadre d'éclatement en mode de calcul simplifié
    Property Cadre_StMax As Double = 0 '(m) espacement longitudinal maximum entre cadres d'effort tranchant en m
    Property Cadre_Stmin As Double = 0 '(m) espacement longitudinal minimum entre cadres d'effort tranchant en m
    Property Cadre_Modele As Integer = 1 'type de ferraillage transversal 1 : cadre à 135°, 2 : cadre à 90°, 3 : 2 epingles à 135°
    Property CadreHA_ØProj As Double = 0 'diamètre de projet du cadre d'effort tranchant en m
    Property HA_L_ØProj As Double = 0 'diamètre de projet des longitudinaux en m
    Property Type_Acier As Integer = 2 '1 : acier S220 ; 2 : acier S500
    ''' <summary>
    ''' Members marked XmlIgnore are not written by XmlSerializer. After an XML reload these lists
    ''' hold only their fresh empty defaults.
    ''' </summary>
    <XmlIgnore()> Property LitInf As List(Of Ferraillage_HA) = New List(Of Ferraillage_HA)
    <XmlIgnore()> Property LitInf_Y As List(Of Ferraillage_HA) = New List(Of Ferraillage_HA)
    <XmlIgnore()> Property LitSup As List(Of Ferraillage_HA) = New List(Of Ferraillage_HA)
    <XmlIgnore()> Property LitSup_Y As List(Of Ferraillage_HA) = New List(Of Ferraillage_HA)
    <XmlIgnore()> Property CadreHA As Ferraillage_HA_Tranchant = New Ferraillage_HA_Tranchant
    <XmlIgnore()> Property CadreHA_H As Ferraillage_HA_Tranchant = New Ferraillage_HA_Tranchant
    <XmlIgnore()> Property SecondaireTransHA As Ferraillage_HA_Tranchant = New Ferraillage_HA_Tranchant
    <XmlIgnore()> Property RenfortVertHA As Ferraillage_HA = New Ferraillage_HA
    <XmlIgnore()> Property Ha_Construct As Ferraillage_HA = New Ferraillage_HA
    Property stMaxConf As Double = 0.45 'espacement max entre armatures de flexion et de peau
    Property stminConf As Double = 0.1 'espacement min entre armatures de flexion et de peau
    Property EspMax As Double = 0.3 'espacement max entre cadres d'éclatement
    Property Espmin As Double = 0.1 'espacement min entre cadres d'éclatement
    Property EspMaxSecondaire As Double  'espacement max entre cadres secondaires
    Property EspminSecondaire As Double 'espacement min entre cadres secondaires
    Property Ancrage As Integer = 1 '1 Zone courante, 2 Zone de moment maximum ;3 : liaison rotule
    Property AncragePieu As Boolean = False 'True si semelle directe dont les armatures sont ancrées dans chaque pieu
    ''' <summary>
    ''' Each load is written as a "Chge" element inside a "Chge" array element. This is the one load
    ''' list that survives XML save and load.
    ''' </summary>
    <XmlArray(ElementName:="Chge")> <XmlArrayItem("Chge", GetType(Charge))> Property Chge As List(Of Charge) = New List(Of Charge) 'charges sur la semelle
    Property PoidsPropre As Boolean = False 'prise en compte du poids propre pour la semelle
    ''' <summary>
    ''' This is not persisted, so Verification_traction_Pieu must run again after loading before the
    ''' flag can be relied on.
    ''' </summary>
    <XmlIgnore()> Property Traction() As Boolean
        Get
            Return _Traction
        End Get
        Set(ByVal value As Boolean)
            _Traction = value
        End Set
    End Property
    Property Methode_de_Calcul As Integer = 0 '0 : charges de calcul ; 1 : selon EC2 annexe LL.106 (linéaire sur le périmêtre) ; 2 : selon Faisceau de bielles et tirants
    Property ConfinementNoeud As Boolean = False 'True si on tient en compte le confinement du noeud de béton dans la verification de la résistance du noeud sur le poteau
    Property Traction_659 As Integer = 1 '1=h/2; 2=semelle ^ sur pieu; 3=barêm(d/4)
    Property SemelPoutre As Boolean = False 'True si semelle poutre (b>4.h)
    Property CalculRepriseTepingle As Boolean = False 'Semelle avec reprise entre les tepingles
    ''' <summary>
    ''' This sets _Traction to True when any quasi-permanent or characteristic combination gives a
    ''' negative reaction. N and H are in tonnes and moments in m.t.
    ''' </summary>
    Sub Verification_traction_Pieu()
        'vérifie si la semelle est en traction
        Dim N_QPerm() As Double 'charge N (en tonnes) quasi-permanente pour chaque pieu/barrette
        Dim Mx_QPerm() As Double 'moment X (en m.t) quasi-permanente pour chaque pieu/barrette
        Dim My_QPerm() As Double 'moment Y (en m.t) quasi-permanente pour chaque pieu/barrette
        Dim Hx_QPerm() As Double 'tranchant X (en tonnes) quasi-permanente pour chaque pieu/barrette
        Dim Hy_QPerm() As Double 'tranchant Y (en tonnes) quasi-permanente pour chaque pieu/barrette
        Dim N_ELS() As Double 'charge N (en tonnes) ELS caracteristique pour chaque pieu/barrette
        Dim Mx_ELS() As Double 'moment X (en m.t) ELS caracteristique pour chaque pieu/barrette
        Dim My_ELS() As Double 'moment Y (en m.t) ELS caracteristique pour chaque pieu/barrette
        Dim Hx_ELS() As Double 'tranchant X (en tonnes) ELS caracteristique pour chaque pieu/barrette
        Dim Hy_ELS() As Double 'tranchant Y (en tonnes) ELS caracteristique pour chaque pieu/barrette

        For Each combi As Combinaison In General.Combinaisons
            Dim indice As Integer = combi.Num
            ' Each ReDim Preserve resizes the arrays to the current Num, so combinations must
            ' arrive in ascending Num order. A smaller Num would shrink the arrays and drop the
            ' totals already stored above it. Index 0 is never read.
            ReDim Preserve N_QPerm(indice), Mx_QPerm(indice), My_QPerm(indice), Hx_QPerm(indice), Hy_QPerm(indice), N_ELS(indice), Mx_ELS(indice), My_ELS(indice), Hx_ELS(indice), Hy_ELS(indice)
            ' The loads are read from General.Semel, not from this instance, while the result is
            ' stored in this instance's _Traction.
            For Each Ch As Charge In General.Semel.Chge
                ' Type 1 is summed as quasi-permanent and type 3 as characteristic. Combinations
                ' of any other type add nothing.
                If combi.Charge = Ch.Num And combi.Type = 1 Then
                    N_QPerm(indice) += Ch.N * combi.Pond
                    Mx_QPerm(indice) += Ch.Mx * combi.Pond
                    My_QPerm(indice) += Ch.My * combi.Pond
                    Hx_QPerm(indice) += Ch.Hx * combi.Pond
                    Hy_QPerm(indice) += Ch.Hy * combi.Pond
                End If
                If combi.Charge = Ch.Num And combi.Type = 3 Then
                    N_ELS(indice) += Ch.N * combi.Pond
                    Mx_ELS(indice) += Ch.Mx * combi.Pond
                    My_ELS(indice) += Ch.My * combi.Pond
                    Hx_ELS(indice) += Ch.Hx * combi.Pond
                    Hy_ELS(indice) += Ch.Hy * combi.Pond
                End If
            Next
        Next
        With General.Semel
            'mini pour G
            _Traction = False
            Dim MinQPerm, MaxQperm As Double
            ' If General.Combinaisons is empty, the arrays are never allocated and UBound raises
            ' an error here.
            For i = 1 To UBound(N_QPerm)
                Select Case .type
                    Case 2
                        ' These are two reactions spaced pieuLx apart: N/2 ± My/L ± Hx·h/L. For
                        ' example, N=100 t, My=20 m.t, Hx=5 t, h=1 m and pieuLx=2 m give 50 − 10 −
                        ' 2.5 = 37.5 t and 50 + 10 + 2.5 = 62.5 t.
                        MinQPerm = N_QPerm(i) / 2 - My_QPerm(i) / General.Pieu.pieuLx - Hx_QPerm(i) * .h / General.Pieu.pieuLx
                        MaxQperm = N_QPerm(i) / 2 + My_QPerm(i) / General.Pieu.pieuLx + Hx_QPerm(i) * .h / General.Pieu.pieuLx
                    Case 3
                        ' This uses the same split as type 2, with Bar_L as the lever arm.
                        MinQPerm = N_QPerm(i) / 2 - My_QPerm(i) / General.Barrette.Bar_L - Hx_QPerm(i) * .h / General.Barrette.Bar_L
                        MaxQperm = N_QPerm(i) / 2 + My_QPerm(i) / General.Barrette.Bar_L + Hx_QPerm(i) * .h / General.Barrette.Bar_L
                    ' For any type other than 2 or 3, no case sets the bounds. They stay at 0 and
                    ' tension is never reported.
                    Case 4
                End Select
                ' Both bounds are tested because a negative moment or shear makes the "Max"
                ' expression the smaller one.
                If MinQPerm < 0 Or MaxQperm < 0 Then
                    _Traction = True
                    ' Checking stops at the first reaction found in tension, so the remaining
                    ' combinations are not examined.
                    Exit Sub
                End If
            Next
            'mini pour Q parcontre pas besoin car juste un coef multiplicateur
            For i = 1 To UBound(N_ELS)
                ' The same bound variables are reused for the characteristic loads.
                Select Case .type
                    Case 2
                        MinQPerm = N_ELS(i) / 2 - My_ELS(i) / General.Pieu.pieuLx - Hx_ELS(i) * .h / General.Pieu.pieuLx
                        MaxQperm = N_ELS(i) / 2 + My_ELS(i) / General.Pieu.pieuLx + Hx_ELS(i) * .h / General.Pieu.pieuLx
                    Case 3
                        MinQPerm = N_ELS(i) / 2 - My_ELS(i) / General.Barrette.Bar_L - Hx_ELS(i) * .h / General.Barrette.Bar_L
                        MaxQperm = N_ELS(i) / 2 + My_ELS(i) / General.Barrette.Bar_L + Hx_ELS(i) * .h / General.Barrette.Bar_L
                    Case 4
                End Select
                If MinQPerm < 0 Or MaxQperm < 0 Then
                    _Traction = True
                    Exit Sub
                End If
            Next

        End With
    End Sub
    '------------------------Metres ------------------------------
    <XmlIgnore()> Property MetreVolTotal As Double = 0 'Volume de la semelle
    ''' <summary>
    ''' The quantity results are XmlIgnore and start at 0, so they exist only after a fresh quantity
    ''' run in the current session.
    ''' </summary>
    <XmlIgnore()> Property MetreCofTotal As Double = 0 'surface coffrante totale de la semelle
    <XmlIgnore()> Property MetreLongAcier As New List(Of Double) 'Longueur totale d'acier
    <XmlIgnore()> Property MetreDensite As Double = 0 'densite d'acier (kg/m3)
    <XmlIgnore()> Property MetrekgTotal As Double = 0 'poids total d'acier 
    <XmlIgnore()> Property MetreArmaTotal As Double = 0 'tx d'armature

    ''' <summary>
    ''' Copie membre à membre, qui remet les valeurs d'avant une saisie refusée.
    ''' </summary>
    Public Function Copie() As clsSemelle
        Return CType(MemberwiseClone(), clsSemelle)
    End Function
End Class
