''' <summary>
''' Checks the main window's time label, error label, tray behaviour and website item, each from a
''' fresh start.
''' </summary>
Public Class WindowTests
    Inherits ProgramTest

    <Fact>
    Public Sub AnHourLeftShowsAsOneHour()
        SetBattery(60, False)
        Dim frm = Start()
        ' With fresh settings, 60% means 60 minutes, shown as 1 hour and 0 minutes.
        WaitFor(Function() frm.tRemain.Text = "Time Remaining: 1 Hours 0 Minutes")
    End Sub

    <Fact>
    Public Sub ErrorLabelListsTheErrorsMetAndLightsUnderTheMouse()
        Dim frm = Start()
        ' A proxy on port 9 makes the update check fail, giving the error label one error to list.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", 9)
        OnUi(frm, Sub() frm.ChkUpMen.PerformClick())
        OnUi(frm, Sub() Raise(frm.errlbl, "OnClick"))
        Assert.StartsWith("Different errors are seperated by || Errors:", Messages.Last)
        Assert.Contains("Update Failed. Reason: ", Messages.Last)
        OnUi(frm, Sub() Raise(frm.errlbl, "OnMouseEnter"))
        Assert.Equal(Color.Yellow, frm.errlbl.BackColor)
        OnUi(frm, Sub() Raise(frm.errlbl, "OnMouseLeave"))
        ' Leaving restores the label's colour to that of the time label.
        Assert.Equal(frm.tRemain.BackColor, frm.errlbl.BackColor)
    End Sub

    <Fact>
    Public Sub MinimisingGoesToTheTrayWhoseIconBringsItBackAndWhoseExitEndsIt()
        Dim frm = Start()
        OnUi(frm, Sub() frm.WindowState = FormWindowState.Minimized)
        WaitFor(Function() frm.notifIco.Visible And Not frm.ShowInTaskbar)
        Assert.Equal("Minimized to tray, to view battery life click the icon here.", frm.notifIco.BalloonTipText)
        OnUi(frm, Sub() Raise(frm.notifIco, "OnClick"))
        ' The icon's click must undo all of the minimising: the window is shown, in the taskbar
        ' and in its normal state, and the icon is hidden.
        Assert.True(frm.Visible And frm.ShowInTaskbar And frm.WindowState = FormWindowState.Normal And Not frm.notifIco.Visible)
        Close(frm, AddressOf frm.ExitToolStripMenuItem.PerformClick)
        ' Close reloads the settings, so this reads the value that Exit saved.
        Assert.False(BatteryLife.My.MySettings.Default.start)
    End Sub

    <Fact>
    Public Sub WebsiteSaysItIsNotAvailableYet()
        Dim frm = Start()
        OnUi(frm, Sub() frm.batlfewebmen.PerformClick())
        Assert.Equal("This page is not available yet it is being developed along side Battery Life.", Messages.Last)
    End Sub
End Class
