''' <summary>
''' Edits one category record: a minimum index, a maximum index, a name and a folder colour. Each
''' record is mirrored both as a row in the Categories table and as a folder named "Min-Max Name"
''' under R_VFC_Location. On load, VersionCheck reads the registry settings and builds the
''' connection string. Callers fill the boxes through the SD_ properties; the edit handlers do
''' nothing until bol_Loaded is true. The TextChanged handlers strip characters not allowed in
''' folder names and set the shared bol_HasChanged flag. A LostFocus or a colour pick then calls
''' SaveNow, which renames or creates the folder, rewrites its icon and Desktop.ini, updates the
''' row, and writes the saved values back through the SD_ setters. btn_Delete_Click removes the
''' folder and the row, then disables the control.
''' </summary>
Public Class Categories
    ''' <summary>
    ''' These registry values are filled by VersionCheck. R_VFC_Location is the parent directory for
    ''' every category folder path built below. If reading the registry fails, they become empty
    ''' strings.
    ''' </summary>
    Private R_Database_Location As String
    Private R_License_Number As String
    Private R_Licensed_To As String
    Private R_Licensed_Type As String
    Private R_VFC_Location As String
    ''' <summary>
    ''' This field is declared without a type, so it is Object. VersionCheck sets it, and every
    ''' database operation opens a fresh OleDbConnection with it. If VersionCheck fails before the
    ''' Select Case, it is never assigned.
    ''' </summary>
    Private NetworkDBConnectionString

    ''' <summary>
    ''' These fields hold the last saved values. SaveNow builds the folder's current on-disk path
    ''' from them and compares them against the boxes. Being public fields, they can also be written
    ''' directly, which skips the setters that fill the boxes.
    ''' </summary>
    Public MinValue, MaxValue, Category, FolderColor As String
    Public CategoryKey, FolderCount As String
    ''' <summary>
    ''' bol_Loaded gates every edit handler and SaveNow. bol_HasChanged is one flag shared by all
    ''' three boxes and the colour list. bol_Reload is set true after a colour save, and nothing in
    ''' the code shown resets it.
    ''' </summary>
    Public bol_Loaded As Boolean = False
    Public bol_HasChanged As Boolean = False
    Public bol_Reload As Boolean = False

    ''' <summary>
    ''' The setter shows the count in lbl_Count. It offers the delete button only when the count is
    ''' zero, so a category that still holds folders cannot be removed from here.
    ''' </summary>
    Public Property SD_FolderCount_Set() As String
        Get
            Return FolderCount
        End Get
        Set(ByVal value As String)
            FolderCount = value
            lbl_Count.Text = FolderCount
            ' FolderCount is a string compared with a number, so VB converts it to a number first.
            ' For example, "0" shows the button and "3" hides it. Text that is not numeric raises
            ' a conversion error.
            If FolderCount = 0 Then
                btn_Delete.Visible = True
            Else
                btn_Delete.Visible = False
            End If

        End Set
    End Property

    ''' <summary>
    ''' Setting this flag also writes the label path from the current box text. It should therefore
    ''' be set after SD_MinValue, SD_MaxValue and SD_Category have filled the boxes. Filling the
    ''' boxes while the flag is still false also keeps TextChanged from marking the record as
    ''' changed. Example: location "D:\Files", 1, 50 and "Tax" give "D:\Files\1-50 - Tax". SaveNow
    ''' later replaces this text with its own path format.
    ''' </summary>
    Public Property SD_bol_Loaded_Set() As Boolean
        Get
            Return bol_Loaded
        End Get
        Set(ByVal Value As Boolean)
            bol_Loaded = Value
            lbl_Path.Text = R_VFC_Location & "\" & tbx_MinIndex.Text & "-" & tbx_MaxIndex.Text & " - " & tbx_Category.Text
        End Set
    End Property

    Public Property SD_CategoryKey() As String
        Get
            Return CategoryKey
        End Get
        Set(ByVal Value As String)
            CategoryKey = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter writes both the stored field and the box. After a save, SaveNow calls it with the
    ''' box's own text, so only the field actually changes.
    ''' </summary>
    Public Property SD_MinValue() As String
        Get
            Return MinValue
        End Get
        Set(ByVal Value As String)
            MinValue = Value
            tbx_MinIndex.Text = Value
        End Set
    End Property

    Public Property SD_MaxValue() As String
        Get
            Return MaxValue
        End Get
        Set(ByVal Value As String)
            MaxValue = Value
            tbx_MaxIndex.Text = Value
        End Set
    End Property

    Public Property SD_Category() As String
        Get
            Return Category
        End Get
        Set(ByVal Value As String)
            Category = Value
            tbx_Category.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the colour, selects it in the list and picks matching images from two
    ''' image lists. The folder list has no Manilla entry, so from Orange onward its index is one
    ''' below the icon list's. For example, Orange gives folder 5 and icon 6, and Yellow gives 10
    ''' and 11. A colour not listed leaves both images as they were.
    ''' </summary>
    Public Property SD_FolderColor() As String
        Get
            Return FolderColor
        End Get
        Set(ByVal Value As String)
            ' FolderColor is assigned before the list text. If setting the text raises
            ' SelectedIndexChanged while loaded, the handler then finds the selection equal to
            ' FolderColor and does not save again.
            FolderColor = Value
            cbx_FolderColor.Text = Value

            Select Case Value
                Case "Black"
                    FolderImage.ImageIndex = 0
                    IconImage.ImageIndex = 0
                    FolderImage.Visible = True
                Case "Blue"
                    FolderImage.ImageIndex = 1
                    IconImage.ImageIndex = 1
                    FolderImage.Visible = True
                Case "Green"
                    FolderImage.ImageIndex = 2
                    IconImage.ImageIndex = 2
                    FolderImage.Visible = True
                Case "Grey"
                    FolderImage.ImageIndex = 3
                    IconImage.ImageIndex = 3
                    FolderImage.Visible = True
                Case "Light Blue"
                    FolderImage.ImageIndex = 4
                    IconImage.ImageIndex = 4
                    FolderImage.Visible = True
                ' Manilla sets only the icon image and hides the folder picture, leaving that
                ' picture's index unchanged.
                Case "Manilla"
                    IconImage.ImageIndex = 5
                    FolderImage.Visible = False
                Case "Orange"
                    FolderImage.ImageIndex = 5
                    IconImage.ImageIndex = 6
                    FolderImage.Visible = True
                Case "Pink"
                    FolderImage.ImageIndex = 6
                    IconImage.ImageIndex = 7
                    FolderImage.Visible = True
                Case "Purple"
                    FolderImage.ImageIndex = 7
                    IconImage.ImageIndex = 8
                    FolderImage.Visible = True
                Case "Red"
                    FolderImage.ImageIndex = 8
                    IconImage.ImageIndex = 9
                    FolderImage.Visible = True
                Case "White"
                    FolderImage.ImageIndex = 9
                    IconImage.ImageIndex = 10
                    FolderImage.Visible = True
                Case "Yellow"
                    FolderImage.ImageIndex = 10
                    IconImage.ImageIndex = 11
                    FolderImage.Visible = True
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Image indices come straight from the list position, which assumes the list order Black,
    ''' Blue, Green, Grey, Light Blue, Manilla, Orange and so on up to Yellow at 11. Example:
    ''' position 7 (Pink) sets icon 7 and folder 6, and position 3 sets both to 3. A save runs only
    ''' when the pick differs from the stored FolderColor.
    ''' </summary>
    Private Sub cbx_FolderColor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_FolderColor.SelectedIndexChanged
        If bol_Loaded = True Then

            ' No is untyped and holds the selected position, which is -1 when nothing is selected.
            Dim No
            No = cbx_FolderColor.SelectedIndex
            If No = 5 Then
                FolderImage.Visible = False
                IconImage.ImageIndex = No
            Else
                FolderImage.Visible = True
                ' Positions above Manilla shift down by one for the folder list, which has no
                ' Manilla picture.
                If No > 4 Then
                    No = No - 1
                End If
                FolderImage.ImageIndex = No
                IconImage.ImageIndex = cbx_FolderColor.SelectedIndex
            End If
            ' SaveNow does not clear this flag. It stays set until one of the boxes loses focus.
            bol_HasChanged = True
            ' SelectedItem is an Object, so this is a late-bound string comparison. A pick made by
            ' SD_FolderColor already equals FolderColor and is skipped here.
            If cbx_FolderColor.SelectedItem <> FolderColor Then
                SaveNow()
                bol_Reload = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' A save happens only when some edit set the shared flag and this box now differs from
    ''' MinValue. SaveNow writes all four values from the controls, not just this one. The flag is
    ''' cleared whether or not a save ran.
    ''' </summary>
    Private Sub tbx_MinIndex_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_MinIndex.LostFocus
        If bol_HasChanged = True Then
            If tbx_MinIndex.Text <> MinValue Then
                SaveNow()
            Else

            End If
            bol_HasChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Each check strips one forbidden character kind, with a message for each. Example: "1/2"
    ''' makes InStr return 2, which counts as True, so the text becomes "12" and the caret moves to
    ''' its end. Assigning the cleaned text raises TextChanged again. That nested run finds nothing
    ''' left to strip and sets bol_HasChanged, so a stripped edit still counts as a change.
    ''' </summary>
    Private Sub tbx_MinIndex_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_MinIndex.TextChanged
        Dim bol_Inv As Boolean = False
        If bol_Loaded = True Then
            ' CompareMethod.Text makes the match case-insensitive, which changes nothing for these
            ' symbols.
            If InStr(tbx_MinIndex.Text, "/", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, "/", "")
                ' Replacing Text moves the caret to the start, so it is put back at the end for
                ' continued typing.
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, "\", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, "\", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, "?", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, "?", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, ":", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, ":", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, "<", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, "<", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, ">", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, ">", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, "|", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, "|", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, "*", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, "*", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, """", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, """", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            ' Only a pass that found no forbidden character marks the record as changed.
            If bol_Inv = False Then
                bol_HasChanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler mirrors the minimum box's LostFocus handler. It saves only when the flag is set
    ''' and the text differs from MaxValue.
    ''' </summary>
    Private Sub tbx_MaxIndex_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_MaxIndex.LostFocus
        If bol_HasChanged = True Then
            If tbx_MaxIndex.Text <> MaxValue Then
                SaveNow()
            Else

            End If
            bol_HasChanged = False
        End If
    End Sub

    ''' <summary>
    ''' The same stripping as the minimum box. The maximum value also becomes part of the folder
    ''' name, so the same characters are refused.
    ''' </summary>
    Private Sub tbx_MaxIndex_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_MaxIndex.TextChanged
        Dim bol_Inv As Boolean = False
        If bol_Loaded = True Then
            If InStr(tbx_MaxIndex.Text, "/", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, "/", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, "\", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, "\", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, "?", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, "?", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, ":", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, ":", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, "<", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, "<", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, ">", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, ">", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, "|", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, "|", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, "*", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, "*", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, """", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, """", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If bol_Inv = False Then
                bol_HasChanged = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' A name change renames the folder and becomes the new key for the row, so the save runs only
    ''' when the text actually differs from Category.
    ''' </summary>
    Private Sub tbx_Category_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_Category.LostFocus
        If bol_HasChanged = True Then
            If tbx_Category.Text <> Category Then
                SaveNow()
            Else

            End If
            bol_HasChanged = False
        End If
    End Sub

    ''' <summary>
    ''' The category name goes into the folder name and is used as the WHERE key for every update.
    ''' Characters that folder names cannot hold are removed as they are typed, the same way as for
    ''' the index boxes.
    ''' </summary>
    Private Sub tbx_Category_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_Category.TextChanged
        Dim bol_Inv As Boolean = False
        If bol_Loaded = True Then
            If InStr(tbx_Category.Text, "/", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_Category.Text = Replace(tbx_Category.Text, "/", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, "\", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_Category.Text = Replace(tbx_Category.Text, "\", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, "?", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_Category.Text = Replace(tbx_Category.Text, "?", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, ":", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_Category.Text = Replace(tbx_Category.Text, ":", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, "<", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_Category.Text = Replace(tbx_Category.Text, "<", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, ">", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_Category.Text = Replace(tbx_Category.Text, ">", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, "|", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_Category.Text = Replace(tbx_Category.Text, "|", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, "*", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_Category.Text = Replace(tbx_Category.Text, "*", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, """", CompareMethod.Text) Then
                bol_Inv = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?""""<>|", MsgBoxStyle.Information)
                tbx_Category.Text = Replace(tbx_Category.Text, """", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If bol_Inv = False Then
                bol_HasChanged = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' The method works only when loaded and changed. It picks an icon file from the application's
    ''' Resources folder by colour, then builds the old path from the stored fields and the new path
    ''' from the controls. There are three cases: a changed path whose old folder exists is renamed,
    ''' a changed path with no old folder is created, and an unchanged path gets only a colour
    ''' refresh. Each case rewrites FolderIcon.ico and Desktop.ini, updates the row found by the old
    ''' name, and then writes the values back through the SD_ setters.
    ''' </summary>
    Public Sub SaveNow()
        Me.Cursor = Cursors.WaitCursor
        Dim bol_You_Got_Bad_Data As Boolean = False
        ' One command object serves whichever of the three branches runs.
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim OldFolderPath, icoSource, NewFolderName, NewFolderPath As String
        If bol_Loaded = True Then
            If bol_HasChanged = True Then
                ' icoSource stays empty for any colour without a file below, which skips the icon
                ' copy in every branch.
                icoSource = ""
                ' Manilla has no icon file here and falls to Case Else, leaving icoSource empty,
                ' so no FolderIcon.ico is copied for it.
                Select Case cbx_FolderColor.SelectedItem
                    Case "Purple"
                        icoSource = My.Application.Info.DirectoryPath & "\Resources\SD_Purple.ico"
                    Case "Orange"
                        icoSource = My.Application.Info.DirectoryPath & "\Resources\SD_Orange.ico"
                    Case "Blue"
                        icoSource = My.Application.Info.DirectoryPath & "\Resources\SD_Blue.ico"
                    Case "Pink"
                        icoSource = My.Application.Info.DirectoryPath & "\Resources\SD_Pink.ico"
                    Case "Red"
                        icoSource = My.Application.Info.DirectoryPath & "\Resources\SD_Red.ico"
                    Case "Light Blue"
                        icoSource = My.Application.Info.DirectoryPath & "\Resources\SD_LightBlue.ico"
                    Case "Green"
                        icoSource = My.Application.Info.DirectoryPath & "\Resources\SD_Green.ico"
                    Case "Yellow"
                        icoSource = My.Application.Info.DirectoryPath & "\Resources\SD_Yellow.ico"
                    Case "Grey"
                        icoSource = My.Application.Info.DirectoryPath & "\Resources\SD_Grey.ico"
                    Case "White"
                        icoSource = My.Application.Info.DirectoryPath & "\Resources\SD_White.ico"
                    Case "Black"
                        icoSource = My.Application.Info.DirectoryPath & "\Resources\SD_Black.ico"
                    Case Else
                End Select
                ' Any failure not caught by the inner handlers, including one in the colour-only
                ' branch, ends here with its message.
                Try

                    ' Example: location "D:\Files" with stored values 1, 50 and "Tax" gives
                    ' "D:\Files\1-50 Tax". If the name is changed to "Taxes", the new path is
                    ' "D:\Files\1-50 Taxes". NewFolderName is just "1-50 Taxes", because
                    ' RenameDirectory takes a name, not a path.
                    OldFolderPath = R_VFC_Location & "\" & MinValue & "-" & MaxValue & " " & Category
                    NewFolderName = tbx_MinIndex.Text & "-" & tbx_MaxIndex.Text & " " & tbx_Category.Text
                    NewFolderPath = R_VFC_Location & "\" & tbx_MinIndex.Text & "-" & tbx_MaxIndex.Text & " " & tbx_Category.Text
                    ' The label shows the new path before any disk work, and it keeps that text
                    ' even if the rename fails.
                    lbl_Path.Text = NewFolderPath

                    ' An unchanged path means only the colour differs. A changed path is renamed
                    ' when the old folder is found on disk; otherwise a new folder is made at the
                    ' new path.
                    If OldFolderPath <> NewFolderPath Then
                        'Here we check if the folder needs to be renamed at all

                        If Dir(OldFolderPath, vbDirectory) <> "" Then
                            'Rename the directory
                            Try
                                Dim DoesExist
                                ' This throws if the target name already exists or a file inside
                                ' is in use. Control then passes to the catch, which restores the
                                ' old state.
                                My.Computer.FileSystem.RenameDirectory(OldFolderPath, NewFolderName)

                                DoesExist = Nothing
                                ' Dir with vbHidden also finds hidden files. It returns an empty
                                ' string when nothing matches, which compares equal to Nothing.
                                DoesExist = Dir(NewFolderPath & "\FolderIcon.ico", vbHidden)
                                If DoesExist = Nothing Then

                                Else
                                    ' Any existing icon is deleted permanently, not sent to the
                                    ' Recycle Bin, before the new colour's icon is copied in.
                                    ' OnlyErrorDialogs shows a dialog only when the delete fails.
                                    My.Computer.FileSystem.DeleteFile(NewFolderPath & "\FolderIcon.ico", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                                        Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, _
                                        Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                                End If
                                ' The icon is copied on every save, since the colour may have
                                ' changed. Manilla has none, so its folder keeps the plain icon.
                                If icoSource <> "" Then
                                    FileCopy(icoSource, NewFolderPath & "\FolderIcon.ico")
                                    ' SetAttr replaces all of a file's attributes with the given
                                    ' value, so the icon ends up hidden and nothing else.
                                    SetAttr(NewFolderPath & "\FolderIcon.ico", vbHidden)
                                End If

                                DoesExist = Nothing
                                DoesExist = Dir(NewFolderPath & "\Desktop.ini", vbHidden)
                                If DoesExist = Nothing Then

                                Else
                                    My.Computer.FileSystem.DeleteFile(NewFolderPath & "\Desktop.ini", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                                        Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, _
                                        Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                                End If

                                ' Passing False overwrites the file. The last entry carries the
                                ' absolute path, for example "IconResource=D:\Files\1-50
                                ' Taxes\FolderIcon.ico,0". That path goes stale after a rename,
                                ' which is why the file is rewritten on every save.
                                Dim objWriter1 As New System.IO.StreamWriter(NewFolderPath & "\Desktop.ini", False)
                                Dim oneLine1 = "[.ShellClassInfo]"
                                Dim twoLine1 = "IconFile=FolderIcon.ico"
                                Dim threeLine1 = "IconIndex=0"
                                Dim fourLine1 = "IconResource=" & NewFolderPath & "\FolderIcon.ico,0"

                                objWriter1.WriteLine(oneLine1)
                                objWriter1.WriteLine(twoLine1)
                                objWriter1.WriteLine(threeLine1)
                                objWriter1.WriteLine(fourLine1)

                                objWriter1.Close()
                                SetAttr(NewFolderPath & "\Desktop.ini", vbHidden)

                                ' The shell applies a folder's Desktop.ini only when the folder
                                ' has the System or Read-only attribute, so the renamed folder is
                                ' marked System.
                                SetAttr(NewFolderPath, vbSystem)

                                With cmd
                                    ' Each save opens its own connection using the string
                                    ' VersionCheck built.
                                    .Connection = New System.Data.OleDb.OleDbConnection(NetworkDBConnectionString)
                                    .Connection.Open()

                                    ' OleDb parameters are matched by position to each ?, not by
                                    ' name. The order in which they are added must follow the
                                    ' order of the placeholders.
                                    .CommandText = "UPDATE Categories SET MinIndex = ? WHERE Category = ?"
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@MinIndex", tbx_MinIndex.Text)
                                    ' A Nothing category is sent as an empty string, so the update
                                    ' matches rows with an empty name.
                                    .Parameters.AddWithValue("@Category", If(Category, ""))
                                    .ExecuteNonQuery()
                                    .CommandText = "UPDATE Categories SET MaxIndex = ? WHERE Category = ?"
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@MaxIndex", tbx_MaxIndex.Text)
                                    .Parameters.AddWithValue("@Category", If(Category, ""))
                                    .ExecuteNonQuery()
                                    .CommandText = "UPDATE Categories SET FolderColor = ? WHERE Category = ?"
                                    .Parameters.Clear()
                                    ' CStr of a missing selection gives Nothing, which is sent as
                                    ' an empty string.
                                    .Parameters.AddWithValue("@FolderColor", If(CStr(cbx_FolderColor.SelectedItem), ""))
                                    .Parameters.AddWithValue("@Category", If(Category, ""))
                                    .ExecuteNonQuery()
                                    ' The Category rename runs last because the MinIndex, MaxIndex
                                    ' and FolderColor updates above still find the row by its old
                                    ' name.
                                    .CommandText = "UPDATE Categories SET Category = ? WHERE Category = ?"
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@NewCategory", tbx_Category.Text)
                                    .Parameters.AddWithValue("@Category", If(Category, ""))
                                    .ExecuteNonQuery()
                                    .Connection.Close()

                                End With
                                ' These setters sync the stored values with what was just saved.
                                ' SD_FolderColor also reselects the list item and refreshes both
                                ' images.
                                SD_MinValue = tbx_MinIndex.Text
                                SD_MaxValue = tbx_MaxIndex.Text
                                SD_Category = tbx_Category.Text
                                SD_FolderColor = cbx_FolderColor.SelectedItem
                            Catch ex As Exception
                                ' A folder already renamed gets its old name back, so it still
                                ' matches the stored values, which the boxes are reset from; the
                                ' attribute call after this branch then finds it.
                                If Dir(OldFolderPath, vbDirectory) = "" Then My.Computer.FileSystem.RenameDirectory(NewFolderPath, MinValue & "-" & MaxValue & " " & Category)
                                ' The new path is switched back to the old one, so the final
                                ' SetAttr targets the folder under its restored name.
                                NewFolderPath = OldFolderPath
                                MsgBox(ex.Message & vbCr & "Unable to rename this folder at the moment, try again later, when other people are not using documents within this category.", MsgBoxStyle.OkOnly)
                                ' Only the three boxes are reset. The colour list keeps the user's
                                ' pick.
                                tbx_MinIndex.Text = SD_MinValue
                                tbx_MaxIndex.Text = SD_MaxValue
                                tbx_Category.Text = SD_Category

                            End Try
                        Else
                            ' This branch creates the folder at the new path. MkDir throws if that
                            ' path already exists, which sends control to this branch's catch.
                            Try
                                Dim DoesExist
                                MkDir(NewFolderPath)

                                ' The System attribute is set straight after creation so
                                ' Desktop.ini takes effect. It is set again at the end of SaveNow.
                                SetAttr(NewFolderPath, vbSystem)
                                DoesExist = Nothing
                                DoesExist = Dir(NewFolderPath & "\FolderIcon.ico", vbHidden)
                                If DoesExist = Nothing Then

                                Else
                                    My.Computer.FileSystem.DeleteFile(NewFolderPath & "\FolderIcon.ico", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                                        Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, _
                                        Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                                End If

                                If icoSource <> "" Then
                                    FileCopy(icoSource, NewFolderPath & "\FolderIcon.ico")
                                    SetAttr(NewFolderPath & "\FolderIcon.ico", vbHidden)
                                End If

                                DoesExist = Nothing
                                DoesExist = Dir(NewFolderPath & "\Desktop.ini", vbHidden)
                                If DoesExist = Nothing Then

                                Else
                                    My.Computer.FileSystem.DeleteFile(NewFolderPath & "\Desktop.ini", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                                        Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, _
                                        Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                                End If

                                Dim objWriter1 As New System.IO.StreamWriter(NewFolderPath & "\Desktop.ini", False)
                                Dim oneLine1 = "[.ShellClassInfo]"
                                Dim twoLine1 = "IconFile=FolderIcon.ico"
                                Dim threeLine1 = "IconIndex=0"
                                Dim fourLine1 = "IconResource=" & NewFolderPath & "\FolderIcon.ico,0"

                                objWriter1.WriteLine(oneLine1)
                                objWriter1.WriteLine(twoLine1)
                                objWriter1.WriteLine(threeLine1)
                                objWriter1.WriteLine(fourLine1)

                                objWriter1.Close()
                                SetAttr(NewFolderPath & "\Desktop.ini", vbHidden)


                                With cmd
                                    .Connection = New System.Data.OleDb.OleDbConnection(NetworkDBConnectionString)
                                    .Connection.Open()

                                    .CommandText = "UPDATE Categories SET MinIndex = ? WHERE Category = ?"
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@MinIndex", tbx_MinIndex.Text)
                                    .Parameters.AddWithValue("@Category", If(Category, ""))
                                    .ExecuteNonQuery()
                                    .CommandText = "UPDATE Categories SET MaxIndex = ? WHERE Category = ?"
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@MaxIndex", tbx_MaxIndex.Text)
                                    .Parameters.AddWithValue("@Category", If(Category, ""))
                                    .ExecuteNonQuery()
                                    ' As above, the name changes after the index updates so they
                                    ' still match the old category; the colour, set after it, finds
                                    ' the row by the new name.
                                    .CommandText = "UPDATE Categories SET Category = ? WHERE Category = ?"
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@NewCategory", tbx_Category.Text)
                                    .Parameters.AddWithValue("@Category", If(Category, ""))
                                    .ExecuteNonQuery()
                                    .CommandText = "UPDATE Categories SET FolderColor = ? WHERE Category = ?"
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@FolderColor", If(CStr(cbx_FolderColor.SelectedItem), ""))
                                    ' The colour update comes after the rename, so it matches the
                                    ' row by the new name from the box.
                                    .Parameters.AddWithValue("@Category", tbx_Category.Text)
                                    .ExecuteNonQuery()
                                    .Connection.Close()


                                End With
                                SD_MinValue = tbx_MinIndex.Text
                                SD_MaxValue = tbx_MaxIndex.Text
                                SD_Category = tbx_Category.Text
                                SD_FolderColor = cbx_FolderColor.SelectedItem
                            Catch ex As Exception
                                ' This message omits the exception text. Only the boxes are reset,
                                ' and a folder created before the failure is left on disk.
                                MsgBox("Unable to rename this folder at the moment, try again later, when other people are not using documents within this category.", MsgBoxStyle.OkOnly)
                                tbx_MinIndex.Text = SD_MinValue
                                tbx_MaxIndex.Text = SD_MaxValue
                                tbx_Category.Text = SD_Category
                            End Try
                        End If
                    Else

                        'The folder does not change because just the folder color changes

                        Dim DoesExist
                        ' The folder path is unchanged, so only the icon file, Desktop.ini and the
                        ' colour column are refreshed. If the folder is missing, creating
                        ' Desktop.ini throws and the outer catch reports it.
                        DoesExist = Nothing
                        DoesExist = Dir(NewFolderPath & "\FolderIcon.ico", vbHidden)
                        If DoesExist = Nothing Then

                        Else
                            My.Computer.FileSystem.DeleteFile(NewFolderPath & "\FolderIcon.ico", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                                Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, _
                                Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                        End If

                        If icoSource <> "" Then
                            FileCopy(icoSource, NewFolderPath & "\FolderIcon.ico")
                            SetAttr(NewFolderPath & "\FolderIcon.ico", vbHidden)
                        End If

                        DoesExist = Nothing
                        DoesExist = Dir(NewFolderPath & "\Desktop.ini", vbHidden)
                        If DoesExist = Nothing Then

                        Else
                            My.Computer.FileSystem.DeleteFile(NewFolderPath & "\Desktop.ini", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                                Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, _
                                Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                        End If

                        Dim objWriter1 As New System.IO.StreamWriter(NewFolderPath & "\Desktop.ini", False)
                        Dim oneLine1 = "[.ShellClassInfo]"
                        Dim twoLine1 = "IconFile=FolderIcon.ico"
                        Dim threeLine1 = "IconIndex=0"
                        Dim fourLine1 = "IconResource=" & NewFolderPath & "\FolderIcon.ico,0"

                        objWriter1.WriteLine(oneLine1)
                        objWriter1.WriteLine(twoLine1)
                        objWriter1.WriteLine(threeLine1)
                        objWriter1.WriteLine(fourLine1)

                        objWriter1.Close()
                        SetAttr(NewFolderPath & "\Desktop.ini", vbHidden)

                        With cmd
                            .Connection = New System.Data.OleDb.OleDbConnection(NetworkDBConnectionString)
                            .Connection.Open()
                            ' Only FolderColor changes. The row is matched by the stored name,
                            ' which equals the box text in this branch.
                            .CommandText = "UPDATE Categories SET FolderColor = ? WHERE Category = ?"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@FolderColor", If(CStr(cbx_FolderColor.SelectedItem), ""))
                            .Parameters.AddWithValue("@Category", If(Category, ""))
                            .ExecuteNonQuery()
                            .Connection.Close()
                        End With
                        SD_FolderColor = cbx_FolderColor.SelectedItem
                    End If

                    ' Every path that reaches here leaves the folder with only the System
                    ' attribute, replacing any others it had.
                    SetAttr(NewFolderPath, vbSystem)

                Catch ex As Exception
                    ' This reports any failure not handled by a branch's own catch, including
                    ' errors raised while restoring the folder name.
                    MsgBox(ex.Message)
                End Try
            End If
        End If

        ' The wait cursor is reset whether or not SaveNow did anything.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The button shows only when the folder count is zero. After a Yes, the folder at the stored
    ''' path is sent to the Recycle Bin, then the row with the stored name is deleted, and finally
    ''' the control is disabled. A failure at either step shows a message and exits before the
    ''' control is disabled.
    ''' </summary>
    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        Dim bDeleteRecord, FolderPath, DoesExist

        ' The path is built from the saved values, not the boxes, because that is where the folder
        ' currently sits on disk.
        FolderPath = R_VFC_Location & "\" & MinValue & "-" & MaxValue & " " & Category

        bDeleteRecord = MsgBox("This will DELETE the selected folder from your filing cabinet & DELETE ALL DOCUMENTS on your network in this folder!!!" & vbCr & vbCr _
                             & "  DELETE:- " & FolderPath & " ?" & vbCr, MsgBoxStyle.YesNo, "Are you SURE YOU WANT TO DELETE these files?")
        ' The result of MsgBox is an untyped MsgBoxResult. Any answer other than Yes exits without
        ' changes.
        If bDeleteRecord = MsgBoxResult.Yes Then
            DoesExist = Nothing
            DoesExist = Dir(FolderPath, vbDirectory)
            ' When Dir finds no folder, the disk step is skipped and only the database row is
            ' deleted.
            If DoesExist <> Nothing Then
                Try
                    ' AllDialogs shows the shell's progress and confirmation dialogs.
                    ' ThrowException turns a user cancel into an exception, which exits before the
                    ' row is touched.
                    My.Computer.FileSystem.DeleteDirectory(FolderPath, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
                Catch ex As Exception
                    MsgBox("Unable to delete the folder from your network, or the database at this time..." & vbCr & ex.Message)
                    Exit Sub
                End Try

            End If

            Try

                Dim cmd As New System.Data.OleDb.OleDbCommand
                With cmd
                    .Connection = New System.Data.OleDb.OleDbConnection(NetworkDBConnectionString)
                    'New connection
                    .Connection.Open()
                    ' Jet accepts the asterisk in DELETE. Every row whose Category equals the
                    ' stored name is removed.
                    .CommandText = "DELETE * FROM Categories WHERE Category = ?"
                    .Parameters.AddWithValue("@Category", If(Category, ""))
                    .ExecuteNonQuery()

                End With
                'Clean up control
                cmd.Connection.Close()
            Catch ex1 As System.Data.OleDb.OleDbException
                MsgBox(ex1.Message)
                Exit Sub
            End Try

            ' Disabling the control leaves it on screen but stops further edits to the removed
            ' category.
            Me.Enabled = False
        Else
            Exit Sub
        End If

    End Sub

    Private Sub lbl_Path_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_Path.Click

    End Sub

    ''' <summary>
    ''' The function reads the settings under HKEY_LOCAL_MACHINE\SOFTWARE\VFC, whose value names
    ''' include trailing colons that must match exactly. It returns an untyped edition label set
    ''' through the function name. The three named licence types get a plain Jet 4.0 connection to
    ''' the stored database path. Any other value, including Nothing, gets a connection that also
    ''' names a user and a system database file in the application folder.
    ''' </summary>
    Private Function VersionCheck()
        Dim KeyA, KeyB As Microsoft.Win32.RegistryKey
        KeyB = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        ' OpenSubKey returns Nothing when the VFC key is absent. The first GetValue inside the Try
        ' then throws and falls to the catch.
        KeyA = KeyB.OpenSubKey("VFC")

        Try

            ' A value that is missing under an existing key reads as Nothing, not as an error.
            R_Database_Location = KeyA.GetValue("Database Location:")
            R_License_Number = KeyA.GetValue("License Number")
            R_Licensed_To = KeyA.GetValue("Licensed To:")
            R_Licensed_Type = KeyA.GetValue("Licensed Type:")

            R_VFC_Location = KeyA.GetValue("VFC Location:")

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
                ' Case Else also catches a Nothing or misspelled licence type, so such installs
                ' get this connection form.
                Case Else
                    VersionCheck = "Trial"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";Persist Security Info=True;OLE DB Services=-13;Encrypt Password=False;Password=YOUR_PASSWORD;User ID=OfficeStaff;Jet OLEDB:System database=" & My.Application.Info.DirectoryPath & "\VFCc.dll"
            End Select
        Catch ex As Exception
            ' On failure, every path becomes empty and the edition falls back to Trial. The
            ' connection string keeps whatever it held before, which is Nothing on the first call.
            R_Database_Location = ""
            R_License_Number = ""
            R_Licensed_To = ""
            R_Licensed_Type = "Trial"
            R_VFC_Location = ""
            VersionCheck = "Trial"

        End Try

    End Function


    ''' <summary>
    ''' Settings are read when the form loads. The label path in SD_bol_Loaded_Set and every path
    ''' and connection in SaveNow and btn_Delete_Click depend on them. The returned edition label is
    ''' ignored here.
    ''' </summary>
    Private Sub Categories_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VersionCheck()
    End Sub
End Class
