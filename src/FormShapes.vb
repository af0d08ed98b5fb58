Imports System.Drawing.Drawing2D

''' <summary>
''' Chooser of the shape kind for Draw > Rectangle, shapes. The kind goes into column 3 of the
''' "outline" item: 0 rectangle, 1 ellipse, 2 rounded rectangle, 3 arrow, 4 rectangle turned by
''' column 2, 5 to 8 text bubbles (Flip cycles them; FormAdjustment moves their pointer, points 2
''' to 4 for 5 and 6, points 6 to 8 for 7 and 8).
''' </summary>
Public Class FormShapes

    ''' <summary>
    ''' The kind picked last; the form closes with OK when a kind is clicked.
    ''' </summary>
    Public shape As Integer = 0

    Private Sub ButtonShape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRectangle.Click, ButtonEllipse.Click, ButtonRounded.Click, ButtonArrow.Click, ButtonRotatable.Click, ButtonBubble.Click
        shape = CInt(CType(sender, Button).Tag)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Each button shows its shape, drawn by makeshape as on the map.
    ''' </summary>
    Private Sub ButtonShape_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonRectangle.Paint, ButtonEllipse.Paint, ButtonRounded.Paint, ButtonArrow.Paint, ButtonRotatable.Paint, ButtonBubble.Paint
        Dim b As Button = CType(sender, Button)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        Dim p As GraphicsPath = makeshape(CInt(b.Tag), New RectangleF(10, 10, b.Width - 20, b.Height - 20), 8)
        e.Graphics.DrawPath(New Pen(Color.Black, 2), p)
        p.Dispose()
    End Sub

    Private Sub FormShapes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BackColor = wincolor
    End Sub

    ''' <summary>
    ''' The path of shape kind in rct (page pixels). corner is the box of the rounded corners, as
    ''' FormResize.movemarkups makes it (20 pixels per 100 dpi).
    ''' </summary>
    Public Function makeshape(ByVal kind As Integer, ByVal rct As RectangleF, ByVal corner As Integer) As GraphicsPath
        Dim p As New GraphicsPath
        Dim l As Single = rct.X
        Dim t As Single = rct.Y
        Dim r As Single = rct.X + rct.Width
        Dim b As Single = rct.Y + rct.Height
        Dim w As Single = rct.Width
        ' A bubble's pointer takes the top or bottom quarter of the box.
        Dim yt As Single = t + rct.Height / 4
        Dim yb As Single = b - rct.Height / 4
        Select Case kind
            Case 1
                p.AddEllipse(rct)
            Case 2
                p.AddArc(New RectangleF(l, t, corner, corner), 180, 90)
                p.AddArc(New RectangleF(r - corner, t, corner, corner), 270, 90)
                p.AddArc(New RectangleF(r - corner, b - corner, corner, corner), 0, 90)
                p.AddArc(New RectangleF(l, b - corner, corner, corner), 90, 90)
                p.CloseFigure()
            Case 3
                ' Shaft over the middle half of the height, head over the last 40% of the width.
                Dim hx As Single = l + w * 0.6
                Dim ym As Single = t + rct.Height / 2
                p.AddLines(New PointF() {New PointF(l, t + rct.Height / 4), New PointF(hx, t + rct.Height / 4), New PointF(hx, t),
                                         New PointF(r, ym), New PointF(hx, b), New PointF(hx, b - rct.Height / 4), New PointF(l, b - rct.Height / 4)})
                p.CloseFigure()
            Case 5
                ' Pointer up on the left: base 2, tip 3, base 4.
                p.AddLines(New PointF() {New PointF(l, yt), New PointF(l + w * 0.1, yt), New PointF(l + w * 0.2, yt), New PointF(l + w * 0.1, t),
                                         New PointF(l + w * 0.35, yt), New PointF(r, yt), New PointF(r, b), New PointF(l, b)})
                p.CloseFigure()
            Case 6
                ' Pointer up on the right.
                p.AddLines(New PointF() {New PointF(l, yt), New PointF(l + w * 0.5, yt), New PointF(l + w * 0.65, yt), New PointF(l + w * 0.9, t),
                                         New PointF(l + w * 0.8, yt), New PointF(r, yt), New PointF(r, b), New PointF(l, b)})
                p.CloseFigure()
            Case 7
                ' Pointer down on the right: base 6, tip 7, base 8.
                p.AddLines(New PointF() {New PointF(l, t), New PointF(l + w * 0.5, t), New PointF(r, t), New PointF(r, t + (yb - t) / 2),
                                         New PointF(r, yb), New PointF(l + w * 0.9, yb), New PointF(l + w * 0.8, yb), New PointF(l + w * 0.9, b),
                                         New PointF(l + w * 0.65, yb), New PointF(l, yb)})
                p.CloseFigure()
            Case 8
                ' Pointer down on the left.
                p.AddLines(New PointF() {New PointF(l, t), New PointF(l + w * 0.5, t), New PointF(r, t), New PointF(r, t + (yb - t) / 2),
                                         New PointF(r, yb), New PointF(l + w * 0.5, yb), New PointF(l + w * 0.35, yb), New PointF(l + w * 0.1, b),
                                         New PointF(l + w * 0.2, yb), New PointF(l, yb)})
                p.CloseFigure()
            Case Else
                p.AddRectangle(rct)
        End Select
        Return p
    End Function

End Class
