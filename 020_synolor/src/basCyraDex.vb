''' <summary>
''' Starts the program and holds the shared calculation model. main creates clsCyraDex, whose
''' constructor builds the clsMainCyraDex kept in Construction, then shows frmMain modally, so the
''' process runs until that form closes. Forms reach the model through the module field cyraDex
''' rather than through parameters. In release builds an error that reaches main is shown in a
''' warning message box. clsMainCyraDex groups the geometry values with the Load tree of snow, roof
''' and wind loads.
''' </summary>
Module basCyraDex
    Public cyraDex As clsCyraDex
    Public frm As frmMain

    <STAThread()> Sub main()
#If Debug Then
#Else
    ' Compiled only without the Debug constant, so in debug builds errors reach the debugger
    ' unhandled.
    On Error GoTo caeError
#End If
        Application.EnableVisualStyles()
        ' Created before any form opens, because the dialogs read cyraDex.Construction and would
        ' fail on Nothing.
        cyraDex = New clsCyraDex()
        frm = New frmMain()
        ' Blocks until frmMain closes; returning ends main and with it the application.
        frm.ShowDialog()

#If Debug Then
#Else
    ' Keeps a normal return from running into the handler below.
    Exit Sub

caeError:
    System.Windows.Forms.MessageBox.Show("Oväntat fel uppstod!" + vbCr + Err.Description, "Ett fel har uppsått vid exekvering av programmet.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
#End If

    End Sub
End Module

Public Class clsCyraDex
    Inherits clscaeApp_bas
    Friend Construction As clsMainCyraDex

    Public Sub New()
        Construction = New clsMainCyraDex()
    End Sub


End Class

Public Class clscaeDocument
    Friend Sub Dispose()

    End Sub
End Class

Public Class clsDrawObject
End Class

Public Class clsInputParam
    Friend Sub SetIndataFileName(fileName As String)

    End Sub

    Friend Sub LasIndataFil(v As Boolean)

    End Sub

    Friend Sub LasIndataFil()

    End Sub

    ''' <summary>
    ''' Reports any input file as valid; the other members of this class likewise return fixed
    ''' values whatever their arguments.
    ''' </summary>
    Friend Function omIndataFileOk() As Boolean
        Return True
    End Function

    Friend Sub SkrivIndataFil()

    End Sub

    Friend Function GetOmIndataDefinierat(eLast_Vind_TerrangTyp As enumInPar) As Boolean
        Return False
    End Function

    Friend Function GetIndataParamText(eId_Projekt As Object) As String
        Return "WelraTix"
    End Function
    Friend Sub SetIndataParamText(eId_version As Object, m_Version As String)

    End Sub
    Friend Sub SetIndataParamSingle(eTak_Exponeringsfaktor As Object, num As Single)

    End Sub
    Friend Function GetIndataParamSingle(eTak_Exponeringsfaktor As enumInPar) As Single
        Return 1.0!
    End Function
    Friend Sub SetIndataParamInteger(eLast_Vind_TerrangTyp As enumInPar, index As Integer)

    End Sub
    Friend Function GetIndataParamInteger(eLast_Vind_TerrangTyp As enumInPar) As Integer
        Return 1
    End Function
End Class

Public Class clsMainCyraDex
    Public Load As New synolor.Load
    Public Graphics = New Object
    Public h As New clsFlyttal(0, 99, "0.0", 2)
    Public d As New clsFlyttal(0, 99, "0.0", 2)
    Public b As New clsFlyttal(0, 99, "0.0", 2)
    Public alpha1 As New clsFlyttal(0, 60, "0.0", 10)
    Public alpha2 As New clsFlyttal(0, 60, "0.0", 10)
    Public b1 As New clsFlyttal(0, 999, "0.0", 10)
    Public b2 As New clsFlyttal(0, 999, "0.0", 10)

    Friend Sub GetIndataParam()

    End Sub


    Sub New()
        ' Alpha starts at 5 in every new model, before any dialog reads it.
        Load.SnowLoad.Alpha.num = 5.0!
    End Sub
End Class


Public Class Load
    Public SnowLoad As New clsSnowLoad
    Public Roof As New clsRoof
End Class
Public Class clsRoof

    Public Wind As New clsWindLoad

End Class
