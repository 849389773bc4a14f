''' <summary>
''' Dialog that lets the user toggle thirteen main-load flags stored on the shared
''' cyraDex.Construction.Lasteffekt.LastKomb.Comb object. On load, each stored flag goes through
''' b2Int and sets its checkbox. On OK, each checkbox is written back to the same field as 1 or 0,
''' and the dialog hides.
''' </summary>
Public Class dlgHuvudlast
    ''' <summary>
    ''' If the same instance is shown again after Hide, WinForms does not raise Load again, so the
    ''' boxes keep their last state instead of re-reading Comb.
    ''' </summary>
    Private Sub dlgHuvudlast_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        chkgrp_1a.Checked = b2Int(cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_1a)
        chkgrp_1b.Checked = b2Int(cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_1b)
        chkgrp_2.Checked = b2Int(cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_2)
        chkgrp_3.Checked = b2Int(cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_3)
        chkgrp_4.Checked = b2Int(cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_4)
        chkgrp_Typfordon_1.Checked = b2Int(cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_Typfordon_1)
        chkgrp_Typfordon_2.Checked = b2Int(cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_Typfordon_2)
        chkGC_bana.Checked = b2Int(cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_GC_bana)
        chkVind.Checked = b2Int(cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_Vind)
        chkLast_pa_bank.Checked = b2Int(cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_Last_pa_bank)
        chkTemperaturandring.Checked = b2Int(cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_Temperaturandring)
        chkIs_stromtryck.Checked = b2Int(cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_Is_stromtryck)
        chkOlyckslast.Checked = b2Int(cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_Olyckslast)
    End Sub

    ''' <summary>
    ''' Field order here matches the Load handler one to one, so a flag added to one handler must be
    ''' added to the other or it will not round-trip.
    ''' </summary>
    Private Sub OKButton_Click(sender As System.Object, e As System.EventArgs) Handles OKButton.Click
        ' IIf returns Object; a ticked box stores 1 and an unticked box stores 0, never any other
        ' value.
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_1a = IIf(chkgrp_1a.Checked, 1, 0)
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_1b = IIf(chkgrp_1b.Checked, 1, 0)
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_2 = IIf(chkgrp_2.Checked, 1, 0)
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_3 = IIf(chkgrp_3.Checked, 1, 0)
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_4 = IIf(chkgrp_4.Checked, 1, 0)
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_Typfordon_1 = IIf(chkgrp_Typfordon_1.Checked, 1, 0)
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_grp_Typfordon_2 = IIf(chkgrp_Typfordon_2.Checked, 1, 0)
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_GC_bana = IIf(chkGC_bana.Checked, 1, 0)
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_Vind = IIf(chkVind.Checked, 1, 0)
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_Last_pa_bank = IIf(chkLast_pa_bank.Checked, 1, 0)
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_Temperaturandring = IIf(chkTemperaturandring.Checked, 1, 0)
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_Is_stromtryck = IIf(chkIs_stromtryck.Checked, 1, 0)
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.HuvudLast_Olyckslast = IIf(chkOlyckslast.Checked, 1, 0)

        ' Hide keeps the form and its checkbox states alive after OK.
        Me.Hide()
    End Sub
End Class
