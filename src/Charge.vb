''' <summary>
''' Holds one load case as validated values: a case number, a normal force, three moments, two
''' horizontal forces, a nature code and the position of point O on the slab. Each checked setter
''' throws ArgumentException with a French message instead of storing a rejected value, so the
''' previous value stays in place. Forces and moments take any sign, while the case number and the
''' point O coordinates are bounded. No member calls another, and the class is marked Serializable
''' so its private fields travel with it when serialized.
''' </summary>
<Serializable()>
Public Class Charge

    ''' <summary>
    ''' Case number; it stays 0 until Num is set, because the setter never stores zero or a negative
    ''' value.
    ''' </summary>
    Private _num As Integer
    Private _N As Double
    Private _Mx As Double
    Private _My As Double
    Private _Mz As Double
    Private _Vx As Double
    Private _Vy As Double
    Private _Ox As Double
    Private _Oy As Double
    Private _Lx As Double
    Private _Ly As Double

    Public Property Num() As Integer
        Get
            Return _num
        End Get
        Set(ByVal value As Integer)
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur n° de cas de charge n'est pas numérique.")
            End If

            ' Zero is rejected along with negatives, so valid case numbers start at 1: setting 0
            ' throws while 1 is stored.
            If value <= 0 Then
                Throw New ArgumentException("La valeur n° de cas de charge doit être positive.")
            End If

            _num = value
        End Set
    End Property

    Public Property N() As Double
        Get
            Return _N
        End Get
        Set(ByVal value As Double)
            ' Unlike Num, there is no range check here, so a negative normal force is stored as
            ' given and its sign convention is left to the caller.
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur de l'effort normal n'est pas numérique.")
            End If

            _N = value
        End Set
    End Property

    Public Property Mx() As Double
        Get
            Return _Mx
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur du Moment suivant l'axe X  n'est pas numérique.")
            End If

            _Mx = value
        End Set
    End Property

    Public Property My() As Double
        Get
            Return _My
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur du Moment suivant l'axe Y n'est pas numérique.")
            End If

            _My = value
        End Set
    End Property

    Public Property Mz() As Double
        Get
            Return _Mz
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur du Moment suivant l'axe Z n'est pas numérique.")
            End If

            _Mz = value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Hx but stored in _Vx, just as Hy uses _Vy, so field and property names differ
    ''' when matching serialized fields to properties.
    ''' </summary>
    Public Property Hx() As Double
        Get
            Return _Vx
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur de l'Effort horizontal suivant X n'est pas numérique.")
            End If

            _Vx = value
        End Set
    End Property

    Public Property Hy() As Double
        Get
            Return _Vy
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur de l'Effort horizontal suivant Y n'est pas numérique.")
            End If

            _Vy = value
        End Set
    End Property
    ''' <summary>
    ''' 0 = Permanente 
    ''' 1 = Exploitation 
    ''' 2 = Vent 
    ''' 3 = Neige 
    ''' 4 = Séisme 
    ''' 5 = Température 
    ''' 6 = Autre
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Nature() As Integer
    ''' <summary>
    ''' Abscisse du point O depuis le bord supérieur gauche de la dalle
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Ox() As Double
        Get
            Return _Ox
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur Abscisse du point O depuis le bord supérieur gauche de la dalle n'est pas numérique.")
            End If
            ' Zero is allowed here, unlike Num, so O may lie on the upper-left edge itself: Ox = 0
            ' is stored while -0.1 throws; Oy follows the same rule.
            If value < 0 Then
                Throw New ArgumentException("La valeur Abscisse du point O depuis le bord supérieur gauche de la dalle doit être positive ou nulle.")
            End If

            _Ox = value
        End Set
    End Property

    ''' <summary>
    ''' Ordonnée du point O depuis le bord supérieur gauche de la dalle
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Oy() As Double
        Get
            Return _Oy
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur Ordonnée du point O depuis le bord supérieur gauche de la dalle n'est pas numérique.")
            End If
            If value < 0 Then
                Throw New ArgumentException("La valeur Ordonnée du point O depuis le bord supérieur gauche de la dalle doit être positive ou nulle.")
            End If

            _Oy = value
        End Set
    End Property

End Class
