' Loads the cabinet's files and drawers from the network database into the form's shared parallel
' arrays and its controls, and handles the edit, refresh and list-selection actions. Refresh_VFC
' is the start-up path. It shows a splash screen and reads each SearchText row into the File
' arrays and the result list. It then reads the drawers into the Categories arrays and combo box,
' wires the shell controls together and shows the form. If the first read fails, the install
' wizard runs and the program ends; btn_Refresh_Click repeats the file read, and EditFolder reads
' the Categories arrays.
Imports System.IO
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Data
Imports SkySoftware.FolderViewControl
Imports SkySoftware.FileViewControl
Imports SkySoftware.ShComboBoxControl

Partial Public Class FilingCabinet
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Refresh VFC"
    ''' <summary>
    ''' Runs the whole load in a fixed order, because later steps read the arrays filled earlier. A
    ''' failed file read does not return: it ends the program through the installer branch.
    ''' </summary>
    Public Sub Refresh_VFC() 'Main Function Loading Routine

        'Reset Version Checker
        VersionCheck()

        Dim DBCommand As OleDbCommand
        Dim DBReader As OleDbDataReader

        'Load Splash
        Dim Splash_Form As New Splash
        Dim k As Object = 0
        ' Registering the splash with the application framework lets the end of this method hide
        ' it through the same property.
        My.Application.SplashScreen = Splash_Form
        My.Application.SplashScreen.Visible = True
        Splash_Form.Refresh()

        ' Val turns the stored setting text into a number; text that does not start with digits
        ' gives 0.
        FileView1.ViewStyle = Val(My.Settings.FileView_ViewType)

        'Make the search components visible
        lbl_IndexRange.Visible = True
        List_Results.Visible = True
        tbx_Search.Visible = True
        btn_Refresh.Visible = True

        'Check for Install
        Dim Check_Install As Object
        Dim Display_Folder As Object
        Check_Install = R_VFC_Location
        ' Dir gives an empty string when the folder is missing, and VB treats that as equal to
        ' Nothing, so Display_Folder becomes False.
        Check_Install = Dir(Check_Install, FileAttribute.Directory)
        If Check_Install = Nothing Then Display_Folder = False Else Display_Folder = True

        ' This check runs before any database work. End stops the process at once, without running
        ' the remaining start-up code.
        If Dont_Load = True Then
            MsgBox("You need to restart The RalreDor Virtual Filing Cabinet for any changes to take effect." & vbCr & vbCr & "The RalreDor Virtual Filing Cabinet will now close.", MsgBoxStyle.Exclamation, "The RalreDor Virtual Filing Cabinet - Setup Wizard")
            End
        End If

        ' With the box empty the LIKE pattern below becomes "%%", so every row whose FullText is
        ' not null is read.
        tbx_Search.Text = ""

        'Load SearchText data into Variables
#Region "Load from Search_Text"
        ' The inner handler reports an OleDb error and rethrows it. The outer handler only records
        ' DB_Failure, so the branch below can choose the installer. The Close calls at this level
        ' run only after a successful read.
        Try
            Try
                DBCommand = New OleDbCommand

                With DBCommand
                    .Connection = New OleDbConnection(NetworkDBConnectionString)
                    .Connection.Open()
                    .CommandText = "SELECT * FROM SearchText WHERE FullText LIKE ?"
                    .Parameters.AddWithValue("@FullText", "%" & tbx_Search.Text & "%")
                    DBReader = .ExecuteReader
                End With

                ' ReDim without Preserve discards the previous results. Rows are written at k; the
                ' loop grows all the arrays together when a row needs more than slots 0 to 1000,
                ' keeping one slot past the last row for the loops that run to FileCount.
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
                k = 0
                FileCount = 0
                With List_Results
                    .Items.Clear()
                    .BeginUpdate()
                    'Loading of Data
                    Do While DBReader.Read
                        If k + 1 > UBound(FileIndex) Then GrowFileArrays(k + 1)
                        ' Each item reads "Index - FullText", for example "12 - Tax returns".
                        ' EditFolder splits on " - " to recover the index, so list item i must
                        ' line up with slot i of the arrays.
                        .Items.Add(DBReader.Item("Index").ToString & " - " & DBReader.Item("FullText").ToString)
                        FileName(k) = DBReader.Item("Name").ToString
                        FileIndex(k) = DBReader.Item("Index").ToString
                        FileGroup(k) = DBReader.Item("Category").ToString
                        FileKeyWords(k) = DBReader.Item("Keywords").ToString
                        FileFullText(k) = DBReader.Item("FullText").ToString
                        FileColour(k) = DBReader.Item("FolderColor").ToString
                        FileMinIndex(k) = DBReader.Item("MinIndex").ToString
                        FileMaxIndex(k) = DBReader.Item("MaxIndex").ToString
                        ' Builds the label the same way as CategoriesFull, so the two can be
                        ' compared as text; MinIndex 1, MaxIndex 50 and Category Bills give "1-50
                        ' Bills".
                        FileFullCategory(k) = FileMinIndex(k) & "-" & FileMaxIndex(k) & " " & DBReader.Item("Category").ToString
                        FileFile_ID(k) = DBReader.Item("File_ID").ToString
                        FileMarked(k) = DBReader.Item("Marked")
                        FileIconIndex(k) = DBReader.Item("IconIndex")
                        k += 1
                        FileCount += 1
                    Loop
                    .EndUpdate()
                End With
            Catch ex As OleDb.OleDbException
                MsgBox(ex.Message)
                ' Handed on to the outer handler, which marks the database failure.
                Throw
            End Try
            ' k counts the rows read. A single hit is selected automatically, which raises
            ' SelectedIndexChanged and loads that record.
            If k = 1 Then List_Results.SetSelected(0, True)
            DBReader.Close()
            DBCommand.Connection.Close()
        Catch ex As OleDb.OleDbException
            ' Only OleDb errors are caught here; a set DB_Failure sends the method into the
            ' installer branch below.
            DB_Failure = True
        End Try
#End Region

        If DB_Failure = False Then

            'Load Category Data into Variables
#Region "Load From Drawers"
            Try
                DBCommand = New OleDbCommand
                With DBCommand
                    .Connection = New OleDbConnection(NetworkDBConnectionString)
                    .Connection.Open()
                    ' Ordering by MinIndex makes the combo box list the drawers by index range,
                    ' lowest first.
                    .CommandText = "SELECT * FROM Filing_Cabinet_Drawers ORDER BY MinIndex"
                    DBReader = .ExecuteReader
                End With
                k = 0
                cbx_Category.Items.Clear()
                Do While DBReader.Read
                    ' These arrays are written by position, and grow together to keep one slot past
                    ' the last drawer.
                    If k + 1 > UBound(Categories) Then ReDim Preserve Categories(k + 1), CategoriesMin(k + 1), CategoriesMax(k + 1), CategoriesFull(k + 1), CategoriesIcon(k + 1)
                    Categories(k) = DBReader.Item("Category")
                    CategoriesMin(k) = DBReader.Item("MinIndex").ToString
                    CategoriesMax(k) = DBReader.Item("MaxIndex").ToString
                    CategoriesFull(k) = CategoriesMin(k) & "-" & CategoriesMax(k) & " " & Categories(k)
                    CategoriesIcon(k) = DBReader.Item("IconIndex")
                    cbx_Category.Items.Add(CategoriesFull(k))
                    k += 1
                Loop
            Catch ex As OleDb.OleDbException
                MsgBox(ex.Message)
                DBReader.Close()
                DBCommand.Connection.Close()
                Exit Sub
            End Try
            DBReader.Close()
            DBCommand.Connection.Close()
#End Region

            'Display Refreshed Data
            SearchDB()
            ' The selection handler ignores index -1, so clearing the selection here loads no
            ' record.
            List_Results.SelectedIndex = -1
            FileView1.RefreshView()
            tbx_Search.TextBox.Select()
            BolLoaded = True
        Else

            ' Reached only when the file read failed. The wizard is modal, and the program ends
            ' once it closes.
            Dim InstallerWizard As New Installation_Wizard
            InstallerWizard.ShowDialog()
            End

        End If
        lbl_License.Text = R_Licensed_To
        ' Doubling each & keeps the label from treating it as an access-key marker; stored "A &&
        ' B" displays as "A & B".
        lbl_License.Text = Replace(lbl_License.Text, "&", "&&")

        'Fix Up User Controls
        ShComboBox1.FolderView = FolderView1
        FolderView1.FileView = FileView1

        'Load Large Icons
        LoadColorIcons()

        'Set File View to Visible
        bolLoadingColorIcons = False
        FileView1.Visible = True

        ' BypassFolderSelect stays raised while the detail labels and drawer image are reset, and
        ' is lowered right after.
        BypassFolderSelect = True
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

        'Setup Correct Form Size according to settings
        If My.Settings.Size.Height = "0" Then
            Dim primaryScreen As Rectangle = Screen.PrimaryScreen.WorkingArea
            My.Settings.Size = New Size(primaryScreen.Width - 30, primaryScreen.Height - 30)
            MsgBox("Welcome to The RalreDor Virtual Filing Cabinet", MsgBoxStyle.MsgBoxHelp)
            Me.Size = My.Settings.Size
        End If

        'Show Form
        Me.Visible = True
        My.Application.SplashScreen.Visible = False
        Me.Refresh()

    End Sub
#End Region

    ''' <summary>
    ''' Switches the form into edit mode for the file shown in the detail labels. It first makes
    ''' sure the result list has that file selected, then locks navigation and copies the labels
    ''' into editable fields.
    ''' </summary>
    Private Sub EditFolder()
        Dim CategoryNo, FileNo, SelectedIndexText

        ' With nothing selected, the displayed index is looked up in the list. With no index
        ' displayed there is nothing to edit, so the method stops.
        If List_Results.SelectedIndex = -1 Then
            If lbl_Index.Text = "" Then
                MsgBox("You must select a file before you can edit it.", MsgBoxStyle.Information)
                Exit Sub
            End If
            For FileNo = 0 To List_Results.Items.Count - 1
                ' The loop does not stop at a match, so if two items share an index the last one
                ' is selected.
                If Split(List_Results.Items(FileNo), " - ")(0) = lbl_Index.Text Then List_Results.SelectedIndex = FileNo
            Next
            ' If the current filter hides the file, the search box is cleared and FileIndex is
            ' scanned by position. This relies on slot i matching list item i.
            If List_Results.SelectedIndex = -1 Then
                SelectedIndexText = lbl_Index.Text
                tbx_Search.Text = ""
                For FileNo = 0 To List_Results.Items.Count
                    If FileIndex(FileNo) = SelectedIndexText Then List_Results.SelectedIndex = FileNo
                Next
            End If
        End If

        tool_fileview.Enabled = False
        tool_folderview.Enabled = False
        tool_search.Enabled = False
        lbl_Index.Visible = False
        lbl_Name.Visible = False
        lbl_Keywords.Visible = False
        lbl_Category.Visible = False
        ShComboBox1.Enabled = False
        List_Results.Enabled = False
        FolderView1.Enabled = False
        FileView1.Enabled = False
        ' The edit boxes are seeded from the detail labels, not from the arrays.
        tbx_Index.Text = lbl_Index.Text
        tbx_Name.Text = lbl_Name.Text
        tbx_Keywords.Text = lbl_Keywords.Text
        Index.Visible = True
        Title.Visible = True
        Keywords.Visible = True
        Category.Visible = True
        ' Every drawer slot is checked. If no drawer name matches the label, the category box
        ' keeps its previous text.
        For CategoryNo = 0 To UBound(Categories)
            If Categories(CategoryNo) = lbl_Category.Text Then
                ' Shows the full "min-max name" text, which matches the entry added to this box
                ' during the drawer load.
                cbx_Category.Text = CategoriesFull(CategoryNo)
                Exit For
            End If
        Next
        Chbx_Marked.Visible = True
        tbx_Index.Visible = True
        tbx_Name.Visible = True
        tbx_Keywords.Visible = True
        cbx_Category.Visible = True
        ' Every button that would start another action is disabled while editing, leaving only
        ' Cancel and Save.
        btn_New.Enabled = False
        btn_Edit.Enabled = False
        btn_delete_folder.Enabled = False
        btn_PrintWizard.Enabled = False
        btn_Cancel.Visible = True
        btn_Save.Visible = True
    End Sub

    ''' <summary>
    ''' Re-reads every file row with an empty filter, as start-up does, but leaves the drawer arrays
    ''' and combo box untouched.
    ''' </summary>
    Private Sub btn_Refresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Refresh.Click
        Dim RefreshCommand As OleDbCommand
        Dim RefreshReader As OleDbDataReader
        Dim k

        ' Setting Text to the value it already has raises no TextChanged. An empty box is
        ' therefore given a placeholder first, so the clear on the next line is always a real
        ' change.
        If tbx_Search.Text = "" Then tbx_Search.Text = "zzzclearzzz"
        tbx_Search.Text = ""
        ' Assumes a folder node is selected, since it expands SelectedNode directly.
        FolderView1.SelectedNode.Expanded = True
        GoogleSearch()

        Try
            RefreshCommand = New OleDbCommand
            With RefreshCommand
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM SearchText WHERE FullText LIKE ?"
                .Parameters.AddWithValue("@FullText", "%" & tbx_Search.Text & "%")
                RefreshReader = .ExecuteReader
            End With
            ' Same reset as at start-up: the old results are discarded, and the reader loop grows
            ' all arrays together past slot 1000 when needed.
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
            k = 0
            FileCount = 0
            With List_Results
                .Items.Clear()
                .BeginUpdate()
                'Loading of Data
                Do While RefreshReader.Read
                    If k + 1 > UBound(FileIndex) Then GrowFileArrays(k + 1)
                    .Items.Add(RefreshReader.Item("Index").ToString & " - " & RefreshReader.Item("FullText").ToString)
                    FileName(k) = RefreshReader.Item("Name").ToString
                    FileIndex(k) = RefreshReader.Item("Index").ToString
                    FileGroup(k) = RefreshReader.Item("Category").ToString
                    FileKeyWords(k) = RefreshReader.Item("Keywords").ToString
                    FileFullText(k) = RefreshReader.Item("FullText").ToString
                    FileColour(k) = RefreshReader.Item("FolderColor").ToString
                    FileMinIndex(k) = RefreshReader.Item("MinIndex").ToString
                    FileMaxIndex(k) = RefreshReader.Item("MaxIndex").ToString
                    FileFullCategory(k) = FileMinIndex(k) & "-" & FileMaxIndex(k) & " " & RefreshReader.Item("Category").ToString
                    FileFile_ID(k) = RefreshReader.Item("File_ID").ToString
                    FileMarked(k) = RefreshReader.Item("Marked")
                    FileIconIndex(k) = RefreshReader.Item("IconIndex")
                    k += 1
                    FileCount += 1
                Loop
                .EndUpdate()
            End With
        Catch ex As OleDb.OleDbException
            MsgBox(ex.Message)
            ' On an error the method returns before the auto-selection and the button updates
            ' below.
            RefreshCommand.Connection.Close()
            Exit Sub
        End Try
        ' These steps run after the automatic single-hit selection, so Edit and Delete end up
        ' disabled even when one record was just loaded.
        If k = 1 Then List_Results.SetSelected(0, True)
        RefreshReader.Close()
        RefreshCommand.Connection.Close()
        btn_delete_folder.Enabled = False
        btn_Edit.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads the chosen record whenever the result list's selection changes, unless
    ''' BypassListSelect is set. An index of -1 loads nothing.
    ''' </summary>
    Private Sub List_Results_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles List_Results.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        ' BollstResults is set only while this handler runs, so code reached from RetrieveDB sees
        ' it raised.
        BollstResults = True
        If List_Results.SelectedIndex = -1 Then
        Else
            If Not BypassListSelect Then RetrieveDB()
        End If
        BollstResults = False
        Me.Cursor = Cursors.Default
    End Sub
End Class
