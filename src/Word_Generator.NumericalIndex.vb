Imports System.Data.OleDb
Partial Public Class Word_Generator
    Inherits System.Windows.Forms.Form

    Public Sub Word_Numerical_Create()

        Rem Show the form and refresh it.
        Show()
        Refresh()

        Rem For setting up the Word document.
        Dim WordApp As Object
        WordApp = CreateObject("Word.Application") 'introduces a new object as the 'Application' function

        Rem For the index.
        Dim Cmd As OleDbCommand
        Dim Dr As OleDbDataReader
        ' Upper bounds of 1000 give slots 0 to 1000 to start with; the arrays grow with the records
        ' read, always one slot ahead for the table's extra row.
        Dim Category(1000) As String
        Dim Index(1000) As String
        Dim Name(1000) As String
        Dim FolderColor(1000) As String

        Rem General.
        Dim Count As Object = 0
        Dim NewDoc As Object
        Dim PageSetup As Object
        Dim NewTable As Object
        Dim NumRows As String
        Dim NumCols As String
        Dim loc As Object
        Dim i2 As Integer
        Dim Outfilename As String

        Rem Set up progress bars.
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0

        Refresh() 'refresh the form.

        Rem Connect to Virtual Filing Cabinet database via SQL. This is to seperate each entry into different categories.
        Try
            Cmd = New OleDbCommand

            With Cmd
                .Connection = New OleDbConnection(NetworkDBConnectionString)
                .Connection.Open()
                .CommandText = "SELECT * FROM Numerical"

                Rem Send the data to va array.
                Dr = .ExecuteReader()
            End With
            ' The query has no ORDER BY, so rows appear in the order the provider returns them.
            While Dr.Read = True
                Category(Count) = Dr.Item("Category").ToString
                Index(Count) = Dr.Item("Index").ToString
                Name(Count) = Dr.Item("Name").ToString
                FolderColor(Count) = Dr.Item("FolderColor").ToString
                Count += 1
                If Count > UBound(Category) Then ReDim Preserve Category(Count), Index(Count), Name(Count), FolderColor(Count)
            End While
            Dr.Close()
            Cmd.Connection.Close()
        Catch ex As OleDbException

            MsgBox(ex.Message)
            WordApp.Quit()


            Exit Sub
        End Try

        Rem Set up the Word document.
        lblName.Text = "Preparing Word" 'tell the user what is happening.
        lblKeywords.Text = "Page Setup..." 'tell the user what is happening.
        ProgressBar1.Value = 0 '(reset the progress bar for the next phase).
        Refresh() 'refresh the form.
        NewDoc = WordApp.Documents.Add 'add a blank document to Word.

        Rem set up the page settings
        PageSetup = NewDoc.PageSetup  'setup the page view
        PageSetup.LineNumbering.Active = False  ' deactivate line numbering
        PageSetup.Orientation = 0   ' portrait (1 = landscape)
        PageSetup.TopMargin = 56.7
        PageSetup.BottomMargin = 56.7
        PageSetup.LeftMargin = 56.7
        PageSetup.RightMargin = 56.7
        PageSetup.Gutter = 0
        PageSetup.HeaderDistance = 35.45
        PageSetup.FooterDistance = 35.45
        ' 595.35 by 842 points is A4 (210 x 297 mm). The 56.7 pt margins are 2 cm each, which
        ' leaves 481.95 pt of text width.
        PageSetup.PageWidth = 595.35    'the size of A4 in WordS
        PageSetup.PageHeight = 842
        PageSetup.FirstPageTray = 0
        PageSetup.OtherPagesTray = 0
        PageSetup.SectionStart = 2
        PageSetup.OddAndEvenPagesHeaderFooter = False
        PageSetup.DifferentFirstPageHeaderFooter = False
        PageSetup.VerticalAlignment = 0
        PageSetup.SuppressEndnotes = False
        PageSetup.MirrorMargins = False
        PageSetup.TwoPagesOnOne = False
        PageSetup.GutterPos = 0
        PageSetup = Nothing

        Rem Unsure of the point of this code.
        If WordApp.ActiveWindow.View.SplitSpecial <> 0 Then
            WordApp.ActiveWindow.Panes.Item(2).Close()
        End If
        ' Normal (1) and outline (2) views cannot show headers, so switch to print layout (3)
        ' before changing SeekView.
        If WordApp.ActiveWindow.ActivePane.View.Type = 1 Or WordApp.ActiveWindow.ActivePane.View.Type = 2 Then
            WordApp.ActiveWindow.ActivePane.View.Type = 3
        End If
        ' SeekView 9 moves the selection into the current page header, 10 into its footer and 0
        ' back to the body.
        WordApp.ActiveWindow.ActivePane.View.SeekView = 9
        WordApp.Selection.ParagraphFormat.TabStops.ClearAll()
        ' A right-aligned tab (2) at 457 pt sits near the right edge of the 481.95 pt text width.
        WordApp.Selection.ParagraphFormat.TabStops.Add(Position:=457, Alignment:=2, Leader:=0)
        WordApp.Selection.Font.Name = "Times New Roman"
        WordApp.Selection.Font.Size = 14
        WordApp.Selection.Font.Bold = True
        WordApp.Selection.Font.Color = 0
        WordApp.Selection.TypeText(Text:=R_Licensed_To)
        WordApp.Selection.TypeText(Text:=vbTab)
        WordApp.Selection.Font.Size = 12
        WordApp.Selection.TypeParagraph()
        WordApp.Selection.TypeParagraph()
        WordApp.Selection.Font.Name = "Times New Roman"
        WordApp.Selection.Font.Size = 14
        ' 8388608 is &H800000, which is dark blue in Word's BGR colour value.
        WordApp.Selection.Font.Color = 8388608
        WordApp.Selection.Font.Bold = False
        WordApp.Selection.TypeText(Text:="Numerical Index")
        WordApp.Selection.TypeParagraph()
        WordApp.ActiveWindow.View.SeekView = 10
        WordApp.Selection.ParagraphFormat.TabStops.ClearAll()
        ' A centred tab (1) at 240 pt is about half the 481.95 pt text width, so the footer text
        ' is centred.
        WordApp.Selection.ParagraphFormat.TabStops.Add(Position:=240, Alignment:=1, Leader:=0)
        WordApp.Selection.Font.Name = "Times New Roman"
        WordApp.Selection.Font.Size = 8
        WordApp.Selection.Font.Color = 8388608
        WordApp.Selection.Font.Bold = True
        WordApp.Selection.TypeText(Text:= _
            vbTab + "Created by the Northbridge Software Virtual Filing Cabinet - www.northbridge-software.example")

        WordApp.ActiveWindow.ActivePane.View.SeekView = 0
        'Index here
        NumRows = Count
        NumRows = CInt(NumRows)
        ' The extra row reads an array slot that was never filled. Nothing equals "" in VB, so
        ' that row stays blank.
        NumRows += 1  '(+1 is the standard category line)

        ProgressBar1.Maximum = NumRows


        Rem Create the table. (WordS max number of columns is 63 per table).
        lblName.Text = "Preparing Word" 'tell the user what is happening.

        lblKeywords.Text = "Creating Index..." 'Tell the user what is happening.

        Refresh()
        NumCols = 3
        loc = WordApp.Selection.Range
        ' 1 gives a Word 2000-style table and 0 gives fixed column widths.
        NewTable = loc.Tables.Add(loc, NumRows, NumCols, 1, 0)

        WordApp.Selection.Tables.Item(1).Select()
        WordApp.Selection.Tables.Item(1).Spacing = 0
        WordApp.Selection.Tables.Item(1).AllowPageBreaks = True
        WordApp.Selection.Tables.Item(1).AllowAutoFit = False
        WordApp.Selection.Cells.VerticalAlignment = 1
        WordApp.Selection.Tables.Item(1).Rows.Alignment = 0

        WordApp.Selection.Tables.Item(1).Select()

        ' 76.7 + 255 + 144 = 475.7 pt, which fits inside the 481.95 pt text width.
        With WordApp.Selection.Columns.Item(1)
            .PreferredWidth = 76.7
        End With

        With WordApp.Selection.Columns.Item(2)
            .PreferredWidth = 255
        End With

        With WordApp.Selection.Columns.Item(3)
            .PreferredWidth = 144
        End With
        WordApp.Selection.Tables.Item(1).Rows.Alignment = 0


        With NewTable
            ' Indexes -1 to -8 are top, left, bottom, right, inner horizontal, inner vertical and
            ' both diagonals. LineStyle 0 removes each one.
            With .Borders.Item(-1)
                .LineStyle = 0
            End With
            With .Borders.Item(-2)
                .LineStyle = 0
            End With
            With .Borders.Item(-3)
                .LineStyle = 0
            End With
            With .Borders.Item(-4)
                .LineStyle = 0
            End With
            With .Borders.Item(-5)
                .LineStyle = 0
            End With
            With .Borders.Item(-6)
                .LineStyle = 0
            End With
            With .Borders.Item(-7)
                .LineStyle = 0
            End With
            With .Borders.Item(-8)
                .LineStyle = 0
            End With
            .Borders.Shadow = False
        End With

        ' Count is reused as the source index, so table row i2 shows array slot i2 - 1.
        Count = 0
        lblKeywords.Text = "Creating Document..." 'tell the user what is happening
        Refresh() 'refresh the application
        For i2 = 1 To NumRows
            ProgressBar1.Value = i2
            ' Toggling the icon on each row makes it blink while the table fills.
            If WordIcon.Visible = False Then
                WordIcon.Visible = True
            Else
                WordIcon.Visible = False
            End If


            NewTable.Cell(i2, 1).Select()    'index
            WordApp.Selection.Font.Name = "Times New Roman"
            WordApp.Selection.Font.Size = 12
            WordApp.Selection.Font.Color = 0
            WordApp.Selection.Font.Bold = True
            If Not Index(Count) = "" Then
                WordApp.Selection.TypeText(Text:=Index(Count))
            End If
            lblIndex.Text = Index(Count)
            lblCategory.Text = Category(Count)
            NewTable.Cell(i2, 2).Select()    'name
            WordApp.Selection.Font.Name = "Times New Roman"
            WordApp.Selection.Font.Size = 12
            WordApp.Selection.Font.Color = 0
            WordApp.Selection.Font.Bold = False
            If Not Name(Count) = "" Then
                WordApp.Selection.TypeText(Text:=Name(Count))
            End If
            lblName.Text = Name(Count)
            Refresh()
            NewTable.Cell(i2, 3).Select()    'category
            WordApp.Selection.Font.Name = "Times New Roman"
            WordApp.Selection.Font.Size = 12
            WordApp.Selection.Font.Color = 0
            WordApp.Selection.Font.Bold = False
            If Not Category(Count) = "" Then
                WordApp.Selection.TypeText(Text:=Category(Count))
            End If
            Count += 1
        Next i2
        ' Unit 6 is the whole story, and Extend 0 moves the selection rather than extending it.
        WordApp.Selection.HomeKey(Unit:=6, Extend:=0)    'move to the start of the document

        Outfilename = ""
        Rem find a filename
        lblKeywords.Text = "Saving..." 'let the user know what is happning.
        Refresh() 'refresh app.
        Dim FolderTest As Object
        FolderTest = Dir(R_VFC_Location + "\Required Files", vbDirectory)
        ' Dir returns "" when the folder is missing, and "" = Nothing is True in VB.
        If FolderTest = Nothing Then
            MkDir(R_VFC_Location + "\Required Files")
            SetAttr(R_VFC_Location + "\Required Files", FileAttribute.System)
            SetAttr(R_VFC_Location + "\Required Files", FileAttribute.System Or FileAttribute.Hidden)
        Else
        End If

        FolderTest = Nothing
        FolderTest = Dir(R_VFC_Location + "\Required Files\Documents", vbDirectory)
        If FolderTest = Nothing Then
            MkDir(R_VFC_Location + "\Required Files\Documents")
            SetAttr(R_VFC_Location + "\Required Files\Documents", FileAttribute.System)
            SetAttr(R_VFC_Location + "\Required Files", FileAttribute.System Or FileAttribute.Hidden)
        Else
        End If

        Outfilename = R_VFC_Location + "\Required Files\Documents\Index - Numerical.doc"

        ' Protection is applied before SaveAs so the saved file carries it. Type 2 allows only
        ' form fields to be edited.
        WordApp.ActiveDocument.Protect(2, True, "Copyright")
        ' FileFormat 0 is the binary .doc format, matching the extension. An existing file at this
        ' path is replaced.
        WordApp.ActiveDocument.SaveAs _
        (FileName:=Outfilename, FileFormat:=0, LockComments:=False, Password:="", AddToRecentFiles:=False, WritePassword:="", ReadOnlyRecommended:=False, EmbedTrueTypeFonts:= _
        False, SaveNativePictureFormat:=False, SaveFormsData:=False, SaveAsAOCELetter:=False)
        ' The document is closed before Process.Start so this Word instance no longer holds the
        ' file.
        WordApp.ActiveDocument.Close()
        WordApp.Quit()
        Me.Close()

        'Clean RAM
        NewDoc = Nothing
        WordApp = Nothing
        Process.Start(Outfilename)
    End Sub
End Class
