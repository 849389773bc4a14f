''' <summary>
''' The tests' xunit framework: the plain one, but it first opens a connection to the X display
''' and keeps it for the life of the test process. Xvfb resets itself whenever its last client
''' disconnects (a test host ending), and a test host that connects during that reset cannot open
''' the display at all; a connection held from the start waits out a reset once and then keeps the
''' server from resetting under the Windows Forms that the tests create.
''' </summary>
Public Class SkarmRamverk
    Inherits Xunit.Sdk.XunitTestFramework

    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Shared Function XOpenDisplay(ByVal namn As IntPtr) As IntPtr
    End Function

    Public Sub New(ByVal messageSink As Xunit.Abstractions.IMessageSink)
        MyBase.New(messageSink)
        For forsok As Integer = 1 To 100
            If XOpenDisplay(IntPtr.Zero) <> IntPtr.Zero Then Exit For
            Threading.Thread.Sleep(100)
        Next
    End Sub
End Class
