''' <summary>
''' Denna carakteriserar indelningen av inparametrarna</summary>
Public Enum enumInPar
    ''' <summary>
    ''' Members are numbered from 0 in this order. If numbers are stored or compared, add new
    ''' members at the end.
    ''' </summary>
    eId_Projekt
    eId_Position
    eId_Beskrivning
    eId_Bilaga
    eId_version
    eId_Program
    eTak_Exponeringsfaktor
    eBalk_Element_Lutning
    eLast_Tak_Snozon
    eLast_Tak_Sno_Finns
    eLast_Tak_Sno_GenLastTakTyp
    eSystem_Norm
    eLast_Vind_Vref
    eLast_Vind_TerrangTyp
    eLast_Vind_MyLyft
    eLast_Vind_Finns
    eLast_Vind_Avstand_Gaveln
    eLast_Vind_Avstand_Langsidan
    eLast_Vind_Href
    eLast_Vind_cpi_calc
    eLast_Vind_cpi_d
    eLast_Vind_cpi_b
End Enum
