Imports System.Net

Public Class MAIN

    ''' <summary>
    ''' Of these endpoint fields, this form reads only KAM_URL, Prog_Download_URL and
    ''' WallpaperVortex_URL directly; the others are not read anywhere in this class.
    ''' </summary>
    Public KRW_URL As String = "http://www.vendor-site.example/random_wallpaper.php"
    Public KRW_Update_URL As String = "http://www.vendor-site.example/download/krw/"
    ''' <summary>
    ''' Filled from the second line of the downloaded version file by
    ''' BackgroundWorker_Verzija_DoWork, and stays empty if that download fails.
    ''' </summary>
    Public KRW_Kaj_Je_Novega_URL As String = ""
    Public KAM_URL As String = "http://www.vendor-site.example/application_monitor.php"
    Public Alrono_Download_Sekcija As String = "http://www.vendor-site.example/dl.php"
    Public WallpaperVortex_URL As String = "http://www.wallpapervortex.com/"
    ''' <summary>
    ''' Sent as the User-Agent header of every image request made in
    ''' BackgroundWorker_Download_Slika_DoWork.
    ''' </summary>
    Public WallpaperVortex_Hotlink_Pass As String = "<HOTLINK_PASS>"
    Public Prog_email As String = "info@vendor-site.example"
    Public Page_URL As String = "http://www.vendor-site.example"
    Public Prog_Download_URL = "http://www.vendor-site.example/download/krw/"
    Public WV_Kategorije As String = "http://www.wallpapervortex.com/getCategories.php"


    ''' <summary>
    ''' Base prefix for image links: the page loaded in WebBrowser2 returns only a relative path,
    ''' which is appended to this value to form Slika_URL, and the prefix is stripped off again for
    ''' the preview's status label.
    ''' </summary>
    Public Slike_na_Strezniku As String = "http://www.imgbase.info/images/safe-wallpapers/"
    ''' <summary>
    ''' Download folder under the user's Pictures folder, always ending in a directory separator so
    ''' a file name can be concatenated straight onto it, giving Pictures, then Kiwi Random
    ''' Wallpaper, then a tick count followed by .jpg.
    ''' </summary>
    Public Mapa_za_Shranjevanje_Slik As String = IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyPictures), "Kiwi Random Wallpaper") & IO.Path.DirectorySeparatorChar
    ''' <summary>
    ''' Compared as a Version against Trenutna_Verzija when the version worker completes; an empty
    ''' string makes the Version constructor throw, and the surrounding Try swallows that, so no
    ''' update prompt appears.
    ''' </summary>
    Public Verzija_na_Voljo As String = ""
    Public Trenutna_Verzija = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
    Public Standardni_Naslov As String = "Kiwi Random Wallpaper " & Trenutna_Verzija
    ''' <summary>
    ''' Tick counter for Timer_Kategorije; after 30 ticks the category load is abandoned, and each
    ''' tick advances the progress bar by 100/30 percent.
    ''' </summary>
    Public Odstevanje_Nalaganja As Integer = 0
    Public Vsota_Slik_na_Strezniku As Integer = 0
    Public Stevilo_Glavnih_Kategorij As Integer = 0
    ''' <summary>
    ''' Full image URL, written on the UI thread before the download worker starts and read by that
    ''' worker.
    ''' </summary>
    Public Slika_URL As String
    ''' <summary>
    ''' Path of the file written by the last download; the worker sets it, and the UI handler loads
    ''' it into the preview and stores it as the thumbnail's tag.
    ''' </summary>
    Public Slika_Zacasna_Datoteka As String = ""
    ''' <summary>
    ''' Points at the image currently in the preview and is disposed before it is replaced.
    ''' </summary>
    Public Slika_Undo_Manipulacije As Image

    'Menjavati slike
    Public Potek_Max As Integer = 0
    ''' <summary>
    ''' Potek_Max and Potek_Trenutna_Vrednost are byte counts shared between the download worker,
    ''' which writes them, and the progress handler, which reads them to show kB figures.
    ''' </summary>
    Public Potek_Trenutna_Vrednost As Integer


    'Kiwi Automatic
    Public Prog_Zagon As Boolean = True
    ''' <summary>
    ''' While True, message boxes and the preview form are suppressed and a finished download goes
    ''' straight to Nastavi_Wallpaper; WebBrowser2_DocumentCompleted resets it at the end of every
    ''' page.
    ''' </summary>
    Public Avtomatika_Zdaj_Spreminja_Ozadnje As Boolean = False
    ''' <summary>
    ''' Set by the tray quick-change item so that Timer_Avtomatika does not start a second change in
    ''' the meantime; it is cleared when WebBrowser2 finishes a page.
    ''' </summary>
    Public Avtomatika_Zdaj_Manualno_iz_Menija As Boolean = False


    'Starta glavna forma krw------------------------------------------------------------------
    Private Sub MAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The startup order is: settings upgrade, then wallpaper icon, desktop color and
        ' automatic-change setup, then network work, then the glass frame. Prog_Zagon stays True
        ' throughout, so the radio-button handlers ignore changes made while controls are being
        ' initialised.
        Me.Cursor = Cursors.WaitCursor
        Me.Text = Standardni_Naslov


        'Upgrade nastavitev-------------------------------------------------------------------
        If My.Settings.Kiwi_Upgrade_Settings = True Then
            ' Upgrade copies the saved settings from the previous installed version; the flag is
            ' then cleared and saved, so the copy happens only once per new version.
            My.Settings.Upgrade()
            My.Settings.Kiwi_Upgrade_Settings = False
            My.Settings.Save()
        End If


        'pogleda če je slika ozadja kle na formi
        Prog.Posodobi_Ikono_Wallpaperja(False)
        'pogleda kakšna je trenutna barva ozadja
        Prog.Dobi_Izbrano_Desktop_Barvo()
        'samodejna menjava po nastavitvah
        Prog.Nastavi_Avtomatiko()


        'Če je krw zagnan v background načinu-------------------------------------------------
        If My.Application.CommandLineArgs.Contains("/background") Then
            ' Minimizing makes MAIN_Resize and MAIN_Shown hide the form, leaving only the tray
            ' icon.
            Me.WindowState = FormWindowState.Minimized
        End If

        'Dobi šal in pogleda če je nova verzija programa-------------------------------------
        If Prog.Povezava_z_Internetom = True Then
            ' ToolStripButton1 is the offline retry button, so it is hidden once a connection is
            ' found.
            ToolStripButton1.Visible = False

            ' The version check runs off the UI thread; its completion handler compares versions
            ' and may start an update.
            BackgroundWorker_Verzija.RunWorkerAsync()           'Poglej če je nova verzija

            Prog.Dobi_Seznam_Kategorij()                        'dobi seznam kategorij
        Else
            ' With no connection, each tick of Timer_Internet calls ToolStripButton1_Click until a
            ' connection appears, and that handler then disables the timer.
            Timer_Internet.Enabled = True                       'Če ni interneta poskusi vsakih 10 sekund da je povezav
        End If

        'Delamo ef na formo-------------------------------------------------------------------
        Dim Ef As New rtaGlassEffect

        ' Applied only when rtaGlassEffect.GlassEnabled is True; otherwise the form keeps its
        ' normal frame.
        If rtaGlassEffect.GlassEnabled Then
            With Ef
                .UseHandCursorOnTitle = False
                .TopBarSize = 48
                .LeftBarSize = 1
                .RightBarSize = 0
                .BottomBarSize = 1
                .ShowEffect(Me, Label5, PictureBox2)
            End With
        End If


        ' From here on, radio-button changes apply the wallpaper immediately.
        Prog_Zagon = False
        Me.Cursor = Cursors.Default
    End Sub
    'Klikne na KAM------------------------------------------------------------------------
    Private Sub ToolStripStatusLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel4.Click
        ' Opens the address with the shell's default handler.
        System.Diagnostics.Process.Start(KAM_URL)
    End Sub


    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start(WallpaperVortex_URL)
    End Sub

    'Ko je konec nalaganje kategorij spleteni strani loada tree ----------------------------
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' The category page has arrived, so the 30-tick timeout is stopped before the tree is
        ' built from it.
        Timer_Kategorije.Enabled = False
        Prog.Naredi_Seznam_Kategorij()

        ' A 404 page still raises DocumentCompleted, so the body is checked and the failure is
        ' reported through Problem_pri_Dobivanju_Podatkov together with the current connection
        ' state.
        If WebBrowser1.Document.Body.InnerHtml.Contains("HTTP 404") Then
            Prog.Problem_pri_Dobivanju_Podatkov(Prog.Povezava_z_Internetom())        'Če ni povezave
        End If
        GC.Collect()
    End Sub


    'Slike posodablja posljivanje treeview-----------------------------------------------------
    Private Sub WebBrowser2_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted
        ' The body is either an error page or the relative path of one random wallpaper. Errors
        ' show a message box only in manual mode. On success the file is downloaded and then
        ' either shown in Slika_Pokazi or, in automatic mode, set as wallpaper directly.
        Me.Cursor = Cursors.WaitCursor
        Dim BodyHtml As String = WebBrowser2.Document.Body.InnerHtml

        ' Comparing a String with = Nothing is also True for an empty string, so an empty body is
        ' treated as a script error as well.
        If BodyHtml = Nothing Then
            If Avtomatika_Zdaj_Spreminja_Ozadnje = False Then
                MsgBox("There was a Server script error. Please try again.", MsgBoxStyle.Critical)
            End If
        Else
            ' A bold Warning marker in the body means the server script reported an error instead
            ' of returning a path.
            If BodyHtml.Contains("<B>Warning</B>:") Then  'Če ne vrne rezultata napako 
                If Avtomatika_Zdaj_Spreminja_Ozadnje = False Then
                    MsgBox("There was a Server script error. Please try again.", MsgBoxStyle.Critical)
                End If
            ElseIf BodyHtml.Contains("HTTP 404") Then 'Če ni povezave
                If Avtomatika_Zdaj_Spreminja_Ozadnje = False Then
                    ' Checks the connection again so the message can tell an unreachable server
                    ' apart from a missing Internet connection.
                    If Prog.Povezava_z_Internetom() = True Then
                        MsgBox("Couldn't connect to the server. Please try again later.", MsgBoxStyle.Critical)
                    Else
                        MsgBox("Couldn't connect to the server. Check your Internet connection and try again.", MsgBoxStyle.Critical)
                    End If
                End If
            Else
                With Slika_Pokazi
                    Try
                        'Ima URL do slike
                        Slika_URL = Slike_na_Strezniku & WebBrowser2.Document.Body.InnerText
                        .Button1.Enabled = True
                        ' The worker downloads on another thread while this loop pumps messages so
                        ' the progress window keeps updating. In manual mode, closing Aktivnosti
                        ' leaves the Try early and skips the preview, but the worker itself is not
                        ' stopped.
                        Me.BackgroundWorker_Download_Slika.RunWorkerAsync()
                        Do Until (Not BackgroundWorker_Download_Slika.IsBusy)
                            Application.DoEvents()
                            If Not Avtomatika_Zdaj_Spreminja_Ozadnje Then
                                If Not Aktivnosti.Visible Then
                                    Exit Try
                                End If
                            End If
                        Loop
                        ' With the download finished, the bar is forced to full while the image is
                        ' decoded and its colors are computed.
                        If Aktivnosti.Visible Then
                            Aktivnosti.Label1.Text = "Preparing the image..."
                            Aktivnosti.Label2.Text = ""
                            Aktivnosti.ProgressBar1.Value = Aktivnosti.ProgressBar1.Maximum
                            Application.DoEvents()
                        End If

                        If Not Avtomatika_Zdaj_Spreminja_Ozadnje Then
                            Dim Prejsnja As Image = .PictureBox1.Image
                            .PictureBox1.Image = Image.FromFile(Slika_Zacasna_Datoteka)
                            'prejšnja slika in njen undo se sprostita, da ne držita datotek
                            If Prejsnja IsNot Nothing Then Prejsnja.Dispose()
                            If Slika_Undo_Manipulacije IsNot Nothing Then Slika_Undo_Manipulacije.Dispose()
                            ' This assigns a reference, so the undo field and the preview share
                            ' one Image object rather than holding a copy.
                            Slika_Undo_Manipulacije = .PictureBox1.Image
                            .ToolStripStatusLabel2.Text = .PictureBox1.Image.Width & "x" & .PictureBox1.Image.Height
                            ' Prog derives the aspect-ratio text from the pixel width and height.
                            .ToolStripStatusLabel4.Text = Prog.Dobi_Razmerje_iz_Resolucije(.PictureBox1.Image.Width, .PictureBox1.Image.Height)
                            .ToolStripStatusLabel5.Text = .PictureBox1.Image.HorizontalResolution & " dpi"

                            Dim fInfo As New System.IO.FileInfo(Slika_Zacasna_Datoteka)
                            ' File size in kB, rounded to a whole number; for example, 250,880
                            ' bytes / 1024 gives 245 kB.
                            .ToolStripStatusLabel3.Text = FormatNumber(fInfo.Length / 1024, 0) & " kB"

                            ' Removes the server prefix so only the relative path is shown.
                            .ToolStripStatusLabel1.Text = Slika_URL.Remove(0, Slike_na_Strezniku.Length)

                            'Nastavi ikono povprečne barve
                            .ToolStripButton4.BackColor = Prog.Dobi_Povprecno_Barvo_Slike(.PictureBox1.Image)
                            ' The text color is the RGB inverse of the background so the label
                            ' stays readable; for example, a background of (200, 30, 100) gives
                            ' text of (55, 225, 155).
                            .ToolStripButton4.ForeColor = Color.FromArgb(255 - .ToolStripButton4.BackColor.R, 255 - .ToolStripButton4.BackColor.G, 255 - .ToolStripButton4.BackColor.B)
                            'Nastavi ikono dominantne barve
                            .ToolStripButton5.BackColor = Dominantna_Barva.GetDominantColor(.PictureBox1.Image)
                            .ToolStripButton5.ForeColor = Color.FromArgb(255 - .ToolStripButton5.BackColor.R, 255 - .ToolStripButton5.BackColor.G, 255 - .ToolStripButton5.BackColor.B)

                            If .Visible = True Then
                                ' If the preview is already open, each new image is added to its
                                ' history strip as a 120x75 thumbnail. It is keyed by the image
                                ' count before adding, which equals Count - 1 afterwards, so the
                                ' ImageKey set below finds that same thumbnail. The item's Tag
                                ' keeps the file path.
                                .ImageList1.Images.Add(.ImageList1.Images.Count, .PictureBox1.Image.GetThumbnailImage(120, 75, Nothing, IntPtr.Zero))
                                Dim item As New ListViewItem
                                item.Tag = Slika_Zacasna_Datoteka
                                item.ImageKey = .ImageList1.Images.Count - 1
                                .ListView1.Items.Add(item)
                                .ListView1.Items(.ListView1.Items.Count - 1).EnsureVisible()
                            Else
                                ' For the first image the form is only shown, with no thumbnail
                                ' added.
                                .Show()
                            End If
                        End If

                        If Avtomatika_Zdaj_Spreminja_Ozadnje Then
                            ' Automatic mode skips the preview entirely and hands the downloaded
                            ' file to Nastavi_Wallpaper.
                            Prog.Nastavi_Wallpaper(True, False)
                        End If
                    Catch ex As Exception
                        If Avtomatika_Zdaj_Spreminja_Ozadnje = False Then
                            If Prog.Povezava_z_Internetom() = True Then
                                MsgBox("Error getting the wallpaper! Please try again." & vbCrLf & vbCrLf & "Error: " & ex.Message, MsgBoxStyle.Critical)
                            Else
                                MsgBox("Error connecting to the server. Check your Internet connection and try again.", MsgBoxStyle.Critical)
                            End If
                        End If
                        ' After a failed download, the preview's Button1 is disabled again.
                        .Button1.Enabled = False
                    End Try
                End With
            End If
        End If
        ' Both flags are cleared on every outcome, which lets Timer_Avtomatika start the next
        ' change.
        Avtomatika_Zdaj_Spreminja_Ozadnje = False
        Avtomatika_Zdaj_Manualno_iz_Menija = False
        GC.Collect()
        ' Aktivnosti is disposed on every outcome, which closes the progress window.
        Aktivnosti.Dispose()
        Me.Cursor = Cursors.Default
    End Sub

    'Snema sliko iz interneta------------------------------------------------------------------
    Private Sub BackgroundWorker_Download_Slika_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_Download_Slika.DoWork
        ' Runs on the worker thread: creates the folder if needed, names the file after the
        ' current tick count so each download gets a fresh name, and streams the response into it
        ' in 1000-byte chunks.
        If Not System.IO.Directory.Exists(Mapa_za_Shranjevanje_Slik) Then
            System.IO.Directory.CreateDirectory(Mapa_za_Shranjevanje_Slik)
        End If

        Slika_Zacasna_Datoteka = Mapa_za_Shranjevanje_Slik & DateTime.Now.Ticks & ".jpg"

        Dim ReadStream As System.IO.Stream = Nothing
        ' The file is created before the request is sent; errors inside the Try are caught without
        ' a message, and the Finally block closes both streams in every case.
        Dim SaveStream As New System.IO.FileStream(Slika_Zacasna_Datoteka, IO.FileMode.Create)
        Dim ReadBuffer(999) As Byte
        Dim BytesRead As Integer
        Try
            Dim myWebRequest As HttpWebRequest = DirectCast(HttpWebRequest.Create(Slika_URL), HttpWebRequest)
            myWebRequest.UserAgent = WallpaperVortex_Hotlink_Pass
            Dim myBrowserResponse As HttpWebResponse = DirectCast(myWebRequest.GetResponse, HttpWebResponse)

            ReadStream = myWebRequest.GetResponse.GetResponseStream
            ' The length the server announced in its response headers serves as the 100 percent
            ' mark.
            Potek_Max = myBrowserResponse.ContentLength
            Potek_Trenutna_Vrednost = 0

            Do
                BytesRead = ReadStream.Read(ReadBuffer, 0, ReadBuffer.Length)                 'This will block until Data is available
                SaveStream.Write(ReadBuffer, 0, BytesRead)
                ' Clamped at Potek_Max so the running count never passes the announced size.
                If (Potek_Trenutna_Vrednost + BytesRead) <= Potek_Max Then
                    Potek_Trenutna_Vrednost += BytesRead
                Else
                    Potek_Trenutna_Vrednost = Potek_Max
                End If
                ' Percentage rounded to a whole number; for example, 512,000 of 1,024,000 bytes
                ' gives 50.
                Dim ProgresPoProcentu As Integer = FormatNumber((Potek_Trenutna_Vrednost * 100) / Potek_Max, 0)
                ' Hands the percentage to the ProgressChanged handler, which updates Aktivnosti.
                BackgroundWorker_Download_Slika.ReportProgress(ProgresPoProcentu)
                Application.DoEvents()
            Loop Until (BytesRead = 0)

        Catch ex As Exception
        Finally
            If Not ReadStream Is Nothing Then
                ReadStream.Close()
            End If
            If Not SaveStream Is Nothing Then
                SaveStream.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Divides both byte counts by 1024 and rounds them, so 512,000 of 1,024,000 bytes reads "500kB
    ''' / 1000kB". Any error raised while the progress window is closing is ignored.
    ''' </summary>
    Private Sub BackgroundWorker_Download_Slika_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker_Download_Slika.ProgressChanged
        Try
            If Aktivnosti.Visible Then
                Aktivnosti.ProgressBar1.Value = e.ProgressPercentage
                Dim VelikostTrenutna As Long = FormatNumber(Potek_Trenutna_Vrednost / 1024, 0)
                Dim VelikostMax As Long = FormatNumber(Potek_Max / 1024, 0)
                Aktivnosti.Label2.Text = "Download: " & VelikostTrenutna & "kB / " & VelikostMax & "kB"
                Application.DoEvents()
            End If
        Catch ex As Exception
        End Try
    End Sub

    'Spremenimo texbox te je bindana s tree-----------------------------------------------------

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Any filter text colors the box, its icon and its label yellow-green as a sign that the
        ' category tree is filtered; an empty box restores the window color. The tree is rebuilt
        ' from the text on every change.
        If TextBox1.Text = "" Then
            TextBox1.BackColor = Color.FromKnownColor(KnownColor.Window)
        Else
            TextBox1.BackColor = Color.GreenYellow
        End If
        PictureBox6.BackColor = TextBox1.BackColor
        Label1.BackColor = TextBox1.BackColor
        Prog.Naredi_Tree_iz_Tabele(TextBox1.Text)
    End Sub

    'To je nastavlja oziroma manipulira loading s timer---------------------------------------------------------
    Private Sub Timer_Kategorije_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Kategorije.Tick
        ' One step per tick: after 30 ticks both browsers are stopped and the load is reported as
        ' failed; for example, tick 15 sets the bar to 50.
        Odstevanje_Nalaganja += 1

        Aktivnosti.ProgressBar1.Value = FormatNumber(100 / 30 * Odstevanje_Nalaganja, 0)

        If Odstevanje_Nalaganja = 30 Then
            WebBrowser1.Stop()
            WebBrowser2.Stop()
            Prog.Problem_pri_Dobivanju_Podatkov(Prog.Povezava_z_Internetom())
        End If
    End Sub

    'To pokaže nastavitve--------------------------------------------------------------------------
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Nastavitve.Show()
    End Sub

    'Spreminjanje barve okna------------------------------------------------------------------------
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The dialog starts at the current desktop color, so Cancel or an unchanged pick leaves
        ' the color equal and nothing happens.
        ColorDialog1.Color = Button11.BackColor

        ColorDialog1.ShowDialog()

        'Na cancel barva od prej
        If ColorDialog1.Color <> Button11.BackColor Then
            Button11.BackColor = ColorDialog1.Color
            ' Turning RadioButton6 off and then on raises CheckedChanged with Checked True, so
            ' RadioButton4_CheckedChanged reapplies the wallpaper with the new color even when
            ' this option was already selected.
            RadioButton6.Checked = False
            RadioButton6.Checked = True
        End If
    End Sub

    'Pokažemo barvo pod prvim buttonom-------------------------------------------------------------
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        MsgBox("Desktop color: Red=" & Button11.BackColor.R & ", Green=" & Button11.BackColor.G & ", Blue=" & Button11.BackColor.B, MsgBoxStyle.Information)
    End Sub

    'To je buttona fora prve v sekciji-----------------------------------------------------------
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        MsgBox("Average wallpaper color: Red=" & Button12.BackColor.R & ", Green=" & Button12.BackColor.G & ", Blue=" & Button12.BackColor.B, MsgBoxStyle.Information)
    End Sub

    'To je buttona    pod prvo figuro-------------------------------------------------------------------
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        MsgBox("Dominant wallpaper color: Red=" & Button13.BackColor.R & ", Green=" & Button13.BackColor.G & ", Blue=" & Button13.BackColor.B, MsgBoxStyle.Information)
    End Sub

    'Dela wallpaper---------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' False asks for a manual change, with message boxes and the preview form.
        Prog.Dobi_Wallpaper(False)
    End Sub


    'Verzija BackgroundWorker--------------------------------------------------------------
    Private Sub BackgroundWorker_Verzija_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_Verzija.DoWork
        ' The downloaded text has the latest version on its first line and the what's-new link on
        ' its second; the RichTextBox only splits the text into Lines. Any failure leaves both
        ' fields as they were.
        Try
            Dim webClient As New System.Net.WebClient
            Dim URL_do_Info_File As String = Prog_Download_URL & "version_krw.txt"
            Dim Info_File As New RichTextBox
            Info_File.Text = webClient.DownloadString(URL_do_Info_File)
            Verzija_na_Voljo = Info_File.Lines(0)
            KRW_Kaj_Je_Novega_URL = Info_File.Lines(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BackgroundWorker_Verzija_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker_Verzija.RunWorkerCompleted
        Try
            ' Version objects compare field by field as numbers, so 1.10.0 counts as newer than
            ' 1.9.0; an empty or malformed string throws and the Catch skips the update.
            If New Version(Verzija_na_Voljo) > New Version(Trenutna_Verzija) Then
                Me.Text = Standardni_Naslov & " [NEW version available: " & Verzija_na_Voljo & "]"
                Nastavitve.Button11.Visible = True
                ' If the window is visible the user is asked first; if it is hidden in the tray,
                ' the update starts with True and no prompt.
                If Me.Visible = True Then
                    Dim Result As DialogResult = MessageBox.Show("New version is available: " & Verzija_na_Voljo & vbCrLf & "Do you wish to update for free?", "Update", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If Result = DialogResult.Yes Then
                        Posodobi.Prenesi_Posodobitev(False)
                    End If
                Else
                    Posodobi.Prenesi_Posodobitev(True)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    'Kiwi Automatic Time spremeni wallpaper--------------------------------------------------------
    Private Sub Timer_Avtomatika_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Avtomatika.Tick
        ' On each tick the interval is rebuilt from settings, a change starts once the last change
        ' plus the interval has passed, and the time left is shown. For example, a last change at
        ' 10:00 with a 2-hour interval, checked at 11:15, shows "Next: 45 minutes".
        Dim Nastavitve_Change_Interval As New TimeSpan(My.Settings.Nastavitve_Change_Days, My.Settings.Nastavitve_Change_Hours, My.Settings.Nastavitve_Change_Minutes, 0)
        If (My.Settings.Avtomatika_Zadnja_Sprememba_Ozadja + Nastavitve_Change_Interval) <= Date.Now Then


            ' Skipped while a change is already running or a tray quick change is in progress.
            If (Not Avtomatika_Zdaj_Spreminja_Ozadnje) And (Not Avtomatika_Zdaj_Manualno_iz_Menija) Then
                Prog.Dobi_Wallpaper(True)
            End If
        End If

        ' Negative when a change is overdue, which falls into the first branch.
        Dim N_Interval As TimeSpan = (My.Settings.Avtomatika_Zadnja_Sprememba_Ozadja + Nastavitve_Change_Interval) - Date.Now

        Dim EnaMinuta As TimeSpan = New TimeSpan(0, 0, 1, 0)
        Dim EnaUra As TimeSpan = New TimeSpan(0, 1, 0, 0)
        Dim EnDan As TimeSpan = New TimeSpan(1, 0, 0, 0)

        If N_Interval <= EnaMinuta Then
            Label4.Text = "Next: less than 1 minute"
        ElseIf (N_Interval > EnaMinuta) And (N_Interval < EnaUra) Then
            Label4.Text = "Next: " & N_Interval.Minutes & " minutes"
        ElseIf (N_Interval >= EnaUra) And (N_Interval < EnDan) Then
            Label4.Text = "Next: " & N_Interval.Hours & " hours, " & N_Interval.Minutes & " minutes"
        ElseIf (N_Interval >= EnDan) Then
            Label4.Text = "Next: " & N_Interval.Days & " days, " & N_Interval.Hours & " hours"
        End If
    End Sub

    'pri minimizaciji hidda forma_----------------------------------------------------------------
    Private Sub MAIN_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            If Me.WindowState = FormWindowState.Minimized Then
                ' Minimizing hides the form so it lives only in the tray.
                Me.Hide()
            End If
        Catch ex As Exception
        End Try
    End Sub

    'System tray ko klineš meni Open---------------------------------------------------------------
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ' Show comes before restoring the window state, because the form was hidden when it was
        ' minimized.
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.BringToFront()
    End Sub

    'System tray ko kliknes na icon ---------------------------------------------------------------
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        ' A double-click on the tray icon reuses the Open menu handler.
        OpenToolStripMenuItem_Click(NotifyIcon1, e)
    End Sub

    'System tray ko klineš meni Exit---------------------------------------------------------------
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        'ikono umakne iz traya že tu: pod Mono se sicer konec programa ustavi
        NotifyIcon1.Visible = False
        End
    End Sub

    'System tray ko klineš meni Quick wallpaper change---------------------------------------------
    Private Sub QuickWallpaperChangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuickWallpaperChangeToolStripMenuItem.Click
        ' The flag is set before the change starts so the automatic timer will not start one of
        ' its own.
        Avtomatika_Zdaj_Manualno_iz_Menija = True
        Prog.Dobi_Wallpaper(True)
    End Sub

    'Form skriješ-----------------------------------------------------------------
    Private Sub MAIN_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Covers the /background start: Load minimized the form before it was first shown, so it
        ' is hidden as soon as it appears.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Hide()
        End If
    End Sub

    'Nastavi wallpaper po radio button spremembi za scale---------------------------------------------------
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged
        ' Ignored during startup. Unchecking a radio button also raises this event, so the Checked
        ' test leaves one wallpaper call per change, and the Visible test skips changes while the
        ' form is in the tray.
        If Prog_Zagon = True Then Exit Sub
        Dim A As RadioButton = CType(sender, RadioButton)
        If Me.Visible And A.Checked Then
            Prog.Nastavi_Wallpaper(False, True)

        End If
    End Sub
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged
        ' Same startup and Checked rules as the scale buttons, but with no Visible test.
        If Prog_Zagon = True Then Exit Sub
        Dim A As RadioButton = CType(sender, RadioButton)
        If A.Checked Then
            Prog.Nastavi_Wallpaper(False, True)

        End If
    End Sub

    'dvo klik na treeview -> klikne gumb dobi wallpaper---------------------------------------------------
    Private Sub TreeView1_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        ' Root nodes are skipped; double-clicking any child node acts like Button1.
        If TreeView1.SelectedNode.Level = 0 Then Exit Sub
        Button1_Click(TreeView1, e)
    End Sub

    'Klik na toolstrip1button1 č ga ni interneta-----------------------------------------------------
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Cursor = Cursors.WaitCursor
        If Prog.Povezava_z_Internetom = True Then
            ToolStripButton1.Visible = False

            ' RunWorkerAsync throws if the worker is still busy from an earlier attempt, so it is
            ' started only when idle.
            If Not BackgroundWorker_Verzija.IsBusy Then
                BackgroundWorker_Verzija.RunWorkerAsync()
            End If

            Prog.Dobi_Seznam_Kategorij()
            If Timer_Internet.Enabled Then
                Timer_Internet.Enabled = False
            End If
        Else
            Timer_Internet.Enabled = True
        End If
        Me.Cursor = Cursors.Default
    End Sub

    'Če ni interneta pri starta poskuša vsakih 10 sekund-------------------------------------------------
    Private Sub Timer_Internet_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Internet.Tick
        ' Passes Nothing for the sender and the arguments; the retry handler uses neither.
        ToolStripButton1_Click(Nothing, Nothing)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
    End Sub
End Class
