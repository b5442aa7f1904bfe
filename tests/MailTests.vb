Public Class MailTests
    Inherits ProgramTest

    'Meets an error (a failed update check), then closes the program and answers its offer to mail the report.
    Private Sub CloseAfterAnError(ByVal answer As DialogResult)
        Dim frm = Start()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", 9)
        OnUi(frm, Sub() frm.ChkUpMen.PerformClick())
        Answers.Enqueue(answer)
        Close(frm)
    End Sub

    <Fact>
    Public Sub YesMailsTheErrorsToTheDeveloper()
        CloseAfterAnError(DialogResult.Yes)
        Dim mail = File.ReadAllText(Directory.GetFiles(Path.Combine(Folder, "mail")).Single)
        Assert.Contains("From: software@batterylife.example", mail)
        Assert.Contains("To: developer@batterylife.example", mail)
        Assert.Contains("Update Failed. Reason: ", mail)
        Assert.Contains("Mail Sent, Thank You!", Messages)
    End Sub

    <Fact>
    Public Sub NoSendsNothing()
        CloseAfterAnError(DialogResult.No)
        Assert.False(Directory.Exists(Path.Combine(Folder, "mail")))
    End Sub

    <Fact>
    Public Sub TheReportIsOfferedOnlyWhenErrorsWereMet()
        Dim frm = Start()
        Thread.Sleep(3000) 'past the first CPU samples, which Mono can give as -1 and the program counts as errors
        Dim met = frm.errlbl.Text <> "0 errors so far click for more info."
        Close(frm)
        Assert.Equal(met, Messages.Any(Function(m) m.StartsWith("Send error report to developer")))
    End Sub
End Class
