' The wallpaper program's start, categories and random wallpapers, through MAIN as the program
' joins it, with the stand-in server and browser engine.
Public Class WallpaperTests
    Inherits Z_Obnovo
    Const Namizje As String = "HKEY_CURRENT_USER\Control Panel\Desktop"

    ''' <summary>
    ''' Column x takes colour x × count \ width, giving each colour an equal run. For example, two
    ''' colours over 10 columns give columns 0 to 4 and 5 to 9.
    ''' </summary>
    Private Function Slika(Barve As Color(), Sirina As Integer) As Bitmap
        Dim b As New Bitmap(Sirina, 1)
        For x As Integer = 0 To Sirina - 1
            b.SetPixel(x, 0, Barve(x * Barve.Length \ Sirina))
        Next
        Return b
    End Function

    <Fact>
    Public Sub Start_shows_current_wallpaper_its_colours_and_desktop_colour()
        Dim Datoteka As String = Path.GetTempFileName() & ".png"
        Slika({Color.FromArgb(200, 0, 0), Color.FromArgb(0, 0, 100)}, 10).Save(Datoteka, Imaging.ImageFormat.Png)
        Microsoft.Win32.Registry.SetValue(Namizje, "Wallpaper", Datoteka)
        ' An empty source makes the window show the Wallpaper file itself.
        Microsoft.Win32.Registry.SetValue(Namizje, "Kiwi_Wallpaper_Source", "")
        ' Button11 must show this desktop colour.
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Control Panel\Colors", "Background", "10 20 30")
        Odpri_Okno()
        Na_UI(Sub()
                  Assert.Equal(New Size(10, 1), Okno.PictureBox1.Image.Size)
                  Assert.Equal(Color.FromArgb(100, 0, 50).ToArgb(), Okno.Button12.BackColor.ToArgb())
                  Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), Okno.Button11.BackColor.ToArgb())
                  Assert.Equal(33, Okno.ImageList_Kategorije.Images.Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub No_server_offers_refresh_that_loads_categories_once_it_runs()
        ' The server is stopped before the window opens, so its first category request fails.
        Ustavi_Streznik()
        Try
            Odpri_Okno()
            Na_UI(Sub()
                      Assert.True(Okno.ToolStripButton1.Visible)
                      Assert.True(Okno.Timer_Internet.Enabled)
                      Assert.Equal(0, Okno.TreeView1.Nodes.Count)
                  End Sub)
        Finally
            ' Restarting in Finally keeps the server up for other tests even if an assertion
            ' fails.
            Zazeni_Streznik()
        End Try
        ' The refresh button loads the categories once the server answers, then hides itself.
        Na_UI(Sub() Okno.ToolStripButton1.PerformClick())
        Pocakaj(Function() Okno.TreeView1.Nodes.Count = 2)
        Na_UI(Sub() Assert.False(Okno.ToolStripButton1.Visible))
    End Sub

    <Fact>
    Public Sub Categories_fill_the_tree_and_the_search_box_filters_it()
        Odpri_Okno()
        Pocakaj(Function() Okno.TreeView1.Nodes.Count = 2)
        Na_UI(Sub()
                  Dim Zivali As TreeNode = Okno.TreeView1.Nodes(0)
                  Assert.Equal("Animals (4)", Zivali.Text)
                  Assert.Equal("meni_animals.png", Zivali.ImageKey)
                  Assert.Equal({"Birds (2)", "Cats (2)"}, Zivali.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                  Assert.Equal("t_meni_animals.png", Zivali.Nodes(0).ImageKey)
                  ' The node's Tag holds the category ID that the download requests.
                  Assert.Equal(2, Zivali.Nodes(0).Tag)
                  Assert.Equal("Space (4)", Okno.TreeView1.Nodes(1).Text)
                  Assert.Equal("Total wallpapers: 8", Okno.ToolStripStatusLabel1.Text)
                  Assert.True(Okno.Button1.Enabled)

                  ' Matching ignores case and keeps a matching child under its expanded parent.
                  Okno.TextBox1.Text = "BIR"
                  Assert.Equal(1, Okno.TreeView1.Nodes.Count)
                  Assert.Equal("Birds (2)", Okno.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).Single().Text)
                  Assert.True(Okno.TreeView1.Nodes(0).IsExpanded)
                  Okno.TextBox1.Text = "spa"
                  Assert.Equal("Space (4)", Okno.TreeView1.Nodes.Cast(Of TreeNode).Single().Text)
                  Okno.TextBox1.Text = "zzz"
                  Assert.Equal(0, Okno.TreeView1.Nodes.Count)
                  ' Clearing the filter restores all four subcategories.
                  Okno.TextBox1.Text = ""
                  Assert.Equal(2, Okno.TreeView1.Nodes.Count)
                  Assert.Equal(4, Okno.TreeView1.Nodes.Cast(Of TreeNode).Sum(Function(n) n.Nodes.Count))
              End Sub)
    End Sub

    <Fact>
    Public Sub A_page_that_is_not_a_list_empties_the_tree_and_is_reported()
        Odpri_Okno()
        Pocakaj(Function() Okno.TreeView1.Nodes.Count = 2)
        ' Zacni_na_UI does not wait, because the report is a message that Potrdi_Sporocila
        ' confirms.
        Zacni_na_UI(Sub()
                        Okno.WV_Kategorije = "http://www.wallpapervortex.com/missing.php"
                        Kiwi_Random_Wallpaper.Prog.Dobi_Seznam_Kategorij()
                    End Sub)
        Assert.Equal(1, Potrdi_Sporocila(6))
        Na_UI(Sub()
                  Assert.Equal(0, Okno.TreeView1.Nodes.Count)
                  Assert.True(Okno.ToolStripButton1.Visible)
                  ' A bad list turns the category timer off and leaves the refresh button visible.
                  Assert.False(Okno.Timer_Kategorije.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub Random_wallpaper_shows_the_preview_and_adds_thumbnails()
        Odpri_Okno()
        Pocakaj(Function() Okno.TreeView1.Nodes.Count = 2)
        Na_UI(Sub()
                  ' Selects Birds, so the status text must begin with its path.
                  Okno.TreeView1.SelectedNode = Okno.TreeView1.Nodes(0).Nodes(0)
                  Okno.Button1.PerformClick()
              End Sub)
        Pocakaj(Function() Predogled.Visible AndAlso Predogled.ListView1.Items.Count = 1)
        Na_UI(Sub()
                  Dim Velikost As Size = Predogled.PictureBox1.Image.Size
                  Assert.Equal(Velikost.Width & "x" & Velikost.Height, Predogled.ToolStripStatusLabel2.Text)
                  Assert.StartsWith("Animals/Birds/", Predogled.ToolStripStatusLabel1.Text)
                  ' The thumbnail's Tag is the downloaded file's path.
                  Assert.Equal(Okno.Slika_Zacasna_Datoteka, Predogled.ListView1.Items(0).Tag)
                  Assert.True(File.Exists(Okno.Slika_Zacasna_Datoteka))
                  ' Button2 downloads another wallpaper, which adds a second thumbnail.
                  Predogled.Button2.PerformClick()
              End Sub)
        Pocakaj(Function() Predogled.ListView1.Items.Count = 2)
    End Sub

    <Fact>
    Public Sub Closing_the_progress_window_cancels_the_download()
        Odpri_Okno()
        Pocakaj(Function() Okno.TreeView1.Nodes.Count = 2)
        Na_UI(Sub()
                  Okno.Button1.PerformClick()
                  Assert.True(Kiwi_Random_Wallpaper.My.MyProject.Forms.Aktivnosti.Visible)
                  Kiwi_Random_Wallpaper.My.MyProject.Forms.Aktivnosti.Close()
              End Sub)
        ' Three seconds is long enough for a download that was not cancelled to show the preview.
        Threading.Thread.Sleep(3000)
        Na_UI(Sub() Assert.False(Predogled.Visible))
    End Sub

    <Fact>
    Public Sub Unknown_category_reports_the_server_error()
        Odpri_Okno()
        Pocakaj(Function() Okno.TreeView1.Nodes.Count = 2)
        Zacni_na_UI(Sub()
                        ' ID 99 is not a category on the server, so the server reports an error.
                        Okno.TreeView1.Nodes.Add("Gone").Tag = 99
                        Okno.TreeView1.SelectedNode = Okno.TreeView1.Nodes(2)
                        Okno.Button1.PerformClick()
                    End Sub)
        Assert.Equal(1, Potrdi_Sporocila(6))
        ' No file is recorded after the failed download.
        Na_UI(Sub() Assert.Equal("", Okno.Slika_Zacasna_Datoteka))
    End Sub

    <Fact>
    Public Sub Tray_minimising_hides_Open_shows_Exit_ends_and_background_starts_hidden()
        ' A window manager and a tray panel (200x32, the screen's bottom right corner, the icon at its right
        ' end) as on a desktop. The tray's menu opens up and left of the pointer: Open 72 pixels above it, Exit 14.
        ' The tests' own main window, its title and its tray icon, goes first.
        Na_UI(Sub() Okno.Dispose())
        Dim Namizje_Procesi As Process() = {Process.Start("openbox"), Process.Start("trayer", "--edge bottom --align right --widthtype pixel --width 200 --heighttype pixel --height 32 --SetDockType true")}
        Dim Mapa As String = Nova_Mapa()
        ' xdotool finds the window by its exact title. With --onlyvisible it finds only a shown
        ' window.
        Dim Vidno As String = "search --onlyvisible --name ""^Kiwi Random Wallpaper 1.0.0$"""
        ' Meni right-clicks the tray icon, then left-clicks the menu item 200 pixels left of the
        ' pointer and Vrstica pixels above it.
        Dim Meni As Action(Of Integer) = Sub(Vrstica As Integer)
                                             ' A window just shown takes the focus, which would close the menu.
                                             Threading.Thread.Sleep(1500)
                                             Xdotool("mousemove " & Screen.PrimaryScreen.Bounds.Width - 14 & " " & Screen.PrimaryScreen.Bounds.Height - 19 & " click 3")
                                             Threading.Thread.Sleep(1500)
                                             Xdotool("mousemove_relative -- -200 -" & Vrstica & " click 1")
                                         End Sub
        Dim Zazeni As Func(Of String, Process) = Function(Argumenti As String)
                                                     Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(Mapa, "Kiwi Random Wallpaper.exe") & """ " & Argumenti)
                                                     psi.UseShellExecute = False
                                                     psi.EnvironmentVariables("MONO_IOMAP") = "all"
                                                     Dim p As Process = Process.Start(psi)
                                                     ' Dropping --onlyvisible finds the window even when
                                                     ' it is hidden, as it is with /background.
                                                     Pocakaj(Function() Xdotool(Vidno.Replace("--onlyvisible ", "")) <> "")
                                                     ' The tray icon comes with the window.
                                                     Threading.Thread.Sleep(3000)
                                                     Return p
                                                 End Function
        Try
            Dim Program As Process = Zazeni("")
            ' Minimising sends the window to the tray, so it must stop being visible.
            Xdotool("windowminimize " & Xdotool(Vidno))
            Pocakaj(Function() Xdotool(Vidno) = "")
            Meni(72)
            Pocakaj(Function() Xdotool(Vidno) <> "")
            Meni(14)
            Assert.True(Program.WaitForExit(15000))
            ' The second start with /background must create the window hidden, and Exit must still
            ' end it.
            Program = Zazeni("/background")
            Assert.Equal("", Xdotool(Vidno))
            Meni(14)
            Assert.True(Program.WaitForExit(15000))
        Finally
            Koncaj_Procese(Mapa)
            For Each p As Process In Namizje_Procesi
                p.Kill()
            Next
        End Try
    End Sub

    <Fact>
    Public Sub Aspect_ratio_names_16_10_and_reduces_others()
        ' 1280 × 800 reduces to 8:5 but is named 16:10. 1920 × 1080 divides by 120 to give 16:9,
        ' and 1000 × 300 divides by 100 to give 10:3.
        Assert.Equal("16:10", Kiwi_Random_Wallpaper.Prog.Dobi_Razmerje_iz_Resolucije(1280, 800))
        Assert.Equal("16:9", Kiwi_Random_Wallpaper.Prog.Dobi_Razmerje_iz_Resolucije(1920, 1080))
        Assert.Equal("10:3", Kiwi_Random_Wallpaper.Prog.Dobi_Razmerje_iz_Resolucije(1000, 300))
    End Sub

    <Fact>
    Public Sub Average_and_dominant_colour()
        ' 40 and 30 pixels of two reds that share a bucket, 30 of blue.
        Dim b As Bitmap = Slika({Color.FromArgb(248, 0, 0), Color.FromArgb(248, 0, 0), Color.FromArgb(248, 0, 0), Color.FromArgb(248, 0, 0),
                                 Color.FromArgb(255, 0, 0), Color.FromArgb(255, 0, 0), Color.FromArgb(255, 0, 0),
                                 Color.Blue, Color.Blue, Color.Blue}, 100)
        ' Over 100 pixels, R = (40 × 248 + 30 × 255) / 100 = 175.7 and B = 30 × 255 / 100 = 76.5,
        ' truncated to (175, 0, 76).
        Assert.Equal(Color.FromArgb(175, 0, 76).ToArgb(), Kiwi_Random_Wallpaper.Prog.Dobi_Povprecno_Barvo_Slike(b).ToArgb())
        ' The shared bucket holds 70 pixels against blue's 30. Its mean red is (40 × 248 + 30 ×
        ' 255) / 70 = 251.
        Assert.Equal(Color.FromArgb(251, 0, 0).ToArgb(), Kiwi_Random_Wallpaper.Dominantna_Barva.GetDominantColor(b).ToArgb())
    End Sub

    <Fact>
    Public Sub Clean_keeps_the_selected_the_current_source_and_the_composed_wallpaper()
        Odpri_Okno()
        Dim Mapa As String = Na_UI(Function() Okno.Mapa_za_Shranjevanje_Slik)
        Directory.CreateDirectory(Mapa)
        For Each Ime As String In {"1.jpg", "2.jpg", "3.jpg", "Kiwi_Wallpaper.jpg"}
            File.WriteAllText(Mapa & Ime, "")
        Next
        Microsoft.Win32.Registry.SetValue(Namizje, "Kiwi_Wallpaper_Source", Mapa & "2.jpg")
        Na_UI(Sub()
                  Okno.Slika_Zacasna_Datoteka = Mapa & "1.jpg"
                  Nastavitve.Nastavitve_Save_Wallpapers = True
                  ' With Save_Wallpapers on, a call with False keeps the other pictures. A call
                  ' with True then removes all but the selected file, the source and the composed
                  ' wallpaper.
                  Kiwi_Random_Wallpaper.Prog.Pocisti_Wallpaperje(False)
                  Assert.True(File.Exists(Mapa & "3.jpg"))
                  Kiwi_Random_Wallpaper.Prog.Pocisti_Wallpaperje(True)
              End Sub)
        ' Ordinal ordering makes the list of names deterministic.
        Assert.Equal({"1.jpg", "2.jpg", "Kiwi_Wallpaper.jpg"}, Directory.GetFiles(Mapa).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))
    End Sub
End Class
