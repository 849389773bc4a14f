' Keeps a shared list of clsStang rows and copies it to and from the cyraDex input-parameter
' store, together with a lazily created singleton table of bar types in clsStangTyp.
' GetIndataParam reads a count and then each row, rebuilding the list and the section keys held
' per type. SetIndataParam writes the rows back. Modifierad polls the row flags and the type
' table's flag, and when something changed it refreshes which types are marked Aktiv. basSTDFIL
' gives 1-based row lookup through ByRef outputs.
Option Strict Off
Option Explicit On

Public Class clsStangFile

    ''' <summary>
    ''' Shared, so every clsStangFile instance and basSTDFIL see one list; Add and ResetStangerIDs
    ''' keep each row's ID equal to its list position.
    ''' </summary>
    Public Shared Lista As New List(Of clsStang)

    Private m_Modifierad As Boolean = False

    Public Sub Initialize()
        Lista.Clear()
    End Sub

    Public Sub Add(ByVal row As clsStang)
        ' ID is taken before the row is appended, so it equals the new index; adding to a list of
        ' 3 rows gives ID 3.
        row.ID = Lista.Count
        Lista.Add(row)
        m_Modifierad = True
    End Sub

    Private Sub ResetStangerIDs()
        Dim i As Integer
        For i = 0 To Me.Antal() - 1
            Lista(i).ID = i
        Next i
    End Sub

    Public Sub Delete(ByVal row As clsStang)
        ' Removing shifts later rows down, so the renumbering after it keeps ID equal to index;
        ' deleting ID 1 from IDs 0,1,2 leaves IDs 0,1.
        Lista.Remove(row)
        ResetStangerIDs()
        m_Modifierad = True
    End Sub

    Public Function GetStang(ByVal ID As Integer) As clsStang
        ' Linear search over the list; returns Nothing when no row has that ID.
        Return Lista.Find(Function(x) x.ID = ID)
    End Function

    Public Shared Function StangId(ByVal Knut As Integer) As Integer
        ' Shared lookup of the first row whose KnutJ number matches, returning that row's ID.
        Return Lista.Find(Function(x) x.KnutJ.num = Knut).ID
    End Function

    Public Sub SetIndataParam()
        Dim row As clsStang
        Dim i As Integer
        ' More than 99 rows selects the Idx family of parameter keys, otherwise the rad family;
        ' GetIndataParam applies the same threshold to the stored count, so 100 rows are written
        ' and read back with Idx keys.
        If Lista.Count > 99 Then
            For i = 0 To Lista.Count - 1
                row = GetStang(i)
                cyraDex.InputParam.SetIndataParamText(enumInPar.eRam_Stang_Idx_Insp, row.Insp.text, i, 0)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eRam_Stang_Idx_Knutj, row.KnutJ.num, i, 0)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eRam_Stang_Idx_Knutk, row.KnutK.num, i, 0)
                ' The type is stored as its display text plus a separate section key; reading
                ' converts the text back through GetStangTypeKey.
                cyraDex.InputParam.SetIndataParamText(enumInPar.eRam_Stang_Idx_Typ, clsStangTyp.Instance.GetStangText(row.eStangTypKey), i, 0)
                cyraDex.InputParam.SetIndataParamInteger(enumInPar.eRam_Stang_Idx_Typ_MaterialId, clsStangTyp.Instance.GetSectionTypeKey(row.eStangTypKey), i, 0)
            Next
        Else
            For i = 0 To Lista.Count - 1
                row = GetStang(i)
                cyraDex.InputParam.SetIndataParamText(enumInPar.eRam_Stang_rad_Insp, row.Insp.text, i, 0)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eRam_Stang_rad_Knutj, row.KnutJ.num, i, 0)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eRam_Stang_rad_Knutk, row.KnutK.num, i, 0)
                cyraDex.InputParam.SetIndataParamText(enumInPar.eRam_Stang_rad_Typ, clsStangTyp.Instance.GetStangText(row.eStangTypKey), i, 0)
                cyraDex.InputParam.SetIndataParamInteger(enumInPar.eRam_Stang_rad_Typ_MaterialId, clsStangTyp.Instance.GetSectionTypeKey(row.eStangTypKey), i, 0)
            Next
        End If
        ' The count is written under indices 0,0 and is what GetIndataParam reads first to size
        ' its loop.
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eRam_Antal_Stanger, Lista.Count, 0, 0)
        ' After a full write, the list counts as unmodified.
        m_Modifierad = False
    End Sub

    Public Sub GetIndataParam()
        Dim row As clsStang
        Dim i As Integer
        Dim antal As Integer
        ' A stored count of zero leaves the list empty.
        antal = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eRam_Antal_Stanger, 0, 0)

        Lista.Clear()
        ' Clears Aktiv and section keys on the shared type table, so only the rows read below
        ' repopulate them.
        clsStangTyp.Instance.ResetLista()

        If antal > 99 Then
            For i = 0 To antal - 1
                row = New clsStang
                row.Insp.text = cyraDex.InputParam.GetIndataParamText(enumInPar.eRam_Stang_Idx_Insp, i, 0)
                ' Node numbers are stored as Single and converted back with CInt, which rounds to
                ' the nearest integer.
                row.KnutJ.num = CInt(cyraDex.InputParam.GetIndataParamSingle(enumInPar.eRam_Stang_Idx_Knutj, i, 0))
                row.KnutK.num = CInt(cyraDex.InputParam.GetIndataParamSingle(enumInPar.eRam_Stang_Idx_Knutk, i, 0))
                ' Text that matches no type falls back to eTaksidaa.
                row.eStangTypKey = clsStangTyp.Instance.GetStangTypeKey(cyraDex.InputParam.GetIndataParamText(enumInPar.eRam_Stang_Idx_Typ, i, 0))
                ' The section key is kept per type and not per row, so when several rows share a
                ' type the last one read sets it; this also raises the type table's modified flag.
                clsStangTyp.Instance.SetSectionTypeKey(row.eStangTypKey, cyraDex.InputParam.GetIndataParamInteger(enumInPar.eRam_Stang_Idx_Typ_MaterialId, i, 0))
                ' Add numbers the rows 0 to antal-1 in read order and sets the modified flag.
                Add(row)
            Next

        Else
            For i = 0 To antal - 1
                row = New clsStang
                row.Insp.text = cyraDex.InputParam.GetIndataParamText(enumInPar.eRam_Stang_rad_Insp, i, 0)
                row.KnutJ.num = CInt(cyraDex.InputParam.GetIndataParamSingle(enumInPar.eRam_Stang_rad_Knutj, i, 0))
                row.KnutK.num = CInt(cyraDex.InputParam.GetIndataParamSingle(enumInPar.eRam_Stang_rad_Knutk, i, 0))
                row.eStangTypKey = clsStangTyp.Instance.GetStangTypeKey(cyraDex.InputParam.GetIndataParamText(enumInPar.eRam_Stang_rad_Typ, i, 0))
                clsStangTyp.Instance.SetSectionTypeKey(row.eStangTypKey, cyraDex.InputParam.GetIndataParamInteger(enumInPar.eRam_Stang_rad_Typ_MaterialId, i, 0))
                Add(row)
            Next


        End If

        ' Update marks the types in use; the Modifierad call's result is discarded and serves to
        ' reset the flags set during loading.
        Update()
        Modifierad()
    End Sub

    Public Function Modifierad() As Boolean
        Dim row As clsStang

        For Each row In Lista
            ' VB Or is not short-circuit, so every row's flag and the type table's read-and-clear
            ' flag are evaluated; once true, m_Modifierad stays true for the rest of the loop.
            m_Modifierad = row.Modifierad() Or m_Modifierad Or clsStangTyp.Modifierad
        Next row

        ' On change, the Aktiv marks are refreshed and the flag is cleared, so an immediate second
        ' call returns False.
        If m_Modifierad Then
            Update()
            m_Modifierad = False
            Modifierad = True
        Else
            Modifierad = False


        End If

    End Function

    Public Function Modifierad_SetIndataParam() As Boolean

        ' Calling Modifierad consumes the flags; the parameters are written only when it reported
        ' a change.
        Modifierad_SetIndataParam = Me.Modifierad

        If Modifierad_SetIndataParam Then
            SetIndataParam()
        End If

    End Function

    Public Function Antal() As Integer
        Antal = Lista.Count
    End Function

    Private Sub Update()
        Dim row As clsStang
        Dim eStangTypeKeys As New List(Of enumStangTypLista)
        ' All types are cleared first, so any type no longer used by a row ends up inactive.
        clsStangTyp.Instance.SetInAktivAll()

        For Each row In Lista
            ' The local list skips repeat SetAktiv calls; the enum value is used directly as an
            ' index into the type table.
            If Not eStangTypeKeys.Contains(row.eStangTypKey) Then
                eStangTypeKeys.Add(row.eStangTypKey)
                clsStangTyp.Instance.SetAktiv(row.eStangTypKey)
            End If
        Next row

    End Sub

    Public Sub UpdateSetIndataParam()
        Me.ResetStangerIDs()
        Me.SetIndataParam()
        ' Set after writing, so the next Modifierad call refreshes the Aktiv marks and reports a
        ' change.
        m_Modifierad = True
    End Sub

End Class

Module basSTDFIL

    ''' <summary>
    ''' nr_base_1 is 1-based, so 1 reads the row with ID 0; results come back through the ByRef
    ''' arguments, and TVRDNR is the section key plus one. Past the end, only INSP is set to Nothing
    ''' and the other outputs keep their values.
    ''' </summary>
    Public Sub STDFIL(ByRef nr_base_1 As Integer, ByRef INSP As String, ByRef KNUTJ As Integer, ByRef KNUTK As Integer, ByRef TVRDNR As Integer, ByRef CMND As String)
        Dim row As clsStang
        If nr_base_1 <= clsStangFile.Lista.Count Then
            row = GetStang(nr_base_1 - 1)
            KNUTJ = row.KnutJ.num
            KNUTK = row.KnutK.num
            TVRDNR = clsStangTyp.Instance.GetSectionTypeKey(row.eStangTypKey) + 1
            INSP = row.Insp.text

        Else
            INSP = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Module-level equivalent of clsStangFile.GetStang over the same shared list.
    ''' </summary>
    Public Function GetStang(ByVal ID As Integer) As clsStang
       Return clsStangFile.Lista.Find(Function(x) x.ID = ID)
    End Function

End Module

Public Class clsStangTyp

    ''' <summary>
    ''' Created on first access to Instance; the constructor is private, so Instance is the only way
    ''' to obtain the table.
    ''' </summary>
    Private Shared _Instance As clsStangTyp
    Private Lista As List(Of clsStructStangTyp)
    ''' <summary>
    ''' Shared flag set by SetSectionTypeKey and cleared when Modifierad reads it.
    ''' </summary>
    Private Shared mModifierad As Boolean = False

    Public Class clsStructStangTyp
        Public Text As String
        Public eStangTypeKey As enumStangTypLista
        Public SectionTypeKey As Integer = 0
        Public Aktiv As Boolean = False

        Public Sub New(ByVal e As enumStangTypLista, ByVal Text As String)
            eStangTypeKey = e
            Me.Text = Text
        End Sub

    End Class

    Public Shared ReadOnly Property Instance() As clsStangTyp
        Get
            'result is not nothing if instance of class has been created earlier	
            If _Instance Is Nothing Then
                'this block executes, if instance hasn't been created yet
                _Instance = New clsStangTyp  'creating instance of the singleton class
            End If
            'return the singleton object
            Return _Instance
        End Get
    End Property

    ''' <summary>
    ''' GetStangText, GetSectionTypeKey, SetAktiv and SetInAktiv index Lista directly with the enum
    ''' value, so each entry's position must equal its enum value's integer.
    ''' </summary>
    Private Sub New()
        Lista = New List(Of clsStructStangTyp)
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eTaksidaa, "Tak sida a"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eTaksidab, "Tak sida b"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eBjalklag, "Bjälklag"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eVaggsidaa, "Vägg sida a"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eVaggsidab, "Vägg sida b"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.ePelarea, "Pelare a"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.ePelareb, "Pelare b"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.ePelarec, "Pelare c"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.ePelared, "Pelare d"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.ePelaree, "Pelare e"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eStanga, "Stång a"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eStangb, "Stång b"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eStangc, "Stång c"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eStangd, "Stång d"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eStange, "Stång e"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eStangf, "Stång f"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eStangg, "Stång g"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eStangh, "Stång h"))
        Lista.Add(New clsStructStangTyp(enumStangTypLista.eStangi, "Stång i"))

    End Sub

    Public Sub ResetLista()

        For Each x As clsStructStangTyp In Lista
            x.Aktiv = False
            ' Section keys also return to 0, the same value a new entry starts with.
            x.SectionTypeKey = 0
        Next

    End Sub

    Public Function GetStangTyp(ByVal sectionTypeKey As Integer) As clsStructStangTyp
        ' Returns the first entry with that section key, or Nothing; after ResetLista every entry
        ' has key 0, so key 0 matches the first entry.
        Return Lista.Find(Function(x) x.SectionTypeKey = sectionTypeKey)
    End Function

    Public Function GetLista() As List(Of clsStructStangTyp)
        Return Lista
    End Function

    Public Function GetStangText(ByVal e As enumStangTypLista) As String
        Return Me.Lista(e).Text
    End Function

    Public Function GetStangTypeKey(ByVal Text As String) As enumStangTypLista
        Dim Result As enumStangTypLista = enumStangTypLista.eTaksidaa ' Standardvärde
        ' Text that is Nothing, or that matches no entry's Text exactly, yields the default set
        ' above.
        If Not Text = Nothing Then
            Dim StangTyp As clsStructStangTyp = Lista.Find(Function(x) x.Text = Text)
            If Not IsNothing(StangTyp) Then
                Result = StangTyp.eStangTypeKey
            End If
        End If
        GetStangTypeKey = Result
    End Function

    Public Function GetSectionTypeKey(ByVal eStangTypKey As enumStangTypLista) As Integer
        Return Lista(eStangTypKey).SectionTypeKey
    End Function

    Public Sub SetSectionTypeKey(ByVal eStangTypKey As enumStangTypLista, ByVal key As Integer)
        ' The flag is raised even when the stored key does not change.
        mModifierad = True
        Lista(eStangTypKey).SectionTypeKey = key
    End Sub

    Public Sub SetAktiv(ByVal StangTypeKey As Integer)
        Lista(StangTypeKey).Aktiv = True
    End Sub

    Public Sub SetInAktiv(ByVal StangTypeKey As Integer)
        Lista(StangTypeKey).Aktiv = False
    End Sub

    Public Sub SetAktivAll()
        For Each x As clsStructStangTyp In Lista
            x.Aktiv = True
        Next
    End Sub

    Public Sub SetInAktivAll()
        For Each x As clsStructStangTyp In Lista
            x.Aktiv = False
        Next
    End Sub

    Public Function Count() As Integer
        Return Lista.Count()
    End Function

    Public Function isAktiv(ByVal SectionTypeKey As Integer) As Boolean
        Try
            ' An unknown key makes GetStangTyp return Nothing, and reading Aktiv then throws,
            ' which the Catch turns into False.
            Return GetStangTyp(SectionTypeKey).Aktiv
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Read-and-clear: returns True once after one or more SetSectionTypeKey calls, and False after
    ''' that until the next set.
    ''' </summary>
    Public Shared Function Modifierad() As Boolean
        If mModifierad Then
            mModifierad = False
            Return True
        Else
            Return False
        End If
    End Function

End Class
