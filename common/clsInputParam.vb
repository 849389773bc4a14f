''' <summary>
''' Resten av clsInputParam (den andra delen är 003_synolor/src/clsInputParam.vb, som läser och
''' skriver indatafilen). Här ligger indataparametrarna i minnet, en post per nyckel (enumInPar),
''' rad och kolumn, och tabellen pInParDef med varje nyckels datatyp och namn i indatafilen.
''' </summary>
Partial Public Class clsInputParam

    ''' <summary>
    ''' Datatypen som en parameter skrivs och läses med i indatafilen. Deklarerad i klassen så att
    ''' varje program som länkar clsInputParam har den, med eller utan en egen enumDataTyper.
    ''' </summary>
    Protected Enum enumDataTyper
        ''' <summary>
        ''' The first member, so its underlying value is 0; the members take 0, 1 and 2 in the order
        ''' written, and inserting or reordering a member changes the numbers of those after it. In
        ''' pInParDef it marks keys declared as floating point, such as Balk_lengd and the
        ''' Snittkraft force values.
        ''' </summary>
        eflyttal
        ''' <summary>
        ''' Value 1. In pInParDef it marks keys declared as whole numbers, among them counters such
        ''' as Lastkomb_Antal and Tvarsnitt_antal and codes such as Betong_Klass.
        ''' </summary>
        eheltal
        ''' <summary>
        ''' Value 2. In pInParDef it marks keys declared as text, among them Id_Projekt and
        ''' Id_Position, which clsInformation reads and writes with GetIndataParamText and
        ''' SetIndataParamText.
        ''' </summary>
        estrang
    End Enum

    ' Decimaltecknet som Text2Tal byter ut och det som det byts mot (se SetLanguage).
    Private Shared szReplace As String = "."
    ''' <summary>
    ''' This pair is Shared, so every instance reads text with the same pair. SetLanguage on any
    ''' instance changes how Text2Tal works in all of them. The starting values here turn "." into
    ''' "," and hold only until the first constructor runs SetLanguage, which sets the pair from the
    ''' current culture.
    ''' </summary>
    Private Shared szReplaceWith As String = ","

    ''' <summary>
    ''' Builds an empty parameter store. The definition table is created fresh and its length is
    ''' cached for FindRowId. The count of stored values starts at zero, and the decimal pair is set
    ''' from the culture in force at construction. IndataVektor is not allocated here; SetIndata
    ''' grows it when the first value is stored.
    ''' </summary>
    Public Sub New()
        ' Each new instance gets its own clsFileXMLBuffert for IndataFil, so it starts with a
        ' buffer of its own.
        IndataFil = New clsFileXMLBuffert
        ' InParDefTabell builds a new array on every call, so each instance holds its own copy of
        ' the definition table.
        pInParDef = InParDefTabell()
        ' FindRowId loops up to iAntalInPar - 1 rather than reading pInParDef.Length. This count
        ' must therefore be set after pInParDef, and kept in step with it if the table is ever
        ' replaced.
        iAntalInPar = pInParDef.Length
        ' m_Antal counts the used slots at the front of IndataVektor. At zero, FindIndata's loop
        ' does not run, so every getter reports the value as unset, and the first SetIndata writes
        ' to slot 0.
        m_Antal = 0
        m_bLastIndataFil = False
        ' Runs last, so the decimal pair matches the culture in force when the object is created.
        ' Because the pair is Shared, creating a new instance also resets it for instances that
        ' already exist.
        SetLanguage()
    End Sub

    ''' <summary>
    ''' Talen i indatafilen skrivs med kulturens decimaltecken. Det andra tecknet ("." eller ",")
    ''' byts vid läsning mot kulturens, så en fil skriven på svenska läses på engelska och tvärtom.
    ''' </summary>
    Public Sub SetLanguage()
        ' Compares the culture's whole decimal separator string with ".". Any separator other than
        ' ".", not only ",", takes the Else branch and gets the "." to "," swap.
        If Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator = "." Then
            ' Under a culture whose separator is ".", Text2Tal("2,5") becomes "2.5" and reads as
            ' 2.5, while "2.5" passes through unchanged.
            szReplace = ","
            szReplaceWith = "."
        Else
            ' Here the culture uses "," or some other separator, so a "." found in the text is
            ' turned into ",". Under a Swedish culture "2.5" becomes "2,5" and reads as 2.5.
            szReplace = "."
            szReplaceWith = ","
        End If
    End Sub

    ''' <summary>
    ''' Flyttalet i en text från indatafilen. En text som inte är ett tal ger 0.
    ''' </summary>
    Protected Function Text2Tal(ByVal sz As String) As Single
        ' Replace changes every occurrence, not only the first, and leaves text without szReplace
        ' as it is. The result is then judged by IsNumeric and CSng, both of which use the current
        ' culture.
        Dim temp As String = Replace(sz, szReplace, szReplaceWith)
        ' IsNumeric guards CSng, which would throw InvalidCastException on text that is not a
        ' number. An empty or blank string also fails this test and so gives 0.
        If IsNumeric(temp) Then
            ' CSng keeps only Single precision, about seven significant digits. A file value such
            ' as "123456789" comes back as 123456792, and GetIndataParamInteger and
            ' GetIndataParamLong convert from this rounded Single.
            Return CSng(temp)
        Else
            ' This is the same 0 that the text "0" gives, so text that is not a number cannot be
            ' told from a real zero by the result alone.
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Index i pInParDef för nyckeln Id, -1 om den saknas.
    ''' </summary>
    Protected Function FindRowId(ByVal Id As enumInPar) As Integer
        Dim i As Integer
        ' A linear search from index 0, bounded by the cached iAntalInPar. Its cost grows with the
        ' table length and is paid by each SetIndata call that creates a new entry.
        For i = 0 To iAntalInPar - 1
            ' Returns at the first match, so if a key were listed twice in the table, the earlier
            ' row would be the one used.
            If pInParDef(i).Id = Id Then Return i
        Next i
        ' -1 means the key has no row in pInParDef. SetIndata still stores the value in that case
        ' and records -1 in Pekare.
        Return -1
    End Function

    ' Index i IndataVektor för nyckeln Id på rad Rad och kolumn Kol, -1 om värdet inte är satt.
    Private Function FindIndata(ByVal Id As enumInPar, ByVal Rad As Integer, ByVal Kol As Integer) As Integer
        Dim i As Integer
        ' Searches only the used slots 0 to m_Antal - 1. Slots beyond them are never examined:
        ' spare capacity from the array growing in steps, or leftovers from DeleteIndataParamItems
        ' compacting it.
        For i = 0 To m_Antal - 1
            ' All three parts must match. A value stored at row 2, column 0 is not found when
            ' asked for row 2, column 1. Keys without rows or columns are stored and read with the
            ' default 0 for both, so calls that leave out Rad and Kol find each other.
            If IndataVektor(i).Id = Id And IndataVektor(i).radId = Rad And IndataVektor(i).KolId = Kol Then Return i
        Next i
        ' -1 is the "not set" result. GetIndata turns it into Nothing and GetOmIndataDefinierat
        ' into False.
        Return -1
    End Function

    ''' <summary>
    ''' Stores Data under the triple (Id, Rad, Kol). An existing triple keeps its slot and only its
    ''' Data changes; a new triple is appended after the last used slot, so entries stay in the
    ''' order their triples were first set. Data keeps the boxed type the caller passed, chosen by
    ''' which public setter was called, not by the data type recorded in pInParDef for the key.
    ''' </summary>
    Private Sub SetIndata(ByVal Id As enumInPar, ByVal Data As Object, ByVal Rad As Integer, ByVal Kol As Integer)
        ' Looking up the triple first keeps each triple unique within the used part of
        ' IndataVektor, so a repeated set replaces rather than duplicates.
        Dim i As Integer = FindIndata(Id, Rad, Kol)
        If i < 0 Then
            ' OrElse must short-circuit here, because UBound on an array that is Nothing would
            ' throw. m_Antal > UBound means that every slot from 0 to UBound is already in use.
            If IndataVektor Is Nothing OrElse m_Antal > UBound(IndataVektor) Then
                ' Grows in steps of 101 slots. From Nothing with m_Antal = 0, the array gets
                ' indices 0 to 100. When the 102nd distinct triple arrives (m_Antal = 101 > 100),
                ' it grows to 0 to 201. Preserve keeps the existing entries at their indices.
                ReDim Preserve IndataVektor(m_Antal + 100)
            End If
            ' The new entry takes the first unused slot, and the count is raised before its fields
            ' are filled, so the slot is inside the searched range from here on.
            i = m_Antal
            m_Antal += 1
            ' Pekare keeps the row index that FindRowId found in pInParDef for this key, or -1
            ' when the key has no row there. It is looked up once, when the triple is first
            ' stored.
            IndataVektor(i).Pekare = FindRowId(Id)
            ' Id, radId and KolId form the triple that FindIndata compares. Once written, they are
            ' not changed by later sets of the same triple.
            IndataVektor(i).Id = Id
            IndataVektor(i).radId = Rad
            IndataVektor(i).KolId = Kol
        End If
        ' Runs for both new and existing entries, so a later call through another setter replaces
        ' both the value and its type. For example, SetIndataParamInteger(Id, 3) followed by
        ' SetIndataParamText(Id, "x") leaves the String "x". GetIndataParamInteger then reads that
        ' through Text2Tal as 0.
        IndataVektor(i).Data = Data
    End Sub

    ''' <summary>
    ''' Returns the stored boxed value, or Nothing when the triple is not set. A value stored as
    ''' Nothing, which SetIndataParamText allows, also comes back as Nothing, although
    ''' GetOmIndataDefinierat reports it as set.
    ''' </summary>
    Private Function GetIndata(ByVal Id As enumInPar, ByVal Rad As Integer, ByVal Kol As Integer) As Object
        Dim i As Integer = FindIndata(Id, Rad, Kol)
        If i < 0 Then Return Nothing
        ' Returns the object itself, so the caller decides how to convert it; the typed getters
        ' below do that conversion.
        Return IndataVektor(i).Data
    End Function

    ''' <summary>
    ''' Stores the value boxed as a Single. With Rad and Kol left out it goes to row 0, column 0,
    ''' which is where the getters look when they are also called without them.
    ''' </summary>
    Public Sub SetIndataParamSingle(ByVal Id As enumInPar, ByVal Value As Single, Optional ByVal Rad As Integer = 0, Optional ByVal Kol As Integer = 0)
        SetIndata(Id, Value, Rad, Kol)
    End Sub

    ''' <summary>
    ''' Stores a boxed Integer. Read back through GetIndataParamSingle it is converted by CSng;
    ''' through GetIndataParamText it is converted by CStr, so 7 gives "7".
    ''' </summary>
    Public Sub SetIndataParamInteger(ByVal Id As enumInPar, ByVal Value As Integer, Optional ByVal Rad As Integer = 0, Optional ByVal Kol As Integer = 0)
        SetIndata(Id, Value, Rad, Kol)
    End Sub

    ''' <summary>
    ''' Stores a boxed Long. GetIndataParamInteger converts it with CInt, which throws
    ''' OverflowException for a value outside the Integer range, such as 3000000000;
    ''' GetIndataParamLong returns it unchanged.
    ''' </summary>
    Public Sub SetIndataParamLong(ByVal Id As enumInPar, ByVal Value As Long, Optional ByVal Rad As Integer = 0, Optional ByVal Kol As Integer = 0)
        SetIndata(Id, Value, Rad, Kol)
    End Sub

    ''' <summary>
    ''' Stores the string exactly as given, with no check or trimming. A numeric getter later reads
    ''' it through Text2Tal, so "2,5" and "2.5" both give 2.5 whether the current culture uses "."
    ''' or ",".
    ''' </summary>
    Public Sub SetIndataParamText(ByVal Id As enumInPar, ByVal Value As String, Optional ByVal Rad As Integer = 0, Optional ByVal Kol As Integer = 0)
        SetIndata(Id, Value, Rad, Kol)
    End Sub

    ' Ett värde som inte är satt ger 0 (tal) eller "" (text). Ett värde lagrat som text läses
    ' som tal genom Text2Tal.
    Public Function GetIndataParamSingle(ByVal Id As enumInPar, Optional ByVal Rad As Integer = 0, Optional ByVal Kol As Integer = 0) As Single
        ' GetIndata yields one of three things: Nothing for an unset triple, the boxed Single,
        ' Integer or Long from the numeric setters, or a String.
        Dim Data As Object = GetIndata(Id, Rad, Kol)
        If Data Is Nothing Then Return 0
        ' The String test comes before CSng. CSng on text that is not a number would throw and
        ' reads only the current culture's decimal sign, while Text2Tal first swaps the other sign
        ' and gives 0 for text it cannot read.
        If TypeOf Data Is String Then Return Text2Tal(Data)
        ' A stored Single is returned as it is. Integer and Long values are converted by CSng and
        ' keep about seven significant digits, so a Long of 123456789 comes back as 123456792.
        Return CSng(Data)
    End Function

    Public Function GetIndataParamInteger(ByVal Id As enumInPar, Optional ByVal Rad As Integer = 0, Optional ByVal Kol As Integer = 0) As Integer
        Dim Data As Object = GetIndata(Id, Rad, Kol)
        If Data Is Nothing Then Return 0
        ' Text goes through Text2Tal to a Single and then through CInt, which rounds half to even:
        ' "2.5" gives 2 and "3.5" gives 4. Text that is not a number gives 0.
        If TypeOf Data Is String Then Return CInt(Text2Tal(Data))
        ' CInt rounds a stored Single the same way, so 2.5 gives 2. It throws OverflowException
        ' for a stored Long or Single outside the Integer range; a stored Integer comes back
        ' unchanged.
        Return CInt(Data)
    End Function

    Public Function GetIndataParamLong(ByVal Id As enumInPar, Optional ByVal Rad As Integer = 0, Optional ByVal Kol As Integer = 0) As Long
        Dim Data As Object = GetIndata(Id, Rad, Kol)
        If Data Is Nothing Then Return 0
        ' Works as in GetIndataParamInteger, but CLng accepts values beyond the Integer range. The
        ' intermediate Single still limits precision, so the text "123456789" comes back as
        ' 123456792.
        If TypeOf Data Is String Then Return CLng(Text2Tal(Data))
        ' A stored Integer is widened and a stored Long is kept exactly; a stored Single is
        ' rounded half to even, so 2.5 gives 2.
        Return CLng(Data)
    End Function

    Public Function GetIndataParamText(ByVal Id As enumInPar, Optional ByVal Rad As Integer = 0, Optional ByVal Kol As Integer = 0) As String
        Dim Data As Object = GetIndata(Id, Rad, Kol)
        ' An unset triple and a stored Nothing both give "", just as a stored "" does.
        ' GetOmIndataDefinierat is the way to tell an empty text from a missing one.
        If Data Is Nothing Then Return ""
        ' CStr formats a stored number with the current culture, so a Single 2.5 reads as "2,5"
        ' under a Swedish culture and "2.5" under an English one. Text2Tal can read either form
        ' back.
        Return CStr(Data)
    End Function

    Public Function GetOmIndataDefinierat(ByVal Id As enumInPar, Optional ByVal Rad As Integer = 0, Optional ByVal Kol As Integer = 0) As Boolean
        ' True for any stored value, even 0, "" or Nothing, which the getters cannot tell from an
        ' unset triple since they return 0 or "" for both. Rad and Kol default to 0, as in the
        ' setters.
        Return FindIndata(Id, Rad, Kol) >= 0
    End Function

    ''' <summary>
    ''' Tar bort alla värden för nyckeln Id, eller bara de på raden Rad när den anges.
    ''' </summary>
    Public Sub DeleteIndataParamItems(ByVal Id As enumInPar, Optional ByVal Rad As Integer = -1)
        ' Compacts IndataVektor in place, using a read index i and a write index j. Kept entries
        ' slide down over removed ones and keep their relative order, and m_Antal is then cut to
        ' the number kept. Column numbers are not compared, so giving Rad removes every column of
        ' that row for the key.
        Dim i As Integer, j As Integer = 0
        ' Example with entries [A row 0, B row 0, A row 1, A row 2] and a call for A with Rad 1.
        ' At i = 0 and 1 the entries are copied onto themselves, so j becomes 2. At i = 2 the
        ' entry is skipped. At i = 3 the entry is copied to slot 2, and m_Antal becomes 3.
        For i = 0 To m_Antal - 1
            ' The Or is evaluated in full. When Rad is -1 its first part is already True, so every
            ' entry of the key goes; entries of other keys are always kept.
            If Not (IndataVektor(i).Id = Id And (Rad = -1 Or IndataVektor(i).radId = Rad)) Then
                ' Until the first removal, i equals j and this copies an entry onto itself. After
                ' that, each kept entry moves down by the number removed so far.
                IndataVektor(j) = IndataVektor(i)
                j += 1
            End If
        Next i
        ' The array is not shrunk. Slots from the new m_Antal on keep their old contents, but they
        ' lie outside every search and are overwritten by later SetIndata calls. With no matching
        ' entry, j ends equal to m_Antal and nothing changes; with an empty store the loop does
        ' not run and m_Antal stays 0.
        m_Antal = j
    End Sub

#Region "pInParDef"
    ''' <summary>
    ''' Varje nyckel i enumInPar, i dess ordning, med datatypen (den som programmen läser och
    ''' skriver den med) och namnet i indatafilen: nyckelns namn utan inledande "e", där radens
    ''' del skrivs "Rad##", index "Idx###" och kolumn "Kol##" (se SkrivIndataBuffert och
    ''' LasIndataFil).
    ''' </summary>
    Private Shared Function InParDefTabell() As typeInParDef()
        ' Each entry pairs a key with its data type and its name in the file. FindRowId looks
        ' entries up by key with a linear search, so a row's position affects only the search time
        ' and which row would win if a key were listed twice. SetIndata and the getters never read
        ' the data type recorded here; they store and convert whatever the caller passes. Because
        ' the function builds a new array on every call, each constructor call allocates a
        ' complete table.
        Return New typeInParDef() {
            New typeInParDef(enumInPar.eId_Projekt, enumDataTyper.estrang, "Id_Projekt"),
            New typeInParDef(enumInPar.eId_Position, enumDataTyper.estrang, "Id_Position"),
            New typeInParDef(enumInPar.eId_Beskrivning, enumDataTyper.estrang, "Id_Beskrivning"),
            New typeInParDef(enumInPar.eId_Bilaga, enumDataTyper.estrang, "Id_Bilaga"),
            New typeInParDef(enumInPar.eId_version, enumDataTyper.estrang, "Id_version"),
            New typeInParDef(enumInPar.eId_Program, enumDataTyper.estrang, "Id_Program"),
            New typeInParDef(enumInPar.eTak_Exponeringsfaktor, enumDataTyper.eflyttal, "Tak_Exponeringsfaktor"),
            New typeInParDef(enumInPar.eBalk_Element_Lutning, enumDataTyper.eflyttal, "Balk_Element_Lutning"),
            New typeInParDef(enumInPar.eLast_Tak_Snozon, enumDataTyper.eflyttal, "Last_Tak_Snozon"),
            New typeInParDef(enumInPar.eLast_Tak_Sno_Finns, enumDataTyper.estrang, "Last_Tak_Sno_Finns"),
            New typeInParDef(enumInPar.eLast_Tak_Sno_GenLastTakTyp, enumDataTyper.estrang, "Last_Tak_Sno_GenLastTakTyp"),
            New typeInParDef(enumInPar.eSystem_Norm, enumDataTyper.estrang, "System_Norm"),
            New typeInParDef(enumInPar.eLast_Vind_Vref, enumDataTyper.eflyttal, "Last_Vind_Vref"),
            New typeInParDef(enumInPar.eLast_Vind_TerrangTyp, enumDataTyper.eheltal, "Last_Vind_TerrangTyp"),
            New typeInParDef(enumInPar.eLast_Vind_MyLyft, enumDataTyper.eflyttal, "Last_Vind_MyLyft"),
            New typeInParDef(enumInPar.eLast_Vind_Finns, enumDataTyper.estrang, "Last_Vind_Finns"),
            New typeInParDef(enumInPar.eLast_Vind_Avstand_Gaveln, enumDataTyper.eflyttal, "Last_Vind_Avstand_Gaveln"),
            New typeInParDef(enumInPar.eLast_Vind_Avstand_Langsidan, enumDataTyper.eflyttal, "Last_Vind_Avstand_Langsidan"),
            New typeInParDef(enumInPar.eLast_Vind_Href, enumDataTyper.eflyttal, "Last_Vind_Href"),
            New typeInParDef(enumInPar.eLast_Vind_cpi_calc, enumDataTyper.eflyttal, "Last_Vind_cpi_calc"),
            New typeInParDef(enumInPar.eLast_Vind_cpi_d, enumDataTyper.eflyttal, "Last_Vind_cpi_d"),
            New typeInParDef(enumInPar.eLast_Vind_cpi_b, enumDataTyper.eflyttal, "Last_Vind_cpi_b"),
            New typeInParDef(enumInPar.eArmering_As0, enumDataTyper.eflyttal, "Armering_As0"),
            New typeInParDef(enumInPar.eArmering_AvvikandeDiam, enumDataTyper.estrang, "Armering_AvvikandeDiam"),
            New typeInParDef(enumInPar.eArmering_Beteckning_Byg, enumDataTyper.estrang, "Armering_Beteckning_Byg"),
            New typeInParDef(enumInPar.eArmering_Beteckning_Ok, enumDataTyper.estrang, "Armering_Beteckning_Ok"),
            New typeInParDef(enumInPar.eArmering_Beteckning_Uk, enumDataTyper.estrang, "Armering_Beteckning_Uk"),
            New typeInParDef(enumInPar.eArmering_Brott_Ok_rad_Area, enumDataTyper.eflyttal, "Armering_Brott_Ok_Rad##_Area"),
            New typeInParDef(enumInPar.eArmering_Brott_Uk_rad_Area, enumDataTyper.eflyttal, "Armering_Brott_Uk_Rad##_Area"),
            New typeInParDef(enumInPar.eArmering_Bruks_Ok_rad_Area, enumDataTyper.eflyttal, "Armering_Bruks_Ok_Rad##_Area"),
            New typeInParDef(enumInPar.eArmering_Bruks_Uk_rad_Area, enumDataTyper.eflyttal, "Armering_Bruks_Uk_Rad##_Area"),
            New typeInParDef(enumInPar.eArmering_D_Ok, enumDataTyper.eflyttal, "Armering_D_Ok"),
            New typeInParDef(enumInPar.eArmering_D_Uk, enumDataTyper.eflyttal, "Armering_D_Uk"),
            New typeInParDef(enumInPar.eArmering_Diam_Byg, enumDataTyper.eflyttal, "Armering_Diam_Byg"),
            New typeInParDef(enumInPar.eArmering_Diam_Ok, enumDataTyper.eflyttal, "Armering_Diam_Ok"),
            New typeInParDef(enumInPar.eArmering_Diam_uk, enumDataTyper.eflyttal, "Armering_Diam_uk"),
            New typeInParDef(enumInPar.eArmering_Given, enumDataTyper.eheltal, "Armering_Given"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Bojning_rad_Antal, enumDataTyper.eheltal, "Armering_Inlagd_Bojning_Rad##_Antal"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Area, enumDataTyper.eflyttal, "Armering_Inlagd_Bojning_Rad##_Kol##_Area"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Bojning_rad_kol_diam, enumDataTyper.eflyttal, "Armering_Inlagd_Bojning_Rad##_Kol##_diam"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Bojning_rad_kol_eRef, enumDataTyper.eflyttal, "Armering_Inlagd_Bojning_Rad##_Kol##_eRef"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Kant, enumDataTyper.eheltal, "Armering_Inlagd_Bojning_Rad##_Kol##_Kant"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Bojning_rad_kol_KantAvstand, enumDataTyper.eflyttal, "Armering_Inlagd_Bojning_Rad##_Kol##_KantAvstand"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Lager, enumDataTyper.eheltal, "Armering_Inlagd_Bojning_Rad##_Kol##_Lager"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Lbj, enumDataTyper.eflyttal, "Armering_Inlagd_Bojning_Rad##_Kol##_Lbj"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Lbk, enumDataTyper.eflyttal, "Armering_Inlagd_Bojning_Rad##_Kol##_Lbk"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Littera, enumDataTyper.estrang, "Armering_Inlagd_Bojning_Rad##_Kol##_Littera"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Bojning_rad_kol_xBeg, enumDataTyper.eflyttal, "Armering_Inlagd_Bojning_Rad##_Kol##_xBeg"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Bojning_rad_kol_xEnd, enumDataTyper.eflyttal, "Armering_Inlagd_Bojning_Rad##_Kol##_xEnd"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Bojning_rad_kol_xRef, enumDataTyper.eflyttal, "Armering_Inlagd_Bojning_Rad##_Kol##_xRef"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Skjuvning_rad_Antal, enumDataTyper.eheltal, "Armering_Inlagd_Skjuvning_Rad##_Antal"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Area, enumDataTyper.eflyttal, "Armering_Inlagd_Skjuvning_Rad##_Kol##_Area"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Beta, enumDataTyper.eflyttal, "Armering_Inlagd_Skjuvning_Rad##_Kol##_Beta"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_diam, enumDataTyper.eflyttal, "Armering_Inlagd_Skjuvning_Rad##_Kol##_diam"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_eRef, enumDataTyper.eflyttal, "Armering_Inlagd_Skjuvning_Rad##_Kol##_eRef"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Littera, enumDataTyper.estrang, "Armering_Inlagd_Skjuvning_Rad##_Kol##_Littera"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Skar, enumDataTyper.eflyttal, "Armering_Inlagd_Skjuvning_Rad##_Kol##_Skar"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Teta, enumDataTyper.eflyttal, "Armering_Inlagd_Skjuvning_Rad##_Kol##_Teta"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_xBeg, enumDataTyper.eflyttal, "Armering_Inlagd_Skjuvning_Rad##_Kol##_xBeg"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_xEnd, enumDataTyper.eflyttal, "Armering_Inlagd_Skjuvning_Rad##_Kol##_xEnd"),
            New typeInParDef(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_xRef, enumDataTyper.eflyttal, "Armering_Inlagd_Skjuvning_Rad##_Kol##_xRef"),
            New typeInParDef(enumInPar.eArmering_Jarn_Ok_Per_Lager, enumDataTyper.eheltal, "Armering_Jarn_Ok_Per_Lager"),
            New typeInParDef(enumInPar.eArmering_Jarn_Uk_Per_Lager, enumDataTyper.eheltal, "Armering_Jarn_Uk_Per_Lager"),
            New typeInParDef(enumInPar.eArmering_mangd_Ok_Lager, enumDataTyper.eflyttal, "Armering_mangd_Ok_Lager"),
            New typeInParDef(enumInPar.eArmering_mangd_Ok_rad_Area, enumDataTyper.eflyttal, "Armering_mangd_Ok_Rad##_Area"),
            New typeInParDef(enumInPar.eArmering_mangd_Uk_Lager, enumDataTyper.eflyttal, "Armering_mangd_Uk_Lager"),
            New typeInParDef(enumInPar.eArmering_mangd_Uk_rad_Area, enumDataTyper.eflyttal, "Armering_mangd_Uk_Rad##_Area"),
            New typeInParDef(enumInPar.eArmering_Utformning, enumDataTyper.estrang, "Armering_Utformning"),
            New typeInParDef(enumInPar.eArmeringsAreaYZ_antal, enumDataTyper.eheltal, "ArmeringsAreaYZ_antal"),
            New typeInParDef(enumInPar.eArmeringsAreaYZ_Idx_diam, enumDataTyper.eflyttal, "ArmeringsAreaYZ_Idx###_diam"),
            New typeInParDef(enumInPar.eArmeringsAreaYZ_Idx_ykrd, enumDataTyper.eflyttal, "ArmeringsAreaYZ_Idx###_ykrd"),
            New typeInParDef(enumInPar.eArmeringsAreaYZ_Idx_zkrd, enumDataTyper.eflyttal, "ArmeringsAreaYZ_Idx###_zkrd"),
            New typeInParDef(enumInPar.eBalk_Brytpunkt_Idx_typ, enumDataTyper.estrang, "Balk_Brytpunkt_Idx###_typ"),
            New typeInParDef(enumInPar.eBalk_Brytpunkt_Idx_xKrd, enumDataTyper.eflyttal, "Balk_Brytpunkt_Idx###_xKrd"),
            New typeInParDef(enumInPar.eBalk_Delning_Tak, enumDataTyper.eflyttal, "Balk_Delning_Tak"),
            New typeInParDef(enumInPar.eBalk_lengd, enumDataTyper.eflyttal, "Balk_lengd"),
            New typeInParDef(enumInPar.eBetong_eck, enumDataTyper.eflyttal, "Betong_eck"),
            New typeInParDef(enumInPar.eBetong_ecu, enumDataTyper.eflyttal, "Betong_ecu"),
            New typeInParDef(enumInPar.eBetong_fcc, enumDataTyper.eflyttal, "Betong_fcc"),
            New typeInParDef(enumInPar.eBetong_fct, enumDataTyper.eflyttal, "Betong_fct"),
            New typeInParDef(enumInPar.eBetong_Klass, enumDataTyper.eheltal, "Betong_Klass"),
            New typeInParDef(enumInPar.eBrobana_Al15d, enumDataTyper.estrang, "Brobana_Al15d"),
            New typeInParDef(enumInPar.eBrobana_DragningVinkelrat, enumDataTyper.estrang, "Brobana_DragningVinkelrat"),
            New typeInParDef(enumInPar.eBrobana_fsvmax, enumDataTyper.estrang, "Brobana_fsvmax"),
            New typeInParDef(enumInPar.eBrobana_fywd, enumDataTyper.eflyttal, "Brobana_fywd"),
            New typeInParDef(enumInPar.eBrobana_Klassning_AFactor, enumDataTyper.eflyttal, "Brobana_Klassning_AFactor"),
            New typeInParDef(enumInPar.eBrobana_Klassning_ANew_bending, enumDataTyper.eflyttal, "Brobana_Klassning_ANew_bending"),
            New typeInParDef(enumInPar.eBrobana_Klassning_ANew_shear, enumDataTyper.eflyttal, "Brobana_Klassning_ANew_shear"),
            New typeInParDef(enumInPar.eBrobana_Klassning_BFactor, enumDataTyper.eflyttal, "Brobana_Klassning_BFactor"),
            New typeInParDef(enumInPar.eBrobana_Klassning_BNew_bending, enumDataTyper.eflyttal, "Brobana_Klassning_BNew_bending"),
            New typeInParDef(enumInPar.eBrobana_Klassning_BNew_shear, enumDataTyper.eflyttal, "Brobana_Klassning_BNew_shear"),
            New typeInParDef(enumInPar.eBrobana_Klassning_Calc_AloadsComb, enumDataTyper.estrang, "Brobana_Klassning_Calc_AloadsComb"),
            New typeInParDef(enumInPar.eBrobana_Klassning_Calc_BloadsComb, enumDataTyper.estrang, "Brobana_Klassning_Calc_BloadsComb"),
            New typeInParDef(enumInPar.eBrobana_Klassning_om, enumDataTyper.estrang, "Brobana_Klassning_om"),
            New typeInParDef(enumInPar.eBrobana_Klassning_TrafficLoadsIncluded, enumDataTyper.estrang, "Brobana_Klassning_TrafficLoadsIncluded"),
            New typeInParDef(enumInPar.eBrobana_Result_File_Name, enumDataTyper.estrang, "Brobana_Result_File_Name"),
            New typeInParDef(enumInPar.eBrobana_Rotera180, enumDataTyper.estrang, "Brobana_Rotera180"),
            New typeInParDef(enumInPar.ecdb_Lines_Fatigue_rad_kol, enumDataTyper.eheltal, "cdb_Lines_Fatigue_Rad##_Kol##"),
            New typeInParDef(enumInPar.ecdb_Lines_SLSBending_rad_kol, enumDataTyper.eheltal, "cdb_Lines_SLSBending_Rad##_Kol##"),
            New typeInParDef(enumInPar.ecdb_Lines_ULSBending_rad_kol, enumDataTyper.eheltal, "cdb_Lines_ULSBending_Rad##_Kol##"),
            New typeInParDef(enumInPar.ecdb_Lines_ULSShear_rad_kol, enumDataTyper.eheltal, "cdb_Lines_ULSShear_Rad##_Kol##"),
            New typeInParDef(enumInPar.ecdb_Reinforcement_count, enumDataTyper.eheltal, "cdb_Reinforcement_count"),
            New typeInParDef(enumInPar.ecdb_Reinforcement_rad_bending_alt, enumDataTyper.estrang, "cdb_Reinforcement_Rad##_bending_alt"),
            New typeInParDef(enumInPar.ecdb_Reinforcement_rad_desc, enumDataTyper.estrang, "cdb_Reinforcement_Rad##_desc"),
            New typeInParDef(enumInPar.ecdb_Reinforcement_rad_modul_bot, enumDataTyper.eflyttal, "cdb_Reinforcement_Rad##_modul_bot"),
            New typeInParDef(enumInPar.ecdb_Reinforcement_rad_modul_top, enumDataTyper.eflyttal, "cdb_Reinforcement_Rad##_modul_top"),
            New typeInParDef(enumInPar.ecdb_Reinforcement_rad_shear_alt, enumDataTyper.estrang, "cdb_Reinforcement_Rad##_shear_alt"),
            New typeInParDef(enumInPar.ecdb_Reinforcement_rad_shear_Resultant, enumDataTyper.estrang, "cdb_Reinforcement_Rad##_shear_Resultant"),
            New typeInParDef(enumInPar.ecdb_Reinforcement_sheardim_rad_kol_from, enumDataTyper.eheltal, "cdb_Reinforcement_sheardim_Rad##_Kol##_from"),
            New typeInParDef(enumInPar.ecdb_Reinforcement_sheardim_rad_kol_too, enumDataTyper.eheltal, "cdb_Reinforcement_sheardim_Rad##_Kol##_too"),
            New typeInParDef(enumInPar.ecdb_Reinforcement_sheardim_rad_kol_type, enumDataTyper.estrang, "cdb_Reinforcement_sheardim_Rad##_Kol##_type"),
            New typeInParDef(enumInPar.ecdb_Reinforcement_sheardim_rad_kol_value, enumDataTyper.eflyttal, "cdb_Reinforcement_sheardim_Rad##_Kol##_value"),
            New typeInParDef(enumInPar.eGrund_platta_b, enumDataTyper.eflyttal, "Grund_platta_b"),
            New typeInParDef(enumInPar.eGrund_platta_btass, enumDataTyper.eflyttal, "Grund_platta_btass"),
            New typeInParDef(enumInPar.eGrund_platta_bymur, enumDataTyper.eflyttal, "Grund_platta_bymur"),
            New typeInParDef(enumInPar.eGrund_platta_CalcEgvJordtryck, enumDataTyper.estrang, "Grund_platta_CalcEgvJordtryck"),
            New typeInParDef(enumInPar.eGrund_platta_glidning_Tbdmax, enumDataTyper.eflyttal, "Grund_platta_glidning_Tbdmax"),
            New typeInParDef(enumInPar.eGrund_platta_glidning_yrd, enumDataTyper.eflyttal, "Grund_platta_glidning_yrd"),
            New typeInParDef(enumInPar.eGrund_platta_h, enumDataTyper.eflyttal, "Grund_platta_h"),
            New typeInParDef(enumInPar.eGrund_platta_jord_Antal, enumDataTyper.eheltal, "Grund_platta_jord_Antal"),
            New typeInParDef(enumInPar.eGrund_platta_jord_rad_ck, enumDataTyper.eflyttal, "Grund_platta_jord_Rad##_ck"),
            New typeInParDef(enumInPar.eGrund_platta_jord_rad_dz, enumDataTyper.eflyttal, "Grund_platta_jord_Rad##_dz"),
            New typeInParDef(enumInPar.eGrund_platta_jord_rad_ek, enumDataTyper.eflyttal, "Grund_platta_jord_Rad##_ek"),
            New typeInParDef(enumInPar.eGrund_platta_jord_rad_fik, enumDataTyper.eflyttal, "Grund_platta_jord_Rad##_fik"),
            New typeInParDef(enumInPar.eGrund_platta_jord_rad_y, enumDataTyper.eflyttal, "Grund_platta_jord_Rad##_y"),
            New typeInParDef(enumInPar.eGrund_platta_jord_rad_ym, enumDataTyper.eflyttal, "Grund_platta_jord_Rad##_ym"),
            New typeInParDef(enumInPar.eGrund_platta_jord_rad_ymc, enumDataTyper.eflyttal, "Grund_platta_jord_Rad##_ymc"),
            New typeInParDef(enumInPar.eGrund_platta_jord_rad_yme, enumDataTyper.eflyttal, "Grund_platta_jord_Rad##_yme"),
            New typeInParDef(enumInPar.eGrund_platta_jord_rad_ymfi, enumDataTyper.eflyttal, "Grund_platta_jord_Rad##_ymfi"),
            New typeInParDef(enumInPar.eGrund_platta_k0, enumDataTyper.eflyttal, "Grund_platta_k0"),
            New typeInParDef(enumInPar.eGrund_platta_kx, enumDataTyper.eflyttal, "Grund_platta_kx"),
            New typeInParDef(enumInPar.eGrund_platta_ky, enumDataTyper.eflyttal, "Grund_platta_ky"),
            New typeInParDef(enumInPar.eGrund_platta_LangStrackt, enumDataTyper.estrang, "Grund_platta_LangStrackt"),
            New typeInParDef(enumInPar.eGrund_platta_lx, enumDataTyper.eflyttal, "Grund_platta_lx"),
            New typeInParDef(enumInPar.eGrund_platta_ly, enumDataTyper.eflyttal, "Grund_platta_ly"),
            New typeInParDef(enumInPar.eGrund_platta_mark_dmin, enumDataTyper.eflyttal, "Grund_platta_mark_dmin"),
            New typeInParDef(enumInPar.eGrund_platta_mark_fd, enumDataTyper.eflyttal, "Grund_platta_mark_fd"),
            New typeInParDef(enumInPar.eGrund_platta_mark_lutning, enumDataTyper.eflyttal, "Grund_platta_mark_lutning"),
            New typeInParDef(enumInPar.eGrund_platta_mark_rad_Koap, enumDataTyper.eflyttal, "Grund_platta_mark_Rad##_Koap"),
            New typeInParDef(enumInPar.eGrund_platta_mark_rad_zk, enumDataTyper.eflyttal, "Grund_platta_mark_Rad##_zk"),
            New typeInParDef(enumInPar.eGrund_platta_mark_rad_zm, enumDataTyper.eflyttal, "Grund_platta_mark_Rad##_zm"),
            New typeInParDef(enumInPar.eGrund_platta_mark_yc, enumDataTyper.eflyttal, "Grund_platta_mark_yc"),
            New typeInParDef(enumInPar.eGrund_platta_mark_ydmin, enumDataTyper.eflyttal, "Grund_platta_mark_ydmin"),
            New typeInParDef(enumInPar.eGrund_platta_mark_Yf, enumDataTyper.eflyttal, "Grund_platta_mark_Yf"),
            New typeInParDef(enumInPar.eGrund_platta_mark_ymdmin, enumDataTyper.eflyttal, "Grund_platta_mark_ymdmin"),
            New typeInParDef(enumInPar.eGrund_platta_mark_Ymf, enumDataTyper.eflyttal, "Grund_platta_mark_Ymf"),
            New typeInParDef(enumInPar.eGrund_platta_mark_yrd, enumDataTyper.eflyttal, "Grund_platta_mark_yrd"),
            New typeInParDef(enumInPar.eGrund_platta_mark_zgvy, enumDataTyper.eflyttal, "Grund_platta_mark_zgvy"),
            New typeInParDef(enumInPar.eGrund_platta_overlast, enumDataTyper.eflyttal, "Grund_platta_overlast"),
            New typeInParDef(enumInPar.eGrund_platta_Qz, enumDataTyper.eflyttal, "Grund_platta_Qz"),
            New typeInParDef(enumInPar.eGrund_platta_sattning_eta, enumDataTyper.eflyttal, "Grund_platta_sattning_eta"),
            New typeInParDef(enumInPar.eGrund_platta_sattning_Qursp, enumDataTyper.eflyttal, "Grund_platta_sattning_Qursp"),
            New typeInParDef(enumInPar.eGrund_platta_sattning_yrd, enumDataTyper.eflyttal, "Grund_platta_sattning_yrd"),
            New typeInParDef(enumInPar.eGrund_platta_tbpl, enumDataTyper.eflyttal, "Grund_platta_tbpl"),
            New typeInParDef(enumInPar.eGrund_platta_tmur_ok, enumDataTyper.eflyttal, "Grund_platta_tmur_ok"),
            New typeInParDef(enumInPar.eGrund_platta_tmur_uk, enumDataTyper.eflyttal, "Grund_platta_tmur_uk"),
            New typeInParDef(enumInPar.eGrund_platta_Xpc, enumDataTyper.eflyttal, "Grund_platta_Xpc"),
            New typeInParDef(enumInPar.eGrund_platta_Ypc, enumDataTyper.eflyttal, "Grund_platta_Ypc"),
            New typeInParDef(enumInPar.eLast_Alpha_a, enumDataTyper.estrang, "Last_Alpha_a"),
            New typeInParDef(enumInPar.eLast_Alpha_n, enumDataTyper.estrang, "Last_Alpha_n"),
            New typeInParDef(enumInPar.eLast_Egenvikt_Balk, enumDataTyper.eflyttal, "Last_Egenvikt_Balk"),
            New typeInParDef(enumInPar.eLast_Egenvikt_Balk_Auto, enumDataTyper.estrang, "Last_Egenvikt_Balk_Auto"),
            New typeInParDef(enumInPar.eLast_Egenvikt_Balk_sec, enumDataTyper.eflyttal, "Last_Egenvikt_Balk_sec"),
            New typeInParDef(enumInPar.eLast_Egenvikt_Vikt_Tak, enumDataTyper.eflyttal, "Last_Egenvikt_Vikt_Tak"),
            New typeInParDef(enumInPar.eLast_Knut_Kraft_Antal, enumDataTyper.eheltal, "Last_Knut_Kraft_Antal"),
            New typeInParDef(enumInPar.eLast_Knut_Kraft_rad_Knut, enumDataTyper.eheltal, "Last_Knut_Kraft_Rad##_Knut"),
            New typeInParDef(enumInPar.eLast_Knut_Kraft_rad_Lastnr, enumDataTyper.eheltal, "Last_Knut_Kraft_Rad##_Lastnr"),
            New typeInParDef(enumInPar.eLast_Knut_Kraft_rad_Riktn, enumDataTyper.estrang, "Last_Knut_Kraft_Rad##_Riktn"),
            New typeInParDef(enumInPar.eLast_Knut_Kraft_rad_Storlek, enumDataTyper.eflyttal, "Last_Knut_Kraft_Rad##_Storlek"),
            New typeInParDef(enumInPar.eLast_Knut_Kraft_rad_Typ, enumDataTyper.eheltal, "Last_Knut_Kraft_Rad##_Typ"),
            New typeInParDef(enumInPar.eLast_Kraft_Idx_Envelop, enumDataTyper.eheltal, "Last_Kraft_Idx###_Envelop"),
            New typeInParDef(enumInPar.eLast_Kraft_Idx_Plushojd, enumDataTyper.eflyttal, "Last_Kraft_Idx###_Plushojd"),
            New typeInParDef(enumInPar.eLast_Kraft_Idx_Smxd, enumDataTyper.eflyttal, "Last_Kraft_Idx###_Smxd"),
            New typeInParDef(enumInPar.eLast_Kraft_Idx_Smyd, enumDataTyper.eflyttal, "Last_Kraft_Idx###_Smyd"),
            New typeInParDef(enumInPar.eLast_Kraft_Idx_Smzd, enumDataTyper.eflyttal, "Last_Kraft_Idx###_Smzd"),
            New typeInParDef(enumInPar.eLast_Kraft_Idx_Spxd, enumDataTyper.eflyttal, "Last_Kraft_Idx###_Spxd"),
            New typeInParDef(enumInPar.eLast_Kraft_Idx_Spyd, enumDataTyper.eflyttal, "Last_Kraft_Idx###_Spyd"),
            New typeInParDef(enumInPar.eLast_Kraft_Idx_Spzd, enumDataTyper.eflyttal, "Last_Kraft_Idx###_Spzd"),
            New typeInParDef(enumInPar.eLast_Kraft_Idx_Text, enumDataTyper.estrang, "Last_Kraft_Idx###_Text"),
            New typeInParDef(enumInPar.eLast_Kraft_rad_Smxd, enumDataTyper.eflyttal, "Last_Kraft_Rad##_Smxd"),
            New typeInParDef(enumInPar.eLast_Kraft_rad_Smyd, enumDataTyper.eflyttal, "Last_Kraft_Rad##_Smyd"),
            New typeInParDef(enumInPar.eLast_Kraft_rad_Smzd, enumDataTyper.eflyttal, "Last_Kraft_Rad##_Smzd"),
            New typeInParDef(enumInPar.eLast_Kraft_rad_Spxd, enumDataTyper.eflyttal, "Last_Kraft_Rad##_Spxd"),
            New typeInParDef(enumInPar.eLast_Kraft_rad_Spyd, enumDataTyper.eflyttal, "Last_Kraft_Rad##_Spyd"),
            New typeInParDef(enumInPar.eLast_Kraft_rad_Spzd, enumDataTyper.eflyttal, "Last_Kraft_Rad##_Spzd"),
            New typeInParDef(enumInPar.eLast_Kraft_rad_Stadie, enumDataTyper.eheltal, "Last_Kraft_Rad##_Stadie"),
            New typeInParDef(enumInPar.eLast_rad_Bunden, enumDataTyper.estrang, "Last_Rad##_Bunden"),
            New typeInParDef(enumInPar.eLast_rad_Text, enumDataTyper.estrang, "Last_Rad##_Text"),
            New typeInParDef(enumInPar.eLastKomb_AktuellPlusHojd, enumDataTyper.eflyttal, "LastKomb_AktuellPlusHojd"),
            New typeInParDef(enumInPar.eLastkomb_Antal, enumDataTyper.eheltal, "Lastkomb_Antal"),
            New typeInParDef(enumInPar.eLastKomb_Antallager, enumDataTyper.eheltal, "LastKomb_Antallager"),
            New typeInParDef(enumInPar.eLastKomb_areaPTFE, enumDataTyper.eflyttal, "LastKomb_areaPTFE"),
            New typeInParDef(enumInPar.eLastKomb_CalcMxMyFromPyPx, enumDataTyper.estrang, "LastKomb_CalcMxMyFromPyPx"),
            New typeInParDef(enumInPar.eLastKomb_File_Name, enumDataTyper.estrang, "LastKomb_File_Name"),
            New typeInParDef(enumInPar.eLastKomb_Lager_Friktion_Std, enumDataTyper.estrang, "LastKomb_Lager_Friktion_Std"),
            New typeInParDef(enumInPar.eLastKomb_Lagercc, enumDataTyper.eflyttal, "LastKomb_Lagercc"),
            New typeInParDef(enumInPar.eLastKomb_LagerTyp, enumDataTyper.eheltal, "LastKomb_LagerTyp"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_Areac, enumDataTyper.eflyttal, "LastKomb_MEd2_Areac"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_Areas, enumDataTyper.eflyttal, "LastKomb_MEd2_Areas"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_FI_betong, enumDataTyper.eflyttal, "LastKomb_MEd2_FI_betong"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_FI_grund, enumDataTyper.eflyttal, "LastKomb_MEd2_FI_grund"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_Icx_x, enumDataTyper.eflyttal, "LastKomb_MEd2_Icx_x"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_Icy_y, enumDataTyper.eflyttal, "LastKomb_MEd2_Icy_y"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_Isx_x, enumDataTyper.eflyttal, "LastKomb_MEd2_Isx_x"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_Isy_y, enumDataTyper.eflyttal, "LastKomb_MEd2_Isy_y"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_Lengd, enumDataTyper.eflyttal, "LastKomb_MEd2_Lengd"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_Metod, enumDataTyper.eheltal, "LastKomb_MEd2_Metod"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_Nbx_x, enumDataTyper.eflyttal, "LastKomb_MEd2_Nbx_x"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_Nby_y, enumDataTyper.eflyttal, "LastKomb_MEd2_Nby_y"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_Randvillkor, enumDataTyper.eheltal, "LastKomb_MEd2_Randvillkor"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_RotVekhetx_x, enumDataTyper.eflyttal, "LastKomb_MEd2_RotVekhetx_x"),
            New typeInParDef(enumInPar.eLastKomb_MEd2_RotVekhety_y, enumDataTyper.eflyttal, "LastKomb_MEd2_RotVekhety_y"),
            New typeInParDef(enumInPar.eLastKomb_Nb, enumDataTyper.eflyttal, "LastKomb_Nb"),
            New typeInParDef(enumInPar.eLastKomb_PlusHojdlager, enumDataTyper.eflyttal, "LastKomb_PlusHojdlager"),
            New typeInParDef(enumInPar.eLastkomb_rad_Kol_Fakt, enumDataTyper.eflyttal, "Lastkomb_Rad##_Kol##_Fakt"),
            New typeInParDef(enumInPar.eLastkomb_rad_Text, enumDataTyper.estrang, "Lastkomb_Rad##_Text"),
            New typeInParDef(enumInPar.eLastKomb_Snedstallning_a, enumDataTyper.eflyttal, "LastKomb_Snedstallning_a"),
            New typeInParDef(enumInPar.eLastKomb_Snedstallning_a_lager, enumDataTyper.eflyttal, "LastKomb_Snedstallning_a_lager"),
            New typeInParDef(enumInPar.eLastKomb_Snedstallning_teta_x, enumDataTyper.eflyttal, "LastKomb_Snedstallning_teta_x"),
            New typeInParDef(enumInPar.eLastKomb_Snedstallning_teta_y, enumDataTyper.eflyttal, "LastKomb_Snedstallning_teta_y"),
            New typeInParDef(enumInPar.ePale_antal, enumDataTyper.eheltal, "Pale_antal"),
            New typeInParDef(enumInPar.ePale_Avstand_kant, enumDataTyper.eflyttal, "Pale_Avstand_kant"),
            New typeInParDef(enumInPar.ePale_Avstand_pale, enumDataTyper.eflyttal, "Pale_Avstand_pale"),
            New typeInParDef(enumInPar.ePale_Bredd, enumDataTyper.eflyttal, "Pale_Bredd"),
            New typeInParDef(enumInPar.ePale_Idx_alpha, enumDataTyper.eflyttal, "Pale_Idx###_alpha"),
            New typeInParDef(enumInPar.ePale_Idx_lengd, enumDataTyper.eflyttal, "Pale_Idx###_lengd"),
            New typeInParDef(enumInPar.ePale_Idx_lutning, enumDataTyper.eflyttal, "Pale_Idx###_lutning"),
            New typeInParDef(enumInPar.ePale_Idx_typ, enumDataTyper.eflyttal, "Pale_Idx###_typ"),
            New typeInParDef(enumInPar.ePale_Idx_typtension, enumDataTyper.eflyttal, "Pale_Idx###_typtension"),
            New typeInParDef(enumInPar.ePale_Idx_xkrd, enumDataTyper.eflyttal, "Pale_Idx###_xkrd"),
            New typeInParDef(enumInPar.ePale_Idx_ykrd, enumDataTyper.eflyttal, "Pale_Idx###_ykrd"),
            New typeInParDef(enumInPar.ePale_Idx_zkrd, enumDataTyper.eflyttal, "Pale_Idx###_zkrd"),
            New typeInParDef(enumInPar.ePale_IngjutsLangd, enumDataTyper.eflyttal, "Pale_IngjutsLangd"),
            New typeInParDef(enumInPar.ePale_mark_rad_GrTyp, enumDataTyper.estrang, "Pale_mark_Rad##_GrTyp"),
            New typeInParDef(enumInPar.ePale_mark_rad_kd, enumDataTyper.eflyttal, "Pale_mark_Rad##_kd"),
            New typeInParDef(enumInPar.ePale_mark_rad_nh, enumDataTyper.eflyttal, "Pale_mark_Rad##_nh"),
            New typeInParDef(enumInPar.ePale_param_differentStiffnes, enumDataTyper.estrang, "Pale_param_differentStiffnes"),
            New typeInParDef(enumInPar.ePale_param_plan, enumDataTyper.estrang, "Pale_param_plan"),
            New typeInParDef(enumInPar.ePale_platta_xhoger, enumDataTyper.eflyttal, "Pale_platta_xhoger"),
            New typeInParDef(enumInPar.ePale_platta_xvanster, enumDataTyper.eflyttal, "Pale_platta_xvanster"),
            New typeInParDef(enumInPar.ePale_platta_ynere, enumDataTyper.eflyttal, "Pale_platta_ynere"),
            New typeInParDef(enumInPar.ePale_platta_yuppe, enumDataTyper.eflyttal, "Pale_platta_yuppe"),
            New typeInParDef(enumInPar.ePale_rad_alpha, enumDataTyper.eflyttal, "Pale_Rad##_alpha"),
            New typeInParDef(enumInPar.ePale_rad_lengd, enumDataTyper.eflyttal, "Pale_Rad##_lengd"),
            New typeInParDef(enumInPar.ePale_rad_lutning, enumDataTyper.eflyttal, "Pale_Rad##_lutning"),
            New typeInParDef(enumInPar.ePale_rad_typ, enumDataTyper.eflyttal, "Pale_Rad##_typ"),
            New typeInParDef(enumInPar.ePale_rad_xkrd, enumDataTyper.eflyttal, "Pale_Rad##_xkrd"),
            New typeInParDef(enumInPar.ePale_rad_ykrd, enumDataTyper.eflyttal, "Pale_Rad##_ykrd"),
            New typeInParDef(enumInPar.ePale_rad_zkrd, enumDataTyper.eflyttal, "Pale_Rad##_zkrd"),
            New typeInParDef(enumInPar.ePale_Tolerans, enumDataTyper.eflyttal, "Pale_Tolerans"),
            New typeInParDef(enumInPar.eParam_Aef, enumDataTyper.eflyttal, "Param_Aef"),
            New typeInParDef(enumInPar.eParam_AsAef, enumDataTyper.eflyttal, "Param_AsAef"),
            New typeInParDef(enumInPar.eParam_beta, enumDataTyper.eflyttal, "Param_beta"),
            New typeInParDef(enumInPar.eParam_Bygel_AntalSkar, enumDataTyper.eflyttal, "Param_Bygel_AntalSkar"),
            New typeInParDef(enumInPar.eParam_Bygel_Beta, enumDataTyper.eflyttal, "Param_Bygel_Beta"),
            New typeInParDef(enumInPar.eParam_Bygel_Bockningsradie, enumDataTyper.eflyttal, "Param_Bygel_Bockningsradie"),
            New typeInParDef(enumInPar.eParam_CmOk, enumDataTyper.eflyttal, "Param_CmOk"),
            New typeInParDef(enumInPar.eParam_CmUk, enumDataTyper.eflyttal, "Param_CmUk"),
            New typeInParDef(enumInPar.eParam_Def, enumDataTyper.eflyttal, "Param_Def"),
            New typeInParDef(enumInPar.eParam_Defmax, enumDataTyper.eflyttal, "Param_Defmax"),
            New typeInParDef(enumInPar.eParam_Designsituation, enumDataTyper.eheltal, "Param_Designsituation"),
            New typeInParDef(enumInPar.eParam_Dmax, enumDataTyper.eflyttal, "Param_Dmax"),
            New typeInParDef(enumInPar.eParam_ecs, enumDataTyper.eflyttal, "Param_ecs"),
            New typeInParDef(enumInPar.eParam_ep, enumDataTyper.eflyttal, "Param_ep"),
            New typeInParDef(enumInPar.eParam_Es, enumDataTyper.eflyttal, "Param_Es"),
            New typeInParDef(enumInPar.eParam_FIeff, enumDataTyper.eflyttal, "Param_FIeff"),
            New typeInParDef(enumInPar.eParam_FIeff_K, enumDataTyper.eflyttal, "Param_FIeff_K"),
            New typeInParDef(enumInPar.eParam_FIeff_QP, enumDataTyper.eflyttal, "Param_FIeff_QP"),
            New typeInParDef(enumInPar.eParam_GeDefAef, enumDataTyper.estrang, "Param_GeDefAef"),
            New typeInParDef(enumInPar.eParam_Idx_RviSvd, enumDataTyper.eflyttal, "Param_Idx###_RviSvd"),
            New typeInParDef(enumInPar.eParam_Idx_RvsSvd, enumDataTyper.eflyttal, "Param_Idx###_RvsSvd"),
            New typeInParDef(enumInPar.eParam_Idx_Svd0Svdred, enumDataTyper.eflyttal, "Param_Idx###_Svd0Svdred"),
            New typeInParDef(enumInPar.eParam_Kappa, enumDataTyper.eflyttal, "Param_Kappa"),
            New typeInParDef(enumInPar.eParam_kt, enumDataTyper.eflyttal, "Param_kt"),
            New typeInParDef(enumInPar.eParam_MB, enumDataTyper.estrang, "Param_MB"),
            New typeInParDef(enumInPar.eParam_Sfakt, enumDataTyper.eheltal, "Param_Sfakt"),
            New typeInParDef(enumInPar.eParam_SpanCykler, enumDataTyper.eflyttal, "Param_SpanCykler"),
            New typeInParDef(enumInPar.eParam_srmmax, enumDataTyper.eflyttal, "Param_srmmax"),
            New typeInParDef(enumInPar.eParam_Teta, enumDataTyper.eflyttal, "Param_Teta"),
            New typeInParDef(enumInPar.eParam_wkmax, enumDataTyper.eflyttal, "Param_wkmax"),
            New typeInParDef(enumInPar.eParam_Zeta, enumDataTyper.eflyttal, "Param_Zeta"),
            New typeInParDef(enumInPar.ePelarDack_Alpha, enumDataTyper.eflyttal, "PelarDack_Alpha"),
            New typeInParDef(enumInPar.ePelarDack_Antal_Pelare, enumDataTyper.eheltal, "PelarDack_Antal_Pelare"),
            New typeInParDef(enumInPar.ePelarDack_Dmax, enumDataTyper.estrang, "PelarDack_Dmax"),
            New typeInParDef(enumInPar.ePelarDack_Plattjocklek, enumDataTyper.eflyttal, "PelarDack_Plattjocklek"),
            New typeInParDef(enumInPar.ePelarDack_rad_Analys, enumDataTyper.estrang, "PelarDack_Rad##_Analys"),
            New typeInParDef(enumInPar.ePelarDack_rad_AntalJarnX, enumDataTyper.eheltal, "PelarDack_Rad##_AntalJarnX"),
            New typeInParDef(enumInPar.ePelarDack_rad_AntalJarnY, enumDataTyper.eheltal, "PelarDack_Rad##_AntalJarnY"),
            New typeInParDef(enumInPar.ePelarDack_rad_Cmatt, enumDataTyper.eflyttal, "PelarDack_Rad##_Cmatt"),
            New typeInParDef(enumInPar.ePelarDack_rad_CmattRed, enumDataTyper.eflyttal, "PelarDack_Rad##_CmattRed"),
            New typeInParDef(enumInPar.ePelarDack_rad_DelningX, enumDataTyper.eheltal, "PelarDack_Rad##_DelningX"),
            New typeInParDef(enumInPar.ePelarDack_rad_DelningY, enumDataTyper.eheltal, "PelarDack_Rad##_DelningY"),
            New typeInParDef(enumInPar.ePelarDack_rad_KantAvstX, enumDataTyper.eflyttal, "PelarDack_Rad##_KantAvstX"),
            New typeInParDef(enumInPar.ePelarDack_rad_KantAvstY, enumDataTyper.eflyttal, "PelarDack_Rad##_KantAvstY"),
            New typeInParDef(enumInPar.ePelarDack_rad_LinjeX, enumDataTyper.eheltal, "PelarDack_Rad##_LinjeX"),
            New typeInParDef(enumInPar.ePelarDack_rad_LinjeY, enumDataTyper.eheltal, "PelarDack_Rad##_LinjeY"),
            New typeInParDef(enumInPar.ePelarDack_rad_Pelare_BX, enumDataTyper.eflyttal, "PelarDack_Rad##_Pelare_BX"),
            New typeInParDef(enumInPar.ePelarDack_rad_Pelare_BY, enumDataTyper.eflyttal, "PelarDack_Rad##_Pelare_BY"),
            New typeInParDef(enumInPar.ePelarDack_rad_Pelare_Calc, enumDataTyper.estrang, "PelarDack_Rad##_Pelare_Calc"),
            New typeInParDef(enumInPar.ePelarDack_rad_Pelare_kant, enumDataTyper.estrang, "PelarDack_Rad##_Pelare_kant"),
            New typeInParDef(enumInPar.ePelarDack_rad_Pelare_Plassering, enumDataTyper.estrang, "PelarDack_Rad##_Pelare_Plassering"),
            New typeInParDef(enumInPar.ePelarDack_rad_Pelare_Typ, enumDataTyper.estrang, "PelarDack_Rad##_Pelare_Typ"),
            New typeInParDef(enumInPar.ePelarDack_rad_Plattjocklek, enumDataTyper.eflyttal, "PelarDack_Rad##_Plattjocklek"),
            New typeInParDef(enumInPar.ePelarDack_rad_SMX, enumDataTyper.eflyttal, "PelarDack_Rad##_SMX"),
            New typeInParDef(enumInPar.ePelarDack_rad_SMY, enumDataTyper.eflyttal, "PelarDack_Rad##_SMY"),
            New typeInParDef(enumInPar.ePelarDack_rad_SQ, enumDataTyper.eflyttal, "PelarDack_Rad##_SQ"),
            New typeInParDef(enumInPar.ePelarDack_rad_SV, enumDataTyper.eflyttal, "PelarDack_Rad##_SV"),
            New typeInParDef(enumInPar.ePelarDack_rad_TypSkjuvArm, enumDataTyper.estrang, "PelarDack_Rad##_TypSkjuvArm"),
            New typeInParDef(enumInPar.ePelarDack_StrimlaX_Antal, enumDataTyper.eflyttal, "PelarDack_StrimlaX_Antal"),
            New typeInParDef(enumInPar.ePelarDack_StrimlaX_Lengd, enumDataTyper.eflyttal, "PelarDack_StrimlaX_Lengd"),
            New typeInParDef(enumInPar.ePelarDack_StrimlaX_rad_Krd, enumDataTyper.eflyttal, "PelarDack_StrimlaX_Rad##_Krd"),
            New typeInParDef(enumInPar.ePelarDack_StrimlaX_rad_Typ, enumDataTyper.estrang, "PelarDack_StrimlaX_Rad##_Typ"),
            New typeInParDef(enumInPar.ePelarDack_StrimlaY_Antal, enumDataTyper.eflyttal, "PelarDack_StrimlaY_Antal"),
            New typeInParDef(enumInPar.ePelarDack_StrimlaY_Lengd, enumDataTyper.eflyttal, "PelarDack_StrimlaY_Lengd"),
            New typeInParDef(enumInPar.ePelarDack_StrimlaY_rad_Krd, enumDataTyper.eflyttal, "PelarDack_StrimlaY_Rad##_Krd"),
            New typeInParDef(enumInPar.ePelarDack_StrimlaY_rad_Typ, enumDataTyper.estrang, "PelarDack_StrimlaY_Rad##_Typ"),
            New typeInParDef(enumInPar.ePelarDack_VaningsHojd, enumDataTyper.eflyttal, "PelarDack_VaningsHojd"),
            New typeInParDef(enumInPar.ePelarDack_Ytlast_Antal, enumDataTyper.eheltal, "PelarDack_Ytlast_Antal"),
            New typeInParDef(enumInPar.ePelarDack_Ytlast_rad_Egenvikt, enumDataTyper.eflyttal, "PelarDack_Ytlast_Rad##_Egenvikt"),
            New typeInParDef(enumInPar.ePelarDack_Ytlast_rad_LinjeX1, enumDataTyper.eheltal, "PelarDack_Ytlast_Rad##_LinjeX1"),
            New typeInParDef(enumInPar.ePelarDack_Ytlast_rad_LinjeX2, enumDataTyper.eheltal, "PelarDack_Ytlast_Rad##_LinjeX2"),
            New typeInParDef(enumInPar.ePelarDack_Ytlast_rad_LinjeY1, enumDataTyper.eheltal, "PelarDack_Ytlast_Rad##_LinjeY1"),
            New typeInParDef(enumInPar.ePelarDack_Ytlast_rad_LinjeY2, enumDataTyper.eheltal, "PelarDack_Ytlast_Rad##_LinjeY2"),
            New typeInParDef(enumInPar.ePelarDack_Ytlast_rad_Nyttig_Bunden, enumDataTyper.eflyttal, "PelarDack_Ytlast_Rad##_Nyttig_Bunden"),
            New typeInParDef(enumInPar.ePelarDack_Ytlast_rad_Nyttig_Fri, enumDataTyper.eflyttal, "PelarDack_Ytlast_Rad##_Nyttig_Fri"),
            New typeInParDef(enumInPar.ePelare_euler, enumDataTyper.eheltal, "Pelare_euler"),
            New typeInParDef(enumInPar.ePelare_AntalPelare, enumDataTyper.eflyttal, "Pelare_AntalPelare"),
            New typeInParDef(enumInPar.ePelartopp_a, enumDataTyper.eflyttal, "Pelartopp_a"),
            New typeInParDef(enumInPar.ePelartopp_a1, enumDataTyper.eflyttal, "Pelartopp_a1"),
            New typeInParDef(enumInPar.ePelartopp_apr, enumDataTyper.eflyttal, "Pelartopp_apr"),
            New typeInParDef(enumInPar.ePelartopp_b, enumDataTyper.eflyttal, "Pelartopp_b"),
            New typeInParDef(enumInPar.ePelartopp_b1, enumDataTyper.eflyttal, "Pelartopp_b1"),
            New typeInParDef(enumInPar.ePelartopp_h1, enumDataTyper.eflyttal, "Pelartopp_h1"),
            New typeInParDef(enumInPar.ePelartopp_l, enumDataTyper.eflyttal, "Pelartopp_l"),
            New typeInParDef(enumInPar.ePelartopp_typ, enumDataTyper.estrang, "Pelartopp_typ"),
            New typeInParDef(enumInPar.ePlan_Antal, enumDataTyper.eheltal, "Plan_Antal"),
            New typeInParDef(enumInPar.ePlan_Egenvikt_rad_Kol_InfYta, enumDataTyper.estrang, "Plan_Egenvikt_Rad##_Kol##_InfYta"),
            New typeInParDef(enumInPar.ePlan_Egenvikt_rad_Kol_Qinp, enumDataTyper.estrang, "Plan_Egenvikt_Rad##_Kol##_Qinp"),
            New typeInParDef(enumInPar.ePlan_Egenvikt_rad_Kol_Text, enumDataTyper.estrang, "Plan_Egenvikt_Rad##_Kol##_Text"),
            New typeInParDef(enumInPar.ePlan_Nyttig_Last_rad_Kol_BelYta, enumDataTyper.estrang, "Plan_Nyttig_Last_Rad##_Kol##_BelYta"),
            New typeInParDef(enumInPar.ePlan_Nyttig_Last_rad_Kol_Grp, enumDataTyper.eheltal, "Plan_Nyttig_Last_Rad##_Kol##_Grp"),
            New typeInParDef(enumInPar.ePlan_Nyttig_Last_rad_Kol_InfYta, enumDataTyper.estrang, "Plan_Nyttig_Last_Rad##_Kol##_InfYta"),
            New typeInParDef(enumInPar.ePlan_Nyttig_Last_rad_Kol_Typ, enumDataTyper.eheltal, "Plan_Nyttig_Last_Rad##_Kol##_Typ"),
            New typeInParDef(enumInPar.ePlan_rad_Text, enumDataTyper.estrang, "Plan_Rad##_Text"),
            New typeInParDef(enumInPar.eRam_Antal_Knutar, enumDataTyper.eheltal, "Ram_Antal_Knutar"),
            New typeInParDef(enumInPar.eRam_Antal_Stanger, enumDataTyper.eheltal, "Ram_Antal_Stanger"),
            New typeInParDef(enumInPar.eRam_Antal_Tvarsnitt, enumDataTyper.eheltal, "Ram_Antal_Tvarsnitt"),
            New typeInParDef(enumInPar.eRam_Knut_rad_Fjader_x, enumDataTyper.eflyttal, "Ram_Knut_Rad##_Fjader_x"),
            New typeInParDef(enumInPar.eRam_Knut_rad_Fjader_y, enumDataTyper.eflyttal, "Ram_Knut_Rad##_Fjader_y"),
            New typeInParDef(enumInPar.eRam_Knut_rad_Fjader_z, enumDataTyper.eflyttal, "Ram_Knut_Rad##_Fjader_z"),
            New typeInParDef(enumInPar.eRam_Knut_rad_Uppltyp, enumDataTyper.estrang, "Ram_Knut_Rad##_Uppltyp"),
            New typeInParDef(enumInPar.eRam_Knut_rad_Xkrd, enumDataTyper.eflyttal, "Ram_Knut_Rad##_Xkrd"),
            New typeInParDef(enumInPar.eRam_Knut_rad_Zkrd, enumDataTyper.eflyttal, "Ram_Knut_Rad##_Zkrd"),
            New typeInParDef(enumInPar.eRam_Stang_Idx_Insp, enumDataTyper.estrang, "Ram_Stang_Idx###_Insp"),
            New typeInParDef(enumInPar.eRam_Stang_Idx_Knutj, enumDataTyper.eflyttal, "Ram_Stang_Idx###_Knutj"),
            New typeInParDef(enumInPar.eRam_Stang_Idx_Knutk, enumDataTyper.eflyttal, "Ram_Stang_Idx###_Knutk"),
            New typeInParDef(enumInPar.eRam_Stang_Idx_Typ, enumDataTyper.estrang, "Ram_Stang_Idx###_Typ"),
            New typeInParDef(enumInPar.eRam_Stang_Idx_Typ_MaterialId, enumDataTyper.eheltal, "Ram_Stang_Idx###_Typ_MaterialId"),
            New typeInParDef(enumInPar.eRam_Stang_rad_Insp, enumDataTyper.estrang, "Ram_Stang_Rad##_Insp"),
            New typeInParDef(enumInPar.eRam_Stang_rad_Knutj, enumDataTyper.eflyttal, "Ram_Stang_Rad##_Knutj"),
            New typeInParDef(enumInPar.eRam_Stang_rad_Knutk, enumDataTyper.eflyttal, "Ram_Stang_Rad##_Knutk"),
            New typeInParDef(enumInPar.eRam_Stang_rad_Typ, enumDataTyper.estrang, "Ram_Stang_Rad##_Typ"),
            New typeInParDef(enumInPar.eRam_Stang_rad_Typ_MaterialId, enumDataTyper.eheltal, "Ram_Stang_Rad##_Typ_MaterialId"),
            New typeInParDef(enumInPar.eSkiva_ArmTyp, enumDataTyper.estrang, "Skiva_ArmTyp"),
            New typeInParDef(enumInPar.eSkiva_PlattaTypUk, enumDataTyper.estrang, "Skiva_PlattaTypUk"),
            New typeInParDef(enumInPar.eSkiva_Randvillkor, enumDataTyper.estrang, "Skiva_Randvillkor"),
            New typeInParDef(enumInPar.eSnittkraft_antal, enumDataTyper.eheltal, "Snittkraft_antal"),
            New typeInParDef(enumInPar.eSnittkraft_Brott_rad_Shd, enumDataTyper.eflyttal, "Snittkraft_Brott_Rad##_Shd"),
            New typeInParDef(enumInPar.eSnittkraft_Brott_rad_sMd, enumDataTyper.eflyttal, "Snittkraft_Brott_Rad##_sMd"),
            New typeInParDef(enumInPar.eSnittkraft_Brott_rad_Smdmax, enumDataTyper.eflyttal, "Snittkraft_Brott_Rad##_Smdmax"),
            New typeInParDef(enumInPar.eSnittkraft_Brott_rad_Smdy, enumDataTyper.eflyttal, "Snittkraft_Brott_Rad##_Smdy"),
            New typeInParDef(enumInPar.eSnittkraft_Brott_rad_Smdz, enumDataTyper.eflyttal, "Snittkraft_Brott_Rad##_Smdz"),
            New typeInParDef(enumInPar.eSnittkraft_Brott_rad_sNd, enumDataTyper.eflyttal, "Snittkraft_Brott_Rad##_sNd"),
            New typeInParDef(enumInPar.eSnittkraft_Brott_rad_Svd, enumDataTyper.eflyttal, "Snittkraft_Brott_Rad##_Svd"),
            New typeInParDef(enumInPar.eSnittkraft_bruks_rad_sMd, enumDataTyper.eflyttal, "Snittkraft_bruks_Rad##_sMd"),
            New typeInParDef(enumInPar.eSnittkraft_bruks_rad_Smdy, enumDataTyper.eflyttal, "Snittkraft_bruks_Rad##_Smdy"),
            New typeInParDef(enumInPar.eSnittkraft_bruks_rad_Smdz, enumDataTyper.eflyttal, "Snittkraft_bruks_Rad##_Smdz"),
            New typeInParDef(enumInPar.eSnittkraft_Bruks_rad_SNd, enumDataTyper.eflyttal, "Snittkraft_Bruks_Rad##_SNd"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_CyclicBend_Idx_MEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_CyclicBend_Idx###_MEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_CyclicBend_Idx_MEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_CyclicBend_Idx###_MEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_CyclicBend_Idx_NEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_CyclicBend_Idx###_NEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_CyclicBend_Idx_NEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_CyclicBend_Idx###_NEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_CyclicBend_Idx_VEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_CyclicBend_Idx###_VEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_CyclicBend_Idx_VEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_CyclicBend_Idx###_VEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_CyclicShear_Idx_MEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_CyclicShear_Idx###_MEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_CyclicShear_Idx_MEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_CyclicShear_Idx###_MEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_CyclicShear_Idx_NEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_CyclicShear_Idx###_NEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_CyclicShear_Idx_NEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_CyclicShear_Idx###_NEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_CyclicShear_Idx_VEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_CyclicShear_Idx###_VEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_CyclicShear_Idx_VEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_CyclicShear_Idx###_VEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_PermBend_Idx_MEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_PermBend_Idx###_MEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_PermBend_Idx_MEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_PermBend_Idx###_MEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_PermBend_Idx_NEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_PermBend_Idx###_NEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_PermBend_Idx_NEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_PermBend_Idx###_NEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_PermBend_Idx_VEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_PermBend_Idx###_VEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_PermBend_Idx_VEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_PermBend_Idx###_VEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_PermShear_Idx_MEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_PermShear_Idx###_MEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_PermShear_Idx_MEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_PermShear_Idx###_MEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_PermShear_Idx_NEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_PermShear_Idx###_NEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_PermShear_Idx_NEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_PermShear_Idx###_NEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_PermShear_Idx_VEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_PermShear_Idx###_VEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_PermShear_Idx_VEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_PermShear_Idx###_VEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_VarBend_Idx_MEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_VarBend_Idx###_MEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_VarBend_Idx_MEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_VarBend_Idx###_MEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_VarBend_Idx_NEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_VarBend_Idx###_NEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_VarBend_Idx_NEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_VarBend_Idx###_NEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_VarBend_Idx_VEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_VarBend_Idx###_VEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_VarBend_Idx_VEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_VarBend_Idx###_VEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_VarShear_Idx_MEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_VarShear_Idx###_MEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_VarShear_Idx_MEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_VarShear_Idx###_MEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_VarShear_Idx_NEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_VarShear_Idx###_NEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_VarShear_Idx_NEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_VarShear_Idx###_NEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_VarShear_Idx_VEd_OK, enumDataTyper.eflyttal, "Snittkraft_Fat_VarShear_Idx###_VEd_OK"),
            New typeInParDef(enumInPar.eSnittkraft_Fat_VarShear_Idx_VEd_UK, enumDataTyper.eflyttal, "Snittkraft_Fat_VarShear_Idx###_VEd_UK"),
            New typeInParDef(enumInPar.eSnittkraft_Idx_Nexc, enumDataTyper.eflyttal, "Snittkraft_Idx###_Nexc"),
            New typeInParDef(enumInPar.eSnittkraft_Olycks_rad_SMd, enumDataTyper.eflyttal, "Snittkraft_Olycks_Rad##_SMd"),
            New typeInParDef(enumInPar.eSnittkraft_Olycks_rad_SNd, enumDataTyper.eflyttal, "Snittkraft_Olycks_Rad##_SNd"),
            New typeInParDef(enumInPar.eSnittkraft_rad_Nexc, enumDataTyper.eflyttal, "Snittkraft_Rad##_Nexc"),
            New typeInParDef(enumInPar.eSnittkraft_Reduktion_Stod_rad_Md, enumDataTyper.estrang, "Snittkraft_Reduktion_Stod_Rad##_Md"),
            New typeInParDef(enumInPar.eSnittkraft_Reduktion_Stod_rad_UpplBredd, enumDataTyper.eflyttal, "Snittkraft_Reduktion_Stod_Rad##_UpplBredd"),
            New typeInParDef(enumInPar.eSnittkraft_Reduktion_Stod_rad_Vd, enumDataTyper.estrang, "Snittkraft_Reduktion_Stod_Rad##_Vd"),
            New typeInParDef(enumInPar.eSnittkraft_SLS_K_Idx_Med_Ok, enumDataTyper.eflyttal, "Snittkraft_SLS_K_Idx###_Med_Ok"),
            New typeInParDef(enumInPar.eSnittkraft_SLS_K_Idx_MEd_Uk, enumDataTyper.eflyttal, "Snittkraft_SLS_K_Idx###_MEd_Uk"),
            New typeInParDef(enumInPar.eSnittkraft_SLS_K_Idx_NEd_Ok, enumDataTyper.eflyttal, "Snittkraft_SLS_K_Idx###_NEd_Ok"),
            New typeInParDef(enumInPar.eSnittkraft_SLS_K_Idx_NEd_Uk, enumDataTyper.eflyttal, "Snittkraft_SLS_K_Idx###_NEd_Uk"),
            New typeInParDef(enumInPar.eSnittkraft_SLS_K_Idx_VEd_Ok, enumDataTyper.eflyttal, "Snittkraft_SLS_K_Idx###_VEd_Ok"),
            New typeInParDef(enumInPar.eSnittkraft_SLS_K_Idx_VEd_Uk, enumDataTyper.eflyttal, "Snittkraft_SLS_K_Idx###_VEd_Uk"),
            New typeInParDef(enumInPar.eSnittkraft_SLS_QP_Idx_MEd_Ok, enumDataTyper.eflyttal, "Snittkraft_SLS_QP_Idx###_MEd_Ok"),
            New typeInParDef(enumInPar.eSnittkraft_SLS_QP_Idx_MEd_Uk, enumDataTyper.eflyttal, "Snittkraft_SLS_QP_Idx###_MEd_Uk"),
            New typeInParDef(enumInPar.eSnittkraft_SLS_QP_Idx_NEd_Ok, enumDataTyper.eflyttal, "Snittkraft_SLS_QP_Idx###_NEd_Ok"),
            New typeInParDef(enumInPar.eSnittkraft_SLS_QP_Idx_NEd_Uk, enumDataTyper.eflyttal, "Snittkraft_SLS_QP_Idx###_NEd_Uk"),
            New typeInParDef(enumInPar.eSnittkraft_SLS_QP_Idx_VEd_ok, enumDataTyper.eflyttal, "Snittkraft_SLS_QP_Idx###_VEd_ok"),
            New typeInParDef(enumInPar.eSnittkraft_SLS_QP_Idx_VEd_Uk, enumDataTyper.eflyttal, "Snittkraft_SLS_QP_Idx###_VEd_Uk"),
            New typeInParDef(enumInPar.eSnittkraft_ULS_Idx_MEd, enumDataTyper.eflyttal, "Snittkraft_ULS_Idx###_MEd"),
            New typeInParDef(enumInPar.eSnittkraft_ULS_Idx_Med_Ok, enumDataTyper.eflyttal, "Snittkraft_ULS_Idx###_Med_Ok"),
            New typeInParDef(enumInPar.eSnittkraft_ULS_Idx_Med_Uk, enumDataTyper.eflyttal, "Snittkraft_ULS_Idx###_Med_Uk"),
            New typeInParDef(enumInPar.eSnittkraft_ULS_Idx_NEd, enumDataTyper.eflyttal, "Snittkraft_ULS_Idx###_NEd"),
            New typeInParDef(enumInPar.eSnittkraft_ULS_Idx_Ned_Ok, enumDataTyper.eflyttal, "Snittkraft_ULS_Idx###_Ned_Ok"),
            New typeInParDef(enumInPar.eSnittkraft_ULS_Idx_Ned_Uk, enumDataTyper.eflyttal, "Snittkraft_ULS_Idx###_Ned_Uk"),
            New typeInParDef(enumInPar.eSnittkraft_ULS_Idx_VEd, enumDataTyper.eflyttal, "Snittkraft_ULS_Idx###_VEd"),
            New typeInParDef(enumInPar.eSnittkraft_ULS_Idx_Ved_Ok, enumDataTyper.eflyttal, "Snittkraft_ULS_Idx###_Ved_Ok"),
            New typeInParDef(enumInPar.eSnittkraft_ULS_Idx_Ved_Uk, enumDataTyper.eflyttal, "Snittkraft_ULS_Idx###_Ved_Uk"),
            New typeInParDef(enumInPar.eSnittkraft_xdim_rad, enumDataTyper.eflyttal, "Snittkraft_xdim_Rad##"),
            New typeInParDef(enumInPar.eSS137010_Exponeringsklass, enumDataTyper.estrang, "SS137010_Exponeringsklass"),
            New typeInParDef(enumInPar.eSS137010_Korrosionskanslig, enumDataTyper.estrang, "SS137010_Korrosionskanslig"),
            New typeInParDef(enumInPar.eSS137010_Livslangsklass, enumDataTyper.estrang, "SS137010_Livslangsklass"),
            New typeInParDef(enumInPar.eSS137010_vctekv, enumDataTyper.eflyttal, "SS137010_vctekv"),
            New typeInParDef(enumInPar.eTravers_Start, enumDataTyper.eflyttal, "Travers_Start"),
            New typeInParDef(enumInPar.eTravers_Step, enumDataTyper.eflyttal, "Travers_Step"),
            New typeInParDef(enumInPar.eTravers_Stop, enumDataTyper.eflyttal, "Travers_Stop"),
            New typeInParDef(enumInPar.eTvarsnitt_antal, enumDataTyper.eheltal, "Tvarsnitt_antal"),
            New typeInParDef(enumInPar.eTvarsnitt_Idx_bw, enumDataTyper.eflyttal, "Tvarsnitt_Idx###_bw"),
            New typeInParDef(enumInPar.eTvarsnitt_Idx_hok, enumDataTyper.eflyttal, "Tvarsnitt_Idx###_hok"),
            New typeInParDef(enumInPar.eTvarsnitt_Idx_huk, enumDataTyper.eflyttal, "Tvarsnitt_Idx###_huk"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_area, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_area"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_bfok, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_bfok"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_bfuk, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_bfuk"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_bw, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_bw"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_bx, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_bx"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_by, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_by"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_emodul, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_emodul"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_gmodul, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_gmodul"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_Grupp, enumDataTyper.estrang, "Tvarsnitt_Rad##_Grupp"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_h, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_h"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_Insp, enumDataTyper.estrang, "Tvarsnitt_Rad##_Insp"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_Ix, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_Ix"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_Kcr, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_Kcr"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_Kv, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_Kv"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_Lengd, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_Lengd"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_Lfri, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_Lfri"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_Lkx, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_Lkx"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_Lky, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_Lky"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_Lv_Ok, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_Lv_Ok"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_lv_Uk, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_lv_Uk"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_Material, enumDataTyper.eheltal, "Tvarsnitt_Rad##_Material"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_tfok, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_tfok"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_tfuk, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_tfuk"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_tsok, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_tsok"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_tsuk, enumDataTyper.eflyttal, "Tvarsnitt_Rad##_tsuk"),
            New typeInParDef(enumInPar.eTvarsnitt_rad_Typ, enumDataTyper.eheltal, "Tvarsnitt_Rad##_Typ"),
            New typeInParDef(enumInPar.eTvarsnitt_Stal_rad_Antal, enumDataTyper.eheltal, "Tvarsnitt_Stal_Rad##_Antal"),
            New typeInParDef(enumInPar.eTvarsnitt_Stal_rad_BuckForh, enumDataTyper.estrang, "Tvarsnitt_Stal_Rad##_BuckForh"),
            New typeInParDef(enumInPar.eTvarsnitt_Stal_rad_Kvalite, enumDataTyper.estrang, "Tvarsnitt_Stal_Rad##_Kvalite"),
            New typeInParDef(enumInPar.eTvarsnitt_Stal_rad_Profil_id, enumDataTyper.eheltal, "Tvarsnitt_Stal_Rad##_Profil_id"),
            New typeInParDef(enumInPar.eTvarsnitt_Stal_rad_Profil_text, enumDataTyper.estrang, "Tvarsnitt_Stal_Rad##_Profil_text"),
            New typeInParDef(enumInPar.eTvarsnitt_Stal_rad_Profil_Typ, enumDataTyper.estrang, "Tvarsnitt_Stal_Rad##_Profil_Typ"),
            New typeInParDef(enumInPar.eTvarsnitt_Stal_rad_Rot90, enumDataTyper.estrang, "Tvarsnitt_Stal_Rad##_Rot90"),
            New typeInParDef(enumInPar.eTvarsnitt_Stal_rad_Stagad_Kontinuerligt, enumDataTyper.estrang, "Tvarsnitt_Stal_Rad##_Stagad_Kontinuerligt"),
            New typeInParDef(enumInPar.eTvarsnitt_Stal_rad_Stagad_Veka, enumDataTyper.estrang, "Tvarsnitt_Stal_Rad##_Stagad_Veka"),
            New typeInParDef(enumInPar.eTvarsnitt_Tra_rad_Bredd, enumDataTyper.eflyttal, "Tvarsnitt_Tra_Rad##_Bredd"),
            New typeInParDef(enumInPar.eTvarsnitt_Tra_rad_Hojd, enumDataTyper.eflyttal, "Tvarsnitt_Tra_Rad##_Hojd"),
            New typeInParDef(enumInPar.eTvarsnitt_Tra_rad_Klimatklass, enumDataTyper.eheltal, "Tvarsnitt_Tra_Rad##_Klimatklass"),
            New typeInParDef(enumInPar.eTvarsnitt_Tra_rad_Material, enumDataTyper.estrang, "Tvarsnitt_Tra_Rad##_Material"),
            New typeInParDef(enumInPar.eTvarsnitt_Tra_rad_SamvMedSpanskiva, enumDataTyper.estrang, "Tvarsnitt_Tra_Rad##_SamvMedSpanskiva"),
            New typeInParDef(enumInPar.eTvarsnitt_Tra_rad_StyvhetVinkelrat, enumDataTyper.eflyttal, "Tvarsnitt_Tra_Rad##_StyvhetVinkelrat"),
            New typeInParDef(enumInPar.eSnittkraft_rad_h, enumDataTyper.eflyttal, "Snittkraft_Rad##_h"),
            New typeInParDef(enumInPar.eLast_Stang_Kraft_Antal, enumDataTyper.eheltal, "Last_Stang_Kraft_Antal"),
            New typeInParDef(enumInPar.eLast_Stang_Kraft_rad_Lastnr, enumDataTyper.eheltal, "Last_Stang_Kraft_Rad##_Lastnr"),
            New typeInParDef(enumInPar.eLast_Stang_Kraft_rad_Typ, enumDataTyper.eheltal, "Last_Stang_Kraft_Rad##_Typ"),
            New typeInParDef(enumInPar.eLast_Stang_Kraft_rad_Riktn, enumDataTyper.estrang, "Last_Stang_Kraft_Rad##_Riktn"),
            New typeInParDef(enumInPar.eLast_Stang_Kraft_rad_Vanster, enumDataTyper.eflyttal, "Last_Stang_Kraft_Rad##_Vanster"),
            New typeInParDef(enumInPar.eLast_Stang_Kraft_rad_Hoger, enumDataTyper.eflyttal, "Last_Stang_Kraft_Rad##_Hoger"),
            New typeInParDef(enumInPar.eLast_Stang_Kraft_rad_Start, enumDataTyper.eflyttal, "Last_Stang_Kraft_Rad##_Start"),
            New typeInParDef(enumInPar.eLast_Stang_Kraft_rad_Utbredning, enumDataTyper.eflyttal, "Last_Stang_Kraft_Rad##_Utbredning"),
            New typeInParDef(enumInPar.eLast_Stang_Kraft_rad_Stanger, enumDataTyper.estrang, "Last_Stang_Kraft_Rad##_Stanger"),
            New typeInParDef(enumInPar.eBalk_Delning_Bjalklag, enumDataTyper.eflyttal, "Balk_Delning_Bjalklag"),
            New typeInParDef(enumInPar.eLast_Egenvikt_Vikt_Bjalklag, enumDataTyper.eflyttal, "Last_Egenvikt_Vikt_Bjalklag"),
            New typeInParDef(enumInPar.eLast_Nyttig_Bjalklag, enumDataTyper.eflyttal, "Last_Nyttig_Bjalklag"),
            New typeInParDef(enumInPar.eLast_Installation, enumDataTyper.eflyttal, "Last_Installation"),
            New typeInParDef(enumInPar.eLast_Installation_Punktlast, enumDataTyper.eflyttal, "Last_Installation_Punktlast"),
            New typeInParDef(enumInPar.eTak_Typ, enumDataTyper.eheltal, "Tak_Typ"),
            New typeInParDef(enumInPar.eLast_Tak_Snoficka_Finns, enumDataTyper.estrang, "Last_Tak_Snoficka_Finns"),
            New typeInParDef(enumInPar.eLast_Tak_Snoficka_Hojd, enumDataTyper.eflyttal, "Last_Tak_Snoficka_Hojd"),
            New typeInParDef(enumInPar.eLast_Tak_Snoficka_Start, enumDataTyper.eflyttal, "Last_Tak_Snoficka_Start"),
            New typeInParDef(enumInPar.eLast_Tak_Snoficka_Mothall, enumDataTyper.estrang, "Last_Tak_Snoficka_Mothall"),
            New typeInParDef(enumInPar.eLast_Tak_Snoficka_Utbredd, enumDataTyper.eflyttal, "Last_Tak_Snoficka_Utbredd"),
            New typeInParDef(enumInPar.eHogBalk_z, enumDataTyper.eflyttal, "HogBalk_z"),
            New typeInParDef(enumInPar.eHogBalk_L1, enumDataTyper.eflyttal, "HogBalk_L1"),
            New typeInParDef(enumInPar.eHogBalk_Nod_rad_a1, enumDataTyper.eflyttal, "HogBalk_Nod_Rad##_a1"),
            New typeInParDef(enumInPar.eHogBalk_Nod_rad_a2, enumDataTyper.eflyttal, "HogBalk_Nod_Rad##_a2"),
            New typeInParDef(enumInPar.eHogBalk_Nod_rad_a3, enumDataTyper.eflyttal, "HogBalk_Nod_Rad##_a3"),
            New typeInParDef(enumInPar.eHogBalk_Nod_rad_u, enumDataTyper.eflyttal, "HogBalk_Nod_Rad##_u"),
            New typeInParDef(enumInPar.eHogBalk_Nod_rad_Last, enumDataTyper.eflyttal, "HogBalk_Nod_Rad##_Last"),
            New typeInParDef(enumInPar.eHogBalk_Nod_rad_Berakna, enumDataTyper.estrang, "HogBalk_Nod_Rad##_Berakna"),
            New typeInParDef(enumInPar.eBalk_Lasttyp, enumDataTyper.eheltal, "Balk_Lasttyp"),
            New typeInParDef(enumInPar.eLast_Egenvikt_Balk_Bjalklag, enumDataTyper.eflyttal, "Last_Egenvikt_Balk_Bjalklag"),
            New typeInParDef(enumInPar.eLast_Nyttig_Bunden_Bjalklag, enumDataTyper.eflyttal, "Last_Nyttig_Bunden_Bjalklag"),
            New typeInParDef(enumInPar.ePelare_Langd, enumDataTyper.eflyttal, "Pelare_Langd"),
            New typeInParDef(enumInPar.ePelare_Langd_Langsida, enumDataTyper.eflyttal, "Pelare_Langd_Langsida"),
            New typeInParDef(enumInPar.ePelare_Delning_x, enumDataTyper.eflyttal, "Pelare_Delning_x"),
            New typeInParDef(enumInPar.ePelare_Delning_y, enumDataTyper.eflyttal, "Pelare_Delning_y"),
            New typeInParDef(enumInPar.ePelare_Halltyp, enumDataTyper.estrang, "Pelare_Halltyp"),
            New typeInParDef(enumInPar.ePelare_Taklutning, enumDataTyper.eheltal, "Pelare_Taklutning"),
            New typeInParDef(enumInPar.ePelare_Stagn_Tak_bx, enumDataTyper.eflyttal, "Pelare_Stagn_Tak_bx"),
            New typeInParDef(enumInPar.ePelare_Stagn_Tak_by, enumDataTyper.eflyttal, "Pelare_Stagn_Tak_by"),
            New typeInParDef(enumInPar.ePelare_Bjalklagslaster, enumDataTyper.estrang, "Pelare_Bjalklagslaster"),
            New typeInParDef(enumInPar.eLast_Projektunik_rad_Kol, enumDataTyper.eflyttal, "Last_Projektunik_Rad##_Kol##")}
    End Function
#End Region

End Class
