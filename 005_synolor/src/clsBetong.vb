''' <summary>
''' Holds a concrete strength class as the integer fck, where 0 means non-standard. It converts
''' between that value, a position in items, and a class label. The Index and Desc setters mark the
''' object as modified, and Modifierad clears that mark. GetIndataParam and SetIndataParam load and
''' store fck through cyraDex.InputParam; loading also calls Modifierad, which resets the flag.
''' </summary>
Public Class clsBetong

    Public NonStd As New clsConcreteNonStd

    Private mbModifierad As Boolean = False

    ''' <summary>
    ''' Positions correspond to Index values, so position 0 ("Special") means non-standard.
    ''' </summary>
    Public items() As String = {"Special", "C16", "C20", "C25", "C28", "C30", "C32", "C35", "C40", "C45", "C50", "C55", "C60", "C70", "C80", "C90"}

    Private mfck As Integer


    Public Function isNonStd() As Boolean
        Return (mfck = 0)
    End Function


    Public WriteOnly Property Index() As Integer
        Set(ByVal Value As Integer)
            If (Value = 0) Then
                mfck = 0
                mbModifierad = True
            Else
                ' Routes through the Desc setter, which parses the item text: "C20" becomes fck
                ' 20.
                Desc = items(Value)
            End If
        End Set

    End Property

    Public Property fck() As Integer
        Get
            Return mfck
        End Get
        Set(ByVal Value As Integer)
            mfck = Value
        End Set
    End Property

    Public Property Desc() As String
        Get
            Select Case mfck
                Case 0
                    Desc = "Special"
                Case 16
                    Desc = "C16/20"
                Case 20
                    Desc = "C20/25"
                Case 25
                    Desc = "C25/30"
                Case 28
                    Desc = "C28/35"
                Case 30
                    Desc = "C30/37"
                Case 32
                    Desc = "C32/40"
                Case 35
                    Desc = "C35/45"
                Case 40
                    Desc = "C40/50"
                Case 45
                    Desc = "C45/55"
                Case 50
                    Desc = "C50/60"
                Case 55
                    Desc = "C55/67"
                Case 60
                    Desc = "C60/75"
                Case 70
                    Desc = "C70/85"
                Case 80
                    Desc = "C80/95"
                Case 90
                    Desc = "C90/105"

                ' Any fck value not listed above, including 100, is shown as C100/115.
                Case Else	'100
                    Desc = "C100/115"
            End Select
        End Get
        Set(ByVal Value As String)

            Select Case Value
                Case "Special"
                    mfck = 0
                Case "C100/115", "C100"
                    mfck = 100
                Case Else
                    ' Takes the two characters after the first and converts them implicitly, so
                    ' "C20/25" gives 20. "C100" is handled above because this rule would give 10.
                    mfck = Mid(Value, 2, 2)
            End Select
            mbModifierad = True
        End Set
    End Property

    Public Sub GetIndataParam()
        mfck = cyraDex.InputParam.GetIndataParamLong(enumInPar.eBetong_Klass, 0, 0)

        '2009-03-02
        Me.Modifierad()

    End Sub

    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamLong(enumInPar.eBetong_Klass, mfck, 0, 0)

    End Sub

    Public Function Modifierad() As Boolean

        If mbModifierad = True Then
            mbModifierad = False
            ' Both branches return NonStd.Modifierad(); this object's own flag only decides
            ' whether it is cleared.
            Modifierad = NonStd.Modifierad()
        Else
            Modifierad = NonStd.Modifierad()
        End If


    End Function


End Class
