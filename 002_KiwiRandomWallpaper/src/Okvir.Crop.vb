Partial Module Okvir_Crop
    Public bmpPicture As Bitmap
    Public iaPicture As System.Drawing.Imaging.ImageAttributes
    Public cmPicture As System.Drawing.Imaging.ColorMatrix
    Public gfxPicture As Graphics
    ''' <summary>
    ''' CropRect is in PictureBox1 client coordinates, so it is measured on the zoomed, centred
    ''' image and not in image pixels. rcLT, rcRT, rcLB and rcRB are corner handle rectangles that
    ''' AdjustResizeRects keeps on the corners of CropRect.
    ''' </summary>
    Public rctPicture, CropRect, rcLT, rcRT, rcLB, rcRB, rcOld, rcNew, rcOriginal, rcBegin As Rectangle
    Dim BrushColor As Color
    Public BrushRect As SolidBrush
    Public BrushRectSmall As System.Drawing.Drawing2D.HatchBrush
    Dim AlphaBlend As Integer
    Public nSize, nWd, nHt, nResizeRT, nResizeBL, nResizeLT, nResizeRB, nThatsIt, nCropRect As Integer
    Dim CropWidth As Integer
    Public CropAspectRatio, ImageAspectRatio As Double
    Public ZoomedRatio As Decimal
    Public ptOld, ptNew As Point
    ''' <summary>
    ''' These hold the image size as Object and are converted with CDbl wherever they are divided.
    ''' They are set in Zacni_Ustavi_Crop and Posodobi_Crop.
    ''' </summary>
    Public imageWidth As Object
    Public imageHeight As Object
    Public HeightOffset As Object
    ''' <summary>
    ''' These are the horizontal and vertical margins between PictureBox1's edges and the zoomed
    ''' image. UpdateAspectRatio computes them, and CropImage subtracts them to map CropRect back to
    ''' image pixels.
    ''' </summary>
    Public Prazen_Prostor_Sirina, Prazen_Prostor_Visina As Double
    ''' <summary>
    ''' Zacni_Ustavi_Crop toggles this flag. While it is True, UpdateAspectRatio resizes the
    ''' preview, DisplayLocation writes the size label, and FinalizePicture re-centres the frame.
    ''' </summary>
    Public Crop_v_Poteku As Boolean
    Public Forma_Zadnji_WindowsState As String
    ''' <summary>
    ''' This starts or stops crop mode, depending on Crop_v_Poteku. On start, the later
    ''' Centriraj_Crop_Okvir call recomputes the frame with the CropWidth from Naredi_Crop_Okvir and
    ''' the image size stored just before it.
    ''' </summary>
    Public Sub Zacni_Ustavi_Crop()
        With Slika_Pokazi
            If Crop_v_Poteku = False Then
                .Cursor = Cursors.AppStarting

                Spremeni_Aspect_Ratio()

                ' The starting crop width is a third of the image width in image pixels. For
                ' example, a 1920 px wide image gives 640.
                nWd = .PictureBox1.Image.Width / 3
                Naredi_Crop_Okvir()

                imageWidth = .PictureBox1.Image.Width
                imageHeight = .PictureBox1.Image.Height

                ' ImageAspectRatio is always at least 1, because it is the long side over the
                ' short side. For example, both 1920x1080 and 1080x1920 give about 1.78.
                If imageWidth > imageHeight Then
                    ImageAspectRatio = CDbl(imageWidth) / CDbl(imageHeight)
                Else
                    ImageAspectRatio = CDbl(imageHeight) / CDbl(imageWidth)
                End If

                Centriraj_Crop_Okvir()

                .CropToolStripMenuItem.Enabled = True
                .AspectRatioToolStripMenuItem.Enabled = True
                .CenterCropRectangleToolStripMenuItem.Enabled = True

                ' ToolStrip3 takes ToolStrip1's place and the PictureBox2 preview goes under it.
                ' Premakni_Thumbnaile then moves ToolStrip1 and ListView1 below the preview.
                .ToolStrip3.Left = .ToolStrip1.Left
                .ToolStrip3.Top = .ToolStrip2.Top
                .ToolStrip3.Size = .ToolStrip1.Size
                .ToolStrip3.Visible = True
                .PictureBox2.Left = .ToolStrip3.Left
                .PictureBox2.Top = .ToolStrip3.Top + .ToolStrip3.Height
                .PictureBox2.Visible = True
                Premakni_Thumbnaile()

                .StartCroppingToolStripMenuItem.Text = "Stop cropping"
                .StartCroppingToolStripMenuItem.Image = .IkonaustaviToolStripMenuItem.Image

                Crop_v_Poteku = True

                ' These calls come after Crop_v_Poteku is set, because DisplayLocation does
                ' nothing while it is False. CropImage(True) fills the preview.
                DisplayLocation()
                CropImage(True)
                .Cursor = Cursors.Default
            Else
                .CropToolStripMenuItem.Enabled = False
                .AspectRatioToolStripMenuItem.Enabled = False
                .CenterCropRectangleToolStripMenuItem.Enabled = False

                ' Stopping puts ToolStrip1 back at ToolStrip2's top and stretches ListView1 down
                ' to PictureBox1's bottom edge.
                .ToolStrip1.Top = .ToolStrip2.Top
                .ListView1.Top = .ToolStrip1.Top + .ToolStrip1.Height
                .ListView1.Height = .PictureBox1.Top + .PictureBox1.Height - .ListView1.Top
                .ToolStrip3.Visible = False
                .PictureBox2.Visible = False

                .StartCroppingToolStripMenuItem.Text = "Start cropping"
                .StartCroppingToolStripMenuItem.Image = .IkonazacniToolStripMenuItem.Image

                Crop_v_Poteku = False
            End If

            .PictureBox1.Invalidate()
        End With
    End Sub
    ''' <summary>
    ''' All four handles start as 10x10 squares at the origin and are only positioned by
    ''' AdjustResizeRects. The fill brush is white at alpha 80 of 255. rcOriginal copies CropRect
    ''' before it is centred.
    ''' </summary>
    Public Sub Naredi_Crop_Okvir()
        CropWidth = nWd
        nSize = 10
        rcLT = New Rectangle(0, 0, nSize, nSize)
        rcRT = rcLT
        rcLB = rcLT
        rcRB = rcLT
        BrushColor = Color.White
        AlphaBlend = 80
        BrushRect = New SolidBrush(Color.FromArgb(AlphaBlend, BrushColor))
        BrushRectSmall = New System.Drawing.Drawing2D.HatchBrush(Drawing2D.HatchStyle.Percent50, Color.Black, BrushColor)
        rcOriginal = CropRect
    End Sub
    ''' <summary>
    ''' This re-reads the image size and re-centres the frame after the displayed image has been
    ''' replaced.
    ''' </summary>
    Public Sub Posodobi_Crop()
        imageWidth = Slika_Pokazi.PictureBox1.Image.Width
        imageHeight = Slika_Pokazi.PictureBox1.Image.Height
        If imageWidth > imageHeight Then
            ImageAspectRatio = CDbl(imageWidth) / CDbl(imageHeight)
        Else
            ImageAspectRatio = CDbl(imageHeight) / CDbl(imageWidth)
        End If
        Centriraj_Crop_Okvir()
    End Sub
    ''' <summary>
    ''' Each handle shares one corner with CropRect. For example, CropRect (100,50,200,120) with 10
    ''' px handles puts rcRB at (290,160).
    ''' </summary>
    Public Sub AdjustResizeRects()
        rcLT.X = CropRect.Left
        rcLT.Y = CropRect.Top

        rcRT.X = CropRect.Right - rcRT.Width
        rcRT.Y = CropRect.Top

        rcLB.X = CropRect.Left
        rcLB.Y = CropRect.Bottom - rcLB.Height

        rcRB.X = CropRect.Right - rcRB.Width
        rcRB.Y = CropRect.Bottom - rcRB.Height
    End Sub
    Public Sub DrawDragRect(ByVal e As MouseEventArgs)
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            AdjustResizeRects()
            Slika_Pokazi.PictureBox1.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' CropHeight comes from the width and ratio, so 640 at 16/9 gives 360. ZoomedRatio is the
    ''' smaller fit factor. A 1920x1080 image in a 960x600 box gives 0.5 and 0.556, so 0.5 is used.
    ''' If the division throws, ZoomedRatio falls back to 1.
    ''' </summary>
    Sub UpdateAspectRatio()
        Dim CropHeight As Integer = CropWidth / CropAspectRatio

        Try
            Dim w_factor = Slika_Pokazi.PictureBox1.ClientRectangle.Width / CDbl(imageWidth)
            Dim h_factor = Slika_Pokazi.PictureBox1.ClientRectangle.Height / CDbl(imageHeight)

            If (w_factor < h_factor) Then
                ZoomedRatio = w_factor
            Else
                ZoomedRatio = h_factor
            End If
        Catch ex As Exception
            ZoomedRatio = 1
        End Try

        ' With the example above, the margins are (960-960)/2 = 0 and (600-540)/2 = 30.
        Prazen_Prostor_Sirina = CInt((Slika_Pokazi.PictureBox1.Width - (imageWidth * ZoomedRatio)) / 2)
        Prazen_Prostor_Visina = CInt((Slika_Pokazi.PictureBox1.Height - (imageHeight * ZoomedRatio)) / 2)

        ' CropRect gets the on-screen size, for example 640x360 × 0.5 = 320x180. Its position is
        ' left unchanged here.
        CropRect.Width = CropWidth * CDbl(ZoomedRatio)
        CropRect.Height = CropHeight * CDbl(ZoomedRatio)

        If Crop_v_Poteku = True Then
            With Slika_Pokazi
                Try
                    ' The preview height follows the crop ratio. A 200 px wide preview at 640:360
                    ' gives 112.5, which Integer assignment rounds to 112.
                    .PictureBox2.Height = .PictureBox2.Width / (CropWidth / CropHeight)
                    Premakni_Thumbnaile()
                Catch ex As Exception

                End Try
            End With

        End If

        nThatsIt = 1
        Slika_Pokazi.PictureBox1_MouseUp(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' FinalizePicture needs this to have run and cmPicture to be set first. With no image,
    ''' bmpPicture and iaPicture keep their earlier values.
    ''' </summary>
    Public Sub PreparePicture()
        If Slika_Pokazi.PictureBox1.Image IsNot Nothing Then
            bmpPicture = New Bitmap(Slika_Pokazi.PictureBox1.Image.Width,
                                        Slika_Pokazi.PictureBox1.Image.Height)
            iaPicture = New System.Drawing.Imaging.ImageAttributes()
        End If
    End Sub
    Public Sub FinalizePicture()
        gfxPicture = Graphics.FromImage(bmpPicture)
        iaPicture.SetColorMatrix(cmPicture)
        rctPicture = New Rectangle(0, 0, bmpPicture.Width, bmpPicture.Height)
        ' The whole current image is drawn through the colour matrix into the blank bitmap, which
        ' then becomes the displayed image.
        gfxPicture.DrawImage(Slika_Pokazi.PictureBox1.Image, rctPicture, 0, 0, bmpPicture.Width, bmpPicture.Height, GraphicsUnit.Pixel, iaPicture)
        Slika_Pokazi.PictureBox1.Image = bmpPicture
        gfxPicture.Dispose()
        If Crop_v_Poteku = True Then Posodobi_Crop()
    End Sub
    ''' <summary>
    ''' The screen rectangle is mapped to image pixels by subtracting the margins and dividing by
    ''' the zoom. For example, (160,120,320,180) with margins 0/30 at 0.5 becomes (320,180,640,360).
    ''' Any exception, such as a rectangle outside the bitmap, is swallowed silently.
    ''' </summary>
    Public Sub CropImage(Predogled As Boolean)
        Try
            Dim b As Bitmap
            Dim CroppedRemake As Bitmap
            Dim tempRect As Rectangle

            tempRect = New Rectangle
            tempRect.X = (CropRect.X - Prazen_Prostor_Sirina) / ZoomedRatio
            tempRect.Y = (CropRect.Y - Prazen_Prostor_Visina) / ZoomedRatio
            tempRect.Width = CropRect.Width / ZoomedRatio
            tempRect.Height = CropRect.Height / ZoomedRatio

            ' The crop is skipped when its width plus height exceeds the image's, or when either
            ' side rounds to 0.
            If (tempRect.Width + tempRect.Height > (Slika_Pokazi.PictureBox1.Image.Width + Slika_Pokazi.PictureBox1.Image.Height)) Then

                Exit Sub
            End If

            If tempRect.Width = 0 Or tempRect.Height = 0 Then
                Exit Sub
            End If

            b = New Bitmap(Slika_Pokazi.PictureBox1.Image)
            CroppedRemake = b.Clone(tempRect, b.PixelFormat)
            b.Dispose()

            ' A preview goes to PictureBox2, and the old preview is disposed only after it has
            ' been swapped out. Otherwise the cropped bitmap replaces the main image.
            If Predogled = True Then
                Dim Prejsnji As Image = Slika_Pokazi.PictureBox2.Image
                Slika_Pokazi.PictureBox2.Image = CroppedRemake
                If Prejsnji IsNot Nothing Then Prejsnji.Dispose()
            Else
                Slika_Pokazi.PictureBox1.Image = CroppedRemake
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The first checked menu item wins. Free assigns nothing, so the previous CropAspectRatio is
    ''' kept.
    ''' </summary>
    Sub Spremeni_Aspect_Ratio()
        With Slika_Pokazi
            If .CurrentMonitorToolStripMenuItem.Checked = True Then
                ' This uses the primary screen's working area, so a taskbar reduces the height.
                ' For example, 1920x1040 gives about 1.85.
                CropAspectRatio = Screen.PrimaryScreen.WorkingArea.Width / Screen.PrimaryScreen.WorkingArea.Height
            ElseIf .WallpaperToolStripMenuItem.Checked = True Then
                CropAspectRatio = .PictureBox1.Image.Width / .PictureBox1.Image.Height
            ElseIf .ToolStripMenuItem19.Checked = True Then
                CropAspectRatio = 16 / 9
            ElseIf .ToolStripMenuItem20.Checked = True Then
                CropAspectRatio = 8 / 5
            ElseIf .ToolStripMenuItem21.Checked = True Then
                CropAspectRatio = 4 / 3
            ElseIf .FreeToolStripMenuItem.Checked = True Then
            End If
        End With

        UpdateAspectRatio()
    End Sub
    ''' <summary>
    ''' UpdateAspectRatio runs first so the size is current before centring. For example,
    ''' (960-320)/2 puts X at 320.
    ''' </summary>
    Sub Centriraj_Crop_Okvir()
        UpdateAspectRatio()
        CropRect.X = (Slika_Pokazi.PictureBox1.ClientRectangle.Width - CropRect.Width) / 2
        CropRect.Y = (Slika_Pokazi.PictureBox1.ClientRectangle.Height - CropRect.Height) / 2
        AdjustResizeRects()
        Slika_Pokazi.PictureBox1.Refresh()
    End Sub
    Sub Premakni_Thumbnaile()
        With Slika_Pokazi
            ' ToolStrip1 sits 20 px below the preview, and ListView1 fills the space from there
            ' down to PictureBox1's bottom.
            .ToolStrip1.Top = .ToolStrip3.Top + .ToolStrip3.Height + .PictureBox2.Height + 20
            .ListView1.Visible = False
            .ListView1.Top = .ToolStrip1.Top + .ToolStrip1.Height
            .ListView1.Height = .PictureBox1.Top + .PictureBox1.Height - .ListView1.Top
            .ListView1.Visible = True
        End With
    End Sub
    Sub DisplayLocation()
        If Crop_v_Poteku Then
            Try
                With Slika_Pokazi
                    ' The label shows the crop size in image pixels. For example, 320x180 at 0.5
                    ' shows "640x360".
                    .ToolStripLabel4.Text = CInt(CropRect.Width / ZoomedRatio) & "x" & CInt(CropRect.Height / ZoomedRatio)
                End With

            Catch ex As Exception

            End Try
        End If
    End Sub
End Module
