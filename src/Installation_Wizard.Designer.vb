<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Installation_Wizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Installation_Wizard))
        Me.Wizard1 = New SkySoftware.ShellObjects.Wizard
        Me.WizardPage1 = New SkySoftware.ShellObjects.WizardPage
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.WizardInstallation = New SkySoftware.ShellObjects.WizardPage
        Me.grpbox_Activated = New System.Windows.Forms.GroupBox
        Me.cmd_Install = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.grpbox_Installed = New System.Windows.Forms.GroupBox
        Me.Step3_Picture = New System.Windows.Forms.PictureBox
        Me.Step2_Picture = New System.Windows.Forms.PictureBox
        Me.Step1_Picture = New System.Windows.Forms.PictureBox
        Me.lbl_Status_FilingCabinetExists = New System.Windows.Forms.Label
        Me.lbl_Status_Network_Filing = New System.Windows.Forms.Label
        Me.lbl_Status_DBLocation = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lbl_Step3 = New System.Windows.Forms.Label
        Me.cmdInstall_VFC = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmdVFC_Location = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdConnect = New System.Windows.Forms.Button
        Me.WizardPage2 = New SkySoftware.ShellObjects.WizardPage
        Me.WizardPage3 = New SkySoftware.ShellObjects.WizardPage
        Me.WizardPage5 = New SkySoftware.ShellObjects.WizardPage
        Me.WizardPage4 = New SkySoftware.ShellObjects.WizardPage
        Me.WizardActivatedPage = New SkySoftware.ShellObjects.WizardPage
        CType(Me.Wizard1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Wizard1.SuspendLayout()
        Me.WizardPage1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardInstallation.SuspendLayout()
        Me.grpbox_Activated.SuspendLayout()
        Me.grpbox_Installed.SuspendLayout()
        CType(Me.Step3_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Step2_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Step1_Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Wizard1
        '
        Me.Wizard1.Location = New System.Drawing.Point(0, 0)
        Me.Wizard1.Name = "Wizard1"
        Me.Wizard1.Pages.AddRange(New SkySoftware.ShellObjects.WizardPage() {Me.WizardPage1, Me.WizardInstallation})
        Me.Wizard1.Size = New System.Drawing.Size(684, 514)
        Me.Wizard1.TabIndex = 0
        '
        'WizardPage1
        '
        Me.WizardPage1.BackButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage1.BackColor = System.Drawing.Color.White
        Me.WizardPage1.CancelButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[False]
        Me.WizardPage1.Caption = "Caption"
        Me.WizardPage1.Controls.Add(Me.PictureBox2)
        Me.WizardPage1.Controls.Add(Me.PictureBox1)
        Me.WizardPage1.Controls.Add(Me.Label1)
        Me.WizardPage1.Controls.Add(Me.Label2)
        Me.WizardPage1.Controls.Add(Me.Label3)
        Me.WizardPage1.Description = "Description"
        Me.WizardPage1.HelpButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage1.Location = New System.Drawing.Point(0, 0)
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.PageType = SkySoftware.ShellObjects.WizardPageType.Welcome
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
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.SD_Drawer_Green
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
        Me.Label1.Location = New System.Drawing.Point(210, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(381, 55)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Welcome to the Installation Wizard"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(210, 172)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(381, 50)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Contains Network, Database && Customisation Settings."
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(210, 439)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(371, 25)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "To continue, click Next"
        '
        'WizardInstallation
        '
        Me.WizardInstallation.CancelButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardInstallation.Caption = "Database & Storage Path Settings"
        Me.WizardInstallation.Controls.Add(Me.grpbox_Activated)
        Me.WizardInstallation.Controls.Add(Me.grpbox_Installed)
        Me.WizardInstallation.Description = ""
        Me.WizardInstallation.HelpButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardInstallation.Location = New System.Drawing.Point(0, 60)
        Me.WizardInstallation.Name = "WizardInstallation"
        Me.WizardInstallation.PageType = SkySoftware.ShellObjects.WizardPageType.Custom
        Me.WizardInstallation.Size = New System.Drawing.Size(684, 404)
        Me.WizardInstallation.TabIndex = 13
        '
        'grpbox_Activated
        '
        Me.grpbox_Activated.Controls.Add(Me.cmd_Install)
        Me.grpbox_Activated.Controls.Add(Me.Label7)
        Me.grpbox_Activated.Controls.Add(Me.Label6)
        Me.grpbox_Activated.Location = New System.Drawing.Point(42, 20)
        Me.grpbox_Activated.Name = "grpbox_Activated"
        Me.grpbox_Activated.Size = New System.Drawing.Size(616, 364)
        Me.grpbox_Activated.TabIndex = 11
        Me.grpbox_Activated.TabStop = False
        Me.grpbox_Activated.Text = "Quick Setup Wizard"
        Me.grpbox_Activated.Visible = False
        '
        'cmd_Install
        '
        Me.cmd_Install.Location = New System.Drawing.Point(72, 153)
        Me.cmd_Install.Name = "cmd_Install"
        Me.cmd_Install.Size = New System.Drawing.Size(121, 40)
        Me.cmd_Install.TabIndex = 3
        Me.cmd_Install.Text = "Network Location"
        Me.cmd_Install.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(46, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(460, 27)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "1.  Please select the network location (mapped drive) for the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     Virtual Filing Cabinet to store your files."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(403, 39)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Thank you for registering The Virtual Filing Cabinet." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pl" & _
            "ease complete the following steps to finalise installation on your computer netw" & _
            "ork."
        '
        'grpbox_Installed
        '
        Me.grpbox_Installed.BackColor = System.Drawing.Color.Transparent
        Me.grpbox_Installed.Controls.Add(Me.Step3_Picture)
        Me.grpbox_Installed.Controls.Add(Me.Step2_Picture)
        Me.grpbox_Installed.Controls.Add(Me.Step1_Picture)
        Me.grpbox_Installed.Controls.Add(Me.lbl_Status_FilingCabinetExists)
        Me.grpbox_Installed.Controls.Add(Me.lbl_Status_Network_Filing)
        Me.grpbox_Installed.Controls.Add(Me.lbl_Status_DBLocation)
        Me.grpbox_Installed.Controls.Add(Me.Label10)
        Me.grpbox_Installed.Controls.Add(Me.Label9)
        Me.grpbox_Installed.Controls.Add(Me.Label8)
        Me.grpbox_Installed.Controls.Add(Me.lbl_Step3)
        Me.grpbox_Installed.Controls.Add(Me.cmdInstall_VFC)
        Me.grpbox_Installed.Controls.Add(Me.Label5)
        Me.grpbox_Installed.Controls.Add(Me.cmdVFC_Location)
        Me.grpbox_Installed.Controls.Add(Me.Label4)
        Me.grpbox_Installed.Controls.Add(Me.cmdConnect)
        Me.grpbox_Installed.Location = New System.Drawing.Point(40, 20)
        Me.grpbox_Installed.Name = "grpbox_Installed"
        Me.grpbox_Installed.Size = New System.Drawing.Size(597, 365)
        Me.grpbox_Installed.TabIndex = 10
        Me.grpbox_Installed.TabStop = False
        Me.grpbox_Installed.Text = "Network Locations"
        '
        'Step3_Picture
        '
        Me.Step3_Picture.Location = New System.Drawing.Point(32, 269)
        Me.Step3_Picture.Name = "Step3_Picture"
        Me.Step3_Picture.Size = New System.Drawing.Size(40, 40)
        Me.Step3_Picture.TabIndex = 19
        Me.Step3_Picture.TabStop = False
        '
        'Step2_Picture
        '
        Me.Step2_Picture.Location = New System.Drawing.Point(32, 151)
        Me.Step2_Picture.Name = "Step2_Picture"
        Me.Step2_Picture.Size = New System.Drawing.Size(40, 40)
        Me.Step2_Picture.TabIndex = 18
        Me.Step2_Picture.TabStop = False
        '
        'Step1_Picture
        '
        Me.Step1_Picture.Location = New System.Drawing.Point(32, 46)
        Me.Step1_Picture.Name = "Step1_Picture"
        Me.Step1_Picture.Size = New System.Drawing.Size(40, 40)
        Me.Step1_Picture.TabIndex = 17
        Me.Step1_Picture.TabStop = False
        '
        'lbl_Status_FilingCabinetExists
        '
        Me.lbl_Status_FilingCabinetExists.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Status_FilingCabinetExists.Location = New System.Drawing.Point(32, 209)
        Me.lbl_Status_FilingCabinetExists.Name = "lbl_Status_FilingCabinetExists"
        Me.lbl_Status_FilingCabinetExists.Size = New System.Drawing.Size(204, 16)
        Me.lbl_Status_FilingCabinetExists.TabIndex = 16
        Me.lbl_Status_FilingCabinetExists.Text = "Checking..."
        '
        'lbl_Status_Network_Filing
        '
        Me.lbl_Status_Network_Filing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Status_Network_Filing.Location = New System.Drawing.Point(252, 185)
        Me.lbl_Status_Network_Filing.Name = "lbl_Status_Network_Filing"
        Me.lbl_Status_Network_Filing.Size = New System.Drawing.Size(336, 40)
        Me.lbl_Status_Network_Filing.TabIndex = 15
        Me.lbl_Status_Network_Filing.Text = "The Path to your network storage location"
        '
        'lbl_Status_DBLocation
        '
        Me.lbl_Status_DBLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Status_DBLocation.Location = New System.Drawing.Point(252, 95)
        Me.lbl_Status_DBLocation.Name = "lbl_Status_DBLocation"
        Me.lbl_Status_DBLocation.Size = New System.Drawing.Size(339, 50)
        Me.lbl_Status_DBLocation.TabIndex = 14
        Me.lbl_Status_DBLocation.Text = "The Path to your database."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(48, 241)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Step 3"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(48, 125)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Step 2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(48, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Step 1"
        '
        'lbl_Step3
        '
        Me.lbl_Step3.Location = New System.Drawing.Point(252, 239)
        Me.lbl_Step3.Name = "lbl_Step3"
        Me.lbl_Step3.Size = New System.Drawing.Size(262, 122)
        Me.lbl_Step3.TabIndex = 10
        Me.lbl_Step3.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cmdInstall_VFC
        '
        Me.cmdInstall_VFC.BackColor = System.Drawing.Color.Transparent
        Me.cmdInstall_VFC.Location = New System.Drawing.Point(102, 269)
        Me.cmdInstall_VFC.Name = "cmdInstall_VFC"
        Me.cmdInstall_VFC.Size = New System.Drawing.Size(121, 40)
        Me.cmdInstall_VFC.TabIndex = 9
        Me.cmdInstall_VFC.Text = "Create / Verify the Virtual Filing Cabinet"
        Me.cmdInstall_VFC.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(252, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(233, 29)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "2.   Specify the network drive or mass storage location for your Virtual Filing C" & _
            "abinet.  "
        '
        'cmdVFC_Location
        '
        Me.cmdVFC_Location.Location = New System.Drawing.Point(102, 151)
        Me.cmdVFC_Location.Name = "cmdVFC_Location"
        Me.cmdVFC_Location.Size = New System.Drawing.Size(121, 40)
        Me.cmdVFC_Location.TabIndex = 7
        Me.cmdVFC_Location.Text = "Virtual Filing Cabinet Location"
        Me.cmdVFC_Location.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(252, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(339, 40)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "1.  Specify the location of the shared database for your Virtual Filing Cabinet o" & _
            "n your office network.  "
        '
        'cmdConnect
        '
        Me.cmdConnect.Location = New System.Drawing.Point(102, 46)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.Size = New System.Drawing.Size(121, 40)
        Me.cmdConnect.TabIndex = 1
        Me.cmdConnect.Text = "Database Location"
        Me.cmdConnect.UseVisualStyleBackColor = True
        '
        'WizardPage2
        '
        Me.WizardPage2.CancelButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[False]
        Me.WizardPage2.Caption = "Database & Network Paths"
        Me.WizardPage2.Description = "Default Settings"
        Me.WizardPage2.HelpButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage2.Location = New System.Drawing.Point(0, 60)
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.Size = New System.Drawing.Size(603, 371)
        Me.WizardPage2.TabIndex = 9
        '
        'WizardPage3
        '
        Me.WizardPage3.CancelButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[False]
        Me.WizardPage3.Caption = "Step 2 of 3 - License Information"
        Me.WizardPage3.Description = "Licensed through Contoso Licensing"
        Me.WizardPage3.HelpButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage3.Location = New System.Drawing.Point(0, 60)
        Me.WizardPage3.Name = "WizardPage3"
        Me.WizardPage3.Size = New System.Drawing.Size(603, 371)
        Me.WizardPage3.TabIndex = 10
        '
        'WizardPage5
        '
        Me.WizardPage5.CancelButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[False]
        Me.WizardPage5.Caption = "Step 3 of 3 - Options"
        Me.WizardPage5.HelpButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardPage5.Location = New System.Drawing.Point(0, 60)
        Me.WizardPage5.Name = "WizardPage5"
        Me.WizardPage5.Size = New System.Drawing.Size(603, 371)
        Me.WizardPage5.TabIndex = 12
        '
        'WizardPage4
        '
        Me.WizardPage4.Caption = "Step 3 of 4 - Create your Network Filing Cabinet"
        Me.WizardPage4.Location = New System.Drawing.Point(0, 60)
        Me.WizardPage4.Name = "WizardPage4"
        Me.WizardPage4.Size = New System.Drawing.Size(603, 371)
        Me.WizardPage4.TabIndex = 11
        '
        'WizardActivatedPage
        '
        Me.WizardActivatedPage.CancelButtonEnabled = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardActivatedPage.CancelButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardActivatedPage.Caption = "Quick Installation Wizard"
        Me.WizardActivatedPage.Description = "Thank you for registering your copy of The Virtual Filing Cabinet."
        Me.WizardActivatedPage.FinishButtonEnabled = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardActivatedPage.FinishButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardActivatedPage.HelpButtonEnabled = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardActivatedPage.HelpButtonVisible = SkySoftware.ShellObjects.AutoBoolean.[True]
        Me.WizardActivatedPage.Location = New System.Drawing.Point(0, 60)
        Me.WizardActivatedPage.Name = "WizardActivatedPage"
        Me.WizardActivatedPage.Size = New System.Drawing.Size(684, 404)
        Me.WizardActivatedPage.TabIndex = 14
        Me.WizardActivatedPage.Visible = False
        '
        'Installation_Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 514)
        Me.Controls.Add(Me.Wizard1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Installation_Wizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Installation Wizard"
        CType(Me.Wizard1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Wizard1.ResumeLayout(False)
        Me.Wizard1.PerformLayout()
        Me.WizardPage1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardInstallation.ResumeLayout(False)
        Me.grpbox_Activated.ResumeLayout(False)
        Me.grpbox_Activated.PerformLayout()
        Me.grpbox_Installed.ResumeLayout(False)
        Me.grpbox_Installed.PerformLayout()
        CType(Me.Step3_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Step2_Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Step1_Picture, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents WizardPage4 As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents WizardPage5 As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents WizardInstallation As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents grpbox_Installed As System.Windows.Forms.GroupBox
    Friend WithEvents Step3_Picture As System.Windows.Forms.PictureBox
    Friend WithEvents Step2_Picture As System.Windows.Forms.PictureBox
    Friend WithEvents Step1_Picture As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Status_FilingCabinetExists As System.Windows.Forms.Label
    Friend WithEvents lbl_Status_Network_Filing As System.Windows.Forms.Label
    Friend WithEvents lbl_Status_DBLocation As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbl_Step3 As System.Windows.Forms.Label
    Friend WithEvents cmdInstall_VFC As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdVFC_Location As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdConnect As System.Windows.Forms.Button
    Friend WithEvents WizardActivatedPage As SkySoftware.ShellObjects.WizardPage
    Friend WithEvents grpbox_Activated As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmd_Install As System.Windows.Forms.Button
End Class
