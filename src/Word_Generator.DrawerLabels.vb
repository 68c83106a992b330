' Builds a Word document of filing-cabinet drawer labels through late-bound COM automation, then
' opens the saved file. The single routine first reads every row of Filing_Cabinet_Drawers into
' four parallel arrays. It then drives Word through page setup, a header and footer, a borderless
' three-column table with one row per drawer, and one coloured rectangle per row. The form serves
' as a progress display, with its labels, ProgressBar1 and WordIcon updated and repainted between
' steps. Finally the document is protected and saved under R_VFC_Location, Word is shut down and
' the form is closed before the file is launched.
Partial Public Class Word_Generator
    Inherits System.Windows.Forms.Form

#Region " Create Labels in Word "

    Sub Word_Cabinet_Labels_Create()

        ' The method runs on the UI thread without pumping messages, so the form is shown and
        ' repainted by hand before and between the long blocking COM calls.
        Me.Show()
        Me.Refresh()

        Dim Word As Object
        ' Word is started before the query runs, so the database error path below has to quit it.
        Word = CreateObject("Word.Application")
        Dim Categories(20) As String
        Dim MinIndex(20) As String
        Dim MaxIndex(20) As String
        Dim Color(20) As String

        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        Refresh()

        ' Serves both as the write index while reading and as the drawer count afterwards. It is
        ' reset to 0 later and reused to walk the same arrays.
        Dim iDrawer As Object = 0

        'Get cabinet data
        Try

            Dim MyCommand1 As New OleDb.OleDbCommand
            Dim MyDataReader As OleDb.OleDbDataReader

            With MyCommand1
                .Connection = New OleDb.OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                ' Reads every drawer row. The arrays start with indices 0 to 20 and grow with the
                ' rows read.
                .CommandText = "SELECT * FROM Filing_Cabinet_Drawers"
                MyDataReader = .ExecuteReader()
            End With

            ' Each row fills the same index in all four arrays, so Categories(n), MinIndex(n),
            ' MaxIndex(n) and Color(n) describe one drawer.
            While MyDataReader.Read()
                Categories(iDrawer) = MyDataReader.Item("Category").ToString
                MinIndex(iDrawer) = MyDataReader.Item("MinIndex").ToString
                MaxIndex(iDrawer) = MyDataReader.Item("MaxIndex").ToString
                Color(iDrawer) = MyDataReader.Item("FolderColor").ToString
                iDrawer += 1
                ' All four arrays are resized together, which keeps every index valid in each of
                ' them. After 21 rows, each further row adds exactly one element.
                If iDrawer > UBound(Categories) Then ReDim Preserve Categories(iDrawer), MinIndex(iDrawer), MaxIndex(iDrawer), Color(iDrawer)
            End While
            MyDataReader.Close()
            MyCommand1.Connection.Close()

        Catch myerror As OleDb.OleDbException
            MsgBox(myerror.Message)
            Word.Quit()
            Exit Sub
        End Try

        lblName.Text = "Preparing Word"
        lblKeywords.Text = "Page Setup..."
        ProgressBar1.Value = 0
        Refresh()

        Dim NewDoc As Object = Word.Documents.Add
        'Page setup
        With NewDoc.PageSetup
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

        ' Header editing needs a page view, so any split second pane is closed, and view types 1
        ' or 2 are switched to 3 before SeekView is set.
        If Word.ActiveWindow.View.SplitSpecial <> 0 Then Word.ActiveWindow.Panes _
            .Item(2).Close
        If Word.ActiveWindow.ActivePane.View.Type = 1 Or Word.ActiveWindow.ActivePane.View.Type = 2 Then _
            Word.ActiveWindow.ActivePane.View.Type = 3
        Word.ActiveWindow.ActivePane.View.SeekView = 9
        ' Two tab stops are set, one near the left edge and one at 558. The licensee name lands on
        ' the first and the stock description on the second, each in its own font.
        Word.Selection.ParagraphFormat.TabStops.ClearAll()
        Word.Selection.ParagraphFormat.TabStops() _
            .Add(Position:=14.17, Alignment:=0, Leader:=0)
        Word.Selection.ParagraphFormat.TabStops _
            .Add(Position:=558, Alignment:=2, Leader:=0)

        Word.Selection.Font.Name = "Times New Roman"
        Word.Selection.Font.Size = 14
        Word.Selection.Font.Bold = True
        Word.Selection.Font.Color = 0

        Word.Selection.TypeText(Text:=vbTab & R_Licensed_To)

        Word.Selection.Font.Name = "Times New Roman"
        Word.Selection.Font.Size = 12
        Word.Selection.Font.Color = 8388608
        Word.Selection.Font.Bold = False

        Word.Selection.TypeText(Text:=vbTab & " - Tudor 132112/Avery 5161/UniStat 38936")

        ' The credit line goes into the second pane on a single tab stop at 285. SeekView 0 then
        ' returns the selection to the body so the table is inserted there.
        Word.ActiveWindow.View.SeekView = 10
        Word.Selection.ParagraphFormat.TabStops.ClearAll()

        Word.Selection.ParagraphFormat.TabStops _
            .Add(Position:=285, Alignment:=1, Leader:=0)

        Word.Selection.Font.Name = "Times New Roman"
        Word.Selection.Font.Size = 12
        Word.Selection.Font.Color = 8388608
        Word.Selection.Font.Bold = True

        Word.Selection.TypeText(Text:=vbTab & "Created by the Brightfield Software Virtual Filing Cabinet - www.brightfield.example")

        Word.ActiveWindow.ActivePane.View.SeekView = 0


        Dim ColumnsString As String
        Dim RowsString As String
        Dim TableStart As Object
        Dim NewTable As Object

        ' Holds the drawer count from the read loop. It sets both the progress bar maximum and the
        ' number of table rows, one row per drawer.
        RowsString = iDrawer
        RowsString = CInt(RowsString)
        ProgressBar1.Maximum = RowsString

        lblName.Text = "Preparing Word"
        lblKeywords.Text = "Creating Labels..."
        Refresh()

        ColumnsString = "3"

        TableStart = Word.Selection.Range


        NewTable = TableStart.Tables.Add(TableStart, RowsString, ColumnsString, 1, 0)

        ' The table is selected so that the Selection-level row height and vertical alignment
        ' below apply to every row at once.
        Word.Selection.Tables.Item(1).Select()

        Word.Selection.Tables.Item(1).TopPadding = 8.5
        Word.Selection.Tables.Item(1).BottomPadding = 8.5
        Word.Selection.Tables.Item(1).LeftPadding = 8.5
        Word.Selection.Tables.Item(1).RightPadding = 8.5
        Word.Selection.Tables.Item(1).Spacing = 0
        Word.Selection.Tables.Item(1).AllowPageBreaks = True
        Word.Selection.Tables.Item(1).AllowAutoFit = False

        ' Row height rule 2 with 63.5 fixes every label row at that height regardless of its text.
        Word.Selection.Rows.HeightRule = 2
        Word.Selection.Rows.Height = 63.5
        Word.Selection.Cells.VerticalAlignment = 0

        Word.Selection.Tables.Item(1).Rows.Alignment = 0
        Word.Selection.Tables.Item(1).Select()


        ' The outer columns hold the labels and the narrow middle column separates them. Together
        ' they are 273.3 + 17.86 + 273.3 = 564.46 points wide, within the 568.71 left by the
        ' margins.
        Word.Selection.Columns.Item(1).PreferredWidth = 273.3
        Word.Selection.Columns.Item(2).PreferredWidth = 17.86
        Word.Selection.Columns.Item(3).PreferredWidth = 273.3

        Word.Selection.Tables.Item(1).Rows.Alignment = 1

        Dim objTempTable As Object
        objTempTable = NewTable

        ' The same table is reached through NewTable. Every border index from -1 to -8 gets line
        ' style 0, and the shadow is turned off.
        objTempTable.Borders.Item(-1).LineStyle = 0
        objTempTable.Borders.Item(-2).LineStyle = 0
        objTempTable.Borders.Item(-3).LineStyle = 0
        objTempTable.Borders.Item(-4).LineStyle = 0
        objTempTable.Borders.Item(-5).LineStyle = 0
        objTempTable.Borders.Item(-6).LineStyle = 0
        objTempTable.Borders.Item(-7).LineStyle = 0
        objTempTable.Borders.Item(-8).LineStyle = 0
        objTempTable.Borders.Shadow = False

        objTempTable = Nothing

        iDrawer = 0

        lblKeywords.Text = "Creating Document..."
        Refresh()


        Dim I As Integer

        For I = 1 To RowsString
            ProgressBar1.Value = I

            ' Toggles the icon on each row, so it blinks while labels are written.
            If WordIcon.Visible = False Then
                WordIcon.Visible = True
            Else
                WordIcon.Visible = False
            End If


            ' Starts as the default 16777215. White, Black and any unlisted colour name keep that
            ' value, because their cases leave it unchanged.
            Dim RowColor As Object
            RowColor = 16777215


            Select Case Color(iDrawer)
                Case "White"

                Case "Black"

                Case "Light Blue"
                    RowColor = 16777164
                Case "Blue"
                    RowColor = 16764006
                Case "Green"
                    RowColor = 6750054
                Case "Grey"
                    RowColor = 11776947
                Case "Manilla"
                    RowColor = 10092543
                Case "Orange"
                    RowColor = 39423
                Case "Pink"
                    RowColor = 13408767
                Case "Purple"
                    RowColor = 16751052
                Case "Red"
                    RowColor = 6250495
                Case "Yellow"
                    RowColor = 65535
                Case Else
                    RowColor = 16777215
            End Select

            lblCategory.Text = Categories(iDrawer)
            Refresh()

            ' Cells 1 and 3 of a row get identical text, giving two labels per drawer. For
            ' example, MinIndex 100, MaxIndex 199 and category Tax produce "100-199" in bold 24
            ' point followed by "  Tax" in 18 point.
            NewTable.Cell(I, 1).Select()

            Word.Selection.Font.Name = "Times New Roman"
            Word.Selection.Font.Size = 24
            Word.Selection.Font.Color = 0
            Word.Selection.Font.Bold = True

            Word.Selection.TypeText(Text:=MinIndex(iDrawer) & _
                "-" & MaxIndex(iDrawer))

            Word.Selection.Font.Name = "Times New Roman"
            Word.Selection.Font.Size = 18
            Word.Selection.Font.Color = 0
            Word.Selection.Font.Bold = False

            Word.Selection.TypeText(Text:="  " & Categories(iDrawer))

            NewTable.Cell(I, 3).Select()

            Word.Selection.Font.Name = "Times New Roman"
            Word.Selection.Font.Size = 24
            Word.Selection.Font.Color = 0
            Word.Selection.Font.Bold = True

            Word.Selection.TypeText(Text:=MinIndex(iDrawer) & _
                "-" & MaxIndex(iDrawer))

            Word.Selection.Font.Name = "Times New Roman"
            Word.Selection.Font.Size = 18
            Word.Selection.Font.Color = 0
            Word.Selection.Font.Bold = False

            Word.Selection.TypeText(Text:="  " & Categories(iDrawer))

            iDrawer += 1

            ' One rectangle per row, with its top at I * 72 + 38 points. Row 1 gives 110 and row 2
            ' gives 182. The shape is filled with the drawer's colour, moved in z-order with
            ' ZOrder 5, and its outline is hidden.
            Word.ActiveDocument.Shapes.AddShape(1, 8, _
                    I * 72 + 38, 580, 14.25).Select()

            Word.Selection.ShapeRange().Item(1).Fill _
                .ForeColor.RGB = RowColor

            Word.Selection.ShapeRange().Item(1).Fill _
                .Visible = -1

            Word.Selection.ShapeRange().Item(1).Fill.Solid()

            Word.Selection.ShapeRange().Item(1).ZOrder(5)
            Word.Selection.ShapeRange().Item(1).Line.Visible = 0

        Next I

        ' Moves the selection back to the start of the document before it is saved.
        Word.Selection.HomeKey(Unit:=6, Extend:=0)

        Dim strPrintFileName As String
        strPrintFileName = ""

        lblKeywords.Text = "Saving..."
        Refresh()

        'Create Required Files Folders
        Dim FolderCheck As Object
        ' Both folders are created only when Dir finds no directory of that name, and they are
        ' given the system and hidden attributes.
        FolderCheck = Dir(R_VFC_Location & "\Required Files", FileAttribute.Directory)
        If FolderCheck = Nothing Then
            MkDir(R_VFC_Location & "\Required Files")
            SetAttr(R_VFC_Location & "\Required Files", FileAttribute.System)
            SetAttr(R_VFC_Location & "\Required Files", FileAttribute.System Or FileAttribute.Hidden)
        Else
        End If
        FolderCheck = Nothing
        FolderCheck = Dir(R_VFC_Location & "\Required Files\Documents", FileAttribute.Directory)
        If FolderCheck = Nothing Then
            MkDir(R_VFC_Location & "\Required Files\Documents")
            SetAttr(R_VFC_Location & "\Required Files\Documents", FileAttribute.System)
            SetAttr(R_VFC_Location & "\Required Files", FileAttribute.System Or FileAttribute.Hidden)
        Else
        End If

        ' Fixed path, so each run writes to the same file name.
        strPrintFileName = R_VFC_Location & "\Required Files\Documents\Labels - Cabinet.doc"

        ' Protection is applied before SaveAs, so the saved .doc file carries it.
        Word.ActiveDocument.Protect(2, True, "PROTECTION_PASSWORD")
        Word.ActiveDocument.SaveAs(FileName:=strPrintFileName, FileFormat:=0, _
            LockComments:=False, Password:="", AddToRecentFiles:=False, _
            WritePassword:="", ReadOnlyRecommended:=False, _
            EmbedTrueTypeFonts:=False, SaveNativePictureFormat:=False, _
            SaveFormsData:=False, SaveAsAOCELetter:=False)
        ' The document is closed and Word quit before the file is handed to the shell, so the new
        ' open does not meet the automation instance still holding it.
        Word.ActiveDocument.Close()
        Word.Quit()
        Close()
        'Release memory
        NewDoc = Nothing
        Word = Nothing
        ' Opens the saved document with whatever program is associated with .doc files, after the
        ' form has been closed.
        Process.Start(strPrintFileName)


    End Sub

#End Region

End Class
