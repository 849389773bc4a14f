''' <summary>
''' Groups the program's enums; none assigns explicit values, so each member equals its zero-based
''' position and zero is the default of any unset variable. Any integer stored or compared elsewhere
''' therefore shifts if members are inserted or reordered.
''' </summary>
Public Enum enumElementType
    eTaksidaa
    eTaksidab 'Höger taksidan skall 2:a
    eBjalklag
    eVaggsidaa
    eVaggsidab 'Höger väggsidan skall 4:a
    ePelarea
    ePelareb
    ePelarec
    ePelared
    ePelaree
    ''' <summary>
    ''' Positions run from eTaksidaa at 0 through ePelaree at 9, so eStanga is 10 and eStangi 18.
    ''' </summary>
    eStanga ' Diagonaler Stanga - Stangi
    eStangb
    eStangc
    eStangd
    eStange
    eStangf
    eStangg
    eStangh
    eStangi
End Enum
Public Enum enumColumnHeaderLines
    e1lineoftext
    e2linesoftext
    e3linesoftext
End Enum

Public Enum enumAlignZMattLinjeText
    eDefault
    eLeft
    eCenter
    eRight
End Enum

''' <summary>
''' Same names as enumAlignZMattLinjeText but without eDefault, so eLeft is 0 here and 1 there;
''' casting between the two shifts alignment by one.
''' </summary>
Public Enum enumAlignHorizontalText
    eLeft
    eCenter
    eRight
End Enum
Public Enum enumAlignVerticalText
    eBaseline
    eBottom
    eMiddle
    eTop
End Enum
Public Enum enumControlTyp
    eEditText
    eEdittal
    eEditCombo
    eText
    eTal
End Enum
Public Enum enumDataTyper
    eflyttal
    eheltal
    estrang
End Enum

Public Enum enumDialogStatus
    ''' <summary>
    ''' eBreak is 0, so it is the default of an unset enumDialogStatus.
    ''' </summary>
    eBreak
    ePrevious
    eNext
End Enum
''' <summary>
''' Used with function Graphics_SkallEN13791
''' </summary>
Public Enum enumGraphics
    ePaintMain
    eTvarsnitt
    eMomentDiagram
    eTvarkraftDiagram
    eNedbojningDiagram
    ePrinter
    ePrinterDiagram
    ePrinterKonstruktion
End Enum

Public Enum enumDiagramTyp
    ''' <summary>
    ''' Being 0, eingen is what an unset enumDiagramTyp variable holds.
    ''' </summary>
    eingen ' ingen definition
    eTvarkraft
    emoment
    eNedbojning
    eKraft
    eas ' areor
    eas2 ' areor
    easv ' areor m sve
    elengd ' member axial forces
    emax ' pelare maximum, ej negativa
    emin ' pelare minimum ej positiva
    ez
End Enum
Public Enum enumFarg
    eBlack
    eBrown
    eMaroon
    eBlue
    eBlueViolet
    eGreen
    eCyan
    eRed
    eMagenta
    eYellow
    eWhite
    eGrey
    eLGrey
    eSand
    eLera
    eBeige
    e110
    e100
    e90
    e80
    e70
    e60
    e50
    e40
    e30
    e20
    e10
    eUtnGrd140
    eUtnGrd120
    eUtnGrd110
    eUtnGrd100
    eUtnGrd95
    eUtnGrd90
    eUtnGrd80
    eUtnGrd70
    ''' <summary>
    ''' eTransparent is 35, so eOrangeRed after it starts at 36.
    ''' </summary>
    eTransparent

    ' color index above 110
    eOrangeRed
    eDeepPink
    eDarkBlue
    eDarkCyan
    eDarkGoldenrod
    eDarkGray
    eDarkGreen
    eDarkKhaki
    eDarkMagenta
    eDarkOliveGreen
    eDarkOrange
    eDarkOrchid
    eDarkRed
    eDarkSalmon
    eDarkSeaGreen
    eDarkSlateBlue
    eDarkSlateGray
    eDarkTurquoise
    eDarkViolet
    eLightBlue
    eLightCoral
    eLightCyan
    eLightGoldenrodYellow
    eLightGray
    eLightGreen
    eLightPink
    eLightSalmon
    eLightSeaGreen
    eLightSkyBlue
    eLightSlateGray
    eLightSteelBlue
    eLightYellow
End Enum


Public Enum enumEncoding
    eUTF8
    eASCII
End Enum

''' <summary>
''' Members echo enumGraphics names but number differently: enumMomentDiagram is 0 here while
''' eMomentDiagram is 2 there.
''' </summary>
Public Enum enumGraphics_Frame
    enumMomentDiagram
    enumTvarkraftDiagram
    enumNedbojningDiagram
End Enum
