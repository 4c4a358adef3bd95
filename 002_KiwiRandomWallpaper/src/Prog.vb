''' <summary>
''' Shared logic behind the MAIN form: fetching the category list and random images through MAIN's
''' web browsers, filling the category tree, composing a screen-sized wallpaper on a background
''' color, and writing it and the desktop color to the registry and through user32. Category data
''' flows from WebBrowser1's page text into Tabela_Kategorij, which both the tree and the settings
''' dialog read. Dobi_Wallpaper only starts a request. Nastavi_Wallpaper later builds from
''' MAIN.Slika_Zacasna_Datoteka and ends by refreshing the preview and color swatches. A value
''' stored under the Desktop key links the composed file back to its source image, so the style can
''' be changed or downloads cleaned up later.
''' </summary>
Module Prog
    'Tabela kategorij s strežnika: ID, Parent (0 za glavno kategorijo), Ime, Stevilo slik
    Public Tabela_Kategorij As DataTable = Nova_Tabela_Kategorij()

    'Ozadje, ki ga sestavi program, in vir (slika), iz katere je sestavljeno
    Const Namizje As String = "HKEY_CURRENT_USER\Control Panel\Desktop"
    Const Barve As String = "HKEY_CURRENT_USER\Control Panel\Colors"
    ''' <summary>
    ''' This value name is added by the program under the Desktop key; it records the source image
    ''' path so a style-only change can rebuild from the original picture, not from the composed
    ''' file.
    ''' </summary>
    Const Vir_Ozadja As String = "Kiwi_Wallpaper_Source"
    ''' <summary>
    ''' Ozadje_Ime names the composed file (.jpg or .bmp); Snete_Slike filters it out by name so it
    ''' is never listed or deleted as a download.
    ''' </summary>
    Public Const Ozadje_Ime As String = "Kiwi_Wallpaper"

    ''' <summary>
    ''' With both flags, SPI_SETDESKWALLPAPER stores the wallpaper in the user profile and
    ''' broadcasts the change; COLOR_DESKTOP is the system color index of the desktop background.
    ''' </summary>
    Const SPI_SETDESKWALLPAPER As Integer = 20
    Const SPIF_UPDATEINIFILE As Integer = 1
    Const SPIF_SENDWININICHANGE As Integer = 2
    Const COLOR_DESKTOP As Integer = 1
    Private Declare Auto Function SystemParametersInfo Lib "user32" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer
    Private Declare Function SetSysColors Lib "user32" (ByVal cElements As Integer, ByVal lpaElements As Integer(), ByVal lpaRgbValues As Integer()) As Integer

    ''' <summary>
    ''' The column order matches the order Naredi_Seznam_Kategorij passes values to Rows.Add: ID,
    ''' Parent, Ime, Stevilo.
    ''' </summary>
    Private Function Nova_Tabela_Kategorij() As DataTable
        Dim t As New DataTable
        t.Columns.Add("ID", GetType(Integer))
        t.Columns.Add("Parent", GetType(Integer))
        t.Columns.Add("Ime", GetType(String))
        t.Columns.Add("Stevilo", GetType(Integer))
        Return t
    End Function

    'Ali strežnik programa odgovori v nekaj sekundah------------------------------------------------
    Public Function Povezava_z_Internetom() As Boolean
        Try
            Dim Zahteva As Net.WebRequest = Net.WebRequest.Create(MAIN.Page_URL)
            ' The timeout is 5000 ms, so a silent server costs about five seconds; any failure,
            ' including the WebException GetResponse throws for an error status, returns False.
            Zahteva.Timeout = 5000
            Zahteva.GetResponse().Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Začne nalagati seznam kategorij v WebBrowser1------------------------------------------------
    Public Sub Dobi_Seznam_Kategorij()
        ' Navigate returns at once. Naredi_Seznam_Kategorij must run only after WebBrowser1 has
        ' loaded this page, because it reads the page body.
        MAIN.Odstevanje_Nalaganja = 0
        Pokazi_Aktivnosti("Loading categories...")
        MAIN.Timer_Kategorije.Enabled = True
        MAIN.WebBrowser1.Navigate(MAIN.WV_Kategorije)
    End Sub

    Private Sub Pokazi_Aktivnosti(Besedilo As String)
        Aktivnosti.Label1.Text = Besedilo
        ' The previous run's detail text and progress are cleared so they do not show in the new
        ' activity.
        Aktivnosti.Label2.Text = ""
        Aktivnosti.ProgressBar1.Value = 0
        'Zagnan v ozadju (/background): brez okna
        If MAIN.WindowState <> FormWindowState.Minimized Then Aktivnosti.Show()
    End Sub

    'Prebere seznam (vrstice ID|PARENT|IME|STEVILO) v tabelo in naredi drevo-------------------------
    Public Sub Naredi_Seznam_Kategorij()
        ' Clearing and zeroing first makes a reload replace the previous list instead of adding to
        ' it.
        Tabela_Kategorij.Rows.Clear()
        MAIN.Stevilo_Glavnih_Kategorij = 0
        MAIN.Vsota_Slik_na_Strezniku = 0
        ' Splitting on both CR and LF and dropping empty entries accepts LF or CRLF line ends.
        For Each Vrstica As String In MAIN.WebBrowser1.Document.Body.InnerText.Split(New Char() {vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim Deli As String() = Vrstica.Split("|"c)
            Dim ID, Stars, Stevilo As Integer
            ' A line is used only if it has exactly four fields, and ID, parent and count parse as
            ' integers; the name cannot contain '|'. Example: "5|2|Birds|40" adds ID 5 under
            ' parent 2 with 40 images.
            If Deli.Length = 4 AndAlso Integer.TryParse(Deli(0), ID) AndAlso Integer.TryParse(Deli(1), Stars) AndAlso Integer.TryParse(Deli(3), Stevilo) Then
                Tabela_Kategorij.Rows.Add(ID, Stars, Deli(2), Stevilo)
                ' Only Parent 0 rows add to the main-category count and the total image count;
                ' subcategory counts are left out of the sum.
                If Stars = 0 Then
                    MAIN.Stevilo_Glavnih_Kategorij += 1
                    MAIN.Vsota_Slik_na_Strezniku += Stevilo
                End If
            End If
        Next
        MAIN.ToolStripStatusLabel1.Text = "Total wallpapers: " & MAIN.Vsota_Slik_na_Strezniku
        ' Button1 stays disabled when no line parsed.
        MAIN.Button1.Enabled = Tabela_Kategorij.Rows.Count > 0
        Aktivnosti.Dispose()
        ' The current search box text is reapplied, so a reload keeps the user's filter.
        Naredi_Tree_iz_Tabele(MAIN.TextBox1.Text)
    End Sub

    'Napolni drevo; filter obdrži kategorije, katerih ime ga vsebuje, z njihovo glavno kategorijo------
    Public Sub Naredi_Tree_iz_Tabele(Filter As String)
        ' Both the filter and each name are lowercased, so matching ignores case. An empty filter
        ' is contained in every name and shows the whole tree.
        Filter = Filter.ToLower
        With MAIN.TreeView1
            .BeginUpdate()
            .Nodes.Clear()
            For Each Glavna As DataRow In Tabela_Kategorij.Rows
                If Glavna("Parent") <> 0 Then Continue For
                ' Example: the main name "Nature Art" gives "nature_art.png", used as
                ' "meni_nature_art.png" for the node and "t_meni_nature_art.png" for all its
                ' children.
                Dim Kljuc As String = Glavna("Ime").ToString.ToLower.Replace(" ", "_") & ".png"
                Dim Vozel As New TreeNode(Glavna("Ime") & " (" & Glavna("Stevilo") & ")")
                ' Tag holds the category ID that Dobi_Wallpaper sends for the selected node.
                Vozel.Tag = Glavna("ID")
                Vozel.ImageKey = "meni_" & Kljuc
                Vozel.SelectedImageKey = Vozel.ImageKey
                For Each Pod As DataRow In Tabela_Kategorij.Rows
                    If Pod("Parent") = Glavna("ID") AndAlso Pod("Ime").ToString.ToLower.Contains(Filter) Then
                        Dim Podvozel As TreeNode = Vozel.Nodes.Add(Pod("Ime") & " (" & Pod("Stevilo") & ")")
                        Podvozel.Tag = Pod("ID")
                        Podvozel.ImageKey = "t_meni_" & Kljuc
                        Podvozel.SelectedImageKey = Podvozel.ImageKey
                    End If
                Next
                ' A main node is kept if its own name matches or any child matched. Children are
                ' still filtered, so a matching main node can show no children. With a filter,
                ' kept nodes are expanded so their matches are visible.
                If Glavna("Ime").ToString.ToLower.Contains(Filter) OrElse Vozel.Nodes.Count > 0 Then
                    .Nodes.Add(Vozel)
                    If Filter <> "" Then Vozel.Expand()
                End If
            Next
            .EndUpdate()
        End With
    End Sub

    'Strežnik ne odgovori-------------------------------------------------------------------------
    Public Sub Problem_pri_Dobivanju_Podatkov(Internet As Boolean)
        ' This turns off the timer that Dobi_Seznam_Kategorij started.
        MAIN.Timer_Kategorije.Enabled = False
        Aktivnosti.Dispose()
        MAIN.ToolStripButton1.Visible = True
        ' Internet = True means the connection works, so the message blames the server instead of
        ' the connection.
        If Internet Then
            MsgBox("Couldn't connect to the server. Please try again later.", MsgBoxStyle.Critical)
        Else
            MsgBox("Couldn't connect to the server. Check your Internet connection and try again.", MsgBoxStyle.Critical)
        End If
    End Sub

    'Vpraša strežnik za naključno sliko; ostalo naredi MAIN.WebBrowser2_DocumentCompleted------------
    Public Sub Dobi_Wallpaper(Avtomatika As Boolean)
        Dim Kategorija As Integer = 0
        If Avtomatika Then
            ' Automatic mode raises MAIN's flag, uses the saved category and shows no activity
            ' window. Manual mode uses the selected node's Tag, which Naredi_Tree_iz_Tabele set to
            ' the ID, or 0 when nothing is selected.
            MAIN.Avtomatika_Zdaj_Spreminja_Ozadnje = True
            Kategorija = My.Settings.Nastavitve_Change_Category_ID
        Else
            If MAIN.TreeView1.SelectedNode IsNot Nothing Then Kategorija = MAIN.TreeView1.SelectedNode.Tag
            Pokazi_Aktivnosti("Getting a random wallpaper...")
        End If
        Dim Razlicne As Integer = 0
        If My.Settings.Nastavitve_Get_Images_from_Different_Res Then Razlicne = 1
        ' Example on a 1920x1080 screen with other resolutions allowed and style 2:
        ' "?cat=5&w=1920&h=1080&diff=1&style=2". The style is sent even when diff is 0.
        MAIN.WebBrowser2.Navigate(MAIN.KRW_URL & "?cat=" & Kategorija & "&w=" & Screen.PrimaryScreen.Bounds.Width & "&h=" & Screen.PrimaryScreen.Bounds.Height & "&diff=" & Razlicne & "&style=" & My.Settings.Nastavitve_Get_Different_Res_Style)
    End Sub

    'Razmerje stranic, npr. 16:9, 16:10, 4:3------------------------------------------------------
    Public Function Dobi_Razmerje_iz_Resolucije(Sirina As Integer, Visina As Integer) As String
        ' This test comes first because Euclid's reduction would turn 16:10 into 8:5. Example:
        ' 1920x1200 returns "16:10"; 1920x1080 has GCD 120 and gives "16:9". Two zeros also pass
        ' this test and return "16:10".
        If Sirina * 10 = Visina * 16 Then Return "16:10"
        Dim a As Integer = Sirina
        Dim b As Integer = Visina
        Do While b <> 0
            Dim Ostanek As Integer = a Mod b
            a = b
            b = Ostanek
        Loop
        Return (Sirina \ a) & ":" & (Visina \ a)
    End Function

    'Povprečna barva pikslov slike----------------------------------------------------------------
    Public Function Dobi_Povprecno_Barvo_Slike(Slika As Image) As Color
        Dim Stride As Integer
        Dim Piksli As Byte() = Dominantna_Barva.Preberi_Piksle(Slika, Stride)
        Dim R, G, B As Long
        ' Only Width*4 bytes of each row are summed, skipping padding. The sums are Long because
        ' an Integer would overflow above about 8.4 million bright pixels (2^31 / 255).
        For y As Integer = 0 To Slika.Height - 1
            For i As Integer = y * Stride To y * Stride + Slika.Width * 4 - 1 Step 4
                B += Piksli(i)
                G += Piksli(i + 1)
                R += Piksli(i + 2)
            Next
        Next
        Dim n As Long = CLng(Slika.Width) * Slika.Height
        ' Integer division truncates each channel to a whole value from 0 to 255.
        Return Color.FromArgb(R \ n, G \ n, B \ n)
    End Function

    'Slika iz datoteke, ki datoteke ne zaklene
    Private Function Nalozi_Kopijo(Pot As String) As Image
        Using Slika As Image = Image.FromFile(Pot)
            ' The copy is made before Using disposes the original; Image.FromFile holds the file
            ' open until disposal, so copying lets the file be overwritten or deleted later.
            Return New Bitmap(Slika)
        End Using
    End Function

    'Pokaže trenutno ozadje na monitorju v MAIN in njegovi barvi; Obvesti: ozadje je bilo pravkar spremenjeno
    Public Sub Posodobi_Ikono_Wallpaperja(Obvesti As Boolean)
        ' Registry.GetValue returns "" when the value is missing and Nothing when the key is
        ' missing; VB's = treats Nothing as equal to "".
        Dim Datoteka As String = Microsoft.Win32.Registry.GetValue(Namizje, "Wallpaper", "")
        If Datoteka = "" OrElse Not IO.File.Exists(Datoteka) Then Exit Sub
        Dim Vir As String = Microsoft.Win32.Registry.GetValue(Namizje, Vir_Ozadja, "")
        ' Without a recorded source, the swatch colors are taken from the wallpaper file itself.
        If Vir = "" OrElse Not IO.File.Exists(Vir) Then Vir = Datoteka
        Try
            ' The preview shows the composed file, while both swatches come from the source image,
            ' so the colors reflect the picture and not the added border color.
            MAIN.PictureBox1.Image = Nalozi_Kopijo(Datoteka)
            Using Slika As Image = Nalozi_Kopijo(Vir)
                MAIN.Button12.BackColor = Dobi_Povprecno_Barvo_Slike(Slika)
                MAIN.Button13.BackColor = Dominantna_Barva.GetDominantColor(Slika)
            End Using
        Catch ex As Exception
            'Datoteka ni slika
            Exit Sub
        End Try
        ' The balloon appears only after both images loaded; a failure above exits before it.
        If Obvesti Then MAIN.NotifyIcon1.ShowBalloonTip(3000, MAIN.Standardni_Naslov, "Wallpaper changed", ToolTipIcon.Info)
    End Sub

    'Barva namizja (R G B v registru), sicer sistemska------------------------------------------------
    Public Sub Dobi_Izbrano_Desktop_Barvo()
        Try
            ' This expects "R G B" as written by Nastavi_Wallpaper, such as "30 60 90". A missing
            ' key, too few parts, text or a value over 255 throws, and the system color is used.
            Dim RGB As String() = Microsoft.Win32.Registry.GetValue(Barve, "Background", "").Split(" "c)
            MAIN.Button11.BackColor = Color.FromArgb(RGB(0), RGB(1), RGB(2))
        Catch ex As Exception
            MAIN.Button11.BackColor = SystemColors.Desktop
        End Try
    End Sub

    'Sestavi ozadje velikosti zaslona, ga shrani in nastavi; SamoStil: le nov način in barva trenutnega ozadja
    Public Sub Nastavi_Wallpaper(Avtomatika As Boolean, SamoStil As Boolean)
        ' A normal change uses the freshly downloaded file; a style-only change rebuilds from the
        ' recorded source.
        Dim Izvor As String = MAIN.Slika_Zacasna_Datoteka
        If SamoStil Then Izvor = Microsoft.Win32.Registry.GetValue(Namizje, Vir_Ozadja, "")
        If Izvor = "" OrElse Not IO.File.Exists(Izvor) Then Exit Sub
        Dim Slika As Image = Nalozi_Kopijo(Izvor)

        ' The color starts as the current desktop swatch. Style-only takes the average or dominant
        ' swatch when RadioButton4 or RadioButton5 is checked. Automatic mode follows the
        ' settings. Manual mode follows the preview's menu items, where average wins when both are
        ' checked because it is applied last.
        Dim Barva As Color = MAIN.Button11.BackColor
        If SamoStil Then
            If MAIN.RadioButton4.Checked Then Barva = MAIN.Button12.BackColor
            If MAIN.RadioButton5.Checked Then Barva = MAIN.Button13.BackColor
        ElseIf Avtomatika Then
            If My.Settings.Nastavitve_Change_Desktop_Background_Color Then
                If My.Settings.Nastavitve_Change_Desktop_Back_Dominant Then
                    Barva = Dominantna_Barva.GetDominantColor(Slika)
                Else
                    Barva = Dobi_Povprecno_Barvo_Slike(Slika)
                End If
            End If
        Else
            If Slika_Pokazi.UseWallpapersDominantColorMenuItem.Checked Then Barva = Dominantna_Barva.GetDominantColor(Slika)
            If Slika_Pokazi.UseWallpapersAverageColorToolStripMenuItem.Checked Then Barva = Dobi_Povprecno_Barvo_Slike(Slika)
        End If

        'Scale: cela slika, ostalo v barvi namizja; Stretch: raztegne; Crop: zapolni zaslon, izreže sredino
        Dim Zaslon As Rectangle = Screen.PrimaryScreen.Bounds
        ' RadioButton2 stretches and RadioButton3 crops; otherwise the image is scaled. Example
        ' for a 1920x1080 screen and a 1600x1200 image: scale uses min(1.2, 0.9) = 0.9 and draws
        ' 1440x1080 at x 240 with color bars at the sides; crop uses 1.2, draws 1920x1440 at y
        ' -180 and cuts off top and bottom.
        Dim Ozadje As New Bitmap(Zaslon.Width, Zaslon.Height)
        Using g As Graphics = Graphics.FromImage(Ozadje)
            ' Clearing with Barva first fills any area the image does not cover with the same
            ' color that is set as the desktop color below.
            g.Clear(Barva)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            If MAIN.RadioButton2.Checked Then
                g.DrawImage(Slika, 0, 0, Zaslon.Width, Zaslon.Height)
            Else
                Dim Faktor As Double = Math.Min(Zaslon.Width / Slika.Width, Zaslon.Height / Slika.Height)
                If MAIN.RadioButton3.Checked Then Faktor = Math.Max(Zaslon.Width / Slika.Width, Zaslon.Height / Slika.Height)
                Dim w As Integer = Slika.Width * Faktor
                Dim h As Integer = Slika.Height * Faktor
                g.DrawImage(Slika, (Zaslon.Width - w) \ 2, (Zaslon.Height - h) \ 2, w, h)
            End If
        End Using
        Slika.Dispose()

        If Not IO.Directory.Exists(MAIN.Mapa_za_Shranjevanje_Slik) Then IO.Directory.CreateDirectory(MAIN.Mapa_za_Shranjevanje_Slik)
        ' The name is always the same, so each change overwrites the previous composed wallpaper;
        ' only the extension follows the JPEG setting.
        Dim Datoteka As String = MAIN.Mapa_za_Shranjevanje_Slik & Ozadje_Ime
        If My.Settings.Nastavitve_Save_as_Jpeg Then
            Datoteka &= ".jpg"
            Ozadje.Save(Datoteka, Imaging.ImageFormat.Jpeg)
        Else
            Datoteka &= ".bmp"
            Ozadje.Save(Datoteka, Imaging.ImageFormat.Bmp)
        End If
        Ozadje.Dispose()

        Microsoft.Win32.Registry.SetValue(Namizje, "Wallpaper", Datoteka)
        ' WallpaperStyle 2 with TileWallpaper 0 is Windows' stretch mode; since the file already
        ' has the screen's size, it is shown one to one.
        Microsoft.Win32.Registry.SetValue(Namizje, "WallpaperStyle", "2")
        Microsoft.Win32.Registry.SetValue(Namizje, "TileWallpaper", "0")
        ' The source path stored here is what style-only rebuilds, the swatches and
        ' Pocisti_Wallpaperje read later.
        Microsoft.Win32.Registry.SetValue(Namizje, Vir_Ozadja, Izvor)
        Microsoft.Win32.Registry.SetValue(Barve, "Background", Barva.R & " " & Barva.G & " " & Barva.B)
        ' The registry writes persist the choice and the user32 calls apply it now; exceptions
        ' from the calls are caught so the refresh below still runs.
        Try
            SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, Datoteka, SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE)
            ' ColorTranslator.ToWin32 produces the 0x00BBGGRR COLORREF that SetSysColors expects.
            SetSysColors(1, New Integer() {COLOR_DESKTOP}, New Integer() {ColorTranslator.ToWin32(Barva)})
        Catch ex As Exception
        End Try

        Posodobi_Ikono_Wallpaperja(True)
        Dobi_Izbrano_Desktop_Barvo()
        If Avtomatika Then
            ' The time of the last change is stored only for automatic runs, so manual changes
            ' leave it unchanged.
            My.Settings.Avtomatika_Zadnja_Sprememba_Ozadja = Now
            My.Settings.Save()
        End If
    End Sub

    'Slike (.jpg), snete v mapo, brez ozadja, ki ga sestavi program
    Private Function Snete_Slike() As String()
        If Not IO.Directory.Exists(MAIN.Mapa_za_Shranjevanje_Slik) Then Return New String() {}
        ' Only .jpg files are returned, and the composed wallpaper is excluded by name even when
        ' saved as JPEG. Sorting by full path orders files within the folder by name.
        Dim Slike As String() = IO.Directory.GetFiles(MAIN.Mapa_za_Shranjevanje_Slik, "*.jpg").Where(Function(d) IO.Path.GetFileNameWithoutExtension(d) <> Ozadje_Ime).ToArray()
        Array.Sort(Slike)
        Return Slike
    End Function

    'Sličice snetih slik v predogledu----------------------------------------------------------------
    Public Sub Naredi_Thumbnaile()
        With Slika_Pokazi
            .ListView1.Items.Clear()
            .ImageList1.Images.Clear()
            For Each Datoteka As String In Snete_Slike()
                Try
                    Using Slika As Image = Nalozi_Kopijo(Datoteka)
                        ' The key is the thumbnail's future index as text. The item below uses
                        ' Count - 1, which is the same text, so an item is added only when its
                        ' thumbnail was. Thumbnails are 120x75 regardless of the image's aspect
                        ' ratio.
                        .ImageList1.Images.Add(.ImageList1.Images.Count, Slika.GetThumbnailImage(120, 75, Nothing, IntPtr.Zero))
                    End Using
                Catch ex As Exception
                    'Nedokončan prenos
                    Continue For
                End Try
                Dim item As New ListViewItem
                item.Tag = Datoteka
                item.ImageKey = .ImageList1.Images.Count - 1
                .ListView1.Items.Add(item)
            Next
        End With
    End Sub

    'Pobriše snete slike razen izbrane in vira trenutnega ozadja; Vse = False le, če jih nastavitve ne hranijo
    Public Sub Pocisti_Wallpaperje(Vse As Boolean)
        If Not Vse AndAlso My.Settings.Nastavitve_Save_Wallpapers Then Exit Sub
        Dim Vir As String = Microsoft.Win32.Registry.GetValue(Namizje, Vir_Ozadja, "")
        For Each Datoteka As String In Snete_Slike()
            ' The current download and the current wallpaper's source are kept because the preview
            ' and style-only rebuilds still read them; a file that cannot be deleted is skipped.
            If Datoteka = MAIN.Slika_Zacasna_Datoteka OrElse Datoteka = Vir Then Continue For
            Try
                IO.File.Delete(Datoteka)
            Catch ex As Exception
            End Try
        Next
    End Sub

    'Zavrti sliko v predogledu za Kot stopinj v smeri urinega kazalca na platno, ki drži celo sliko----
    Public Sub Slika_Rotiraj(Kot As Double)
        With Slika_Pokazi
            Dim Slika As Image = .PictureBox1.Image
            ' The canvas is the rotated bounding box, width*|cos| + height*|sin| by width*|sin| +
            ' height*|cos|. Example: 800x600 gives 600x800 at 90 degrees and about 990x990 at 45
            ' degrees.
            Dim Rad As Double = Kot * Math.PI / 180
            Dim Cos As Double = Math.Abs(Math.Cos(Rad))
            Dim Sin As Double = Math.Abs(Math.Sin(Rad))
            Dim Nova As New Bitmap(CInt(Slika.Width * Cos + Slika.Height * Sin), CInt(Slika.Width * Sin + Slika.Height * Cos))
            Using g As Graphics = Graphics.FromImage(Nova)
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                ' Moving the origin to the canvas center, rotating, and drawing the image centered
                ' on that origin turns it about its own center.
                g.TranslateTransform(Nova.Width / 2, Nova.Height / 2)
                g.RotateTransform(Kot)
                g.DrawImage(Slika, CSng(-Slika.Width / 2), CSng(-Slika.Height / 2), Slika.Width, Slika.Height)
            End Using
            .PictureBox1.Image = Nova
            ' A crop frame in progress is refreshed because the image size may have changed.
            If Okvir_Crop.Crop_v_Poteku = True Then Okvir_Crop.Posodobi_Crop()
        End With
    End Sub

    'Samodejna menjava po nastavitvah: časovnik in napis v MAIN------------------------------------
    Public Sub Nastavi_Avtomatiko()
        ' The timer and Panel2 both follow this one setting; the settings dialog calls this after
        ' saving.
        MAIN.Timer_Avtomatika.Enabled = My.Settings.Nastavitve_Change_Wallpaper_Every
        MAIN.Panel2.Visible = My.Settings.Nastavitve_Change_Wallpaper_Every
    End Sub
End Module
