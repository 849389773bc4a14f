' Holds one shear design row: a section range from SectionFrom to SectionToo, plus one chosen
' parameter, Aso, beta or ki, selected by eAlternative. Only the chosen parameter is described,
' stored and loaded; the other two keep their own values. SetIndataParam and GetIndataParam move
' the row to and from the input parameter store under an id and a row index, with the alternative
' coded as a single letter.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Public Class clsShearDim

    Public SectionFrom As New clsHelTal(0, 9999, 0)
    Public SectionToo As New clsHelTal(0, 9999, 0)

    Public beta As New clsFlyttal(0.0#, 1.0#, "0.00", 1.0#)
    Public ki As New clsFlyttal(-1.0#, 1.0#, "0.00", 1.0#)
    Public Aso As clsFlyttal
    Public Property eAlternative As enumShearDim = enumShearDim.eAso

    Public Function Beskrivning() As String

        Select Case eAlternative
            Case enumShearDim.eAso
                Beskrivning = SectionFrom.txt & "-" & SectionToo.txt & "/Aso=" & Aso.txt & " mm2"
            Case enumShearDim.eBeta
                Beskrivning = SectionFrom.txt & "-" & SectionToo.txt & "/beta=" & beta.txt
            Case Else
                Beskrivning = SectionFrom.txt & "-" & SectionToo.txt & "/ki=" & ki.txt
        End Select
    End Function

    ''' <summary>
    ''' Codes eAlternative as "A", "B" or "K" for storage. On reading, any letter other than "A" or
    ''' "B" selects eKi.
    ''' </summary>
    Private Property Alternative()
        Get
            Select Case eAlternative
                Case enumShearDim.eAso
                    Return "A"
                Case enumShearDim.eBeta
                    Return "B"
                Case Else
                    Return "K"
            End Select
        End Get
        Set(ByVal Value)
            Select Case Value
                Case "A"
                    eAlternative = enumShearDim.eAso
                Case "B"
                    eAlternative = enumShearDim.eBeta
                Case Else
                    eAlternative = enumShearDim.eKi
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Or evaluates all five operands, so each field's Modifierad is called every time.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Return SectionToo.Modifierad() Or SectionFrom.Modifierad() Or beta.Modifierad() Or ki.Modifierad() _
               Or Aso.Modifierad()
    End Function

    Public Sub SetIndataParam(ByVal id As Integer, ByVal rowid As Integer)
        Dim value As Single

        Select Case eAlternative
            Case enumShearDim.eAso
                value = Aso.num
            Case enumShearDim.eBeta
                value = beta.num
            Case Else
                value = ki.num
        End Select

        cyraDex.InputParam.SetIndataParamText(enumInPar.ecdb_Reinforcement_sheardim_rad_kol_type, Alternative, id, rowid)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ecdb_Reinforcement_sheardim_rad_kol_value, value, id, rowid)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.ecdb_Reinforcement_sheardim_rad_kol_from, SectionFrom.num, id, rowid)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.ecdb_Reinforcement_sheardim_rad_kol_too, SectionToo.num, id, rowid)

    End Sub

    Public Sub GetIndataParam(ByVal id As Integer, ByVal rowid As Integer)

        Dim value As Single

        ' The type must be read first, because it decides which of Aso, beta or ki receives the
        ' stored value.
        Alternative = cyraDex.InputParam.GetIndataParamText(enumInPar.ecdb_Reinforcement_sheardim_rad_kol_type, id, rowid)
        value = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ecdb_Reinforcement_sheardim_rad_kol_value, id, rowid)
        Select Case eAlternative
            Case enumShearDim.eAso
                Aso.num = value
            Case enumShearDim.eBeta
                beta.num = value
            Case Else
                ki.num = value
        End Select
        SectionFrom.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ecdb_Reinforcement_sheardim_rad_kol_from, id, rowid)
        SectionToo.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ecdb_Reinforcement_sheardim_rad_kol_too, id, rowid)

    End Sub

    ''' <summary>
    ''' Aso gets its 0 to 1 limits and its format here, instead of through the constructor arguments
    ''' used for beta and ki.
    ''' </summary>
    Public Sub New()
        Aso = New clsFlyttal
        Aso.MinTal = 0.0#
        Aso.MaxTal = 1.0#
        Aso.base = 6
        Aso.FormatTal = "0"
    End Sub
End Class
