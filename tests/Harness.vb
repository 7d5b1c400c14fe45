Imports System.IO
Imports System.Threading

' Runs the tests on one UI thread and pumps its window messages while they wait.
Module Harness
    Friend ReadOnly Folder As String = MINI_ANTRIAN.My.MyProject.Application.Info.DirectoryPath
    Friend ReadOnly SettingsFile As String = Path.Combine(Folder, "SETTING.INI")

    ' Mono's Windows Forms serves one UI thread well, so every test runs on the same one, with
    ' new My.Forms default instances.
    Private ReadOnly tests As New Concurrent.BlockingCollection(Of Action)

    Friend Sub OnUiThread(ByVal test As Action)
        Static ui As Thread
        If ui Is Nothing Then
            ui = New Thread(Sub()
                                For Each queued In tests.GetConsumingEnumerable
                                    queued()
                                Next
                            End Sub)
            ui.IsBackground = True
            ui.SetApartmentState(ApartmentState.STA)
            ui.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            tests.Add(Sub()
                          Try
                              MINI_ANTRIAN.My.MyProject.Forms.F_SERVER = Nothing
                              MINI_ANTRIAN.My.MyProject.Forms.Form2 = Nothing
                              test()
                          Catch ex As Exception
                              failure = ex
                          End Try
                          done.Set()
                      End Sub)
            done.Wait()
        End Using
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
        File.WriteAllLines(SettingsFile, New String() {
            "[LAYAR]", "MODERESOLUSILAYAR=MANUAL", "NOMORLAYAR=1", "PANJANG=1024", "LEBAR=600", "FONTSIZECALL=60",
            "[VIDEO]", "TAMPIL=1", "VOLUME=30", "REPLAY=1",
            "[TAMPILKANDISPLAYLOKET]", "LOKET2=0", "LOKET3=0",
            "[SETTING]", "NAMAKANTOR=KANTOR UJI", "RUNNINGTEKS=Teks berjalan",
            "[CURRENT]", "JENISLAYANAN=A", "NOMORANTRIAN=7", "LOKET=2"}.Concat(extra))
    End Sub
End Module
