' Builds a Word document that lists the records of the Alphabetical table as a three-column table
' of index, name and category, saves it under the filing location and opens it. The method first
' reads every row over OleDb into four parallel arrays. It then drives Word through late binding:
' it sets the page layout, writes the header and footer text, adds a borderless table sized from
' the record count and fills it one row at a time. The form's progress bar, labels and icon report
' each stage, so the form is shown and refreshed before the slow Word work begins. Word is started
' before the database read, so both the error exit and the normal save path quit it.
Imports System.Data.OleDb

Partial Public Class Word_Generator
    Inherits System.Windows.Forms.Form

#Region " Word Generator - Alphabetical"

    Public Sub Word_Alphabetical_Create()
        Me.Show()
        Me.Refresh()

        ' Word is started before any data is read, which is why the OleDb error handler below has
        ' to quit it.
        Dim oWord = CreateObject("Word.Application")

        ' Each array starts with indices 0 to 1000 and grows with the records read, always one slot
        ' ahead for the table's extra last row.
        Dim strCategory(1000) As String
        Dim strIndex(1000) As String
        Dim strColor(1000) As String
        Dim strName(1000) As String

        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        Me.Refresh()

        'Input Data into document containers
        Dim iLcv As Object
        iLcv = 0
        Try
            Dim objcmd As New OleDbCommand
            Dim rdrSelect As OleDbDataReader
            With objcmd
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM Alphabetical"
                rdrSelect = .ExecuteReader
            End With

            'Select all records from the table
            Do While rdrSelect.Read

                ' All four arrays share the iLcv cursor, so record n sits at the same index in
                ' each array.
                strCategory(iLcv) = rdrSelect.Item("Category").ToString
                strIndex(iLcv) = rdrSelect.Item("Index").ToString
                strName(iLcv) = rdrSelect.Item("Name").ToString
                strColor(iLcv) = rdrSelect.Item("FolderColor").ToString
                iLcv = (iLcv + 1)
                ' With 1001 records, iLcv reaches 1001 after the last read, passes UBound 1000,
                ' and the arrays grow to 0..1001, leaving one empty slot past the data.
                If iLcv > UBound(strCategory) Then ReDim Preserve strCategory(iLcv), strIndex(iLcv), strColor(iLcv), strName(iLcv)

            Loop
            rdrSelect.Close()
            objcmd.Connection.Close()

        Catch ex As OleDbException

            ' Only OleDbException is caught; the user sees the message, and Word is quit before
            ' the method leaves without building a document.
            MsgBox(ex.Message)
            oWord.Quit()
            Exit Sub

        End Try
        lblName.Text = "Preparing Word"
        lblKeywords.Text = "Page Setup..."
        ProgressBar1.Value = 0
        Me.Refresh()
        ''''''''Prepare the Word page
        '
        'Create a blank document in Word
        Dim newDoc As Object
        Dim oPageSetup As Object

        newDoc = oWord.Documents.Add()

        'Sets the Page Setup
        oPageSetup = newDoc.PageSetup
        oPageSetup.LineNumbering.Active = False
        oPageSetup.Orientation = 0 '"&wdOrientPortrait"
        ' The margins are 56.7 points, about 2 cm, and the page size set below is A4 in points.
        oPageSetup.TopMargin = 56.7
        oPageSetup.BottomMargin = 56.7
        oPageSetup.LeftMargin = 56.7
        oPageSetup.RightMargin = 56.7
        oPageSetup.Gutter = 0
        oPageSetup.HeaderDistance = 35.45
        oPageSetup.FooterDistance = 35.45
        oPageSetup.PageWidth = 595.35
        oPageSetup.PageHeight = 842
        oPageSetup.FirstPageTray = 0 '"&wdPrinterDefaultBin"
        oPageSetup.OtherPagesTray = 0 '"&wdPrinterDefaultBin"
        oPageSetup.SectionStart = 2 '"&wdSectionNewPage"
        oPageSetup.OddAndEvenPagesHeaderFooter = False
        oPageSetup.DifferentFirstPageHeaderFooter = False
        oPageSetup.VerticalAlignment = 0   '"&wdAlignVerticalTop"
        oPageSetup.SuppressEndnotes = False
        oPageSetup.MirrorMargins = False
        oPageSetup.TwoPagesOnOne = False
        oPageSetup.GutterPos = 0           '"&wdGutterPosLeft"
        oPageSetup = Nothing

        'Remove Split Screen
        If oWord.ActiveWindow.View.SplitSpecial <> 0 Then oWord.ActiveWindow.Panes.Item(2).Close()


        'Go into header/footer view
        If oWord.ActiveWindow.ActivePane.View.Type = 1 Or oWord.ActiveWindow.ActivePane.View.Type = 2 Then oWord.ActiveWindow.ActivePane.View.Type = 3
        oWord.ActiveWindow.ActivePane.View.SeekView = 9 '""wdSeekCurrentPageHeader""

        'Setup tabs
        oWord.Selection.ParagraphFormat.TabStops.ClearAll()
        ' Adds a right-aligned tab stop at 457 points in the header paragraph.
        oWord.Selection.ParagraphFormat.TabStops.Add(Position:=457, Alignment:=2, Leader:=0)

        'Heading - Licensed To
        oWord.Selection.Font.Name = "Times New Roman"
        oWord.Selection.Font.Size = 14
        oWord.Selection.Font.Bold = True
        oWord.Selection.Font.Color = 0 '"&wdColorAutomatic"
        oWord.Selection.TypeText(Text:=R_Licensed_To)
        oWord.Selection.TypeParagraph()
        oWord.Selection.TypeParagraph()

        'Heading - Title
        oWord.Selection.Font.Name = "Times New Roman"
        oWord.Selection.Font.Size = 14
        oWord.Selection.Font.Color = 8388608 '"&wdColorDarkBlue"
        oWord.Selection.Font.Bold = False
        oWord.Selection.TypeText(Text:="Alphabetical Index")
        oWord.Selection.TypeParagraph()

        'Setup tabs
        oWord.ActiveWindow.View.SeekView = 10 '""wdSeekCurrentPageFooter""
        oWord.Selection.ParagraphFormat.TabStops.ClearAll()
        ' Adds a centred tab stop at 240 points, so the leading vbTab in the footer text centres
        ' that line.
        oWord.Selection.ParagraphFormat.TabStops.Add(Position:=240, Alignment:=1, Leader:=0)

        'Heading - Name (on Footer of page)
        oWord.Selection.Font.Name = "Times New Roman"
        oWord.Selection.Font.Size = 8
        oWord.Selection.Font.Color = 8388608 '"wdColorDarkBlue"
        oWord.Selection.Font.Bold = True
        oWord.Selection.TypeText(Text:=vbTab & "Created by the Northbridge Data Virtual Filing Cabinet - www.northbridge.example")

        oWord.ActiveWindow.ActivePane.View.SeekView = 0  ' Normalised view

        '
        'Prepare the Word template for the table
        '
        '#####################################################################################
        ''' Set up the Text to put on the page
        Dim vCount As String
        Dim c As String
        Dim rCount As Integer
        ' vCount is text holding the record count plus one; with 3 records it becomes 4, which
        ' sets both the progress maximum and the table's row count.
        vCount = iLcv
        vCount = CInt(vCount)
        vCount = vCount + 1
        ProgressBar1.Maximum = vCount
        lblName.Text = "Preparing Word"
        lblKeywords.Text = "Creating Index..."
        Me.Refresh()

        c = 3


        'Set up the range for inserting the table etc
        Dim rgeWordtable, newTable As Object

        rgeWordtable = oWord.Selection.Range

        'Add the Table
        newTable = rgeWordtable.Tables.Add(rgeWordtable, vCount, c, 1, 0)

        'Define the Table grid etc
        oWord.Selection.Tables.Item(1).Select()
        oWord.Selection.Tables.Item(1).Spacing = 0
        oWord.Selection.Tables.Item(1).AllowPageBreaks = True
        oWord.Selection.Tables.Item(1).AllowAutoFit = False
        oWord.Selection.Cells.VerticalAlignment = 1
        oWord.Selection.Tables.Item(1).Rows.Alignment = 0 '"&wdAlignRowLeft"

        oWord.Selection.Tables.Item(1).Select()
        ' The three widths total 475.7 points, which fits inside the 481.95 points left between
        ' the margins.
        oWord.Selection.Columns.Item(1).PreferredWidth = 76.7
        oWord.Selection.Columns.Item(2).PreferredWidth = 255
        oWord.Selection.Columns.Item(3).PreferredWidth = 144
        oWord.Selection.Tables.Item(1).Rows.Alignment = 0 '"&wdAlignRowLeft"

        With newTable
            'Add Borders
            .Borders.Item(-1).LineStyle = 0 '"&wdLineStyleNone"
            .Borders.Item(-2).LineStyle = 0 '"wdLineStyleNone"
            .Borders.Item(-3).LineStyle = 0 'wdLineStyleNone
            .Borders.Item(-4).LineStyle = 0 'wdLineStyleNone
            .Borders.Item(-5).LineStyle = 0 'wdLineStyleNone
            .Borders.Item(-6).LineStyle = 0 'wdLineStyleNone
            .Borders.Item(-7).LineStyle = 0 'wdLineStyleNone
            .Borders.Item(-8).LineStyle = 0 'wdLineStyleNone
            .Borders.Shadow = False
        End With

        ' iLcv is reset to act as the array cursor, so table row rCount shows the record at index
        ' rCount - 1.
        iLcv = 0

        lblKeywords.Text = "Creating Document..."
        Me.Refresh()
        ''''''#####################################################################################
        ''' Add the information from the database to Word

        For rCount = 1 To vCount
            ProgressBar1.Value = rCount
            ' Flipping the icon's visibility on each row makes it blink while the table fills.
            If WordIcon.Visible = False Then
                WordIcon.Visible = True
            Else
                WordIcon.Visible = False
            End If

            newTable.Cell(rCount, 1).Select()
            oWord.Selection.Font.Name = "Times New Roman"
            oWord.Selection.Font.Size = 12
            oWord.Selection.Font.Color = 0 '"&wdColorAutomatic"
            oWord.Selection.Font.Bold = True

            ' The last row reads the spare slot past the data, which holds Nothing; Nothing
            ' compares equal to an empty string in VB, so that row is left blank.
            If strIndex(iLcv) <> "" Then
                oWord.Selection.TypeText(Text:=strIndex(iLcv))
            End If

            lblIndex.Text = strIndex(iLcv)
            lblCategory.Text = strCategory(iLcv)
            newTable.Cell(rCount, 2).Select()
            oWord.Selection.Font.Name = "Times New Roman"
            oWord.Selection.Font.Size = 12
            oWord.Selection.Font.Color = 0 '"&wdColorAutomatic"
            oWord.Selection.Font.Bold = False

            If strName(iLcv) <> "" Then
                oWord.Selection.TypeText(Text:=strName(iLcv))
            End If

            lblName.Text = strName(iLcv)
            Me.Refresh()

            newTable.Cell(rCount, 3).Select()
            oWord.Selection.Font.Name = "Times New Roman"
            oWord.Selection.Font.Size = 12
            oWord.Selection.Font.Color = 0 '"&wdColorAutomatic"
            oWord.Selection.Font.Bold = False

            If strCategory(iLcv) <> "" Then
                oWord.Selection.TypeText(Text:=strCategory(iLcv))
            End If

            iLcv = iLcv + 1

        Next

        ' Moves the cursor back to the start of the document after filling the last cell.
        oWord.Selection.HomeKey(Unit:=6, Extend:=0)        'wdStory
        Dim strFileName As String = ""


        ''''############################################################################
        lblKeywords.Text = "Saving..."
        Me.Refresh()
        ''' Save the Manual Generated
        Dim FolderCheck As Object
        ' Dir returns an empty string when the folder is missing, and that compares equal to
        ' Nothing, so the folder is created and marked as a system folder.
        FolderCheck = Dir(R_VFC_Location & "\Required Files", vbDirectory)
        If FolderCheck = Nothing Then
            MkDir(R_VFC_Location & "\Required Files")
            SetAttr(R_VFC_Location & "\Required Files", vbSystem)
            SetAttr(R_VFC_Location & "\Required Files", vbSystem Or vbHidden)
        End If
        FolderCheck = Nothing
        FolderCheck = Dir(R_VFC_Location & "\Required Files\Documents", vbDirectory)
        If FolderCheck = Nothing Then
            MkDir(R_VFC_Location & "\Required Files\Documents")
            SetAttr(R_VFC_Location & "\Required Files\Documents", vbSystem)
            SetAttr(R_VFC_Location & "\Required Files", vbSystem Or vbHidden)
        End If
        strFileName = R_VFC_Location & "\Required Files\Documents\Index - Alphabetical.doc"

        ' Protection type 2 limits editing to form fields before the file is saved.
        oWord.ActiveDocument.Protect(2, True, "Copyright")
        ' FileFormat 0 is Word's own document format, which matches the .doc extension.
        oWord.ActiveDocument.SaveAs(FileName:=strFileName, FileFormat:=0, LockComments:=False, Password:="", AddToRecentFiles:=False, WritePassword:="", ReadOnlyRecommended:=False, EmbedTrueTypeFonts:=False, SaveNativePictureFormat:=False, SaveFormsData:=False, SaveAsAOCELetter:=False)
        oWord.ActiveDocument.Close()
        oWord.Quit()

        Me.Close()

        newDoc = Nothing
        oWord = Nothing

        ' The saved file opens in whatever program the system associates with .doc files.
        System.Diagnostics.Process.Start(strFileName)
        ''''''''###############################################################################
        Return

    End Sub
#End Region


End Class
