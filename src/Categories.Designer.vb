<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Categories
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Categories))
        Me.tbx_MinIndex = New System.Windows.Forms.TextBox
        Me.tbx_MaxIndex = New System.Windows.Forms.TextBox
        Me.tbx_Category = New System.Windows.Forms.TextBox
        Me.cbx_FolderColor = New System.Windows.Forms.ComboBox
        Me.ImageList_Icons = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList_Folders = New System.Windows.Forms.ImageList(Me.components)
        Me.IconImage = New System.Windows.Forms.Label
        Me.lbl_Path = New System.Windows.Forms.Label
        Me.lbl_Count = New System.Windows.Forms.Label
        Me.btn_Delete = New System.Windows.Forms.Label
        Me.FolderImage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'tbx_MinIndex
        '
        Me.tbx_MinIndex.Location = New System.Drawing.Point(6, 5)
        Me.tbx_MinIndex.Name = "tbx_MinIndex"
        Me.tbx_MinIndex.Size = New System.Drawing.Size(60, 20)
        Me.tbx_MinIndex.TabIndex = 0
        Me.tbx_MinIndex.Text = "00000000"
        '
        'tbx_MaxIndex
        '
        Me.tbx_MaxIndex.Location = New System.Drawing.Point(72, 5)
        Me.tbx_MaxIndex.Name = "tbx_MaxIndex"
        Me.tbx_MaxIndex.Size = New System.Drawing.Size(60, 20)
        Me.tbx_MaxIndex.TabIndex = 1
        Me.tbx_MaxIndex.Text = "00000000"
        '
        'tbx_Category
        '
        Me.tbx_Category.Location = New System.Drawing.Point(138, 5)
        Me.tbx_Category.Name = "tbx_Category"
        Me.tbx_Category.Size = New System.Drawing.Size(160, 20)
        Me.tbx_Category.TabIndex = 2
        Me.tbx_Category.Text = "0123456789012345678901234"
        '
        'cbx_FolderColor
        '
        Me.cbx_FolderColor.Items.AddRange(New Object() {"Black", "Blue", "Green", "Grey", "Light Blue", "Manilla", "Orange", "Pink", "Purple", "Red", "White", "Yellow"})
        Me.cbx_FolderColor.Location = New System.Drawing.Point(305, 5)
        Me.cbx_FolderColor.Name = "cbx_FolderColor"
        Me.cbx_FolderColor.Size = New System.Drawing.Size(115, 21)
        Me.cbx_FolderColor.TabIndex = 3
        '
        'ImageList_Icons
        '
        Me.ImageList_Icons.ImageStream = CType(resources.GetObject("ImageList_Icons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Icons.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Icons.Images.SetKeyName(0, "FileFinder_Black.ico")
        Me.ImageList_Icons.Images.SetKeyName(1, "FileFinder_DarkBlue.ico")
        Me.ImageList_Icons.Images.SetKeyName(2, "FileFinder_DarkGreen.ico")
        Me.ImageList_Icons.Images.SetKeyName(3, "FileFinder_Grey.ico")
        Me.ImageList_Icons.Images.SetKeyName(4, "FileFinder_LightBlue.ico")
        Me.ImageList_Icons.Images.SetKeyName(5, "FileFinder_Orange.ico")
        Me.ImageList_Icons.Images.SetKeyName(6, "FileFinder_Pink.ico")
        Me.ImageList_Icons.Images.SetKeyName(7, "FileFinder_Purple.ico")
        Me.ImageList_Icons.Images.SetKeyName(8, "FileFinder_Red.ico")
        Me.ImageList_Icons.Images.SetKeyName(9, "FileFinder_White.ico")
        Me.ImageList_Icons.Images.SetKeyName(10, "FileFinder_Yellow.ico")
        '
        'ImageList_Folders
        '
        Me.ImageList_Folders.ImageStream = CType(resources.GetObject("ImageList_Folders.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Folders.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Folders.Images.SetKeyName(0, "SD-Drawer-Black.gif")
        Me.ImageList_Folders.Images.SetKeyName(1, "SD-Drawer-Blue.gif")
        Me.ImageList_Folders.Images.SetKeyName(2, "SD-Drawer-Green.gif")
        Me.ImageList_Folders.Images.SetKeyName(3, "SD-Drawer-Grey.gif")
        Me.ImageList_Folders.Images.SetKeyName(4, "SD-Drawer-LightB.gif")
        Me.ImageList_Folders.Images.SetKeyName(5, "SD-Drawer-Manill.gif")
        Me.ImageList_Folders.Images.SetKeyName(6, "SD-Drawer-Orange.gif")
        Me.ImageList_Folders.Images.SetKeyName(7, "SD-Drawer-Pink.gif")
        Me.ImageList_Folders.Images.SetKeyName(8, "SD-Drawer-Purple.gif")
        Me.ImageList_Folders.Images.SetKeyName(9, "SD-Drawer-Red.gif")
        Me.ImageList_Folders.Images.SetKeyName(10, "SD-Drawer-White.gif")
        Me.ImageList_Folders.Images.SetKeyName(11, "SD-Drawer-Yellow.gif")
        '
        'IconImage
        '
        Me.IconImage.ImageKey = "FileFinder-07-Drawer-Blue.gif"
        Me.IconImage.ImageList = Me.ImageList_Folders
        Me.IconImage.Location = New System.Drawing.Point(428, -4)
        Me.IconImage.Name = "IconImage"
        Me.IconImage.Size = New System.Drawing.Size(50, 50)
        Me.IconImage.TabIndex = 5
        '
        'lbl_Path
        '
        Me.lbl_Path.Location = New System.Drawing.Point(6, 28)
        Me.lbl_Path.Name = "lbl_Path"
        Me.lbl_Path.Size = New System.Drawing.Size(413, 17)
        Me.lbl_Path.TabIndex = 6
        Me.lbl_Path.Text = "Label1"
        '
        'lbl_Count
        '
        Me.lbl_Count.Location = New System.Drawing.Point(514, 5)
        Me.lbl_Count.Name = "lbl_Count"
        Me.lbl_Count.Size = New System.Drawing.Size(24, 40)
        Me.lbl_Count.TabIndex = 7
        Me.lbl_Count.Text = "99"
        Me.lbl_Count.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Delete
        '
        Me.btn_Delete.Image = Global.Virtual_Filing_Cabinet.My.Resources.Resources.btn_delete3
        Me.btn_Delete.Location = New System.Drawing.Point(536, 5)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(24, 35)
        Me.btn_Delete.TabIndex = 8
        '
        'FolderImage
        '
        Me.FolderImage.ImageKey = "FileFinder_DarkBlue.ico"
        Me.FolderImage.ImageList = Me.ImageList_Icons
        Me.FolderImage.Location = New System.Drawing.Point(473, 0)
        Me.FolderImage.Name = "FolderImage"
        Me.FolderImage.Size = New System.Drawing.Size(50, 50)
        Me.FolderImage.TabIndex = 4
        '
        'Categories
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.lbl_Count)
        Me.Controls.Add(Me.lbl_Path)
        Me.Controls.Add(Me.IconImage)
        Me.Controls.Add(Me.cbx_FolderColor)
        Me.Controls.Add(Me.tbx_Category)
        Me.Controls.Add(Me.tbx_MaxIndex)
        Me.Controls.Add(Me.tbx_MinIndex)
        Me.Controls.Add(Me.FolderImage)
        Me.MinimumSize = New System.Drawing.Size(480, 50)
        Me.Name = "Categories"
        Me.Size = New System.Drawing.Size(563, 48)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbx_MinIndex As System.Windows.Forms.TextBox
    Friend WithEvents tbx_MaxIndex As System.Windows.Forms.TextBox
    Friend WithEvents tbx_Category As System.Windows.Forms.TextBox
    Friend WithEvents cbx_FolderColor As System.Windows.Forms.ComboBox
    Friend WithEvents ImageList_Icons As System.Windows.Forms.ImageList
    Friend WithEvents FolderImage As System.Windows.Forms.Label
    Friend WithEvents ImageList_Folders As System.Windows.Forms.ImageList
    Friend WithEvents IconImage As System.Windows.Forms.Label
    Friend WithEvents lbl_Path As System.Windows.Forms.Label
    Friend WithEvents lbl_Count As System.Windows.Forms.Label
    Friend WithEvents btn_Delete As System.Windows.Forms.Label

End Class
