' Builds closed cross-section outlines as lists of (y, z) points and keeps them, together with bar
' positions, in static stores inside BtgGeom, ArmLagen and AefDef2ax. It also slices the outlines
' into horizontal strips to derive section properties. GenTvarsnitt2ax resets the outline store
' and saves part 1, plus an inner outline flagged as a hole in part 2 for the hollow round and
' elliptic codes. GenBZ then loads parts 1, 2, … until one is missing and, through GenBZGeom,
' accumulates each strip's width and width-weighted centre. GenArmLagen2ax needs the outline
' already saved: it slices it into the module-level com_Bz strips, places bars and saves them with
' ArmLagen, which GenArmLagen, GetArmLagen and GetTranArmLagen read back. CalcIyIzIyz combines
' strip results with bars to give area, centroid and second moments.
Option Strict Off
Option Explicit On

Module basTvarsnitt2ax

    ''' <summary>
    ''' Only code 11 (eRund) gives True; the half-round code 12 and the ellipse codes give False.
    ''' The parameter has no declared type, so with Option Strict Off it arrives as Object and the
    ''' comparison is resolved at run time.
    ''' </summary>
    Function TvarsnittRunt(ByVal lTvrTyp) As Boolean
        TvarsnittRunt = lTvrTyp = eRund
    End Function

    ''' <summary>
    ''' Strip results shared between GenArmLagen2ax, which fills them through GenBZ, and BBZ, which
    ''' reads them. com_Bz(k) is the width of strip k counted from 1, com_Ndz is the strip count and
    ''' com_Dz is the strip height. Index 0 is never written by the slicing.
    ''' </summary>
    Private com_Bz(500) As Single
    Private com_Ndz As Integer = 500
    Private com_Dz As Single

    ''' <summary>
    ''' Codes accepted in lTvrTyp by GenTvarsnitt2ax. Some are also used for their plain numeric
    ''' value: the eTragBalk branch uses eRundHal and eEllips as the counts 12 and 13.
    ''' </summary>
    Private Const eRektangulart As Integer = 1
    Private Const eT_tvarsnitt As Integer = 2
    Private Const eKant_balk As Integer = 3
    Private Const eSoff_balk As Integer = 4
    Private Const e8_kantigt As Integer = 5
    Private Const eI_tvarsnitt As Integer = 6
    Private Const ePlatta As Integer = 7
    Private Const eTragBalk As Integer = 8
    Private Const ePlattbalk As Integer = 9
    Private Const eRektangularPelare As Integer = 10
    Private Const eRund As Integer = 11
    Private Const eRundHal As Integer = 12
    Private Const eEllips As Integer = 13
    Private Const eEllipsHal As Integer = 14

    'Att få ett geometrisnitt
    Public Sub GenTvarsnitt2ax(ByRef lGeom As Integer, ByRef lTvrTyp As Integer,
                               ByRef h As Single, ByRef bw As Single, ByRef bfok As Single,
                               ByRef tfok As Single, ByRef tsok As Single, ByRef bfuk As Single,
                               ByRef tfuk As Single, ByRef tsuk As Single)
        ' Builds the outline for code lTvrTyp in tempo, where tempo(1, k) is y and tempo(2, k) is
        ' z of point k, counted from 1; the last point repeats the first so the polygon is closed.
        ' For every code the outline spans z from -h/2 to h/2. Points run counter-clockwise with y
        ' to the right and z up, which GenBZGeom needs: it treats rising edges as entering the
        ' section and only accumulates positive widths.
        Dim temoAlfa As Single
        Dim tempo(2, 100) As Single
        Dim lAntalxy As Integer
        Dim lKant As Integer

        ' INIT empties the store for every lGeom, not just this one, so outlines saved earlier can
        ' no longer be loaded. The 0 and False arguments play no part in INIT.
        BtgGeom(lGeom, 0, False, tempo, lAntalxy, "INIT")

        ' Codes 1, 7 and eRektangularPelare share the plain bw-by-h box: four corners plus the
        ' closing point, 5 points.
        If lTvrTyp = 1 Or lTvrTyp = 7 Or lTvrTyp = eRektangularPelare Then
            lAntalxy = 1
            tempo(1, lAntalxy) = -bw / 2
            tempo(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bw / 2
            tempo(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bw / 2
            tempo(2, lAntalxy) = h / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = -bw / 2
            tempo(2, lAntalxy) = h / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = tempo(1, 1)
            tempo(2, lAntalxy) = tempo(2, 1)
        ElseIf lTvrTyp = eKant_balk Then
            ' An L-shaped outline of 7 points: full width bw from z = -h/2 + tfok up to h/2, and
            ' below it a band of depth tfok from y = -bw/2 to bfok - bw/2. Example: bw = 0.2, bfok
            ' = 0.6, h = 0.5, tfok = 0.1 gives (-0.1, -0.25), (0.5, -0.25), (0.5, -0.15), (0.1,
            ' -0.15), (0.1, 0.25), (-0.1, 0.25) and the closing point.
            lAntalxy = 1
            tempo(1, lAntalxy) = -bw / 2
            tempo(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bfok - bw / 2
            tempo(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bfok - bw / 2
            tempo(2, lAntalxy) = -h / 2 + tfok
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bw / 2
            tempo(2, lAntalxy) = -h / 2 + tfok
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bw / 2
            tempo(2, lAntalxy) = h / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = -bw / 2
            tempo(2, lAntalxy) = h / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = tempo(1, 1)
            tempo(2, lAntalxy) = tempo(2, 1)
        ElseIf lTvrTyp = e8_kantigt Then
            ' Eight corners on a circle of diameter h plus the closing point. The angle starts at
            ' 2π, which puts point 1 at (0, -h/2), and drops by π/4 each step, so point 2 lands at
            ' about (0.354h, -0.354h) and point 9 returns to (0, -h/2).
            lAntalxy = 9
            temoAlfa = 2 * Math.PI
            For lKant = 1 To lAntalxy
                tempo(2, lKant) = -System.Math.Cos(temoAlfa) * h / 2
                tempo(1, lKant) = -System.Math.Sin(temoAlfa) * h / 2
                temoAlfa = temoAlfa - Math.PI / 4
            Next lKant
        ElseIf lTvrTyp = eT_tvarsnitt Or lTvrTyp = eSoff_balk Or lTvrTyp = eI_tvarsnitt Then
            ' Codes 2, 4 and 6 share one outline that is symmetric about y = 0. The six right-hand
            ' points climb from (bfok/2, -h/2) through a step of depth tfok, a sloped edge over
            ' tsok to y = bw/2, a sloped edge over tsuk and a step of depth tfuk, ending at
            ' (bfuk/2, h/2). The left half and the closing point follow, 13 points in all.
            lAntalxy = 1
            tempo(1, lAntalxy) = bfok / 2
            tempo(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bfok / 2
            tempo(2, lAntalxy) = -h / 2 + tfok
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bw / 2
            tempo(2, lAntalxy) = -h / 2 + tfok + tsok
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bw / 2
            tempo(2, lAntalxy) = h / 2 - tfuk - tsuk
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bfuk / 2
            tempo(2, lAntalxy) = h / 2 - tfuk
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bfuk / 2
            tempo(2, lAntalxy) = h / 2
            ' Mirrors points 6 down to 1 into 7 to 12 with y negated, so the walk carries on from
            ' the top right corner down the left side. For example, point 7 is (-bfuk/2, h/2) and
            ' point 12 is (-bfok/2, -h/2). Point 13 then closes the polygon.
            Dim lKant2 As Integer = lAntalxy
            For lKant = lAntalxy + 1 To lAntalxy * 2
                tempo(1, lKant) = -tempo(1, lKant2)
                tempo(2, lKant) = tempo(2, lKant2)
                lKant2 = lKant2 - 1
            Next lKant
            lAntalxy = lAntalxy * 2 + 1
            tempo(1, lAntalxy) = tempo(1, 1)
            tempo(2, lAntalxy) = tempo(2, 1)
        ElseIf lTvrTyp = eTragBalk Then
            ' An unsymmetric outline. The right edge stays at y = bw/2 except near the top, where
            ' it slopes out over tsuk to bfuk - bw/2 for a depth tfuk. The left edge stays at
            ' -bw/2 except near the bottom, where it slopes out over tsok to -bfok + bw/2 for a
            ' depth tfok. Points 7 to 12 get their y here and their z in the loop below.
            lAntalxy = 1
            tempo(1, lAntalxy) = bw / 2
            tempo(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bw / 2
            tempo(2, lAntalxy) = -h / 2 + tfok
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bw / 2
            tempo(2, lAntalxy) = -h / 2 + tfok + tsok
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bw / 2
            tempo(2, lAntalxy) = h / 2 - tfuk - tsuk
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bfuk - bw / 2
            tempo(2, lAntalxy) = h / 2 - tfuk
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bfuk - bw / 2
            tempo(2, lAntalxy) = h / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = -bw / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = -bw / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = -bw / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = -bw / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = -bfok + bw / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = -bfok + bw / 2
            ' Copies the z of points 6 down to 1 onto points 7 to 12 (eRundHal is 12 here), so the
            ' left side runs from top to bottom; point eEllips, 13, closes the polygon.
            Dim lKant2 As Integer = 6
            For lKant = 7 To eRundHal
                tempo(2, lKant) = tempo(2, lKant2)
                lKant2 = lKant2 - 1
            Next lKant
            lAntalxy = eEllips
            tempo(1, lAntalxy) = tempo(1, 1)
            tempo(2, lAntalxy) = tempo(2, 1)
        ElseIf lTvrTyp = ePlattbalk Then
            ' Symmetric outline of 9 points. The right half is (bfok/2, -h/2), (bfok/2, -h/2 +
            ' tfok), (tsok/2, -h/2 + tfok), (bw/2, h/2), followed by the same mirror step as codes
            ' 2, 4 and 6 and a closing point. Here tsok is used as a width, not a depth.
            lAntalxy = 1
            tempo(1, lAntalxy) = bfok / 2
            tempo(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bfok / 2
            tempo(2, lAntalxy) = -h / 2 + tfok
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = tsok / 2
            tempo(2, lAntalxy) = -h / 2 + tfok
            lAntalxy = lAntalxy + 1
            tempo(1, lAntalxy) = bw / 2
            tempo(2, lAntalxy) = h / 2
            Dim lkant2 As Integer = lAntalxy
            For lKant = lAntalxy + 1 To lAntalxy * 2
                tempo(1, lKant) = -tempo(1, lkant2)
                tempo(2, lKant) = tempo(2, lkant2)
                lkant2 = lkant2 - 1
            Next lKant
            lAntalxy = lAntalxy * 2 + 1
            tempo(1, lAntalxy) = tempo(1, 1)
            tempo(2, lAntalxy) = tempo(2, 1)
        ElseIf lTvrTyp = eRund Or lTvrTyp = eRundHal Then
            ' 24 points every π/12 on a circle of diameter h plus the closing point, 25 in all,
            ' starting at (0, -h/2) like the octagon.
            lAntalxy = 25
            If lTvrTyp = eRundHal Then
                temoAlfa = 2 * Math.PI
                For lKant = 1 To lAntalxy
                    tempo(2, lKant) = -System.Math.Cos(temoAlfa) * (h / 2 - tfok)
                    tempo(1, lKant) = -System.Math.Sin(temoAlfa) * (h / 2 - tfok)
                    temoAlfa = temoAlfa - Math.PI / 12
                Next lKant
                ' For the hollow code, the inner circle of radius h/2 - tfok is saved as part 2
                ' with the hole flag True before tempo is overwritten by the outer circle. Part
                ' numbers, not save order, decide the slicing: GenBZ loads part 1 first and takes
                ' its height range for the strips.
                BtgGeom(lGeom, 2, True, tempo, lAntalxy, "SAVE")
            End If
            temoAlfa = 2 * Math.PI
            For lKant = 1 To lAntalxy
                tempo(2, lKant) = -System.Math.Cos(temoAlfa) * h / 2
                tempo(1, lKant) = -System.Math.Sin(temoAlfa) * h / 2
                temoAlfa = temoAlfa - Math.PI / 12
            Next lKant
        ElseIf lTvrTyp = eEllips Or lTvrTyp = eEllipsHal Then
            ' Same 25-point scheme as the circle, but y is scaled by bw/2 and z by h/2, giving an
            ' ellipse of width bw and height h. The hollow code saves the inner ellipse, with both
            ' half-axes reduced by tfok, as a hole in part 2.
            lAntalxy = 25
            If lTvrTyp = eEllipsHal Then
                temoAlfa = 2 * Math.PI
                For lKant = 1 To lAntalxy
                    tempo(2, lKant) = -System.Math.Cos(temoAlfa) * (h / 2 - tfok)
                    tempo(1, lKant) = -System.Math.Sin(temoAlfa) * (bw / 2 - tfok)
                    temoAlfa = temoAlfa - Math.PI / 12
                Next lKant
                BtgGeom(lGeom, 2, True, tempo, lAntalxy, "SAVE")
            End If
            temoAlfa = 2 * Math.PI
            For lKant = 1 To lAntalxy
                tempo(2, lKant) = -System.Math.Cos(temoAlfa) * h / 2
                tempo(1, lKant) = -System.Math.Sin(temoAlfa) * bw / 2
                temoAlfa = temoAlfa - Math.PI / 12
            Next lKant
        End If

        ' Part 1 is always saved with the hole flag False. A code matching no branch leaves
        ' lAntalxy at 0, so an empty part 1 is saved and GenBZ stops at once.
        BtgGeom(lGeom, 1, False, tempo, lAntalxy, "SAVE")
    End Sub

    'Att läsa ett geometrinsnitt
    Public Sub GetTvarsnitt2ax(ByRef lGeom As Integer, ByRef lDel As Integer, ByRef fYkrd() As Single, ByRef fZkrd() As Single, ByRef lAntalxy As Integer)
        ' Loads part lDel of outline lGeom into 0-based arrays: store point k + 1 becomes index k,
        ' and the closing point is included. A part that was never saved gives lAntalxy = 0 and
        ' copies nothing. fYkrd and fZkrd must hold at least lAntalxy entries.
        Dim lAntal As Integer
        Dim tempdata(2, 100) As Single
        BtgGeom(lGeom, lDel, False, tempdata, lAntal, "LOAD")
        lAntalxy = lAntal
        For k As Integer = 0 To lAntal - 1
            fYkrd(k) = tempdata(1, k + 1)
            fZkrd(k) = tempdata(2, k + 1)
        Next
    End Sub


    ''' <summary>
    ''' Slices every saved part of outline lGeom into lNDz horizontal strips. For each strip k it
    ''' sums the width in fBz(k) and the width-weighted centre y in fTpBz(k), with hole parts
    ''' subtracted. Each part is loaded, optionally mirrored and shifted, passed point by point
    ''' through TRNKRD with fTranMat, rotated to start at its lowest point and handed to GenBZGeom.
    ''' On return fDz is the strip height, and fytrn and fztrn hold the shift used, or 0 and the
    ''' lowest z when bTrans is False.
    ''' </summary>
    Public Sub GenBZ(ByRef lGeom As Integer, ByRef fTranMat(,) As Single, ByRef bTrans As Boolean, ByRef bInvertera As Boolean,
                     ByRef lNDz As Integer, ByRef fDz As Single, ByRef fBz() As Single, ByRef fTpBz() As Single,
                     ByRef fytrn As Single, ByRef fztrn As Single)
        Const eMaxAntalKrd As Integer = 100
        Dim latempgeom(2, eMaxAntalKrd) As Single
        Dim newtempgeom(2, eMaxAntalKrd) As Single
        Dim tempKrd As Single
        Dim fzmin As Single
        Dim fzMax As Single
        Dim lAntal As Integer
        Dim lKant As Integer
        Dim lIndex As Integer
        Dim ytrnPunkt As Integer
        Dim latyta As Single
        Dim latym As Single
        Dim ekrd As Integer
        Dim bHole As Boolean

        ' Only the widths are cleared. fTpBz keeps old values, but GenBZGeom multiplies each by
        ' its zero width before the first part adds to that strip.
        For k As Integer = 1 To lNDz
            fBz(k) = 0
        Next
        ekrd = 0
        Do
            ekrd = ekrd + 1
            BtgGeom(lGeom, ekrd, bHole, latempgeom, lAntal, "LOAD")
            ' LOAD reports 0 points for a part number that was never saved, which ends the walk;
            ' parts must therefore be numbered 1, 2, … without gaps.
            If lAntal <= 0 Then Exit Do
            ' Mirrors z and walks the points backwards, starting from the vertex with y < 0 and
            ' the largest z. Mirroring alone would turn the outline clockwise; reversing the order
            ' restores counter-clockwise, which GenBZGeom needs to get positive widths.
            If bInvertera Then
                tempKrd = -10000000000.0#
                For lKant = 1 To lAntal
                    If latempgeom(1, lKant) < 0 And latempgeom(2, lKant) > tempKrd Then
                        tempKrd = latempgeom(2, lKant)
                        ytrnPunkt = lKant
                    End If
                Next
                lIndex = ytrnPunkt
                For lKant = 1 To lAntal
                    newtempgeom(1, lKant) = latempgeom(1, lIndex)
                    newtempgeom(2, lKant) = -latempgeom(2, lIndex)
                    lIndex = lIndex - 1
                    ' Index 0 wraps to lAntal - 1, not lAntal, skipping the duplicated closing
                    ' point; point lAntal is then overwritten by point 1 below.
                    If lIndex = 0 Then lIndex = lAntal - 1
                Next
                newtempgeom(1, lAntal) = newtempgeom(1, 1)
                newtempgeom(2, lAntal) = newtempgeom(2, 1)
                For lKant = 1 To lAntal
                    latempgeom(1, lKant) = newtempgeom(1, lKant)
                    latempgeom(2, lKant) = newtempgeom(2, lKant)
                Next
            End If
            ' With bTrans, part 1 picks the shift: the vertex whose z is lowest after TRNKRD,
            ' tested on the copies latyta and latym so the points themselves stay unchanged. Its
            ' untransformed y and z go to fytrn and fztrn, and every part is shifted by the same
            ' amounts, so holes keep their place relative to part 1.
            If bTrans Then
                If ekrd = 1 Then
                    fzmin = 10000000000.0#
                    For lKant = 1 To lAntal - 1
                        latyta = latempgeom(1, lKant)
                        latym = latempgeom(2, lKant)
                        TRNKRD(latyta, latym, fTranMat, "LG")
                        If latym < fzmin Then
                            fytrn = latempgeom(1, lKant)
                            fztrn = latempgeom(2, lKant)
                            fzmin = latym
                        End If
                    Next
                End If
                For lKant = 1 To lAntal
                    latempgeom(1, lKant) = latempgeom(1, lKant) - fytrn
                    latempgeom(2, lKant) = latempgeom(2, lKant) - fztrn
                Next
            End If
            ' fzmin and fzMax are reset only for part 1, so the strips span the height of part 1
            ' and later parts are sliced only within that range.
            If ekrd = 1 Then
                fzmin = 10000000000.0#
                fzMax = -10000000000.0#
            End If
            ' Transforms every point in place, records the z range of part 1 only, and finds the
            ' lowest point of the current part, which becomes the start of the rotated list.
            tempKrd = 10000000000.0#
            For lKant = 1 To lAntal
                TRNKRD(latempgeom(1, lKant), latempgeom(2, lKant), fTranMat, "LG")
                If ekrd = 1 Then
                    fzmin = Math.Min(fzmin, latempgeom(2, lKant))
                    fzMax = Math.Max(fzMax, latempgeom(2, lKant))
                End If
                If latempgeom(2, lKant) < tempKrd Then
                    tempKrd = latempgeom(2, lKant)
                    ytrnPunkt = lKant
                End If
            Next

            If ekrd = 1 Then
                ' Example: part 1 spanning z from -0.25 to 0.25 with lNDz = 500 gives fDz = 0.001.
                fDz = (fzMax - fzmin) / lNDz
            End If

            ' Rotates the list to start at its lowest point, wrapping from lAntal - 1 back to 1 to
            ' skip the closing duplicate. Starting at the bottom puts the right-hand rising
            ' crossings before the left-hand falling ones in GenBZGeom's list, which its
            ' inside/outside pairing relies on.
            lIndex = ytrnPunkt
            For lKant = 1 To lAntal
                newtempgeom(1, lKant) = latempgeom(1, lIndex)
                newtempgeom(2, lKant) = latempgeom(2, lIndex)
                lIndex = lIndex + 1
                If lIndex > lAntal - 1 Then lIndex = 1
            Next

            newtempgeom(1, lAntal) = newtempgeom(1, 1)
            newtempgeom(2, lAntal) = newtempgeom(2, 1)

            GenBZGeom(fzmin, lNDz, fDz, bHole, newtempgeom, lAntal, fBz, fTpBz)
            ' Without bTrans no shift is applied: fytrn is 0 and fztrn reports the bottom z of
            ' part 1.
            If Not bTrans Then
                fytrn = 0
                fztrn = fzmin
            End If
        Loop
    End Sub

    'Subrutin bz_geom(fzmin, ndz, dz, holes, ben_tab, lant_kord, bz(), first_moment)
    Public Sub GenBZGeom(ByRef fZmin As Single, ByRef lNdz As Integer, ByRef fDz As Single, ByRef bHole As Boolean,
                         ByRef fGeom(,) As Single, ByRef lNumberOfKrd As Integer,
                         ByRef fBz() As Single, ByRef fyTpBz() As Single)

        ' Adds one part's contribution to each strip. At the mid-height of strip k, each
        ' non-horizontal edge crossing the level gives one crossing y, flagged inside for rising
        ' edges and outside for falling ones. Each inside/outside pair is a chord: its length is
        ' added to fBz(k), and its length times its middle y is added to the first moment, both
        ' negated for holes. fyTpBz(k) then holds the combined first moment divided by the
        ' combined width.
        Const inside As Integer = 1
        Const outside As Integer = 2

        Dim x1 As Single
        Dim x2 As Single
        Dim z1 As Single
        Dim z2 As Single
        Dim latemp As Single
        Dim fZ As Single
        ' ddy and intpkt_inout hold the crossing y values and their flags for one level, with room
        ' for 10 crossings.
        Dim ddy(10) As Single
        Dim dzz As Single
        Dim i As Integer
        Dim intpkt As Integer
        Dim intpkt_inout(10) As Integer
        Dim area As Single
        Dim first_moment As Single

        ' Levels are strip mid-heights: fZmin = -0.25 and fDz = 0.001 put strip 1 at -0.2495 and
        ' strip 500 at 0.2495.
        For lNkrd As Integer = 1 To lNdz
            'Intersectionpoints mot V-koordinaten
            'Loopar ut på varje lager
            fZ = (lNkrd - 0.5) * fDz + fZmin
            intpkt = 0
            For i = 1 To lNumberOfKrd - 1
                ' dzz keeps its default of 0, so only horizontal edges are skipped and the tests
                ' below are strict; a level passing exactly through a vertex gets no crossing from
                ' either edge meeting there.
                If Math.Abs(fGeom(2, i) - fGeom(2, i + 1)) > dzz Then
                    If fGeom(2, i) < fZ And fZ + dzz < fGeom(2, i + 1) Then
                        'Basen stigande
                        intpkt = intpkt + 1
                        x1 = fGeom(1, i)
                        x2 = fGeom(1, i + 1)
                        z1 = fGeom(2, i)
                        z2 = fGeom(2, i + 1)
                        latemp = (fZ - z1) / (z2 - z1) * (x2 - x1) + x1
                        ' Linear interpolation along the edge. An edge from (0.5, -0.15) to (0.1,
                        ' 0.25) gives y = 0.5 + 0.5 × (0.1 - 0.5) = 0.3 at z = 0.05; a vertical
                        ' edge gives its own y at every level.
                        ddy(intpkt) = ((fZ - fGeom(2, i)) / (fGeom(2, i + 1) - fGeom(2, i))) * (fGeom(1, i + 1) - fGeom(1, i)) + fGeom(1, i)
                        intpkt_inout(intpkt) = inside
                    ElseIf fGeom(2, i + 1) < fZ And fZ + dzz < fGeom(2, i) Then
                        'Basen sjunkande
                        intpkt = intpkt + 1
                        x1 = fGeom(1, i + 1)
                        x2 = fGeom(1, i)
                        z1 = fGeom(2, i + 1)
                        z2 = fGeom(2, i)
                        latemp = (fZ - z1) / (z2 - z1) * (x2 - x1) + x1
                        ddy(intpkt) = ((fZ - fGeom(2, i + 1)) / (fGeom(2, i) - fGeom(2, i + 1))) * (fGeom(1, i) - fGeom(1, i + 1)) + fGeom(1, i + 1)
                        intpkt_inout(intpkt) = outside
                    End If
                End If
            Next
            area = 0.0
            first_moment = 0.0

            ' Pairs are read from the last crossing back: an outside crossing directly preceded by
            ' an inside one bounds a chord from ddy(i) to ddy(i - 1). Rectangle example with bw =
            ' 0.3: inside at 0.15 and outside at -0.15 give width 0.3 and first moment 0.3 × 0 =
            ' 0.
            For i = intpkt To 2 Step -1
                If intpkt_inout(i) = outside And intpkt_inout(i - 1) = inside Then
                    area = area + (ddy(i - 1) - ddy(i))
                    first_moment = first_moment + (ddy(i - 1) - ddy(i)) * (ddy(i - 1) + ddy(i)) / 2
                End If
            Next

            ' Strips this part does not cross are left as they are. Merging example: an outer
            ' width of 0.4 centred at 0 and a hole chord of 0.2 centred at 0.05 give fBz = 0.2 and
            ' fyTpBz = (0 × 0.4 - 0.2 × 0.05) / 0.2 = -0.05.
            If area > 0.0 Then
                If bHole Then
                    area = -area
                    first_moment = -first_moment
                End If
                first_moment = fyTpBz(lNkrd) * fBz(lNkrd) + first_moment
                fBz(lNkrd) = fBz(lNkrd) + area
                fyTpBz(lNkrd) = first_moment / fBz(lNkrd)
            End If
        Next lNkrd
    End Sub

    ''' <summary>
    ''' Applies the same mirror-and-reverse step as GenBZ to fGeom in place. z is negated and the
    ''' points are walked backwards from the vertex with y &lt; 0 and the largest z, so the result
    ''' stays counter-clockwise and closed. lNumberOfKrd includes the closing point and must not
    ''' exceed 100, the size of tempgeom.
    ''' </summary>
    Public Sub InverteraGeom(ByRef fGeom(,) As Single, ByRef lNumberOfKrd As Integer)
        '
        '   Geomtrin inverteras med avseende på y-axeln
        '
        Dim tempsingle As Single = -10000000000.0#
        Dim index As Integer
        Dim intIndex As Integer
        Dim tempgeom(2, 100) As Single

        For intIndex = 1 To lNumberOfKrd
            If fGeom(1, intIndex) < 0 And fGeom(2, intIndex) > tempsingle Then
                tempsingle = fGeom(2, intIndex)
                index = intIndex
            End If
        Next
        intIndex = index
        For index = 1 To lNumberOfKrd
            tempgeom(1, index) = fGeom(1, intIndex)
            tempgeom(2, index) = -fGeom(2, intIndex)
            intIndex = intIndex - 1
            If intIndex = 0 Then intIndex = lNumberOfKrd - 1
        Next
        tempgeom(1, lNumberOfKrd) = tempgeom(1, 1)
        tempgeom(2, lNumberOfKrd) = tempgeom(2, 1)
        For index = 1 To lNumberOfKrd
            fGeom(1, index) = tempgeom(1, index)
            fGeom(2, index) = tempgeom(2, index)
        Next
    End Sub

    ''' <summary>
    ''' Reads bars 1 to lAntalArmKrd from ArmLagen and applies the same steps, in the same order,
    ''' that GenBZ applies to the outline: mirror z if bInvertera, subtract fytrn and fztrn, then
    ''' TRNKRD with fTranMat. Passing in the shift GenBZ returned keeps bars and strips in one
    ''' frame. Areas come from the stored diameter; for example, 0.016 gives π × 0.016² / 4 ≈
    ''' 2.01e-4. Output arrays are 1-based.
    ''' </summary>
    Public Sub GenArmLagen(ByRef fTranMat(,) As Single, ByRef fytrn As Single, ByRef fztrn As Single, ByRef bInvertera As Boolean, ByRef lAntalArmKrd As Integer, ByRef fArmYkrd() As Single, ByRef fArmZkrd() As Single, ByRef fArmArea() As Single)
        Dim latyta As Single
        Dim latZ As Single
        Dim diameter As Single
        For index As Integer = 1 To lAntalArmKrd
            ArmLagen(index, latyta, latZ, diameter, "LOAD")
            If bInvertera Then
                latZ = -latZ
            End If
            latyta = latyta - fytrn
            latZ = latZ - fztrn
            TRNKRD(latyta, latZ, fTranMat, "LG")
            fArmYkrd(index) = latyta
            fArmZkrd(index) = latZ
            fArmArea(index) = Math.PI * diameter ^ 2 / 4
        Next
    End Sub

    ''' <summary>
    ''' Keeps every saved outline part in the static point pool temo, shared by all callers, with up
    ''' to 100 slots and 1000 points. Slot i (1 to aantall) has id comsnittid(i), point count
    ''' kdel(i), hole flag temoinout(i) and start offset ndel(i). Its points sit at temo(·, ndel(i)
    ''' + 1) onwards.
    ''' </summary>
    Public Sub BtgGeom(ByRef lGeom As Integer, ByRef lDel As Integer, ByRef bHole As Boolean, ByRef fGeom(,) As Single, ByRef lNkrd As Integer, ByRef szComnd As String)
        '
        '   Denna subrutin hanterar alla tvärsnitt geom och dess delar lekomponeter eller fibrer
        '   vid behov lagra eller hämtas till eller från avsatte minnen Lekmemo och Tvdetfk
        '

        Const l_lagrade_tvsnit As Integer = 100
        Const comtvgeo_total As Integer = 1000
        Static temo(2, comtvgeo_total) As Single
        Static temoinout(l_lagrade_tvsnit) As Boolean
        Static aantall As Integer
        Static ndel(l_lagrade_tvsnit) As Integer
        Static comsnittid(l_lagrade_tvsnit) As Integer
        Static kdel(l_lagrade_tvsnit) As Integer
        Dim p As Integer
        Dim barKomponent As Integer

        If szComnd = "LOAD" Or szComnd = "SAVE" Then
            p = -1

            If szComnd = "LOAD" Then
                lNkrd = 0
            End If
            ' Parts are keyed by lGeom × 100 + lDel; for example, lGeom 3, part 2 gives 302. lDel
            ' must therefore stay below 100, or it would collide with the next lGeom.
            barKomponent = lGeom * 100 + lDel

            ' LOAD takes the first slot whose id matches. With no match, p stays -1, lNkrd stays 0
            ' and fGeom is left untouched.
            For i As Integer = 1 To aantall
                If comsnittid(i) = barKomponent Then
                    If szComnd = "LOAD" Then
                        lNkrd = kdel(i)
                        bHole = temoinout(i)
                    Else
                        kdel(i) = lNkrd
                        temoinout(i) = bHole
                    End If
                    p = ndel(i)
                    Exit For
                End If
            Next

            ' SAVE appends a new slot that starts where the previous one ended, then records where
            ' the next will start. Example after INIT: saving 25 points as part 2 uses temo(·,
            ' 1..25) and sets ndel(2) = 25; saving part 1 next uses temo(·, 26..50).
            If szComnd = "SAVE" Then
                aantall = aantall + 1
                p = ndel(aantall)
                comsnittid(aantall) = barKomponent
                kdel(aantall) = lNkrd
                temoinout(aantall) = bHole
                ndel(aantall + 1) = ndel(aantall) + lNkrd
            End If
        End If
        ' ---RESETA--POINTERGEOM--
        If szComnd = "LOAD" And p <> -1 Then
            ' Copies points ndel(i) + 1 to ndel(i) + lNkrd of the pool back into positions 1 to
            ' lNkrd.
            For i As Integer = 1 To lNkrd
                fGeom(1, i) = temo(1, i + p)
                fGeom(2, i) = temo(2, i + p)
            Next
        ElseIf szComnd = "SAVE" Then
            For i As Integer = 1 To lNkrd
                temo(1, i + p) = fGeom(1, i)
                temo(2, i + p) = fGeom(2, i)
            Next
        ElseIf szComnd = "INIT" Then
            ' INIT clears the ids and offsets of the 100 slots and the slot count. Point data,
            ' counts and hole flags stay in memory but can no longer be reached.
            For i As Integer = 1 To l_lagrade_tvsnit
                comsnittid(i) = 0
                ndel(i) = 0
            Next
            aantall = 0
        End If
    End Sub

    ''' <summary>
    ''' Static store for bar positions and diameters, indexed by bar number up to 1000. LOAD copies
    ''' fLage(·, lLage) into the three arguments and SAVE writes them; any other command does
    ''' nothing, and loading a bar never saved gives zeros.
    ''' </summary>
    Public Sub ArmLagen(ByRef lLage As Integer, ByRef fYkrd As Single, ByRef fZkrd As Single, ByRef fFi As Single, ByRef szComnd As String)
        Const comnstr As Integer = 1000

        Static fLage(3, comnstr) As Single

        If szComnd = "LOAD" Then
            fYkrd = fLage(1, lLage)
            fZkrd = fLage(2, lLage)
            fFi = fLage(3, lLage)
        ElseIf szComnd = "SAVE" Then
            fLage(1, lLage) = fYkrd
            fLage(2, lLage) = fZkrd
            fLage(3, lLage) = fFi
        End If
    End Sub
    '
    'Att lagra data för varje kant
    '
    Public Sub AefDef2ax(ByRef lGeom As Integer, ByRef lKant As Integer, ByRef fDef As Single, ByRef fAef As Single, ByRef fAs As Single, ByRef szComnd As String)
        Const lMaxAntal As Integer = 100

        ' One static table shared by all callers, indexed by lGeom (0 to 100) and lKant (0 to 2),
        ' whose three slots hold fDef, fAef and fAs. GenArmLagen2ax writes lKant 1 for its first
        ' bar group and 2 for the second.
        Static fLagedata(lMaxAntal, 2, 3) As Single

        If szComnd = "LOAD" Then
            fDef = fLagedata(lGeom, lKant, 1)
            fAef = fLagedata(lGeom, lKant, 2)
            fAs = fLagedata(lGeom, lKant, 3)
        ElseIf szComnd = "SAVE" Then
            fLagedata(lGeom, lKant, 1) = fDef
            fLagedata(lGeom, lKant, 2) = fAef
            fLagedata(lGeom, lKant, 3) = fAs
        End If
    End Sub

    ''' <summary>
    ''' Returns the bars in the frame ResAnalysKort2ax gives for lSnitt. If binverterad, z is
    ''' mirrored together with zsc, so the offset matches the mirrored bars. ysc and zsc are then
    ''' subtracted, and the result goes through TRNKRD with the matrix GetTranMat builds from fAlfa.
    ''' Output is 1-based, and lAntalxy is set to lAntalArmKrd.
    ''' </summary>
    Public Sub GetTranArmLagen(ByRef lSnitt As Integer, ByRef lAntalArmKrd As Integer, ByRef fYkrd() As Single, ByRef fZkrd() As Single, ByRef lAntalxy As Integer)
        Dim fAlfa As Single
        Dim ysp As Single
        Dim ysc As Single
        Dim zsc As Single
        Dim temptramat(,) As Single = New Single(3, 3) {}
        Dim latyta As Single
        Dim latZ As Single
        Dim diameter As Single
        Dim binverterad As Boolean

        ResAnalysKort2ax(lSnitt, binverterad, fAlfa, ysp, ysc, zsc)
        GetTranMat(fAlfa, temptramat)
        If binverterad Then
            zsc = -zsc
        End If

        For index As Integer = 1 To lAntalArmKrd
            ArmLagen(index, latyta, latZ, diameter, "LOAD")
            If binverterad Then
                latZ = -latZ
            End If
            fYkrd(index) = latyta - ysc
            fZkrd(index) = latZ - zsc
            TRNKRD(fYkrd(index), fZkrd(index), temptramat, "LG")
        Next
        lAntalxy = lAntalArmKrd
    End Sub

    ''' <summary>
    ''' Stored bar coordinates without mirroring, shift or TRNKRD, into 1-based arrays.
    ''' </summary>
    Public Sub GetArmLagen(ByRef lAntalArmKrd As Integer, ByRef fYkrd() As Single, ByRef fZkrd() As Single)
        Dim latyta As Single
        Dim latZ As Single
        Dim diameter As Single

        For index As Integer = 1 To lAntalArmKrd
            ArmLagen(index, latyta, latZ, diameter, "LOAD")
            fYkrd(index) = latyta
            fZkrd(index) = latZ
        Next
    End Sub

    ''' <summary>
    ''' Same frame as GetTranArmLagen, but for outline part lDel of lGeom, and 0-based: store point
    ''' k lands at index k - 1. The fourth output of ResAnalysKort2ax comes back to the caller in
    ''' fZ. Mirroring uses InverteraGeom, which also changes the starting point, so indices need not
    ''' follow the stored order.
    ''' </summary>
    Public Sub GetTranGeom(ByRef lSnitt As Integer, ByRef lGeom As Integer, ByRef lDel As Integer, ByRef fYkrd() As Single, ByRef fZkrd() As Single, ByRef fZ As Single, ByRef lNumberOfKrd As Integer)
        Dim fAlfa As Single
        Dim ysc As Single
        Dim zsc As Single

        Dim temptramat(3, 3) As Single
        Dim tempgeom(2, 100) As Single
        Dim binverterad As Boolean
        ResAnalysKort2ax(lSnitt, binverterad, fAlfa, fZ, ysc, zsc)
        GetTranMat(fAlfa, temptramat)
        BtgGeom(lGeom, lDel, False, tempgeom, lNumberOfKrd, "LOAD")
        If binverterad Then
            InverteraGeom(tempgeom, lNumberOfKrd)
            zsc = -zsc
        End If
        For index As Integer = 1 To lNumberOfKrd
            fYkrd(index - 1) = tempgeom(1, index) - ysc
            fZkrd(index - 1) = tempgeom(2, index) - zsc
            TRNKRD(fYkrd(index - 1), fZkrd(index - 1), temptramat, "LG")
        Next

    End Sub

    ''' <summary>
    ''' Builds a 400-point outline from 200 strips sliced by GenBZ with bTrans True: the right-hand
    ''' strip edges from bottom to top, then the left-hand edges from top to bottom. fYkrd and fZkrd
    ''' must hold indices 1 to 400.
    ''' </summary>
    Public Sub GetBz(ByRef lSnitt As Integer, ByRef lGeom As Integer, ByRef fYkrd() As Single, ByRef fZkrd() As Single, ByRef lAntalxy As Integer)
        Dim lNdz As Integer = 200

        Dim latitable As Single
        Dim fBz() As Single = New Single(lNdz) {}
        Dim fTpBz() As Single = New Single(lNdz) {}
        Dim fAlfa As Single
        Dim fZyta As Single
        Dim fZ As Single
        Dim fZsc As Single

        Dim fTranMat(3, 3) As Single
        Dim bInvertera As Boolean

        ResAnalysKort2ax(lSnitt, bInvertera, fAlfa, fZyta, fZ, fZsc)
        GetTranMat(fAlfa, fTranMat)

        ' fZ and fZsc are passed as GenBZ's fytrn and fztrn; with bTrans True they are overwritten
        ' by the shift GenBZ picks whenever part 1 has points, replacing what ResAnalysKort2ax put
        ' there.
        GenBZ(lGeom, fTranMat, True, bInvertera, lNdz, latitable, fBz, fTpBz, fZ, fZsc)

        lAntalxy = 0
        ' Each strip gives the right edge fTpBz + fBz/2 (written as fBz + fTpBz - fBz/2) at height
        ' latitable × (k - 0.5), measured from 0. Example: width 0.3, centre 0.05, strip height
        ' 0.0025 and k = 1 give (0.2, 0.00125); the same strip's left edge, fTpBz - fBz/2, is
        ' -0.1.
        For lKant As Integer = 1 To lNdz
            lAntalxy = lAntalxy + 1
            fZkrd(lAntalxy) = latitable * (lKant - 0.5)
            fYkrd(lAntalxy) = fBz(lKant) + fTpBz(lKant) - fBz(lKant) / 2
        Next
        For lKant As Integer = lNdz To 1 Step -1
            lAntalxy = lAntalxy + 1
            fZkrd(lAntalxy) = latitable * (lKant - 0.5)
            fYkrd(lAntalxy) = fTpBz(lKant) - fBz(lKant) / 2
        Next
    End Sub

    ''' <summary>
    ''' Transformed-section properties from strips and bars. Strips 1 to fZ/fDz, with mid-heights (i
    ''' - 0.5)·fDz from 0 up to fZ, count at their full area fBz·fDz. Bars count fAlpha times their
    ''' area above fZ, and fAlpha - 1 times it at or below fZ, where the strips already hold that
    ''' area once. Returns total area, centroid (fytp, fztp), fIy and fIz about the centroid, and
    ''' fIyz.
    ''' </summary>
    Public Sub CalcIyIzIyz(ByRef fAlpha As Single, ByRef fZ As Single, ByRef fDz As Single, ByRef fBz() As Single, ByRef fTpBz() As Single, ByRef lAntalArmKrd As Integer, ByRef fArmYkrd() As Single, ByRef fArmZkrd() As Single, ByRef fArmArea() As Single, ByRef fArea As Single, ByRef fIy As Single, ByRef fIz As Single, ByRef fIyz As Single, ByRef fytp As Single, ByRef fztp As Single)
        Dim lAntal As Integer
        Dim latyta As Single
        Dim latZ As Single
        Dim temp_sp_yt As Single

        fArea = 0.0
        ' The Single ratio is rounded to Integer on assignment, with halves going to even. For
        ' example, fZ = 0.2 and fDz = 0.01 give 20 strips; fBz and fTpBz must hold that many
        ' entries.
        lAntal = fZ / fDz

        Dim fArear As Single = 0.0
        Dim fiAA As Single = 0.0
        For i As Integer = 1 To lAntal
            latZ = (i - 0.5) * fDz
            latyta = fBz(i) * fDz
            fArea = fArea + latyta
            fArear = fArear + latZ * latyta
            fiAA = fiAA + latZ ^ 2 * latyta
        Next
        For lKant As Integer = 1 To lAntalArmKrd
            latZ = fArmZkrd(lKant)
            ' Example: fAlpha = 10 and a bar area of 2e-4 add 2e-3 above fZ but 1.8e-3 at or below
            ' it.
            If fArmZkrd(lKant) > fZ Then
                latyta = fArmArea(lKant) * fAlpha
            Else
                latyta = fArmArea(lKant) * (fAlpha - 1)
            End If
            fArea = fArea + latyta
            fArear = fArear + latZ * latyta
            fiAA = fiAA + latZ ^ 2 * latyta
        Next
        fztp = fArear / fArea
        ' Parallel-axis step: fiAA is the second moment about z = 0, so subtracting area × fztp²
        ' moves it to the centroid.
        fIy = fiAA - fArea * fztp ^ 2

        '
        '   Bestämmare IZ och IYZ
        '
        fArea = 0.0
        fArear = 0.0
        fiAA = 0.0
        fIz = 0.0
        For pkt As Integer = 1 To lAntal
            temp_sp_yt = fTpBz(pkt)
            latyta = fBz(pkt) * fDz
            fArea = fArea + latyta
            fArear = fArear + temp_sp_yt * latyta
            fiAA = fiAA + temp_sp_yt ^ 2 * latyta
            ' For fIz each strip also adds its own term fDz·b³/12 about its centre, because the
            ' sums place all its area at fTpBz; for example, b = 0.3 and fDz = 0.01 add 2.25e-5.
            fIz = fIz + fDz * fBz(pkt) ^ 3 / 12
        Next
        For lKant As Integer = 1 To lAntalArmKrd
            temp_sp_yt = fArmYkrd(lKant)
            If fArmZkrd(lKant) > fZ Then
                latyta = fArmArea(lKant) * fAlpha
            Else
                latyta = fArmArea(lKant) * (fAlpha - 1)
            End If
            fArea = fArea + latyta
            fArear = fArear + temp_sp_yt * latyta
            fiAA = fiAA + temp_sp_yt ^ 2 * latyta
        Next
        fytp = fArear / fArea
        fIz = fIz + fiAA - fArea * fytp ^ 2

        ' The product term is summed about the centroid with a minus sign, so area right of and
        ' above the centroid lowers fIyz. Strips add no product term of their own, since their
        ' area sits on their centre line.
        fIyz = 0.0
        For pkt As Integer = 1 To lAntal
            temp_sp_yt = fTpBz(pkt) - fytp
            latZ = (pkt - 0.5) * fDz - fztp
            latyta = fBz(pkt) * fDz
            fIyz = fIyz - temp_sp_yt * latZ * latyta
        Next
        For lKant As Integer = 1 To lAntalArmKrd
            temp_sp_yt = fArmYkrd(lKant) - fytp
            latZ = fArmZkrd(lKant) - fztp
            If fArmZkrd(lKant) > fZ Then
                latyta = fArmArea(lKant) * fAlpha
            Else
                latyta = fArmArea(lKant) * (fAlpha - 1)
            End If
            fIyz = fIyz - temp_sp_yt * latZ * latyta
        Next
    End Sub

    ' lGeom      geometri
    ' fCKHOK     överkant övertäckning
    ' fCKHUK     underkant övertäckning
    ' fCDMAX     största ballast
    ' szARMBET   armeringsstål
    ' fFI        diameter på armeringsstål
    ' fAsok      överkantsarmering
    ' fAsuk      underkantsarmering
    Public Sub GenArmLagen2ax(ByRef lGeom As Integer, ByRef fCKHOK As Single, ByRef fCKHUK As Single, ByRef fCDMAX As Single,
                              ByRef szARMBET() As String, ByRef fFI() As Single, ByRef fAsok As Single, ByRef fAsuk As Single,
                              ByRef lAntalArmKrd As Integer)
        ' Places the bars for outline lGeom and saves them with ArmLagen from number 1;
        ' lAntalArmKrd returns their count. The outline is first sliced into com_Ndz strips
        ' (com_Bz, com_Dz and the local BZ for strip centres), and layer heights are built from
        ' the cover values taken after ASTECK. Round, octagonal and elliptic codes put bars on
        ' arcs; all other codes put them in rows between strip edges. Heights are stored relative
        ' to the middle of the sliced height, and the values for both groups go to AefDef2ax.
        Dim fAntal_ungefar As Single
        Dim fAm4_ungefar As Single
        Dim fAntalLager1 As Integer
        Dim fAntalLager2 As Integer
        Dim fytrn As Single
        Dim fztrn As Single
        Dim ASETD As Single
        Dim BZS As Single
        Dim fCM3(4) As Single
        Dim z_m3(10) As Single
        Dim fAntalArmJarn1(10) As Single
        Dim fas1 As Single
        Dim fCM4(4) As Single
        Dim z_m4(10) As Single
        Dim fAntalArmJarn2(10) As Single
        Dim fas2 As Single
        Dim s_m3(10) As Single
        Dim s_m4(10) As Single
        Dim ivxyZ As Single
        Dim fArmvinkel As Single
        Dim x0 As Single
        Dim y0 As Single
        Dim z As Single
        Dim s As Single
        Dim y As Single
        Dim x As Single
        Dim s1 As Single
        Dim l As Single
        Dim R(3, 3) As Single
        Dim szArmbetOk(2) As String
        Dim szArmbetUk(2) As String
        Dim Meddelande As String = Nothing
        Dim j As Integer
        Dim latTextrad As Integer
        Dim bRektPelare As Boolean
        Dim BZ(500) As Single
        Dim s2 As Single
        Dim s3 As Single

        Dim fDef1 As Single = 0.0
        Dim fAef1 As Single = 0.0
        Dim fAsTot1 As Single = 0.0
        Dim fDef2 As Single = 0.0
        Dim fAef2 As Single = 0.0
        Dim fAsTot2 As Single = 0.0
        szArmbetOk(1) = szARMBET(1)
        szArmbetUk(1) = szARMBET(2)

        ' The first argument is "B" when Tvarsnitt.Balk() is True and "P" otherwise. Only indices
        ' 1 to 4 of fCM3 and fCM4 are read after these calls.
        If basCyraDex.cyraDex.Construction.Tvarsnitt.Balk() Then
            ASTECK("B", szArmbetOk, fFI(1), fFI(3), fCKHOK, fCDMAX, fCM3)
            ASTECK("B", szArmbetUk, fFI(2), fFI(3), fCKHUK, fCDMAX, fCM4)
        Else
            ASTECK("P", szArmbetOk, fFI(1), fFI(3), fCKHOK, fCDMAX, fCM3)
            ASTECK("P", szArmbetUk, fFI(2), fFI(3), fCKHUK, fCDMAX, fCM4)
        End If

        TRNMAT(1, 0, 0, R)
        ' Slices the unmirrored, unshifted outline (bTrans and bInvertera False) into com_Ndz =
        ' 500 strips, writing widths to com_Bz for later BBZ calls and strip centres to the local
        ' BZ. Heights below are measured from the bottom of this outline.
        GenBZ(lGeom, R, False, False, com_Ndz, com_Dz, com_Bz, BZ, fytrn, fztrn)
        ' ASETD is the total sliced height, com_Ndz × com_Dz; BZS is the widest strip.
        ASETD = com_Ndz * com_Dz
        BZS = 0
        For I As Integer = 1 To com_Ndz
            BZS = Math.Max(BZS, com_Bz(I))
        Next
        s2 = fFI(1)
        s3 = fFI(2)

        ' First-layer centres. The first group sits fCM3(1) plus half a bar above the bottom; the
        ' second sits at ASETD - fCM4(1) - half a bar, measured from the top. s_m3 and s_m4 are
        ' the matching side distances from fCM3(2) and fCM4(2).
        z_m3(1) = fCM3(1) + 0.5 * s2
        s_m3(1) = fCM3(2) + 0.5 * s2
        z_m4(1) = ASETD - fCM4(1) - 0.5 * s3
        s_m4(1) = fCM4(2) + 0.5 * s3

        ' Each further layer moves inwards by the clear gap fCM3(4) or fCM4(4) plus half of both
        ' bar diameters. Example: fCM3(1) = 0.03, fFI(1) = 0.016, fCM3(4) = 0.02 and fFI(4) =
        ' 0.012 give z_m3 = 0.038, 0.072, 0.104, … Since s2 and s3 switch to fFI(4) and fFI(5)
        ' after the first pass, only layer 2 mixes in the first-layer diameter.
        For latlager As Integer = 2 To 10
            z_m3(latlager) = z_m3(latlager - 1) + fCM3(4) + 0.5 * (s2 + fFI(4))
            z_m4(latlager) = z_m4(latlager - 1) - fCM4(4) - 0.5 * (s3 + fFI(5))
            ' Side distances step by chor's spacing for that layer, computed from the widest strip
            ' BZS, plus half the diameters.
            s_m3(latlager) = s_m3(latlager - 1) + chor(True, fCM3(3), latlager, BZS) + 0.5 * (s2 + fFI(4))
            s_m4(latlager) = s_m4(latlager - 1) + chor(False, fCM4(3), latlager, BZS) + 0.5 * (s3 + fFI(5))
            s2 = fFI(4)
            s3 = fFI(5)
        Next
        '
        'KONSTRUERA--ARMERINGSLAGNING
        '
        lAntalArmKrd = 0
        fas1 = Math.PI * fFI(1) ^ 2 / 4
        fas2 = Math.PI * fFI(2) ^ 2 / 4
        Select Case basCyraDex.cyraDex.Construction.Tvarsnitt.Typ
            Case enumTvarSnittsTyper.e8_kantigt, enumTvarSnittsTyper.eRund, enumTvarSnittsTyper.eRundHal, enumTvarSnittsTyper.eEllips, enumTvarSnittsTyper.eEllipsHal
                ' Bar counts are the required area divided by one bar's area, with Math.Round
                ' sending halves to even. For example, fAsok = 1e-3 with fFI(1) = 0.016 (area ≈
                ' 2.01e-4) gives 4.97, so 5 bars.
                fAntal_ungefar = Math.Round(fAsok / fas1)
                fAm4_ungefar = Math.Round(fAsuk / fas2)

                CalcAntalArmLager2ax(1, fAntal_ungefar, fAntalLager1, fAntalArmJarn1)
                CalcAntalArmLager2ax(2, fAm4_ungefar, fAntalLager2, fAntalArmJarn2)

                Select Case basCyraDex.cyraDex.Construction.Tvarsnitt.Typ
                    Case enumTvarSnittsTyper.e8_kantigt, enumTvarSnittsTyper.eRund, enumTvarSnittsTyper.eRundHal
                        lAntalArmKrd = 0
                        For index1 As Integer = 1 To fAntalLager1
                            ' The n bars of a layer sit on a half circle of radius ASETD/2 -
                            ' z_m3(layer) about the centre, π/n apart, starting half a step below
                            ' π/2. Example n = 4: angles 3π/8, π/8, -π/8, -3π/8 give z = -0.38r,
                            ' -0.92r, -0.92r, -0.38r and y = -0.92r, -0.38r, 0.38r, 0.92r, the
                            ' lower half. The second group starts half a step below 3π/2 and lands
                            ' on the upper half.
                            fArmvinkel = Math.PI / fAntalArmJarn1(index1)
                            ivxyZ = Math.PI / 2 - fArmvinkel / 2
                            For index2 As Single = 1 To fAntalArmJarn1(index1)
                                x0 = -System.Math.Cos(ivxyZ) * (ASETD / 2 - z_m3(index1))
                                y0 = -System.Math.Sin(ivxyZ) * (ASETD / 2 - z_m3(index1))
                                ivxyZ = ivxyZ - fArmvinkel
                                lAntalArmKrd = lAntalArmKrd + 1
                                ArmLagen(lAntalArmKrd, y0, x0, fFI(1), "SAVE")
                            Next
                        Next
                        ' The first group's values use the first layer's radius, ASETD/2 -
                        ' z_m3(1), in the formulas of CalcDefAefAs2ax.
                        CalcDefAefAs2ax(z_m3, fas1, fAntal_ungefar, fAntalLager1, fAntalArmJarn1, ASETD / 2 - z_m3(1), fDef1, fAef1, fAsTot1)
                        For index1 As Integer = 1 To fAntalLager2
                            fArmvinkel = Math.PI / fAntalArmJarn2(index1)
                            ivxyZ = 3 * Math.PI / 2 - fArmvinkel / 2
                            For k As Integer = 1 To fAntalArmJarn2(index1)
                                x0 = -System.Math.Cos(ivxyZ) * (z_m4(index1) - ASETD / 2)
                                y0 = -System.Math.Sin(ivxyZ) * (z_m4(index1) - ASETD / 2)
                                ivxyZ = ivxyZ - fArmvinkel
                                lAntalArmKrd = lAntalArmKrd + 1
                                ArmLagen(lAntalArmKrd, y0, x0, fFI(2), "SAVE")
                            Next
                        Next
                        CalcDefAefAs2ax(z_m4, fas2, fAm4_ungefar, fAntalLager2, fAntalArmJarn2, z_m4(1) - ASETD / 2, fDef2, fAef2, fAsTot2)

                    Case enumTvarSnittsTyper.eEllips, enumTvarSnittsTyper.eEllipsHal
                        lAntalArmKrd = 0
                        For index1 As Integer = 1 To fAntalLager1
                            ' Elliptic codes spread each layer evenly by arc length with
                            ' CalcArmLagen2ax, using half-axes BZS/2 - s_m3 across and ASETD/2 -
                            ' s_m3 up. The first group runs from π/2 to -π/2 (lower half) and the
                            ' second from 3π/2 to π/2 (upper half). CalcArmLagen2ax advances
                            ' lAntalArmKrd itself.
                            CalcArmLagen2ax(CSng(Math.PI / 2), CSng(-Math.PI / 2), BZS / 2 - s_m3(index1), ASETD / 2 - s_m3(index1), fAntalArmJarn1(index1), fFI(1), lAntalArmKrd)
                        Next
                        CalcDefAefAs2ax(z_m3, fas1, fAntal_ungefar, fAntalLager1, fAntalArmJarn1, ASETD / 2 - z_m3(1), fDef1, fAef1, fAsTot1)
                        For index1 As Integer = 1 To fAntalLager2
                            CalcArmLagen2ax(CSng(3 * Math.PI / 2), CSng(Math.PI / 2), BZS / 2 - s_m4(index1), ASETD / 2 - s_m4(index1), fAntalArmJarn2(index1), fFI(2), lAntalArmKrd)
                        Next
                        CalcDefAefAs2ax(z_m4, fas2, fAm4_ungefar, fAntalLager2, fAntalArmJarn2, z_m4(1) - ASETD / 2, fDef2, fAef2, fAsTot2)
                End Select

            Case Else
                ' All other codes place rows between the strip edges at each layer height. Layer
                ' counts come from CalcAntalArmLager2ax for eRektangularPelare and otherwise from
                ' InlaggArm, which is also handed z_m3 and z_m4.
                bRektPelare = basCyraDex.cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.eRektangularPelare
                If bRektPelare Then
                    fAntal_ungefar = Math.Round(fAsok / fas1)
                    fAm4_ungefar = Math.Round(fAsuk / fas2)

                    CalcAntalArmLager2ax(1, fAntal_ungefar, fAntalLager1, fAntalArmJarn1)
                    CalcAntalArmLager2ax(2, fAm4_ungefar, fAntalLager2, fAntalArmJarn2)
                Else
                    InlaggArm(basCyraDex.cyraDex.Construction.Tvarsnitt.Balk(), 1, z_m3, fFI(1), fFI(4), fCM3, fAsok, fAntal_ungefar, fAntalLager1, fAntalArmJarn1, Meddelande)
                    InlaggArm(basCyraDex.cyraDex.Construction.Tvarsnitt.Balk(), 2, z_m4, fFI(2), fFI(5), fCM4, fAsuk, fAm4_ungefar, fAntalLager2, fAntalArmJarn2, Meddelande)
                End If

                For i As Integer = 1 To fAntalLager1
                    y = z_m3(i)
                    ' Strip index for the layer height; for example, y = 0.038 with com_Dz = 0.001
                    ' gives strip 38. The Max keeps a layer lower than half a strip on strip 1.
                    latTextrad = Math.Max(Math.Round(y / com_Dz), 1)
                    ' Row limits inside the strip edges: x is the right edge fTpBz + b/2 less the
                    ' side cover fCM3(2), s1 is the left edge plus that cover, and l is their
                    ' midpoint. Example: b = 0.3, centre 0 and cover 0.04 give x = 0.11, s1 =
                    ' -0.11 and l = 0.
                    x = com_Bz(latTextrad) + BZ(latTextrad) - com_Bz(latTextrad) / 2 - fCM3(2)
                    s1 = BZ(latTextrad) - com_Bz(latTextrad) / 2 + fCM3(2)
                    l = (s1 + x) / 2
                    j = 2
                    If i = 1 Then
                        s2 = fFI(1)
                    Else
                        s2 = fFI(4)
                    End If
                    ' j flips 1, 2, 1, 2. Odd bars go to the left end s1 and step it right; even
                    ' bars go to the right end x and step it left, each by chor's spacing plus the
                    ' diameter. For eRektangularPelare an odd count puts its last bar at the
                    ' midpoint l, so 3 bars land at s1, x and l.
                    For k As Integer = 1 To fAntalArmJarn1(i)
                        j = 3 - j
                        If j = 1 Then
                            If k = fAntalArmJarn1(i) And bRektPelare Then
                                z = l
                            Else
                                z = s1
                                s1 += chor(True, fCM3(3), i, com_Bz(latTextrad)) + s2
                            End If
                        Else
                            z = x
                            x -= chor(True, fCM3(3), i, com_Bz(latTextrad)) + s2
                        End If
                        lAntalArmKrd = lAntalArmKrd + 1
                        ' Stored as horizontal position z and height y - ASETD/2, measured from
                        ' the middle of the sliced height, with diameter s2: fFI(1) in layer 1 and
                        ' fFI(4) in later layers.
                        ArmLagen(lAntalArmKrd, z, y - ASETD / 2, s2, "SAVE")
                    Next
                Next

                For i As Integer = 1 To fAntalLager2
                    y = z_m4(i)
                    latTextrad = Math.Max(Math.Round(y / com_Dz), 1)
                    x = com_Bz(latTextrad) + BZ(latTextrad) - com_Bz(latTextrad) / 2 - fCM4(2)
                    s1 = BZ(latTextrad) - com_Bz(latTextrad) / 2 + fCM4(2)
                    l = (s1 + x) / 2
                    j = 2
                    If i = 1 Then
                        s3 = fFI(2)
                    Else
                        s3 = fFI(5)
                    End If
                    For k As Integer = 1 To fAntalArmJarn2(i)
                        j = 3 - j
                        If j = 1 Then
                            If k = fAntalArmJarn2(i) And bRektPelare Then
                                s = l
                            Else
                                s = s1
                                s1 += chor(False, fCM4(3), i, com_Bz(latTextrad)) + s3
                            End If
                        Else
                            s = x
                            x -= chor(False, fCM4(3), i, com_Bz(latTextrad)) + s3
                        End If
                        lAntalArmKrd = lAntalArmKrd + 1
                        ArmLagen(lAntalArmKrd, s, y - ASETD / 2, s3, "SAVE")
                    Next
                Next
        End Select

        ' Denna kod gäller i båda fallen
        ' Lagra Def, Aef och AS
        AefDef2ax(lGeom, 1, fDef1, fAef1, fAsTot1, "SAVE")
        ' Both groups are saved for lGeom; on the row path the six values are still the 0.0 they
        ' started with.
        AefDef2ax(lGeom, 2, fDef2, fAef2, fAsTot2, "SAVE")
    End Sub

    ''' <summary>
    ''' Spacing step for layer ilager of one bar group, taken from the per-layer count JarniLagerOk
    ''' or JarniLagerUk. A count of 0 falls back to cm3. For clsSecType.beam() the step is bw
    ''' divided by the count, e.g. 0.3 / 4 = 0.075; otherwise it is the count divided by 1000, e.g.
    ''' 150 gives 0.15.
    ''' </summary>
    Function chor(ByVal ok As Boolean, ByVal cm3 As Single, ByVal ilager As Integer, ByVal bw As Single) As Single
        Dim tempVar As Single
        If ok Then
            tempVar = basCyraDex.cyraDex.Construction.AntalJarnPerLager.JarniLagerOk(ilager)
        Else
            tempVar = basCyraDex.cyraDex.Construction.AntalJarnPerLager.JarniLagerUk(ilager)
        End If
        If tempVar = 0 Then
            Return cm3
        ElseIf clsSecType.beam() Then
            Return bw / tempVar
        Else
            Return tempVar / 1000
        End If
    End Function
    '
    'Function BBZ
    '
    Function BBZ(ByRef Z As Single) As Single
        ' Width of the com_Bz strip nearest height Z, measured from the bottom of the outline
        ' sliced in GenArmLagen2ax, so it is only meaningful after that call. Heights round to a
        ' strip number clamped to 1..com_Ndz: with com_Dz = 0.001, Z = 0.2504 gives strip 250, Z ≤
        ' 0 gives strip 1, and Z beyond the top gives strip com_Ndz.
        Dim tempVar As Integer = Math.Round((Z) / com_Dz)
        If tempVar <= 0 Then
            Return com_Bz(1)
        ElseIf tempVar > com_Ndz Then
            Return com_Bz(com_Ndz)
        Else
            Return com_Bz(tempVar)
        End If
    End Function
    '
    'Subrutin Arm_lagen kordinater på runda armeringsjärn
    '
    Public Sub CalcArmLagen2ax(ByRef fVinkelStart As Single, ByRef fVinkelSlut As Single, ByRef fry As Single, ByRef frz As Single, ByRef fAntalJarn As Single, ByRef fFi As Single, ByRef lAntalArmKrd As Integer)
        ' Places round(fAntalJarn) bars along the elliptic arc from fVinkelStart to fVinkelSlut,
        ' with y = -sin(angle)·fry and z = -cos(angle)·frz. Bars are spaced about evenly by arc
        ' length, with roughly half a spacing left at each end. The arc is sampled at 1000 angles
        ' and measured once, then walked again to place bars, which are saved with ArmLagen from
        ' lAntalArmKrd + 1 on.
        Const eANTAL_PKT_vid_beraCirkan As Integer = 1000
        Dim dvinkel As Single
        dvinkel = (fVinkelStart - fVinkelSlut) / (eANTAL_PKT_vid_beraCirkan - 1)
        Dim fUmkrets As Single = 0.0
        Dim fvinkel As Single
        fvinkel = fVinkelStart
        Dim z_temp1 As Single = -System.Math.Cos(fvinkel) * frz
        Dim y_temp1 As Single = -System.Math.Sin(fvinkel) * fry
        ' Sums 999 chords between consecutive samples, dvinkel being the range divided by 999. The
        ' first pass adds 0, since both points start at fVinkelStart.
        For i As Integer = 1 To eANTAL_PKT_vid_beraCirkan
            Dim z_temp2 As Single = -System.Math.Cos(fvinkel) * frz
            Dim y_temp2 As Single = -System.Math.Sin(fvinkel) * fry
            Dim dist As Single = System.Math.Sqrt((y_temp2 - y_temp1) ^ 2 + (z_temp2 - z_temp1) ^ 2)
            fUmkrets = fUmkrets + dist

            fvinkel = fvinkel - dvinkel
            z_temp1 = z_temp2
            y_temp1 = y_temp2
        Next
        Dim temparas1 As Integer = Math.Round(fAntalJarn)
        ' dudd is the spacing and del2 the distance to the first bar. For example, an arc length
        ' of 0.6 with 3 bars gives 0.2 and 0.1, so bars fall near 0.1, 0.3 and 0.5 along the arc.
        ' A count that rounds to 0 places no bars, because temparas1 > 0 fails.
        Dim dudd As Single = fUmkrets / temparas1
        Dim del2 As Single = dudd * 0.5
        fvinkel = fVinkelStart

        Dim first As Single = fVinkelStart
        Dim z1 As Single = -System.Math.Cos(fvinkel) * frz
        Dim y As Single = -System.Math.Sin(fvinkel) * fry
        Dim u1 As Boolean = True

        For i As Integer = 1 To eANTAL_PKT_vid_beraCirkan
            z_temp1 = -System.Math.Cos(fvinkel) * frz
            y_temp1 = -System.Math.Sin(fvinkel) * fry
            Dim dU As Single = System.Math.Sqrt((y_temp1 - y) ^ 2 + (z_temp1 - z1) ^ 2)
            ' Once the straight-line distance from the previous bar, or from the start, exceeds
            ' the target, the angle is pulled back to del2/dU of the way from the previous bar's
            ' angle, reaching about the target distance. That angle becomes the new reference.
            If (dU > del2 And temparas1 > 0) Then
                fvinkel = first + (fvinkel - first) * del2 / dU
                first = fvinkel

                z1 = -System.Math.Cos(fvinkel) * frz
                y = -System.Math.Sin(fvinkel) * fry
                lAntalArmKrd = lAntalArmKrd + 1
                temparas1 = temparas1 - 1
                ArmLagen(lAntalArmKrd, y, z1, fFi, "SAVE")
                If u1 Then
                    ' After the first bar the target grows from half a spacing to a full one.
                    del2 = del2 * 2
                    u1 = False
                End If
            End If
            fvinkel = fvinkel - dvinkel
        Next

    End Sub

    ''' <summary>
    ''' Splits fNj bars into layers using the per-layer maximum that MXJIL gives for lKant and layer
    ''' lNL. Each layer takes min(round(remaining), max), and the remainder drops by max; a maximum
    ''' of 0 puts everything left into that layer. Example: 11 bars with max 4 give 4, 4, 3 and lNL
    ''' = 3. The loop runs at least once, so 0 bars still yield one layer of 0, and the callers'
    ''' arrays end at index 10.
    ''' </summary>
    Public Sub CalcAntalArmLager2ax(ByRef lKant As Integer, ByRef fNj As Single, ByRef lNL As Integer, ByRef fJil() As Single)
        Dim lat_N As Single = fNj
        lNL = 0
        Dim lMaxJil As Integer
        Do
            lNL = lNL + 1
            MXJIL(lKant, lNL, lMaxJil, "LOAD")
            If lMaxJil = 0 Then
                fJil(lNL) = lat_N
                lat_N = 0
            Else
                fJil(lNL) = Math.Min(Math.Round(lat_N), lMaxJil)
                lat_N = lat_N - lMaxJil
            End If
        Loop Until lat_N <= 0
    End Sub
    '
    'Subrutin Calc_def_Aef_As
    Public Sub CalcDefAefAs2ax(ByRef fZtp() As Single, ByRef fAsArea As Single, ByRef fNj As Single, ByRef lNL As Integer, ByRef fJil() As Single, ByRef fRadie As Single, ByRef fDef As Single, ByRef fAef As Single, ByRef fAs As Single)
        ' fDef is twice the centre distance of the last layer lNL, fAef is π·fRadie/(fJil(1) -
        ' 1)·fDef, and fAs is one bar's area times fNj divided by the first layer's count.
        ' Example: fZtp(lNL) = 0.04, fRadie = 0.2, fJil(1) = 5 and fNj = 5 give fDef = 0.08, fAef
        ' ≈ 0.0126 and fAs = fAsArea.
        fDef = fZtp(lNL) * 2
        fAef = Math.PI * fRadie / (fJil(1) - 1) * fDef
        fAs = fAsArea * fNj / fJil(1)
    End Sub
    '
End Module
