''' <summary>
''' A queue-display window that reads layout, video and text settings from SETTING.INI beside the
''' executable and sizes its header, clock, call panel, video player, three counter panels and
''' scrolling text to fit a screen. It then keeps them current from the INI file and from F_SERVER
''' using timers. Load runs config_display before filling labels and images; when video is enabled,
''' config_display fills Media and starts playback in the area L_CALL would use. Timer1 shows the
''' current call and the logged calls and mutes or restores the video through matikan_vol_video.
''' Timer2 scrolls the text and Timer4 drives the clock.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' These field initialisers run once, when the form is created, so later INI edits to these
    ''' keys are not seen by this instance; only the timer handlers and TextChanged handlers re-read
    ''' the file.
    ''' </summary>
    Dim INIFile As String = My.Application.Info.DirectoryPath & "\SETTING.INI"
    ''' <summary>
    ''' Upper-cased so that "manual" in any case selects the MANUAL branch of config_display.
    ''' </summary>
    Dim modesettinglayar As String = ReadIni(INIFile, "LAYAR", "MODERESOLUSILAYAR", "").ToUpper
    ''' <summary>
    ''' Refreshed from CURRENT/LOKET whenever L_CALL or L_LOG_LOKET text changes, with "1" used when
    ''' the key is absent.
    ''' </summary>
    Friend no_loket_dipanggil As String
    Dim cek_tampil_video As String = ReadIni(INIFile, "VIDEO", "TAMPIL", "")
    ' With no VOLUME key the video plays at 50 on the player's scale.
    Dim cek_volume_video As Integer = ReadIni(INIFile, "VIDEO", "VOLUME", 25)
    Dim video_replay As String = ReadIni(INIFile, "VIDEO", "REPLAY", "")
    Dim tampil_display_loket2 As String = ReadIni(INIFile, "TAMPILKANDISPLAYLOKET", "LOKET2", "")
    Dim tampil_display_loket3 As String = ReadIni(INIFile, "TAMPILKANDISPLAYLOKET", "LOKET3", "")

    Dim Media As New List(Of String)
    Dim versi_video As String = "ya"
    ''' <summary>
    ''' This is a one-based screen number: config_display subtracts one when it is above zero, so 0
    ''' and 1 both select the first screen.
    ''' </summary>
    Dim lok_display As Integer = ReadIni(INIFile, "LAYAR", "NOMORLAYAR", 1) 'layar 1
    Private Sub Form2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Sizing runs first so that the images below are stretched over the final control sizes.
        config_display()
        ' This shows the ANTRIAN/CURRENT value until the first Timer1 tick replaces it with the
        ' CURRENT section values.
        L_CALL.Text = ReadIni(INIFile, "ANTRIAN", "CURRENT", "")
        NO_LOK1.Text = ReadIni(INIFile, "LOG", "LOGLOKET1", "")
        NO_LOK2.Text = ReadIni(INIFile, "LOG", "LOGLOKET2", "")
        NO_LOK3.Text = ReadIni(INIFile, "LOG", "LOGLOKET3", "")

        ' Image.FromFile throws if the file is missing and keeps the file open while the image is
        ' in use.
        L_LOKET1.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/IMAGE/Log_loket.png")
        L_LOKET1.BackgroundImageLayout = ImageLayout.Stretch

        L_LOKET2.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/IMAGE/Log_loket.png")
        L_LOKET2.BackgroundImageLayout = ImageLayout.Stretch

        L_LOKET3.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/IMAGE/Log_loket.png")
        L_LOKET3.BackgroundImageLayout = ImageLayout.Stretch

        NO_LOK1.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/IMAGE/Log_no_loket.png")
        NO_LOK1.BackgroundImageLayout = ImageLayout.Stretch

        NO_LOK2.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/IMAGE/Log_no_loket.png")
        NO_LOK2.BackgroundImageLayout = ImageLayout.Stretch

        NO_LOK3.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/IMAGE/Log_no_loket.png")
        NO_LOK3.BackgroundImageLayout = ImageLayout.Stretch


        L_KANTOR.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/IMAGE/Header_background.png")
        L_KANTOR.BackgroundImageLayout = ImageLayout.Stretch



        Me.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/IMAGE/Background_form.jpg")
        Me.BackgroundImageLayout = ImageLayout.Stretch

    End Sub
    Sub config_display()
        ' This index is only used to size the form in automatic mode: 0 with one monitor,
        ' otherwise 1, whatever lok_display says. For example, with three monitors and
        ' NOMORLAYAR=3, the form is placed on AllScreens(2) but sized from AllScreens(1).
        Dim nomorlayardisplay As Integer = If(Screen.AllScreens.Length = 1, 0, 1)

        Dim panjanglayar, lebarlayar As Double
        Dim margin As Double = 10

        ' NOMORLAYAR=2 gives AllScreens(1); a number beyond the screen count throws.
        If lok_display > 0 Then
            Me.Location = Screen.AllScreens(lok_display - 1).Bounds.Location
        Else
            Me.Location = Screen.AllScreens(lok_display).Bounds.Location
        End If


        If modesettinglayar = "MANUAL" Then
            panjanglayar = ReadIni(INIFile, "LAYAR", "PANJANG", "")
            lebarlayar = ReadIni(INIFile, "LAYAR", "LEBAR", "")
        Else
            panjanglayar = Screen.AllScreens(nomorlayardisplay).Bounds.Width
            lebarlayar = Screen.AllScreens(nomorlayardisplay).Bounds.Height
        End If
        Me.Height = lebarlayar
        Me.Width = panjanglayar
        '<--------------------  ATUR PANJANG DAN LEBAR PANEL HEADER DENGAN RUNNING TEXT------------------------->
        L_JAM.Width = 250
        L_JAM.Height = 100
        ' The 10 px left over covers the 5 px gap before the clock and 5 px at the right. At a
        ' width of 1920 this gives 1660, so L_JAM.Left is 1665 and the clock ends at 1915.
        L_KANTOR.Width = panjanglayar - L_JAM.Width - 10
        L_KANTOR.Height = 100
        L_KANTOR.Top = 0
        L_KANTOR.Left = 0
        L_JAM.Top = L_KANTOR.Top
        L_JAM.Left = L_KANTOR.Left + L_KANTOR.Width + 5
        '---------------------------------------------------------------------------
        L_RUNNING_TEXT.Width = panjanglayar
        L_RUNNING_TEXT.Height = 90

        BACK_RUNNING_TEXT.Width = panjanglayar
        BACK_RUNNING_TEXT.Height = 90


        '<--------------------  ATUR PANJANG DAN LEBAR PANEL LOUNCHING------------------------->
        L_CALL.Width = panjanglayar - margin
        ' The call panel takes 65% of the height left after the margin, the 100 px header and the
        ' 90 px running text. At 1080 that is 0.65*880 = 572, with Top at 105.
        L_CALL.Height = 0.65 * (lebarlayar - margin - L_KANTOR.Height - 90)
        L_CALL.Left = ((Me.Width - L_CALL.Width) / 2)
        L_CALL.Top = L_KANTOR.Top + L_KANTOR.Height + (margin / 2)

        '---ATUR PANJANG LEBAR VIDEO
        wmp.Width = (panjanglayar - margin) * 0.7
        wmp.Height = 0.65 * (lebarlayar - margin - L_KANTOR.Height - 90)
        wmp.Left = (Me.Width - wmp.Width) / 2
        wmp.Top = L_KANTOR.Top + L_KANTOR.Height + (margin / 2)

        '----------------------------------------------------
        Dim ukuran_font_call As Integer = ReadIni(INIFile, "LAYAR", "FONTSIZECALL", 200)
        L_CALL.Font = New Font("impact", ukuran_font_call, FontStyle.Bold)

        '---------------------------------------------------------------------------
        L_LOKET1.Width = (panjanglayar - margin) / 3
        L_LOKET2.Width = (panjanglayar - margin) / 3
        L_LOKET3.Width = (panjanglayar - margin) / 3

        ' At a height of 1080 this is 0.13*850 = 110.5, which VB rounds to even, giving 110. The
        ' panels then start at 105+572+5 = 682.
        L_LOKET1.Height = 0.13 * (lebarlayar - (4 * margin) - L_KANTOR.Height - L_RUNNING_TEXT.Height)
        L_LOKET2.Height = L_LOKET1.Height
        L_LOKET3.Height = L_LOKET1.Height

        L_LOKET1.Top = L_CALL.Top + L_CALL.Height + 5
        L_LOKET2.Top = L_LOKET1.Top
        L_LOKET3.Top = L_LOKET1.Top


        L_LOKET1.Left = L_CALL.Left
        If tampil_display_loket3 = "1" Then
            L_LOKET3.Visible = True
            NO_LOK3.Visible = True
        Else
            L_LOKET3.Visible = False
            NO_LOK3.Visible = False
            L_LOKET1.Left = (panjanglayar - L_LOKET1.Width - (margin)) / 2

        End If
        If tampil_display_loket2 = "1" Then
            L_LOKET2.Visible = True
            NO_LOK2.Visible = True

            If tampil_display_loket3 = "1" Then
                L_LOKET1.Left = L_CALL.Left
            Else
                L_LOKET1.Left = (panjanglayar - (2 * L_LOKET1.Width) - margin) / 2
            End If
        Else
            L_LOKET2.Visible = False
            NO_LOK2.Visible = False

        End If
        ' Both positions are set even for hidden panels, so counter 3 always keeps its slot to the
        ' right of counter 2's width.
        L_LOKET2.Left = L_LOKET1.Left + L_LOKET1.Width
        L_LOKET3.Left = L_LOKET1.Left + L_LOKET1.Width + L_LOKET2.Width

        '-----------------------------------------------------------------------------
        NO_LOK1.Width = L_LOKET1.Width
        NO_LOK2.Width = L_LOKET1.Width
        NO_LOK3.Width = L_LOKET1.Width


        ' At a height of 1080 this is 0.24*860 = 206.4, giving 206; the number panels sit directly
        ' under the counter labels with no gap.
        NO_LOK1.Height = 0.24 * (lebarlayar - (3 * margin) - L_KANTOR.Height - L_RUNNING_TEXT.Height)
        NO_LOK2.Height = NO_LOK1.Height
        NO_LOK3.Height = NO_LOK1.Height


        NO_LOK1.Top = L_LOKET1.Top + L_LOKET1.Height
        NO_LOK2.Top = L_LOKET1.Top + L_LOKET1.Height
        NO_LOK3.Top = L_LOKET1.Top + L_LOKET1.Height

        NO_LOK1.Left = L_LOKET1.Left
        NO_LOK2.Left = L_LOKET2.Left
        NO_LOK3.Left = L_LOKET3.Left



        '<------------------------RUNNING TEXT--------
        BACK_RUNNING_TEXT.Top = NO_LOK1.Top + NO_LOK1.Height + 5
        BACK_RUNNING_TEXT.Left = 0
        L_RUNNING_TEXT.Top = NO_LOK1.Top + NO_LOK1.Height + 5
        ' The label starts just past the right edge, so Timer2 scrolls it in from the right.
        L_RUNNING_TEXT.Left = panjanglayar
        L_KANTOR.Text = ReadIni(INIFile, "SETTING", "NAMAKANTOR", "")
        L_RUNNING_TEXT.Text = ReadIni(INIFile, "SETTING", "RUNNINGTEKS", "")
        ' The order matters: the text label must end up above its background strip.
        BACK_RUNNING_TEXT.BringToFront()
        L_RUNNING_TEXT.BringToFront()
        Me.ShowInTaskbar = False


        If versi_video = "ya" Then
            ' The value "1" or "ya" in any case enables video; matikan_vol_video applies the same
            ' test.
            If cek_tampil_video = "1" Or UCase(cek_tampil_video) = "YA" Then
                wmp.Visible = True
                wmp.Enabled = True

                L_CALL.Visible = False
                Dim di As New IO.DirectoryInfo(My.Application.Info.DirectoryPath & "\VIDEO\")


                ' Every file in the VIDEO folder is queued, in the order GetFiles returns them,
                ' with no check on extension; a missing folder throws DirectoryNotFoundException.
                For Each fi As IO.FileInfo In di.GetFiles
                    Media.Add(My.Application.Info.DirectoryPath & "\VIDEO\" & fi.ToString)
                Next fi

                For Each _media In Media
                    Dim itemmedia = wmp.newMedia(_media)
                    wmp.currentPlaylist.appendItem(itemmedia)
                Next

                wmp.uiMode = "None"
                wmp.Ctlcontrols.play()
                ' The INI value is doubled, so VOLUME 0–50 covers the player's 0–100 range.
                wmp.settings.volume = cek_volume_video * 2
                ' With REPLAY=1 the whole playlist repeats; any other value plays it once.
                If video_replay = "1" Then
                    wmp.settings.setMode("loop", True)
                Else
                    wmp.settings.setMode("loop", False)
                End If

            Else
                wmp.Visible = False
                wmp.Ctlcontrols.stop()
                L_CALL.Visible = True
            End If
        Else
            wmp.Visible = False
            wmp.Ctlcontrols.stop()
            L_CALL.Visible = True
        End If

    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        ' Here JENISLAYANAN "A" with NOMORANTRIAN "7" shows "A 007". Any change raises
        ' L_CALL_TextChanged, which re-reads the called counter.
        L_CALL.Text = ReadIni(INIFile, "CURRENT", "JENISLAYANAN", "") & " " & ReadIni(INIFile, "CURRENT", "NOMORANTRIAN", "").PadLeft(3, "0")
        ' Assigning the same string each tick raises TextChanged only when the text actually
        ' differs, in practice on the first tick.
        L_LOG_LOKET.Text = "Loket "
        matikan_vol_video(F_SERVER.mutevideo)

        Dim jumlahlogantrian As Integer = F_SERVER.log_no_call.Count


        If jumlahlogantrian < 1 Then
            On Error Resume Next
        Else
            ' The panels are written only when the log holds one to three entries; with more
            ' entries they keep their earlier text.
            If jumlahlogantrian <= 3 Then
                Dim pisah_data() As String
                ' The newest entry, the last in the list, goes to panel 1. With three entries, i=1
                ' reads index 2 and i=3 reads index 0.
                For i = 1 To jumlahlogantrian
                    ' Each entry is "service|number|counter", so "A|7|2" shows "A 007" above
                    ' "LOKET 2"; an entry with fewer than three fields throws.
                    pisah_data = Split(F_SERVER.log_no_call(jumlahlogantrian - i), "|")
                    Me.Controls("NO_LOK" & i).Text = pisah_data(0) & " " & pisah_data(1).PadLeft(3, "0")
                    Me.Controls("L_LOKET" & i).Text = "LOKET " & pisah_data(2)
                Next
            End If
        End If
    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick

        ' The label moves 2 px left each tick until its right edge passes the form's left edge,
        ' then it restarts at the right edge.
        If L_RUNNING_TEXT.Left > -L_RUNNING_TEXT.Width Then
            L_RUNNING_TEXT.Left = L_RUNNING_TEXT.Left - 2
        Else
            L_RUNNING_TEXT.Left = Me.Width
        End If
    End Sub

    ''' <summary>
    ''' This runs on every Timer1 tick with F_SERVER.mutevideo and does nothing when video is
    ''' disabled.
    ''' </summary>
    Sub matikan_vol_video(ByVal stts As String)

        If versi_video = "ya" Then
            If cek_tampil_video = "1" Or UCase(cek_tampil_video) = "YA" Then
                ' Any value other than "1" unmutes the video and resumes it, once, after a call has
                ' muted it.
                If stts = "1" Then
                    ' The mute flag also marks the paused state that the ElseIf branch checks, and
                    ' L_CALL takes over the area the player occupied.
                    wmp.settings.mute = True
                    wmp.Ctlcontrols.pause()
                    wmp.Hide()
                    L_CALL.Visible = True
                ElseIf wmp.settings.mute Then
                    L_CALL.Visible = False
                    wmp.Show()
                    wmp.settings.mute = False
                    wmp.Ctlcontrols.play()
                End If
            End If
        End If
    End Sub

    Private Sub L_CALL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_CALL.TextChanged
        no_loket_dipanggil = ReadIni(INIFile, "CURRENT", "LOKET", "1")
    End Sub

    Private Sub L_LOG_LOKET_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_LOG_LOKET.TextChanged
        no_loket_dipanggil = ReadIni(INIFile, "CURRENT", "LOKET", "1")
    End Sub

    Private Sub Timer4_Tick(sender As System.Object, e As System.EventArgs) Handles Timer4.Tick
        ' "hh" is a 12-hour clock with no AM/PM marker, so 13:05:09 shows as 01:05:09; the
        ' backslashes make the colons literal.
        L_JAM.Text = Format(Now, "hh\:mm\:ss")
    End Sub
End Class
