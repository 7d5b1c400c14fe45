Public Class F_SERVER
    ' Read by Form2 on every tick: "1" while a call is announced, else "0".
    Friend mutevideo As String = "0"
    ' The calls shown on the display, each type|number|counter, newest last.
    Friend log_no_call As New List(Of String)

    Private Sub F_SERVER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Form2.Show()
    End Sub
End Class
