''' <summary>
''' Computes a value per numbered layer and keeps the results in a table that persists between
''' calls. DEF takes values for each layer from FSATT and FJORD and works out stresses and two
''' ratios. It stores them through RESDEF with "SAVE", and later calls with "LOAD" read them back.
''' </summary>
Module basDEF
    Sub DEF(ByRef ILKB As Integer, ByRef LEF As Single, ByRef BEF As Single, ByRef SQD As Single)
        Dim b As Single
        Dim c As Single
        Dim e As Single
        Dim f As Single
        Dim g As Single
        Dim i As Single
        Dim l As Single
        Dim m As Single
        Dim o As Single
        Dim p As Single
        Dim r As Single
        Dim s As Single = LEF * BEF * SQD

        Dim v As Single
        Dim w As Single
        Dim x As Single
        Dim y As Single
        Dim z As Single
        Dim [as] As Single
        Dim ílag As Integer
        Dim NR As Integer = 0
        v = 0
        Do
            NR = NR + 1
            Call FSATT(NR, ílag, b, c, "LOAD")


            ' Stops at the first layer whose b rounds to zero after multiplying by 1000, e.g. b =
            ' 0.0004 gives 0.4, which rounds to 0.
            If Math.Round((b * 1000)) = 0 Then Exit Do

            Call FJORD(ílag, e, f, g, i, l, m, o, p, r, "LOAD")
            m = m * 1000
            x = (m / (o * 1))
            ' With LEF=2, BEF=1, SQD=100, v=0 and b=1, s=200 and w=200/(2.5*1.5)≈53.33.
            If cyraDex.Construction.Plattstrimla Then w = s / (BEF + v + b / 2) Else w = s / ((LEF + v + b / 2) * (BEF + v + b / 2))
            ' v is updated after w, so w uses the depth to the middle of the current layer.
            v = v + b
            [as] = w + c
            y = [as] / x * b
            z = [as] / m * b

            Call RESDEF(ILKB, NR, w, [as], x / 1000, m / 1000, y, z, "SAVE")

        Loop



    End Sub

    Sub RESDEF(ByRef ILKB As Integer, ByRef NR As Integer, ByRef DSIG1 As Single, ByRef DSIGT As Single, ByRef ED As Single, ByRef EK As Single, ByRef SD As Single, ByRef SK As Single, ByRef COMND As String)
        ' Static keeps values between calls, and any index above 20 throws.
        Static DEF(20, 20, 6) As Single

        If COMND = "SAVE" Then
            DEF(ILKB, NR, 1) = DSIG1
            DEF(ILKB, NR, 2) = DSIGT
            DEF(ILKB, NR, 3) = ED
            DEF(ILKB, NR, 4) = EK
            DEF(ILKB, NR, 5) = SD
            DEF(ILKB, NR, 6) = SK

        ElseIf COMND = "LOAD" Then
            DSIG1 = DEF(ILKB, NR, 1)
            DSIGT = DEF(ILKB, NR, 2)
            ED = DEF(ILKB, NR, 3)
            EK = DEF(ILKB, NR, 4)
            SD = DEF(ILKB, NR, 5)
            SK = DEF(ILKB, NR, 6)

        End If
    End Sub

End Module
