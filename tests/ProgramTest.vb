'Runs the program as its entry point does, on a thread of its own, against a battery of the test's own,
'and answers its message boxes: the next queued answer, else OK.
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Shared ReadOnly Messages As New List(Of String)
    Protected Shared ReadOnly Answers As New Queue(Of DialogResult)
    Protected Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "batterylife-test")
    Protected ReadOnly Battery As String = Path.Combine(Folder, "battery")
    Private program As Thread
    Private Shared watcher As Thread

    'Each test starts as on a new machine: no saved settings, a battery at 57 % on its own.
    Public Sub New()
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Folder, "data"))
        Environment.SetEnvironmentVariable("BATTERYLIFE_POWER_SUPPLY", Battery)
        SetBattery(57, False)
        BatteryLife.My.MySettings.Default.Reload()
        Messages.Clear()
        Answers.Clear()
        If watcher Is Nothing Then
            watcher = New Thread(AddressOf AnswerBoxes)
            watcher.IsBackground = True
            watcher.Start()
        End If
    End Sub

    Protected Sub SetBattery(ByVal percent As Integer, ByVal online As Boolean)
        Directory.CreateDirectory(Path.Combine(Battery, "BAT0"))
        Directory.CreateDirectory(Path.Combine(Battery, "AC"))
        File.WriteAllText(Path.Combine(Battery, "BAT0", "type"), "Battery")
        File.WriteAllText(Path.Combine(Battery, "BAT0", "capacity"), percent.ToString)
        File.WriteAllText(Path.Combine(Battery, "BAT0", "status"), If(online, "Charging", "Discharging"))
        File.WriteAllText(Path.Combine(Battery, "AC", "type"), "Mains")
        File.WriteAllText(Path.Combine(Battery, "AC", "online"), If(online, "1", "0"))
    End Sub

    'Starts the program through its entry point and returns its main window once the first reading is in.
    Protected Function Start() As MainFrm
        program = New Thread(Sub() GetType(MainFrm).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        program.SetApartmentState(ApartmentState.STA)
        program.Start()
        Dim frm As MainFrm = Nothing
        WaitFor(Function()
                    frm = OpenForm(Of MainFrm)()
                    Return frm IsNot Nothing AndAlso frm.remain.Visible
                End Function)
        Return frm
    End Function

    'Ends the program as a user closing its window does, and loads the settings again as a new start would.
    'Mono loses the end of the message loop when the window closes inside the DoEvents of an update: it closes between updates.
    Protected Sub Close(ByVal frm As MainFrm)
        Do Until frm.IsDisposed
            OnUi(frm, Sub() If Not Environment.StackTrace.Contains("updatefrm") Then frm.Close())
            Thread.Sleep(50)
        Loop
        Assert.True(program.Join(20000), "the program did not end")
        BatteryLife.My.MySettings.Default.Reload()
    End Sub

    Protected Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).FirstOrDefault
    End Function

    Protected Sub OnUi(ByVal frm As Form, ByVal action As Action)
        frm.Invoke(action)
    End Sub

    Protected Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit = DateTime.Now.AddSeconds(20)
        Do Until condition()
            Assert.True(DateTime.Now < limit, "timed out")
            Thread.Sleep(50)
        Loop
    End Sub

    Private Shared Sub AnswerBoxes()
        Dim answered As New HashSet(Of Form)
        Do
            Thread.Sleep(50)
            Try
                For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm" And Not answered.Contains(f)).ToList
                    answered.Add(box)
                    Messages.Add(box.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
                    Dim answer = If(Answers.Count > 0, Answers.Dequeue, DialogResult.OK)
                    box.BeginInvoke(Sub() box.DialogResult = answer)
                Next
            Catch ex As InvalidOperationException
            End Try
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim frm = OpenForm(Of MainFrm)()
        If frm IsNot Nothing Then Close(frm)
    End Sub
End Class
