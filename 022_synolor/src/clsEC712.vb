' Holds one foundation-slab case (design situation, strip flag, sliding, settlement, geometry,
' soil, ground and loads), links it to the shared InputParam store and runs the calculation
' routines on it. CheckModifierad is the hub: each part reports whether its input changed and
' writes its own values when it did, the strip override is applied, then the two flags are written
' and Calc reruns. Calc copies every input into private Single fields and passes them to FGlidning
' and BERMRK12. report passes those fields, with NLKB, NJORD, PZC, PXS, PZS and MYS, to UTMRK12,
' so it shows the latest Calc.
Imports System.Math


Public Class clsEc712

  Public Designsituation As New clsDesignsituation

  Public PlattstrimlaJN As New clsCheckJN
  Public CalcEgvJordtryckJN As New clsCheckJN
  Public Glidning As New clsGlidning
  Public Sattning As New clsSattning
  Public Geometri As New clsGeometri
  Public Jord As New clsJord
  Public Mark As New clsMark
  Public Laster As New clsLaster

  Public Graphics As New clsGraphics

  ''' <summary>
  ''' Working copies of the inputs, refreshed at the start of each Calc. report reads them as the
  ''' last Calc left them, and before any Calc they are all zero.
  ''' </summary>
  Private lSKLASS As Integer
  Private lGK As Integer
  Private fMRKLUT As Single
  Private fDMIN As Single
  Private fYDMIN As Single
  Private fYMDMIN As Single
  Private fZGVY As Single
  Private fLY As Single
  Private fLX As Single
  Private fXPC As Single
  Private fYPC As Single
  Private fZVK As Single
  Private fZVM As Single
  Private fK0V As Single
  Private fZHM As Single
  Private fZHK As Single
  Private fK0H As Single
  Private fYF As Single
  Private fYMF As Single
  Private fYrdf As Single
  Private fHH As Single
  Private fHM As Single
  Private fHV As Single
  Private fBX As Single
  Private fBY As Single
  Private fHZ As Single
  Private fYC As Single
  Private fQursp As Single
  Private fYrd As Single
  Private fEta As Single
  Private lAar As Integer

  ''' <summary>
  ''' These go to BERMRK12 after the inputs and then on to UTMRK12; this class never assigns them
  ''' itself.
  ''' </summary>
  Private NLKB As Integer
  Private NJORD As Integer
  Private PZC As Single
  Private PXS As Single
  Private PZS As Single
  Private MYS As Single
  Private fTbdmax As Single
  Private fYrdg As Single

  ''' <summary>
  ''' Defaults are set before the first Calc, so results exist before any input is read. They are
  ''' also written to InputParam, so a file saved at once holds them.
  ''' </summary>
  Public Sub Initialize()

    Ec7()
    CheckModifierad(True)

  End Sub

  Public Property Plattstrimla() As Boolean
    Get
      Plattstrimla = PlattstrimlaJN.Value
    End Get
    Set(ByVal Value As Boolean)
      PlattstrimlaJN.Value = Value
    End Set
  End Property
  Public Property CalcEgvJordtryck() As Boolean
    Get
      CalcEgvJordtryck = CalcEgvJordtryckJN.Value
    End Get
    Set(ByVal Value As Boolean)
      CalcEgvJordtryckJN.Value = Value
    End Set
  End Property
  ''' <summary>
  ''' Returns True when any part reported a change. VB Or does not short-circuit, so every operand
  ''' below runs and each part can write its own changed values in the same pass. bCalc = True
  ''' forces SetIndataParam and Calc even when nothing changed.
  ''' </summary>
  Public Function CheckModifierad(Optional ByVal bCalc As Boolean = False) As Boolean

    Dim bModPlattstr As Boolean
    bModPlattstr = PlattstrimlaJN.Modifierad

    CheckModifierad = Designsituation.Modifierad_SetIndataParam Or bModPlattstr Or Glidning.Modifierad_SetIndataParam Or Sattning.Modifierad_SetIndataParam Or Geometri.Modifierad_SetIndataParam Or Jord.Modifierad_SetIndataParam Or Mark.Modifierad_SetIndataParam Or Laster.Modifierad_SetIndataParam Or CalcEgvJordtryckJN.Modifierad

    ' Turning strip footing on forces ly = 1, Ypc = 0.5 and By = 1 in Geometri before Calc copies
    ' them.
    If bModPlattstr And PlattstrimlaJN.Value Then Geometri.SetPlattstrimla()

    If bCalc Or CheckModifierad Then
      SetIndataParam()
      Calc()
    End If

    Return CheckModifierad

  End Function

  ''' <summary>
  ''' After an input file is loaded, every part is pulled from InputParam, then a recalc is forced
  ''' so results match the file whether or not any part reports a change.
  ''' </summary>
  Public Sub EfterLasAvIndataFil()

    GetIndataParam()
    CheckModifierad(True)

  End Sub

  Public Sub GetIndataParam()

    Designsituation.GetIndataParam()
    PlattstrimlaJN.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eGrund_platta_LangStrackt, 0, 0)
    CalcEgvJordtryckJN.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eGrund_platta_CalcEgvJordtryck, 0, 0)
    Glidning.getIndataParam()
    Sattning.getIndataParam()
    Geometri.getIndataParam()
    Jord.getIndataParam()
    Mark.getIndataParam()
    Laster.GetIndataParam()

  End Sub

  Public Sub SetIndataParam()

    ' Only the two flags are written here; each part writes its own values in its
    ' Modifierad_SetIndataParam.
    cyraDex.InputParam.SetIndataParamText(enumInPar.eGrund_platta_LangStrackt, PlattstrimlaJN.ValueJN, 0, 0)
    cyraDex.InputParam.SetIndataParamText(enumInPar.eGrund_platta_CalcEgvJordtryck, CalcEgvJordtryckJN.ValueJN, 0, 0)

  End Sub

  Public Sub Calc()

    lSKLASS = Designsituation.sfakt
    ' lGK here and lAar below are fixed at 1 and are not read from input.
    lGK = 1
    fMRKLUT = Mark.Mrklut.num
    fDMIN = Mark.Dmin.num
    fYDMIN = Mark.Ydmin.num
    fYMDMIN = Mark.Ymdmin.num
    fZGVY = Mark.Zgvy.num

    fLY = Geometri.ly.num
    fLX = Geometri.lx.num
    fXPC = Geometri.Xpc.num
    fYPC = Geometri.Ypc.num
    fZVK = Mark.Zvk.num
    fZVM = Mark.Zvm.num
    fK0V = Mark.Koapv.num
    fZHM = Mark.Zhm.num
    fZHK = Mark.Zhk.num
    fK0H = Mark.Koaph.num
    fYF = Mark.Yf.num
    fYMF = Mark.Yfm.num
    fYrdf = Mark.Yrd.num
    fHH = Geometri.Hh.num
    fHM = Geometri.Hm.num
    fHV = Geometri.Hv.num
    fBX = Geometri.Bx.num
    fBY = Geometri.By.num
    fHZ = Geometri.Hz.num
    fYC = Mark.Yc.num
    fQursp = Sattning.Qursp.num
    fYrd = Sattning.Yrd.num
    fEta = Sattning.Eta.num
    lAar = 1
    fYrdg = Glidning.Yrd.num
    fTbdmax = Glidning.Tbdmax.num

    ' FGlidning gets only the two sliding inputs, with the mode string SAVE. BERMRK12 then gets
    ' the full set, including fYrdf, which report does not pass on.
    FGlidning(fYrdg, fTbdmax, "SAVE")
    BERMRK12(lSKLASS, fMRKLUT, fDMIN, fYDMIN, fYMDMIN, fZGVY, fLY, fLX, fXPC, fYPC, fZVK, fZVM,
  fK0V, fZHM, fZHK, fK0H, fYF, fYMF, fYrdf, fHH, fHM, fHV, fBX, fBY, fHZ, fYC, fQursp,
  NLKB, NJORD, PZC, PXS, PZS, MYS)

  End Sub

  Public Sub report()

    ' Uses fYrd, fEta and lAar, which Calc sets but does not give to BERMRK12, so Calc must run
    ' first.
    UTMRK12(lSKLASS, lGK, fMRKLUT, fDMIN, fYDMIN, fYMDMIN, fZGVY, fLY, fLX, fXPC, fYPC, fZVK, fZVM,
  fK0V, fZHM, fZHK, fK0H, fYF, fYMF, fHH, fHM, fHV, fBX, fBY, fHZ, fYC, fQursp,
  fYrd, fEta, lAar, NLKB, NJORD, PZC, PXS, PZS, MYS)

  End Sub

  ''' <summary>
  ''' Factory defaults. The geometry values here replace the constructor defaults in clsGeometri,
  ''' for example lx 2.4 instead of 3.
  ''' </summary>
  Private Sub Ec7()

    Plattstrimla = True
    Designsituation.Value = enumDesignsituation.Persistanttransientsituations

    Mark.Mrklut.num = 0
    Mark.Dmin.num = 1
    Mark.Ydmin.num = 16
    Mark.Ymdmin.num = 20
    Mark.Zgvy.num = 0.5
    Mark.Koapv.num = 0.24
    Mark.Koaph.num = 0.39
    Mark.Yf.num = 18
    Mark.Yfm.num = 18
    Mark.Yc.num = 24

    Geometri.ly.num = 1
    Geometri.lx.num = 2.4
    Geometri.Xpc.num = 1.2
    Geometri.Ypc.num = 0.5
    Mark.Zvk.num = 1
    Mark.Zvm.num = 1
    Mark.Zhm.num = 1.5
    Mark.Zhk.num = 1.5
    Geometri.Hh.num = 0.5
    Geometri.Hm.num = 0.5
    Geometri.Hv.num = 0.5
    Geometri.Bx.num = 0.6
    Geometri.By.num = 1
    Geometri.Hz.num = 1.25

    Jord.dz.num = 20
    Jord.Fik.num = 0
    Jord.Ymfi.num = 1
    Jord.Ck.num = 25
    Jord.Ymc.num = 1
    Jord.Ek.num = 25
    Jord.Yme.num = 1
    Jord.y.num = 17
    Jord.Ym.num = 20

    ' The current soil values are saved as row 0, and Antal = 1 limits the case to that one layer.
    Jord.Save(0)
    Jord.Antal = 1

    Laster.Spzd.num = 60
    Laster.Spyd.num = 0
    Laster.Spxd.num = 10
    Laster.Smyd.num = 17.5

    ' Two load rows are saved that share Spzd 60, Spxd 10 and Smyd 17.5 and differ only in Lasttyp
    ' index (0 and 1). Antal = 2 then counts both.
    Laster.Lasttyp.Index = 0
    Laster.Save(0)
    Laster.Lasttyp.Index = 1
    Laster.Save(1)
    Laster.Antal = 2

    Sattning.Eta.num = 1
    Sattning.Qursp.num = 17
    Sattning.Yrd.num = 1


    Glidning.Tbdmax.num = 0.5
    Glidning.Yrd.num = 1

    Sattning.Yrd.num = 1

  End Sub

  ''' <summary>
  ''' The list is walked from last to first, so the most recently added object under the point wins.
  ''' The point is made relative to each object's start, rounded to whole units, then tested with
  ''' Klickad. Hits on objects without bGeometri are skipped. Id 0 or 1 gives Mark, 2 gives
  ''' Grundplatta, any other Id gives Jordlager, and no hit gives Nothing.
  ''' </summary>
  Public Function MouseMove(ByVal x As Single, ByVal y As Single, ByRef drawObjects As List(Of clsDrawObject)) As String

    Dim lxmouse As Integer
    Dim lzmouse As Integer

    MouseMove = Nothing
    For i As Integer = drawObjects.Count - 1 To 0 Step -1
      lxmouse = x - drawObjects(i).lxstart
      lzmouse = y - drawObjects(i).lzstart
      If drawObjects(i).Klickad(lxmouse, lzmouse) Then
        If drawObjects(i).bGeometri Then
          Select Case drawObjects(i).Id
            Case 0
              Return "Mark"
            Case 1
              Return "Mark"
            Case 2
              Return "Grundplatta"
            Case Else
              Return "Jordlager"
          End Select
        End If
      End If
    Next

    Return Nothing

  End Function

End Class 
