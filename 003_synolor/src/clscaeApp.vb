''' <summary>
''' Application object that adds the concrete designer to the base application and wraps its open
''' and save commands. Saving writes the result file through Construction before the base class
''' saves the input file, and GetAboutText serves the about text one row at a time.
''' </summary>
Public Class clscaeApp
    Inherits clscaeApp_bas
    Public Construction As New clsConcreteDesigner

    ''' <summary>Öppna: the program's file dialog dlgLasSnittkrafter (input files and result files).</summary>
    Public Shadows Function OpenInputfile() As Boolean
        ' Reading is handed to the main form, and True is returned whatever the dialog does.
        basCyraDex.frm.ReadFile()
        Return True
    End Function

    ''' <summary>Spara: the result file first (only while save result file is on), then the input file.</summary>
    Public Shadows Function SaveInputfile() As Boolean
        Construction.SaveBrigadeFile(False)
        Return MyBase.SaveInputfile()
    End Function

    ''' <summary>Spara som: the result file as a new numbered copy (name_#NN.xml), then the input file.</summary>
    Public Shadows Function SaveAsInputfile(Optional ByVal sFilePath As String = Nothing) As Boolean
        Construction.SaveBrigadeFile(True)
        Return MyBase.SaveAsInputfile(sFilePath)
    End Function
    ''' <summary>
    ''' Returns row r of the about text and whether it is a heading. Any r above 8 sets the result
    ''' to False and leaves szRad and bRubrik unchanged, so a caller can read rows from 0 until
    ''' False.
    ''' </summary>
    Public Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
        Dim bReturn As Boolean = True

        Select Case r
            Case 0
                bRubrik = False
                szRad = "Program for calculation of reinforcement for bridges Eurocode 2 EN 1992-1-1:2004."
            Case 1
                bRubrik = True
                szRad = "Technical description"
            Case 2
                bRubrik = False
                szRad = ""
            Case 3
                bRubrik = True
                szRad = "ULS"
            Case 4
                bRubrik = False
                szRad = "Bending with axial force is calculated according to section 6.1. Shear i calculated according to section 6.2.2 and 6.2.3."
            Case 5
                bRubrik = True
                szRad = "SLS"
            Case 6
                bRubrik = False
                szRad = "In each section the reinforcement is calculated according to section 7.3.4."
            Case 7
                bRubrik = True
                szRad = "Fatigue"
            Case 8
                bRubrik = False
                szRad = "Reinforcement is calculated according to section 6.8.5." + vbNewLine _
                    + "Concrete is calculated according to section 6.8.7." + vbNewLine _
                    + "Shear is calculated according to section 6.8.7."
            Case Else
                bReturn = False
        End Select

        GetAboutText = bReturn
    End Function
End Class
