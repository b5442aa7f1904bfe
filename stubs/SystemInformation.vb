'Stand-in for System.Windows.Forms.SystemInformation.PowerStatus, which Mono does not implement on Linux.
'It reads the kernel's power-supply folder, or the folder that BATTERYLIFE_POWER_SUPPLY names.
Imports System.IO

Public Module SystemInformation

    Public Class BatteryStatus
        Public BatteryLifePercent As Single = 2.55F
        Public PowerLineStatus As PowerLineStatus = PowerLineStatus.Offline
        Public BatteryChargeStatus As BatteryChargeStatus = BatteryChargeStatus.NoSystemBattery
    End Class

    Public ReadOnly Property PowerStatus As BatteryStatus
        Get
            Dim status As New BatteryStatus
            Dim folder As String = Environment.GetEnvironmentVariable("BATTERYLIFE_POWER_SUPPLY")
            If String.IsNullOrEmpty(folder) Then folder = "/sys/class/power_supply"
            If Not Directory.Exists(folder) Then Return status
            ' Later battery folders overwrite the readings of earlier ones, so with two batteries
            ' only the last one listed counts, unlike the library on Windows, which reports all
            ' batteries together.
            For Each supply In Directory.GetDirectories(folder)
                Select Case ReadValue(supply, "type")
                    Case "Mains"
                        If ReadValue(supply, "online") = "1" Then status.PowerLineStatus = PowerLineStatus.Online
                    Case "Battery"
                        Dim percent As Integer = CInt(ReadValue(supply, "capacity"))
                        status.BatteryLifePercent = percent / 100.0F
                        If percent > 66 Then
                            status.BatteryChargeStatus = BatteryChargeStatus.High
                        ElseIf percent < 5 Then
                            status.BatteryChargeStatus = BatteryChargeStatus.Critical
                        ElseIf percent < 33 Then
                            status.BatteryChargeStatus = BatteryChargeStatus.Low
                        Else
                            status.BatteryChargeStatus = 0
                        End If
                        If ReadValue(supply, "status") = "Charging" Then status.BatteryChargeStatus = status.BatteryChargeStatus Or BatteryChargeStatus.Charging
                End Select
            Next
            Return status
        End Get
    End Property

    Private Function ReadValue(ByVal supply As String, ByVal name As String) As String
        Dim file As String = Path.Combine(supply, name)
        Return If(System.IO.File.Exists(file), System.IO.File.ReadAllText(file).Trim(), "")
    End Function
End Module
