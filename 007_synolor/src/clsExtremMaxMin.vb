''' <summary>
''' Shared store of min/max extremes, keyed by load curve and segment and common to the whole
''' application.
''' </summary>
Public Class clsExtremMaxMin
    ''' <summary>
    ''' Used as a dictionary key; equality and hashing come from comparing both fields by value.
    ''' </summary>
    Public Structure structKeyExtremMaxMin
        Dim KURVA As Integer
        Dim ISEGM As Integer
        Public Sub New(KURVA As Integer, ISEGM As Integer)
            Me.KURVA = KURVA
            Me.ISEGM = ISEGM
        End Sub
    End Structure
    '
    ' extremerna sparas här temporärt
    '
    Public Shared sMIN As New Dictionary(Of structKeyExtremMaxMin, Single)
    Public Shared sMAX As New Dictionary(Of structKeyExtremMaxMin, Single)
    '
    ' hämta extrem
    ' param:::: KURVA LAST		:  = 0, PERM , = 1, VIND ,= 2, NOLL   
    ' param:::: ISEGM :  0 = PEL2  , 1 = PEL1 , 2 = SPAN
    '
    Public Shared Function Min_Get(ByVal KURVA As Integer, ByVal ISEGM As Integer) As Single
        Dim value As structKeyExtremMaxMin = New structKeyExtremMaxMin(KURVA, ISEGM)

        ' Throws KeyNotFoundException if Min_Save has not stored this pair since the last clear.
        Return sMIN.Item(value)
    End Function
    '
    ' hämta extrem
    ' param:::: KURVA LAST		:  = 0, PERM , = 1, VIND ,= 2, NOLL   
    ' param:::: ISEGM :  0 = PEL2  , 1 = PEL1 , 2 = SPAN
    '
    Public Shared Function Max_Get(ByVal KURVA As Integer, ByVal ISEGM As Integer) As Single
        Dim value As structKeyExtremMaxMin = New structKeyExtremMaxMin(KURVA, ISEGM)

        ' Throws KeyNotFoundException if Max_Save has not stored this pair since the last clear.
        Return sMAX.Item(value)
    End Function
    '
    ' spara max extrem
    ' Anm.: måste ha stod för att hämta med
    '
    Public Shared Sub Max_Save(ByVal KURVA As Integer, ByVal ISEGM As Integer, ByVal value As Single)
        Dim k As structKeyExtremMaxMin = New structKeyExtremMaxMin(KURVA, ISEGM)

        ' A later save for the same pair replaces the earlier value.
        If (sMAX.ContainsKey(k) = True) Then
            sMAX.Item(k) = value
        Else
            sMAX.Add(k, value)
        End If
    End Sub
    '
    ' spara min extrem
    ' Anm.: måste ha stod för att hämta med
    '
    Public Shared Sub Min_Save(ByVal KURVA As Integer, ByVal ISEGM As Integer, ByVal value As Single)
        Dim k As structKeyExtremMaxMin = New structKeyExtremMaxMin(KURVA, ISEGM)

        If (sMIN.ContainsKey(k) = True) Then
            sMIN.Item(k) = value
        Else
            sMIN.Add(k, value)
        End If
    End Sub
    '
    ' rensa klass (en initialering behövs )
    '
    Public Shared Sub clear()
        ' Empties both tables, so every Get fails until the pairs are saved again.
        sMIN.Clear()
        sMAX.Clear()
    End Sub
End Class
