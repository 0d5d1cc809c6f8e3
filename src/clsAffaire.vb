''' <summary>
''' Serializable, so every field type it holds must also be serializable.
''' </summary>
<Serializable()>
Public Class clsAffaire

    ''' <summary>
    ''' Chemin et nom du fichier
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FileName As String
    ''' <summary>
    ''' Chaîne de caractères pour la sauvegarde des données
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property msgData As String
    ''' <summary>
    ''' Chaîne de caractères pour la sauvegarde des résultats
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property msgResult As String
    Public Property i_result As Integer
    Public Property i_data As Integer

    Public Property Redacteur As String
    Public Property Chantier As String
    Public Property Editeur As Integer

    Private x_ELUMax As Integer
    Private x_ELU_EQMax As Integer
    Private x_ELU_AMax As Integer
    Private x_ELS_carMax As Integer
    Private x_ELS_QPMax As Integer

    Private x_ELUmin As Integer
    Private x_ELU_EQmin As Integer
    Private x_ELU_Amin As Integer
    Private x_ELS_carmin As Integer
    Private x_ELS_QPmin As Integer
    Private x_ELU As Integer
    Private x_ELS_car As Integer
    Private x_nbapp As Integer
    ''' <summary>
    ''' Numéro de la combinaison donnant l'enveloppe maximale à l'ELU
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ELU As Integer
        Get
            ' Stays 0 until Combinaison_ELU_ELS has run.
            Return x_ELU
        End Get
    End Property

    ''' <summary>
    ''' Numéro de la combinaison donnant l'enveloppe maximale à l'ELS caractéristique
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ELScar As Integer
        Get
            Return x_ELS_car
        End Get
    End Property

    ''' <summary>
    ''' Détermine parmi les combinaisons celles donnant l'enveloppe maximale à l'ELU, ELS, ....
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Combinaison_ELU_ELS()
        Dim comb As New Combinaison
        ' Both results are reset to 0 before the scan, so 0 means no combination of that type was
        ' found, including when the list is empty.
        x_ELU = 0
        x_ELS_car = 0
        For Each comb In General.Combinaisons
            Select Case comb.Type
                Case 1 'ELU
                    ' Keeps the largest combination number of type 1; the forces of the
                    ' combinations are not compared, so the result depends only on how the
                    ' combinations are numbered.
                    If x_ELU < comb.Num Then x_ELU = comb.Num
                Case 3 'ELS
                    If x_ELS_car < comb.Num Then x_ELS_car = comb.Num
                Case Else
                    ' Any type other than 1 or 3, including 4 (ELUA), stops in the debugger when
                    ' one is attached and is otherwise skipped.
                    If Debugger.IsAttached Then Debugger.Break()
            End Select
        Next 'comb
    End Sub

    ''' <summary>
    ''' Defaults: French recommendations on, EN1536 off, creep off with a coefficient of 2.0 ready
    ''' if it is switched on, RH 80 %.
    ''' </summary>
    Public Sub New()
        Me.Reco_Fr = True
        Me.EN1536 = False
        Me.msg_Avertiss = New List(Of String)
        Me.Fluage = False
        Me.φFl = 2.0
        ' Duree and t0 must stay paired as in the Duree summary: class 2 goes with t0 = 28 days.
        Me.Duree = 2
        Me.RH = 80
        Me.t0 = 28
    End Sub

    Public Property Reco_Fr As Boolean
    Public Property EN1536 As Boolean

    Public Property FichierAide As Integer

    Public Property msg_Avertiss As List(Of String)

    ''' <summary>
    ''' Prise en compte du fluage ou non dans le calcul
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Fluage As Boolean

    ''' <summary>
    ''' Coefficient de fluage
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property φFl As Double

    ''' <summary>
    ''' 1 [ans] &lt; Durée &lt; 5 [ans] --> Durée = 2 et t0 = 28 [jours]
    ''' 5 [ans] &lt; Durée &lt; 20 [ans] --> Durée = 10 et t0 = 150 [jours]
    ''' Durée > 20 [ans] --> Durée = 30 et t0 = 1000 [jours]
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Duree As Integer

    ''' <summary>
    ''' Taux d'humidité RH de l'environnement en %
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RH As Integer

    ''' <summary>
    ''' j
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property t0 As Integer

    ''' <summary>
    ''' Copie membre à membre, qui remet les valeurs d'avant une saisie refusée.
    ''' </summary>
    Public Function Copie() As clsAffaire
        Return CType(MemberwiseClone(), clsAffaire)
    End Function

End Class
