<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFrm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm))
        Me.remain = New System.Windows.Forms.ProgressBar()
        Me.tRemain = New System.Windows.Forms.Label()
        Me.pctVal = New System.Windows.Forms.Label()
        Me.stat = New System.Windows.Forms.Label()
        Me.cpuLoad = New System.Windows.Forms.Label()
        Me.acculbl = New System.Windows.Forms.Label()
        Me.avgCPUlbl = New System.Windows.Forms.Label()
        Me.buldlbl = New System.Windows.Forms.Label()
        Me.HeadMen = New System.Windows.Forms.MenuStrip()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TurnOffMonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearExperimentalConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportCalibrationFileToTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatesMenHead = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChkUpMen = New System.Windows.Forms.ToolStripMenuItem()
        Me.updStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenHead = New System.Windows.Forms.ToolStripMenuItem()
        Me.batlfewebmen = New System.Windows.Forms.ToolStripMenuItem()
        Me.hlpMen = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeedbackMenHead = New System.Windows.Forms.ToolStripMenuItem()
        Me.sfForumMen = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpdiaRevMen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mailMen = New System.Windows.Forms.ToolStripMenuItem()
        Me.expTimelbl = New System.Windows.Forms.Label()
        Me.errlbl = New System.Windows.Forms.Label()
        Me.notifIco = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.IcoSysTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CpuPB = New System.Windows.Forms.ProgressBar()
        Me.AVGcpuPB = New System.Windows.Forms.ProgressBar()
        Me.exptxtloc = New System.Windows.Forms.SaveFileDialog()
        Me.BatteryInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeadMen.SuspendLayout()
        Me.IcoSysTray.SuspendLayout()
        Me.SuspendLayout()
        '
        'remain
        '
        Me.remain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.remain.Location = New System.Drawing.Point(15, 27)
        Me.remain.Name = "remain"
        Me.remain.Size = New System.Drawing.Size(416, 23)
        Me.remain.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.remain.TabIndex = 0
        Me.remain.Value = 100
        Me.remain.Visible = False
        '
        'tRemain
        '
        Me.tRemain.AutoSize = True
        Me.tRemain.Location = New System.Drawing.Point(12, 57)
        Me.tRemain.Name = "tRemain"
        Me.tRemain.Size = New System.Drawing.Size(150, 13)
        Me.tRemain.TabIndex = 1
        Me.tRemain.Text = "Time Remaining: Calculating..."
        '
        'pctVal
        '
        Me.pctVal.AutoSize = True
        Me.pctVal.BackColor = System.Drawing.Color.Transparent
        Me.pctVal.Location = New System.Drawing.Point(140, 27)
        Me.pctVal.Name = "pctVal"
        Me.pctVal.Size = New System.Drawing.Size(146, 13)
        Me.pctVal.TabIndex = 3
        Me.pctVal.Text = "Percent Remain: Checking... "
        '
        'stat
        '
        Me.stat.AutoSize = True
        Me.stat.Location = New System.Drawing.Point(12, 83)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(97, 13)
        Me.stat.TabIndex = 4
        Me.stat.Text = "Status: Checking..."
        '
        'cpuLoad
        '
        Me.cpuLoad.AutoSize = True
        Me.cpuLoad.Location = New System.Drawing.Point(289, 54)
        Me.cpuLoad.Name = "cpuLoad"
        Me.cpuLoad.Size = New System.Drawing.Size(126, 13)
        Me.cpuLoad.TabIndex = 5
        Me.cpuLoad.Text = "Current CPU: Checking..."
        '
        'acculbl
        '
        Me.acculbl.AutoSize = True
        Me.acculbl.Location = New System.Drawing.Point(12, 139)
        Me.acculbl.Name = "acculbl"
        Me.acculbl.Size = New System.Drawing.Size(180, 13)
        Me.acculbl.TabIndex = 6
        Me.acculbl.Text = "Calibration File: Loading Calibration..."
        '
        'avgCPUlbl
        '
        Me.avgCPUlbl.AutoSize = True
        Me.avgCPUlbl.Location = New System.Drawing.Point(289, 96)
        Me.avgCPUlbl.Name = "avgCPUlbl"
        Me.avgCPUlbl.Size = New System.Drawing.Size(139, 13)
        Me.avgCPUlbl.TabIndex = 7
        Me.avgCPUlbl.Text = "Average CPU: Caluclating..."
        '
        'buldlbl
        '
        Me.buldlbl.AutoSize = True
        Me.buldlbl.Location = New System.Drawing.Point(354, 139)
        Me.buldlbl.Name = "buldlbl"
        Me.buldlbl.Size = New System.Drawing.Size(77, 13)
        Me.buldlbl.TabIndex = 9
        Me.buldlbl.Text = "0.2.159 Beta 2"
        '
        'HeadMen
        '
        Me.HeadMen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsToolStripMenuItem, Me.UpdatesMenHead, Me.HelpMenHead, Me.FeedbackMenHead})
        Me.HeadMen.Location = New System.Drawing.Point(0, 0)
        Me.HeadMen.Name = "HeadMen"
        Me.HeadMen.Size = New System.Drawing.Size(441, 24)
        Me.HeadMen.TabIndex = 10
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TurnOffMonitorToolStripMenuItem, Me.ClearExperimentalConfigToolStripMenuItem, Me.ExportCalibrationFileToTextToolStripMenuItem, Me.BatteryInfoToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'TurnOffMonitorToolStripMenuItem
        '
        Me.TurnOffMonitorToolStripMenuItem.Enabled = False
        Me.TurnOffMonitorToolStripMenuItem.Name = "TurnOffMonitorToolStripMenuItem"
        Me.TurnOffMonitorToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.TurnOffMonitorToolStripMenuItem.Text = "Turn Off Display ""Code Anyone?"""
        '
        'ClearExperimentalConfigToolStripMenuItem
        '
        Me.ClearExperimentalConfigToolStripMenuItem.Name = "ClearExperimentalConfigToolStripMenuItem"
        Me.ClearExperimentalConfigToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ClearExperimentalConfigToolStripMenuItem.Text = "Clear Experimental Calibration"
        '
        'ExportCalibrationFileToTextToolStripMenuItem
        '
        Me.ExportCalibrationFileToTextToolStripMenuItem.Name = "ExportCalibrationFileToTextToolStripMenuItem"
        Me.ExportCalibrationFileToTextToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ExportCalibrationFileToTextToolStripMenuItem.Text = "Export Calibration to Text File"
        '
        'UpdatesMenHead
        '
        Me.UpdatesMenHead.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChkUpMen, Me.updStart})
        Me.UpdatesMenHead.Name = "UpdatesMenHead"
        Me.UpdatesMenHead.Size = New System.Drawing.Size(57, 20)
        Me.UpdatesMenHead.Text = "Update"
        '
        'ChkUpMen
        '
        Me.ChkUpMen.Name = "ChkUpMen"
        Me.ChkUpMen.Size = New System.Drawing.Size(202, 22)
        Me.ChkUpMen.Text = "Check for Update"
        '
        'updStart
        '
        Me.updStart.Checked = True
        Me.updStart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.updStart.Name = "updStart"
        Me.updStart.Size = New System.Drawing.Size(202, 22)
        Me.updStart.Text = "Check Update at Startup"
        '
        'HelpMenHead
        '
        Me.HelpMenHead.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.batlfewebmen, Me.hlpMen, Me.AboutToolStripMenuItem})
        Me.HelpMenHead.Name = "HelpMenHead"
        Me.HelpMenHead.Size = New System.Drawing.Size(44, 20)
        Me.HelpMenHead.Text = "Help"
        '
        'batlfewebmen
        '
        Me.batlfewebmen.Name = "batlfewebmen"
        Me.batlfewebmen.Size = New System.Drawing.Size(178, 22)
        Me.batlfewebmen.Text = "Battery Life Website"
        '
        'hlpMen
        '
        Me.hlpMen.Name = "hlpMen"
        Me.hlpMen.Size = New System.Drawing.Size(178, 22)
        Me.hlpMen.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'FeedbackMenHead
        '
        Me.FeedbackMenHead.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sfForumMen, Me.SpdiaRevMen, Me.mailMen})
        Me.FeedbackMenHead.Name = "FeedbackMenHead"
        Me.FeedbackMenHead.Size = New System.Drawing.Size(69, 20)
        Me.FeedbackMenHead.Text = "Feedback"
        '
        'sfForumMen
        '
        Me.sfForumMen.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline)
        Me.sfForumMen.ForeColor = System.Drawing.Color.Blue
        Me.sfForumMen.Name = "sfForumMen"
        Me.sfForumMen.Size = New System.Drawing.Size(238, 22)
        Me.sfForumMen.Text = "Sourceforge Battery Life Forum"
        '
        'SpdiaRevMen
        '
        Me.SpdiaRevMen.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline)
        Me.SpdiaRevMen.ForeColor = System.Drawing.Color.Blue
        Me.SpdiaRevMen.Name = "SpdiaRevMen"
        Me.SpdiaRevMen.Size = New System.Drawing.Size(238, 22)
        Me.SpdiaRevMen.Text = "Softpedia Reviews"
        '
        'mailMen
        '
        Me.mailMen.Name = "mailMen"
        Me.mailMen.Size = New System.Drawing.Size(238, 22)
        Me.mailMen.Text = "developer@batterylife.example"
        '
        'expTimelbl
        '
        Me.expTimelbl.AutoSize = True
        Me.expTimelbl.Location = New System.Drawing.Point(12, 70)
        Me.expTimelbl.Name = "expTimelbl"
        Me.expTimelbl.Size = New System.Drawing.Size(213, 13)
        Me.expTimelbl.TabIndex = 11
        Me.expTimelbl.Text = "Experimental Time Remaining: Calculating..."
        '
        'errlbl
        '
        Me.errlbl.AutoSize = True
        Me.errlbl.Location = New System.Drawing.Point(12, 113)
        Me.errlbl.Name = "errlbl"
        Me.errlbl.Size = New System.Drawing.Size(157, 13)
        Me.errlbl.TabIndex = 12
        Me.errlbl.Text = "0 errors so far click for more info"
        '
        'notifIco
        '
        Me.notifIco.BalloonTipTitle = "Battery Life"
        Me.notifIco.ContextMenuStrip = Me.IcoSysTray
        Me.notifIco.Icon = CType(resources.GetObject("notifIco.Icon"), System.Drawing.Icon)
        Me.notifIco.Text = "Battery Life"
        Me.notifIco.Visible = True
        '
        'IcoSysTray
        '
        Me.IcoSysTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.IcoSysTray.Name = "IcoSysTray"
        Me.IcoSysTray.Size = New System.Drawing.Size(93, 26)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'CpuPB
        '
        Me.CpuPB.ForeColor = System.Drawing.Color.Red
        Me.CpuPB.Location = New System.Drawing.Point(292, 70)
        Me.CpuPB.MarqueeAnimationSpeed = 20
        Me.CpuPB.Name = "CpuPB"
        Me.CpuPB.Size = New System.Drawing.Size(136, 23)
        Me.CpuPB.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.CpuPB.TabIndex = 13
        '
        'AVGcpuPB
        '
        Me.AVGcpuPB.ForeColor = System.Drawing.Color.Blue
        Me.AVGcpuPB.Location = New System.Drawing.Point(292, 113)
        Me.AVGcpuPB.Name = "AVGcpuPB"
        Me.AVGcpuPB.Size = New System.Drawing.Size(136, 23)
        Me.AVGcpuPB.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.AVGcpuPB.TabIndex = 14
        '
        'exptxtloc
        '
        '
        'BatteryInfoToolStripMenuItem
        '
        Me.BatteryInfoToolStripMenuItem.Name = "BatteryInfoToolStripMenuItem"
        Me.BatteryInfoToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.BatteryInfoToolStripMenuItem.Text = "Battery Info"
        '
        'MainFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(441, 157)
        Me.Controls.Add(Me.pctVal)
        Me.Controls.Add(Me.AVGcpuPB)
        Me.Controls.Add(Me.CpuPB)
        Me.Controls.Add(Me.expTimelbl)
        Me.Controls.Add(Me.avgCPUlbl)
        Me.Controls.Add(Me.tRemain)
        Me.Controls.Add(Me.acculbl)
        Me.Controls.Add(Me.errlbl)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.buldlbl)
        Me.Controls.Add(Me.remain)
        Me.Controls.Add(Me.HeadMen)
        Me.Controls.Add(Me.cpuLoad)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.HeadMen
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(457, 195)
        Me.MinimumSize = New System.Drawing.Size(457, 195)
        Me.Name = "MainFrm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Battery Life"
        Me.HeadMen.ResumeLayout(False)
        Me.HeadMen.PerformLayout()
        Me.IcoSysTray.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents remain As System.Windows.Forms.ProgressBar
    Friend WithEvents tRemain As System.Windows.Forms.Label
    Friend WithEvents pctVal As System.Windows.Forms.Label
    Friend WithEvents stat As System.Windows.Forms.Label
    Friend WithEvents cpuLoad As System.Windows.Forms.Label
    Friend WithEvents acculbl As System.Windows.Forms.Label
    Friend WithEvents avgCPUlbl As System.Windows.Forms.Label
    Friend WithEvents buldlbl As System.Windows.Forms.Label
    Friend WithEvents HeadMen As System.Windows.Forms.MenuStrip
    Friend WithEvents UpdatesMenHead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChkUpMen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents expTimelbl As System.Windows.Forms.Label
    Friend WithEvents HelpMenHead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hlpMen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeedbackMenHead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mailMen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sfForumMen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents errlbl As System.Windows.Forms.Label
    Friend WithEvents SpdiaRevMen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents batlfewebmen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents notifIco As System.Windows.Forms.NotifyIcon
    Friend WithEvents IcoSysTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TurnOffMonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents updStart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearExperimentalConfigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CpuPB As System.Windows.Forms.ProgressBar
    Friend WithEvents AVGcpuPB As System.Windows.Forms.ProgressBar
    Friend WithEvents ExportCalibrationFileToTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents exptxtloc As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BatteryInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
