' Holds the FilingCabinet form's event handlers for the file view, folder deletion, keyword
' editing, document printing, help and web links, safe and advanced mode, the tray icon and window
' layout. Cabinet folders are named "index - name" from the parallel arrays FileIndex and
' FileName, and category folders come from CategoriesFull. The selection handler sets the shared
' flag bol_KnownFolder, and the label-edit, shell-command and context-menu handlers read it to
' stop cabinet folders from being renamed, cut or deleted. Database changes go through OleDb to
' the Filing_Cabinet table and are followed by Refresh_VFC or SearchDB. Window size, state and
' mode are saved in My.Settings.
Option Explicit On
Imports System
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports SkySoftware.FileViewControl
Imports SkySoftware.ShellObjects
Imports SkySoftware.ShComboBoxControl
Imports SkySoftware.FolderViewControl
Imports Microsoft.Win32

Partial Public Class FilingCabinet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides whether the selected item is a cabinet folder and sets the toolbar to match. Text
    ''' that equals a category name, or has the form "index - name", sets bol_KnownFolder. The
    ''' label-edit, shell-command and context-menu handlers then read that flag.
    ''' </summary>
    Private Sub FileView1_AfterSelectionChange(ByVal sender As Object, ByVal e As SkySoftware.FileViewControl.FileViewEventArgs) Handles FileView1.AfterSelectionChange
        Dim i As Object

        Me.Cursor = Cursors.WaitCursor
        ' Reset on every selection so the result for the last item never carries over to this one.
        bol_KnownFolder = False

        ' Both loops include their upper bound, so slot CategoryCount and slot FileCount are
        ' tested too.
        For i = 0 To CategoryCount Step 1
            If e.Item.Text = CategoriesFull(i) Then
                bol_KnownFolder = True
                Exit For
            End If
        Next

        If bol_KnownFolder = False Then
            For i = 0 To FileCount Step 1
                ' Item "12 - Invoices" matches when FileIndex(i) is "12" and FileName(i) is
                ' "Invoices".
                If e.Item.Text = FileIndex(i) & " - " & FileName(i) Then
                    bol_KnownFolder = True
                    Exit For
                End If
            Next
        End If

        ' For an ordinary file, Delete, Cut, Copy and Print follow whether the item is now
        ' selected, so a deselection turns all four off again.
        If bol_KnownFolder = False Then
            If e.Item.Selected = False Then
                btn_Delete.Enabled = False
                btn_Cut.Enabled = False
                btn_Copy.Enabled = False
                btn_Print.Enabled = False
            Else
                btn_Delete.Enabled = True
                btn_Cut.Enabled = True
                btn_Copy.Enabled = True
                btn_Print.Enabled = True
            End If
        Else
            ' For a cabinet folder, Print, Cut and Delete are turned off and Up is turned on. Copy
            ' keeps whatever state it had before.
            btn_Print.Enabled = False
            btn_Up.Enabled = True
            btn_Cut.Enabled = False
            btn_Delete.Enabled = False
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub FileView1_BackgroundRightClick(ByVal sender As Object, ByVal e As SkySoftware.FileViewControl.BackgroundClickedEventArgs) Handles FileView1.BackgroundRightClick
    End Sub

    ''' <summary>
    ''' Hides the file view while colour icons are loading. Nothing in this handler shows it again.
    ''' </summary>
    Private Sub FileView1_BeforeFill(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileView1.BeforeFill
        If bolLoadingColorIcons = True Then
            FileView1.Visible = False
        End If
    End Sub

    Private Sub Setup_Wizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Setup_Wizard.Click
        Dim Setup_Wizard As New Installation_Wizard
        Setup_Wizard.ShowDialog()

        ' Rebuilds the cabinet after the modal wizard closes, so that changes made in the wizard
        ' show at once.
        Refresh_VFC()
    End Sub

    ''' <summary>
    ''' Finds the record to delete, asks for confirmation, sends its folder to the recycle bin,
    ''' removes its database row and then rebuilds the view.
    ''' </summary>
    Private Sub btn_delete_folder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete_folder.Click
        Dim MsgResult As Object
        Dim FolderPath As Object
        Dim CurrentIndex As Object

        Dim Saved_Search As String
        Dim item As Object
        Dim i As Object

        ' The record comes from lbl_Index. When nothing is picked in List_Results, this block
        ' tries to highlight the matching row so the confirmation can name it. With no index shown
        ' there is nothing to delete.
        If List_Results.SelectedIndex = -1 Then
            If lbl_Index.Text = "" Then
                MsgBox("You must select a file before you can delete it.", MsgBoxStyle.Information)
                Exit Sub
            End If

            For i = 0 To List_Results.Items.Count - 1 Step 1
                ' Takes the text before " - ", so "12 - Invoices" gives "12". There is no Exit
                ' For, so the last matching row wins.
                If Split(List_Results.Items(i), " - ")(0) = lbl_Index.Text Then
                    List_Results.SelectedIndex = i
                End If
            Next

            ' This fallback clears the search box and then treats list position i as the same as
            ' array position i in FileIndex.
            If List_Results.SelectedIndex = -1 Then
                CurrentIndex = Me.lbl_Index.Text
                Me.tbx_Search.Text = ""

                For i = 0 To List_Results.Items.Count Step 1
                    If FileIndex(i) = CurrentIndex Then
                        List_Results.SelectedIndex = CInt(i)
                    End If
                Next
            End If
        End If

        ' Chr(13) breaks the message into lines. The text names List_Results.SelectedItem, but the
        ' row that is deleted is found from lbl_Index below.
        MsgResult = MsgBox("This will DELETE the selected folder from your filing cabinet & DELETE ALL DOCUMENTS on your network in this folder!!!" & Chr(13) & Chr(13) & "  DELETE:- " & List_Results.SelectedItem & " ?" & Chr(13), MsgBoxStyle.YesNo, "Are you SURE YOU WANT TO DELETE these files?")

        ' FileFullCategory, FileIndex, FileName and FileFile_ID are parallel arrays; the chosen row is
        ' the one of the index shown, whether it was clicked in the list or chosen in the tree. For
        ' example, index 12, name "Invoices" and category "Tax" give R_VFC_Location\Tax\12 - Invoices.
        Selected_Index = Array.IndexOf(FileIndex, lbl_Index.Text)
        FolderPath = R_VFC_Location & "\" & FileFullCategory(Selected_Index) & "\" & FileIndex(Selected_Index) & " - " & FileName(Selected_Index)

        If MsgResult = MsgBoxResult.Yes Then
            item = Nothing
            ' Dir returns the folder name when the directory exists and an empty string when it
            ' does not. An empty string equals Nothing in VB, so a missing folder skips the disk
            ' step, but its database row is still deleted.
            item = Dir(CStr(FolderPath), FileAttribute.Directory)

            If item <> Nothing Then
                Try
                    ' AllDialogs shows the shell's own confirmation and progress. ThrowException
                    ' turns a cancel in those dialogs into an exception, so the handler leaves
                    ' before touching the database and the folder and record stay together.
                    My.Computer.FileSystem.DeleteDirectory(FolderPath, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.ThrowException)
                Catch ex As Exception
                    MsgBox("Unable to Delete the folder from your network, or the database at this time..." & Chr(13) & ex.Message)
                    Exit Sub
                End Try

            End If

            'NETWORK DATABASE CONNECTON
            Dim thisCommand As New System.Data.OleDb.OleDbCommand
            ' OleDb binds "?" placeholders by position, not by the "@File_ID" name. Only
            ' OleDbException is caught here, and in that case the connection is closed before
            ' leaving.
            Try
                With thisCommand
                    .Connection = New System.Data.OleDb.OleDbConnection(NetworkDBConnectionString)
                    .Connection.Open()
                    .CommandText = "DELETE * FROM Filing_Cabinet WHERE File_ID = ?"
                    .Parameters.AddWithValue("@File_ID", FileFile_ID(Selected_Index))
                    .ExecuteNonQuery()
                End With
                thisCommand.Connection.Close()
            Catch ex As System.Data.OleDb.OleDbException
                MsgBox(ex.Message)
                thisCommand.Connection.Close()
                Exit Sub
            End Try
        Else
        End If

        ' Runs whether the user answered Yes or No. The search text is saved, "Refreshing..." is
        ' shown while Refresh_VFC runs, and then the text is put back.
        Saved_Search = tbx_Search.Text
        tbx_Search.Text = "Refreshing..."

        Refresh_VFC()

        tbx_Search.Text = Saved_Search

    End Sub

    ''' <summary>
    ''' Blocks in-place renaming whenever the last selection was flagged as a cabinet or category
    ''' folder.
    ''' </summary>
    Private Sub FileView1_BeforeLabelEdit(ByVal sender As Object, ByVal e As SkySoftware.FileViewControl.ItemLabelEditEventArgs) Handles FileView1.BeforeLabelEdit
        If bol_KnownFolder = True Then
            e.CancelEdit = True
        End If
    End Sub

    ' The FileView1_BeforeShellCommandExecute procedure intercepts before a specific shell command is executed
    ' so that you can determine if to let it proceed. Here we prevent the deletion of known folders.
    Private Sub FileView1_BeforeShellCommandExecute(ByVal sender As Object, ByVal e As SkySoftware.FileViewControl.BeforeShellCommandExecuteEventArgs) Handles FileView1.BeforeShellCommandExecute
        ' Grab the command string
        Dim CommandStr As String
        CommandStr = e.CommandStr
        ' Check if the command is the Delete command
        If CommandStr = "delete" Then
            ' If the selection is a known folder ...
            If bol_KnownFolder = True Then
                ' Set Cancel property for the e argument to prevent the Delete command from
                ' being executed by FileView1, so the folder stays in FileView.
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adjusts the shell context menu before it opens. With nothing selected, "New" is greyed in
    ''' the cabinet root and in any category folder and enabled elsewhere. With a cabinet folder
    ''' selected, delete, rename, cut and new are greyed. FindItem can return Nothing, so each
    ''' result is checked first.
    ''' </summary>
    Private Sub FileView1_PopupContextMenu(ByVal sender As Object, ByVal e As SkySoftware.FileViewControl.PopupContextMenuEventArgs) Handles FileView1.PopupContextMenu
        Dim MenuItem As ShellMenuItem
        Dim i As Object

        If FileView1.SelectedCount = 0 Then
            If FileView1.CurrentFolder = R_VFC_Location Then
                MenuItem = e.ShellMenu.FindItem("new")
                If MenuItem Is Nothing = False Then
                    MenuItem.Enabled = False
                End If
            Else

                ' Matches the open folder's display name against the category names. On a match it
                ' returns early, so the enabling step further down never runs.
                For i = 0 To CategoryCount Step 1
                    If FileView1.CurrentFolderDisplayName = CategoriesFull(i) Then
                        MenuItem = e.ShellMenu.FindItem("new")
                        If MenuItem Is Nothing = False Then
                            MenuItem.Enabled = False
                        End If
                        Exit Sub
                    End If
                Next

                MenuItem = e.ShellMenu.FindItem("new")
                If MenuItem Is Nothing = False Then
                    MenuItem.Enabled = True
                End If
            End If
        Else
            If bol_KnownFolder = True Then
                ' Get ShellMenuItem for Delete command and Disable (Grey) it
                MenuItem = e.ShellMenu.FindItem("delete")
                If MenuItem Is Nothing = False Then
                    MenuItem.Enabled = False
                End If

                ' Get ShellMenuItem for Rename command and Disable (Grey) it
                MenuItem = e.ShellMenu.FindItem("rename")
                If MenuItem Is Nothing = False Then
                    MenuItem.Enabled = False
                End If

                ' Get ShellMenuItem for Cut command and Disable (Grey) it
                MenuItem = e.ShellMenu.FindItem("cut")
                If MenuItem Is Nothing = False Then
                    MenuItem.Enabled = False
                End If

                ' Get ShellMenuItem for New/Folder command and Disable (Grey) it
                MenuItem = e.ShellMenu.FindItem("new")
                If MenuItem Is Nothing = False Then
                    MenuItem.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaves edit mode and undoes what lbl_Keywords_Click set up. The labels come back, the edit
    ''' controls and Save and Cancel are hidden, and navigation, toolbars and the folder buttons are
    ''' turned back on.
    ''' </summary>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        List_Results.Enabled = True

        lbl_Index.Visible = True
        lbl_Name.Visible = True
        lbl_Keywords.Visible = True
        lbl_Category.Visible = True
        Chbx_Marked.Visible = False
        Chbx_NetworkFolder.Visible = False

        tbx_Index.Visible = False
        tbx_Name.Visible = False
        tbx_Keywords.Visible = False
        cbx_Category.Visible = False

        ShComboBox1.Enabled = True
        tbx_Search.Enabled = True
        FolderView1.Enabled = True
        FileView1.Enabled = True

        btn_Cancel.Visible = False
        btn_Save.Visible = False
        btn_New.Enabled = True
        btn_Edit.Enabled = True
        btn_delete_folder.Enabled = True
        btn_PrintWizard.Enabled = True

        Index.Visible = False
        Title.Visible = False
        Keywords.Visible = False
        Category.Visible = False

        tool_search.Enabled = True
        tool_fileview.Enabled = True
        tool_folderview.Enabled = True
    End Sub

    ''' <summary>
    ''' These five handlers set BolChanged on any change to an edit control. That includes the
    ''' moment lbl_Keywords_Click copies the label values into the controls, whenever the new text
    ''' differs from the old.
    ''' </summary>
    Private Sub tbx_Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_Name.TextChanged
        BolChanged = True
    End Sub

    Private Sub tbx_Keywords_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_Keywords.TextChanged
        BolChanged = True
    End Sub

    Private Sub tbx_Index_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_Index.TextChanged
        BolChanged = True
    End Sub

    Private Sub Chbx_Marked_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chbx_Marked.CheckedChanged
        BolChanged = True
    End Sub

    Private Sub cbx_Category_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_Category.SelectedIndexChanged
        BolChanged = True
    End Sub

    Private Sub mnu_Quit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Quit.Click
        ' The tray icon is disposed first so that it leaves the notification area. End then stops
        ' the process without raising the form's closing events.
        ShellNotifyIcon1.Dispose()
        End
    End Sub

    Private Sub Print_Tabs_NPR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_Tabs_NPR.Click
        ' Repaints the form before the Word document is built. RefreshView afterwards shows any
        ' files the generator wrote into the open folder.
        Me.Refresh()
        Word_Generator.Word_Marked_Tabs_Create()
        FileView1.RefreshView()
    End Sub

    Private Sub Print_Labels_NPR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_Labels_NPR.Click
        Me.Refresh()
        Word_Generator.Word_Marked_Labels_Create()
        FileView1.RefreshView()
    End Sub

    Private Sub Print_Index_Alp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_Index_Alp.Click
        Me.Refresh()
        Word_Generator.Word_Alphabetical_Create()
        FileView1.RefreshView()
    End Sub

    Private Sub Print_Index_Num_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_Index_Num.Click
        Me.Refresh()
        Word_Generator.Word_Numerical_Create()
        FileView1.RefreshView()
    End Sub

    Private Sub Print_Labels_Drawers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_Labels_Drawers.Click
        Me.Refresh()
        Word_Generator.Word_Cabinet_Labels_Create()
        FileView1.RefreshView()
    End Sub

    ''' <summary>
    ''' Switches to keyword editing only in advanced mode, only when no category is selected, and
    ''' only when the open folder is a cabinet folder named "index - name". Along the way it
    ''' overwrites bol_KnownFolder with that folder test.
    ''' </summary>
    Private Sub lbl_Keywords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_Keywords.Click
        Dim i As Object

        If My.Settings.SafeMode = False Then
            If Category_Selected = True Then
            Else
                bol_KnownFolder = False

                For i = 0 To FileCount Step 1
                    If FileView1.CurrentFolderDisplayName = FileIndex(i) & " - " & FileName(i) Then
                        bol_KnownFolder = True
                        Exit For
                    End If
                Next

                If bol_KnownFolder = False Then
                    Exit Sub
                End If

                Keywords.Visible = True
                tbx_Keywords.Visible = True
                btn_PrintWizard.Enabled = False
                btn_New.Enabled = False
                btn_Edit.Enabled = False
                btn_delete_folder.Enabled = False
                tbx_Index.Text = lbl_Index.Text
                tbx_Name.Text = lbl_Name.Text
                ' The category combo is given the index range and the category name joined by a
                ' single space, so a range label "A" and category "Tax" give "A Tax".
                cbx_Category.Text = lbl_IndexRange.Text & " " & lbl_Category.Text
                tbx_Keywords.Text = lbl_Keywords.Text

                ' Locks every navigation path until Save or Cancel is pressed, so the record being
                ' edited can't change underneath the edit controls.
                tool_fileview.Enabled = False
                tool_folderview.Enabled = False
                tool_search.Enabled = False

                lbl_Keywords.Visible = False

                ShComboBox1.Enabled = False
                tbx_Search.Enabled = False
                List_Results.Enabled = False
                FolderView1.Enabled = False
                FileView1.Enabled = False

                btn_Save.Visible = True
                btn_Cancel.Visible = True
            End If
        End If
    End Sub

    ' Event handler for the ShComboBox1 selection changed event.
    Private Sub ShComboBox1_SelectionChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ShComboBox1.SelectionChanged
        ' Navigates only when the chosen entry's display text differs from the open folder's
        ' display name, so choosing the current folder again doesn't reload it.
        Dim Current_Folder_Name As String
        Dim Selected_Folder_Name As String

        Current_Folder_Name = FileView1.CurrentFolderDisplayName
        Selected_Folder_Name = ShComboBox1.SelectedItem.Text

        If Current_Folder_Name = Selected_Folder_Name Then
            Exit Sub
        End If

        FileView1.CurrentFolder = ShComboBox1.SelectedItem.Path
    End Sub

    Private Sub Menu_UserGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_UserGuide.Click
        'If the user guide cannot be opened, continue execution.
        On Error Resume Next

        ' Any failure from Process.Start is ignored because of On Error Resume Next, for example a
        ' missing file or no program registered for .doc files.
        Process.Start(My.Application.Info.DirectoryPath & "\Resources\UserGuide.doc")
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if wired up elsewhere. The UPDATE has no WHERE, so it
    ''' clears Marked on every row, and "No" is the Access boolean literal. SearchDB runs whatever
    ''' the answer was.
    ''' </summary>
    Private Sub Clear_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim MsgResult As Object
            Dim thisCommand As New System.Data.OleDb.OleDbCommand

            MsgResult = MsgBox("This will clear all the Marked Item Flags for printing, do you want to continue?", MsgBoxStyle.YesNo, "Clear All Marked Item Flags?")

            If MsgResult = MsgBoxResult.Yes Then
                Try
                    With thisCommand
                        .Connection = New System.Data.OleDb.OleDbConnection(NetworkDBConnectionString)
                        .Connection.Open()
                        .CommandText = "UPDATE Filing_Cabinet SET Marked = No "
                        .ExecuteNonQuery()
                    End With
                Catch ex As System.Data.OleDb.OleDbException
                    ' Only OleDbException is caught, and the connection is closed before leaving.
                    ' Other exceptions pass to the caller.
                    MsgBox(ex.Message)
                    thisCommand.Connection.Close()
                    Exit Sub
                End Try

                thisCommand.Connection.Close()
            End If

        SearchDB()
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        VisitWebsite()
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim AboutForm As New About

        AboutForm.ShowDialog()
    End Sub

    Private Sub Print_Materials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the document with its associated program. Unlike the user-guide handlers, no error
        ' handling wraps this call.
        Process.Start(My.Application.Info.DirectoryPath & "\Resources\Material Specifications.doc")
    End Sub

    Private Sub btn_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Help.Click

        'If the user guide cannot be opened, continue execution.
        On Error Resume Next

        Process.Start(My.Application.Info.DirectoryPath & "\Resources\UserGuide.doc")

    End Sub

    Private Sub SplitContainer2_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer2.SplitterMoved
        ' Keeps a 60-pixel margin under the list inside the top panel. ScreenAutoLayout uses 55
        ' when it sets the same height.
        List_Results.Height = (SplitContainer2.Panel1.Height - 60)
    End Sub

    Private Sub Safe_Mode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Safe_Mode.Click
        ' The setting is saved before layout runs, because ScreenAutoLayout reads SafeMode to
        ' choose the splitter position. The file-finder toolbar is hidden and its row height set
        ' to 0, and the setup, import and license menus are hidden.
        My.Settings.SafeMode = True
        My.Settings.Save()

        tool_filefinder.Visible = False
        tlp_FileFinder.RowStyles(0).Height = 0

        Safe_Mode.Checked = True
        Advanced_Mode.Checked = False

        FilingCabinet_Resize(Me, e)

        mnu_LicenseCategory.Visible = False
        mnu_Setup_Wizard.Visible = False
        mnu_Import.Visible = False

        ScreenAutoLayout()
    End Sub

    Private Sub Advanced_Mode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Advanced_Mode.Click
        ' Reverses Safe_Mode_Click. The file-finder row goes back to 55 pixels and the three menus
        ' are shown again, before the resize and layout pass.
        My.Settings.SafeMode = False
        My.Settings.Save()

        tool_filefinder.Visible = True
        tlp_FileFinder.RowStyles(0).Height = 55

        Advanced_Mode.Checked = True
        Safe_Mode.Checked = False

        FilingCabinet_Resize(Me, e)

        mnu_LicenseCategory.Visible = True
        mnu_Setup_Wizard.Visible = True
        mnu_Import.Visible = True

        ScreenAutoLayout()
    End Sub

    Private Sub lbl_Category_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_Category.LinkClicked
        Dim i As Object

        ' Every slot of Categories is checked. A string compared with Nothing is also True when it
        ' is "", so empty slots are skipped. There is no Exit For, so the last matching slot decides
        ' the folder.
        For i = 0 To UBound(Categories) Step 1
            ' "= Nothing = True" compares the slot with Nothing first and then compares that
            ' Boolean with True.
            If Categories(i) = Nothing = True Then
            Else
                If lbl_Category.Text = Categories(i) = True Then
                    ' The path built here ends with a trailing backslash, for example
                    ' R_VFC_Location\Tax\.
                    FileView1.CurrentFolder = R_VFC_Location + "\" + CategoriesFull(i).ToString + "\"
                End If
            End If
        Next
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Dim PrintWizard As New Print_Wizard
        ' The wizard is modal, so VersionCheck runs only once it has closed.
        PrintWizard.ShowDialog()

        VersionCheck()
    End Sub

    Private Sub btn_PrintWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_PrintWizard.Click
        Dim PrintWizard As New Print_Wizard
        PrintWizard.ShowDialog()

        VersionCheck()
    End Sub

    Private Sub mnu_LicenseCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_LicenseCategory.Click
        Dim CategoryWizard As New Category_Wizard
        CategoryWizard.ShowDialog()
    End Sub

    ''' <summary>
    ''' A tray click on a minimized window restores it to the saved Window_State. When the saved
    ''' state is itself Minimized, it maximizes instead. A window that isn't minimized is just
    ''' activated. Animation and balloon style are turned off first.
    ''' </summary>
    Private Sub ShellNotifyIcon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShellNotifyIcon1.Click
        ShellNotifyIcon1.Animate = False
        ShellNotifyIcon1.BalloonStyle = False

        If WindowState = FormWindowState.Minimized Then
            If WindowState = FormWindowState.Minimized Then
                If My.Settings.Window_State <> FormWindowState.Minimized Then
                    ' Window_State is stored as the state's integer text by ScreenAutoLayout, and
                    ' CInt turns it back into the enum value.
                    WindowState = CInt(My.Settings.Window_State)
                Else
                    WindowState = FormWindowState.Maximized
                End If
            ElseIf WindowState = FormWindowState.Maximized Then
                WindowState = FormWindowState.Minimized
                ShellNotifyIcon1.Animate = True
                ShellNotifyIcon1.BalloonStyle = True
            Else
                Activate()
            End If
        Else
            Activate()
        End If
    End Sub

    ''' <summary>
    ''' Same restore as the tray click, but here a maximized window is minimized and the tray
    ''' animation and balloon style are turned back on.
    ''' </summary>
    Private Sub ShellNotifyIcon1_BalloonUserClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShellNotifyIcon1.BalloonUserClick
        ShellNotifyIcon1.Animate = False
        ShellNotifyIcon1.BalloonStyle = False

        If WindowState = FormWindowState.Minimized Then
            If My.Settings.Window_State <> FormWindowState.Minimized Then
                WindowState = CInt(My.Settings.Window_State)
            Else
                WindowState = FormWindowState.Maximized
            End If
        ElseIf WindowState = FormWindowState.Maximized Then
            WindowState = FormWindowState.Minimized
            ShellNotifyIcon1.Animate = True
            ShellNotifyIcon1.BalloonStyle = True
        Else
            Activate()
        End If
    End Sub

    ''' <summary>
    ''' Like the handlers beside it, this has no Handles clause and only forwards to a shared
    ''' web-page helper.
    ''' </summary>
    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VisitWebsite()
    End Sub

    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VisitWebsite()
    End Sub

    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VisitStoreWebsite()
    End Sub

    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VisitStoreWebsite()
    End Sub

    Private Sub mnu_Upgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Upgrade.Click
        VisitStoreWebsite()
    End Sub

    ''' <summary>
    ''' The three helpers pass a web address to Process.Start, which opens it in the default
    ''' browser.
    ''' </summary>
    Private Sub VisitWebsite()
        Process.Start("http://www.vendor.example/index.htm")
    End Sub

    Private Sub VisitStoreWebsite()
        Process.Start("http://www.vendor.example/Purchase the Virtual Filing Cabinet/Purchase The Virtual Filing Cabinet.htm")
    End Sub

    Private Sub VisitHelpWebsite()
        Process.Start("http://www.vendor.example/Help/index.htm")
    End Sub

    ''' <summary>
    ''' Clicking the picture opens the main web page.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        VisitWebsite()
    End Sub

    Private Sub Help_NewFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_NewFolder.Click
        ' Each help item opens its own page in the default browser.
        Process.Start("http://www.vendor.example/Help/Help_NewFolder.htm")
    End Sub

    Private Sub Help_EditFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_EditFolder.Click
        Process.Start("http://www.vendor.example/Help/Help_EditFolder.htm")
    End Sub

    Private Sub Help_DeleteFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_DeleteFolder.Click
        Process.Start("http://www.vendor.example/Help/Help_DeleteFolder.htm")
    End Sub

    Private Sub Help_PrintIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_PrintIndex.Click
        Process.Start("http://www.vendor.example/Help/Help_PrintIndex.htm")
    End Sub

    Private Sub Help_PrintTabs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_PrintTabs.Click
        Process.Start("http://www.vendor.example/Help/Help_PrintTabs.htm")
    End Sub

    Private Sub Help_PrintLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_PrintLabels.Click
        Process.Start("http://www.vendor.example/Help/Help_PrintLabels.htm")
    End Sub

    Private Sub Help_Avery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_Avery.Click
        Process.Start("http://www.vendor.example/Help/Help_Avery.htm")
    End Sub

    Private Sub Print_Index_CatAlpha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_Index_CatAlpha.Click
        Me.Refresh()
        Word_Generator.Word_AlphaCat_Create()
        FileView1.RefreshView()
    End Sub

    Private Sub Print_Index_CatNumer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print_Index_CatNumer.Click
        Me.Refresh()
        Word_Generator.Word_NumerCat_Create()
        FileView1.RefreshView()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VisitStoreWebsite()
    End Sub

    ''' <summary>
    ''' Runs layout once a drag-resize finishes, which also saves the new size.
    ''' </summary>
    Private Sub FilingCabinet_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        ScreenAutoLayout()
    End Sub

    ''' <summary>
    ''' Only runs while the form is visible. Size is saved only in the normal state, so the restore
    ''' size is never replaced by the maximized one. Window_State is saved unless the window is
    ''' minimized, which means the tray restore never brings it back minimized.
    ''' </summary>
    Private Sub ScreenAutoLayout()
        Dim FileFinderHeight As Integer

        If Me.Visible = True Then
            If WindowState <> FormWindowState.Maximized Then
                If WindowState <> FormWindowState.Minimized Then
                    My.Settings.Size = Me.Size
                    My.Settings.Save()
                End If
            End If

            If WindowState <> FormWindowState.Minimized Then
                My.Settings.Window_State = (CInt(WindowState)).ToString
                My.Settings.Save()
            End If

            If My.Settings.SafeMode = True Then
                FileFinderHeight = 55
            Else
                FileFinderHeight = 100
            End If

            ' Heights from 151 to 546 pin the splitter at 55 in safe mode or 100 in advanced mode,
            ' and heights of 150 or less leave it alone. At 547 and above it sits at height minus
            ' the file-finder height plus an offset: 700 - 300 + 20 gives 420 in advanced mode.
            Select Case SplitContainer2.Size.Height
                Case Is < 547
                    If SplitContainer2.Size.Height > 150 Then
                        SplitContainer2.SplitterDistance = FileFinderHeight
                    End If
                Case Is > 546
                    If My.Settings.SafeMode = True Then
                        SplitContainer2.SplitterDistance = SplitContainer2.Height - tlp_FileFinder.Height + 65
                    Else
                        SplitContainer2.SplitterDistance = SplitContainer2.Height - tlp_FileFinder.Height + 20
                    End If
                Case Else

            End Select

            ' Width is the table width minus column 0 minus 17 pixels, so 1000 - 200 - 17 gives
            ' 783.
            SplitContainer1.Width = CInt(tlp_All.Width - tlp_All.ColumnStyles(0).Width - 17)
            SplitContainer1.Height = tlp_All.Height - 10
            List_Results.Height = SplitContainer2.Panel1.Height - 55
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' A menu item's Select event is raised when it is highlighted, so the store page opens on
    ''' highlight as well as through the Click handler.
    ''' </summary>
    Private Sub mnu_Upgrade_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Upgrade.Select
        VisitStoreWebsite()
    End Sub

    Private Sub tool_search_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tool_search.ItemClicked

    End Sub

    ''' <summary>
    ''' These open the mail-merge and import-table help pages in the default browser.
    ''' </summary>
    Private Sub Help_MailMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_MailMerge.Click
        Process.Start("http://www.vendor.example/Help/Help_MailMerge.htm")
    End Sub

    Private Sub Help_ImportTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_ImportTable.Click
        Process.Start("http://www.vendor.example/Help/Help_ImportTable.htm")
    End Sub
End Class
