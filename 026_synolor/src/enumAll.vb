' Enumerations shared by the program, such as the diagram selector set by the fire dialog. None
' has explicit values, so members are numbered from 0 in declaration order. Inserting or
' reordering members shifts the values of the ones after them wherever they are stored or
' converted to integers.
#Region "Enumerations"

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

Public Enum enumColumnHeaderLines
    e1lineoftext
    e2linesoftext
    e3linesoftext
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

''' <summary>
''' Selects what the shared Graphics object draws; the fire dialog sets eFireDiagram both before
''' building the diagram and before print preview.
''' </summary>
Public Enum enumGraphics
    eProfil
    ePrinter
    eFireDiagram
End Enum

Public Enum enumDiagramTyp
    eingen
    eTvarkraft
    emoment
    eNedbojning
    eKraft
    eas
    eas2
    easv
    elengd
    emax
    emin
    ez
End Enum
Public Enum enumDataTyper

    eflyttal
    eheltal
    estrang

End Enum

Public Enum enumDialogStatus
    eBreak
    ePrevious
    eNext
End Enum

Public Enum enumControlTyp
    eEditText
    eEdittal
    eEditCombo
    eText
    eTal
End Enum
Public Enum enumEncoding
    eUTF8
    eASCII
End Enum

Public Enum enumAlignVerticalText
    eBaseline
    eBottom
    eMiddle
    eTop
End Enum
Public Enum enumAlignHorizontalText
    eLeft
    eCenter
    eRight
End Enum

''' <summary>
''' An unassigned variable of this type holds 0, so it reads as eDefault.
''' </summary>
Public Enum enumAlignZMattLinjeText
    eDefault
    eLeft
    eCenter
    eRight
End Enum

#End Region
