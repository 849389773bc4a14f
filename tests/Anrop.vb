''' <summary>
''' The methods that a handler of a form calls, read from its compiled body (call or callvirt and a
''' method token): a program's frmMain is not made in the tests, as it checks the licence.
''' </summary>
Friend Module Anropslista
    Function Anrop(ByVal form As Type, ByVal sHandler As String) As List(Of String)
        Dim m = form.GetMethod(sHandler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim il = m.GetMethodBody().GetILAsByteArray()
        Dim lista As New List(Of String)
        For i As Integer = 0 To il.Length - 5
            If il(i) = &H28 Or il(i) = &H6F Then
                Try
                    lista.Add(m.Module.ResolveMethod(BitConverter.ToInt32(il, i + 1)).Name)
                Catch ex As ArgumentException
                End Try
            End If
        Next
        Return lista
    End Function
End Module
