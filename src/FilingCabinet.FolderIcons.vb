' Gives each filing-category folder its own colored icon in the folder tree, and updates the tree,
' file view and tray icon as the user moves around. Icon coloring runs in two phases. While
' bolLoadingColorIcons is set, NodeAdd records the icon index of each top-level category node in
' FolderViewIcon. FileView1_AfterFill clears that flag after the file view fills. From then on,
' NodeAdd copies the recorded icon onto every indexed folder under a category. The same AfterFill
' pass enables toolbar buttons based on the current folder.
Imports SkySoftware.FileViewControl
Imports SkySoftware.ShellObjects
Imports SkySoftware.FolderViewControl

Partial Public Class FilingCabinet
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Windows Name Components"

    ''' <summary>
    ''' Runs for every node the folder tree adds, so it must stay cheap: in the capture phase it
    ''' does one string comparison chain, and in the recolor phase one scan of the file list plus up
    ''' to 21 substring tests.
    ''' </summary>
    Private Sub FolderView1_NodeAdd(ByVal sender As Object, ByVal e As FolderViewEventArgs) Handles FolderView1.NodeAdd
        Dim bolIndexSwitch As Boolean = False

        ' Capture phase: the nodes being added are expected to be the category folders themselves,
        ' so the node text is compared to each category name.
        If bolLoadingColorIcons = True Then
            Dim strFolderName As String = e.Node.Text
            ' Comparison is exact and case-sensitive, and the first matching slot from 0 to 20
            ' wins; a node whose text matches no category records nothing.
            If strFolderName = CategoriesFull(0).ToString Then
                ' The icon index is kept as a string and turned back into an integer with CInt
                ' when it is applied in the recolor phase.
                FolderViewIcon(0) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(1).ToString Then
                FolderViewIcon(1) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(2).ToString Then
                FolderViewIcon(2) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(3).ToString Then
                FolderViewIcon(3) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(4).ToString Then
                FolderViewIcon(4) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(5).ToString Then
                FolderViewIcon(5) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(6).ToString Then
                FolderViewIcon(6) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(7).ToString Then
                FolderViewIcon(7) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(8).ToString Then
                FolderViewIcon(8) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(9).ToString Then
                FolderViewIcon(9) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(10).ToString Then
                FolderViewIcon(10) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(11).ToString Then
                FolderViewIcon(11) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(12).ToString Then
                FolderViewIcon(12) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(13).ToString Then
                FolderViewIcon(13) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(14).ToString Then
                FolderViewIcon(14) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(15).ToString Then
                FolderViewIcon(15) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(16).ToString Then
                FolderViewIcon(16) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(17).ToString Then
                FolderViewIcon(17) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(18).ToString Then
                FolderViewIcon(18) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(19).ToString Then
                FolderViewIcon(19) = CStr(e.Node.IconIndex)
            ElseIf strFolderName = CategoriesFull(20).ToString Then
                FolderViewIcon(20) = CStr(e.Node.IconIndex)
            End If

            ' Set whether or not a category matched, so any node added during capture allows the
            ' recolor phase once capture ends.
            bolLoadedColorIcons = True
        ElseIf bolLoadedColorIcons = True Then

            ' Recolor phase: only folder nodes are touched, and only those that match an indexed
            ' file entry.
            If e.Node.IsFolder() = True Then
                bolIndexSwitch = False

                ' The bound is inclusive, so entries 0 through FileCount are all checked.
                For i As Object = 0 To FileCount
                    ' A folder counts as indexed when its display name equals "<FileIndex> -
                    ' <FileName>". For example, FileIndex(2) = "0042" and FileName(2) = "
                    ' Receipts" give "0042 - Receipts". Leading spaces are trimmed on both sides,
                    ' but trailing spaces are not.
                    If FileIndex(i) & " - " & LTrim(FileName(i)) = LTrim(e.Node.DisplayName) Then
                        bolIndexSwitch = True
                        Exit For
                    End If
                Next
                If bolIndexSwitch = True Then
                    ' Empty category slots are skipped, because String.Contains with an empty
                    ' string is true for every path and would assign that slot's icon to every
                    ' folder.
                    If Not CategoriesFull(0).ToString = "" Then
                        ' This is a substring test on the full path. A category name that is part
                        ' of a longer folder name also matches.
                        If e.Node.Path.Contains(CategoriesFull(0)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(0))
                        End If
                    End If
                    If Not CategoriesFull(1).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(1)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(1))
                        End If
                    End If
                    If Not CategoriesFull(2).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(2)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(2))
                        End If
                    End If
                    If Not CategoriesFull(3).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(3)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(3))
                        End If
                    End If
                    If Not CategoriesFull(4).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(4)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(4))
                        End If
                    End If
                    If Not CategoriesFull(5).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(5)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(5))
                        End If
                    End If
                    If Not CategoriesFull(6).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(6)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(6))
                        End If
                    End If
                    If Not CategoriesFull(7).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(7)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(7))
                        End If
                    End If
                    If Not CategoriesFull(8).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(8)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(8))
                        End If
                    End If
                    If Not CategoriesFull(9).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(9)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(9))
                        End If
                    End If
                    If Not CategoriesFull(10).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(10)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(10))
                        End If
                    End If
                    If Not CategoriesFull(11).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(11)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(11))
                        End If
                    End If
                    If Not CategoriesFull(12).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(12)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(12))
                        End If
                    End If
                    If Not CategoriesFull(13).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(13)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(13))
                        End If
                    End If
                    If Not CategoriesFull(14).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(14)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(14))
                        End If
                    End If
                    If Not CategoriesFull(15).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(15)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(15))
                        End If
                    End If
                    If Not CategoriesFull(16).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(16)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(16))
                        End If
                    End If
                    If Not CategoriesFull(17).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(17)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(17))
                        End If
                    End If
                    If Not CategoriesFull(18).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(18)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(18))
                        End If
                    End If
                    If Not CategoriesFull(19).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(19)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(19))
                        End If
                    End If
                    ' The checks do not stop at the first hit, so when a path contains several
                    ' category names, the highest-numbered match sets the icon. For example, a
                    ' path that matches slots 2 and 5 gets FolderViewIcon(5).
                    If Not CategoriesFull(20).ToString = "" Then
                        If e.Node.Path.Contains(CategoriesFull(20)) Then
                            e.Node.IconIndex = CInt(FolderViewIcon(20))
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Balloon tips and animation on the tray icon are turned on only while the form is minimized,
    ''' and off again when it is restored or maximized.
    ''' </summary>
    Private Sub FilingCabinet_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Select Case Me.WindowState
            Case FormWindowState.Maximized
                ShellNotifyIcon1.BalloonStyle = False
                ShellNotifyIcon1.Animate = False
            Case FormWindowState.Minimized
                ShellNotifyIcon1.BalloonStyle = True
                ShellNotifyIcon1.Animate = True
            Case FormWindowState.Normal
                ShellNotifyIcon1.BalloonStyle = False
                ShellNotifyIcon1.Animate = False
        End Select
    End Sub

    ''' <summary>
    ''' Asks the file view to create a new file with the .doc extension in the folder it is
    ''' currently showing.
    ''' </summary>
    Private Sub MicrosoftWordDocumentToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MicrosoftWordDocumentToolStripMenuItem.Click
        FileView1.CreateNewFile(".doc", True)
    End Sub

    ''' <summary>
    ''' Runs after the file view has listed a folder. Every selection-dependent button starts
    ''' disabled here, and only NewList, Paste and Up can be re-enabled by this method.
    ''' </summary>
    Private Sub FileView1_AfterFill(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileView1.AfterFill

        btn_Print.Enabled = False
        btn_Delete.Enabled = False
        btn_Cut.Enabled = False
        btn_Copy.Enabled = False
        btn_NewList.Enabled = False
        btn_Delete.Enabled = False
        btn_Paste.Enabled = False
        Dim bolIndexSwitch As Boolean = False
        ' The bound is inclusive of CategoryCount. A category folder is recognized by an exact
        ' match between the current folder's display name and a category name.
        For i As Object = 0 To CategoryCount
            If FileView1.CurrentFolderDisplayName = Me.CategoriesFull(i) Then
                bolIndexSwitch = True
                Exit For
            End If
        Next
        ' New lists and pasting are allowed only in an ordinary folder. That rules out a category
        ' folder, the desktop (matched by the lowercase display name "desktop"), and the
        ' R_VFC_Location root itself.
        If bolIndexSwitch = False Then
            If FileView1.CurrentFolderDisplayName = "desktop" Then
            ElseIf FileView1.CurrentFolder = R_VFC_Location Then
            Else
                Me.btn_NewList.Enabled = True
                ' Paste is offered only when the clipboard holds a file-drop list, such as files
                ' copied in Explorer; text or images on the clipboard leave it disabled.
                If My.Computer.Clipboard.ContainsData(DataFormats.FileDrop) Then
                    Me.btn_Paste.Enabled = True
                Else
                    Me.btn_Paste.Enabled = False
                End If
            End If
        End If

        ' R_VFC_Location is treated as the top of the navigable tree, so Up is disabled there and
        ' enabled everywhere else.
        If FileView1.CurrentFolder = R_VFC_Location Then
            Me.btn_Up.Enabled = False
        Else
            Me.btn_Up.Enabled = True
        End If

        ' Ends the capture phase after the first fill, so nodes added from now on are recolored
        ' instead of being read as category icons.
        bolLoadingColorIcons = False

    End Sub

#End Region

#Region "Designer items"
#End Region

End Class
