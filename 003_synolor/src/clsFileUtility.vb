''' <summary>
''' Combines an optional folder and a file name into one full path, then works on that path:
''' checking it exists, starting it as a process, creating the folder, asking before an overwrite,
''' and choosing a new path with a save dialog. FolderPath must be set before FileName, because
''' FileName reads the folder when it is set. With no folder, the name goes into the system temp
''' folder and is flagged as temporary, and that flag makes WriteOverIfFileExists skip its question.
''' RunExe, CreateFolderPath and stdfrmFileNameGet show errors in a message box and return False.
''' </summary>
Public Class clsFileUtility

    Private mszPath As String = Nothing
    Private mszFilePath As String
    Private mszFilenameExe As String
    Private mbTempFileExists As Boolean


    ''' <summary>
    ''' GetTempFileName creates an empty file and returns its path; Replace then swaps every "tmp"
    ''' in that whole path for the prefix, so the returned string names a different file from the
    ''' one created.
    ''' </summary>
    Private Function CreateTempFile(ByRef sPrefix As String) As String
        Return Replace(System.IO.Path.GetTempFileName, "tmp", sPrefix)
    End Function

    ''' <summary>
    ''' Only builds a path inside the user's temp folder; no file is created here.
    ''' </summary>
    Private Function TempFilePath(ByVal sz As String) As String
        Return System.IO.Path.GetTempPath & "\" & sz
    End Function

    Public WriteOnly Property FolderPath() As String
        Set(ByVal Value As String)
            mszPath = Value
        End Set
    End Property

    Public WriteOnly Property FileName() As String
        Set(ByVal Value As String)

            ' In Visual Basic a string equals Nothing when it is Nothing or empty, so an empty
            ' FolderPath also sends the name to the temp folder.
            If mszPath = Nothing Then
                mszFilePath = TempFilePath(Value)
                mbTempFileExists = True
            Else
                ' Adds a separator only when needed: "C:\Data" and "C:\Data\" with "a.xml" both
                ' give "C:\Data\a.xml".
                If Right(mszPath, 1) <> "\" Then
                    mszFilePath = mszPath & "\" & Value
                Else
                    mszFilePath = mszPath & Value
                End If
                mbTempFileExists = False
            End If
        End Set
    End Property

    Public Function FileExists() As Boolean
        Return My.Computer.FileSystem.FileExists(mszFilePath)
    End Function

    Public WriteOnly Property FilenameExe() As String
        Set(ByVal Value As String)
            mszFilenameExe = Value
        End Set
    End Property

    Public Property FilePath() As String
        Get
            Return mszFilePath
        End Get
        Set(ByVal Value As String)
            mszFilePath = Value
        End Set
    End Property

    Public Function RunExe() As Boolean
        Try
            ' Appending "" turns a Nothing path into an empty string; the resulting exception is
            ' reported by the catch below.
            System.Diagnostics.Process.Start(mszFilePath & "")
            Return True
        Catch ex As Exception
            Dim sz As String = "fileUtility.RunExe" & vbCrLf & ex.Source & vbCrLf & ex.Message
            MsgBox(sz, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Public Function CreateFolderPath() As Boolean
        ' An unset or empty folder returns False without trying; CreateDirectory also creates
        ' missing parent folders and succeeds if the folder already exists.
        If mszPath <> Nothing Then
            Try
                System.IO.Directory.CreateDirectory(mszPath & "")
                Return True
            Catch ex As Exception
                Dim sz As String = "fileUtility.CreateFolderPath" & vbCrLf & ex.Source & vbCrLf & ex.Message
                MsgBox(sz, MsgBoxStyle.Critical)
                Return False
            End Try
        Else
            Return False
        End If
    End Function
    Public Function WriteOverIfFileExists() As Boolean
        Dim bRet As Boolean
        Dim szText As String = Nothing

        ' Temp-folder paths from FileName never prompt and always count as writable.
        If mbTempFileExists Then
            bRet = True
        Else
            szText = "Filen " & mszFilePath & " finns redan, vill du skriva över den!"
            If FileExists() Then
                ' OkCancel only returns Ok or Cancel; bRet starts as False, so any other result
                ' would refuse the overwrite.
                Select Case MsgBox(szText, MsgBoxStyle.OkCancel)
                    Case MsgBoxResult.Cancel
                        bRet = False
                    Case MsgBoxResult.Ok
                        bRet = True
                    Case Else
                End Select
            Else
                bRet = True
            End If
        End If
        WriteOverIfFileExists = bRet
    End Function

    'File -> Save As

    Public Function stdfrmFileNameGet(ByVal dlgSaveFileDialog As System.Windows.Forms.SaveFileDialog,
                                      Optional ByVal szDialogTitel As String = "Öppna fil",
                                      Optional ByVal szFilter As String = "Alla filer (*.xml)|*.xml") As Boolean
        Try
            dlgSaveFileDialog.Title = szDialogTitel
            dlgSaveFileDialog.Filter = szFilter
            ' The dialog opens prefilled with the current path, and a confirmed choice replaces
            ' it.
            dlgSaveFileDialog.FileName = FilePath
            If dlgSaveFileDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return False
            FilePath = dlgSaveFileDialog.FileName
            ' False when the user cancels or the dialog leaves an empty file name.
            Return (FilePath <> Nothing)
        Catch ex As Exception
            Dim sz As String = "fileUtility.stdfrmFileNameGet" & vbCrLf & ex.Source & vbCrLf & ex.Message
            Call MsgBox(sz, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function


End Class
