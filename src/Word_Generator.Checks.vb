' Reads the licence edition and database location from the registry under
' LocalMachine\SOFTWARE\VFC, then cleans stored names so they can serve as Windows file and folder
' names. VersionCheck has to run before ValidateData, because it sets NetworkDBConnectionString,
' which every connection in ValidateData opens. ValidateData makes two passes, over category names
' and then over folder names. Each pass reads rows with a data reader, removes or replaces
' characters that Windows forbids in file names, and trims trailing dots and spaces. Any name that
' changed is written back over a second connection, and a database failure shows a message box and
' ends the application.
Imports Microsoft.Win32

Partial Public Class Word_Generator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns an untyped Object holding "Personal", "Professional", "Small Business" or "Trial".
    ''' As side effects it fills the R_ fields and, except when an exception occurs,
    ''' NetworkDBConnectionString.
    ''' </summary>
    Private Function VersionCheck()

        'Check the Registry to find the values
        Dim Reg, Key As RegistryKey
        Reg = Registry.LocalMachine.OpenSubKey("SOFTWARE", False)
        ' OpenSubKey returns Nothing when the VFC key does not exist, so the first GetValue in the
        ' Try below throws and control moves to the Catch.
        Key = Reg.OpenSubKey("VFC")

        'Fill in the key settings that you need from the Virtual Filing Cabinet engine
        Try
            ' Most value names end in a colon but "License Number" does not, and each must match
            ' the registry exactly; a missing value comes back as Nothing through CStr.
            R_Database_Location = CStr(Key.GetValue("Database Location:"))
            R_License_Number = CStr(Key.GetValue("License Number"))
            R_Licensed_To = CStr(Key.GetValue("Licensed To:"))
            R_Licensed_Type = CStr(Key.GetValue("Licensed Type:"))
            R_VFC_Location = CStr(Key.GetValue("VFC Location:"))
            ' The licensed type text alone picks the edition; any other text, including a missing
            ' value, falls to Case Else and is treated as a trial.
            Select Case R_Licensed_Type
                Case "The Personal Virtual Filing Cabinet"
                    VersionCheck = "Personal"
                    ' Example: a database location of D:\db.mdb gives
                    ' "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= D:\db.mdb;", with a space
                    ' kept after the equals sign.
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & _
                        R_Database_Location & ";"
                Case "The Professional Virtual Filing Cabinet"
                    VersionCheck = "Professional"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & _
                        R_Database_Location & ";"
                Case "The Small Business Virtual Filing Cabinet"
                    VersionCheck = "Small Business"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & _
                        R_Database_Location & ";"
                Case Else
                    ' The trial branch overwrites the stored licence type and holder text. Unlike
                    ' the three licensed editions, its connection string adds login values and a
                    ' system database path built from the application's own directory.
                    R_Licensed_Type = "Trial Version"
                    VersionCheck = "Trial"
                    R_Licensed_To = "Virtual Filing Cabinet - UNLICENSED - DEMO ONLY"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & _
                        R_Database_Location & ";Persist Security Info=True;OLE DB Services=-13;Encrypt Password=False;Password=PLACEHOLDER_PASSWORD;User ID=PLACEHOLDER_USER;Jet OLEDB:System database=" & _
                        My.Application.Info.DirectoryPath & "\VFCc.dll"
            End Select

        Catch excpt As Exception
            ' On any exception the fields are blanked and "Trial" is returned.
            ' NetworkDBConnectionString is not assigned here, so it keeps whatever value it
            ' already held. R_Licensed_Type is set to "Trial" here, not the "Trial Version" that
            ' Case Else uses.
            R_Database_Location = ""
            R_License_Number = ""
            R_Licensed_To = ""
            R_Licensed_Type = "Trial"
            R_VFC_Location = ""
            VersionCheck = "Trial"
        End Try

    End Function

    ''' <summary>
    ''' Both passes run the same fixed sequence of replacements on each row's name, and a flag
    ''' records whether any step fired; only rows whose name changed are written back.
    ''' </summary>
    Sub ValidateData()

        Dim ValidateReader As OleDb.OleDbDataReader
        ' The form is shown and refreshed before the loops so the status text actually paints,
        ' because the reads and updates below run on the UI thread and block repainting until they
        ' finish.
        WordIcon.Visible = False
        Me.Text = "Virtual Filing Cabinet"
        lblKeywords.Text = "Validating your Folder Names"
        Me.Show()
        Me.Refresh()
        Dim ValidateCmd As New OleDb.OleDbCommand
        Dim validated As Boolean
        ' FileNameID holds each row's key as text and is joined straight into the WHERE clause of
        ' the UPDATE.
        Dim FolderName As String, CategoryName, FileName_2, FileNameID As String, UpdateCmd As New OleDb.OleDbCommand
        FolderName = 0
        CategoryName = 0
        FileName_2 = 0

        Dim NewFName As String

        Try
            ' Validates if there are slashes in the Drawer folder names and replaces them with a space
            ValidateCmd = New OleDb.OleDbCommand

            With ValidateCmd
                .Connection = New OleDb.OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM Filing_Cabinet_Drawers"
                ValidateReader = .ExecuteReader
            End With
            ' The reader keeps its own connection open for the whole loop, while each update opens
            ' and closes a separate connection.
            While ValidateReader.Read
                NewFName = ""
                validated = False
                FolderName = ValidateReader.Item("FullCategory")
                CategoryName = ValidateReader.Item("Category")
                FileNameID = ValidateReader.Item("CategoryIndex")

                ' Slash, backslash and colon become a space, and question mark, angle brackets,
                ' pipe, asterisk, apostrophe and double quote are removed. Example:
                ' "Tax/Receipts?" becomes "Tax Receipts?" and then "Tax Receipts".
                If InStr(CategoryName, "/", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(CategoryName, "/", " ")
                    CategoryName = NewFName
                    validated = True
                End If
                If InStr(CategoryName, "\", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(CategoryName, "\", " ")
                    CategoryName = NewFName
                    validated = True
                End If
                If InStr(CategoryName, "?", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(CategoryName, "?", "")
                    CategoryName = NewFName
                    validated = True
                End If
                If InStr(CategoryName, ":", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(CategoryName, ":", " ")
                    CategoryName = NewFName
                    validated = True
                End If
                If InStr(CategoryName, "<", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(CategoryName, "<", "")
                    CategoryName = NewFName
                    validated = True
                End If
                If InStr(CategoryName, ">", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(CategoryName, ">", "")
                    CategoryName = NewFName
                    validated = True
                End If
                If InStr(CategoryName, "|", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(CategoryName, "|", "")
                    CategoryName = NewFName
                    validated = True
                End If
                If InStr(CategoryName, "*", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(CategoryName, "*", "")
                    CategoryName = NewFName
                    validated = True
                End If
                If InStr(CategoryName, "'", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(CategoryName, "'", "")
                    CategoryName = NewFName
                    validated = True
                End If
                If InStr(CategoryName, """", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(CategoryName, """", "")
                    CategoryName = NewFName
                    validated = True
                End If
                ' Starting InStr at the final position matches only when the last character is a
                ' dot, and only that one dot is dropped, so "Notes.." becomes "Notes.". Because
                ' this step runs before the trailing-space trim, "Notes. " keeps its dot once
                ' RTrim removes the space.
                If Len(CategoryName) > 0 AndAlso InStr(Len(CategoryName), CategoryName, ".", CompareMethod.Text) <> 0 Then
                    NewFName = Microsoft.VisualBasic.Left(CategoryName, Len(CategoryName) - 1)
                    CategoryName = NewFName
                    validated = True
                End If
                If Len(CategoryName) > 0 AndAlso InStr(Len(CategoryName), CategoryName, " ", CompareMethod.Text) <> 0 Then
                    NewFName = RTrim(CategoryName)
                    CategoryName = NewFName
                    validated = True
                End If
                ' Left of an empty string is empty, so a name stripped to nothing passes this
                ' check without error.
                If (Microsoft.VisualBasic.Left(CategoryName, 1) = " ") Then
                    NewFName = LTrim(CategoryName)
                    CategoryName = NewFName
                    validated = True
                End If

                If validated = True Then
                    ' NewFName always equals the most recently transformed name. If every
                    ' character was stripped, as with "??", it is empty and no update is issued,
                    ' so the row stays as it was.
                    If NewFName <> "" Then
                        Try
                            With UpdateCmd
                                .Connection = New OleDb.OleDbConnection(NetworkDBConnectionString)
                                .Connection.Open()
                                ' OleDb binds ? placeholders by position, so "@Category" is only a
                                ' label. The row is chosen by the CategoryIndex read from
                                ' Filing_Cabinet_Drawers, while the write goes to the Categories
                                ' table.
                                .CommandText = "UPDATE Categories SET Category = ? WHERE CategoryIndex = " & FileNameID
                                .Parameters.Clear()
                                .Parameters.AddWithValue("@Category", NewFName)
                                .ExecuteNonQuery()
                                .Connection.Close()
                            End With
                        Catch excpt As Exception
                            ' After the user dismisses the message, End terminates the whole
                            ' application at once, leaving the rest of the pass unprocessed.
                            MsgBox(excpt.Message + _
                                   Chr(13) + Chr(13) + _
                                   "Unable to validate your category names, please manually edit the category name: " & CategoryName & " and remove any windows illegal file name characters." & Chr(13) + Chr(13) & "The Virtual Filing Cabinet will now exit.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR VALIDATING CATEGORIES")
                            End
                        End Try
                        UpdateCmd.Dispose()

                    End If
                    validated = False
                End If
            End While

        Catch db_excptCat As OleDb.OleDbException
            ' Only OleDbException is caught here; any other exception raised inside the loop
            ' propagates to the caller.
            MsgBox(db_excptCat.Message + _
                   Chr(13) + Chr(13) + _
                   "Unable to validate your category names, please manually edit the category names and remove any windows illegal file name characters." & Chr(13) + Chr(13) & "The Virtual Filing Cabinet will now exit.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR VALIDATING CATEGORIES")
            End
        End Try
        ' Reached only when the pass completes, since every Catch above ends the program.
        ValidateReader.Close()
        ValidateCmd.Connection.Close()

        Try
            ' Validates if there are slashes in the folder names and replaces them with a space
            ValidateCmd = New OleDb.OleDbCommand

            With ValidateCmd
                .Connection = New OleDb.OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                ' The second pass reads Name and File_ID from SearchText and writes its
                ' corrections to Filing_Cabinet, keyed by File_ID.
                .CommandText = "SELECT * FROM SearchText"
                ValidateReader = .ExecuteReader
            End With
            While ValidateReader.Read
                NewFName = ""
                validated = False
                FolderName = ValidateReader.Item("Name")
                FileNameID = ValidateReader.Item("File_ID")

                If InStr(FolderName, "/", CompareMethod.Text) <> 0 Then
                    ' Slash, backslash and colon become " - " while the current name is under 47
                    ' characters, and a single space otherwise. The length is measured before that
                    ' character's replacement, so "Bills/Paid" (10 characters) becomes "Bills -
                    ' Paid", and every slash in a 45-character name gets " - ", adding two
                    ' characters each.
                    If Len(FolderName) < 47 Then
                        NewFName = Replace(FolderName, "/", " - ")
                    Else
                        NewFName = Replace(FolderName, "/", " ")
                    End If
                    FolderName = NewFName
                    validated = True
                End If
                If InStr(FolderName, "\", CompareMethod.Text) <> 0 Then
                    If Len(FolderName) < 47 Then
                        NewFName = Replace(FolderName, "\", " - ")
                    Else
                        NewFName = Replace(FolderName, "\", " ")
                    End If
                    FolderName = NewFName
                    validated = True
                End If
                ' The removed characters here match the category pass: question mark, angle
                ' brackets, pipe, asterisk, apostrophe and double quote.
                If InStr(FolderName, "?", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(FolderName, "?", "")
                    FolderName = NewFName
                    validated = True
                End If
                If InStr(FolderName, ":", CompareMethod.Text) <> 0 Then
                    If Len(FolderName) < 47 Then
                        NewFName = Replace(FolderName, ":", " - ")
                    Else
                        NewFName = Replace(FolderName, ":", " ")
                    End If
                    FolderName = NewFName
                    validated = True
                End If
                If InStr(FolderName, "<", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(FolderName, "<", "")
                    FolderName = NewFName
                    validated = True
                End If
                If InStr(FolderName, ">", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(FolderName, ">", "")
                    FolderName = NewFName
                    validated = True
                End If
                If InStr(FolderName, "|", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(FolderName, "|", "")
                    FolderName = NewFName
                    validated = True
                End If
                If InStr(FolderName, "*", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(FolderName, "*", "")
                    FolderName = NewFName
                    validated = True
                End If
                If InStr(FolderName, "'", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(FolderName, "'", "")
                    FolderName = NewFName
                    validated = True
                End If
                If InStr(FolderName, """", CompareMethod.Text) <> 0 Then
                    NewFName = Replace(FolderName, """", "")
                    FolderName = NewFName
                    validated = True
                End If
                ' As in the category pass, only a single final dot is removed, and it is checked
                ' before trailing spaces are trimmed.
                If Len(FolderName) > 0 AndAlso InStr(Len(FolderName), FolderName, ".", CompareMethod.Text) <> 0 Then
                    NewFName = Microsoft.VisualBasic.Left(FolderName, Len(FolderName) - 1)
                    FolderName = NewFName
                    validated = True
                End If
                If Len(FolderName) > 0 AndAlso InStr(Len(FolderName), FolderName, " ", CompareMethod.Text) <> 0 Then
                    NewFName = RTrim(FolderName)
                    FolderName = NewFName
                    validated = True
                End If
                If (Microsoft.VisualBasic.Left(FolderName, 1) = " ") Then
                    NewFName = LTrim(FolderName)
                    FolderName = NewFName
                    validated = True
                End If
                If validated = True Then
                    ' An empty result skips the update, so a folder name made only of stripped
                    ' characters is left unchanged in the table.
                    If NewFName <> "" Then
                        Try
                            With UpdateCmd
                                .Connection = New OleDb.OleDbConnection(NetworkDBConnectionString)
                                .Connection.Open()
                                ' The positional ? receives NewFName, and File_ID is joined into
                                ' the text, so the row written is the one read from SearchText
                                ' with the same File_ID.
                                .CommandText = "UPDATE Filing_Cabinet SET Name = ? WHERE File_ID = " & FileNameID
                                .Parameters.Clear()
                                .Parameters.AddWithValue("@Name", NewFName)
                                .ExecuteNonQuery()
                                .Connection.Close()
                            End With
                        Catch excpt As Exception
                            ' The message shows the cleaned FolderName, not the stored one, before
                            ' End closes the application.
                            MsgBox(excpt.Message + _
                                   Chr(13) + Chr(13) + _
                                   "Unable to validate your folder names, please manually edit the folder name: " & FolderName & " and remove any windows illegal file name characters." & Chr(13) + Chr(13) & "The Virtual Filing Cabinet will now exit.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR VALIDATING FOLDERS")
                            End
                        End Try
                        UpdateCmd.Dispose()

                    End If
                    validated = False
                End If
            End While

        Catch db_excpt As OleDb.OleDbException
            MsgBox(db_excpt.Message + _
                   Chr(13) + Chr(13) + _
                   "Unable to validate your folder names, please manually edit the folder names and remove any windows illegal file name characters." & Chr(13) + Chr(13) & "The Virtual Filing Cabinet will now exit.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "ERROR VALIDATING FOLDERS")
            End
        End Try
        ' As in the first pass, this line runs only after every SearchText row has been processed
        ' without an OleDbException.
        ValidateReader.Close()
        ValidateCmd.Connection.Close()

    End Sub

End Class
