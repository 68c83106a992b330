' Lets the user choose which filing-cabinet folders are marked for printing, and starts the Word
' output from that selection. On load, VersionCheck reads the license details from the registry
' and builds the shared connection string, then the rows of Numerical fill a checked list. Ticking
' or unticking an item writes that row's Marked flag back through its File_ID. The select-all and
' clear-all buttons update every row and then rebuild the list, while bol_FormLoaded stops those
' rebuilds from saving anything. VersionCheck must run before any query, because every handler
' opens a new connection from NetworkDBConnectionString.
Imports System.Data.OleDb
Imports Microsoft.Win32
Public Class Print_Wizard
    ''' <summary>
    ''' Filled from HKLM\SOFTWARE\VFC by VersionCheck; of these, only the database location and the
    ''' license type change what the form does.
    ''' </summary>
    Private R_Database_Location As String
    Private R_License_Number As String
    Private R_Licensed_To As String
    Private R_Licensed_Type As String
    Private R_VFC_Location As String

    'Global Arrays
    Dim FileIndex(1000)
    Dim FileName(1000)
    Dim FileKeyWords(1000)
    Dim FileGroup(1000)
    Dim FileFullText(1000)
    Dim FileColour(1000)
    Dim FileFullCategory(1000)
    Dim FileMinIndex(1000)
    Dim FileMaxIndex(1000)
    Dim FileEFolder(1000)
    ''' <summary>
    ''' Holds the File_ID of the list item at the same position, and ItemCheck uses it to pick the
    ''' row to update; only Load assigns it.
    ''' </summary>
    Dim FileFile_ID(1000)
    Dim FileDisabled(1000)
    ''' <summary>
    ''' Each array has 1001 slots, indices 0 to 1000, and row n read from Numerical goes into slot
    ''' n; FileMarked and FileFile_ID grow when Numerical has more rows.
    ''' </summary>
    Dim FileMarked(1000)
    Dim FileIconIndex(1000)

    ''' <summary>
    ''' Gates ItemCheck so that checks made while the list is filled are not written back; it is
    ''' True only after a fill finishes without an OleDbException.
    ''' </summary>
    Dim bol_FormLoaded As Boolean = False
    ''' <summary>
    ''' Assigned by VersionCheck and used to open a separate connection for each query or update.
    ''' </summary>
    Dim NetworkDBConnectionString As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Saves one item's new check state to Filing_Cabinet.Marked, using the File_ID stored at the
    ''' list's selected index. CType on the new state turns Checked into 1 and Unchecked into 0, so
    ''' ticking an item runs SET Marked = '1' and unticking runs SET Marked = '0'. Indeterminate
    ''' writes nothing, and nothing is written at all while bol_FormLoaded is False.
    ''' </summary>
    Private Sub CheckedListBox1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        If bol_FormLoaded = True Then
            Select Case e.NewValue
                Case CheckState.Checked
                    Dim cmdFolderData As New OleDbCommand
                    Try
                        With cmdFolderData
                            .Connection = New OleDbConnection(NetworkDBConnectionString)
                            .Connection.Open()
                            ' The state number is spliced into the SQL text, while File_ID goes
                            ' through the ? placeholder; OleDb binds placeholders by position, so
                            ' the name @File_ID is only a label.
                            .CommandText = "UPDATE Filing_Cabinet SET Marked = '" & CType(e.NewValue, Integer) & "' WHERE File_ID = ?"
                            .Parameters.AddWithValue("@File_ID", FileFile_ID(CheckedListBox1.SelectedIndex))
                            .ExecuteNonQuery()
                        End With
                    Catch SQLEX As OleDbException
                        MsgBox(SQLEX.Message)
                        ' The error path closes and disposes the command here, then Exit Sub skips
                        ' the cleanup after End Try, so each path releases the connection once.
                        cmdFolderData.Connection.Close()
                        cmdFolderData.Dispose()
                        Exit Sub
                    End Try
                    cmdFolderData.Connection.Close()
                    cmdFolderData.Dispose()
                ' Same update as the Checked branch, except that the value written is 0.
                Case CheckState.Unchecked
                    Dim cmdFolderData As New OleDbCommand
                    Try
                        With cmdFolderData
                            .Connection = New OleDbConnection(NetworkDBConnectionString)
                            .Connection.Open()
                            .CommandText = "UPDATE Filing_Cabinet SET Marked = '" & CType(e.NewValue, Integer) & "' WHERE File_ID = ?"
                            .Parameters.AddWithValue("@File_ID", FileFile_ID(CheckedListBox1.SelectedIndex))
                            .ExecuteNonQuery()
                        End With
                    Catch SQLEX As OleDbException
                        MsgBox(SQLEX.Message)
                        cmdFolderData.Connection.Close()
                        cmdFolderData.Dispose()
                        Exit Sub
                    End Try
                    cmdFolderData.Connection.Close()
                    cmdFolderData.Dispose()
                Case CheckState.Indeterminate
            End Select
        Else
        End If
    End Sub

    ''' <summary>
    ''' VersionCheck runs first because it sets the connection string the query below needs; the
    ''' list is then rebuilt from every row of Numerical.
    ''' </summary>
    Private Sub Print_Wizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        VersionCheck()

        CheckedListBox1.Items.Clear()
        Try
            Dim cmdFolderData As New OleDbCommand
            With cmdFolderData
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM Numerical"
                Dim NumericalDataReader As OleDbDataReader = .ExecuteReader
                'Store all information into the global arrays
                Dim int_records As Object = 0
                Dim int_Loop As Object = 0
                With CheckedListBox1
                    .Items.Clear()
                    .BeginUpdate()
                    ' Reads until Read returns False; an empty table leaves the list empty, and
                    ' the form still counts as loaded.
                    Do Until Not NumericalDataReader.Read
                        ' For example, reading a 1002nd row gives int_records = 1001, which is
                        ' above UBound = 1000, so both arrays are resized to 1002 slots before
                        ' that row is stored.
                        If int_records > UBound(FileMarked) Then ReDim Preserve FileMarked(int_records), FileFile_ID(int_records)
                        FileMarked(int_records) = NumericalDataReader.Item("Marked")
                        ' With late-bound comparison, a Boolean True from the database equals the
                        ' string "true", so marked rows appear ticked; every other value adds the
                        ' item unticked.
                        If FileMarked(int_records) = ("true") Then
                            .Items.Add(NumericalDataReader.Item("Index").ToString & " - " & NumericalDataReader.Item("Name").ToString, True)
                        Else
                            .Items.Add(NumericalDataReader.Item("Index").ToString & " - " & NumericalDataReader.Item("Name").ToString, False)
                        End If
                        ' The ID is kept as its string form and later handed to the UPDATE
                        ' parameter as a string.
                        FileFile_ID(int_records) = NumericalDataReader.Item("File_ID").ToString
                        int_records += 1
                        int_Loop += 1
                    Loop
                    .EndUpdate()
                End With
                NumericalDataReader.Close()
                .Connection.Close()
            End With
        Catch SQLEX As OleDbException
            MsgBox(SQLEX.Message)
            Exit Sub
        End Try
        ' Reached only if the fill succeeded; after an OleDbException, Exit Sub leaves the flag
        ' False, and no tick made afterwards is saved.
        bol_FormLoaded = True
    End Sub

    Private Sub btn_CrystalTabs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CrystalTabs.Click
        ' Show and Refresh paint the generator form before the create call runs on this thread;
        ' Close disposes it once that call returns.
        Dim FormTwo As New Word_Generator
        FormTwo.Show()
        FormTwo.Refresh()
        FormTwo.Word_Marked_Tabs_Create()
        FormTwo.Close()
    End Sub

    Private Sub btn_VerticalLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_VerticalLabels.Click
        Dim FormTwo As New Word_Generator
        FormTwo.Show()
        FormTwo.Refresh()
        FormTwo.Word_Marked_Labels_Create()
        FormTwo.Close()
    End Sub

    Private Sub btn_LateralLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' After a Yes answer, every Filing_Cabinet row is set to Marked = Yes, since the UPDATE has no
    ''' WHERE clause. The list rebuild below runs whether the answer was Yes or No.
    ''' </summary>
    Private Sub btn_SelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SelectAll.Click
        Dim response As Object = MsgBox("This will Select all the filing cabinet folders for printing, do you want to continue?", MsgBoxStyle.YesNo, "Clear All Marked Item Flags?")
        If response = MsgBoxResult.Yes Then
            Dim cmdFolderData As OleDbCommand
            Try
                cmdFolderData = New OleDbCommand
                With cmdFolderData
                    .Connection = New OleDbConnection(NetworkDBConnectionString)
                    .Connection.Open()
                    .CommandText = "UPDATE Filing_Cabinet SET Marked = Yes "
                    .ExecuteNonQuery()
                End With
            Catch SQLEX As OleDbException
                MsgBox(SQLEX.Message)
                Exit Sub
            End Try
            ' Closed only when the update succeeds; the catch path exits before reaching this
            ' line.
            cmdFolderData.Connection.Close()
        End If

        ' Cleared so that repopulating the list cannot make ItemCheck write to the database until
        ' the rebuild completes.
        bol_FormLoaded = False
        CheckedListBox1.Items.Clear()
        Try
            Dim cmdFolderData As New OleDbCommand
            With cmdFolderData
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM Numerical"
                Dim NumericalDataReader As OleDbDataReader = .ExecuteReader
                'Store all information into the global arrays
                Dim int_records As Object = 0
                Dim int_Loop As Object = 0
                With CheckedListBox1
                    .Items.Clear()
                    .BeginUpdate()
                    Do Until Not NumericalDataReader.Read
                        ' This rebuild refreshes FileMarked and the list items but does not
                        ' reassign FileFile_ID, which keeps the IDs stored by Load.
                        If int_records > UBound(FileMarked) Then ReDim Preserve FileMarked(int_records), FileFile_ID(int_records)
                        FileMarked(int_records) = NumericalDataReader.Item("Marked")
                        If FileMarked(int_records) = ("true") Then
                            .Items.Add(NumericalDataReader.Item("Index").ToString & " - " & NumericalDataReader.Item("Name").ToString, True)
                        Else
                            .Items.Add(NumericalDataReader.Item("Index").ToString & " - " & NumericalDataReader.Item("Name").ToString, False)
                        End If

                        int_records += 1
                        int_Loop += 1
                    Loop
                    .EndUpdate()
                End With
                NumericalDataReader.Close()
                .Connection.Close()
            End With
        Catch SQLEX As OleDbException
            MsgBox(SQLEX.Message)
            Exit Sub
        End Try
        bol_FormLoaded = True
    End Sub

    ''' <summary>
    ''' Works like select-all but sets Marked = No on every row, then rebuilds the list from
    ''' Numerical, whatever the answer was.
    ''' </summary>
    Private Sub btn_ClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClearAll.Click
        Dim response As Object = MsgBox("This will clear all the items for printing, do you want to continue?", MsgBoxStyle.YesNo, "Clear All Marked Item Flags?")
        If response = MsgBoxResult.Yes Then
            Dim cmdFolderData As OleDbCommand
            Try
                cmdFolderData = New OleDbCommand
                With cmdFolderData
                    .Connection = New OleDbConnection(NetworkDBConnectionString)
                    .Connection.Open()
                    .CommandText = "UPDATE Filing_Cabinet SET Marked = No "
                    .ExecuteNonQuery()
                End With
            Catch SQLEX As OleDbException
                MsgBox(SQLEX.Message)
                Exit Sub
            End Try
            cmdFolderData.Connection.Close()
        End If

        bol_FormLoaded = False
        CheckedListBox1.Items.Clear()
        Try
            Dim cmdFolderData As New OleDbCommand
            With cmdFolderData
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM Numerical"
                Dim NumericalDataReader As OleDbDataReader = .ExecuteReader
                'Store all information into the global arrays
                Dim int_records As Object = 0
                Dim int_Loop As Object = 0
                With CheckedListBox1
                    .Items.Clear()
                    .BeginUpdate()
                    Do Until Not NumericalDataReader.Read
                        If int_records > UBound(FileMarked) Then ReDim Preserve FileMarked(int_records), FileFile_ID(int_records)
                        FileMarked(int_records) = NumericalDataReader.Item("Marked")
                        If FileMarked(int_records) = ("true") Then
                            .Items.Add(NumericalDataReader.Item("Index").ToString & " - " & NumericalDataReader.Item("Name").ToString, True)
                        Else
                            .Items.Add(NumericalDataReader.Item("Index").ToString & " - " & NumericalDataReader.Item("Name").ToString, False)
                        End If

                        int_records += 1
                        int_Loop += 1
                    Loop
                    .EndUpdate()
                End With
                NumericalDataReader.Close()
                .Connection.Close()
            End With
        Catch SQLEX As OleDbException
            MsgBox(SQLEX.Message)
            Exit Sub
        End Try
        bol_FormLoaded = True
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same show, refresh, create, close sequence as the other generator buttons, but it calls
    ''' Word_AlphaCat_Create.
    ''' </summary>
    Private Sub btn_Indexes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Indexes.Click
        Dim FormTwo As New Word_Generator
        FormTwo.Show()
        FormTwo.Refresh()
        FormTwo.Word_AlphaCat_Create()
        FormTwo.Close()
    End Sub

    ''' <summary>
    ''' Reads the license values, enables or disables the wizard's Next button and builds the
    ''' connection string that suits the license type. It returns the status label as an Object,
    ''' which Load ignores.
    ''' </summary>
    Private Function VersionCheck()
        'This function reads the license information
        '*******************App Initiation Registry Read**************************
        Dim Reg1Key As RegistryKey
        ' Opened with write access and outside the Try, so a failure to open SOFTWARE is not
        ' caught here and propagates out of Load.
        Reg1Key = _
        Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        ' OpenSubKey returns Nothing when VFC is absent; the first GetValue then throws inside the
        ' Try, and the catch applies the Trial defaults.
        Dim RegTest = Reg1Key.OpenSubKey("VFC") 'Open the reg key to see if it is already created
        Dim status As Object
        Try
            R_Database_Location = RegTest.GetValue("Database Location:")
            R_License_Number = RegTest.GetValue("License Number")
            R_Licensed_To = RegTest.GetValue("Licensed To:")
            R_Licensed_Type = RegTest.GetValue("Licensed Type:")
            R_VFC_Location = RegTest.GetValue("VFC Location:")
            ' Only these three exact strings count as licensed; each hides SD_License1, enables
            ' Next and uses a plain Jet connection to the registry's database path.
            Select Case R_Licensed_Type
                Case "The Personal Virtual Filing Cabinet"
                    status = "Personal"
                    SD_License1.Visible = False
                    Wizard1.NextButton.Enabled = True
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
                Case "The Professional Virtual Filing Cabinet"
                    status = "Professional"
                    SD_License1.Visible = False
                    Wizard1.NextButton.Enabled = True
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
                Case "The Small Business Virtual Filing Cabinet"
                    status = "Small Business"
                    SD_License1.Visible = False
                    Wizard1.NextButton.Enabled = True
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
                ' Any other value, including a missing one, is treated as the evaluation version:
                ' Next is disabled and the license control is shown.
                Case Else
                    status = "Trial"
                    Label3.Text = "The Print Wizard is disabled in the Evaluation version."
                    SD_License1.Visible = True
                    Wizard1.NextButton.Enabled = False
                    ' The evaluation connection also names a user and a Jet workgroup system
                    ' database found in the application's folder.
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & _
            ";Persist Security Info=True;OLE DB Services=-13;Encrypt Password=False;Password=YOUR_PASSWORD;" & _
            "User ID=OfficeStaff;Jet OLEDB:System database=" & My.Application.Info.DirectoryPath & "\VFCc.dll"
            End Select
        Catch ex As Exception
            ' This path resets only the fields and the status; NetworkDBConnectionString and the
            ' wizard controls are left as they were.
            R_Database_Location = ""
            R_License_Number = ""
            R_Licensed_To = ""
            R_Licensed_Type = "Trial"
            R_VFC_Location = ""
            status = "Trial"
        End Try
        ' Status stays unassigned only when a case ends without setting it, and every branch here
        ' sets it.
        Return status
    End Function

    ''' <summary>
    ''' Same behaviour as btn_ClearAll: after confirmation, every row is set to Marked = No, and the
    ''' list is rebuilt without saving checks.
    ''' </summary>
    Private Sub btn_ClearAll2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ClearAll2.Click
        Dim response As Object = MsgBox("This will clear all the items for printing, do you want to continue?", MsgBoxStyle.YesNo, "Clear All Marked Item Flags?")
        If response = MsgBoxResult.Yes Then
            Dim cmdFolderData As OleDbCommand
            Try
                cmdFolderData = New OleDbCommand
                With cmdFolderData
                    .Connection = New OleDbConnection(NetworkDBConnectionString)
                    .Connection.Open()
                    .CommandText = "UPDATE Filing_Cabinet SET Marked = No "
                    .ExecuteNonQuery()
                End With
            Catch SQLEX As OleDbException
                MsgBox(SQLEX.Message)
                Exit Sub
            End Try
            cmdFolderData.Connection.Close()
        End If

        bol_FormLoaded = False
        CheckedListBox1.Items.Clear()
        Try
            Dim cmdFolderData As New OleDbCommand
            With cmdFolderData
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM Numerical"
                Dim NumericalDataReader As OleDbDataReader = .ExecuteReader
                'Store all information into the global arrays
                Dim int_records As Object = 0
                Dim int_Loop As Object = 0
                With CheckedListBox1
                    .Items.Clear()
                    .BeginUpdate()
                    Do Until Not NumericalDataReader.Read
                        If int_records > UBound(FileMarked) Then ReDim Preserve FileMarked(int_records), FileFile_ID(int_records)
                        FileMarked(int_records) = NumericalDataReader.Item("Marked")
                        If FileMarked(int_records) = ("true") Then
                            .Items.Add(NumericalDataReader.Item("Index").ToString & " - " & NumericalDataReader.Item("Name").ToString, True)
                        Else
                            .Items.Add(NumericalDataReader.Item("Index").ToString & " - " & NumericalDataReader.Item("Name").ToString, False)
                        End If

                        int_records += 1
                        int_Loop += 1
                    Loop
                    .EndUpdate()
                End With
                NumericalDataReader.Close()
                .Connection.Close()
            End With
        Catch SQLEX As OleDbException
            MsgBox(SQLEX.Message)
            Exit Sub
        End Try
        bol_FormLoaded = True
    End Sub

    Private Sub WizardPage1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles WizardPage1.Paint

    End Sub
End Class
