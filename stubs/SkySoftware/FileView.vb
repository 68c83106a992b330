' Stands in for the SkySoftware shell controls: the file pane (FileView), a ListView of the files
' and folders of CurrentFolder with a small shell menu. Written from the program's calls.

Namespace SkySoftware.FileViewControl

    Public Enum ShellCommands
        ShellCmd_Cut
        ShellCmd_Copy
        ShellCmd_Paste
        ShellCmd_Delete
        ShellCmd_Print
    End Enum

    ' Numbered as the ListView's View values.
    Public Enum ViewStyles
        LargeIcon
        Details
        SmallIcon
        List
        Tile
    End Enum

    Public Class FileViewEventArgs
        Inherits EventArgs
        Public Item As FileViewItem
    End Class

    Public Class BackgroundClickedEventArgs
        Inherits EventArgs
    End Class

    Public Class ItemLabelEditEventArgs
        Inherits EventArgs
        Public CancelEdit As Boolean
    End Class

    Public Class BeforeShellCommandExecuteEventArgs
        Inherits CancelEventArgs
        Public CommandStr As String
    End Class

    Public Class PopupContextMenuEventArgs
        Inherits EventArgs
        Public ShellMenu As ShellMenu
    End Class

    ' Each item is named by its verb.
    Public Class ShellMenuItem
        Inherits ToolStripMenuItem
        Friend Sub New(ByVal text As String, ByVal verb As String, ByVal act As Action)
            MyBase.New(text, Nothing, Sub(s, e) act())
            Name = verb
        End Sub
    End Class

    Public Class ShellMenu
        Inherits ContextMenuStrip
        Public Function FindItem(ByVal verb As String) As ShellMenuItem
            Return CType(Items(verb), ShellMenuItem)
        End Function
        Friend Sub Add(ByVal text As String, ByVal verb As String, ByVal act As Action)
            Items.Add(New ShellMenuItem(text, verb, act))
        End Sub
    End Class

    Public Class FileViewItem
        Inherits ListViewItem
        Public ReadOnly Path As String

        Public Sub New(ByVal p As String)
            MyBase.New(LeafName(p))
            Path = p
            SubItems.Add(If(IsFolder(), "", (New FileInfo(p).Length + 1023) \ 1024 & " KB"))
            SubItems.Add(File.GetLastWriteTime(p).ToString())
        End Sub

        Public ReadOnly Property DisplayName As String
            Get
                Return Text
            End Get
        End Property

        Public Property IconIndex As Integer
            Get
                Return ImageIndex
            End Get
            Set(ByVal value As Integer)
                ImageIndex = value
            End Set
        End Property

        Public Function IsFolder() As Boolean
            Return Directory.Exists(Path)
        End Function

        Public Sub Delete()
            If IsFolder() Then Directory.Delete(Path, True) Else File.Delete(Path)
            Remove()
        End Sub
    End Class

    Public Class FileView
        Inherits ListView
        Private folder As String = ""
        ' The folder tree that follows this pane (set by FolderView.FileView).
        Friend Tree As FolderViewControl.FolderView

        Public Property ShowHiddenItems As Boolean
        Public Property ShowSpecialFolders As Boolean

        Public Event BeforeFill As EventHandler
        Public Event AfterFill As EventHandler
        Public Event AfterItemAdd As EventHandler(Of FileViewEventArgs)
        Public Event AfterSelectionChange As EventHandler(Of FileViewEventArgs)
        Public Event BackgroundRightClick As EventHandler(Of BackgroundClickedEventArgs)
        Public Shadows Event BeforeLabelEdit As EventHandler(Of ItemLabelEditEventArgs)
        Public Event BeforeShellCommandExecute As EventHandler(Of BeforeShellCommandExecuteEventArgs)
        Public Event PopupContextMenu As EventHandler(Of PopupContextMenuEventArgs)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
            LabelEdit = True
            HideSelection = False
            Columns.Add("Name", 250)
            Columns.Add("Size", 80)
            Columns.Add("Modified", 140)
        End Sub

        ' Setting it refills the pane.
        Public Property CurrentFolder As String
            Get
                Return folder
            End Get
            Set(ByVal value As String)
                folder = Norm(value)
                Fill()
            End Set
        End Property

        Public ReadOnly Property CurrentFolderDisplayName As String
            Get
                Return LeafName(folder)
            End Get
        End Property

        Public Property ViewStyle As ViewStyles
            Get
                Return CType(View, ViewStyles)
            End Get
            Set(ByVal value As ViewStyles)
                View = CType(value, View)
            End Set
        End Property

        Public ReadOnly Property SelectedCount As Integer
            Get
                Return SelectedItems.Count
            End Get
        End Property

        Public Sub RefreshView()
            Fill()
        End Sub

        Public Sub GoUp()
            CurrentFolder = folder.Substring(0, folder.Length - LeafName(folder).Length)
        End Sub

        Public Sub CreateNewFolder(ByVal edit As Boolean)
            Dim p As String = NewName("New Folder", "")
            Directory.CreateDirectory(p)
            Made(p, edit)
        End Sub

        Public Sub CreateNewFolderFromName(ByVal name As String)
            Dim p As String = Join(folder, name)
            Directory.CreateDirectory(p)
            Made(p, False)
        End Sub

        Public Sub CreateNewFile(ByVal extension As String, ByVal edit As Boolean)
            Dim p As String = NewName("New Document", extension)
            File.Create(p).Close()
            Made(p, edit)
        End Sub

        Public Sub ExecuteCmdForAllSelected(ByVal cmd As ShellCommands)
            Execute(Verbs(cmd), Selection())
        End Sub

        Public Sub ExecuteCmdForFolder(ByVal cmd As ShellCommands)
            Execute(Verbs(cmd), {folder})
        End Sub

        Private Sub Fill()
            RaiseEvent BeforeFill(Me, EventArgs.Empty)
            BeginUpdate()
            ' One by one: Mono's Clear fails while a name is being edited.
            Do While Items.Count > 0
                Items.RemoveAt(Items.Count - 1)
            Loop
            If Directory.Exists(folder) Then
                Dim dirs() As String = (From p In Directory.GetDirectories(folder) Select Join(folder, p)).ToArray(),
                    files() As String = (From p In Directory.GetFiles(folder) Select Join(folder, p)).ToArray()
                Array.Sort(dirs)
                Array.Sort(files)
                For Each p As String In dirs.Concat(files)
                    If ShowHiddenItems OrElse (File.GetAttributes(p) And FileAttributes.Hidden) = 0 Then
                        Dim it As New FileViewItem(p)
                        Items.Add(it)
                        RaiseEvent AfterItemAdd(Me, New FileViewEventArgs With {.Item = it})
                    End If
                Next
            End If
            EndUpdate()
            RaiseEvent AfterFill(Me, EventArgs.Empty)
            If Tree IsNot Nothing Then Tree.SelectNode(folder, Nothing, False)
        End Sub

        ' After a change on disk both the pane and the tree are refilled.
        Private Sub Changed()
            Fill()
            If Tree IsNot Nothing Then Tree.RefreshView()
        End Sub

        Private Function NewName(ByVal name As String, ByVal extension As String) As String
            Dim p As String = Join(folder, name & extension), i As Integer = 1
            Do While File.Exists(p) OrElse Directory.Exists(p)
                i += 1
                p = Join(folder, name & " (" & i & ")" & extension)
            Loop
            Return p
        End Function

        ' Shows a new item selected, ready to be renamed when edit is set.
        Private Sub Made(ByVal p As String, ByVal edit As Boolean)
            Changed()
            For Each it As FileViewItem In Items
                If it.Path = p Then
                    it.Selected = True
                    it.EnsureVisible()
                    If edit Then it.BeginEdit()
                End If
            Next
        End Sub

        Private Function Selection() As String()
            Return (From it As FileViewItem In SelectedItems Select it.Path).ToArray()
        End Function

        ' Paste goes into a single selected folder, otherwise into the current folder.
        Private Sub Execute(ByVal verb As String, ByVal paths() As String)
            Dim e As New BeforeShellCommandExecuteEventArgs With {.CommandStr = verb}
            RaiseEvent BeforeShellCommandExecute(Me, e)
            If e.Cancel Then Return
            Dim target As String = folder
            If paths.Length = 1 AndAlso Directory.Exists(paths(0)) Then target = paths(0)
            Run(verb, paths, target)
            If verb = "paste" OrElse verb = "delete" Then Changed()
        End Sub

        Private Sub Open()
            Dim it As FileViewItem = CType(SelectedItems(0), FileViewItem)
            If it.IsFolder() Then CurrentFolder = it.Path Else Run("open", {it.Path}, folder)
        End Sub

        Protected Overrides Sub OnItemActivate(ByVal e As EventArgs)
            MyBase.OnItemActivate(e)
            Open()
        End Sub

        Protected Overrides Sub OnItemSelectionChanged(ByVal e As ListViewItemSelectionChangedEventArgs)
            MyBase.OnItemSelectionChanged(e)
            RaiseEvent AfterSelectionChange(Me, New FileViewEventArgs With {.Item = CType(e.Item, FileViewItem)})
        End Sub

        Private Function EditAllowed() As Boolean
            Dim a As New ItemLabelEditEventArgs
            RaiseEvent BeforeLabelEdit(Me, a)
            Return Not a.CancelEdit
        End Function

        Protected Overrides Sub OnBeforeLabelEdit(ByVal e As LabelEditEventArgs)
            e.CancelEdit = Not EditAllowed()
        End Sub

        ' Mono starts a rename on a press over a selected item, and fails when it is refused there:
        ' so the program is asked first, and a refused rename is not started (until the release).
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Dim hit As ListViewItem = GetItemAt(e.X, e.Y)
            LabelEdit = hit Is Nothing OrElse Not hit.Selected OrElse EditAllowed()
            MyBase.OnMouseDown(e)
        End Sub

        ' Renames on disk, then refills. The large-icon view's edit box is multi-line: its line
        ' breaks are no part of the name.
        Protected Overrides Sub OnAfterLabelEdit(ByVal e As LabelEditEventArgs)
            If e.Label Is Nothing Then Return
            Dim it As FileViewItem = CType(Items(e.Item), FileViewItem), name As String = e.Label.Replace(vbCr, "").Replace(vbLf, "")
            e.CancelEdit = True
            If name = it.Text Then Return
            Run("rename", {it.Path, Join(folder, name)}, folder)
            BeginInvoke(New MethodInvoker(AddressOf Changed))
        End Sub

        ' The shell menu: PopupContextMenu may disable its items before it shows.
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            LabelEdit = True
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Right Then Return
            Dim m As New ShellMenu, hit As ListViewItem = GetItemAt(e.X, e.Y)
            If hit Is Nothing Then
                SelectedItems.Clear()
                RaiseEvent BackgroundRightClick(Me, New BackgroundClickedEventArgs)
                m.Add("New Folder", "new", Sub() CreateNewFolder(True))
            Else
                If Not hit.Selected Then
                    SelectedItems.Clear()
                    hit.Selected = True
                End If
                m.Add("Open", "open", AddressOf Open)
                m.Add("Cut", "cut", Sub() Execute("cut", Selection()))
                m.Add("Copy", "copy", Sub() Execute("copy", Selection()))
                m.Add("Delete", "delete", Sub() Execute("delete", Selection()))
                m.Add("Rename", "rename", Sub() hit.BeginEdit())
            End If
            m.Add("Paste", "paste", Sub() Execute("paste", If(hit Is Nothing, {folder}, Selection())))
            m.FindItem("paste").Enabled = Clipboard.ContainsFileDropList()
            RaiseEvent PopupContextMenu(Me, New PopupContextMenuEventArgs With {.ShellMenu = m})
            m.Show(Me, e.Location)
        End Sub
    End Class
End Namespace
