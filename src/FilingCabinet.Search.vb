' Searches the cabinet's entries and also holds three functions that each map one character to a
' digit. SearchDB tests the search box text against every entry's index and full text and fills
' List_Results with the matches. When the box is empty, SearchDB also puts the folder view, labels
' and images back to their starting state. The three The_Relocator functions each read from their
' own fixed table and return a digit from 1 to 8 as text.
Imports SkySoftware.FolderViewControl
Imports System.Drawing


Partial Public Class FilingCabinet
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Controls"
#End Region

#Region "Functions"
#Region "Prinedex Index Sorter"
    ''' <summary>
    ''' Looks up one character, ignoring case, and returns its digit as a string, because the
    ''' integer is converted when it is stored in the String local. The starting 9 is always
    ''' replaced, since Case Else catches everything else with 5, including an empty string and any
    ''' input longer than one character. Example: "B" is lowered to "b" and returns "3".
    ''' </summary>
    Private Function The_Relocator3(ByVal XX As String) As String
        Dim MovableFileIndex As String = 9
        Select Case LCase(XX)
            Case " "
                MovableFileIndex = 5
            Case "a"
                MovableFileIndex = 5
            Case "b"
                MovableFileIndex = 3
            Case "c"
                MovableFileIndex = 1
            Case "d"
                MovableFileIndex = 7
            Case "e"
                MovableFileIndex = 2
            Case "f"
                MovableFileIndex = 4
            Case "g"
                MovableFileIndex = 6
            Case "h"
                MovableFileIndex = 8

            Case "i"
                MovableFileIndex = 1
            Case "j"
                MovableFileIndex = 3
            Case "k"
                MovableFileIndex = 5
            Case "l"
                MovableFileIndex = 7
            Case "m"
                MovableFileIndex = 8
            Case "n"
                MovableFileIndex = 6
            Case "o"
                MovableFileIndex = 4
            Case "p"
                MovableFileIndex = 2
            Case "q"
                MovableFileIndex = 7
            Case "r"
                MovableFileIndex = 1
            Case "s"
                MovableFileIndex = 3
            Case "t"
                MovableFileIndex = 5
            Case "u"
                MovableFileIndex = 7
            Case "v"
                MovableFileIndex = 6
            Case "w"
                MovableFileIndex = 4
            Case "x"
                MovableFileIndex = 5
            Case "y"
                MovableFileIndex = 2
            Case "z"
                MovableFileIndex = 1

            Case Else
                MovableFileIndex = 5
        End Select
        Return (MovableFileIndex)
    End Function
#End Region
#Region "Prinedex Index Sorter"
    ''' <summary>
    ''' Works like The_Relocator3 but with its own table, and unmatched input gives 1, the same
    ''' digit as a space. Example: "Z" returns "8".
    ''' </summary>
    Private Function The_Relocator4(ByVal XX As String) As String
        Dim MovableFileIndex As String = 9
        Select Case LCase(XX)
            Case " "
                MovableFileIndex = 1
            Case "a"
                MovableFileIndex = 7
            Case "b"
                MovableFileIndex = 7
            Case "c"
                MovableFileIndex = 7
            Case "d"
                MovableFileIndex = 3

            Case "e"
                MovableFileIndex = 3
            Case "f"
                MovableFileIndex = 2
            Case "g"
                MovableFileIndex = 3
            Case "h"
                MovableFileIndex = 4
            Case "i"
                MovableFileIndex = 1
            Case "j"
                MovableFileIndex = 5
            Case "k"
                MovableFileIndex = 6
            Case "l"
                MovableFileIndex = 7
            Case "m"
                MovableFileIndex = 8
            Case "n"
                MovableFileIndex = 5
            Case "o"
                MovableFileIndex = 1
            Case "p"
                MovableFileIndex = 2
            Case "q"
                MovableFileIndex = 7
            Case "r"
                MovableFileIndex = 3
            Case "s"
                MovableFileIndex = 5
            Case "t"
                MovableFileIndex = 8
            Case "u"
                MovableFileIndex = 1
            Case "v"
                MovableFileIndex = 7
            Case "w"
                MovableFileIndex = 2
            Case "x"
                MovableFileIndex = 4
            Case "y"
                MovableFileIndex = 6
            Case "z"
                MovableFileIndex = 8
            Case Else
                MovableFileIndex = 1
        End Select
        Return (MovableFileIndex)
    End Function
#End Region
#Region "Prinedex Index Sorter"
    ''' <summary>
    ''' Works like the other lookups with its own table, and unmatched input gives 6, the same digit
    ''' as a space. Example: "D" returns "1".
    ''' </summary>
    Private Function The_Relocator5(ByVal XX As String) As String
        Dim MovableFileIndex As String = 9
        Select Case LCase(XX)
            Case " "
                MovableFileIndex = 6
            Case "a"
                MovableFileIndex = 4
            Case "b"
                MovableFileIndex = 3
            Case "c"
                MovableFileIndex = 2
            Case "d"
                MovableFileIndex = 1
            Case "e"
                MovableFileIndex = 7
            Case "f"
                MovableFileIndex = 8
            Case "g"
                MovableFileIndex = 7
            Case "h"
                MovableFileIndex = 6
            Case "i"
                MovableFileIndex = 5
            Case "j"
                MovableFileIndex = 4
            Case "k"
                MovableFileIndex = 3
            Case "l"
                MovableFileIndex = 2
            Case "m"
                MovableFileIndex = 1
            Case "n"
                MovableFileIndex = 7
            Case "o"
                MovableFileIndex = 8
            Case "p"
                MovableFileIndex = 7
            Case "q"
                MovableFileIndex = 6
            Case "r"
                MovableFileIndex = 5
            Case "s"
                MovableFileIndex = 4
            Case "t"
                MovableFileIndex = 3
            Case "u"
                MovableFileIndex = 2
            Case "v"
                MovableFileIndex = 1
            Case "w"
                MovableFileIndex = 7
            Case "x"
                MovableFileIndex = 8
            Case "y"
                MovableFileIndex = 7
            Case "z"
                MovableFileIndex = 6
            Case Else
                MovableFileIndex = 6
        End Select
        Return (MovableFileIndex)
    End Function
#End Region
#End Region

#Region "Subroutines"
#Region "Search Database"


    Public Sub SearchDB()
        ' These locals are Object, so the loop counter, the Like result and the True comparison
        ' all rely on late binding.
        Dim xCount As Object
        Dim result As Object
        Dim search_pattern As Object
        Dim entry_text As Object
        With List_Results
            .Items.Clear()
            .BeginUpdate()
            ' FileIndex and FileFullText are read as parallel arrays from position 0 to FileCount
            ' - 1. If FileCount is 0, the loop body never runs and the list stays empty.
            For xCount = 0 To (FileCount - 1)
                ' The wildcards at both ends make this a substring match, and lowercasing both
                ' sides makes it ignore case. Any ?, # or [ typed in the box keeps its Like
                ' meaning, so "a?c" matches "abc". An empty box gives "**", which matches every
                ' entry.
                search_pattern = "*" & LCase(tbx_Search.Text) & "*"
                ' The " - " separator lets a query span the index and the text. Example: index
                ' "12" with text "Tax" becomes " 12 - tax", which the query "2 - t" matches. The
                ' leading space lets a query that starts with a space match the beginning of the
                ' index.
                entry_text = " " & LCase(Me.FileIndex(xCount)) & " - " & LCase(Me.FileFullText(xCount))
                result = entry_text Like search_pattern
                If result = True Then
                    ' Shows the entry in its original case, with leading spaces removed from the
                    ' text part.
                    List_Results.Items.Add(Me.FileIndex(xCount) & " - " & LTrim(Me.FileFullText(xCount)))
                End If
            Next
            .EndUpdate()
        End With
        ' A single hit is selected automatically. With an empty box this still happens before the
        ' reset below runs.
        If Me.List_Results.Items.Count = 1 Then
            Me.List_Results.SetSelected(0, True)
        End If
        ' An empty box means no search, so editing and deleting are disabled and the details area
        ' is cleared.
        If Me.tbx_Search.Text = "" Then
            btn_Edit.Enabled = False
            btn_delete_folder.Enabled = False
            ' The flag stays True while the root folder and display are reset and is cleared only
            ' once the reset is finished.
            BypassFolderSelect = True
            Me.FolderView1.RootFolder = R_VFC_Location
            lbl_Name.Text = ""
            lbl_Index.Text = ""
            lbl_IndexRange.Text = ""
            lbl_Category.Text = ""
            lbl_Keywords.Text = ""
            picture_fix.Visible = True
            FileFinder_Background.BackgroundImage = Global.Virtual_Filing_Cabinet.My.Resources.Resources.SD_back
            FileFinder_Image.Image = FileFinder_Background.BackgroundImage
            lbl_Drawer.Visible = False

            BypassFolderSelect = False
        End If
    End Sub
#End Region
#End Region

End Class
