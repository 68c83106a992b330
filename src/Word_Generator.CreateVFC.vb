' Builds a folder tree on disk from two database tables and gives the folders custom shell icons,
' showing progress on this form while it works. Create_VFC first marks the root folder and gives
' it a hidden icon and a Desktop.ini. It then reads Filing_Cabinet_Drawers to make one category
' folder per row, each with a colour icon and, for most rows, its own Desktop.ini. Next it reads
' FolderNames twice: once only to count rows for the progress bar, then again to create each
' folder under a path built from MinIndex, MaxIndex and Category. When R_Licensed_Type is "Trial
' Version", sample files are also copied into those folders; the form closes itself once both
' passes finish.
Partial Public Class Word_Generator
    Inherits System.Windows.Forms.Form

    Public Sub Create_VFC()

        ' Both checks run before any UI change. The Me.Show call below raises Load the first time
        ' the form is shown, so VersionCheck runs a second time through Word_Generator_Load.
        VersionCheck()
        ValidateData()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Set Initial UI Properties
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        WordIcon.Visible = False
        Me.Text = "Virtual Filing Cabinet"
        lblKeywords.Text = "Creating & Verifiying your Virtual Filing Cabinet"

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Shows the form and refreshes it
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Me.Show()
        Me.Refresh()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Declare and Initialise Variables
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim varProcessedCount As String

        Dim varCreatedCount As String
        Dim varTotalCount As String
        Dim varPath As String

        Dim varFolderName As String
        Dim varCategory As String

        Dim varFullCategory As String


        Dim varMinIndex As String
        Dim varMaxIndex As String
        Dim varIconIndex As Byte
        Dim varFolderColor As String

        Dim varIconIndexLine As String
        Dim varFolderIcon As String
        Dim varIniSection As String
        Dim varSearchResult As Object

        Dim xSource As Object
        Dim xDestination As Object

        Dim cmdGetData As OleDb.OleDbCommand
        Dim rdrGetData As OleDb.OleDbDataReader
        Dim cmdCountData As OleDb.OleDbCommand
        Dim rdrCountData As OleDb.OleDbDataReader

        Dim varDrawerSize As Integer = 0


        ' These counters are Strings, so the integer 0 is stored as "0". The + 1 arithmetic below
        ' converts to a number and back each time, for example "2" + 1 gives "3".
        varCreatedCount = 0
        varProcessedCount = 0
        varTotalCount = 0

        varPath = R_VFC_Location & "\"

        Try
            ' Windows only reads a folder's Desktop.ini when the folder has the System or ReadOnly
            ' attribute. SetAttr replaces all attributes with System alone, and any error here is
            ' swallowed so the method carries on.
            SetAttr(varPath, vbSystem)
        Catch ex As Exception
        End Try

        ' Dir returns an empty string when nothing matches. VB treats an empty string compared to
        ' Nothing as equal, so this branch runs when the icon is absent. An existing icon is kept
        ' as it is.
        varSearchResult = Dir(varPath & "Virtual Filing Cabinet.ico", FileAttribute.Hidden)
        If varSearchResult = Nothing Then
            xSource = My.Application.Info.DirectoryPath & "\Resources\Virtual Filing Cabinet.ico"
            xDestination = varPath & "Virtual Filing Cabinet.ico"
            My.Computer.FileSystem.CopyFile(xSource, xDestination)
            SetAttr(xDestination, vbHidden)
        End If

        varSearchResult = Nothing

        ' An old Desktop.ini is deleted rather than overwritten because the previous run left it
        ' hidden, and opening a hidden file for overwriting fails.
        varSearchResult = Dir(varPath & "Desktop.ini", FileAttribute.Hidden)
        If varSearchResult = Nothing Then
        Else
            My.Computer.FileSystem.DeleteFile(varPath & "Desktop.ini", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
        End If
        ' The three lines written make Explorer show the root folder with the icon file copied
        ' above, using the first icon in that file.
        Dim iniFile As New System.IO.StreamWriter(varPath & "Desktop.ini", False)

        varIniSection = "[.ShellClassInfo]"
        varFolderIcon = "IconFile=Virtual Filing Cabinet.ico"
        varIconIndexLine = "IconIndex= 0"


        ' output data in a text file 
        iniFile.WriteLine(varIniSection)
        iniFile.WriteLine(varFolderIcon)
        iniFile.WriteLine(varIconIndexLine)
        iniFile.Close()

        SetAttr(varPath & "Desktop.ini", vbHidden)

        varSearchResult = Nothing

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Create Category Folders
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Try
            cmdGetData = New OleDb.OleDbCommand
            With cmdGetData
                .Connection = New System.Data.OleDb.OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM Filing_Cabinet_Drawers"
                rdrGetData = .ExecuteReader
            End With

            ' Each drawer row yields one folder directly under the root, and its FullCategory
            ' value is used unchanged as the folder name.
            While rdrGetData.Read
                varFullCategory = rdrGetData.Item("FullCategory")
                ' IconIndex is stored in a Byte, so a value outside 0 to 255 raises an overflow
                ' error. Only OleDbException is caught here, so any other error propagates to the
                ' caller.
                varIconIndex = rdrGetData.Item("IconIndex")
                varFolderColor = rdrGetData.Item("FolderColor")

                Dim FolderIconSource As String = ""

                ' The colour must equal one of these names; any other value (Manilla among them)
                ' leaves FolderIconSource empty, and no icon is copied below.
                Select Case varFolderColor

                    Case "Purple"
                        FolderIconSource = My.Application.Info.DirectoryPath & "\Resources\SD_Purple.ico"

                    Case "Orange"
                        FolderIconSource = My.Application.Info.DirectoryPath & "\Resources\SD_Orange.ico"

                    Case "Blue"
                        FolderIconSource = My.Application.Info.DirectoryPath & "\Resources\SD_Blue.ico"

                    Case "Pink"
                        FolderIconSource = My.Application.Info.DirectoryPath & "\Resources\SD_Pink.ico"

                    Case "Red"
                        FolderIconSource = My.Application.Info.DirectoryPath & "\Resources\SD_Red.ico"

                    Case "Light Blue"
                        FolderIconSource = My.Application.Info.DirectoryPath & "\Resources\SD_LightBlue.ico"

                    Case "Green"
                        FolderIconSource = My.Application.Info.DirectoryPath & "\Resources\SD_Green.ico"

                    Case "Yellow"
                        FolderIconSource = My.Application.Info.DirectoryPath & "\Resources\SD_Yellow.ico"

                    Case "Grey"
                        FolderIconSource = My.Application.Info.DirectoryPath & "\Resources\SD_Grey.ico"

                    Case "White"
                        FolderIconSource = My.Application.Info.DirectoryPath & "\Resources\SD_White.ico"

                    Case "Black"
                        FolderIconSource = My.Application.Info.DirectoryPath & "\Resources\SD_Black.ico"

                    Case Else
                End Select

                ' This resets the path to the root for each drawer row.
                varPath = R_VFC_Location & "\"

                ' With FileAttribute.Directory, Dir matches directories and ordinary files alike.
                ' If a plain file already has this name, no folder is made.
                varSearchResult = Dir(varPath & varFullCategory, FileAttribute.Directory)

                If varSearchResult = Nothing Then
                    MkDir(varPath & varFullCategory)
                    SetAttr((varPath & varFullCategory), vbSystem)
                Else
                End If

                varSearchResult = Nothing
                varSearchResult = Dir(varPath & varFullCategory & "\FolderIcon.ico", FileAttribute.Hidden)
                ' The icon is copied only when none exists and the colour was recognised. Changing
                ' a drawer's colour later does not replace an icon already in place. Because And
                ' does not short-circuit, both tests are always evaluated.
                If varSearchResult = Nothing And FolderIconSource <> "" Then
                    FileCopy(FolderIconSource, varPath & varFullCategory & "\FolderIcon.ico")
                    SetAttr(varPath & varFullCategory & "\FolderIcon.ico", vbHidden)
                Else
                End If

                varSearchResult = Nothing

                varSearchResult = Dir(varPath & varFullCategory & "\Desktop.ini", FileAttribute.Hidden)

                If varSearchResult = Nothing Then
                Else
                    ' This is the same hidden-file delete as at the root. Unlike the per-folder
                    ' loop below, a failure here is not caught.
                    My.Computer.FileSystem.DeleteFile(varPath & varFullCategory & "\Desktop.ini", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                End If

                ' if the iconindex is not folder sized then

                If Not varIconIndex = 77 Then

                    Dim iniFile_pc As System.IO.StreamWriter
                    Dim varIniSection_pc As String
                    Dim varIconFile_pc As String
                    Dim varIconResource_pc As String
                    Dim varIconIndex_pc As String

                    ' For rows with IconIndex 77, the old Desktop.ini has already been deleted
                    ' above and nothing is written in its place. Those category folders are left
                    ' without one.
                    iniFile_pc = New System.IO.StreamWriter(varPath & varFullCategory & "\Desktop.ini", False)

                    varIniSection_pc = "[.ShellClassInfo]"
                    varIconFile_pc = "IconFile=FolderIcon.ico"
                    varIconIndex_pc = "IconIndex=0"
                    ' IconResource carries the absolute path to the icon, followed by ",0" for the
                    ' first icon in the file. IconFile gives the same icon relative to the folder.
                    varIconResource_pc = "IconResource=" & varPath & varFullCategory & "\FolderIcon.ico" & ",0"

                    ' output data in a text file 
                    iniFile_pc.WriteLine(varIniSection_pc)
                    iniFile_pc.WriteLine(varIconFile_pc)
                    iniFile_pc.WriteLine(varIconIndex_pc)
                    iniFile_pc.WriteLine(varIconResource_pc)
                    iniFile_pc.Close()

                    SetAttr(varPath & varFullCategory & "\Desktop.ini", vbHidden)
                End If

            End While

        Catch ex As OleDb.OleDbException
            ' Only the connection is closed here; the reader stays open and the form remains on
            ' screen.
            MsgBox(ex.Message)
            cmdGetData.Connection.Close()
            Exit Sub
        End Try

        rdrGetData.Close()
        cmdGetData.Connection.Close()

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Counting total number of rows in the Database
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ' Counting the total number of folders in the database by reading the rows

        Try
            ' The rows are counted by reading every one of them, and the total is used only to
            ' size the progress bar.
            cmdCountData = New OleDb.OleDbCommand
            With cmdCountData
                .Connection = New System.Data.OleDb.OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM FolderNames"
                rdrCountData = .ExecuteReader
            End With

            While rdrCountData.Read
                varTotalCount = varTotalCount + 1
            End While
        Catch ex As OleDb.OleDbException
            MsgBox(ex.Message)
            cmdCountData.Connection.Close()
            Exit Sub
        End Try
        rdrCountData.Close()
        cmdCountData.Connection.Close()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Initialising Progress Bar
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ProgressBar1.Minimum = 1
        ' Minimum is 1 and Maximum is the row count plus one, while Value later runs from 1 to the
        ' row count. For example, 3 rows give Maximum 4 and Values 1, 2 and 3.
        ProgressBar1.Maximum = CInt(varTotalCount + 1)
        Me.Refresh()


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Reading the rows and creating folders and files each time a new row is read
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Try
            ' The same query runs again. The progress range assumes it returns the same number of
            ' rows as the counting pass.
            cmdGetData = New OleDb.OleDbCommand
            With cmdGetData
                .Connection = New System.Data.OleDb.OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM FolderNames"
                rdrGetData = .ExecuteReader
            End With

            While rdrGetData.Read
                varCategory = rdrGetData.Item("Category")
                varMinIndex = rdrGetData.Item("MinIndex").ToString
                varMaxIndex = rdrGetData.Item("MaxIndex").ToString
                ' For example, MinIndex 1, MaxIndex 50 and Category "Finance" give "1-50 Finance".
                ' The folder is placed under a directory with that name inside the root.
                varFullCategory = varMinIndex & "-" & varMaxIndex & " " & varCategory
                varIconIndex = rdrGetData.Item("IconIndex")
                ''''''''''''''''''' Adding Text TO UI '''''''''''''''''''''''''
                varPath = R_VFC_Location & "\"

                ' The labels show the current row's File_Index, Name and Category. Refresh is
                ' needed for them to repaint mid-loop.
                lblIndex.Text = rdrGetData("File_Index").ToString
                lblName.Text = rdrGetData("Name").ToString
                lblCategory.Text = varCategory
                Me.Refresh()

                ''''''''''''''''''''''''' Ended Adding Text TO UI '''''''''''''''''''''''
                varPath = varPath & varFullCategory & "\"
                varFolderName = rdrGetData.Item("FolderName")

                varSearchResult = Nothing
                varSearchResult = Dir(varPath & varFolderName, FileAttribute.Directory)

                If varSearchResult = Nothing Then
                    MkDir(varPath & varFolderName)
                    SetAttr((varPath & varFolderName), vbSystem)
                    ' Only folders newly made in this run are counted; folders that already
                    ' existed are not.
                    varCreatedCount = varCreatedCount + 1
                Else
                End If

                varSearchResult = Nothing
                varSearchResult = Dir(varPath & varFolderName & "\Desktop.ini", FileAttribute.Hidden)

                If varSearchResult = Nothing Then
                Else
                    ' Failures deleting a folder's Desktop.ini are ignored. No new Desktop.ini is
                    ' written for these folders, so any old one is simply removed.
                    Try
                        My.Computer.FileSystem.DeleteFile(varPath & varFolderName & "\Desktop.ini", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                    Catch ex As Exception
                    End Try
                End If

                If R_Licensed_Type = "Trial Version" Then
                    ' varDrawerSize steps 0, 1, 2 and back to 0 across successive rows. Rows 1, 2,
                    ' 3 and 4 therefore receive 4, 3, 7 and 4 sample files. Each copy overwrites
                    ' an existing file of the same name.
                    Select Case varDrawerSize
                        Case 0
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\Any Type of File.doc", varPath & varFolderName & "\Any Type of File.doc", True)
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\Word Documents.doc", varPath & varFolderName & "\Word Documents.doc", True)
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\Text Documents.txt", varPath & varFolderName & "\Text Documents.txt", True)
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\PowerPoint Presentations.ppt", varPath & varFolderName & "\PowerPoint Presentations.ppt", True)

                            varDrawerSize = 1
                        Case 1
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\Emails.msg", varPath & varFolderName & "\Emails.msg", True)
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\Microsoft Excel Worksheets.xls", varPath & varFolderName & "\Microsoft Excel Worksheets.xls", True)
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\Pictures & Photos.bmp", varPath & varFolderName & "\Pictures & Photos.bmp", True)

                            varDrawerSize = 2
                        Case 2
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\Any Type of File.doc", varPath & varFolderName & "\Any Type of File.doc", True)
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\Word Documents.doc", varPath & varFolderName & "\Word Documents.doc", True)
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\Text Documents.txt", varPath & varFolderName & "\Text Documents.txt", True)
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\PowerPoint Presentations.ppt", varPath & varFolderName & "\PowerPoint Presentations.ppt", True)

                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\Emails.msg", varPath & varFolderName & "\Emails.msg", True)
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\Microsoft Excel Worksheets.xls", varPath & varFolderName & "\Microsoft Excel Worksheets.xls", True)
                            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\Resources\Pictures & Photos.bmp", varPath & varFolderName & "\Pictures & Photos.bmp", True)

                            varDrawerSize = 0
                    End Select
                End If

                ' The processed count goes through Double and back to String, so after the first
                ' row it holds "1". This keeps the progress bar Value at 1 or above, matching its
                ' Minimum.
                varProcessedCount = CStr(CDbl(varProcessedCount) + 1)
                ProgressBar1.Value = CInt(varProcessedCount)
                Me.Refresh()
            End While
        Catch ex As OleDb.OleDbException
            MsgBox(ex.Message)
            cmdGetData.Connection.Close()
            Exit Sub
        End Try

        ' These are reached only after both loops finish; the database error paths close only the
        ' connection and leave the form open.
        rdrGetData.Close()
        cmdGetData.Connection.Close()

        ' The form closes only on this success path; every early Exit Sub above leaves it open.
        Me.Close()

    End Sub

    ''' <summary>
    ''' This handler runs on the form's first Show, including the Show call inside Create_VFC.
    ''' </summary>
    Private Sub Word_Generator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VersionCheck()
    End Sub
End Class
