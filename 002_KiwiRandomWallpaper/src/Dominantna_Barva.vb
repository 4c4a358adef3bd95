''' <summary>
''' Finds an image's dominant color by copying its pixels into one fixed 32-bit B, G, R, A byte
''' layout and counting them in buckets of 5 bits per channel. Prog also calls Preberi_Piksle
''' directly to compute an average color.
''' </summary>
Public Class Dominantna_Barva

    'Najpogostejša barva slike: vsak kanal na 32 nivojev (vrednost \ 8), vrne povprečje pravih pikslov v tem predalu
    Shared Function GetDominantColor(ByVal img As Image) As Color
        Dim w As Integer = img.Width
        Dim h As Integer = img.Height
        Dim stride As Integer
        Dim piksli As Byte() = Preberi_Piksle(img, stride)

        ' There is one slot per 15-bit key: 32 levels per channel give 32*32*32 = 32768 buckets,
        ' indexed 0 to 32767.
        Dim Stevilo(32767) As Integer
        Dim VsotaR(32767) As Long
        Dim VsotaG(32767) As Long
        Dim VsotaB(32767) As Long

        For y As Integer = 0 To h - 1
            ' Each row starts at y*stride, so padding at row ends is never read; alpha, the fourth
            ' byte, is ignored.
            Dim i As Integer = y * stride
            For x As Integer = 0 To w - 1
                Dim b As Integer = piksli(i)
                Dim gr As Integer = piksli(i + 1)
                Dim r As Integer = piksli(i + 2)
                ' Example: R=200, G=100, B=50 quantize to 25, 12, 6, giving key 25*1024 + 12*32 +
                ' 6 = 25990.
                Dim k As Integer = ((r \ 8) << 10) Or ((gr \ 8) << 5) Or (b \ 8)
                Stevilo(k) += 1
                VsotaR(k) += r
                VsotaG(k) += gr
                VsotaB(k) += b
                i += 4
            Next
        Next

        Dim Naj As Integer = 0
        For k As Integer = 1 To 32767
            ' Strict > keeps the lowest key on a tie.
            If Stevilo(k) > Stevilo(Naj) Then Naj = k
        Next

        Return Color.FromArgb(CInt(VsotaR(Naj) \ Stevilo(Naj)), CInt(VsotaG(Naj) \ Stevilo(Naj)), CInt(VsotaB(Naj) \ Stevilo(Naj)))
    End Function

    'Piksli slike kot B, G, R, A (kopija v 32bppArgb), vrstica za vrstico po stride bajtov
    Shared Function Preberi_Piksle(ByVal img As Image, ByRef stride As Integer) As Byte()
        ' Redrawing into a new 32bppArgb bitmap gives the same byte layout whatever the source
        ' format.
        Dim bmp As New Bitmap(img.Width, img.Height, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.DrawImage(img, 0, 0, img.Width, img.Height)
        End Using

        Dim podatki As BitmapData = bmp.LockBits(New Rectangle(0, 0, img.Width, img.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        stride = podatki.Stride
        Dim piksli(stride * img.Height - 1) As Byte
        Marshal.Copy(podatki.Scan0, piksli, 0, piksli.Length)
        bmp.UnlockBits(podatki)
        bmp.Dispose()
        Return piksli
    End Function

End Class
