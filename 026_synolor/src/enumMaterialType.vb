''' <summary>
''' Numbers thirteen material kinds from 1 through 13, so the default value 0 matches no member.
''' </summary>
Public Enum enumMaterialType
    eRegtangulart = 1
    eT_tvarsnitt = 2
    eKant_balk = 3
    esoff_balk = 4
    e8_kantigt = 5
    eI_tvarsnitt = 6
    eplatta = 7
    eTragBalk = 8
    ePlattbalk = 9
    eI_tvarsnitt_delta = 10
    eIyArea = 11
    eStalProfil = 12
    eTraProfil = 13
End Enum
