''' <summary>
''' Stores a timber section's width b, height h, section type and quality, and builds the display
''' label once in the constructor; since the fields are public, changing them afterwards leaves text
''' stale.
''' </summary>
Public Class BalkDimension
    Sub New(b As Single, h As Single, eTvarsnitt As enumTvarsnittEc5, eKvalitet As enumKvalitetEc5)
        Me.b = b
        Me.h = h
        Me.eTvarsnitt = eTvarsnitt
        Select Case eTvarsnitt
            Case enumTvarsnittEc5.eHomogent
                ' Dimensions are scaled by 1000 and every lowercase "e" is stripped from the
                ' quality name.
                text = (b * 1000).ToString & "x" & (h * 1000).ToString & " " & Replace(eKvalitet.ToString, "e", "")
            Case enumTvarsnittEc5.eLimtra
                text = "Limträ " & (b * 1000).ToString & "x" & (h * 1000).ToString & " " & Replace(eKvalitet.ToString, "e", "")
            ' Any other section type gets a label without quality.
            Case Else
                text = "Kerto " & (b * 1000).ToString & "x" & (h * 1000).ToString
        End Select

        Me.eKvalitet = eKvalitet
    End Sub
    Public b As Single
    Public h As Single
    Public text As String
    Public eTvarsnitt As enumTvarsnittEc5
    Public eKvalitet As enumKvalitetEc5
End Class
