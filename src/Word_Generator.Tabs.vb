' Builds a printable sheet of folder tabs in Word from the rows of the AlphaCategorised table
' whose Marked field is Yes. The routine first copies each marked row's Category, Index, Name and
' FolderColor into four parallel arrays. It then drives Word through late-bound COM calls: it sets
' up the page, types the licence and credit text, inserts a three-column table with one cell per
' record, and shades each cell by its colour name. Finally it saves the document under
' R_VFC_Location and opens it. The form's progress bar and labels are refreshed as each row and
' record is written. Word is quit on a database error, when nothing is marked, and after the save.
Partial Public Class Word_Generator
    Inherits System.Windows.Forms.Form

#Region " Code "

    ''' <summary>
    ''' Takes no arguments. Its inputs are NetworkDBConnectionString, R_Licensed_To and
    ''' R_VFC_Location, and it closes this form itself, either after saving or when no records are
    ''' marked.
    ''' </summary>
    Sub Word_Marked_Tabs_Create()

        ' The form is shown and repainted before Word starts and the query runs, because both
        ' calls block the UI thread.
        Me.Show()

        Me.Refresh()

        Dim WordApp As Object
        ' WordApp is typed Object, so every later call on it is resolved at run time, and a
        ' misspelt member fails only when that line is reached.
        WordApp = CreateObject("Word.Application")

        ' Each array starts with indices 0 to 1000 and grows with the marked records read.
        Dim CategorisedCatArray(1000) As String, CategorisedIndexArray(1000) As String, CategorisedNameArray(1000) As String, CategorisedColourArray(1000) As String

        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0

        Me.Refresh()

        Dim CategorisedMarkedRS As OleDb.OleDbDataReader

        ''Run the record set, add the required records to your arrays.
        Dim ArrayCount As Object = 0
        ' Only OleDbException is caught here. Any other error during the read leaves this routine
        ' without quitting Word.
        Try
            Dim CategorisedMarkedCMD As New OleDb.OleDbCommand
            With CategorisedMarkedCMD
                .Connection = New OleDb.OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM AlphaCategorised Where Marked = Yes"
                CategorisedMarkedRS = .ExecuteReader
            End With

            ' Index k of all four arrays describes the same record, so they must be written and
            ' grown together.
            Do While CategorisedMarkedRS.Read
                CategorisedCatArray(ArrayCount) = CategorisedMarkedRS.Item("Category").ToString
                CategorisedIndexArray(ArrayCount) = CategorisedMarkedRS.Item("Index").ToString
                CategorisedNameArray(ArrayCount) = CategorisedMarkedRS.Item("Name").ToString
                CategorisedColourArray(ArrayCount) = CategorisedMarkedRS.Item("FolderColor").ToString
                ArrayCount += 1
                ' Each array grows by one slot only when the count passes the upper bound. For
                ' example, after the 1001st record ArrayCount is 1001, which exceeds 1000, so all
                ' four arrays are resized to 0..1001.
                If ArrayCount > UBound(CategorisedCatArray) Then ReDim Preserve CategorisedCatArray(ArrayCount), CategorisedIndexArray(ArrayCount), CategorisedNameArray(ArrayCount), CategorisedColourArray(ArrayCount)
            Loop
            CategorisedMarkedRS.Close()
            CategorisedMarkedCMD.Connection.Close()
        Catch ex As OleDb.OleDbException
            ' The error is reported and Word is quit before any document has been created.
            MsgBox(ex.Message)
            WordApp.Quit()
            Exit Sub
        End Try

        ' A count of zero means the query returned no marked rows. The user is told to mark items,
        ' and the form closes without building a document.
        If ArrayCount = 0 Then
            MsgBox("There are no marked folders to create tabs for, please edit and select marked for any items you wish to print first, then run the marked tabs again.", MsgBoxStyle.Information, "No Marked Items to Print...")
            Me.Refresh()
            WordApp.Quit()
            Close()
            Exit Sub
        End If

        lblName.Text = "Preparing Word"
        lblKeywords.Text = "Page Setup..."

        ProgressBar1.Value = 0
        Me.Refresh()

        Dim NewDoc As Object
        ' All PageSetup distances below are in points, matching the 2cm margin comment.
        NewDoc = WordApp.Documents.Add
        With NewDoc.PageSetup
            .LineNumbering.Active = False
            .Orientation = 0
            .TopMargin = 56.7 '2cm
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
            .SectionStart = 2
            .OddAndEvenPagesHeaderFooter = False
            .DifferentFirstPageHeaderFooter = False
            .VerticalAlignment = 0
            .SuppressEndnotes = False
            .MirrorMargins = False
            .TwoPagesOnOne = False
            .GutterPos = 0
        End With

        ' When the window is split, the second pane is closed so that the following ActivePane
        ' calls act on a single pane.
        If WordApp.ActiveWindow.View.SplitSpecial <> 0 Then
            WordApp.ActiveWindow.Panes.Item(2).Close()
        End If

        If WordApp.ActiveWindow.ActivePane.View.Type = 1 _
            Or WordApp.ActiveWindow.ActivePane.View.Type = 2 Then
            WordApp.ActiveWindow.ActivePane.View.Type = 3
        End If
        ' Switches the pane to the view that receives the licence name, title and printing hint.
        ' The tab stops are cleared and reset for that text only.
        WordApp.ActiveWindow.ActivePane.View.SeekView = 9
        WordApp.Selection.ParagraphFormat.TabStops.ClearAll()
        WordApp.Selection.ParagraphFormat.TabStops.Add(Position:=14.17, Alignment:=0, Leader:=0)
        WordApp.Selection.ParagraphFormat.TabStops.Add(Position:=467, Alignment:=2, Leader:=0)

        With WordApp.Selection.Font
            .Name = "Times New Roman"
            .Size = 14
            .Bold = True
            .Color = 0
        End With

        ' The licence name is typed in 14 pt bold. The lines after it revert to 12 pt regular in
        ' another colour.
        WordApp.Selection.TypeText(Text:=R_Licensed_To)
        WordApp.Selection.TypeParagraph()

        With WordApp.Selection.Font
            .Name = "Times New Roman"
            .Size = 12
            .Color = 8388608
            .Bold = False
        End With

        WordApp.Selection.TypeText(Text:="CRYSTAL TABS")
        WordApp.Selection.TypeParagraph()

        WordApp.Selection.TypeText(Text:="HANDY HINT! - Use Card Stock when printing - it won't fall out of your tabs later on!")
        WordApp.Selection.TypeParagraph()

        ' Moves to a second view for the credit line. A single tab stop at 237 points is set, and
        ' the leading vbTab in the typed text places the line at it.
        WordApp.ActiveWindow.View.SeekView = 10
        WordApp.Selection.ParagraphFormat.TabStops.ClearAll()
        WordApp.Selection.ParagraphFormat.TabStops.Add(Position:=237, Alignment:=1, Leader:=0)

        With WordApp.Selection.Font
            .Name = "Times New Roman"
            .Size = 12
            .Color = 8388608
            .Bold = True
        End With

        WordApp.Selection.TypeText(Text:=vbTab & "Created by the Example Software Virtual Filing Cabinet - www.vendor.example")

        ' Returns to the main text and sets the whole story to 1 point before the table is
        ' inserted. The cell text later gets its own font sizes.
        WordApp.ActiveWindow.ActivePane.View.SeekView = 0
        WordApp.Selection.WholeStory()
        WordApp.Selection.Font.Size = 1

        Dim RowCount As String
        Dim ColumnCount As String

        RowCount = 0 'we need to work out ArrayCount / 3 then round up.
        RowCount = ArrayCount

        RowCount = RowCount / 3

        ' Worked example for the row count: 7 records give 7 / 3 = 2.33, which rounds up to 3 rows
        ' (9 cells); 6 records give 2 rows and 5 records 1.67, so 2 rows. The grid therefore always
        ' has at least as many cells as records, and fewer than three more.
        RowCount = Math.Ceiling(CDbl(RowCount))

        ' The progress bar advances once per table row, so its maximum is the row count rather
        ' than the record count.
        ProgressBar1.Maximum = RowCount

        lblName.Text = "Preparing Word"
        lblKeywords.Text = "Creating Tabs..."
        Me.Refresh()

        ColumnCount = 3

        Dim TableRange As Object
        Dim NewTable As Object

        TableRange = WordApp.Selection.Range
        ' The table is inserted at the current selection with RowCount rows and three columns.
        ' NewTable keeps the reference so cells can be addressed by row and column later.
        NewTable = TableRange.Tables.Add(TableRange, RowCount, ColumnCount, 1, 0)

        ' Selecting the whole table makes the following Rows, Cells and Columns settings apply to
        ' every cell at once.
        WordApp.Selection.Tables.Item(1).Select()

        WordApp.Selection.Tables.Item(1).TopPadding = 2.83
        WordApp.Selection.Tables.Item(1).BottomPadding = 2.83
        WordApp.Selection.Tables.Item(1).LeftPadding = 5.39
        WordApp.Selection.Tables.Item(1).RightPadding = 5.39

        WordApp.Selection.Tables.Item(1).Spacing = 0
        WordApp.Selection.Tables.Item(1).AllowPageBreaks = True
        WordApp.Selection.Tables.Item(1).AllowAutoFit = False
        ' Row height is fixed here so that every tab cell has the same height regardless of its
        ' text.
        WordApp.Selection.Rows.HeightRule = 2
        WordApp.Selection.Rows.Height = 38.83
        WordApp.Selection.Cells.VerticalAlignment = 0
        WordApp.Selection.Tables.Item(1).Rows.Alignment = 0

        ' The table is reselected before the column width is set, so all three columns get the
        ' same preferred width.
        WordApp.Selection.Tables.Item(1).Select()
        WordApp.Selection.Columns.PreferredWidth = 158.76

        WordApp.Selection.Tables.Item(1).Rows.Alignment = 1

        ' Six border types receive the same line style, width and colour, and two others are set
        ' to line style 0.
        With NewTable

            With .Borders.Item(-2)
                .LineStyle = 7 'wdLineStyleDouble
                .LineWidth = 24 '3Pt
                .Color = 0 '&H0
            End With

            With .Borders.Item(-4)
                .LineStyle = 7 'wdLineStyleDouble
                .LineWidth = 24 '3Pt
                .Color = 0 '&H0
            End With

            With .Borders.Item(-1)
                .LineStyle = 7 'wdLineStyleDouble
                .LineWidth = 24 '3Pt
                .Color = 0 '&H0
            End With


            With .Borders.Item(-3)
                .LineStyle = 7 'wdLineStyleDouble
                .LineWidth = 24 '3Pt
                .Color = 0 '&H0
            End With


            With .Borders.Item(-5)
                .LineStyle = 7 'wdLineStyleDouble
                .LineWidth = 24 '3Pt
                .Color = 0 '&H0
            End With


            With .Borders.Item(-6)
                .LineStyle = 7 'wdLineStyleDouble
                .LineWidth = 24 '3Pt
                .Color = 0 '&H0
            End With


            With .Borders.Item(-7)
                .LineStyle = 0
            End With


            With .Borders.Item(-8)
                .LineStyle = 0
            End With


            .Borders.Shadow = False

        End With

        ' ArrayCount is reused here as the read position. Cells are filled row by row, left to
        ' right, so record k goes to row k \ 3 + 1 and column k Mod 3 + 1. The cells after the
        ' last record stay empty.
        Dim Marked As Integer = ArrayCount
        ' Marked now holds the total record count, and ArrayCount restarts at 0 as the index of
        ' the next record to write.
        ArrayCount = 0
        lblKeywords.Text = "Creating Document..."
        Me.Refresh()
        For I As Integer = 1 To RowCount
            ProgressBar1.Value = I

            ' The WordIcon visibility is toggled once per row, making it blink while the tabs are
            ' written.
            If WordIcon.Visible = False Then
                WordIcon.Visible = True
            Else
                WordIcon.Visible = False
            End If

            For J As Integer = 1 To 3
                ' Stops filling once every record is written. With 7 records, row 3 writes the
                ' record at index 6 into column 1 and leaves at J = 2.
                If ArrayCount = Marked Then Exit For
                With NewTable.Cell(I, J)
                    ' Selecting the cell puts the insertion point inside it, so the shading, font
                    ' and TypeText calls that follow act on this cell.
                    .Select()
                    With WordApp.Selection.Cells.Shading
                        ' "White", "Black" and any unlisted colour name leave the cell's shading
                        ' unchanged.
                        Select Case CategorisedColourArray(ArrayCount)
                            Case "White"
                            Case "Black"
                            Case "Light Blue"
                                .BackgroundPatternColor = 16777164
                            Case "Blue"
                                .BackgroundPatternColor = 16764006
                            Case "Green"
                                .BackgroundPatternColor = 6750054
                            Case "Grey"
                                .BackgroundPatternColor = 11776947
                            Case "Manilla"
                                .BackgroundPatternColor = 10092543
                            Case "Orange"
                                .BackgroundPatternColor = 39423
                            Case "Pink"
                                .BackgroundPatternColor = 13408767
                            Case "Purple"
                                .BackgroundPatternColor = 16751052
                            Case "Red"
                                .BackgroundPatternColor = 6250495
                            Case "Yellow"
                                .BackgroundPatternColor = 65535
                            Case Else
                        End Select
                    End With
                    WordApp.Selection.Font.Name = "Times New Roman"
                    WordApp.Selection.Font.Size = 12
                    WordApp.Selection.Font.Color = 0
                    WordApp.Selection.Font.Bold = True

                    ' The index and a dash are typed in 12 pt bold. The name that follows in the
                    ' same cell switches to a smaller, non-bold font.
                    WordApp.Selection.TypeText(Text:=CategorisedIndexArray(ArrayCount) + " - ")
                    lblIndex.Text = CategorisedIndexArray(ArrayCount)
                    lblCategory.Text = CategorisedCatArray(ArrayCount)

                    ' Names longer than 40 characters are typed at 10 pt with no trailing space,
                    ' and shorter names at 11 pt followed by a space. For example, a 41-character
                    ' name gets 10 pt and a 40-character name gets 11 pt.
                    If Len(CategorisedNameArray(ArrayCount)) > 40 Then
                        WordApp.Selection.Font.Name = "Times New Roman"
                        WordApp.Selection.Font.Size = 10
                        WordApp.Selection.Font.Color = 0
                        WordApp.Selection.Font.Bold = False
                        WordApp.Selection.TypeText(Text:=CategorisedNameArray(ArrayCount))
                        lblName.Text = CategorisedNameArray(ArrayCount)
                        Me.Refresh()
                        ArrayCount += 1
                    Else
                        WordApp.Selection.Font.Name = "Times New Roman"
                        WordApp.Selection.Font.Size = 11
                        WordApp.Selection.Font.Color = 0
                        WordApp.Selection.Font.Bold = False
                        WordApp.Selection.TypeText(Text:=CategorisedNameArray(ArrayCount) + " ")
                        lblName.Text = CategorisedNameArray(ArrayCount)
                        Me.Refresh()
                        ArrayCount += 1
                    End If
                End With
            Next
        Next

        ' Moves the selection away from the last cell before the document is protected and saved.
        WordApp.Selection.HomeKey(Unit:=6, Extend:=0)

        Dim DocPath As String
        DocPath = ""

        lblKeywords.Text = "Saving..."
        Me.Refresh()

        Dim FolderCheck As Object
        ' Dir returns an empty string when the folder does not exist, which the comparison with
        ' Nothing treats as missing. The folder is then created and given the System and Hidden
        ' attributes, with the second SetAttr replacing the first.
        FolderCheck = FileSystem.Dir(R_VFC_Location & "\Required Files", vbDirectory)
        If FolderCheck = Nothing Then
            MkDir(R_VFC_Location & "\Required Files")
            SetAttr(R_VFC_Location & "\Required Files", FileAttribute.System)
            SetAttr(R_VFC_Location & "\Required Files", FileAttribute.System Or FileAttribute.Hidden)
        Else
        End If
        FolderCheck = Nothing

        ' The Documents folder sits inside Required Files, so the parent check above must run
        ' first.
        FolderCheck = FileSystem.Dir(R_VFC_Location & "\Required Files\Documents", vbDirectory)
        If FolderCheck = Nothing Then
            MkDir(R_VFC_Location & "\Required Files\Documents")
            SetAttr(R_VFC_Location & "\Required Files\Documents", FileAttribute.System)
            SetAttr(R_VFC_Location & "\Required Files", FileAttribute.System Or FileAttribute.Hidden)
        Else
        End If

        ' The file name is the same on every run, so SaveAs replaces the previous marked-tabs
        ' document.
        DocPath = R_VFC_Location & "\Required Files\Documents\Tabs - Marked.doc"

        ' Protection is applied before SaveAs, so the saved file carries it.
        WordApp.ActiveDocument.Protect(2, True, "Copyright")
        ' Password and WritePassword are empty, so the saved file needs no password to open or
        ' modify.
        WordApp.ActiveDocument.SaveAs(FileName:=DocPath, FileFormat:=0, LockComments:=False, Password:="", AddToRecentFiles:=False, WritePassword:="", ReadOnlyRecommended:=False, EmbedTrueTypeFonts:=False, SaveNativePictureFormat:=False, SaveFormsData:=False, SaveAsAOCELetter:=False)
        WordApp.ActiveDocument.Close()
        WordApp.Quit()
        ' The form is closed once the document is saved and Word has quit.
        Close()

        NewDoc = Nothing
        WordApp = Nothing
        ' The saved file is opened with the shell's default program for .doc files, separately
        ' from the Word instance used to build it.
        Process.Start(DocPath)

    End Sub

#End Region

End Class
