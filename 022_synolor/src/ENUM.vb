' Declares the enumerations that other parts of the program share: colours, text alignment, header
' line counts, design situations, dialog navigation, the enumEcNad options, encodings, data types,
' diagram kinds, control kinds and graphics targets. No member is given an explicit value. Each
' member therefore takes its zero-based position as its integer value. Any integer that is stored
' or compared depends on the declaration order staying the same.
Option Strict On
Option Explicit On
Imports System.Data.OleDb
''' <summary>
''' eBlack is 0 and the members count up in the order listed, so eTransparent is 35. Adding a colour
''' anywhere but at the end renumbers every colour after it.
''' </summary>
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
    eTransparent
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
''' <summary>
''' Unlike enumAlignHorizontalText, this enum puts eDefault at 0, so eLeft is 1 here rather than 0.
''' Converting between the two enums by integer value shifts each alignment by one.
''' </summary>
Public Enum enumAlignZMattLinjeText
    eDefault
    eLeft
    eCenter
    eRight
End Enum

Public Enum enumColumnHeaderLines
    e1lineoftext
    e2linesoftext
    e3linesoftext
End Enum

Public Enum enumDesignsituation
    Persistanttransientsituations
    Accidental
    SLS
End Enum

Public Enum enumDialogStatus
    eBreak
    ePrevious
    eNext

End Enum

Public Enum enumEcNad
    eStd
    eSweden_EKS9
    eSweden_EKS10
    eSweden_EKS11
    eSweden_EKS12
    eSweden_BFS2024_6
    eNorway
    eDenmark
End Enum

Public Enum enumEncoding
    eUTF8
    eASCII
End Enum

Public Enum enumDataTyper
    eflyttal ' double
    eheltal ' int
    estrang
End Enum

Public Enum enumDiagramTyp
    eingen
    eTvarkraft
    emoment
    eNedbojning
    eKraft
    eas ' joint id
    eas2 ' jointpair id eller segment id
    easv ' begynnelse slut av cirkelbåge
    elengd
    emax
    emin
    ez
End Enum

Public Enum enumControlTyp
    eEditText
    eEdittal
    eEditCombo
    eText
    eTal
End Enum

Public Enum enumGraphics
    ePaintMain
    ePrinter
End Enum
