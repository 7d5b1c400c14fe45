''' <summary>
''' Presses the take-number button twice from a stored counter of 0 and checks that the popup shows
''' "001", then "002", and that the INI keeps 2.
''' </summary>
Public Class TakeNumberTests

    <Fact>
    Public Sub EachPressShowsTheNextNumberAndThePopupClosesItself()
        OnUiThread(Sub()
                       WriteSettings("[SERVER]", "PORT=18613", "[ANTRIAN]", "NOMOR=0")
                       Dim server As F_SERVER = MINI_ANTRIAN.My.MyProject.Forms.F_SERVER
                       server.Show()
                       server.B_AMBIL.PerformClick()
                       Dim popup As F_terimakasih = MINI_ANTRIAN.My.MyProject.Forms.F_terimakasih
                       Assert.True(popup.Visible)
                       Assert.Equal("001", popup.L_no.Text)
                       ' The popup must dispose itself within six seconds, so the second press
                       ' gets a new default instance.
                       Assert.True(WaitFor(Function() popup.IsDisposed, 6000))

                       server.B_AMBIL.PerformClick()
                       Assert.Equal("002", MINI_ANTRIAN.My.MyProject.Forms.F_terimakasih.L_no.Text)
                       Assert.Equal("2", ReadIni(SettingsFile, "ANTRIAN", "NOMOR", ""))
                   End Sub)
    End Sub
End Class
