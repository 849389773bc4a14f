''' <summary>
''' Information about the program, its input file and its user: the customer data that the licence
''' check reads and writes, the version that it sends to the licence server, the open input file,
''' the project and position of the calculation (kept in the input file) and who calculated it.
''' </summary>
Public Class clsInformation
    ''' <summary>Webbtjänsterna (manual, länkar och ärenden) ligger under denna adress.</summary>
    Public Const WebServicePath As String = "http://www.konstruktionsprogram.example/php/"

    Public KundNr As String = ""
    Public Foretag As String = ""
    Public Adress As String = ""
    Public Postnr As String = ""
    Public Ort As String = ""
    Public Email As String = ""
    Public LicensUtgangsDatum As Date

    ''' <summary>The open input file (or the file the program read last); "" before any.</summary>
    Public FilePath As String = ""
    ''' <summary>The id of the calculation that the input was read from (003's result file).</summary>
    Public BerId As String = ""

    Public ReadOnly Property Version() As String
        Get
            Return My.Application.Info.Version.ToString()
        End Get
    End Property

    ''' <summary>FilePath without its file type: "C:\a\b.xml" gives "C:\a\b".</summary>
    Public ReadOnly Property FilePathNoExtension() As String
        Get
            Dim i As Integer = FilePath.LastIndexOf("."c)
            If i > Math.Max(FilePath.LastIndexOf("\"c), FilePath.LastIndexOf("/"c)) Then Return FilePath.Substring(0, i)
            Return FilePath
        End Get
    End Property

    ''' <summary>The folder of FilePath, ending with a separator; "" before any file.</summary>
    Public ReadOnly Property Path() As String
        Get
            If FilePath = Nothing Then Return ""
            Return System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(FilePath)) & System.IO.Path.DirectorySeparatorChar
        End Get
    End Property

    ''' <summary>The project of the calculation (Arkiv > Information), kept in the input file.</summary>
    Public Property Projekt() As String
        Get
            Return cyraDex.InputParam.GetIndataParamText(enumInPar.eId_Projekt)
        End Get
        Set(ByVal value As String)
            cyraDex.InputParam.SetIndataParamText(enumInPar.eId_Projekt, value)
        End Set
    End Property

    ''' <summary>The position of the calculation (Arkiv > Information), kept in the input file.</summary>
    Public Property Position() As String
        Get
            Return cyraDex.InputParam.GetIndataParamText(enumInPar.eId_Position)
        End Get
        Set(ByVal value As String)
            cyraDex.InputParam.SetIndataParamText(enumInPar.eId_Position, value)
        End Set
    End Property

    ''' <summary>Who calculates: the user's name, kept in the registry (the Windows user at first).</summary>
    Public Property BeraknadAv() As String
        Get
            Return GetSetting("GarraLor", "Info", "BeraknadAv", Environment.UserName)
        End Get
        Set(ByVal value As String)
            SaveSetting("GarraLor", "Info", "BeraknadAv", value)
        End Set
    End Property

    ''' <summary>Today's date, as the drawings and reports print it.</summary>
    Public ReadOnly Property Datum() As String
        Get
            Return Now.ToString("yyyy-MM-dd")
        End Get
    End Property

    ''' <summary>The time now, as the drawings and reports print it.</summary>
    Public ReadOnly Property Tid() As String
        Get
            Return Now.ToString("HH:mm")
        End Get
    End Property

    ''' <summary>Opens the user manual of the program (sApp, else this program) on the web.</summary>
    Public Sub ManualWebService(Optional ByVal sApp As String = Nothing)
        If sApp = Nothing Then sApp = My.Application.Info.AssemblyName
        Process.Start(WebServicePath & "manual.php?app=" & sApp & "&version=" & Version)
    End Sub

    ''' <summary>Opens the web page that a link label of a dialog names (e.g. "SB88").</summary>
    Public Sub LinkLabelWebService(ByVal sName As String)
        Process.Start(WebServicePath & "linklabel.php?app=" & sName)
    End Sub
End Class
