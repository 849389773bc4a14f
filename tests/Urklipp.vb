''' <summary>
''' Runs the part of a test that goes through the clipboard: on a single-threaded apartment, as the
''' programs do, and holding a lock file, since the test assemblies run side by side on one X
''' display and share its clipboard.
''' </summary>
Public Module Urklipp
    Public Sub Kor(ByVal jobb As Action)
        Dim las As String = IO.Path.Combine(IO.Path.GetTempPath(), "synolor-urklipp.lock")
        Dim fil As IO.FileStream = Nothing
        Dim slut As Date = Date.Now.AddSeconds(30)
        Do
            Try
                fil = New IO.FileStream(las, IO.FileMode.CreateNew, IO.FileAccess.Write, IO.FileShare.None, 1, IO.FileOptions.DeleteOnClose)
            Catch ex As IO.IOException
                ' A lock left by a test run that was killed is taken over after 30 s.
                If Date.Now > slut Then IO.File.Delete(las) Else Threading.Thread.Sleep(50)
            End Try
        Loop While fil Is Nothing
        Try
            Dim t As New Threading.Thread(AddressOf jobb.Invoke)
            t.SetApartmentState(Threading.ApartmentState.STA)
            t.Start() : t.Join()
        Finally
            fil.Dispose()
        End Try
    End Sub
End Module
