''' <summary>
''' Dialog that shows and edits the shear data held in AsSkjuvning.Data. The caller must set
''' AsSkjuvning before showing the form, because the Shown handler calls Skriv, which reads it. When
''' a text box loses focus, its Validating handler writes the value back to Data. Most fields go
''' through their own Validate method, which returns the text to display and may set e.Cancel. OK
''' only hides the form, so the caller can still read the edited data afterwards.
''' </summary>
Public Class dlgBygel
    Inherits System.Windows.Forms.Form

    Private Sub dlgStang_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Skriv()
    End Sub

    Private Sub dlgStang_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        OKButton.Text = cyraDex.frm.OKButtonCaptionStang
        ' Unicode code points 945 and 952 are the Greek small letters alpha and theta, used as
        ' labels for the two angle fields.
        labelAlpha.Text = Convert.ToChar(945)
        labelTheta.Text = Convert.ToChar(952)

    End Sub

    Private m_Nr As Integer                 ' Positionen i bjälklagstegen där bygeln ligger
    WriteOnly Property nr() As Integer
        Set(ByVal Value As Integer)
            m_Nr = Value
        End Set
    End Property

    Private Sub Skriv()
        edtBeskrivning.Text = Trim$(ASSkjuvning.Data.Littera)

        ' omGeDelning decides what edtArea holds: the spacing Delning, shown as a whole number
        ' (150 shows as "150"), or the area value. The Validating handler for edtArea uses the
        ' same flag.
        If ASSkjuvning.Data.omGeDelning.Value Then
            edtArea.Text = CStr(CInt(ASSkjuvning.Data.Delning))
        Else
            edtArea.Text = ASSkjuvning.Data.Area.txt
        End If
        edtxBeg.Text = ASSkjuvning.Data.xBeg.txt
        edtxEnd.Text = ASSkjuvning.Data.xEnd.txt
        edtDiameter.Text = ASSkjuvning.Data.Diameter.txtmm
        edtAlpha.Text = ASSkjuvning.Data.Alpha.txt
        edtTeta.Text = CStr(ASSkjuvning.Data.Teta)
        edtAntalSkar.Text = ASSkjuvning.Data.AntalSkar.txt

    End Sub

    Public AsSkjuvning As clsAsShear

    Private Sub edtBeskrivning_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBeskrivning.Validating
        ASSkjuvning.Data.Littera = Trim(edtBeskrivning.Text)
    End Sub

    Private Sub edtArea_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArea.Validating
        If ASSkjuvning.Data.omGeDelning.Value Then
            Try
                ' Text that is not numeric throws InvalidCastException, and a value outside the
                ' Short range, such as "40000", throws OverflowException. Either way, the box goes
                ' back to the stored value.
                ASSkjuvning.Data.Delning = CShort(edtArea.Text)
            Catch ex As InvalidCastException
                edtArea.Text = CStr(CInt(ASSkjuvning.Data.Delning))
            Catch ex As OverflowException
                edtArea.Text = CStr(CInt(ASSkjuvning.Data.Delning))
            End Try
        Else
            edtArea.Text = ASSkjuvning.Data.Area.Validatebase(edtArea.Text, e.Cancel)
        End If
        ' This is reset to False after both branches, so focus can always leave the area box even
        ' when Validatebase asked to cancel.
        e.Cancel = False
    End Sub

    Private Sub edtxBeg_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtxBeg.Validating
        edtxBeg.Text = ASSkjuvning.Data.xBeg.Validate(edtxBeg.Text, e.Cancel)
    End Sub

    Private Sub edtxEnd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtxEnd.Validating
        edtxEnd.Text = ASSkjuvning.Data.xEnd.Validate(edtxEnd.Text, e.Cancel)
    End Sub

    Private Sub edtDiameter_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDiameter.Validating
        edtDiameter.Text = ASSkjuvning.Data.Diameter.Validatemm(edtDiameter.Text, e.Cancel)
    End Sub

    Private Sub edtAlpha_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtAlpha.Validating
        edtAlpha.Text = ASSkjuvning.Data.Alpha.Validate(edtAlpha.Text, e.Cancel)
    End Sub

    Private Sub edtTeta_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtTeta.Validating
        Try
            ' Teta is parsed here with CSng rather than a Validate method. Bad input keeps focus
            ' in the box and leaves the typed text unchanged.
            ASSkjuvning.Data.Teta = CSng(edtTeta.Text)
        Catch ex As InvalidCastException
            e.Cancel = True
        Catch ex As OverflowException
            e.Cancel = True
        End Try
    End Sub

    Private Sub edtAntalSkar_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtAntalSkar.Validating
        edtAntalSkar.Text = ASSkjuvning.Data.AntalSkar.Validate(edtAntalSkar.Text, e.Cancel)
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Hide()
    End Sub
End Class
