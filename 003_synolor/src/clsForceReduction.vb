''' <summary>
''' Keeps one reduction row per loaded section of a path line and turns the rows into two shared
''' lookup tables, one for moment and one for shear, keyed by section number. CreateList builds the
''' rows from the loaded sections of a line. The Update overload that takes a line refreshes their
''' section numbers in place. The parameterless Update fills IndexMEdRed and IndexVEdRed from each
''' row's chosen reduction kind. SetIndataParam and GetIndataParam move rows to and from input
''' storage by position, so row order must stay the same between the two.
''' </summary>
Public Class clsForceReduction
    '2.2.6.0
    Public list As List(Of clsForceRowReduction)
    ''' <summary>
    ''' Both tables are Shared by every instance, so the last parameterless Update on any instance
    ''' decides what they hold.
    ''' </summary>
    Public Shared IndexMEdRed As New Dictionary(Of Integer, clsForceRowReduction)
    Public Shared IndexVEdRed As New Dictionary(Of Integer, clsForceRowReduction)

    Public Sub New()
        list = New List(Of clsForceRowReduction)
    End Sub

    Public ReadOnly Property Valid As Boolean
        Get
            Return list.Count > 0
        End Get
    End Property

    ''' <summary>
    ''' Renumbers irad from 0 by list position before each row writes itself, so removing a row
    ''' shifts every later row down one slot.
    ''' </summary>
    Public Sub SetIndataParam()
        Dim i As Integer = 0
        For Each oForceRowSupportError As clsForceRowReduction In list
            oForceRowSupportError.irad = i
            oForceRowSupportError.SetIndataParam()
            i += 1
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds as many rows as the list held before, each reading its values at position irad; an
    ''' empty list stays empty and nothing is read.
    ''' </summary>
    Public Sub GetIndataParam()
        Dim NumberOfRows As Integer = list.Count
        list.Clear()
        For irad As Integer = 0 To NumberOfRows - 1
            Dim Force As New clsForceRowReduction
            Force.irad = irad
            Force.GetIndataParam()
            list.Add(Force)
        Next
    End Sub

    Public Function Modifierad() As Boolean
        Dim flag As Boolean = False
        For Each oRow As clsForceRowReduction In list
            ' Or evaluates both sides, so every row's check runs even after a change has been
            ' found.
            flag = oRow.Modifierad() Or flag
        Next
        Return flag
    End Function

    Public Function Modifierad_SetIndataParam() As Boolean
        If Modifierad() Then
            SetIndataParam()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rows get From = Section, To = Section + 1 and iUpplag counting from 1, e.g. loaded sections
    ''' 2 and 7 give rows 2–3 with iUpplag 1 and 7–8 with iUpplag 2; both reductions start at "I".
    ''' </summary>
    Public Sub CreateList(ByVal CurrentLine As Integer, ByVal lAntalSnitt As Integer)
        Dim Xpos As Single
        Dim Loaded As Boolean
        Dim iUpplag As Integer = 0

        list.Clear()
        ' Made for the current supports: their count is taken, so the next check keeps the list.
        cyraDex.Construction.Geometry.path.ModifieradSupport()
        For Section As Integer = 0 To lAntalSnitt - 1
            cyraDex.Construction.Geometry.path.Load(CurrentLine, Section, Xpos, Loaded)
            If Loaded Then
                Dim oReduction As New clsForceRowReduction
                With oReduction
                    .FromSection = Section
                    .ToSection = Section + 1

                    .Moment.Value = "I"
                    .Tvarkraft.Value = "I"

                    .iUpplag = iUpplag + 1

                End With
                list.Add(oReduction)
                iUpplag += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Expects the list to hold at least one row per loaded section, in the order CreateList made
    ''' them; only section numbers and iUpplag are refreshed, so each row keeps its chosen
    ''' reductions.
    ''' </summary>
    Public Sub Update(ByVal CurrentLine As Integer, ByVal lAntalSnitt As Integer)
        Dim Xpos As Single
        Dim Loaded As Boolean
        Dim iUpplag As Integer = 0

        For Section As Integer = 0 To lAntalSnitt - 1
            cyraDex.Construction.Geometry.path.Load(CurrentLine, Section, Xpos, Loaded)
            If Loaded Then
                Dim oReduction As clsForceRowReduction = list(iUpplag)
                With oReduction
                    .FromSection = Section
                    .ToSection = Section + 1
                    .iUpplag = iUpplag + 1
                End With
                list(iUpplag) = oReduction
                iUpplag += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Dictionary.Add throws on a key already present, so no two entries in one table may share a
    ''' section number; a row whose kind matches no case adds nothing to that table.
    ''' </summary>
    Public Sub Update()
        IndexMEdRed.Clear()
        IndexVEdRed.Clear()
        For Each oReduction As clsForceRowReduction In list
            Select Case oReduction.eMoment
                ' rb8 stores the row itself under both of its section keys, with no step outside
                ' the span.
                Case enumForceRowReduction.rb8
                    oReduction.RedSection = oReduction.FromSection
                    IndexMEdRed.Add(oReduction.FromSection, oReduction)
                    oReduction.RedSection = oReduction.ToSection
                    IndexMEdRed.Add(oReduction.ToSection, oReduction)
                Case enumForceRowReduction.SupportEdge
                    ' Keys keep their RedSection and Left in copies. The support section: moment and
                    ' shear at its edge toward the section before. From 5 at x 10, width 0.6: x 9.7.
                    oReduction.RedSection = oReduction.FromSection - 1
                    oReduction.Left = True
                    IndexMEdRed.Add(oReduction.FromSection, oReduction.Kopia())
                    oReduction.RedSection = oReduction.ToSection
                    oReduction.Left = False
                    IndexMEdRed.Add(oReduction.ToSection, oReduction.Kopia())
                Case enumForceRowReduction.FE_ElementEdge
                    ' For the element edge, RedSection steps one section outward at each end, and
                    ' each key gets its own copy.
                    oReduction.RedSection = oReduction.FromSection - 1
                    IndexMEdRed.Add(oReduction.FromSection, oReduction.Kopia())
                    oReduction.RedSection = oReduction.ToSection + 1
                    IndexMEdRed.Add(oReduction.ToSection, oReduction.Kopia())
            End Select
            Select Case oReduction.eTvarkraft
                Case enumForceRowReduction.SupportEdge
                    oReduction.RedSection = oReduction.FromSection - 1
                    oReduction.Left = True
                    IndexVEdRed.Add(oReduction.FromSection, oReduction.Kopia())
                    oReduction.RedSection = oReduction.ToSection
                    oReduction.Left = False
                    ' The To key holds the row itself, so it carries the RedSection and Left set
                    ' just before.
                    IndexVEdRed.Add(oReduction.ToSection, oReduction)
                Case enumForceRowReduction.FE_ElementEdge
                    ' Element edge for shear, as for moment, looks one section outside the span.
                    ' From 3 and To 4 give 2 and 5.
                    oReduction.RedSection = oReduction.FromSection - 1
                    IndexVEdRed.Add(oReduction.FromSection, oReduction.Kopia())
                    oReduction.RedSection = oReduction.ToSection + 1
                    IndexVEdRed.Add(oReduction.ToSection, oReduction)
            End Select
        Next
    End Sub

End Class
