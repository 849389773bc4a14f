' A Windows Forms dialog that edits the input for a punching check, held in the shared object
' cyraDex.Construction.Punching. On Shown, GetIndataParam loads the parameters and skriv copies
' them into the controls. Each Validating handler passes the typed text to the matching
' parameter's Validate or Validatemm, hands over e.Cancel and puts the returned text back in the
' box. Radio and check clicks write a code letter or flag straight into the parameters, then call
' SkrivPlassering, SkrivTyp or SkrivAnalys to show or hide the fields that depend on them. OK and
' Backa both store the input with SetIndataParam, hide the form and leave a Status for the caller
' to read.
Imports System.ComponentModel

Public Class dlgGenomstansning

   Dim ToolTipText As New ToolTip
   ''' <summary>
   ''' This is the value that Status returns. Shown sets it to eBreak, and it only becomes eNext or
   ''' ePrevious through the two buttons, so a form closed any other way reports eBreak unless the
   ''' caller sets Status itself.
   ''' </summary>
   Dim m_Status As enumDialogStatus

   Private Sub dlgGenomstansning_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
      ' AutomaticDelay of 250 ms also drives the tooltip's initial, reshow and auto-pop delays.
      ToolTipText.AutomaticDelay = 250
      ToolTipText.SetToolTip(Me.edtKantAvstX, "Avstånd mellan ytterkant pelare och plattans kant")
      ToolTipText.SetToolTip(Me.edtKantAvstY, "Avstånd mellan ytterkant pelare och plattans kant")
      ToolTipText.SetToolTip(Me.edtSQ, "Vid dimensioneringen minskas VEd med q*bx*by")
      ToolTipText.SetToolTip(Me.edtCmattRed, "u1 minskas med detta mått")
      ' This fills the controls from whatever Punching holds before the form appears. Shown fills
      ' them again after reloading.
      skriv()
   End Sub

   Private Sub dlgGenomstansning_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
      ' The load must run before skriv so that the controls show the freshly loaded values and not
      ' stale ones.
      cyraDex.Construction.Punching.GetIndataParam()
      cyraDex.frm.SetOkAndBackaButton(Me.OKButton, Me.btnBacka, Nothing)
      skriv()
      ' This is set last, after the controls are filled. From here on only OKButton or btnBacka
      ' replace it.
      m_Status = enumDialogStatus.eBreak
   End Sub

   Private Sub edtBX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBX.Validating
      ' The text returned by Validatemm replaces what was typed, so the box shows the parameter's
      ' own formatting of the value.
      Me.edtBX.Text = cyraDex.Construction.Punching.Pelare.bx.Validatemm(Me.edtBX.Text, e.Cancel)
   End Sub

   Private Sub edtBY_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtBY.Validating
      Me.edtBY.Text = cyraDex.Construction.Punching.Pelare.by.Validatemm(Me.edtBY.Text, e.Cancel)
   End Sub

   Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
      ' The input is stored before the form hides, so the caller finds the values saved when it
      ' reads eNext.
      cyraDex.Construction.Punching.SetIndataParam()
      Me.Hide()
      m_Status = enumDialogStatus.eNext
   End Sub

   Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBacka.Click
      ' Going back also stores the input, so edits made here are kept when the previous step is
      ' shown.
      cyraDex.Construction.Punching.SetIndataParam()
      Me.Hide()
      m_Status = enumDialogStatus.ePrevious
   End Sub

   Public Property Status() As enumDialogStatus
      Get
         Return m_Status
      End Get
      Set(ByVal value As enumDialogStatus)
         m_Status = value
      End Set
   End Property

   ''' <summary>
   ''' The Checked guard keeps the write to the button that is now selected. The Kant buttons are
   ''' only visible when Plassering is "K" (see SkrivPlassering).
   ''' </summary>
   Private Sub rbtnKantX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rbtnKantX.Click
      If Me.rbtnKantX.Checked Then
         cyraDex.Construction.Punching.Pelare.Kant.Value = "X"
         ' Changing the edge side changes which edge-distance box and which reinforcement fields
         ' are shown, so the layout is rebuilt.
         SkrivPlassering()
      End If
   End Sub
   Private Sub rbtnKantY_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rbtnKantY.Click
      If Me.rbtnKantY.Checked Then
         cyraDex.Construction.Punching.Pelare.Kant.Value = "Y"
         SkrivPlassering()
      End If
   End Sub
   Private Sub rbtnPlasseringI_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rbtnPlasseringI.Click
      If Me.rbtnPlasseringI.Checked Then
         cyraDex.Construction.Punching.Pelare.Plassering.Value = "I"
         SkrivPlassering()
      End If
   End Sub
   Private Sub rbtnPlasseringH_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rbtnPlasseringH.Click
      If Me.rbtnPlasseringH.Checked Then
         cyraDex.Construction.Punching.Pelare.Plassering.Value = "H"
         SkrivPlassering()
      End If
   End Sub
   Private Sub rbtnPlasseringK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rbtnPlasseringK.Click
      If Me.rbtnPlasseringK.Checked Then
         cyraDex.Construction.Punching.Pelare.Plassering.Value = "K"
         SkrivPlassering()
      End If
   End Sub

   ''' <summary>
   ''' Type "R" shows the second side edtBY. Type "C" hides it, leaving only bx.
   ''' </summary>
   Private Sub rbtnTypR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rbtnTypR.Click
      If Me.rbtnTypR.Checked Then
         cyraDex.Construction.Punching.Pelare.Typ.Value = "R"
         SkrivTyp()
      End If
   End Sub
   Private Sub rbtnTypC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rbtnTypC.Click
      If Me.rbtnTypC.Checked Then
         cyraDex.Construction.Punching.Pelare.Typ.Value = "C"
         SkrivTyp()
      End If
   End Sub

   Private Sub edtPlattjocklek_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtPlattjocklek.Validating
      Me.edtPlattjocklek.Text = cyraDex.Construction.Punching.Plattjocklek.Validatemm(Me.edtPlattjocklek.Text, e.Cancel)
   End Sub

   Private Sub edtCmattRed_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtCmattRed.Validating
      Me.edtCmattRed.Text = cyraDex.Construction.Punching.CmattRed.Validatemm(Me.edtCmattRed.Text, e.Cancel)
   End Sub
   Private Sub edtKantAvstX_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtKantAvstX.Validating
      Me.edtKantAvstX.Text = cyraDex.Construction.Punching.KantAvstX.Validatemm(Me.edtKantAvstX.Text, e.Cancel)
   End Sub

   Private Sub edtKantAvstY_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtKantAvstY.Validating
      Me.edtKantAvstY.Text = cyraDex.Construction.Punching.KantAvstY.Validatemm(Me.edtKantAvstY.Text, e.Cancel)
   End Sub

   ''' <summary>
   ''' The moment, force and load boxes use Validate and txt rather than the mm variants used for
   ''' lengths.
   ''' </summary>
   Private Sub edtSMX_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtSMX.Validating
      Me.edtSMX.Text = cyraDex.Construction.Punching.MEdx.Validate(Me.edtSMX.Text, e.Cancel)
   End Sub

   Private Sub edtSMY_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtSMY.Validating
      Me.edtSMY.Text = cyraDex.Construction.Punching.MEdy.Validate(Me.edtSMY.Text, e.Cancel)
   End Sub
   Private Sub edtSV_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtSV.Validating
      Me.edtSV.Text = cyraDex.Construction.Punching.VEd.Validate(Me.edtSV.Text, e.Cancel)
   End Sub
   Private Sub edtSQ_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtSQ.Validating
      Me.edtSQ.Text = cyraDex.Construction.Punching.QEd.Validate(Me.edtSQ.Text, e.Cancel)
   End Sub

   Private Sub chkAnalys_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkAnalys.Click
      ' IIf returns 1 or 0 and CBool turns that into True when the box is checked and False
      ' otherwise.
      cyraDex.Construction.Punching.Analys.Value = CBool(IIf(Me.chkAnalys.Checked, 1, 0))
      SkrivAnalys()
   End Sub

   Private Sub edtDelningX_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtDelningX.Validating
      Me.edtDelningX.Text = cyraDex.Construction.Punching.Delningx.Validate(Me.edtDelningX.Text, e.Cancel)
   End Sub
   Private Sub edtDelningY_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtDelningY.Validating
      Me.edtDelningY.Text = cyraDex.Construction.Punching.Delningy.Validate(Me.edtDelningY.Text, e.Cancel)
   End Sub
   Private Sub edtAntalJarnX_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtAntalJarnX.Validating
      Me.edtAntalJarnX.Text = cyraDex.Construction.Punching.AntalJarnx.Validate(Me.edtAntalJarnX.Text, e.Cancel)
   End Sub
   Private Sub edtAntalJarnY_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtAntalJarnY.Validating
      Me.edtAntalJarnY.Text = cyraDex.Construction.Punching.AntalJarny.Validate(Me.edtAntalJarnY.Text, e.Cancel)
   End Sub

   ''' <summary>
   ''' The Dmax choice changes no other field, so no layout refresh follows.
   ''' </summary>
   Private Sub rbtnDmaxX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rbtnDmaxX.Click
      If Me.rbtnDmaxX.Checked Then
         cyraDex.Construction.Punching.Dmax.Value = "X"
      End If
   End Sub
   Private Sub rbtnDmaxY_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rbtnDmaxY.Click
      If Me.rbtnDmaxY.Checked Then
         cyraDex.Construction.Punching.Dmax.Value = "Y"
      End If
   End Sub

   Private Sub edtAlpha_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles edtAlpha.Validating
      Me.edtAlpha.Text = cyraDex.Construction.Punching.Alpha.Validate(Me.edtAlpha.Text, e.Cancel)
   End Sub
   ''' <summary>
   ''' This does a full refresh of every control from Punching. SkrivAnalys is not called here
   ''' because SkrivPlassering already calls it.
   ''' </summary>
   Private Sub skriv()
      edtBX.Text = cyraDex.Construction.Punching.Pelare.bx.txtmm
      rbtnPlasseringI.Checked = cyraDex.Construction.Punching.Pelare.Plassering.Value = "I"
      rbtnPlasseringH.Checked = cyraDex.Construction.Punching.Pelare.Plassering.Value = "H"
      rbtnPlasseringK.Checked = cyraDex.Construction.Punching.Pelare.Plassering.Value = "K"

      rbtnTypR.Checked = cyraDex.Construction.Punching.Pelare.Typ.Value = "R"
      rbtnTypC.Checked = cyraDex.Construction.Punching.Pelare.Typ.Value = "C"

      edtPlattjocklek.Text = cyraDex.Construction.Punching.Plattjocklek.txtmm

      edtCmattRed.Text = cyraDex.Construction.Punching.CmattRed.txtmm

      edtSMX.Text = cyraDex.Construction.Punching.MEdx.txt
      edtSMY.Text = cyraDex.Construction.Punching.MEdy.txt
      edtSV.Text = cyraDex.Construction.Punching.VEd.txt

      ' Any Dmax other than "X", including an unset one, checks rbtnDmaxY. This only changes the
      ' display; nothing is written back.
      If cyraDex.Construction.Punching.Dmax.Value = "X" Then
         rbtnDmaxX.Checked = True
      Else
         rbtnDmaxY.Checked = True
      End If

      edtAlpha.Text = cyraDex.Construction.Punching.Alpha.txt
      ' Analys is read through lValue here; any nonzero value ticks the box.
      chkAnalys.Checked = cyraDex.Construction.Punching.Analys.lValue <> 0

      SkrivPlassering()
      SkrivTyp()
   End Sub
   Private Sub SkrivPlassering()
      ' QEd is redisplayed on every placement change, along with the edge fields.
      Me.edtSQ.Text = cyraDex.Construction.Punching.QEd.txt
      ' And binds tighter than Or, so this reads (K and Kant Y) or H. For example, Plassering "H"
      ' always shows the X distance, while "K" with Kant "X" hides it.
      If cyraDex.Construction.Punching.Pelare.Plassering.Value = "K" And cyraDex.Construction.Punching.Pelare.Kant.Value = "Y" Or cyraDex.Construction.Punching.Pelare.Plassering.Value = "H" Then
         Me.edtKantAvstX.Text = cyraDex.Construction.Punching.KantAvstX.txtmm
         Me.edtKantAvstX.Visible = True
      Else
         Me.edtKantAvstX.Visible = False
      End If
      ' This is the mirror of the test above: the Y distance shows for H, or for K with Kant "X".
      If cyraDex.Construction.Punching.Pelare.Plassering.Value = "K" And cyraDex.Construction.Punching.Pelare.Kant.Value = "X" Or cyraDex.Construction.Punching.Pelare.Plassering.Value = "H" Then
         Me.edtKantAvstY.Text = cyraDex.Construction.Punching.KantAvstY.txtmm
         Me.edtKantAvstY.Visible = True
      Else
         Me.edtKantAvstY.Visible = False
      End If
      ' For placements other than "K" the Kant buttons are only hidden. The stored Kant value
      ' stays as it was and still feeds the tests above.
      If cyraDex.Construction.Punching.Pelare.Plassering.Value = "K" Then
         Me.rbtnKantX.Checked = cyraDex.Construction.Punching.Pelare.Kant.Value = "X"
         Me.rbtnKantY.Checked = cyraDex.Construction.Punching.Pelare.Kant.Value = "Y"
         Me.rbtnKantX.Visible = True
         Me.rbtnKantY.Visible = True
      Else
         Me.rbtnKantX.Visible = False
         Me.rbtnKantY.Visible = False
      End If
      ' The reinforcement fields depend on placement and edge, so they are rebuilt after every
      ' placement change.
      SkrivAnalys()
   End Sub
   Private Sub SkrivTyp()
      If cyraDex.Construction.Punching.Pelare.Typ.Value = "R" Then
         ' The text is refreshed only when the box becomes visible. A hidden box keeps its old
         ' text.
         Me.edtBY.Text = cyraDex.Construction.Punching.Pelare.by.txtmm
         Me.edtBY.Visible = True
      Else
         Me.edtBY.Visible = False
      End If
   End Sub
   ''' <summary>
   ''' This sets which of the spacing (Delning) and bar-count (AntalJarn) boxes show for the current
   ''' placement, and sets the bar-count tooltips to match.
   ''' </summary>
   Private Sub SkrivAnalys()
      Dim delningx As Boolean ' visa edtdelningx
      Dim delningy As Boolean ' visa edtdelningy
      Dim antaljarnx As Boolean ' visa edtantaljarnx
      Dim antaljarny As Boolean ' visa edtantaljarny

      If cyraDex.Construction.Punching.Analys.Value Then
         ' Placement "H" shows both bar counts and no spacings. The tooltips give the distance
         ' each count is spread over.
         If cyraDex.Construction.Punching.Pelare.Plassering.Value = "H" Then
            delningx = False
            delningy = False
            antaljarnx = True
            antaljarny = True
            ToolTipText.SetToolTip(Me.edtAntalJarnX, "Armeringen fördelas på sträckan by+3d")
            ToolTipText.SetToolTip(Me.edtAntalJarnY, "Armeringen fördelas på sträckan bx+3d")
         ElseIf cyraDex.Construction.Punching.Pelare.Plassering.Value = "K" Then
            ' With "K" and a Kant that is neither "X" nor "Y", all four flags stay at their
            ' default False, so both inner frames hide while frameAnalys still shows.
            If cyraDex.Construction.Punching.Pelare.Kant.Value = "X" Then
               delningx = True
               delningy = False
               antaljarnx = False
               antaljarny = True
               ' Only the Y bar count is shown for Kant "X", so only its tooltip changes. The X
               ' tooltip keeps whatever text it last had.
               ToolTipText.SetToolTip(Me.edtAntalJarnY, "Armeringen fördelas på sträckan bx+6d")
            ElseIf cyraDex.Construction.Punching.Pelare.Kant.Value = "Y" Then
               delningx = False
               delningy = True
               antaljarnx = True
               ToolTipText.SetToolTip(Me.edtAntalJarnX, "Armeringen fördelas på sträckan by+6d")
               antaljarny = False
            End If
         Else
            delningx = True
            delningy = True
            antaljarnx = False
            antaljarny = False
         End If

         Me.edtDelningX.Visible = delningx
         ' A box gets fresh text only when shown. Hidden boxes keep their old text.
         If delningx Then Me.edtDelningX.Text = cyraDex.Construction.Punching.Delningx.txt
         Me.edtDelningY.Visible = delningy
         If delningy Then Me.edtDelningY.Text = cyraDex.Construction.Punching.Delningy.txt

         Me.edtAntalJarnX.Visible = antaljarnx
         If antaljarnx Then Me.edtAntalJarnX.Text = cyraDex.Construction.Punching.AntalJarnx.txt
         Me.edtAntalJarnY.Visible = antaljarny
         If antaljarny Then Me.edtAntalJarnY.Text = cyraDex.Construction.Punching.AntalJarny.txt

         Me.frameAnalys.Visible = True
         ' A frame is shown only when at least one of its two boxes is visible, so no empty frame
         ' appears.
         Me.frameDelning.Visible = delningx Or delningy
         Me.frameAntalJarn.Visible = antaljarnx Or antaljarny
      Else
         ' With analysis off, only the outer frame is hidden. The inner boxes and frames keep
         ' their last visibility, which is reset the next time analysis is switched on.
         Me.frameAnalys.Visible = False
      End If
   End Sub

End Class
