' Holds the input for a list of soil layers: nine range-checked values edited one layer at a time,
' with each layer kept as a numbered row in storage reached through FJORD. Save and Load copy
' between the editable values and a row through the private single fields. Add and Delete grow and
' shrink the list, and Reset followed by repeated eof walks the rows in order. SetIndataParam and
' getIndataParam move the whole list to and from cyraDex.InputParam, and Modifierad tells whether
' anything changed since it was last asked.
Option Strict Off
Option Explicit On
Public Class clsJord
  Public dz As New clsFlyttal
  Public Ck As New clsFlyttal
  Public Ymc As New clsFlyttal
  Public Fik As New clsFlyttal
  Public Ymfi As New clsFlyttal
  Public Ek As New clsFlyttal
  Public Yme As New clsFlyttal
  Public y As New clsFlyttal
  Public Ym As New clsFlyttal

  ''' <summary>
  ''' Scratch copies handed to FJORD. Save fills them before the call and Load copies them back
  ''' after it, so they hold whatever row was moved last.
  ''' </summary>
  Private fDz As Single
  Private fCk As Single
  Private fYmc As Single
  Private fFik As Single
  Private fYmfi As Single
  Private fEk As Single
  Private fYme As Single
  Private fY As Single
  Private fYm As Single

  Private m_Antal As Int16
  Private m_bAntalModifierad As Boolean


  ''' <summary>
  ''' Cursor for Reset and eof: -1 before the first eof, then the zero-based row loaded last.
  ''' </summary>
  Private m_Rad As Int16

  Private Sub Class_Initialize_Renamed()

    ' Each value gets its range, display format and, for most, a default. Ck, Fik and Ek get no
    ' default here.
    dz.MinTal = 0
    dz.MaxTal = 99.9
    dz.FormatTal = "###0.0"
    dz.num = 4

    Ck.MinTal = 0
    Ck.MaxTal = 999.9
    Ck.FormatTal = "##0.0"

    Ymc.MinTal = 1
    Ymc.MaxTal = 2
    Ymc.FormatTal = "0.0"
    Ymc.num = 1

    Fik.MinTal = 0
    Fik.MaxTal = 50
    Fik.FormatTal = "#0.0"

    Ymfi.MinTal = 1
    Ymfi.MaxTal = 2
    Ymfi.FormatTal = "0.0"
    Ymfi.num = 1

    Ek.MinTal = 0
    Ek.MaxTal = 99999.9
    Ek.FormatTal = "##0.0"

    Yme.MinTal = 1
    Yme.MaxTal = 2
    Yme.FormatTal = "0.0"
    Yme.num = 1

    y.MinTal = 5
    y.MaxTal = 30
    y.FormatTal = "#0.0"
    y.num = 18

    Ym.MinTal = 5
    Ym.MaxTal = 30
    Ym.FormatTal = "#0.0"
    Ym.num = 20

    m_Antal = 0

    ' The result is dropped; the call is made for what each Modifierad does when asked, including
    ' clearing the count flag.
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

      ' Only a real change raises the flag: setting 3 when the count is 3 raises nothing, while 3
      ' to 2 does.
      If Value <> m_Antal Then m_bAntalModifierad = True
      m_Antal = Value

    End Set
  End Property

  Public Sub SetIndataParam()
    ' The count goes out first. Each row is then loaded into the editable values, overwriting
    ' them, and its nine values are written under that zero-based row index.
    Call cyraDex.InputParam.SetIndataParamInteger(enumInPar.eGrund_platta_jord_Antal, m_Antal, 0, 0)

    Dim iJordnr As Int16
    For iJordnr = 0 To m_Antal - 1
      Call Me.Load(iJordnr)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_dz, Me.dz.num, iJordnr, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_ck, Me.Ck.num, iJordnr, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_ymc, Me.Ymc.num, iJordnr, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_fik, Me.Fik.num, iJordnr, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_ymfi, Me.Ymfi.num, iJordnr, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_ek, Me.Ek.num, iJordnr, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_yme, Me.Yme.num, iJordnr, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_y, Me.y.num, iJordnr, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_ym, Me.Ym.num, iJordnr, 0)
    Next
  End Sub

  ''' <summary>
  ''' Rows 0 to Antal-1 in row storage are overwritten from the store, and an empty row after them
  ''' ends the layer list there.
  ''' </summary>
  Public Sub getIndataParam()
    m_Antal = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eGrund_platta_jord_Antal, 0, 0)

    Dim iJordnr As Int16
    For iJordnr = 0 To m_Antal - 1
      Me.dz.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_dz, iJordnr, 0)
      Me.Ck.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_ck, iJordnr, 0)
      Me.Ymc.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_ymc, iJordnr, 0)
      Me.Fik.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_fik, iJordnr, 0)
      Me.Ymfi.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_ymfi, iJordnr, 0)
      Me.Ek.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_ek, iJordnr, 0)
      Me.Yme.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_yme, iJordnr, 0)
      Me.y.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_y, iJordnr, 0)
      Me.Ym.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_jord_rad_ym, iJordnr, 0)
      ' Each row read is saved to its own slot, so after the loop the editable values hold the
      ' last row read.
      Call Me.Save(iJordnr)
    Next
    Call FJORD(m_Antal + 1, 0, 0, 0, 0, 0, 0, 0, 0, 0, "SAVE")

  End Sub

  Public Function Modifierad() As Boolean

    ' Or, not OrElse, so every field's Modifierad runs even after one returns True. A layer added
    ' or removed counts as well.
    Modifierad = dz.Modifierad() Or Ck.Modifierad() Or Ymc.Modifierad() Or Fik.Modifierad() Or Ymfi.Modifierad() Or Ek.Modifierad() Or Yme.Modifierad() Or y.Modifierad() Or Ym.Modifierad() Or m_bAntalModifierad
    ' Clearing here means a count change is reported by one call only; a second call returns False
    ' for it unless the count changes again.
    m_bAntalModifierad = False

  End Function

  Public Function Modifierad_SetIndataParam() As Boolean

    Modifierad_SetIndataParam = Modifierad()

    If Modifierad_SetIndataParam Then SetIndataParam

  End Function

  Public Sub Add()
    ' The current editable values become the new last row: with Antal 2 they go to index 2, which
    ' is FJORD row 3, and Antal becomes 3.
    Call Save(m_Antal)
    m_Antal += 1
    m_bAntalModifierad = True
  End Sub

  ''' <summary>
  ''' Zero-based row numbers become one-based for FJORD, so row 0 is stored as row 1; Load and
  ''' Delete use the same offset.
  ''' </summary>
  Public Sub Save(ByVal iJordNr As Short)

    fDz = dz.num
    fCk = Ck.num
    fYmc = Ymc.num
    fFik = Fik.num
    fYmfi = Ymfi.num
    fEk = Ek.num
    fYme = Yme.num
    fY = y.num
    fYm = Ym.num

    '--------------------------------------------------------------------------
    '   Lägger in data i lagringsrutin SAVE 
    '--------------------------------------------------------------------------

    Call FJORD(iJordNr + 1, fDz, fCk, fYmc, fFik, fYmfi, fEk, fYme, fY, fYm, "SAVE")

  End Sub

  Public Sub Load(ByVal iJordNr As Short)

    '--------------------------------------------------------------------------        
    '   Läser från lagringsrutin LOAD
    '--------------------------------------------------------------------------

    Call FJORD(iJordNr + 1, fDz, fCk, fYmc, fFik, fYmfi, fEk, fYme, fY, fYm, "LOAD")

    dz.num = fDz
    Ck.num = fCk
    Ymc.num = fYmc
    Fik.num = fFik
    Ymfi.num = fYmfi
    Ek.num = fEk
    Yme.num = fYme
    y.num = fY
    Ym.num = fYm

  End Sub

  Public Sub Reset()
    m_Rad = -1
  End Sub

  ''' <summary>
  ''' Advances the cursor and loads that row, and a dz of 0 marks the end. With two layers and the
  ''' zero row after them, the first two calls after Reset return False and the third returns True,
  ''' so a layer needs a nonzero dz to be reached.
  ''' </summary>
  Public Function eof() As Boolean

    m_Rad += 1

    Call Me.Load(m_Rad)

    ' Är det kriteriet som gäller
    eof = Me.fDz = 0

  End Function

  Public Sub Delete(ByVal iJordNr As Short)
    Call FJORD(iJordNr + 1, fDz, fCk, fYmc, fFik, fYmfi, fEk, fYme, fY, fYm, "DELE")
    ' Going through Antal rather than m_Antal raises the count flag, so Modifierad reports the
    ' removal.
    Antal -= 1
  End Sub

End Class
