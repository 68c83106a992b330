' Loads the cabinet's drawer categories and file records from an OLE DB database into parallel
' arrays while the form starts behind a splash screen, then fills the search list and sets up the
' linked folder, file and combo views. RetrieveDB later maps the selected list entry back to its
' array slot, fills the File Finder labels and colour picture, and points the file view at that
' file's network folder, creating the folder when only its drawer folder exists. The File* arrays,
' FileCount, Selected_Index and BypassFolderSelect are shared between these routines, so Load must
' fill the arrays before RetrieveDB can find anything. Closing saves view and window settings and
' then ends the process.
Imports System.Data
Imports System.Data.OleDb
Imports System.IO

Imports SkySoftware.ShellObjects
Imports SkySoftware.FolderViewControl
Imports SkySoftware.FileViewControl
Imports SkySoftware.ShComboBoxControl

Imports Microsoft.Win32

Partial Public Class FilingCabinet
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------public Routine to Retrieve the database record and set cabinet and folders to next file 
    Public Sub RetrieveDB()
        'To turn off File Finder
        lbl_Name.Visible = False
        ' lbl_Drawer is hidden here too, but only the other four labels are shown again at the
        ' end, so it stays hidden after this routine.
        lbl_Index.Visible = False
        lbl_Category.Visible = False
        lbl_Keywords.Visible = False
        lbl_Drawer.Visible = False

        Dim FileLooper As Object
        ' Linear search that rebuilds each row's list text as Index, " - ", then FullText with
        ' leading spaces trimmed; e.g. item "105 - Smith Invoices" matches the row with index
        ' "105" and FullText "Smith Invoices". An item must be selected, and if no row matches,
        ' Selected_Index keeps its previous value.
        For FileLooper = 0 To FileCount - 1
            If List_Results.SelectedItem.ToString = FileIndex(FileLooper) & " - " & LTrim(FileFullText(FileLooper).ToString) Then
                Selected_Index = FileLooper
                Exit For
            End If
        Next

        lbl_Name.Text = FileName(Selected_Index)
        lbl_Index.Text = FileIndex(Selected_Index)
        lbl_Category.Text = FileGroup(Selected_Index)
        lbl_Keywords.Text = FileKeyWords(Selected_Index)
        ' Range text, e.g. MinIndex 100 and MaxIndex 199 give "100-199", which is joined with the
        ' category below to name the drawer folder.
        lbl_IndexRange.Text = FileMinIndex(Selected_Index) & "-" & FileMaxIndex(Selected_Index)
        File_ID.Text = FileFile_ID(Selected_Index)
        Chbx_NetworkFolder.Checked = FileEFolder(Selected_Index)
        Chbx_Marked.Checked = FileMarked(Selected_Index)
        btn_Edit.Enabled = True
        btn_delete_folder.Enabled = True
        BolChanged = False
        picture_fix.Visible = False

        'To change the folder selection picture to match  
        Select Case (FileColour(Selected_Index))
            ' Colour names are matched as whole strings; a colour not listed leaves the previous
            ' background picture in place.
            Case Is = "White"
                FileFinder_Background.BackgroundImage = My.Resources.SD_White
            Case Is = "Black"
                FileFinder_Background.BackgroundImage = My.Resources.SD_Black
            Case Is = "Blue"
                FileFinder_Background.BackgroundImage = My.Resources.SD_Blue
            Case Is = "Light Blue"
                FileFinder_Background.BackgroundImage = My.Resources.SD_LightBlue
            Case Is = "Green"
                FileFinder_Background.BackgroundImage = My.Resources.SD_Green
            Case Is = "Grey"
                FileFinder_Background.BackgroundImage = My.Resources.SD_Grey
            Case Is = "Purple"
                FileFinder_Background.BackgroundImage = My.Resources.SD_Purple
            Case Is = "Manilla"
                FileFinder_Background.BackgroundImage = My.Resources.SD_Manilla
            Case Is = "Orange"
                FileFinder_Background.BackgroundImage = My.Resources.SD_Orange
            Case Is = "Pink"
                FileFinder_Background.BackgroundImage = My.Resources.SD_Pink
            Case Is = "Red"
                FileFinder_Background.BackgroundImage = My.Resources.SD_Red
            Case Is = "Yellow"
                FileFinder_Background.BackgroundImage = My.Resources.SD_Yellow
        End Select
        ' The small finder image always mirrors the background just chosen.
        FileFinder_Image.Image = FileFinder_Background.BackgroundImage

        GoogleSearch()
        FolderView1.Enabled = True
        FileView1.Enabled = True

        Dim SearchPath As Object
        Dim NewFolder As Object
        Dim Path As Object

        ' Example: range "100-199", category "Accounts" and file "105 - Smith" give the drawer
        ' path R_VFC_Location\100-199 Accounts\ and the folder name "105 - Smith".
        SearchPath = R_VFC_Location & "\"
        Path = lbl_IndexRange.Text & " " & lbl_Category.Text
        SearchPath = SearchPath & Path & "\"

        NewFolder = lbl_Index.Text & " - " & lbl_Name.Text

        'File Folder Found
        Path = Nothing
        ' Dir with the Directory attribute yields the folder's name when it exists; a result equal
        ' to Nothing means the file's own folder was not found.
        Path = Dir(SearchPath & NewFolder, FileAttribute.Directory)

        If Path = Nothing Then
            'File Category Found
            Path = Nothing
            ' A second Dir on the drawer path itself decides between creating the missing file
            ' folder and reporting the network as unreachable.
            Path = Dir(SearchPath, FileAttribute.Directory)

            If Path <> Nothing Then
                '---------To make file folder---------
                MkDir(SearchPath & NewFolder)
                ' SetAttr replaces the new folder's attributes with System rather than adding to
                ' them.
                SetAttr(SearchPath & NewFolder, FileAttribute.System)

                MsgBox("This file should have had a folder on your network, however it could not be found." & vbCr & vbCr & _
                "The Virtual Filing Cabinet has created a new folder for you.", MsgBoxStyle.Information)
                'Refresh Folder View
                FolderView1.RefreshView()

                'Select file drawer in Folder View         
                BypassFolderSelect = True
                ' FileFullCategory is built at load as "Min-Max Category", the same text as the
                ' drawer folder in SearchPath, so this is the folder just created.
                ' BypassFolderSelect is raised first and is not lowered in this routine.
                FileView1.CurrentFolder = R_VFC_Location & "\" & FileFullCategory(Selected_Index) & "\" & lbl_Index.Text & " - " & lbl_Name.Text & "\"
            Else
                ' Nothing is created in this case and the views keep their previous folder.
                MsgBox("There appears to be a network problem at this exact moment, try again in a little while and if pain persists check your network availability.", _
                MsgBoxStyle.Critical, "The Virtual Filing Cabinet is unable to connect to your Network Folder Library...")
            End If
        Else
            'File Found
            BypassFolderSelect = True
            FileView1.CurrentFolder = R_VFC_Location & "\" & FileFullCategory(Selected_Index) & "\" & lbl_Index.Text & " - " & lbl_Name.Text & "\"
        End If

        FolderView1.SelectedNode.EnsureVisible()

        'Turn Back On File Finder
        lbl_Name.Visible = True
        lbl_Index.Visible = True
        lbl_Category.Visible = True
        lbl_Keywords.Visible = True
        ' Repaints the form so the refilled labels and picture show at once.
        Me.Refresh()
    End Sub

    Private Sub FilingCabinet_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The tray icon is disposed from each of the closing, closed and disposed events.
        ShellNotifyIcon1.Dispose()
    End Sub

    Private Sub FilingCabinet_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ShellNotifyIcon1.Dispose()
    End Sub

    Private Sub FilingCabinet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ShellNotifyIcon1.Dispose()
        ShellNotifyIcon1.Visible = False

        'SAVE SETTINGS
        My.Settings.FileView_ViewType = FileView1.ViewStyle
        ' A minimized state is not stored, so the next start restores the last normal or maximized
        ' state.
        If WindowState <> FormWindowState.Minimized Then
            My.Settings.Window_State = Me.WindowState
        End If
        ' Settings are saved before End because End stops the process at once and nothing after it
        ' runs.
        My.Settings.Save()
        End

    End Sub

    Private Sub FilingCabinet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DBCommand As OleDbCommand
        Dim DBReader As OleDbDataReader
        Dim Looper As Object

        ' The form stays hidden while the splash bar steps through 40, 70, 80, 90 and 95.
        Me.Visible = False
        Dim Counter As Object
        Dim Splash_Form As New Splash
        Splash_Form.Show()
        Splash_Form.Refresh()

        VersionCheck()
        FileView1.ViewStyle = Val(My.Settings.FileView_ViewType)

        ' VersionCheck is called a second time only when the connection string is still unset
        ' after the first call.
        If NetworkDBConnectionString = Nothing Then VersionCheck()

        'Load the cabinet drawers
        Try
            DBCommand = New OleDbCommand
            With DBCommand
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                ' Ordering by MinIndex keeps the combo items and category arrays in ascending
                ' index order.
                .CommandText = "SELECT * FROM Filing_Cabinet_Drawers ORDER BY MinIndex"
                DBReader = .ExecuteReader()
            End With

            Counter = 0
            cbx_Category.Items.Clear()
            ' The category arrays keep at least 21 entries, as the padding loop below runs to index
            ' 20, and grow together to keep one slot past the last drawer for the loops that run to
            ' CategoryCount.
            While DBReader.Read()
                If Counter + 1 > UBound(Categories) Then ReDim Preserve Categories(Counter + 1), CategoriesMin(Counter + 1), CategoriesMax(Counter + 1), CategoriesFull(Counter + 1), CategoriesIcon(Counter + 1)
                Categories(Counter) = DBReader("Category")
                CategoriesMin(Counter) = DBReader("MinIndex").ToString
                CategoriesMax(Counter) = DBReader("MaxIndex").ToString
                ' Example: MinIndex 100, MaxIndex 199 and category "Accounts" give "100-199
                ' Accounts", the drawer folder name used elsewhere.
                CategoriesFull(Counter) = CategoriesMin(Counter) & "-" & CategoriesMax(Counter) & " " & Categories(Counter)
                CategoriesIcon(Counter) = DBReader("IconIndex")
                cbx_Category.Items.Add(CategoriesFull(Counter))
                Counter = Counter + 1
            End While
            CategoryCount = Counter
        Catch ex As OleDbException
            ' Only OleDbException is caught; the message is shown and the program ends instead of
            ' running without drawers.
            MsgBox(ex.Message & vbCr & vbCr & "The Virtual Filing Cabinet will now close", MsgBoxStyle.Critical)
            End
        End Try
        DBReader.Close()
        DBCommand.Connection.Close()

        ' With 25 drawers the range 25 To 20 is empty and the loop does nothing; with fewer, unset
        ' slots up to 20 become strings instead of Nothing.
        For Looper = CategoryCount To 20
            If CategoriesFull(Looper) = Nothing Then CategoriesFull(Looper) = ""
        Next

        Splash_Form.ProgressBar1.Value = 40
        Splash_Form.Refresh()

        WindowState = FormWindowState.Maximized
        FileView1.Visible = False
        FolderView1.Visible = False
        ' The views stay hidden while being linked: the folder view drives the file view, the
        ' combo drives the folder view, and the file view starts at the cabinet root.
        FileView1.CurrentFolder = R_VFC_Location
        FolderView1.FileView = FileView1
        ShComboBox1.FolderView = FolderView1
        FolderView1.Refresh()

        lbl_IndexRange.Visible = True
        List_Results.Visible = True
        tbx_Search.Visible = True
        btn_Refresh.Visible = True

        Splash_Form.ProgressBar1.Value = 70
        Splash_Form.Refresh()

        'Small screens start in Safe mode
        If My.Computer.Screen.WorkingArea.Height < 700 Then
            ' Safe mode is forced on only when it was off, so the message appears once; the
            ' setting is saved at closing.
            If Not My.Settings.SafeMode Then
                My.Settings.SafeMode = True
                MsgBox("To fit everything on the screen, Advanced mode has been turned off." & vbCr & vbCr & _
                "To edit The RalreDor Virtual Filing Cabinet folders, select Advanced mode from the Edit menu.", MsgBoxStyle.OkOnly)
            End If
        End If

        Splash_Form.ProgressBar1.Value = 80
        Splash_Form.Refresh()

        'Load the files
        Try
            DBCommand = New OleDbCommand
            With DBCommand
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                ' The search text is wrapped in % wildcards and passed as a positional ?
                ' parameter, so OLE DB binds it by position, not by the @FullText name; text "inv"
                ' gives pattern "%inv%".
                .CommandText = "SELECT * FROM SearchText WHERE FullText LIKE ?"
                .Parameters.AddWithValue("@FullText", "%" & tbx_Search.Text & "%")
                DBReader = .ExecuteReader()
            End With

            ' ReDim(1000) gives indices 0 to 1000; the loop grows them all together when a row
            ' needs more, keeping one slot past the last row for the loops that run to FileCount.
            ReDim FileIndex(1000)
            ReDim FileName(1000)
            ReDim FileKeyWords(1000)
            ReDim FileGroup(1000)
            ReDim FileFullText(1000)
            ReDim FileColour(1000)
            ReDim FileFullCategory(1000)
            ReDim FileMinIndex(1000)
            ReDim FileMaxIndex(1000)
            ReDim FileEFolder(1000)
            ReDim FileFile_ID(1000)
            ReDim FileDisabled(1000)
            ReDim FileMarked(1000)
            ReDim FileIconIndex(1000)

            Counter = 0
            FileCount = 0
            With List_Results
                .Items.Clear()
                .BeginUpdate()
                While DBReader.Read()
                    If Counter + 1 > UBound(FileIndex) Then GrowFileArrays(Counter + 1)
                    ' The list text is built as Index, " - ", then FullText, the same form
                    ' RetrieveDB rebuilds to find a row's slot.
                    List_Results.Items.Add(DBReader("Index").ToString & " - " & DBReader("FullText").ToString)
                    FileName(Counter) = DBReader("Name").ToString
                    FileIndex(Counter) = DBReader("Index").ToString
                    FileGroup(Counter) = DBReader("Category").ToString
                    FileKeyWords(Counter) = DBReader("Keywords").ToString
                    FileFullText(Counter) = DBReader("FullText").ToString
                    FileColour(Counter) = DBReader("FolderColor").ToString
                    FileMinIndex(Counter) = DBReader("MinIndex").ToString
                    FileMaxIndex(Counter) = DBReader("MaxIndex").ToString
                    FileFullCategory(Counter) = FileMinIndex(Counter) & "-" & FileMaxIndex(Counter) & " " & DBReader("Category").ToString
                    FileFile_ID(Counter) = DBReader("File_ID").ToString
                    FileMarked(Counter) = DBReader("Marked")
                    FileIconIndex(Counter) = DBReader("IconIndex")
                    Counter = Counter + 1
                    ' Counter and FileCount rise together, so after the loop both equal the number
                    ' of rows read.
                    FileCount = FileCount + 1
                End While
                .EndUpdate()
            End With
        Catch ex As OleDbException
            MsgBox(ex.Message)
            ' As with the drawers, the program closes: the form cannot be shown without the files.
            End
        End Try

        ' A single result is selected here, but the selection is cleared again after SearchDB
        ' further down.
        If Counter = 1 Then List_Results.SetSelected(0, True)

        Splash_Form.ProgressBar1.Value = 90
        Splash_Form.Refresh()

        ' Reached only when no OleDbException occurred, as the handler ends the program.
        DBReader.Close()
        DBCommand.Connection.Close()

        SearchDB()
        ' No entry stays selected, matching the File Finder that is cleared further down.
        List_Results.SelectedIndex = -1
        FileView1.RefreshView()
        tbx_Search.TextBox.Select()
        BolLoaded = True

        LoadColorIcons()
        ' The colour-icon loading flag is lowered only after LoadColorIcons returns.
        bolLoadingColorIcons = False

        Splash_Form.ProgressBar1.Value = 95
        Splash_Form.Refresh()

        If My.Settings.SafeMode Then
            tool_filefinder.Visible = False
            ' Safe mode collapses the File Finder toolbar row to height 0 and hides three menu
            ' entries; Advanced mode restores the row to 49 and shows them.
            tlp_FileFinder.RowStyles(0).Height = 0
            Safe_Mode.Checked = True
            Advanced_Mode.Checked = False
            mnu_LicenseCategory.Visible = False
            mnu_Setup_Wizard.Visible = False
            mnu_Import.Visible = False
        Else
            tool_filefinder.Visible = True
            tlp_FileFinder.RowStyles(0).Height = 49
            Safe_Mode.Checked = False
            Advanced_Mode.Checked = True
            mnu_LicenseCategory.Visible = True
            mnu_Setup_Wizard.Visible = True
            mnu_Import.Visible = True
        End If

        lbl_License.Text = R_Licensed_To
        ' Each & is doubled so the label shows it literally instead of treating it as a mnemonic
        ' marker.
        lbl_License.Text = Replace(lbl_License.Text, "&", "&&")

        'Clear the File Finder
        BypassFolderSelect = True
        ' BypassFolderSelect is held up only while the finder is reset to its blank picture and
        ' empty labels.
        lbl_Name.Text = ""
        lbl_Index.Text = ""
        lbl_IndexRange.Text = ""
        lbl_Category.Text = ""
        lbl_Keywords.Text = ""
        picture_fix.Visible = True
        FileFinder_Background.BackgroundImage = My.Resources.SD_back
        FileFinder_Image.Image = FileFinder_Background.BackgroundImage
        lbl_Drawer.Visible = False
        BypassFolderSelect = False

        ' A stored height of 50 or less shows the welcome message and maximizes; otherwise the
        ' saved window state is restored.
        If My.Settings.Size.Height <= 50 Then
            MsgBox("Welcome to The RalreDor Virtual Filing Cabinet", MsgBoxStyle.MsgBoxHelp)
            WindowState = FormWindowState.Maximized
        Else
            WindowState = My.Settings.Window_State
        End If

        ' The splash is taken off top-most before being hidden and disposed, and only then are the
        ' views and the form shown.
        Splash_Form.TopMost = False
        Splash_Form.Visible = False
        Splash_Form.Dispose()

        FileView1.Visible = True
        FolderView1.Visible = True
        Me.Visible = True
        ScreenAutoLayout()
    End Sub
End Class
