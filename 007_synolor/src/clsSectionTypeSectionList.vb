' Keeps an ordered list of section rows whose Id matches their list position, and syncs it with
' cyraDex.InputParam. SetIndataParam writes the row count, then each row's type under its index,
' then lets each row write its values. GetIndataParam rebuilds the rows from the stored count and
' types, or creates one default dimensioned row when no count is stored. The Modifierad getter
' combines the list's own change flag, which reading clears, with every row's flag.
Imports System.Collections.Generic
Public Class clsSectionTypeSectionList
    Public Items As New List(Of clsSectionTypeSection)
    Private m_Modifierad As Boolean = True
    Public Property Modifierad As Boolean
        Get
            Modifierad = m_Modifierad
            ' Reading resets the list's own flag, so a second read returns False unless some row
            ' still reports a change.
            m_Modifierad = False

            For Each item In Items
                ' Or evaluates both sides, so each row's Modifierad is called even once the result
                ' is True.
                Modifierad = item.Modifierad Or Modifierad
            Next
        End Get
        Set(value As Boolean)
            m_Modifierad = value
        End Set
    End Property
    Sub Add(row As clsSectionTypeSection)
        ' Id equals the position the row will take, e.g. 2 when two rows already exist.
        row.Id = Items.Count
        Items.Add(row)
        m_Modifierad = True
    End Sub
    Sub Remove(index As Integer)
        ' Later rows keep their old Id until SetIndataParam or Update renumbers them.
        Items.RemoveAt(index)
        m_Modifierad = True
    End Sub
    Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad
        If Modifierad_SetIndataParam Then SetIndataParam()
        Modifierad_SetIndataParam = Modifierad_SetIndataParam
    End Function
    Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eRam_Antal_Tvarsnitt, Items.Count)
        Dim i As Integer = 0
        For Each item In Items
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.eTvarsnitt_rad_Material, item.SectionType, i)
            item.Id = i
            item.SetIndataParam()
            i = i + 1
        Next
    End Sub
    Sub GetIndataParam()
        Items.Clear()
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eRam_Antal_Tvarsnitt) Then
            For i = 0 To cyraDex.InputParam.GetIndataParamInteger(enumInPar.eRam_Antal_Tvarsnitt) - 1
                Dim eSectionType As enumSectionType = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eTvarsnitt_rad_Material, i)
                Dim item As New clsSectionTypeSection(eSectionType)
                ' Id must be set before loading, because each row reads its values keyed by Id.
                item.Id = i
                item.GetIndataParam()
                Items.Add(item)
            Next
        Else
            ' With no stored count, the list starts with a single dimensioned row at Id 0.
            Dim item As New clsSectionTypeSection(enumSectionType.ematt)
            item.Id = 0
            Items.Add(item)
        End If

    End Sub
    Sub Data2For()
        For Each item In Items
            item.Data2For()
        Next
    End Sub
    Sub Update()
        Dim i As Integer = 0
        For Each item In Items
            item.Id = i
            i = i + 1
        Next
        Data2For()
    End Sub
End Class
