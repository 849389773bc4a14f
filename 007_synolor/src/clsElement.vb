''' <summary>
''' Each element type pairs a description with a type code and a material id, and clsElementList
''' builds a fixed table of these types when it is constructed. Each clsElement holds an inspection
''' choice from four alternatives, two integer fields built as clsHelTal(1, 99, 0) and a type, and
''' saves or reloads them through cyraDex.InputParam with its id as the row. clsElementList stores
''' the element count at row 0, then lets each element save itself, and rebuilds the list from that
''' count on load. Modification flags are consumed when read, so a single Modifierad_SetIndataParam
''' call both detects a change and writes the data back.
''' </summary>
Public Class clsElementType
    Public Property MaterialId As Integer
    Public Property Type As enumElementType
    Public Desc As String          ' för benämning
End Class
Public Class clsElement
    Property id As Integer
    Public Insp As clsAlternativLista, KnutJ As clsHelTal, KnutK As clsHelTal
    Public Typ As clsElementType
    Private m_Modifierad As Boolean
    '
    '  konstruktor
    '
    Sub New()
        Insp = New clsAlternativLista({"++", "+0", "0+", "00"}, 0)
        KnutJ = New clsHelTal(1, 99, 0)
        KnutK = New clsHelTal(1, 99, 0)
        Typ = New clsElementType
        m_Modifierad = False
    End Sub
    '
    ' sätt inparameter
    '
    Public Sub SetIndataParam()

        ' Every value is keyed by the parameter code plus the element's id, so id must already be
        ' set before this call; GetIndataParam reads these same five keys, and the two methods
        ' must stay in step.
        cyraDex.InputParam.SetIndataParamText(enumInPar.eRam_Stang_rad_Insp, Insp.text, id, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eRam_Stang_rad_Knutj, KnutJ.num, id, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eRam_Stang_rad_Knutk, KnutK.num, id, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eRam_Stang_rad_Typ, Typ.Desc, id, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eRam_Stang_rad_Typ_MaterialId, Typ.MaterialId, id, 0)

    End Sub
    '
    ' hämta inparameter
    '
    Public Sub GetIndataParam()

        ' Only Desc and MaterialId of the type are stored, so after loading, Typ.Type keeps the
        ' value it had before, the enum default for a new element.
        Insp.text = cyraDex.InputParam.GetIndataParamText(enumInPar.eRam_Stang_rad_Insp, id, 0)
        KnutJ.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eRam_Stang_rad_Knutj, id, 0)
        KnutK.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eRam_Stang_rad_Knutk, id, 0)
        Typ.Desc = cyraDex.InputParam.GetIndataParamText(enumInPar.eRam_Stang_rad_Typ, id, 0)
        Typ.MaterialId = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eRam_Stang_rad_Typ_MaterialId, id, 0)

    End Sub
    '
    '  check for modification, since last time
    '
    Public Function Modifierad() As Boolean
        ' The element's own flag is ORed with the flags of Insp, KnutJ and KnutK; Typ is not part
        ' of the check.
        Dim tOut As Boolean

        tOut = m_Modifierad
        tOut = tOut Or Insp.Modifierad
        tOut = tOut Or KnutJ.Modifierad
        tOut = tOut Or KnutK.Modifierad
        '
        m_Modifierad = False
        Return tOut
    End Function
    '
    '   set & rad if modifierad
    '
    Public Function Modifierad_SetIndataParam() As Boolean
        ' Writing back only when something changed; the result is returned so the caller knows
        ' whether a write took place.
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function
End Class
'
' samling
'
Public Class clsElementList
    ''' <summary>
    ''' Each item's id equals its position in this list, and add, GetIndataParam and Remove all keep
    ''' that true.
    ''' </summary>
    Public Items As List(Of clsElement)
    Public Types As List(Of clsElementType)
    Private m_Modifierad As Boolean
    '
    ' konstruktor
    '
    Public Sub New()
        Items = New List(Of clsElement)
        Types = New List(Of clsElementType)
        '
        ' defninition av typer
        '
        Dim element As clsElementType
        ' The table is built in a fixed order with 19 entries, so an index into Types always picks
        ' the same description.
        element = New clsElementType : element.Desc = "Tak sida a" : element.Type = enumElementType.eTaksidaa
        Types.Add(element)
        element = New clsElementType : element.Desc = "Tak sida b" : element.Type = enumElementType.eTaksidab
        Types.Add(element)
        element = New clsElementType : element.Desc = "Bjälklag" : element.Type = enumElementType.eBjalklag
        Types.Add(element)
        element = New clsElementType : element.Desc = "Vägg sida a" : element.Type = enumElementType.eVaggsidaa
        Types.Add(element)
        element = New clsElementType : element.Desc = "Vägg sida b" : element.Type = enumElementType.eVaggsidab
        Types.Add(element)
        element = New clsElementType : element.Desc = "Pelare a" : element.Type = enumElementType.ePelarea
        Types.Add(element)
        element = New clsElementType : element.Desc = "Pelare b" : element.Type = enumElementType.ePelareb
        Types.Add(element)
        element = New clsElementType : element.Desc = "Pelare c" : element.Type = enumElementType.ePelarec
        Types.Add(element)
        element = New clsElementType : element.Desc = "Pelare d" : element.Type = enumElementType.ePelared
        Types.Add(element)
        element = New clsElementType : element.Desc = "Pelare e" : element.Type = enumElementType.ePelaree
        Types.Add(element)
        element = New clsElementType : element.Desc = "Stång a" : element.Type = enumElementType.eStanga
        Types.Add(element)
        element = New clsElementType : element.Desc = "Stång b" : element.Type = enumElementType.eStangb
        Types.Add(element)
        element = New clsElementType : element.Desc = "Stång c" : element.Type = enumElementType.eStangc
        Types.Add(element)
        element = New clsElementType : element.Desc = "Stång d" : element.Type = enumElementType.eStangd
        Types.Add(element)
        element = New clsElementType : element.Desc = "Stång e" : element.Type = enumElementType.eStange
        Types.Add(element)
        element = New clsElementType : element.Desc = "Stång f" : element.Type = enumElementType.eStangf
        Types.Add(element)
        ' These last three entries get no Type, so their Type field keeps the enum's default
        ' value.
        element = New clsElementType : element.Desc = "Stång g"
        Types.Add(element)
        element = New clsElementType : element.Desc = "Stång h"
        Types.Add(element)
        element = New clsElementType : element.Desc = "Stång i"
        Types.Add(element)
    End Sub
    '
    '   spara på indataparam
    '
    Public Sub SetIndataParam()
        Dim Item As clsElement
        ' The count goes to row 0 before any element is written, so GetIndataParam knows how many
        ' rows to read back.
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eRam_Antal_Stanger, Items.Count, 0, 0)
        For Each Item In Items
            Item.SetIndataParam()
        Next
    End Sub
    '
    '   lägg till
    '
    Public Sub add(ByVal row As clsElement)
        ' The new id is taken from the count before adding, so it matches the new index: with 3
        ' items the new element gets id 3.
        row.id = Items.Count
        Items.Add(row)
        m_Modifierad = True
    End Sub
    '
    '  ladda grid samling från indata
    '
    Public Sub GetIndataParam()
        Dim Item As clsElement, antal As Integer, i As Integer
        Items.Clear()
        ' antal is the last index, not the count; a stored count of 0 gives -1, so the loop does
        ' not run and the list stays empty.
        antal = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eRam_Antal_Stanger, 0, 0) - 1
        For i = 0 To antal
            Item = New clsElement
            ' The id is set before GetIndataParam because every read is keyed by it.
            Item.id = i
            Item.GetIndataParam()
            Items.Add(Item)
        Next
    End Sub
    '
    '   modifierad , implicit och get
    '
    Public Property Modifierad As Boolean
        Get
            ' Reading this property has side effects: it clears the list's own flag and calls each
            ' row's Modifierad(), which clears that row's flag too.
            Modifierad = m_Modifierad
            m_Modifierad = False
            Dim row As synolor.clsElement
            For Each row In Items
                ' Or, unlike OrElse, evaluates both sides, so every row's Modifierad() runs and
                ' every row's flag is consumed even after a change has been found.
                Modifierad = Modifierad Or row.Modifierad()
            Next
        End Get
        Set(value As Boolean)
            m_Modifierad = value
        End Set
    End Property
    '
    '   modifierad & set
    '
    Public Function Modifierad_SetIndataParam() As Boolean
        ' Going through the property getter consumes both the list's flag and every row's flag.
        Modifierad_SetIndataParam = Modifierad
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function
    '
    '   ta bort
    '
    Public Sub Remove(p1 As Integer)
        ' The ids of the remaining elements are renumbered to match their positions.
        Items.RemoveAt(p1)
        For i As Integer = 0 To Items.Count - 1
            Items(i).id = i
        Next
        ' Setting the flag makes the next Modifierad_SetIndataParam write the list back with the
        ' lower count, so GetIndataParam reads only the remaining rows.
        m_Modifierad = True
    End Sub
End Class
