''' <summary>
''' Moves the point loads of the load list step by step along the structure, reruns the frame
''' analysis at each position, and records the extreme support reactions and section forces in CSV
''' files next to the project file. InitLoadPos places the loads one step before xstart, and
''' MoveLoads advances them until the rightmost would pass xStop, so the two must be called in that
''' order before each loop. Reactions2csv, SectionsForces2csv and MmaxMminForces each run their own
''' loop and leave the loads at their last position. MoveTravers shifts the loads by hand against
''' the same limits. SetIndataParam and GetIndataParam copy the three limits to and from the input
''' parameter store.
''' </summary>
Public Class clsTravers
    ''' <summary>
    ''' Fixed array bound: the reaction arrays hold nodes 0..20 and the force tables members 0..20,
    ''' so at most 21 nodes or members fit.
    ''' </summary>
    Const MaxAntalFack As Integer = 20
    Public xstart As New clsFlyttal 'Starta för traversering, >=0!!
    Public xStop As New clsFlyttal  'Stoppa för traversering < total fackavstånd
    Public xStep As New clsFlyttal  'Steplängd för traversering
    Public Section As clsTvarsnittMatt
    ''' <summary>
    ''' Extreme Rz per node, and the load position string at which each was found;
    ''' GetMaxMinReactions updates them.
    ''' </summary>
    Dim mRzMax(MaxAntalFack) As Single
    Dim mszRzMax(MaxAntalFack) As String
    Dim mRzMin(MaxAntalFack) As Single
    Dim mszRzMin(MaxAntalFack) As String
    Dim mszPointLoadPos As String 'Placeringen av punktlasterna i traverseringen
    Dim mStep As Single
    Private Const lAntalSnitt = 9
    ''' <summary>
    ''' Rightmost point load coordinate before the next step; MoveLoads compares it plus mStep with
    ''' xStop.
    ''' </summary>
    Dim mxmax As Single = 0.0#
    ''' <summary>
    ''' Tables indexed by member and zero-based section, holding local x and the extreme design
    ''' moment and shear over all load positions; MmaxMminForces fills them.
    ''' </summary>
    Dim mxkrd(MaxAntalFack, lAntalSnitt) As Single
    Dim mMEdMax(MaxAntalFack, lAntalSnitt) As Single
    Dim mMEdMin(MaxAntalFack, lAntalSnitt) As Single
    Dim mVEdMax(MaxAntalFack, lAntalSnitt) As Single
    Dim mVEdMin(MaxAntalFack, lAntalSnitt) As Single
    ''' <summary>
    ''' All three limits start at 0.5; GetIndataParam replaces them with stored values.
    ''' </summary>
    Public Sub New(ByVal Section As clsTvarsnittMatt)
        xstart.num = 0.5#
        xStop.num = 0.5#
        xStep.num = 0.5#    'Tät steglängd
        Me.Section = Section
    End Sub
    '
    '   Reactions2csv
    '
    '       export the reactions to a csv file
    '
    Sub Reactions2csv()
        'Reaktionskrafter till csv
        Dim fxml = New clsFileXMLBuffert
        Dim str As String = ""
        Dim i As Integer

        mStep = 0.1
        'Max och Min Rz in i vektor
        For i = 0 To clsNodeFile.List.Count - 1
            ' Sentinel values, so the first analysed value replaces them. Nodes without support
            ' keep them and get an empty position in the file.
            mRzMin(i) = 999999
            mszRzMin(i) = Nothing
            mRzMax(i) = -999999
            mszRzMax(i) = Nothing
        Next
        ' Step 0.1 is used here regardless of xStep.
        Call InitLoadPos(mStep)
        Do While MoveLoads()
            basCyraDex.cyraDex.Construction.Calculate.Analys()
            Call GetMaxMinReactions()
        Loop
        'Filhantering
        str = Microsoft.VisualBasic.Left(basCyraDex.cyraDex.Info.FilePath, Len(basCyraDex.cyraDex.Info.FilePath) - 4) & "_Rmax.csv"
        fxml.FilePath = str
        str = "Upplag;Placering;Rz [kN]"
        fxml.AdRow(str)
        For i = 0 To clsNodeFile.List.Count - 1
            ' Two rows per node, maximum first and then minimum, with 1-based node numbers.
            str = (i + 1).ToString("0") & ";" & mszRzMax(i) & ";" & mRzMax(i).ToString("0.0")
            fxml.AdRow(str)
            str = (i + 1).ToString("0") & ";" & mszRzMin(i) & ";" & mRzMin(i).ToString("0.0")
            fxml.AdRow(str)
        Next
        fxml.WriteFile()
    End Sub

    ''' <summary>
    ''' Uses xStep as the step. At each position it writes every member for combination 0 through
    ''' clsSectionForcesSKV, with xkrd set to 0 before the first member.
    ''' </summary>
    Sub SectionsForces2csv()
        Dim str As String = Microsoft.VisualBasic.Left(basCyraDex.cyraDex.Info.FilePath, Len(basCyraDex.cyraDex.Info.FilePath) - 4) + "_Forces.csv"
        Dim skv = New clsSectionForcesSKV
        skv.FilePathSKV = str
        skv.TvrTyp = Section.Typ
        skv.h = Section.h.num
        skv.bw = Section.bw.num
        Call InitLoadPos(xStep.num)
        Do While MoveLoads()
            basCyraDex.cyraDex.Construction.Calculate.Analys()
            skv.InitSKV(mszPointLoadPos)
            skv.xkrd = 0
            For Stang As Integer = 0 To basCyraDex.cyraDex.Construction.NodeList.NoOfElement() - 1
                skv.Stang = Stang
                ' Member Stang runs between nodes Stang and Stang + 1, so the node list needs one
                ' more entry than there are members.
                skv.UpplagLeft = clsNodeFile.List.Item(Stang).Upplag()
                skv.UpplagRight = clsNodeFile.List.Item((Stang + 1)).Upplag()
                skv.UltimateLkb = 0
                skv.MakeMmaxMminUltimateSectionForces()
                skv.SectionForcesToSKV()
            Next
        Loop
        skv.WriteToFileSKV()
    End Sub

    Function InitLoadPos(Optional ByVal fStep As Single = 0.1) As Boolean
        'Flyttar alla punktlaster först till absoluta vänsterläget
        mStep = fStep
        mxmax = 0.0#
        ' Shifts the point loads so the first load sits one step before xstart, and the first
        ' MoveLoads then puts it on xstart. The spacing between loads is kept, and at least one
        ' load is needed. Example: xstart 0.5, first load at 3.0 and step 0.1 give fDeltax =
        ' -2.6, so that load starts at 0.4.
        Dim fDeltax As Single = xstart.num - clsForceFile_bas.List(0).Start.num - mStep
        Dim lastcase As clsForce

        For Each lastcase In clsForceFile_bas.List
            If lastcase.Typ = clsForce_bas.enumForceType.Punktkraft Then
                lastcase.Start.num += fDeltax
                ' mxmax starts at 0 and counts only point loads, so it ends as the rightmost
                ' shifted point load, or 0.
                mxmax = Math.Max(mxmax, lastcase.Start.num)
            End If
        Next
    End Function
    Function MoveLoads() As Boolean
        Dim lastcase As clsForce
        'Flyttar laspunkterna ett steg
        If mxmax + mStep > xStop.num Then
            MoveLoads = False
        Else
            MoveLoads = True
            For Each lastcase In clsForceFile_bas.List
                If lastcase.Typ = clsForce_bas.enumForceType.Punktkraft Then
                    lastcase.Start.num += mStep
                End If
            Next
            ' Describes every load, not only point loads, as P=<Vanster>x=<Start> pairs with no
            ' separator; GetMaxMinReactions stores this text next to any extreme found at this
            ' position.
            mszPointLoadPos = Nothing
            For Each lastcase In clsForceFile_bas.List
                mszPointLoadPos &= "P=" & lastcase.Vanster.num.ToString("0.##") & "x=" & lastcase.Start.num.ToString("0.##")
            Next
        End If
        Debug.Print("MoveLoads" & vbTab & mxmax & mszPointLoadPos)
        ' Runs on both outcomes, so mxmax also advances on the call that ends the loop.
        mxmax += mStep
    End Function
    Sub GetMaxMinReactions()
        'Placera max och min reaktioner i rätt läge i vektor mRzMax och mRzMin
        Dim Ustart As Integer
        Dim FMax As Single
        For z = 0 To clsNodeFile.List.Count - 1
            ' Only support nodes are checked, passing the 1-based node number to clsFrame. A new
            ' value must be strictly larger or smaller, so on a tie the earlier load position is
            ' kept.
            If clsNodeFile.List.Item(z).Upplag Then
                Ustart = z + 1
                FMax = clsFrame.MaxRzUpplag(1, Ustart)
                If FMax > mRzMax(z) Then
                    mRzMax(z) = FMax
                    mszRzMax(z) = mszPointLoadPos
                End If
                FMax = clsFrame.MinRzUpplag(1, Ustart)
                If FMax < mRzMin(z) Then
                    mRzMin(z) = FMax
                    mszRzMin(z) = mszPointLoadPos
                End If
            End If
        Next
    End Sub
    ' 
    '   MmaxMminForces
    '
    '       Export the forces in maximum and minimum moment positions to a csv file
    '
    Sub MmaxMminForces()
        Dim fxml = New clsFileXMLBuffert
        Dim str As String = ""
        Dim i As Integer
        Dim iStang As Integer
        Dim iLkb As Integer
        Dim xarr(lAntalSnitt) As Single
        Dim mArr(lAntalSnitt) As Single
        Dim vArr(lAntalSnitt) As Single
        Dim NArr(lAntalSnitt) As Single
        Dim nArrmin(lAntalSnitt) As Single
        Dim marrmin(lAntalSnitt) As Single
        Dim varrmin(lAntalSnitt) As Single
        Dim xtot As Single
        'Init max och min värden
        For iStang = 0 To basCyraDex.cyraDex.Construction.NodeList.NoOfElement() - 1
            For i = 0 To lAntalSnitt - 1
                mMEdMax(iStang, i) = -99999
                mMEdMin(iStang, i) = 99999
                mVEdMax(iStang, i) = -99999
                mVEdMin(iStang, i) = 99999
            Next i

        Next 'iStang

        Call InitLoadPos(0.1)
        Do While MoveLoads()
            basCyraDex.cyraDex.Construction.Calculate.Analys()
            For iStang = 0 To basCyraDex.cyraDex.Construction.NodeList.NoOfElement() - 1
                ' iLkb is never assigned, so combination 1 is read for every member. The returned
                ' arrays are 1-based and are copied into 0-based table slots.
                clsFrame.SectionForces.GetSnittkrafter(1, 3, iStang + 1, iLkb + 1, 9, xarr, mArr, NArr, vArr, marrmin, nArrmin, varrmin)

                For i = 0 To lAntalSnitt - 1
                    mxkrd(iStang, i) = xarr(i + 1)
                    ' Extremes accumulate over all load positions, starting from the ±99999 values
                    ' set above.
                    mMEdMax(iStang, i) = Math.Max(mMEdMax(iStang, i), mArr(i + 1))
                    mMEdMin(iStang, i) = Math.Min(mMEdMin(iStang, i), marrmin(i + 1))
                    mVEdMax(iStang, i) = Math.Max(mVEdMax(iStang, i), vArr(i + 1))
                    mVEdMin(iStang, i) = Math.Min(mVEdMin(iStang, i), varrmin(i + 1))
                Next
            Next 'iStang
        Loop
        'Filhantering
        str = Microsoft.VisualBasic.Left(basCyraDex.cyraDex.Info.FilePath, Len(basCyraDex.cyraDex.Info.FilePath) - 4) & "_MmaxMminForces.csv"
        fxml.FilePath = str
        str = "x;MEdmin;MEdmax;VEdmin;VEdmax"
        fxml.AdRow(str)
        xtot = 0
        For iStang = 0 To basCyraDex.cyraDex.Construction.NodeList.NoOfElement() - 1
            For i = 0 To 8
                str = (xtot + mxkrd(iStang, i)).ToString("0.00") & ";" & mMEdMin(iStang, i).ToString("0.0") & ";" & mMEdMax(iStang, i).ToString("0.0") & ";" & mVEdMin(iStang, i).ToString("0.0") & ";" & mVEdMax(iStang, i).ToString("0.0")
                fxml.AdRow(str)
            Next
            ' x is made global by adding earlier members' last section coordinates; for example, a
            ' member ending at 4.0 shifts the next member's section at 1.0 to 5.00.
            xtot += mxkrd(iStang, 8)
        Next
        fxml.WriteFile()
    End Sub

    ''' <summary>
    ''' Moves the point loads by stepLength steps of xStep. The limit test looks only one xStep
    ''' ahead, checking the last list entry going right or the first going left, whatever stepLength
    ''' is. Zero takes the left branch and moves nothing.
    ''' </summary>
    Sub MoveTravers(ByVal stepLength As Integer)
        Dim lastcase As clsForce
        If stepLength > 0 Then
            If clsForceFile_bas.List.Last.Start.num + xStep.num < xStop.num Then
                For Each lastcase In clsForceFile_bas.List
                    If lastcase.Typ = clsForce_bas.enumForceType.Punktkraft Then
                        lastcase.Start.num += stepLength * xStep.num
                    End If
                Next
            End If
        Else
            If clsForceFile_bas.List.First.Start.num - xStep.num > xstart.num Then
                For Each lastcase In clsForceFile_bas.List
                    If lastcase.Typ = clsForce_bas.enumForceType.Punktkraft Then
                        lastcase.Start.num += stepLength * xStep.num
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the three limits under their parameter keys; GetIndataParam reads them back with the
    ''' same keys.
    ''' </summary>
    Sub SetIndataParam()
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTravers_Start, xstart.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTravers_Stop, xStop.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTravers_Step, xStep.num, 0, 0)
    End Sub
    Sub GetIndataParam()
        xstart.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTravers_Start, 0, 0)
        xStop.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTravers_Stop, 0, 0)
        xStep.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTravers_Step, 0, 0)
    End Sub
End Class
