<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Me.namelbl = New System.Windows.Forms.Label()
        Me.verlbl = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'namelbl
        '
        Me.namelbl.AutoSize = True
        Me.namelbl.Location = New System.Drawing.Point(12, 9)
        Me.namelbl.Name = "namelbl"
        Me.namelbl.Size = New System.Drawing.Size(63, 13)
        Me.namelbl.TabIndex = 0
        Me.namelbl.Text = "Battery Life"
        '
        'verlbl
        '
        Me.verlbl.AutoSize = True
        Me.verlbl.Location = New System.Drawing.Point(12, 31)
        Me.verlbl.Name = "verlbl"
        Me.verlbl.Size = New System.Drawing.Size(36, 13)
        Me.verlbl.TabIndex = 1
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 56)
        Me.Controls.Add(Me.namelbl)
        Me.Controls.Add(Me.verlbl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "About"
        Me.Text = "About Battery Life"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents namelbl As System.Windows.Forms.Label
    Friend WithEvents verlbl As System.Windows.Forms.Label

End Class
