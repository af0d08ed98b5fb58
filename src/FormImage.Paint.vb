' Draws the markup items over the picture box and rebuilds each item's region while drawing it.
' Items live in parallel 1-based arrays up to mCount. mOptions picks the kind, mPaths holds the
' geometry in image pixels, and mArray columns hold settings such as rotation (2), alpha (4), line
' width (5), fill style (6), arrow caps (7), arc bulge (13), dash (14) and alignment (16). Drawing
' goes through a 1/ratiox, 1/ratioy scale, so paths and regions stay in image units. Paint_Pen2
' and Paint_brush are shared, so settings one item leaves on them carry into the next unless
' reset. A one-shot hint and a red frame around the current item's region follow.
Imports System.IO
Imports System.IO.Compression
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Partial Public Class FormImage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each repaint of PictureBox1 and walks items 1 to mCount in order, so later items
    ''' paint over earlier ones. Only items drawn in this pass get a fresh region; an item whose
    ''' mvalidate entry is False keeps whatever region it had before.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        pathadjustmentframedrawn = False
        Try
            If mCount > 0 Then
                Dim scoords As Point = PictureBox1.PointToScreen(New Point(0, 0))
            End If
        Catch ex As Exception
        End Try
        Dim i As Integer
        ' An item that throws is left out with a beep; the other items and the red frame still
        ' draw.
        Try
            For i = 1 To mCount
                Try
                If mvalidate(i) = True Then 'in case of upgrade versions
                    ' Dash style goes back to Solid for every item. Branches that set no dash
                    ' style therefore draw solid: freehand items, and outline items with an alpha.
                    Paint_Pen2.DashStyle = Drawing2D.DashStyle.Solid
                    e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                    ' Clears any transform left by the previous item before this item applies its
                    ' own scale.
                    e.Graphics.ResetTransform()
                    ' The old region is dropped first. An item that throws before its branch
                    ' builds a new region ends this pass with no region, and so does a redact item
                    ' with mArray(i, 17) set.
                    mRegions(i) = Nothing
                    If mOptions(i) = "redact" Then
                        ' Paths are in image pixels, and dividing by ratiox and ratioy maps them
                        ' to screen pixels. With ratiox = 2, a path point at x = 400 paints at x =
                        ' 200.
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        Paint_brush.Color = mColors(i)
                        e.Graphics.FillPath(Paint_brush, mPaths(i))
                        ' Only a redact item whose mArray(i, 17) is 0 gets a region; any other
                        ' value leaves mRegions(i) as Nothing.
                        If mArray(i, 17) = 0 Then
                            mRegions(i) = New Region(mPaths(i))
                        End If
                        e.Graphics.ResetTransform()
                    ElseIf mOptions(i) = "highlight" Or mArray(i, 6) = 7 Then
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        Paint_brush.Color = Color.FromArgb(128, mColors(i))
                        Dim rect As RectangleF = mPaths(i).GetBounds
                        ' The copy covers only the path's bounding box. A width or height that
                        ' rounds to 0 makes the Bitmap constructor throw, which leaves this item
                        ' out.
                        Dim bitmap As Bitmap = New Bitmap(CInt(rect.Width), CInt(rect.Height), PixelFormat.Format32bppArgb)
                        Dim g As Graphics = Graphics.FromImage(bitmap)
                        g.Clear(Color.White)
                        ' Copies the page content under the path's bounding box from bmp into the
                        ' new bitmap at its origin, over a white background.
                        g.DrawImage(bmp, New Rectangle(0, 0, CInt(rect.Width), CInt(rect.Height)), rect, GraphicsUnit.Pixel)
                        bitmap.SetResolution(bmp.HorizontalResolution, bmp.VerticalResolution)
                        Dim selected As Boolean = False
                        Dim counter As Integer = 0
                        Dim cX As Integer
                        Dim cY As Integer
                        ' cY is the row through the middle of the bounds. With rect.Y = 100 and
                        ' Height = 40, the scan reads row y = 120 of bmp, from rect.X to 10 pixels
                        ' short of the right edge.
                        cY = CInt(rect.Y + rect.Height / 2)
                        For cX = CInt(rect.X) To CInt(rect.X + rect.Width - 10)
                            Try
                                ' A pixel outside bmp makes GetPixel throw; the catch skips that
                                ' pixel without resetting the run count.
                                Dim c As Color = bmp.GetPixel(cX, cY)
                                If c.R = 255 And c.G = 255 And c.B = 255 Then
                                    counter += 1
                                    ' Only a run of 11 or more consecutive pure-white pixels (R, G
                                    ' and B all 255) sets the flag. Any other pixel restarts the
                                    ' count.
                                    If counter > 10 Then
                                        selected = True
                                        GoTo endscan
                                    End If
                                Else
                                    counter = 0
                                End If
                            Catch ex As Exception
                            End Try
                        Next cX
endscan:
                        ' With a white run found, the path is filled with the full, opaque colour,
                        ' and black is turned into yellow. The copy, with its white made
                        ' transparent, is then laid back on top, so the non-white content under
                        ' the highlight shows over the colour.
                        If selected = True Then
                            Paint_brush.Color = mColors(i)
                            If mColors(i) = Color.Black Then
                                Paint_brush.Color = Color.Yellow
                            End If
                            e.Graphics.FillPath(Paint_brush, mPaths(i))
                            bitmap.MakeTransparent(Color.White)

                            e.Graphics.DrawImage(bitmap, New Rectangle(CInt(rect.X), CInt(rect.Y), _
                                                       CInt(rect.Width), CInt(rect.Height)), _
                                                       New Rectangle(0, 0, CInt(rect.Width), CInt(rect.Height)), GraphicsUnit.Pixel)
                        Else
                            ' Without a white run, the highlight is the colour at alpha 128, so
                            ' whatever lies under it stays visible through the fill.
                            Paint_brush.Color = Color.FromArgb(128, mColors(i))
                            e.Graphics.FillPath(Paint_brush, mPaths(i))
                        End If
                        bitmap.Dispose()
                        g.Dispose()
                        ' The region is the whole path, whichever way the highlight was painted.
                        mRegions(i) = New Region(mPaths(i))
                        e.Graphics.ResetTransform()

                    ElseIf mOptions(i) = "outline" Then
                        ' Outline items set no pen caps, so they draw with whatever caps an
                        ' earlier path, line or freehand item left on Paint_Pen2.
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        ' Kind 4 is turned by mArray(i, 2) degrees with its bounds' top-left kept, as
                        ' savemarkup draws it.
                        If mArray(i, 3) = 4 Then
                            Dim turned As New Drawing2D.GraphicsPath
                            turned.AddRectangle(mPaths(i).GetBounds)
                            Dim turn As New Drawing2D.Matrix
                            turn.Rotate(mArray(i, 2))
                            turned.Transform(turn)
                            ' Example: a 100 x 50 box at the origin turned 90 degrees has bounds
                            ' from x = -50 to 0 and y = 0 to 100, so the shift is (50, 0).
                            ' Graphics transforms are prepended, so each point is rotated, then
                            ' shifted, then scaled.
                            e.Graphics.TranslateTransform(mPaths(i).GetBounds.X - turned.GetBounds.X, mPaths(i).GetBounds.Y - turned.GetBounds.Y)
                            e.Graphics.RotateTransform(mArray(i, 2))
                        End If
                        'broad line=
                        If mArray(i, 5) > 0 Then
                            ' The width is multiplied by ratiox to undo the 1/ratiox scale, so
                            ' mArray(i, 5) = 3 strokes 3 screen pixels; 0 or less gives 4. Path,
                            ' line and freehand items use the same rule.
                            Paint_Pen2.Width = mArray(i, 5) * ratiox
                        Else
                            Paint_Pen2.Width = 4 * ratiox
                        End If
                        If mArray(i, 6) = 1 Then 'Style Fill Rectangle
                            ' A nonzero mArray(i, 4) is used as the alpha (1 to 255), and 0 means
                            ' opaque. A value above 255 makes Color.FromArgb throw, and the catch
                            ' leaves the item out with a beep.
                            If mArray(i, 4) > 0 Then
                                Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i)) 'handle transparency
                                Paint_Pen2.Width = 4 * ratiox
                            Else
                                Paint_brush.Color = mColors(i)
                            End If
                            e.Graphics.FillPath(Paint_brush, mPaths(i))
                        ElseIf mArray(i, 6) = 2 Then 'Style Fill Outline
                            ' The border is always black and 2 screen pixels wide, taking the
                            ' item's alpha when one is set.
                            Dim lcolor As Color = Color.Black
                            If mArray(i, 4) > 0 Then
                                Paint_Pen2.Color = (Color.FromArgb(mArray(i, 4), lcolor))
                                Paint_Pen2.Width = 2 * ratiox
                            Else
                                Paint_Pen2.Color = lcolor
                                Paint_Pen2.Width = 2 * ratiox
                            End If
                            e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                            If mArray(i, 4) > 0 Then
                                Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i)) 'handle transparency
                            Else
                                Paint_brush.Color = mColors(i)
                            End If
                            ' The fill is painted after the border, so it covers the inner half of
                            ' the stroke. With an opaque fill, only about 1 pixel of black shows
                            ' outside the shape.
                            e.Graphics.FillPath(Paint_brush, mPaths(i))
                        ElseIf mArray(i, 6) > 2 Then 'Style Hatch fill 
                            Dim hatchStyle As Drawing2D.HatchStyle
                            ' Styles 3 to 6 each choose a hatch. Any other style above 2 leaves
                            ' hatchStyle at its default value, HatchStyle.Horizontal. Style 7
                            ' never gets here, because it is drawn as a highlight earlier.
                            Select Case mArray(i, 6)
                                Case 3
                                    hatchStyle = Drawing2D.HatchStyle.Cross
                                Case 4
                                    hatchStyle = Drawing2D.HatchStyle.LightHorizontal
                                Case 5
                                    hatchStyle = Drawing2D.HatchStyle.LightVertical
                                Case 6
                                    hatchStyle = Drawing2D.HatchStyle.LightUpwardDiagonal
                            End Select
                            Dim hatchBrush As Drawing2D.HatchBrush
                            If mArray(i, 4) > 0 Then
                                ' The hatch background is white. When an alpha is set, both hatch
                                ' colours get it, so the page shows through the gaps as well.
                                hatchBrush = New Drawing2D.HatchBrush(hatchStyle, Color.FromArgb(mArray(i, 4), mColors(i)), Color.FromArgb(mArray(i, 4), Color.White))
                            Else
                                hatchBrush = New Drawing2D.HatchBrush(hatchStyle, mColors(i), Color.White)
                            End If
                            e.Graphics.FillPath(hatchBrush, mPaths(i))
                            hatchBrush.Dispose()
                            If mArray(i, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i)) 'handle transparency
                            Else
                                Paint_Pen2.Color = mColors(i)
                            End If
                            ' The border is one pixel narrower than mArray(i, 5) and is drawn only
                            ' when that width exceeds 1. A width of 5 gives a 4-pixel border; 1 or
                            ' 0 gives none.
                            Paint_Pen2.Width = (mArray(i, 5) - 1) * ratiox
                            If mArray(i, 5) > 1 Then
                                e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                            End If
                        Else
                            ' For the plain stroke, an alpha replaces the dash setting. Only
                            ' opaque items read mArray(i, 14), where 1 is dot, 2 is dash and
                            ' anything else is solid. Translucent items stay solid from the reset
                            ' at the top of the loop.
                            If mArray(i, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i)) 'handle transparency
                            Else
                                If mArray(i, 14) = 1 Then
                                    Paint_Pen2.DashStyle = Drawing2D.DashStyle.Dot
                                ElseIf mArray(i, 14) = 2 Then
                                    Paint_Pen2.DashStyle = Drawing2D.DashStyle.Dash
                                Else
                                    Paint_Pen2.DashStyle = Drawing2D.DashStyle.Solid
                                End If
                                Paint_Pen2.Color = mColors(i)
                            End If
                            e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                        End If
                        ' Style 0 gets a region that is only a 10-screen-pixel band along the
                        ' bounding rectangle's edges, so the inside of an unfilled outline is not
                        ' part of it. All other styles use the whole path.
                        If mArray(i, 6) = 0 Then 'Style Outline rectangle
                            Dim pathFront As New System.Drawing.Drawing2D.GraphicsPath()
                            Dim bounds As RectangleF = mPaths(i).GetBounds
                            Dim def1 As New Point
                            Dim def2 As New Point
                            Dim def3 As New Point
                            Dim def4 As New Point
                            def1.X = CInt(bounds.X)
                            def1.Y = CInt(bounds.Y)
                            def2.X = CInt(bounds.X + bounds.Width)
                            def2.Y = CInt(bounds.Y)
                            def3.X = CInt(bounds.X + bounds.Width)
                            def3.Y = CInt(bounds.Y + bounds.Height)
                            def4.X = CInt(bounds.X)
                            def4.Y = CInt(bounds.Y + bounds.Height)
                            pathFront.AddLine(def1, def2)
                            pathFront.AddLine(def2, def3)
                            pathFront.AddLine(def3, def4)
                            pathFront.CloseFigure()
                            ' Widen turns the closed rectangle into the outline of a stroke 10 *
                            ' ratiox image units wide, half of it on each side of every edge.
                            pathFront.Widen(New Pen(Color.Black, 10 * ratiox))
                            mRegions(i) = New Region(pathFront)
                        Else
                            mRegions(i) = New Region(mPaths(i))
                        End If


                        e.Graphics.ResetTransform()
                    ElseIf mOptions(i) = "path" Then
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)

                        ' Column 7 picks the arrowheads: 1 at the end, 2 at the start, 3 at both,
                        ' and anything else gives round caps. AdjustableArrowCap(4, 4) sizes each
                        ' head in pen widths, so it grows with the line.
                        Select Case mArray(i, 7)
                            Case 1
                                Dim cap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomEndCap = cap
                                Paint_Pen2.StartCap = Drawing2D.LineCap.Round
                            Case 2
                                Dim cap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = cap
                                Paint_Pen2.EndCap = Drawing2D.LineCap.Round
                            Case 3
                                Dim cap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = cap
                                Paint_Pen2.CustomEndCap = cap
                            Case Else
                                Paint_Pen2.StartCap = Drawing2D.LineCap.Round
                                Paint_Pen2.EndCap = Drawing2D.LineCap.Round
                        End Select
                        'broad line=
                        If mArray(i, 5) > 0 Then
                            Paint_Pen2.Width = mArray(i, 5) * ratiox
                        Else
                            Paint_Pen2.Width = 4 * ratiox
                        End If
                        'dashstyle
                        If mArray(i, 14) = 1 Then
                            Paint_Pen2.DashStyle = Drawing2D.DashStyle.Dot
                        ElseIf mArray(i, 14) = 2 Then
                            Paint_Pen2.DashStyle = Drawing2D.DashStyle.Dash
                        Else
                            Paint_Pen2.DashStyle = Drawing2D.DashStyle.Solid
                        End If
                        If mArray(i, 6) = 1 Then 'Style Fill Rectangle
                            If mArray(i, 4) > 0 Then
                                Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i)) 'handle transparency
                            Else

                                Paint_brush.Color = mColors(i)
                                ' Only opaque white is swapped for light grey; a white fill with
                                ' an alpha is drawn as given.
                                If mColors(i) = Color.White Then '2016 feature

                                    Paint_brush.Color = Color.FromArgb(255, 240, 240, 240)
                                End If
                            End If
                            e.Graphics.FillPath(Paint_brush, mPaths(i))
                        ElseIf mArray(i, 6) = 2 Then 'Style Fill Outline 
                            ' CloseFigure acts on the stored path itself, so the shape stays
                            ' closed in later repaints and in any other use of mPaths(i).
                            mPaths(i).CloseFigure()
                            ' The border is the fill colour at half strength per channel, so (200,
                            ' 100, 50) gives (100, 50, 25). The Double results are rounded to
                            ' integers, so 255 gives 127.5, which rounds to 128.
                            Dim lcolor As Color = Color.FromArgb(mColors(i).R * 0.5, mColors(i).G * 0.5, mColors(i).B * 0.5)
                            If mArray(i, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), lcolor)
                            Else
                                Paint_Pen2.Color = lcolor
                            End If
                            e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                            If mArray(i, 4) > 0 Then
                                Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i)) 'handle transparency
                            Else
                                Paint_brush.Color = mColors(i)
                            End If
                            e.Graphics.FillPath(Paint_brush, mPaths(i))
                        ElseIf mArray(i, 6) > 2 Then 'Style Hatch fill 
                            Dim hatchStyle As Drawing2D.HatchStyle
                            Select Case mArray(i, 6)
                                Case 3
                                    hatchStyle = Drawing2D.HatchStyle.Cross
                                Case 4
                                    hatchStyle = Drawing2D.HatchStyle.LightHorizontal
                                Case 5
                                    hatchStyle = Drawing2D.HatchStyle.LightVertical
                                Case 6
                                    hatchStyle = Drawing2D.HatchStyle.LightUpwardDiagonal
                            End Select
                            Dim hatchBrush As Drawing2D.HatchBrush
                            If mArray(i, 4) > 0 Then
                                hatchBrush = New Drawing2D.HatchBrush(hatchStyle, Color.FromArgb(mArray(i, 4), mColors(i)), Color.FromArgb(mArray(i, 4), Color.White))
                            Else
                                hatchBrush = New Drawing2D.HatchBrush(hatchStyle, mColors(i), Color.White)
                            End If
                            e.Graphics.FillPath(hatchBrush, mPaths(i))
                            hatchBrush.Dispose()
                            If mArray(i, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i)) 'handle transparency
                            Else
                                Paint_Pen2.Color = mColors(i)
                            End If
                            Paint_Pen2.Width = (mArray(i, 5) - 1) * ratiox
                            If mArray(i, 5) > 1 Then
                                e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                            End If
                        Else
                            If mArray(i, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i)) 'handle transparency
                            Else
                                Paint_Pen2.Color = mColors(i)
                            End If
                            e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                        End If
                        'check selection flag
                        If mArray(i, 6) > 0 Then

                            'problem here with hazy selection from old versions, so - reversed to orig
                            mRegions(i) = New Region(mPaths(i))
                        Else
                            Dim pathFront As New System.Drawing.Drawing2D.GraphicsPath()

                            pathFront = mPaths(i).Clone
                            pathFront.Widen(New Pen(Color.Black, 10 * ratiox))

                            mRegions(i) = New Region(pathFront)

                        End If
                        e.Graphics.ResetTransform()

                    ElseIf mOptions(i) = "line" Then
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        ' Line items default to NoAnchor caps instead of round ones.
                        Select Case mArray(i, 7)
                            Case 1
                                Dim cap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomEndCap = cap
                                Paint_Pen2.StartCap = Drawing2D.LineCap.NoAnchor
                            Case 2
                                Dim cap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = cap
                                Paint_Pen2.EndCap = Drawing2D.LineCap.NoAnchor
                            Case 3
                                Dim cap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = cap
                                Paint_Pen2.CustomEndCap = cap
                            Case Else
                                Paint_Pen2.StartCap = Drawing2D.LineCap.NoAnchor
                                Paint_Pen2.EndCap = Drawing2D.LineCap.NoAnchor
                        End Select
                        'broad line=
                        If mArray(i, 5) > 0 Then
                            Paint_Pen2.Width = mArray(i, 5) * ratiox
                        Else
                            Paint_Pen2.Width = 4 * ratiox
                        End If
                        'handle transparency
                        If mArray(i, 4) > 0 Then
                            Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i))
                        Else
                            Paint_Pen2.Color = mColors(i)
                        End If
                        'dashstyle
                        If mArray(i, 14) = 1 Then
                            Paint_Pen2.DashStyle = Drawing2D.DashStyle.Dot
                        ElseIf mArray(i, 14) = 2 Then
                            Paint_Pen2.DashStyle = Drawing2D.DashStyle.Dash
                        Else
                            Paint_Pen2.DashStyle = Drawing2D.DashStyle.Solid
                        End If
                        ' A nonzero mArray(i, 13) bends the line into a circular arc between its
                        ' first and last points. Its size, in screen pixels, is how far the arc's
                        ' middle stands off the straight chord. A negative value swaps the ends,
                        ' so the arc bulges to the other side.
                        If mArray(i, 13) <> 0 Then 'arc
                            'special 
                            Dim radius As Integer = CInt(mArray(i, 13))
                            Dim clockwise As Boolean = False
                            If radius < 0 Then clockwise = True
                            ' The bulge is scaled into image units, because the endpoints it is
                            ' combined with are in image units.
                            radius = CInt(Math.Abs(radius) * ratiox)

                            'create the arc - draw(stroke) with width and startpoint/endpoint
                            ' then draw line separately from centerpoint

                            'doing circle with radius - arc- from mousedown to mouse up
                            Dim size As Integer
                            Dim sweepangle As Single = 0
                            Dim startAngle As Single
                            Dim angle0 As Single = 0
                            Dim startPoint As PointF
                            Dim endPoint As PointF

                            If clockwise = False Then
                                startPoint = mPaths(i).PathPoints(0)
                                endPoint = mPaths(i).GetLastPoint
                            Else
                                endPoint = mPaths(i).PathPoints(0)
                                startPoint = mPaths(i).GetLastPoint
                            End If
                            'find sweepangle
                            Dim length As Integer = CInt(Math.Sqrt(((endPoint.X - startPoint.X) * (endPoint.X - startPoint.X) + (endPoint.Y - startPoint.Y) * (endPoint.Y - startPoint.Y))))
                            ' Despite its name, sweepangle here holds the chord's direction in
                            ' degrees, from 0 to 360 with y pointing down. Acos gives 0 to 180,
                            ' and a chord that goes upward is mirrored to 360 minus that value.
                            sweepangle = Math.Acos((endPoint.X - startPoint.X) / length) * 180 / Math.PI
                            ' A zero-length chord makes the division above NaN, which fails this
                            ' test and is replaced by 0.1. A direction under 0.1 degrees is raised
                            ' to 0.1 the same way.
                            If Not (sweepangle >= 0.1) Then
                                sweepangle = 0.1
                            End If
                            If (endPoint.Y - startPoint.Y) < 0 Then
                                sweepangle = 360 - sweepangle
                            End If
                            'the radius of the circle needs to be a formula 
                            Dim smallrad As Integer = CInt(((length / 2) * (length / 2) + radius * radius) / (radius * 2))
                            size = smallrad * 2
                            ' sweep is the arc's angle, 2 * acos((R - h) / R). For R = 125 and h =
                            ' 50 that is 2 * acos(0.6), about 106 degrees. A zero-length chord
                            ' gives 180 * 2, a full circle.
                            Dim sweep As Integer = CInt(Math.Acos((smallrad - radius) / smallrad) * 180 / Math.PI * 2)
                            ' The arc is centred on the chord direction plus 270 degrees, which is
                            ' the side to the left of travel. For a left-to-right chord (direction
                            ' about 0) with sweep 106, it runs from about 217 to 323 degrees and
                            ' peaks at the top of the circle.
                            startAngle = sweepangle + 270 - sweep / 2
                            'end special
                            Dim pathTop As New System.Drawing.Drawing2D.GraphicsPath()
                            ' The arc is first laid in a square placed at the start point. The
                            ' delta computed next moves its first point onto startPoint, and
                            ' because the chord length and direction match, its end lands on
                            ' endPoint within rounding.
                            pathTop.AddArc(New Rectangle(CInt(startPoint.X), CInt(startPoint.Y), size, size), startAngle, sweep)
                            Dim deltax As Integer = CInt(startPoint.X - pathTop.PathPoints(0).X)
                            Dim deltay As Integer = CInt(startPoint.Y - pathTop.PathPoints(0).Y)
                            ' The shift is applied to the Graphics, so pathTop itself stays
                            ' unshifted. That is why the region below adds the delta by hand.
                            e.Graphics.TranslateTransform(deltax, deltay)
                            e.Graphics.DrawPath(Paint_Pen2, pathTop)
                            ' The region is the bounding rectangle of the widened arc moved by the
                            ' same delta. It is a box around the arc, not a band along it.
                            pathTop.Widen(New Pen(Color.Black, 10 * ratiox))
                            Dim rectangle1 = pathTop.GetBounds
                            rectangle1.X += deltax
                            rectangle1.Y += deltay

                            mRegions(i) = New Region(rectangle1)
                        Else
                            e.Graphics.DrawPath(Paint_Pen2, mPaths(i))

                            Dim pathTop As New System.Drawing.Drawing2D.GraphicsPath()
                            pathTop = mPaths(i).Clone
                            pathTop.Widen(New Pen(Color.Black, 10 * ratiox))
                            mRegions(i) = New Region(pathTop)
                        End If
                        e.Graphics.ResetTransform()

                    ElseIf mOptions(i) = "freehand" Then '2010
                        ' Freehand items set no dash style, so they always draw solid. They also
                        ' always use the widened stroke as their region, even when filled.
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        Select Case mArray(i, 7)
                            Case 1
                                Dim cap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomEndCap = cap
                                Paint_Pen2.StartCap = Drawing2D.LineCap.Round
                            Case 2
                                Dim cap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = cap
                                Paint_Pen2.EndCap = Drawing2D.LineCap.Round
                            Case 3
                                Dim cap As New System.Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = cap
                                Paint_Pen2.CustomEndCap = cap
                            Case Else
                                Paint_Pen2.StartCap = Drawing2D.LineCap.Round
                                Paint_Pen2.EndCap = Drawing2D.LineCap.Round
                        End Select
                        'broad line=
                        If mArray(i, 5) > 0 Then
                            Paint_Pen2.Width = mArray(i, 5) * ratiox
                        Else
                            Paint_Pen2.Width = 4 * ratiox
                        End If
                        If mArray(i, 6) = 1 Then 'Style Fill Rectangle
                            If mArray(i, 4) > 0 Then
                                Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i)) 'handle transparency
                            Else
                                Paint_brush.Color = mColors(i)
                                If mColors(i) = Color.White Then '2016 feature
                                    Paint_brush.Color = Color.FromArgb(255, 240, 240, 240)
                                End If
                            End If
                            e.Graphics.FillPath(Paint_brush, mPaths(i))
                        ElseIf mArray(i, 6) = 2 Then 'Style Fill Outline
                            mPaths(i).CloseFigure()
                            Dim lcolor As Color = Color.FromArgb(mColors(i).R * 0.5, mColors(i).G * 0.5, mColors(i).B * 0.5)
                            If mArray(i, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), lcolor)
                            Else
                                Paint_Pen2.Color = lcolor
                            End If
                            e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                            If mArray(i, 4) > 0 Then
                                Paint_brush.Color = Color.FromArgb(mArray(i, 4), mColors(i)) 'handle transparency
                            Else
                                Paint_brush.Color = mColors(i)
                            End If
                            e.Graphics.FillPath(Paint_brush, mPaths(i))
                        ElseIf mArray(i, 6) > 2 Then 'Style Hatch fill 
                            Dim hatchStyle As Drawing2D.HatchStyle
                            Select Case mArray(i, 6)
                                Case 3
                                    hatchStyle = Drawing2D.HatchStyle.Cross
                                Case 4
                                    hatchStyle = Drawing2D.HatchStyle.LightHorizontal
                                Case 5
                                    hatchStyle = Drawing2D.HatchStyle.LightVertical
                                Case 6
                                    hatchStyle = Drawing2D.HatchStyle.LightUpwardDiagonal
                            End Select
                            Dim hatchBrush As Drawing2D.HatchBrush
                            If mArray(i, 4) > 0 Then
                                hatchBrush = New Drawing2D.HatchBrush(hatchStyle, Color.FromArgb(mArray(i, 4), mColors(i)), Color.FromArgb(mArray(i, 4), Color.White))
                            Else
                                hatchBrush = New Drawing2D.HatchBrush(hatchStyle, mColors(i), Color.White)
                            End If
                            e.Graphics.FillPath(hatchBrush, mPaths(i))
                            hatchBrush.Dispose()
                            If mArray(i, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i)) 'handle transparency
                            Else
                                Paint_Pen2.Color = mColors(i)
                            End If
                            Paint_Pen2.Width = (mArray(i, 5) - 1) * ratiox
                            If mArray(i, 5) > 1 Then
                                e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                            End If
                        Else
                            If mArray(i, 4) > 0 Then
                                Paint_Pen2.Color = Color.FromArgb(mArray(i, 4), mColors(i)) 'handle transparency
                            Else
                                Paint_Pen2.Color = mColors(i)
                            End If
                            e.Graphics.DrawPath(Paint_Pen2, mPaths(i))
                        End If
                        'check selection flag
                        Dim pathTop As New System.Drawing.Drawing2D.GraphicsPath()
                        pathTop = mPaths(i).Clone
                        pathTop.Widen(New Pen(Color.Black, 10 * ratiox))

                        mRegions(i) = New Region(pathTop)

                        e.Graphics.ResetTransform()
                    ElseIf mOptions(i) = "text" Then
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        ' Text is drawn with its anchor at bounds.X, bounds.Y. mArray(i, 2) gives
                        ' the rotation and mArray(i, 16) the alignment: 0 near, 1 centre, 2 far.
                        Dim bounds As RectangleF = mPaths(i).GetBounds
                        Dim swapYX As Boolean = False
                        Dim textrectangle As Rectangle
                        ' The angles 0, 90, 180, 270 and 360 set swapYX and use the drawing below.
                        ' Any other angle goes to the general rotation further down.
                        Select Case mArray(i, 2)
                            Case 90
                                e.Graphics.RotateTransform(90)
                                ' Both calls are prepended, so each point is shifted before it is
                                ' turned. The anchor (X, Y) shifts to (Y, -X), and the 90-degree
                                ' turn takes that back to (X, Y), so the text turns about its own
                                ' anchor.
                                e.Graphics.TranslateTransform(bounds.Y - bounds.X, -bounds.X - bounds.Y)
                                textrectangle.X = CInt(bounds.X - bounds.Height)
                                ' A centred string reaches half its length back from the anchor
                                ' and a far-aligned one its full length, so the region rectangle
                                ' is moved back along the text direction by that amount.
                                If mArray(i, 16) = 0 Then
                                    textrectangle.Y = CInt(bounds.Y)
                                ElseIf mArray(i, 16) = 1 Then
                                    textrectangle.Y = CInt(bounds.Y - bounds.Width / 2)
                                ElseIf mArray(i, 16) = 2 Then
                                    textrectangle.Y = CInt(bounds.Y - bounds.Width)
                                End If
                                textrectangle.Width = CInt(bounds.Height)
                                textrectangle.Height = CInt(bounds.Width)
                                swapYX = True
                            Case 270
                                e.Graphics.RotateTransform(270)
                                ' For 270, (X, Y) shifts to (-Y, X), and the turn maps it back to
                                ' (X, Y).
                                e.Graphics.TranslateTransform(-bounds.Y - bounds.X, bounds.X - bounds.Y)
                                textrectangle.X = CInt(bounds.X)
                                If mArray(i, 16) = 0 Then
                                    textrectangle.Y = CInt(bounds.Y - bounds.Width)
                                ElseIf mArray(i, 16) = 1 Then
                                    textrectangle.Y = CInt(bounds.Y - bounds.Width / 2)
                                ElseIf mArray(i, 16) = 2 Then
                                    textrectangle.Y = CInt(bounds.Y)
                                End If
                                textrectangle.Width = CInt(bounds.Height)
                                textrectangle.Height = CInt(bounds.Width)
                                swapYX = True
                            Case 180
                                e.Graphics.RotateTransform(180)
                                ' For 180, (X, Y) shifts to (-X, -Y), which the half turn maps
                                ' back onto (X, Y).
                                e.Graphics.TranslateTransform(-bounds.X - bounds.X, -bounds.Y - bounds.Y)
                                If mArray(i, 16) = 0 Then
                                    textrectangle.X = CInt(bounds.X - bounds.Width)
                                ElseIf mArray(i, 16) = 1 Then
                                    textrectangle.X = CInt(bounds.X - bounds.Width / 2)
                                ElseIf mArray(i, 16) = 2 Then
                                    textrectangle.X = CInt(bounds.X)
                                End If
                                textrectangle.Y = CInt(bounds.Y - bounds.Height)
                                textrectangle.Width = CInt(bounds.Width)
                                textrectangle.Height = CInt(bounds.Height)
                                swapYX = True
                            Case 360
                                If mArray(i, 16) = 0 Then
                                    textrectangle.X = CInt(bounds.X - bounds.Width)
                                ElseIf mArray(i, 16) = 1 Then
                                    textrectangle.X = CInt(bounds.X - bounds.Width / 2)
                                ElseIf mArray(i, 16) = 2 Then
                                    textrectangle.X = CInt(bounds.X - bounds.Width)
                                End If
                                textrectangle.Y = CInt(bounds.Y)
                                textrectangle.Width = CInt(bounds.Width)
                                textrectangle.Height = CInt(bounds.Height)
                                swapYX = True
                            Case 0
                                If mArray(i, 16) = 0 Then
                                    textrectangle.X = CInt(bounds.X - bounds.Width)
                                ElseIf mArray(i, 16) = 1 Then
                                    textrectangle.X = CInt(bounds.X - bounds.Width / 2)
                                ElseIf mArray(i, 16) = 2 Then
                                    textrectangle.X = CInt(bounds.X - bounds.Width)
                                End If
                                textrectangle.Y = CInt(bounds.Y)
                                textrectangle.Width = CInt(bounds.Width)
                                textrectangle.Height = CInt(bounds.Height)
                                swapYX = True
                        End Select
                        If swapYX = True Then
                            Paint_brush.Color = mColors(i)
                            Dim stringFormat As New StringFormat()
                            ' The alignment makes DrawString treat the anchor as the start (Near),
                            ' middle (Center) or end (Far) of each line.
                            If mArray(i, 16) = 2 Then
                                stringFormat.Alignment = StringAlignment.Far
                            ElseIf mArray(i, 16) = 1 Then
                                stringFormat.Alignment = StringAlignment.Center
                            Else
                                stringFormat.Alignment = StringAlignment.Near
                            End If

                            e.Graphics.DrawString(mText(i), mFonts(i), Paint_brush, bounds.X, bounds.Y, stringFormat)
                            ' Near-aligned text uses the plain bounds only at angle 0. Every other
                            ' case, including 360, uses the computed rectangle.
                            If mArray(i, 16) = 0 Then
                                If mArray(i, 2) > 0 Then
                                    mRegions(i) = New Region(textrectangle)
                                Else
                                    mRegions(i) = New Region(bounds)
                                End If
                            Else
                                mRegions(i) = New Region(textrectangle)
                            End If

                        Else
                            Paint_brush.Color = mColors(i)


                            ' For other angles, the bounds are turned about the origin to find how
                            ' far their top-left moves. Shifting by that difference keeps the
                            ' turned box's top-left where the unturned one was, as with outline
                            ' kind 4.
                            Dim textBounds = New Rectangle(CInt(bounds.X), CInt(bounds.Y), CInt(bounds.Width), CInt(bounds.Height))

                            'rotate rectangle
                            Dim m As New Drawing2D.Matrix()
                            m.Rotate(mArray(i, 2), Drawing2D.MatrixOrder.Prepend)
                            Dim gp As New System.Drawing.Drawing2D.GraphicsPath()
                            gp.AddRectangle(textBounds)
                            gp.Transform(m)

                            Dim bgu = gp.GetBounds()
                            Dim deltax As Integer = CInt(textBounds.X - bgu.X)
                            Dim deltay As Integer = CInt(textBounds.Y - bgu.Y)
                            gp.Dispose()

                            e.Graphics.TranslateTransform(deltax, deltay)
                            ' Prepended after the translation, the rotation is applied to each
                            ' point first and the shift second, which matches the box computed
                            ' above.
                            e.Graphics.RotateTransform(mArray(i, 2), Drawing2D.MatrixOrder.Prepend)
                            Dim m3 As New StringFormat
                            m3.Alignment = StringAlignment.Near
                            ' Column 16 is ignored at these angles; the text is always
                            ' near-aligned.
                            e.Graphics.DrawString(mText(i), mFonts(i), Paint_brush, bounds.X, bounds.Y, m3)

                            e.Graphics.ResetTransform()
                            ' The region is rebuilt from the same turned and shifted rectangle. It
                            ' stays in image units because it does not pass through the Graphics
                            ' transform.
                            Dim gpt As New System.Drawing.Drawing2D.GraphicsPath()
                            gpt.AddRectangle(textBounds)
                            Dim m2 As New Drawing2D.Matrix()
                            m2.Rotate(mArray(i, 2), Drawing2D.MatrixOrder.Prepend)
                            gpt.Transform(m2)
                            Dim m4 As New Drawing2D.Matrix()
                            m4.Translate(deltax, deltay)
                            gpt.Transform(m4)
                            mRegions(i) = New Region(gpt)
                        End If
                        e.Graphics.ResetTransform()
                    ElseIf mOptions(i) = "image" Or mOptions(i) = "barcode" Or mOptions(i) = "curved text" Then
                        Dim bounds As RectangleF = mPaths(i).GetBounds '=after rotation
                        e.Graphics.ScaleTransform(1 / ratiox, 1 / ratioy)
                        If mArray(i, 4) > 0 Then
                            ' The alpha is applied through a colour matrix whose fourth diagonal
                            ' entry scales each pixel's alpha. mArray(i, 4) = 128 gives about
                            ' 0.50.
                            Dim alph As Single = mArray(i, 4) / 255

                            Dim Matrix As Single()() = {
                                New Single() {1, 0, 0, 0, 0},
                                New Single() {0, 1, 0, 0, 0},
                                New Single() {0, 0, 1, 0, 0},
                                New Single() {0, 0, 0, alph, 0},
                                New Single() {0, 0, 0, 0, 1}
                                                       }

                            Dim colorMatrix = New ColorMatrix(Matrix)
                            Dim imageAtt As New System.Drawing.Imaging.ImageAttributes()
                            imageAtt.SetColorMatrix(
                                     colorMatrix,
                                     ColorMatrixFlag.Default,
                                     ColorAdjustType.Bitmap)
                            ' The image keeps its aspect ratio. A tall or square image is fitted
                            ' to the bounds' width and a wide one to their height, so a 200 x 400
                            ' image in bounds 100 wide is drawn 100 x 200.
                            If mImage(i).Height >= mImage(i).Width Then
                                e.Graphics.DrawImage(mImage(i), New Rectangle(CInt(bounds.X), CInt(bounds.Y), CInt(bounds.Width), CInt(bounds.Width / mImage(i).Width * mImage(i).Height)), 0, 0, mImage(i).Width, mImage(i).Height, GraphicsUnit.Pixel, imageAtt)
                            Else
                                e.Graphics.DrawImage(mImage(i), New Rectangle(CInt(bounds.X), CInt(bounds.Y), CInt(bounds.Height / mImage(i).Height * mImage(i).Width), CInt(bounds.Height)), 0, 0, mImage(i).Width, mImage(i).Height, GraphicsUnit.Pixel, imageAtt)

                            End If

                        Else
                            If mOptions(i) = "curved text" Then
                                If mImage(i).Height >= mImage(i).Width Then
                                    e.Graphics.DrawImage(mImage(i), bounds.X, bounds.Y, bounds.Width, bounds.Width / mImage(i).Width * mImage(i).Height)
                                Else
                                    e.Graphics.DrawImage(mImage(i), bounds.X, bounds.Y, bounds.Height / mImage(i).Height * mImage(i).Width, bounds.Height)
                                End If
                            Else
                                If mImage(i).Height >= mImage(i).Width Then
                                    e.Graphics.DrawImage(mImage(i), bounds.X, bounds.Y, bounds.Width, bounds.Width / mImage(i).Width * mImage(i).Height)
                                Else
                                    e.Graphics.DrawImage(mImage(i), bounds.X, bounds.Y, bounds.Height / mImage(i).Height * mImage(i).Width, bounds.Height)
                                End If
                            End If

                        End If
                        ' Image, barcode and curved-text items use the full path as their region,
                        ' whatever size the image was drawn at.
                        mRegions(i) = New Region(mPaths(i))

                        e.Graphics.ResetTransform()
                    End If
                End If
                Catch ex As Exception
                    ' A failure while drawing an item only beeps, and the loop moves on to the
                    ' next item.
                    Beep()
                End Try

                Try
                    ' On the pass over the last item the hint is shown, if that item is
                    ' unrotated, and the flag is cleared. It is painted in screen pixels.
                    If showredmessage = True Then
                        If i = mCount Then
                            If mArray(i, 2) = 0 Then
                                Dim r As String = "You can edit the inserts. Click on the object to" + vbCrLf + " activate. Options are: color, font, transparency, " + vbCrLf + "rotation, size, etc. You can drag the objects."
                                Dim stringFormat As New StringFormat()
                                stringFormat.Alignment = StringAlignment.Center

                                ' The hint box is fixed at 300 x 80 screen pixels from (200, 16),
                                ' in half-transparent red, with the text centred on x = 350.
                                Dim rectButton As New Rectangle(200, 16, 300, 80)
                                Dim fillColor As System.Drawing.Color = System.Drawing.Color.FromArgb(128, System.Drawing.Color.Red)
                                e.Graphics.FillRectangle(New SolidBrush(fillColor), rectButton)
                                e.Graphics.DrawString(r, New Font("Arial", 10, FontStyle.Bold), Brushes.White, CSng(rectButton.X + rectButton.Width / 2), rectButton.Y + 15, stringFormat)

                            End If
                            showredmessage = False
                        End If
                    End If
                Catch ex As Exception

                End Try
                ' The transform is reset even when an item threw part-way, so a leftover scale or
                ' rotation cannot reach the next item or the frame below.
                e.Graphics.ResetTransform()
            Next i
            'always do last
            Try
                ' The frame is drawn after all items, so it lies on top. It appears for a new
                ' insert, while frmresize is visible, or for one pass when activeframe is set.
                If newinsert > 0 Or frmresize.Visible = True Or activeframe = True Then
                    Dim regbound As RectangleF = mRegions(currentitem).GetBounds(e.Graphics)
                    ' Region bounds are in image units, so dividing by the ratios gives screen
                    ' pixels, padded by 4 on each side. With regbound.X = 400, Width = 100 and
                    ' ratiox = 2, the frame starts at x = 196 and is 58 wide.
                    Dim rec As New Rectangle(CInt(regbound.X / ratiox - 4), CInt(regbound.Y / ratioy - 4), CInt(regbound.Width / ratiox + 8), CInt(regbound.Height / ratioy + 8))
                    e.Graphics.DrawRectangle(Pens.Red, rec)
                    activeframe = False
                End If
            Catch ex As Exception
                ' If the current item has no region or currentitem is out of range, the lookup
                ' throws and no frame is drawn, but activeframe is still cleared.
                activeframe = False
            End Try

            ' newinsert is cleared after every pass, so on its own it brings the frame for a
            ' single repaint.
            newinsert = 0

        Catch ex As Exception
            ' The outer catch clears newinsert as well, so a failed pass does not leave it set for
            ' the next one.
            newinsert = 0
            Beep()
        End Try

    End Sub


End Class
