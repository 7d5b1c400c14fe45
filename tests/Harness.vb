Imports System.IO
Imports System.Threading

' Runs each test on a thread of its own, so that it gets new My.Forms default instances, and
' pumps that thread's window messages while it waits.
Module Harness
    Friend ReadOnly Folder As String = MINI_ANTRIAN.My.MyProject.Application.Info.DirectoryPath

    Friend Sub OnUiThread(ByVal test As Action)
        Dim failure As Exception = Nothing
        Dim ui As New Thread(Sub()
                                 Try
                                     test()
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' Pumps messages until the condition holds; false when it does not within the time.
    Friend Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 5000) As Boolean
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(10)
        Loop While Now < until
        Return False
    End Function

    ' Writes SETTING.INI beside the program: one board with counter 1 alone, a call of A 7 at
    ' counter 2, the video on and the given extra lines.
    Friend Sub WriteSettings(ByVal ParamArray extra() As String)
        File.WriteAllLines(Path.Combine(Folder, "SETTING.INI"), New String() {
            "[LAYAR]", "MODERESOLUSILAYAR=MANUAL", "NOMORLAYAR=1", "PANJANG=1024", "LEBAR=600", "FONTSIZECALL=60",
            "[VIDEO]", "TAMPIL=1", "VOLUME=30", "REPLAY=1",
            "[TAMPILKANDISPLAYLOKET]", "LOKET2=0", "LOKET3=0",
            "[SETTING]", "NAMAKANTOR=KANTOR UJI", "RUNNINGTEKS=Teks berjalan",
            "[CURRENT]", "JENISLAYANAN=A", "NOMORANTRIAN=7", "LOKET=2"}.Concat(extra))
    End Sub
End Module
