' Gives folder items in the FileView1 control the icon of the category they belong to, using one
' handler that runs each time the control adds an item. It works in two phases driven by two
' shared flags. While bolLoadingColorIcons is True, it records the IconIndex the control assigned
' to each item whose text is a category name, saving it in FileViewLargeIcon or FileViewIcon
' according to the current view style. Once bolLoadedColorIcons is True, it gives each recognised
' folder the recorded icon of the first category whose name appears in its path. The loading phase
' must run first, so that both icon arrays hold real values.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Public Class FilingCabinet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once for every item FileView1 adds, so its work is repeated for each entry of every
    ''' listing. When bolLoadingColorIcons is True it is tested first, so the recording phase wins
    ''' if both flags are set. Items that match neither phase keep the icon the control gave them.
    ''' </summary>
    Private Sub FileView1_AfterItemAdd(ByVal sender As System.Object, ByVal e As SkySoftware.FileViewControl.FileViewEventArgs) Handles FileView1.AfterItemAdd

        ' Declared As Object, so the loop below uses a late-bound counter and the array lookups
        ' are late-bound too, which Option Strict Off allows.
        Dim FolderIndex As Object

        ''For some strange reason, the file "VFC.ldb" has to be erased from the 
        ''Temp folder, otherwise, an error is returned (it is quite possible that the
        ''cause for this error is that the file is still in use). Deleting it seems to work fine though.

        If e.Item.DisplayName = "VFC.ldb" Then
            ' Nothing else is done for this item, so it is never recorded or recoloured.
            e.Item.Delete()
        Else

            ' Recording phase: nothing is changed on the item; only the icon index the control
            ' chose for it is copied into one of two arrays.
            If bolLoadingColorIcons = True Then

                'The displayname will change into (Index - FileName) once
                'The database files have been processed.
                'eg. 1 - Clients.doc

                Select Case FileView1.ViewStyle

                    ' Large icons are recorded in their own array, FileViewLargeIcon, and every
                    ' other non-Details style shares FileViewIcon. Both phases pick the array by
                    ' the view style, so icons recorded in one style are only reused in a style
                    ' that reads the same array.
                    Case SkySoftware.FileViewControl.ViewStyles.LargeIcon
                        ' The item text must equal a category name exactly. Slot n of the array
                        ' then gets that item's icon, so index n of CategoriesFull and index n of
                        ' the icon arrays always refer to the same category.
                        Select Case e.Item.Text
                            ' Select Case takes only the first matching Case. If two entries of
                            ' CategoriesFull hold the same text, for example two unused empty
                            ' slots, only the lower index is filled and the later slot keeps its
                            ' old value.
                            Case CategoriesFull(0).ToString
                                FileViewLargeIcon(0) = e.Item.IconIndex
                            Case CategoriesFull(1).ToString
                                FileViewLargeIcon(1) = e.Item.IconIndex
                            Case CategoriesFull(2).ToString
                                FileViewLargeIcon(2) = e.Item.IconIndex
                            Case CategoriesFull(3).ToString
                                FileViewLargeIcon(3) = e.Item.IconIndex
                            Case CategoriesFull(4).ToString
                                FileViewLargeIcon(4) = e.Item.IconIndex
                            Case CategoriesFull(5).ToString
                                FileViewLargeIcon(5) = e.Item.IconIndex
                            Case CategoriesFull(6).ToString
                                FileViewLargeIcon(6) = e.Item.IconIndex
                            Case CategoriesFull(7).ToString
                                FileViewLargeIcon(7) = e.Item.IconIndex
                            Case CategoriesFull(8).ToString
                                FileViewLargeIcon(8) = e.Item.IconIndex
                            Case CategoriesFull(9).ToString
                                FileViewLargeIcon(9) = e.Item.IconIndex
                            Case CategoriesFull(10).ToString
                                FileViewLargeIcon(10) = e.Item.IconIndex
                            Case CategoriesFull(11).ToString
                                FileViewLargeIcon(11) = e.Item.IconIndex
                            Case CategoriesFull(12).ToString
                                FileViewLargeIcon(12) = e.Item.IconIndex
                            Case CategoriesFull(13).ToString
                                FileViewLargeIcon(13) = e.Item.IconIndex
                            Case CategoriesFull(14).ToString
                                FileViewLargeIcon(14) = e.Item.IconIndex
                            Case CategoriesFull(15).ToString
                                FileViewLargeIcon(15) = e.Item.IconIndex
                            Case CategoriesFull(16).ToString
                                FileViewLargeIcon(16) = e.Item.IconIndex
                            Case CategoriesFull(17).ToString
                                FileViewLargeIcon(17) = e.Item.IconIndex
                            Case CategoriesFull(18).ToString
                                FileViewLargeIcon(18) = e.Item.IconIndex
                            Case CategoriesFull(19).ToString
                                FileViewLargeIcon(19) = e.Item.IconIndex
                            Case CategoriesFull(20).ToString
                                ' The last category slot is index 20, so CategoriesFull and both
                                ' icon arrays must have at least 21 elements, or these lines will
                                ' go out of bounds.
                                FileViewLargeIcon(20) = e.Item.IconIndex
                        End Select

                    ' Details view records nothing. The colouring phase also exits early for
                    ' Details, so that view always keeps the control's own icons.
                    Case SkySoftware.FileViewControl.ViewStyles.Details

                    ' Any style other than LargeIcon and Details falls here and fills
                    ' FileViewIcon, with the same index-for-index rule as the large-icon branch.
                    Case Else
                        Select Case e.Item.Text
                            Case CategoriesFull(0).ToString
                                FileViewIcon(0) = e.Item.IconIndex
                            Case CategoriesFull(1).ToString
                                FileViewIcon(1) = e.Item.IconIndex
                            Case CategoriesFull(2).ToString
                                FileViewIcon(2) = e.Item.IconIndex
                            Case CategoriesFull(3).ToString
                                FileViewIcon(3) = e.Item.IconIndex
                            Case CategoriesFull(4).ToString
                                FileViewIcon(4) = e.Item.IconIndex
                            Case CategoriesFull(5).ToString
                                FileViewIcon(5) = e.Item.IconIndex
                            Case CategoriesFull(6).ToString
                                FileViewIcon(6) = e.Item.IconIndex
                            Case CategoriesFull(7).ToString
                                FileViewIcon(7) = e.Item.IconIndex
                            Case CategoriesFull(8).ToString
                                FileViewIcon(8) = e.Item.IconIndex
                            Case CategoriesFull(9).ToString
                                FileViewIcon(9) = e.Item.IconIndex
                            Case CategoriesFull(10).ToString
                                FileViewIcon(10) = e.Item.IconIndex
                            Case CategoriesFull(11).ToString
                                FileViewIcon(11) = e.Item.IconIndex
                            Case CategoriesFull(12).ToString
                                FileViewIcon(12) = e.Item.IconIndex
                            Case CategoriesFull(13).ToString
                                FileViewIcon(13) = e.Item.IconIndex
                            Case CategoriesFull(14).ToString
                                FileViewIcon(14) = e.Item.IconIndex
                            Case CategoriesFull(15).ToString
                                FileViewIcon(15) = e.Item.IconIndex
                            Case CategoriesFull(16).ToString
                                FileViewIcon(16) = e.Item.IconIndex
                            Case CategoriesFull(17).ToString
                                FileViewIcon(17) = e.Item.IconIndex
                            Case CategoriesFull(18).ToString
                                FileViewIcon(18) = e.Item.IconIndex
                            Case CategoriesFull(19).ToString
                                FileViewIcon(19) = e.Item.IconIndex
                            ' As in the branch above, an item whose text matches no category
                            ' leaves both arrays untouched.
                            Case CategoriesFull(20).ToString
                                FileViewIcon(20) = e.Item.IconIndex
                        End Select
                End Select

            ElseIf bolLoadedColorIcons = True Then
                ' Colouring phase: only folders are considered, so files always keep the control's
                ' own icon.
                If e.Item.IsFolder = True Then
                    ' The upper bound is inclusive. With FileCount = 4, entries 0 through 4 of
                    ' FileIndex and FileName are checked, five in all.
                    For FolderIndex = 0 To FileCount Step 1
                        ' Cleared at the top of each pass. A pass that matches sets it and leaves
                        ' through Exit For, so no later pass can clear it again.
                        bol_KnownFolder = False
                        ' A folder is known when its text reads as "index - name" built from the
                        ' parallel arrays. For example, FileIndex(0) = 1 and FileName(0) = "
                        ' Clients.doc" give "1 - Clients.doc", which a folder shown as "  1 -
                        ' Clients.doc" matches. LTrim strips only leading spaces, so a trailing
                        ' space on either side still prevents a match.
                        If LTrim(e.Item.Text) = FileIndex(FolderIndex) & " - " & LTrim(FileName(FolderIndex)) Then
                            bol_KnownFolder = True
                            Exit For
                        End If
                    Next

                    ' Folders whose text fits no entry keep their default icon, and the rest of
                    ' the handler is skipped.
                    If bol_KnownFolder = True Then
                        ' The large-icon style reads FileViewLargeIcon, which the recording phase
                        ' filled in the same style.
                        If FileView1.ViewStyle = SkySoftware.FileViewControl.ViewStyles.LargeIcon Then

                            ' The empty-name guard matters because String.Contains("") returns
                            ' True for every path. Without it, the first unused slot would claim
                            ' every known folder. VB's <> also treats Nothing as equal to "", so a
                            ' slot holding Nothing is skipped as well.
                            If CategoriesFull(0) <> "" Then
                                ' This is a substring test on the whole path, parent folders
                                ' included, and the first index that matches wins. For example,
                                ' with CategoriesFull(2) = "Tax" and CategoriesFull(5) = "Tax
                                ' Returns", a path containing "\Tax Returns\" matches index 2
                                ' first, so that folder takes icon 2.
                                If e.Item.Path.Contains(CategoriesFull(0)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(0)
                                    ' Leaving at once keeps a later category whose name also
                                    ' appears in the path from overwriting the icon just set.
                                    Exit Sub
                                End If
                            End If
                            ' Each block below repeats the same test for the next index, in
                            ' ascending order, so a lower index always has priority over a higher
                            ' one.
                            If CategoriesFull(1) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(1)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(1)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(2) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(2)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(2)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(3) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(3)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(3)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(4) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(4)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(4)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(5) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(5)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(5)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(6) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(6)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(6)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(7) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(7)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(7)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(8) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(8)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(8)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(9) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(9)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(9)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(10) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(10)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(10)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(11) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(11)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(11)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(12) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(12)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(12)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(13) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(13)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(13)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(14) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(14)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(14)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(15) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(15)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(15)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(16) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(16)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(16)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(17) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(17)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(17)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(18) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(18)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(18)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(19) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(19)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(19)
                                    Exit Sub
                                End If
                            End If
                            ' This is the last category checked. A known folder whose path
                            ' contains no category name keeps the icon the control gave it.
                            If CategoriesFull(20) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(20)) = True Then
                                    e.Item.IconIndex = FileViewLargeIcon(20)
                                    Exit Sub
                                End If
                            End If
                        Else
                            ' Reached only when the style is not LargeIcon. Details leaves here,
                            ' matching the recording phase, which never filled an array for
                            ' Details.
                            If FileView1.ViewStyle = SkySoftware.FileViewControl.ViewStyles.Details Then Exit Sub
                            ' For every remaining style the same priority rules apply, but icons
                            ' come from FileViewIcon, which was filled while a non-large,
                            ' non-Details style was active.
                            If CategoriesFull(0) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(0)) = True Then
                                    e.Item.IconIndex = FileViewIcon(0)
                                    Exit Sub
                                End If
                            End If
                            ' As above, the lower index is tested first and ends the handler on a
                            ' match, so category order in CategoriesFull decides which icon a
                            ' folder gets when several names fit its path.
                            If CategoriesFull(1) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(1)) = True Then
                                    e.Item.IconIndex = FileViewIcon(1)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(2) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(2)) = True Then
                                    e.Item.IconIndex = FileViewIcon(2)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(3) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(3)) = True Then
                                    e.Item.IconIndex = FileViewIcon(3)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(4) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(4)) = True Then
                                    e.Item.IconIndex = FileViewIcon(4)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(5) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(5)) = True Then
                                    e.Item.IconIndex = FileViewIcon(5)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(6) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(6)) = True Then
                                    e.Item.IconIndex = FileViewIcon(6)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(7) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(7)) = True Then
                                    e.Item.IconIndex = FileViewIcon(7)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(8) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(8)) = True Then
                                    e.Item.IconIndex = FileViewIcon(8)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(9) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(9)) = True Then
                                    e.Item.IconIndex = FileViewIcon(9)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(10) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(10)) = True Then
                                    e.Item.IconIndex = FileViewIcon(10)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(11) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(11)) = True Then
                                    e.Item.IconIndex = FileViewIcon(11)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(12) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(12)) = True Then
                                    e.Item.IconIndex = FileViewIcon(12)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(13) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(13)) = True Then
                                    e.Item.IconIndex = FileViewIcon(13)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(14) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(14)) = True Then
                                    e.Item.IconIndex = FileViewIcon(14)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(15) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(15)) = True Then
                                    e.Item.IconIndex = FileViewIcon(15)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(16) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(16)) = True Then
                                    e.Item.IconIndex = FileViewIcon(16)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(17) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(17)) = True Then
                                    e.Item.IconIndex = FileViewIcon(17)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(18) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(18)) = True Then
                                    e.Item.IconIndex = FileViewIcon(18)
                                    Exit Sub
                                End If
                            End If
                            If CategoriesFull(19) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(19)) = True Then
                                    e.Item.IconIndex = FileViewIcon(19)
                                    Exit Sub
                                End If
                            End If
                            ' This is the final check for this style. When no category matches,
                            ' the handler ends and the folder's icon is left unchanged.
                            If CategoriesFull(20) <> "" Then
                                If e.Item.Path.Contains(CategoriesFull(20)) = True Then
                                    e.Item.IconIndex = FileViewIcon(20)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Class
