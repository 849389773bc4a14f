' Holds a list of loads, each made of a stage chosen from three alternatives and five
' range-checked values, kept row by row in storage reached through FLAST. Save and Load copy
' between the editable values and a numbered row. SetEof writes a zero row after the last one, so
' Reset followed by repeated eof walks the list. The list is filled from cyraDex.InputParam or
' from a CSV file and written back to cyraDex by SetIndataParam.
Option Strict Off
Option Explicit On
Public Class clsLaster

  Public Lasttyp As New clsAlternativLista
  Public Spxd As New clsFlyttal
  Public Spyd As New clsFlyttal
  Public Spzd As New clsFlyttal
  Public Smxd As New clsFlyttal
  Public Smyd As New clsFlyttal

  ''' <summary>
  ''' Scratch copies passed to FLAST. Save fills them before the call and Load reads them after it.
  ''' </summary>
  Private iLsttyp As Short
  Private fSpxd As Single
  Private fSpyd As Single
  Private fSpzd As Single
  Private fSmxd As Single
  Private fSmyd As Single

  ' Antal laster
  Private m_Antal As Int16
  Private bAntalModifierad As Boolean

  ' Aktuell rad
  Private m_Rad As Int16

  Private Sub Class_Initialize_Renamed()

    Lasttyp.MaxAntal = 3
    Lasttyp.AddItem = "Brottstadie"
    Lasttyp.AddItem = "Bruksstadie"
    Lasttyp.AddItem = "Sättning"

    Spxd.MinTal = -99999.9
    Spxd.MaxTal = 99999.9
    Spxd.FormatTal = "######0.0"
    ' Spxd starts at 100, so a fresh row is not mistaken for the end marker, which eof detects as
    ' Spxd 0.
    Spxd.num = 100

    Spyd.MinTal = -99999.9
    Spyd.MaxTal = 99999.9
    Spyd.FormatTal = "######0.0"
    Spyd.num = 100

    Spzd.MinTal = -99999.9
    Spzd.MaxTal = 99999.9
    Spzd.FormatTal = "######0.0"
    Spzd.num = 100

    Smxd.MinTal = -99999.9
    Smxd.MaxTal = 99999.9
    Smxd.FormatTal = "######0.0"

    Smyd.MinTal = -99999.9
    Smyd.MaxTal = 99999.9
    Smyd.FormatTal = "######0.0"

    m_Antal = 0

    Modifierad()

  End Sub

  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub

  Public Property Antal() As Short
    Get

      Antal = m_Antal

    End Get
    Set(ByVal Value As Short)

      If Value <> m_Antal Then bAntalModifierad = True
      m_Antal = Value

    End Set
  End Property

  Public Sub SetIndataParam()

    Dim iLastnr As Integer
    For iLastnr = 0 To m_Antal - 1
      Call Me.Load(CShort(iLastnr))
      ' Each row is loaded into the editable values before it is written under its zero-based
      ' index. The count is written after the rows.
      Call cyraDex.InputParam.SetIndataParamInteger(enumInPar.eLast_Kraft_rad_Stadie, Me.Lasttyp.Index, iLastnr, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_rad_Spxd, Me.Spxd.num, iLastnr, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_rad_Spyd, Me.Spyd.num, iLastnr, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_rad_Spzd, Me.Spzd.num, iLastnr, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_rad_Smxd, Me.Smxd.num, iLastnr, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_rad_Smyd, Me.Smyd.num, iLastnr, 0)
    Next

    Call cyraDex.InputParam.SetIndataParamInteger(enumInPar.eSnittkraft_antal, Me.m_Antal, 0, 0)

  End Sub

  Public Sub GetIndataParam()

    m_Antal = CShort(cyraDex.InputParam.GetIndataParamInteger(enumInPar.eSnittkraft_antal, 0, 0))

    Dim iLastnr As Integer
    For iLastnr = 0 To m_Antal - 1
      Me.Lasttyp.Index = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Kraft_rad_Stadie, iLastnr, 0)
      Me.Spxd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_rad_Spxd, iLastnr, 0)
      Me.Spyd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_rad_Spyd, iLastnr, 0)
      Me.Spzd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_rad_Spzd, iLastnr, 0)
      Me.Smxd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_rad_Smxd, iLastnr, 0)
      Me.Smyd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_rad_Smyd, iLastnr, 0)

      Call Me.Save(CShort(iLastnr))

    Next

    ' Writes the zero row after the last one read, so eof stops there.
    Call SetEof()

    ' Save marks the list changed on every row. This call clears that, so freshly read data counts
    ' as unchanged.
    Call Modifierad()

  End Sub

  Public Function Modifierad() As Boolean

    ' Or evaluates every field. Lasttyp is checked through bAntalModifierad, set by Save and by a
    ' new count.
    Modifierad = Spxd.Modifierad() Or Spyd.Modifierad() Or Spzd.Modifierad() Or Smxd.Modifierad() Or Smyd.Modifierad() Or bAntalModifierad
    bAntalModifierad = False

  End Function

  Public Function Modifierad_SetIndataParam() As Boolean

    Modifierad_SetIndataParam = Modifierad()

    If Modifierad_SetIndataParam Then
      SetIndataParam()
    End If

  End Function

  ''' <summary>
  ''' Rows are zero-based here and one-based for FLAST. A real row passes 1 as the second argument,
  ''' where SetEof passes 0.
  ''' </summary>
  Public Sub Save(ByVal iLastNr As Short)

    iLsttyp = CShort(Lasttyp.Index)
    bAntalModifierad = True
    fSpxd = Spxd.num
    fSpyd = Spyd.num
    fSpzd = Spzd.num
    fSmxd = Smxd.num
    fSmyd = Smyd.num

    '--------------------------------------------------------------------------
    ' Sparar informationen till rutinen Save
    '   iLastNr - inläsningordningsnummer
    '--------------------------------------------------------------------------

    Call FLAST(iLastNr + 1, 1, iLsttyp, fSpxd, fSpyd, fSpzd, fSmxd, fSmyd, "SAVE")

  End Sub

  Public Sub Load(ByVal iLastNr As Short)

    '--------------------------------------------------------------------------
    ' Läser informationen från rutinen load
    '   iLastNr - LastNummer
    '--------------------------------------------------------------------------
    Call FLAST(iLastNr + 1, 1, iLsttyp, fSpxd, fSpyd, fSpzd, fSmxd, fSmyd, "LOAD")

    Lasttyp.Index = iLsttyp
    Spxd.num = fSpxd
    Spyd.num = fSpyd
    Spzd.num = fSpzd
    Smxd.num = fSmxd
    Smyd.num = fSmyd

  End Sub

  Public Sub Reset()
    m_Rad = -1
  End Sub

  ''' <summary>
  ''' Advances the cursor, loads that row into the editable values and stops at the first row whose
  ''' Spxd is 0, such as the one SetEof writes.
  ''' </summary>
  Public Function eof() As Boolean

    m_Rad += 1

    Call Me.Load(m_Rad)

    ' Är det kriteriet som gäller
    eof = Me.fSpxd = 0

  End Function

  Public Sub SetEof()

    ' The row after the last is stored with zeros and the eBrottgrans type. It is Antal + 1
    ' because FLAST rows start at 1, so with three loads it lands on row 4.
    Call FLAST(Antal + 1, 0, enumLastId.eBrottgrans, 0, 0, 0, 0, 0, "SAVE")

  End Sub

  ''' <summary>
  ''' Column positions in the CSV table: eSpxd to eSmyd are 1 to 5, matching the ColName calls, and
  ''' eLasttyp is column 0.
  ''' </summary>
  Private Enum enumGetValuesFromCsvFile
    eLasttyp
    eSpxd
    eSpyd
    eSpzd
    eSmxd
    eSmyd
  End Enum

  Public Sub GetValuesFromCsvFile(ByVal szFilePath As String)

    Dim objFileXMLBuffert As New clsFileXMLBuffert
    Dim objTblKraftData As New clsReadCsvValues

    Dim szBuffRad As String = ""

    ' Six columns are declared but only 1 to 5 get names. Lasttyp is not read from the file, so
    ' every imported row keeps the stage currently selected.
    objTblKraftData.Cols = 6
    objTblKraftData.Col = 1
    objTblKraftData.ColName = "Spxd"
    objTblKraftData.Col = 2
    objTblKraftData.ColName = "Spyd"
    objTblKraftData.Col = 3
    objTblKraftData.ColName = "Spzd"
    objTblKraftData.Col = 4
    objTblKraftData.ColName = "Smxd"
    objTblKraftData.Col = 5
    objTblKraftData.ColName = "Smyd"

    objFileXMLBuffert.FilePath = szFilePath
    objFileXMLBuffert.ReadFile()

    objFileXMLBuffert.Reset()

    ' A value of -1 means the header has not been read yet. The first row goes to Init and sets
    ' the count to 0. An empty file gets the count 0 after the loop.
    Me.m_Antal = -1

    Do While (objFileXMLBuffert.GetRow(szBuffRad))

      ' Trailing blanks are dropped before the line is split into values.
      szBuffRad = RTrim(szBuffRad)

      If Me.m_Antal = -1 Then
        objTblKraftData.Init(szBuffRad)
        Me.m_Antal = 0
      Else

        objTblKraftData.ValuesFormCsvString(szBuffRad)

        ' Values are handed to clsFlyttal as text. A header and three data rows give rows 0 to 2
        ' and a count of 3.
        Me.Spxd.txt = objTblKraftData.GetColValue(enumGetValuesFromCsvFile.eSpxd)
        Me.Spyd.txt = objTblKraftData.GetColValue(enumGetValuesFromCsvFile.eSpyd)
        Me.Spzd.txt = objTblKraftData.GetColValue(enumGetValuesFromCsvFile.eSpzd)
        Me.Smxd.txt = objTblKraftData.GetColValue(enumGetValuesFromCsvFile.eSmxd)
        Me.Smyd.txt = objTblKraftData.GetColValue(enumGetValuesFromCsvFile.eSmyd)
        ' m_Antal is set directly rather than through Antal, but Save raises the change flag
        ' anyway.
        Me.Save(Me.m_Antal)
        Me.m_Antal += 1
      End If

    Loop

    If Me.m_Antal = -1 Then
      Me.m_Antal = 0
    End If

    Call SetEof()

  End Sub

End Class
