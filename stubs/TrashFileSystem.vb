' Stand-in for My.Computer.FileSystem.DeleteFile(file, UIOption, RecycleOption), the one member of
' Microsoft.VisualBasic's FileSystem the program calls (SelectVers, deleting a budget version). Mono's
' Visual Basic runtime throws DirectoryNotFoundException for that overload, and a Linux desktop has no
' recycle bin but the freedesktop.org Trash. So SendToRecycleBin moves the file to Trash/files under
' the user's data folder ($XDG_DATA_HOME, else ~/.local/share) and writes Trash/info/<name>.trashinfo
' with its original path and deletion date, from where a file manager can restore it.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As TrashFileSystem
            Get
                Return New TrashFileSystem()
            End Get
        End Property
    End Class

    Friend Class TrashFileSystem
        Public Sub DeleteFile(ByVal file As String, ByVal showUI As Microsoft.VisualBasic.FileIO.UIOption,
                              ByVal recycle As Microsoft.VisualBasic.FileIO.RecycleOption)
            ' Paths built with "\" (read through MONO_IOMAP) are made real paths first.
            Dim FullPath As String = IO.Path.GetFullPath(file.Replace("\", "/"))
            ' On Mono, LocalApplicationData is $XDG_DATA_HOME, or ~/.local/share when that is unset.
            Dim Trash As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Trash")
            IO.Directory.CreateDirectory(IO.Path.Combine(Trash, "files"))
            IO.Directory.CreateDirectory(IO.Path.Combine(Trash, "info"))
            ' A name already in the trash gets a number: Home.mdb, then Home.2.mdb, Home.3.mdb, ...
            Dim TrashName As String = IO.Path.GetFileName(FullPath)
            Dim N As Integer = 1
            Do While IO.File.Exists(IO.Path.Combine(Trash, "files", TrashName)) OrElse
                     IO.File.Exists(IO.Path.Combine(Trash, "info", TrashName & ".trashinfo"))
                N += 1
                TrashName = IO.Path.GetFileNameWithoutExtension(FullPath) & "." & N & IO.Path.GetExtension(FullPath)
            Loop
            Dim InfoFile As String = IO.Path.Combine(Trash, "info", TrashName & ".trashinfo")
            IO.File.WriteAllText(InfoFile, "[Trash Info]" & vbLf &
                "Path=" & String.Join("/", Array.ConvertAll(FullPath.Split("/"c), AddressOf Uri.EscapeDataString)) & vbLf &
                "DeletionDate=" & Now.ToString("yyyy-MM-dd'T'HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & vbLf)
            Try
                IO.File.Move(FullPath, IO.Path.Combine(Trash, "files", TrashName))
            Catch
                IO.File.Delete(InfoFile)
                Throw
            End Try
        End Sub
    End Class
End Namespace
