<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Upgrade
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.SD_License1 = New Virtual_Filing_Cabinet.SD_License
        Me.btn_Continue = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(350, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "You are using the evaluation version. Enter your license details to upgrade, or co" & _
            "ntinue the evaluation."
        '
        'SD_License1
        '
        Me.SD_License1.Location = New System.Drawing.Point(12, 42)
        Me.SD_License1.Name = "SD_License1"
        Me.SD_License1.TabIndex = 1
        '
        'btn_Continue
        '
        Me.btn_Continue.Location = New System.Drawing.Point(227, 252)
        Me.btn_Continue.Name = "btn_Continue"
        Me.btn_Continue.Size = New System.Drawing.Size(135, 23)
        Me.btn_Continue.TabIndex = 2
        Me.btn_Continue.Text = "Continue Evaluation"
        Me.btn_Continue.UseVisualStyleBackColor = True
        '
        'Upgrade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 287)
        Me.Controls.Add(Me.btn_Continue)
        Me.Controls.Add(Me.SD_License1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Upgrade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upgrade The Virtual Filing Cabinet"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SD_License1 As Virtual_Filing_Cabinet.SD_License
    Friend WithEvents btn_Continue As System.Windows.Forms.Button
End Class
