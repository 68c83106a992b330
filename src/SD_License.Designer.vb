<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SD_License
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SD_License))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.License5 = New System.Windows.Forms.TextBox
        Me.License4 = New System.Windows.Forms.TextBox
        Me.License3 = New System.Windows.Forms.TextBox
        Me.License2 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.License1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.License_Text = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.License5)
        Me.GroupBox1.Controls.Add(Me.License4)
        Me.GroupBox1.Controls.Add(Me.License3)
        Me.GroupBox1.Controls.Add(Me.License2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.License1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.License_Text)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(350, 202)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "The Virtual Filing Cabinet License Activator"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(61, 186)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(185, 13)
        Me.LinkLabel1.TabIndex = 16
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Visit http:\\www.vendor.example"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Label 4"
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(15, 97)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(260, 82)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "Click here to purchase license online with PayPal"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'License5
        '
        Me.License5.Location = New System.Drawing.Point(211, 54)
        Me.License5.MaxLength = 5
        Me.License5.Name = "License5"
        Me.License5.Size = New System.Drawing.Size(43, 20)
        Me.License5.TabIndex = 12
        '
        'License4
        '
        Me.License4.Location = New System.Drawing.Point(162, 54)
        Me.License4.MaxLength = 5
        Me.License4.Name = "License4"
        Me.License4.Size = New System.Drawing.Size(43, 20)
        Me.License4.TabIndex = 11
        '
        'License3
        '
        Me.License3.Location = New System.Drawing.Point(113, 54)
        Me.License3.MaxLength = 5
        Me.License3.Name = "License3"
        Me.License3.Size = New System.Drawing.Size(43, 20)
        Me.License3.TabIndex = 10
        '
        'License2
        '
        Me.License2.Location = New System.Drawing.Point(64, 54)
        Me.License2.MaxLength = 5
        Me.License2.Name = "License2"
        Me.License2.Size = New System.Drawing.Size(43, 20)
        Me.License2.TabIndex = 9
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(260, 54)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(71, 20)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Process"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'License1
        '
        Me.License1.Location = New System.Drawing.Point(15, 54)
        Me.License1.MaxLength = 5
        Me.License1.Name = "License1"
        Me.License1.Size = New System.Drawing.Size(43, 20)
        Me.License1.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Licensed to:"
        '
        'License_Text
        '
        Me.License_Text.Location = New System.Drawing.Point(15, 30)
        Me.License_Text.Name = "License_Text"
        Me.License_Text.Size = New System.Drawing.Size(262, 20)
        Me.License_Text.TabIndex = 0
        '
        'SD_License
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "SD_License"
        Me.Size = New System.Drawing.Size(350, 202)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents License1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents License_Text As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents License5 As System.Windows.Forms.TextBox
    Friend WithEvents License4 As System.Windows.Forms.TextBox
    Friend WithEvents License3 As System.Windows.Forms.TextBox
    Friend WithEvents License2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

End Class
