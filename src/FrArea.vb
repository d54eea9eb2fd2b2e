' Shows a full-screen, topmost overlay on which the user sizes and moves a capture rectangle,
' areaRect, by nine grab handles. Everything painted gray matches the transparency key and is
' see-through, so only the hatched border, the handles and the recording controls show. Mouse down
' picks a handle and snapshots oldRect and dragPoint, mouse move rebuilds areaRect from that
' snapshot, and mouse up clears dragHandle to end the drag. Painting also repositions the
' recording controls and the size label, while Timer1 keeps FrmDrawRectangle on the area and polls
' the recording hotkeys. While IsRecording or IsFullScreen is set, dragging is blocked.
Imports System.Drawing.Drawing2D

Public Class FrArea
    ''' <summary>
    ''' Closing is cancelled and the form only hidden, so the same instance, with its areaRect and
    ''' moved controls, can be shown again.
    ''' </summary>
    Private Sub FrArea_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Hide()
        Me.Parent = Nothing
        e.Cancel = True
    End Sub
    Private Sub FrArea_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        Me.TransparencyKey = Color.Gray
        Me.Width = My.Computer.Screen.Bounds.Width
        Me.Height = My.Computer.Screen.Bounds.Height
        Me.Location = New Point(0, 0)
        ' A control has one parent, so adding these shared controls here takes them out of any
        ' container that held them before.
        Me.Controls.Add(BasicFunction.BtnStopRecording)
        Me.Controls.Add(BasicFunction.btnpause)
        Me.Controls.Add(BasicFunction.TimerRec)
        Me.TopMost = True

    End Sub
    Public Sub New()
        InitializeComponent()
        DoubleBuffered = True

    End Sub
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        If Not IsRecording Then
            If IsFullScreen Then
                Return
            End If
            ' The loop does not stop at the first hit, so where handles overlap the highest id
            ' wins; oldRect and dragPoint become the fixed reference for every delta in
            ' OnMouseMove.
            For i As Integer = 1 To 9
                If GetHandleRect(i).Contains(e.Location) Then
                    Me.Cursor = Cursors.Arrow
                    dragHandle = i
                    oldRect = areaRect
                    dragPoint = GetHandlePoint(i)
                End If
            Next
            ' Control.MousePosition is in screen coordinates and e.Location in client coordinates,
            ' so the resize cursor is set only when the two coincide.
            If Control.MousePosition.X = e.Location.X Then

                If Control.MousePosition.Y = e.Location.Y Then
                    Me.Cursor = GetCursor(dragHandle)
                End If
            End If
            MyBase.OnMouseDown(e)
        End If
    End Sub
    ''' <summary>
    ''' Ids follow GetHandlePoint: 1, 4 and 6 are on the top edge, 3, 5 and 8 on the bottom, 2 and 7
    ''' are the left and right middles, and 9 is the center move grip; any other id, including 0 for
    ''' no drag, gives the default cursor.
    ''' </summary>
    Private Function GetCursor(ByVal id As Integer) As Cursor
        Select Case id
            Case 1, 8
                Return Cursors.SizeNWSE
            Case 3, 6
                Return Cursors.SizeNESW
            Case 4, 5
                Return Cursors.SizeNS
            Case 2, 7
                Return Cursors.SizeWE
            Case 9
                Return Cursors.SizeAll
            Case Else
                Return Cursors.Default
        End Select
    End Function
    Protected Overrides Sub OnMouseHover(ByVal e As System.EventArgs)
        For i As Integer = 1 To 9
            If GetHandleRect(i).Contains(Control.MousePosition) Then
                Me.Cursor = GetCursor(i)
            End If
        Next
        MyBase.OnMouseHover(e)
    End Sub
    ''' <summary>
    ''' Moves the dragged handle's edges, or the whole area for the center handle, with the pointer,
    ''' keeping at least 300 x 300.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        If dragHandle > 0 AndAlso Not IsRecording AndAlso Not IsFullScreen Then
            ' Deltas are measured from the press point against oldRect, not from the previous
            ' move, so each event rebuilds the rectangle from its state at press time.
            Dim dx As Integer = e.X - dragPoint.X, dy As Integer = e.Y - dragPoint.Y
            Dim l As Integer = oldRect.Left, t As Integer = oldRect.Top, r As Integer = oldRect.Right, b As Integer = oldRect.Bottom
            If dragHandle = 9 Then
                l += dx : r += dx : t += dy : b += dy
            End If
            ' Each id set lists the handles that move one edge, clamped to stay 300 pixels from
            ' the opposite edge; with handle 8 on oldRect 100,100,500,500 and dx of -250, r
            ' becomes Max(250, 400) = 400, a width of 300. Handle 9 is in no set, so moving is
            ' never clamped.
            If {1, 2, 3}.Contains(dragHandle) Then l = Math.Min(l + dx, r - 300)
            If {6, 7, 8}.Contains(dragHandle) Then r = Math.Max(r + dx, l + 300)
            If {1, 4, 6}.Contains(dragHandle) Then t = Math.Min(t + dy, b - 300)
            If {3, 5, 8}.Contains(dragHandle) Then b = Math.Max(b + dy, t + 300)
            areaRect = Rectangle.FromLTRB(l, t, r, b)
            Refresh()
        End If
        MyBase.OnMouseMove(e)
    End Sub
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        If Not IsRecording Then
            If IsFullScreen Then
                Return
            End If
            Me.Cursor = Cursors.Arrow
            ' Zero tells OnMouseMove that no drag is in progress.
            dragHandle = 0
            MyBase.OnMouseUp(e)
        End If
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            Dim g As Graphics = e.Graphics
            ' Gray is the TransparencyKey set in Load, so this clears the whole form, including
            ' the area under the controls, to see-through.
            g.FillRectangle(Brushes.Gray, New Rectangle(0, 0, Me.Width, Me.Height))
            Dim controlsRegion As New Region(Rectangle.Empty)
            For Each ctrl As Control In Me.Controls
                controlsRegion.Union(ctrl.Bounds)
            Next
            g.FillRegion(Brushes.Gray, controlsRegion)
            ' Enforces the 300 minimum even for a rectangle that was never dragged, growing it
            ' right and down from its top-left corner.
            If areaRect.Width < 300 Then areaRect.Width = 300
            If areaRect.Height < 300 Then areaRect.Height = 300
            Dim br As New HatchBrush(HatchStyle.Percent50, Color.FromArgb(234, 224, 218), Color.FromArgb(60, 60, 60))
            Using Border As New Pen(br, 3)
                e.Graphics.DrawRectangle(Border, areaRect)
            End Using
            Dim handleRegion As New Region(Rectangle.Empty)
            Dim m As Integer = 9
            ' During recording or full-screen capture the loop stops at 8, so the center move grip
            ' is not drawn.
            If IsRecording OrElse IsFullScreen Then
                m = 8
            End If
            ' handleRegion keeps every rectangle unioned so far and is refilled at each corner,
            ' repainting earlier handles. For corners 1, 3, 6 and 8, a copy with width and height
            ' swapped, shifted by up to 8 pixels, joins the 15 by 8 bar to form an L shape.
            For i As Integer = 1 To m
                handleRegion.Union(GetHandleRect(i))
                Select Case i
                    Case 1

                        handleRegion.Union(New Rectangle(GetHandleRect(i).X, GetHandleRect(i).Y, GetHandleRect(i).Height, GetHandleRect(i).Width))
                        e.Graphics.FillRegion(br, handleRegion)
                    Case 3

                        handleRegion.Union(New Rectangle(GetHandleRect(i).X, GetHandleRect(i).Y - 8, GetHandleRect(i).Height, GetHandleRect(i).Width))
                        e.Graphics.FillRegion(br, handleRegion)
                    Case 6

                        handleRegion.Union(New Rectangle(GetHandleRect(i).X + 7, GetHandleRect(i).Y, GetHandleRect(i).Height, GetHandleRect(i).Width))
                        e.Graphics.FillRegion(br, handleRegion)
                    Case 8

                        handleRegion.Union(New Rectangle(GetHandleRect(i).X + 7, GetHandleRect(i).Y - 8, GetHandleRect(i).Height, GetHandleRect(i).Width))
                        e.Graphics.FillRegion(br, handleRegion)
                    Case 2, 4, 5, 7, 9
                        e.Graphics.FillRectangle(br, GetHandleRect(i))
                    Case Else
                End Select
            Next i
            controlsRegion.Dispose() : handleRegion.Dispose() : br.Dispose()
        Catch ex As Exception

        End Try
        ' These run after the Try, so the label and control positions still follow areaRect if
        ' drawing throws; a 400 by 300 area shows "400 x 300".
        Frmain.LblDimensions.Text = areaRect.Width & " x " & areaRect.Height

        ' The stop button, pause button and timer sit 5 pixels below the area's top edge, at 5, 35
        ' and 65 pixels from its left edge.
        TimerRec.Location = New Point(areaRect.X + 65, areaRect.Y + 5)
        BtnStopRecording.Location = New Point(areaRect.X + 5, areaRect.Y + 5)
        btnpause.Location = New Point(areaRect.X + 35, areaRect.Y + 5)
        MyBase.OnPaint(e)
    End Sub
    ''' <summary>
    ''' Any id outside 1 to 9 gives Point.Empty. Halves are Double values narrowed to Integer with
    ''' rounding to even, so a height of 301 adds 150 to Top.
    ''' </summary>
    Private Function GetHandlePoint(ByVal value As Integer) As Point
        Dim point As Point = Point.Empty

        If value = 1 Then
            point = New Point(areaRect.Left + 8, areaRect.Top - 8)
        ElseIf value = 2 Then
            point = New Point(areaRect.Left, areaRect.Top + areaRect.Height / 2)
        ElseIf value = 3 Then
            point = New Point(areaRect.Left + 8, areaRect.Bottom)
        ElseIf value = 4 Then
            point = New Point(areaRect.Left + areaRect.Width / 2, areaRect.Top - 8)
        ElseIf value = 5 Then
            point = New Point(areaRect.Left + areaRect.Width / 2, areaRect.Bottom)
        ElseIf value = 6 Then
            point = New Point(areaRect.Right + 8, areaRect.Top - 8)
        ElseIf value = 7 Then
            point = New Point(areaRect.Right + 16, areaRect.Top + areaRect.Height / 2)
        ElseIf value = 8 Then
            point = New Point(areaRect.Right + 8, areaRect.Bottom)
        ElseIf value = 9 Then
            point = New Point(areaRect.Left + areaRect.Width / 2, areaRect.Top + areaRect.Height / 2)
        End If
        Return point
    End Function
    Private Function GetHandleRect(ByVal value As Integer) As Rectangle
        Dim point As Point = GetHandlePoint(value)

        ' Every anchor first moves 15 pixels left, and the left-middle handle then moves back 8.
        ' Corner, top and bottom handles are 15 by 8, side handles 8 by 15, the center 15 square;
        ' other ids fall through and return an empty Rectangle.
        point.Offset(-15, 0)

        Select Case value
            Case 1, 8, 5, 4, 3, 6
                Return New Rectangle(point, New Size(15, 8))

            Case 2
                point.Offset(8, 0)

                Return New Rectangle(point, New Size(8, 15))

            Case 7
                Return New Rectangle(point, New Size(8, 15))

            Case 9
                Return New Rectangle(point, New Size(15, 15))

        End Select
    End Function
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Each tick moves and resizes FrmDrawRectangle onto areaRect, keeping BasicButton1 at its
        ' top-right corner.
        With FrmDrawRectangle
            If IsRecording Then .TopMost = True
            .Size = areaRect.Size
            .BasicButton1.Location = New Point((areaRect.Width - .BasicButton1.Width), 0)
            .Location = areaRect.Location
        End With
        If ActiveHotkeys_ = True Then
            ' Any nonzero GetAsyncKeyState result counts as pressed; Ctrl+S starts, Ctrl+P pauses
            ' and Ctrl+E ends recording, and the 200 ms sleep spaces out repeated triggers while
            ' the keys stay held.
            If GetAsyncKeyState(Keys.ControlKey) Then
                If GetAsyncKeyState(Keys.S) Then Call StartRecording() : Call System.Threading.Thread.Sleep(200)
            End If
            If GetAsyncKeyState(Keys.ControlKey) Then
                If GetAsyncKeyState(Keys.P) Then Call PauseRecording() : Call System.Threading.Thread.Sleep(200)
            End If
            If GetAsyncKeyState(Keys.ControlKey) Then
                If GetAsyncKeyState(Keys.E) Then Call EndRecording() : Call System.Threading.Thread.Sleep(200)
            End If
        End If
        If ShowTimer_ = True Then
            TimerRec.Visible = True
        Else
            TimerRec.Visible = False
        End If
    End Sub
End Class
