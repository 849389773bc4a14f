' Keeps one numbered row of section forces as six clsFlyttal fields, each built with its own lower
' and upper limit. SetIndataParam writes the fields to cyraDex.InputParam and GetIndataParam reads
' them back, both keyed by irad, so irad must be set before either call. Modifierad reports
' whether any field has changed since the fields were last checked. dlgSnittkrafter creates these
' rows from its grid and assigns irad in grid order.
Option Strict Off
Option Explicit On
''' <summary>
''' One row of Snittkrafter: the section forces at the ultimate (ULS) and serviceability (SLS)
''' limit states in kN and kNm, the section's height h and the normal force's eccentricity en in m.
''' The row is stored under its number irad.
''' </summary>
Public Class clsInputSectionForces
    ''' <summary>
    ''' Limits shared by the four force fields. They are slightly wider than the dialog's ±999999.9,
    ''' and the two use the same whole-number scale.
    ''' </summary>
    Private Const max_kraft As Integer = 999999
    Private Const min_kraft As Integer = -999999

    ''' <summary>
    ''' Row key for every InputParam call. The dialog assigns 0, 1, 2… so keys follow row order.
    ''' </summary>
    Public irad As Integer

    Public NEdULS As New clsFlyttal(min_kraft, max_kraft, "#0.0", 0)
    Public MEdULS As New clsFlyttal(min_kraft, max_kraft, "#0.0", 0)
    Public NEdSLS As New clsFlyttal(min_kraft, max_kraft, "#0.0", 0)
    Public MEdSLS As New clsFlyttal(min_kraft, max_kraft, "#0.0", 0)
    ''' <summary>
    ''' Height in metres, from 0 to 9.99. This matches the dialog's 0 to 9990 mm after its mm
    ''' conversion, for example 9990 mm → 9.99 m.
    ''' </summary>
    Public h As New clsFlyttal(0, 9.99, "0", 0)
    ''' <summary>
    ''' Eccentricity in metres, from -9.9 to 9.9, which is ±9900 mm in the dialog.
    ''' </summary>
    Public en As New clsFlyttal(-9.9, 9.9, "#0", 0)

    ''' <summary>
    ''' VB's Or does not short-circuit, so the Modifierad of every one of the six fields is called,
    ''' even after one has already returned True.
    ''' </summary>
    Function Modifierad() As Boolean
        Modifierad = NEdULS.Modifierad() _
                  Or MEdULS.Modifierad() _
                  Or NEdSLS.Modifierad() _
                  Or MEdSLS.Modifierad() _
                  Or h.Modifierad() _
                  Or en.Modifierad()
    End Function

    ''' <summary>
    ''' Writes each field's num under its own enumInPar key, with irad as the row index and 0 as the
    ''' second index.
    ''' </summary>
    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sNd, NEdULS.num, irad, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sMd, MEdULS.num, irad, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Bruks_rad_SNd, NEdSLS.num, irad, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_bruks_rad_sMd, MEdSLS.num, irad, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_rad_h, h.num, irad, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_rad_Nexc, en.num, irad, 0)
    End Sub

    ''' <summary>
    ''' Uses the same keys and indices as SetIndataParam, so a value written there reads back here
    ''' for the same irad.
    ''' </summary>
    Public Sub GetIndataParam()
        NEdULS.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sNd, irad, 0)
        MEdULS.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sMd, irad, 0)
        NEdSLS.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Bruks_rad_SNd, irad, 0)
        MEdSLS.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_bruks_rad_sMd, irad, 0)
        h.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_rad_h, irad, 0)
        en.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_rad_Nexc, irad, 0)
        ' The result is discarded, so only the effect of calling each field's Modifierad remains.
        Call Modifierad()
    End Sub
End Class
