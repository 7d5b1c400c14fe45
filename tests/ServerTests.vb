Imports System.IO
Imports System.Net.Sockets

''' <summary>
''' Checks how F_SERVER handles calls that a counter sends over TCP, each test with a fresh server
''' on its own port. A call is echoed back once announced, becomes the CURRENT keys and enters a log
''' of at most three calls, written to LOGLOKET1 onward newest first. Several lines may arrive in
''' one write, and a line without three fields changes nothing.
''' </summary>
Public Class ServerTests
    ' Starts F_SERVER as the program does, listening on the given port, connects a counter that
    ' is listed while it is connected, runs the test with both and closes the counter.
    Private Sub WithCounter(ByVal port As Integer, ByVal test As Action(Of F_SERVER, TcpClient))
        OnUiThread(Sub()
                       WriteSettings("[SERVER]", "PORT=" & port)
                       Dim server As F_SERVER = MINI_ANTRIAN.My.MyProject.Forms.F_SERVER
                       server.Show()
                       ' The server lists the counter asynchronously, hence the polling; the read
                       ' timeout keeps a missing echo from hanging the test.
                       Using counter As New TcpClient("127.0.0.1", port)
                           counter.ReceiveTimeout = 10000
                           Assert.True(WaitFor(Function() server.LB_CLIENT.Items.Count = 1))
                           test(server, counter)
                       End Using
                       Assert.True(WaitFor(Function() server.LB_CLIENT.Items.Count = 0))
                   End Sub)
    End Sub

    ''' <summary>
    ''' Sends the text in ASCII exactly as given; callers end each line with vbCrLf themselves.
    ''' </summary>
    Private Sub Send(ByVal counter As TcpClient, ByVal line As String)
        Dim data() As Byte = Text.Encoding.ASCII.GetBytes(line)
        counter.GetStream.Write(data, 0, data.Length)
    End Sub

    <Fact>
    Public Sub CounterCallsTwoNumbersInOneWrite()
        WithCounter(18611, Sub(server, counter)
                                 Send(counter, "A|7|2" & vbCrLf & "B|8|1" & vbCrLf)
                                 Assert.True(WaitFor(Function() server.mutevideo = "1"))
                                 Dim answers As New StreamReader(counter.GetStream)
                                 Assert.Equal("A|7|2", answers.ReadLine)
                                 Assert.Equal("B|8|1", answers.ReadLine)
                                 Assert.True(WaitFor(Function() server.mutevideo = "0"))
                                 Assert.Equal({"A|7|2", "B|8|1"}, server.log_no_call)
                                 Assert.Equal("B 8 1", ReadIni(SettingsFile, "CURRENT", "JENISLAYANAN", "") & " " &
                                              ReadIni(SettingsFile, "CURRENT", "NOMORANTRIAN", "") & " " & ReadIni(SettingsFile, "CURRENT", "LOKET", ""))
                                 ' Trace: the log is {A|7|2, B|8|1}; LOGLOKET1 takes the last
                                 ' entry, B|8|1, padded to "B 008", and LOGLOKET2 the one before
                                 ' it.
                                 Assert.Equal("B 008", ReadIni(SettingsFile, "LOG", "LOGLOKET1", ""))
                                 Assert.Equal("A 007", ReadIni(SettingsFile, "LOG", "LOGLOKET2", ""))
                             End Sub)
    End Sub

    <Fact>
    Public Sub LineWithoutThreeFieldsIsIgnoredAndFourthCallDropsOldest()
        WithCounter(18612, Sub(server, counter)
                                 ' Only two fields, so the server drops the line; with nothing to
                                 ' wait for, the test just pumps messages for half a second.
                                 Send(counter, "X|9" & vbCrLf)
                                 WaitFor(Function() False, 500)
                                 Assert.Equal("A", ReadIni(SettingsFile, "CURRENT", "JENISLAYANAN", ""))
                                 Assert.Empty(server.log_no_call)

                                 Send(counter, "A|1|1" & vbCrLf & "A|2|1" & vbCrLf & "A|3|3" & vbCrLf & "B|4|2" & vbCrLf)
                                 Dim answers As New StreamReader(counter.GetStream)
                                 For Each expected In {"A|1|1", "A|2|1", "A|3|3", "B|4|2"}
                                     Assert.Equal(expected, answers.ReadLine)
                                 Next
                                 ' The fourth call pushes the log past three, so A|1|1, the
                                 ' oldest, is dropped; LOGLOKET3 then holds the oldest one left,
                                 ' "A 002".
                                 Assert.Equal({"A|2|1", "A|3|3", "B|4|2"}, server.log_no_call)
                                 Assert.Equal("B 004", ReadIni(SettingsFile, "LOG", "LOGLOKET1", ""))
                                 Assert.Equal("A 002", ReadIni(SettingsFile, "LOG", "LOGLOKET3", ""))
                             End Sub)
    End Sub
End Class
