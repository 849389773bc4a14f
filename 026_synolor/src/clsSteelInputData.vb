' Holds one steel member's input settings (steel grade, yes/no flags and numeric fields) and moves
' them to and from the shared input parameter store under row id. The Konstruktion setter rebuilds
' the moment distribution choice list. The two list layouts differ by a leading "Automatiskt"
' entry, and eMomentfordelning, ShowPsi and MomentfordelningAutomatiskt all account for that
' offset. Modifierad gathers change flags from the fields, and Modifierad_SetIndataParam writes
' back only when one of them is set.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Public Class clsSteelInputData

    Public pSteelGrade As clsSteelGrade
    ''' <summary>
    ''' Replaced by the Konstruktion setter; until that runs, this is an empty list.
    ''' </summary>
    Public MomentfordelningLista As New clsAlternativLista
    Public BuckForh As New clsCheckJN(False)
    Public Stagad_Veka As New clsCheckJN(False)
    Public Knacklangd As New clsCheckJN(False)
    Public Rot90 As New clsCheckJN(False)
    Public Stagad_Kontinuerligt As New clsCheckJN(False)

    Public psi As New clsFlyttal(-1.0!, 1.0!, "###0.0", 1.0!)
    Public L1Ok As New clsFlyttal(0, 999, "###0.0", 0.6)
    Public L1Uk As New clsFlyttal(0, 999, "###0.0", 0.6)
    Public Kcr As New clsFlyttal(0.5, 3, "###0.0", 1)

    Public Lky As New clsFlyttal(0, 999, "###0.0", 6)
    Public Lkz As New clsFlyttal(0, 999, "###0.0", 6)

    ''' <summary>
    ''' Row index for most store reads and writes; the two buckling lengths do not use it.
    ''' </summary>
    Public id As Integer = 0

    ''' <summary>
    ''' Starts from the standard truss grade; GetIndataParam later replaces it from the store.
    ''' </summary>
    Public Sub New()
        pSteelGrade = clsListOfSteelGrades.Instance.pSteelStdGradeTruss()
    End Sub

    ''' <summary>
    ''' True only for a non-column member with the first entry, "Automatiskt", selected.
    ''' </summary>
    Public Function MomentfordelningAutomatiskt() As Boolean
        Return m_Konstruktion <> enumKonstruktion.ePelare AndAlso MomentfordelningLista.Index = 0
    End Function

    ''' <summary>
    ''' True when "Ändmoment" is selected, which is index 0 in the column list and index 1 in the
    ''' other list.
    ''' </summary>
    Public Function ShowPsi() As Boolean
        Select Case m_Konstruktion
            Case enumKonstruktion.ePelare
                Return MomentfordelningLista.Index = 0
            Case Else

                Return MomentfordelningLista.Index = 1
        End Select
    End Function

    ''' <summary>
    ''' Maps list index to enum value by dropping the non-column list's leading "Automatiskt" entry.
    ''' Example: "Fritt upplagd, punktlast" is index 2 for a column and index 3 otherwise, and both
    ''' read as value 2; "Automatiskt" reads as -1. The setter applies the reverse shift.
    ''' </summary>
    Public Property eMomentfordelning As clsEc3_Analys.enumRandv_Mcr
        Get
            Select Case m_Konstruktion
                Case enumKonstruktion.ePelare
                    Return MomentfordelningLista.Index
                Case Else
                    Return MomentfordelningLista.Index - 1

            End Select
        End Get
        Set(value As clsEc3_Analys.enumRandv_Mcr)
            Select Case m_Konstruktion
                Case enumKonstruktion.ePelare
                    MomentfordelningLista.Index = value
                Case Else
                    MomentfordelningLista.Index = value + 1
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Returns J only when both the Stagad_Veka and Stagad_Kontinuerligt flags are set.
    ''' </summary>
    Public ReadOnly Property KontinuerligtStagad() As String
        Get
            If Stagad_Veka.Value And Stagad_Kontinuerligt.Value Then
                Return "J"
            Else
                Return "N"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Only ePelare and eBalkPelare rebuild the list; any other value just stores m_Konstruktion
    ''' and keeps the current list. A rebuild creates a new object, so the earlier selection is lost
    ''' and any reference to the old list no longer follows this one.
    ''' </summary>
    WriteOnly Property Konstruktion As enumKonstruktion
        Set(value As enumKonstruktion)
            m_Konstruktion = value
            Select Case value
                Case enumKonstruktion.ePelare
                    MomentfordelningLista = Nothing
                    MomentfordelningLista = New synolor.clsAlternativLista

                    MomentfordelningLista.MaxAntal = 8
                    MomentfordelningLista.AddItem = "Ändmoment"
                    MomentfordelningLista.AddItem = "Fritt upplagd, q-last"
                    MomentfordelningLista.AddItem = "Fritt upplagd, punktlast"
                    MomentfordelningLista.AddItem = "Fast inspänd, q-last"
                    MomentfordelningLista.AddItem = "Fast inspänd, punktlast"
                    MomentfordelningLista.AddItem = "Ensidigt inspänd, q-last"
                    MomentfordelningLista.AddItem = "Ensidigt inspänd, punktlast"
                    MomentfordelningLista.AddItem = "AccessSteelRafter"

                Case enumKonstruktion.eBalkPelare
                    MomentfordelningLista = Nothing
                    MomentfordelningLista = New synolor.clsAlternativLista

                    MomentfordelningLista.MaxAntal = 8
                    MomentfordelningLista.AddItem = "Automatiskt"
                    MomentfordelningLista.AddItem = "Ändmoment"
                    MomentfordelningLista.AddItem = "Fritt upplagd, q-last"
                    MomentfordelningLista.AddItem = "Fritt upplagd, punktlast"
                    MomentfordelningLista.AddItem = "Fast inspänd, q-last"
                    MomentfordelningLista.AddItem = "Fast inspänd, punktlast"
                    MomentfordelningLista.AddItem = "Ensidigt inspänd, q-last"
                    MomentfordelningLista.AddItem = "Ensidigt inspänd, punktlast"
                    MomentfordelningLista.AddItem = "AccessSteelRafter"
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Reads each field from the store under row id, column 0. The two buckling lengths come from
    ''' row 0 instead, with Lky under the Lkx key and Lkz under the Lky key. SetIndataParam uses the
    ''' same keys, so any change here must be mirrored there. psi, Rot90 and the moment list are not
    ''' loaded here.
    ''' </summary>
    Public Sub GetIndataParam()
        pSteelGrade = clsListOfSteelGrades.Instance.GetpSteelGrade(basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Kvalite, id, 0))
        BuckForh.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_BuckForh, id, 0)
        Stagad_Veka.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Stagad_Veka, id, 0)
        Stagad_Kontinuerligt.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Stagad_Kontinuerligt, id, 0)
        L1Ok.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lv_Ok, id, 0)
        L1Uk.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_lv_Uk, id, 0)
        Kcr.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Kcr, id, 0)
        Lky.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lkx, 0, 0)
        Lkz.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lky, 0, 0)

        Modifierad()
    End Sub

    Public Sub SetIndataParam()
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Kvalite, pSteelGrade.Grade(), id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_BuckForh, BuckForh.ValueJN, id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Stagad_Veka, Stagad_Veka.ValueJN, id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Stagad_Kontinuerligt, Stagad_Kontinuerligt.ValueJN, id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lv_Ok, L1Ok.num, id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_lv_Uk, L1Uk.num, id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Kcr, Kcr.num, id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lkx, Lky.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lky, Lkz.num, 0, 0)
    End Sub

    ''' <summary>
    ''' Uses Or, not OrElse, so every field's Modifierad is evaluated; the result is true if any one
    ''' of them is.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Return pSteelGrade.Modifierad Or
          BuckForh.Modifierad() Or
          Stagad_Veka.Modifierad Or
          Stagad_Kontinuerligt.Modifierad() Or
          L1Ok.Modifierad Or
          L1Uk.Modifierad Or
          Kcr.Modifierad Or
          Lky.Modifierad Or
          Lkz.Modifierad Or
          Rot90.Modifierad

    End Function

    ''' <summary>
    ''' Read by the moment list members; set through Konstruktion, which also rebuilds the list.
    ''' </summary>
    Public m_Konstruktion As enumKonstruktion

    ''' <summary>
    ''' Writes to the store only when something has changed, and returns whether it wrote.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        If Modifierad() Then
            SetIndataParam()
            Return True
        Else
            Return False
        End If
    End Function


End Class
