''' <summary>
''' Integer-backed enumerations shared across the program, each numbered from 0 with no gaps, plus
''' enumGraphics, which selects what cyraDex.Construction.Graphics produces. Because every member
''' has an explicit value, renumbering or inserting a member changes what an existing integer maps
''' to. The member with value 0 is the one an unassigned variable of the enum type holds.
''' </summary>
Public Enum eExponeringsklass As Integer
    eX0 = 0
    eXC1 = 1
    eXC2 = 2
    eXC3 = 3
    eXC4 = 4
    eXS1 = 5
    eXS2 = 6
    eXS3 = 7
    eXD1 = 8
    eXD2 = 9
    eXD3 = 10
End Enum

Public Enum eLivslangsklass As Integer
    eL20 = 0
    eL50 = 1
    eL100 = 2
End Enum

Public Enum enumAlignHorizontalText As Integer
    eLeft = 0
    eCenter = 1
    eRight = 2
End Enum

Public Enum enumAlignVerticalText As Integer
    eBaseline = 0
    eBottom = 1
    eMiddle = 2
    eTop = 3
End Enum

''' <summary>
''' Unlike enumAlignHorizontalText, eDefault takes 0, so eLeft, eCenter and eRight are shifted up by
''' one. Converting between the two enums through their integer values would therefore change the
''' alignment, for example eCenter 1 here would become eRight 2 there.
''' </summary>
Public Enum enumAlignZMattLinjeText As Integer
    eDefault = 0
    eLeft = 1
    eCenter = 2
    eRight = 3
End Enum

Public Enum enumColumnHeaderLines As Integer
    e1lineoftext = 0
    e2linesoftext = 1
    e3linesoftext = 2
End Enum

Public Enum enumControlTyp As Integer
    eEditText = 0
    eEdittal = 1
    eEditCombo = 2
    eText = 3
    eTal = 4
End Enum

Public Enum enumDataTyper As Integer
    eflyttal = 0
    eheltal = 1
    estrang = 2
End Enum

''' <summary>
''' Persistanttransientsituations is 0, so it is the value an unset variable of this type starts
''' with.
''' </summary>
Public Enum enumDesignsituation As Integer
    Persistanttransientsituations = 0
    Accidental = 1
    SLS = 2
End Enum

Public Enum enumDiagramTyp As Integer
    eingen = 0
    eTvarkraft = 1
    emoment = 2
    eNedbojning = 3
    eKraft = 4
    eas = 5
    eas2 = 6
    easv = 7
    elengd = 8
    emax = 9
    emin = 10
    ez = 11
End Enum

''' <summary>
''' eBreak is 0, so a status never assigned reads as eBreak rather than ePrevious or eNext.
''' </summary>
Public Enum enumDialogStatus As Integer
    eBreak = 0
    ePrevious = 1
    eNext = 2
End Enum

''' <summary>
''' eStd is 0 and is what a variable of this type holds until it is set.
''' </summary>
Public Enum enumEcNad As Integer
    eStd = 0
    eSweden_EKS9 = 1
    eSweden_EKS10 = 2
    eSweden_EKS11 = 3
    eSweden_EKS12 = 4
    eSweden_BFS2024_6 = 5
    eNorway = 6
    eDenmark = 7
End Enum

Public Enum enumEncoding As Integer
    eUTF8 = 0
    eASCII = 1
End Enum

''' <summary>
''' Members run 0 to 67 without gaps, so any integer in that range converts to a named member.
''' </summary>
Public Enum enumFarg As Integer
    eBlack = 0
    eBrown = 1
    eMaroon = 2
    eBlue = 3
    eBlueViolet = 4
    eGreen = 5
    eCyan = 6
    eRed = 7
    eMagenta = 8
    eYellow = 9
    eWhite = 10
    eGrey = 11
    eLGrey = 12
    eSand = 13
    eLera = 14
    eBeige = 15
    e110 = 16
    e100 = 17
    e90 = 18
    e80 = 19
    e70 = 20
    e60 = 21
    e50 = 22
    e40 = 23
    e30 = 24
    e20 = 25
    e10 = 26
    eUtnGrd140 = 27
    eUtnGrd120 = 28
    eUtnGrd110 = 29
    eUtnGrd100 = 30
    eUtnGrd95 = 31
    eUtnGrd90 = 32
    eUtnGrd80 = 33
    eUtnGrd70 = 34
    eTransparent = 35
    eOrangeRed = 36
    eDeepPink = 37
    eDarkBlue = 38
    eDarkCyan = 39
    eDarkGoldenrod = 40
    eDarkGray = 41
    eDarkGreen = 42
    eDarkKhaki = 43
    eDarkMagenta = 44
    eDarkOliveGreen = 45
    eDarkOrange = 46
    eDarkOrchid = 47
    eDarkRed = 48
    eDarkSalmon = 49
    eDarkSeaGreen = 50
    eDarkSlateBlue = 51
    eDarkSlateGray = 52
    eDarkTurquoise = 53
    eDarkViolet = 54
    eLightBlue = 55
    eLightCoral = 56
    eLightCyan = 57
    eLightGoldenrodYellow = 58
    eLightGray = 59
    eLightGreen = 60
    eLightPink = 61
    eLightSalmon = 62
    eLightSeaGreen = 63
    eLightSkyBlue = 64
    eLightSlateGray = 65
    eLightSteelBlue = 66
    eLightYellow = 67
End Enum

''' <summary>
''' frmTvarsnitt2ax sets Diagram to eTvarsnittDiagram for screen drawing, and for printing sets
''' Diagram to ePrinterDiagram with DiagramId eTvarsnittDiagram naming which diagram is printed.
''' </summary>
Public Enum enumGraphics As Integer
    ePaintMain = 0
    eSection = 1
    eTvarsnittDiagram = 2
    ePrinter = 3
    ePrinterDiagram = 4
    eArmeringsbehov = 5
End Enum
