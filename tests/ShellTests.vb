Imports System.IO
Imports SkySoftware.FileViewControl

' Jobs 5 and 10: browsing the cabinet in the folder tree, file pane and folder combo, and working
' with documents in the file pane; and the tray icon's balloon (job 19).
<Collection("UI")>
Public Class ShellTests
    <Fact>
    Public Sub BrowsingShowsADrawerAndAFileFolderAndTheViewsFollow()
        Cabinet()
        Dim window = MainWindow()
        Dim tree = Field(window, "FolderView1"), pane = Field(window, "FileView1"), combo = Field(window, "ShComboBox1")
        Run(Sub()
                ' Tree paths join RootFolder and folder names with backslashes. Pump runs inside
                ' the same Run before any check reads the window.
                tree.SelectNode(tree.RootFolder & "\100-199 Accounts", Nothing, False)
                Pump()
            End Sub)
        ' The drawer "100-199 Accounts" shows lbl_Drawer with its folder name and keeps
        ' picture_fix hidden, while the pane and combo follow to the same folder.
        Assert.True(window.lbl_Drawer.Visible)
        Assert.Equal("100-199 Accounts", window.lbl_Drawer.Text)
        Assert.False(window.picture_fix.Visible)
        Assert.EndsWith("100-199 Accounts", pane.CurrentFolder)
        Assert.Equal("100-199 Accounts", combo.Text)

        Run(Sub()
                tree.SelectNode(tree.RootFolder & "\100-199 Accounts\101 - Bank Statements", Nothing, False)
                Pump()
            End Sub)
        ' The file folder "101 - Bank Statements" hides lbl_Drawer and is split into index 101 and
        ' name Bank Statements. The category is Accounts, taken from the drawer "100-199
        ' Accounts".
        Assert.False(window.lbl_Drawer.Visible)
        Assert.Equal("Bank Statements", window.lbl_Name.Text)
        Assert.Equal("101", window.lbl_Index.Text)
        Assert.Equal("Accounts", window.lbl_Category.Text)
        Assert.False(window.picture_fix.Visible)
        ' StartsWith is used because the List_Results entry may carry more text after the folder
        ' name.
        Assert.StartsWith("101 - Bank Statements", Field(window, "List_Results").SelectedItem)
        Assert.EndsWith("101 - Bank Statements", pane.CurrentFolder)
        Assert.Equal("101 - Bank Statements", combo.Text)

        ' Choosing the cabinet in the combo takes the file pane and the tree back to it.
        Run(Sub()
                ' Setting SelectedIndex from code does not raise a ComboBox's
                ' SelectionChangeCommitted, so the protected OnSelectionChangeCommitted is invoked
                ' by reflection, as a user's choice would raise it. Index 0 is the cabinet root,
                ' as the checks after it show.
                combo.SelectedIndex = 0
                combo.GetType().GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(combo, {EventArgs.Empty})
                Pump()
            End Sub)
        Assert.Equal(tree.RootFolder, pane.CurrentFolder)
        Assert.Equal(tree.RootFolder, tree.SelectedNode.Path)
        ' Back at the root, the file details are empty and picture_fix shows again.
        Assert.Equal("", window.lbl_Name.Text)
        Assert.True(window.picture_fix.Visible)
    End Sub

    <Fact>
    Public Sub DocumentsAreCopiedPastedDeletedRenamedAndFoldersMadeInAFileFolder()
        Dim folder = Cabinet() & "/100-199 Accounts/101 - Bank Statements"
        ' The one-byte document is written before the main window starts, so the pane lists it
        ' when the file folder is opened.
        File.WriteAllText(folder & "/Letter.doc", "x")
        Dim window = MainWindow()
        Dim tree = Field(window, "FolderView1"), pane As FileView = Field(window, "FileView1")
        Run(Sub()
                tree.SelectNode(tree.RootFolder & "\100-199 Accounts\101 - Bank Statements", Nothing, False)
                Choose(pane, "Letter.doc")
                ' PerformClick does nothing on a disabled button, so each button is asserted
                ' enabled before it is clicked. Otherwise a silent no-op would only surface later
                ' as a missing file.
                Assert.True(window.btn_Copy.Enabled)
                window.btn_Copy.PerformClick()
                Assert.True(window.btn_Paste.Enabled)
                window.btn_Paste.PerformClick()
            End Sub)
        ' Pasting into the folder the document came from gives the name "Copy of Letter.doc".
        Assert.True(File.Exists(folder & "/Copy of Letter.doc"))
        Run(Sub()
                Choose(pane, "Copy of Letter.doc")
                Assert.True(window.btn_Delete.Enabled)
                window.btn_Delete.PerformClick()
            End Sub)
        Assert.False(File.Exists(folder & "/Copy of Letter.doc"))
        Assert.True(File.Exists(folder & "/Letter.doc"))
        ' btn_NewList is enabled while a file folder is open.
        Assert.True(window.btn_NewList.Enabled)
        Run(Sub()
                ' The two items make "New Folder" and a folder named after the current year.
                window.ToolStripMenuItem2.PerformClick()
                window.AnnualFolderToolStripMenuItem1.PerformClick()
            End Sub)
        Assert.True(Directory.Exists(folder & "/New Folder"))
        Assert.True(Directory.Exists(folder & "/" & DateTime.Now.Year))
        ' Renamed in place in the large-icon view of a first start; a name already used there is refused.
        Run(Sub()
                ' The first rename frees "Letter.doc" and makes "Agenda.doc". The second rename
                ' aims at "Text Documents.txt", which is already there, and is the single recorded
                ' message checked below.
                Rename(pane, "Letter.doc", "Agenda.doc")
                Rename(pane, "Agenda.doc", "Text Documents.txt")
            End Sub)
        Assert.True(File.Exists(folder & "/Agenda.doc") AndAlso File.Exists(folder & "/Text Documents.txt"))
        Assert.StartsWith("Shell command: rename: ", Seen.Single())
    End Sub

    <Fact>
    Public Sub AKnownFileFolderCannotBeDeletedCutOrRenamed()
        Dim folder = Cabinet() & "/100-199 Accounts/101 - Bank Statements"
        Dim window = MainWindow()
        Dim tree = Field(window, "FolderView1"), pane As FileView = Field(window, "FileView1")
        ' What the program answers the file pane before an in-place rename and a context menu.
        Dim renameRefused As Boolean, menu As ShellMenu = Nothing
        ' The handlers record what the program answers: CancelEdit set to True means it refused
        ' the edit, and the ShellMenu is kept to inspect after it is closed.
        AddHandler pane.BeforeLabelEdit, Sub(s, e) renameRefused = e.CancelEdit
        AddHandler pane.PopupContextMenu, Sub(s, e) menu = e.ShellMenu
        Run(Sub()
                tree.SelectNode(tree.RootFolder & "\100-199 Accounts", Nothing, False)
                Dim item = Choose(pane, "101 - Bank Statements")
                Assert.False(window.btn_Delete.Enabled)
                Assert.False(window.btn_Cut.Enabled)
                ' The shell delete is run on the selection directly, past the disabled buttons, so
                ' the folder surviving shows the program blocks it too.
                pane.ExecuteCmdForAllSelected(ShellCommands.ShellCmd_Delete)
                ' BeginEdit raises BeforeLabelEdit, whose answer renameRefused captures.
                item.BeginEdit()
                Dim spot = item.Bounds.Location + New Drawing.Size(5, 5)
                ' A right-button release 5 pixels inside the item, sent through FileView's
                ' protected OnMouseUp, raises PopupContextMenu. The menu is closed at once so Run
                ' can return, and its items are checked afterwards.
                GetType(FileView).GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pane, {New MouseEventArgs(MouseButtons.Right, 1, spot.X, spot.Y, 0)})
                menu.Close()
            End Sub)
        Assert.True(Directory.Exists(folder))
        Assert.True(renameRefused)
        Assert.False(menu.FindItem("delete").Enabled)
        Assert.False(menu.FindItem("cut").Enabled)
        Assert.False(menu.FindItem("rename").Enabled)
    End Sub

    <Fact>
    Public Sub ClickingASelectedDrawerOrFileFolderKeepsItsNameAndTheProgramRunning()
        Dim folder = Cabinet() & "/100-199 Accounts"
        Dim window = MainWindow()
        Dim tree = Field(window, "FolderView1"), pane As FileView = Field(window, "FileView1"), menu As ShellMenu = Nothing
        AddHandler pane.PopupContextMenu, Sub(s, e) menu = e.ShellMenu
        Run(Sub()
                ' A right click and then a left click land on a drawer. Then a file folder is
                ' chosen and clicked again while selected, which is how Rename starts an edit.
                ' Reaching the check with the folder's name unchanged shows neither click renamed
                ' it or stopped the program.
                Click(pane, "100-199 Accounts", MouseButtons.Right)
                menu.Close()
                Click(pane, "100-199 Accounts")
                tree.SelectNode(tree.RootFolder & "\100-199 Accounts", Nothing, False)
                Choose(pane, "101 - Bank Statements")
                Click(pane, "101 - Bank Statements")
            End Sub)
        Assert.True(Directory.Exists(folder & "/101 - Bank Statements"))
    End Sub

    <Fact>
    Public Sub TheTrayBalloonShowsOnceTheWindowIsUpNamesTheEditionAndItsClickReachesTheProgram()
        Cabinet()
        Dim before As List(Of Form) = Nothing, duringStart As List(Of Form) = Nothing, clicked As Boolean, balloon As Form = Nothing
        ' Balloons already open before the start are left out of every later count.
        Run(Sub() before = Balloons())
        ' None shows while the start's Upgrade dialog is open.
        Dim window = MainWindow(CType(Sub(d As Form)
                                          ' Read while the Upgrade dialog of the start is still
                                          ' open, so any balloon found here appeared too early.
                                          duringStart = Balloons().Except(before).ToList()
                                          d.Close()
                                      End Sub, Action(Of Form)))
        AddHandler window.ShellNotifyIcon1.BalloonUserClick, Sub() clicked = True
        Run(Sub()
                ' Single requires exactly one new balloon once the window is up.
                balloon = Balloons().Except(before).Single()
                ' The protected OnMouseDown of Control is invoked by reflection so the press
                ' reaches the balloon as a user's click would.
                GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(balloon, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
            End Sub)
        Assert.Empty(duringStart)
        Assert.EndsWith("TRIAL VERSION", balloon.Text)
        Assert.True(clicked)
    End Sub

    Private Function Balloons() As List(Of Form)
        ' Balloon forms are found by type name alone among the open forms.
        Return Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "BalloonWindow").ToList()
    End Function

    Private Const Flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    ' Clicks the item as a mouse does on Mono's item area: the pointer is on it, and the release is
    ' queued while the press is handled.
    Private Sub Click(pane As FileView, name As String, Optional button As MouseButtons = MouseButtons.Left)
        ' Mono's ListView draws and handles items in a private child control held in item_control,
        ' so clicks are sent to it rather than to the pane.
        Dim area As Control = GetType(ListView).GetField("item_control", Flags).GetValue(pane)
        ' The point 5 pixels right of and below the item's top-left corner is inside the item, and
        ' the pointer is moved there in screen coordinates.
        Dim spot = pane.Items.Cast(Of ListViewItem).First(Function(i) i.Text = name).Bounds.Location + New Drawing.Size(5, 5)
        Cursor.Position = area.PointToScreen(spot)
        Dim e As New MouseEventArgs(button, 1, spot.X, spot.Y, 0)
        ' The release is queued before the press is delivered, so it runs only once messages are
        ' processed during or after the press. The press is therefore always handled first.
        area.BeginInvoke(New MethodInvoker(Sub() GetType(Control).GetMethod("OnMouseUp", Flags).Invoke(area, {e})))
        GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(area, {e})
        Pump()
    End Sub

    ' Renames as a user does: a click on the selected item, the name typed, then Enter.
    Private Sub Rename(pane As FileView, name As String, typed As String)
        ' Choose selects the item first, so the click lands on an already selected item. SendWait
        ' types the new name and Enter into whatever has focus, and Pump lets the rename finish.
        Choose(pane, name)
        Click(pane, name)
        SendKeys.SendWait(typed & "{ENTER}")
        Pump()
    End Sub

    ' Clicks the item of that name in the file pane, as the only one selected.
    Private Function Choose(pane As FileView, name As String) As ListViewItem
        ' Selection is cleared first so the named item is the only one selected. First throws if
        ' the pane does not list that name.
        pane.Focus()
        pane.SelectedItems.Clear()
        Dim item = pane.Items.Cast(Of ListViewItem).First(Function(i) i.Text = name)
        item.Selected = True
        Pump()
        Return item
    End Function
End Class
