Imports System.Net.Sockets
Imports System.IO
Public Class ConnectedClient
	Dim cli As TcpClient
	Dim uniqueid As String
	' One reader for the client's life, so that lines it has buffered are not lost.
	Dim sr As StreamReader
	Public Property name As String
        Get
            Return uniqueid
        End Get
        Set(ByVal value As String)
            uniqueid = value
        End Set
    End Property
	Public Sub New(ByVal client As TcpClient)
		Dim generator As New Random
		Dim strID As String = String.Empty
		For i As Integer = 0 To 7
			' Next's upper bound is exclusive, so each of the eight characters is A to X.
			strID &= Chr(generator.Next(65, 89))
		Next i
		' Drops the port after the last colon, keeping only the address.
		name = client.Client.RemoteEndPoint.ToString.Remove(client.Client.RemoteEndPoint.ToString.LastIndexOf(":")) & " - " & strID
	cli = client
	sr = New StreamReader(cli.GetStream)
	' Zero-byte read only waits for incoming data; the callback does the actual line read.
	cli.GetStream.BeginRead(New Byte(){0}, 0, 0, AddressOf read, Nothing)
	End Sub
Public Event gotmessage(ByVal message As String, ByVal client As ConnectedClient)
Public Event disconnected(ByVal client As ConnectedClient)
	Public Sub read(ByVal ar As IAsyncResult)
		Try
			Dim dataIN As String = sr.ReadLine
			' Nothing: the client has closed its connection, so reading stops.
			If dataIN Is Nothing Then RaiseEvent disconnected(Me) : Exit Sub
			RaiseEvent gotmessage(dataIN, Me)
			' A line already in the reader's buffer is read before waiting for more data.
			If sr.Peek >= 0 Then read(Nothing) : Exit Sub
			cli.GetStream.BeginRead(New Byte(){0}, 0, 0, AddressOf read, Nothing)
		Catch ex As Exception
			Try
				Dim dataIN As String = sr.ReadLine
				If dataIN Is Nothing Then RaiseEvent disconnected(Me) : Exit Sub
				RaiseEvent gotmessage(dataIN, Me)
				cli.GetStream.BeginRead(New Byte(){0}, 0, 0, AddressOf read, Nothing)
			Catch
				' Raised when the retry read also fails.
				RaiseEvent disconnected(Me)
			End Try
		End Try
	End Sub
public sub senddata(message as string)
	Dim sw As New StreamWriter(cli.GetStream)
	sw.WriteLine(message)
	sw.Flush
End Sub
End Class
