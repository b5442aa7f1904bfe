''' <summary>
''' Checks what the program shows after Start, beginning from ProgramTest's fresh settings and a
''' battery at 57% on its own power. Readings are awaited rather than asserted at once, because the
''' main window's labels can still change after Start returns. Settings are shown to last by closing
''' and starting again within one test, since Close reloads them.
''' </summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub ReadingsComeFromTheBatteryAndTheCalibration()
        Dim frm = Start()
        WaitFor(Function() frm.pctVal.Text = "Percent Remaining: 57%")
        Assert.Equal("Status: Discharging", frm.stat.Text)
        ' With fresh settings, the expected times are 57 minutes while draining at 57% and 43
        ' minutes while charging, that is 100 − 57.
        Assert.Equal("Time Remaining: 57 Minutes", frm.tRemain.Text)
        SetBattery(57, True)
        WaitFor(Function() frm.tRemain.Text = "Time Remaining: 43 Minutes")
        Assert.Equal("Status: Plugged in and Charging", frm.stat.Text)
    End Sub

    <Fact>
    Public Sub DrainedPercentAddsToTheCalibrationKeptAcrossARestart()
        Const Unchanged = "Calibration file: 0.1% of 100%. Higher is better."
        Dim frm = Start()
        WaitFor(Function() frm.acculbl.Text = Unchanged)
        'A percent counts once the program has timed it for a while; the program loses one whose drop meets an
        'error (Mono's first CPU samples can be -1), so the battery drains on until one counts.
        Dim percent = 57
        Do
            ' Each percent is held for 1.5 s and checked 3 s after the drop; the loop gives up
            ' after at most 7 drops, from 57 down to 50.
            Thread.Sleep(1500)
            percent -= 1
            SetBattery(percent, False)
            Thread.Sleep(3000)
        Loop Until frm.acculbl.Text <> Unchanged Or percent = 50
        Dim grown = frm.acculbl.Text
        Assert.NotEqual(Unchanged, grown)
        Close(frm)
        Assert.Equal(grown, Start().acculbl.Text)
    End Sub

    <Fact>
    Public Sub FirstStartMessageShowsUntilTheProgramWasClosedOnce()
        Close(Start())
        Close(Start())
        ' Messages is cleared only by the constructor, so the boxes of both starts are counted
        ' here.
        Assert.Single(Messages, Function(m) m.StartsWith("You are running the most stable version"))
    End Sub

    <Fact>
    Public Sub HelpAboutAndBatteryInfoOpenWithTheirContent()
        Dim frm = Start()
        OnUi(frm, Sub()
                      frm.hlpMen.PerformClick()
                      frm.AboutToolStripMenuItem.PerformClick()
                      frm.BatteryInfoToolStripMenuItem.PerformClick()
                  End Sub)
        Assert.Contains("Time Remaining is worked out from the calibration", OpenForm(Of BatteryLife.Help).hlpTxtlbl.Text)
        Assert.Equal("Build: 0.2.159 Beta 2", OpenForm(Of About).verlbl.Text)
        Dim info = OpenForm(Of Batt_Info)()
        Assert.Equal({"Charge: 57%", "Power Line: Offline", "Charge Status: 0"}, {info.chrglbl.Text, info.linelbl.Text, info.chrgstatlbl.Text})
    End Sub
End Class
