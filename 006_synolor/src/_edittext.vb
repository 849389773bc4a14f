''' <summary>
''' Enumerations for drawing colours, text alignment and diagram kinds, plus two structures that
''' bundle integer indices for force lists.
''' </summary>
Public Enum enumFarg
    eBlack = 0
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
    eGrey '11
    eLGrey
    eSand
    eLera '14
    eBeige '15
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
    ''' <summary>
    ''' Implicit numbering from 0 makes eTransparent 35, and this fixed 36 keeps eOrangeRed through
    ''' eLightYellow at 36 to 67 even if members are inserted above.
    ''' </summary>
    eOrangeRed = 36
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
    eLightYellow '67
End Enum

Public Enum enumAlignVerticalText
    eBaseline
    eBottom
    eMiddle
    eTop
End Enum

Public Enum enumAlignHorizontalText
    eLeft = 0
    eCenter = 1
    eRight = 2
End Enum

''' <summary>
''' Values sit one above enumAlignHorizontalText: eLeft is 1 here but 0 there, so converting between
''' the two by number shifts the alignment by one.
''' </summary>
Public Enum enumAlignZMattLinjeText
    eDefault = 0
    eLeft = 1
    eCenter = 2
    eRight = 3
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

''' <summary>
''' As a Structure it is copied on assignment and when read from a list, so changing a field of that
''' copy does not reach the stored item.
''' </summary>
Public Structure ForceListGen
    Public RowNo_base_1 As Integer
    Public LoadType_base_1 As Integer
    Public Stang_base_1 As Integer
    Public Knut_base_1 As Integer
    Public Hled_base_1 As Integer
End Structure
Public Structure NodeForceListGen
    Public LoadType_base_1 As Integer
    Public Knut As Integer
    Public Hled As Integer
End Structure
