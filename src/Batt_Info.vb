Public Class Batt_Info
    Private Sub Batt_Info_Load() Handles MyBase.Load
        chrglbl.Text = "Charge: " & SystemInformation.PowerStatus.BatteryLifePercent * 100 & "%"
        linelbl.Text = "Power Line: " & SystemInformation.PowerStatus.PowerLineStatus.ToString
        chrgstatlbl.Text = "Charge Status: " & SystemInformation.PowerStatus.BatteryChargeStatus.ToString
    End Sub
End Class
