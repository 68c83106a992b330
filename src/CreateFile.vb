' Files a new entry: it checks the typed index and title, finds the drawer whose number range
' holds the index, and on save inserts a Filing_Cabinet row and makes a folder for it under that
' drawer's folder. CreateFile_Load calls VersionCheck first, since that sets
' NetworkDBConnectionString and R_VFC_Location, then fills cbxCategory and the drawer arrays in
' the same order, so a combo index is also an array slot. FolderView1_NodeAdd records in
' FirstNodeHit the node the index points at. A red tbxIndex marks an index already in use, and the
' text handlers read that colour when colouring the save buttons.
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports SkySoftware.FolderViewControl

Public Class CreateFile

    ''' <summary>
    ''' Slots 0 to 20 hold 21 drawers; the four arrays grow together when Filing_Cabinet_Drawers
    ''' returns more rows.
    ''' </summary>
    Dim Categories(20), CatMin(20), CatMax(20), CatIcon(20) As String
    ''' <summary>
    ''' Filled by VersionCheck from the registry. NetworkDBConnectionString is built there too and
    ''' is used by every query on this form, so nothing may query before VersionCheck has run.
    ''' </summary>
    Dim R_Database_Location, R_License_Number, R_Licensed_To, R_Licensed_Type, R_VFC_Location, NetworkDBConnectionString As String
    ''' <summary>
    ''' Set by FolderView1_NodeAdd while the folder view loads a new root. The index handlers clear
    ''' it before changing RootFolder and select it afterwards only if a node matched, so an empty
    ''' string means no match during that load.
    ''' </summary>
    Dim FirstNodeHit As String = ""
    Dim FirstNodePIDL As Object

    ''' <summary>
    ''' Setting tbxIndex.Text inside this handler raises TextChanged again. After a character is
    ''' stripped, the handler runs once more on the cleaned text before the outer call goes on with
    ''' its remaining steps.
    ''' </summary>
    Private Sub tbxIndex_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxIndex.TextChanged

        ' Red is the in-use flag set by the lookup below. It is reset on every change so that an
        ' earlier match does not stick once the index is edited.
        tbxIndex.ForeColor = Color.Black

        ' Each forbidden character is checked in turn. Every one found shows a message and is
        ' removed wherever it occurs, and the caret goes to the end of the text; typing "a/b"
        ' leaves "ab".
        If InStr(tbxIndex.Text, "/", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, "/", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, "\", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, "\", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, "?", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, "?", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If
        
        If InStr(tbxIndex.Text, ":", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, ":", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, "<", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, "<", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If


        If InStr(tbxIndex.Text, ">", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, ">", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, "|", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, "|", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, "*", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, "*", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, """", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, """", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        ' Drawers are matched by the index's number, bounds included. With CatMin "100" and
        ' CatMax "199", the indexes "100", "150B" and "199" match, but "1500" and "45" do not.
        ' Slots never filled hold Nothing and an empty index matches no drawer. If several drawers
        ' match, the last one wins.
        For i As Object = 0 To UBound(Categories)
            If tbxIndex.Text <> "" AndAlso CatMin(i) <> "" AndAlso Val(tbxIndex.Text) >= Val(CatMin(i)) Then
                If Val(tbxIndex.Text) <= Val(CatMax(i)) Then
                    cbxCategory.Text = Categories(i)
                    ' Cleared before the root changes, so only a node added by this reload can be
                    ' selected below.
                    FirstNodeHit = ""
                    ' The drawer folder is named "<CatMin>-<CatMax> <Category>" under
                    ' R_VFC_Location, the same form the save handlers use; for 100, 199 and Legal
                    ' it is "100-199 Legal".
                    FolderView1.RootFolder = R_VFC_Location & "\" & CatMin(i) & "-" & CatMax(i) & " " & Categories(i)
                    ' Non-empty only if FolderView1_NodeAdd met a node whose first three
                    ' characters equal the index's while the root was being changed.
                    If FirstNodeHit <> "" Then
                        FolderView1.SelectNode(FirstNodeHit, FirstNodePIDL, False)
                    End If
                End If
            End If
        Next

        ' The in-use lookup runs only once the index has three characters, the same minimum the
        ' buttons need.
        If Len(tbxIndex.Text) >= 3 Then

            Dim command As OleDbCommand
            Dim oReader As OleDbDataReader

            Try

                command = New OleDbCommand
                With command
                    .Connection = New OleDbConnection(NetworkDBConnectionString)
                    .Connection.Open()
                    .CommandText = "SELECT * " & "FROM Filing_Cabinet WHERE File_Index LIKE ?"
                    ' The parameter is the index followed by %, so this is a prefix match: typing
                    ' "150" turns the box red if "150" or "150B" is already stored.
                    .Parameters.AddWithValue("?", tbxIndex.Text & "%")
                    oReader = .ExecuteReader()
                End With

                ' Any returned row marks the index as taken. With no rows the colour stays black
                ' from the reset at the top.
                Do While oReader.Read()
                    Me.tbxIndex.ForeColor = Color.Red
                Loop

            Catch ex As System.Data.OleDb.OleDbException
                ' On a database error the handler leaves here, before the buttons are recoloured.
                MsgBox(ex.Message)
                Exit Sub
            End Try

            oReader.Close()
            command.Connection.Close()

        End If

        ' The buttons turn lime green only when a category is shown, the index is not red and has
        ' at least three characters, and the title has at least six; otherwise they are gray. The
        ' colour is a cue only: the click handlers run their own checks and do not read it.
        If cbxCategory.Text = "" Then

            cmdSave.BackColor = Color.Gray
            cmdSaveAnother.BackColor = Color.Gray

        ElseIf tbxIndex.ForeColor <> Color.Red Then

            If Len(tbxIndex.Text) >= 3 Then

                If Len(tbxName.Text) >= 6 Then

                    cmdSave.BackColor = Color.LimeGreen
                    cmdSaveAnother.BackColor = Color.LimeGreen

                Else

                    cmdSave.BackColor = Color.Gray
                    cmdSaveAnother.BackColor = Color.Gray

                End If

            Else

                cmdSave.BackColor = Color.Gray
                cmdSaveAnother.BackColor = Color.Gray

            End If

        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cleans the title as tbxIndex_TextChanged cleans the index, but also strips the apostrophe.
    ''' It then lists stored search text resembling the title and recolours the save buttons.
    ''' </summary>
    Private Sub tbxName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxName.TextChanged

        If InStr(tbxName.Text, "/", CompareMethod.Text) <> 0 Then
            MsgBox("The title cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxName.Text = Replace(tbxName.Text, "/", "")
            tbxName.SelectionStart = Len(tbxName.Text)
        End If

        If InStr(tbxName.Text, "\", CompareMethod.Text) <> 0 Then
            MsgBox("The title cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxName.Text = Replace(tbxName.Text, "\", "")
            tbxName.SelectionStart = Len(tbxName.Text)
        End If

        If InStr(tbxName.Text, "?", CompareMethod.Text) <> 0 Then
            MsgBox("The title cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxName.Text = Replace(tbxName.Text, "?", "")
            tbxName.SelectionStart = Len(tbxName.Text)
        End If

        If InStr(tbxName.Text, ":", CompareMethod.Text) <> 0 Then
            MsgBox("The title cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxName.Text = Replace(tbxName.Text, ":", "")
            tbxName.SelectionStart = Len(tbxName.Text)
        End If

        If InStr(tbxName.Text, "<", CompareMethod.Text) <> 0 Then
            MsgBox("The title cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxName.Text = Replace(tbxName.Text, "<", "")
            tbxName.SelectionStart = Len(tbxName.Text)
        End If

        If InStr(tbxName.Text, ">", CompareMethod.Text) <> 0 Then
            MsgBox("The title cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxName.Text = Replace(tbxName.Text, ">", "")
            tbxName.SelectionStart = Len(tbxName.Text)
        End If

        If InStr(tbxName.Text, "|", CompareMethod.Text) <> 0 Then
            MsgBox("The title cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxName.Text = Replace(tbxName.Text, "|", "")
            tbxName.SelectionStart = Len(tbxName.Text)
        End If

        If InStr(tbxName.Text, "*", CompareMethod.Text) <> 0 Then
            MsgBox("The title cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxName.Text = Replace(tbxName.Text, "*", "")
            tbxName.SelectionStart = Len(tbxName.Text)
        End If

        ' Only this check rejects the apostrophe, and only its message lists it.
        If InStr(tbxName.Text, "'", CompareMethod.Text) <> 0 Then
            MsgBox("The title cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""'<>|", MsgBoxStyle.Information)
            tbxName.Text = Replace(tbxName.Text, "'", "")
            tbxName.SelectionStart = Len(tbxName.Text)
        End If

        If InStr(tbxName.Text, """", CompareMethod.Text) <> 0 Then
            MsgBox("The title cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxName.Text = Replace(tbxName.Text, """", "")
            tbxName.SelectionStart = Len(tbxName.Text)
        End If

        ' Only the first ten characters are searched: "Annual Report 2020" gives "Annual Rep". An
        ' empty title gives the pattern "%%", which lists every row whose FullText is not null.
        Dim titleStart As Object = Microsoft.VisualBasic.Left(tbxName.Text, 10)

        Dim command As OleDbCommand
        Dim oReader2 As OleDbDataReader

        Try
            command = New OleDbCommand
            With command
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * " & "FROM SearchText WHERE FullText LIKE ?"
                .Parameters.AddWithValue("?", "%" & titleStart & "%")
                oReader2 = .ExecuteReader()
            End With

            ' The list is cleared just before reading, so it shows only the results for the latest
            ' change. Each entry reads "<Index> - <FullText>".
            ListBox1.Items.Clear()
            Do While oReader2.Read()
                ListBox1.Items.Add(oReader2.Item("Index").ToString & " - " & oReader2.Item("FullText").ToString)
            Loop
        Catch ex As System.Data.OleDb.OleDbException
            MsgBox(ex.Message)
            Exit Sub
        End Try

        oReader2.Close()
        command.Connection.Close()

        ' Unlike the index handler, this colouring does not look at the category. It starts gray
        ' and turns green on the same index and title lengths and the red flag.
        cmdSave.BackColor = Color.Gray
        cmdSaveAnother.BackColor = Color.Gray

        If tbxIndex.ForeColor <> Color.Red Then

            If Len(tbxIndex.Text) >= 3 Then

                If Len(tbxName.Text) >= 6 Then

                    cmdSave.BackColor = Color.LimeGreen
                    cmdSaveAnother.BackColor = Color.LimeGreen

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' VersionCheck must come first: it sets the connection string and VFC location that the drawer
    ''' query and the folder view below use.
    ''' </summary>
    Private Sub CreateFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        VersionCheck()

        Dim Drawer As Object = 0
        Dim command As OleDbCommand
        Dim oReader As OleDbDataReader

        Try

            command = New OleDbCommand
            With command
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM Filing_Cabinet_Drawers"
                oReader = .ExecuteReader()
            End With

            ' The combo items and the drawer arrays are filled in one pass in the same row order.
            ' That is what lets cbxCategory.SelectedIndex pick the array slot in the save
            ' handlers.
            cbxCategory.Items.Clear()

            Do While oReader.Read()

                cbxCategory.Items.Add(oReader.Item("Category").ToString)

                ' The arrays start with 21 slots, 0 to 20. The 22nd row makes Drawer 21, which
                ' exceeds UBound 20, so all four arrays grow by one slot and keep their contents.
                If Drawer > UBound(Categories) Then ReDim Preserve Categories(Drawer), CatMin(Drawer), CatMax(Drawer), CatIcon(Drawer)
                Categories(Drawer) = (oReader.Item("Category").ToString)
                CatMin(Drawer) = (oReader.Item("MinIndex").ToString)
                CatMax(Drawer) = (oReader.Item("MaxIndex").ToString)
                CatIcon(Drawer) = (oReader.Item("IconIndex").ToString)

                Drawer = Drawer + 1

            Loop

        Catch ex As System.Data.OleDb.OleDbException
            MsgBox(ex.Message)
            Exit Sub
        End Try

        oReader.Close()
        command.Connection.Close()

        ' The view opens at the cabinet root, then selects the folder saved in
        ' Current_Network_Folder, using the PIDL the control's utilities give for that path.
        FolderView1.RootFolder = R_VFC_Location
        Dim pidl As Object = FolderView1.Utilities.PIDLFromPath(My.Settings.Current_Network_Folder)
        FolderView1.SelectNode(My.Settings.Current_Network_Folder, pidl, True)

        ' Focus starts in the title box.
        tbxName.Select()

    End Sub
    ''' <summary>
    ''' Saves one entry and closes the form. The checks run in order and report the first missing
    ''' item: index, then name, then a chosen category.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' Trimming writes back to the boxes, which raises their TextChanged handlers before the
        ' checks run. A title of only spaces becomes empty and is refused as no name.
        tbxName.Text = Trim(tbxName.Text)
        tbxIndex.Text = Trim(tbxIndex.Text)

        If tbxIndex.Text = "" Then

            MsgBox("Please complete all information before Saving." & Chr(13) & "No index entered", MsgBoxStyle.Exclamation, "Unable to Save at this time.")
            Exit Sub

        ElseIf tbxIndex.Text = " " Then

            MsgBox("Please complete all information before Saving." & Chr(13) & "No index entered", MsgBoxStyle.Exclamation, "Unable to Save at this time.")
            Exit Sub

        ElseIf tbxName.Text = "" Then

            MsgBox("Please complete all information before Saving." & Chr(13) & "No name entered", MsgBoxStyle.Exclamation, "Unable to Save at this time.")
            Exit Sub

        ElseIf tbxName.Text = " " Then

            MsgBox("Please complete all information before Saving." & Chr(13) & "No name entered", MsgBoxStyle.Exclamation, "Unable to Save at this time.")
            Exit Sub

        ElseIf cbxCategory.SelectedIndex = -1 Then

            ' SelectedIndex, not the combo text, is checked because it is the slot used to build
            ' the folder path below.
            MsgBox("Please complete all information before Saving." & Chr(13) & "No category selected", MsgBoxStyle.Exclamation, "Unable to Save at this time.")
            Exit Sub

        Else

            Dim command As OleDbCommand = New OleDbCommand
            ' The folder path is the drawer folder plus "<index> - <name>". With CatMin "100",
            ' CatMax "199", category "Legal", index "150B" and name "Smith Lease", it ends in
            ' "\100-199 Legal\150B - Smith Lease".
            Dim newpath As Object = R_VFC_Location & "\" & CatMin(cbxCategory.SelectedIndex) & "-" & CatMax(cbxCategory.SelectedIndex) & " " & Categories(cbxCategory.SelectedIndex) & "\" & tbxIndex.Text & " - " & tbxName.Text

            Try
                With command
                    .Connection = New OleDbConnection(NetworkDBConnectionString)
                    .Connection.Open()
                    Try
                        With command
                            .CommandText = "INSERT INTO Filing_Cabinet (File_Index, Name, Category, Keywords,  Marked ) SELECT ? AS File_Index, ? AS Name, ? AS Category, ? AS Keywords, ? AS Marked"
                            ' OLE DB parameters here are positional, so the five AddWithValue
                            ' calls must stay in the same order as the five ? placeholders.
                            .Parameters.AddWithValue("?", tbxIndex.Text)
                            .Parameters.AddWithValue("?", tbxName.Text)
                            .Parameters.AddWithValue("?", cbxCategory.Text)
                            .Parameters.AddWithValue("?", tbxKeywords.Text)
                            ' Marked is stored as the numeric CheckState in text form: "0"
                            ' unchecked, "1" checked, "2" indeterminate.
                            .Parameters.AddWithValue("?", CStr(ChbxMarked.CheckState))
                            ' The row is inserted before the folder is made, so a failure in the
                            ' folder step leaves the row in place and only the message is shown.
                            .ExecuteNonQuery()
                        End With

                        Dim file As String

                        file = Nothing
                        ' Dir with vbDirectory returns an empty string when nothing exists at the
                        ' path, so the folder is created only when it is missing.
                        file = Dir(newpath, vbDirectory)

                        If file = vbNullString Then
                            MkDir(newpath)
                        End If

                        ' The system attribute is applied whether the folder was just made or
                        ' already existed.
                        SetAttr(newpath, vbSystem)
                    Catch ex As Exception
                        ' This inner Catch takes any exception from the insert or the folder
                        ' steps. A database error raised in the insert is therefore reported with
                        ' the folder message, not by the outer OleDbException handler.
                        MsgBox(ex.Message & vbCr & vbCr & "Unable to create the folder at this time...", vbCritical, "An error has occured")
                        Exit Sub
                    End Try

                End With
            Catch ex As System.Data.OleDb.OleDbException
                MsgBox(ex.Message)
                Exit Sub
            End Try

            command.Connection.Close()
            command.Dispose()

            ' The saved title is kept in settings after the form closes.
            My.Settings.TempSearch = tbxName.Text

            Me.Close()

        End If
    End Sub
    ''' <summary>
    ''' Works like cmdSave_Click but keeps the form open for another entry. It does not trim the
    ''' boxes first, so leading or trailing spaces become part of the stored index and name and of
    ''' the folder name.
    ''' </summary>
    Private Sub cmdSaveAnother_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveAnother.Click

        If tbxIndex.Text = "" Then

            MsgBox("Please complete all information before Saving." & Chr(13) & "No index entered", MsgBoxStyle.Exclamation, "Unable to Save at this time.")
            Exit Sub

        ElseIf tbxIndex.Text = " " Then

            MsgBox("Please complete all information before Saving." & Chr(13) & "No index entered", MsgBoxStyle.Exclamation, "Unable to Save at this time.")
            Exit Sub

        ElseIf tbxName.Text = "" Then

            MsgBox("Please complete all information before Saving." & Chr(13) & "No name entered", MsgBoxStyle.Exclamation, "Unable to Save at this time.")
            Exit Sub

        ElseIf tbxName.Text = " " Then

            MsgBox("Please complete all information before Saving." & Chr(13) & "No name entered", MsgBoxStyle.Exclamation, "Unable to Save at this time.")
            Exit Sub

        ElseIf cbxCategory.SelectedIndex = -1 Then

            MsgBox("Please complete all information before Saving." & Chr(13) & "No category selected", MsgBoxStyle.Exclamation, "Unable to Save at this time.")
            Exit Sub

        Else

            Dim command As OleDbCommand = New OleDbCommand
            Dim newpath As Object = R_VFC_Location & "\" & CatMin(cbxCategory.SelectedIndex) & "-" & CatMax(cbxCategory.SelectedIndex) & " " & Categories(cbxCategory.SelectedIndex) & "\" & tbxIndex.Text & " - " & tbxName.Text

            Try
                With command
                    .Connection = New OleDbConnection(NetworkDBConnectionString)
                    .Connection.Open()
                    Try
                        With command
                            .CommandText = "INSERT INTO Filing_Cabinet (File_Index, Name, Category, Keywords, Marked ) SELECT ? AS File_Index, ? AS Name, ? AS Category, ? AS Keywords, ? AS Marked"
                            .Parameters.AddWithValue("?", tbxIndex.Text)
                            .Parameters.AddWithValue("?", tbxName.Text)
                            .Parameters.AddWithValue("?", cbxCategory.Text)
                            .Parameters.AddWithValue("?", tbxKeywords.Text)
                            .Parameters.AddWithValue("?", CStr(ChbxMarked.CheckState))
                            .ExecuteNonQuery()
                        End With

                        ' As in cmdSave_Click, an existing folder is reused rather than
                        ' recreated.
                        If Dir(newpath, vbDirectory) = vbNullString Then MkDir(newpath)
                        SetAttr(newpath, vbSystem)
                    Catch ex As Exception
                        ' On a failure the inputs are cleared before the message, so the entry
                        ' must be typed again. The row may already be inserted if the failure came
                        ' from the folder step.
                        tbxIndex.Text = ""
                        tbxName.Text = ""
                        tbxKeywords.Text = ""
                        cbxCategory.Text = ""

                        MsgBox(ex.Message, vbCritical, "Unable to create the folder at this time...")
                        Exit Sub

                    End Try

                End With
            Catch ex As System.Data.OleDb.OleDbException
                MsgBox(ex.Message)
                Exit Sub
            End Try


            command.Connection.Close()
            command.Dispose()

            ' The title is stored before the boxes are cleared, so the message below can still
            ' name it.
            My.Settings.TempSearch = tbxName.Text

            ' Clearing tbxIndex and tbxName raises their TextChanged handlers. Those turn the
            ' buttons gray and run the title search with an empty pattern.
            tbxIndex.Text = ""
            tbxName.Text = ""
            tbxKeywords.Text = ""
            cbxCategory.Text = ""

            ' Refreshes the view so the new folder shows.
            FolderView1.RefreshView()

            MsgBox(My.Settings.TempSearch & " was successfully saved.", MsgBoxStyle.Information, "Save was successfull...")

        End If

    End Sub
    ''' <summary>
    ''' Reads the install settings from HKLM\SOFTWARE\VFC, builds NetworkDBConnectionString and
    ''' returns a version word as an Object. The three known license type strings get a plain Jet
    ''' connection to R_Database_Location. Any other value, including a missing one, takes the Case
    ''' Else string, which adds a user ID and a workgroup system database file in the application
    ''' folder.
    ''' </summary>
    Private Function VersionCheck()

        Dim user As RegistryKey, company As RegistryKey

        ' These two opens sit outside the Try, so an exception from them reaches the caller.
        user = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        company = user.OpenSubKey("VFC")

        Try

            ' If the VFC key is absent, company is Nothing and this first GetValue throws, so the
            ' Catch sets the trial values; NetworkDBConnectionString is not assigned on that path.
            ' The value names carry trailing colons, except License Number.
            R_Database_Location = CStr(company.GetValue("Database Location:"))
            R_License_Number = CStr(company.GetValue("License Number"))
            R_Licensed_To = CStr(company.GetValue("Licensed To:"))
            R_Licensed_Type = CStr(company.GetValue("Licensed Type:"))
            R_VFC_Location = CStr(company.GetValue("VFC Location:"))

            Select Case R_Licensed_Type

                Case "The Personal Virtual Filing Cabinet"

                    VersionCheck = "Personal"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"

                Case "The Professional Virtual Filing Cabinet"

                    VersionCheck = "Professional"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"

                Case "The Small Business Virtual Filing Cabinet"

                    VersionCheck = "Small Business"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"

                Case Else

                    VersionCheck = "Trial"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";Persist Security Info=True;OLE DB Services=-13;Encrypt Password=False;Password=YOUR_PASSWORD;User ID=OfficeStaff;Jet OLEDB:System database=" & My.Application.Info.DirectoryPath & "\VFCc.dll"

            End Select

        Catch ex As Exception

            R_Database_Location = ""
            R_License_Number = ""
            R_Licensed_To = ""
            R_Licensed_Type = "Trial"
            R_VFC_Location = ""
            VersionCheck = "Trial"

        End Try

    End Function

    Private Sub FolderView1_AfterSelect(ByVal sender As Object, ByVal e As SkySoftware.FolderViewControl.FolderViewEventArgs)
    End Sub

    ''' <summary>
    ''' Runs for each node the folder view adds. A node is a hit when the first three characters of
    ''' its text equal those of the index: index "150B" and node "150 - Smith Lease" both start
    ''' "150". Each hit overwrites FirstNodeHit and FirstNodePIDL, so the last hit added wins. A hit
    ''' is selected, expanded, scrolled into view and bolded; other nodes are unbolded.
    ''' </summary>
    Private Sub FolderView1_NodeAdd(ByVal sender As Object, ByVal e As SkySoftware.FolderViewControl.FolderViewEventArgs) Handles FolderView1.NodeAdd

        If Microsoft.VisualBasic.Left(e.Node.Text, 3) = Microsoft.VisualBasic.Left(Me.tbxIndex.Text, 3) Then
            FirstNodeHit = e.Node.Path
            FirstNodePIDL = e.Node.Pidl
            e.Node.Selected = True
            e.Node.Expanded = True
            e.Node.EnsureVisible()
            e.Node.Bold = True
        Else
            e.Node.Bold = False
        End If

    End Sub

    ''' <summary>
    ''' Shows NewCat modally, so the code below runs only after that dialog closes. It then reloads
    ''' the drawers as CreateFile_Load does and repeats the steps of tbxIndex_TextChanged, so the
    ''' current index can land in a drawer just added.
    ''' </summary>
    Private Sub cmd_AddCategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_AddCategory.Click

        Dim frmNewCat As New NewCat()

        frmNewCat.ShowDialog()

        Dim Drawer As Object = 0
        Dim command As OleDbCommand
        Dim oReader As OleDbDataReader

        Try

            command = New OleDbCommand
            With command
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM Filing_Cabinet_Drawers"
                oReader = .ExecuteReader()
            End With

            cbxCategory.Items.Clear()

            Do While oReader.Read()

                cbxCategory.Items.Add(oReader.Item("Category").ToString)

                If Drawer > UBound(Categories) Then ReDim Preserve Categories(Drawer), CatMin(Drawer), CatMax(Drawer), CatIcon(Drawer)
                Categories(Drawer) = (oReader.Item("Category").ToString)
                CatMin(Drawer) = (oReader.Item("MinIndex").ToString)
                CatMax(Drawer) = (oReader.Item("MaxIndex").ToString)
                CatIcon(Drawer) = (oReader.Item("IconIndex").ToString)

                Drawer = Drawer + 1

            Loop

        Catch ex As System.Data.OleDb.OleDbException
            MsgBox(ex.Message)
            Exit Sub
        End Try

        oReader.Close()
        command.Connection.Close()

        ' From here the steps match tbxIndex_TextChanged; the title search and its list are not
        ' redone.
        tbxIndex.ForeColor = Color.Black

        If InStr(tbxIndex.Text, "/", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, "/", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, "\", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, "\", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, "?", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, "?", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, ":", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, ":", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, "<", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, "<", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, ">", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, ">", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, "|", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, "|", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, "*", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, "*", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        If InStr(tbxIndex.Text, """", CompareMethod.Text) <> 0 Then
            MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
            tbxIndex.Text = Replace(tbxIndex.Text, """", "")
            tbxIndex.SelectionStart = Len(tbxIndex.Text)
        End If

        ' Drawer is reused here as the slot counter over the same slots.
        For Drawer = 0 To UBound(Categories)
            If tbxIndex.Text <> "" AndAlso CatMin(Drawer) <> "" AndAlso Val(tbxIndex.Text) >= Val(CatMin(Drawer)) Then
                If Val(tbxIndex.Text) <= Val(CatMax(Drawer)) Then
                    cbxCategory.Text = Categories(Drawer)
                    FirstNodeHit = ""
                    FolderView1.RootFolder = R_VFC_Location & "\" & CatMin(Drawer) & "-" & CatMax(Drawer) & " " & Categories(Drawer)
                    If FirstNodeHit <> "" Then
                        FolderView1.SelectNode(FirstNodeHit, FirstNodePIDL, False)
                    End If
                End If
            End If
        Next

        ' command and oReader are reused for the in-use lookup after the drawer reader has been
        ' closed.
        If Len(tbxIndex.Text) >= 3 Then

            Try

                command = New OleDbCommand
                With command
                    .Connection = New OleDbConnection(NetworkDBConnectionString)
                    .Connection.Open()
                    .CommandText = "SELECT * " & "FROM Filing_Cabinet WHERE File_Index LIKE ?"
                    .Parameters.AddWithValue("?", tbxIndex.Text & "%")
                    oReader = .ExecuteReader()
                End With

                Do While oReader.Read()
                    Me.tbxIndex.ForeColor = Color.Red
                Loop

            Catch ex As System.Data.OleDb.OleDbException
                MsgBox(ex.Message)
                Exit Sub
            End Try

            oReader.Close()
            command.Connection.Close()

        End If

        ' Same button rule as in tbxIndex_TextChanged, now applied with the reloaded drawers.
        If cbxCategory.Text = "" Then

            cmdSave.BackColor = Color.Gray
            cmdSaveAnother.BackColor = Color.Gray

        ElseIf tbxIndex.ForeColor <> Color.Red Then

            If Len(tbxIndex.Text) >= 3 Then

                If Len(tbxName.Text) >= 6 Then

                    cmdSave.BackColor = Color.LimeGreen
                    cmdSaveAnother.BackColor = Color.LimeGreen

                Else

                    cmdSave.BackColor = Color.Gray
                    cmdSaveAnother.BackColor = Color.Gray

                End If

            Else

                cmdSave.BackColor = Color.Gray
                cmdSaveAnother.BackColor = Color.Gray

            End If

        End If

    End Sub
End Class
