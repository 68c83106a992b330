Imports System.IO
Imports SkySoftware.FileViewControl

' Jobs 5 and 10: browsing the cabinet in the folder tree, file pane and folder combo, and working
' with documents in the file pane.
<Collection("UI")>
Public Class ShellTests
    <Fact>
    Public Sub BrowsingShowsADrawerAndAFileFolderAndTheViewsFollow()
        Cabinet()
        Dim window = MainWindow()
        Dim tree = Field(window, "FolderView1"), pane = Field(window, "FileView1"), combo = Field(window, "ShComboBox1")
        Run(Sub()
                tree.SelectNode(tree.RootFolder & "\100-199 Accounts", Nothing, False)
                Pump()
            End Sub)
        Assert.True(window.lbl_Drawer.Visible)
        Assert.Equal("100-199 Accounts", window.lbl_Drawer.Text)
        Assert.False(window.picture_fix.Visible)
        Assert.EndsWith("100-199 Accounts", pane.CurrentFolder)
        Assert.Equal("100-199 Accounts", combo.Text)

        Run(Sub()
                tree.SelectNode(tree.RootFolder & "\100-199 Accounts\101 - Bank Statements", Nothing, False)
                Pump()
            End Sub)
        Assert.False(window.lbl_Drawer.Visible)
        Assert.Equal("Bank Statements", window.lbl_Name.Text)
        Assert.Equal("101", window.lbl_Index.Text)
        Assert.Equal("Accounts", window.lbl_Category.Text)
        Assert.False(window.picture_fix.Visible)
        Assert.StartsWith("101 - Bank Statements", Field(window, "List_Results").SelectedItem)
        Assert.EndsWith("101 - Bank Statements", pane.CurrentFolder)
        Assert.Equal("101 - Bank Statements", combo.Text)

        ' Choosing the cabinet in the combo takes the file pane and the tree back to it.
        Run(Sub()
                combo.SelectedIndex = 0
                combo.GetType().GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(combo, {EventArgs.Empty})
                Pump()
            End Sub)
        Assert.Equal(tree.RootFolder, pane.CurrentFolder)
        Assert.Equal(tree.RootFolder, tree.SelectedNode.Path)
        Assert.Equal("", window.lbl_Name.Text)
        Assert.True(window.picture_fix.Visible)
    End Sub

    <Fact>
    Public Sub DocumentsAreCopiedPastedDeletedAndFoldersMadeInAFileFolder()
        Dim folder = Cabinet() & "/100-199 Accounts/101 - Bank Statements"
        File.WriteAllText(folder & "/Letter.doc", "x")
        Dim window = MainWindow()
        Dim tree = Field(window, "FolderView1"), pane As FileView = Field(window, "FileView1")
        Run(Sub()
                tree.SelectNode(tree.RootFolder & "\100-199 Accounts\101 - Bank Statements", Nothing, False)
                Choose(pane, "Letter.doc")
                Assert.True(window.btn_Copy.Enabled)
                window.btn_Copy.PerformClick()
                Assert.True(window.btn_Paste.Enabled)
                window.btn_Paste.PerformClick()
            End Sub)
        Assert.True(File.Exists(folder & "/Copy of Letter.doc"))
        Run(Sub()
                Choose(pane, "Copy of Letter.doc")
                Assert.True(window.btn_Delete.Enabled)
                window.btn_Delete.PerformClick()
            End Sub)
        Assert.False(File.Exists(folder & "/Copy of Letter.doc"))
        Assert.True(File.Exists(folder & "/Letter.doc"))
        Assert.True(window.btn_NewList.Enabled)
        Run(Sub()
                window.ToolStripMenuItem2.PerformClick()
                window.AnnualFolderToolStripMenuItem1.PerformClick()
            End Sub)
        Assert.True(Directory.Exists(folder & "/New Folder"))
        Assert.True(Directory.Exists(folder & "/" & DateTime.Now.Year))
    End Sub

    <Fact>
    Public Sub AKnownFileFolderCannotBeDeletedCutOrRenamed()
        Dim folder = Cabinet() & "/100-199 Accounts/101 - Bank Statements"
        Dim window = MainWindow()
        Dim tree = Field(window, "FolderView1"), pane As FileView = Field(window, "FileView1")
        ' What the program answers the file pane before an in-place rename and a context menu.
        Dim renameRefused As Boolean, menu As ShellMenu = Nothing
        AddHandler pane.BeforeLabelEdit, Sub(s, e) renameRefused = e.CancelEdit
        AddHandler pane.PopupContextMenu, Sub(s, e) menu = e.ShellMenu
        Run(Sub()
                tree.SelectNode(tree.RootFolder & "\100-199 Accounts", Nothing, False)
                Dim item = Choose(pane, "101 - Bank Statements")
                Assert.False(window.btn_Delete.Enabled)
                Assert.False(window.btn_Cut.Enabled)
                pane.ExecuteCmdForAllSelected(ShellCommands.ShellCmd_Delete)
                item.BeginEdit()
                Dim spot = item.Bounds.Location + New Drawing.Size(5, 5)
                GetType(FileView).GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pane, {New MouseEventArgs(MouseButtons.Right, 1, spot.X, spot.Y, 0)})
                menu.Close()
            End Sub)
        Assert.True(Directory.Exists(folder))
        Assert.True(renameRefused)
        Assert.False(menu.FindItem("delete").Enabled)
        Assert.False(menu.FindItem("cut").Enabled)
        Assert.False(menu.FindItem("rename").Enabled)
    End Sub

    ' Clicks the item of that name in the file pane, as the only one selected.
    Private Function Choose(pane As FileView, name As String) As ListViewItem
        pane.Focus()
        pane.SelectedItems.Clear()
        Dim item = pane.Items.Cast(Of ListViewItem).First(Function(i) i.Text = name)
        item.Selected = True
        Pump()
        Return item
    End Function
End Class
