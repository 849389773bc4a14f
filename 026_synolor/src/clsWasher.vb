''' <summary>
''' Sets washer dimensions from a bolt diameter given in metres. Each method converts it to
''' millimetres and takes the first band whose bound exceeds it. Height and outer diameter are
''' stored in metres, but d0 is in millimetres. Neither method changes type.
''' </summary>
Public Class clsWasher
    '2x ISO 7089
    Public Enum enumWasherType
        Circle
        Rect
    End Enum
    Public Property height As Single
    Public Property diam As Single
    Public Property d0 As Single
    Public Property type As enumWasherType = enumWasherType.Circle
#Region "Med brb"
    ''' <summary>
    ''' For 20 mm (d = 0.02), the first band gives height 0.003, diam 0.037 and d0 21. From 31 mm
    ''' upward no band matches, and the properties keep their earlier values.
    ''' </summary>
    Sub Size_brb(d As Single)
        Dim d_mm As Single
        d_mm = d * 1000
        If (d_mm < 21) Then
            height = 0.003
            diam = 0.037
            d0 = 21 '1 to 18
        ElseIf (d_mm < 25) Then
            height = 0.004
            diam = 0.045
            d0 = 25 '22 to 22
        ElseIf (d_mm < 28) Then
            height = 0.004
            diam = 0.05
            d0 = 28 '24 to 27
        ElseIf (d_mm < 31) Then
            height = 0.004
            diam = 0.056
            d0 = 31 '28 to 30
        End If

    End Sub
#End Region

#Region "Med 10.9"
    ''' <summary>
    ''' Every diameter gets a size, because 31 mm and above falls to the last band.
    ''' </summary>
    Sub Size10_9(d As Single)
        Dim d_mm As Single

        d_mm = d * 1000
        If (d_mm < 13) Then
            height = 0.003
            diam = 0.024
            d0 = 13 '1 to 13
        ElseIf (d_mm < 17) Then
            height = 0.004
            diam = 0.03
            d0 = 17 '14 to 16
        ElseIf (d_mm < 21) Then
            height = 0.004
            diam = 0.037
            d0 = 21 '18 to 20
        ElseIf (d_mm < 23) Then
            height = 0.004
            diam = 0.039
            d0 = 23 '20 to 22
        ElseIf (d_mm < 25) Then
            height = 0.004
            diam = 0.044
            d0 = 25 '22 to 24
        ElseIf (d_mm < 28) Then
            height = 0.005
            diam = 0.05
            d0 = 28 '21 to 26
        ElseIf (d_mm < 31) Then
            height = 0.005
            diam = 0.056
            d0 = 31 '28 to 30
        Else
            height = 0.006
            diam = 0.066
            d0 = 37 '34 to 36
        End If

    End Sub

#End Region


End Class
