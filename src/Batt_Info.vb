''' <summary>
''' On load, fills three labels once from the power status; a charge fraction of 0.57 shows as 57%.
''' </summary>
Public Class Batt_Info
    Private Sub Batt_Info_Load() Handles MyBase.Load
        Dim status = SystemInformation.PowerStatus
        chrglbl.Text = "Charge: " & status.BatteryLifePercent * 100 & "%"
        linelbl.Text = "Power Line: " & status.PowerLineStatus.ToString
        chrgstatlbl.Text = "Charge Status: " & status.BatteryChargeStatus.ToString
    End Sub
End Class
