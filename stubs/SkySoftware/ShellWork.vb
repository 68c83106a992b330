' Stands in for the SkySoftware shell controls: the shell commands that FileView and FolderView
' run: cut, copy, paste, delete and rename on disk; open goes to the desktop; print, properties and search name the item.

Friend Module ShellWork
    ' Indexed by the number of either ShellCommands enumeration.
    Friend ReadOnly Verbs() As String = {"cut", "copy", "paste", "delete", "print", "properties", "search"}
    Private cutting As Boolean

    ' Paths are built as the program builds them, parent & "\" & name (Mono maps them with
    ' MONO_IOMAP=all), and kept without a trailing separator, so they compare as text.
    Friend Function Norm(ByVal p As String) As String
        Return If(p.Length > 3, p.TrimEnd("\"c, "/"c), p)
    End Function

    Friend Function LeafName(ByVal p As String) As String
        Return p.Substring(p.LastIndexOfAny({"\"c, "/"c}) + 1)
    End Function

    Friend Function Join(ByVal folder As String, ByVal item As String) As String
        Return folder & "\" & LeafName(item)
    End Function

    ' Runs a verb on the items; paste puts the clipboard's items into folder; rename moves the first to the second.
    ' Errors are reported to the user, as the shell does.
    Friend Sub Run(ByVal verb As String, ByVal paths() As String, ByVal folder As String)
        Try
            Work(verb, paths, folder)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Shell command: " & verb)
        End Try
    End Sub

    Private Sub Work(ByVal verb As String, ByVal paths() As String, ByVal folder As String)
        Select Case verb
            Case "cut", "copy"
                Dim list As New Specialized.StringCollection
                list.AddRange(paths)
                Clipboard.SetFileDropList(list)
                cutting = verb = "cut"
            Case "paste"
                If Not Clipboard.ContainsFileDropList() Then Return
                For Each p As String In Clipboard.GetFileDropList()
                    Dim dest As String = Join(folder, p)
                    If cutting Then
                        If Directory.Exists(p) Then Directory.Move(p, dest) Else File.Move(p, dest)
                    Else
                        Do While File.Exists(dest) OrElse Directory.Exists(dest)
                            dest = Join(folder, "Copy of " & LeafName(dest))
                        Loop
                        If Directory.Exists(p) Then FileIO.FileSystem.CopyDirectory(p, dest) Else File.Copy(p, dest)
                    End If
                Next
                If cutting Then Clipboard.Clear()
                cutting = False
            Case "rename"
                If Directory.Exists(paths(0)) Then Directory.Move(paths(0), paths(1)) Else File.Move(paths(0), paths(1))
            Case "open"
                Process.Start(paths(0))
            Case "delete"
                For Each p As String In paths
                    If Directory.Exists(p) Then Directory.Delete(p, True) Else File.Delete(p)
                Next
            Case Else
                ' Printing, properties and search belong to the Windows shell.
                MessageBox.Show(String.Join(vbCrLf, paths), "Shell command: " & verb)
        End Select
    End Sub
End Module
