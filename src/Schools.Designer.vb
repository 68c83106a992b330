<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Schools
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
        Me.btn_FileFinder = New System.Windows.Forms.Button
        Me.btn_Sample = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(330, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Import an existing FileFinder or FileFinder 2.0 database, or use the sample schoo" & _
            "l database."
        '
        'btn_FileFinder
        '
        Me.btn_FileFinder.Location = New System.Drawing.Point(12, 48)
        Me.btn_FileFinder.Name = "btn_FileFinder"
        Me.btn_FileFinder.Size = New System.Drawing.Size(330, 23)
        Me.btn_FileFinder.TabIndex = 1
        Me.btn_FileFinder.Text = "Import FileFinder / FileFinder 2.0 database..."
        Me.btn_FileFinder.UseVisualStyleBackColor = True
        '
        'btn_Sample
        '
        Me.btn_Sample.Location = New System.Drawing.Point(12, 80)
        Me.btn_Sample.Name = "btn_Sample"
        Me.btn_Sample.Size = New System.Drawing.Size(330, 23)
        Me.btn_Sample.TabIndex = 2
        Me.btn_Sample.Text = "Use the sample school database"
        Me.btn_Sample.UseVisualStyleBackColor = True
        '
        'Schools
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 115)
        Me.Controls.Add(Me.btn_Sample)
        Me.Controls.Add(Me.btn_FileFinder)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Schools"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Victorian Schools Import Options"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_FileFinder As System.Windows.Forms.Button
    Friend WithEvents btn_Sample As System.Windows.Forms.Button
End Class
