' Stand-in for the Windows recycle bin, built into the program off Windows: Mono's
' My.Computer.FileSystem.DeleteFile throws for RecycleOption.SendToRecycleBin, so this one member
' moves the file into the desktop trash (~/.local/share/Trash) or deletes it when asked to.
Imports Microsoft.VisualBasic.FileIO

Namespace My

    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New TrashFileSystem()
    End Class

    Friend Class TrashFileSystem
        Public Sub DeleteFile(ByVal file As String, ByVal showUI As UIOption, ByVal recycle As RecycleOption)
            Dim fullPath As String = IO.Path.GetFullPath(file)
            If recycle = RecycleOption.DeletePermanently Then
                IO.File.Delete(fullPath)
                Return
            End If
            Dim trash As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Trash")
            IO.Directory.CreateDirectory(IO.Path.Combine(trash, "files"))
            IO.Directory.CreateDirectory(IO.Path.Combine(trash, "info"))
            ' A name already in the trash gets a number, as file managers do: clip.avi, clip.2.avi, ...
            Dim trashName As String = IO.Path.GetFileName(fullPath)
            Dim count As Integer = 1
            While IO.File.Exists(IO.Path.Combine(trash, "files", trashName)) OrElse IO.File.Exists(IO.Path.Combine(trash, "info", trashName & ".trashinfo"))
                count += 1
                trashName = IO.Path.GetFileNameWithoutExtension(fullPath) & "." & count & IO.Path.GetExtension(fullPath)
            End While
            IO.File.Move(fullPath, IO.Path.Combine(trash, "files", trashName))
            IO.File.WriteAllText(IO.Path.Combine(trash, "info", trashName & ".trashinfo"),
                "[Trash Info]" & vbLf & "Path=" & Uri.EscapeUriString(fullPath) & vbLf &
                "DeletionDate=" & Date.Now.ToString("yyyy-MM-ddTHH:mm:ss") & vbLf)
        End Sub
    End Class

End Namespace
