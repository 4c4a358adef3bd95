''' <summary>
''' Extends the window frame's DWM glass into a form's client area by the four bar sizes and paints
''' those bars black, so the glass shows through them. It also lets the user drag the form by its
''' top bar. ShowEffect copies the bar sizes into the margins once, so the properties must be set
''' before calling it; painting and hit tests read them again each time. The form and the drag start
''' positions are instance state shared by the mouse handlers.
''' </summary>
Public Class rtaGlassEffect

    ''' <summary>
    ''' Four Integers in left, right, top, bottom order; sequential layout keeps that order when the
    ''' structure is marshalled to dwmapi.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure MARGINS
        Public cxLeftWidth As Integer
        Public cxRightWidth As Integer
        Public cyTopHeight As Integer
        Public cyBottomHeight As Integer
    End Structure

    ''' <summary>
    ''' Both functions return an HRESULT, where 0 means success.
    ''' </summary>
    Private Declare Function DwmIsCompositionEnabled Lib "dwmapi" (ByRef pfEnabled As Boolean) As Integer
    Private Declare Function DwmExtendFrameIntoClientArea Lib "dwmapi" (ByVal hWnd As IntPtr, ByRef pMarInset As MARGINS) As Integer

    Public Property UseHandCursorOnTitle As Boolean = False
    Public Property TopBarSize As Integer = 0
    Public Property LeftBarSize As Integer = 0
    Public Property RightBarSize As Integer = 0
    Public Property BottomBarSize As Integer = 0

    Private Forma As Form
    Private Vlecem As Boolean = False
    Private Miska_Zacetek As Point
    Private Forma_Zacetek As Point

    'Ali je steklo (Aero) vklopljeno; False, ko klic ne uspe (ni dwmapi)
    Public Shared ReadOnly Property GlassEnabled As Boolean
        Get
            ' Where dwmapi.dll or the function is missing, the call throws, which is caught here
            ' and reported as no glass.
            Try
                Dim Vklopljeno As Boolean = False
                If DwmIsCompositionEnabled(Vklopljeno) <> 0 Then Return False
                Return Vklopljeno
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    'Razširi steklo v formo za robove, jih pobarva črno, label in picture pokažeta steklo, vlečenje po zgornjem robu premika formo
    Public Sub ShowEffect(ByVal form As Form, ByVal label As Label, ByVal picture As PictureBox)
        Forma = form

        Dim m As New MARGINS
        m.cxLeftWidth = LeftBarSize
        m.cxRightWidth = RightBarSize
        m.cyTopHeight = TopBarSize
        m.cyBottomHeight = BottomBarSize
        Try
            ' If the call throws, ShowEffect returns before any colors or handlers are changed,
            ' leaving the form as it was.
            DwmExtendFrameIntoClientArea(form.Handle, m)
        Catch ex As Exception
            Exit Sub
        End Try

        ' In the glass area, black client pixels let the glass show, so the label and the picture
        ' box become see-through too.
        label.BackColor = Color.Black
        picture.BackColor = Color.Black

        AddHandler form.Paint, AddressOf Forma_Paint
        ' The same handlers go on all three controls because mouse events reach the control under
        ' the pointer. All positions come from Control.MousePosition in screen coordinates, so it
        ' does not matter which control raised the event.
        For Each c As Control In New Control() {form, label, picture}
            AddHandler c.MouseDown, AddressOf Miska_Down
            AddHandler c.MouseMove, AddressOf Miska_Move
            AddHandler c.MouseUp, AddressOf Miska_Up
        Next
        form.Invalidate()
    End Sub

    Private Sub Forma_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim w As Integer = Forma.ClientSize.Width
        Dim h As Integer = Forma.ClientSize.Height
        ' The bars are repainted on every Paint event from the current client size; a zero size
        ' draws nothing for that side.
        e.Graphics.FillRectangle(Brushes.Black, 0, 0, w, TopBarSize)
        e.Graphics.FillRectangle(Brushes.Black, 0, 0, LeftBarSize, h)
        e.Graphics.FillRectangle(Brushes.Black, w - RightBarSize, 0, RightBarSize, h)
        e.Graphics.FillRectangle(Brushes.Black, 0, h - BottomBarSize, w, BottomBarSize)
    End Sub

    Private Function Na_Zgornjem_Robu() As Boolean
        ' The screen cursor is converted to form client coordinates, so the test works whichever
        ' control got the event.
        Return Forma.PointToClient(Control.MousePosition).Y < TopBarSize
    End Function

    Private Sub Miska_Down(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Pressing records the cursor and the form location; later moves offset the form by the
        ' cursor's travel.
        If e.Button = MouseButtons.Left And Na_Zgornjem_Robu() Then
            Vlecem = True
            Miska_Zacetek = Control.MousePosition
            Forma_Zacetek = Forma.Location
        End If
    End Sub

    Private Sub Miska_Move(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Vlecem Then
            ' Example: a press at (500,300) with the form at (100,100), followed by a cursor move
            ' to (520,310), puts the form at (120,110).
            Forma.Location = New Point(Forma_Zacetek.X + Control.MousePosition.X - Miska_Zacetek.X, Forma_Zacetek.Y + Control.MousePosition.Y - Miska_Zacetek.Y)
        ElseIf UseHandCursorOnTitle Then
            If Na_Zgornjem_Robu() Then
                Forma.Cursor = Cursors.Hand
            Else
                Forma.Cursor = Cursors.Default
            End If
        End If
    End Sub

    Private Sub Miska_Up(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Releasing the button on any of the three controls ends the drag.
        Vlecem = False
    End Sub

End Class
