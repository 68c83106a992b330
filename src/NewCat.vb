' Collects a numeric-style index range, a category name and a folder colour, then creates a folder
' named "Min-Max Category" under a base folder read from the registry, gives it a custom icon and
' records it in a Categories table. Load runs VersionCheck first, because it fills the base folder
' and the connection string that SaveNow and OK_Button_Click read later, and only then sets
' bol_Loaded. The TextChanged handlers strip characters that cannot appear in a folder name and
' raise bol_HasChanged, and the LostFocus handlers then call SaveNow. SaveNow enables OK only when
' all three boxes hold text. The SD_ properties keep the public fields and the controls in step,
' and they are written back only after a successful insert.
Imports Microsoft.Win32

Public Class NewCat
    ''' <summary>
    ''' Filled only by VersionCheck from registry values; R_VFC_Location is the parent of every
    ''' folder built here and is blank when the registry read fails.
    ''' </summary>
    Private R_Database_Location As String
    Private R_License_Number As String
    Private R_Licensed_To As String
    Private R_Licensed_Type As String
    Private R_VFC_Location As String
    ''' <summary>
    ''' Declared without a type, so it is an Object; only VersionCheck's Select assigns it, and its
    ''' Catch branch leaves it unassigned.
    ''' </summary>
    Private NetworkDBConnectionString

    ''' <summary>
    ''' Hold the last committed values: empty after Load and replaced by the text box contents once
    ''' a folder and its row are both made.
    ''' </summary>
    Public MinValue As String
    Public MaxValue As String
    Public Category As String
    Public FolderColor As String
    Public CategoryKey As String

    ''' <summary>
    ''' Gates validation, colour handling and OK's folder work, so control changes made before Load
    ''' ends (including Load's own resets) run no checks and set no change flag.
    ''' </summary>
    Public bol_Loaded As Boolean = False
    ''' <summary>
    ''' One flag shared by the three text boxes and the colour list: a clean edit sets it, and
    ''' whichever LostFocus fires next runs SaveNow and clears it.
    ''' </summary>
    Public bol_HasChanged As Boolean = False

    ''' <summary>
    ''' Load sets this to True as its last step.
    ''' </summary>
    Public Property SD_bol_Loaded_Set() As Boolean
        Get
            Return Me.bol_Loaded
        End Get
        Set(ByVal Value As Boolean)
            Me.bol_Loaded = Value
        End Set
    End Property


    ''' <summary>
    ''' The setter writes both the field and the text box, so assigning it changes what the user
    ''' sees as well as the stored value.
    ''' </summary>
    Public Property SD_MinValue() As String
        Get
            Return Me.MinValue
        End Get
        Set(ByVal Value As String)
            Me.MinValue = Value
            Me.tbx_MinIndex.Text = Value
        End Set
    End Property
    Public Property SD_MaxValue() As String
        Get
            Return Me.MaxValue
        End Get
        Set(ByVal Value As String)
            Me.MaxValue = Value
            Me.tbx_MaxIndex.Text = Value
        End Set
    End Property
    Public Property SD_Category() As String
        Get
            Return Me.Category
        End Get
        Set(ByVal Value As String)
            Me.Category = Value
            Me.tbx_Category.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' Maps a colour name to image indices and shows the folder picture. FolderImage uses 0 to 10
    ''' in alphabetical order, while IconImage runs one higher from Orange onward, matching the
    ''' colour list, where position 5 has no folder picture. For example, "Pink" gives FolderImage 6
    ''' and IconImage 7. A name outside the list only sets the combo text and leaves both pictures
    ''' as they were.
    ''' </summary>
    Public Property SD_FolderColor() As String
        Get
            Return Me.FolderColor
        End Get
        Set(ByVal Value As String)
            Me.FolderColor = Value
            Me.cbx_FolderColor.Text = Value
            Select Case Value
                Case "Black"
                    Me.FolderImage.ImageIndex = 0
                    Me.IconImage.ImageIndex = 0
                    Me.FolderImage.Visible = True
                Case "Blue"
                    Me.FolderImage.ImageIndex = 1
                    Me.IconImage.ImageIndex = 1
                    Me.FolderImage.Visible = True
                Case "Green"
                    Me.FolderImage.ImageIndex = 2
                    Me.IconImage.ImageIndex = 2
                    Me.FolderImage.Visible = True
                Case "Grey"
                    Me.FolderImage.ImageIndex = 3
                    Me.IconImage.ImageIndex = 3
                    Me.FolderImage.Visible = True
                Case "Light Blue"
                    Me.FolderImage.ImageIndex = 4
                    Me.IconImage.ImageIndex = 4
                    Me.FolderImage.Visible = True
                Case "Orange"
                    Me.FolderImage.ImageIndex = 5
                    Me.IconImage.ImageIndex = 6 'Orange Folder Image
                    Me.FolderImage.Visible = True
                Case "Pink"
                    Me.FolderImage.ImageIndex = 6
                    Me.IconImage.ImageIndex = 7
                    Me.FolderImage.Visible = True
                Case "Purple"
                    Me.FolderImage.ImageIndex = 7
                    Me.IconImage.ImageIndex = 8
                    Me.FolderImage.Visible = True
                Case "Red"
                    Me.FolderImage.ImageIndex = 8
                    Me.IconImage.ImageIndex = 9
                    Me.FolderImage.Visible = True
                Case "White"
                    Me.FolderImage.ImageIndex = 9
                    Me.IconImage.ImageIndex = 10
                    Me.FolderImage.Visible = True
                Case "Yellow"
                    Me.FolderImage.ImageIndex = 10
                    Me.IconImage.ImageIndex = 11
                    Me.FolderImage.Visible = True
            End Select
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The list's placeholder text counts as no choice, so the dialog stays open and nothing is
        ' written.
        If Me.cbx_FolderColor.Text = "Please Select..." Then
            MsgBox("Please select a folder colour...")
        Else
            ' Set before any disk or database work, so every path below, whether it succeeds or
            ' fails, ends the dialog with the OK result.
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Cursor = Cursors.WaitCursor

            Dim bol_FolderCreated As Boolean = False
            Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand()
            Dim IconSourcePath As String
            Dim New_Folder, New_Folder_Location As String
            Dim IniHeaderLine, IconFileLine, IconIndexLine As String

            ' Outside a loaded form nothing is created, and the dialog just restores the cursor
            ' and closes.
            If bol_Loaded Then
                IconSourcePath = ""
                ' Picks the icon shipped under the application's Resources folder for the chosen
                ' colour; an unmatched item leaves the path empty, and the copy step below is then
                ' skipped.
                Select Case Me.cbx_FolderColor.SelectedItem
                    Case "Purple"
                        IconSourcePath = My.Application.Info.DirectoryPath & "\Resources\SD_Purple.ico"
                    Case "Orange"
                        IconSourcePath = My.Application.Info.DirectoryPath & "\Resources\SD_Orange.ico"
                    Case "Blue"
                        IconSourcePath = My.Application.Info.DirectoryPath & "\Resources\SD_Blue.ico"
                    Case "Pink"
                        IconSourcePath = My.Application.Info.DirectoryPath & "\Resources\SD_Pink.ico"
                    Case "Red"
                        IconSourcePath = My.Application.Info.DirectoryPath & "\Resources\SD_Red.ico"
                    Case "Light Blue"
                        IconSourcePath = My.Application.Info.DirectoryPath & "\Resources\SD_LightBlue.ico"
                    Case "Green"
                        IconSourcePath = My.Application.Info.DirectoryPath & "\Resources\SD_Green.ico"
                    Case "Yellow"
                        IconSourcePath = My.Application.Info.DirectoryPath & "\Resources\SD_Yellow.ico"
                    Case "Grey"
                        IconSourcePath = My.Application.Info.DirectoryPath & "\Resources\SD_Grey.ico"
                    Case "White"
                        IconSourcePath = My.Application.Info.DirectoryPath & "\Resources\SD_White.ico"
                    Case "Black"
                        IconSourcePath = My.Application.Info.DirectoryPath & "\Resources\SD_Black.ico"
                    Case Else

                End Select
                Try
                    ' For example, Min "100", Max "199" and Category "Invoices" give "100-199
                    ' Invoices", placed directly under R_VFC_Location.
                    New_Folder = Me.tbx_MinIndex.Text & "-" & Me.tbx_MaxIndex.Text & " " & Me.tbx_Category.Text
                    New_Folder_Location = R_VFC_Location & "\" & Me.tbx_MinIndex.Text & "-" & Me.tbx_MaxIndex.Text & " " & Me.tbx_Category.Text
                    Me.lbl_Path.Text = New_Folder_Location
                    ' Dir returns an empty string only when nothing by that name exists, so an
                    ' existing folder is left untouched and no Categories row is added for it.
                    If Dir(New_Folder_Location, vbDirectory) = "" Then
                        Try
                            MkDir(New_Folder_Location)
                            ' The shell reads a folder's Desktop.ini only when the folder has the
                            ' system or read-only attribute, so this is what makes the custom icon
                            ' show.
                            SetAttr(New_Folder_Location, vbSystem)
                            Dim ret
                            ret = Nothing
                            ' The vbHidden flag lets Dir also match a hidden icon left from an
                            ' earlier run; such a file is deleted permanently so the copy below
                            ' does not collide with it.
                            ret = Dir(New_Folder_Location & "\FolderIcon.ico", vbHidden)
                            If ret = Nothing Then
                            Else
                                My.Computer.FileSystem.DeleteFile(New_Folder_Location & "\FolderIcon.ico", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                            End If
                            If Not IconSourcePath = "" Then
                                ' The icon is hidden after copying so that only the folder's own
                                ' picture appears in a normal listing.
                                FileCopy(IconSourcePath, New_Folder_Location & "\FolderIcon.ico")
                                SetAttr(New_Folder_Location & "\FolderIcon.ico", vbHidden)
                            End If
                            ret = Nothing
                            ' Same clean-up as for the icon: a hidden Desktop.ini already in the
                            ' folder is removed before a new one is written.
                            ret = Dir(New_Folder_Location & "\Desktop.ini", vbHidden)
                            If ret = "" Then
                            Else
                                My.Computer.FileSystem.DeleteFile(New_Folder_Location & "\Desktop.ini", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                            End If

                            ' False means overwrite rather than append. The file gets a header
                            ' line, then IconFile and IconIndex pointing at the icon beside it,
                            ' then IconResource with the full path, for example
                            ' "IconResource=<base>\100-199 Invoices\FolderIcon.ico,0".
                            Dim objStreamWriter As New System.IO.StreamWriter(New_Folder_Location & "\Desktop.ini", False)
                            IniHeaderLine = "[.ShellClassInfo]"
                            IconFileLine = "IconFile=FolderIcon.ico"
                            IconIndexLine = "IconIndex=0"
                            Dim IconResource As String = "IconResource=" & New_Folder_Location & "\FolderIcon.ico,0"

                            objStreamWriter.WriteLine(IniHeaderLine)
                            objStreamWriter.WriteLine(IconFileLine)
                            objStreamWriter.WriteLine(IconIndexLine)
                            objStreamWriter.WriteLine(IconResource)
                            objStreamWriter.Close()
                            ' Hidden so the settings file does not show among the user's documents
                            ' in the folder.
                            SetAttr(New_Folder_Location & "\Desktop.ini", vbHidden)

                            With cmd
                                Try
                                    ' Uses the string VersionCheck built. The database work comes
                                    ' after the folder is made, so a failure here triggers the
                                    ' folder removal in the Catch.
                                    .Connection = New OleDb.OleDbConnection(NetworkDBConnectionString)
                                    .Connection.Open()
                                    ' OLE DB binds "?" markers by position, not by name, so the
                                    ' four AddWithValue calls must stay in the same order as the
                                    ' column list.
                                    .CommandText = "INSERT INTO Categories (MinIndex, MaxIndex, Category, FolderColor" & " )" & _
                                                    " VALUES (?, ?, ?, ?)"
                                    .Parameters.AddWithValue("@MinIndex", Me.tbx_MinIndex.Text)
                                    .Parameters.AddWithValue("@MaxIndex", Me.tbx_MaxIndex.Text)
                                    .Parameters.AddWithValue("@Category", Me.tbx_Category.Text)
                                    ' If() turns a missing selection into an empty string, so the
                                    ' parameter never receives Nothing.
                                    .Parameters.AddWithValue("@FolderColor", If(CStr(Me.cbx_FolderColor.SelectedItem), ""))
                                    .ExecuteNonQuery()
                                Catch ex As Exception
                                    ' The folder just made here goes again with its FolderIcon.ico
                                    ' and Desktop.ini, so no folder is left without a Categories
                                    ' row. The dialog closes with the wait cursor still set.
                                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Unable to create the folder at this time...")
                                    .Connection.Close()
                                    cmd.Dispose()
                                    My.Computer.FileSystem.DeleteDirectory(New_Folder_Location, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                                    Me.Close()
                                    Exit Sub
                                End Try
                            End With

                            ' The success path closes and disposes the command itself, because the
                            ' insert's Catch only handles the failure path.
                            cmd.Connection.Close()
                            cmd.Dispose()
                            ' Committing through the SD_ setters stores the values in the public
                            ' fields for the caller and also re-applies the colour pictures.
                            SD_MinValue = Me.tbx_MinIndex.Text
                            SD_MaxValue = Me.tbx_MaxIndex.Text
                            SD_Category = Me.tbx_Category.Text
                            SD_FolderColor = Me.cbx_FolderColor.SelectedItem

                        Catch ex As Exception
                            ' Any failure to make the folder or write its files lands here. The
                            ' text boxes are put back to the last committed values, which are
                            ' empty in a fresh dialog, while the colour choice stays as it was.
                            MsgBox("Unable to create this folder at the moment, try again later, or try with elevated priveleges")
                            Me.tbx_MinIndex.Text = SD_MinValue
                            Me.tbx_MaxIndex.Text = SD_MaxValue
                            Me.tbx_Category.Text = SD_Category
                        End Try


                    End If
                Catch ex As Exception
                    ' Catches failures outside the inner block, such as a bad path passed to Dir,
                    ' and shows only the raw message.
                    MsgBox(ex.Message)
                End Try
            End If
            ' The normal exit for every path that does not leave through the insert failure.
            Me.Cursor = Cursors.Default
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Nothing is created or written; the SD_ values stay as Load left them.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub NewCat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run first: it fills R_VFC_Location and the connection string that SaveNow's path
        ' preview and OK use.
        VersionCheck()
        ' Stays disabled until SaveNow sees all three text boxes filled.
        Me.OK_Button.Enabled = False
        ' These resets run while bol_Loaded is still False, so the text-change handlers skip
        ' validation and bol_HasChanged stays False.
        SD_MinValue = ""
        SD_MaxValue = ""
        SD_Category = ""
        SD_bol_Loaded_Set() = True 'Enables the saving procedure as soon as the form has loaded
    End Sub

    Private Sub tbx_MinIndex_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_MinIndex.LostFocus
        ' SaveNow runs only when a clean edit or colour change happened since the last check, so
        ' tabbing through unchanged boxes does nothing.
        If bol_HasChanged Then
            SaveNow()
            bol_HasChanged = False
        End If
    End Sub

    Private Sub tbx_MinIndex_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_MinIndex.TextChanged
        ' Each forbidden character is checked in turn. On a hit, a message is shown, every
        ' occurrence of that character is removed and the caret is moved to the end. For example,
        ' "10/0" becomes "100" with the caret at position 3.
        Dim char_bad As Boolean = False
        If bol_Loaded Then
            If InStr(tbx_MinIndex.Text, "/", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                ' Assigning Text raises TextChanged again before this call continues, so the
                ' nested call re-checks the shortened text and, once it finds nothing forbidden,
                ' sets bol_HasChanged itself.
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, "/", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, "\", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, "\", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, "?", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, "?", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, ":", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, ":", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, "<", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, "<", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, ">", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, ">", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, "|", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, "|", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, "*", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, "*", "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            If InStr(tbx_MinIndex.Text, Chr(34), CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MinIndex.Text = Replace(tbx_MinIndex.Text, Chr(34), "")
                tbx_MinIndex.SelectionStart = Len(tbx_MinIndex.Text)
            End If
            ' The flag is raised only when this pass removed nothing; the corrected text is
            ' flagged by the nested call raised from the Text assignment.
            If char_bad = False Then
                bol_HasChanged = True
            End If
        End If

    End Sub

    Private Sub tbx_MaxIndex_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_MaxIndex.LostFocus
        ' Same rule as the minimum box: only a pending change leads to SaveNow, and the shared
        ' flag is cleared afterwards.
        If bol_HasChanged Then
            SaveNow()
            bol_HasChanged = False
        End If
    End Sub

    Private Sub tbx_MaxIndex_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_MaxIndex.TextChanged
        ' Same character filter and re-entry behaviour as the minimum box, applied to the maximum
        ' index.
        Dim char_bad As Boolean = False
        If bol_Loaded Then
            If InStr(tbx_MaxIndex.Text, "/", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, "/", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, "\", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, "\", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, "?", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, "?", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, ":", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, ":", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, "<", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, "<", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, ">", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, ">", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, "|", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, "|", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, "*", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, "*", "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            If InStr(tbx_MaxIndex.Text, Chr(34), CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The index cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_MaxIndex.Text = Replace(tbx_MaxIndex.Text, Chr(34), "")
                tbx_MaxIndex.SelectionStart = Len(tbx_MaxIndex.Text)
            End If
            ' As in the minimum box, a pass that removed nothing raises the shared change flag.
            If char_bad = False Then
                bol_HasChanged = True
            End If
        End If
    End Sub

    Private Sub tbx_Category_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_Category.LostFocus
        ' Leaving the category box re-evaluates the form only after a pending change.
        If bol_HasChanged Then
            SaveNow()
            bol_HasChanged = False
        End If
    End Sub

    Private Sub tbx_Category_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_Category.TextChanged
        ' Same filter as the index boxes; only the message wording differs, naming the category.
        Dim char_bad As Boolean
        If bol_Loaded Then
            char_bad = False
            If InStr(tbx_Category.Text, "/", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_Category.Text = Replace(tbx_Category.Text, "/", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, "\", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_Category.Text = Replace(tbx_Category.Text, "\", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, "?", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_Category.Text = Replace(tbx_Category.Text, "?", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, ":", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_Category.Text = Replace(tbx_Category.Text, ":", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, "<", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_Category.Text = Replace(tbx_Category.Text, "<", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, ">", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_Category.Text = Replace(tbx_Category.Text, ">", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, "|", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_Category.Text = Replace(tbx_Category.Text, "|", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, "*", CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_Category.Text = Replace(tbx_Category.Text, "*", "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            If InStr(tbx_Category.Text, Chr(34), CompareMethod.Text) <> 0 Then
                char_bad = True
                MsgBox("The category cannot contain any of the following characters: " & vbCr & vbCr & "\/:*?" & Chr(34) & Chr(34) & "<>|", vbInformation)
                tbx_Category.Text = Replace(tbx_Category.Text, Chr(34), "")
                tbx_Category.SelectionStart = Len(tbx_Category.Text)
            End If
            ' Sets the same shared flag as the index boxes, so any box's LostFocus may consume it.
            If char_bad = False Then
                bol_HasChanged = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves nothing to disk or the database: it decides whether OK may be used and previews the
    ''' target path. Only emptiness is checked, and the indexes are neither compared nor parsed as
    ''' numbers. For example, Min "1", an empty Max and Category "Tax" give "&lt;base&gt;\1- Tax" in
    ''' red with OK disabled.
    ''' </summary>
    Public Sub SaveNow()
        Dim bol_Save As Boolean = True
        If tbx_MinIndex.Text = "" Then
            bol_Save = False
        End If
        If tbx_MaxIndex.Text = "" Then
            bol_Save = False
        End If
        If tbx_Category.Text = "" Then
            bol_Save = False
        End If
        If bol_Save Then
            Me.OK_Button.Enabled = True
            ' Both branches show the same path and differ only in colour and OK's state, so the
            ' user sees the name being formed even while it is incomplete.
            Me.lbl_Path.Text = R_VFC_Location & "\" & tbx_MinIndex.Text & "-" & tbx_MaxIndex.Text & " " & tbx_Category.Text
            Me.lbl_Path.ForeColor = Color.Black
        Else
            Me.OK_Button.Enabled = False
            Me.lbl_Path.Text = R_VFC_Location & "\" & tbx_MinIndex.Text & "-" & tbx_MaxIndex.Text & " " & tbx_Category.Text
            Me.lbl_Path.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Position 5 in the list has no folder picture, so it hides FolderImage and sets only the
    ''' icon. Positions above 5 use the folder picture one below, so position 7 gives FolderImage 6
    ''' and IconImage 7, while positions 0 to 4 use the same number for both.
    ''' </summary>
    Private Sub cbx_FolderColor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx_FolderColor.SelectedIndexChanged
        If bol_Loaded Then
            Dim item = Me.cbx_FolderColor.SelectedIndex
            If item = 5 Then
                Me.FolderImage.Visible = False
                Me.IconImage.ImageIndex = item
            Else
                Me.FolderImage.Visible = True
                If item > 4 Then
                    item = item - 1
                End If
                Me.FolderImage.ImageIndex = item
                Me.IconImage.ImageIndex = Me.cbx_FolderColor.SelectedIndex
            End If
            ' Raised on every colour change, even when SaveNow is not called below, so the next
            ' text box LostFocus will still re-evaluate.
            bol_HasChanged = True
            ' Compares the list item with the last committed colour; the comparison works because
            ' the Object item is compared with a string under late binding.
            If Me.cbx_FolderColor.SelectedItem <> FolderColor Then
                SaveNow()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the program's settings from HKEY_LOCAL_MACHINE\SOFTWARE\VFC and returns a label for
    ''' the licence type, which Load ignores. The three known type strings each get a plain
    ''' connection string to the database file. Any other value gets a longer string with extra
    ''' security settings and a system database file beside the executable.
    ''' </summary>
    Private Function VersionCheck()

        ' The SOFTWARE key is opened with write access, although only reads follow.
        Dim Reg As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        Dim sub_Reg As RegistryKey = Reg.OpenSubKey("VFC")

        Dim Found_Type
        Try

            ' When the VFC subkey is missing, sub_Reg is Nothing and this first GetValue throws,
            ' so control goes straight to the Catch defaults.
            R_Database_Location = sub_Reg.GetValue("Database Location:")
            R_License_Number = sub_Reg.GetValue("License Number")
            R_Licensed_To = sub_Reg.GetValue("Licensed To:")
            R_Licensed_Type = sub_Reg.GetValue("Licensed Type:")
            R_VFC_Location = sub_Reg.GetValue("VFC Location:")

            Select Case R_Licensed_Type
                Case "The Personal Virtual Filing Cabinet"
                    Found_Type = "Personal"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
                Case "The Professional Virtual Filing Cabinet"
                    Found_Type = "Professional"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
                Case "The Small Business Virtual Filing Cabinet"
                    Found_Type = "Small Business"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
                Case Else
                    Found_Type = "Trial"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";Persist Security Info=True;OLE DB Services=-13;Encrypt Password=False;Password=<password>;User ID=OfficeStaff;Jet OLEDB:System database=" & My.Application.Info.DirectoryPath & "\VFCc.dll"
            End Select
        Catch ex As Exception
            ' With these defaults, paths built in SaveNow and OK start with a bare backslash, and
            ' the connection string stays unset.
            R_Database_Location = ""
            R_License_Number = ""
            R_Licensed_To = ""
            R_Licensed_Type = "Trial"
            R_VFC_Location = ""
            Found_Type = "Trial"
        End Try
        ' Returns "Personal", "Professional", "Small Business" or "Trial".
        Return (Found_Type)

    End Function

End Class
