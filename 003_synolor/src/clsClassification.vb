' Holds the inputs for classifying a structure against two traffic load types, A and B, and
' rebuilds ULS section force lists from them. StoreULS_No_Traffic first copies each ULS
' combination into the No_Traffic dictionaries. When traffic loads were included, it first takes
' out the governing A or B class forces, times their load factor. The Make…List methods then add
' the class forces back for each key. The scale is 1 for the reference lists, or the ratio of a
' new load value to its reference value. The four class force tables are read with the same keys
' as the stored combinations, so they are expected to be filled before either step runs.
Option Strict Off
Option Explicit On
Public Class clsClassification


    ''' <summary>
    ''' Reference load values. They are the divisor in all four kvot functions, for bending and for
    ''' shear alike.
    ''' </summary>
    Public ARef As New clsFlyttal(0.0F, 500.0F, "0")
    Public BRef As New clsFlyttal(0.0F, 500.0F, "0")

    ''' <summary>
    ''' New bending load values. Each one becomes the numerator of its class's bending kvot.
    ''' </summary>
    Public ANew_bending As New clsFlyttal(0.0F, 500.0F, "0.0")
    Public BNew_bending As New clsFlyttal(0.0F, 500.0F, "0.0")

    ''' <summary>
    ''' New shear load values. Each one becomes the numerator of its class's shear kvot.
    ''' </summary>
    Public ANew_shear As New clsFlyttal(0.0F, 500.0F, "0.0")
    Public BNew_shear As New clsFlyttal(0.0F, 500.0F, "0.0")

    ''' <summary>
    ''' Load factors. They multiply every class force, both when it is taken out in Make_No_Traffic
    ''' and when it is added back in GetKomb.
    ''' </summary>
    Public AFactor As New clsFlyttal(1.0F, 1.5F, "0.00", 1.5F)
    Public BFactor As New clsFlyttal(1.0F, 1.5F, "0.00", 1.5F)


    Public Calc As New clsCheckJN(False)                        'Osäker man detta är aktuellt

    ''' <summary>
    ''' These two flags choose the branch in Add_Class and in the Desc functions. If both are set,
    ''' the governing class of A and B is used. If only A is set, A is used. Otherwise B is used,
    ''' and that includes the case where neither flag is set.
    ''' </summary>
    Public CalcAloadsComb As New clsCheckJN(False)                        'Does A-load combination need classification 
    Public CalcBLoadsComb As New clsCheckJN(False)                        'Does B-load combination need classification 
    ''' <summary>
    ''' Decides whether StoreULS_No_Traffic takes the class forces out of each combination or stores
    ''' it unchanged.
    ''' </summary>
    Public TrafficLoadsIncluded As New clsCheckJN(False)                        'Are Traffic load scrd included in analysis? 


    '##################################################################################################################
    'Temporary Strage of sectionforces in ULS without traffic load.
    Public ULS_Bending_No_Traffic As New Dictionary(Of clsSectionForce_bas.structkeySectionForce, clsSectionForce_bas.structSectionForce_NMV)
    ''' <summary>
    ''' This shear dictionary is keyed by the bending key struct, so both dictionaries and all four
    ''' class tables share one key type.
    ''' </summary>
    Public ULS_Shear_No_Traffic As New Dictionary(Of clsSectionForce_bas.structkeySectionForce, clsSectionShearForce_bas.structSectionShearForce)
    '##################################################################################################################

    Public ClassA_Bending As New clsSectionForce_bas(clsSectionForce_bas.enumType.ClassA_Bend)
    Public ClassB_Bending As New clsSectionForce_bas(clsSectionForce_bas.enumType.ClassB_Bend)

    Public ClassA_Shear As New clsSectionShearForce_bas(clsSectionShearForce_bas.enumType.ClassA_Shear)
    Public ClassB_Shear As New clsSectionShearForce_bas(clsSectionShearForce_bas.enumType.ClassB_Shear)

    ''' <summary>
    ''' Returns True while the stored bending forces are empty. Only the bending dictionary is
    ''' checked.
    ''' </summary>
    Function store() As Boolean
        store = ULS_Bending_No_Traffic.Count = 0
    End Function

    Function Valid() As Boolean

        ' Combines only the two bending class tables. Because And is not short-circuiting, both
        ' Valid calls run.
        Valid = ClassA_Bending.Valid And ClassB_Bending.Valid
    End Function

    ''' <summary>
    ''' Empties the stored forces and the class tables. The input values and flags are kept.
    ''' </summary>
    Sub Clear()


        ULS_Bending_No_Traffic.Clear()
        ULS_Shear_No_Traffic.Clear()

        ClassA_Bending.Clear()
        ClassB_Bending.Clear()

        ClassA_Shear.Clear()
        ClassB_Shear.Clear()
    End Sub

    ''' <summary>
    ''' Example: ANew_bending 250 and ARef 225 give 1.111. Single division does not throw, so a zero
    ''' reference gives Infinity or NaN, and that value flows into GetKomb.
    ''' </summary>
    Function Akvot_classification_bending() As Single
        Akvot_classification_bending = ANew_bending.num / ARef.num
    End Function

    Function Bkvot_classification_bending() As Single
        Bkvot_classification_bending = BNew_bending.num / BRef.num
    End Function

    Function Akvot_classification_shear() As Single
        Akvot_classification_shear = ANew_shear.num / ARef.num
    End Function

    Function Bkvot_classification_shear() As Single
        Bkvot_classification_shear = BNew_shear.num / BRef.num
    End Function

    ''' <summary>
    ''' Dictionary.Add throws on a key that is already present. The store has to be empty, as
    ''' store() reports, or cleared before it is filled again.
    ''' </summary>
    Sub StoreULS_No_Traffic(SectionForceList As Dictionary(Of clsSectionForce_bas.structkeySectionForce, clsSectionForce_bas.structSectionForce_NMV))

        For Each row In SectionForceList

            If TrafficLoadsIncluded.Value Then
                ' Takes out the governing class forces so that the later Make…List calls can add
                ' scaled forces back without counting traffic twice.
                Dim r = Make_No_Traffic(row.Key, row.Value)
                ULS_Bending_No_Traffic.Add(row.Key, r)
            Else
                ULS_Bending_No_Traffic.Add(row.Key, row.Value)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shear counterpart of the bending overload. It stores into ULS_Shear_No_Traffic with the same
    ''' traffic rule and the same duplicate-key behaviour.
    ''' </summary>
    Sub StoreULS_No_Traffic(SectionForceList As Dictionary(Of clsSectionForce_bas.structkeySectionForce, clsSectionShearForce_bas.structSectionShearForce))

        For Each row In SectionForceList

            If TrafficLoadsIncluded.Value Then

                ULS_Shear_No_Traffic.Add(row.Key, Make_No_Traffic(row.Key, row.Value))
            Else
                ULS_Shear_No_Traffic.Add(row.Key, row.Value)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the output, then rebuilds it from the stored forces with both kvots fixed at 1. Only
    ''' the load factors scale the class forces, which gives the reference-load result.
    ''' </summary>
    Sub MakeBendingSectionForceListRef(SectionForceList As Dictionary(Of clsSectionForce_bas.structkeySectionForce, clsSectionForce_bas.structSectionForce_NMV))

        SectionForceList.Clear()

        For Each row In ULS_Bending_No_Traffic
            Dim sf = row.Value
            ' Add_Class changes sf through ByRef. Its return value is not used here.
            Add_Class(row.Key, sf, 1.0, 1.0)
            SectionForceList.Add(row.Key, sf)
        Next
    End Sub

    ''' <summary>
    ''' Clears the output, then rebuilds it with the class forces scaled by new/ref for bending, so
    ''' the result reflects the new load values.
    ''' </summary>
    Sub MakeBendingSectionForceList(SectionForceList As Dictionary(Of clsSectionForce_bas.structkeySectionForce, clsSectionForce_bas.structSectionForce_NMV))

        SectionForceList.Clear()


        ' Debug.Print writes only in debug builds. It does not affect the result.
        Debug.Print("Recalc" & Akvot_classification_bending().ToString & Bkvot_classification_bending.ToString)

        For Each row In ULS_Bending_No_Traffic
            Dim sf = row.Value
            ' Both kvots are computed again for each row. They give the same value every time,
            ' because nothing in the loop changes the inputs.
            Add_Class(row.Key, sf, Akvot_classification_bending(), Bkvot_classification_bending())
            SectionForceList.Add(row.Key, sf)
        Next

    End Sub
    ''' <summary>
    ''' Shear counterpart of the reference list. Both kvots are 1, and the output is cleared first.
    ''' </summary>
    Sub MakeShearSectionForceListRef(SectionForceList As Dictionary(Of clsSectionForce_bas.structkeySectionForce, clsSectionShearForce_bas.structSectionShearForce))

        SectionForceList.Clear()


        For Each row In ULS_Shear_No_Traffic
            Dim sff = row.Value
            Add_Class(row.Key, sff, 1.0, 1.0)

            SectionForceList.Add(row.Key, sff)
        Next

    End Sub

    ''' <summary>
    ''' Shear counterpart of MakeBendingSectionForceList. The class shear forces are scaled by
    ''' new/ref for shear.
    ''' </summary>
    Sub MakeShearSectionForceList(SectionForceList As Dictionary(Of clsSectionForce_bas.structkeySectionForce, clsSectionShearForce_bas.structSectionShearForce))

        SectionForceList.Clear()

        For Each row In ULS_Shear_No_Traffic

            Dim sf = row.Value
            Add_Class(row.Key, sf, Akvot_classification_shear(), Bkvot_classification_shear())
            SectionForceList.Add(row.Key, sf)
        Next

    End Sub


    ''' <summary>
    ''' Works on the min and max envelopes separately. On the min side, the class with the smaller
    ''' MEdmin governs. On the max side, the class with the larger MEdmax governs. That class's N, M
    ''' and V are subtracted together, so each envelope stays one consistent combination. Example:
    ''' Ar.MEdmin -100, Br.MEdmin -80 and AFactor 1.5 choose A, and MEdmin grows by 150.
    ''' </summary>
    Function Make_No_Traffic(key As clsSectionForce_bas.structkeySectionForce, SectionForce As clsSectionForce_bas.structSectionForce_NMV) As clsSectionForce_bas.structSectionForce_NMV
        '##################################################################################################
        'Subract ClassA section forces for min moment and the corresponding value for Max moment actually from every combination.
        'Do the same with ClassB. Check wich class rule the min moment and subtract it also from the moment value from min moment.
        '##################################################################################################

        Dim Ar = ClassA_Bending.GetRow(key)
        Dim Br = ClassB_Bending.GetRow(key)

        ' When the two moments are equal, the B branch is taken.
        If Ar.MEdmin < Br.MEdmin Then

            SectionForce.NEdmin -= Ar.NEdmin * AFactor.num
            SectionForce.MEdmin -= Ar.MEdmin * AFactor.num
            SectionForce.VEdmin -= Ar.VEdmin * AFactor.num
        Else
            SectionForce.NEdmin -= Br.NEdmin * BFactor.num
            SectionForce.MEdmin -= Br.MEdmin * BFactor.num
            SectionForce.VEdmin -= Br.VEdmin * BFactor.num
        End If

        ' When the two moments are equal, B is subtracted on the max side too.
        If Ar.MEdmax > Br.MEdmax Then

            SectionForce.NEdmax -= Ar.NEdmax * AFactor.num
            SectionForce.MEdmax -= Ar.MEdmax * AFactor.num
            SectionForce.VEdmax -= Ar.VEdmax * AFactor.num

        Else
              SectionForce.NEdmax -= Br.NEdmax * BFactor.num
            SectionForce.MEdmax -= Br.MEdmax * BFactor.num
            SectionForce.VEdmax -= Br.VEdmax * BFactor.num
        End If

        Return SectionForce

    End Function

    ''' <summary>
    ''' The class with the larger absolute VEd governs, and its NEd, MEd and VEd are subtracted,
    ''' each times that class's factor. A tie goes to B. SectionForce is ByRef, so the caller's
    ''' variable is changed as well as returned.
    ''' </summary>
    Function Make_No_Traffic(key As clsSectionForce_bas.structkeySectionForce, ByRef SectionForce As clsSectionShearForce_bas.structSectionShearForce) As clsSectionShearForce_bas.structSectionShearForce
        '##################################################################################################
        'Subract ClassA section forces for max shear and the corresponding value for Max shear is Akvot.
        'Do the same with ClassB. Check which class rule the max shear and subtract it.
        '##################################################################################################

        Dim Ar = ClassA_Shear.GetRow(key)
        Dim Br = ClassB_Shear.GetRow(key)


        If Math.Abs(Ar.VEd) > Math.Abs(Br.VEd) Then

            SectionForce.NEd -= Ar.NEd * AFactor.num
            SectionForce.MEd -= Ar.MEd * AFactor.num
            SectionForce.VEd -= Ar.VEd * AFactor.num
        Else

            SectionForce.NEd -= Br.NEd * BFactor.num
            SectionForce.MEd -= Br.MEd * BFactor.num
            SectionForce.VEd -= Br.VEd * BFactor.num
        End If

        Return SectionForce
    End Function

    ''' <summary>
    ''' Builds candidate moments for A and B with GetKomb. The min side keeps the smaller candidate
    ''' and the max side keeps the larger. N and V come from the same class as the chosen moment.
    ''' Example: MEdmin -200, Ar.MEdmin -100, Akvot 1.1 and AFactor 1.5 give -365. Br.MEdmin -80,
    ''' Bkvot 1.2 and BFactor 1.5 give -344. A governs.
    ''' </summary>
    Function Add_Class(key As clsSectionForce_bas.structkeySectionForce, ByRef SectionForce As clsSectionForce_bas.structSectionForce_NMV, Akvot As Single, Bkvot As Single) As clsSectionForce_bas.structSectionForce_NMV
        '##################################################################################################
        'Add ClassA section forces for min moment and the corresponding value for Max moment is Akvot.
        'Do the same with ClassB. Check wich class rule the min moment and assign this moment value to the moment value from min moment.
        '##################################################################################################
        Dim Aminvalue As Single
        Dim Amaxvalue As Single
        Dim Bminvalue As Single
        Dim Bmaxvalue As Single

        Dim Ar = ClassA_Bending.GetRow(key)
        ' The four candidates are worked out before the branch, but each branch uses only the ones
        ' it needs.
        Aminvalue = GetKomb(SectionForce.MEdmin, Ar.MEdmin, Akvot, AFactor.num)
        Amaxvalue = GetKomb(SectionForce.MEdmax, Ar.MEdmax, Akvot, AFactor.num)

        Dim Br = ClassB_Bending.GetRow(key)
        Bminvalue = GetKomb(SectionForce.MEdmin, Br.MEdmin, Bkvot, BFactor.num)
        Bmaxvalue = GetKomb(SectionForce.MEdmax, Br.MEdmax, Bkvot, BFactor.num)


        ' Both classes are active, so each envelope takes whichever class governs it. The min side
        ' and the max side may end up with different classes.
        If CalcAloadsComb.Value And CalcBLoadsComb.Value Then

            If Aminvalue < Bminvalue Then
                SectionForce.NEdmin = GetKomb(SectionForce.NEdmin, Ar.NEdmin, Akvot, AFactor.num)
                SectionForce.MEdmin = Aminvalue
                SectionForce.VEdmin = GetKomb(SectionForce.VEdmin, Ar.VEdmin, Akvot, AFactor.num)
            Else
                SectionForce.NEdmin = GetKomb(SectionForce.NEdmin, Br.NEdmin, Bkvot, BFactor.num)
                SectionForce.MEdmin = Bminvalue
                SectionForce.VEdmin = GetKomb(SectionForce.VEdmin, Br.VEdmin, Bkvot, BFactor.num)
            End If


            If Amaxvalue > Bmaxvalue Then

                SectionForce.NEdmax = GetKomb(SectionForce.NEdmax, Ar.NEdmax, Akvot, AFactor.num)
                SectionForce.MEdmax = Amaxvalue
                SectionForce.VEdmax = GetKomb(SectionForce.VEdmax, Ar.VEdmax, Akvot, AFactor.num)

            Else

                SectionForce.NEdmax = GetKomb(SectionForce.NEdmax, Br.NEdmax, Bkvot, BFactor.num)
                SectionForce.MEdmax = Bmaxvalue
                SectionForce.VEdmax = GetKomb(SectionForce.VEdmax, Br.VEdmax, Bkvot, BFactor.num)
            End If

        ElseIf CalcAloadsComb.Value Then

            ' Only A is active. Both envelopes take the A forces with no comparison.
            SectionForce.NEdmin = GetKomb(SectionForce.NEdmin, Ar.NEdmin, Akvot, AFactor.num)
            SectionForce.MEdmin = Aminvalue
            SectionForce.VEdmin = GetKomb(SectionForce.VEdmin, Ar.VEdmin, Akvot, AFactor.num)

            SectionForce.NEdmax = GetKomb(SectionForce.NEdmax, Ar.NEdmax, Akvot, AFactor.num)
            SectionForce.MEdmax = Amaxvalue
            SectionForce.VEdmax = GetKomb(SectionForce.VEdmax, Ar.VEdmax, Akvot, AFactor.num)

        Else

            ' This branch handles B alone and also the case where neither flag is set. The B
            ' forces are applied unconditionally.
            SectionForce.NEdmin = GetKomb(SectionForce.NEdmin, Br.NEdmin, Bkvot, BFactor.num)
            SectionForce.MEdmin = Bminvalue
            SectionForce.VEdmin = GetKomb(SectionForce.VEdmin, Br.VEdmin, Bkvot, BFactor.num)

            SectionForce.NEdmax = GetKomb(SectionForce.NEdmax, Br.NEdmax, Bkvot, BFactor.num)
            SectionForce.MEdmax = Bmaxvalue
            SectionForce.VEdmax = GetKomb(SectionForce.VEdmax, Br.VEdmax, Bkvot, BFactor.num)

        End If

        Return SectionForce
    End Function

    ''' <summary>
    ''' The class with the larger absolute combined VEd governs. Its NEd and MEd are combined with
    ''' the same kvot and factor, so the three values stay one consistent combination. Changes reach
    ''' the caller only through ByRef.
    ''' </summary>
    Sub Add_Class(key As clsSectionForce_bas.structkeySectionForce, ByRef SectionForce As clsSectionShearForce_bas.structSectionShearForce, Akvot As Single, Bkvot As Single)
        '##################################################################################################
        'Add ClassA section forces for max shear and the corresponding value for Ned, Mmax.
        'Do the same with ClassB. Check which class rule the max shear and assign the corresponding values for Ned, Med to all shear values.
        '##################################################################################################

        Dim Avalue As Single
        Dim Bvalue As Single

        Dim Ar = ClassA_Shear.GetRow(key)

        Avalue = GetKomb(SectionForce.VEd, Ar.VEd, Akvot, AFactor.num)

        Dim Br = ClassB_Shear.GetRow(key)

        Bvalue = GetKomb(SectionForce.VEd, Br.VEd, Bkvot, BFactor.num)

        If CalcAloadsComb.Value And CalcBLoadsComb.Value Then

            ' When the absolute values are equal, B governs.
            If Math.Abs(Avalue) > Math.Abs(Bvalue) Then

                SectionForce.NEd = GetKomb(SectionForce.NEd, Ar.NEd, Akvot, AFactor.num)
                SectionForce.MEd = GetKomb(SectionForce.MEd, Ar.MEd, Akvot, AFactor.num)
                SectionForce.VEd = Avalue
            Else
                SectionForce.NEd = GetKomb(SectionForce.NEd, Br.NEd, Bkvot, BFactor.num)
                SectionForce.MEd = GetKomb(SectionForce.MEd, Br.MEd, Bkvot, BFactor.num)
                SectionForce.VEd = Bvalue
            End If

        ElseIf CalcAloadsComb.Value Then

            SectionForce.NEd = GetKomb(SectionForce.NEd, Ar.NEd, Akvot, AFactor.num)
            SectionForce.MEd = GetKomb(SectionForce.MEd, Ar.MEd, Akvot, AFactor.num)
            SectionForce.VEd = Avalue

        Else
            SectionForce.NEd = GetKomb(SectionForce.NEd, Br.NEd, Bkvot, BFactor.num)
            SectionForce.MEd = GetKomb(SectionForce.MEd, Br.MEd, Bkvot, BFactor.num)
            SectionForce.VEd = Bvalue
        End If
    End Sub


    ''' <summary>
    ''' Section force plus class force times scale times load factor. Example: 10 + 4 × 1.2 × 1.5 =
    ''' 17.2. With kvot 1, this is the reference combination.
    ''' </summary>
    Function GetKomb(SectionForce_Ed As Single, ClassForce_Ed As Single, kvot As Single, Factor As Single) As Single
        GetKomb = SectionForce_Ed + ClassForce_Ed * kvot * Factor
    End Function


    Function Modifierad() As Boolean

        ' Only these inputs count. A change to Calc alone does not make
        ' Modifierad_SetIndataParam write the parameters.
        Modifierad = ANew_bending.Modifierad() Or BNew_bending.Modifierad() Or
                     ANew_shear.Modifierad() Or BNew_shear.Modifierad() Or
                     AFactor.Modifierad() Or BFactor.Modifierad() Or
                     CalcAloadsComb.Modifierad() Or CalcBLoadsComb.Modifierad() Or
                     TrafficLoadsIncluded.Modifierad()

    End Function

    ''' <summary>
    ''' Writes the parameters only when a listed input reports a change, and returns whether it did.
    ''' The With block adds nothing here.
    ''' </summary>
    Function Modifierad_SetIndataParam() As Boolean
        With Me
            Modifierad_SetIndataParam = Modifierad()
            If Modifierad_SetIndataParam Then SetIndataParam()
        End With
    End Function

    ''' <summary>
    ''' Chooses the Swedish or English text array by the current language. Both arrays must keep the
    ''' same order: index 0 is the heading, 1 to 4 are A and 5 to 8 are B. Each block is written
    ''' only when its load flag is set.
    ''' </summary>
    Sub Report()

        Dim s() As String =
              {
              "Classification...@",
              "Axle load A: Ref value, system calculation.............. ---",
              "Axle load A: Upscaling factor bending................... ---",
              "Axle load A: Upscaling factor shear..................... ---",
              "Axle load A: Load factor................................ -.--",
                "Bogie load B: Ref value, system calculation............. ---",
              "Bogie load B: Upscaling factor bending.................. ---",
              "Bogie load B: Upscaling factor shear.................... ---",
              "Bogie load B: Load factor............................... -.--"
              }

        Dim ss() As String =
              {
              "Klassificering...@",
              "Axellasten A: Ref....................................... ---",
              "Axellasten A: Nytt böjning.............................. ---",
              "Axellasten A: Nytt tvärkraft............................ ---",
              "Axellasten A: Last faktor............................... -.--",
              "Boggilasten B: Ref...................................... ---",
              "Boggilasten B: Nytt böjning............................. ---",
              "Boggilasten B: Nytt tvärkraft........................... ---",
              "Boggilasten B: Last faktor.............................. -.--"
              }

        Dim sss() As String

        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            sss = ss
        Else
            sss = s
        End If

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(sss(0))

        If CalcAloadsComb.Value Then
            cyraDex.Doc.AddRows(1)
            cyraDex.Doc.AddWrite({"A", "T58", "F3.0"}, sss(1), ARef.num)
            cyraDex.Doc.AddWrite({"A", "T58", "F3.0"}, sss(2), ANew_bending.num)
            cyraDex.Doc.AddWrite({"A", "T58", "F3.0"}, sss(3), ANew_shear.num)
            cyraDex.Doc.AddWrite({"A", "T58", "F4.2"}, sss(4), AFactor.num)
        End If

        If CalcBLoadsComb.Value Then
            cyraDex.Doc.AddRows(1)
            cyraDex.Doc.AddWrite({"A", "T58", "F3.0"}, sss(5), BRef.num)
            cyraDex.Doc.AddWrite({"A", "T58", "F3.0"}, sss(6), BNew_bending.num)
            cyraDex.Doc.AddWrite({"A", "T58", "F3.0"}, sss(7), BNew_shear.num)
            cyraDex.Doc.AddWrite({"A", "T58", "F4.2"}, sss(8), BFactor.num)
        End If

    End Sub

    ''' <summary>
    ''' Writes Calc, the new values, the factors and the three flags to the shared input store, all
    ''' at index 0,0. ARef and BRef are not written here.
    ''' </summary>
    Sub SetIndataParam()

        With synolor.cyraDex
            cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_Klassning_om, Me.Calc.ValueJN, 0, 0)

            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBrobana_Klassning_ANew_bending, Me.ANew_bending.num, 0, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBrobana_Klassning_ANew_shear, Me.ANew_shear.num, 0, 0)

            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBrobana_Klassning_BNew_bending, Me.BNew_bending.num, 0, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBrobana_Klassning_BNew_shear, Me.BNew_shear.num, 0, 0)

            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBrobana_Klassning_AFactor, Me.AFactor.num, 0, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBrobana_Klassning_BFactor, Me.BFactor.num, 0, 0)

            cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_Klassning_Calc_AloadsComb, Me.CalcAloadsComb.ValueJN, 0, 0)
            cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_Klassning_Calc_BloadsComb, Me.CalcBLoadsComb.ValueJN, 0, 0)
            cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_Klassning_TrafficLoadsIncluded, Me.TrafficLoadsIncluded.ValueJN, 0, 0)
        End With
    End Sub

    ''' <summary>
    ''' Reads the same keys that SetIndataParam writes, into the same members. The reference values
    ''' are not read.
    ''' </summary>
    Sub GetIndataParam()

        With synolor.cyraDex
            Me.Calc.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_Klassning_om, 0, 0)
            Me.ANew_bending.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBrobana_Klassning_ANew_bending, 0, 0)
            Me.ANew_shear.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBrobana_Klassning_ANew_shear, 0, 0)

            Me.BNew_bending.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBrobana_Klassning_BNew_bending, 0, 0)
            Me.BNew_shear.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBrobana_Klassning_BNew_shear, 0, 0)
            Me.AFactor.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBrobana_Klassning_AFactor, 0, 0)
            Me.BFactor.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBrobana_Klassning_BFactor, 0, 0)

            Me.CalcAloadsComb.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_Klassning_Calc_AloadsComb, 0, 0)
            Me.CalcBLoadsComb.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_Klassning_Calc_BloadsComb, 0, 0)
            Me.TrafficLoadsIncluded.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_Klassning_TrafficLoadsIncluded, 0, 0)
            ' The result is discarded. Any effect of this call depends on the Modifierad
            ' implementations of the inputs.
            Modifierad()
        End With
    End Sub


    ''' <summary>
    ''' Appends to the caller's lists and does not clear them. For each stored combination on the
    ''' given line, it adds a position from the path and the min or max moment, multiplied by 1000.
    ''' The points come in dictionary enumeration order, so both lists stay aligned index by index.
    ''' </summary>
    Sub MEd_No_Traffic_Curve(e As enumEnvelope, line As Integer, ByRef scrd As List(Of Single), ByRef MEd As List(Of Single))
        Dim lnScrd As Single
        For Each row In ULS_Bending_No_Traffic

            If row.Key.Line = line Then
                lnScrd = cyraDex.Construction.Geometry.path.GetScrd(row.Key.Line, row.Key.Section)
                scrd.Add(lnScrd)
                If e = enumEnvelope.min Then
                    MEd.Add(row.Value.MEdmin * 1000.0F)
                Else
                    MEd.Add(row.Value.MEdmax * 1000.0F)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Has no declared return type, so under Option Strict Off it returns Object. Example: refs 225
    ''' and 250 give "A/B 225/250".
    ''' </summary>
    Function Desc_ref()

        Desc_ref = "A/B " & ARef.num.ToString("0") & "/" & BRef.num.ToString("0")

    End Function

    ''' <summary>
    ''' Follows the same flag rule as Add_Class, so when neither flag is set the B value is shown.
    ''' Values are rounded to whole numbers.
    ''' </summary>
    Function Desc_bending()

        If CalcAloadsComb.Value And CalcBLoadsComb.Value Then
            Desc_bending = "A/B " &
                ANew_bending.num.ToString("0") & "/" & BNew_bending.num.ToString("0")
        ElseIf CalcAloadsComb.Value Then
            Desc_bending = "A " &
                ANew_bending.num.ToString("0")
        Else
            Desc_bending = "B " &
                BNew_bending.num.ToString("0")
        End If

    End Function

    ''' <summary>
    ''' Same flag rule and rounding as Desc_bending, applied to the new shear values.
    ''' </summary>
    Function Desc_shear()

        If CalcAloadsComb.Value And CalcBLoadsComb.Value Then
            Desc_shear = "A/B " &
                ANew_shear.num.ToString("0") & "/" & BNew_shear.num.ToString("0")
        ElseIf CalcAloadsComb.Value Then
            Desc_shear = "A " &
                ANew_shear.num.ToString("0")
        Else
            Desc_shear = "B " &
                BNew_shear.num.ToString("0")
        End If

    End Function


End Class
