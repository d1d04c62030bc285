''' <summary>
''' Runs a full-screen selection overlay: pressing the left or middle button on pic fixes an anchor,
''' dragging updates the shared drawX, drawY, drawWidth and drawHeight and paints an outline or a
''' filled rectangle, and Enter or the Finish menu copies that rectangle of the desktop into a
''' bitmap. The selection values, the pen and the backing bitmap are fields kept outside this class,
''' so they persist between openings. Load rebuilds the backing bitmap, and FormClosed zeroes the
''' selection once a capture exists. A capture is stored in drawBitmapBuffer, scaled into frmMain's
''' picture box, and the overlay then closes. Every close brings frmMain back, because FormClosed
''' shows it.
''' </summary>
Public Class frmFullscreen

    ''' <summary>
    ''' The fill colour is read from settings once, when the form is built, and serves both the
    ''' filled rectangle and the position text.
    ''' </summary>
    Dim fillBrush As New SolidBrush(My.Settings.Fullscreen_Draw_FillColor)
    Dim f As New Font("arial", 10, FontStyle.Bold)

    Public Sub drawPositionAndDimensions()
        Dim g As Drawing.Graphics
        g = pic.CreateGraphics
        ' Cursor.Position is in screen coordinates but is used here as pic coordinates, offset 5
        ' px right and 5 px up. The text goes onto a temporary Graphics, so the next pic.Refresh
        ' erases it.
        g.DrawString(Cursor.Position.ToString & ControlChars.CrLf & ControlChars.CrLf & drawWidth.ToString & " x " & drawHeight.ToString, f, fillBrush, Cursor.Position.X + 5, Cursor.Position.Y - 5)
        g.Dispose()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        frmMain.Show()
    End Sub

    Private Sub frmFullscreen_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.Show()
        If Not drawBitmapBuffer Is Nothing Then
            ' The labels are updated and the shared selection is zeroed only after a capture
            ' exists, so the next opening starts from an empty rectangle.
            frmMain.lblImageWidth.Text = "Snapshot Width: " & drawBitmapBuffer.Size.Width.ToString
            frmMain.lblImageHeight.Text = "Snapshot Height: " & drawBitmapBuffer.Size.Height.ToString
            drawX = 0 : drawY = 0
            lblCursorPosition.Text = Nothing
            drawHeight = 0 : drawWidth = 0
        End If
    End Sub

    Private Sub frmFullscreen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub

    Private Sub frmFullscreen_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Try
            If e.KeyCode = Keys.Enter Then
                ' The early return happens only when both sides are zero or less. A selection with
                ' just one zero side reaches the Bitmap constructor, and the catch below reports
                ' that error.
                If drawWidth <= 0 AndAlso drawHeight <= 0 Then Exit Sub
                ' The overlay is hidden and refreshed before copying, so the desktop pixels under
                ' it are captured instead of the drawn rectangle.
                Me.Hide()
                Dim myClientRect As New windowRectangle
                Dim hwndDesktop As IntPtr = GetDesktopWindow()
                GetWindowRect(hwndDesktop, myClientRect)
                Dim drawingSize As New Size(drawWidth, drawHeight)
                Dim b As New Bitmap(drawingSize.Width, drawingSize.Height)
                Dim g As Graphics = Graphics.FromImage(b)

                g.Clear(Color.Transparent)
                Me.Refresh()

                Dim desktopDeviceContext As IntPtr = GetWindowDC(hwndDesktop)
                ' Copies drawWidth x drawHeight pixels, starting at (drawX, drawY) of the desktop
                ' window's DC, into the bitmap at (0,0).
                BitBlt(g.GetHdc, 0, 0, drawingSize.Width, drawingSize.Height, desktopDeviceContext, drawX, drawY, SRCCOPY)
                drawBitmapBuffer = b
                ' The HDC taken from g must be released before g is used again for GDI+ drawing,
                ' such as the cursor image below.
                g.ReleaseHdc()
                ReleaseDC(hwndDesktop, desktopDeviceContext)

                ' The cursor goes over the copied pixels, at its place within the selection.
                If frmMain.chkCaptureWithMouseCursor.Checked Then
                    ' Only the pointer's X is tested against the selection. The image is placed at
                    ' the pointer minus the hotspot minus the selection origin. For example, the
                    ' pointer at (150,90) with hotspot (1,1) and origin (100,50) draws at (49,39)
                    ' in the bitmap.
                    If Cursor.Position.X >= drawX Then
                        If Cursor.Position.X <= drawingSize.Width + drawX Then
                            If frmMain.tsMnuInvertMouseIcon.Checked Then
                                g.DrawImage(InvertImage(getCursorIconImage, False), Cursor.Position - mouseHotspot - New Size(drawX, drawY))
                            Else
                                g.DrawImage(getCursorIconImage, Cursor.Position - mouseHotspot - New Size(drawX, drawY))
                            End If
                        End If
                    End If
                End If
                g.Dispose()

                ' The preview gets a resized copy made for the picture box's size, while b itself
                ' stays in drawBitmapBuffer at full size.
                frmMain.picImage.Image = resizeScreenShot(b, frmMain.picImage.Width, frmMain.picImage.Height, drawingSize.Width, drawingSize.Height)
                frmMain.picImage.SizeMode = PictureBoxSizeMode.CenterImage
                frmMain.cMnuViewImageFitSize.PerformClick()
                frmMain.tsLblInformation.Text = "Your selection was Captured. The size is: " & b.Size.ToString
                Me.Close()
                frmMain.Show()
            End If
        Catch ex As Exception
            ' On any capture error the overlay closes and frmMain returns, unlike the Finish menu,
            ' which shows the overlay again.
            MessageBox.Show(ex.Message & ControlChars.CrLf & ControlChars.CrLf & "Make sure your drawing/selecting an area with the Width and Height higher than 0", " Error Capturing Selected Area", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            frmMain.Show()
        End Try

    End Sub

    Private Sub frmFullscreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This is the backing bitmap for the bitmap draw mode. It is sized from the form at Load,
        ' and shapes past its bounds are clipped. The last overlay's bitmap is freed first.
        If Not drawOutlineOrFillBitmap Is Nothing Then
            drawOutlineOrFillGraphics.Dispose()
            drawOutlineOrFillBitmap.Dispose()
        End If
        drawOutlineOrFillBitmap = New Drawing.Bitmap(Me.Size.Width, Me.Size.Height)
        drawOutlineOrFillGraphics = Graphics.FromImage(drawOutlineOrFillBitmap)
        ' These styles make later paints double-buffered, which reduces flicker while the
        ' rectangle is redrawn on every move.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        drawOutlineOrFillGraphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' The hint appears only while this setting is True, and it is cleared right after being
        ' shown.
        If My.Settings.isSelectedAreaFirstRun Then
            MessageBox.Show("All you need to do is use your Mouse to draw on the area of the screen you want to take a snapshot of and then press the Enter Key on your Keyboard!", "  First Time Running", MessageBoxButtons.OK, MessageBoxIcon.Information)
            My.Settings.isSelectedAreaFirstRun = False
        End If
    End Sub

    Private Sub frmFullscreen_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick, pic.MouseDoubleClick
        ' A double-click on the form or on pic leaves without capturing.
        Me.Close()
        frmMain.Show()
    End Sub

    Private Sub pic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Middle Then
                ' The press point becomes both the current origin and the fixed anchor that
                ' MouseMove measures from.
                drawX = e.X
                drawY = e.Y
                drawRedirectX = e.X
                drawRedirectY = e.Y
                ' The previous pen is disposed and rebuilt from the current drawPenColor and
                ' drawPenSize on each press, so drawDrawPen must already hold a pen before the
                ' first press.
                drawDrawPen.Dispose()
                drawDrawPen = New Pen(drawPenColor, drawPenSize)
                drawDrawPen.DashStyle = Drawing2D.DashStyle.Dot
                Me.Cursor = Cursors.Cross
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub pic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic.MouseMove
        Try
            ' The label is refreshed on every move, even when no button is held, so it always
            ' shows the last selection size.
            lblCursorPosition.Text = "Position: " & Cursor.Position.ToString & ControlChars.CrLf & ControlChars.CrLf & "Size: " & drawWidth.ToString & "  x " & drawHeight.ToString & ControlChars.CrLf & ControlChars.CrLf & "Press Enter When Finished" & ControlChars.CrLf & ControlChars.CrLf & "Or Escape Key to Exit"
            If lblCursorPosition.Right < Me.Width Then

            End If
            If e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Middle Then
                ' The press point stays in drawRedirectX/Y. A drag left of or above it moves the
                ' origin to the pointer and measures back to that point. Press at (100,50) and
                ' move to (40,80): drawX = 40, drawWidth = 60, drawY = 50, drawHeight = 30. A drag
                ' right of or below it puts the origin back on that point.
                If Not (e.X - drawX = drawWidth) Or Not (e.Y - drawY = drawHeight) Then
                    If e.Y > drawRedirectY Then
                        drawY = drawRedirectY
                        drawHeight = (e.Y - drawY)
                    Else
                        drawHeight = drawRedirectY - e.Y 'redirect
                        drawY = e.Y
                    End If

                    If e.X > drawRedirectX Then
                        drawX = drawRedirectX
                        drawWidth = (e.X - drawX)
                    Else
                        drawWidth = drawRedirectX - e.X
                        drawX = e.X
                    End If

                    ' The style setting chooses a dotted outline (True) or a rectangle filled with
                    ' fillBrush. The mode setting chooses between drawing straight onto pic after
                    ' a Refresh and drawing into the backing bitmap.
                    If My.Settings.Fullscreen_Draw_Style_Default = True Then
                        If My.Settings.Fullscreen_Draw_Mode_Default = True Then
                            ' Refresh erases the previous frame's rectangle and text before the
                            ' new rectangle is drawn on a temporary Graphics.
                            pic.Refresh()
                            Using picGraphics As Graphics = pic.CreateGraphics
                                picGraphics.DrawRectangle(drawDrawPen, drawX, drawY, drawWidth, drawHeight)
                            End Using
                        Else
                            ' In bitmap mode, each frame clears the whole backing bitmap to pic's
                            ' colour and reassigns it as pic.Image. Shapes outside the bitmap's
                            ' Load-time size are lost.
                            drawOutlineOrFillGraphics.Clear(pic.BackColor)
                            drawOutlineOrFillGraphics.DrawRectangle(drawDrawPen, drawX, drawY, drawWidth, drawHeight)
                            pic.Image = drawOutlineOrFillBitmap
                        End If
                    Else
                        If My.Settings.Fullscreen_Draw_Mode_Default = True Then
                            pic.Refresh()
                            Using picGraphics As Graphics = pic.CreateGraphics
                                picGraphics.FillRectangle(fillBrush, drawX, drawY, drawWidth, drawHeight)
                            End Using
                        Else
                            drawOutlineOrFillGraphics.Clear(pic.BackColor)
                            drawOutlineOrFillGraphics.FillRectangle(fillBrush, drawX, drawY, drawWidth, drawHeight)
                            pic.Image = drawOutlineOrFillBitmap
                        End If
                    End If
                End If
            End If
            ' The position text appears only for left-button drags, after the rectangle, so it is
            ' drawn on top of it.
            If e.Button = Windows.Forms.MouseButtons.Left Then drawPositionAndDimensions()
        Catch ex As Exception
            MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub pic_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic.MouseUp
        Try
            Me.Cursor = Cursors.Default
            ' Release restores the default cursor and clears the backing bitmap to black. The
            ' selection values stay set, so Enter can still capture them.
            drawOutlineOrFillGraphics.Clear(Color.Black)
            lblCursorPosition.Text = "Position: " & Cursor.Position.ToString & ControlChars.CrLf & ControlChars.CrLf & "Size: " & drawWidth.ToString & "  x " & drawHeight.ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub pic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic.Click

    End Sub

    Private Sub cMnuFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMnuFinish.Click
        Try
            ' Follows the same capture steps as Enter in KeyUp, with the same early return when
            ' both sides are zero or less.
            If drawWidth <= 0 AndAlso drawHeight <= 0 Then Exit Sub
            Me.Hide()
            Dim myClientRect As New windowRectangle
            Dim hwndDesktop As IntPtr = GetDesktopWindow()
            GetWindowRect(hwndDesktop, myClientRect)
            Dim drawingSize As New Size(drawWidth, drawHeight)
            Dim b As New Bitmap(drawingSize.Width, drawingSize.Height)
            Dim g As Graphics = Graphics.FromImage(b)

            g.Clear(Color.Transparent)
            Me.Refresh()

            Dim desktopDeviceContext As IntPtr = GetWindowDC(hwndDesktop)
            BitBlt(g.GetHdc, 0, 0, drawingSize.Width, drawingSize.Height, desktopDeviceContext, drawX, drawY, SRCCOPY)
            drawBitmapBuffer = b
            g.ReleaseHdc()
            ReleaseDC(hwndDesktop, desktopDeviceContext)

            If frmMain.chkCaptureWithMouseCursor.Checked Then
                If Cursor.Position.X >= drawX Then
                    If Cursor.Position.X <= drawingSize.Width + drawX Then
                        If frmMain.tsMnuInvertMouseIcon.Checked Then
                            g.DrawImage(InvertImage(getCursorIconImage, False), Cursor.Position - mouseHotspot - New Size(drawX, drawY))
                        Else
                            g.DrawImage(getCursorIconImage, Cursor.Position - mouseHotspot - New Size(drawX, drawY))
                        End If
                    End If
                End If
            End If
            g.Dispose()

            frmMain.picImage.Image = resizeScreenShot(b, frmMain.picImage.Width, frmMain.picImage.Height, drawingSize.Width, drawingSize.Height)
            frmMain.picImage.SizeMode = PictureBoxSizeMode.CenterImage
            frmMain.cMnuViewImageFitSize.PerformClick()
            frmMain.tsLblInformation.Text = "Your selection was Captured. The size is: " & b.Size.ToString
            Me.Close()
            frmMain.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, " Error Capturing Selected Area", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On failure the overlay is shown again instead of closed, so the user can adjust the
            ' selection and retry.
            Me.Show()
        End Try
    End Sub

    Private Sub cMnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMnuExit.Click
        ' frmMain is shown and repainted before this form closes; FormClosed then shows it again.
        frmMain.Show()
        frmMain.Refresh()
        Me.Close()
    End Sub

End Class
