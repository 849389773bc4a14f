''' <summary>
''' Arkiv > Öppna, Spara, Spara som and the list of recent files under Arkiv > Öppna senaste.
''' The list is kept between runs in the registry, per program. A chosen recent file is read and
''' handed to the model, and then the main form's OpenRecentFile recalculates and redraws.
''' </summary>
Public Class clsRecentFiles
    ''' <summary>The main form; its OpenRecentFile is called after a recent file is opened.</summary>
    Public frm As Form
    ''' <summary>The menu item whose drop-down lists the recent files.</summary>
    Public mnuOpenRecent As ToolStripMenuItem

    ''' <summary>Så många filer visas i listan.</summary>
    Public Const MaxAntal As Integer = 6
    Private Const sSection As String = "RecentFiles"

    ''' <summary>The recent files, the last opened or saved first.</summary>
    Friend Function GetList() As List(Of String)
        Dim lista As New List(Of String)
        Dim sApp As String = My.Application.Info.AssemblyName
        For i As Integer = 0 To MaxAntal - 1
            Dim s As String = GetSetting(sApp, sSection, "File" & i, "")
            If s <> "" Then lista.Add(s)
        Next
        Return lista
    End Function

    ''' <summary>
    ''' Puts sFilePath first in the list (removing it further down) and keeps at most MaxAntal.
    ''' </summary>
    Friend Sub AddToList(ByVal sFilePath As String)
        Dim lista As List(Of String) = GetList()
        lista.RemoveAll(Function(s) String.Compare(s, sFilePath, True) = 0)
        lista.Insert(0, sFilePath)
        Dim sApp As String = My.Application.Info.AssemblyName
        For i As Integer = 0 To MaxAntal - 1
            SaveSetting(sApp, sSection, "File" & i, If(i < lista.Count, lista(i), ""))
        Next
        CreateOpenRecentList()
    End Sub

    ''' <summary>Fills Öppna senaste with the recent files ("1 C:\...\a.xml").</summary>
    Public Sub CreateOpenRecentList()
        If mnuOpenRecent Is Nothing Then Exit Sub
        mnuOpenRecent.DropDownItems.Clear()
        Dim lista As List(Of String) = GetList()
        For i As Integer = 0 To lista.Count - 1
            Dim item As New ToolStripMenuItem("&" & (i + 1) & " " & lista(i))
            item.Tag = lista(i)
            AddHandler item.Click, AddressOf mnuRecentFile_Click
            mnuOpenRecent.DropDownItems.Add(item)
        Next
        mnuOpenRecent.Enabled = lista.Count > 0
    End Sub

    Private Sub mnuRecentFile_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim sFilePath As String = CStr(CType(sender, ToolStripMenuItem).Tag)
        If Not System.IO.File.Exists(sFilePath) Then
            MsgBox("Filen " & sFilePath & " finns inte.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        cyraDex.GetInputDataStd(sFilePath)
        AddToList(sFilePath)
        CallByName(frm, "OpenRecentFile", CallType.Method)
    End Sub

    ''' <summary>Öppna: asks for an input file, reads it and hands it to the model.</summary>
    Public Sub OpenInputfile()
        If cyraDex.OpenInputfile() Then AddToList(cyraDex.Info.FilePath)
    End Sub

    ''' <summary>Spara: writes the model to the open input file (Spara som when none is open).</summary>
    Public Sub SaveInputfile()
        If cyraDex.SaveInputfile() Then AddToList(cyraDex.Info.FilePath)
    End Sub

    ''' <summary>Spara som: asks for a file name (sFilePath proposed) and saves there.</summary>
    Public Sub SaveAsInputfile(Optional ByVal sFilePath As String = Nothing)
        If cyraDex.SaveAsInputfile(sFilePath) Then AddToList(cyraDex.Info.FilePath)
    End Sub
End Class
