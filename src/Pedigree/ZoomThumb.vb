' Lets the user pick which part of the pedigree to show by moving a selection rectangle over a
' thumbnail image. The rectangle's edges x1t, x2t, y1t and y2t are shared with other code. It
' moves by dragging with the left mouse button or by the four arrow buttons. Each move ends in
' ShiftZoom, which maps the rectangle from thumbnail pixels onto the range x1n..x2n, y1n..y2n,
' passes the result to PicScale and redraws. A right click hides the form.
#Region "Imports"
Imports System.Math
Imports System.Drawing
Imports System.Windows.Forms.Application
#End Region

Namespace Pedigree
Public Class ZoomThumb
    ''' <summary>
    ''' True only between a left press inside the rectangle and the release, so MouseMove and
    ''' MouseUp ignore other mouse events.
    ''' </summary>
    Private Moving As Boolean
    Private ClickX As Integer
    Private ClickY As Integer
    Private Hjump As Integer
    Private Vjump As Integer
    ''' <summary>
    ''' Copies of the rectangle edges taken at the press, so each move offsets from the starting
    ''' position rather than adding up small deltas.
    ''' </summary>
    Private x1tHold As Integer
    Private x2tHold As Integer
    Private y1tHold As Integer
    Private y2tHold As Integer
    ''' <summary>
    ''' Flags for the Shift and Ctrl keys, set per click and reset to zero before the click ends.
    ''' </summary>
    Private shft As Integer
    Private cntl As Integer

    Private Sub ZoomThumb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Moving = False
    End Sub

    Private Sub ZoomThumb_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If e.Button = MouseButtons.Right Then
            Me.Hide()
            Exit Sub
        End If
        ' Presses outside the rectangle are ignored, so a drag can only start on it.
        If e.X < x1t Or e.X > x2t Or e.Y < y1t Or e.Y > y2t Then Exit Sub 'not inside thumb
        ClickX = e.X
        ClickY = e.Y
        Cursor.Current = Cursors.Hand
        x1tHold = x1t
        x2tHold = x2t
        y1tHold = y1t
        y2tHold = y2t
        Moving = True
    End Sub
    Private Sub ZoomThumb_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If Moving = False Then Exit Sub
        ' Each edge moves by the cursor's offset from the press point. The size stays the same and
        ' the position is not clamped.
        x1t = x1tHold + e.X - ClickX
        x2t = x2tHold + e.X - ClickX
        y1t = y1tHold + e.Y - ClickY
        y2t = y2tHold + e.Y - ClickY
    End Sub
    Private Sub ZoomThumb_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If Moving = False Then Exit Sub
        Moving = False
        ShiftZoom()
        Cursor.Current = Cursors.Default
    End Sub
    Public Sub ShiftZoom()
        ' A zero right or bottom edge counts as no rectangle yet, so the method beeps and changes
        ' nothing.
        If x2t = 0 Or y2t = 0 Then
            Beep()
            Exit Sub
        End If
        ZoomThumbCreate()
        'now calc new actual coord
        x1 = x1n + (x2n - x1n) * x1t / (Me.Width - ThumbTrimX) 'bad arguments: PedGlob.x1t has to be 0 to (Me.Width - ThumbTrimX) in original non-trimmed thumb
        ' Horizontal mapping, for example: with a trimmed width of 200, x1n = 0 and x2n = 1000,
        ' x1t = 50 gives x1 = 250.
        x2 = x1n + (x2n - x1n) * x2t / (Me.Width - ThumbTrimX)
        ' The y axis is flipped because thumbnail y grows downward. For example, with a trimmed
        ' height of 100, y1n = 0, y2n = 1000, y1t = 20 and y2t = 60, the result is y1 = 400 and y2
        ' = 800.
        y1 = y1n + (y2n - y1n) * ((Me.Height - ThumbTrimY) - y2t) / ((Me.Height - ThumbTrimY))
        y2 = y1n + (y2n - y1n) * ((Me.Height - ThumbTrimY) - y1t) / ((Me.Height - ThumbTrimY))

        'zoom 
        PicScale(x1, y1, x2, y2)

        ReFreshPed()
        Pedigree.Focus()
    End Sub

    Private Sub ZoomThumb_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim DestinationArray(2) As Point       'destination parellelogram
        DestinationArray(0) = New Point(0, 0)                'upper-left
        ' The three points give a parallelogram, so the thumbnail is stretched to fill the form
        ' less 5 pixels at the right and 3 at the bottom.
        DestinationArray(1) = New Point(Me.Width - 5, 0)     'upper-right
        DestinationArray(2) = New Point(0, Me.Height - 3)    'lower-left

        e.Graphics.DrawImage(BitmapThumb, DestinationArray)
    End Sub

    Private Sub ButUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButUp.Click
        If x2t = 0 Or y2t = 0 Then
            Beep()
            Exit Sub
        End If
        If ModifierKeys And Keys.Shift Then shft = 1
        If ModifierKeys And Keys.Control Then cntl = 1
        ' With no modifier the rectangle shifts by a quarter of its height. For example, y1t = 20
        ' and y2t = 60 give a step of 10, so the rectangle becomes 10..50.
        If shft + cntl = 0 Then 'nothing pressed
            Vjump = CInt((y2t - y1t) / 4)
            If Vjump < 1 Then Vjump = 1
            y1t = y1t - Vjump
            y2t = y2t - Vjump
        End If

        ' An eighth of the height, at least 1, is used to resize. Shift grows the top edge upward
        ' and Ctrl pulls it back down. With both keys held the two changes cancel.
        Vjump = CInt((y2t - y1t) / 8)
        If Vjump < 1 Then Vjump = 1
        If shft = 1 Then
            y1t = y1t - Vjump
        End If
        If cntl = 1 Then
            y1t = y1t + Vjump
        End If
        shft = 0 : cntl = 0

        ' Keeps the height at least 1 pixel after a Ctrl shrink, and beeps when the clamp applies.
        If y2t < y1t + 1 Then
            y2t = y1t + 1
            Beep()
        End If
        ShiftZoom()
    End Sub

    Private Sub ButL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButL.Click
        If x2t = 0 Or y2t = 0 Then
            Beep()
            Exit Sub
        End If
        If ModifierKeys And Keys.Shift Then shft = 1
        If ModifierKeys And Keys.Control Then cntl = 1
        ' Same scheme as ButUp, applied to the left edge and the width.
        If shft + cntl = 0 Then 'nothing pressed
            Hjump = CInt((x2t - x1t) / 4)
            If Hjump < 1 Then Hjump = 1
            x1t = x1t - Hjump
            x2t = x2t - Hjump
        End If

        Hjump = CInt((x2t - x1t) / 8)
        If Hjump < 1 Then Hjump = 1
        If shft = 1 Then
            x1t = x1t - Hjump
        End If
        If cntl = 1 Then
            x1t = x1t + Hjump
        End If
        shft = 0 : cntl = 0

        If x2t < x1t + 1 Then
            x2t = x1t + 1
            Beep()
        End If
        ShiftZoom()
    End Sub

    Private Sub ButR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButR.Click
        If x2t = 0 Or y2t = 0 Then
            Beep()
            Exit Sub
        End If
        If ModifierKeys And Keys.Shift Then shft = 1
        If ModifierKeys And Keys.Control Then cntl = 1
        ' A plain click shifts right by a quarter of the width. Shift widens toward the right edge
        ' and Ctrl narrows it.
        If shft + cntl = 0 Then 'nothing pressed
            Hjump = CInt((x2t - x1t) / 4)
            If Hjump < 1 Then Hjump = 1
            x1t = x1t + Hjump
            x2t = x2t + Hjump
        End If

        Hjump = CInt((x2t - x1t) / 8)
        If Hjump < 1 Then Hjump = 1
        If shft = 1 Then
            x2t = x2t + Hjump
        End If
        If cntl = 1 Then
            x2t = x2t - Hjump
        End If
        shft = 0 : cntl = 0

        If x2t < x1t + 1 Then
            x2t = x1t + 1
            Beep()
        End If
        ShiftZoom()
    End Sub

    Private Sub ButDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButDown.Click
        If x2t = 0 Or y2t = 0 Then
            Beep()
            Exit Sub
        End If
        If ModifierKeys And Keys.Shift Then shft = 1
        If ModifierKeys And Keys.Control Then cntl = 1
        ' A plain click shifts down by a quarter of the height. Shift and Ctrl move only the
        ' bottom edge, so the top stays fixed.
        If shft + cntl = 0 Then 'nothing pressed
            Vjump = CInt((y2t - y1t) / 4)
            If Vjump < 1 Then Vjump = 1
            y1t = y1t + Vjump
            y2t = y2t + Vjump
        End If

        Vjump = CInt((y2t - y1t) / 8)
        If Vjump < 1 Then Vjump = 1
        If shft = 1 Then
            y2t = y2t + Vjump
        End If
        If cntl = 1 Then
            y2t = y2t - Vjump
        End If
        shft = 0 : cntl = 0

        If y2t < y1t + 1 Then
            y2t = y1t + 1
            Beep()
        End If
        ShiftZoom()
    End Sub
End Class
End Namespace
