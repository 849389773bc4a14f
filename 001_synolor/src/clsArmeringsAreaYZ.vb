''' <summary>
''' Holds a list of extra reinforcement bars, each with a y and a z coordinate and a diameter, and
''' moves that list between the input-parameter store, a CSV file and a printed result table. The
''' public fields ykrd, zkrd and diam act as a one-row cursor. Save copies them into slot nr+1 of a
''' static buffer inside ArmeringsAreaYZ_, and Load copies a slot back. Because that buffer is a
''' Static local in an instance method, each object has its own copy. The fill paths shown end with
''' eof, which writes an all-zero row after the last bar, and ResArmeringsAreaYZ stops printing at
''' the first diameter of 0.001 or less.
''' </summary>
Public Class clsArmeringsAreaYZ
    Public ykrd As New clsFlyttal
    Public zkrd As New clsFlyttal
    Public diam As New clsFlyttal

    ''' <summary>
    ''' GetValuesFromCsvFile keeps this at -1 until it has read the header row. An empty file
    ''' therefore leaves -1, and eof then puts its terminator in slot 1.
    ''' </summary>
    Private m_Antal As Short 'Antal lager (0 då ingen data, -1 då ingen data inmatad)
    Private bAntalModifierad As Boolean

    Enum enumArmeringsAreaYZ
        eykrd
        ezkrd
        ediam
    End Enum

    Private Sub Class_Initialize_Renamed()

        'Min/max värde yttryck
        ykrd.MinTal = -9999.9
        ykrd.MaxTal = 9999.9
        ykrd.FormatTal = "##0.0"

        'Min/max värde yttryck
        zkrd.MinTal = -9999.9
        zkrd.MaxTal = 9999.9
        zkrd.FormatTal = "##0.0"

        'Min/max värde yttryck
        diam.MinTal = 0.001
        ' The range 0.001 to 0.099 prints as 1 to 99, because ResArmeringsAreaYZ multiplies each
        ' value by 1000. The default 16/1000 prints as 16.
        diam.MaxTal = 0.099
        diam.FormatTal = "###.0"

        'Default värde diameter
        diam.num = 16 / 1000

        'Antal lager (0 då ingen data, -1 då ingen data inmatad)
        m_Antal = 0

        bAntalModifierad = True
        Modifierad()
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Public Property antal() As Short
        Get
            Return m_Antal
        End Get
        Set(ByVal Value As Short)
            m_Antal = Value
        End Set
    End Property


    Function Modifierad() As Boolean
        Return (ykrd.Modifierad() Or zkrd.Modifierad() Or diam.Modifierad() Or bAntalModifierad)
    End Function

    Sub GetIndataParam() 'IANPAR
        Dim nr As Short

        m_Antal = CShort(basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmeringsAreaYZ_antal, 0, 0))

        ' Rows are counted from 0 here but stored one slot higher by Save.
        For nr = 0 To m_Antal - 1
            ykrd.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmeringsAreaYZ_Idx_ykrd, nr, 0)
            zkrd.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmeringsAreaYZ_Idx_zkrd, nr, 0)
            diam.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmeringsAreaYZ_Idx_diam, nr, 0)

            Save(nr)
        Next nr
        eof()
        Modifierad()
    End Sub

    Sub SetIndataParam() 'IANPAR
        Dim nr As Short

        ' Each row is loaded into the cursor fields before it is written. After the loop those
        ' fields hold the last row, not what they held before.
        For nr = 0 To m_Antal - 1
            Load(nr)

            basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmeringsAreaYZ_Idx_ykrd, ykrd.num, nr, 0)
            basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmeringsAreaYZ_Idx_zkrd, zkrd.num, nr, 0)
            basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmeringsAreaYZ_Idx_diam, diam.num, nr, 0)
        Next nr

        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmeringsAreaYZ_antal, m_Antal, 0, 0)
    End Sub

    Public Sub Save(ByVal nr As Short)
        Dim ykrd_, zkrd_, diam_ As Single

        ykrd_ = ykrd.num
        zkrd_ = zkrd.num
        diam_ = diam.num

        ' Row 0 goes to slot 1. The buffer has slots up to 400, so an nr above 399 is out of
        ' range.
        ArmeringsAreaYZ_(nr + 1, ykrd_, zkrd_, diam_, "SAVE")
        bAntalModifierad = True
    End Sub

    Sub eof()
        ' A count of -1 means no data row was read. The terminator then goes to slot 1, the first
        ' slot any reader in this class looks at.
        If m_Antal = -1 Then
            'Läste ingen data (tom lista) krav!
            ArmeringsAreaYZ_(1, 0, 0, 0, "SAVE")
        Else
            ArmeringsAreaYZ_(m_Antal + 1, 0, 0, 0, "SAVE")
        End If
    End Sub

    Sub Load(ByVal nr As Short)
        Dim ykrd_, zkrd_, diam_ As Single

        ArmeringsAreaYZ_(nr + 1, ykrd_, zkrd_, diam_, "LOAD")
        ykrd.num = ykrd_
        zkrd.num = zkrd_
        diam.num = diam_
    End Sub

    Sub GetValuesFromCsvFile(ByVal szFilePath As String)
        Dim FileXml As New clsFileXMLBuffert
        Dim CsvValues As New clsReadCsvValues
        Dim szFileRow As String = ""
        CsvValues.Cols = 4
        CsvValues.Col = 0
        CsvValues.ColName = "ykrd"
        CsvValues.Col = 1
        CsvValues.ColName = "zkrd"
        CsvValues.Col = 2
        CsvValues.ColName = "diam"

        FileXml.FilePath = szFilePath
        FileXml.ReadFile()
        FileXml.Reset()
        m_Antal = -1
        While FileXml.GetRow(szFileRow)
            szFileRow = RTrim(szFileRow)
            ' The first row is the header. It goes to Init and moves m_Antal from -1 to 0, so data
            ' rows are then counted from 0.
            If m_Antal = -1 Then
                CsvValues.Init(szFileRow)
                m_Antal = 0
            Else
                CsvValues.ValuesFormCsvString(szFileRow)

                ykrd.txtmm = CsvValues.GetColValue(0)
                zkrd.txtmm = CsvValues.GetColValue(1)
                diam.txtmm = CsvValues.GetColValue(2)

                ' The row is saved before the count grows. For example, the third data row is
                ' saved with m_Antal at 2, lands in slot 3, and leaves m_Antal at 3.
                Save(m_Antal)
                m_Antal += 1
            End If
        End While
        'Spara EOF
        eof()
    End Sub


    ''' <summary>
    ''' Keeps two values per section and stage in its own static buffer, separate from the bar list.
    ''' lSnitt runs to 200, lStadie runs to 3, and the last index 1 or 2 picks fAsok or fAsuk. Any
    ''' other command leaves everything unchanged.
    ''' </summary>
    Sub ArmeringsArea2ax(ByRef lSnitt As Integer, ByRef lStadie As Integer, ByRef fAsok As Single, ByRef fAsuk As Single, ByRef szCOMND As String)
        Dim nstadia As Integer = 3
        Dim nsnitt As Integer = 2
        Const lStorlekSnitt As Integer = 200
        Static lLage(lStorlekSnitt, nstadia, nsnitt) As Single

        'Träladdar variabler från minnesbuffert
        If szCOMND = "SAVE" Then
            lLage(lSnitt, lStadie, 1) = fAsok
            lLage(lSnitt, lStadie, 2) = fAsuk
        ElseIf szCOMND = "LOAD" Then
            fAsok = lLage(lSnitt, lStadie, 1)
            fAsuk = lLage(lSnitt, lStadie, 2)
        End If
    End Sub

    ''' <summary>
    ''' Row 1 of fVariable is y, row 2 is z and row 3 is the diameter, and the columns are slots 0
    ''' to 400. LOAD returns zeros for any slot that was never saved.
    ''' </summary>
    Sub ArmeringsAreaYZ_(ByRef lLage As Integer, ByRef fYkrd As Single, ByRef fZkrd As Single, ByRef fFi As Single, ByRef szComnd As String)
        ' *** Deklaration av variabler ***
        Dim lstorlek As Integer = 400
        Static fVariable(3, lstorlek) As Single

        If szComnd = "LOAD" Then
            fYkrd = fVariable(1, lLage)
            fZkrd = fVariable(2, lLage)
            fFi = fVariable(3, lLage)
        ElseIf szComnd = "SAVE" Then
            fVariable(1, lLage) = fYkrd
            fVariable(2, lLage) = fZkrd
            fVariable(3, lLage) = fFi
        End If
    End Sub

    Sub ResArmeringsAreaYZ()
        Dim ykrd As Single
        Dim zkrd As Single
        Dim fi As Single
        Dim fac As Single
        Dim szRubrik() As String = {"Extra armering [mm]..................................@", "    y     z  fi    y     z  fi    y     z  fi    y     z  fi"}
        Const nRubrik As Integer = 0
        Dim bBerakningsRader As Boolean
        Dim lRowTCount As Integer
        Dim lSnitt As Integer
        Dim szOneLine As String
        Dim szPrintTxt As String


        ' Slot 1 is tested first, so no heading is printed when the list is empty or holds only
        ' the terminator.
        ArmeringsAreaYZ_(1, ykrd, zkrd, fi, "LOAD")
        If fi > 0.001 Then
            'Det finns extra armering
            bBerakningsRader = True
            fac = 1000
            lSnitt = 0
            lRowTCount = 0
            szOneLine = " "

            basCyraDex.cyraDex.Doc.AddRows(2)
            basCyraDex.cyraDex.Doc.AddText(szRubrik(nRubrik))
            szPrintTxt = Nothing

            basCyraDex.cyraDex.Doc.BeginTable(5)

            Do
                lSnitt = lSnitt + 1 'Nästa lastgrupp
                ArmeringsAreaYZ_(lSnitt, ykrd, zkrd, fi, "LOAD")
                If fi <= 0.001 Then
                    Exit Do
                End If

                If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
                    basCyraDex.cyraDex.Doc.AddRows(1)
                    basCyraDex.cyraDex.Doc.AddText(szRubrik(1 + nRubrik))
                    bBerakningsRader = False
                End If

                szPrintTxt = szPrintTxt + basCyraDex.cyraDex.Doc.Format_Flyttal(ykrd * fac, 6, 0) + basCyraDex.cyraDex.Doc.Format_Flyttal(zkrd * fac, 6, 0) + basCyraDex.cyraDex.Doc.Format_Flyttal(fi * fac, 3, 0)

                ' Four bars are packed into each printed line. lRowTCount runs from 0 to 3, and on
                ' the fourth bar the line is printed and the count reset. With 6 bars, one line of
                ' 4 is printed and lRowTCount ends at 2.
                If lRowTCount = 3 Then
                    lRowTCount = 0
                    basCyraDex.cyraDex.Doc.AddText(szPrintTxt)
                    szPrintTxt = Nothing
                Else
                    lRowTCount = lRowTCount + 1
                End If
            Loop
            ' Prints a partly filled last line. With a multiple of four bars the count is 0, and
            ' nothing is left to print.
            If lRowTCount Then basCyraDex.cyraDex.Doc.AddText(szPrintTxt)

            basCyraDex.cyraDex.Doc.EndTable()
        End If
    End Sub
End Class
