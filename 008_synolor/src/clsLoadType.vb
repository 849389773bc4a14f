' clsCombFakt is a clsFlyttal number set to the range -9.9 to 9.9 and shown with two decimals.
' clsLoadComb holds the factors of one load combination in a dictionary sorted by
' clsLoadType.enumStandard, and its kind e says whether it is an ultimate, serviceability,
' characteristic or accident combination. Factors are added with Add or AddNonZero and are then
' queried or cleared as a set.
Option Strict Off
Option Explicit On

Public Class clsCombFakt
    Inherits clsFlyttal
    Public Sub New()
        MinTal = -9.9
        MaxTal = 9.9
        FormatTal = "0.00"
    End Sub

    Public Sub New(ByVal Fakt As Single)
        MinTal = -9.9
        MaxTal = 9.9
        FormatTal = "0.00"
        num = Fakt
    End Sub

    ''' <summary>
    ''' Assigns the text to txt and leaves conversion to the base class; AddNonZero reads the result
    ''' through num.
    ''' </summary>
    Public Sub New(ByVal szFakt As String)
        MinTal = -9.9
        MaxTal = 9.9
        FormatTal = "0.00"
        txt = szFakt
    End Sub

End Class

Public Class clsLoadComb
    ''' <summary>
    ''' Keys are unique, so a second Add with the same load type throws an ArgumentException.
    ''' </summary>
    Public LoadFaktors As New SortedDictionary(Of clsLoadType.enumStandard, clsCombFakt)
    Public desc As String
    Public Enum enumType
        Characteristic
        SLS
        SLS_def
        ULS
        ULS_std
        ULS_Lift
        Accident
    End Enum
    Public e As enumType

    Function ULS() As Boolean
        ULS = (e = enumType.ULS Or e = enumType.ULS_std Or e = enumType.ULS_Lift)
    End Function

    Function SLS() As Boolean
        SLS = (e = enumType.SLS Or e = enumType.SLS_def)
    End Function

    Function ULS_std() As Boolean
        ULS_std = (e = enumType.ULS_std)
    End Function
    Function Def() As Boolean
        Def = (e = enumType.SLS_def)
    End Function

    Function Lift() As Boolean
        Lift = (e = enumType.ULS_Lift)
    End Function
    Function Accident() As Boolean
        Accident = (e = enumType.Accident)
    End Function
    Sub New(ByVal e As enumType, ByVal desc As String, Optional ByVal No As Integer = 9)
        Me.desc = desc
        Me.e = e
    End Sub
    ''' <summary>
    ''' Keeps a reference to the caller's dictionary, so later Add or Clear calls change the
    ''' caller's instance too.
    ''' </summary>
    Sub New(ByVal e As enumType, ByVal desc As String,
            ByVal LoadFaktors As SortedDictionary(Of clsLoadType.enumStandard, clsCombFakt))
        Me.desc = desc
        Me.e = e
        Me.LoadFaktors = LoadFaktors
    End Sub
    ''' <summary>
    ''' With bAdd False nothing is stored, so callers can add a factor conditionally in one line.
    ''' </summary>
    Sub Add(ByVal e As clsLoadType.enumStandard, ByVal fkt As Single, Optional ByVal bAdd As Boolean = True)
        If bAdd Then
            LoadFaktors.Add(e, New clsCombFakt(fkt))
        End If
    End Sub
    ''' <summary>
    ''' A factor whose value is exactly zero is not stored, so exist and MaxTyp never see that key.
    ''' </summary>
    Sub AddNonZero(ByVal e As clsLoadType.enumStandard, ByVal szfakt As String)
        Dim tmp As New clsCombFakt(szfakt)
        If tmp.num = 0 Then Exit Sub
        LoadFaktors.Add(e, tmp)
    End Sub

    ''' <summary>
    ''' Calls Modifierad on every factor without stopping at the first True.
    ''' </summary>
    Function Modifierad() As Boolean
        Dim b As Boolean = False
        For Each x As KeyValuePair(Of clsLoadType.enumStandard, clsCombFakt) In LoadFaktors
            b = x.Value.Modifierad Or b
        Next
        Return b
    End Function

    ''' <summary>
    ''' Uses an exact comparison with zero, unlike the shared overload below, which allows a
    ''' tolerance.
    ''' </summary>
    Function NonZero() As Boolean
        Dim b As Boolean = False
        For Each x As KeyValuePair(Of clsLoadType.enumStandard, clsCombFakt) In LoadFaktors
            b = x.Value.num <> 0 Or b
        Next
        Return b
    End Function

    ''' <summary>
    ''' Returns the highest numeric key value, or 0 for an empty dictionary; since keys are sorted,
    ''' this is the last key when all keys are at least 0.
    ''' </summary>
    Function MaxTyp() As Integer
        MaxTyp = 0

        For Each x As KeyValuePair(Of clsLoadType.enumStandard, clsCombFakt) In LoadFaktors
            MaxTyp = Math.Max(MaxTyp, x.Key)
        Next
        MaxTyp = MaxTyp
    End Function

    ''' <summary>
    ''' Tolerance 0.00001: 0.000005 counts as zero and 0.00002 does not.
    ''' </summary>
    Shared Function NonZero(ByVal LoadFaktor As Single) As Boolean
        NonZero = (System.Math.Abs(LoadFaktor) > 0.00001)
    End Function
    ''' <summary>
    ''' Zeroes the values but keeps the keys, so exist returns False afterwards and adding the same
    ''' key again still throws.
    ''' </summary>
    Sub Clear()
        For Each x As KeyValuePair(Of clsLoadType.enumStandard, clsCombFakt) In LoadFaktors
            x.Value.num = 0
        Next
    End Sub

    ''' <summary>
    ''' A key that is present but holds a factor near zero gives False, the same result as a missing
    ''' key.
    ''' </summary>
    Function exist(e As clsLoadType.enumStandard) As Boolean
        If LoadFaktors.ContainsKey(e) Then
            Return NonZero(LoadFaktors(e).num)
        End If
        Return False
    End Function
End Class
