' Keeps the ordered list of shear design rows and expands them into per-section lookup tables.
' Rows are saved with consecutive row indices starting at 0 and read back until the first
' undefined index, so list order is the stored order. init must run after the rows change for
' AsoList, BetaList and KiList to match them.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Public Class clsShearDimList

    Public list As New List(Of clsShearDim)
    Public BetaList As New Dictionary(Of Integer, Single)
    Public KiList As New Dictionary(Of Integer, Single)
    Public AsoList As New Dictionary(Of Integer, Single)
    ''' <summary>
    ''' Set by Add and Delete, and merged with each row's own flag when Modifierad is read.
    ''' </summary>
    Private mModifierad As Boolean = False

    Public Sub Initialize()
        list.Clear()
    End Sub

    Public Sub Add(ByVal row As clsShearDim)
        list.Add(row)
        mModifierad = True
    End Sub
    Public Sub Delete(ByVal row As clsShearDim)
        list.Remove(row)
        mModifierad = True
    End Sub

    Public Sub SetIndataParam(ByVal id As Integer)
        Dim rowid As Integer = 0
        For Each row As clsShearDim In list
            row.SetIndataParam(id, rowid)
            rowid = rowid + 1
        Next
    End Sub

    Public Sub GetIndataParam(ByVal id As Integer)
        Dim rowid As Integer = 0
        list.Clear()
        Do While cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.ecdb_Reinforcement_sheardim_rad_kol_type, id, rowid)
            Dim row As clsShearDim = New clsShearDim
            row.GetIndataParam(id, rowid)
            list.Add(row)
            rowid = rowid + 1
        Loop
    End Sub

    ''' <summary>
    ''' Reading returns whether anything changed and resets the list's own flag to False. A second
    ''' read right after returns False unless a row still reports a change.
    ''' </summary>
    Public Property Modifierad() As Boolean
        Get
            For Each row As clsShearDim In list
                mModifierad = row.Modifierad() Or mModifierad
            Next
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

    ''' <summary>
    ''' Each section s from 0 to NoOfSection - 1 that falls inside a row's inclusive range gets that
    ''' row's value in the table for its alternative. Example: a beta row from 2 to 4 with 10
    ''' sections adds keys 2, 3 and 4. Sections covered by no row have no key.
    ''' </summary>
    Public Sub init(ByVal NoOfSection As Integer)

        AsoList.Clear()
        BetaList.Clear()
        KiList.Clear()

        For Each row As clsShearDim In list
            For s = 0 To NoOfSection - 1
                If row.SectionFrom.num <= s And s <= row.SectionToo.num Then
                    Select Case row.eAlternative
                        Case enumShearDim.eAso
                            ' Where rows of one alternative overlap, the later row sets the
                            ' section's value.
                            AsoList(s) = row.Aso.num
                        Case enumShearDim.eBeta
                            BetaList(s) = row.beta.num
                        Case Else
                            KiList(s) = row.ki.num
                    End Select
                End If

            Next s
        Next

    End Sub

End Class
