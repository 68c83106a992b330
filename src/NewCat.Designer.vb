<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewCat
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewCat))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.tbx_MinIndex = New System.Windows.Forms.TextBox()
        Me.tbx_MaxIndex = New System.Windows.Forms.TextBox()
        Me.tbx_Category = New System.Windows.Forms.TextBox()
        Me.cbx_FolderColor = New System.Windows.Forms.ComboBox()
        Me.FolderImage = New System.Windows.Forms.Label()
        Me.ImageList_Icons = New System.Windows.Forms.ImageList(Me.components)
        Me.IconImage = New System.Windows.Forms.Label()
        Me.ImageList_Folders = New System.Windows.Forms.ImageList(Me.components)
        Me.lbl_Path = New System.Windows.Forms.Label()
        Me.lbl_Folder_Colour = New System.Windows.Forms.Label()
        Me.lbl_Min = New System.Windows.Forms.Label()
        Me.lbl_Max = New System.Windows.Forms.Label()
        Me.lbl_Category = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(367, 82)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'tbx_MinIndex
        '
        Me.tbx_MinIndex.Location = New System.Drawing.Point(8, 39)
        Me.tbx_MinIndex.Name = "tbx_MinIndex"
        Me.tbx_MinIndex.Size = New System.Drawing.Size(62, 20)
        Me.tbx_MinIndex.TabIndex = 2
        '
        'tbx_MaxIndex
        '
        Me.tbx_MaxIndex.Location = New System.Drawing.Point(76, 39)
        Me.tbx_MaxIndex.Name = "tbx_MaxIndex"
        Me.tbx_MaxIndex.Size = New System.Drawing.Size(59, 20)
        Me.tbx_MaxIndex.TabIndex = 3
        '
        'tbx_Category
        '
        Me.tbx_Category.Location = New System.Drawing.Point(141, 39)
        Me.tbx_Category.Name = "tbx_Category"
        Me.tbx_Category.Size = New System.Drawing.Size(160, 20)
        Me.tbx_Category.TabIndex = 4
        '
        'cbx_FolderColor
        '
        Me.cbx_FolderColor.FormattingEnabled = True
        Me.cbx_FolderColor.Items.AddRange(New Object() {"Black", "Blue", "Green", "Grey", "Light Blue", "Manilla", "Orange", "Pink", "Purple", "Red", "White", "Yellow"})
        Me.cbx_FolderColor.Location = New System.Drawing.Point(309, 37)
        Me.cbx_FolderColor.Name = "cbx_FolderColor"
        Me.cbx_FolderColor.Size = New System.Drawing.Size(114, 21)
        Me.cbx_FolderColor.TabIndex = 5
        Me.cbx_FolderColor.Text = "Please Select..."
        '
        'FolderImage
        '
        Me.FolderImage.ImageKey = "FileFinder_DarkBlue.ico"
        Me.FolderImage.ImageList = Me.ImageList_Icons
        Me.FolderImage.Location = New System.Drawing.Point(480, 23)
        Me.FolderImage.Name = "FolderImage"
        Me.FolderImage.Size = New System.Drawing.Size(50, 50)
        Me.FolderImage.TabIndex = 6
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
        'IconImage
        '
        Me.IconImage.ImageKey = "FileFinder-07-Drawer-Blue.gif"
        Me.IconImage.ImageList = Me.ImageList_Folders
        Me.IconImage.Location = New System.Drawing.Point(430, 23)
        Me.IconImage.Name = "IconImage"
        Me.IconImage.Size = New System.Drawing.Size(50, 50)
        Me.IconImage.TabIndex = 7
        '
        'ImageList_Folders
        '
        Me.ImageList_Folders.ImageStream = CType(resources.GetObject("ImageList_Folders.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Folders.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Folders.Images.SetKeyName(0, "FileFinder-07-Drawer-Black.gif")
        Me.ImageList_Folders.Images.SetKeyName(1, "FileFinder-07-Drawer-Blue.gif")
        Me.ImageList_Folders.Images.SetKeyName(2, "FileFinder-07-Drawer-Green.gif")
        Me.ImageList_Folders.Images.SetKeyName(3, "FileFinder-07-Drawer-Grey.gif")
        Me.ImageList_Folders.Images.SetKeyName(4, "FileFinder-07-Drawer-LightB.gif")
        Me.ImageList_Folders.Images.SetKeyName(5, "FileFinder-07-Drawer-Manill.gif")
        Me.ImageList_Folders.Images.SetKeyName(6, "FileFinder-07-Drawer-Orange.gif")
        Me.ImageList_Folders.Images.SetKeyName(7, "FileFinder-07-Drawer-Pink.gif")
        Me.ImageList_Folders.Images.SetKeyName(8, "FileFinder-07-Drawer-Purple.gif")
        Me.ImageList_Folders.Images.SetKeyName(9, "FileFinder-07-Drawer-Red.gif")
        Me.ImageList_Folders.Images.SetKeyName(10, "FileFinder-07-Drawer-White.gif")
        Me.ImageList_Folders.Images.SetKeyName(11, "FileFinder-07-Drawer-Yellow.gif")
        '
        'lbl_Path
        '
        Me.lbl_Path.Location = New System.Drawing.Point(11, 82)
        Me.lbl_Path.Name = "lbl_Path"
        Me.lbl_Path.Size = New System.Drawing.Size(350, 29)
        Me.lbl_Path.TabIndex = 8
        Me.lbl_Path.Text = "The Path of the Virtual Filing Cabinet Category"
        '
        'lbl_Folder_Colour
        '
        Me.lbl_Folder_Colour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Folder_Colour.Location = New System.Drawing.Point(310, 9)
        Me.lbl_Folder_Colour.Name = "lbl_Folder_Colour"
        Me.lbl_Folder_Colour.Size = New System.Drawing.Size(120, 28)
        Me.lbl_Folder_Colour.TabIndex = 15
        Me.lbl_Folder_Colour.Text = "Folder Colour"
        Me.lbl_Folder_Colour.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lbl_Min
        '
        Me.lbl_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Min.Location = New System.Drawing.Point(7, 9)
        Me.lbl_Min.Name = "lbl_Min"
        Me.lbl_Min.Size = New System.Drawing.Size(67, 28)
        Me.lbl_Min.TabIndex = 14
        Me.lbl_Min.Text = "Prefix"
        Me.lbl_Min.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lbl_Max
        '
        Me.lbl_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Max.Location = New System.Drawing.Point(72, 9)
        Me.lbl_Max.Name = "lbl_Max"
        Me.lbl_Max.Size = New System.Drawing.Size(67, 28)
        Me.lbl_Max.TabIndex = 13
        Me.lbl_Max.Text = "Suffix"
        Me.lbl_Max.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lbl_Category
        '
        Me.lbl_Category.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Category.Location = New System.Drawing.Point(142, 9)
        Me.lbl_Category.Name = "lbl_Category"
        Me.lbl_Category.Size = New System.Drawing.Size(156, 28)
        Me.lbl_Category.TabIndex = 12
        Me.lbl_Category.Text = "Category"
        Me.lbl_Category.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'NewCat
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(525, 114)
        Me.Controls.Add(Me.lbl_Folder_Colour)
        Me.Controls.Add(Me.lbl_Min)
        Me.Controls.Add(Me.lbl_Max)
        Me.Controls.Add(Me.lbl_Category)
        Me.Controls.Add(Me.lbl_Path)
        Me.Controls.Add(Me.IconImage)
        Me.Controls.Add(Me.FolderImage)
        Me.Controls.Add(Me.cbx_FolderColor)
        Me.Controls.Add(Me.tbx_Category)
        Me.Controls.Add(Me.tbx_MaxIndex)
        Me.Controls.Add(Me.tbx_MinIndex)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewCat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create a new Virtual Filing Cabinet Category..."
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents tbx_MinIndex As System.Windows.Forms.TextBox
    Friend WithEvents tbx_MaxIndex As System.Windows.Forms.TextBox
    Friend WithEvents tbx_Category As System.Windows.Forms.TextBox
    Friend WithEvents cbx_FolderColor As System.Windows.Forms.ComboBox
    Friend WithEvents FolderImage As System.Windows.Forms.Label
    Friend WithEvents IconImage As System.Windows.Forms.Label
    Friend WithEvents ImageList_Icons As System.Windows.Forms.ImageList
    Friend WithEvents ImageList_Folders As System.Windows.Forms.ImageList
    Friend WithEvents lbl_Path As System.Windows.Forms.Label
    Friend WithEvents lbl_Folder_Colour As System.Windows.Forms.Label
    Friend WithEvents lbl_Min As System.Windows.Forms.Label
    Friend WithEvents lbl_Max As System.Windows.Forms.Label
    Friend WithEvents lbl_Category As System.Windows.Forms.Label

End Class
