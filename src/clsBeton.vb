''' <summary>
''' Serializable, so the class values and defaults are saved with the project.
''' </summary>
<Serializable()>
Public Class clsBeton

    ''' <summary>
    ''' Résistance moyenne en traction directe du béton fctm en Mpa
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property fctm As Double
        Get
            Return x_fctm
        End Get
    End Property

    ''' <summary>
    ''' Résistance caractéristique en traction du béton fctk0,05 en Mpa
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property fctk05 As Double
        Get
            Return x_fctk05
        End Get
    End Property

    ''' <summary>
    ''' Déformation pour εc1
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property εc1 As Double
        Get
            Return x_εc1
        End Get
    End Property
    ''' <summary>
    ''' Déformation Maximale en flexion
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property εcu1 As Double
        Get
            Return x_εcu1
        End Get
    End Property
    ''' <summary>
    ''' Déformation pour εc2
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property εc2 As Double
        Get
            Return x_εc2
        End Get
    End Property
    ''' <summary>
    ''' Déformation Maximale en compression
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property εcu2 As Double
        Get
            Return x_εcu2
        End Get
    End Property
    ''' <summary>
    ''' Déformation pour εc3
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property εc3 As Double
        Get
            Return x_εc3
        End Get
    End Property
    ''' <summary>
    ''' Déformation Maximale à utiliser par défaut en compression centrée
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property εcu3 As Double
        Get
            Return x_εcu3
        End Get
    End Property

    ''' <summary>
    ''' Eta
    ''' coefficient tenant compte de la fragilité du Béton pour fck > 50
    ''' </summary>
    ''' <remarks></remarks>
    Private _η As Double
    ''' <summary>
    ''' Lambda
    ''' coefficient de réduction de Zone de compression pour fck > 50
    ''' </summary>
    ''' <remarks></remarks>
    Private _λ As Double
    ''' <summary>
    '''Résistance moyenne sur cylindre à 28 jours fck + 8 Mpa
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property fcm As Integer
        Get
            Return x_fcm
        End Get
    End Property

    Private x_fctm As Double
    Private x_fctk05 As Double
    Private x_Ecm As Double
    Private x_εc1 As Double
    Private x_εcu1 As Double
    Private x_εc2 As Double
    Private x_εcu2 As Double
    Private x_εc3 As Double
    Private x_εcu3 As Double
    ''' <summary>
    ''' fcm is kept as an Integer, unlike the other strength values.
    ''' </summary>
    Private x_fcm As Integer

    ''' <summary>
    ''' Coefficient partiel de sécurité du béton en situation durable
    ''' </summary>
    ''' <remarks></remarks>
    Public Property γcd As Double = 1.5
    ''' <summary>
    ''' Coefficient partiel de sécurité du béton en situation accidentelle
    ''' </summary>
    ''' <remarks></remarks>
    Public Property γca As Double = 1.0
    ''' <summary>
    ''' Résistance caractéristique du béton en Mpa
    ''' </summary>
    ''' <remarks></remarks>
    Public Property fck As Integer

    Public Property Limitation_Contrainte_Beton As Boolean

    ''' <summary>
    ''' Module d'Young du béton en Mpa
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Ecm As Double
        Get
            Return x_Ecm
        End Get
    End Property

    ''' <summary>
    ''' Dimension du plus gros granulat dg en m
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property dg As Double = 0.02
    ''' <summary>
    ''' Masse volumique du béton hors aciers de ferraillage en kg/m3
    ''' </summary>
    ''' <remarks></remarks>
    Public Property MassVol As Double = 2100.0
    ''' <summary>
    ''' Classe du béton
    ''' Béton de masse volumique normale
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Classe As Integer

    ''' <summary>
    ''' Présence de Fumées de silice = 1
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Ciment As Integer

    ''' <summary>
    ''' Must be called after fck is set and again whenever fck changes, because the read-only
    ''' properties only change here. Only the listed classes are filled: any other fck, such as 65,
    ''' leaves the previous values, or zero on a new object, since the Select has no Case Else.
    ''' </summary>
    Public Sub Initialisation()
        Select Case fck
            Case 12
                x_fctm = 1.6
                ' fcm = fck + 8 MPa, here 12 + 8 = 20; every class gives a whole number, so
                ' Integer storage loses nothing.
                x_fcm = 20
                x_fctk05 = 1.1
                ' Ecm is in MPa, so 27000 is 27 GPa.
                x_Ecm = 27000.0
                ' Strains are dimensionless: 0.0035 is 3.5 ‰.
                x_εc1 = 0.0018
                x_εcu1 = 0.0035
                x_εc2 = 0.002
                x_εcu2 = 0.0035
                x_εc3 = 0.00175
                x_εcu3 = 0.0035
            Case 16
                x_fctm = 1.9
                x_fcm = 24
                x_fctk05 = 1.3
                x_Ecm = 29000.0
                x_εc1 = 0.0019
                x_εcu1 = 0.0035
                x_εc2 = 0.002
                x_εcu2 = 0.0035
                x_εc3 = 0.00175
                x_εcu3 = 0.0035
            Case 20
                x_fctm = 2.2
                x_fcm = 28
                x_fctk05 = 1.5
                x_Ecm = 30000.0
                x_εc1 = 0.002
                x_εcu1 = 0.0035
                x_εc2 = 0.002
                x_εcu2 = 0.0035
                x_εc3 = 0.00175
                x_εcu3 = 0.0035
            Case 25
                x_fctm = 2.6
                x_fcm = 33
                x_fctk05 = 1.8
                x_Ecm = 31000.0
                x_εc1 = 0.0021
                x_εcu1 = 0.0035
                x_εc2 = 0.002
                x_εcu2 = 0.0035
                x_εc3 = 0.00175
                x_εcu3 = 0.0035
            Case 30
                x_fctm = 2.9
                x_fcm = 38
                x_fctk05 = 2.0
                x_Ecm = 33000.0
                x_εc1 = 0.0022
                x_εcu1 = 0.0035
                x_εc2 = 0.002
                x_εcu2 = 0.0035
                x_εc3 = 0.00175
                x_εcu3 = 0.0035
            Case 35
                x_fctm = 3.2
                x_fcm = 43
                x_fctk05 = 2.2
                x_Ecm = 34000.0
                x_εc1 = 0.00225
                x_εcu1 = 0.0035
                x_εc2 = 0.002
                x_εcu2 = 0.0035
                x_εc3 = 0.00175
                x_εcu3 = 0.0035
            Case 40
                x_fctm = 3.5
                x_fcm = 48
                x_fctk05 = 2.5
                x_Ecm = 35000.0
                x_εc1 = 0.0023
                x_εcu1 = 0.0035
                x_εc2 = 0.002
                x_εcu2 = 0.0035
                x_εc3 = 0.00175
                x_εcu3 = 0.0035
            Case 45
                x_fctm = 3.8
                x_fcm = 53
                x_fctk05 = 2.7
                x_Ecm = 36000.0
                x_εc1 = 0.0024
                x_εcu1 = 0.0035
                x_εc2 = 0.002
                x_εcu2 = 0.0035
                x_εc3 = 0.00175
                x_εcu3 = 0.0035
            Case 50
                x_fctm = 4.1
                x_fcm = 58
                x_fctk05 = 2.9
                x_Ecm = 37000.0
                x_εc1 = 0.00245
                x_εcu1 = 0.0035
                x_εc2 = 0.002
                x_εcu2 = 0.0035
                x_εc3 = 0.00175
                x_εcu3 = 0.0035
            ' From class 55 up, the ultimate strains drop below 0.0035 and εc2 and εc3 rise, so
            ' the compressed zone of high-strength classes has less strain reserve.
            Case 55
                x_fctm = 4.2
                x_fcm = 63
                x_fctk05 = 3.0
                x_Ecm = 38000.0
                x_εc1 = 0.0025
                x_εcu1 = 0.0032
                x_εc2 = 0.0022
                x_εcu2 = 0.0031
                x_εc3 = 0.0018
                x_εcu3 = 0.0031
            Case 60
                x_fctm = 4.4
                x_fcm = 68
                x_fctk05 = 3.1
                x_Ecm = 39000.0
                x_εc1 = 0.0026
                x_εcu1 = 0.003
                x_εc2 = 0.0023
                x_εcu2 = 0.0029
                x_εc3 = 0.0019
                x_εcu3 = 0.0029
            Case 70
                x_fctm = 4.6
                x_fcm = 78
                x_fctk05 = 3.2
                x_Ecm = 41000.0
                x_εc1 = 0.0027
                x_εcu1 = 0.0028
                x_εc2 = 0.0024
                x_εcu2 = 0.0027
                x_εc3 = 0.002
                x_εcu3 = 0.0027
            Case 80
                x_fctm = 4.8
                x_fcm = 88
                x_fctk05 = 3.4
                x_Ecm = 42000.0
                x_εc1 = 0.0028
                x_εcu1 = 0.0028
                x_εc2 = 0.0025
                x_εcu2 = 0.0026
                x_εc3 = 0.0022
                x_εcu3 = 0.0026
            Case 90
                x_fctm = 5.0
                x_fcm = 98
                x_fctk05 = 3.5
                x_Ecm = 44000.0
                x_εc1 = 0.0028
                x_εcu1 = 0.0028
                x_εc2 = 0.0026
                x_εcu2 = 0.0026
                x_εc3 = 0.0023
                x_εcu3 = 0.0026
        End Select

        'Si fck > 50 MPa (béton de haute performance)
        'il y a lieu de réduire
        If fck > 50 Then
            'Eta
            'coefficient tenant compte de la fragilité du Béton
            _η = 1.0 - (fck - 50) / 200
            'Lambda
            'coefficient de réduction de Zone de compression 
            _λ = 0.8 - (fck - 50) / 400
        Else
            ' Up to and including class 50, η is 1.0 and λ is 0.8.
            _η = 1.0
            _λ = 0.8
        End If
    End Sub

    Public Property ØAigVibrant As Double = 0.03

    Public Property Esp_AigVibrant As Double = 0.005

    ''' <summary>
    ''' Copie membre à membre, qui remet les valeurs d'avant une saisie refusée.
    ''' </summary>
    Public Function Copie() As clsBeton
        Return CType(MemberwiseClone(), clsBeton)
    End Function

End Class
