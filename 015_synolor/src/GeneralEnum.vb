''' <summary>
''' Enumerations shared across the program. None sets explicit values, so each member's integer
''' value is its zero-based position. Adding or reordering members renumbers every member after it,
''' which changes any value that is saved or compared as a number.
''' </summary>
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


Module DefineenumForceType
    ''' <summary>
    ''' This enum is nested in a module, so other code can reach it either unqualified or as
    ''' DefineenumForceType.enumForceType.
    ''' </summary>
    Public Enum enumForceType
        eFT_Punktkraft
        eFT_Punktmoment
        eFT_Jamtutbredd
        eFT_Trapets
    End Enum
End Module

Public Enum enumAlignVerticalText
    eBaseline
    eBottom
    eMiddle
    eTop
End Enum

Public Enum enumAlignZMattLinjeText
    ''' <summary>
    ''' Here eLeft is 1, while eLeft in enumAlignHorizontalText is 0, so converting between the two
    ''' through their integers shifts the alignment by one.
    ''' </summary>
    eDefault
    eLeft
    eCenter
    eRight
End Enum

Public Enum enumAlignHorizontalText
    eLeft
    eCenter
    eRight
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

Public Enum enumColumnHeaderLines
    e1lineoftext
    e2linesoftext
    e3linesoftext
End Enum

Public Enum enumEncoding
    eUTF8
    eASCII
End Enum

Public Enum enumControlTyp
    eEditText
    eEdittal
    eEditCombo
    eText
    eTal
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

    ''' <summary>
    ''' Member names do not set values: e110 is 16 and e10 is 26.
    ''' </summary>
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
    ''' Blank lines and the comment below do not affect numbering, so eTransparent is 35 and
    ''' eOrangeRed is 36.
    ''' </summary>
    eTransparent

' gdi+ colors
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
