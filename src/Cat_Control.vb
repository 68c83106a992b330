' Shows up to twenty drawer controls, Categories1 through Categories20, each filled from one row
' of the Filing_Cabinet_Drawers table in a Jet database reached through OLE DB. Each refresh first
' reads the license values and the database path from the registry key HKLM\SOFTWARE\VFC. It picks
' a connection string by license type, opens a connection and copies five columns of each row into
' the next slot in turn. Last, it shows only the slots whose loaded flag is set. A refresh runs
' when the control loads and again after the new-drawer dialog closes, and VersionCheck has to run
' before each query because it is the only code that sets the connection string.
Imports System.Data.OleDb
Imports Microsoft.Win32

''' <summary>
''' No list or array of slots is kept: the twenty Categories controls are addressed one by one by
''' name. Adding a slot therefore means adding a Case to the row loop and a line to each of the two
''' visibility blocks.
''' </summary>
Public Class Cat_Control

    ''' <summary>
    ''' Copies of the registry values read by VersionCheck. Only R_Database_Location and
    ''' R_Licensed_Type are read later in this class. If the registry read fails, all five are reset
    ''' to empty strings, except the type, which becomes "Trial".
    ''' </summary>
    Dim R_Database_Location As String
    Dim R_License_Number As String
    Dim R_Licensed_To As String
    Dim R_Licensed_Type As String
    Dim R_VFC_Location As String
    Dim bol_Reload As Boolean = False


    ''' <summary>
    ''' Set only by VersionCheck and read by Refresh_Cat_Control when it creates the connection.
    ''' When VersionCheck ends in its Catch, this keeps its earlier value, which is Nothing on the
    ''' first call.
    ''' </summary>
    Dim NetworkDBConnectionString As String

    ''' <summary>
    ''' Reads the license data from the registry, builds the connection string and returns a label:
    ''' "Personal", "Professional", "Small Business" or "Trial". No return type is declared, so the
    ''' result is an Object. Refresh_Cat_Control calls this only for its side effects and ignores
    ''' the result.
    ''' </summary>
    Private Function VersionCheck()
        Dim licType As String
        Dim regKey As Microsoft.Win32.RegistryKey
        ' The SOFTWARE key is opened with write access, and this call sits before the Try. An
        ' exception thrown here therefore leaves the method instead of reaching the Catch.
        regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        ' OpenSubKey returns Nothing when the subkey is absent. The first GetValue below then
        ' throws a NullReferenceException, and the Catch turns that into the Trial defaults.
        Dim VFCKey As RegistryKey = regKey.OpenSubKey("VFC")
        Try

            ' GetValue returns Nothing for a missing value name. The names must match the registry
            ' entries exactly, including the trailing colons on four of them.
            R_Database_Location = VFCKey.GetValue("Database Location:")
            R_License_Number = VFCKey.GetValue("License Number")
            R_Licensed_To = VFCKey.GetValue("Licensed To:")
            R_Licensed_Type = VFCKey.GetValue("Licensed Type:")
            R_VFC_Location = VFCKey.GetValue("VFC Location:")

            ' The whole license text must match one of the three strings. Anything else, including
            ' Nothing from a missing value, falls to Case Else. The three matched cases build the
            ' same plain string; for example, a location of C:\Data\cab.mdb gives
            ' "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= C:\Data\cab.mdb;".
            Select Case R_Licensed_Type
                Case "The Personal Virtual Filing Cabinet"
                    licType = "Personal"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
                Case "The Professional Virtual Filing Cabinet"
                    licType = "Professional"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
                Case "The Small Business Virtual Filing Cabinet"
                    licType = "Small Business"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";"
                ' Only this branch adds a user ID, a password and a Jet system database file taken
                ' from the application's own folder. The trial connection therefore opens with
                ' workgroup credentials, not as a plain file.
                Case Else
                    licType = "Trial"
                    NetworkDBConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & R_Database_Location & ";" & _
                                                          "Persist Security Info=True;OLE DB Services=-13;" & _
                                                          "Encrypt Password=False;Password=YOUR_WORKGROUP_PASSWORD;User ID=OfficeStaff;" & _
                                                          "Jet OLEDB:System database=" & My.Application.Info.DirectoryPath & "\VFCc.dll"
            End Select

            Return licType
        Catch ex As Exception
            R_Database_Location = ""
            R_License_Number = ""
            R_Licensed_To = ""
            R_Licensed_Type = "Trial"
            R_VFC_Location = ""
            Return "Trial"

        End Try

    End Function

    ''' <summary>
    ''' Fills and shows the drawers as soon as the control loads.
    ''' </summary>
    Private Sub Cat_Control_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Refresh_Cat_Control()

    End Sub

    ''' <summary>
    ''' Reruns VersionCheck, queries the table, fills the slots in row order, then sets each slot's
    ''' Visible from its bol_Loaded flag. It is also called from btn_New_Click. Nothing in this
    ''' method clears a slot, so a slot filled by an earlier call keeps its values when a later
    ''' query returns fewer rows.
    ''' </summary>
    Public Sub Refresh_Cat_Control()

        ' Must run first, because the connection below is built from the string this call sets.
        VersionCheck()

        Dim OleObjCommand As System.Data.OleDb.OleDbCommand
        Dim Reader As OleDbDataReader
        ' Declared without a type, so it is an Object holding an Integer. It counts rows from 1
        ' and picks the slot each row goes to.
        Dim RowNumber

        OleObjCommand = New System.Data.OleDb.OleDbCommand
        ' Layout is suspended while up to twenty controls change. Both the normal end and the
        ' OleDbException path call ResumeLayout(True), so neither path leaves layout suspended.
        Me.SuspendLayout()
        Try
            With OleObjCommand
                ' A new connection is created on every refresh. It is closed either at the end of
                ' this method or in the Catch.
                .Connection = New System.Data.OleDb.OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                ' The query has no ORDER BY, so which drawer lands in which slot follows the order
                ' in which the provider returns the rows.
                .CommandText = "SELECT * FROM Filing_Cabinet_Drawers"
                Reader = .ExecuteReader
            End With

            RowNumber = 1
            ' The first row fills Categories1, the second Categories2, and so on. From the 21st
            ' row on, RowNumber matches no Case, so those rows are read and dropped. For example,
            ' 23 rows fill all twenty slots and discard three.
            Do While Reader.Read = True
                Select Case RowNumber
                    Case 1
                        ' ToString turns a DBNull column into an empty string, so a null field is
                        ' stored as "" and does not fail. A misspelled column name throws
                        ' IndexOutOfRangeException, which the OleDbException Catch does not
                        ' handle.
                        Categories1.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories1.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories1.SD_Category = Reader.Item("Category").ToString
                        Categories1.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories1.SD_FolderCount_Set = Reader.Item("Count").ToString
                        ' Marks slot 1 as filled. The visibility pass after the loop reads each
                        ' control's bol_Loaded to decide whether it shows.
                        Categories1.SD_bol_Loaded_Set = True
                    Case 2
                        Categories2.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories2.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories2.SD_Category = Reader.Item("Category").ToString
                        Categories2.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories2.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories2.SD_bol_Loaded_Set = True
                    Case 3
                        Categories3.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories3.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories3.SD_Category = Reader.Item("Category").ToString
                        Categories3.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories3.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories3.SD_bol_Loaded_Set = True
                    Case 4
                        Categories4.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories4.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories4.SD_Category = Reader.Item("Category").ToString
                        Categories4.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories4.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories4.SD_bol_Loaded_Set = True
                    Case 5
                        Categories5.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories5.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories5.SD_Category = Reader.Item("Category").ToString
                        Categories5.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories5.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories5.SD_bol_Loaded_Set = True
                    Case 6
                        Categories6.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories6.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories6.SD_Category = Reader.Item("Category").ToString
                        Categories6.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories6.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories6.SD_bol_Loaded_Set = True
                    Case 7
                        Categories7.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories7.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories7.SD_Category = Reader.Item("Category").ToString
                        Categories7.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories7.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories7.SD_bol_Loaded_Set = True
                    Case 8
                        Categories8.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories8.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories8.SD_Category = Reader.Item("Category").ToString
                        Categories8.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories8.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories8.SD_bol_Loaded_Set = True
                    Case 9
                        Categories9.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories9.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories9.SD_Category = Reader.Item("Category").ToString
                        Categories9.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories9.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories9.SD_bol_Loaded_Set = True
                    Case 10
                        Categories10.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories10.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories10.SD_Category = Reader.Item("Category").ToString
                        Categories10.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories10.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories10.SD_bol_Loaded_Set = True
                    Case 11
                        Categories11.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories11.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories11.SD_Category = Reader.Item("Category").ToString
                        Categories11.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories11.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories11.SD_bol_Loaded_Set = True
                    Case 12
                        Categories12.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories12.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories12.SD_Category = Reader.Item("Category").ToString
                        Categories12.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories12.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories12.SD_bol_Loaded_Set = True
                    Case 13
                        Categories13.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories13.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories13.SD_Category = Reader.Item("Category").ToString
                        Categories13.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories13.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories13.SD_bol_Loaded_Set = True
                    Case 14
                        Categories14.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories14.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories14.SD_Category = Reader.Item("Category").ToString
                        Categories14.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories14.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories14.SD_bol_Loaded_Set = True
                    Case 15
                        Categories15.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories15.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories15.SD_Category = Reader.Item("Category").ToString
                        Categories15.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories15.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories15.SD_bol_Loaded_Set = True
                    Case 16
                        Categories16.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories16.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories16.SD_Category = Reader.Item("Category").ToString
                        Categories16.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories16.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories16.SD_bol_Loaded_Set = True
                    Case 17
                        Categories17.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories17.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories17.SD_Category = Reader.Item("Category").ToString
                        Categories17.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories17.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories17.SD_bol_Loaded_Set = True
                    Case 18
                        Categories18.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories18.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories18.SD_Category = Reader.Item("Category").ToString
                        Categories18.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories18.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories18.SD_bol_Loaded_Set = True
                    Case 19
                        Categories19.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories19.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories19.SD_Category = Reader.Item("Category").ToString
                        Categories19.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories19.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories19.SD_bol_Loaded_Set = True
                    Case 20
                        Categories20.SD_MinValue = Reader.Item("MinIndex").ToString
                        Categories20.SD_MaxValue = Reader.Item("MaxIndex").ToString
                        Categories20.SD_Category = Reader.Item("Category").ToString
                        Categories20.SD_FolderColor = Reader.Item("FolderColor").ToString
                        Categories20.SD_FolderCount_Set = Reader.Item("Count").ToString
                        Categories20.SD_bol_Loaded_Set = True
                End Select
                ' Incremented for every row read, including rows past the twentieth that match no
                ' Case.
                RowNumber = RowNumber + 1
            Loop
        Catch ex As OleDbException
            MsgBox(ex.Message)
            Me.ResumeLayout(True)
            OleObjCommand.Connection.Close()
            OleObjCommand.Dispose()
            Return
        End Try

        ' Taken together, the two blocks set each slot's Visible to match bol_Loaded: hidden when
        ' the flag is false and shown when it is true. For example, if bol_Loaded follows the
        ' SD_bol_Loaded_Set written above, seven rows show Categories1 to Categories7 and keep
        ' Categories8 to Categories20 hidden, as long as no later slot was filled by an earlier
        ' refresh.
        If Categories1.bol_Loaded = False Then Categories1.Visible = False
        If Categories2.bol_Loaded = False Then Categories2.Visible = False
        If Categories3.bol_Loaded = False Then Categories3.Visible = False
        If Categories4.bol_Loaded = False Then Categories4.Visible = False
        If Categories5.bol_Loaded = False Then Categories5.Visible = False
        If Categories6.bol_Loaded = False Then Categories6.Visible = False
        If Categories7.bol_Loaded = False Then Categories7.Visible = False
        If Categories8.bol_Loaded = False Then Categories8.Visible = False
        If Categories9.bol_Loaded = False Then Categories9.Visible = False
        If Categories10.bol_Loaded = False Then Categories10.Visible = False
        If Categories11.bol_Loaded = False Then Categories11.Visible = False
        If Categories12.bol_Loaded = False Then Categories12.Visible = False
        If Categories13.bol_Loaded = False Then Categories13.Visible = False
        If Categories14.bol_Loaded = False Then Categories14.Visible = False
        If Categories15.bol_Loaded = False Then Categories15.Visible = False
        If Categories16.bol_Loaded = False Then Categories16.Visible = False
        If Categories17.bol_Loaded = False Then Categories17.Visible = False
        If Categories18.bol_Loaded = False Then Categories18.Visible = False
        If Categories19.bol_Loaded = False Then Categories19.Visible = False
        If Categories20.bol_Loaded = False Then Categories20.Visible = False

        ' Each slot passes exactly one of the two tests, so swapping the order of the blocks would
        ' not change the final visibility.
        If Categories1.bol_Loaded = True Then Categories1.Visible = True
        If Categories2.bol_Loaded = True Then Categories2.Visible = True
        If Categories3.bol_Loaded = True Then Categories3.Visible = True
        If Categories4.bol_Loaded = True Then Categories4.Visible = True
        If Categories5.bol_Loaded = True Then Categories5.Visible = True
        If Categories6.bol_Loaded = True Then Categories6.Visible = True
        If Categories7.bol_Loaded = True Then Categories7.Visible = True
        If Categories8.bol_Loaded = True Then Categories8.Visible = True
        If Categories9.bol_Loaded = True Then Categories9.Visible = True
        If Categories10.bol_Loaded = True Then Categories10.Visible = True
        If Categories11.bol_Loaded = True Then Categories11.Visible = True
        If Categories12.bol_Loaded = True Then Categories12.Visible = True
        If Categories13.bol_Loaded = True Then Categories13.Visible = True
        If Categories14.bol_Loaded = True Then Categories14.Visible = True
        If Categories15.bol_Loaded = True Then Categories15.Visible = True
        If Categories16.bol_Loaded = True Then Categories16.Visible = True
        If Categories17.bol_Loaded = True Then Categories17.Visible = True
        If Categories18.bol_Loaded = True Then Categories18.Visible = True
        If Categories19.bol_Loaded = True Then Categories19.Visible = True
        If Categories20.bol_Loaded = True Then Categories20.Visible = True

        ' Passing True makes the pending layout run now, so controls whose Visible changed are
        ' arranged at once.
        Me.ResumeLayout(True)
        ' Closing and disposing ends this refresh's database work. The next refresh opens a fresh
        ' connection through VersionCheck's current string.
        OleObjCommand.Connection.Close()
        OleObjCommand.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the NewCat dialog modally; ShowDialog blocks until the dialog closes. The drawers are
    ''' then reloaded whatever the dialog result, so they match the table as it stands after the
    ''' dialog.
    ''' </summary>
    Private Sub btn_New_Click(sender As Object, e As EventArgs) Handles btn_New.Click

        Dim newcatform As New NewCat
        newcatform.ShowDialog()
        Refresh_Cat_Control()

    End Sub
End Class
