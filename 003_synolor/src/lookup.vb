''' <summary>
''' Declares the shared enumerations and plain data structures that the rest of the program uses for
''' DXF drawing output, design settings, fatigue results, graphics modes, diagrams and colours. None
''' of these types has any behaviour. Each enum member takes its integer from its position, counting
''' from zero, except in enumDialogStatus, whose values are written out. Inserting or reordering
''' members therefore changes the number behind every later member, and with it any integer saved or
''' compared from them. An unassigned variable of any of these enums holds zero, which is its first
''' member.
''' </summary>
Public Enum enumHorizontalDxfText
    eDxf_Left
    eDxf_Center
    eDxf_Right
    eDxf_Adjust_Left
    eDxf_Adjust_Right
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
    eDXF_Layer_8
    eDXF_Layer_9
    eDXF_Layer_10
End Enum

''' <summary>
''' An unassigned variable of this type is rb8, not None, because rb8 sits at position zero.
''' </summary>
Public Enum enumForceRowReduction
    rb8
    SupportEdge
    FE_ElementEdge
    None
End Enum
Public Enum enumDesignsituation
    Persistanttransientsituations
    Accidental
    SLS
End Enum
Public Enum enumEncoding
    eUTF8
    eASCII
End Enum
''' <summary>
''' As integers, eX0 is 0 and eXD3 is 10. The inline notes describe each class but do not affect its
''' value.
''' </summary>
Public Enum eExponeringsklass
    eX0  'Ingen risk för korrosion eller angrepp
    eXC1    'Torr eller permanent våt konstruktionsdel (Allmänt byggnadsmaterial innomhus.)
    eXC2    ' Våt permanent utom i kontakt med vatten (Betongytor likt. Långtidsexponerade i vatten.)
    eXC3    ' Måttlig fuktighet (Allmänt byggnadsmaterial utomhus)
    eXC4    ' Kontakt med vatten växelvis torr,våt.
    eXS1    'Utanför inverkan av havsvatten
    eXS2    'Konstruktionsdelar permanent nedsänkta i havsvatten
    eXS3    ' Konstruktionsdelar belägna i tidvattenzon eller sprutzon.
    eXD1    'Måttlig fuktighet (Allmänt byggnadsmaterial utomhus)
    eXD2    'Konstruktionsdelar permanent i kontakt med vatten offte med kloridhalter.
    eXD3    'Konstruktionsdelar exponerad rakt av för den växlande våtheten och torrheten som i hög grad skyddar.
End Enum
''' <summary>
''' The numbers in the comments are not the values: eL50 is 1 as an integer, not 50, so code that
''' needs the number itself has to map the member to it.
''' </summary>
Public Enum eLivslangsklass
    eL20        '20
    eL50        '50
    eL100       '100
End Enum
Public Enum enumControlTyp
    eEditText
    eEdittal
    eEditCombo
    eText
    eTal
End Enum

Public Enum enumColumnHeaderLines
    e1lineoftext
    e2linesoftext
    e3linesoftext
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
''' eDefault takes position zero, so eLeft here is 1 while enumAlignHorizontalText.eLeft is 0.
''' Converting between the two enums through an integer shifts the alignment by one member.
''' </summary>
Public Enum enumAlignZMattLinjeText
    eDefault
    eLeft
    eCenter
    eRight
End Enum
Public Enum enumDataTyper
    eflyttal
    eheltal
    estrang
End Enum
Public Enum enumFatStatus
    Status_Fat_NN106_OK
    Status_Fat_NN106_NOK
    Status_Fat_687_OK
    Status_Fat_687_NOK
    Status_Fat_NN112_OK
    Status_Fat_NN112_NOK
    Status_FatShear_687_OK
    Status_FatShear_687_NOK
    Status_FatShearRes_OK
    Status_FatShearRes_NOK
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
''' <summary>
''' The values are set explicitly, so 0, 1 and 2 stay fixed even if the members are reordered, and
''' eBreak is also the default of an unassigned variable.
''' </summary>
Public Enum enumDialogStatus
    eBreak = 0
    ePrevious = 1
    eNext = 2
End Enum
Public Enum enumFatigueForces
    eBendingReinforcment
    eBendingConcrete
    eCyclicBend
    eShear
End Enum
Public Enum enumGraphics
    ePaintMain_std
    ePaintMain_xy
    eBendingDesignforces
    eBendingRequirement
    eBendingReinforcement
    eShearDesignForces
    eShearReinforcement
    eShearCapacity
    eFatigueSst
    eSection
    eShowSection
    eBendingAmount_min
    eBendingAmount_max
    eShearAmount
    ePrinter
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
''' Appending a new entry after eDenmark keeps every existing integer value. Inserting one in the
''' middle shifts all the entries after it.
''' </summary>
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
''' <summary>
''' As a structure of two Integers it compares by value, so two keys with equal Line and Section are
''' equal wherever it is used as a lookup key.
''' </summary>
Public Structure BufferKey
    Dim Line As Integer
    Dim Section As Integer
End Structure
Public Enum enumFatBendBuffer
    eFatNN106
    eFatNN112_ok
    eFatNN112_uk
    eFat_687
End Enum
''' <summary>
''' These fields are Single, which holds about seven significant digits, while the node structures
''' below use Double.
''' </summary>
Public Structure TypeBar
    Dim xkrd As Single
    Dim zkrd As Single
    Dim fi As Single
End Structure
''' <summary>
''' TimesReferencedInElement starts at zero in a default instance, and NodeNumber starts as Nothing.
''' </summary>
Public Structure NodeDirection
    Dim A As Double
    Dim B As Double
    Dim C As Double
    Dim NodeNumber As String
    Dim TimesReferencedInElement As Integer
End Structure
Public Structure StructNodeDirection
    Dim A As Double
    Dim B As Double
    Dim C As Double
    Dim x As Double
    Dim y As Double
    Dim z As Double
    Dim Element As String
End Structure
''' <summary>
''' The three List fields are Nothing in a new or default StructShape and must be created before
''' items are added. Copying the structure copies only the list references, so both copies share the
''' same lists.
''' </summary>
Public Structure StructShape

    Dim A As Single
    Dim B As Single
    Dim C As Single
    Dim x As Single
    Dim y As Single
    Dim z As Single
    Dim Nodes As System.Collections.Generic.List(Of Integer)
    Dim Display As Boolean
    Dim Lines As System.Collections.Generic.List(Of Integer)
    Dim CornerNodes As Generic.List(Of Integer)
    Dim Color As enumFarg
    Dim ColorDesc As String
    Dim Id As Integer
End Structure
''' <summary>
''' eBlack at position zero is the colour of any unassigned enumFarg field, such as Color in a
''' default StructShape. The numbers in the eUtnGrd comments are not the member values; those follow
''' only from position.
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
    eUtnGrd140  '           102,1031,140,140,140,-16,-16,1
    eUtnGrd120  '   102,1032,120,120,120,-16,-16,1
    eUtnGrd110  '   102,1033,110,110,110,-16,-16,1
    eUtnGrd100  '   102,1034,100,100,100,-16,-16,1
    eUtnGrd95   '   102,1035,95,95,95,-16,-16,1
    eUtnGrd90   '   102,1036,90,90,90,-16,-16,1
    eUtnGrd80   '   102,1037,80,80,80,-16,-16,1
    eUtnGrd70   '   102,1038,70,70,70,-16,-16,1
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
