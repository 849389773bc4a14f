Public Module basCyraDex
    Public cyraDex As clscaeApp
    'in Modules is it possible to create shared properties that will be part of the assembly 
    Public frm As frmMain

    ''' <summary>
    ''' cyraDex must exist before Initialize and TestData, since both reach through
    ''' cyraDex.Construction.
    ''' </summary>
    Sub main()
        Application.EnableVisualStyles()
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        TestData()
        frm = New frmMain()
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Replaces any section forces with a single fixed set, so the first check has a load to work
    ''' on.
    ''' </summary>
    Private Sub TestData()
        Dim sefo As clsSectionForce = New clsSectionForce(-287.0F, 44.0F, 0.0F, 0.0F)
        cyraDex.Construction.SectionForce.items.Clear()
        cyraDex.Construction.SectionForce.items.Add(sefo)
    End Sub

End Module
