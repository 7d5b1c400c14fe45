Imports System.Net
Imports System.Net.Sockets

Public Class F_SERVER
    Dim INIFile As String = My.Application.Info.DirectoryPath & "\SETTING.INI"
    ' Read by Form2 on every tick: "1" while a call is announced, else "0".
    Friend mutevideo As String = "0"
    ' The calls shown on the display, each type|number|counter, newest last.
    Friend log_no_call As New List(Of String)
    Dim listener As TcpListener
    ' Calls from every counter are made one at a time.
    Dim panggilan As New Object

    Private Sub F_SERVER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Form2.Show()
        listener = New TcpListener(IPAddress.Any, ReadIni(INIFile, "SERVER", "PORT", ""))
        listener.Start()
        listener.BeginAcceptTcpClient(AddressOf terima_client, Nothing)
    End Sub

    ' A visitor takes the next number, shown padded to three digits as the display shows it.
    Private Sub B_AMBIL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_AMBIL.Click
        Dim nomor As Integer = ReadIni(INIFile, "ANTRIAN", "NOMOR", 0) + 1
        writeIni(INIFile, "ANTRIAN", "NOMOR", nomor)
        F_terimakasih.L_no.Text = nomor.ToString.PadLeft(3, "0")
        F_terimakasih.Show()
    End Sub

    Private Sub terima_client(ByVal ar As IAsyncResult)
        Dim client As New ConnectedClient(listener.EndAcceptTcpClient(ar))
        AddHandler client.gotmessage, AddressOf client_gotmessage
        AddHandler client.disconnected, AddressOf client_disconnected
        Invoke(Sub() LB_CLIENT.Items.Add(client.name))
        listener.BeginAcceptTcpClient(AddressOf terima_client, Nothing)
    End Sub

    Private Sub client_disconnected(ByVal client As ConnectedClient)
        Invoke(Sub() LB_CLIENT.Items.Remove(client.name))
    End Sub

    ' A counter calls a number with the line type|number|counter, e.g. A|7|2.
    Private Sub client_gotmessage(ByVal message As String, ByVal client As ConnectedClient)
        Dim data() As String = Split(message, "|")
        If data.Length <> 3 Then Exit Sub
        SyncLock panggilan
            writeIni(INIFile, "CURRENT", "JENISLAYANAN", data(0))
            writeIni(INIFile, "CURRENT", "NOMORANTRIAN", data(1))
            writeIni(INIFile, "CURRENT", "LOKET", data(2))
            log_no_call.Add(message)
            If log_no_call.Count > 3 Then log_no_call.RemoveAt(0)
            ' The display shows the newest call first, so the log keys are written that way too.
            For i As Integer = 1 To log_no_call.Count
                Dim pisah_data() As String = Split(log_no_call(log_no_call.Count - i), "|")
                writeIni(INIFile, "LOG", "LOGLOKET" & i, pisah_data(0) & " " & pisah_data(1).PadLeft(3, "0"))
            Next
            mutevideo = "1"
            sndPlaySound(My.Application.Info.DirectoryPath & "\SOUND\panggil.wav", SND_NOSTOP)
            mutevideo = "0"
            client.senddata(message)
        End SyncLock
    End Sub
End Class
