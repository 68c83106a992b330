' Handles browsing in the filing-cabinet form. Selecting a tree node moves the file view there,
' then looks the node's text up in the FolderNames table and, failing that, in
' Filing_Cabinet_Drawers, and fills the detail labels and the coloured folder or drawer picture
' from the row found. Form-level flags (BolLoaded, BypassFolderSelect, BollstResults,
' BypassListSelect, Category_Selected, SkipFolder) are shared state that keeps one selection from
' re-running another handler's work. Toolbar buttons send cut, copy, paste, delete and print to
' either the tree or the file view. New folders are checked against a per-license limit before the
' create dialog runs and the search results reload. Option Strict Off lets database values and
' Object loop counters convert late.
Option Strict Off
Imports System.IO
Imports SkySoftware.FolderViewControl
Imports SkySoftware.FileViewControl
Imports SkySoftware.ShComboBoxControl
Imports SkySoftware.ShellLibrary
Imports System.Resources
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Data.OleDb
Imports System.Windows

Partial Public Class FilingCabinet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every tree selection. The file view's folder is assigned only when it differs from
    ''' the node's path. Details are read only once BolLoaded is set, no bypass is pending and
    ''' BollstResults is False. A folder row takes priority, and drawers are checked only when no
    ''' folder row exists. With neither, the plain background picture is shown. The later steps run
    ''' whether or not details were read, except after a database error.
    ''' </summary>
    Private Sub FolderView1_AfterSelect(ByVal sender As System.Object, ByVal e As SkySoftware.FolderViewControl.FolderViewEventArgs) Handles FolderView1.AfterSelect
        Cursor = Cursors.WaitCursor
        Dim x As Object, FolderColor As String
        If Not FileView1.CurrentFolder = FolderView1.SelectedNode.Path Then FileView1.CurrentFolder = FolderView1.SelectedNode.Path
        If BolLoaded Then
            ' BypassFolderSelect works as a one-shot flag: when it is set, the lookup is skipped
            ' and the flag is cleared in the Else near the end, so the next selection is processed
            ' normally.
            If Not BypassFolderSelect Then
                Dim DescriptionToDisplay As Object = ""
                If BolLoaded = True Then
                    ' When BollstResults is True the whole lookup is skipped and the labels keep
                    ' whatever they already show.
                    If BollstResults = False Then
                        Category_Selected = False
                        SkipFolder = False
                        ' The list selection is cleared first, so a stale highlight does not
                        ' remain when the node is not found again in List_Results below.
                        List_Results.SelectedItem = Nothing
                        Dim myCommand As OleDbCommand
                        Dim myReader As OleDbDataReader
                        Dim i As Object
                        Try
                            myCommand = New OleDbCommand()
                            With myCommand
                                .Connection = New OleDbConnection(NetworkDBConnectionString)
                                .Connection.Open()
                                ' OleDb binds ? placeholders by position, so the parameter name is
                                ' only a label. The node text is passed as data, which lets folder
                                ' names containing quotes work.
                                .CommandText = "SELECT * FROM FolderNames WHERE FolderName = ?"
                                .Parameters.AddWithValue("@FolderName", FolderView1.SelectedNode.Text)
                                myReader = .ExecuteReader()
                            End With
                            i = 0
                            ' Each matching row overwrites the labels, so with duplicate folder
                            ' names the last row read is the one displayed. i counts the rows and
                            ' chooses the branch after the loop.
                            While myReader.Read()
                                lbl_Drawer.Visible = False

                                lbl_Name.Text = myReader("Name").ToString
                                lbl_Index.Text = myReader("File_Index").ToString
                                DescriptionToDisplay = myReader("FullText").ToString
                                lbl_Category.Text = myReader("Category").ToString
                                lbl_Keywords.Text = myReader("Keywords").ToString
                                lbl_IndexRange.Text = myReader("MinIndex").ToString + "-" + myReader("MaxIndex").ToString
                                File_ID.Text = myReader("File_ID").ToString
                                ' Marked is converted to Boolean late under Option Strict Off, so
                                ' the column must hold a value that converts. Only OleDbException
                                ' is caught by this Try.
                                Chbx_Marked.Checked = myReader("Marked")
                                BolChanged = False

                                picture_fix.Visible = False
                                FolderColor = myReader("FolderColor").ToString
                                If FolderColor = "White" Then
                                    FileFinder_Background.BackgroundImage = My.Resources.SD_White
                                ElseIf FolderColor = "Black" Then
                                    FileFinder_Background.BackgroundImage = My.Resources.SD_Black
                                ElseIf FolderColor = "Blue" Then
                                    FileFinder_Background.BackgroundImage = My.Resources.SD_Blue
                                ElseIf FolderColor = "Light Blue" Then
                                    FileFinder_Background.BackgroundImage = My.Resources.SD_LightBlue
                                ElseIf FolderColor = "Green" Then
                                    FileFinder_Background.BackgroundImage = My.Resources.SD_Green
                                ElseIf FolderColor = "Grey" Then
                                    FileFinder_Background.BackgroundImage = My.Resources.SD_Grey
                                ElseIf FolderColor = "Purple" Then
                                    FileFinder_Background.BackgroundImage = My.Resources.SD_Purple
                                ElseIf FolderColor = "Manilla" Then
                                    FileFinder_Background.BackgroundImage = My.Resources.SD_Manilla
                                ElseIf FolderColor = "Orange" Then
                                    FileFinder_Background.BackgroundImage = My.Resources.SD_Orange
                                ElseIf FolderColor = "Pink" Then
                                    FileFinder_Background.BackgroundImage = My.Resources.SD_Pink
                                ElseIf FolderColor = "Red" Then
                                    FileFinder_Background.BackgroundImage = My.Resources.SD_Red
                                ElseIf FolderColor = "Yellow" Then
                                    FileFinder_Background.BackgroundImage = My.Resources.SD_Yellow
                                End If
                                FileFinder_Image.Image = FileFinder_Background.BackgroundImage
                                i += 1
                            End While
                        Catch myException As OleDbException
                            ' On a database error the message is shown and the handler returns at
                            ' once. That skips the search call, the expansion toggle and the
                            ' cursor reset at the end of the method.
                            MsgBox(myException.Message)
                            Exit Sub
                        End Try
                        myReader.Close()
                        myCommand.Connection.Close()

                        If i > 0 Then
                            ' Scans List_Results for the first entry that begins with the node's
                            ' display name. x is an Object counter under Option Strict Off.
                            For x = 0 To (List_Results.Items.Count - 1) Step 1
                                ' The first list entry that starts with the display name, taken
                                ' as plain text, is selected.
                                If InStr(List_Results.Items.Item(x), FolderView1.SelectedNode.DisplayName) = 1 Then
                                    ' BypassListSelect is raised around the SelectedIndex change
                                    ' so the list's own selection handling can tell that this
                                    ' change came from the tree.
                                    BypassListSelect = True
                                    List_Results.SelectedIndex = x
                                    BypassListSelect = False
                                    ' Edit and folder delete are enabled once the list entry is
                                    ' found. If no entry matches, both buttons keep their earlier
                                    ' state.
                                    btn_Edit.Enabled = True
                                    btn_delete_folder.Enabled = True
                                    Refresh()
                                    Exit For
                                End If
                            Next
                        Else
                            ' No folder row was found, so the node is tried as a drawer, matched
                            ' by FullCategory against the node text. The folder-level buttons are
                            ' disabled first.
                            btn_delete_folder.Enabled = False
                            btn_Edit.Enabled = False
                            Try
                                myCommand = New OleDbCommand()
                                With myCommand
                                    .Connection = New OleDbConnection(NetworkDBConnectionString)
                                    .Connection.Open()
                                    .CommandText = "SELECT * FROM Filing_Cabinet_Drawers WHERE FullCategory = ?"
                                    .Parameters.AddWithValue("@FullCategory", FolderView1.SelectedNode.Text)
                                    myReader = .ExecuteReader()
                                End With
                                i = 0
                                ' A drawer row shows the drawer name, clears the folder detail
                                ' labels and disables file delete and cut. i is raised for each
                                ' row, and afterwards only whether it is still zero matters.
                                While myReader.Read()

                                    lbl_Drawer.Text = FolderView1.SelectedNode.Text
                                    lbl_Drawer.Visible = True
                                    Category_Selected = True

                                    '' check the folder icon color
                                    picture_fix.Visible = False
                                    FolderColor = myReader("FolderColor").ToString
                                    ' Uses the same colour names as the folder branch but with
                                    ' drawer artwork. An unmatched colour again keeps the old
                                    ' picture.
                                    If FolderColor = "White" Then
                                        FileFinder_Background.BackgroundImage = My.Resources.SD_Drawer_White
                                    ElseIf FolderColor = "Black" Then
                                        FileFinder_Background.BackgroundImage = My.Resources.SD_Drawer_Black
                                    ElseIf FolderColor = "Blue" Then
                                        FileFinder_Background.BackgroundImage = My.Resources.SD_Drawer_Blue
                                    ElseIf FolderColor = "Light Blue" Then
                                        FileFinder_Background.BackgroundImage = My.Resources.SD_Drawer_LightB
                                    ElseIf FolderColor = "Green" Then
                                        FileFinder_Background.BackgroundImage = My.Resources.SD_Drawer_Green
                                    ElseIf FolderColor = "Grey" Then
                                        FileFinder_Background.BackgroundImage = My.Resources.SD_Drawer_Grey
                                    ElseIf FolderColor = "Purple" Then
                                        FileFinder_Background.BackgroundImage = My.Resources.SD_Drawer_Purple
                                    ElseIf FolderColor = "Manilla" Then
                                        FileFinder_Background.BackgroundImage = My.Resources.SD_Drawer_Manill
                                    ElseIf FolderColor = "Orange" Then
                                        FileFinder_Background.BackgroundImage = My.Resources.SD_Drawer_Orange
                                    ElseIf FolderColor = "Pink" Then
                                        FileFinder_Background.BackgroundImage = My.Resources.SD_Drawer_Pink
                                    ElseIf FolderColor = "Red" Then
                                        FileFinder_Background.BackgroundImage = My.Resources.SD_Drawer_Red
                                    ElseIf FolderColor = "Yellow" Then
                                        FileFinder_Background.BackgroundImage = My.Resources.SD_Drawer_Yellow
                                    End If
                                    FileFinder_Image.Image = FileFinder_Background.BackgroundImage
                                    i += 1
                                    lbl_Name.Text = ""
                                    lbl_Index.Text = ""
                                    lbl_Category.Text = ""
                                    lbl_Keywords.Text = ""
                                    lbl_IndexRange.Text = ""
                                    File_ID.Text = ""
                                    btn_Delete.Enabled = False
                                    btn_Cut.Enabled = False
                                    i += 1
                                End While
                            Catch myException As OleDbException
                                MsgBox(myException.Message)
                                Exit Sub
                            End Try
                            myReader.Close()
                            myCommand.Connection.Close()
                        End If
                        ' i is zero only when the query that ran last found no rows. The root node
                        ' gets cleared labels with folder-level buttons off. Any other unmatched
                        ' node gets the background picture and SkipFolder set.
                        If i = 0 Then
                            If FolderView1.SelectedNode.Path = FolderView1.RootFolder Then
                                btn_delete_folder.Enabled = False
                                btn_Edit.Enabled = False
                                BypassFolderSelect = True
                                lbl_Name.Text = ""
                                lbl_Index.Text = ""
                                lbl_Category.Text = ""
                                lbl_Keywords.Text = ""
                                picture_fix.Visible = True
                                FileFinder_Background.BackgroundImage = My.Resources.SD_back
                                FileFinder_Image.Image = FileFinder_Background.BackgroundImage

                                lbl_Drawer.Visible = False
                                BypassFolderSelect = False
                            Else
                                picture_fix.Visible = True
                                FileFinder_Background.BackgroundImage = My.Resources.SD_back
                                FileFinder_Image.Image = FileFinder_Background.BackgroundImage

                                lbl_Drawer.Visible = False
                                lbl_Category.Text = ""
                                lbl_Name.Text = ""
                                lbl_Index.Text = ""
                                lbl_Keywords.Text = ""
                                ' SkipFolder marks the node as neither a recorded folder nor a
                                ' drawer. It was cleared at the start of this lookup, so it
                                ' reflects only the current selection.
                                SkipFolder = True
                            End If
                        End If
                    End If
                End If
            Else
                ' The pending bypass is consumed here without reading any details.
                BypassFolderSelect = False
                FolderView1.Refresh()
            End If
        End If
        ' Reached on every selection that did not exit on a database error, including before
        ' BolLoaded is set.
        GoogleSearch()
        ' Selecting a node toggles its expansion, so clicking an open node collapses it. The node
        ' at R_VFC_Location is expanded instead of toggled.
        If Not FolderView1.SelectedNode.Path = R_VFC_Location Then
            If Not FolderView1.SelectedNode.Expanded = True Then
                FolderView1.SelectedNode.Expanded = True
            Else
                FolderView1.SelectedNode.Expanded = False
            End If
        Else
            FolderView1.SelectedNode.Expanded = True
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each of ', [ and ] is stripped with a message, and the caret moves to the end. Assigning
    ''' Text raises TextChanged again, so a nested run searches the cleaned text before this run
    ''' continues and searches it too. For example, typing ab'c shows one message, and SearchDB runs
    ''' twice for abc.
    ''' </summary>
    Private Sub tbx_Search_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_Search.TextChanged
        If Not InStr(tbx_Search.Text, "'", CompareMethod.Text) = 0 Then
            MsgBox("The search cannot contain the following character" & vbCr & " ' ", MsgBoxStyle.Information)
            tbx_Search.Text = Replace(tbx_Search.Text, "'", "")
            tbx_Search.SelectionStart = Len(tbx_Search.Text)
        End If
        If Not InStr(tbx_Search.Text, "[", CompareMethod.Text) = 0 Then
            MsgBox("The search cannot contain the following character" & vbCr & "  [", MsgBoxStyle.Information)
            tbx_Search.Text = Replace(tbx_Search.Text, "[", "")
            tbx_Search.SelectionStart = Len(tbx_Search.Text)
        End If
        If Not InStr(tbx_Search.Text, "]", CompareMethod.Text) = 0 Then
            MsgBox("The search cannot contain the following character" & vbCr & "  ]", MsgBoxStyle.Information)
            tbx_Search.Text = Replace(tbx_Search.Text, "]", "")
            tbx_Search.SelectionStart = Len(tbx_Search.Text)
        End If
        Cursor = Cursors.WaitCursor
        SearchDB()
        Cursor = Cursors.Default
    End Sub

    Private Sub btn_Views_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Views.Click
        Dim newViewStyle As Integer
        newViewStyle = CInt(FileView1.ViewStyle)
        ' Steps ViewStyle by its integer value modulo 5 and skips 2. The cycle is 0→1→3→4→0,
        ' because from 1 the step to 2 is pushed on to 3. A current value of 2 set elsewhere moves
        ' to 3.
        newViewStyle = (newViewStyle + 1) Mod 5
        If newViewStyle = 2 Then newViewStyle = (newViewStyle + 1) Mod 5
        FileView1.ViewStyle = CType(newViewStyle, SkySoftware.FileViewControl.ViewStyles)
        ' The colour icons are reloaded after each style change, with bolLoadingColorIcons raised
        ' before LoadColorIcons runs.
        bolLoadingColorIcons = True
        LoadColorIcons()
        FileView1.ResumeLayout()
        FileView1.Visible = True
    End Sub
    Private Sub SubFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Me.FileView1.CreateNewFolder(True)
    End Sub
    Private Sub AnnualFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnualFolderToolStripMenuItem.Click, AnnualFolderToolStripMenuItem1.Click
        ' The Integer year from the local clock becomes the new folder's name through a late
        ' conversion under Option Strict Off.
        Me.FileView1.CreateNewFolderFromName(My.Computer.Clock.LocalTime.Year)
    End Sub
    Private Sub btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print.Click
        FileView1.ExecuteCmdForAllSelected(SkySoftware.FileViewControl.ShellCommands.ShellCmd_Print)
    End Sub
    Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click
        Try
            ' After moving up one level, the tree's selected node is collapsed if the new folder's
            ' display name equals any CategoriesFull entry.
            FileView1.GoUp()
            Dim i
            ' Every entry of CategoriesFull is compared; a failing GoUp ends the work through the
            ' empty Catch.
            For i = 0 To UBound(CategoriesFull) Step 1
                If FileView1.CurrentFolderDisplayName = CategoriesFull(i) Then
                    FolderView1.SelectedNode.Expanded = False
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btn_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Search.Click
        ' The version is compared part by part: systems after 6.0.6000 get the search command,
        ' and others get the properties dialog.
        If New Version(My.Computer.Info.OSVersion) > New Version("6.0.6000") Then 'Check if using Vista
            FolderView1.SelectedNode.ExecuteShellCommand(SkySoftware.FolderViewControl.ShellCommands.ShellCmd_SearchJacket)
        Else
            FolderView1.SelectedNode.ExecuteShellCommand(SkySoftware.FolderViewControl.ShellCommands.ShellCmd_Properties)
        End If
    End Sub
    Private Sub btn_Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cut.Click
        ExecuteShellCommand(SkySoftware.FileViewControl.ShellCommands.ShellCmd_Cut)
    End Sub
    Private Sub btn_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Copy.Click
        ExecuteShellCommand(SkySoftware.FileViewControl.ShellCommands.ShellCmd_Copy)
        ' Paste is enabled after a copy. Cut does not enable it in this handler.
        btn_Paste.Enabled = True
    End Sub
    Private Sub btn_Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Paste.Click
        ExecuteShellCommand(SkySoftware.FileViewControl.ShellCommands.ShellCmd_Paste)
    End Sub
    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        ExecuteShellCommand(SkySoftware.FileViewControl.ShellCommands.ShellCmd_Delete)
    End Sub
    ''' <summary>
    ''' Routes a shell command. With the tree focused, the command runs on the selected node.
    ''' Otherwise it runs on the file view's selected items, or on the current folder when none are
    ''' selected. Delete is only ever sent to selected file-view items; on the tree or on the folder
    ''' itself it does nothing.
    ''' </summary>
    Private Sub ExecuteShellCommand(ByVal cmd As SkySoftware.FileViewControl.ShellCommands)
        If Me.FolderView1.Focused Then
            ' CType converts the file-view command to the tree's enum by underlying value, so both
            ' enums must keep the same numbers for the same commands.
            If cmd <> SkySoftware.FileViewControl.ShellCommands.ShellCmd_Delete Then FolderView1.SelectedNode.ExecuteShellCommand(CType(cmd, SkySoftware.FolderViewControl.ShellCommands))
        Else
            If FileView1.SelectedCount = 0 Then
                If cmd <> SkySoftware.FileViewControl.ShellCommands.ShellCmd_Delete Then FileView1.ExecuteCmdForFolder(cmd)
            Else
                If cmd = SkySoftware.FileViewControl.ShellCommands.ShellCmd_Delete Then
                    ' From here to the end of the method, runtime errors are skipped and execution
                    ' continues with the next statement, so a failing delete raises nothing.
                    On Error Resume Next
                    If Not FileView1.SelectedCount = 0 Then FileView1.ExecuteCmdForAllSelected(cmd)
                Else
                    FileView1.ExecuteCmdForAllSelected(cmd)
                End If
            End If
        End If
    End Sub
    Private Sub btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_New.Click
        ' The selected path is stored in settings before NewFolder runs. Refresh_VFC runs after it
        ' returns, including when a license limit stopped the creation.
        My.Settings.Current_Network_Folder = FolderView1.SelectedNode.Path
        NewFolder()
        Refresh_VFC()
    End Sub
    ''' <summary>
    ''' Finds the highest id in FileFile_ID and checks it against the limit for R_Licensed_Type.
    ''' Then it shows CreateFile modally, reruns the search, refreshes the file view and restores
    ''' the search text.
    ''' </summary>
    Private Sub NewFolder()
        Dim NewFolderForm As CreateFile
        Dim q As Object
        Dim i = 0
        ' Scans indexes 0 to 1000 and stops at the first entry that compares equal to Nothing. The
        ' limit below tests the highest id, not the number of entries. For example, ids 4 and 250
        ' give i = 250, which a 200-folder limit refuses.
        For q = 0 To 1000 Step 1
            If FileFile_ID(q) = Nothing Then Exit For 'Exit when we are bigger than the current list of file_id's
            'checks if there file id is bigger than ours, if it is we have something higher
            If i < FileFile_ID(q) Then
                i = FileFile_ID(q)
            End If
        Next
        ' License type strings must match exactly. Any unlisted value falls to the Case Else
        ' limit, where i = 20 already refuses a new folder.
        Select Case R_Licensed_Type
            Case "The Small Business Virtual Filing Cabinet"
                If i >= 1000 Then
                    MsgBox("The Professional Virtual Filing Cabinet is limited to 1000 Folders - You have already created " & i & " Folders, Upgrade Now to continue...")
                    Exit Sub
                End If
            Case "The Personal Virtual Filing Cabinet"
                If i >= 200 Then
                    MsgBox("The Personal Virtual Filing Cabinet is limited to 200 Folders - You have already created " & i & " Folders, Upgrade Now to continue...")
                    Exit Sub
                End If
            Case "The Professional Virtual Filing Cabinet"
                If i >= 1000 Then
                    MsgBox("The Corporate Virtual Filing Cabinet is limited to 1000 Folders - You have already created " & i & " Folders, Upgrade Now to continue...")
                    Exit Sub
                End If
            Case Else
                If i >= 20 Then
                    MsgBox("The Virtual Filing Cabinet - TRIAL Version is limited to 20 Folders - You have already created " & i & " Folders, Upgrade Now to continue...")
                    Exit Sub
                End If
        End Select

        My.Settings.TempSearch = tbx_Search.Text
        My.Settings.Save()

        NewFolderForm = New CreateFile
        NewFolderForm.ShowDialog()

        SearchDB()

        FileView1.RefreshView()
        tbx_Search.Text = ""
        tbx_Search.Text = My.Settings.TempSearch
    End Sub
    Private Sub btn_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Edit.Click
        EditFolder()
    End Sub
End Class
