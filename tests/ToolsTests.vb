Imports System.Reflection

Public Class ToolsTests
    Inherits ProgramTest

    <Fact>
    Public Sub ClearEmptiesTheLevelsOnlyWhenConfirmed()
        Dim frm = Start()
        ' levels is the live settings collection, so the program's clear is seen through it, and
        ' index 6 shows whether a clear happened.
        Dim levels = BatteryLife.My.MySettings.Default.pctlvldis
        levels(6) = "12"
        ' The watcher answers the confirm box with the queued No, so this click must leave the
        ' levels as they were.
        Answers.Enqueue(DialogResult.No)
        OnUi(frm, Sub() frm.ClearExperimentalConfigToolStripMenuItem.PerformClick())
        Assert.Equal("12", levels(6))
        Answers.Enqueue(DialogResult.Yes)
        OnUi(frm, Sub() frm.ClearExperimentalConfigToolStripMenuItem.PerformClick())
        Assert.Equal(Enumerable.Repeat("", 11), levels.Cast(Of String))
        Assert.Equal("Done!", Messages.Last)
    End Sub

    <Fact>
    Public Sub ExportWritesTheLevelsAndTheNextLevelUnlessCancelled()
        Dim frm = Start()
        Dim file = Path.Combine(Folder, "calibration.txt")
        ' Index 1 is exported as the 10% line; the expected file has nine levels, 10% to 90%, and
        ' then the next level.
        BatteryLife.My.MySettings.Default.pctlvldis(1) = "7"
        Export(frm, Nothing)
        Assert.False(System.IO.File.Exists(file))
        Export(frm, file)
        WaitFor(Function() Messages.Contains("Saved to " & file & " successfully. Open it now?"))
        Assert.Equal({"10%:  7", "20%:  ", "30%:  ", "40%:  ", "50%:  ", "60%:  ", "70%:  ", "80%:  ", "90%:  ", "Next percent level: 60"},
                     System.IO.File.ReadAllLines(file))
    End Sub

    'Clicks Export and answers its save dialog with the file, or cancels it.
    Private Sub Export(ByVal frm As MainFrm, ByVal file As String)
        ' BeginInvoke, not OnUi, because the save dialog runs modally on the UI thread and Invoke
        ' would wait until it closed.
        frm.BeginInvoke(Sub() frm.ExportCalibrationFileToTextToolStripMenuItem.PerformClick())
        Dim dialog As Form = Nothing
        WaitFor(Function()
                    dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = "Save As")
                    Return dialog IsNot Nothing
                End Function)
        ' Reads the dialog's non-public fields by name, so it relies on the WinForms
        ' implementation the tests run on.
        Dim part = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm.exptxtloc)
        OnUi(dialog, Sub()
                         If file Is Nothing Then
                             part("cancelButton").PerformClick()
                         Else
                             part("fileNameComboBox").Text = file
                             part("openSaveButton").PerformClick()
                         End If
                     End Sub)
        ' Waiting until the dialog hides lets the caller check the file, or its absence,
        ' afterward.
        WaitFor(Function() Not dialog.Visible)
    End Sub
End Class
