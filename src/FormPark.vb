''' <summary>
''' Records a park choice in the shared G_ParkMode: loading resets it, the cwd and home buttons
''' store "cwd" or "home" and close, and cancel just closes.
''' </summary>
Public Class FormPark

    Private Sub ButtonCwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCwd.Click
        ' The choice is stored before Close, so it is already set once the form has closed.
        G_ParkMode = "cwd"
        Me.Close()
    End Sub
    Private Sub FormPark_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Cleared on every load, so closing without choosing leaves "", meaning no park.
        G_ParkMode = ""
    End Sub
    Private Sub ButtonHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHome.Click
        G_ParkMode = "home"
        Me.Close()
    End Sub
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
End Class
