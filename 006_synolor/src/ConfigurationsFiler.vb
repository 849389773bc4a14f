''' <summary>
''' Enumerations naming fixed choice sets: header line counts, element kinds, input control and data
''' types, graphics views, text encodings, dialog outcomes and national annex variants.
''' </summary>
Public Enum enumColumnHeaderLines
    e1lineoftext
    e2linesoftext
    e3linesoftext
End Enum

Public Enum enumElement
    eStatikElement
    eTraElement
    eStalElement
    eBetongElement
    eTakpltElement
End Enum

''' <summary>Typer som används på data i input och ifylld formulär</summary>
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

Public Enum enumGraphics
    eBeam
    eProfil
    eSection
    eMomentDiagram
    eMomentTvarDiagram
    eTvarkraftDiagram
    eNedbojningDiagram
    ePrinter
    ePrinterDiagram
    eUtnyttjandegrad
    eCurtailmentDiagram
    ePrintCurtailment
    eTraSection
End Enum


Public Enum enumEncoding
    eUTF8
    eASCII
End Enum

Public Enum enumDialogStatus
    eBreak
    ePrevious
    eNext
End Enum

''' <summary>
''' Members have no explicit values, so they are numbered from zero in declaration order, and
''' inserting or reordering members changes the number behind every later name.
''' </summary>
Public Enum enumEcNad
    'NAD Swedish
    eStd
    eSweden_EKS9
    eSweden_EKS10
    eSweden_EKS11
    eSweden_EKS12
    eSweden_BFS2024_6
    eNorway
    eDenmark

End Enum
