<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cat_Control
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbl_Category = New System.Windows.Forms.Label
        Me.lbl_Max = New System.Windows.Forms.Label
        Me.lbl_Min = New System.Windows.Forms.Label
        Me.lbl_Folder_Colour = New System.Windows.Forms.Label
        Me.btn_New = New System.Windows.Forms.Button
        Me.Categories20 = New Virtual_Filing_Cabinet.Categories
        Me.Categories19 = New Virtual_Filing_Cabinet.Categories
        Me.Categories18 = New Virtual_Filing_Cabinet.Categories
        Me.Categories17 = New Virtual_Filing_Cabinet.Categories
        Me.Categories16 = New Virtual_Filing_Cabinet.Categories
        Me.Categories15 = New Virtual_Filing_Cabinet.Categories
        Me.Categories14 = New Virtual_Filing_Cabinet.Categories
        Me.Categories13 = New Virtual_Filing_Cabinet.Categories
        Me.Categories12 = New Virtual_Filing_Cabinet.Categories
        Me.Categories11 = New Virtual_Filing_Cabinet.Categories
        Me.Categories10 = New Virtual_Filing_Cabinet.Categories
        Me.Categories9 = New Virtual_Filing_Cabinet.Categories
        Me.Categories8 = New Virtual_Filing_Cabinet.Categories
        Me.Categories7 = New Virtual_Filing_Cabinet.Categories
        Me.Categories6 = New Virtual_Filing_Cabinet.Categories
        Me.Categories5 = New Virtual_Filing_Cabinet.Categories
        Me.Categories4 = New Virtual_Filing_Cabinet.Categories
        Me.Categories3 = New Virtual_Filing_Cabinet.Categories
        Me.Categories2 = New Virtual_Filing_Cabinet.Categories
        Me.Categories1 = New Virtual_Filing_Cabinet.Categories
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Categories20)
        Me.Panel1.Controls.Add(Me.Categories19)
        Me.Panel1.Controls.Add(Me.Categories18)
        Me.Panel1.Controls.Add(Me.Categories17)
        Me.Panel1.Controls.Add(Me.Categories16)
        Me.Panel1.Controls.Add(Me.Categories15)
        Me.Panel1.Controls.Add(Me.Categories14)
        Me.Panel1.Controls.Add(Me.Categories13)
        Me.Panel1.Controls.Add(Me.Categories12)
        Me.Panel1.Controls.Add(Me.Categories11)
        Me.Panel1.Controls.Add(Me.Categories10)
        Me.Panel1.Controls.Add(Me.Categories9)
        Me.Panel1.Controls.Add(Me.Categories8)
        Me.Panel1.Controls.Add(Me.Categories7)
        Me.Panel1.Controls.Add(Me.Categories6)
        Me.Panel1.Controls.Add(Me.Categories5)
        Me.Panel1.Controls.Add(Me.Categories4)
        Me.Panel1.Controls.Add(Me.Categories3)
        Me.Panel1.Controls.Add(Me.Categories2)
        Me.Panel1.Controls.Add(Me.Categories1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 60)
        Me.Panel1.MinimumSize = New System.Drawing.Size(500, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(592, 366)
        Me.Panel1.TabIndex = 2
        '
        'lbl_Category
        '
        Me.lbl_Category.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Category.Location = New System.Drawing.Point(139, 39)
        Me.lbl_Category.Name = "lbl_Category"
        Me.lbl_Category.Size = New System.Drawing.Size(156, 14)
        Me.lbl_Category.TabIndex = 8
        Me.lbl_Category.Text = "Category"
        Me.lbl_Category.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Max
        '
        Me.lbl_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Max.Location = New System.Drawing.Point(69, 39)
        Me.lbl_Max.Name = "lbl_Max"
        Me.lbl_Max.Size = New System.Drawing.Size(67, 14)
        Me.lbl_Max.TabIndex = 9
        Me.lbl_Max.Text = "Suffix"
        Me.lbl_Max.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Min
        '
        Me.lbl_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Min.Location = New System.Drawing.Point(4, 39)
        Me.lbl_Min.Name = "lbl_Min"
        Me.lbl_Min.Size = New System.Drawing.Size(67, 14)
        Me.lbl_Min.TabIndex = 10
        Me.lbl_Min.Text = "Prefix"
        Me.lbl_Min.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Folder_Colour
        '
        Me.lbl_Folder_Colour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Folder_Colour.Location = New System.Drawing.Point(307, 39)
        Me.lbl_Folder_Colour.Name = "lbl_Folder_Colour"
        Me.lbl_Folder_Colour.Size = New System.Drawing.Size(120, 14)
        Me.lbl_Folder_Colour.TabIndex = 11
        Me.lbl_Folder_Colour.Text = "Folder Colour"
        Me.lbl_Folder_Colour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_New
        '
        Me.btn_New.BackColor = System.Drawing.Color.White
        Me.btn_New.Image = My.Resources.Resources.btn_new2
        Me.btn_New.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_New.Location = New System.Drawing.Point(2, 2)
        Me.btn_New.Name = "btn_New"
        Me.btn_New.Size = New System.Drawing.Size(148, 32)
        Me.btn_New.TabIndex = 12
        Me.btn_New.Text = "Add New Category"
        Me.btn_New.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_New.UseVisualStyleBackColor = False
        '
        'Categories20
        '
        Me.Categories20.AutoSize = True
        Me.Categories20.BackColor = System.Drawing.Color.White
        Me.Categories20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories20.Location = New System.Drawing.Point(0, 988)
        Me.Categories20.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories20.Name = "Categories20"
        Me.Categories20.SD_bol_Loaded_Set = False
        Me.Categories20.SD_Category = Nothing
        Me.Categories20.SD_CategoryKey = Nothing
        Me.Categories20.SD_FolderColor = Nothing
        Me.Categories20.SD_FolderCount_Set = Nothing
        Me.Categories20.SD_MaxValue = Nothing
        Me.Categories20.SD_MinValue = Nothing
        Me.Categories20.Size = New System.Drawing.Size(575, 52)
        Me.Categories20.TabIndex = 19
        '
        'Categories19
        '
        Me.Categories19.AutoSize = True
        Me.Categories19.BackColor = System.Drawing.Color.White
        Me.Categories19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories19.Location = New System.Drawing.Point(0, 936)
        Me.Categories19.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories19.Name = "Categories19"
        Me.Categories19.SD_bol_Loaded_Set = False
        Me.Categories19.SD_Category = Nothing
        Me.Categories19.SD_CategoryKey = Nothing
        Me.Categories19.SD_FolderColor = Nothing
        Me.Categories19.SD_FolderCount_Set = Nothing
        Me.Categories19.SD_MaxValue = Nothing
        Me.Categories19.SD_MinValue = Nothing
        Me.Categories19.Size = New System.Drawing.Size(575, 52)
        Me.Categories19.TabIndex = 18
        '
        'Categories18
        '
        Me.Categories18.AutoSize = True
        Me.Categories18.BackColor = System.Drawing.Color.White
        Me.Categories18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories18.Location = New System.Drawing.Point(0, 884)
        Me.Categories18.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories18.Name = "Categories18"
        Me.Categories18.SD_bol_Loaded_Set = False
        Me.Categories18.SD_Category = Nothing
        Me.Categories18.SD_CategoryKey = Nothing
        Me.Categories18.SD_FolderColor = Nothing
        Me.Categories18.SD_FolderCount_Set = Nothing
        Me.Categories18.SD_MaxValue = Nothing
        Me.Categories18.SD_MinValue = Nothing
        Me.Categories18.Size = New System.Drawing.Size(575, 52)
        Me.Categories18.TabIndex = 17
        '
        'Categories17
        '
        Me.Categories17.AutoSize = True
        Me.Categories17.BackColor = System.Drawing.Color.White
        Me.Categories17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories17.Location = New System.Drawing.Point(0, 832)
        Me.Categories17.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories17.Name = "Categories17"
        Me.Categories17.SD_bol_Loaded_Set = False
        Me.Categories17.SD_Category = Nothing
        Me.Categories17.SD_CategoryKey = Nothing
        Me.Categories17.SD_FolderColor = Nothing
        Me.Categories17.SD_FolderCount_Set = Nothing
        Me.Categories17.SD_MaxValue = Nothing
        Me.Categories17.SD_MinValue = Nothing
        Me.Categories17.Size = New System.Drawing.Size(575, 52)
        Me.Categories17.TabIndex = 16
        '
        'Categories16
        '
        Me.Categories16.AutoSize = True
        Me.Categories16.BackColor = System.Drawing.Color.White
        Me.Categories16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories16.Location = New System.Drawing.Point(0, 780)
        Me.Categories16.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories16.Name = "Categories16"
        Me.Categories16.SD_bol_Loaded_Set = False
        Me.Categories16.SD_Category = Nothing
        Me.Categories16.SD_CategoryKey = Nothing
        Me.Categories16.SD_FolderColor = Nothing
        Me.Categories16.SD_FolderCount_Set = Nothing
        Me.Categories16.SD_MaxValue = Nothing
        Me.Categories16.SD_MinValue = Nothing
        Me.Categories16.Size = New System.Drawing.Size(575, 52)
        Me.Categories16.TabIndex = 15
        '
        'Categories15
        '
        Me.Categories15.AutoSize = True
        Me.Categories15.BackColor = System.Drawing.Color.White
        Me.Categories15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories15.Location = New System.Drawing.Point(0, 728)
        Me.Categories15.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories15.Name = "Categories15"
        Me.Categories15.SD_bol_Loaded_Set = False
        Me.Categories15.SD_Category = Nothing
        Me.Categories15.SD_CategoryKey = Nothing
        Me.Categories15.SD_FolderColor = Nothing
        Me.Categories15.SD_FolderCount_Set = Nothing
        Me.Categories15.SD_MaxValue = Nothing
        Me.Categories15.SD_MinValue = Nothing
        Me.Categories15.Size = New System.Drawing.Size(575, 52)
        Me.Categories15.TabIndex = 14
        '
        'Categories14
        '
        Me.Categories14.AutoSize = True
        Me.Categories14.BackColor = System.Drawing.Color.White
        Me.Categories14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories14.Location = New System.Drawing.Point(0, 676)
        Me.Categories14.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories14.Name = "Categories14"
        Me.Categories14.SD_bol_Loaded_Set = False
        Me.Categories14.SD_Category = Nothing
        Me.Categories14.SD_CategoryKey = Nothing
        Me.Categories14.SD_FolderColor = Nothing
        Me.Categories14.SD_FolderCount_Set = Nothing
        Me.Categories14.SD_MaxValue = Nothing
        Me.Categories14.SD_MinValue = Nothing
        Me.Categories14.Size = New System.Drawing.Size(575, 52)
        Me.Categories14.TabIndex = 13
        '
        'Categories13
        '
        Me.Categories13.AutoSize = True
        Me.Categories13.BackColor = System.Drawing.Color.White
        Me.Categories13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories13.Location = New System.Drawing.Point(0, 624)
        Me.Categories13.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories13.Name = "Categories13"
        Me.Categories13.SD_bol_Loaded_Set = False
        Me.Categories13.SD_Category = Nothing
        Me.Categories13.SD_CategoryKey = Nothing
        Me.Categories13.SD_FolderColor = Nothing
        Me.Categories13.SD_FolderCount_Set = Nothing
        Me.Categories13.SD_MaxValue = Nothing
        Me.Categories13.SD_MinValue = Nothing
        Me.Categories13.Size = New System.Drawing.Size(575, 52)
        Me.Categories13.TabIndex = 12
        '
        'Categories12
        '
        Me.Categories12.AutoSize = True
        Me.Categories12.BackColor = System.Drawing.Color.White
        Me.Categories12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories12.Location = New System.Drawing.Point(0, 572)
        Me.Categories12.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories12.Name = "Categories12"
        Me.Categories12.SD_bol_Loaded_Set = False
        Me.Categories12.SD_Category = Nothing
        Me.Categories12.SD_CategoryKey = Nothing
        Me.Categories12.SD_FolderColor = Nothing
        Me.Categories12.SD_FolderCount_Set = Nothing
        Me.Categories12.SD_MaxValue = Nothing
        Me.Categories12.SD_MinValue = Nothing
        Me.Categories12.Size = New System.Drawing.Size(575, 52)
        Me.Categories12.TabIndex = 11
        '
        'Categories11
        '
        Me.Categories11.AutoSize = True
        Me.Categories11.BackColor = System.Drawing.Color.White
        Me.Categories11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories11.Location = New System.Drawing.Point(0, 520)
        Me.Categories11.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories11.Name = "Categories11"
        Me.Categories11.SD_bol_Loaded_Set = False
        Me.Categories11.SD_Category = Nothing
        Me.Categories11.SD_CategoryKey = Nothing
        Me.Categories11.SD_FolderColor = Nothing
        Me.Categories11.SD_FolderCount_Set = Nothing
        Me.Categories11.SD_MaxValue = Nothing
        Me.Categories11.SD_MinValue = Nothing
        Me.Categories11.Size = New System.Drawing.Size(575, 52)
        Me.Categories11.TabIndex = 10
        '
        'Categories10
        '
        Me.Categories10.AutoSize = True
        Me.Categories10.BackColor = System.Drawing.Color.White
        Me.Categories10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories10.Location = New System.Drawing.Point(0, 468)
        Me.Categories10.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories10.Name = "Categories10"
        Me.Categories10.SD_bol_Loaded_Set = False
        Me.Categories10.SD_Category = Nothing
        Me.Categories10.SD_CategoryKey = Nothing
        Me.Categories10.SD_FolderColor = Nothing
        Me.Categories10.SD_FolderCount_Set = Nothing
        Me.Categories10.SD_MaxValue = Nothing
        Me.Categories10.SD_MinValue = Nothing
        Me.Categories10.Size = New System.Drawing.Size(575, 52)
        Me.Categories10.TabIndex = 9
        '
        'Categories9
        '
        Me.Categories9.AutoSize = True
        Me.Categories9.BackColor = System.Drawing.Color.White
        Me.Categories9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories9.Location = New System.Drawing.Point(0, 416)
        Me.Categories9.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories9.Name = "Categories9"
        Me.Categories9.SD_bol_Loaded_Set = False
        Me.Categories9.SD_Category = Nothing
        Me.Categories9.SD_CategoryKey = Nothing
        Me.Categories9.SD_FolderColor = Nothing
        Me.Categories9.SD_FolderCount_Set = Nothing
        Me.Categories9.SD_MaxValue = Nothing
        Me.Categories9.SD_MinValue = Nothing
        Me.Categories9.Size = New System.Drawing.Size(575, 52)
        Me.Categories9.TabIndex = 8
        '
        'Categories8
        '
        Me.Categories8.AutoSize = True
        Me.Categories8.BackColor = System.Drawing.Color.White
        Me.Categories8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories8.Location = New System.Drawing.Point(0, 364)
        Me.Categories8.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories8.Name = "Categories8"
        Me.Categories8.SD_bol_Loaded_Set = False
        Me.Categories8.SD_Category = Nothing
        Me.Categories8.SD_CategoryKey = Nothing
        Me.Categories8.SD_FolderColor = Nothing
        Me.Categories8.SD_FolderCount_Set = Nothing
        Me.Categories8.SD_MaxValue = Nothing
        Me.Categories8.SD_MinValue = Nothing
        Me.Categories8.Size = New System.Drawing.Size(575, 52)
        Me.Categories8.TabIndex = 7
        '
        'Categories7
        '
        Me.Categories7.AutoSize = True
        Me.Categories7.BackColor = System.Drawing.Color.White
        Me.Categories7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories7.Location = New System.Drawing.Point(0, 312)
        Me.Categories7.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories7.Name = "Categories7"
        Me.Categories7.SD_bol_Loaded_Set = False
        Me.Categories7.SD_Category = Nothing
        Me.Categories7.SD_CategoryKey = Nothing
        Me.Categories7.SD_FolderColor = Nothing
        Me.Categories7.SD_FolderCount_Set = Nothing
        Me.Categories7.SD_MaxValue = Nothing
        Me.Categories7.SD_MinValue = Nothing
        Me.Categories7.Size = New System.Drawing.Size(575, 52)
        Me.Categories7.TabIndex = 6
        '
        'Categories6
        '
        Me.Categories6.AutoSize = True
        Me.Categories6.BackColor = System.Drawing.Color.White
        Me.Categories6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories6.Location = New System.Drawing.Point(0, 260)
        Me.Categories6.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories6.Name = "Categories6"
        Me.Categories6.SD_bol_Loaded_Set = False
        Me.Categories6.SD_Category = Nothing
        Me.Categories6.SD_CategoryKey = Nothing
        Me.Categories6.SD_FolderColor = Nothing
        Me.Categories6.SD_FolderCount_Set = Nothing
        Me.Categories6.SD_MaxValue = Nothing
        Me.Categories6.SD_MinValue = Nothing
        Me.Categories6.Size = New System.Drawing.Size(575, 52)
        Me.Categories6.TabIndex = 5
        '
        'Categories5
        '
        Me.Categories5.AutoSize = True
        Me.Categories5.BackColor = System.Drawing.Color.White
        Me.Categories5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories5.Location = New System.Drawing.Point(0, 208)
        Me.Categories5.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories5.Name = "Categories5"
        Me.Categories5.SD_bol_Loaded_Set = False
        Me.Categories5.SD_Category = Nothing
        Me.Categories5.SD_CategoryKey = Nothing
        Me.Categories5.SD_FolderColor = Nothing
        Me.Categories5.SD_FolderCount_Set = Nothing
        Me.Categories5.SD_MaxValue = Nothing
        Me.Categories5.SD_MinValue = Nothing
        Me.Categories5.Size = New System.Drawing.Size(575, 52)
        Me.Categories5.TabIndex = 4
        '
        'Categories4
        '
        Me.Categories4.AutoSize = True
        Me.Categories4.BackColor = System.Drawing.Color.White
        Me.Categories4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories4.Location = New System.Drawing.Point(0, 156)
        Me.Categories4.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories4.Name = "Categories4"
        Me.Categories4.SD_bol_Loaded_Set = False
        Me.Categories4.SD_Category = Nothing
        Me.Categories4.SD_CategoryKey = Nothing
        Me.Categories4.SD_FolderColor = Nothing
        Me.Categories4.SD_FolderCount_Set = Nothing
        Me.Categories4.SD_MaxValue = Nothing
        Me.Categories4.SD_MinValue = Nothing
        Me.Categories4.Size = New System.Drawing.Size(575, 52)
        Me.Categories4.TabIndex = 3
        '
        'Categories3
        '
        Me.Categories3.AutoSize = True
        Me.Categories3.BackColor = System.Drawing.Color.White
        Me.Categories3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories3.Location = New System.Drawing.Point(0, 104)
        Me.Categories3.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories3.Name = "Categories3"
        Me.Categories3.SD_bol_Loaded_Set = False
        Me.Categories3.SD_Category = Nothing
        Me.Categories3.SD_CategoryKey = Nothing
        Me.Categories3.SD_FolderColor = Nothing
        Me.Categories3.SD_FolderCount_Set = Nothing
        Me.Categories3.SD_MaxValue = Nothing
        Me.Categories3.SD_MinValue = Nothing
        Me.Categories3.Size = New System.Drawing.Size(575, 52)
        Me.Categories3.TabIndex = 2
        '
        'Categories2
        '
        Me.Categories2.AutoSize = True
        Me.Categories2.BackColor = System.Drawing.Color.White
        Me.Categories2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories2.Location = New System.Drawing.Point(0, 52)
        Me.Categories2.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories2.Name = "Categories2"
        Me.Categories2.SD_bol_Loaded_Set = False
        Me.Categories2.SD_Category = Nothing
        Me.Categories2.SD_CategoryKey = Nothing
        Me.Categories2.SD_FolderColor = Nothing
        Me.Categories2.SD_FolderCount_Set = Nothing
        Me.Categories2.SD_MaxValue = Nothing
        Me.Categories2.SD_MinValue = Nothing
        Me.Categories2.Size = New System.Drawing.Size(575, 52)
        Me.Categories2.TabIndex = 1
        '
        'Categories1
        '
        Me.Categories1.AutoSize = True
        Me.Categories1.BackColor = System.Drawing.Color.White
        Me.Categories1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Categories1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Categories1.Location = New System.Drawing.Point(0, 0)
        Me.Categories1.MinimumSize = New System.Drawing.Size(2, 50)
        Me.Categories1.Name = "Categories1"
        Me.Categories1.SD_bol_Loaded_Set = False
        Me.Categories1.SD_Category = Nothing
        Me.Categories1.SD_CategoryKey = Nothing
        Me.Categories1.SD_FolderColor = Nothing
        Me.Categories1.SD_FolderCount_Set = Nothing
        Me.Categories1.SD_MaxValue = Nothing
        Me.Categories1.SD_MinValue = Nothing
        Me.Categories1.Size = New System.Drawing.Size(575, 52)
        Me.Categories1.TabIndex = 0
        '
        'Cat_Control
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.btn_New)
        Me.Controls.Add(Me.lbl_Folder_Colour)
        Me.Controls.Add(Me.lbl_Min)
        Me.Controls.Add(Me.lbl_Max)
        Me.Controls.Add(Me.lbl_Category)
        Me.Controls.Add(Me.Panel1)
        Me.MinimumSize = New System.Drawing.Size(540, 200)
        Me.Name = "Cat_Control"
        Me.Padding = New System.Windows.Forms.Padding(0, 60, 0, 0)
        Me.Size = New System.Drawing.Size(592, 426)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Categories20 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories19 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories18 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories17 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories16 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories15 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories14 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories13 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories12 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories11 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories10 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories9 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories8 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories7 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories6 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories5 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories4 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories3 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories2 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents Categories1 As Virtual_Filing_Cabinet.Categories
    Friend WithEvents lbl_Category As System.Windows.Forms.Label
    Friend WithEvents lbl_Max As System.Windows.Forms.Label
    Friend WithEvents lbl_Min As System.Windows.Forms.Label
    Friend WithEvents lbl_Folder_Colour As System.Windows.Forms.Label
    Friend WithEvents btn_New As System.Windows.Forms.Button

End Class
