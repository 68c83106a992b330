<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Print_Wizard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Print_Wizard))
        Me.Wizard1 = New SkySoftware.ShellObjects.Wizard
        Me.WizardPage1 = New SkySoftware.ShellObjects.WizardPage
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.WizardPage2 = New SkySoftware.ShellObjects.WizardPage
        Me.btn_ClearAll = New System.Windows.Forms.Button
        Me.btn_SelectAll = New System.Windows.Forms.Button
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.WizardPage4 = New SkySoftware.ShellObjects.WizardPage
        Me.btn_ClearAll2 = New System.Windows.Forms.Button
        Me.btn_Indexes = New System.Windows.Forms.Button
        Me.btn_VerticalLabels = New System.Windows.Forms.Button
        Me.btn_CrystalTabs = New System.Windows.Forms.Button
        Me.WizardPage3 = New SkySoftware.ShellObjects.WizardPage
        Me.SD_License1 = New Virtual_Filing_Cabinet.SD_License
        CType(Me.Wizard1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Wizard1.SuspendLayout()
        Me.WizardPage1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage2.SuspendLayout()
        Me.WizardPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Wizard1
        '
        Me.Wizard1.Location = New System.Drawing.Point(0, 0)
        Me.Wizard1.Name = "Wizard1"
        Me.Wizard1.Pages.AddRange(New SkySoftware.ShellObjects.WizardPage() {Me.WizardPage1, Me.WizardPage2, Me.WizardPage4})
        Me.Wizard1.Size = New System.Drawing.Size(684, 514)
        Me.Wizard1.TabIndex = 0
        '
        'WizardPage1
        '
        Me.WizardPage1.BackColor = System.Drawing.Color.White
        Me.WizardPage1.Controls.Add(Me.SD_License1)
        Me.WizardPage1.Controls.Add(Me.PictureBox2)
        Me.WizardPage1.Controls.Add(Me.PictureBox1)
        Me.WizardPage1.Controls.Add(Me.Label1)
        Me.WizardPage1.Controls.Add(Me.Label2)
        Me.WizardPage1.Controls.Add(Me.Label3)
        Me.WizardPage1.HelpButtonEnabled = CType(1, SkySoftware.ShellObjects.AutoBoolean)
        Me.WizardPage1.HelpButtonVisible = CType(1, SkySoftware.ShellObjects.AutoBoolean)
        Me.WizardPage1.Location = New System.Drawing.Point(0, 0)
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.PageType = CType(0, SkySoftware.ShellObjects.WizardPageType)
        Me.WizardPage1.Size = New System.Drawing.Size(684, 464)
        Me.WizardPage1.TabIndex = 8
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = My.Resources.Resources.SD_VirtualFilingCabinet_Log
        Me.PictureBox2.Location = New System.Drawing.Point(215, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(302, 76)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 464)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.Label1.Location = New System.Drawing.Point(210, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(412, 80)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Welcome to the Print Wizard"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(210, 162)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(412, 50)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "This wizard allows you to edit which folders are selected for the next print run," & _
            " and then print out the tabs, labels, & indexes to maintain your filing cabinets" & _
            "."
        Me.Label2.UseMnemonic = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(210, 439)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(412, 25)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "To continue, click Next"
        '
        'WizardPage2
        '
        Me.WizardPage2.Caption = "The folders below have been selected for the Next Print Run..."
        Me.WizardPage2.Controls.Add(Me.btn_ClearAll)
        Me.WizardPage2.Controls.Add(Me.btn_SelectAll)
        Me.WizardPage2.Controls.Add(Me.CheckedListBox1)
        Me.WizardPage2.Description = "Add or Remove any additional folders..."
        Me.WizardPage2.HelpButtonEnabled = CType(1, SkySoftware.ShellObjects.AutoBoolean)
        Me.WizardPage2.HelpButtonVisible = CType(1, SkySoftware.ShellObjects.AutoBoolean)
        Me.WizardPage2.Location = New System.Drawing.Point(0, 60)
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.Size = New System.Drawing.Size(632, 339)
        Me.WizardPage2.TabIndex = 9
        '
        'btn_ClearAll
        '
        Me.btn_ClearAll.Location = New System.Drawing.Point(113, 313)
        Me.btn_ClearAll.Name = "btn_ClearAll"
        Me.btn_ClearAll.Size = New System.Drawing.Size(86, 23)
        Me.btn_ClearAll.TabIndex = 2
        Me.btn_ClearAll.Text = "Clear All"
        Me.btn_ClearAll.UseVisualStyleBackColor = True
        '
        'btn_SelectAll
        '
        Me.btn_SelectAll.Location = New System.Drawing.Point(21, 313)
        Me.btn_SelectAll.Name = "btn_SelectAll"
        Me.btn_SelectAll.Size = New System.Drawing.Size(86, 23)
        Me.btn_SelectAll.TabIndex = 1
        Me.btn_SelectAll.Text = "Select All"
        Me.btn_SelectAll.UseVisualStyleBackColor = True
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.ColumnWidth = 250
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.HorizontalScrollbar = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(21, 18)
        Me.CheckedListBox1.MultiColumn = True
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(587, 289)
        Me.CheckedListBox1.TabIndex = 0
        '
        'WizardPage4
        '
        Me.WizardPage4.Caption = "Print & Finish"
        Me.WizardPage4.Controls.Add(Me.btn_ClearAll2)
        Me.WizardPage4.Controls.Add(Me.btn_Indexes)
        Me.WizardPage4.Controls.Add(Me.btn_VerticalLabels)
        Me.WizardPage4.Controls.Add(Me.btn_CrystalTabs)
        Me.WizardPage4.Description = "Print out the documents to a color printer, and your done!"
        Me.WizardPage4.HelpButtonEnabled = CType(1, SkySoftware.ShellObjects.AutoBoolean)
        Me.WizardPage4.HelpButtonVisible = CType(1, SkySoftware.ShellObjects.AutoBoolean)
        Me.WizardPage4.Location = New System.Drawing.Point(0, 60)
        Me.WizardPage4.Name = "WizardPage4"
        Me.WizardPage4.PageType = CType(2, SkySoftware.ShellObjects.WizardPageType)
        Me.WizardPage4.Size = New System.Drawing.Size(632, 339)
        Me.WizardPage4.TabIndex = 11
        '
        'btn_ClearAll2
        '
        Me.btn_ClearAll2.Location = New System.Drawing.Point(40, 313)
        Me.btn_ClearAll2.Name = "btn_ClearAll2"
        Me.btn_ClearAll2.Size = New System.Drawing.Size(86, 23)
        Me.btn_ClearAll2.TabIndex = 7
        Me.btn_ClearAll2.Text = "Clear All"
        Me.btn_ClearAll2.UseVisualStyleBackColor = True
        '
        'btn_Indexes
        '
        Me.btn_Indexes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Indexes.Image = My.Resources.Resources.Indexes
        Me.btn_Indexes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Indexes.Location = New System.Drawing.Point(416, 51)
        Me.btn_Indexes.Name = "btn_Indexes"
        Me.btn_Indexes.Size = New System.Drawing.Size(170, 236)
        Me.btn_Indexes.TabIndex = 6
        Me.btn_Indexes.Text = "Indexes"
        Me.btn_Indexes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Indexes.UseVisualStyleBackColor = False
        '
        'btn_VerticalLabels
        '
        Me.btn_VerticalLabels.BackColor = System.Drawing.Color.Transparent
        Me.btn_VerticalLabels.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_VerticalLabels.Image = CType(resources.GetObject("btn_VerticalLabels.Image"), System.Drawing.Image)
        Me.btn_VerticalLabels.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_VerticalLabels.Location = New System.Drawing.Point(228, 51)
        Me.btn_VerticalLabels.Name = "btn_VerticalLabels"
        Me.btn_VerticalLabels.Size = New System.Drawing.Size(170, 236)
        Me.btn_VerticalLabels.TabIndex = 5
        Me.btn_VerticalLabels.Text = "Folder Labels"
        Me.btn_VerticalLabels.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_VerticalLabels.UseVisualStyleBackColor = False
        '
        'btn_CrystalTabs
        '
        Me.btn_CrystalTabs.AutoSize = True
        Me.btn_CrystalTabs.BackColor = System.Drawing.Color.Transparent
        Me.btn_CrystalTabs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_CrystalTabs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_CrystalTabs.Image = CType(resources.GetObject("btn_CrystalTabs.Image"), System.Drawing.Image)
        Me.btn_CrystalTabs.Location = New System.Drawing.Point(40, 51)
        Me.btn_CrystalTabs.Name = "btn_CrystalTabs"
        Me.btn_CrystalTabs.Size = New System.Drawing.Size(170, 236)
        Me.btn_CrystalTabs.TabIndex = 4
        Me.btn_CrystalTabs.Text = "Crystal Tabs"
        Me.btn_CrystalTabs.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_CrystalTabs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_CrystalTabs.UseVisualStyleBackColor = False
        '
        'WizardPage3
        '
        Me.WizardPage3.Caption = "Select the Templates to create:"
        Me.WizardPage3.Description = "Tabs, Vertical Filing Labels, Indexes etc."
        Me.WizardPage3.Location = New System.Drawing.Point(0, 60)
        Me.WizardPage3.Name = "WizardPage3"
        Me.WizardPage3.Size = New System.Drawing.Size(632, 339)
        Me.WizardPage3.TabIndex = 10
        '
        'SD_License1
        '
        Me.SD_License1.Location = New System.Drawing.Point(246, 224)
        Me.SD_License1.Name = "SD_License1"
        Me.SD_License1.Size = New System.Drawing.Size(343, 183)
        Me.SD_License1.TabIndex = 10
        '
        'Print_Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 514)
        Me.Controls.Add(Me.Wizard1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Print_Wizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Wizard"
        CType(Me.Wizard1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Wizard1.ResumeLayout(False)
        Me.Wizard1.PerformLayout()
        Me.WizardPage1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage2.ResumeLayout(False)
        Me.WizardPage4.ResumeLayout(False)
        Me.WizardPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Wizard1 As SkySoftware.ShellObjects.Wizard
    Friend WithEvents WizardPage1 As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents WizardPage2 As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents WizardPage3 As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents WizardPage4 As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents btn_Indexes As System.Windows.Forms.Button
    Friend WithEvents btn_VerticalLabels As System.Windows.Forms.Button
    Friend WithEvents btn_CrystalTabs As System.Windows.Forms.Button
    Friend WithEvents btn_ClearAll As System.Windows.Forms.Button
    Friend WithEvents btn_SelectAll As System.Windows.Forms.Button
    Friend WithEvents btn_ClearAll2 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents SD_License1 As Virtual_Filing_Cabinet.SD_License
End Class
