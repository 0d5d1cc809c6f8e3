' Classifies how strongly each axis of a column is loaded in bending and holds its section sizes
' and drawing settings. Verif_Flexion reads shared global state: the combinations in
' General.Combinaisons, the loads in General.Semel.Chge and the height General.Semel.h. It sums
' weighted forces per combination and compares the eccentricity M/N with one sixth of the side px
' or py. These globals and px/py must be set before the call, and FlexionX/FlexionY mean something
' only after it.
Option Explicit On
Option Infer Off

<Serializable()>
Public Class clsPoteau

    Private _bx, _by, _h As Double

    Private _px As Double
    Private _py As Double
    Private _Øpieu As Double
    Private _pieuLx As Double
    Private _pieuLy As Double

    '2015-11
    Private _Bar_x As Double
    Private _Bar_y As Double
    Private _Bar_L As Double

    '2017-03
    Private _FlexionX As Integer
    Private _FlexionY As Integer

    Public Property Defini As Boolean = False
    Public Property CoffragePoteau As Integer = 1

    ''' <summary>
    ''' The setter rejects negative values but accepts zero. With px = 0 the limit px/6 is 0, so any
    ''' non-zero eccentricity along x is classed 2.
    ''' </summary>
    Public Property px As Double
        Get
            Return _px
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur de la largeur du poteau n'est pas numérique.")
            End If
            If value < 0 Then
                Throw New ArgumentException("La valeur de la largeur du poteau doit être positive.")
            End If
            _px = value
        End Set
    End Property
    Public Property py As Double
        Get
            Return _py
        End Get
        Set(ByVal value As Double)
            If Not IsNumeric(value) Then
                Throw New ArgumentException("La valeur de la largeur du poteau n'est pas numérique.")
            End If
            If value < 0 Then
                Throw New ArgumentException("La valeur de la largeur du poteau doit être positive.")
            End If
            _py = value
        End Set
    End Property

    Public Property amorce As Double = 0.4
    Public Property DessinAttente As Boolean = False
    Public Property AttenteØHA As Double '2018-01
    Public Property NbAttentes As Integer = 4 '2017-12
    Public Property Crosse As Boolean = False '2017-12
    Public Property LgCrosse As Double = 0.2 '2017-12

    ''' <summary>
    ''' XmlSerializer skips this value, so a column loaded from XML reads 0 until Verif_Flexion runs
    ''' again.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore>
    Public Property FlexionX As Integer
        Get
            Return _FlexionX
        End Get
        Set
            If Not IsNumeric(Value) Then
                Throw New ArgumentException("La valeur de la variable Flexion n'est pas numérique.")
            End If
            If Value < 0 Then
                Throw New ArgumentException("La valeur de la variable Flexion doit être positive.")
            End If

            _FlexionX = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore>
    Public Property FlexionY As Integer
        Get
            Return _FlexionY
        End Get
        Set
            If Not IsNumeric(Value) Then
                Throw New ArgumentException("La valeur de la variable Flexion n'est pas numérique.")
            End If
            If Value < 0 Then
                Throw New ArgumentException("La valeur de la variable Flexion doit être positive.")
            End If

            _FlexionY = Value
        End Set
    End Property
    ''' <summary>
    ''' Classifies bending per direction: 0 when every eccentricity is zero, 1 when one is non-zero
    ''' but within b/6, 2 when one exceeds b/6 (either sign). Both flags are reset first, so each call
    ''' reclassifies from scratch.
    ''' </summary>
    Public Sub Verif_Flexion()
        _FlexionX = 0
        _FlexionY = 0
        ' The limits b/6 are those of the column section: px along x, py along y.
        _bx = _px : _by = _py

        ' Each slot is indexed by the combination number c.Num. ELU numbers must fit within
        ' 0..General.Aff.ELU and ELS_C numbers within 0..General.Aff.ELScar. Slot 0 can be filled
        ' but the loops below start at 1.
        Dim N_plus(General.Aff.ELU) As Double
        Dim Mx_plus(General.Aff.ELU) As Double
        Dim My_plus(General.Aff.ELU) As Double
        Dim N_min(General.Aff.ELScar) As Double
        Dim Mx_min(General.Aff.ELScar) As Double
        Dim My_min(General.Aff.ELScar) As Double

        For Each c As Combinaison In General.Combinaisons
            Dim n As Integer = c.Num
            For Each CH As Charge In General.Semel.Chge
                If c.Charge = CH.Num And c.Type = LimitState.ELU Then
                    N_plus(n) += CH.N * c.Pond
                    ' A horizontal force acting at height h adds a moment about the perpendicular
                    ' axis, so Hy feeds Mx and Hx feeds My. For example, Hy = 10, Pond = 1.35 and
                    ' h = 1.5 add 20.25 to Mx.
                    Mx_plus(n) += CH.Mx * c.Pond + CH.Hy * c.Pond * General.Semel.h
                    My_plus(n) += CH.My * c.Pond + CH.Hx * c.Pond * General.Semel.h
                End If

                If c.Charge = CH.Num And c.Type = LimitState.ELS_C Then
                    N_min(n) += CH.N * c.Pond
                    Mx_min(n) += CH.Mx * c.Pond + CH.Hy * c.Pond * General.Semel.h
                    My_min(n) += CH.My * c.Pond + CH.Hx * c.Pond * General.Semel.h
                End If
            Next
        Next


        Dim Ex, Ey As Double
        Dim i As Integer

        ' If N is 0 and M is non-zero, the ratio is infinite and the axis is classed 2. If both
        ' are 0, the ratio is NaN, every comparison is false and the flag stays unchanged.
        For i = 1 To UBound(N_plus)
            Ex = Math.Abs(My_plus(i) / N_plus(i))
            Ey = Math.Abs(Mx_plus(i) / N_plus(i))
            ' The flag only rises, so the result is the worst combination seen. With px = 0.6 the
            ' limit is 0.1. Ex = 0.08 gives 1, and a later Ex = 0.15 gives 2. Once at 2, no
            ' combination lowers it.
            Select Case _FlexionX
                Case 0
                    If Ex > _bx / 6 Then _FlexionX = 2 Else If Ex > 0 Then _FlexionX = 1
                Case 1
                    If Ex > _bx / 6 Then _FlexionX = 2
                Case 2

            End Select
            Select Case _FlexionY
                Case 0
                    If Ey > _by / 6 Then _FlexionY = 2 Else If Ey > 0 Then _FlexionY = 1
                Case 1
                    If Ey > _by / 6 Then _FlexionY = 2
                Case 2

            End Select
        Next
        ' The ELS_C pass starts from the flags left by the ELU pass, so each flag ends as the
        ' maximum over both limit states.
        For i = 1 To UBound(N_min)
            Ex = Math.Abs(My_min(i) / N_min(i))
            Ey = Math.Abs(Mx_min(i) / N_min(i))
            Select Case _FlexionX
                Case 0
                    If Ex > _bx / 6 Then _FlexionX = 2 Else If Ex > 0 Then _FlexionX = 1
                Case 1
                    If Ex > _bx / 6 Then _FlexionX = 2
                Case 2

            End Select
            Select Case _FlexionY
                Case 0
                    If Ey > _by / 6 Then _FlexionY = 2 Else If Ey > 0 Then _FlexionY = 1
                Case 1
                    If Ey > _by / 6 Then _FlexionY = 2
                Case 2

            End Select
        Next
    End Sub

End Class
