<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Help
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
        Me.hlpTxtlbl = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'hlpTxtlbl
        '
        Me.hlpTxtlbl.Location = New System.Drawing.Point(12, 9)
        Me.hlpTxtlbl.Name = "hlpTxtlbl"
        Me.hlpTxtlbl.Size = New System.Drawing.Size(416, 130)
        Me.hlpTxtlbl.TabIndex = 0
        Me.hlpTxtlbl.Text = "The bar and Percent Remaining show the battery's charge, and Status whether it is charging or discharging. Time Remaining is worked out from the calibration: while the program runs it records how many seconds each percent takes, on battery and on the charger, and keeps them for the next start. Calibration file shows how far the calibration has got. Experimental Time Remaining uses the time that each ten percent level took instead; Tools can clear it or export it to a text file. Current and Average CPU show the processor's load, and the error line lists the errors met when you click it. Minimizing the window puts Battery Life in the tray: click its icon to bring it back."
        '
        'Help
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 150)
        Me.Controls.Add(Me.hlpTxtlbl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Help"
        Me.Text = "Battery Life Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents hlpTxtlbl As System.Windows.Forms.Label

End Class
