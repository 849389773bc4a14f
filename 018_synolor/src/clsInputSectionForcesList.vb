' Keeps an ordered list of section-force rows and moves it to and from cyraDex.InputParam, using
' each row's position as its irad index and storing the row count separately. Loading or adding
' sets a list-level modified flag, which Modifierad combines with each row's own flag and then
' clears. Report prints the rows as a numbered table.
Option Strict Off
Option Explicit On
Public Class clsInputSectionForcesList
    Public list As List(Of clsInputSectionForces)
    Private mModifierad As Boolean

    Public Sub New()
        list = New List(Of clsInputSectionForces)
        mModifierad = False
    End Sub

    Public Function Modifierad() As Boolean
        Modifierad = mModifierad
        For Each item As clsInputSectionForces In list
            ' Or does not short-circuit, so every item's Modifierad is called even after a true
            ' result.
            Modifierad = item.Modifierad() Or Modifierad
        Next item
        mModifierad = False
    End Function

    Public Sub SetIndataParam()
        Dim force As clsInputSectionForces
        Dim n As Integer = 0

        ' Rows are renumbered from 0 so the stored rows stay contiguous and GetIndataParam can
        ' read them back by index up to the count.
        For Each force In list
            force.irad = n
            force.SetIndataParam()
            n = n + 1
        Next
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eSnittkraft_antal, list.Count, 0, 0)
    End Sub

    Public Sub GetIndataParam()
        Dim force As clsInputSectionForces
        Dim n As Integer
        Dim n_max As Integer

        list.Clear()
        ' A stored count of 0 gives n_max = -1, so the loop is skipped and the list stays empty.
        n_max = CInt(cyraDex.InputParam.GetIndataParamInteger(enumInPar.eSnittkraft_antal, 0, 0)) - 1
        For n = 0 To n_max
            force = New clsInputSectionForces
            force.irad = n
            force.GetIndataParam()
            list.Add(force)
        Next
        mModifierad = True
    End Sub

    Public Sub Add(ByVal force As clsInputSectionForces)
        mModifierad = True
        list.Add(force)
    End Sub

    Public Sub Report()
        Dim tString() As String = _
            {"Snittkrafter................................................@", _
             "       Brottstadie........   Bruksstadie........", _
             "Snitt     NEd        MEd       NEd         MEd     Höjd  Nexc", _
             " nr        kN        kNm        kN         kNm      mm   mm"}

        cyraDex.Doc.BeginTable(5)
        Dim n As Integer = 1
        For Each item As clsInputSectionForces In list
            If cyraDex.Doc.PrintHeading(1) Then
                cyraDex.Doc.AddRows(2)
                cyraDex.Doc.AddText(tString(0))
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(tString(1))
                cyraDex.Doc.AddText(tString(2))
                cyraDex.Doc.AddText(tString(3))
            End If
            ' Rows are numbered from 1, and h and en are multiplied by 1000 to match the mm
            ' columns of the heading.
            cyraDex.Doc.AddWrite(New String() {"I3", "2X", "F11.1", "F11.1", "F11.1", "F11.1", "F6.0", "F6.0"}, _
                                New Object() {n, item.NEdULS.num, item.MEdULS.num, item.NEdSLS.num, item.MEdSLS.num, item.h.num * 1000, item.en.num * 1000})
            n = n + 1
        Next
        cyraDex.Doc.EndTable()

    End Sub
End Class
