' Builds a printable categorised and alphabetical index as a Word document and opens it once
' saved. One method reads every filing-cabinet drawer from the database, then for each drawer
' reads its folders and writes them as a two-column table under a coloured title row. Word is
' driven through late-bound COM automation, so each call on WordApp and the objects it returns is
' resolved at run time. Form labels, a toggling icon and the progress bar are refreshed as rows
' are written. The saved file goes under the Required Files\Documents folder, which is created
' when missing.
Partial Public Class Word_Generator
    Inherits System.Windows.Forms.Form

#Region "Create Documents"
    ''' <summary>
    ''' Runs in a fixed order: read drawers, size the progress bar, set up the page and its header
    ''' and footer, write one table per drawer, then protect, save, quit Word and open the file with
    ''' its associated program.
    ''' </summary>
    Public Sub Word_AlphaCat_Create()

        ' The form is shown and repainted before the slow Word and database work, so the progress
        ' controls are visible from the start.
        Me.Show()
        Me.Refresh()
        'Create new Word Document

        Dim WordApp As System.Object
        WordApp = CreateObject("Word.Application")


        ' Starting capacities: indices 0 to 100 for the folders of one drawer and 0 to 20 for
        ' drawers. Both grow with the rows read, always one slot ahead.
        Dim Category(100) As String
        Dim CatIndex(100) As String
        Dim SubHeading(100) As String
        Dim FolderColor(100) As String
        Dim CatHeading(20) As String
        Dim Minimum(20) As String
        Dim Maximum(20) As String
        Dim NumFolders(20) As Object
        Dim Color(20) As String
        ' Running total of the RowCount of every drawer already written, used to offset the
        ' progress value of the current drawer.
        Dim CounterI As Object = 0
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0


        Me.Refresh()
        'retrieve mainheadings

        Dim DBCommand As OleDb.OleDbCommand
        Dim DBReader As OleDb.OleDbDataReader

        ' Counts drawers here, later counts the folders of one drawer, and then serves as the read
        ' index into the folder arrays while rows are written.
        Dim CH_Counter As Object = 0
        Try
            DBCommand = New OleDb.OleDbCommand
            With DBCommand
                .Connection = New OleDb.OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM Filing_Cabinet_Drawers"
                DBReader = .ExecuteReader
            End With

            Do While DBReader.Read
                CatHeading(CH_Counter) = DBReader("Category").ToString
                Minimum(CH_Counter) = DBReader("MinIndex").ToString
                Maximum(CH_Counter) = DBReader("MaxIndex").ToString
                Color(CH_Counter) = DBReader("FolderColor").ToString
                NumFolders(CH_Counter) = DBReader("Count").ToString

                CH_Counter += 1
                ' Growing by one whenever the counter passes the upper bound keeps an unused slot
                ' after the last row. With 3 drawers, Color(3) stays empty, and that empty entry
                ' is what ends the drawer loop further down.
                If CH_Counter > UBound(CatHeading) Then ReDim Preserve CatHeading(CH_Counter), Minimum(CH_Counter), Maximum(CH_Counter), NumFolders(CH_Counter), Color(CH_Counter)
            Loop
            DBReader.Close()
            DBCommand.Connection.Close()
        Catch ex As OleDb.OleDbException
            MsgBox(ex.Message)
            WordApp.Quit()
            Exit Sub
        End Try
        ' The progress maximum is the total folder count plus the two heading rows of each
        ' drawer. For example, drawers of 10, 20 and 30 folders give a maximum of 66.
        Dim TotalF As String = 0
        ' Runs over every slot, including the spare ones past the last drawer, and adds the string
        ' counts through late-bound conversion.
        For CounterJ As Object = 0 To UBound(NumFolders)
            TotalF = CInt(TotalF) + NumFolders(CounterJ)
        Next
        Me.lblName.Text = "Preparing Word"
        lblKeywords.Text = "Page Setup..."
        ProgressBar1.Value = 0
        ' CH_Counter still holds the number of drawers read.
        ProgressBar1.Maximum = TotalF + 2 * CH_Counter
        Me.Refresh()

        Dim ActiveDoc As Object
        ActiveDoc = WordApp.Documents.Add
        ' All margin, distance and size values are in points.
        With ActiveDoc.PageSetup
            .LineNumbering.Active = False
            .Orientation = 0 ' wdOrientPortrait =0   wdOrientLandscape = 1
            .TopMargin = 56.7
            .BottomMargin = 56.7
            .LeftMargin = 56.7
            .RightMargin = 56.7
            .Gutter = 0
            .HeaderDistance = 35.45
            .FooterDistance = 35.45
            .PageWidth = 595.35
            .PageHeight = 842
            .FirstPageTray = 0
            .OtherPagesTray = 0
            .SectionStart = 2 'wdSectionNewPage
            .OddAndEvenPagesHeaderFooter = False
            .DifferentFirstPageHeaderFooter = False
            .VerticalAlignment = 0
            .SuppressEndnotes = False
            .MirrorMargins = False
            .TwoPagesOnOne = False
            .GutterPos = 0 'wdGutterPosLeft =0    wdGutterPosRight = 1
        End With
        ' Closes the second pane when the window is split, and moves view types 1 and 2 to print
        ' view, so the SeekView switches below act on one pane.
        If WordApp.ActiveWindow.View.SplitSpecial <> 0 Then
            WordApp.ActiveWindow.Panes.Item(2).Close()
        End If
        If WordApp.ActiveWindow.ActivePane.View.Type = 1 Or WordApp.ActiveWindow.ActivePane.View.Type = 2 Then
            WordApp.ActiveWindow.ActivePane.View.Type = 3 'wdPrintView = 3
        End If
        ' SeekView 9 gets the licensee name and index title, SeekView 10 gets the tab-aligned
        ' credit line, and SeekView 0 returns typing to the body.
        WordApp.ActiveWindow.ActivePane.View.SeekView = 9
        WordApp.Selection.ParagraphFormat.TabStops.ClearAll()
        WordApp.Selection.Font.Name = "Times New Roman"
        WordApp.Selection.Font.Size = 14
        WordApp.Selection.Font.Bold = True
        WordApp.Selection.Font.Color = 0
        WordApp.Selection.TypeText(R_Licensed_To)
        WordApp.Selection.TypeParagraph()
        WordApp.Selection.Font.Name = "Times New Roman"
        WordApp.Selection.Font.Size = 10
        WordApp.Selection.Font.Color = 8388608
        WordApp.Selection.Font.Bold = False
        WordApp.Selection.TypeText("Categorised & Alphabetical Index")
        WordApp.ActiveWindow.View.SeekView = 10
        WordApp.Selection.ParagraphFormat.TabStops.ClearAll()
        WordApp.Selection.ParagraphFormat.TabStops.Add(240, 1, 0)
        WordApp.Selection.Font.Name = "Times New Roman"
        WordApp.Selection.Font.Size = 8
        WordApp.Selection.Font.Color = 8388608
        WordApp.Selection.Font.Bold = True
        WordApp.Selection.TypeText(ControlChars.Tab & "Created by the RalreDor Virtual Filing Cabinet - www.ralredor.example")
        WordApp.ActiveWindow.ActivePane.View.SeekView = 0

        ' One column for the folder index and one for the folder name.
        Dim ColumnCount As String = 2
        Dim RowCount As String
        ' Stops at the first drawer with an empty colour, which is at the latest the spare slot
        ' after the last drawer read.
        For CounterA As Object = 0 To UBound(Color)
            If Color(CounterA) <> "" Then

                'Retrieve All AlphaCategorised in a Category
                Try
                    ' Fresh 101-slot arrays for each drawer, so folders of an earlier drawer do
                    ' not carry into this one.
                    Category = New String(100) {}
                    CatIndex = New String(100) {}
                    SubHeading = New String(100) {}
                    FolderColor = New String(100) {}

                    CH_Counter = 0
                    DBCommand = New OleDb.OleDbCommand
                    With DBCommand
                        .Connection = New OleDb.OleDbConnection(NetworkDBConnectionString)
                        .Connection.Open()
                        .CommandText = "SELECT * FROM AlphaCategorised Where Category = ?"
                        ' OleDb binds "?" placeholders by position, so only the order in which
                        ' parameters are added matters, not their names.
                        .Parameters.AddWithValue("@Category", CatHeading(CounterA))
                        DBReader = .ExecuteReader
                    End With

                    Do While DBReader.Read
                        Category(CH_Counter) = DBReader("Category").ToString
                        CatIndex(CH_Counter) = DBReader("Index").ToString
                        SubHeading(CH_Counter) = DBReader("Name").ToString
                        FolderColor(CH_Counter) = DBReader("FolderColor").ToString
                        CH_Counter += 1
                        If CH_Counter > UBound(Category) Then ReDim Preserve Category(CH_Counter), CatIndex(CH_Counter), SubHeading(CH_Counter), FolderColor(CH_Counter)
                    Loop
                    DBReader.Close()
                    DBCommand.Connection.Close()
                Catch ex As OleDb.OleDbException
                    MsgBox(ex.Message)
                    WordApp.Quit()
                    Exit Sub
                End Try
                'Set First and Last Page Numbers for Headers
                RowCount = CH_Counter + 2
                ' Every drawer after the first moves to the end of the document and inserts a
                ' break, so each table begins on a new page; the first drawer only adds a
                ' paragraph.
                If CounterA > 0 Then
                    'Create New Section Inert Page Break
                    WordApp.Selection.EndKey(6, 0) 'wdStory = 6    wdLine = 5
                    WordApp.Selection.InsertBreak(7) '     wdSectionBreakOddPage = 5    wdSectionBreakEvenPage = 6    wdSectionBreakNextPage = 2    wdSectionBreakContinuous = 3    wdPageBreak = 7    wdLineBreak = 6    wdColumnBreak = 8
                Else
                    WordApp.Selection.TypeParagraph()
                End If


                'Create a Table
                Dim TableRange As Object
                TableRange = WordApp.Selection.Range
                Dim Table As Object
                Table = TableRange.Tables.Add(TableRange, RowCount, ColumnCount, 1, 0)
                WordApp.Selection.Tables.Item(1).Select()
                ' Text size falls as the table grows: more than 65 rows gives 8, 59 to 65 gives 9,
                ' 51 to 58 gives 10 and 50 or fewer gives 12. For example, 60 rows gives size 9.
                If RowCount > 65 Then
                    WordApp.Selection.Font.Size = 8
                Else
                    If RowCount > 58 Then
                        WordApp.Selection.Font.Size = 9
                    Else
                        If RowCount > 50 Then
                            WordApp.Selection.Font.Size = 10
                        Else
                            If RowCount <= 50 Then
                                WordApp.Selection.Font.Size = 12
                            End If
                        End If
                    End If
                End If
                WordApp.Selection.Tables.Item(1).Spacing = 0
                WordApp.Selection.Tables.Item(1).AllowPageBreaks = True
                WordApp.Selection.Tables.Item(1).AllowAutoFit = False
                WordApp.Selection.Cells.VerticalAlignment = 1
                WordApp.Selection.Tables.Item(1).Rows.Alignment = 0 'wdAlignRowLeft = 0   wdAlignRowCenter = 1   wdAlignRowRight = 2
                WordApp.Selection.Tables.Item(1).Select()
                WordApp.Selection.Columns.Item(1).PreferredWidth = 76.7
                WordApp.Selection.Columns.Item(2).PreferredWidth = 320
                WordApp.Selection.Tables.Item(1).Rows.Alignment = 0 ' wdAlignRowLeft = 0   wdAlignRowCenter = 1   wdAlignRowRight = 2


                With Table
                    ' Sets every border kind from -1 to -8 to no line, so the table prints without
                    ' rules.
                    .Borders.Item(-1).LineStyle = 0 'wdLineStyleNone = 0   wdLineStyleSingle = 1
                    .Borders.Item(-2).LineStyle = 0
                    .Borders.Item(-3).LineStyle = 0
                    .Borders.Item(-4).LineStyle = 0
                    .Borders.Item(-5).LineStyle = 0
                    .Borders.Item(-6).LineStyle = 0
                    .Borders.Item(-7).LineStyle = 0
                    .Borders.Item(-8).LineStyle = 0
                    .Borders.Shadow = False
                End With

                WordApp.Selection.Tables.Item(1).Select()

                'First Row to Be Title
                Table.Cell(1, 1).Select()
                WordApp.Selection.MoveRight(1, 1)
                'Create New Table and write Main Heading into first cell
                Dim HeadingText As Object
                ' The title joins the drawer's range and name. For example, minimum 100, maximum
                ' 199 and category Finance give "100 - 199 Finance".
                HeadingText = Minimum(CounterA) & " - " & Maximum(CounterA) & " " & CatHeading(CounterA)
                WordApp.Selection.TypeText(HeadingText)

                ' Selects back to the line start to make the title bold at size 16, then rebuilds
                ' a selection that covers the title row cells for shading.
                WordApp.Selection.HomeKey(5, 1)
                WordApp.Selection.Font.Bold = True
                WordApp.Selection.Font.Size = 16
                WordApp.Selection.HomeKey(5)
                WordApp.Selection.MoveLeft(1, 1)
                WordApp.Selection.MoveRight(1, 3, 1)
                Dim FirstRow As Object
                FirstRow = WordApp.Selection.Cells
                Dim FRShading As Object
                FRShading = FirstRow.Shading
                FRShading.Texture = 0 'wdTextureNone   wdTexture10Percent   wdTextureSolid
                FRShading.ForegroundPatternColor = -16777216
                ' White, Black and any colour not listed leave the background shading unchanged.
                Select Case Color(CounterA)
                    Case "White"
                    Case "Black"
                    Case "Light Blue"
                        FRShading.BackgroundPatternColor = 16777164
                    Case "Blue"
                        FRShading.BackgroundPatternColor = 16764006
                    Case "Green"
                        FRShading.BackgroundPatternColor = 6750054 'Green
                    Case "Grey"
                        FRShading.BackgroundPatternColor = 11776947
                    Case "Manilla"
                        FRShading.BackgroundPatternColor = 10092543
                    Case "Orange"
                        FRShading.BackgroundPatternColor = 39423
                    Case "Pink"
                        FRShading.BackgroundPatternColor = 13408767
                    Case "Purple"
                        FRShading.BackgroundPatternColor = 16751052
                    Case "Red"
                        FRShading.BackgroundPatternColor = 6250495
                    Case "Yellow"
                        FRShading.BackgroundPatternColor = 65535
                    Case Else

                End Select

                'Write Details into Table
                CH_Counter = 0
                lblKeywords.Text = "Creating Document..."
                Me.Refresh()


                For CounterB As Integer = 3 To RowCount Step 1
                    ' The value climbs through the totals set as the maximum earlier. With drawers
                    ' of 10, 20 and 30 folders, the RowCounts are 12, 22 and 32. The last row of
                    ' the third drawer gives 34 + 32 = 66, which equals the maximum.
                    ProgressBar1.Value = CounterI + CounterB

                    ' Flipping visibility on each row makes the icon blink as a sign of activity.
                    If WordIcon.Visible = False Then
                        WordIcon.Visible = True
                    Else
                        WordIcon.Visible = False
                    End If

                    Table.Cell(CounterB, 1).Select()
                    WordApp.Selection.Font.Name = "Times New Roman"
                    WordApp.Selection.Font.Color = 0
                    WordApp.Selection.Font.Bold = True
                    WordApp.Selection.TypeText(CatIndex(CH_Counter))
                    lblIndex.Text = CatIndex(CH_Counter)
                    lblCategory.Text = Category(CH_Counter)
                    Table.Cell(CounterB, 2).Select()
                    WordApp.Selection.Font.Name = "Times New Roman"
                    WordApp.Selection.Font.Color = 0
                    WordApp.Selection.Font.Bold = False
                    WordApp.Selection.TypeText(SubHeading(CH_Counter))
                    lblName.Text = SubHeading(CH_Counter)
                    Me.Refresh()
                    CH_Counter += 1
                Next
                ' Adds this drawer's rows so the next drawer's progress values start above them.
                CounterI += RowCount
            Else
                Exit For
            End If
        Next

        ' After the loop CH_Counter holds the folder count of the last drawer written, so the new
        ' maximum is that count plus one.
        RowCount = CH_Counter
        RowCount = CInt(RowCount)
        RowCount = RowCount + 1
        ProgressBar1.Maximum = RowCount


        lblName.Text = "Preparing Word"
        lblKeywords.Text = "Creating Index..."
        Me.Refresh()

        Dim FileName As String = ""
        lblKeywords.Text = "Saving..."
        Me.Refresh()
        Dim VFC_Dir As System.Object
        ' Dir returns an empty string for a missing folder, which compares equal to Nothing. The
        ' folder is then created and marked system and hidden.
        VFC_Dir = Dir(R_VFC_Location & "\Required Files", FileAttribute.Directory)
        If VFC_Dir = Nothing Then
            MkDir(R_VFC_Location & "\Required Files")
            SetAttr(R_VFC_Location & "\Required Files", FileAttribute.System)
            SetAttr(R_VFC_Location & "\Required Files", FileAttribute.System Or FileAttribute.Hidden)
        End If
        VFC_Dir = Nothing
        VFC_Dir = Dir(R_VFC_Location & "\Required Files\Documents", FileAttribute.Directory)
        If VFC_Dir = Nothing Then
            MkDir(R_VFC_Location & "\Required Files\Documents")
            SetAttr(R_VFC_Location & "\Required Files\Documents", FileAttribute.System)
            SetAttr(R_VFC_Location & "\Required Files", FileAttribute.System Or FileAttribute.Hidden)
        End If
        FileName = R_VFC_Location & "\Required Files\Documents\Index - Categorised & Alphabetical" & ".doc"
        ' The document is protected before saving, so the saved file opens protected.
        WordApp.ActiveDocument.Protect(2, True, "Copyright")
        WordApp.ActiveDocument.SaveAs(FileName, 0, False, "", False, "", False, False, False, False, False)
        ' Word is closed and released before Process.Start, so the saved file is handed to its
        ' associated program, which opens it from disk.
        WordApp.ActiveDocument.Close()
        WordApp.Quit()
        Me.Close()
        ActiveDoc = Nothing
        WordApp = Nothing
        Process.Start(FileName)
    End Sub
#End Region
End Class
