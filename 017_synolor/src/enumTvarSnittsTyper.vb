''' <summary>
''' Ten members numbered one to ten, matching the first ten of enumMaterialType.
''' </summary>
Public Enum enumTvarSnittsTyper
    eRegtangulart = 1
    eT_tvarsnitt
    eKant_balk
    esoff_balk
    e8_kantigt
    eI_tvarsnitt
    eplatta
    eTragBalk
    ePlattbalk
    eI_tvarsnitt_delta
End Enum
