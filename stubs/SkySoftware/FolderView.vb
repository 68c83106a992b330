' Stands in for the SkySoftware shell controls: the folder tree (FolderView), a TreeView of the
' folders under RootFolder. Written from the program's calls.

Namespace SkySoftware.FolderViewControl

    ' The same numbers as FileViewControl.ShellCommands, plus two more.
    Public Enum ShellCommands
        ShellCmd_Cut
        ShellCmd_Copy
        ShellCmd_Paste
        ShellCmd_Delete
        ShellCmd_Print
        ShellCmd_Properties
        ShellCmd_SearchJacket
    End Enum

    Public Class FolderViewEventArgs
        Inherits EventArgs
        Public Node As FolderNode
    End Class

    Public Class FolderNode
        Inherits TreeNode
        Public ReadOnly Path As String

        Public Sub New(ByVal p As String)
            MyBase.New(LeafName(p))
            Path = p
        End Sub

        Public ReadOnly Property DisplayName As String
            Get
                Return LeafName(Path)
            End Get
        End Property

        ' A PIDL here is just the path.
        Public ReadOnly Property Pidl As Object
            Get
                Return Path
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

        Public Property Expanded As Boolean
            Get
                Return IsExpanded
            End Get
            Set(ByVal value As Boolean)
                If value Then Expand() Else Collapse()
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return IsSelected
            End Get
            Set(ByVal value As Boolean)
                If value Then TreeView.SelectedNode = Me
            End Set
        End Property

        Public Property Bold As Boolean
            Get
                Return NodeFont IsNot Nothing
            End Get
            Set(ByVal value As Boolean)
                NodeFont = If(value, New Font(TreeView.Font, FontStyle.Bold), Nothing)
            End Set
        End Property

        Public Function IsFolder() As Boolean
            Return True
        End Function

        Public Sub ExecuteShellCommand(ByVal cmd As ShellCommands)
            Run(Verbs(cmd), {Path}, Path)
            If cmd = ShellCommands.ShellCmd_Paste Then
                Dim view As FolderView = CType(TreeView, FolderView)
                view.RefreshView()
                If view.FileView IsNot Nothing Then view.FileView.RefreshView()
            End If
        End Sub
    End Class

    Public Class FolderView
        Inherits TreeView
        Private root As String = ""
        Private linked As FileViewControl.FileView
        ' Set while the tree is refilled, when selections raise no AfterSelect.
        Private quiet As Boolean

        Public Property AllowDragDrop As Boolean
        Public Property AllowNodeRenaming As Boolean
        Public Property DefaultKeyHandling As Boolean
        Public Property ShowContextMenus As Boolean
        Public Property ShowHiddenObjects As Boolean
        Public ReadOnly Property Utilities As New ShellLibrary.ShellUtilities

        Public Event NodeAdd As EventHandler(Of FolderViewEventArgs)
        Public Shadows Event AfterSelect As EventHandler(Of FolderViewEventArgs)

        Public Sub New()
            HideSelection = False
        End Sub

        ' Setting it refills the tree and selects the root node.
        Public Property RootFolder As String
            Get
                Return root
            End Get
            Set(ByVal value As String)
                root = Norm(value)
                Fill()
                If Nodes.Count = 0 Then Return
                If MyBase.SelectedNode Is Nothing Then MyBase.SelectedNode = Nodes(0)
                Nodes(0).Expand()
            End Set
        End Property

        ' The file pane that shows the selected folder and that the tree follows.
        Public Property FileView As FileViewControl.FileView
            Get
                Return linked
            End Get
            Set(ByVal value As FileViewControl.FileView)
                linked = value
                value.Tree = Me
            End Set
        End Property

        Public Shadows ReadOnly Property SelectedNode As FolderNode
            Get
                Return CType(MyBase.SelectedNode, FolderNode)
            End Get
        End Property

        ' The tree follows the disk: a folder made or renamed since it was filled is found after a refill.
        Public Sub SelectNode(ByVal path As String, ByVal pidl As Object, ByVal expand As Boolean)
            If Not All(Nodes).Any(Function(n) n.Path = Norm(path)) AndAlso Directory.Exists(path) Then RefreshView()
            For Each n As FolderNode In All(Nodes)
                If n.Path = Norm(path) Then
                    If MyBase.SelectedNode IsNot n Then MyBase.SelectedNode = n
                    If expand Then n.Expand()
                    Return
                End If
            Next
        End Sub

        ' Refills the tree, keeping the open folders and the selection.
        Public Sub RefreshView()
            Dim sel As String = If(SelectedNode Is Nothing, "", SelectedNode.Path)
            Dim open As List(Of String) = (From n In All(Nodes) Where n.IsExpanded Select n.Path).ToList()
            Fill()
            quiet = True
            For Each n As FolderNode In All(Nodes)
                If open.Contains(n.Path) Then n.Expand()
                If n.Path = sel Then MyBase.SelectedNode = n
            Next
            quiet = False
        End Sub

        Private Sub Fill()
            quiet = True
            BeginUpdate()
            Nodes.Clear()
            If Directory.Exists(root) Then Add(Nodes, root)
            EndUpdate()
            quiet = False
        End Sub

        ' NodeAdd is raised once the node's sub folders are in place.
        Private Sub Add(ByVal list As TreeNodeCollection, ByVal p As String)
            Dim n As New FolderNode(p)
            list.Add(n)
            Dim subs() As String = (From s In Directory.GetDirectories(p) Select Join(p, s)).ToArray()
            Array.Sort(subs)
            For Each s As String In subs
                If ShowHiddenObjects OrElse (File.GetAttributes(s) And FileAttributes.Hidden) = 0 Then Add(n.Nodes, s)
            Next
            RaiseEvent NodeAdd(Me, New FolderViewEventArgs With {.Node = n})
        End Sub

        Private Iterator Function All(ByVal list As TreeNodeCollection) As IEnumerable(Of FolderNode)
            For Each n As FolderNode In list
                Yield n
                For Each c As FolderNode In All(n.Nodes)
                    Yield c
                Next
            Next
        End Function

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If quiet OrElse SelectedNode Is Nothing Then Return
            If linked IsNot Nothing AndAlso linked.CurrentFolder <> SelectedNode.Path Then linked.CurrentFolder = SelectedNode.Path
            RaiseEvent AfterSelect(Me, New FolderViewEventArgs With {.Node = SelectedNode})
        End Sub
    End Class
End Namespace

Namespace SkySoftware.ShellLibrary
    Public Class ShellUtilities
        Public Function PIDLFromPath(ByVal path As String) As Object
            ' Returns the normalized path string itself, whereas a PIDL in the Windows shell is a
            ' list of item identifiers rather than a path.
            Return Norm(path)
        End Function
    End Class
End Namespace
