''' <summary>
''' Base of every program's clscaeApp: the parts of the suite's framework that a program reaches
''' through the module variable cyraDex (its helper frm, the information about the user and the
''' input file, the report document, the input parameters and the licence check), and the reading
''' and writing of the input file.
''' Construction, RecentFiles and Tal are each program's own (its clscaeApp redeclares them), so the
''' base reaches the model through cyraDex.Construction, late-bound.
''' </summary>
Public Class clscaeApp_bas
    Public frm As New clsfrm
    Public Info As New clsInformation
    Public Doc As New clscaeDocument
    Public InputParam As New clsInputParam
    Public Licens As New clsLicens
    Public Construction As Object
    Public RecentFiles As Object
    Public Tal As Object

    ''' <summary>Filtret i Öppna- och Spara-dialogen: indatafilerna är xml-filer.</summary>
    Public Const IndataFilter As String = "Indatafiler (*.xml)|*.xml|Alla filer (*.*)|*.*"

#Region "Indatafil"
    ''' <summary>
    ''' Öppna: frågar efter en indatafil, läser den och lämnar den till modellen. False om
    ''' användaren avbryter.
    ''' </summary>
    Public Function OpenInputfile() As Boolean
        Dim dlg As New OpenFileDialog
        dlg.Filter = IndataFilter
        dlg.Title = "Öppna"
        If Info.FilePath <> Nothing Then
            dlg.InitialDirectory = System.IO.Path.GetDirectoryName(Info.FilePath)
        End If
        If dlg.ShowDialog() <> DialogResult.OK Then Return False
        GetInputDataStd(dlg.FileName)
        Return True
    End Function

    ''' <summary>
    ''' Läser indatafilen sFilePath till InputParam (alla tidigare värden ersätts). Modellen läser
    ''' den själv efteråt (003: Construction.GetIndataParam(resultatfil)).
    ''' </summary>
    Public Sub GetInputDataSpec(ByVal sFilePath As String)
        InputParam.SetIndataFileName(sFilePath)
        InputParam.LasIndataFil(True)
        Info.FilePath = sFilePath
    End Sub

    ''' <summary>
    ''' Läser indatafilen sFilePath till InputParam och lämnar värdena till modellen,
    ''' Construction.GetIndataParam(), innan formuläret räknar om.
    ''' </summary>
    Public Sub GetInputDataStd(ByVal sFilePath As String)
        GetInputDataSpec(sFilePath)
        Dim oConstruction As Object = cyraDex.Construction
        oConstruction.GetIndataParam()
    End Sub

    ''' <summary>
    ''' Spara: skriver modellens värden till den öppna indatafilen, eller frågar efter ett namn
    ''' (Spara som) när ingen fil är öppen. False om användaren avbryter.
    ''' </summary>
    Public Function SaveInputfile() As Boolean
        If Not InputParam.omIndataFileOk() Then Return SaveAsInputfile()
        Dim oConstruction As Object = cyraDex.Construction
        oConstruction.SetIndataParam()
        InputParam.SetIndataParamText(enumInPar.eId_version, Info.Version)
        InputParam.SetIndataParamText(enumInPar.eId_Program, My.Application.Info.AssemblyName)
        InputParam.SkrivIndataFil()
        Return True
    End Function

    ''' <summary>
    ''' Spara som: frågar efter ett filnamn (förslag sFilePath, annars den öppna filen) och sparar
    ''' där. False om användaren avbryter.
    ''' </summary>
    Public Function SaveAsInputfile(Optional ByVal sFilePath As String = Nothing) As Boolean
        If sFilePath = Nothing Then sFilePath = Info.FilePath
        If Not GetFileNameForSave("Spara som", sFilePath, ".xml", IndataFilter) Then Return False
        InputParam.SetIndataFileName(sFilePath)
        Info.FilePath = sFilePath
        Return SaveInputfile()
    End Function
#End Region

#Region "Filnamn"
    ''' <summary>Filnamnet utan katalog och filtyp: "C:\a\b.c.xml" ger "b".</summary>
    Public Function GetFilenameFromPath(ByVal sPath As String) As String
        If sPath = Nothing Then Return ""
        Dim sName As String = System.IO.Path.GetFileName(sPath.Replace("\", System.IO.Path.DirectorySeparatorChar))
        Dim i As Integer = sName.IndexOf("."c)
        If i >= 0 Then sName = sName.Substring(0, i)
        Return sName
    End Function

    ''' <summary>
    ''' Spara-dialog med rubriken szTitel, förslaget sFilePath och filtypen sExt. True och det
    ''' valda namnet i sFilePath när användaren väljer en fil.
    ''' </summary>
    Public Function GetFileNameForSave(ByVal szTitel As String, ByRef sFilePath As String, ByVal sExt As String, ByVal szFilter As String) As Boolean
        Dim dlg As New SaveFileDialog
        dlg.Title = szTitel
        dlg.Filter = szFilter
        dlg.DefaultExt = sExt
        dlg.AddExtension = True
        If sFilePath <> Nothing Then
            Dim sDir As String = System.IO.Path.GetDirectoryName(sFilePath)
            If sDir <> Nothing Then dlg.InitialDirectory = sDir
            dlg.FileName = System.IO.Path.GetFileName(sFilePath)
        End If
        If dlg.ShowDialog() <> DialogResult.OK Then Return False
        sFilePath = dlg.FileName
        Return True
    End Function

    ''' <summary>Spara-dialog: det valda filnamnet, "" om användaren avbryter.</summary>
    Public Function GetFileNameForSave(ByVal szTitel As String, ByVal szFilter As String) As String
        Dim sFilePath As String = ""
        If GetFileNameForSave(szTitel, sFilePath, Nothing, szFilter) Then Return sFilePath
        Return ""
    End Function

    ''' <summary>Namn på en fil att skriva (Spara-dialog), "" om användaren avbryter.</summary>
    Public Function stdfrmFileNameGet(ByVal szTitel As String, ByVal szFilter As String) As String
        Return GetFileNameForSave(szTitel, szFilter)
    End Function

    ''' <summary>Namn på en befintlig fil att läsa (Öppna-dialog), "" om användaren avbryter.</summary>
    Public Function stdfrmFileNameSet(ByVal szTitel As String, ByVal szFilter As String) As String
        Dim dlg As New OpenFileDialog
        dlg.Title = szTitel
        dlg.Filter = szFilter
        If dlg.ShowDialog() <> DialogResult.OK Then Return ""
        Return dlg.FileName
    End Function
#End Region

    ''' <summary>
    ''' Row r of the program's description in Hjälp > Om (dlgAbout). A program whose clscaeApp has
    ''' no description of its own shows none: there is no row.
    ''' </summary>
    Public Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
        Return False
    End Function
End Class
