' Writes the edits from the form's edit controls back to the Filing_Cabinet table and keeps the
' matching folder on disk in step. The save handler first finds the record's slot in the cached
' per-file arrays (FileIndex, FileName, FileGroup and the rest) by its old index. It then compares
' each edit control with its read-only label or cached value and, for each difference, renames,
' moves, creates or deletes the folder before running a parameterised UPDATE keyed on File_ID. It
' then refreshes those caches, returns the form to browse mode, reruns the search and reselects
' the saved record. A separate routine refreshes both folder views between two flags.
Partial Public Class FilingCabinet
    Inherits System.Windows.Forms.Form

#Region "File Data Dimensioning"

#End Region

#Region "Button Handeling"
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Me.Cursor = Cursors.WaitCursor
        Dim BolUpdatedDirectory As Boolean = False
        Dim CurrentListItem
        Dim FileNo

        ' One command and connection serve every UPDATE below; each step swaps CommandText and
        ' clears the parameters before reuse, because OleDb binds "?" placeholders by position.
        Dim DBCom As New OleDb.OleDbCommand
        'go through and match the file_index.text to the index in the database
        For FileNo = 0 To FileCount - 1
            ' lbl_Index still holds the index shown before editing, so this finds the cached slot
            ' for the record being saved; every later array write uses this FileNo.
            If FileIndex(FileNo) = lbl_Index.Text Then
                Exit For
            End If
        Next
        ' Database and folder work only happens when a record is loaded and something was edited;
        ' the search refresh and control reset below run in every case.
        If BolLoaded = True Then
            If BolChanged = True Then
                Try
                    With DBCom
                        .Connection = New OleDb.OleDbConnection(NetworkDBConnectionString)
                        .Connection.Open()
                        ' Index and name changes are handled one after the other. When a folder
                        ' exists it is renamed to "index - name" from the edit boxes first, and
                        ' the database is only updated if that rename did not throw.
                        If lbl_Index.Text <> tbx_Index.Text Then
                            BolUpdatedDirectory = True
                            'rename the folder if there is one
                            If Microsoft.VisualBasic.Dir(FolderView1.SelectedNode.Path, FileAttribute.Directory) <> "" Then
                                'only if the index has changed, rename.
                                Try
                                    ' RenameDirectory takes only the new leaf name, so the folder
                                    ' stays in its current parent. For example, index 1203 and
                                    ' name Taxes give "1203 - Taxes".
                                    My.Computer.FileSystem.RenameDirectory(FolderView1.SelectedNode.Path, tbx_Index.Text & " - " & tbx_Name.Text)
                                    .CommandText = "UPDATE Filing_Cabinet SET File_Index = ? WHERE File_ID = ?"
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("?", tbx_Index.Text)
                                    .Parameters.AddWithValue("?", File_ID.Text)
                                    .ExecuteNonQuery()

                                    lbl_Index.Text = tbx_Index.Text
                                    FileIndex(FileNo) = tbx_Index.Text
                                Catch ex As Exception
                                    ' On failure nothing for this field reaches the database or
                                    ' the caches. The sub exits with the edit controls still shown
                                    ' and BolChanged still True, so Save can be tried again.
                                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Unable to rename the directory at this time...")
                                    DBCom.Connection.Close()
                                    Me.Cursor = Cursors.Default
                                    Exit Sub
                                End Try
                            Else
                                ' No folder exists for this record, so only the database row and
                                ' the caches change.
                                .CommandText = "UPDATE Filing_Cabinet SET File_Index = ? WHERE File_ID = ?"
                                .Parameters.Clear()
                                .Parameters.AddWithValue("?", tbx_Index.Text)
                                .Parameters.AddWithValue("?", File_ID.Text)
                                .ExecuteNonQuery()
                                lbl_Index.Text = tbx_Index.Text
                                FileIndex(FileNo) = tbx_Index.Text
                            End If
                        End If
                        If lbl_Name.Text <> tbx_Name.Text Then
                            BolUpdatedDirectory = True
                            'if it has a directory rename it
                            If Microsoft.VisualBasic.Dir(FolderView1.SelectedNode.Path, FileAttribute.Directory) <> "" Then
                                Try
                                    ' Uses the same "index - name" target as the index rename, so
                                    ' a folder ends up named after both edited values whichever of
                                    ' the two changed.
                                    My.Computer.FileSystem.RenameDirectory(FolderView1.SelectedNode.Path, tbx_Index.Text & " - " & tbx_Name.Text)
                                    .CommandText = "UPDATE Filing_Cabinet SET Name = ? WHERE File_ID = ?"
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("?", tbx_Name.Text)
                                    .Parameters.AddWithValue("?", File_ID.Text)
                                    .ExecuteNonQuery()

                                    lbl_Name.Text = tbx_Name.Text
                                    FileName(FileNo) = tbx_Name.Text
                                Catch ex As Exception
                                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Unable to rename the directory at this time...")
                                    DBCom.Connection.Close()
                                    Me.Cursor = Cursors.Default
                                    Exit Sub
                                End Try
                            Else
                                .CommandText = "UPDATE Filing_Cabinet SET Name = ? WHERE File_ID = ?"
                                .Parameters.Clear()
                                .Parameters.AddWithValue("?", tbx_Name.Text)
                                .Parameters.AddWithValue("?", File_ID.Text)
                                .ExecuteNonQuery()
                                lbl_Name.Text = tbx_Name.Text
                                FileName(FileNo) = tbx_Name.Text
                            End If
                        End If

                        'move the folder if there is one
                        If cbx_Category.SelectedIndex <> -1 Then
                            ' The old category is read from the cached arrays at FileNo.
                            If FileFullCategory(FileNo) <> cbx_Category.Text Then
                                ' Both paths end in the already updated "index - name", because
                                ' the rename steps above have run by now. Only the category
                                ' segment differs: the cached old one against the combo's text.
                                Dim DirectoryLocation As Object = R_VFC_Location & "\" & FileFullCategory(FileNo) & "\" & tbx_Index.Text & " - " & tbx_Name.Text
                                Dim NewFolder As Object = R_VFC_Location & "\" & cbx_Category.Text & "\" & tbx_Index.Text & " - " & tbx_Name.Text
                                ' If there is no folder under the old category path, the branch
                                ' below updates only the database.
                                If Microsoft.VisualBasic.Dir(CStr(DirectoryLocation), FileAttribute.Directory) <> "" Then
                                    Try
                                        My.Computer.FileSystem.MoveDirectory(CStr(DirectoryLocation), CStr(NewFolder))
                                        .CommandText = "UPDATE Filing_Cabinet SET Category = ? WHERE File_ID = ?"
                                        .Parameters.Clear()
                                        ' The database and FileGroup store the Categories entry at
                                        ' the combo's position, while the folder path uses the
                                        ' combo's display text. The two lists must stay in the
                                        ' same order.
                                        .Parameters.AddWithValue("?", Categories(cbx_Category.SelectedIndex))
                                        .Parameters.AddWithValue("?", File_ID.Text)
                                        .ExecuteNonQuery()

                                        lbl_Category.Text = Categories(cbx_Category.SelectedIndex)
                                        FileGroup(FileNo) = Categories(cbx_Category.SelectedIndex)
                                    Catch ex As Exception
                                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Unable to rename the directory at this time...")
                                        DBCom.Connection.Close()
                                        Me.Cursor = Cursors.Default
                                        Exit Sub
                                    End Try
                                Else
                                    'database change only
                                    .CommandText = "UPDATE Filing_Cabinet SET Category = ? WHERE File_ID = ?"
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("?", Categories(cbx_Category.SelectedIndex))
                                    .Parameters.AddWithValue("?", File_ID.Text)
                                    .ExecuteNonQuery()
                                    lbl_Category.Text = Categories(cbx_Category.SelectedIndex)
                                    FileGroup(FileNo) = Categories(cbx_Category.SelectedIndex)
                                End If
                                ' The slot's index range and full category are refreshed whichever
                                ' branch ran, so the cache matches the new category.
                                FileMinIndex(FileNo) = CategoriesMin(cbx_Category.SelectedIndex)
                                FileMaxIndex(FileNo) = CategoriesMax(cbx_Category.SelectedIndex)
                                FileFullCategory(FileNo) = cbx_Category.Text
                            End If
                        End If

                        'update the keywords if there is a change
                        If lbl_Keywords.Text <> tbx_Keywords.Text Then
                            .CommandText = "UPDATE Filing_Cabinet SET Keywords = ? WHERE File_ID = ?"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("?", tbx_Keywords.Text)
                            .Parameters.AddWithValue("?", File_ID.Text)
                            .ExecuteNonQuery()

                            lbl_Keywords.Text = tbx_Keywords.Text
                            FileKeyWords(FileNo) = tbx_Keywords.Text
                        End If

                        'Update the mark status if there is a change
                        If Chbx_Marked.Checked <> FileMarked(FileNo) Then
                            .CommandText = "UPDATE Filing_Cabinet SET Marked = ? WHERE File_ID = ?"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("?", CStr(Chbx_Marked.CheckState))
                            .Parameters.AddWithValue("?", File_ID.Text)
                            .ExecuteNonQuery()
                        Else
                            ' The reprint question is asked only when Marked was left alone and
                            ' the index or name changed. This covers the case where no rename
                            ' happened because the folder did not exist.
                            If BolUpdatedDirectory = True Then
                                Dim RemarkFolderMsg As Object = MsgBox("You have changed this folder compared to your filing cabinet folders, would you like to reprint the tab & labels for this file the on the next print run?", MsgBoxStyle.YesNo, "Add this folder to the next print run?")
                                If RemarkFolderMsg = MsgBoxResult.Yes Then
                                    ' Sets Marked to the literal True, so the record is flagged
                                    ' for the next print run without the checkbox changing.
                                    .CommandText = "UPDATE Filing_Cabinet SET Marked = True WHERE File_ID = ?"
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("?", File_ID.Text)
                                    .ExecuteNonQuery()
                                Else

                                End If
                            End If
                        End If

                        'update EFolder if there is a change
                        If Chbx_NetworkFolder.Checked <> FileEFolder(FileNo) Then
                            ' Turning the network folder on creates the category folder and then
                            ' the "index - name" folder under R_VFC_Location, skipping any that
                            ' already exist. Each new folder gets the System attribute.
                            If Chbx_NetworkFolder.CheckState = CheckState.Checked Then
                                Dim FolderLoc As Object = R_VFC_Location & "\"
                                Dim FolderName As Object
                                Dim FolderResults As Object
                                FolderName = cbx_Category.Text
                                FolderResults = Microsoft.VisualBasic.Dir(FolderLoc & FolderName, FileAttribute.Directory)
                                ' Dir returns an empty string when nothing matches. VB treats
                                ' Nothing as equal to "" here, so this branch means the folder is
                                ' missing.
                                If FolderResults = Nothing Then
                                    MkDir(FolderLoc & FolderName)
                                    SetAttr(FolderLoc & FolderName, FileAttribute.System)
                                Else
                                    'do Nothing
                                End If
                                FolderLoc = FolderLoc & FolderName & "\"
                                FolderName = tbx_Index.Text & " - " & tbx_Name.Text
                                FolderResults = Nothing
                                FolderResults = Microsoft.VisualBasic.Dir(FolderLoc & FolderName, FileAttribute.Directory)
                                If FolderResults = Nothing Then
                                    'code to create the network folder
                                    MkDir(FolderLoc & FolderName)
                                    SetAttr(FolderLoc & FolderName, FileAttribute.System)
                                Else

                                End If
                                .CommandText = "UPDATE Filing_Cabinet SET EFolder = ? WHERE File_ID = ?"
                                .Parameters.Clear()
                                .Parameters.AddWithValue("?", CStr(Chbx_NetworkFolder.CheckState))
                                .Parameters.AddWithValue("?", File_ID.Text)
                                .ExecuteNonQuery()
                            Else
                                'you are removing a network folder
                                Dim FolderLoc As Object = R_VFC_Location & "\"
                                Dim FolderName As Object
                                Dim FolderResults As Object

                                FolderName = cbx_Category.Text
                                FolderLoc = FolderLoc & FolderName & "\"
                                FolderName = tbx_Index.Text & " - " & tbx_Name.Text
                                FolderResults = Nothing
                                FolderResults = Microsoft.VisualBasic.Dir(FolderLoc & FolderName, FileAttribute.Directory)
                                If FolderResults <> Nothing Then
                                    'code to delete the network folder
                                    Try
                                        My.Computer.FileSystem.DeleteDirectory(FolderLoc & FolderName, FileIO.DeleteDirectoryOption.DeleteAllContents)
                                        .CommandText = "UPDATE Filing_Cabinet SET EFolder = ? WHERE File_ID = ?"
                                        .Parameters.Clear()
                                        .Parameters.AddWithValue("?", CStr(Chbx_NetworkFolder.CheckState))
                                        .Parameters.AddWithValue("?", File_ID.Text)
                                        .ExecuteNonQuery()
                                    Catch ex As Exception
                                        ' Unlike the rename failures, this one does not leave the
                                        ' sub. The database keeps EFolder set and the rest of the
                                        ' save continues.
                                        MsgBox(ex.Message, MsgBoxStyle.Information, "Unable to delete that folder at this time...")
                                    End Try
                                Else
                                    'database change only
                                    .CommandText = "UPDATE Filing_Cabinet SET EFolder = ? WHERE File_ID = ?"
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("?", CStr(Chbx_NetworkFolder.CheckState))
                                    .Parameters.AddWithValue("?", File_ID.Text)
                                    .ExecuteNonQuery()
                                End If
                            End If
                        End If

                        ' Cleared only when every step inside the Try succeeded. Any exception
                        ' leaves it True.
                        BolChanged = False
                    End With
                Catch ex As Exception
                    ' Any database or file error not caught above lands here. The connection is
                    ' closed and the form stays in edit mode.
                    MsgBox(ex.Message)
                    DBCom.Connection.Close()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End Try

                ''Dispose of the filing cabinet connection
                DBCom.Connection.Close()
                DBCom.Dispose()
            End If
        End If

        ' Rebuilds the cached search text from the name and keywords in this slot. For example,
        ' Taxes with keywords "irs 2010" becomes "Taxes: irs 2010". This runs even when nothing
        ' was saved.
        FileFullText(FileNo) = FileName(FileNo) & ": " & FileKeyWords(FileNo)

        ' From here on the form leaves edit mode: the editors and their captions are hidden, the
        ' read-only labels are shown, and browsing and searching controls are enabled again.
        tool_search.Enabled = True
        tool_fileview.Enabled = True
        tool_folderview.Enabled = True

        btn_Save.Visible = False
        btn_Cancel.Visible = False
        btn_New.Enabled = True

        btn_Edit.Enabled = True
        btn_delete_folder.Enabled = True
        btn_PrintWizard.Enabled = True

        lbl_Index.Visible = True
        lbl_Name.Visible = True
        lbl_Keywords.Visible = True
        lbl_Category.Visible = True

        Index.Visible = False
        Title.Visible = False
        Keywords.Visible = False
        Category.Visible = False
        Chbx_Marked.Visible = False
        Chbx_NetworkFolder.Visible = False

        tbx_Index.Visible = False
        tbx_Name.Visible = False
        tbx_Keywords.Visible = False
        cbx_Category.Visible = False

        ShComboBox1.Enabled = True
        tbx_Search.Enabled = True
        btn_Refresh.Enabled = True
        btn_Search.Enabled = True
        List_Results.Enabled = True
        FolderView1.Enabled = True
        FileView1.Enabled = True

        ' The saved record's index is captured before SearchDB repopulates List_Results, so the
        ' record can be found again in the new list.
        Dim File_Selection As String = lbl_Index.Text
        SearchDB() 'refresh the list view
        'reselect the correct item
        For CurrentListItem = 0 To List_Results.Items.Count - 1
            ' List entries begin with "index - ", so the text before the first " - " is compared
            ' with the saved index. The loop does not stop on a match, so the last matching entry
            ' is selected.
            If Split(List_Results.Items(CurrentListItem), " - ")(0) = File_Selection Then
                List_Results.SelectedIndex = CurrentListItem
            End If
        Next


        btn_Cancel.Visible = False
        btn_Save.Visible = False
        btn_New.Enabled = True
        btn_Edit.Enabled = True
        btn_delete_folder.Enabled = True
        tool_search.Enabled = True
        tool_fileview.Enabled = True
        tool_folderview.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Any change to this checkbox marks the record as edited, so the next Save goes into the
    ''' database block.
    ''' </summary>
    Private Sub Chbx_Disabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BolChanged = True
    End Sub

#End Region

#Region "Color Icons"
    ''' <summary>
    ''' Sets bolLoadingColorIcons before both views redraw and sets bolLoadedColorIcons only after
    ''' both RefreshView calls return. Neither flag is cleared here.
    ''' </summary>
    Private Sub LoadColorIcons()
        bolLoadingColorIcons = True
        FolderView1.RefreshView()
        FileView1.RefreshView()
        bolLoadedColorIcons = True
    End Sub
#End Region

End Class
