Public Class Okvir_Main
    Inherits Control

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim g As Graphics = e.Graphics

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        g.Clear(Me.BackColor)

        'define a rounded rectangle like a Path object
        Dim r As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()

        Dim d As Single = 15

        r.AddLine(d, 0, Me.Width - d * 2, 0)
        r.AddArc(Me.Width - d * 2, 0, d * 2, d * 2, 270, 90)
        r.AddLine(Me.Width, d, Me.Width, Me.Height - d * 2)
        r.AddArc(Me.Width - d * 2, Me.Height - d * 2, d * 2, d * 2, 0, 90)
        r.AddLine(Me.Width - d * 2, Me.Height, d, Me.Height)
        r.AddArc(0, Me.Height - d * 2, d * 2, d * 2, 90, 90)
        r.AddLine(0, Me.Height - d * 2, 0, d)
        r.AddArc(0, 0, d * 2, d * 2, 180, 90)
        r.CloseFigure()

        g.SetClip(r) 'Get graphics to use this shape as the clipping region
        Dim gradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle,
                                                                              Color.LightGreen,
                                                                              Color.DarkGreen,
                                                                              30)
        g.FillPath(gradientBrush, r) 'Actually draw the gradient. It will be cliped to the path.
        g.ResetClip() 'Remove clipping before we draw any text.

        Region = New Region(r) 'Make this shape our control's region.

        gradientBrush.Dispose()
        r.Dispose()
    End Sub

End Class
