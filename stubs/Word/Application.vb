' Stands in for Word (a host program this machine lacks): the application, its documents and the
' selection, as the program drives them late-bound. It keeps the text typed, in order, and each
' table's cells row by row; SaveAs writes that as plain text. Layout, fonts and colours are
' accepted and not kept. It counts the instances running, as Word's processes would be, until
' each is told to quit.
Imports System.IO
Imports System.Runtime.InteropServices

<ComVisible(True), ProgId("Word.Application")>
Public Class Application
    Public ActiveDocument As Document
    Public Selection As Selection
    Public ActiveWindow As New Format

    Public Documents As Application = Me
    Public Shared Running As Integer

    Public Sub New()
        Running += 1
    End Sub

    Public Sub Quit()
        Running -= 1
    End Sub

    ' Documents.Add: a new empty document, with the selection at its start.
    Public Function Add() As Document
        ActiveDocument = New Document
        Selection = New Selection(ActiveDocument)
        Return ActiveDocument
    End Function
End Class

Public Class Document
    ' Typed text (strings) and tables, in the order they were made.
    Friend Parts As New List(Of Object)
    Public PageSetup, Shapes As New Format

    Public Sub Protect([Type] As Object, NoReset As Object, Password As Object)
    End Sub

    Public Sub SaveAs(FileName As String, FileFormat As Object, LockComments As Object, Password As Object, AddToRecentFiles As Object, WritePassword As Object,
                      ReadOnlyRecommended As Object, EmbedTrueTypeFonts As Object, SaveNativePictureFormat As Object, SaveFormsData As Object, SaveAsAOCELetter As Object)
        File.WriteAllText(FileName.Replace("\", "/"), String.Concat(Parts))
    End Sub

    Public Sub Close()
    End Sub
End Class

' Where the program types: the document's end, or a table cell (At counts cells row by row from 0).
Public Class Selection
    Friend Doc As Document, Table As Table, At As Integer
    Public Font, ParagraphFormat, Rows, Cells, Columns, ShapeRange As New Format
    Public Range As Selection = Me, Tables As New Tables(Me)

    Friend Sub New(Doc As Document)
        Me.Doc = Doc
    End Sub

    Public Sub TypeText(Text As String)
        If Table Is Nothing Then Doc.Parts.Add(Text) Else Table.Text(At) &= Text
    End Sub

    Public Sub TypeParagraph()
        TypeText(vbCrLf)
    End Sub

    Public Sub InsertBreak([Type] As Object)
        TypeParagraph()
    End Sub

    Public Sub WholeStory()
    End Sub

    ' Unit 6 is the whole document: the selection leaves the table and typing goes on at the end.
    Public Sub HomeKey(Unit As Integer, Optional Extend As Object = Nothing)
        If Unit = 6 Then Table = Nothing
    End Sub

    Public Sub EndKey(Unit As Integer, Optional Extend As Object = Nothing)
        If Unit = 6 Then Table = Nothing
    End Sub

    ' In a table a move steps from cell to cell; an extending move (Extend 1) stays put.
    Public Sub MoveRight(Unit As Object, Optional Count As Integer = 1, Optional Extend As Integer = 0)
        If Extend = 0 Then At += Count
    End Sub

    Public Sub MoveLeft(Unit As Object, Optional Count As Integer = 1, Optional Extend As Integer = 0)
        If Extend = 0 Then At -= Count
    End Sub
End Class

Public Class Tables
    Private Sel As Selection

    Friend Sub New(Sel As Selection)
        Me.Sel = Sel
    End Sub

    ' The new table goes at the document's end on a line of its own, and the selection into it.
    Public Function Add(Range As Object, NumRows As Integer, NumColumns As Integer, DefaultTableBehavior As Object, AutoFitBehavior As Object) As Table
        Dim T As New Table(Sel, NumRows, NumColumns)
        Sel.Doc.Parts.Add(vbCrLf)
        Sel.Doc.Parts.Add(T)
        T.Select()
        Return T
    End Function

    ' The table the selection is in.
    Public Function Item(Index As Integer) As Table
        Return Sel.Table
    End Function
End Class

Public Class Table
    Private Sel As Selection, Columns As Integer
    Friend Text() As String
    Public TopPadding, BottomPadding, LeftPadding, RightPadding, Spacing, AllowPageBreaks, AllowAutoFit As Object
    Public Rows, Borders As New Format

    Friend Sub New(Sel As Selection, NumRows As Integer, NumColumns As Integer)
        Me.Sel = Sel
        Columns = NumColumns
        ReDim Text(NumRows * NumColumns - 1)
    End Sub

    Public Function Cell(Row As Integer, Column As Integer) As Cell
        Return New Cell(Me, (Row - 1) * Columns + Column - 1)
    End Function

    Public Sub [Select]()
        Cell(1, 1).Select()
    End Sub

    Friend Sub Place(At As Integer)
        Sel.Table = Me
        Sel.At = At
    End Sub

    ' One line per row, cells split by tabs; a paragraph within a cell becomes a space.
    Public Overrides Function ToString() As String
        Dim S As String = ""
        For I As Integer = 0 To Text.Length - 1
            S &= Replace(Text(I), vbCrLf, " ") & If((I + 1) Mod Columns = 0, vbCrLf, vbTab)
        Next
        Return S
    End Function
End Class

Public Class Cell
    Private Table As Table, At As Integer

    Friend Sub New(Table As Table, At As Integer)
        Me.Table = Table
        Me.At = At
    End Sub

    Public Sub [Select]()
        Table.Place(At)
    End Sub
End Class
