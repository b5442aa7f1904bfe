''' <summary>
''' On load, copies the main window's build label into its own version label.
''' </summary>
Public Class About
    Private Sub About_Load() Handles MyBase.Load
        verlbl.Text = "Build: " & MainFrm.buldlbl.Text
    End Sub
End Class
