<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Batt_Info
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
        Me.chrglbl = New System.Windows.Forms.Label()
        Me.linelbl = New System.Windows.Forms.Label()
        Me.chrgstatlbl = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'chrglbl
        '
        Me.chrglbl.AutoSize = True
        Me.chrglbl.Location = New System.Drawing.Point(12, 9)
        Me.chrglbl.Name = "chrglbl"
        Me.chrglbl.Size = New System.Drawing.Size(45, 13)
        Me.chrglbl.TabIndex = 0
        '
        'linelbl
        '
        Me.linelbl.AutoSize = True
        Me.linelbl.Location = New System.Drawing.Point(12, 31)
        Me.linelbl.Name = "linelbl"
        Me.linelbl.Size = New System.Drawing.Size(60, 13)
        Me.linelbl.TabIndex = 1
        '
        'chrgstatlbl
        '
        Me.chrgstatlbl.AutoSize = True
        Me.chrgstatlbl.Location = New System.Drawing.Point(12, 53)
        Me.chrgstatlbl.Name = "chrgstatlbl"
        Me.chrgstatlbl.Size = New System.Drawing.Size(75, 13)
        Me.chrgstatlbl.TabIndex = 2
        '
        'Batt_Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 78)
        Me.Controls.Add(Me.chrglbl)
        Me.Controls.Add(Me.linelbl)
        Me.Controls.Add(Me.chrgstatlbl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Batt_Info"
        Me.Text = "Battery Info"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chrglbl As System.Windows.Forms.Label
    Friend WithEvents linelbl As System.Windows.Forms.Label
    Friend WithEvents chrgstatlbl As System.Windows.Forms.Label

End Class
