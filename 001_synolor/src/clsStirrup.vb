Public Class clsStirrup
    Inherits clsRebar_bas

    Public space As Single
    Public SkarPerBygel As Single = 2
    Public Alpha As Single 'Bygelns vinkel mot längsled, radianer
    Public TetaDeg As Single ' Bygelns vinkel mot betongstrykan i grader
    Public BockningsRadie As Single ' mm    från 20100301 BockningsRadie>=0 Reduction_bent_bars>0 Reduktion av töjningsamplitud
    Public Reduction_bent_bars As Boolean
    Public Sub New()
    End Sub

    Public Overloads Sub Init(ByVal fi As Single)
        Me.fi = fi
    End Sub

    ''' <summary>
    ''' When the limit is switched on, fyd is limited to its value.
    ''' </summary>
    Public Overloads ReadOnly Property fywd() As Single
        Get
            If clsfywdmax.om.Value Then
                Return Math.Min(clsfywdmax.value.num, fyd)
            Else
                Return fyd
            End If
        End Get
    End Property

    Public Function DeltaSigmaRsk(ByRef fSpanCykler As Single) As Single
        If Reduction_bent_bars Then
            ' The factor 0.35 + 0.026·BockningsRadie/fi gives 0.61 at a ratio of 10 and reaches 1
            ' at 25.
            DeltaSigmaRsk = DeltaFst(fSpanCykler) * (0.35 + 0.026 * BockningsRadie / fi)
        Else
            DeltaSigmaRsk = DeltaFst(fSpanCykler)
        End If
    End Function

End Class
