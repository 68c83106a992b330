' Stands in for the SkySoftware shell controls: the folder drop-down (ShComboBox), a ComboBox of
' the folder selected in its FolderView and that folder's parents. Written from the program's calls.

Imports SkySoftware.FolderViewControl

Namespace SkySoftware.ShComboBoxControl

    Public Class ShComboItem
        Public ReadOnly Text, Path As String

        Public Sub New(ByVal text As String, ByVal path As String)
            Me.Text = text
            Me.Path = path
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class ShComboBox
        Inherits ComboBox
        Private tree As FolderView

        ' Raised when the user chooses an item.
        Public Event SelectionChanged As EventHandler

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        ' The tree the drop-down follows.
        Public Property FolderView As FolderView
            Get
                Return tree
            End Get
            Set(ByVal value As FolderView)
                If value Is tree Then Return
                tree = value
                AddHandler CType(value, TreeView).AfterSelect, AddressOf Follow
                Follow(Nothing, Nothing)
            End Set
        End Property

        Public Shadows ReadOnly Property SelectedItem As ShComboItem
            Get
                Return CType(MyBase.SelectedItem, ShComboItem)
            End Get
        End Property

        ' Lists the selected folder last, under its parents.
        Private Sub Follow(ByVal sender As Object, ByVal e As EventArgs)
            Items.Clear()
            Dim n As FolderNode = tree.SelectedNode
            Do While n IsNot Nothing
                Items.Insert(0, New ShComboItem(n.Text, n.Path))
                n = CType(n.Parent, FolderNode)
            Loop
            SelectedIndex = Items.Count - 1
        End Sub

        Protected Overrides Sub OnSelectionChangeCommitted(ByVal e As EventArgs)
            MyBase.OnSelectionChangeCommitted(e)
            RaiseEvent SelectionChanged(Me, e)
        End Sub
    End Class
End Namespace
