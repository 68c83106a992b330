' Reads every record flagged as marked from the AlphaCategorised table and uses late-bound Word
' automation to lay them out as a two-across label sheet, which it then saves as a protected
' document. Word_Marked_Labels_Create does all the work on the form's own thread. It first buffers
' the records into four parallel arrays that share one index. It then builds the page setup,
' header, footer and a borderless three-column table whose middle column is a narrow gap. The
' progress bar, WordIcon and the name, index and category labels are updated and repainted by hand
' as each row fills, and at the end the file is saved under R_VFC_Location and opened.
Imports System.Data.OleDb

Partial Public Class Word_Generator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no parameters and relies on NetworkDBConnectionString, R_Licensed_To and
    ''' R_VFC_Location from elsewhere in the class; Word is started before the query, so every early
    ''' exit must quit it.
    ''' </summary>
    Sub Word_Marked_Labels_Create()

        ' The routine never returns to the message loop until it ends, so Show and the repeated
        ' Refresh calls are what keep the form visible and its progress painted.
        Show()
        Refresh()

        Dim Word As Object, Document As Object

        Word = CreateObject("Word.Application")

        ' Each array starts with indexes 0 to 1000 and grows with the marked records read.
        Dim Category(1000) As String
        Dim Index(1000) As String
        Dim Name(1000) As String
        Dim FolderColor(1000) As String

        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        Refresh()

        Dim i As Integer
        ' Counter is the next free slot in all four arrays, so after the read loop it equals the
        ' number of marked records.
        Dim Counter As Object = 0
        Dim j As Integer

        Try

            Dim DBCmdObj As New OleDbCommand
            Dim DBReader As OleDbDataReader

            With DBCmdObj
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM AlphaCategorised Where Marked = Yes"

                DBReader = .ExecuteReader()
            End With

            While DBReader.Read()
                Category(Counter) = DBReader.Item("Category").ToString
                Index(Counter) = DBReader.Item("Index").ToString
                Name(Counter) = DBReader.Item("Name").ToString
                FolderColor(Counter) = DBReader.Item("FolderColor").ToString

                Counter += 1
                ' Past the first 1001 records the arrays grow by one slot per record, so each
                ' extra record copies all four arrays again.
                If Counter > UBound(Category) Then ReDim Preserve Category(Counter), Index(Counter), Name(Counter), FolderColor(Counter)
            End While
            DBReader.Close()
            DBCmdObj.Connection.Close()

        Catch ex As OleDbException
            ' Only OleDbException is caught here; on a failed query the message is shown and the
            ' already running Word instance is quit before leaving.
            MsgBox(ex.Message)
            Word.Quit()
            Exit Sub
        End Try

        ' With nothing marked, Word is quit and the form closes before any document is created.
        If Counter = 0 Then
            MsgBox("There are no marked folders to create labels for, please edit and select marked for any items you wish to print first, then run the marked labels again.", vbInformation, "No Marked Items to Print...")
            Refresh()
            Word.Quit()
            Close()
            Exit Sub
        End If

        lblName.Text = "Preparing Word"
        lblKeywords.Text = "Page Setup..."
        ProgressBar1.Value = 0
        Refresh()

        ' The page measurements below are in points.
        Document = Word.Documents.Add
        With Document.PageSetup
            .LineNumbering.Active = False
            .Orientation = 0
            .TopMargin = 62.37
            .BottomMargin = 42.52
            .LeftMargin = 13.32
            .RightMargin = 13.32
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

        ' A split window is reduced to one pane, so the ActivePane calls that follow address a
        ' single view.
        If Word.ActiveWindow.View.SplitSpecial <> 0 Then
            Word.ActiveWindow.Panes.Item(2).Close()
        End If

        If Word.ActiveWindow.ActivePane.View.Type = 1 Or Word.ActiveWindow.ActivePane.View.Type = 2 Then
            Word.ActiveWindow.ActivePane.View.Type = 3
        End If

        ' Text typed after this seek view forms one line with tab stops at 14.17 and 558 points:
        ' the licensee name in bold 14 point, then the stock note in 8 point.
        Word.ActiveWindow.ActivePane.View.SeekView = 9

        Word.Selection.ParagraphFormat.TabStops.ClearAll()
        Word.Selection.ParagraphFormat.TabStops.Add(Position:=14.17, Alignment:=0, Leader:=0)
        Word.Selection.ParagraphFormat.TabStops.Add(Position:=558, Alignment:=2, Leader:=0)

        Word.Selection.Font.Name = "Times New Roman"
        Word.Selection.Font.Size = 14
        Word.Selection.Font.Bold = True
        Word.Selection.Font.Color = 0

        Word.Selection.TypeText(Text:=ControlChars.Tab & R_Licensed_To)


        Word.Selection.Font.Name = "Times New Roman"
        Word.Selection.Font.Size = 8
        Word.Selection.Font.Color = 8388608
        Word.Selection.Font.Bold = False

        Word.Selection.TypeText(Text:=ControlChars.Tab & " - Tudor 132112/Avery 5161/UniStat 38936")

        ' The second seek view gets a single tab stop at 285 points for its one line of text.
        Word.ActiveWindow.View.SeekView = 10

        Word.Selection.ParagraphFormat.TabStops.ClearAll()
        Word.Selection.ParagraphFormat.TabStops.Add(Position:=285, Alignment:=1, Leader:=0)

        Word.Selection.Font.Name = "Times New Roman"
        Word.Selection.Font.Size = 12
        Word.Selection.Font.Color = 8388608
        Word.Selection.Font.Bold = True

        Word.Selection.TypeText(Text:=ControlChars.Tab & "Created by the Contoso Virtual Filing Cabinet - www.contoso.example")


        ' This returns the selection to the main body so that the table is inserted there.
        Word.ActiveWindow.ActivePane.View.SeekView = 0

        ' RowCount is a String that round-trips through numbers, and CInt rounds halves to even.
        ' For example, 5 records give 2.5, then 2, then 3 rows (6 slots), 7 records give 3.5, then
        ' 4, then 5 rows, and 4 records give 3 rows, leaving the last row empty.
        Dim RowCount As String = Counter
        RowCount = RowCount / 2
        RowCount = CInt(RowCount)
        RowCount += 1

        ProgressBar1.Maximum = RowCount

        lblName.Text = "Preparing Word"
        lblKeywords.Text = "Creating Labels..."
        Refresh()

        ' Columns 1 and 3 hold labels and column 2 is a 17.86-point spacer; NumOfColms is
        ' converted from String when it is passed to Tables.Add.
        Dim NumOfColms As String = 3
        Dim CellRange = Word.Selection.Range
        Dim NewTable = CellRange.Tables.Add(CellRange, RowCount, NumOfColms, 1, 0)

        Word.Selection.Tables.Item(1).Select()

        Word.Selection.Tables.Item(1).TopPadding = 8.5
        Word.Selection.Tables.Item(1).BottomPadding = 8.5
        Word.Selection.Tables.Item(1).LeftPadding = 8.5
        Word.Selection.Tables.Item(1).RightPadding = 8.5
        Word.Selection.Tables.Item(1).Spacing = 0
        Word.Selection.Tables.Item(1).AllowPageBreaks = True
        ' A fixed 63.5-point row height with autofit off gives every label cell the same size
        ' whatever its text length.
        Word.Selection.Tables.Item(1).AllowAutoFit = False

        Word.Selection.Rows.HeightRule = 2
        Word.Selection.Rows.Height = 63.5
        Word.Selection.Cells.VerticalAlignment = 0

        Word.Selection.Tables.Item(1).Rows.Alignment = 0

        Word.Selection.Tables.Item(1).Select()
        Word.Selection.Columns.Item(1).PreferredWidth = 273.3
        Word.Selection.Columns.Item(2).PreferredWidth = 17.86
        Word.Selection.Columns.Item(3).PreferredWidth = 273.3

        ' This overrides the row alignment set a few lines above; the later value is the one that
        ' stays.
        Word.Selection.Tables.Item(1).Rows.Alignment = 1

        With NewTable

            ' All eight border indexes of the table get line style 0, together with no shadow.
            .Borders.Item(-1).LineStyle = 0
            .Borders.Item(-2).LineStyle = 0
            .Borders.Item(-3).LineStyle = 0
            .Borders.Item(-4).LineStyle = 0
            .Borders.Item(-5).LineStyle = 0
            .Borders.Item(-6).LineStyle = 0
            .Borders.Item(-7).LineStyle = 0
            .Borders.Item(-8).LineStyle = 0
            .Borders.Shadow = False

        End With

        ' The labels after the last record stay empty.
        Dim Marked As Integer = Counter
        ' Counter is reused from here on as the read position into the arrays, while Marked keeps
        ' the total.
        Counter = 0

        lblKeywords.Text = "Creating Document..."
        Refresh()


        For i = 1 To RowCount

            ProgressBar1.Value = i

            ' The icon flips once per row, so it blinks while rows are written.
            If WordIcon.Visible = False Then
                WordIcon.Visible = True
            Else
                WordIcon.Visible = False
            End If

            For j = 1 To 2
                ' Jumping j from 2 to 3 skips the spacer column. After column 3 the For increments
                ' j to 4 and the row ends, so each row visits cells 1 and 3 only.
                If j = 2 Then j += 1
                ' When the last record has been placed, the remaining cells of this row and of any
                ' later rows are left empty.
                If Counter = Marked Then Exit For

                NewTable.Cell(i, j).Select()

                With Word.Selection.Cells.Shading

                    Word.Selection.Font.Name = "Times New Roman"
                    Word.Selection.Font.Size = 24
                    Word.Selection.Font.Color = 0
                    Word.Selection.Font.Bold = True

                    ' The index and separator are typed even when the name is empty.
                    Word.Selection.TypeText(Text:=Index(Counter) & " - ")

                    lblName.Text = Name(Counter)
                    lblIndex.Text = Index(Counter)
                    lblCategory.Text = Category(Counter)

                    Refresh()

                    ' Names longer than 48 characters drop to 16 point instead of 18. Every branch
                    ' advances Counter, so a record with an empty name still takes up a cell.
                    If Len(Name(Counter)) > 0 Then
                        If Len(Name(Counter)) > 48 Then
                            Word.Selection.Font.Name = "Times New Roman"
                            Word.Selection.Font.Size = 16
                            Word.Selection.Font.Color = 0
                            Word.Selection.Font.Bold = False

                            Word.Selection.TypeText(Text:=Name(Counter))

                            Counter += 1
                        Else
                            Word.Selection.Font.Name = "Times New Roman"
                            Word.Selection.Font.Size = 18
                            Word.Selection.Font.Color = 0
                            Word.Selection.Font.Bold = False

                            Word.Selection.TypeText(Text:=Name(Counter))

                            Counter += 1
                        End If
                    Else
                        Counter += 1
                    End If

                    Word.Selection.Font.Size = 7
                    Word.Selection.Font.Bold = False

                    Word.Selection.TypeParagraph()

                    Word.Selection.Font.Color = 8388608
                    Word.Selection.ParagraphFormat.Alignment = 2

                    Word.Selection.TypeText(Text:=R_Licensed_To)

                End With

            Next

        Next

        Word.Selection.HomeKey(Unit:=6, Extend:=0)

        Dim strFile As String = ""

        lblKeywords.Text = "Saving..."
        Refresh()

        ' Dir with attribute 16 returns nothing when the folder is missing; in that case the
        ' folder is created and marked system and hidden.
        Dim TempDir As Object = Dir(R_VFC_Location & "\Required Files", 16)

        If TempDir = Nothing Then
            MkDir(R_VFC_Location & "\Required Files")
            SetAttr(R_VFC_Location & "\Required Files", vbSystem)
            SetAttr(R_VFC_Location & "\Required Files", vbSystem Or vbHidden)
        Else

        End If

        TempDir = Nothing

        ' The Documents subfolder is created the same way, inside the folder checked above.
        TempDir = Dir(R_VFC_Location & "\Required Files\Documents", 16)

        If TempDir = Nothing Then
            MkDir(R_VFC_Location & "\Required Files\Documents")
            SetAttr(R_VFC_Location & "\Required Files\Documents", vbSystem)
            SetAttr(R_VFC_Location & "\Required Files", vbSystem Or vbHidden)
        Else

        End If

        ' The file name is fixed, so every run writes to the same path.
        strFile = R_VFC_Location & "\Required Files\Documents\Labels - Marked.doc"

        ' Protection is applied before SaveAs so that the saved file carries it.
        Word.ActiveDocument.Protect(2, True, "Copyright")
        Word.ActiveDocument.SaveAs(FileName:=strFile, FileFormat:=0, LockComments:=False, Password:="", AddToRecentFiles:=False, WritePassword:="", ReadOnlyRecommended:=False, EmbedTrueTypeFonts:=False, SaveNativePictureFormat:=False, SaveFormsData:=False, SaveAsAOCELetter:=False)

        ' Word is fully closed before the form closes and the file is reopened below.
        Word.ActiveDocument.Close()
        Word.Quit()
        Close()

        Document = Nothing
        Word = Nothing

        ' This opens the saved document through its shell file association, in a new process
        ' separate from the Word instance just quit.
        Process.Start(strFile)
    End Sub
End Class
