Module Module1

    ' Editeur de la note de calcul et du métré (Aff.Editeur, choisi dans frmConfig)
    Public Enum TypeEditeur
        EDITEURSA = 1
        WORPAD = 2
        WORD = 3
    End Enum

    ' Codes Combinaison.Type des états limites
    Public Enum LimitState
        ELU = 1
        ELS_C = 3
    End Enum

End Module
