''' <summary>
''' Serializable, and there is no validation on any property.
''' </summary>
<Serializable()>
Public Class Combinaison

    ''' <summary>
    ''' 1 = ELU
    ''' 3 = ELS
    ''' 4 = ELUA
    ''' </summary>
    ''' <remarks></remarks>
    Public Property [Type] As Integer
    ''' <summary>
    ''' (1) PERMANENT G 
    ''' (2) PERMANENT-DOMINANT G1,QP
    ''' (3) PERMANENT-NON DOMINANT G2,QP
    ''' (4) EXPLOITATION Q1 DOMINANT 
    ''' (5) EXPLOITATION Qi NON-DOMIN
    ''' (6) VENT en travée △ W1 &lt;-- △ W1_P
    ''' (7) VENT Zone Appui ○ W2 &lt;-- ○ W2_P
    ''' (8) VENT DIAGONAL □ W3 &lt;-- □ W3_P
    ''' (9) NEIGE sur toiture
    ''' (10) SEISME S avec QP Séisme
    ''' (11) AUTRE d'Accompagnement
    ''' (12) AUTRE dominant
    ''' (13) NEIGE non dominant
    ''' (14) TEMPERATURE
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Charge As Integer
    ''' <summary>
    ''' Combinaison_ELU_ELS compares only this number. No check is made here, so a combination
    ''' numbered 0 cannot be told from "none found", and duplicates are allowed.
    ''' </summary>
    Public Property Num As Integer
    Public Property Pond As Double
End Class
