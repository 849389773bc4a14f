''' <summary>
''' Numbering starts at one; the first ten share values with enumTvarSnittsTyper, and eTraProfil is
''' 13.
''' </summary>
Public Enum enumMaterialType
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
    eIyArea
    eStalProfil
    eTraProfil
End Enum
