''' <summary>
''' Evaluates arithmetic text in two separate ways. Calculate turns periods into commas and passes
''' the text to EvaluateExpression, which splits at the loosest operator outside parentheses and
''' recurses on both sides, then handles parentheses, leading signs, four named functions and plain
''' numbers. ZCALC reads formulas whose letters A to Z index an array. It handles MIN, MAX and MEAN
''' lists directly; other text is split into tokens, reordered with an operator stack and run on a
''' value stack of up to 20 entries, with ZR converting digit runs.
''' </summary>
Module basCalculate
    ''' <summary>
    ''' Ordered from loosest to tightest binding, with none highest; EvaluateExpression compares
    ''' these values, so the lowest one found is the operator applied last.
    ''' </summary>
    Private Enum enumPrecedence
        Plus
        Modulus
        IntDiv
        Times
        Power
        none
    End Enum
    ''' <summary>
    ''' Periods become commas, so literals reach Double.Parse with commas and are read as decimals
    ''' only where the current culture uses a decimal comma; the Double result is narrowed to
    ''' Single.
    ''' </summary>
    Public Function Calculate(ByRef szString As String) As Single
        Dim dval(0 To 22) As Single
        Dim szValue As String

        szValue = Replace(szString, ".", ",")
        Return CType(EvaluateExpression(szValue), Single)
    End Function
    ''' <summary>
    ''' Problems are shown in message boxes while evaluation goes on; text that fails to parse as a
    ''' number yields 0, and so does an empty string.
    ''' </summary>
    Private Function EvaluateExpression( _
ByVal expression As String) As Double
        ' Strip out spaces.
        Dim exp As String = expression.Replace(" ", "")
        Dim I, len_exp, num_parens, required_paren As Integer
        Dim sign_ok, new_sign_ok As Boolean
        len_exp = Len(exp)

        Debug.Print(exp)

        ' Return zero for empty expressions.
        If len_exp = 0 Then Return 0

        ' Characters that can precede a sign.
        Dim valid_pre_sign_chars As String = "eE*/^(<>=+-"

        ' Examine the string, calculating.
        sign_ok = True
        Dim c, lefthalf, righthalf As String
        Dim prec As enumPrecedence, prec_op As Integer

        prec = enumPrecedence.none

        ' One pass records the rank and position of the split point. Each test uses >=, so a later
        ' operator of equal rank wins: "8-3-2" splits at the second minus into (8-3)-2 = 3, and
        ' "2^3^2" gives (2^3)^2 = 64.
        For I = 0 To len_exp - 1
            ' Get this character.
            c = exp.Substring(I, 1)
            ' Digits, letters and closing parentheses leave this False, so a following + or - is
            ' binary.
            new_sign_ok = False

            ' Process the character.
            If c = " " Then
                ' Do nothing - skip spaces.

            ElseIf c = "(" Then
                ' Increase parenthesis count.
                num_parens = num_parens + 1
                new_sign_ok = True

            ElseIf c = ")" Then
                ' Decrease parenthesis count.
                num_parens = num_parens - 1
                new_sign_ok = False
                If num_parens < 0 Then MsgBox("Too many close parentheses in '" & expression & "'")

            ElseIf num_parens = 0 Then
                ' We're not in parentheses.
                ' See if this is an operator.
                Select Case c
                    ' Every operator makes the next character a sign position, so in "2*-3" the
                    ' minus is skipped, the split falls at the star and the result is 2 * -3 = -6.
                    Case "^", "*", "\", "/", "%", "+", "-"
                        ' Make sure this is not a sign, not an operator.
                        new_sign_ok = True
                        Select Case c
                            Case "^"
                                If prec >= enumPrecedence.Power Then
                                    prec = enumPrecedence.Power
                                    prec_op = I
                                End If
                            Case "*", "/"
                                If prec >= enumPrecedence.Times Then
                                    prec = enumPrecedence.Times
                                    prec_op = I
                                End If
                            Case "\"
                                If prec >= enumPrecedence.IntDiv Then
                                    prec = enumPrecedence.IntDiv
                                    prec_op = I
                                End If
                            Case "%"
                                If prec >= enumPrecedence.Modulus Then
                                    prec = enumPrecedence.Modulus
                                    prec_op = I
                                End If
                            Case "+", "-"
                                ' Find the last + or - in the expression
                                ' that is not a sign and not in parentheses.
                                If Not sign_ok And prec >= enumPrecedence.Plus Then
                                    prec = enumPrecedence.Plus
                                    prec_op = I
                                End If
                        End Select
                    ' Thus "1e-5" has no split point and reaches Double.Parse whole.
                    Case "e", "E"
                        ' An exponent mark lets the next "+" or "-" be read as a sign.
                        new_sign_ok = True
                End Select
            End If
            ' This character can be the beginning of a sign if
            ' it is an operator or open parenthesis.
            sign_ok = new_sign_ok
        Next I

        ' Check for unbalanced parentheses.
        If num_parens <> 0 Then _
             MsgBox("Missing close parenthesis in '" & expression & "'")

        ' An empty half counts as 0, so "2+" gives 2.
        If prec < enumPrecedence.none Then
            ' This is an operator.
            lefthalf = exp.Substring(0, prec_op)
            righthalf = exp.Substring(prec_op + 1)
            Dim ch As String = exp.Substring(prec_op, 1)
            Select Case ch
                Case "^"
                    ' Evaluate exponentiation.
                    Return Math.Pow(EvaluateExpression(lefthalf), EvaluateExpression(righthalf))
                Case "*"
                    ' Evaluate multiplication.
                    Return EvaluateExpression(lefthalf) * EvaluateExpression(righthalf)
                Case "/"
                    ' Evaluate division.
                    Return EvaluateExpression(lefthalf) / EvaluateExpression(righthalf)
                ' Both halves are rounded to Int64 before dividing, so 7.6\2 becomes 8\2 = 4.
                Case "\"
                    ' Evaluate integer division.
                    Return CType( _
                        EvaluateExpression(lefthalf), Int64) \ CType( _
                        EvaluateExpression(righthalf), Int64)
                ' Mod on Doubles keeps the left operand's sign: "-7%3" gives -1.
                Case "%"
                    ' Evaluate modulus.
                    Return EvaluateExpression(lefthalf) Mod EvaluateExpression(righthalf)
                Case "+"
                    ' Evaluate addition.
                    Return EvaluateExpression(lefthalf) + EvaluateExpression(righthalf)
                Case "-"
                    ' Evaluate subtraction.
                    Return EvaluateExpression(lefthalf) - EvaluateExpression(righthalf)
            End Select
        End If

        ' There is no operator at this level.
        If exp.StartsWith("(") And exp.EndsWith(")") Then
            ' Remove parentheses and evaluate.
            Return EvaluateExpression(exp.Substring(1, len_exp - 2))
        ElseIf exp.StartsWith("-") Then
            ' Turn unary negation into binary negation and try again.
            Return -EvaluateExpression(exp.Substring(1))
        ElseIf exp.StartsWith("+") Then
            ' Turn unary positivation into binary positivation and try again.
            Return EvaluateExpression(exp.Substring(1))
        Else
            ' See if we have a function.
            If len_exp > 5 And exp.EndsWith(")") Then
                ' See if there's an open parenthesis.
                Dim paren_pos As Integer = exp.IndexOf("(")
                Dim arg As String
                ' A name must precede the first parenthesis and is matched case-insensitively; for
                ' "sqrt(16)" the argument is the text between it and the last character, "16",
                ' giving 4. Unknown names fall through to Double.Parse.
                If paren_pos > 0 Then
                    ' We may have a function.
                    lefthalf = exp.Substring(0, paren_pos)
                    arg = exp.Substring(paren_pos + 1, len_exp - paren_pos - 2)
                    ' See if the function is defined.
                    Select Case lefthalf.ToLower()
                        Case "sin"
                            Return Math.Sin(EvaluateExpression(arg))
                        Case "cos"
                            Return Math.Cos(EvaluateExpression(arg))
                        Case "tan"
                            Return Math.Tan(EvaluateExpression(arg))
                        Case "sqrt"
                            Return Math.Sqrt(EvaluateExpression(arg))
                    End Select
                End If
            End If

            ' Failure shows a message and falls through to the final Return 0.
            Try
                ' Try converting to a number.
                Return Double.Parse(exp)
            Catch ex As Exception
                MsgBox("Error evaluating '" & expression & "' as a constant.")
            End Try
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Each letter in KOD reads A(1) for A through A(26) for Z. Returns -1 when the value stack
    ''' would pass 20 entries.
    ''' </summary>
    Public Function ZCALC(ByRef KOD As String, ByRef A() As Single) As Single
        Dim ST(80) As String
        Dim ZY(80) As String
        Dim ZK(80) As String
        Dim VY(80) As String
        Dim I7 As Integer
        Dim L1, L2 As Integer
        Dim B7 As String
        Dim Y, V, N, PP, OY, OK As Integer
        Dim I As Integer
        Dim A00 As Single
        Dim KLA1, KLA2 As Boolean
        Dim BX(20)
        Dim FUNC As String
        Dim SIFFRA As String
        ' Positions 1 to 6 are the parentheses and -, +, *, /, which are decoded by position
        ' later; letters start at 7, so InStr less six maps A to 1.
        FUNC = "()-+*/ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        ' Characters treated as part of a number; ; is included so inserted separators pass to the
        ' output like digits.
        SIFFRA = "0123456789.,;"
        I = 1
        Do
            ZY(I) = vbNullString
            ZK(I) = vbNullString
            ST(I) = vbNullString
            I = I + 1
        Loop Until I > 80
        I = 0
        L2 = Len(KOD)
IfSatsen:
        ' Expects one letter at character 5 and more at every second character, as in
        ' "MIN(A,B,C)", which gives the smallest of A(1), A(2) and A(3); MAX below reads the same
        ' layout.
        If Left((KOD), 3) = "MIN" Then
            A00 = A(InStr(FUNC, Mid((KOD), 5, 1)) - 6)
            For I7 = 7 To L2 Step 2
                A00 = Math.Min(A(InStr(FUNC, Mid((KOD), I7, 1)) - 6), A00)
            Next
            Return (A00)
        End If

        If Left((KOD), 3) = "MAX" Then
            A00 = A(InStr(FUNC, Mid((KOD), 5, 1)) - 6)
            For I7 = 7 To L2 Step 2
                A00 = Math.Max(A(InStr(FUNC, Mid((KOD), I7, 1)) - 6), A00)
            Next
            Return (A00)
        End If

        ' Letters start at character 6, so "MEAN(A,B)" returns (A(1) + A(2)) / 2.
        If Left((KOD), 4) = "MEAN" Then
            I = 0
            A00 = 0
            For I7 = 6 To L2 Step 2
                I = I + 1
                A00 = A00 + A(InStr(FUNC, Mid((KOD), I7, 1)) - 6)
            Next
            Return (A00 / I)
        End If
SpciTolka:
        ' Copies KOD into ST one character per slot, inserting ";" where a run of number
        ' characters ends and at the end, where an empty slot follows: "12+A" becomes 1, 2, ;, +,
        ' A, ;, empty. And binds tighter than Or, so the end always gets a separator.
        For I7 = 1 To L2 + 1
            If I7 > 1 Then
                If InStr(Left((SIFFRA), 13), Mid((KOD), I7 - 1, 1)) <> 0 And InStr(Left((SIFFRA), 13), Mid((KOD), I7, 1)) = 0 Or I7 = L2 + 1 Then
                    I = I + 1
                    ST(I) = ";"
                End If
            End If
            I = I + 1
            ST(I) = Mid((KOD), I7, 1)
        Next
        If I = 0 Then
            ZCALC = -1
            GoTo Slut
        End If
        B7 = vbNullString
        For I7 = 1 To I
            B7 = B7 & ST(I7)
        Next
        ' L2 now counts tokens; the scan below stops before the last, empty one.
        L2 = I
        N = 0
        V = 0
        OK = 0
        KLA2 = False
        ' Number characters and separators go straight to ZK; operators and letters are pushed on
        ' VY, skipping a directly following "(", while other parentheses are dropped.
        Do
            N = N + 1
            If N >= L2 Then Exit Do
            If InStr(Left((SIFFRA), 13), ST(N)) Then
                OK = OK + 1
                ZK(OK) = ST(N)
                KLA1 = ST(N) = ";"
            ElseIf InStr(FUNC, ST(N)) Then
                If ST(N) = ")" Then
                    KLA2 = False
                    GoTo AVL
                ElseIf ST(N) = "(" Then
                    KLA2 = False
                    GoTo AVL
                Else
                    V = V + 1
                    VY(V) = ST(N)
                    If ST(N + 1) = "(" Then
                        N = N + 1
                        KLA2 = False
                        GoTo AVL
                    End If
                End If
AVL:
                KLA1 = False
            End If
            ' A separator seen while VY is non-empty first arms KLA2, and the next one moves the
            ' top of VY to ZK, so only every second separator pops; any parenthesis disarms it.
            If KLA1 And V > 0 Then
                If KLA2 Then
                    OK = OK + 1
                    ZK(OK) = VY(V)
                    V = V - 1
                    KLA2 = False
                Else
                    KLA2 = True
                End If
                KLA1 = False
            End If
        Loop
        ' Trailing separators and empty slots are trimmed, then the remaining VY entries are
        ' appended top first without ";" and one ";" closes ZK.
        Do While ZK(OK) = ";" Or ZK(OK) = vbNullString
            OK = OK - 1
        Loop
        B7 = vbNullString
        For I = 1 To OK
            B7 = B7 & ZK(I)
        Next I
        For I = V To 1 Step -1
            If VY(I) <> ";" And VY(I) <> "(" Then
                B7 = B7 & (VY(I))
            End If
        Next I
        For I = V To 1 Step -1
            If VY(I) <> ";" Then
                OK = OK + 1
                ZK(OK) = VY(I)
            End If
        Next
        OK = OK + 1
        ZK(OK) = ";"
        ' BX is the value stack with BX(1) on top; zeroing it makes a missing operand read 0.
        For I = 1 To 20
            BX(I) = 0
        Next
        N = 0
        PP = 0
        Do
            PP = PP + 1
            If PP >= OK Then
                ZCALC = CType(BX(1), Single)
                Exit Do
            End If
            Y = InStr(FUNC, ZK(PP))
            ' A token outside FUNC starts a number, which runs to the next ";" or to just before
            ' the next operator and is converted by ZR. Each push checks the 20-entry limit and
            ' shifts BX down one place.
            If Y = 0 Then
                OY = PP
                For I7 = OY To OK
                    If ZK(I7) = ";" Then
                        PP = I7
                        A00 = ZR(ZK, OY, PP - 1)
                        Exit For
                    End If
                    If (ZK(I7) = "+" Or ZK(I7) = "-") Or (ZK(I7) = "*" Or ZK(I7) = "/") Then
                        PP = I7 - 1
                        A00 = ZR(ZK, OY, PP)
                        Exit For
                    End If
                Next I7
                N = N + 1
                If N > 1 Then
                    If N > 20 Then
                        Debug.Print("JS > MAXBUF")
                        ZCALC = -1
                        Exit Do
                    End If
Asm1:
                    For I = N To 2 Step -1
                        BX(I) = BX(I - 1)
                    Next

                End If
                BX(1) = A00
            Else
                ' Y 1 and 2 are parentheses, 7 and above letters; both push, but only a letter
                ' sets the top, to A(Y - 6), while a parenthesis leaves BX(1) as it was.
                If Y <= 2 Or Y >= 7 Then

                    N = N + 1
                    If N > 1 Then

                        If N > 20 Then
                            Debug.Print("JS > MAXBUF")
                            ZCALC = -1
                            Exit Do
                        End If
Asm2:
                        For I = N To 2 Step -1

                            BX(I) = BX(I - 1)
                        Next

                    End If
                    L1 = InStr(FUNC, ZK(PP)) - 6
                    If L1 > 0 Then BX(1) = A(L1)
                Else
                    ' Subtracting 2 maps -, +, *, / to cases 1 to 4, each computing BX(2) op BX(1)
                    ' into BX(1) before the stack shifts up: pushing 8, then 2, then / leaves 4.
                    If Y > 0 Then Y = Y - 2
                    Select Case Y
                        Case 1
                            BX(1) = BX(2) - BX(1)
                        Case 2
                            BX(1) = BX(2) + BX(1)
                        Case 3
                            BX(1) = BX(2) * BX(1)
                        Case 4
                            Debug.Print((BX(2) & "/" & CStr(vbTab) & BX(1)))
                            BX(1) = BX(2) / BX(1)
                    End Select
                    If N > 20 Then
                        Debug.Print("JS > MAXBUF")
                        ZCALC = -1
                        Exit Do
                    End If
Asm3:
                    For I = 2 To N
                        BX(I) = BX(I + 1)
                    Next
                    N = N - 1
                End If
            End If
        Loop
Slut:
    End Function
    ''' <summary>
    ''' Joins KOD(I1) through KOD(I2), turns periods into commas and converts with the current
    ''' culture, so tokens 1, ., 5 give "1,5"; text that is not a number makes the conversion throw.
    ''' </summary>
    Function ZR(ByRef KOD() As String, ByRef I1 As Integer, ByRef I2 As Integer) As Single
        Dim S8 As String = vbNullString
        Dim I7 As Integer
        For I7 = I1 To I2
            S8 = S8 & KOD(I7)
        Next
        S8 = Replace(S8, ".", ",", 1, , CompareMethod.Binary)
        ZR = CType(S8, Single)
        Return ZR
    End Function
End Module
