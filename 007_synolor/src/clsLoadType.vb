''' <summary>
''' Keeps a table of load types shared by every instance, in the static Lista, and lets each object
''' pick one row of it through Typ. Each row holds a description and a bound or free flag. A
''' subclass fills the table in InitLista, which the constructor calls, so creating an object resets
''' the table to that subclass's defaults. SetIndataParam and GetIndataParam copy the rows to and
''' from the input parameters, and Report prints chosen rows as a table. Changing Typ raises a
''' modified flag that clears itself when it is read.
''' </summary>
Public MustInherit Class clsLoadType_Base
    ''' <summary>
    ''' Starts at deadweight, which is key 0 in Lista.
    ''' </summary>
    Public mTyp As clsLoadType.enumStandard = clsLoadType.enumStandard.eDeadweight
    Public Sub New()
        ' Calls the subclass override before the derived constructor body runs, so InitLista may
        ' only use shared state.
        Call InitLista()
    End Sub
    Public MustOverride ReadOnly Property Farg As enumFarg
    Protected MustOverride Sub InitLista()

    ''' <summary>
    ''' Keys run from 0 to Count - 1 and match the values of enumStandard. Lista is shared, so a
    ''' change made through one object is seen by all of them.
    ''' </summary>
    Public Shared Lista As New Generic.Dictionary(Of Integer, clsLoadTypeRow)
    Public Shared Function Count() As Integer
        Return Lista.Count
    End Function

    Public Property Typ() As clsLoadType.enumStandard
        Get
            Return mTyp
        End Get
        Set(ByVal Value As clsLoadType.enumStandard)
            ' Setting the value it already has leaves the modified flag untouched.
            If mTyp = Value Then Exit Property
            Modifierad = True
            mTyp = Value
        End Set
    End Property
    Public ReadOnly Property Text() As String
        Get
            ' The dictionary indexer throws if Typ is not a key of Lista.
            Return Lista(Typ).Desc
        End Get
    End Property
    ''' <summary>
    ''' One-based view of Typ. For example, eSnowLoadLeft (4) reads as 5, and setting 1 selects
    ''' eDeadweight.
    ''' </summary>
    Public Property Typ_base_1() As Integer
        Get
            Return Typ + 1
        End Get
        Set(ByVal Value As Integer)
            Typ = Value - 1
        End Set
    End Property
    Public ReadOnly Property bEgenTyngd() As Boolean
        Get
            Return Typ = clsLoadType.enumStandard.eDeadweight
        End Get
    End Property
    Public ReadOnly Property TextFarg() As enumFarg
        Get
            ' Picks a label colour that contrasts with the background: black on the white or sand
            ' backgrounds, white on every other one.
            Select Case Farg
                Case enumFarg.eWhite, enumFarg.eSand
                    Return enumFarg.eBlack
                Case Else
                    Return enumFarg.eWhite
            End Select
        End Get
    End Property
    Public Property Fri() As Boolean
        Get
            Return Lista(Typ).fri
        End Get
        Set(ByVal Value As Boolean)
            ' Passes Value to the row's own Modifierad and keeps the result as this object's flag,
            ' which the next read of Modifierad then reports.
            mModifierad = Lista(Typ).Modifierad(Value)
        End Set
    End Property
    Public ReadOnly Property Beskrivning() As String
        Get
            Return Lista(Typ).Beskrivning
        End Get
    End Property
    ''' <summary>
    ''' Lists the descriptions in key order. The setter needs at least Lista.Count entries in Value,
    ''' or indexing Value fails.
    ''' </summary>
    Shared Property Description() As Generic.List(Of String)
        Get
            Dim lLista As New Generic.List(Of String)
            For n As Integer = 0 To Lista.Count - 1
                lLista.Add(Lista(n).Desc)
            Next n
            Return lLista
        End Get
        Set(Value As Generic.List(Of String))
            For n As Integer = 0 To Lista.Count - 1
                Lista(n).Desc = Value(n)
            Next n
        End Set
    End Property
    Public Sub SetIndataParam()

        For n As Integer = 0 To Lista.Count - 1
            ' Row n of the table goes to parameter row n in column 0: its text, then its bound
            ' flag stored as "J" or "N".
            cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_rad_Text, Lista(n).Desc, n, 0)
            If Lista(n).Bunden Then
                cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_rad_Bunden, "J", n, 0)
            Else
                cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_rad_Bunden, "N", n, 0)
            End If
        Next n

    End Sub

    Public Sub GetIndataParam()

        Dim n As Integer = 0
        ' The table is replaced only if parameter row 0 exists. Otherwise the current rows, such
        ' as the defaults, stay as they are.
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLast_rad_Text, n, 0) Then
            Lista.Clear()
            ' Reads consecutive rows from 0 up to the first missing one. For example, if rows 0 to
            ' 4 are defined, the table gets keys 0 to 4.
            Do While cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLast_rad_Text, n, 0)
                Lista.Add(n, New clsLoadTypeRow(cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_rad_Text, n, 0),
                                                cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_rad_Bunden, n, 0)))
                n += 1
            Loop
        End If

    End Sub

    Private mModifierad As Boolean = False
    Public Property Modifierad() As Boolean
        Get
            ' Reading the flag clears it, so a second read returns False until the flag is set
            ' again.
            If mModifierad Then
                mModifierad = False
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            mModifierad = Value
        End Set
    End Property
    Shared Function FRI_base_0(ByVal typ As Integer) As Boolean
        If typ < Lista.Count - 1 Then
            Return Lista(typ).fri
        End If
        Return False
    End Function
    Shared Function FRI_base_1(ByVal typ As Integer) As Boolean
        If typ < Lista.Count Then Return Lista(typ - 1).fri
        Return False
    End Function
    Shared Function Text_base_1(ByVal typ As Integer) As String
        ' One-based: typ 1 gives the description at key 0, and any typ above Count gives
        ' vbNullString.
        If typ <= Lista.Count Then Return Lista(typ - 1).Desc
        Return vbNullString
    End Function
    Shared Sub Report(List As List(Of Integer))

        Dim szHead As String = "Definition av laster......................................@"
        Dim szHead1 As String = Nothing

        ' Opens one five-column table for all items. Each item is a zero-based key and is printed
        ' one-based, with its description and the word fri or bunden.
        cyraDex.Doc.BeginTable(5)

        For Each item In List
            ' Adds the heading whenever PrintHeading reports that one is due.
            If cyraDex.Doc.PrintHeading(1) Then
                cyraDex.Doc.AddRows(2)
                cyraDex.Doc.AddText(szHead)
                cyraDex.Doc.AddRows(1)
            End If


            If FRI_base_1(item + 1) Then
                cyraDex.Doc.AddWrite({"I2", "2X", "A", "T35", "A"}, {item + 1, Lista(item).Desc, "fri"})
            Else
                cyraDex.Doc.AddWrite({"I2", "2X", "A", "T35", "A"}, {item + 1, Lista(item).Desc, "bunden"})
            End If
        Next

        cyraDex.Doc.EndTable()

    End Sub

End Class

Public Class clsLoadType
    Inherits clsLoadType_Base

    Protected Overrides Sub InitLista()

        ' Clear is needed before refilling because Dictionary.Add throws on a key that already
        ' exists.
        clsLoadType_Base.Lista.Clear()
        ' Each key is the matching enumStandard value, so Lista(Typ) resolves for all twelve load
        ' types. Every row starts out bound ("J").
        clsLoadType_Base.Lista.Add(enumStandard.eDeadweight, New clsLoadTypeRow("Egentyngd", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eInstallations, New clsLoadTypeRow("Installationer", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eOverheadCrane, New clsLoadTypeRow("Travers", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eFloorLoad, New clsLoadTypeRow("Nyttig last", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eSnowLoadLeft, New clsLoadTypeRow("Snölast vänster", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eSnowLoadRight, New clsLoadTypeRow("Snölast höger", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eSnowLoadLocalTakTyp, New clsLoadTypeRow("Snöficka taktyp", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eSnowLoadLocal, New clsLoadTypeRow("Snöficka", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eWindLoadLeft, New clsLoadTypeRow("Vindlast vänster", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eWindLoadRight, New clsLoadTypeRow("Vindlast höger", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eWindLoadLift, New clsLoadTypeRow("Vindlast sug", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eCombineLoad, New clsLoadTypeRow("Kombinerad", "J"))

    End Sub

    Public ReadOnly Property bSnowLoad() As Boolean
        Get
            ' Covers only left and right snow. The two local snow types count as snow in Farg but
            ' not here.
            Return Typ = enumStandard.eSnowLoadLeft Or Typ = enumStandard.eSnowLoadRight
        End Get
    End Property

    Public Enum enumStandard
        eDeadweight = 0
        eInstallations
        eOverheadCrane
        eFloorLoad
        eSnowLoadLeft
        eSnowLoadRight
        eSnowLoadLocalTakTyp
        eSnowLoadLocal
        eWindLoadLeft
        eWindLoadRight
        eWindLoadLift
        eCombineLoad
    End Enum


    Public Overrides ReadOnly Property Farg() As enumFarg
        Get
            ' The drawing colour of each load type; TextFarg in the base class chooses the label
            ' colour from it.
            Select Case Typ
                Case enumStandard.eDeadweight   ' Egentyngd
                    Return enumFarg.eBlack
                Case enumStandard.eInstallations    ' Installationer
                    Return enumFarg.eBrown
                Case enumStandard.eOverheadCrane     ' Travers
                    Return enumFarg.eRed
                Case enumStandard.eFloorLoad    ' Nyttig last
                    Return enumFarg.eGrey
                Case enumStandard.eSnowLoadLeft, enumStandard.eSnowLoadRight, enumStandard.eSnowLoadLocalTakTyp, enumStandard.eSnowLoadLocal ' Snölast
                    Return enumFarg.eWhite
                Case enumStandard.eWindLoadLeft, enumStandard.eWindLoadRight  ' Vindlast
                    Return enumFarg.eGreen
                Case enumStandard.eWindLoadLift ' Vindlast Sug 
                    Return enumFarg.eBlue
                Case enumStandard.eCombineLoad   ' Kombinationslast
                    Return enumFarg.eSand
            End Select
        End Get
    End Property

End Class
