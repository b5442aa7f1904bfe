Public Class UpdateTests
    Inherits ProgramTest

    Const Available = "Update Available. Currently Available Version: 0.2.160 Beta 3 Your Version: 0.2.159 Beta 2. The update will now be installed."

    <Fact>
    Public Sub CheckSaysTheVersionIsCurrentOrStartsTheUpdaterAndExits()
        Dim frm = Start()
        OnUi(frm, Sub() frm.ChkUpMen.PerformClick())
        Assert.Equal("You have the latest version.", Messages.Last)
        SetUpdate("0.2.160 Beta 3")
        ' The check itself ends the program once a newer version is found, so it serves as Close's
        ' closing step.
        Close(frm, AddressOf frm.ChkUpMen.PerformClick)
        Assert.Contains(Available, Messages)
        WaitFor(Function() File.Exists("Update.started"))
    End Sub

    <Fact>
    Public Sub FailedCheckSaysWhyAndCountsTheError()
        Dim frm = Start()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", 9)
        ' errlbl begins with the count, so for "0 errors so far..." the first word gives 0.
        Dim errors = CInt(frm.errlbl.Text.Split(" "c)(0))
        OnUi(frm, Sub() frm.ChkUpMen.PerformClick())
        Assert.StartsWith("Update Failed. Reason: ", Messages.Last)
        WaitFor(Function() CInt(frm.errlbl.Text.Split(" "c)(0)) > errors)
    End Sub

    <Fact>
    Public Sub CheckAtStartStartsAnAvailableUpdate()
        SetUpdate("0.2.160 Beta 3")
        ' Launch without Start, because the program ends before Start could find its window.
        Launch()
        Assert.True(program.Join(20000), "the program did not end")
        Assert.Contains(Available, Messages)
        WaitFor(Function() File.Exists("Update.started"))
    End Sub

    <Fact>
    Public Sub CheckAtStartCanBeTurnedOffAndStaysOff()
        Dim frm = Start()
        OnUi(frm, Sub() frm.updStart.PerformClick())
        Close(frm)
        SetUpdate("0.2.160 Beta 3")
        frm = Start()
        Assert.False(frm.updStart.Checked)
        Assert.DoesNotContain(Available, Messages)
    End Sub
End Class
