' Setting the wallpaper, the main window's wallpaper options, the settings, the automatic change and
' the update; through MAIN as the program joins them, with the stand-in server.
Public Class SettingsTests
    Inherits Z_Obnovo
    ''' <summary>
    ''' Registry key holding the Wallpaper path of the composed file and the program's own
    ''' Kiwi_Wallpaper_Source value, which names the picture that file was composed from.
    ''' </summary>
    Const Namizje As String = "HKEY_CURRENT_USER\Control Panel\Desktop"
    ''' <summary>
    ''' Registry key whose Background value is the desktop colour as "R G B" text, the format RGB
    ''' below produces.
    ''' </summary>
    Const Barve As String = "HKEY_CURRENT_USER\Control Panel\Colors"

    Private Function Register(Kljuc As String, Ime As String) As String
        ' When the name is missing under an existing key, GetValue returns the default "". The
        ' Object it returns becomes a String through implicit conversion.
        Return Microsoft.Win32.Registry.GetValue(Kljuc, Ime, "")
    End Function

    ''' <summary>
    ''' Builds the registry's colour format with single spaces, so assertions can compare text
    ''' directly. For example, Color.Red gives "255 0 0".
    ''' </summary>
    Private Function RGB(Barva As Color) As String
        Return Barva.R & " " & Barva.G & " " & Barva.B
    End Function

    ' The current wallpaper's source, 400x400: the top 50 rows green, the rest red. Call after Odpri_Okno.
    Private Function Nov_Vir() As String
        ' The folder path is joined by plain concatenation, so it must already end with a
        ' separator. It is read on the UI thread because the window owns it.
        Dim Datoteka As String = Na_UI(Function() Okno.Mapa_za_Shranjevanje_Slik) & "vir.png"
        ' On a fresh run the picture folder may not exist yet, and Save would fail without it.
        Directory.CreateDirectory(Path.GetDirectoryName(Datoteka))
        Using b As New Bitmap(400, 400), g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.Red)
            ' The band covers rows 0 to 49, one eighth of the 400 rows. The later average and
            ' position checks depend on that share.
            g.FillRectangle(Brushes.Lime, 0, 0, 400, 50)
            b.Save(Datoteka, Imaging.ImageFormat.Png)
        End Using
        ' Recording this file as the source is what the window's size and colour options recompose
        ' from.
        Microsoft.Win32.Registry.SetValue(Namizje, "Kiwi_Wallpaper_Source", Datoteka)
        Return Datoteka
    End Function

    ' The composed wallpaper's pixel; x and y from the screen's middle when negative.
    Private Sub Piksel(x As Integer, y As Integer, Barva As Color)
        ' The Using block disposes the bitmap, so the file is not held open when the next option
        ' rewrites it.
        Using b As New Bitmap(Register(Namizje, "Wallpaper"))
            ' For example, x = -1 on a 1920-pixel-wide wallpaper reads column 960.
            Dim p As Color = b.GetPixel(If(x < 0, b.Width \ 2, x), If(y < 0, b.Height \ 2, y))
            ' Channel differences are summed and must stay below 60. This lets scaling blends and
            ' lossy JPEG output pass. For example, (240, 10, 5) against Red gives 15 + 10 + 5 =
            ' 30, which passes.
            Assert.True(Math.Abs(CInt(p.R) - Barva.R) + Math.Abs(CInt(p.G) - Barva.G) + Math.Abs(CInt(p.B) - Barva.B) < 60, p.ToString() & " for " & Barva.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub Set_as_wallpaper_from_the_preview_composes_the_screen_sized_file_and_shows_it()
        Odpri_Predogled()
        Na_UI(Sub()
                  Nastavitve.Nastavitve_Save_as_Jpeg = False
                  Predogled.FlipHorizontallyToolStripMenuItem.PerformClick()
                  Predogled.UseWallpapersAverageColorToolStripMenuItem.PerformClick()
                  Predogled.Button1.PerformClick()
                  Dim Datoteka As String = Okno.Mapa_za_Shranjevanje_Slik & "Kiwi_Wallpaper.bmp"
                  Assert.Equal(Datoteka, Register(Namizje, "Wallpaper"))
                  Using Ozadje As New Bitmap(Datoteka), Vir As New Bitmap(Okno.Slika_Zacasna_Datoteka)
                      Assert.Equal(Imaging.ImageFormat.Bmp, Ozadje.RawFormat)
                      ' The composed file takes the primary screen's size whatever the source's
                      ' size is.
                      Assert.Equal(Screen.PrimaryScreen.Bounds.Size, Ozadje.Size)
                      ' The edited picture is saved as a new download and is the source.
                      Assert.Equal(Okno.Slika_Zacasna_Datoteka, Register(Namizje, "Kiwi_Wallpaper_Source"))
                      Assert.Equal(RGB(Prog.Dobi_Povprecno_Barvo_Slike(Vir)), Register(Barve, "Background"))
                      ' After setting, Button12 shows the average colour and Button13 the dominant
                      ' colour of the new source.
                      Assert.Equal(Prog.Dobi_Povprecno_Barvo_Slike(Vir).ToArgb(), Okno.Button12.BackColor.ToArgb())
                      Assert.Equal(Dominantna_Barva.GetDominantColor(Vir).ToArgb(), Okno.Button13.BackColor.ToArgb())
                  End Using
                  ' The main window previews the composed screen-sized image, not the source.
                  Assert.Equal(Screen.PrimaryScreen.Bounds.Size, Okno.PictureBox1.Image.Size)
              End Sub)
    End Sub

    <Fact>
    Public Sub Size_modes_recompose_the_current_wallpaper()
        Microsoft.Win32.Registry.SetValue(Barve, "Background", "0 0 255")
        Odpri_Okno()
        ' Nov_Vir reads the window's folder, so it must run after Odpri_Okno.
        Nov_Vir()
        ' With JPEG on, the composed name ends in .jpg, and Piksel's tolerance covers the
        ' compression.
        Na_UI(Sub() Nastavitve.Nastavitve_Save_as_Jpeg = True)
        ' Stretch: the picture's top row at the screen's top, no bars.
        Na_UI(Sub() Okno.RadioButton2.Checked = True)
        Assert.EndsWith("Kiwi_Wallpaper.jpg", Register(Namizje, "Wallpaper"))
        ' Row 5 of the screen maps into the source's 50 green rows when the picture is stretched
        ' to the full height.
        Piksel(10, 5, Color.Lime)
        Piksel(10, -1, Color.Red)
        ' Crop: fills the screen, the top rows cut off.
        Na_UI(Sub() Okno.RadioButton3.Checked = True)
        ' A red pixel at row 5 shows that cropping left the green band outside the screen.
        Piksel(10, 5, Color.Red)
        Piksel(-1, -1, Color.Red)
        ' Scale: the whole picture in the middle, bars in the desktop colour.
        Na_UI(Sub() Okno.RadioButton1.Checked = True)
        ' The left edge at mid-height is a bar, because the square picture fitted to the screen's
        ' height leaves space at the sides.
        Piksel(10, -1, Color.Blue)
        ' Top centre lies on the picture's green band, so the picture touches the screen's top.
        Piksel(-1, 5, Color.Lime)
        Piksel(-1, -1, Color.Red)
    End Sub

    <Fact>
    Public Sub Colour_radios_recompose_with_their_buttons_colour()
        Microsoft.Win32.Registry.SetValue(Barve, "Background", "0 0 255")
        Odpri_Okno()
        Nov_Vir()
        ' The buttons are read on the UI thread and kept, so the loop can pair each with its
        ' expected colour.
        Dim Gumbi As RadioButton() = Na_UI(Function() {Okno.RadioButton6, Okno.RadioButton4, Okno.RadioButton5})
        For Each Primer As Object() In {New Object() {Gumbi(0), Color.Blue}, New Object() {Gumbi(1), Color.FromArgb(223, 31, 0)}, New Object() {Gumbi(2), Color.Red}}
            ' Primer holds Objects, so .Checked is set through late binding.
            Na_UI(Sub() Primer(0).Checked = True)
            ' The side bar shows the chosen colour in the recomposed file.
            Piksel(10, -1, Primer(1))
            ' The same colour is written to the registry as the desktop colour.
            Na_UI(Sub() Assert.Equal(RGB(Primer(1)), Register(Barve, "Background")))
        Next
        Na_UI(Sub()
                  ' Whatever radio is chosen, the two buttons keep showing the source's average
                  ' and dominant colours.
                  Assert.Equal(Color.FromArgb(223, 31, 0).ToArgb(), Okno.Button12.BackColor.ToArgb())
                  Assert.Equal(Color.Red.ToArgb(), Okno.Button13.BackColor.ToArgb())
              End Sub)
    End Sub

    <Fact>
    Public Sub Settings_show_the_saved_values_and_OK_saves_them_and_the_automatic_change()
        ' The settings are stored before the window and dialog exist, so the dialog must show
        ' these saved values when it opens.
        Na_UI(Sub()
                  Nastavitve.Nastavitve_Change_Wallpaper_Every = False
                  Nastavitve.Nastavitve_Change_Days = 1
                  Nastavitve.Nastavitve_Change_Hours = 2
                  Nastavitve.Nastavitve_Change_Minutes = 3
                  Nastavitve.Nastavitve_Change_Category_ID = 2
                  Nastavitve.Nastavitve_Change_Category_Name = "Birds"
                  Nastavitve.Nastavitve_Get_Images_from_Different_Res = True
                  Nastavitve.Nastavitve_Get_Different_Res_Style = 2
                  Nastavitve.Nastavitve_Change_Desktop_Background_Color = False
                  Nastavitve.Nastavitve_Change_Desktop_Back_Dominant = False
                  Nastavitve.Nastavitve_Save_as_Jpeg = False
                  Nastavitve.Nastavitve_Save_Wallpapers = True
                  ' A last change of now keeps any automatic change from becoming due during the
                  ' test.
                  Nastavitve.Avtomatika_Zadnja_Sprememba_Ozadja = Date.Now
              End Sub)
        Odpri_Okno()
        ' Button1 is enabled once the categories have loaded, which the dialog's category list
        ' needs.
        Pocakaj(Function() Okno.Button1.Enabled)
        Na_UI(Sub()
                  ' Panel2 stays hidden while the automatic change is off.
                  Assert.False(Okno.Panel2.Visible)
                  ' Button5 opens the settings dialog. The dialog is then reached through its
                  ' default instance.
                  Okno.Button5.PerformClick()
                  With Kiwi_Random_Wallpaper.My.MyProject.Forms.Nastavitve
                      Assert.False(.CheckBox1.Checked)
                      ' NumericUpDown values are Decimal, hence the 1D, 2D and 3D expectations.
                      Assert.Equal({1D, 2D, 3D}, { .NumericUpDown1.Value, .NumericUpDown2.Value, .NumericUpDown3.Value})
                      ' The category's text carries three leading spaces in the combo box, so
                      ' comparisons must include them.
                      Assert.Equal("   Birds", .ComboBox1.Text)
                      Assert.True(.CheckBox2.Checked)
                      Assert.Equal(2, .ComboBox2.SelectedIndex)
                      Assert.False(.CheckBox3.Checked)
                      Assert.True(.RadioButton2.Checked)
                      Assert.False(.CheckBox4.Checked)
                      Assert.True(.CheckBox5.Checked)
                      .CheckBox1.Checked = True
                      ' The top-level item "Space" is found by its exact text, with no leading
                      ' spaces.
                      .ComboBox1.SelectedIndex = .ComboBox1.Items.IndexOf("Space")
                      .Button1.PerformClick()
                  End With
                  ' Reload reads back what was stored, so the asserts prove that OK persisted the
                  ' values rather than only holding them in memory.
                  Nastavitve.Reload()
                  Assert.True(Nastavitve.Nastavitve_Change_Wallpaper_Every)
                  ' The ID comes from the chosen combo item, so it changes along with the name.
                  Assert.Equal(4D, Nastavitve.Nastavitve_Change_Category_ID)
                  Assert.Equal("Space", Nastavitve.Nastavitve_Change_Category_Name)
                  Assert.True(Okno.Panel2.Visible)
                  Assert.True(Okno.Timer_Avtomatika.Enabled)
                  Okno.Button5.PerformClick()
                  Kiwi_Random_Wallpaper.My.MyProject.Forms.Nastavitve.CheckBox1.Checked = False
                  Kiwi_Random_Wallpaper.My.MyProject.Forms.Nastavitve.Button1.PerformClick()
                  Assert.False(Okno.Panel2.Visible)
                  Assert.False(Okno.Timer_Avtomatika.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub Automatic_change_sets_a_wallpaper_of_the_category_without_the_preview()
        ' The folder of Birds pictures on the server. The set wallpaper must match one of them
        ' byte for byte.
        Dim Ptice As String = Path.Combine(Koren, "stubs", "server", "data", "wallpapers", "Animals", "Birds")
        ' Zacetek and the current time bound the last-change time that the change writes.
        Dim Zacetek As Date = Date.Now
        Na_UI(Sub()
                  Nastavitve.Nastavitve_Change_Wallpaper_Every = True
                  Nastavitve.Nastavitve_Change_Days = 2
                  Nastavitve.Nastavitve_Change_Hours = 0
                  Nastavitve.Nastavitve_Change_Minutes = 0
                  Nastavitve.Nastavitve_Change_Category_ID = 2
                  Nastavitve.Nastavitve_Get_Images_from_Different_Res = True
                  Nastavitve.Nastavitve_Get_Different_Res_Style = 0
                  Nastavitve.Nastavitve_Change_Desktop_Background_Color = True
                  Nastavitve.Nastavitve_Change_Desktop_Back_Dominant = True
                  ' A last change years in the past makes a change due at the first tick.
                  Nastavitve.Avtomatika_Zadnja_Sprememba_Ozadja = New Date(2012, 3, 12)
              End Sub)
        Odpri_Okno()
        ' The timer ticks every 5 s: one tick changes, the next shows the new due time.
        Pocakaj(Function() Okno.Label4.Text = "Next: 1 days, 23 hours")
        ' The source read here is the picture the automatic change downloaded.
        Dim Vir As String = Na_UI(Function() Register(Namizje, "Kiwi_Wallpaper_Source"))
        Na_UI(Sub()
                  Assert.InRange(Nastavitve.Avtomatika_Zadnja_Sprememba_Ozadja, Zacetek, Date.Now)
                  ' The preview is either never created or hidden, because the automatic change
                  ' sets the wallpaper without showing it.
                  Assert.True(Kiwi_Random_Wallpaper.My.MyProject.Forms.Slika_Pokazi Is Nothing OrElse Not Predogled.Visible)
                  ' Every Birds file is compared byte for byte with the source; one must be equal.
                  Assert.Contains(Directory.GetFiles(Ptice), Function(f) File.ReadAllBytes(f).SequenceEqual(File.ReadAllBytes(Vir)))
                  Using Slika As New Bitmap(Vir)
                      ' Both colour settings are on, so Background must hold the picture's
                      ' dominant colour.
                      Assert.Equal(RGB(Dominantna_Barva.GetDominantColor(Slika)), Register(Barve, "Background"))
                  End Using
                  Okno.QuickWallpaperChangeToolStripMenuItem.PerformClick()
              End Sub)
        Pocakaj(Function() Register(Namizje, "Kiwi_Wallpaper_Source") <> Vir)
    End Sub

    <Fact>
    Public Sub Newer_version_in_the_background_updates_silently_through_the_updater()
        ' A unique copy of the server's data lets this test edit the version file without touching
        ' other tests.
        Dim Podatki As String = Path.Combine(Path.GetTempPath(), "kiwi_podatki_" & Guid.NewGuid().ToString("N"))
        FileIO.FileSystem.CopyDirectory(Path.Combine(Koren, "stubs", "server", "data"), Podatki)
        ' The first line is the version offered, 9.9.9, and the second a link. 9.9.9 is newer than
        ' the program's version, so an update is due.
        File.WriteAllText(Path.Combine(Podatki, "krw", "version_krw.txt"), "9.9.9" & vbLf & "http://www.vendor-site.example/" & vbLf)
        ' A second server on a free port serves the edited copy.
        Dim Port As Integer = Prosta_Vrata()
        Dim Drugi As Process = Nov_Streznik(Port, Podatki)
        Dim Mapa As String = Nova_Mapa()
        ' A tray, as on a desktop: the program hands over with its tray icon shown.
        Dim Pladenj As Process = Process.Start("trayer", "--edge bottom --align right --SetDockType true")
        Try
            ' Run through mono with /background, so the program checks for updates with no window
            ' and hands over to the updater itself.
            Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(Mapa, "Kiwi Random Wallpaper.exe") & """ /background")
            psi.UseShellExecute = False
            psi.WorkingDirectory = Mapa
            ' MONO_IOMAP=all lets mono resolve backslash paths and names that differ in case on
            ' Linux.
            psi.EnvironmentVariables("MONO_IOMAP") = "all"
            psi.EnvironmentVariables("MONO_BROWSER_ENGINE") = "webkit"
            ' http_proxy sends the program's web requests to the second server.
            psi.EnvironmentVariables("http_proxy") = "http://127.0.0.1:" & Port
            Using Prvi As Process = Process.Start(psi)
                Dim Konec As Date = Date.Now.AddSeconds(60)
                ' The updater copies update_notes.txt into the program folder. The loop polls for
                ' it every 200 ms for up to 60 s.
                Do Until File.Exists(Path.Combine(Mapa, "update_notes.txt")) OrElse Date.Now > Konec
                    Threading.Thread.Sleep(200)
                Loop
                Assert.Equal(File.ReadAllText(Path.Combine(Podatki, "krw", "update", "update_notes.txt")), File.ReadAllText(Path.Combine(Mapa, "update_notes.txt")))
                ' The program that handed over has ended; only the relaunched one runs.
                Assert.True(Prvi.WaitForExit(15000))
            End Using
        Finally
            ' The Finally block ends the programs, the server and the tray even when an assertion
            ' fails, so none outlives the test.
            Koncaj_Procese(Mapa)
            Ustavi(Drugi)
            Pladenj.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Version_1_0_10_is_newer_than_1_0_9()
        Odpri_Okno()
        ' The completion handler is private, so it is fetched by reflection and called directly
        ' with null arguments.
        Dim Koncano As Reflection.MethodInfo = GetType(MAIN).GetMethod("BackgroundWorker_Verzija_RunWorkerCompleted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Waiting for the startup version check to finish keeps it from overwriting the two fields
        ' set next.
        Pocakaj(Function() Not Okno.BackgroundWorker_Verzija.IsBusy)
        Na_UI(Sub()
                  ' A text comparison would rank "1.0.9" above "1.0.10". An unchanged title here
                  ' shows that each part is compared as a number.
                  Okno.Trenutna_Verzija = "1.0.10"
                  Okno.Verzija_na_Voljo = "1.0.9"
                  Koncano.Invoke(Okno, {Nothing, Nothing})
                  Assert.Equal(Okno.Standardni_Naslov, Okno.Text)
                  Okno.Trenutna_Verzija = "1.0.9"
                  Okno.Verzija_na_Voljo = "1.0.10"
              End Sub)
        ' Zacni_na_UI does not wait, because the handler blocks on a question. Odgovori answers it
        ' with No.
        Zacni_na_UI(Sub() Koncano.Invoke(Okno, {Nothing, Nothing}))
        Odgovori("No")
        ' Declining the update still marks the title with the version available.
        Pocakaj(Function() Okno.Text = Okno.Standardni_Naslov & " [NEW version available: 1.0.10]")
        Na_UI(Sub()
                  Okno.Button5.PerformClick()
                  ' With a newer version known, the settings dialog shows Button11.
                  Assert.True(Kiwi_Random_Wallpaper.My.MyProject.Forms.Nastavitve.Button11.Visible)
                  Kiwi_Random_Wallpaper.My.MyProject.Forms.Nastavitve.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub Next_change_text_for_each_interval()
        Odpri_Okno()
        ' The tick handler is private and is invoked by reflection, so each case is computed at
        ' once instead of waiting for the timer.
        Dim Tik As Reflection.MethodInfo = GetType(MAIN).GetMethod("Timer_Avtomatika_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Na_UI(Sub()
                  ' Days, hours, minutes, the last change that many seconds from now, the text.
                  For Each Primer As Object() In {New Object() {0, 0, 1, -30, "Next: less than 1 minute"}, New Object() {0, 0, 45, 30, "Next: 45 minutes"},
                                                  New Object() {0, 5, 10, 30, "Next: 5 hours, 10 minutes"}, New Object() {2, 3, 0, 30, "Next: 2 days, 3 hours"}}
                      ' Worked cases: 1 minute with the last change 30 s ago leaves 30 s, shown as
                      ' "less than 1 minute". 45 minutes with the last change 30 s ahead leaves 45
                      ' min 30 s, and partial minutes are dropped. Once days are shown, minutes
                      ' are dropped.
                      Nastavitve.Nastavitve_Change_Days = Primer(0)
                      Nastavitve.Nastavitve_Change_Hours = Primer(1)
                      Nastavitve.Nastavitve_Change_Minutes = Primer(2)
                      Nastavitve.Avtomatika_Zadnja_Sprememba_Ozadja = Date.Now.AddSeconds(Primer(3))
                      Tik.Invoke(Okno, {Nothing, Nothing})
                      Assert.Equal(Primer(4), Okno.Label4.Text)
                  Next
                  ' None of the cases is due, so no tick started a change.
                  Assert.False(Okno.Avtomatika_Zdaj_Spreminja_Ozadnje)
              End Sub)
    End Sub

    <Fact>
    Public Sub Each_other_colour_choice_gives_its_colour()
        Microsoft.Win32.Registry.SetValue(Barve, "Background", "0 0 255")
        Odpri_Okno()
        Dim Vir As String = Nov_Vir()
        Na_UI(Sub()
                  ' Making the new picture the current download lets Nastavi_Wallpaper compose
                  ' from it.
                  Okno.Slika_Zacasna_Datoteka = Vir
                  ' The preview's menu: the desktop colour, the dominant colour.
                  Predogled.UseCurrentDesktopColorToolStripMenuItem.PerformClick()
                  Prog.Nastavi_Wallpaper(False, False)
                  Assert.Equal("0 0 255", Register(Barve, "Background"))
                  Predogled.UseWallpapersDominantColorMenuItem.PerformClick()
                  Prog.Nastavi_Wallpaper(False, False)
                  Assert.Equal("255 0 0", Register(Barve, "Background"))
                  ' Automatic: the average by the settings, or the desktop colour stays.
                  Nastavitve.Nastavitve_Change_Desktop_Background_Color = True
                  Nastavitve.Nastavitve_Change_Desktop_Back_Dominant = False
                  Prog.Nastavi_Wallpaper(True, False)
                  ' The average of 350 red rows and 50 lime rows truncates to (223, 31, 0).
                  Assert.Equal("223 31 0", Register(Barve, "Background"))
                  ' Background is reset to blue and then re-read by Dobi_Izbrano_Desktop_Barvo.
                  ' The next call's "colour stays" case then expects blue rather than the average
                  ' just written.
                  Microsoft.Win32.Registry.SetValue(Barve, "Background", "0 0 255")
                  Prog.Dobi_Izbrano_Desktop_Barvo()
                  Nastavitve.Nastavitve_Change_Desktop_Background_Color = False
                  Prog.Nastavi_Wallpaper(True, False)
                  Assert.Equal("0 0 255", Register(Barve, "Background"))
              End Sub)
    End Sub

    <Fact>
    Public Sub Open_wallpaper_folder_hands_the_folder_to_the_desktop_opener()
        ' explorer.exe is the stand-in in stubs/; the desktop's opener here is a script that notes what it gets.
        Dim Mapa As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "kiwi_odpri_" & Guid.NewGuid().ToString("N"))).FullName
        ' The script writes its arguments, followed by a newline, into odprto.txt.
        File.WriteAllText(Path.Combine(Mapa, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > '" & Path.Combine(Mapa, "odprto.txt") & "'" & vbLf)
        Process.Start("chmod", "+x '" & Path.Combine(Mapa, "xdg-open") & "'").WaitForExit()
        Dim Pot As String = Environment.GetEnvironmentVariable("PATH")
        ' stubs comes first, then the script's folder, so both are found before the system's
        ' programs of the same names.
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Koren, "stubs") & ":" & Mapa & ":" & Pot)
        Try
            Odpri_Okno()
            Na_UI(Sub() Predogled.ToolStripButton1.PerformClick())
            Dim Konec As Date = Date.Now.AddSeconds(10)
            ' The folder is opened by another process, so the file is polled every 200 ms for up
            ' to 10 s.
            Do Until File.Exists(Path.Combine(Mapa, "odprto.txt")) OrElse Date.Now > Konec
                Threading.Thread.Sleep(200)
            Loop
            ' TrimEnd removes the newline echo adds, leaving exactly the folder path that was
            ' passed.
            Assert.Equal(Na_UI(Function() Okno.Mapa_za_Shranjevanje_Slik), File.ReadAllText(Path.Combine(Mapa, "odprto.txt")).TrimEnd(ControlChars.Lf))
        Finally
            ' PATH is restored in Finally, because the environment is shared by later tests in
            ' this process.
            Environment.SetEnvironmentVariable("PATH", Pot)
        End Try
    End Sub
End Class
