''' <summary>
''' Declares project-wide public enumerations. No member has an explicit value and no enum names an
''' underlying type, so each is an Integer enum whose members count up from zero in the order
''' written. An unassigned variable of any of these types holds the first member. Because the
''' numbers come only from position, adding or reordering members renumbers every member after the
''' change.
''' </summary>
Public Enum enumEncoding
    eUTF8
    eASCII
End Enum
Public Enum PalTyper
    Rektangular
    Cirkular
    Generell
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
Public Enum enumEcNad
    ''' <summary>
    ''' eStd is value 0, so an unassigned enumEcNad field or variable reads as eStd.
    ''' </summary>
    eStd
    eSweden_EKS9
    eSweden_EKS10
    eSweden_EKS11
    eSweden_EKS12
    eSweden_BFS2024_6
    eNorway
    eDenmark
End Enum
Public Enum enumDataTyper
    eflyttal
    eheltal
    estrang
End Enum
Public Enum enumColumnHeaderLines
    e1lineoftext
    e2linesoftext
    e3linesoftext
End Enum
Public Enum enumGraphics
    ePaintMain
    eDiagram
    ePalPlanDiagram
    ePalcentrumDiagram
    ePrinter
    ePrinterDiagram
End Enum
Public Enum enumAlignZMattLinjeText
    ''' <summary>
    ''' eDefault takes 0, which shifts the rest by one against enumAlignHorizontalText: eLeft here
    ''' is 1 while enumAlignHorizontalText.eLeft is 0, so converting between the two by number does
    ''' not map like to like.
    ''' </summary>
    eDefault
    eLeft
    eCenter
    eRight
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

Public Enum enumDXF_PappersFormat
    eDXF_A4S
    eDXF_A4L
    eDXF_A3
    eDXF_A2
    eDXF_A1
    eDXF_A0
    eDXF_Modell_Ram_20m
    eDXF_Modell_Ram_50m
    eDXF_Modell_Ram_100m
    eDXF_Modell_Ram_200m
End Enum
Public Enum enumDXF_Skala
    eDXF_1_10_Modellfil
    eDXF_1_50_Modellfil
    eDXF_1_100_Modellfil
    ''' <summary>
    ''' Values do not follow the scale in the name: eDXF_1_10 is 3, after the three Modellfil
    ''' members at 0 to 2.
    ''' </summary>
    eDXF_1_10
    eDXF_1_20
    eDXF_1_30
    eDXF_1_40
    eDXF_1_50
    eDXF_1_60
    eDXF_1_70
    eDXF_1_80
    eDXF_1_90
    eDXF_1_100
End Enum
Public Enum enumDXF_Layers
    eDXF_Layer_0
    eDXF_Layer_Geometri
    eDXF_Layer_Text
    eDXF_Layer_Kaplista
    eDXF_Layer_Jigg
    eDXF_Layer_Kontroll
    eDXF_Layer_Haltagning
    eDXF_Layer_Armering
    ''' <summary>
    ''' Name and value agree from here on: eDXF_Layer_8 is 8, because eDXF_Layer_0 through
    ''' eDXF_Layer_Armering fill 0 to 7.
    ''' </summary>
    eDXF_Layer_8
    eDXF_Layer_9
    eDXF_Layer_10
End Enum
Public Enum enumDXF_LineThicknes
    eDXF_LineThicknes_Halv
    eDXF_LineThicknes_hel
    eDXF_LineThicknes_dubbel
End Enum

Public Enum enumDXF_LineType
    eDXF_LineType_solid
    eDXF_LineType_dashdotted
    eDXF_LineType_dashed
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
    ''' Numeric-looking names are labels only: e110 has value 16, and eTransparent further down is
    ''' 35.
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
Public Enum enumDialogStatus
    eBreak
    ePrevious
    eNext
End Enum
Public Enum enumHorizontalDxfText
    eDxf_Left
    eDxf_Center
    eDxf_Right
    eDxf_Adjust_Left
    eDxf_Adjust_Right
End Enum
