''' <summary>
''' Ten section types numbered 1 to 10, matching the first ten members of enumMaterialType.
''' </summary>
Public Enum enumTvarSnittsTyper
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
End Enum
