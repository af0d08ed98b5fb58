' Renders a list of markups onto the Graphics object gt, one by one, using parallel arrays indexed
' from 1 to mCount. mOptions picks the kind of markup, mPaths gives its geometry, mColors its
' color, and mArray holds numeric settings read by column: 2 is the angle, 4 the alpha, 5 the pen
' width, 6 the fill style, 7 the arrow caps, 13 the arc bulge, 14 the dash style and 16 the text
' alignment. mFonts and mText supply text markups and mImage supplies picture markups. The shared
' Paint_Pen2 and Paint_brush are set up again for every markup, and gt's transform is reset before
' and after each one. ratiox multiplies pen widths and hatch spacing but divides font sizes.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Partial Public Class FormImage
    Inherits System.Windows.Forms.Form

#Region "Rendering "

    ''' <summary>
    ''' This draws every markup whose mvalidate flag is True onto gt, in index order 1 to mCount, so
    ''' later markups paint over earlier ones. A markup that throws is left out with a beep; the
    ''' later ones are still drawn.
    ''' </summary>
    Sub savemarkup()


        ' The loop starts at 1, so slot 0 of every markup array is never drawn.
        Dim t As Integer
        Try

            ' VB evaluates mCount once, when the loop starts. A count of zero or less draws
            ' nothing, and the panel is still hidden afterwards.
            For t = 1 To mCount
                ' This per-markup Try catches a failure such as an alpha above 255 in
                ' Color.FromArgb or a missing image. It beeps and moves to the next index, so one
                ' bad entry cannot stop the rest.
                Try
                If mvalidate(t) = True Then

                    ' Paint_Pen2 and Paint_brush are shared by every markup. Dash style and
                    ' smoothing are put back to defaults here so that a dotted or dashed setting
                    ' from the previous markup does not carry over.
                    Paint_Pen2.DashStyle = Drawing.Drawing2D.DashStyle.Solid
                    gt.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
                    ' Some earlier markups leave a translate or rotate on gt. Starting from the
                    ' identity transform keeps this markup's path coordinates in plain bitmap
                    ' pixels.
                    gt.ResetTransform()

                    mRegions(t) = Nothing
                    ' A redaction is a fully opaque fill of the path in its own color, with no
                    ' outline and no alpha from column 4.
                    If mOptions(t) = "redact" Then
                        Paint_brush.Color = mColors(t)
                        gt.FillPath(Paint_brush, mPaths(t))

                    ElseIf mOptions(t) = "highlight" Or mArray(t, 6) = 7 Then
                        ' Any markup that is not a redaction but has column 6 equal to 7 also
                        ' takes this highlight branch, whatever its option string. VB's Or
                        ' evaluates both tests.
                        Paint_brush.Color = Drawing.Color.FromArgb(128, mColors(t))


                        Dim r1 As RectangleF
                        ' r1 is the path's bounding box in bmp pixel coordinates. Both the copy
                        ' below and the white-pixel scan read from this box.
                        r1 = mPaths(t).GetBounds
                        ' The area under the path's bounding box is copied onto a white 32-bit
                        ' bitmap. A box narrower or shorter than one pixel after rounding makes
                        ' the Bitmap constructor throw, which leaves this markup out.
                        Dim bmptemp As New Bitmap(r1.Width, r1.Height, Imaging.PixelFormat.Format32bppArgb)

                        Dim gbmp As Graphics
                        gbmp = Graphics.FromImage(bmptemp)
                        ' Starting from white means any part of r1 that lies outside bmp stays
                        ' white. MakeTransparent later drops that white along with the page's own
                        ' white.
                        gbmp.Clear(Drawing.Color.White)

                        ' This copies the pixels under the highlight into bmptemp at the origin,
                        ' scaled into the rounded integer size of r1.
                        gbmp.DrawImage(bmp, New Rectangle(0, 0, r1.Width, r1.Height), r1, GraphicsUnit.Pixel)

                        bmptemp.SetResolution(bmp.HorizontalResolution, bmp.VerticalResolution)

                        Dim fx As Boolean = False

                        Dim xcount As Integer = 0
                        Dim yy, xx As Integer
                        xx = 0
                        ' The scan looks at a single row through the vertical middle of the box.
                        ' For a box at Y=100 with height 30, that is row 115.
                        yy = r1.Y + r1.Height / 2
                        ' The last 10 columns are left out of the scan. A box 10 pixels wide or
                        ' less scans at most one pixel, so fx stays False and the highlight
                        ' becomes the translucent fill.
                        For xx = r1.X To r1.X + r1.Width - 10 Step 1

                            ' GetPixel throws for coordinates outside bmp. Each such pixel is
                            ' skipped on its own, so a box hanging off the edge still scans its
                            ' inside part.
                            Try

                                Dim clr As Color
                                clr = bmp.GetPixel(xx, yy)
                                ' Only pure white (255,255,255) counts. xcount is never reset, so
                                ' the 11 white pixels need not be next to each other: 11 scattered
                                ' white pixels among 40 scanned are enough.
                                If clr.R = 255 And clr.G = 255 And clr.B = 255 Then
                                    xcount = xcount + 1
                                    If xcount > 10 Then
                                        fx = True
                                        Exit For
                                    End If
                                End If

                            Catch ex As Exception
                            End Try

                        Next


                        ' When enough white is found, the highlight is painted opaque underneath
                        ' the page content instead of as a tint over it. The content is then
                        ' redrawn on top, which keeps dark text crisp rather than dimmed.
                        If fx = True Then

                            Paint_brush.Color = mColors(t)
                            ' A black color would hide the content put back on top of it, so black
                            ' is changed to yellow for this opaque underlay.
                            If mColors(t) = Color.Black Then
                                Paint_brush.Color = Color.Yellow
                            End If
                            gt.FillPath(Paint_brush, mPaths(t))

                            ' With the white removed, only the non-white content of the copied
                            ' area is drawn back at r1's place, over the opaque fill.
                            bmptemp.MakeTransparent(Color.White)
                            gt.DrawImage(bmptemp, New Rectangle(r1.X, r1.Y, r1.Width, r1.Height), New Rectangle(0, 0, r1.Width, r1.Height), GraphicsUnit.Pixel)

                        Else
                            ' When the row is not mostly white, the path gets a 50% alpha tint of
                            ' its color and no content is copied back.
                            Paint_brush.Color = Drawing.Color.FromArgb(128, mColors(t))
                            gt.FillPath(Paint_brush, mPaths(t))
                        End If

                        bmptemp.Dispose()

                        gbmp.Dispose()

                    ElseIf mOptions(t) = "outline" Then
                        ' Column 3 chooses the outline scheme. A value of 4 is drawn rotated,
                        ' values above 4 get an outline plus a solid fill, and values below 4 get
                        ' the fill styles including hatching.
                        If mArray(t, 3) = 4 Then
                            Dim rf As RectangleF
                            rf = mPaths(t).GetBounds
                            Dim r As Rectangle = New Rectangle(rf.X, rf.Y, rf.Width, rf.Height)


                            ' The rectangle r is rotated about the origin by the column 2 angle to
                            ' find where its rotated bounds would land. For r=(0,0,100,50) at 90°,
                            ' the corners move to x from −50 to 0, so r2.X=−50 and dx becomes 50,
                            ' which brings the rotated box's left edge back to r's left edge.
                            Dim mymatrix As New Drawing.Drawing2D.Matrix
                            mymatrix.Rotate(mArray(t, 2), MatrixOrder.Prepend)
                            Dim mygraphicspath As New Drawing.Drawing2D.GraphicsPath
                            mygraphicspath.AddRectangle(r)
                            mygraphicspath.Transform(mymatrix)
                            Dim r2 As RectangleF
                            r2 = mygraphicspath.GetBounds

                            Dim dx As Integer
                            Dim dy As Integer


                            dx = r.X - r2.X
                            dy = r.Y - r2.Y

                            mygraphicspath.Dispose()
                            ' RotateTransform with Prepend runs before the translation, so each
                            ' point is first rotated and then shifted by (dx,dy). The rotated
                            ' shape's bounding box therefore starts at the same top-left corner as
                            ' the unrotated bounds.
                            gt.TranslateTransform(dx, dy)
                            gt.RotateTransform(mArray(t, 2), MatrixOrder.Prepend)

                            ' The pen width is column 5 times ratiox, or 4 when column 5 is zero
                            ' or negative. For example, width 3 with a ratiox of 2 gives a 6-unit
                            ' pen.
                            If mArray(t, 5) > 0 Then
                                Paint_Pen2.Width = mArray(t, 5) * ratiox
                            Else
                                Paint_Pen2.Width = 4 * ratiox
                            End If

                            ' Fill style 1 fills the shape only, using column 4 as the alpha when
                            ' it is positive and an opaque color otherwise.
                            If mArray(t, 6) = 1 Then

                                If mArray(t, 4) > 0 Then
                                    Paint_brush.Color = System.Drawing.Color.FromArgb(mArray(t, 4), mColors(t))
                                Else
                                    Paint_brush.Color = mColors(t)
                                End If
                                gt.FillPath(Paint_brush, mPaths(t))
                            ElseIf mArray(t, 6) = 2 Then

                                ' Fill style 2 strokes the shape in black and then fills it.
                                ' Because the fill comes after the stroke, it covers the inner
                                ' half of the black pen line.
                                Dim clrx As Color
                                clrx = Color.Black

                                If mArray(t, 4) > 0 Then
                                    Paint_Pen2.Color = System.Drawing.Color.FromArgb(mArray(t, 4), clrx)
                                Else
                                    Paint_Pen2.Color = clrx
                                End If
                                gt.DrawPath(Paint_Pen2, mPaths(t))

                                If mArray(t, 4) > 0 Then
                                    Paint_brush.Color = System.Drawing.Color.FromArgb(mArray(t, 4), mColors(t))
                                Else
                                    Paint_brush.Color = mColors(t)
                                End If
                                gt.FillPath(Paint_brush, mPaths(t))

                            Else

                                ' Any other fill style draws only the outline, in the markup's
                                ' color.
                                If mArray(t, 4) > 0 Then
                                    Paint_Pen2.Color = System.Drawing.Color.FromArgb(mArray(t, 4), mColors(t))
                                Else
                                    Paint_Pen2.Color = mColors(t)
                                End If

                                gt.DrawPath(Paint_Pen2, mPaths(t))

                            End If

                        ElseIf mArray(t, 3) > 4 Then

                            ' This scheme has a default pen width of 3 rather than 4 and ignores
                            ' column 4's alpha.
                            If mArray(t, 5) > 0 Then
                                Paint_Pen2.Width = mArray(t, 5) * ratiox
                            Else
                                Paint_Pen2.Width = 3 * ratiox
                            End If

                            ' Style 1 gives a colored fill with a black border. Every other style
                            ' gives a colored border with a white fill.
                            If mArray(t, 6) = 1 Then
                                Paint_brush.Color = mColors(t)
                                Paint_Pen2.Color = Color.Black
                            Else
                                Paint_Pen2.Color = mColors(t)
                                Paint_brush.Color = Color.White
                            End If
                            ' The stroke is drawn before the fill, so the fill hides the inner
                            ' half of the border and only the outer half of the pen width shows.
                            gt.DrawPath(Paint_Pen2, mPaths(t))
                            gt.FillPath(Paint_brush, mPaths(t))

                        Else
                            ' Shapes with column 3 below 4 are drawn in gt's plain coordinates,
                            ' without the rotation used by scheme 4.
                            If mArray(t, 5) > 0 Then
                                Paint_Pen2.Width = mArray(t, 5) * ratiox
                            Else
                                Paint_Pen2.Width = 4 * ratiox
                            End If

                            If mArray(t, 6) = 1 Then

                                If mArray(t, 4) > 0 Then
                                    Paint_brush.Color = System.Drawing.Color.FromArgb(mArray(t, 4), mColors(t))
                                    Paint_Pen2.Width = 4 * ratiox
                                Else
                                    Paint_brush.Color = mColors(t)
                                End If
                                gt.FillPath(Paint_brush, mPaths(t))

                            ElseIf mArray(t, 6) = 2 Then
                                Dim clrx As Color
                                ' The border color is each channel of the fill color halved, so
                                ' (200,100,50) becomes (100,50,25). Fractions such as 127.5 are
                                ' rounded when converted to byte values.
                                clrx = System.Drawing.Color.FromArgb(255, mColors(t).R / 2, mColors(t).G / 2, mColors(t).B / 2)

                                If mArray(t, 4) > 0 Then
                                    Paint_Pen2.Color = System.Drawing.Color.FromArgb(mArray(t, 4), clrx)
                                    ' The border width is fixed at 2 × ratiox whatever column 5
                                    ' holds; the alpha only changes the color.
                                    Paint_Pen2.Width = 2 * ratiox
                                Else
                                    Paint_Pen2.Color = clrx
                                    Paint_Pen2.Width = 2 * ratiox
                                End If

                                gt.DrawPath(Paint_Pen2, mPaths(t))
                                If mArray(t, 4) > 0 Then
                                    Paint_brush.Color = System.Drawing.Color.FromArgb(mArray(t, 4), mColors(t))
                                Else
                                    Paint_brush.Color = mColors(t)
                                End If
                                gt.FillPath(Paint_brush, mPaths(t))

                            Else
                                If mArray(t, 6) > 2 Then

                                    ' Clipping to the path keeps the full-bitmap hatch lines
                                    ' inside the shape, until the clip is reset after them. Hatch
                                    ' spacing is 8 × ratiox for the grid and 5 × ratiox for the
                                    ' single-direction patterns.
                                    gt.SetClip(mPaths(t))
                                    ' The hatch lines use a pen 1 × ratiox wide in the markup's
                                    ' color, with column 4 as the alpha when it is positive.
                                    Dim p As Pen
                                    If mArray(t, 4) > 0 Then
                                        p = New Pen(Drawing.Color.FromArgb(mArray(t, 4), mColors(t)), ratiox)
                                    Else
                                        p = New Pen(mColors(t), ratiox)
                                    End If
                                    Select Case mArray(t, 6)
                                        Case 3
                                            For xk As Integer = 0 To bmp.Width Step 8 * ratiox
                                                gt.DrawLine(p, New Drawing.Point(xk, 0), New Drawing.Point(xk, bmp.Height))
                                            Next
                                            For xk As Integer = 0 To bmp.Height Step 8 * ratiox
                                                gt.DrawLine(p, New Drawing.Point(0, xk), New Drawing.Point(bmp.Width, xk))
                                            Next
                                        Case 4
                                            For xk As Integer = 0 To bmp.Height Step 5 * ratiox
                                                gt.DrawLine(p, New Drawing.Point(0, xk), New Drawing.Point(bmp.Width, xk))
                                            Next
                                        Case 5
                                            For xk As Integer = 0 To bmp.Width Step 5 * ratiox
                                                gt.DrawLine(p, New Drawing.Point(xk, 0), New Drawing.Point(xk, bmp.Height))
                                            Next
                                        Case 6
                                            ' Case 6 draws anti-diagonal lines where x + y equals
                                            ' xk, for xk running up to the larger bitmap
                                            ' dimension.
                                            For xk As Integer = 0 To Math.Max(bmp.Height, bmp.Width) Step 5 * ratiox
                                                gt.DrawLine(p, New Drawing.Point(0, xk), New Drawing.Point(xk, 0))
                                            Next
                                    End Select
                                    ' The clip must be lifted before the border is stroked, or the
                                    ' border would be cut to the inside half of the path.
                                    gt.ResetClip()
                                    p.Dispose()


                                    If mArray(t, 4) > 0 Then
                                        Paint_Pen2.Color = System.Drawing.Color.FromArgb(mArray(t, 4), mColors(t))
                                    Else
                                        Paint_Pen2.Color = mColors(t)
                                    End If

                                    ' The border is one unit thinner than column 5. A setting of 3
                                    ' gives a 2 × ratiox border, and a setting of 1 or less draws
                                    ' no border at all.
                                    Paint_Pen2.Width = (mArray(t, 5) - 1) * ratiox
                                    If mArray(t, 5) > 1 Then gt.DrawPath(Paint_Pen2, mPaths(t))
                                Else
                                    ' Column 14 picks a dotted or dashed border only when no alpha
                                    ' is set. With an alpha, the pen keeps the solid style set at
                                    ' the top of the loop.
                                    If mArray(t, 4) > 0 Then
                                        Paint_Pen2.Color = System.Drawing.Color.FromArgb(mArray(t, 4), mColors(t))
                                    Else
                                        If mArray(t, 14) = 1 Then
                                            Paint_Pen2.DashStyle = Drawing.Drawing2D.DashStyle.Dot
                                        ElseIf mArray(t, 14) = 2 Then
                                            Paint_Pen2.DashStyle = Drawing.Drawing2D.DashStyle.Dash
                                        Else
                                            Paint_Pen2.DashStyle = Drawing.Drawing2D.DashStyle.Solid
                                        End If
                                        Paint_Pen2.Color = mColors(t)
                                    End If

                                    gt.DrawPath(Paint_Pen2, mPaths(t))
                                End If
                            End If
                        End If

                    ElseIf mOptions(t) = "path" Then

                        ' Column 7 chooses arrowheads: 1 puts one at the end, 2 at the start and 3
                        ' at both ends. Any other value gives round caps at both ends.
                        Select Case mArray(t, 7)
                            Case 1
                                Dim cap As Drawing.Drawing2D.AdjustableArrowCap
                                ' An AdjustableArrowCap is measured in multiples of the pen width,
                                ' so the arrowhead grows with column 5.
                                cap = New Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomEndCap = cap
                                Paint_Pen2.StartCap = Drawing.Drawing2D.LineCap.Round
                            Case 2
                                Dim cap As Drawing.Drawing2D.AdjustableArrowCap
                                cap = New Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = cap
                                Paint_Pen2.EndCap = Drawing.Drawing2D.LineCap.Round
                            Case 3
                                Dim cap As Drawing.Drawing2D.AdjustableArrowCap
                                cap = New Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = cap
                                Paint_Pen2.CustomEndCap = cap
                            Case Else
                                Paint_Pen2.StartCap = Drawing.Drawing2D.LineCap.Round
                                Paint_Pen2.EndCap = Drawing.Drawing2D.LineCap.Round
                        End Select

                        If mArray(t, 5) > 0 Then
                            Paint_Pen2.Width = mArray(t, 5) * ratiox
                        Else
                            Paint_Pen2.Width = 4 * ratiox
                        End If

                        If mArray(t, 14) = 1 Then
                            Paint_Pen2.DashStyle = Drawing.Drawing2D.DashStyle.Dot
                        ElseIf mArray(t, 14) = 2 Then
                            Paint_Pen2.DashStyle = Drawing.Drawing2D.DashStyle.Dash
                        Else
                            Paint_Pen2.DashStyle = Drawing.Drawing2D.DashStyle.Solid
                        End If



                        If mArray(t, 6) = 1 Then
                            If mArray(t, 4) > 0 Then
                                Paint_brush.Color = System.Drawing.Color.FromArgb(mArray(t, 4), mColors(t))
                            Else
                                Paint_brush.Color = mColors(t)
                                ' A pure white fill with no alpha is drawn as light grey
                                ' (240,240,240).
                                If mColors(t) = Color.White Then
                                    Paint_brush.Color = Color.FromArgb(255, 240, 240, 240)
                                End If
                            End If

                            gt.FillPath(Paint_brush, mPaths(t))
                        ElseIf mArray(t, 6) = 2 Then

                            ' CloseFigure changes the stored path in mPaths(t) itself, not a copy,
                            ' so the path stays closed for every later use.
                            mPaths(t).CloseFigure()
                            Dim clrx As Color
                            ' The border is the fill color at half strength in each channel, and
                            ' its pen width still comes from column 5.
                            clrx = Color.FromArgb(mColors(t).R * 0.5, mColors(t).G * 0.5, mColors(t).B * 0.5)
                            If mArray(t, 4) > 0 Then
                                Paint_Pen2.Color = System.Drawing.Color.FromArgb(mArray(t, 4), clrx)
                            Else
                                Paint_Pen2.Color = clrx
                            End If
                            gt.DrawPath(Paint_Pen2, mPaths(t))

                            If mArray(t, 4) > 0 Then
                                Paint_brush.Color = System.Drawing.Color.FromArgb(mArray(t, 4), mColors(t))
                            Else
                                Paint_brush.Color = mColors(t)
                            End If
                            gt.FillPath(Paint_brush, mPaths(t))

                        Else
                            If mArray(t, 6) > 2 Then

                                ' The hatching here follows the same rules as the outline scheme
                                ' above: lines are clipped to the path, spaced 8 × ratiox for the
                                ' grid and 5 × ratiox for the single-direction patterns.
                                gt.SetClip(mPaths(t))
                                Dim p As Pen
                                If mArray(t, 4) > 0 Then
                                    p = New Pen(Drawing.Color.FromArgb(mArray(t, 4), mColors(t)), ratiox)
                                Else
                                    p = New Pen(mColors(t), ratiox)
                                End If
                                Select Case mArray(t, 6)
                                    Case 3
                                        For xk As Integer = 0 To bmp.Width Step 8 * ratiox
                                            gt.DrawLine(p, New Drawing.Point(xk, 0), New Drawing.Point(xk, bmp.Height))
                                        Next
                                        For xk As Integer = 0 To bmp.Height Step 8 * ratiox
                                            gt.DrawLine(p, New Drawing.Point(0, xk), New Drawing.Point(bmp.Width, xk))
                                        Next
                                    Case 4
                                        For xk As Integer = 0 To bmp.Height Step 5 * ratiox
                                            gt.DrawLine(p, New Drawing.Point(0, xk), New Drawing.Point(bmp.Width, xk))
                                        Next
                                    Case 5
                                        For xk As Integer = 0 To bmp.Width Step 5 * ratiox
                                            gt.DrawLine(p, New Drawing.Point(xk, 0), New Drawing.Point(xk, bmp.Height))
                                        Next
                                    Case 6
                                        For xk As Integer = 0 To Math.Max(bmp.Height, bmp.Width) Step 5 * ratiox
                                            gt.DrawLine(p, New Drawing.Point(0, xk), New Drawing.Point(xk, 0))
                                        Next
                                End Select
                                gt.ResetClip()
                                p.Dispose()

                                Paint_Pen2.Width = 1 * ratiox
                                If mArray(t, 4) > 0 Then
                                    Paint_Pen2.Color = System.Drawing.Color.FromArgb(mArray(t, 4), mColors(t))
                                Else
                                    Paint_Pen2.Color = mColors(t)
                                End If

                                ' This width replaces the 1 × ratiox set a few lines above. The
                                ' border is column 5 minus one and is drawn only when that result
                                ' is positive.
                                Paint_Pen2.Width = (mArray(t, 5) - 1) * ratiox

                                If mArray(t, 5) > 1 Then gt.DrawPath(Paint_Pen2, mPaths(t))
                            Else
                                If mArray(t, 4) > 0 Then
                                    Paint_Pen2.Color = System.Drawing.Color.FromArgb(mArray(t, 4), mColors(t))
                                Else
                                    Paint_Pen2.Color = mColors(t)
                                End If

                                gt.DrawPath(Paint_Pen2, mPaths(t))
                            End If
                        End If

                    ElseIf mOptions(t) = "line" Then


                        ' Straight lines use NoAnchor caps where paths use round caps; arrowheads
                        ' are chosen by column 7 in the same way.
                        Select Case mArray(t, 7)
                            Case 1
                                Dim cap As Drawing.Drawing2D.AdjustableArrowCap
                                cap = New Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomEndCap = cap
                                Paint_Pen2.StartCap = Drawing.Drawing2D.LineCap.NoAnchor
                            Case 2
                                Dim cap As Drawing.Drawing2D.AdjustableArrowCap
                                cap = New Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = cap
                                Paint_Pen2.EndCap = Drawing.Drawing2D.LineCap.NoAnchor
                            Case 3
                                Dim cap As Drawing.Drawing2D.AdjustableArrowCap
                                cap = New Drawing.Drawing2D.AdjustableArrowCap(4, 4)
                                Paint_Pen2.CustomStartCap = cap
                                Paint_Pen2.CustomEndCap = cap
                            Case Else
                                Paint_Pen2.StartCap = Drawing.Drawing2D.LineCap.NoAnchor
                                Paint_Pen2.EndCap = Drawing.Drawing2D.LineCap.NoAnchor
                        End Select

                        If mArray(t, 5) > 0 Then
                            Paint_Pen2.Width = mArray(t, 5) * ratiox
                        Else
                            Paint_Pen2.Width = 4 * ratiox
                        End If

                        If mArray(t, 4) > 0 Then
                            Paint_Pen2.Color = System.Drawing.Color.FromArgb(mArray(t, 4), mColors(t))
                        Else
                            Paint_Pen2.Color = mColors(t)
                        End If


                        If mArray(t, 14) = 1 Then
                            Paint_Pen2.DashStyle = Drawing.Drawing2D.DashStyle.Dot
                        ElseIf mArray(t, 14) = 2 Then
                            Paint_Pen2.DashStyle = Drawing.Drawing2D.DashStyle.Dash
                        Else
                            Paint_Pen2.DashStyle = Drawing.Drawing2D.DashStyle.Solid
                        End If

                        ' A nonzero column 13 bends the line into a circular arc through its first
                        ' and last points. The value sets how far the arc bulges from the straight
                        ' chord, and its sign sets which side the bulge is on.
                        If mArray(t, 13) <> 0 Then

                            Dim rad As Integer = mArray(t, 13)

                            Dim direc As Boolean = False
                            ' A negative bulge swaps the start and end points, which flips the
                            ' side the arc curves toward.
                            If rad < 0 Then
                                direc = True
                            End If
                            rad = Math.Abs(rad) * ratiox

                            Dim startPoint As PointF, endPoint As PointF
                            If direc = False Then
                                startPoint = mPaths(t).PathPoints(0)
                                endPoint = mPaths(t).GetLastPoint
                            Else
                                endPoint = mPaths(t).PathPoints(0)
                                startPoint = mPaths(t).GetLastPoint
                            End If

                            ' lenx is the chord length, stored as an Integer. For points (0,0) and
                            ' (100,0) it is 100.
                            Dim lenx As Integer = Math.Sqrt((endPoint.X - startPoint.X) * (endPoint.X - startPoint.X) + (endPoint.Y - startPoint.Y) * (endPoint.Y - startPoint.Y))
                            Dim ang As Single, len As Integer, ang1 As Single

                            ' Acos gives the chord's direction in degrees, from 0 to 180 only. If
                            ' both points are the same, 0/0 gives NaN, the test below is False,
                            ' and the angle falls back to 0.1.
                            ang = Math.Acos((endPoint.X - startPoint.X) / lenx) * 180 / Math.PI
                            If ang >= 0.1 Then
                            Else
                                ang = 0.1
                            End If
                            ' Acos cannot tell upward from downward, so a chord pointing toward
                            ' smaller Y is mirrored into the 180 to 360 range.
                            If endPoint.Y - startPoint.Y < 0 Then
                                ang = 360 - ang

                            End If

                            ' This is the circle radius found from half the chord and the bulge
                            ' height. With lenx=100 and a bulge of 20 it is (2500+400)/40 = 72.5,
                            ' which is stored as an Integer.
                            len = (lenx / 2 * (lenx / 2) + (rad * rad)) / (rad * 2)

                            Dim lend As Single = len * 2
                            ' ang2 is the arc's central angle, twice Acos((radius −
                            ' bulge)/radius). With radius 72 and bulge 20 that is about 88°. A
                            ' bulge larger than half the chord makes the arc sweep more than 180°.
                            Dim ang2 As Integer = Math.Acos((len - rad) / len) * 180 / Math.PI * 2
                            ' Pointing the arc's middle at ang + 270 puts the bulge perpendicular
                            ' to the chord. Subtracting half the sweep centers the arc on that
                            ' direction.
                            ang1 = ang + 270 - ang2 / 2

                            Dim gptemp As New Drawing.Drawing2D.GraphicsPath

                            ' The arc's bounding square of side 2 × radius is placed at the start
                            ' point first. The translation below then moves the arc so that its
                            ' first point lands exactly on the start point.
                            gptemp.AddArc(New Rectangle(startPoint.X, startPoint.Y, lend, lend), ang1, ang2)

                            Dim xd1, yd1 As Integer

                            ' The offset is the distance from the arc's first point to the start
                            ' point. The drawing is shifted by it, and the stored path in
                            ' mPaths(t) is not drawn for arcs.
                            xd1 = startPoint.X - gptemp.PathPoints(0).X
                            yd1 = startPoint.Y - gptemp.PathPoints(0).Y

                            gt.TranslateTransform(xd1, yd1)
                            gt.DrawPath(Paint_Pen2, gptemp)
                            gptemp.Dispose()
                        Else
                            ' A line colored exactly (245,245,245) is drawn in pure white, even
                            ' when an alpha was set above.
                            If mColors(t) = Color.FromArgb(255, 245, 245, 245) Then
                                Paint_Pen2.Color = Color.White
                            End If
                            gt.DrawPath(Paint_Pen2, mPaths(t))
                        End If

                    ElseIf mOptions(t) = "text" Then

                        Dim rb As RectangleF, fr As Boolean
                        ' rb is the text's box; its top-left corner is the point the string is
                        ' drawn from.
                        rb = mPaths(t).GetBounds
                        Dim rc As Rectangle
                        fr = False

                        ' For right angles the rotation and translation are built so that the
                        ' point (rb.X, rb.Y) maps onto itself. The text therefore turns about its
                        ' own top-left corner. Any other angle uses the bounds-alignment method in
                        ' the Else branch.
                        Select Case mArray(t, 2)
                            Case 90
                                gt.RotateTransform(90)
                                ' Tracing the 90° case: the translation is applied first, taking
                                ' (rb.X, rb.Y) to (rb.Y, −rb.X), and the 90° rotation then returns
                                ' it to (rb.X, rb.Y). The 270° and 180° cases work out the same
                                ' way.
                                gt.TranslateTransform(rb.Y - rb.X, -rb.X - rb.Y)
                                rc.X = rb.X - rb.Height
                                rc.Y = rb.Y
                                rc.Width = rb.Height
                                rc.Height = rb.Width
                                fr = True

                            Case 270

                                gt.RotateTransform(270)
                                gt.TranslateTransform(-rb.Y - rb.X, rb.X - rb.Y)
                                rc.X = rb.X
                                rc.Y = rb.Y - rb.Width
                                rc.Width = rb.Height
                                rc.Height = rb.Width
                                fr = True
                            Case 180
                                gt.RotateTransform(180)
                                gt.TranslateTransform(-rb.X - rb.X, -rb.Y - rb.Y)
                                rc.X = rb.X - rb.Width
                                rc.Y = rb.Y - rb.Height
                                rc.Width = rb.Width
                                rc.Height = rb.Height
                                fr = True
                            ' Angles of 0 and 360 draw upright text with no transform, but still
                            ' get the column 16 alignment.
                            Case 360
                                fr = True
                            Case 0
                                fr = True
                        End Select


                        ' Pen widths are multiplied by ratiox, but the stored font size is divided
                        ' by it. Size 12 with a ratiox of 2 draws at 6.
                        Dim f As New Font(mFonts(t).Name, mFonts(t).Size / ratiox, mFonts(t).Style)

                        If fr = True Then
                            Paint_brush.Color = mColors(t)

                            Dim sf As New StringFormat
                            ' Because the string is drawn from a point, Far alignment ends the
                            ' text at rb.X and Center alignment centers it on rb.X. Near, the
                            ' default, starts the text there.
                            If mArray(t, 16) = 2 Then
                                sf.Alignment = StringAlignment.Far
                            Else
                                If mArray(t, 16) = 1 Then
                                    sf.Alignment = StringAlignment.Center
                                Else
                                    sf.Alignment = StringAlignment.Near
                                End If
                            End If

                            gt.DrawString(mText(t), f, Paint_brush, rb.X, rb.Y, sf)

                        Else

                            ' Text at any angle other than 0, 90, 180, 270 or 360 is drawn without
                            ' column 16 alignment.
                            Paint_brush.Color = mColors(t)

                            Dim r As Rectangle = New Rectangle(rb.X, rb.Y, rb.Width, rb.Height)

                            Dim mymatrix As New Drawing.Drawing2D.Matrix
                            mymatrix.Rotate(mArray(t, 2), MatrixOrder.Prepend)
                            Dim mygraphicspath As New Drawing.Drawing2D.GraphicsPath
                            mygraphicspath.AddRectangle(r)
                            mygraphicspath.Transform(mymatrix)
                            Dim r2 As RectangleF
                            r2 = mygraphicspath.GetBounds

                            Dim dx As Integer
                            Dim dy As Integer


                            ' This uses the same offset as the rotated outline shapes, so the
                            ' rotated text's bounding box keeps the unrotated box's top-left
                            ' corner.
                            dx = r.X - r2.X
                            dy = r.Y - r2.Y

                            mygraphicspath.Dispose()
                            gt.TranslateTransform(dx, dy)
                            gt.RotateTransform(mArray(t, 2), MatrixOrder.Prepend)
                            gt.DrawString(mText(t), f, Paint_brush, rb.X, rb.Y)

                        End If
                        f.Dispose()

                    ElseIf mOptions(t) = "image" Or mOptions(t) = "barcode" Or mOptions(t) = "curved text" Then
                        Dim rb As RectangleF
                        rb = mPaths(t).GetBounds

                        ' A positive column 4 draws the picture partly transparent. The color
                        ' matrix multiplies every pixel's alpha by column 4 divided by 255.
                        If mArray(t, 4) > 0 Then

                            ' For example, 128 gives about 0.5, so fully opaque pixels come out at
                            ' half opacity.
                            Dim it As Single = mArray(t, 4) / 255


                            Dim bmatrix As Single()() = {New Single() {1, 0, 0, 0, 0},
                                                    New Single() {0, 1, 0, 0, 0},
                                                    New Single() {0, 0, 1, 0, 0},
                                                    New Single() {0, 0, 0, it, 0},
                                                    New Single() {0, 0, 0, 0, 1}}
                            Dim cm As New ColorMatrix(bmatrix)
                            Dim ia As New ImageAttributes()
                            ia.SetColorMatrix(cm, ColorMatrixFlag.Default, ColorAdjustType.Bitmap)
                            ' The picture keeps its proportions. A tall or square picture takes
                            ' rb's width and a scaled height, so a 200×400 image in a 100-wide box
                            ' is drawn 100×200. A wide picture takes rb's height and a scaled
                            ' width.
                            If mImage(t).Height >= mImage(t).Width Then
                                gt.DrawImage(mImage(t), New Rectangle(rb.X, rb.Y, rb.Width, rb.Width / mImage(t).Width * mImage(t).Height),
                                         0, 0, mImage(t).Width, mImage(t).Height, GraphicsUnit.Pixel, ia)
                            Else
                                gt.DrawImage(mImage(t), New Rectangle(rb.X, rb.Y, rb.Height / mImage(t).Height * mImage(t).Width, rb.Height),
                                         0, 0, mImage(t).Width, mImage(t).Height, GraphicsUnit.Pixel, ia)
                            End If
                        Else
                            If mOptions(t) = "curved text" Then


                                ' With no alpha, every option here uses the same sizing rule as
                                ' above, drawn straight without ImageAttributes.
                                If mImage(t).Height >= mImage(t).Width Then
                                    gt.DrawImage(mImage(t), rb.X, rb.Y, rb.Width, rb.Width / mImage(t).Width * mImage(t).Height)
                                Else
                                    gt.DrawImage(mImage(t), rb.X, rb.Y, rb.Height / mImage(t).Height * mImage(t).Width, rb.Height)
                                End If


                            Else
                                If mImage(t).Height >= mImage(t).Width Then
                                    gt.DrawImage(mImage(t), rb.X, rb.Y, rb.Width, rb.Width / mImage(t).Width * mImage(t).Height)
                                Else
                                    gt.DrawImage(mImage(t), rb.X, rb.Y, rb.Height / mImage(t).Height * mImage(t).Width, rb.Height)
                                End If
                            End If

                        End If


                    End If
                End If
                ' Rotated outlines, arcs and text leave a transform on gt. Clearing it here keeps
                ' any drawing after the loop in plain coordinates. The reset at the start of the
                ' next valid markup also covers a markup that threw before reaching this line.
                gt.ResetTransform()
                Catch ex As Exception
                    ' The failed markup may be partly drawn, and its transform is left on gt until
                    ' the next markup resets it.
                    Beep()
                End Try

            Next
            ' This is reached only when the whole loop finishes; the outer handler beeps if it or
            ' the loop setup throws.
            PanelResize.Visible = False
        Catch ex As Exception
            Beep()
        End Try

    End Sub


#End Region

End Class
