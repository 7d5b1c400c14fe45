''' <summary>
''' Drives the display board on the harness UI thread against a fresh F_SERVER default instance,
''' whose log_no_call and mutevideo the board polls, hence the WaitFor checks. From the written
''' settings it expects call A 7 as "A 007" and only the first counter row shown, since LOKET2 and
''' LOKET3 are 0. After A|5|1 and B|6|3 are logged, row 1 holds the newest, "B 006" at "LOKET 3". A
''' mutevideo of "1" must mute and pause the player and show the call, and "0" must unmute and hide
''' it. Without a VOLUME key the volume is 50, the stub player's starting value.
''' </summary>
Public Class Form2Tests

    <Fact>
    Public Sub BoardShowsSettingsCallAndNewestCallsFirst()
        OnUiThread(Sub()
                       WriteSettings()
                       Dim server As F_SERVER = MINI_ANTRIAN.My.MyProject.Forms.F_SERVER
                       Dim board As New Form2
                       board.Show()
                       Assert.True(WaitFor(Function() board.L_CALL.Text = "A 007"), board.L_CALL.Text)
                       Assert.Equal("KANTOR UJI", board.L_KANTOR.Text)
                       Assert.Equal("Teks berjalan", board.L_RUNNING_TEXT.Text)
                       Assert.True(board.L_LOKET1.Visible)
                       Assert.False(board.L_LOKET2.Visible Or board.NO_LOK2.Visible Or board.L_LOKET3.Visible Or board.NO_LOK3.Visible)

                       server.log_no_call.Add("A|5|1")
                       server.log_no_call.Add("B|6|3")
                       Assert.True(WaitFor(Function() board.NO_LOK1.Text = "B 006"), board.NO_LOK1.Text)
                       Assert.Equal("LOKET 3", board.L_LOKET1.Text)
                       Assert.Equal("A 005", board.NO_LOK2.Text)
                       Assert.Equal("LOKET 1", board.L_LOKET2.Text)

                       ' The video gives way to the call while it is announced.
                       Assert.False(board.L_CALL.Visible)
                       server.mutevideo = "1"
                       Assert.True(WaitFor(Function() board.wmp.settings.mute And board.L_CALL.Visible))
                       Assert.Equal("Paused", board.wmp.Ctlcontrols.playState)
                       server.mutevideo = "0"
                       Assert.True(WaitFor(Function() Not board.wmp.settings.mute And Not board.L_CALL.Visible))
                       board.Close()

                       ' Without a VOLUME key the board still opens.
                       IO.File.WriteAllLines(SettingsFile, IO.File.ReadAllLines(SettingsFile).Where(Function(line) Not line.StartsWith("VOLUME=")))
                       board = New Form2
                       board.Show()
                       Assert.Equal(50, board.wmp.settings.volume)
                       board.Close()
                   End Sub)
    End Sub
End Class
