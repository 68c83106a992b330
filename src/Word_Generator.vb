<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Word_Generator
    Inherits System.Windows.Forms.Form

#Region "Global Variables"
    ''' <summary>
    ''' Form-level string, Nothing until assigned; being a field of the partial class, it is visible
    ''' to every member of the form.
    ''' </summary>
    Dim NetworkDBConnectionString As String

    ''' <summary>
    ''' These licence and location strings are Nothing until set.
    ''' </summary>
    Dim R_Database_Location As String
    Dim R_License_Number As String
    Dim R_Licensed_To As String
    Dim R_Licensed_Type As String
    Dim R_VFC_Location As String
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every control field stays Nothing until it
    ''' creates them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when no designer component was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is still disposed if disposing the component list
            ' throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Word_Generator))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblCategory = New System.Windows.Forms.Label
        Me.WordIcon = New System.Windows.Forms.PictureBox
        Me.lblIndex = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.lblKeywords = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WordIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = Global.Virtual_Filing_Cabinet.My.Resources.Resources.SD_VirtualFilingCabinet_Log
        Me.PictureBox1.Location = New System.Drawing.Point(48, 293)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(289, 68)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'lblCategory
        '
        Me.lblCategory.BackColor = System.Drawing.Color.Transparent
        Me.lblCategory.Location = New System.Drawing.Point(72, 257)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(121, 18)
        Me.lblCategory.TabIndex = 16
        Me.lblCategory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WordIcon
        '
        Me.WordIcon.BackColor = System.Drawing.Color.Transparent
        Me.WordIcon.Image = Global.Virtual_Filing_Cabinet.My.Resources.Resources.WordIcon
        Me.WordIcon.Location = New System.Drawing.Point(330, 12)
        Me.WordIcon.Name = "WordIcon"
        Me.WordIcon.Size = New System.Drawing.Size(49, 39)
        Me.WordIcon.TabIndex = 12
        Me.WordIcon.TabStop = False
        '
        'lblIndex
        '
        Me.lblIndex.BackColor = System.Drawing.Color.Transparent
        Me.lblIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndex.Location = New System.Drawing.Point(148, 19)
        Me.lblIndex.Name = "lblIndex"
        Me.lblIndex.Size = New System.Drawing.Size(65, 22)
        Me.lblIndex.TabIndex = 14
        Me.lblIndex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblIndex.UseMnemonic = False
        '
        'lblName
        '
        Me.lblName.AutoEllipsis = True
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(22, 51)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(216, 34)
        Me.lblName.TabIndex = 13
        Me.lblName.Text = "Initialising..."
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblName.UseMnemonic = False
        '
        'lblKeywords
        '
        Me.lblKeywords.AutoEllipsis = True
        Me.lblKeywords.BackColor = System.Drawing.Color.Transparent
        Me.lblKeywords.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblKeywords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeywords.Location = New System.Drawing.Point(25, 85)
        Me.lblKeywords.Name = "lblKeywords"
        Me.lblKeywords.Size = New System.Drawing.Size(213, 40)
        Me.lblKeywords.TabIndex = 15
        Me.lblKeywords.Text = "Connecting to Word..."
        Me.lblKeywords.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblKeywords.UseMnemonic = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(23, 171)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(215, 27)
        Me.ProgressBar1.Step = 3
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 11
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.Virtual_Filing_Cabinet.My.Resources.Resources.Manilla
        Me.PictureBox2.Location = New System.Drawing.Point(-1, -1)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(398, 376)
        Me.PictureBox2.TabIndex = 19
        Me.PictureBox2.TabStop = False
        '
        'Word_Generator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.Virtual_Filing_Cabinet.My.Resources.Resources.Manilla
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(391, 369)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblCategory)
        Me.Controls.Add(Me.WordIcon)
        Me.Controls.Add(Me.lblIndex)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblKeywords)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Word_Generator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generating Documents..."
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WordIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' Added to Controls before PictureBox2, so the logo draws over the background picture.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents WordIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblIndex As System.Windows.Forms.Label
    ''' <summary>
    ''' UseMnemonic is False, so an ampersand shows literally; AutoEllipsis trims overlong names to
    ''' fit 216×34.
    ''' </summary>
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblKeywords As System.Windows.Forms.Label
    ''' <summary>
    ''' Step is 3, so with the default 0–100 range thirty-three PerformStep calls reach 99 and the
    ''' thirty-fourth clamps to 100.
    ''' </summary>
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' Added to Controls last, so it sits behind every other control while covering the whole
    ''' client area from (-1,-1). Adding it earlier would hide the labels and progress bar.
    ''' </summary>
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
