'Runs the program as its entry point does, on a thread of its own, against a battery of the test's own,
'and answers its message boxes: the next queued answer, else OK.
Imports System.Reflection

Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Shared ReadOnly Messages As New List(Of String)
    Protected Shared ReadOnly Answers As New Queue(Of DialogResult)
    Protected Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "batterylife-test")
    Protected ReadOnly Battery As String = Path.Combine(Folder, "battery")
    Protected program As Thread
    Private Shared watcher As Thread

    'Each test starts as on a new machine: no saved settings, a battery at 57 % on its own, the update server
    'that tests/run.sh starts offering this version, and the updater in the working directory.
    Public Sub New()
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Folder, "data"))
        Environment.SetEnvironmentVariable("BATTERYLIFE_POWER_SUPPLY", Battery)
        SetBattery(57, False)
        SetUpdate("0.2.159 Beta 2")
        Dim stubs = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs")
        File.Copy(Path.Combine(stubs, "Update.exe"), Path.Combine(Folder, "Update.exe"))
        Environment.CurrentDirectory = Folder
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", 8432)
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
        WriteBattery("BAT0", "type", "Battery")
        WriteBattery("BAT0", "capacity", percent.ToString)
        WriteBattery("BAT0", "status", If(online, "Charging", "Discharging"))
        WriteBattery("AC", "type", "Mains")
        WriteBattery("AC", "online", If(online, "1", "0"))
    End Sub

    'Sets the version that the stand-in update server offers.
    Protected Sub SetUpdate(ByVal version As String)
        File.WriteAllText(Path.Combine(Folder, "upd.txt"), version)
    End Sub

    'Writes one of the battery's files, once the program is not reading it (Mono refuses to share it within a process).
    Protected Sub WriteBattery(ByVal supply As String, ByVal name As String, ByVal value As String)
        Directory.CreateDirectory(Path.Combine(Battery, supply))
        Do
            Try
                File.WriteAllText(Path.Combine(Battery, supply, name), value)
                Exit Do
            Catch ex As IOException
                Thread.Sleep(10)
            End Try
        Loop
    End Sub

    'Starts the program through its entry point and returns its main window once its first update is done
    '(the one before the update thread's error handling: a bad reading there would end the program).
    Protected Function Start() As MainFrm
        Launch()
        Dim frm As MainFrm = Nothing
        WaitFor(Function()
                    frm = OpenForm(Of MainFrm)()
                    Return frm IsNot Nothing AndAlso frm.errlbl.Text.EndsWith(".")
                End Function)
        Return frm
    End Function

    Protected Sub Launch()
        program = New Thread(Sub() GetType(MainFrm).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        program.SetApartmentState(ApartmentState.STA)
        program.Start()
    End Sub

    'Ends the program as a user closing its window does, or by the given step, and loads the settings again as a
    'new start would. Mono loses the end of the message loop when the window closes inside the DoEvents of an
    'update: it closes between updates.
    Protected Sub Close(ByVal frm As MainFrm, Optional ByVal closing As Action = Nothing)
        Dim closeStep As Action = If(closing, AddressOf frm.Close)
        Do Until frm.IsDisposed
            OnUi(frm, Sub() If Not Environment.StackTrace.Contains("updatefrm") Then closeStep())
            Thread.Sleep(50)
        Loop
        Assert.True(program.Join(20000), "the program did not end")
        BatteryLife.My.MySettings.Default.Reload()
    End Sub

    'Raises a control's event as a user's action does.
    Protected Sub Raise(ByVal control As Object, ByVal method As String)
        control.GetType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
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
