' Frames a chosen control with an overlay that lets the user resize or move it with the mouse.
' Assigning Pick_control raises Control_Picked, and its handler lays the overlay over the control
' inside the control's parent. Later size and location changes of the overlay are copied back to
' that control. update_region trims the overlay to a thin frame plus a centre square, and OnPaint
' draws the dashed border and gray handles. MouseMove rebuilds the handles, picks a cursor from
' them and applies the drag that cursor stands for.
Imports System.Drawing.Drawing2D
Public Class Control_resizable


    Dim c As Control
    ''' <summary>
    ''' Setting this always raises Control_Picked, even for the same control, and the handler reads
    ''' the value and its Parent. The value must therefore be a control that already sits in a
    ''' container.
    ''' </summary>
    Public Property Pick_control() As Control
        Get
            Return c
        End Get
        Set(ByVal value As Control)
            c = value
            RaiseEvent Control_Picked(value)
        End Set
    End Property
    Public Event Control_Picked(ByVal c As Control)
    ''' <summary>
    ''' The region uses the path's default alternate fill, so the inner rectangle cancels the outer
    ''' one and leaves a 6-pixel frame. The centre square lies inside that hole and is filled again,
    ''' and only these parts take mouse input. For a 100 x 50 overlay, the hole runs from (6,6) to
    ''' (94,44) and the square starts at (46,21).
    ''' </summary>
    Public Sub update_region()
        If Not IsNothing(g_border) Then g_border.Dispose()
        g_border = New System.Drawing.Drawing2D.GraphicsPath
        g_border.AddRectangle(New Rectangle(0, 0, Me.Width, Me.Height))
        g_border.AddRectangle(New Rectangle(6, 6, Me.Width - 12, Me.Height - 12))
        g_border.AddRectangle(New Rectangle((Me.Width / 2) - 4, (Me.Height / 2) - 4, 10, 10))
        g_border.ClearMarkers()
        Dim old_region As Region = Me.Region
        Me.Region = New Region(g_border)
        If Not IsNothing(old_region) Then old_region.Dispose()
        Me.BackColor = Color.Transparent
        Me.Refresh()
    End Sub
    Dim ms_down As Boolean
    ''' <summary>
    ''' The handle paths start empty and are rebuilt on each MouseMove, so no handle is hit or
    ''' painted until the pointer has moved once.
    ''' </summary>
    Dim right_pth As New GraphicsPath
    Dim height_pth As New GraphicsPath
    Dim top_pth As New GraphicsPath
    Dim left_pth As New GraphicsPath
    Dim both_pth As New GraphicsPath
    Dim move_pth As New GraphicsPath

    Dim g_border As GraphicsPath
    Dim pn As New Pen(Brushes.Transparent, 0.5)
    Dim border_pen As New Pen(Brushes.Gray, 0.1)
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        ' g_border stays Nothing until update_region first runs, so nothing is drawn before then.
        If Not IsNothing(g_border) Then
            e.Graphics.DrawPath(pn, g_border)
            e.Graphics.DrawRectangle(border_pen, 1, 1, g_border.GetBounds.Width - 5, g_border.GetBounds.Height - 5)

            e.Graphics.FillPath(Brushes.Gray, right_pth)
            e.Graphics.FillPath(Brushes.Gray, height_pth)
            e.Graphics.DrawPath(border_pen, right_pth)
            e.Graphics.DrawPath(border_pen, height_pth)

            e.Graphics.FillPath(Brushes.Gray, move_pth)
            e.Graphics.DrawPath(border_pen, move_pth)

            e.Graphics.FillPath(Brushes.Gray, both_pth)
            e.Graphics.DrawPath(border_pen, both_pth)

        End If

    End Sub
   
    Private Sub Control_resizable_Control_Picked(ByVal c As System.Windows.Forms.Control) Handles Me.Control_Picked
        pn.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        pn.Brush = Brushes.Transparent
        pn.Width = 6
        pn.Alignment = System.Drawing.Drawing2D.PenAlignment.Center

        border_pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        border_pen.Brush = Brushes.Black
        border_pen.Width = 0.1
        border_pen.Alignment = System.Drawing.Drawing2D.PenAlignment.Inset

        Me.SetBounds(c.Location.X, c.Location.Y, c.Width, c.Height)

        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        c.Parent.Controls.Add(Me)
        Me.BringToFront()
        c.Refresh()
        Me.Refresh()
    End Sub
    Private Sub Control_resizable_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        ms_down = True
    End Sub
    Private Sub Control_resizable_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove


        Me.Refresh()
        Me.Parent.Refresh()
        update_region()

        ' Hit-testing runs before the paths below are rebuilt, so it uses the handle positions
        ' from the previous move.
        get_cursor(e.Location)
        right_pth = New GraphicsPath
        right_pth.AddRectangle(New Rectangle(Me.Width - 10, (Me.Height / 2) - 5, 10, 10))

        height_pth = New GraphicsPath
        height_pth.AddRectangle(New Rectangle((Me.Width / 2) - 5, Me.Height - 8, 10, 10))

        both_pth = New GraphicsPath
        both_pth.AddRectangle(New Rectangle(Me.Width - 10, Me.Height - 10, 20, 20))

        move_pth = New GraphicsPath
        move_pth.AddRectangle(New Rectangle((Me.Width / 2) - 5, (Me.Height / 2) - 5, 10, 10))


        ' A resize moves the dragged edge to the pointer position in overlay coordinates.
        ' SizeChanged then copies the new size to the picked control.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Select Case Me.Cursor
                Case Cursors.SizeWE
                    Me.Width = e.X
                    Me.Refresh()
                Case Cursors.SizeNS
                    Me.Height = e.Y
                    Me.Refresh()
                Case Cursors.SizeNWSE
                    Me.Height = e.Y
                    Me.Width = e.X
                    Me.Refresh()

                ' Capture is released, and message 161 (WM_NCLBUTTONDOWN) with hit-test 2
                ' (HTCAPTION) goes to WndProc. Windows then drags the overlay as if by a title
                ' bar, and LocationChanged moves the picked control along with it.
                Case Cursors.SizeAll
                    sender.capture = False
                    WndProc(Message.Create(sender.handle, 161, 2, 2))
            End Select

        End If
        update_region()
        Me.Refresh()
        Me.Parent.Refresh()

    End Sub
    Function get_cursor(ByVal loc As Point) As Cursor
        ' Checks run right, bottom, centre, then corner, and the first match wins. If nothing
        ' matches, the cursor keeps its last value.
        If right_pth.GetBounds.Contains(loc.X, loc.Y) Then
            Me.Cursor = Cursors.SizeWE
        ElseIf height_pth.GetBounds.Contains(loc.X, loc.Y) Then
            Me.Cursor = Cursors.SizeNS
        ElseIf move_pth.GetBounds.Contains(loc.X, loc.Y) Then
            Me.Cursor = Cursors.SizeAll
        ElseIf both_pth.GetBounds.Contains(loc.X, loc.Y) Then
            Me.Cursor = Cursors.SizeNWSE
        End If
    End Function

    ''' <summary>
    ''' The final size is copied once more and the cursor is reset to Default, so the next move
    ''' starts with no drag mode.
    ''' </summary>
    Private Sub Control_resizable_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ms_down = False
        If Not IsNothing(c) Then
            c.Size = Me.Size
            Me.BringToFront()
        End If
        Me.Cursor = Cursors.Default
        Me.BackColor = Color.Transparent
        update_region()
        Me.Cursor = Cursors.Default
        ms_down = False


    End Sub
    Private Sub Control_resizable_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        If Not IsNothing(c) Then
            c.Size = Me.Size

        End If

    End Sub
    Private Sub Control_resizable_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        If Not IsNothing(c) Then
            c.Location = Me.Location
        End If
    End Sub
End Class
