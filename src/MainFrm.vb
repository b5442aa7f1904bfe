Imports System.IO
Imports System.Threading
Imports System.Net
Imports System.Management
Public Class MainFrm
    ''' <summary>
    ''' Read by the worker thread through NextValue for per-second CPU samples and by updatefrm for
    ''' the displayed load; NextValue reports the load since the previous read.
    ''' </summary>
    Dim PC As New PerformanceCounter("Processor", "% Processor Time", "_Total")
    ''' <summary>
    ''' Running sums of the stored charging (tims1) and discharging (tims0) samples, each a number
    ''' of seconds per one percent of battery; the estimates divide these by the sample counts.
    ''' </summary>
    Dim tot1 As Integer = 0
    Dim tot0 As Integer = 0
    Dim trd As New System.Threading.Thread(AddressOf trdwork)
    Dim lstpct As Integer = 0
    Dim cpuavg As Integer = 0
    ''' <summary>
    ''' Lower bound of the current ten-percent level used for the experimental estimate; updatefrm
    ''' resets it to 123 whenever the machine is on mains power.
    ''' </summary>
    Dim pctlvl As Integer = 123
    ''' <summary>
    ''' Seconds spent so far inside the current ten-percent level while discharging.
    ''' </summary>
    Dim lvltotals As Integer = 0
    Dim exptmrem As Integer = 0
    ''' <summary>
    ''' FormClosed compares this against the same starting text to decide whether any error was
    ''' logged.
    ''' </summary>
    Dim errorStr As String = "Different errors are seperated by || Errors:"
    Dim numErrors As Integer = 0
    Dim cpuloadarr As New List(Of Integer)
    ''' <summary>
    ''' Runs on the background thread; all UI access goes through Me.Invoke, and each updatefrm call
    ''' copies the old displayed percent into lstpct before reading the new one, which is how a
    ''' one-percent change is noticed.
    ''' </summary>
    Private Sub trdwork()
        Dim cpucount As Integer = 0
        For Each v In My.Settings.tims1
            tot1 += CInt(v)
        Next
        For Each v In My.Settings.tims0
            tot0 += CInt(v)
        Next
        lstpct = SystemInformation.PowerStatus.BatteryLifePercent * 100
        ' Rounds to the nearest ten, e.g. 47% gives round(4.7)*10 = 50; Math.Round rounds halves
        ' to even, so 45% gives 40.
        pctlvl = Math.Round(lstpct / 10) * 10
        Me.Invoke(New runUpd(AddressOf updatefrm), 100)

        
        While (Me.Visible)
            Try
                Me.Invoke(New runUpd(AddressOf updatefrm), 100)
                ' While plugged in at 100% no sample can be taken, so the display is only
                ' refreshed; lstpct = 101 makes the first reading after this differ from it.
                While SystemInformation.PowerStatus.PowerLineStatus = PowerLineStatus.Online And remain.Value = 100 And Me.Visible = True
                    Me.Invoke(New runUpd(AddressOf updatefrm), 500)
                    Thread.Sleep(250)

                    lstpct = 101
                    pctlvl = 90
                End While
                cpucount = 0
                Dim checktoonline = SystemInformation.PowerStatus.PowerLineStatus
                ' Counts roughly one step per second until updatefrm reports a new percent, so
                ' cpucount ends as the seconds one percent took.
                While remain.Value = lstpct And Me.Visible = True
                    cpucount += 1
                    Dim curload As Integer = PC.NextValue
                    cpuloadarr.Add(curload)
                    ' A switch between mains and battery restarts the count so one sample never
                    ' spans both states, and the level is recomputed from the current percent: for
                    ' 47, rounding gives 50, the first test lowers it to 40 and the second to 30;
                    ' for 100 the result is 90.
                    If Not checktoonline = SystemInformation.PowerStatus.PowerLineStatus Then

                        pctlvl = Math.Round(remain.Value / 10) * 10

                        If (pctlvl + 10) <> remain.Value Then
                            pctlvl -= 10
                        End If
                        If remain.Value <> 100 Then
                            pctlvl -= 10
                        End If
                        cpucount = 0
                        checktoonline = SystemInformation.PowerStatus.PowerLineStatus
                    End If
                    Me.Invoke(New runUpd(AddressOf updatefrm), 1000)
                    Thread.Sleep(1000)
                End While
                ' Repeats the check because the switch can happen during the last Invoke, after
                ' the loop condition has already failed.
                If Not checktoonline = SystemInformation.PowerStatus.PowerLineStatus Then
                    pctlvl = Math.Round(remain.Value / 10) * 10
                    If (pctlvl + 10) <> remain.Value Then
                        pctlvl -= 10
                    End If
                    If remain.Value <> 100 Then
                        pctlvl -= 10
                    End If
                End If
                ' Seconds per percent, e.g. 180 counted seconds while dropping from 50 to 49
                ' stores 180; each list stops growing at 1000 samples, and the running sums are
                ' only updated alongside a stored sample.
                If cpucount <> 0 And remain.Value <> lstpct Then
                    If SystemInformation.PowerStatus.PowerLineStatus = PowerLineStatus.Online Then
                        If My.Settings.tims1.Count < 1000 Then
                            My.Settings.tims1.Add(cpucount / (remain.Value - lstpct))
                            tot1 += cpucount / (remain.Value - lstpct)
                        End If
                    ElseIf SystemInformation.PowerStatus.PowerLineStatus = PowerLineStatus.Offline Then
                        If My.Settings.tims0.Count < 1000 Then
                            My.Settings.tims0.Add(cpucount / (lstpct - remain.Value))
                            tot0 += cpucount / (lstpct - remain.Value)
                        End If
                        ' Reaching or passing the level boundary closes the level: the part of the
                        ' drop above the boundary is added at this sample's rate, the level's
                        ' total divided by ten (seconds per percent) is stored at index pctlvl/10,
                        ' with "/" between repeated values, and the part below the boundary starts
                        ' the next level's total.
                        If remain.Value = pctlvl Or remain.Value < pctlvl Then
                            
                            lvltotals += (cpucount / (lstpct - remain.Value)) * (lstpct - pctlvl)
                            If My.Settings.pctlvldis(pctlvl / 10) = "" Then
                                My.Settings.pctlvldis(pctlvl / 10) = lvltotals / 10
                            Else
                                My.Settings.pctlvldis(pctlvl / 10) += "/" & lvltotals / 10
                            End If
                            pctlvl -= 10
                            lvltotals = (10 - (remain.Value - pctlvl)) * (cpucount / (lstpct - remain.Value))

                        ElseIf remain.Value > pctlvl And remain.Value < pctlvl + 10 Then
                            lvltotals += cpucount

                        End If

                    End If
                    Me.Invoke(New runUpd(AddressOf updatefrm), 0)
                    Thread.Sleep(100)


                    cpucount = 0
                End If
                ' Aborting ends this thread once the form is hidden, the same condition the outer
                ' loop checks.
                If Me.Visible = False Then
                    trd.Abort()
                End If
                Thread.Sleep(100)

            Catch ex As System.Exception
                If Me.Visible = True Then

                    errorStr += "||                                      ||" & ex.Message & "More: " & If(ex.InnerException Is Nothing, "", ex.InnerException.ToString) & ex.StackTrace
                    numErrors += 1
                End If

            End Try
        End While
    End Sub
    ''' <summary>
    ''' Mean of the buffered CPU samples; updatefrm only calls it once at least 20 samples are
    ''' buffered, so the division is not by zero there.
    ''' </summary>
    Public Function cpuavgcalc()
        Dim tot As Integer = 0
        Dim cnt As Integer = 0
        Try
            While cpuloadarr.Count > cnt
                tot += cpuloadarr(cnt)
                cnt += 1
            End While
        Catch

        End Try
        Return tot / cpuloadarr.Count
    End Function
    ''' <summary>
    ''' Estimates remaining battery seconds into exptmrem by walking from the current level down to
    ''' level 0, using that level's stored average when it holds at least two values (a "/" is
    ''' present) and otherwise the overall discharge average.
    ''' </summary>
    Private Sub calcexprem()
        Try


            Dim cnt As Integer = pctlvl / 10
            exptmrem = 0
            If Not My.Settings.pctlvldis(cnt).Contains("/") Then

                ' Only the percents still left in the current level count here, e.g. at 47% with
                ' level 40 and 120 s per percent that is 7*120 = 840.
                exptmrem = (tot0 / My.Settings.tims0.Count) * (remain.Value - pctlvl)
                cnt -= 1
            Else
                exptmrem = calclvl(cnt) * (remain.Value - pctlvl)
                cnt -= 1
            End If


            ' Each lower level adds ten percents; continuing the example, levels 3 to 0 add
            ' 4*10*120 = 4800, giving 5640 seconds, shown as 94 minutes.
            While cnt >= 0
                If Not My.Settings.pctlvldis(cnt).Contains("/") Then

                    exptmrem += (tot0 / My.Settings.tims0.Count) * 10
                Else
                    exptmrem += calclvl(cnt) * 10
                End If
                cnt -= 1
            End While
        Catch ex As Exception
            If Me.Visible = True Then

                errorStr += "||                                      ||" & ex.Message & "More: " & If(ex.InnerException Is Nothing, "", ex.InnerException.ToString) & ex.StackTrace
                numErrors += 1
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Averages the "/"-separated values stored for one level, e.g. "110/130" gives 240/2 = 120;
    ''' each piece is converted to Integer when added.
    ''' </summary>
    Public Function calclvl(ByVal level As Integer)
        Dim tot As Integer = 0
        Dim cnt As Integer = 0
        Dim lvlitr As String = My.Settings.pctlvldis(level)
        While lvlitr.Contains("/")
            tot += lvlitr.Substring(0, lvlitr.IndexOf("/"))
            lvlitr = lvlitr.Substring(lvlitr.IndexOf("/") + 1)
            cnt += 1
        End While
        tot += lvlitr
        cnt += 1
        Return tot / cnt

    End Function

    ''' <summary>
    ''' Lets the worker thread marshal updatefrm onto the UI thread with Invoke.
    ''' </summary>
    Private Delegate Sub runUpd(ByVal ms As Integer)
    ''' <summary>
    ''' Hiding the form first makes every worker loop condition false before the thread is aborted;
    ''' the error report is offered only if errorStr differs from its starting text, a failed send
    ''' is ignored, and settings are saved in every case.
    ''' </summary>
    Private Sub MainFrm_FormClosed() Handles Me.FormClosed
        Me.Visible = False
        Application.DoEvents()
        trd.Abort()
        If My.Settings.start Then
            My.Settings.start = False
        End If
        If Not errorStr = "Different errors are seperated by || Errors:" Then
            If MsgBox("Send error report to developer so any issues you had can be fixed in the next update?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Try


                    Dim client As New Net.Mail.SmtpClient()
                    Dim Message As New Net.Mail.MailMessage()
                    client.Credentials = New System.Net.NetworkCredential(My.Settings.mailuser, My.Settings.mailpassword)
                    client.Port = 587
                    client.Host = "mailserver.example"
                    client.EnableSsl = True
                    Message.From = New System.Net.Mail.MailAddress("software@batterylife.example")
                    Message.To.Add("developer@batterylife.example")
                    Message.Subject = "Error Email"
                    Message.Body = errorStr
                    client.Send(Message)
                    MsgBox("Mail Sent, Thank You!")
                Catch
                End Try
            End If
        End If
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Splits minutes into hours and minutes, e.g. 135 becomes "2 Hours 15 Minutes"; anything under
    ''' 60, including negatives, is returned as minutes only.
    ''' </summary>
    Public Function timereturn(ByVal minIn As Integer)
        Dim hour As Integer = 0
        If minIn > 59 Then

            While minIn > 59
                hour += 1
                minIn -= 60
            End While
            Return hour & " Hours " & minIn & " Minutes"
        Else
            Return minIn & " Minutes"
        End If
    End Function
    ''' <summary>
    ''' Runs on the UI thread, refreshing every label from the stored samples and also advancing the
    ''' state the worker reads: lstpct, remain.Value, pctlvl and the CPU buffer.
    ''' </summary>
    Private Sub updatefrm(ByVal ms As Integer)
        remain.Visible = True
        lstpct = remain.Value


        If SystemInformation.PowerStatus.PowerLineStatus = PowerLineStatus.Online Then
            stat.Text = "Status: Plugged in and Charging"
            ' Average seconds per percent over 60 gives minutes per percent, times the percents
            ' still to charge; e.g. 90 s per percent at 60% gives 1.5*40 = 60 minutes.
            tRemain.Text = "Time Remaining: " & timereturn(Math.Round(tot1 / My.Settings.tims1.Count / 60 * (100 - lstpct), 0))
            notifIco.Text = "Time Remaining: " & remain.Value & "% - " & timereturn(Math.Round(tot1 / My.Settings.tims1.Count / 60 * (100 - lstpct), 0))
            expTimelbl.ForeColor = Color.Red
            expTimelbl.Text = "Experimental Time Remaining: Only on battery."
            pctlvl = 123
        Else
            stat.Text = "Status: Discharging"

            ' Discharge estimate: minutes per percent times the percent left.
            tRemain.Text = "Time Remaining: " & timereturn(Math.Round(((tot0 / My.Settings.tims0.Count) / 60) * lstpct, 0))
            notifIco.Text = "Time Remaining: " & remain.Value & "% - " & timereturn(Math.Round(((tot0 / My.Settings.tims0.Count) / 60) * lstpct, 0))
            expTimelbl.ForeColor = Color.Black
            calcexprem()
            expTimelbl.Text = "Experimental Time Remaining: " & timereturn(Math.Round(exptmrem / 60, 0))
        End If
        Thread.Sleep(50)

        Dim curload As Double = Math.Round(PC.NextValue, 2)
        cpuloadarr.Add(curload)
        cpuLoad.Text = "CPU Load: " & curload & "%"
        CpuPB.Value = curload
        ' Every 20 samples the average is recomputed and the buffer emptied, so the displayed
        ' average only changes then.
        If cpuloadarr.Count >= 20 Then
            cpuavg = cpuavgcalc()
            cpuloadarr.Clear()
        End If


        avgCPUlbl.Text = "Average CPU: " & cpuavg & "%"
        AVGcpuPB.Value = cpuavg
        ' With the 1000-sample cap this equals the sample count divided by ten, e.g. 250 samples
        ' shows 25%.
        acculbl.Text = "Calibration file: " & My.Settings.tims0.Count / 1000 * 100 & "% of 100%. Higher is better."
        pctVal.Text = "Percent Remaining: " & lstpct & "%"
        ' Read after lstpct was copied, so the worker sees the old and new percent side by side.
        remain.Value = SystemInformation.PowerStatus.BatteryLifePercent * 100
        errlbl.Text = numErrors & " errors so far click for more info."

        ' A reading of 0 is shown as 1.
        If remain.Value = 0 Then
            remain.Value = 1
        End If

        checkmin()
        remain.Refresh()
        ' Settings are saved on every refresh, so the sample lists persist even if the process
        ' ends abruptly.
        My.Settings.Save()
        Application.DoEvents()

    End Sub

    Private Sub MainFrm_Load() Handles MyBase.Load
        If My.Settings.start Then
            MsgBox("You are running the most stable version of Battery Life ever! This is our first beta. No major new features, just bug fixes. Make sure you keep updated!")
        End If
        If My.Settings.startupdate Then
            updStart.Checked = True
        Else
            updStart.Checked = False
        End If
        ' The per-level store is rebuilt on every start as 11 empty entries, indexes 0 to 10 for
        ' levels 0% to 100%, so level averages only cover the current run.
        My.Settings.pctlvldis.Clear()
        For i = 0 To 10
            My.Settings.pctlvldis.Add("")
        Next
        ' The thread object can only be started once, hence the IsAlive check.
        If trd.IsAlive = False Then
            trd.Start()
        End If
        If My.Settings.startupdate Then
            ' Disabling the form suppresses the "latest version" message in ChkUpMen_Click during
            ' the startup check.
            Me.Enabled = False
            ChkUpMen_Click()
            Me.Enabled = True
        End If


    End Sub
    Private Sub ChkUpMen_Click() Handles ChkUpMen.Click
        Try
            Dim updReq As WebRequest = WebRequest.Create(New Uri("http://batterylife.example/upd.txt"))
            Dim updResp As WebResponse = updReq.GetResponse
            Dim updStream As Stream = updResp.GetResponseStream
            Dim read As New StreamReader(updStream)
            Dim upVal As String = read.ReadLine
            ' Any difference between the first line of the server's text and the build label
            ' counts as an update, not only a newer value.
            If Not buldlbl.Text = upVal Then

                MsgBox("Update Available. Currently Available Version: " & upVal & " Your Version: " & buldlbl.Text & ". The update will now be installed.")
                read.Close()
                Dim info As New ProcessStartInfo
                info.FileName = "Update.exe"
                ' Windows versions with major number 6 or higher use the "runas" verb so the
                ' updater is started elevated; the application then exits.
                If Environment.OSVersion.Version.Major >= 6 Then
                    info.Verb = "runas"
                End If
                info.UseShellExecute = True
                Process.Start(info)
                Application.Exit()

                Exit Sub
            Else
                If Me.Enabled Then
                    MsgBox("You have the latest version.")
                End If
            End If
            read.Close()
        Catch ex As Exception
            If Me.Visible = True Then
                MsgBox("Update Failed. Reason: " & ex.Message & ". You you may have to run Battery Life as an Administrator to update it.")
                errorStr += "Update Failed. Reason: " & ex.Message & ". You you may have to run Battery Life as an Administrator to update it."
                numErrors += 1
            End If

        End Try
    End Sub

    Private Sub updStart_Click() Handles updStart.Click
        If updStart.Checked = True Then
            updStart.Checked = False
            My.Settings.startupdate = False
        Else
            updStart.Checked = True
            My.Settings.startupdate = True
        End If
    End Sub

    Private Sub notifIco_Click() Handles notifIco.Click
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
        notifIco.Visible = False
    End Sub
    Private Sub checkmin()
        ' Minimizing moves the app to the tray: the icon and a five-second balloon appear and the
        ' taskbar button is hidden; restoring hides the icon again, and updatefrm calls this on
        ' each refresh.
        If Me.WindowState = FormWindowState.Minimized And Not notifIco.Visible Then
            notifIco.Visible = True
            notifIco.BalloonTipIcon = ToolTipIcon.Info
            notifIco.BalloonTipText = "Minimized to tray, to view battery life click the icon here."
            notifIco.ShowBalloonTip(5000)
            Me.ShowInTaskbar = False
        ElseIf Not Me.WindowState = FormWindowState.Minimized And notifIco.Visible Then
            notifIco.Visible = False
        ElseIf Me.WindowState = FormWindowState.Minimized And Not notifIco.Visible Then
            Me.ShowInTaskbar = False
        End If
    End Sub

    Private Sub TurnOffMonitorToolStripMenuItem_Click() Handles TurnOffMonitorToolStripMenuItem.Click


    End Sub

    ''' <summary>
    ''' Resets the per-level store to the same 11 empty entries MainFrm_Load creates, which
    ''' calcexprem and the worker index by level.
    ''' </summary>
    Private Sub ClearExperimentalConfigToolStripMenuItem_Click() Handles ClearExperimentalConfigToolStripMenuItem.Click
        If MsgBox("Are you sure you want to delete all calibration data for experimental time?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            My.Settings.pctlvldis.Clear()
            For i = 0 To 10
                My.Settings.pctlvldis.Add("")
            Next
            MsgBox("Done!")
        End If
    End Sub

    Private Sub ExportCalibrationFileToTextToolStripMenuItem_Click() Handles ExportCalibrationFileToTextToolStripMenuItem.Click
        exptxtloc.Filter = "text files (*.txt)|*.txt"
        exptxtloc.DefaultExt = "txt"
        If exptxtloc.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim expWriter = New StreamWriter(exptxtloc.FileName)
        Dim cnt As Integer
        ' Only levels 10% to 90% are written, followed by the current level bound.
        For cnt = 1 To 9
            expWriter.WriteLine(cnt * 10 & "%:  " & My.Settings.pctlvldis(cnt))
        Next
        expWriter.WriteLine("Next percent level: " & pctlvl)
        expWriter.Close()
        If MsgBox("Saved to " & exptxtloc.FileName & " successfully. Open it now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Process.Start(exptxtloc.FileName)
        End If
    End Sub

    Private Sub SpdiaRevMen_Click() Handles SpdiaRevMen.Click
        Process.Start("http://www.softpedia.com/progViewOpinions/Sample-Battery-Life-187581,.html")
    End Sub

    Private Sub sfForumMen_Click() Handles sfForumMen.Click
        Process.Start("https://sourceforge.net/projects/battlife/forums/forum/1786670")
    End Sub

    Private Sub hlpMen_Click() Handles hlpMen.Click
        My.Forms.Help.Show()
    End Sub

    Private Sub batlfewebmen_Click() Handles batlfewebmen.Click
        MsgBox("This page is not available yet it is being developed along side Battery Life.")
    End Sub

    Private Sub AboutToolStripMenuItem_Click() Handles AboutToolStripMenuItem.Click
        About.Show()
    End Sub

    Private Sub errlbl_Click() Handles errlbl.Click
        MsgBox(errorStr)
    End Sub

    Private Sub errlbl_MouseEnter() Handles errlbl.MouseEnter
        errlbl.BackColor = Color.Yellow
    End Sub

    Private Sub errlbl_MouseLeave() Handles errlbl.MouseLeave
        ' Restores the label to the background colour tRemain uses.
        errlbl.BackColor = tRemain.BackColor
    End Sub

    Private Sub ExitToolStripMenuItem_Click() Handles ExitToolStripMenuItem.Click
        ' Runs the closing cleanup (stop thread, error report, save) before the application exits.
        MainFrm_FormClosed()

        Application.Exit()
    End Sub

    Private Sub ExportCalibrationFileToTextToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportCalibrationFileToTextToolStripMenuItem.Click

    End Sub

    Private Sub BatteryInfoToolStripMenuItem_Click() Handles BatteryInfoToolStripMenuItem.Click
        Batt_Info.Show()
    End Sub
End Class
