<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Category_Wizard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Category_Wizard))
        Me.Wizard1 = New SkySoftware.ShellObjects.Wizard
        Me.WizardPage1 = New SkySoftware.ShellObjects.WizardPage
        Me.pic_Category = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.SD_License1 = New Virtual_Filing_Cabinet.SD_License
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lbl_Welcome = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.WizardPage3 = New SkySoftware.ShellObjects.WizardPage
        Me.Cat_Control1 = New Virtual_Filing_Cabinet.Cat_Control
        Me.Label2 = New System.Windows.Forms.Label
        Me.WizardPage2 = New SkySoftware.ShellObjects.WizardPage
        CType(Me.Wizard1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Wizard1.SuspendLayout()
        Me.WizardPage1.SuspendLayout()
        CType(Me.pic_Category, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Wizard1
        '
        Me.Wizard1.Location = New System.Drawing.Point(0, 0)
        Me.Wizard1.Name = "Wizard1"
        Me.Wizard1.Pages.AddRange(New SkySoftware.ShellObjects.WizardPage() {Me.WizardPage1, Me.WizardPage3})
        Me.Wizard1.Size = New System.Drawing.Size(684, 514)
        Me.Wizard1.TabIndex = 0
        '
        'WizardPage1
        '
        Me.WizardPage1.BackColor = System.Drawing.Color.White
        Me.WizardPage1.Caption = "License Information"
        Me.WizardPage1.Controls.Add(Me.pic_Category)
        Me.WizardPage1.Controls.Add(Me.PictureBox3)
        Me.WizardPage1.Controls.Add(Me.SD_License1)
        Me.WizardPage1.Controls.Add(Me.PictureBox1)
        Me.WizardPage1.Controls.Add(Me.lbl_Welcome)
        Me.WizardPage1.Controls.Add(Me.Label3)
        Me.WizardPage1.Controls.Add(Me.Label1)
        Me.WizardPage1.Description = "License Activator"
        Me.WizardPage1.HelpButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage1.Location = New System.Drawing.Point(0, 0)
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.PageType = SkySoftware.ShellObjects.WizardPageType.Welcome
        Me.WizardPage1.Size = New System.Drawing.Size(684, 464)
        Me.WizardPage1.TabIndex = 8
        '
        'pic_Category
        '
        Me.pic_Category.Image = CType(resources.GetObject("pic_Category.Image"), System.Drawing.Image)
        Me.pic_Category.Location = New System.Drawing.Point(213, 180)
        Me.pic_Category.Name = "pic_Category"
        Me.pic_Category.Size = New System.Drawing.Size(500, 137)
        Me.pic_Category.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_Category.TabIndex = 10
        Me.pic_Category.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Image = My.Resources.SD_VirtualFilingCabinet_Log
        Me.PictureBox3.Location = New System.Drawing.Point(215, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(302, 76)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 9
        Me.PictureBox3.TabStop = False
        '
        'SD_License1
        '
        Me.SD_License1.Location = New System.Drawing.Point(226, 156)
        Me.SD_License1.Name = "SD_License1"
        Me.SD_License1.Size = New System.Drawing.Size(345, 208)
        Me.SD_License1.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.SD_Drawer_Manill
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 464)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lbl_Welcome
        '
        Me.lbl_Welcome.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Welcome.Location = New System.Drawing.Point(210, 362)
        Me.lbl_Welcome.Name = "lbl_Welcome"
        Me.lbl_Welcome.Size = New System.Drawing.Size(464, 50)
        Me.lbl_Welcome.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(210, 420)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(464, 25)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "To continue, click Next"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.Label1.Location = New System.Drawing.Point(210, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(464, 80)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Welcome to the Category Wizard"
        Me.Label1.UseMnemonic = False
        '
        'WizardPage3
        '
        Me.WizardPage3.Caption = "Edit the Categories (Drawers)"
        Me.WizardPage3.Controls.Add(Me.Cat_Control1)
        Me.WizardPage3.Controls.Add(Me.Label2)
        Me.WizardPage3.Description = "Use this page to Add, Edit & Delete Categories for your Filing Cabinet"
        Me.WizardPage3.HelpButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage3.Location = New System.Drawing.Point(0, 60)
        Me.WizardPage3.Name = "WizardPage3"
        Me.WizardPage3.PageType = SkySoftware.ShellObjects.WizardPageType.Interior
        Me.WizardPage3.Size = New System.Drawing.Size(684, 404)
        Me.WizardPage3.TabIndex = 10
        '
        'Cat_Control1
        '
        Me.Cat_Control1.BackColor = System.Drawing.SystemColors.Control
        Me.Cat_Control1.Location = New System.Drawing.Point(46, 13)
        Me.Cat_Control1.MinimumSize = New System.Drawing.Size(540, 200)
        Me.Cat_Control1.Name = "Cat_Control1"
        Me.Cat_Control1.Padding = New System.Windows.Forms.Padding(0, 60, 0, 0)
        Me.Cat_Control1.Size = New System.Drawing.Size(599, 374)
        Me.Cat_Control1.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(73, 406)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(438, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "NOTE: You can only delete categories once all folders for that category have been" & _
            " deleted."
        '
        'WizardPage2
        '
        Me.WizardPage2.Caption = "Importing your filing cabinet"
        Me.WizardPage2.Description = "Import directly to the Microsoft Access Database used by the RalreDor Vir" & _
            "tual Filing Cabinet"
        Me.WizardPage2.HelpButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage2.Location = New System.Drawing.Point(0, 60)
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.PageType = SkySoftware.ShellObjects.WizardPageType.Interior
        Me.WizardPage2.Size = New System.Drawing.Size(684, 404)
        Me.WizardPage2.TabIndex = 9
        '
        'Category_Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 514)
        Me.Controls.Add(Me.Wizard1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Category_Wizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Category Wizard"
        CType(Me.Wizard1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Wizard1.ResumeLayout(False)
        Me.Wizard1.PerformLayout()
        Me.WizardPage1.ResumeLayout(False)
        Me.WizardPage1.PerformLayout()
        CType(Me.pic_Category, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage3.ResumeLayout(False)
        Me.WizardPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Wizard1 As SkySoftware.ShellObjects.Wizard
    Friend WithEvents WizardPage1 As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Welcome As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents WizardPage3 As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents WizardPage2 As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents SD_License1 As Virtual_Filing_Cabinet.SD_License
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Category As System.Windows.Forms.PictureBox
    Friend WithEvents Cat_Control1 As Virtual_Filing_Cabinet.Cat_Control
End Class
