' The preview window's jobs: edit and undo, crop, save, thumbnails; through Slika_Pokazi and the
' modules as the program joins them, on a wallpaper downloaded from the stand-in server.
Public Class PreviewTests
    Inherits Z_Obnovo

    ' Raises a real mouse event (Down, Move, Up) on the preview's picture: the handlers hooked to it run.
    Private Sub Mis(Dogodek As String, x As Integer, y As Integer)
        ' OnMouseDown, OnMouseMove and OnMouseUp are Protected on Control, so reflection reaches
        ' them. The name is built from Dogodek, so "Move" gives OnMouseMove.
        GetType(Control).GetMethod("OnMouse" & Dogodek, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Predogled.PictureBox1, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    Private Sub Vleci(x As Integer, y As Integer, dx As Integer, dy As Integer)
        ' A drag is the three events in a user's order. For example, (100,50) with dx=30 gives
        ' Down at (100,50), then Move and Up at (130,50).
        Mis("Down", x, y)
        Mis("Move", x + dx, y + dy)
        Mis("Up", x + dx, y + dy)
    End Sub

    ' The crop box lies inside the shown picture, at the chosen ratio, and its size is shown.
    Private Sub Okvir_v_Sliki()
        Dim r As Rectangle = Okvir_Crop.CropRect
        Dim Sirina As Integer = Predogled.PictureBox1.Width
        Dim Visina As Integer = Predogled.PictureBox1.Height
        ' X runs from the margin beside the shown picture to width − margin − box width, so
        ' neither edge of the box may pass into a margin.
        Assert.InRange(r.X, Okvir_Crop.Prazen_Prostor_Sirina, Sirina - Okvir_Crop.Prazen_Prostor_Sirina - r.Width)
        Assert.InRange(r.Y, Okvir_Crop.Prazen_Prostor_Visina, Visina - Okvir_Crop.Prazen_Prostor_Visina - r.Height)
        ' Width divided by the ratio must give the height within one pixel, which allows for
        ' integer rounding.
        Assert.InRange(r.Width / Okvir_Crop.CropAspectRatio - r.Height, -1, 1)
        ' The label gives the box in the picture's own pixels, which is the screen size divided by
        ' ZoomedRatio. A 300 px wide box at a ZoomedRatio of 0.5 reads 600.
        Assert.Equal(CInt(r.Width / Okvir_Crop.ZoomedRatio) & "x" & CInt(r.Height / Okvir_Crop.ZoomedRatio), Predogled.ToolStripLabel4.Text)
        Assert.Equal(Predogled.ToolStripLabel4.Text, Predogled.PictureBox2.Image.Width & "x" & Predogled.PictureBox2.Image.Height)
    End Sub

    Private Function Slika(Sirina As Integer, Visina As Integer, Barva As Color) As Bitmap
        Dim b As New Bitmap(Sirina, Visina)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(Barva)
        End Using
        Return b
    End Function

    <Fact>
    Public Sub Each_edit_enables_undo_and_undo_returns_the_download()
        Odpri_Predogled()
        Na_UI(Sub()
                  With Predogled
                      Dim Prenesena As Image = .PictureBox1.Image
                      For Each Ukaz As ToolStripMenuItem In {.FlipHorizontallyToolStripMenuItem, .FlipVerticallyToolStripMenuItem,
                              .ToolStripMenuItem3, .ToolStripMenuItem4, .ToolStripMenuItem5, .ToolStripMenuItem6, .ToolStripMenuItem7, .ToolStripMenuItem8,
                              .ToolStripMenuItem9, .ToolStripMenuItem10, .ToolStripMenuItem11, .ToolStripMenuItem12, .ToolStripMenuItem13, .ToolStripMenuItem14,
                              .ToolStripMenuItem15, .ToolStripMenuItem16, .ToolStripMenuItem17, .ToolStripMenuItem18, .NegativeImageToolStripMenuItem,
                              .GrayscaleToolStripMenuItem, .BrightnessToolStripMenuItem, .BrightnessToolStripMenuItem1, .ContrastToolStripMenuItem, .ContrastToolStripMenuItem1}
                          ' The undo button is switched off before each command, so if it is on
                          ' afterwards, this command turned it on. The name in the message tells
                          ' which command failed.
                          .ToolStripButton3.Enabled = False
                          Ukaz.PerformClick()
                          Assert.True(.ToolStripButton3.Enabled, Ukaz.Name)
                          Assert.NotSame(Prenesena, .PictureBox1.Image)
                          .ToolStripButton3.PerformClick()
                          ' Undo must give back the very object that was downloaded, so each
                          ' command in the loop starts from the same picture.
                          Assert.Same(Prenesena, .PictureBox1.Image)
                      Next
                  End With
              End Sub)
    End Sub

    <Fact>
    Public Sub Crop_box_drags_inside_the_picture_at_its_ratio_and_cuts_it()
        Odpri_Predogled()
        Na_UI(Sub()
                  Predogled.StartCroppingToolStripMenuItem.PerformClick()
                  Assert.True(Okvir_Crop.Crop_v_Poteku)
                  Assert.True(Predogled.PictureBox2.Visible)
                  Okvir_v_Sliki()
                  ' The bottom right handle, 30 px to the right.
                  Dim Sirina As Integer = Okvir_Crop.CropRect.Width
                  ' The press lands 5 px inside the bottom right handle. The width may differ from
                  ' the 30 px drag by 5 either way.
                  Vleci(Okvir_Crop.rcRB.X + 5, Okvir_Crop.rcRB.Y + 5, 30, 0)
                  Assert.InRange(Okvir_Crop.CropRect.Width, Sirina + 25, Sirina + 35)
                  Okvir_v_Sliki()
                  ' The box far to the left stops at the picture's edge.
                  Dim Sredina As Point = Okvir_Crop.CropRect.Location + New Size(Okvir_Crop.CropRect.Width \ 2, Okvir_Crop.CropRect.Height \ 2)
                  ' 2000 px is more than any picture's width, so the box must stop with X at the
                  ' left margin.
                  Vleci(Sredina.X, Sredina.Y, -2000, 0)
                  Assert.Equal(CInt(Okvir_Crop.Prazen_Prostor_Sirina), Okvir_Crop.CropRect.X)
                  Okvir_v_Sliki()
                  Predogled.CenterCropRectangleToolStripMenuItem.PerformClick()
                  ' After centring, the left gap X equals the right gap (picture width − X − box
                  ' width) within one pixel. That is, 2X + box width − picture width ≈ 0.
                  Assert.InRange(Okvir_Crop.CropRect.X * 2 + Okvir_Crop.CropRect.Width - Predogled.PictureBox1.Width, -1, 1)
                  Dim Velikost As String = Predogled.ToolStripLabel4.Text
                  Predogled.CropToolStripMenuItem.PerformClick()
                  ' Cropping makes a picture of the size the label showed, ends the crop and hides
                  ' PictureBox2.
                  Assert.Equal(Velikost, Predogled.PictureBox1.Image.Width & "x" & Predogled.PictureBox1.Image.Height)
                  Assert.False(Okvir_Crop.Crop_v_Poteku)
                  Assert.False(Predogled.PictureBox2.Visible)
              End Sub)
    End Sub

    <Fact>
    Public Sub Save_writes_the_chosen_format_and_starts_in_that_folder_next_time()
        Odpri_Predogled()
        Dim Mapa As String = Path.Combine(Path.GetTempPath(), "kiwi_shrani_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Mapa)
        Dim Slike As String = Na_UI(Function() Okno.Mapa_za_Shranjevanje_Slik)
        Na_UI(Sub() Nastavitve.Shrani_Sliko_Pot = "")
        ' The first time the dialog starts in the wallpaper folder; Escape cancels and nothing is said.
        Zacni_na_UI(Sub() Predogled.Button4.PerformClick())
        ' The wallpaper folder's path ends with a separator, so GetDirectoryName drops only that
        ' separator and GetFileName gives the folder's own name. That name is the window the test
        ' waits for.
        Pocakaj_Okno(Path.GetFileName(Path.GetDirectoryName(Slike)))
        Xdotool("key Escape")
        Assert.Equal(0, Potrdi_Sporocila(2))
        ' The filters are Jpeg, Bitmap, Png, and the dialog keeps the last one chosen: one down each time.
        For Each Primer As Object() In {New Object() {Path.Combine(Mapa, "slika"), "bmp", Imaging.ImageFormat.Bmp}, New Object() {"slika", "png", Imaging.ImageFormat.Png}}
            ' The dialog is modal and would hold Na_UI until it closes, so the click is started
            ' without waiting.
            Zacni_na_UI(Sub() Predogled.Button4.PerformClick())
            ' The first case is a full path, and its dialog still opens in the wallpaper folder
            ' because the cancel saved nothing. The bare name in the second case lands in Mapa,
            ' the folder of the save before it.
            Pocakaj_Okno(If(Primer(0) = "slika", Path.GetFileName(Mapa), Path.GetFileName(Path.GetDirectoryName(Slike))))
            Threading.Thread.Sleep(1000)
            Xdotool("type " & Primer(0))
            ' The filter box is the window named by its current filter: Jpeg before the first save
            ' and Bitmap after it. One search comes back empty, and Trim drops the line ends,
            ' leaving one window id.
            Xdotool("mousemove --window " & (Xdotool("search --name ^Jpeg$") & Xdotool("search --name ^Bitmap$")).Trim() & " 5 5 click 1")
            Threading.Thread.Sleep(500)
            ' Down moves to the next filter (Jpeg to Bitmap, then Bitmap to Png), and Return
            ' saves. An OK box then follows.
            Xdotool("key Down Return")
            Odgovori("OK")
            Assert.Equal(Primer(2), Image.FromFile(Path.Combine(Mapa, "slika." & Primer(1))).RawFormat)
        Next
        ' A cancel after a save writes nothing, though the dialog keeps the last name.
        File.Delete(Path.Combine(Mapa, "slika.png"))
        Zacni_na_UI(Sub() Predogled.Button4.PerformClick())
        Pocakaj_Okno(Path.GetFileName(Mapa))
        Xdotool("key Escape")
        Assert.Equal(0, Potrdi_Sporocila(2))
        Assert.Equal({Path.Combine(Mapa, "slika.bmp")}, Directory.GetFiles(Mapa))
    End Sub

    <Fact>
    Public Sub Thumbnails_show_downloads_and_clear_keeps_the_selected_and_the_current()
        Odpri_Okno()
        Dim Mapa As String = Na_UI(Function() Okno.Mapa_za_Shranjevanje_Slik)
        Directory.CreateDirectory(Mapa)
        For i As Integer = 1 To 3
            ' The test writes three downloads 30, 60 and 90 px wide and 20 high, a
            ' Kiwi_Wallpaper.jpg, and a 4.jpg holding no picture. Only 1 to 3 are expected as
            ' thumbnails.
            Slika(30 * i, 20, Color.Red).Save(Mapa & i & ".jpg", Imaging.ImageFormat.Jpeg)
        Next
        Slika(10, 10, Color.Red).Save(Mapa & "Kiwi_Wallpaper.jpg", Imaging.ImageFormat.Jpeg)
        File.WriteAllText(Mapa & "4.jpg", "")
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Control Panel\Desktop", "Kiwi_Wallpaper_Source", Mapa & "1.jpg")
        Na_UI(Sub()
                  Nastavitve.Nastavitve_Save_Wallpapers = False
                  Predogled.Show()
                  Assert.Equal({Mapa & "1.jpg", Mapa & "2.jpg", Mapa & "3.jpg"}, Predogled.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Tag))
                  Predogled.ListView1.Items(1).Focused = True
                  Predogled.ListView1.Items(1).Selected = True
                  ' Selecting the second item shows 2.jpg, which is 60x20, and 60:20 reduces to
                  ' 3:1.
                  Assert.Equal(New Size(60, 20), Predogled.PictureBox1.Image.Size)
                  Assert.Equal("60x20", Predogled.ToolStripStatusLabel2.Text)
                  Assert.Equal("3:1", Predogled.ToolStripStatusLabel4.Text)
              End Sub)
        ' The clear asks first, so it is started without waiting and Odgovori answers Yes.
        Zacni_na_UI(Sub() Predogled.ToolStripButton2.PerformClick())
        Odgovori("Yes")
        Pocakaj(Function() Predogled.ListView1.Items.Count = 2)
        ' Only 3.jpg and 4.jpg go, while the selected 2.jpg, the current 1.jpg and
        ' Kiwi_Wallpaper.jpg stay. Ordinal order puts digits before "K" on any culture.
        Assert.Equal({"1.jpg", "2.jpg", "Kiwi_Wallpaper.jpg"}, Directory.GetFiles(Mapa).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))
        ' Closing cleans what was downloaded since.
        File.Copy(Mapa & "1.jpg", Mapa & "5.jpg")
        Na_UI(Sub() Predogled.Button3.PerformClick())
        Assert.False(File.Exists(Mapa & "5.jpg"))
        Assert.True(File.Exists(Mapa & "2.jpg"))
    End Sub

    <Fact>
    Public Sub Rotation_canvas_holds_the_whole_picture()
        Odpri_Okno()
        Na_UI(Sub()
                  ' A quarter turn swaps the sides, so 200x100 becomes 100x200. A 45° turn needs
                  ' (200 + 100) × 0.707 ≈ 212 each way.
                  For Each Primer As Object() In {New Object() {Predogled.ToolStripMenuItem9, New Size(100, 200)}, New Object() {Predogled.ToolStripMenuItem16, New Size(212, 212)}}
                      Predogled.PictureBox1.Image = Slika(200, 100, Color.Red)
                      Primer(0).PerformClick()
                      Dim b As Bitmap = Predogled.PictureBox1.Image
                      Assert.Equal(Primer(1), b.Size)
                      Dim Rdecih As Integer = 0
                      For x As Integer = 0 To b.Width - 1
                          For y As Integer = 0 To b.Height - 1
                              If b.GetPixel(x, y).R > 127 Then Rdecih += 1
                          Next
                      Next
                      ' The whole picture survives if about 200 × 100 = 20000 pixels are red, give
                      ' or take 500 for smoothed edges.
                      Assert.InRange(Rdecih, 19500, 20500)
                  Next
              End Sub)
    End Sub

    <Fact>
    Public Sub Colour_effects_change_a_known_pixel()
        Odpri_Okno()
        Na_UI(Sub()
                  Dim Po = Function(Ukaz As ToolStripMenuItem, Barva As Color) As Color
                               Predogled.PictureBox1.Image = Slika(1, 1, Barva)
                               Ukaz.PerformClick()
                               Return CType(Predogled.PictureBox1.Image, Bitmap).GetPixel(0, 0)
                           End Function
                  Dim Siva As Color = Color.FromArgb(200, 200, 200)
                  ' The negative of 200 is 255 − 200 = 55.
                  Assert.Equal(55, Po(Predogled.NegativeImageToolStripMenuItem, Siva).R)
                  ' Grayscale of pure red keeps about 0.3 of it: 255 × 0.299 ≈ 76.
                  Assert.InRange(Po(Predogled.GrayscaleToolStripMenuItem, Color.Red).G, 76, 77)
                  ' The two brightness items move 200 up or down by about 12. The first contrast
                  ' item moves it away from the middle to about 220, and the second moves it
                  ' toward the middle to about 180.
                  Assert.InRange(Po(Predogled.BrightnessToolStripMenuItem, Siva).R, 210, 214)
                  Assert.InRange(Po(Predogled.BrightnessToolStripMenuItem1, Siva).R, 186, 190)
                  Assert.InRange(Po(Predogled.ContrastToolStripMenuItem, Siva).R, 220, 221)
                  Assert.InRange(Po(Predogled.ContrastToolStripMenuItem1, Siva).R, 180, 181)
                  ' The flips move a known pixel in the corner to the mirrored place.
                  For Each Primer As Object() In {New Object() {Predogled.FlipHorizontallyToolStripMenuItem, New Point(3, 0)}, New Object() {Predogled.FlipVerticallyToolStripMenuItem, New Point(0, 1)}}
                      ' On a 4x2 picture, the red corner (0,0) goes to (3,0), which is width − 1,
                      ' in a left-right flip. In a top-bottom flip it goes to (0,1), which is
                      ' height − 1.
                      Dim b As Bitmap = Slika(4, 2, Color.Blue)
                      b.SetPixel(0, 0, Color.Red)
                      Predogled.PictureBox1.Image = b
                      Primer(0).PerformClick()
                      ' ToArgb compares only the colour values. A named Color and one read from a
                      ' bitmap are not Equal even when their ARGB values match.
                      Assert.Equal(Color.Red.ToArgb(), CType(Predogled.PictureBox1.Image, Bitmap).GetPixel(Primer(1).X, Primer(1).Y).ToArgb())
                  Next
              End Sub)
    End Sub
End Class
