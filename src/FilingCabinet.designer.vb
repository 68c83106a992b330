Partial Class FilingCabinet
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilingCabinet))
        Me.tlp_All = New System.Windows.Forms.TableLayoutPanel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.tlp_FolderView = New System.Windows.Forms.TableLayoutPanel
        Me.tool_folderview = New System.Windows.Forms.ToolStrip
        Me.btn_Search = New System.Windows.Forms.ToolStripButton
        Me.btn_Help = New System.Windows.Forms.ToolStripButton
        Me.lbl_License = New System.Windows.Forms.ToolStripLabel
        Me.FolderView1 = New SkySoftware.FolderViewControl.FolderView
        Me.tlp_FileView = New System.Windows.Forms.TableLayoutPanel
        Me.tool_fileview = New System.Windows.Forms.ToolStrip
        Me.btn_Up = New System.Windows.Forms.ToolStripButton
        Me.btn_NewList = New System.Windows.Forms.ToolStripDropDownButton
        Me.AnnualFolderToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MicrosoftWordDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_Cut = New System.Windows.Forms.ToolStripButton
        Me.btn_Copy = New System.Windows.Forms.ToolStripButton
        Me.btn_Paste = New System.Windows.Forms.ToolStripButton
        Me.btn_Delete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_Views = New System.Windows.Forms.ToolStripButton
        Me.btn_Print = New System.Windows.Forms.ToolStripButton
        Me.btn_Scan_Camera = New System.Windows.Forms.ToolStripButton
        Me.FileView1 = New SkySoftware.FileViewControl.FileView(Me.components)
        Me.ShComboBox1 = New SkySoftware.ShComboBoxControl.ShComboBox
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.tlp_Search = New System.Windows.Forms.TableLayoutPanel
        Me.tool_search = New System.Windows.Forms.ToolStrip
        Me.lbl_Search = New System.Windows.Forms.ToolStripLabel
        Me.tbx_Search = New System.Windows.Forms.ToolStripTextBox
        Me.btn_Refresh = New System.Windows.Forms.ToolStripButton
        Me.List_Results = New System.Windows.Forms.ListBox
        Me.tlp_FileFinder = New System.Windows.Forms.TableLayoutPanel
        Me.FileFinder_Background = New System.Windows.Forms.Panel
        Me.Category = New System.Windows.Forms.Label
        Me.Keywords = New System.Windows.Forms.Label
        Me.Title = New System.Windows.Forms.Label
        Me.Index = New System.Windows.Forms.Label
        Me.File_ID = New System.Windows.Forms.Label
        Me.lbl_IndexRange = New System.Windows.Forms.Label
        Me.Chbx_Marked = New System.Windows.Forms.CheckBox
        Me.Chbx_NetworkFolder = New System.Windows.Forms.CheckBox
        Me.lbl_Category = New System.Windows.Forms.LinkLabel
        Me.cbx_Category = New System.Windows.Forms.ComboBox
        Me.lbl_Drawer = New System.Windows.Forms.Label
        Me.picture_fix = New System.Windows.Forms.PictureBox
        Me.tbx_Index = New System.Windows.Forms.TextBox
        Me.lbl_Index = New System.Windows.Forms.Label
        Me.lbl_Keywords = New System.Windows.Forms.Label
        Me.lbl_Name = New System.Windows.Forms.Label
        Me.tbx_Keywords = New System.Windows.Forms.TextBox
        Me.tbx_Name = New System.Windows.Forms.TextBox
        Me.FileFinder_Image = New System.Windows.Forms.PictureBox
        Me.tool_filefinder = New System.Windows.Forms.ToolStrip
        Me.btn_PrintWizard = New System.Windows.Forms.ToolStripButton
        Me.btn_New = New System.Windows.Forms.ToolStripButton
        Me.btn_Edit = New System.Windows.Forms.ToolStripButton
        Me.btn_Save = New System.Windows.Forms.ToolStripButton
        Me.btn_Cancel = New System.Windows.Forms.ToolStripButton
        Me.btn_delete_folder = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lbl_SchoolName = New System.Windows.Forms.ToolStripLabel
        Me.AnnualFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MainMenu2 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnu_Upgrade = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnu_Setup_Wizard = New System.Windows.Forms.MenuItem
        Me.mnu_Import = New System.Windows.Forms.MenuItem
        Me.mnu_LicenseCategory = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.Safe_Mode = New System.Windows.Forms.MenuItem
        Me.Advanced_Mode = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.Print_Tabs_NPR = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.Print_Labels_NPR = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.Print_Labels_Drawers = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.Print_Index_Cat = New System.Windows.Forms.MenuItem
        Me.Print_Index_CatAlpha = New System.Windows.Forms.MenuItem
        Me.Print_Index_CatNumer = New System.Windows.Forms.MenuItem
        Me.Print_Index_Alp = New System.Windows.Forms.MenuItem
        Me.Print_Index_Num = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.mnu_Quit = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.Help_NewFolder = New System.Windows.Forms.MenuItem
        Me.Help_EditFolder = New System.Windows.Forms.MenuItem
        Me.Help_DeleteFolder = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.Help_PrintIndex = New System.Windows.Forms.MenuItem
        Me.Help_PrintTabs = New System.Windows.Forms.MenuItem
        Me.Help_PrintLabels = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.Help_Avery = New System.Windows.Forms.MenuItem
        Me.Help_MailMerge = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.Help_ImportTable = New System.Windows.Forms.MenuItem
        Me.Menu_UserGuide = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.ShellNotifyIcon1 = New SkySoftware.ShellObjects.ShellNotifyIcon(Me.components)
        Me.tlp_All.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tlp_FolderView.SuspendLayout()
        Me.tool_folderview.SuspendLayout()
        Me.tlp_FileView.SuspendLayout()
        Me.tool_fileview.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.tlp_Search.SuspendLayout()
        Me.tool_search.SuspendLayout()
        Me.tlp_FileFinder.SuspendLayout()
        Me.FileFinder_Background.SuspendLayout()
        CType(Me.picture_fix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileFinder_Image, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tool_filefinder.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShellNotifyIcon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlp_All
        '
        Me.tlp_All.AutoSize = True
        Me.tlp_All.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlp_All.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tlp_All.ColumnCount = 2
        Me.tlp_All.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.tlp_All.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlp_All.Controls.Add(Me.SplitContainer1, 1, 0)
        Me.tlp_All.Controls.Add(Me.SplitContainer2, 0, 0)
        Me.tlp_All.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_All.Location = New System.Drawing.Point(0, 0)
        Me.tlp_All.Name = "tlp_All"
        Me.tlp_All.Padding = New System.Windows.Forms.Padding(4)
        Me.tlp_All.RowCount = 1
        Me.tlp_All.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_All.Size = New System.Drawing.Size(784, 564)
        Me.tlp_All.TabIndex = 6
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(307, 7)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tlp_FolderView)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tlp_FileView)
        Me.SplitContainer1.Size = New System.Drawing.Size(470, 550)
        Me.SplitContainer1.SplitterDistance = 226
        Me.SplitContainer1.TabIndex = 2
        '
        'tlp_FolderView
        '
        Me.tlp_FolderView.BackColor = System.Drawing.Color.White
        Me.tlp_FolderView.ColumnCount = 1
        Me.tlp_FolderView.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_FolderView.Controls.Add(Me.tool_folderview, 0, 0)
        Me.tlp_FolderView.Controls.Add(Me.FolderView1, 0, 1)
        Me.tlp_FolderView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_FolderView.Location = New System.Drawing.Point(0, 0)
        Me.tlp_FolderView.MinimumSize = New System.Drawing.Size(0, 100)
        Me.tlp_FolderView.Name = "tlp_FolderView"
        Me.tlp_FolderView.RowCount = 2
        Me.tlp_FolderView.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlp_FolderView.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlp_FolderView.Size = New System.Drawing.Size(466, 222)
        Me.tlp_FolderView.TabIndex = 0
        '
        'tool_folderview
        '
        Me.tool_folderview.AutoSize = False
        Me.tool_folderview.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tool_folderview.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tool_folderview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_Search, Me.btn_Help, Me.lbl_License})
        Me.tool_folderview.Location = New System.Drawing.Point(1, 1)
        Me.tool_folderview.Margin = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.tool_folderview.MinimumSize = New System.Drawing.Size(0, 49)
        Me.tool_folderview.Name = "tool_folderview"
        Me.tool_folderview.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tool_folderview.Size = New System.Drawing.Size(465, 49)
        Me.tool_folderview.TabIndex = 0
        Me.tool_folderview.Text = "ToolStrip3"
        '
        'btn_Search
        '
        Me.btn_Search.Image = CType(resources.GetObject("btn_Search.Image"), System.Drawing.Image)
        Me.btn_Search.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Search.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_Search.Name = "btn_Search"
        Me.btn_Search.Size = New System.Drawing.Size(67, 46)
        Me.btn_Search.Text = "File Search"
        Me.btn_Search.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_Help
        '
        Me.btn_Help.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_Help.Image = CType(resources.GetObject("btn_Help.Image"), System.Drawing.Image)
        Me.btn_Help.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Help.Name = "btn_Help"
        Me.btn_Help.Size = New System.Drawing.Size(44, 46)
        Me.btn_Help.Text = "Help"
        Me.btn_Help.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lbl_License
        '
        Me.lbl_License.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lbl_License.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lbl_License.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_License.Name = "lbl_License"
        Me.lbl_License.Size = New System.Drawing.Size(261, 46)
        Me.lbl_License.Text = "Copyright 2008 RalreDor"
        Me.lbl_License.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FolderView1
        '
        Me.FolderView1.AllowDragDrop = False
        Me.FolderView1.AllowNodeRenaming = False
        Me.FolderView1.DefaultKeyHandling = False
        Me.FolderView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FolderView1.Location = New System.Drawing.Point(3, 53)
        Me.FolderView1.Name = "FolderView1"
        Me.FolderView1.ShowContextMenus = False
        Me.FolderView1.ShowHiddenObjects = False
        Me.FolderView1.Size = New System.Drawing.Size(460, 166)
        Me.FolderView1.TabIndex = 1
        Me.FolderView1.Text = "FolderView1"
        '
        'tlp_FileView
        '
        Me.tlp_FileView.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlp_FileView.BackColor = System.Drawing.Color.White
        Me.tlp_FileView.ColumnCount = 1
        Me.tlp_FileView.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_FileView.Controls.Add(Me.tool_fileview, 0, 0)
        Me.tlp_FileView.Controls.Add(Me.FileView1, 0, 2)
        Me.tlp_FileView.Controls.Add(Me.ShComboBox1, 0, 1)
        Me.tlp_FileView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_FileView.Location = New System.Drawing.Point(0, 0)
        Me.tlp_FileView.Name = "tlp_FileView"
        Me.tlp_FileView.RowCount = 3
        Me.tlp_FileView.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlp_FileView.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlp_FileView.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tlp_FileView.Size = New System.Drawing.Size(466, 316)
        Me.tlp_FileView.TabIndex = 0
        '
        'tool_fileview
        '
        Me.tool_fileview.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tool_fileview.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tool_fileview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_Up, Me.btn_NewList, Me.ToolStripSeparator2, Me.btn_Cut, Me.btn_Copy, Me.btn_Paste, Me.btn_Delete, Me.ToolStripSeparator3, Me.btn_Views, Me.btn_Print, Me.btn_Scan_Camera})
        Me.tool_fileview.Location = New System.Drawing.Point(1, 1)
        Me.tool_fileview.Margin = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.tool_fileview.MinimumSize = New System.Drawing.Size(0, 49)
        Me.tool_fileview.Name = "tool_fileview"
        Me.tool_fileview.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tool_fileview.Size = New System.Drawing.Size(465, 49)
        Me.tool_fileview.TabIndex = 0
        Me.tool_fileview.Text = "ToolStrip4"
        '
        'btn_Up
        '
        Me.btn_Up.Image = CType(resources.GetObject("btn_Up.Image"), System.Drawing.Image)
        Me.btn_Up.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Up.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(44, 46)
        Me.btn_Up.Text = "Up"
        Me.btn_Up.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_NewList
        '
        Me.btn_NewList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnnualFolderToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator1, Me.MicrosoftWordDocumentToolStripMenuItem})
        Me.btn_NewList.Image = CType(resources.GetObject("btn_NewList.Image"), System.Drawing.Image)
        Me.btn_NewList.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_NewList.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_NewList.Name = "btn_NewList"
        Me.btn_NewList.Size = New System.Drawing.Size(56, 46)
        Me.btn_NewList.Text = "    New"
        Me.btn_NewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'AnnualFolderToolStripMenuItem1
        '
        Me.AnnualFolderToolStripMenuItem1.Name = "AnnualFolderToolStripMenuItem1"
        Me.AnnualFolderToolStripMenuItem1.Size = New System.Drawing.Size(216, 22)
        Me.AnnualFolderToolStripMenuItem1.Text = "Annual Folder"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(216, 22)
        Me.ToolStripMenuItem2.Text = "Sub Folder"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(213, 6)
        '
        'MicrosoftWordDocumentToolStripMenuItem
        '
        Me.MicrosoftWordDocumentToolStripMenuItem.Name = "MicrosoftWordDocumentToolStripMenuItem"
        Me.MicrosoftWordDocumentToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.MicrosoftWordDocumentToolStripMenuItem.Text = "Microsoft Word Document"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 49)
        '
        'btn_Cut
        '
        Me.btn_Cut.Image = CType(resources.GetObject("btn_Cut.Image"), System.Drawing.Image)
        Me.btn_Cut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Cut.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_Cut.Name = "btn_Cut"
        Me.btn_Cut.Size = New System.Drawing.Size(44, 46)
        Me.btn_Cut.Text = "Cut"
        Me.btn_Cut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_Copy
        '
        Me.btn_Copy.Image = CType(resources.GetObject("btn_Copy.Image"), System.Drawing.Image)
        Me.btn_Copy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Copy.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_Copy.Name = "btn_Copy"
        Me.btn_Copy.Size = New System.Drawing.Size(44, 46)
        Me.btn_Copy.Text = "Copy"
        Me.btn_Copy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_Paste
        '
        Me.btn_Paste.Image = CType(resources.GetObject("btn_Paste.Image"), System.Drawing.Image)
        Me.btn_Paste.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Paste.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_Paste.Name = "btn_Paste"
        Me.btn_Paste.Size = New System.Drawing.Size(44, 46)
        Me.btn_Paste.Text = "Paste"
        Me.btn_Paste.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_Delete
        '
        Me.btn_Delete.Image = CType(resources.GetObject("btn_Delete.Image"), System.Drawing.Image)
        Me.btn_Delete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Delete.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(44, 46)
        Me.btn_Delete.Text = "Delete"
        Me.btn_Delete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 49)
        '
        'btn_Views
        '
        Me.btn_Views.Image = CType(resources.GetObject("btn_Views.Image"), System.Drawing.Image)
        Me.btn_Views.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Views.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_Views.Name = "btn_Views"
        Me.btn_Views.Size = New System.Drawing.Size(44, 46)
        Me.btn_Views.Text = "Views"
        Me.btn_Views.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_Print
        '
        Me.btn_Print.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_Print.Image = CType(resources.GetObject("btn_Print.Image"), System.Drawing.Image)
        Me.btn_Print.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(44, 46)
        Me.btn_Print.Text = "Print"
        Me.btn_Print.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_Scan_Camera
        '
        Me.btn_Scan_Camera.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_Scan_Camera.Image = CType(resources.GetObject("btn_Scan_Camera.Image"), System.Drawing.Image)
        Me.btn_Scan_Camera.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Scan_Camera.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_Scan_Camera.Name = "btn_Scan_Camera"
        Me.btn_Scan_Camera.Size = New System.Drawing.Size(44, 46)
        Me.btn_Scan_Camera.Text = "Scan"
        Me.btn_Scan_Camera.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'FileView1
        '
        Me.FileView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileView1.Location = New System.Drawing.Point(3, 83)
        Me.FileView1.Name = "FileView1"
        Me.FileView1.ShowHiddenItems = False
        Me.FileView1.ShowSpecialFolders = False
        Me.FileView1.Size = New System.Drawing.Size(460, 230)
        Me.FileView1.TabIndex = 1
        Me.FileView1.Text = "FileView1"
        '
        'ShComboBox1
        '
        Me.ShComboBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShComboBox1.Location = New System.Drawing.Point(3, 53)
        Me.ShComboBox1.Name = "ShComboBox1"
        Me.ShComboBox1.Size = New System.Drawing.Size(460, 22)
        Me.ShComboBox1.TabIndex = 2
        Me.ShComboBox1.Text = "ShComboBox1"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(7, 7)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.AutoScroll = True
        Me.SplitContainer2.Panel1.Controls.Add(Me.tlp_Search)
        Me.SplitContainer2.Panel1MinSize = 100
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer2.Panel2.Controls.Add(Me.tlp_FileFinder)
        Me.SplitContainer2.Panel2MinSize = 60
        Me.SplitContainer2.Size = New System.Drawing.Size(294, 550)
        Me.SplitContainer2.SplitterDistance = 125
        Me.SplitContainer2.TabIndex = 3
        '
        'tlp_Search
        '
        Me.tlp_Search.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlp_Search.BackColor = System.Drawing.Color.White
        Me.tlp_Search.ColumnCount = 1
        Me.tlp_Search.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_Search.Controls.Add(Me.tool_search, 0, 0)
        Me.tlp_Search.Controls.Add(Me.List_Results, 0, 1)
        Me.tlp_Search.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_Search.Location = New System.Drawing.Point(0, 0)
        Me.tlp_Search.Name = "tlp_Search"
        Me.tlp_Search.RowCount = 2
        Me.tlp_Search.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlp_Search.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlp_Search.Size = New System.Drawing.Size(290, 121)
        Me.tlp_Search.TabIndex = 0
        '
        'tool_search
        '
        Me.tool_search.AutoSize = False
        Me.tool_search.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tool_search.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tool_search.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbl_Search, Me.tbx_Search, Me.btn_Refresh})
        Me.tool_search.Location = New System.Drawing.Point(1, 1)
        Me.tool_search.Margin = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.tool_search.MinimumSize = New System.Drawing.Size(0, 49)
        Me.tool_search.Name = "tool_search"
        Me.tool_search.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tool_search.Size = New System.Drawing.Size(289, 49)
        Me.tool_search.TabIndex = 0
        Me.tool_search.Text = "ToolStrip1"
        '
        'lbl_Search
        '
        Me.lbl_Search.Name = "lbl_Search"
        Me.lbl_Search.Size = New System.Drawing.Size(78, 46)
        Me.lbl_Search.Text = "Folder Search"
        '
        'tbx_Search
        '
        Me.tbx_Search.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbx_Search.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbx_Search.MaxLength = 20
        Me.tbx_Search.Name = "tbx_Search"
        Me.tbx_Search.Size = New System.Drawing.Size(100, 49)
        '
        'btn_Refresh
        '
        Me.btn_Refresh.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_Refresh.Image = CType(resources.GetObject("btn_Refresh.Image"), System.Drawing.Image)
        Me.btn_Refresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Refresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Refresh.Name = "btn_Refresh"
        Me.btn_Refresh.Size = New System.Drawing.Size(50, 46)
        Me.btn_Refresh.Text = "Refresh"
        Me.btn_Refresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'List_Results
        '
        Me.List_Results.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.List_Results.Dock = System.Windows.Forms.DockStyle.Top
        Me.List_Results.FormattingEnabled = True
        Me.List_Results.Location = New System.Drawing.Point(0, 50)
        Me.List_Results.Margin = New System.Windows.Forms.Padding(0)
        Me.List_Results.MinimumSize = New System.Drawing.Size(225, 65)
        Me.List_Results.Name = "List_Results"
        Me.List_Results.Size = New System.Drawing.Size(290, 182)
        Me.List_Results.TabIndex = 1
        '
        'tlp_FileFinder
        '
        Me.tlp_FileFinder.BackColor = System.Drawing.Color.White
        Me.tlp_FileFinder.ColumnCount = 1
        Me.tlp_FileFinder.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_FileFinder.Controls.Add(Me.FileFinder_Background, 0, 1)
        Me.tlp_FileFinder.Controls.Add(Me.tool_filefinder, 0, 0)
        Me.tlp_FileFinder.Controls.Add(Me.Panel1, 0, 2)
        Me.tlp_FileFinder.Dock = System.Windows.Forms.DockStyle.Top
        Me.tlp_FileFinder.Location = New System.Drawing.Point(0, 0)
        Me.tlp_FileFinder.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp_FileFinder.MinimumSize = New System.Drawing.Size(0, 49)
        Me.tlp_FileFinder.Name = "tlp_FileFinder"
        Me.tlp_FileFinder.RowCount = 3
        Me.tlp_FileFinder.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlp_FileFinder.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 298.0!))
        Me.tlp_FileFinder.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.tlp_FileFinder.Size = New System.Drawing.Size(290, 460)
        Me.tlp_FileFinder.TabIndex = 0
        '
        'FileFinder_Background
        '
        Me.FileFinder_Background.BackColor = System.Drawing.Color.White
        Me.FileFinder_Background.BackgroundImage = CType(resources.GetObject("FileFinder_Background.BackgroundImage"), System.Drawing.Image)
        Me.FileFinder_Background.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.FileFinder_Background.Controls.Add(Me.Category)
        Me.FileFinder_Background.Controls.Add(Me.Keywords)
        Me.FileFinder_Background.Controls.Add(Me.Title)
        Me.FileFinder_Background.Controls.Add(Me.Index)
        Me.FileFinder_Background.Controls.Add(Me.File_ID)
        Me.FileFinder_Background.Controls.Add(Me.lbl_IndexRange)
        Me.FileFinder_Background.Controls.Add(Me.Chbx_Marked)
        Me.FileFinder_Background.Controls.Add(Me.Chbx_NetworkFolder)
        Me.FileFinder_Background.Controls.Add(Me.lbl_Category)
        Me.FileFinder_Background.Controls.Add(Me.cbx_Category)
        Me.FileFinder_Background.Controls.Add(Me.lbl_Drawer)
        Me.FileFinder_Background.Controls.Add(Me.picture_fix)
        Me.FileFinder_Background.Controls.Add(Me.tbx_Index)
        Me.FileFinder_Background.Controls.Add(Me.lbl_Index)
        Me.FileFinder_Background.Controls.Add(Me.lbl_Keywords)
        Me.FileFinder_Background.Controls.Add(Me.lbl_Name)
        Me.FileFinder_Background.Controls.Add(Me.tbx_Keywords)
        Me.FileFinder_Background.Controls.Add(Me.tbx_Name)
        Me.FileFinder_Background.Controls.Add(Me.FileFinder_Image)
        Me.FileFinder_Background.Location = New System.Drawing.Point(0, 53)
        Me.FileFinder_Background.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.FileFinder_Background.MaximumSize = New System.Drawing.Size(394, 369)
        Me.FileFinder_Background.MinimumSize = New System.Drawing.Size(296, 0)
        Me.FileFinder_Background.Name = "FileFinder_Background"
        Me.FileFinder_Background.Size = New System.Drawing.Size(296, 293)
        Me.FileFinder_Background.TabIndex = 2
        '
        'Category
        '
        Me.Category.BackColor = System.Drawing.Color.Transparent
        Me.Category.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Category.Location = New System.Drawing.Point(77, 226)
        Me.Category.Name = "Category"
        Me.Category.Size = New System.Drawing.Size(137, 25)
        Me.Category.TabIndex = 30
        Me.Category.Text = "Category"
        Me.Category.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Category.Visible = False
        '
        'Keywords
        '
        Me.Keywords.AutoSize = True
        Me.Keywords.BackColor = System.Drawing.Color.Transparent
        Me.Keywords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Keywords.Location = New System.Drawing.Point(27, 89)
        Me.Keywords.Name = "Keywords"
        Me.Keywords.Size = New System.Drawing.Size(61, 13)
        Me.Keywords.TabIndex = 29
        Me.Keywords.Text = "Keywords"
        Me.Keywords.Visible = False
        '
        'Title
        '
        Me.Title.AutoSize = True
        Me.Title.BackColor = System.Drawing.Color.Transparent
        Me.Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Title.Location = New System.Drawing.Point(27, 24)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(32, 13)
        Me.Title.TabIndex = 28
        Me.Title.Text = "Title"
        Me.Title.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Title.Visible = False
        '
        'Index
        '
        Me.Index.AutoSize = True
        Me.Index.BackColor = System.Drawing.Color.Transparent
        Me.Index.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Index.Location = New System.Drawing.Point(218, -2)
        Me.Index.Name = "Index"
        Me.Index.Size = New System.Drawing.Size(38, 13)
        Me.Index.TabIndex = 27
        Me.Index.Text = "Index"
        Me.Index.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Index.Visible = False
        '
        'File_ID
        '
        Me.File_ID.AutoSize = True
        Me.File_ID.BackColor = System.Drawing.Color.Transparent
        Me.File_ID.Location = New System.Drawing.Point(336, 353)
        Me.File_ID.Name = "File_ID"
        Me.File_ID.Size = New System.Drawing.Size(40, 13)
        Me.File_ID.TabIndex = 21
        Me.File_ID.Text = "File_ID"
        Me.File_ID.Visible = False
        '
        'lbl_IndexRange
        '
        Me.lbl_IndexRange.BackColor = System.Drawing.Color.Transparent
        Me.lbl_IndexRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_IndexRange.Location = New System.Drawing.Point(306, 273)
        Me.lbl_IndexRange.Name = "lbl_IndexRange"
        Me.lbl_IndexRange.Size = New System.Drawing.Size(70, 19)
        Me.lbl_IndexRange.TabIndex = 20
        Me.lbl_IndexRange.Text = "000-099"
        Me.lbl_IndexRange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Chbx_Marked
        '
        Me.Chbx_Marked.AutoSize = True
        Me.Chbx_Marked.BackColor = System.Drawing.Color.Transparent
        Me.Chbx_Marked.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chbx_Marked.Location = New System.Drawing.Point(171, 160)
        Me.Chbx_Marked.Name = "Chbx_Marked"
        Me.Chbx_Marked.Size = New System.Drawing.Size(116, 17)
        Me.Chbx_Marked.TabIndex = 18
        Me.Chbx_Marked.TabStop = False
        Me.Chbx_Marked.Text = "Next Print Run?"
        Me.Chbx_Marked.UseVisualStyleBackColor = False
        Me.Chbx_Marked.Visible = False
        '
        'Chbx_NetworkFolder
        '
        Me.Chbx_NetworkFolder.AutoSize = True
        Me.Chbx_NetworkFolder.BackColor = System.Drawing.Color.Transparent
        Me.Chbx_NetworkFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chbx_NetworkFolder.Location = New System.Drawing.Point(3, 349)
        Me.Chbx_NetworkFolder.Name = "Chbx_NetworkFolder"
        Me.Chbx_NetworkFolder.Size = New System.Drawing.Size(112, 17)
        Me.Chbx_NetworkFolder.TabIndex = 17
        Me.Chbx_NetworkFolder.TabStop = False
        Me.Chbx_NetworkFolder.Text = "Network Folder"
        Me.Chbx_NetworkFolder.UseVisualStyleBackColor = False
        Me.Chbx_NetworkFolder.Visible = False
        '
        'lbl_Category
        '
        Me.lbl_Category.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Category.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Category.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lbl_Category.LinkColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Category.Location = New System.Drawing.Point(77, 241)
        Me.lbl_Category.Name = "lbl_Category"
        Me.lbl_Category.Size = New System.Drawing.Size(148, 40)
        Me.lbl_Category.TabIndex = 4
        Me.lbl_Category.TabStop = True
        Me.lbl_Category.Text = "Human Resource Management"
        Me.lbl_Category.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Category.UseMnemonic = False
        '
        'cbx_Category
        '
        Me.cbx_Category.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbx_Category.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbx_Category.FormattingEnabled = True
        Me.cbx_Category.Location = New System.Drawing.Point(32, 252)
        Me.cbx_Category.Name = "cbx_Category"
        Me.cbx_Category.Size = New System.Drawing.Size(231, 24)
        Me.cbx_Category.TabIndex = 5
        Me.cbx_Category.TabStop = False
        Me.cbx_Category.Visible = False
        '
        'lbl_Drawer
        '
        Me.lbl_Drawer.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Drawer.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Drawer.Location = New System.Drawing.Point(0, 2)
        Me.lbl_Drawer.Name = "lbl_Drawer"
        Me.lbl_Drawer.Size = New System.Drawing.Size(289, 37)
        Me.lbl_Drawer.TabIndex = 19
        Me.lbl_Drawer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Drawer.Visible = False
        '
        'picture_fix
        '
        Me.picture_fix.Image = My.Resources.Resources.SD_back3
        Me.picture_fix.Location = New System.Drawing.Point(0, 0)
        Me.picture_fix.Margin = New System.Windows.Forms.Padding(0)
        Me.picture_fix.Name = "picture_fix"
        Me.picture_fix.Size = New System.Drawing.Size(296, 15)
        Me.picture_fix.TabIndex = 31
        Me.picture_fix.TabStop = False
        '
        'tbx_Index
        '
        Me.tbx_Index.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbx_Index.Location = New System.Drawing.Point(174, 15)
        Me.tbx_Index.MaxLength = 10
        Me.tbx_Index.Name = "tbx_Index"
        Me.tbx_Index.Size = New System.Drawing.Size(80, 22)
        Me.tbx_Index.TabIndex = 23
        Me.tbx_Index.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbx_Index.Visible = False
        '
        'lbl_Index
        '
        Me.lbl_Index.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Index.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Index.Location = New System.Drawing.Point(171, 17)
        Me.lbl_Index.Name = "lbl_Index"
        Me.lbl_Index.Size = New System.Drawing.Size(85, 22)
        Me.lbl_Index.TabIndex = 0
        Me.lbl_Index.Text = "99"
        Me.lbl_Index.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Keywords
        '
        Me.lbl_Keywords.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Keywords.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Keywords.Location = New System.Drawing.Point(27, 102)
        Me.lbl_Keywords.Name = "lbl_Keywords"
        Me.lbl_Keywords.Size = New System.Drawing.Size(254, 58)
        Me.lbl_Keywords.TabIndex = 2
        Me.lbl_Keywords.Text = "Label3"
        Me.lbl_Keywords.UseMnemonic = False
        '
        'lbl_Name
        '
        Me.lbl_Name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Name.Location = New System.Drawing.Point(27, 39)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(254, 50)
        Me.lbl_Name.TabIndex = 1
        Me.lbl_Name.Text = "Label2"
        Me.lbl_Name.UseMnemonic = False
        '
        'tbx_Keywords
        '
        Me.tbx_Keywords.AcceptsReturn = True
        Me.tbx_Keywords.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbx_Keywords.Location = New System.Drawing.Point(28, 102)
        Me.tbx_Keywords.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tbx_Keywords.MaxLength = 220
        Me.tbx_Keywords.Multiline = True
        Me.tbx_Keywords.Name = "tbx_Keywords"
        Me.tbx_Keywords.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbx_Keywords.Size = New System.Drawing.Size(265, 58)
        Me.tbx_Keywords.TabIndex = 25
        Me.tbx_Keywords.Text = "Keywords"
        Me.tbx_Keywords.Visible = False
        '
        'tbx_Name
        '
        Me.tbx_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbx_Name.Location = New System.Drawing.Point(28, 38)
        Me.tbx_Name.MaxLength = 50
        Me.tbx_Name.Multiline = True
        Me.tbx_Name.Name = "tbx_Name"
        Me.tbx_Name.Size = New System.Drawing.Size(248, 50)
        Me.tbx_Name.TabIndex = 24
        Me.tbx_Name.Visible = False
        '
        'FileFinder_Image
        '
        Me.FileFinder_Image.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileFinder_Image.Image = CType(resources.GetObject("FileFinder_Image.Image"), System.Drawing.Image)
        Me.FileFinder_Image.Location = New System.Drawing.Point(0, 0)
        Me.FileFinder_Image.Margin = New System.Windows.Forms.Padding(0)
        Me.FileFinder_Image.Name = "FileFinder_Image"
        Me.FileFinder_Image.Size = New System.Drawing.Size(296, 293)
        Me.FileFinder_Image.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.FileFinder_Image.TabIndex = 22
        Me.FileFinder_Image.TabStop = False
        '
        'tool_filefinder
        '
        Me.tool_filefinder.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tool_filefinder.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tool_filefinder.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_PrintWizard, Me.btn_New, Me.btn_Edit, Me.btn_Save, Me.btn_Cancel, Me.btn_delete_folder})
        Me.tool_filefinder.Location = New System.Drawing.Point(1, 1)
        Me.tool_filefinder.Margin = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.tool_filefinder.MinimumSize = New System.Drawing.Size(0, 49)
        Me.tool_filefinder.Name = "tool_filefinder"
        Me.tool_filefinder.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tool_filefinder.Size = New System.Drawing.Size(289, 49)
        Me.tool_filefinder.TabIndex = 0
        Me.tool_filefinder.Text = "ToolStrip2"
        '
        'btn_PrintWizard
        '
        Me.btn_PrintWizard.Image = CType(resources.GetObject("btn_PrintWizard.Image"), System.Drawing.Image)
        Me.btn_PrintWizard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_PrintWizard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_PrintWizard.Name = "btn_PrintWizard"
        Me.btn_PrintWizard.Size = New System.Drawing.Size(75, 46)
        Me.btn_PrintWizard.Text = "Print Wizard"
        Me.btn_PrintWizard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_New
        '
        Me.btn_New.Image = CType(resources.GetObject("btn_New.Image"), System.Drawing.Image)
        Me.btn_New.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_New.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_New.Name = "btn_New"
        Me.btn_New.Size = New System.Drawing.Size(44, 46)
        Me.btn_New.Text = "New"
        Me.btn_New.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_Edit
        '
        Me.btn_Edit.Enabled = False
        Me.btn_Edit.Image = CType(resources.GetObject("btn_Edit.Image"), System.Drawing.Image)
        Me.btn_Edit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Edit.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_Edit.Name = "btn_Edit"
        Me.btn_Edit.Size = New System.Drawing.Size(44, 46)
        Me.btn_Edit.Text = "Edit"
        Me.btn_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_Save
        '
        Me.btn_Save.Image = CType(resources.GetObject("btn_Save.Image"), System.Drawing.Image)
        Me.btn_Save.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Save.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(44, 46)
        Me.btn_Save.Text = "Save"
        Me.btn_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_Save.Visible = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Image = CType(resources.GetObject("btn_Cancel.Image"), System.Drawing.Image)
        Me.btn_Cancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Cancel.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(47, 46)
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_Cancel.Visible = False
        '
        'btn_delete_folder
        '
        Me.btn_delete_folder.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_delete_folder.AutoSize = False
        Me.btn_delete_folder.Enabled = False
        Me.btn_delete_folder.Image = CType(resources.GetObject("btn_delete_folder.Image"), System.Drawing.Image)
        Me.btn_delete_folder.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_delete_folder.ImageTransparentColor = System.Drawing.Color.White
        Me.btn_delete_folder.Name = "btn_delete_folder"
        Me.btn_delete_folder.Size = New System.Drawing.Size(44, 46)
        Me.btn_delete_folder.Text = "Delete"
        Me.btn_delete_folder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 351)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(284, 106)
        Me.Panel1.TabIndex = 3
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.SD_VirtualFilingCabinet_Log
        Me.PictureBox1.Location = New System.Drawing.Point(0, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(284, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'lbl_SchoolName
        '
        Me.lbl_SchoolName.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lbl_SchoolName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_SchoolName.Name = "lbl_SchoolName"
        Me.lbl_SchoolName.Size = New System.Drawing.Size(89, 46)
        Me.lbl_SchoolName.Text = "School Name"
        '
        'AnnualFolderToolStripMenuItem
        '
        Me.AnnualFolderToolStripMenuItem.Name = "AnnualFolderToolStripMenuItem"
        Me.AnnualFolderToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.AnnualFolderToolStripMenuItem.Text = "Annual Folder"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "File"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Edit"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "Help"
        '
        'MainMenu2
        '
        Me.MainMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_Upgrade, Me.MenuItem4, Me.MenuItem5})
        '
        'mnu_Upgrade
        '
        Me.mnu_Upgrade.Index = 0
        Me.mnu_Upgrade.Text = "Upgrade Now"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_Setup_Wizard, Me.mnu_Import, Me.mnu_LicenseCategory, Me.MenuItem9, Me.Safe_Mode, Me.Advanced_Mode, Me.MenuItem24, Me.MenuItem10, Me.MenuItem26, Me.MenuItem11, Me.mnu_Quit})
        Me.MenuItem4.Text = "File"
        '
        'mnu_Setup_Wizard
        '
        Me.mnu_Setup_Wizard.Index = 0
        Me.mnu_Setup_Wizard.Text = "Installation Wizard"
        '
        'mnu_Import
        '
        Me.mnu_Import.Index = 1
        Me.mnu_Import.Text = "Import Wizard"
        '
        'mnu_LicenseCategory
        '
        Me.mnu_LicenseCategory.Index = 2
        Me.mnu_LicenseCategory.Text = "Category Wizard"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 3
        Me.MenuItem9.Text = "-"
        '
        'Safe_Mode
        '
        Me.Safe_Mode.Index = 4
        Me.Safe_Mode.Text = "Safe Mode"
        '
        'Advanced_Mode
        '
        Me.Advanced_Mode.Index = 5
        Me.Advanced_Mode.Text = "Advanced Mode"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 6
        Me.MenuItem24.Text = "-"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 7
        Me.MenuItem10.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem12, Me.MenuItem13, Me.MenuItem16, Me.MenuItem14})
        Me.MenuItem10.Text = "Print"
        Me.MenuItem10.Visible = False
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 0
        Me.MenuItem12.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Print_Tabs_NPR})
        Me.MenuItem12.Text = "Crystal Tabs"
        '
        'Print_Tabs_NPR
        '
        Me.Print_Tabs_NPR.Index = 0
        Me.Print_Tabs_NPR.Text = "Next Print Run"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 1
        Me.MenuItem13.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Print_Labels_NPR, Me.MenuItem7, Me.Print_Labels_Drawers, Me.MenuItem20})
        Me.MenuItem13.Text = "Filing Cabinet Labels"
        '
        'Print_Labels_NPR
        '
        Me.Print_Labels_NPR.Index = 0
        Me.Print_Labels_NPR.Text = "Next Print Run"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Text = "-"
        '
        'Print_Labels_Drawers
        '
        Me.Print_Labels_Drawers.Index = 2
        Me.Print_Labels_Drawers.Text = "Filing Cabinet Drawer Labels"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 3
        Me.MenuItem20.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem21, Me.MenuItem22})
        Me.MenuItem20.Text = "Archive Labels"
        Me.MenuItem20.Visible = False
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 0
        Me.MenuItem21.Text = "Box Inserts"
        Me.MenuItem21.Visible = False
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 1
        Me.MenuItem22.Text = "Full Box Labels"
        Me.MenuItem22.Visible = False
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 2
        Me.MenuItem16.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem17, Me.MenuItem18, Me.MenuItem19})
        Me.MenuItem16.Text = "Codafile Lateral Files"
        Me.MenuItem16.Visible = False
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 0
        Me.MenuItem17.Text = "Next Print Run"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 1
        Me.MenuItem18.Text = "All"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 2
        Me.MenuItem19.Text = "-"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 3
        Me.MenuItem14.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Print_Index_Cat, Me.Print_Index_Alp, Me.Print_Index_Num, Me.MenuItem15})
        Me.MenuItem14.Text = "Indexes"
        '
        'Print_Index_Cat
        '
        Me.Print_Index_Cat.Index = 0
        Me.Print_Index_Cat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Print_Index_CatAlpha, Me.Print_Index_CatNumer})
        Me.Print_Index_Cat.Text = "Categorised"
        '
        'Print_Index_CatAlpha
        '
        Me.Print_Index_CatAlpha.Index = 0
        Me.Print_Index_CatAlpha.Text = "Alphabetical"
        '
        'Print_Index_CatNumer
        '
        Me.Print_Index_CatNumer.Index = 1
        Me.Print_Index_CatNumer.Text = "Numerical"
        '
        'Print_Index_Alp
        '
        Me.Print_Index_Alp.Index = 1
        Me.Print_Index_Alp.Text = "Alphabetical"
        '
        'Print_Index_Num
        '
        Me.Print_Index_Num.Index = 2
        Me.Print_Index_Num.Text = "Numerical"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 3
        Me.MenuItem15.Text = "-"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 8
        Me.MenuItem26.Text = "Print Wizard"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 9
        Me.MenuItem11.Text = "-"
        '
        'mnu_Quit
        '
        Me.mnu_Quit.Index = 10
        Me.mnu_Quit.Text = "Quit"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 2
        Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem29, Me.Menu_UserGuide, Me.MenuItem28, Me.MenuItem25, Me.MenuItem27})
        Me.MenuItem5.Text = "Help"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 0
        Me.MenuItem29.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Help_NewFolder, Me.Help_EditFolder, Me.Help_DeleteFolder, Me.MenuItem33, Me.Help_PrintIndex, Me.Help_PrintTabs, Me.Help_PrintLabels, Me.MenuItem37, Me.Help_Avery, Me.Help_MailMerge, Me.MenuItem6, Me.Help_ImportTable})
        Me.MenuItem29.Text = "How Do I ?"
        '
        'Help_NewFolder
        '
        Me.Help_NewFolder.Index = 0
        Me.Help_NewFolder.Text = "&Add a new Folder to the Filing System ?"
        '
        'Help_EditFolder
        '
        Me.Help_EditFolder.Index = 1
        Me.Help_EditFolder.Text = "&Edit an existing Folder in the Filing System ?"
        '
        'Help_DeleteFolder
        '
        Me.Help_DeleteFolder.Index = 2
        Me.Help_DeleteFolder.Text = "&Delete an existing Folder in the Filing System ?"
        '
        'MenuItem33
        '
        Me.MenuItem33.Index = 3
        Me.MenuItem33.Text = "-"
        '
        'Help_PrintIndex
        '
        Me.Help_PrintIndex.Index = 4
        Me.Help_PrintIndex.Text = "Print out an Index ?"
        '
        'Help_PrintTabs
        '
        Me.Help_PrintTabs.Index = 5
        Me.Help_PrintTabs.Text = "Print out Crystal Tab Inserts ?"
        '
        'Help_PrintLabels
        '
        Me.Help_PrintLabels.Index = 6
        Me.Help_PrintLabels.Text = "Print out Labels for our Folders ?"
        '
        'MenuItem37
        '
        Me.MenuItem37.Index = 7
        Me.MenuItem37.Text = "-"
        '
        'Help_Avery
        '
        Me.Help_Avery.Index = 8
        Me.Help_Avery.Text = "Use the Avery Wizard for Microsoft Office ?"
        '
        'Help_MailMerge
        '
        Me.Help_MailMerge.Index = 9
        Me.Help_MailMerge.Text = "Use the Microsoft Word Mail Merge feature ?"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 10
        Me.MenuItem6.Text = "-"
        '
        'Help_ImportTable
        '
        Me.Help_ImportTable.Index = 11
        Me.Help_ImportTable.Text = "Import a list of folders from a table or spreadsheet ?"
        '
        'Menu_UserGuide
        '
        Me.Menu_UserGuide.Index = 1
        Me.Menu_UserGuide.Text = "User Guide"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 2
        Me.MenuItem28.Text = "-"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 3
        Me.MenuItem25.Text = "About The Virtual Filing Cabinet"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 4
        Me.MenuItem27.Text = "About RalreDor"
        '
        'ShellNotifyIcon1
        '
        Me.ShellNotifyIcon1.Animate = True
        Me.ShellNotifyIcon1.AnimRepeatCount = 10
        Me.ShellNotifyIcon1.BalloonStyle = True
        Me.ShellNotifyIcon1.BalloonText = "The RalreDor Virtual Filing Cabinet"
        Me.ShellNotifyIcon1.BalloonTimeout = 10000
        Me.ShellNotifyIcon1.BalloonTitle = "Click Here to Reactivate the Virtual Filing Cabinet later..."
        Me.ShellNotifyIcon1.ImageList.Streamer = CType(resources.GetObject("ShellNotifyIcon1.ImageList.Streamer"), SkySoftware.ShellObjects.TrayImageListStreamer)
        Me.ShellNotifyIcon1.Tooltip = "Clicking here will activate the Virtual Filing Cabinet"
        Me.ShellNotifyIcon1.Host = Me
        '
        'FilingCabinet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(784, 564)
        Me.Controls.Add(Me.tlp_All)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu2
        Me.Name = "FilingCabinet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "The RalreDor Virtual Filing Cabinet"
        Me.tlp_All.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.tlp_FolderView.ResumeLayout(False)
        Me.tool_folderview.ResumeLayout(False)
        Me.tool_folderview.PerformLayout()
        Me.tlp_FileView.ResumeLayout(False)
        Me.tlp_FileView.PerformLayout()
        Me.tool_fileview.ResumeLayout(False)
        Me.tool_fileview.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.tlp_Search.ResumeLayout(False)
        Me.tool_search.ResumeLayout(False)
        Me.tool_search.PerformLayout()
        Me.tlp_FileFinder.ResumeLayout(False)
        Me.tlp_FileFinder.PerformLayout()
        Me.FileFinder_Background.ResumeLayout(False)
        Me.FileFinder_Background.PerformLayout()
        CType(Me.picture_fix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileFinder_Image, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tool_filefinder.ResumeLayout(False)
        Me.tool_filefinder.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShellNotifyIcon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
