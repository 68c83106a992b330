' Builds a Word document that lists the filing cabinet's folders drawer by drawer, then protects
' it, saves it and opens it. Drawer rows are first read from Filing_Cabinet_Drawers into parallel
' arrays. Then, for each drawer, the folders with the same Category are read from NumerCategorised
' into a second set of parallel arrays, which are rebuilt each time and written into a two-column
' table on a page of its own. Word is reached through late binding, so Option Strict is off and
' Word constants appear as raw numbers.
Option Strict Off
Option Explicit On 

Imports System.Data.OleDb

Partial Public Class Word_Generator
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Works in a single pass: read drawers, set up the page, footer and header, write one table
    ''' per drawer, then create the folders, save and open. An OleDbException in either read shows
    ''' its message, quits Word and returns without saving; other exception types are not caught
    ''' here.
    ''' </summary>
    Public Sub Word_NumerCat_Create()

        ' The form is shown and repainted before Word starts so the progress display is visible.
        ' Labels and the bar only repaint where Me.Refresh is called, because all the work runs on
        ' this thread.
        Me.Show()
        Me.Refresh()

        ' Word starts before any data is read, so each failure path below must call WordApp.Quit
        ' or the Word process stays open.
        Dim WordApp As Object = CreateObject("Word.Application")
        ' These folder arrays hold one drawer's folders and are re-dimensioned for every drawer.
        ' NoOfRecs, though declared with them, is used as a running total.
        Dim NoOfRecs, CategoryArrayN1(100), IndexArrayN1(100), NameArrayN1(100), FolderColourArrayN1(100) As String
        Dim FolderCheck As Object

        ' Slots start from 0 to 20 and grow with the drawer rows read, always one slot ahead.
        Dim CategoryArrayC(20), MinIndexArrayC(20), MaxIndexArrayC(20) As String
        Dim CountArrayC(20) As Object
        Dim FolderColourArrayC(20) As String

        Dim TableGridRows, TableGridColumns As String

        Dim TableRange, NewTable As Object
        Dim DOC As Object
        Dim I, I1 As Object
        Dim hi As Integer
        Dim MyReader As OleDbDataReader
        Dim NumericFolderTitleN As Object

        Dim ProgressTotal As Object = 0

        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        Me.Refresh()

        Dim CategoryCountC As Object = 0
        Try
            'Build Arrays From Category Folders

            Dim ComCategoryC1 As New OleDbCommand
            With ComCategoryC1
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM Filing_Cabinet_Drawers"
                MyReader = .ExecuteReader()
            End With

            ' Each drawer row fills the slot CategoryCountC of all five arrays. Drawers appear in
            ' the document in the order the reader returns them, as the query has no ORDER BY.
            Do While MyReader.Read()

                CategoryArrayC(CategoryCountC) = MyReader.Item("Category").ToString
                MinIndexArrayC(CategoryCountC) = MyReader.Item("MinIndex").ToString
                MaxIndexArrayC(CategoryCountC) = MyReader.Item("MaxIndex").ToString
                FolderColourArrayC(CategoryCountC) = MyReader.Item("FolderColor").ToString

                CountArrayC(CategoryCountC) = MyReader.Item("Count").ToString

                CategoryCountC = CategoryCountC + 1
                ' Example: after the 21st row the count is 21, which exceeds the upper bound 20,
                ' so every array grows to 21 and keeps its contents.
                If CategoryCountC > UBound(CategoryArrayC) Then ReDim Preserve CategoryArrayC(CategoryCountC), MinIndexArrayC(CategoryCountC), MaxIndexArrayC(CategoryCountC), CountArrayC(CategoryCountC), FolderColourArrayC(CategoryCountC)


            Loop
            MyReader.Close()
            ComCategoryC1.Connection.Close()

        Catch myerror As OleDbException
            MsgBox(myerror.Message)
            WordApp.Quit()
            Exit Sub

        End Try

        NoOfRecs = 0

        ' The total of every drawer's Count, plus the two heading rows of each drawer, sets the
        ' progress bar range. Slots that were never read are included in the loop.
        For I = 0 To UBound(CountArrayC)
            NoOfRecs = CInt(NoOfRecs) + CountArrayC(I)
        Next

        'Add Page Setup
        lblName.Text = "Preparing Word"
        lblKeywords.Text = "Page Setup..."
        ProgressBar1.Value = 0
        ' Example: two drawers with Counts 10 and 5 give a Maximum of 15 + 2 × 2 = 19.
        ProgressBar1.Maximum = NoOfRecs + 2 * CategoryCountC

        Me.Refresh()


        DOC = WordApp.Documents.Add
        ' A4 portrait (595.35 × 842 points) with 2 cm (56.7 point) margins on every side.
        With DOC.PageSetup
            .LineNumbering.Active = False
            .Orientation = 0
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
            .SectionStart = 2
            .OddAndEvenPagesHeaderFooter = False
            .DifferentFirstPageHeaderFooter = False
            .VerticalAlignment = 0
            .SuppressEndnotes = False
            .MirrorMargins = False
            .TwoPagesOnOne = False
            .GutterPos = 0

        End With


        ' A split window has a second pane, so that pane is closed and the rest of the code works
        ' on a single active pane.
        If WordApp.ActiveWindow.View.SplitSpecial <> 0 Then WordApp.ActiveWindow.Panes.Item(2).Close()

        ' Normal (1) and outline (2) views become print layout (3), because the SeekView header
        ' and footer moves below rely on that view.
        If (WordApp.ActiveWindow.ActivePane.View.Type = 1) Or (WordApp.ActiveWindow.ActivePane.View.Type = 2) Then _
            WordApp.ActiveWindow.ActivePane.View.Type = 3

        'Add Footer

        WordApp.ActiveWindow.ActivePane.View.SeekView = 9 'wdSeekCurrentPageFooter
        WordApp.Selection.ParagraphFormat.TabStops.ClearAll()


        WordApp.Selection.Font.Name = "Times New Roman"
        WordApp.Selection.Font.Size = 14
        WordApp.Selection.Font.Bold = True
        WordApp.Selection.Font.Color = 0
        ' The footer has two lines: the licence name in bold 14 point, then the index title in
        ' smaller dark blue.
        WordApp.Selection.TypeText(Text:=R_Licensed_To)
        WordApp.Selection.TypeParagraph()

        WordApp.Selection.Font.Name = "Times New Roman"
        WordApp.Selection.Font.Size = 10
        WordApp.Selection.Font.Color = 8388608 'wdColorDarkBlue
        WordApp.Selection.Font.Bold = False
        WordApp.Selection.TypeText(Text:="Categorised & Numerical Index")

        WordApp.ActiveWindow.View.SeekView = 10 'wdSeekCurrentPageHeader

        WordApp.Selection.ParagraphFormat.TabStops.ClearAll()
        ' The centre-aligned tab stop at 240 points, reached by the vbTab, centres the header
        ' line.
        WordApp.Selection.ParagraphFormat.TabStops.Add(Position:=240, Alignment:=1, Leader:=0)
        WordApp.Selection.Font.Name = "Times New Roman"
        WordApp.Selection.Font.Size = 8
        WordApp.Selection.Font.Color = 8388608 'wdColorDarkBlue

        WordApp.Selection.Font.Bold = True
        WordApp.Selection.TypeText(Text:=vbTab & "Created by the Contoso Software Virtual Filing Cabinet - www.contoso-software.example")

        ' Returning to the main document is required so the tables go into the body and not the
        ' header.
        WordApp.ActiveWindow.ActivePane.View.SeekView = 0 'wdSeekMainDocument

        TableGridColumns = 2


        'start the table


        For I1 = 0 To UBound(FolderColourArrayC)

            ' The loop stops at the first drawer slot whose FolderColor is empty. Because the
            ' arrays stay one slot ahead, the spare slot after the last drawer always ends it. A
            ' drawer row read with an empty colour also ends it there.
            If FolderColourArrayC(I1) <> "" Then

                'build arrays from categorised records
                Try
                    ' Cleared for each drawer, and grown below with its folders.
                    ReDim CategoryArrayN1(100)
                    ReDim IndexArrayN1(100)
                    ReDim NameArrayN1(100)
                    ReDim FolderColourArrayN1(100)


                    ' CategoryCountC is reused here as the folder counter; the drawer count was
                    ' only needed for the progress Maximum.
                    CategoryCountC = 0
                    Dim ComCategoryC1 As New OleDbCommand
                    With ComCategoryC1
                        .Connection = New OleDbConnection(NetworkDBConnectionString)
                        .Connection.Open()
                        .CommandText = "SELECT * FROM NumerCategorised Where Category = ?"
                        ' OleDb binds the ? placeholder by position, so the parameter name itself
                        ' is not matched.
                        .Parameters.AddWithValue("@Category", CategoryArrayC(I1))
                        'category in filing cabinet maintanance...
                        MyReader = .ExecuteReader()
                    End With

                    Do While MyReader.Read()

                        CategoryArrayN1(CategoryCountC) = MyReader.Item("Category").ToString
                        IndexArrayN1(CategoryCountC) = MyReader.Item("Index").ToString
                        NameArrayN1(CategoryCountC) = MyReader.Item("Name").ToString
                        FolderColourArrayN1(CategoryCountC) = MyReader.Item("FolderColor").ToString


                        CategoryCountC = CategoryCountC + 1
                        If CategoryCountC > UBound(CategoryArrayN1) Then ReDim Preserve CategoryArrayN1(CategoryCountC), IndexArrayN1(CategoryCountC), NameArrayN1(CategoryCountC), FolderColourArrayN1(CategoryCountC)


                    Loop
                    MyReader.Close()
                    ComCategoryC1.Connection.Close()

                Catch myerror As OleDbException
                    MsgBox(myerror.Message)
                    WordApp.Quit()
                    Exit Sub

                End Try

                ' Two heading rows come before the folders; for example, 5 folders give 7 rows.
                TableGridRows = CategoryCountC + 2
                ' Every drawer after the first starts on a new page at the end of the document
                ' (wdStory 6, page break 7).
                If I1 > 0 Then
                    WordApp.Selection.EndKey(Unit:=6, Extend:=0) 'wdStory, wdMove
                    WordApp.Selection.InsertBreak([Type]:=7) 'wdPageBreak
                Else
                    WordApp.Selection.TypeParagraph()
                End If

                TableRange = WordApp.Selection.Range

                ' Behaviour 1 is the Word 2000-style table and 0 keeps fixed column widths, which
                ' the preferred widths below depend on.
                NewTable = TableRange.Tables.Add(TableRange, TableGridRows, TableGridColumns, 1, 0)
                WordApp.Selection.Tables.Item(1).Select()

                ' Larger tables get smaller text to fit more rows per page; for example, 60 rows
                ' gives 9 point.
                If TableGridRows > 65 Then
                    WordApp.Selection.Font.Size = 8
                ElseIf TableGridRows > 58 Then
                    WordApp.Selection.Font.Size = 9
                ElseIf TableGridRows > 50 Then
                    WordApp.Selection.Font.Size = 10
                ElseIf TableGridRows <= 50 Then
                    WordApp.Selection.Font.Size = 12
                End If

                WordApp.Selection.Tables.Item(1).Spacing = 0
                WordApp.Selection.Tables.Item(1).AllowPageBreaks = True
                WordApp.Selection.Tables.Item(1).AllowAutoFit = False
                WordApp.Selection.Cells.VerticalAlignment = 1
                WordApp.Selection.Tables.Item(1).Rows.Alignment = 0

                WordApp.Selection.Tables.Item(1).Select()
                WordApp.Selection.Columns.Item(1).PreferredWidth = 76.7
                WordApp.Selection.Columns.Item(2).PreferredWidth = 320

                WordApp.Selection.Tables.Item(1).Rows.Alignment = 0

                With NewTable
                    ' Indexes -1 to -8 are the top, left, bottom, right, inner horizontal, inner
                    ' vertical and both diagonal borders, all set to no line.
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

                WordApp.Selection.Tables.Item(1).Select()
                ' From the selected first cell, one character right places the insertion point in
                ' row 1 before the title is typed.
                NewTable.Cell(1, 1).Select()
                WordApp.Selection.MoveRight(Unit:=1, Count:=1)

                ' Example: MinIndex 1, MaxIndex 50 and Category Finance give the title "1 - 50
                ' Finance".
                NumericFolderTitleN = MinIndexArrayC(I1) & " - " & MaxIndexArrayC(I1) & " " & CategoryArrayC(I1)
                WordApp.Selection.TypeText(Text:=NumericFolderTitleN)
                ' wdLine (5) with Extend selects the title just typed so it alone becomes bold 16
                ' point.
                WordApp.Selection.HomeKey(Unit:=5, Extend:=1)
                WordApp.Selection.Font.Bold = True
                WordApp.Selection.Font.Size = 16
                WordApp.Selection.HomeKey(Unit:=5)
                WordApp.Selection.MoveLeft(Unit:=1, Count:=1)


                ' The selection is extended three characters from before the title, and the cells
                ' it covers get the shading below.
                WordApp.Selection.MoveRight(Unit:=1, Count:=3, Extend:=1)


                With WordApp.Selection.Cells
                    With .Shading
                        .Texture = 0
                        .ForegroundPatternColor = -16777216 'wdcolorAutomatic
                        ' Texture and the automatic foreground are always set. White, Black and
                        ' any name not listed leave the background colour as it was.
                        Select Case FolderColourArrayC(I1)
                            Case "White"
                            Case "Black"
                                GoTo DoNothing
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
DoNothing:
                    End With
                End With


                ' Reset so that table row 3 maps to folder 0, row 4 to folder 1, and so on.
                CategoryCountC = 0

                lblKeywords.Text = "Creating Document..."
                Me.Refresh()

                'Add Data
                For hi = 3 To CInt(TableGridRows)
                    ' Example: if earlier drawers had tables of 7 and 4 rows, row 3 of this drawer
                    ' shows 11 + 3 = 14.
                    ProgressBar1.Value = ProgressTotal + hi

                    ' Toggling the icon each row makes it blink while rows are written.
                    If WordIcon.Visible = False Then
                        WordIcon.Visible = True
                    Else
                        WordIcon.Visible = False
                    End If


                    NewTable.Cell(hi, 1).Select()
                    WordApp.Selection.Font.Name = "Times New Roman"
                    WordApp.Selection.Font.Color = 0
                    WordApp.Selection.Font.Bold = True
                    WordApp.Selection.TypeText(Text:=IndexArrayN1(CategoryCountC))
                    lblIndex.Text = IndexArrayN1(CategoryCountC)

                    lblCategory.Text = CategoryArrayN1(CategoryCountC)

                    NewTable.Cell(hi, 2).Select()
                    WordApp.Selection.Font.Name = "Times New Roman"
                    WordApp.Selection.Font.Color = 0
                    WordApp.Selection.Font.Bold = False
                    WordApp.Selection.TypeText(Text:=NameArrayN1(CategoryCountC))
                    lblName.Text = NameArrayN1(CategoryCountC)

                    Me.Refresh()


                    CategoryCountC = CategoryCountC + 1

                Next 'add data

                ' The whole row count, headings included, is added so the next drawer's progress
                ' continues from here.
                ProgressTotal = ProgressTotal + TableGridRows

            Else
                Exit For
            End If 'drawer has a folder colour
        Next 'I1 for all category list

        ' After the drawer loop, CategoryCountC holds the number of folders written for the last
        ' drawer, or 0 if no drawer was written.
        TableGridRows = CategoryCountC
        TableGridRows = CInt(TableGridRows)
        TableGridRows = TableGridRows + 1

        ProgressBar1.Maximum = TableGridRows

        lblName.Text = "Preparing Word"
        lblKeywords.Text = "Creating Index..."
        Me.Refresh()

        Dim FileName As String = ""
        '<-------- SAVE DOCUMENT SECTION
        lblKeywords.Text = "Saving..."
        Me.Refresh()


        ' Dir with vbDirectory returns an empty string when the folder does not exist, which
        ' triggers its creation.
        FolderCheck = Dir(R_VFC_Location & "\Required Files", vbDirectory)

        If FolderCheck = vbNullString Then
            MkDir(R_VFC_Location & "\Required Files")
            SetAttr(R_VFC_Location & "\Required Files", vbSystem)
            SetAttr(R_VFC_Location & "\Required Files", vbSystem Or vbHidden)
        Else
        End If

        FolderCheck = Nothing
        FolderCheck = Dir(R_VFC_Location & "\Required Files\Documents", vbDirectory)

        If FolderCheck = vbNullString Then
            MkDir(R_VFC_Location & "\Required Files\Documents")
            SetAttr(R_VFC_Location & "\Required Files\Documents", vbSystem)
            SetAttr(R_VFC_Location & "\Required Files", vbSystem Or vbHidden)
        Else
        End If


        FileName = R_VFC_Location & "\Required Files\Documents\Index - Categorised & Numerical.doc"

        ' Protection type 2 allows editing of form fields only. FileFormat 0 in SaveAs below is
        ' the Word document format, matching the .doc name.
        WordApp.ActiveDocument.Protect(2, True, "Copyright")
        WordApp.ActiveDocument.SaveAs(FileName:=FileName, FileFormat:=0, LockComments:=False, Password:="", AddToRecentFiles:=False, WritePassword:="", ReadOnlyRecommended:=False, EmbedTrueTypeFonts:=False, SaveNativePictureFormat:=False, SaveFormsData:=False, SaveAsAOCELetter:=False)
        WordApp.ActiveDocument.Close()
        WordApp.Quit()

        ' The form closes before the file opens. Process.Start hands the saved path to the program
        ' associated with its extension.
        Me.Close()

        DOC = Nothing
        WordApp = Nothing
        Process.Start(FileName)

    End Sub


End Class 'Word_Generator
