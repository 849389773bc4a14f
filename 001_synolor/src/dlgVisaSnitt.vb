''' <summary>
''' Lets the user choose which Snitt entry is current, out of the count held in
''' cyraDex.Construction.Snittkrafter.antal. Load labels fifteen fixed radio buttons "Snitt 1" to
''' "Snitt 15" and shows only the first antal of them. Shown sets the OK caption and checks the
''' button at cyraDex.Construction.AktuelltSnitt.num. The OK click writes the index of the checked
''' visible button back to AktuelltSnitt.num and hides the dialog, so those two cyraDex.Construction
''' values are the state shared with the rest of the program.
''' </summary>
Public Class dlgVisaSnitt

    ''' <summary>
    ''' Gives the radio buttons a positional index so Shown can check one by number; it is declared
    ''' with 16 slots and replaced in Load by an array whose last slot is Nothing.
    ''' </summary>
    Private rBtnRad(15) As RadioButton

    Private Sub dlgVisaSnitt_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim strText As String
        Dim blnIndexUsed As Boolean
        Dim i As Short

        ' This must run before Shown, which indexes the array. Element i is the same control that
        ' the Select Case below handles for case i, so indices 0 to 14 map to rbtnRad_0 to
        ' rbtnRad_14 and index 15 has no button.
        rBtnRad = New RadioButton() {rbtnRad_0, rbtnRad_1, rbtnRad_2, rbtnRad_3, rbtnRad_4, rbtnRad_5, rbtnRad_6, rbtnRad_7, rbtnRad_8, rbtnRad_9, rbtnRad_10, rbtnRad_11, rbtnRad_12, rbtnRad_13, rbtnRad_14, Nothing}

        For i = 0 To 14

            strText = "Snitt " & (i + 1).ToString
            ' Only indices below the count are shown. For antal = 3, "Snitt 1" to "Snitt 3" are
            ' visible and the other twelve are hidden. An antal above 15 still shows only fifteen
            ' rows.
            blnIndexUsed = i < cyraDex.Construction.Snittkrafter.antal

            Select Case i

                Case 0
                    rbtnRad_0.Text = strText
                    rbtnRad_0.Visible = blnIndexUsed

                Case 1
                    rbtnRad_1.Text = strText
                    rbtnRad_1.Visible = blnIndexUsed

                Case 2
                    rbtnRad_2.Text = strText
                    rbtnRad_2.Visible = blnIndexUsed

                Case 3
                    rbtnRad_3.Text = strText
                    rbtnRad_3.Visible = blnIndexUsed

                Case 4
                    rbtnRad_4.Text = strText
                    rbtnRad_4.Visible = blnIndexUsed

                Case 5
                    rbtnRad_5.Text = strText
                    rbtnRad_5.Visible = blnIndexUsed

                Case 6
                    rbtnRad_6.Text = strText
                    rbtnRad_6.Visible = blnIndexUsed

                Case 7
                    rbtnRad_7.Text = strText
                    rbtnRad_7.Visible = blnIndexUsed

                Case 8
                    rbtnRad_8.Text = strText
                    rbtnRad_8.Visible = blnIndexUsed

                Case 9
                    rbtnRad_9.Text = strText
                    rbtnRad_9.Visible = blnIndexUsed

                Case 10
                    rbtnRad_10.Text = strText
                    rbtnRad_10.Visible = blnIndexUsed

                Case 11
                    rbtnRad_11.Text = strText
                    rbtnRad_11.Visible = blnIndexUsed

                Case 12
                    rbtnRad_12.Text = strText
                    rbtnRad_12.Visible = blnIndexUsed

                Case 13
                    rbtnRad_13.Text = strText
                    rbtnRad_13.Visible = blnIndexUsed

                Case 14
                    rbtnRad_14.Text = strText
                    rbtnRad_14.Visible = blnIndexUsed

            End Select

        Next i

    End Sub
    Private Sub dlgVisaSnitt_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' The caption is taken from cyraDex.frm. Then the button at AktuelltSnitt.num is checked,
        ' which needs num in the range 0 to 14, and below antal if the checked row is to be
        ' visible.
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang()

        'Markerar radioknapp för aktuellt snitt
        rBtnRad(cyraDex.Construction.AktuelltSnitt.num).Checked = True

    End Sub
    ''' <summary>
    ''' AktuelltSnitt.num is written only when a visible row is found checked.
    ''' </summary>
    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click

        'De olika snitten kan väljas och ändras
        Dim antalSnitt As Short
        Dim i As Short
        'Ta reda på antal snitt
        antalSnitt = cyraDex.Construction.Snittkrafter.antal


        ' Only the shown rows are scanned. With antal = 0 the loop never runs, and if no row in
        ' range is checked, AktuelltSnitt.num keeps its old value.
        For i = 0 To antalSnitt - 1
            Select Case i

                Case 0
                    If rbtnRad_0.Checked = True Then
                        ' The first checked row wins, and Exit For stops the scan. The stored
                        ' number is the zero-based row index, so "Snitt 2" stores 1.
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 1
                    If rbtnRad_1.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 2
                    If rbtnRad_2.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 3
                    If rbtnRad_3.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 4
                    If rbtnRad_4.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 5
                    If rbtnRad_5.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 6
                    If rbtnRad_6.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 7
                    If rbtnRad_7.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 8
                    If rbtnRad_8.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 9
                    If rbtnRad_9.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 10
                    If rbtnRad_10.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 11
                    If rbtnRad_11.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 12
                    If rbtnRad_12.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 13
                    If rbtnRad_13.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

                Case 14
                    If rbtnRad_14.Checked = True Then
                        cyraDex.Construction.AktuelltSnitt.num = i
                        Exit For
                    End If

            End Select

        Next
        ' Hide keeps this instance and its checked state instead of disposing it. Load and Shown
        ' are raised only on a form's first display, so showing the same instance again does not
        ' relabel the rows or recheck a button from AktuelltSnitt.num.
        Me.Hide()
    End Sub
End Class
