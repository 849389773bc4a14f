' Loads the steel profile catalogue once, through a lazily created single instance, and answers
' lookups against it. The constructor opens the profile database with clsSteelProfileDb and reads
' the index file row by row. Each row becomes a profile numbered from 1 in file order. Each new
' Typ gets an inclusive record range in the shared ProfileTypList, and "Alla" spans every record.
' Profiles are initialized only when first fetched. The shared m_current_recnr marks the current
' profile, and GetSelectedIndex turns it into an offset within a type's range. SetIndataParam and
' GetProfileWithIndataParam copy a profile to and from the input parameters of one row id.
Imports System.Collections.Generic
Imports System.Windows.Forms
Public Class clsSteelProfileList
    ''' <summary>
    ''' Profiles are kept in index-file order, so each profile's RecNr is its list position plus
    ''' one.
    ''' </summary>
    Public profiles As List(Of synolor.clsSteelProfile)
    Private Shared steelProfileList As clsSteelProfileList
    Private Const AllProfiles As String = "Alla"
    ''' <summary>
    ''' The constructor replaces 1000 with the record number of "HEA 200". That is -1 when the
    ''' description is absent, and GetCurrentProfile then returns Nothing.
    ''' </summary>
    Private Shared m_current_recnr As Integer = 1000
    Private Const idxpath As String = "caestaldb.idx"
    Private Const datpath As String = "caestaldb.dat"

    ''' <summary>
    ''' Holds the inclusive record range of one type. Too is set later by SetNr, once the first
    ''' record after the type is known.
    ''' </summary>
    Private Structure strucRecnr
        Dim From As Integer
        Dim Too As Integer
    End Structure

    Private Shared ProfileTypList As Dictionary(Of String, strucRecnr) = New Dictionary(Of String, strucRecnr)

    Public Shared ReadOnly Property Instance() As clsSteelProfileList
        Get
            If steelProfileList Is Nothing Then
                steelProfileList = New clsSteelProfileList
            End If
            Return steelProfileList
        End Get
    End Property

    Private Sub New()
        profiles = New List(Of clsSteelProfile)

        Dim recNr As Integer
        Dim ProfileText As String = Nothing
        Dim ret As Integer
        Dim recLast As strucRecnr
        Dim fp As clsFileXMLBuffert

        fp = New clsFileXMLBuffert
        fp.FilePath = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, idxpath)
        Dim sDatabase As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, datpath)

        Dim sLastType As String = AllProfiles 'Attirbute används till att annotera typens startrecnr

        If fp.FileExists Then

            ret = clsSteelProfileDb.ProfilDbOpen(sDatabase)

            fp.ReadFile()
            fp.Reset()
            recNr = 1
            recLast.From = recNr 'Borde inte vara nödvändigt eftersom ett alla-recnr inte läggs i ProfileTypeList. Nu kan det dock bli fel om ett Alla-recnr ligger mitt i en typlista.
            ProfileTypList.Add(sLastType, recLast)

            Do While fp.GetRow(ProfileText)

                Dim profile As New clsSteelProfile

                ' Only the first 19 characters, trimmed, form the description. The rest of the row
                ' is ignored here.
                Dim sText As String = Trim(Left(ProfileText, 19))
                profile.Desc = sText
                profile.RecNr = recNr
                ' Ranges rely on all rows of one type being adjacent. When a new type appears, the
                ' previous type is closed at recNr - 1. For example, with HEA on rows 1–3 and HEB
                ' on rows 4–5, row 4 sets HEA.Too = 3.
                If Not ProfileTypList.ContainsKey(profile.Typ) Then
                    ' recLast is a Structure, so Add stores a copy. Reusing the variable does not
                    ' alter ranges already stored.
                    recLast.From = recNr
                    ProfileTypList.Add(profile.Typ, recLast)
                    'att första into-närvarande recnr i senaste profiltypen =
                    SetNr(sLastType, recNr)
                    sLastType = profile.Typ
                End If

                profiles.Add(profile)

                recNr = recNr + 1
            Loop

            ' After the loop recNr is one past the last row. In the example above it is 6, so
            ' HEB.Too and Alla.Too both become 5.
            SetNr(sLastType, recNr)
            SetNr(AllProfiles, recNr)

            m_current_recnr = FindRecNr("HEA 200")
        Else
            ' A missing index file ends the whole application after the message.
            MsgBox("Stålprofildatabas caestaldb saknas", MsgBoxStyle.Critical)
            End
        End If

    End Sub

    ''' <summary>
    ''' A dictionary indexer returns a copy of the structure. The entry is therefore read, changed
    ''' and written back.
    ''' </summary>
    Private Sub SetNr(ByVal typ As String, ByVal iRecNr As Integer)
        Dim work_rec As strucRecnr
        work_rec = ProfileTypList(typ)
        work_rec.Too = iRecNr - 1
        'OBS Det finns inga profiler med recnr < typ-recnr.
        ProfileTypList(typ) = work_rec
    End Sub

    Public Function GetCurrentProfile() As clsSteelProfile
        Return GetProfile(m_current_recnr)
    End Function

    ''' <summary>
    ''' Matching ignores case, and the first match wins. The method returns -1 when no description
    ''' matches.
    ''' </summary>
    Public Function FindRecNr(sz As String) As Integer
        For Each profile As clsSteelProfile In profiles
            If StrComp(sz, profile.Desc, CompareMethod.Text) = 0 Then
                Return profile.RecNr
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Find yields Nothing for an unknown record number, and InitializeProfile passes that Nothing
    ''' through.
    ''' </summary>
    Public Function GetProfile(ByVal recNr As Integer) As clsSteelProfile
        Return InitializeProfile(profiles.Find(Function(ByVal x As clsSteelProfile) x.RecNr = recNr))
    End Function

    Public Function GetProfileAndSetCurrent(ByVal recNr As Integer) As clsSteelProfile
        ' The current record changes even if no profile has this number.
        m_current_recnr = recNr
        Return InitializeProfile(profiles.Find(Function(ByVal x As clsSteelProfile) x.RecNr = recNr))
    End Function

    ''' <summary>
    ''' Unlike FindRecNr, this compares with =. An unmatched description throws instead of returning
    ''' Nothing.
    ''' </summary>
    Public Function GetProfile(ByVal sz As String) As clsSteelProfile
        Dim profile As clsSteelProfile
        profile = InitializeProfile(profiles.Find(Function(ByVal x As clsSteelProfile) x.Desc = sz))
        If profile Is Nothing Then
            Throw New Exception("Kunde inte hitta profilen " & sz)
        End If
        Return profile
    End Function

    ''' <summary>
    ''' Calls Initialize at most once per profile, guarded by IsInitialized.
    ''' </summary>
    Private Function InitializeProfile(ByVal profile As clsSteelProfile) As clsSteelProfile
        If profile Is Nothing Then
            Return profile
        End If
        If Not profile.IsInitialized Then
            profile.Initialize()
        End If
        Return profile
    End Function


    ''' <summary>
    ''' Lägger in ett stålprofilobject till indata parameter id.
    ''' </summary>
    ''' <remarks>
    ''' Används främst för typning av profiler eftersom att
    ''' namnet på profiler uppdateras när rot90 ändras.
    ''' </remarks>
    Public Sub SetIndataParam(ByVal id As Integer, ByVal section As clsSteelProfile)
        ' Rot90 is stored as "J" or "N". GetProfileWithIndataParam treats only "J" as true.
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Profil_Typ, section.Typ, id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Profil_text, section.Desc, id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eTvarsnitt_Stal_rad_Profil_id, section.RecNr, id, 0)
        If section.Rot90 Then
            basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Rot90, "J", id, 0)
        Else
            basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Rot90, "N", id, 0)
        End If
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eTvarsnitt_Stal_rad_Antal, section.Antal.num, id, 0)
    End Sub

    Public Function GetProfileWithIndataParam(ByVal id As Integer) As clsSteelProfile
        'Denna funktion används för att hämta profiler från indata parametrarna och används t.ex. när man klickar i
        'stålprofil-checkboxen i EC3-modulen.

        Dim sProfilTyp As String = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Profil_Typ, id, 0)
        Dim szProfil As String = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Profil_text, id, 0)
        Dim rot90 As Boolean = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Rot90, id, 0) = "J"

        ' Text shorter than 5 characters is taken as the size only and prefixed with the type. For
        ' example, type "HEA" and text "200" give "HEA 200".
        If szProfil.Length < 5 Then
            szProfil = Trim(sProfilTyp) & " " & Trim(szProfil)  'Trim bort eventuella blanksteg.
        End If

        'Det är möjligt att profilen ej finns, till exempel då profilen kommer från en äldre databas-version
        'Som är obsoleta. Dessa obsoleta profiler finns ej laddade i profillistan.
        'Det faktum att objektet är nothing kan hanteras på något bättre sätt i framtiden.
        Dim profile As clsSteelProfile = Instance.GetProfile(szProfil)

        ' GetProfile(String) throws when nothing matches. Reaching this line means a profile was
        ' found, and it becomes the shared current record.
        m_current_recnr = profile.RecNr

        If profile Is Nothing Then
            Return profile
        Else
            profile.Rot90 = rot90
            profile.Antal.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eTvarsnitt_Stal_rad_Antal, id, 0)
            Return profile
        End If

    End Function

    ''' <summary>
    ''' Returns the type names together with "Alla".
    ''' </summary>
    Public Function GetTypeItems() As Array
        Dim list As List(Of String) = New List(Of String)
        For Each item As String In ProfileTypList.Keys
            list.Add(item)
        Next
        Return list.ToArray()
    End Function

    ''' <summary>
    ''' Gives the current record's offset within the filter's range, or 0 when it lies outside. For
    ''' example, with HEB at 4–5 and current record 5, the result is 1. An unknown filter key throws
    ''' from the dictionary.
    ''' </summary>
    Public Function GetSelectedIndex(Optional ByVal szFilter As String = "Alla") As Integer
        Dim recFrom As strucRecnr = ProfileTypList(szFilter)
        Dim iSelectedIndex As Integer
        Select Case m_current_recnr
            Case Is < recFrom.From
                iSelectedIndex = 0
            Case Is > recFrom.Too
                iSelectedIndex = 0
            Case Else
                iSelectedIndex = m_current_recnr - recFrom.From
        End Select
        Return iSelectedIndex
    End Function
End Class
