''' <summary>
''' Sizes the window to 800 by 500, centres it horizontally on the first screen and widens the four
''' labels to span it, then counts timer ticks and closes the form on the third.
''' </summary>
Public Class F_terimakasih
    Dim INIFile As String = My.Application.Info.DirectoryPath & "\SETTING.INI"
    Dim detik As Integer = 0

    Private Sub F_terimakasih_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim layar As Integer = Screen.AllScreens(0).Bounds.Width

        Me.Width = 800
        Me.Height = 500
        ' For a 1920-pixel screen, Left = (1920 - 800) / 2 = 560.
        Me.Left = (layar - Me.Width) / 2
        Label1.Width = Me.Width
        Label2.Width = Me.Width
        Label3.Width = Me.Width
        L_no.Width = Me.Width
        Label1.Left = 0
        Label2.Left = 0
        Label3.Left = 0
        L_no.Left = 0
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        detik += 1
        If detik = 3 Then
            Timer1.Enabled = False
            Me.Close()
        End If
    End Sub
End Class
