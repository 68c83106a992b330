<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Import_Wizard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Import_Wizard))
        Me.Wizard1 = New SkySoftware.ShellObjects.Wizard
        Me.WizardPage1 = New SkySoftware.ShellObjects.WizardPage
        Me.pic_Cabinets = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.WizardPage4 = New SkySoftware.ShellObjects.WizardPage
        Me.WizardPage2 = New SkySoftware.ShellObjects.WizardPage
        Me.btn_FileFinder = New System.Windows.Forms.Button
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btn_OpenDB = New System.Windows.Forms.Button
        Me.WizardPage3 = New SkySoftware.ShellObjects.WizardPage
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btn_CreateVerify = New System.Windows.Forms.Button
        Me.SD_License1 = New SD_License
        Me.Cat_Control1 = New Cat_Control
        CType(Me.Wizard1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Wizard1.SuspendLayout()
        Me.WizardPage1.SuspendLayout()
        CType(Me.pic_Cabinets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage4.SuspendLayout()
        Me.WizardPage2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage3.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Wizard1
        '
        Me.Wizard1.Location = New System.Drawing.Point(0, 0)
        Me.Wizard1.Name = "Wizard1"
        Me.Wizard1.Pages.AddRange(New SkySoftware.ShellObjects.WizardPage() {Me.WizardPage1, Me.WizardPage4, Me.WizardPage2, Me.WizardPage3})
        Me.Wizard1.Size = New System.Drawing.Size(684, 514)
        Me.Wizard1.TabIndex = 0
        '
        'WizardPage1
        '
        Me.WizardPage1.BackColor = System.Drawing.Color.White
        Me.WizardPage1.Caption = "Importing your Filing System"
        Me.WizardPage1.Controls.Add(Me.pic_Cabinets)
        Me.WizardPage1.Controls.Add(Me.SD_License1)
        Me.WizardPage1.Controls.Add(Me.PictureBox2)
        Me.WizardPage1.Controls.Add(Me.PictureBox1)
        Me.WizardPage1.Controls.Add(Me.Label1)
        Me.WizardPage1.Controls.Add(Me.Label2)
        Me.WizardPage1.Controls.Add(Me.Label3)
        Me.WizardPage1.Description = "The Virtual Filing Cabinet"
        Me.WizardPage1.HelpButtonEnabled = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage1.HelpButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage1.Location = New System.Drawing.Point(0, 0)
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.PageType = SkySoftware.ShellObjects.WizardPageType.Welcome
        Me.WizardPage1.Size = New System.Drawing.Size(684, 464)
        Me.WizardPage1.TabIndex = 8
        '
        'pic_Cabinets
        '
        Me.pic_Cabinets.Image = CType(resources.GetObject("pic_Cabinets.Image"), System.Drawing.Image)
        Me.pic_Cabinets.Location = New System.Drawing.Point(0, 165)
        Me.pic_Cabinets.Name = "pic_Cabinets"
        Me.pic_Cabinets.Size = New System.Drawing.Size(395, 305)
        Me.pic_Cabinets.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic_Cabinets.TabIndex = 23
        Me.pic_Cabinets.TabStop = False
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
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 464)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.Label1.Location = New System.Drawing.Point(210, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(464, 80)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Welcome to the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Import Your Filing System Wizard"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(411, 231)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(263, 136)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(210, 439)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(464, 25)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "To continue, click Next"
        '
        'WizardPage4
        '
        Me.WizardPage4.Caption = "Setup your Categories"
        Me.WizardPage4.Controls.Add(Me.Cat_Control1)
        Me.WizardPage4.Description = "Step 1.  Setup your Categories"
        Me.WizardPage4.HelpButtonEnabled = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage4.HelpButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage4.Location = New System.Drawing.Point(0, 60)
        Me.WizardPage4.Name = "WizardPage4"
        Me.WizardPage4.Size = New System.Drawing.Size(684, 404)
        Me.WizardPage4.TabIndex = 11
        '
        'WizardPage2
        '
        Me.WizardPage2.Caption = "Microsoft Access Database Backend"
        Me.WizardPage2.Controls.Add(Me.btn_FileFinder)
        Me.WizardPage2.Controls.Add(Me.PictureBox3)
        Me.WizardPage2.Controls.Add(Me.Label6)
        Me.WizardPage2.Controls.Add(Me.Label5)
        Me.WizardPage2.Controls.Add(Me.btn_OpenDB)
        Me.WizardPage2.Description = "Step 2.  Import your filing system index"
        Me.WizardPage2.HelpButtonEnabled = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage2.HelpButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage2.Location = New System.Drawing.Point(0, 60)
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.Size = New System.Drawing.Size(684, 404)
        Me.WizardPage2.TabIndex = 9
        '
        'btn_FileFinder
        '
        Me.btn_FileFinder.BackColor = System.Drawing.Color.LightGreen
        Me.btn_FileFinder.Location = New System.Drawing.Point(96, 350)
        Me.btn_FileFinder.Name = "btn_FileFinder"
        Me.btn_FileFinder.Size = New System.Drawing.Size(80, 36)
        Me.btn_FileFinder.TabIndex = 22
        Me.btn_FileFinder.Text = "Import FileFinder"
        Me.btn_FileFinder.UseVisualStyleBackColor = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(265, 74)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(404, 240)
        Me.PictureBox3.TabIndex = 21
        Me.PictureBox3.TabStop = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(36, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(633, 54)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CAUTION!  These are advanced options, for advanced users only." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Do n" & _
            "ot make any changes to the design of the database, as you will impair program co" & _
            "mpatibility."
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 73)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(243, 236)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = resources.GetString("Label5.Text")
        Me.Label5.UseMnemonic = False
        '
        'btn_OpenDB
        '
        Me.btn_OpenDB.BackColor = System.Drawing.Color.Silver
        Me.btn_OpenDB.Location = New System.Drawing.Point(96, 312)
        Me.btn_OpenDB.Name = "btn_OpenDB"
        Me.btn_OpenDB.Size = New System.Drawing.Size(80, 32)
        Me.btn_OpenDB.TabIndex = 0
        Me.btn_OpenDB.Text = "Open"
        Me.btn_OpenDB.UseVisualStyleBackColor = False
        '
        'WizardPage3
        '
        Me.WizardPage3.Caption = "Create your Virtual Filing Cabinet"
        Me.WizardPage3.Controls.Add(Me.PictureBox5)
        Me.WizardPage3.Controls.Add(Me.Label7)
        Me.WizardPage3.Controls.Add(Me.Label4)
        Me.WizardPage3.Controls.Add(Me.btn_CreateVerify)
        Me.WizardPage3.Description = "Step 3.  Create your Virtual Filing Cabinet"
        Me.WizardPage3.HelpButtonEnabled = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage3.HelpButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage3.Location = New System.Drawing.Point(0, 60)
        Me.WizardPage3.Name = "WizardPage3"
        Me.WizardPage3.PageType = SkySoftware.ShellObjects.WizardPageType.Wait
        Me.WizardPage3.Size = New System.Drawing.Size(684, 404)
        Me.WizardPage3.TabIndex = 10
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(284, 64)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(312, 220)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox5.TabIndex = 22
        Me.PictureBox5.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(36, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(633, 54)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CAUTION!  These are advanced options, for advanced users only." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This proc" & _
            "ess will create HEAVY network traffic until completed."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(243, 156)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = resources.GetString("Label4.Text")
        Me.Label4.UseMnemonic = False
        '
        'btn_CreateVerify
        '
        Me.btn_CreateVerify.BackColor = System.Drawing.Color.Silver
        Me.btn_CreateVerify.Location = New System.Drawing.Point(87, 257)
        Me.btn_CreateVerify.Name = "btn_CreateVerify"
        Me.btn_CreateVerify.Size = New System.Drawing.Size(126, 37)
        Me.btn_CreateVerify.TabIndex = 0
        Me.btn_CreateVerify.Text = "Create / Verify The Virtual Filing Cabinet"
        Me.btn_CreateVerify.UseVisualStyleBackColor = False
        '
        'SD_License1
        '
        Me.SD_License1.Location = New System.Drawing.Point(24, 196)
        Me.SD_License1.Name = "SD_License1"
        Me.SD_License1.Size = New System.Drawing.Size(342, 214)
        Me.SD_License1.TabIndex = 24
        '
        'Cat_Control1
        '
        Me.Cat_Control1.BackColor = System.Drawing.SystemColors.Control
        Me.Cat_Control1.Location = New System.Drawing.Point(45, 6)
        Me.Cat_Control1.MinimumSize = New System.Drawing.Size(540, 200)
        Me.Cat_Control1.Name = "Cat_Control1"
        Me.Cat_Control1.Padding = New System.Windows.Forms.Padding(0, 60, 0, 0)
        Me.Cat_Control1.Size = New System.Drawing.Size(596, 372)
        Me.Cat_Control1.TabIndex = 0
        '
        'Import_Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 514)
        Me.Controls.Add(Me.Wizard1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Import_Wizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filing System Import Wizard"
        CType(Me.Wizard1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Wizard1.ResumeLayout(False)
        Me.Wizard1.PerformLayout()
        Me.WizardPage1.ResumeLayout(False)
        CType(Me.pic_Cabinets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage4.ResumeLayout(False)
        Me.WizardPage2.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage3.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Wizard1 As SkySoftware.ShellObjects.Wizard
    Friend WithEvents WizardPage1 As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents WizardPage2 As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents WizardPage3 As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_OpenDB As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btn_CreateVerify As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pic_Cabinets As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents SD_License1 As SD_License
    Friend WithEvents WizardPage4 As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents btn_FileFinder As System.Windows.Forms.Button
    Friend WithEvents Cat_Control1 As Cat_Control

End Class
