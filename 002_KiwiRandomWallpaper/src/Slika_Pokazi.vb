' Shows one wallpaper image in PictureBox1, lets the user switch between files listed in
' ListView1, and edit the picture by flipping, rotating, applying color filters or cropping. The
' picture can then be saved to disk or passed on to Prog.Nastavi_Wallpaper. State is shared
' through MAIN, which holds the current file path, the picture folder and the undo snapshot, and
' through Okvir_Crop, which holds the crop rectangle, its four corner handles and the drag flags.
' A crop drag runs in three steps: MouseDown sets one flag for the corner or body under the
' pointer, MouseMove reshapes the rectangle for that flag, and MouseUp clears the flags, enforces
' aspect ratio and margins, and calls Okvir_Crop.CropImage. Every edit enables ToolStripButton3,
' which acts as undo, and Button1 writes the edited picture to a new JPEG only while that button
' is enabled.
Imports System.Drawing.Imaging
Public Class Slika_Pokazi

    Public Sub New()
        InitializeComponent()
        ' PictureBox1_MouseDown has no Handles clause, so this AddHandler is its only
        ' subscription. Without it, no crop drag can ever start, because MouseMove and MouseUp
        ' depend on the flags that MouseDown sets.
        AddHandler PictureBox1.MouseDown, AddressOf PictureBox1_MouseDown
    End Sub

    ''' <summary>
    ''' Prog.Naredi_Thumbnaile runs before anything is shown, and the same call rebuilds the list
    ''' after a delete. The two color items mirror one boolean setting, so exactly one of them
    ''' starts checked. The third color item keeps its designer state, and the click handlers below
    ''' change only check marks, never the setting.
    ''' </summary>
    Private Sub Slika_Pokazi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolStrip3.Visible = False
        PictureBox2.Visible = False
        Prog.Naredi_Thumbnaile()
        UseWallpapersDominantColorMenuItem.Checked = My.Settings.Nastavitve_Change_Desktop_Back_Dominant
        UseWallpapersAverageColorToolStripMenuItem.Checked = Not My.Settings.Nastavitve_Change_Desktop_Back_Dominant
    End Sub

    ''' <summary>
    ''' Okvir_Crop is reached without an instance, so its crop flag is not tied to this form.
    ''' Clearing it here keeps a later showing of the form from starting with the paint and mouse
    ''' handlers in crop mode.
    ''' </summary>
    Private Sub Slika_Pokazi_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Prog.Pocisti_Wallpaperje(False)
        Okvir_Crop.Crop_v_Poteku = False
    End Sub


#Region "Preview CROP"

    Private Sub Slika_Pokazi_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' An aspect ratio of 0 means no image ratio has been recorded yet, so there is nothing to
        ' rescale. Without this early exit, UpdateAspectRatio would run on an unset value.
        If Okvir_Crop.ImageAspectRatio = 0 Then
            Exit Sub
        End If
        Okvir_Crop.UpdateAspectRatio()
        Refresh()
    End Sub
    Private Sub Slika_Pokazi_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' WinForms raises ResizeEnd only when a user drag ends, not on maximize or restore, so a
        ' change of WindowState is caught here instead. For example, going from Normal (0) to
        ' Maximized (2) differs from the stored value and runs the resize logic once. After that,
        ' 2 is stored, so further SizeChanged events while still maximized do nothing.
        If Okvir_Crop.Forma_Zadnji_WindowsState <> CInt(Me.WindowState) Then Call Slika_Pokazi_ResizeEnd(Nothing, Nothing)
        Okvir_Crop.Forma_Zadnji_WindowsState = CInt(Me.WindowState)
    End Sub

#End Region

#Region "Tukaj je Button "

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ToolStripButton3 being enabled marks that the picture was edited. In that case the
        ' displayed image, not the file it came from, is written out, and
        ' MAIN.Slika_Zacasna_Datoteka is pointed at the new file before Prog.Nastavi_Wallpaper is
        ' called.
        If ToolStripButton3.Enabled = True Then
            If System.IO.Directory.Exists(MAIN.Mapa_za_Shranjevanje_Slik) = False Then System.IO.Directory.CreateDirectory(MAIN.Mapa_za_Shranjevanje_Slik)
            ' The name is the current tick count (100-nanosecond units), so successive saves get
            ' distinct names. The folder string is joined directly to it, so
            ' Mapa_za_Shranjevanje_Slik has to end with a path separator.
            MAIN.Slika_Zacasna_Datoteka = MAIN.Mapa_za_Shranjevanje_Slik & Date.Now.Ticks & ".jpg"
            PictureBox1.Image.Save(MAIN.Slika_Zacasna_Datoteka, Imaging.ImageFormat.Jpeg)
        End If
        Prog.Nastavi_Wallpaper(False, False)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Dispose closes the form and raises Slika_Pokazi_Disposed, which runs the wallpaper
        ' cleanup and leaves crop mode.
        GC.Collect()
        Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The whole action is delegated to Prog.Dobi_Wallpaper; this form only passes False.
        Prog.Dobi_Wallpaper(False)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Zacetna_Mapa As String = ""
        Try
            ' The last folder a save went to, kept in settings, is preferred. An empty setting (no
            ' save yet) falls back to the picture folder.
            If My.Settings.Shrani_Sliko_Pot = "" Then
                Zacetna_Mapa = MAIN.Mapa_za_Shranjevanje_Slik
            Else
                Zacetna_Mapa = My.Settings.Shrani_Sliko_Pot
            End If
            SaveFileDialog1.InitialDirectory = Zacetna_Mapa
            ' A cancelled dialog or an empty file name ends the save without writing anything (the
            ' dialog keeps the last name after a cancel).
            If Me.SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            If SaveFileDialog1.FileName = "" Then Exit Sub
            Dim tmpImageFormat As Drawing.Imaging.ImageFormat
            ' FilterIndex is 1-based and follows the order of the dialog's filter string: 1 gives
            ' JPEG, 2 gives BMP, 3 gives PNG. Any other index returns without saving or showing a
            ' message, so reordering the filter in the designer requires changing this mapping
            ' too.
            If Me.SaveFileDialog1.FilterIndex = 1 Then
                tmpImageFormat = ImageFormat.Jpeg
            ElseIf Me.SaveFileDialog1.FilterIndex = 2 Then
                tmpImageFormat = ImageFormat.Bmp
            ElseIf Me.SaveFileDialog1.FilterIndex = 3 Then
                tmpImageFormat = ImageFormat.Png
            Else
                Exit Sub
            End If

            PictureBox1.Image.Save(SaveFileDialog1.FileName, tmpImageFormat)
            ' The folder is stored only after a successful write, so a failed save leaves the
            ' remembered folder unchanged. Any exception from the save or from the settings lands
            ' in the Catch, which reports the chosen file name.
            My.Settings.Shrani_Sliko_Pot = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
            My.Settings.Save()
            MsgBox("Image has been saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox("Error saving the image to: " & vbNewLine & vbNewLine & SaveFileDialog1.FileName, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Try
            ' Each list item's Tag holds the full path of its image file. If no item is focused or
            ' the file can't be loaded, the exception goes to the empty Catch, and the previous
            ' picture, path and status text stay as they were.
            Dim Izbrana As String = ListView1.FocusedItem.Tag
            Dim Prejsnja As Image = PictureBox1.Image
            ' Image.FromFile keeps the file open for as long as the image is alive, so the previous
            ' picture and its undo snapshot are disposed once the new one has loaded. The path
            ' follows only a picture that loaded.
            PictureBox1.Image = Drawing.Image.FromFile(Izbrana)
            MAIN.Slika_Zacasna_Datoteka = Izbrana
            If Prejsnja IsNot Nothing Then Prejsnja.Dispose()
            If MAIN.Slika_Undo_Manipulacije IsNot Nothing Then MAIN.Slika_Undo_Manipulacije.Dispose()
            ' The snapshot is the same Image object that is displayed, not a copy. Edits must
            ' therefore assign a new bitmap to PictureBox1.Image rather than draw into the
            ' existing one, or undo would show the edited pixels. The flip handlers clone for this
            ' reason.
            MAIN.Slika_Undo_Manipulacije = PictureBox1.Image

            ToolStripStatusLabel2.Text = PictureBox1.Image.Width & "x" & PictureBox1.Image.Height
            ' The status bar shows pixel size, the ratio string built by
            ' Prog.Dobi_Razmerje_iz_Resolucije, horizontal DPI, and file size.
            ToolStripStatusLabel4.Text = Prog.Dobi_Razmerje_iz_Resolucije(PictureBox1.Image.Width, PictureBox1.Image.Height)
            ToolStripStatusLabel5.Text = PictureBox1.Image.HorizontalResolution & " dpi"
            Dim fInfo As New System.IO.FileInfo(MAIN.Slika_Zacasna_Datoteka)
            ' The size is read from disk, not from the decoded image. For example, 524288 bytes /
            ' 1024 = 512 and prints as "512 kB"; FormatNumber with 0 decimals rounds fractional
            ' kilobytes.
            ToolStripStatusLabel3.Text = FormatNumber(fInfo.Length / 1024, 0) & " kB"
            ToolStripStatusLabel1.Text = ""
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim tmp_Process As New Process
        tmp_Process.StartInfo.FileName = "explorer.exe"
        ' The folder is created first so that Explorer is always handed an existing path.
        If System.IO.Directory.Exists(MAIN.Mapa_za_Shranjevanje_Slik) = False Then System.IO.Directory.CreateDirectory(MAIN.Mapa_za_Shranjevanje_Slik)
        tmp_Process.StartInfo.Arguments = MAIN.Mapa_za_Shranjevanje_Slik
        tmp_Process.Start()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim tmp_Result As DialogResult = MessageBox.Show("Do you want to delete all the wallpapers except the selected one and the currently set wallpaper?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If tmp_Result = Windows.Forms.DialogResult.Yes Then
            ' Prog.Pocisti_Wallpaperje is called with True here, while form disposal calls it with
            ' False. The thumbnails are rebuilt afterwards so the list matches the files that
            ' remain.
            Prog.Pocisti_Wallpaperje(True)
            Prog.Naredi_Thumbnaile()
        End If
    End Sub

    Private Sub FlipHorizontallyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlipHorizontallyToolStripMenuItem.Click
        ' Clone leaves the undo snapshot untouched. Clone returns Object, and the assignment to
        ' Bitmap relies on implicit conversion. RotateNoneFlipX mirrors left to right.
        Dim pic As Bitmap = PictureBox1.Image.Clone()
        pic.RotateFlip(RotateFlipType.RotateNoneFlipX)
        PictureBox1.Image = pic
        ToolStripButton3.Enabled = True
        ' A running crop is re-evaluated against the new picture.
        If Okvir_Crop.Crop_v_Poteku = True Then Okvir_Crop.Posodobi_Crop()
    End Sub
    Private Sub FlipVerticallyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlipVerticallyToolStripMenuItem.Click
        Dim pic As Bitmap = PictureBox1.Image.Clone()
        ' Rotate180FlipX means rotate 180 degrees, then mirror left to right. The combined result
        ' is an upside-down flip, the same as RotateNoneFlipY.
        pic.RotateFlip(RotateFlipType.Rotate180FlipX)
        PictureBox1.Image = pic
        ToolStripButton3.Enabled = True
        If Okvir_Crop.Crop_v_Poteku = True Then Okvir_Crop.Posodobi_Crop()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Within this file the snapshot is assigned only when a picture is chosen from the list,
        ' so undo returns to that state and drops every edit made since.
        PictureBox1.Image = MAIN.Slika_Undo_Manipulacije
        PictureBox1.Refresh()
        If Okvir_Crop.Crop_v_Poteku = True Then Okvir_Crop.Posodobi_Crop()
    End Sub

    Private Sub UseWallpapersDominantColorMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseWallpapersDominantColorMenuItem.Click
        ' The three color items act as a radio group: each click checks its own item and clears
        ' the other two.
        UseWallpapersDominantColorMenuItem.Checked = True
        UseWallpapersAverageColorToolStripMenuItem.Checked = False
        UseCurrentDesktopColorToolStripMenuItem.Checked = False
    End Sub


    Private Sub UseWallpapersAverageColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseWallpapersAverageColorToolStripMenuItem.Click
        UseWallpapersAverageColorToolStripMenuItem.Checked = True
        UseWallpapersDominantColorMenuItem.Checked = False
        UseCurrentDesktopColorToolStripMenuItem.Checked = False
    End Sub

    Private Sub UseCurrentDesktopColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseCurrentDesktopColorToolStripMenuItem.Click
        UseCurrentDesktopColorToolStripMenuItem.Checked = True
        UseWallpapersAverageColorToolStripMenuItem.Checked = False
        UseWallpapersDominantColorMenuItem.Checked = False
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        ' Each rotation item passes a fixed signed angle to Prog.Slika_Rotiraj, and the positive
        ' set (0.5, 1, 5, 10, 20, 45, 90, 180) has a negative twin below. Every one enables undo.
        Prog.Slika_Rotiraj(0.5)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        Prog.Slika_Rotiraj(1)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Prog.Slika_Rotiraj(5)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Prog.Slika_Rotiraj(10)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Prog.Slika_Rotiraj(20)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Prog.Slika_Rotiraj(45)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Prog.Slika_Rotiraj(90)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        Prog.Slika_Rotiraj(180)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' These are the negative counterparts of the angles above, from -0.5 to -180.
        Prog.Slika_Rotiraj(-0.5)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Prog.Slika_Rotiraj(-1)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        Prog.Slika_Rotiraj(-5)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        Prog.Slika_Rotiraj(-10)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        Prog.Slika_Rotiraj(-20)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        Prog.Slika_Rotiraj(-45)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        Prog.Slika_Rotiraj(-90)
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        Prog.Slika_Rotiraj(-180)
        ToolStripButton3.Enabled = True
    End Sub

    ''' <summary>
    ''' One handler serves all six aspect-ratio items.
    ''' </summary>
    Private Sub CurrentMonitorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentMonitorToolStripMenuItem.Click, WallpaperToolStripMenuItem.Click, ToolStripMenuItem19.Click, ToolStripMenuItem20.Click, ToolStripMenuItem21.Click, FreeToolStripMenuItem.Click
        ' All six are cleared, then the clicked one is checked, so only one stays selected. sender
        ' is Object, so sender.checked is resolved by late binding at run time.
        ' Spremeni_Aspect_Ratio is called only after the checks are settled, and MouseUp looks at
        ' FreeToolStripMenuItem to decide whether the ratio is enforced.
        CurrentMonitorToolStripMenuItem.Checked = False
        WallpaperToolStripMenuItem.Checked = False
        ToolStripMenuItem19.Checked = False
        ToolStripMenuItem20.Checked = False
        ToolStripMenuItem21.Checked = False
        FreeToolStripMenuItem.Checked = False
        sender.checked = True
        Okvir_Crop.Spremeni_Aspect_Ratio()
    End Sub

    Private Sub CenterCropRectangleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CenterCropRectangleToolStripMenuItem.Click
        ' The box is re-centred by Okvir_Crop.
        Okvir_Crop.Centriraj_Crop_Okvir()
    End Sub


    Private Sub StartCroppingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartCroppingToolStripMenuItem.Click
        ' The same call follows CropImage(False) in the Crop item.
        Okvir_Crop.Zacni_Ustavi_Crop()
    End Sub


#End Region

#Region "CROP WALL PREVIEW"

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A drag starts only while cropping: on a corner handle it resizes the box, inside it moves it.
        If Okvir_Crop.Crop_v_Poteku = False Or e.Button <> System.Windows.Forms.MouseButtons.Left Then Exit Sub
        Dim MousePoint As New Point(e.X, e.Y)
        ' The corner handles are tested before the body. A click on a handle that overlaps the box
        ' therefore resizes it instead of moving it, and a click outside all five areas sets no
        ' flag.
        If Okvir_Crop.rcLT.Contains(MousePoint) = True Then
            Okvir_Crop.nResizeLT = 1
        ElseIf Okvir_Crop.rcRT.Contains(MousePoint) = True Then
            Okvir_Crop.nResizeRT = 1
        ElseIf Okvir_Crop.rcLB.Contains(MousePoint) = True Then
            Okvir_Crop.nResizeBL = 1
        ElseIf Okvir_Crop.rcRB.Contains(MousePoint) = True Then
            Okvir_Crop.nResizeRB = 1
        ElseIf Okvir_Crop.CropRect.Contains(MousePoint) = True Then
            Okvir_Crop.nCropRect = 1
        End If
        ' The pointer and both rectangle copies are recorded for every left click in crop mode.
        ' rcOriginal is what MouseUp reverts to if the drag collapses the box. nThatsIt = 1 lets
        ' MouseUp run its finishing pass.
        Okvir_Crop.ptOld = MousePoint
        Okvir_Crop.rcOriginal = Okvir_Crop.CropRect
        Okvir_Crop.rcNew = Okvir_Crop.CropRect
        Okvir_Crop.nThatsIt = 1
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Dim MousePoint As New Point(e.X, e.Y)
        Dim nNewX As Integer
        Dim nNewY As Integer
        ' The cursor shape tracks the handle under the pointer even outside crop mode, because
        ' only the handle rectangles are tested here.
        If Okvir_Crop.rcLT.Contains(MousePoint) = True Then
            Cursor = System.Windows.Forms.Cursors.SizeNWSE
        ElseIf Okvir_Crop.rcRT.Contains(MousePoint) = True Then
            Cursor = System.Windows.Forms.Cursors.SizeNESW
        ElseIf Okvir_Crop.rcLB.Contains(MousePoint) = True Then
            Cursor = System.Windows.Forms.Cursors.SizeNESW
        ElseIf Okvir_Crop.rcRB.Contains(MousePoint) = True Then
            Cursor = System.Windows.Forms.Cursors.SizeNWSE
        ElseIf Okvir_Crop.CropRect.Contains(MousePoint) = True Then
            Cursor = System.Windows.Forms.Cursors.SizeAll
        Else
            Cursor = System.Windows.Forms.Cursors.Default
        End If

        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Bottom-right keeps the top-left corner fixed and sizes from the pointer. For
            ' example, with CropRect (100,50,200,100) and the pointer at (350,180), rcNew becomes
            ' (100,50,250,130).
            If Okvir_Crop.nResizeRB = 1 Then
                Okvir_Crop.rcNew.X = Okvir_Crop.CropRect.X
                Okvir_Crop.rcNew.Y = Okvir_Crop.CropRect.Y
                Okvir_Crop.rcNew.Width = MousePoint.X - Okvir_Crop.rcNew.Left
                Okvir_Crop.rcNew.Height = MousePoint.Y - Okvir_Crop.rcNew.Top
                ' Dragging past the fixed edge makes the width negative, so Right falls below X.
                ' The box is then shifted back by nWd, the width saved at the last MouseUp, and
                ' kept at X >= 0.
                If Okvir_Crop.rcNew.X > Okvir_Crop.rcNew.Right Then
                    Okvir_Crop.rcNew.Offset(-Okvir_Crop.nWd, 0)
                    If Okvir_Crop.rcNew.X < 0 Then
                        Okvir_Crop.rcNew.X = 0
                    End If
                End If
                If Okvir_Crop.rcNew.Y > Okvir_Crop.rcNew.Bottom Then
                    Okvir_Crop.rcNew.Offset(0, -Okvir_Crop.nHt)
                    If Okvir_Crop.rcNew.Y < 0 Then
                        Okvir_Crop.rcNew.Y = 0
                    End If
                End If
                Okvir_Crop.DrawDragRect(e)
                Okvir_Crop.rcOld = Okvir_Crop.rcNew
                ' CropRect follows every step, so the next move measures from the updated box.
                Okvir_Crop.CropRect = Okvir_Crop.rcNew
                Cursor = System.Windows.Forms.Cursors.SizeNWSE
            ElseIf Okvir_Crop.nResizeBL = 1 Then
                ' Bottom-left keeps the right and top edges fixed. For example, with Right = 300
                ' and the pointer at x = 120, X becomes 120 and the width 180.
                Okvir_Crop.rcNew.X = MousePoint.X
                Okvir_Crop.rcNew.Y = Okvir_Crop.CropRect.Y
                Okvir_Crop.rcNew.Width = Okvir_Crop.CropRect.Right - MousePoint.X
                Okvir_Crop.rcNew.Height = MousePoint.Y - Okvir_Crop.rcNew.Top
                If Okvir_Crop.rcNew.X > Okvir_Crop.rcNew.Right Then
                    Okvir_Crop.rcNew.Offset(Okvir_Crop.nWd, 0)
                    ' After a flip-over shift to the right, the width is cut so the box ends at
                    ' the form's client width.
                    If Okvir_Crop.rcNew.Right > Me.ClientRectangle.Width Then
                        Okvir_Crop.rcNew.Width = Me.ClientRectangle.Width - Okvir_Crop.rcNew.X
                    End If
                End If
                If Okvir_Crop.rcNew.Y > Okvir_Crop.rcNew.Bottom Then
                    Okvir_Crop.rcNew.Offset(0, -Okvir_Crop.nHt)
                    If Okvir_Crop.rcNew.Y < 0 Then
                        Okvir_Crop.rcNew.Y = 0
                    End If
                End If
                Okvir_Crop.DrawDragRect(e)
                Okvir_Crop.rcOld = Okvir_Crop.rcNew
                Okvir_Crop.CropRect = Okvir_Crop.rcNew
                Cursor = System.Windows.Forms.Cursors.SizeNESW
            ElseIf Okvir_Crop.nResizeRT = 1 Then
                ' Top-right keeps the left and bottom edges fixed. Y follows the pointer, and the
                ' height is Bottom minus the pointer's y.
                Okvir_Crop.rcNew.X = Okvir_Crop.CropRect.X
                Okvir_Crop.rcNew.Y = MousePoint.Y
                Okvir_Crop.rcNew.Width = MousePoint.X - Okvir_Crop.rcNew.Left
                Okvir_Crop.rcNew.Height = Okvir_Crop.CropRect.Bottom - MousePoint.Y
                If Okvir_Crop.rcNew.X > Okvir_Crop.rcNew.Right Then
                    Okvir_Crop.rcNew.Offset(-Okvir_Crop.nWd, 0)
                    If Okvir_Crop.rcNew.X < 0 Then
                        Okvir_Crop.rcNew.X = 0
                    End If
                End If
                If Okvir_Crop.rcNew.Y > Okvir_Crop.rcNew.Bottom Then
                    Okvir_Crop.rcNew.Offset(0, Okvir_Crop.nHt)
                    If Okvir_Crop.rcNew.Bottom > Me.ClientRectangle.Height Then
                        Okvir_Crop.rcNew.Y = Me.ClientRectangle.Height - Okvir_Crop.rcNew.Height
                    End If
                End If
                Okvir_Crop.DrawDragRect(e)
                Okvir_Crop.rcOld = Okvir_Crop.rcNew
                Okvir_Crop.CropRect = Okvir_Crop.rcNew
                Cursor = System.Windows.Forms.Cursors.SizeNESW
            ElseIf Okvir_Crop.nResizeLT = 1 Then
                ' Top-left keeps the right and bottom edges fixed, and both X and Y follow the
                ' pointer.
                Okvir_Crop.rcNew.X = MousePoint.X
                Okvir_Crop.rcNew.Y = MousePoint.Y
                Okvir_Crop.rcNew.Width = Okvir_Crop.CropRect.Right - MousePoint.X
                Okvir_Crop.rcNew.Height = Okvir_Crop.CropRect.Bottom - MousePoint.Y
                If Okvir_Crop.rcNew.X > Okvir_Crop.rcNew.Right Then
                    Okvir_Crop.rcNew.Offset(Okvir_Crop.nWd, 0)
                    If Okvir_Crop.rcNew.Right > Me.ClientRectangle.Width Then
                        Okvir_Crop.rcNew.Width = Me.ClientRectangle.Width - Okvir_Crop.rcNew.X
                    End If
                End If
                If Okvir_Crop.rcNew.Y > Okvir_Crop.rcNew.Bottom Then
                    Okvir_Crop.rcNew.Offset(0, Okvir_Crop.nHt)
                    If Okvir_Crop.rcNew.Bottom > Me.ClientRectangle.Height Then
                        Okvir_Crop.rcNew.Height = Me.ClientRectangle.Height - Okvir_Crop.rcNew.Y
                    End If
                End If
                Okvir_Crop.DrawDragRect(e)
                Okvir_Crop.rcOld = Okvir_Crop.rcNew
                Okvir_Crop.CropRect = Okvir_Crop.rcNew
                Cursor = System.Windows.Forms.Cursors.SizeNWSE
            ElseIf Okvir_Crop.nCropRect = 1 Then
                Okvir_Crop.ptNew = MousePoint
                ' A move uses the change since the previous event, not since MouseDown. For
                ' example, ptOld (10,10) and pointer (15,8) give an offset of (5,-2). ptOld is
                ' then advanced so the changes don't add up twice. No clamping happens during the
                ' drag; MouseUp handles it.
                nNewX = Okvir_Crop.ptNew.X - Okvir_Crop.ptOld.X
                nNewY = Okvir_Crop.ptNew.Y - Okvir_Crop.ptOld.Y
                Okvir_Crop.CropRect.Offset(nNewX, nNewY)
                Okvir_Crop.rcNew = Okvir_Crop.CropRect
                Okvir_Crop.DrawDragRect(e)
                Okvir_Crop.ptOld = Okvir_Crop.ptNew
            End If
            ' Whichever branch ran, the handles are realigned to the new box. Update then paints
            ' any pending invalidation immediately instead of waiting for the message loop.
            Okvir_Crop.AdjustResizeRects()
            Okvir_Crop.DisplayLocation()
            PictureBox1.Update()
        End If

        ' This raises the form's own MouseMove with picture-box coordinates.
        MyBase.OnMouseMove(e)
    End Sub

    Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseUp
        ' nThatsIt is set only by a left-button MouseDown in crop mode, so other releases skip the
        ' whole finishing pass.
        If Okvir_Crop.nThatsIt = 0 Then Exit Sub

        Okvir_Crop.nCropRect = 0
        Okvir_Crop.nResizeRB = 0
        Okvir_Crop.nResizeBL = 0
        Okvir_Crop.nResizeRT = 0
        Okvir_Crop.nResizeLT = 0

        ' A zero or negative size, left by a flip-over drag, restores the box from before the
        ' drag.
        If (Okvir_Crop.CropRect.Width <= 0) Or (Okvir_Crop.CropRect.Height <= 0) Then
            Okvir_Crop.CropRect = Okvir_Crop.rcOriginal
        End If
        If FreeToolStripMenuItem.Checked = False Then
            ' Unless Free is chosen, the longer side is kept and the other is derived. For
            ' example, with ratio 1.6, a 320x150 box becomes 320x200, and a 150x300 box becomes
            ' 480x300.
            If Okvir_Crop.CropRect.Width > Okvir_Crop.CropRect.Height Then
                Okvir_Crop.CropRect.Height = CInt(Okvir_Crop.CropRect.Width / Okvir_Crop.CropAspectRatio)
            Else
                Okvir_Crop.CropRect.Width = CInt(Okvir_Crop.CropRect.Height * Okvir_Crop.CropAspectRatio)
            End If
        End If

        ' The box is kept inside the picture area minus the Prazen_Prostor margins. It is first
        ' shifted back from the right and bottom, then from the left and top, and then shrunk if
        ' it is still too large. For example, with a width of 800 and a margin of 50: X = 600 and
        ' width 300 gives Right = 900 > 750, so X = 450. A width of 800 would push X to -50, clamp
        ' it to 50, then cut the width to 700.
        If Okvir_Crop.CropRect.Right > PictureBox1.Width - Okvir_Crop.Prazen_Prostor_Sirina Then
            Okvir_Crop.CropRect.X = PictureBox1.Width - Okvir_Crop.CropRect.Width - Okvir_Crop.Prazen_Prostor_Sirina
        End If
        If Okvir_Crop.CropRect.Bottom > PictureBox1.Height - Okvir_Crop.Prazen_Prostor_Visina Then
            Okvir_Crop.CropRect.Y = PictureBox1.Height - Okvir_Crop.CropRect.Height - Okvir_Crop.Prazen_Prostor_Visina
        End If
        If Okvir_Crop.CropRect.X < Okvir_Crop.Prazen_Prostor_Sirina Then
            Okvir_Crop.CropRect.X = Okvir_Crop.Prazen_Prostor_Sirina
        End If
        If Okvir_Crop.CropRect.Y < Okvir_Crop.Prazen_Prostor_Visina Then
            Okvir_Crop.CropRect.Y = Okvir_Crop.Prazen_Prostor_Visina
        End If
        If (Okvir_Crop.CropRect.Height + Okvir_Crop.CropRect.Y) + Okvir_Crop.Prazen_Prostor_Visina > PictureBox1.Height Then
            Okvir_Crop.CropRect.Height = PictureBox1.Height - Okvir_Crop.CropRect.Y - Okvir_Crop.Prazen_Prostor_Visina
        End If
        If (Okvir_Crop.CropRect.Width + Okvir_Crop.CropRect.X) + Okvir_Crop.Prazen_Prostor_Sirina > PictureBox1.Width Then
            Okvir_Crop.CropRect.Width = PictureBox1.Width - Okvir_Crop.CropRect.X - Okvir_Crop.Prazen_Prostor_Sirina
        End If

        Okvir_Crop.AdjustResizeRects()
        PictureBox1.Refresh()
        MyBase.OnMouseUp(e)
        ' The saved size comes from rcNew, the last drag step, rather than the clamped CropRect.
        ' MouseMove uses these for the flip-over shift on the next drag.
        Okvir_Crop.nWd = Okvir_Crop.rcNew.Width
        Okvir_Crop.nHt = Okvir_Crop.rcNew.Height
        Okvir_Crop.rcBegin = Okvir_Crop.rcNew
        ' MouseUp passes True to CropImage, while the Crop menu item passes False.
        Okvir_Crop.CropImage(True)
        Okvir_Crop.DisplayLocation()
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        ' MouseMove changes the form's cursor, so it is reset when the pointer leaves the picture.
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub


    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ' With no image, the box is filled with 50-pixel cells. Every column starts with a light
        ' cell, so each row shares one color and LightGreen and Gainsboro alternate in 50-pixel
        ' bands down the box.
        If PictureBox1.Image Is Nothing Then
            Dim isLight As Boolean = True
            Dim x As Integer = 0
            While x < PictureBox1.Width
                Dim y As Integer = 0
                Dim isLightCell As Boolean = isLight
                While y < PictureBox1.Height
                    Dim wd As Integer
                    Dim ht As Integer
                    ' Edge cells are clipped to the space left. For example, a width of 130 gives
                    ' cells 50, 50 and 30 wide. Each fill is drawn 2 pixels larger and overlaps
                    ' its neighbour.
                    If x + 50 > PictureBox1.Width Then
                        wd = PictureBox1.Width - x
                    Else
                        wd = 50
                    End If
                    If y + 50 > PictureBox1.Height Then
                        ht = PictureBox1.Height - y
                    Else
                        ht = 50
                    End If
                    Dim br As Brush
                    If isLightCell Then
                        br = Brushes.LightGreen
                    Else
                        br = Brushes.Gainsboro
                    End If
                    e.Graphics.FillRectangle(br, x, y, wd + 2, ht + 2)
                    y += 50
                    isLightCell = Not isLightCell
                End While
                x += 50
            End While
        Else
            If Okvir_Crop.Crop_v_Poteku = True Then
                ' The box and its four handles are painted first. AdjustResizeRects runs after
                ' drawing, so this paint uses the handle positions from before the call.
                e.Graphics.FillRectangle(Okvir_Crop.BrushRect, Okvir_Crop.CropRect)
                e.Graphics.FillRectangle(Okvir_Crop.BrushRectSmall, Okvir_Crop.rcLT)
                e.Graphics.FillRectangle(Okvir_Crop.BrushRectSmall, Okvir_Crop.rcRT)
                e.Graphics.FillRectangle(Okvir_Crop.BrushRectSmall, Okvir_Crop.rcLB)
                e.Graphics.FillRectangle(Okvir_Crop.BrushRectSmall, Okvir_Crop.rcRB)
                Okvir_Crop.AdjustResizeRects()
            End If
        End If
    End Sub


#End Region


    Private Sub NegativeImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NegativeImageToolStripMenuItem.Click
        Me.Cursor = Cursors.AppStarting
        ' Each color filter follows the same order: PreparePicture, then cmPicture is set, then
        ' FinalizePicture. The matrix must be in place before FinalizePicture runs.
        Okvir_Crop.PreparePicture()
        ' GDI+ multiplies the color as a row vector by this matrix. The -1 diagonal with 1 in the
        ' last row gives R' = 1 - R, so 0.2 becomes 0.8 (about 51 to 204 on a 0-255 scale). Alpha
        ' is left unchanged.
        Okvir_Crop.cmPicture = New ColorMatrix(New Single()() _
                                          {New Single() _
                                          {-1, 0, 0, 0, 0},
                                         New Single() {0, -1, 0, 0, 0},
                                         New Single() {0, 0, -1, 0, 0},
                                         New Single() {0, 0, 0, 1, 0},
                                         New Single() {1, 1, 1, 0, 1}})
        Okvir_Crop.FinalizePicture()
        Me.Cursor = Cursors.Default
        ToolStripButton3.Enabled = True
    End Sub

    Private Sub GrayscaleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrayscaleToolStripMenuItem.Click
        Me.Cursor = Cursors.AppStarting
        Okvir_Crop.PreparePicture()
        ' Every output channel gets 0.3R + 0.59G + 0.11B. Pure red becomes a gray of 0.3, about 77
        ' of 255. The weights sum to 1, so white stays white.
        Okvir_Crop.cmPicture = New ColorMatrix( _
                                        New Single()() _
                                        {New Single() {0.3, 0.3, 0.3, 0, 0}, New Single() _
                                        {0.59, 0.59, 0.59, 0, 0}, New Single() {0.11, 0.11, 0.11, 0, 0}, _
                                        New Single() {0, 0, 0, 1, 0}, New Single() {0, 0, 0, 0, 1}})
        Okvir_Crop.FinalizePicture()
        Me.Cursor = Cursors.Default
        ToolStripButton3.Enabled = True
    End Sub

    Private Sub CropToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CropToolStripMenuItem.Click
        ' The crop is taken before Zacni_Ustavi_Crop is called, the same call the Start Cropping
        ' item makes.
        Okvir_Crop.CropImage(False)
        Okvir_Crop.Zacni_Ustavi_Crop()
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub BrightnessToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrightnessToolStripMenuItem.Click, BrightnessToolStripMenuItem1.Click
        Dim delta As Double
        Me.Cursor = Cursors.AppStarting
        Okvir_Crop.PreparePicture()
        ' Both brightness items share this handler, and the sender's identity picks +0.05 or
        ' -0.05. The last matrix row adds that value to each channel, so 0.5 becomes 0.55 (about
        ' 128 to 140).
        If sender Is BrightnessToolStripMenuItem Then
            delta = 0.05
        Else
            delta = -0.05
        End If

        Okvir_Crop.cmPicture = New ColorMatrix(New Single()() _
      {New Single() {1, 0, 0, 0, 0},
       New Single() {0, 1, 0, 0, 0},
       New Single() {0, 0, 1, 0, 0},
       New Single() {0, 0, 0, 1, 0},
       New Single() {CSng(delta), CSng(delta), CSng(delta), 1, 1}})
        Okvir_Crop.FinalizePicture()
        Me.Cursor = Cursors.Default
        ToolStripButton3.Enabled = True
    End Sub
    Private Sub ContrastToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContrastToolStripMenuItem.Click, ContrastToolStripMenuItem1.Click
        Dim c As Double
        Me.Cursor = Cursors.AppStarting
        Okvir_Crop.PreparePicture()
        ' Both contrast items share this handler. The channels are scaled by 1.1 or 0.9, plus a
        ' 0.001 offset. For example, 0.6 becomes 0.6 × 1.1 + 0.001 = 0.661.
        If sender Is ContrastToolStripMenuItem Then
            c = 1.1
        Else
            c = 0.9
        End If

        Okvir_Crop.cmPicture = New ColorMatrix(New Single()() _
        {New Single() {CSng(c), 0, 0, 0, 0},
         New Single() {0, CSng(c), 0, 0, 0},
         New Single() {0, 0, CSng(c), 0, 0},
         New Single() {0, 0, 0, 1, 0},
         New Single() {0.001, 0.001, 0.001, 0, 1}})
        Okvir_Crop.FinalizePicture()
        Me.Cursor = Cursors.Default
        ToolStripButton3.Enabled = True
    End Sub


    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' The color components are bytes placed in a String array, so each is converted to text
        ' implicitly. The message reads, for example, "Red=12, Green=34, Blue=56".
        Dim Deli As String() = { _
                                "Average wallpaper color: Red=", _
                                ToolStripButton4.BackColor.R, _
                                ", Green=", _
                                ToolStripButton4.BackColor.G, _
                                ", Blue=", _
                                ToolStripButton4.BackColor.B _
                                }
        MsgBox(Deli(0) & Deli(1) & Deli(2) & Deli(3) & Deli(4) & Deli(5), MsgBoxStyle.Information)
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' The same construction as the average-color button, but reading ToolStripButton5's
        ' background color.
        Dim Deli As String() = { _
                                "Dominant wallpaper color: Red=", _
                                ToolStripButton5.BackColor.R, _
                                ", Green=", _
                                ToolStripButton5.BackColor.G, _
                                ", Blue=", _
                                ToolStripButton5.BackColor.B _
                                }
        MsgBox(Deli(0) & Deli(1) & Deli(2) & Deli(3) & Deli(4) & Deli(5), MsgBoxStyle.Information)
    End Sub
End Class
