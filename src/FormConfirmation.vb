''' <summary>
''' Lets the user finish, close, undo or discard a polyline held in the shared
''' ModuleMarkup.linepath. Confirming scales its points to the bitmap's size, stores them as a new
''' markup item in the ModuleMarkup arrays, and resets linepath to an empty path. Cancel and the
''' window's close button instead dispose the pending path and restore the default cursor. Every
''' exit hides the form rather than closing it, so it can be shown again. Undo rebuilds linepath
''' without its last point and redraws it.
''' </summary>
Public Class FormConfirmation
    Private Sub ButtonConfirmOK_Click(sender As Object, e As EventArgs) Handles ButtonConfirmOK.Click
        ' Finishes the path as an open figure; Close below passes True to join its ends.
        confirmpath(False)
    End Sub
    Private Sub ButtonConfirmClose_Click(sender As Object, e As EventArgs) Handles ButtonConfirmClose.Click
        confirmpath(True)
    End Sub
    Private Sub ButtonConfirmCancel_Click(sender As Object, e As EventArgs) Handles ButtonConfirmCancel.Click
        ModuleMain.frmImage.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        ModuleMarkup.operationtype = ""
        If ModuleMarkup.linepath IsNot Nothing Then
            Try
                ModuleMarkup.linepath.Dispose()
                ' An empty path replaces the disposed one so linepath never refers to a disposed
                ' object.
                ModuleMarkup.linepath = New Drawing2D.GraphicsPath
            Catch ex As Exception
            End Try
            ModuleMain.frmImage.PictureBox1.Refresh()
        End If
        Me.Hide()
    End Sub
    Sub confirmpath(close As Boolean)
        ' The ratios map display coordinates to bitmap pixels: a 2000-pixel-wide bmp shown from a
        ' 500-pixel image gives ratiox 4, so X 10.6 becomes 42.4, rounded to 42 in the Integer.
        Try
            'validates the object, assuming path has happened.
            ModuleMarkup.ratiox = ModuleMarkup.bmp.Width / ModuleMain.frmImage.PictureBox1.Image.Width
            ModuleMarkup.ratioy = ModuleMarkup.bmp.Height / ModuleMain.frmImage.PictureBox1.Image.Height
            ModuleMarkup.operationtype = ""
            ModuleMain.frmImage.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
            ModuleMarkup.mCount_increase()
            Dim countx As Integer = 0
            Dim p1x, p2x As Integer
            Dim p1y, p1y2, p2y, p2y2 As Integer
            ' Every array written below is indexed by mCount as it stands after mCount_increase,
            ' so all parts of the new item share one slot.
            ModuleMarkup.mPaths(ModuleMarkup.mCount) = New Drawing2D.GraphicsPath
            ' A two-point path is saved as a single line; anything else becomes a chain of
            ' segments.
            If ModuleMarkup.linepath.PointCount = 2 Then
                p1x = ModuleMarkup.linepath.PathPoints(0).X * ModuleMarkup.ratiox
                p1y = ModuleMarkup.linepath.PathPoints(0).Y * ModuleMarkup.ratioy
                p2x = ModuleMarkup.linepath.PathPoints(1).X * ModuleMarkup.ratiox
                p2y = ModuleMarkup.linepath.PathPoints(1).Y * ModuleMarkup.ratioy
                ModuleMarkup.mPaths(ModuleMarkup.mCount).AddLine(p1x, p1y, p2x, p2y)
                ModuleMarkup.mOptions(ModuleMarkup.mCount) = "line"
            Else
                ' Each pass joins point i0 to i0+1, so 4 points give 3 segments.
                countx = ModuleMarkup.linepath.PointCount - 2
                For i0 As Integer = 0 To countx
                    p1x = ModuleMarkup.linepath.PathPoints(i0).X * ModuleMarkup.ratiox
                    p1y2 = ModuleMarkup.linepath.PathPoints(i0).Y * ModuleMarkup.ratioy
                    p2x = ModuleMarkup.linepath.PathPoints(i0 + 1).X * ModuleMarkup.ratiox
                    p2y2 = ModuleMarkup.linepath.PathPoints(i0 + 1).Y * ModuleMarkup.ratioy
                    ModuleMarkup.mPaths(ModuleMarkup.mCount).AddLine(p1x, p1y2, p2x, p2y2)
                Next
                If close = True Then
                    ModuleMarkup.mPaths(ModuleMarkup.mCount).CloseFigure()
                    ' Column 15 records that the figure was closed; column 5 below holds the line
                    ' thickness.
                    ModuleMarkup.mArray(ModuleMarkup.mCount, 15) = 1
                End If
                ModuleMarkup.mOptions(ModuleMarkup.mCount) = "path"
            End If
            ModuleMarkup.mColors(ModuleMarkup.mCount) = Color.Black
            ModuleMarkup.mArray(ModuleMarkup.mCount, 5) = ModuleMarkup.LineThickness
            ' The new item becomes the current one and is marked valid before the pending path is
            ' reset for the next drawing.
            ModuleMarkup.currentitem = ModuleMarkup.mCount
            ModuleMarkup.mvalidate(ModuleMarkup.mCount) = True
            ModuleMarkup.linepath.Dispose()
            ModuleMarkup.linepath = New Drawing2D.GraphicsPath
            ModuleMain.frmImage.PictureBox1.Refresh()
            Me.Hide()
        Catch ex As Exception
            ' Any failure just hides the form, leaving linepath untouched if the error came before
            ' its reset.
            Me.Hide()
        End Try
    End Sub
    ''' <summary>
    ''' The window's close button discards the path and ends the tool, as Cancel does, and keeps the
    ''' form alive for reuse; a close by Windows or the application goes on.
    ''' </summary>
    Private Sub FormConfirmation_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        abort()
        ' abort leaves operationtype set, so it is cleared here.
        ModuleMarkup.operationtype = ""
        Me.Hide()
        e.Cancel = e.CloseReason = CloseReason.UserClosing
    End Sub
    Private Sub FormConfirmation_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = ModuleMarkup.wincolor
    End Sub

    Private Sub ButtonUndo_Click(sender As Object, e As EventArgs) Handles ButtonUndo.Click
        Try
            Dim path As New System.Drawing.Drawing2D.GraphicsPath
            ' Rebuilding from pairs 0 to PointCount-3 drops the last point: 5 points give segments
            ' 0-1, 1-2 and 2-3, keeping 4 points.
            Dim countx As Integer = ModuleMarkup.linepath.PointCount - 3
            Dim p1, p2 As System.Drawing.Point
            For i0 As Integer = 0 To countx
                p1.X = ModuleMarkup.linepath.PathPoints(i0).X
                p1.Y = ModuleMarkup.linepath.PathPoints(i0).Y
                p2.X = ModuleMarkup.linepath.PathPoints(i0 + 1).X
                p2.Y = ModuleMarkup.linepath.PathPoints(i0 + 1).Y
                path.AddLine(p1.X, p1.Y, p2.X, p2.Y)
            Next
            ModuleMarkup.linepath = path.Clone
            ModuleMain.frmImage.PictureBox1.Refresh()
            ' The refresh repaints first, then the shortened path is drawn over it in dark red.
            ModuleMarkup.gpb.DrawPath(New Pen(Color.DarkRed, 3), ModuleMarkup.linepath)
        Catch ex As Exception
            Beep()
        End Try
    End Sub
    Sub abort()
        Try
            ModuleMain.frmImage.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
            If ModuleMarkup.linepath IsNot Nothing Then
                ModuleMarkup.linepath.Dispose()
                ModuleMarkup.linepath = New Drawing2D.GraphicsPath
                ModuleMain.frmImage.PictureBox1.Refresh()
            End If
            Me.Hide()
        Catch ex As Exception

        End Try
    End Sub

End Class
