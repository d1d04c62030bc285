' Captures screen images into the main form: a window picked by dragging the target icon, that
' window's parent, or the whole desktop, and shows each result scaled into picImage. The MouseUp
' handlers of pnlIcon and lblDragIcon store the window under the pointer in whPoint, and
' captureTargetWindow reads it later, so a drag must come before a target capture. Each capture
' copies pixels with BitBlt into a new bitmap, keeps a full-size image in drawBitmapBuffer and
' puts a resized copy in picImage; the fit and actual-size view handlers switch between those two.
' Load and Shown restore size, JPEG quality, draw mode, draw style and colours from My.Settings,
' and the menu handlers write changes back. Mouse handlers on the form draw a rubber-band
' rectangle while XButton1 is held.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports fenreMex.screenShotModule
Imports fenreMex.apiModule


Partial Public Class frmMain
  Inherits System.Windows.Forms.Form


  ''' <summary>
  ''' Captures the window stored in whPoint, or its parent when ownerOrParent is True. Any exception
  ''' is caught and shown with a reminder that the window may have closed since it was picked.
  ''' </summary>
  Public Sub captureTargetWindow(ownerOrParent As Boolean)
    Try

      Dim targetWindowRect As New windowRectangle
      Dim parentWindowRect As New windowRectangle
      ' whPoint is set only by the drag handlers further down, so before the first drag it holds
      ' no handle and the first branch runs.
      Dim WindowHandle As IntPtr = whPoint
      Dim windowDeviceContext As IntPtr

      ' With no window picked, the method explains the drag, points a two-second tooltip at
      ' pnlIcon and returns without touching the current image.
      If WindowHandle = Nothing Then

        MessageBox.Show("You first need to select the Window you want to take a picture of by dragging the Target Icon Image near the upper right area of this program to that Window!" + vbNewLine + vbNewLine + _
                        "Using your Mouse or Pointer, Left-Click and Hold it Down on the Target Icon in the Upper-Right corner of this program. Then, while your still holding the Left-Click button down, drag/move the icon to the window or object you want to take a snapshot of and release the mouse button.", _
                        "  No Window/Object/Item Selected Yet!", _
                         MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        tTip.Show("Here I Am!", pnlIcon, pnlIcon.Width, 0, 2000)
        tsLblInformation.Text = "Look at the top right area of this program for the target icon and drag to your window."
        Exit Sub

      ElseIf ownerOrParent = True Then

        ' GetParent returning no handle means there is no parent or owner, so the method stops
        ' here and the previous capture stays on screen.
        If GetParent(WindowHandle) = Nothing Then
          ' No Parent/Owner was found with Win API
          MessageBox.Show("I couldn't find a parent window for this window/object/item. The window probably doesn't have an owner/parent.", "  No Parent/Owner Found", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
          tsLblInformation.Text = "Target doesn't have an owner or parent associated with it."
          Exit Sub
        Else
          ' From here on the rectangle, the device context and the release all use the parent's
          ' handle.
          WindowHandle = GetParent(apiModule.whPoint)
        End If

      End If


      ' GetWindowRect gives screen coordinates that include the frame. When the client area is
      ' wanted, GetClientRect overwrites the same structure, and because its Left and Top are 0,
      ' Right and Bottom are the size.
      GetWindowRect(WindowHandle, targetWindowRect)
      If chkClientAreaOnly.Checked Then GetClientRect(WindowHandle, targetWindowRect)
      ' The size comes from the screen rectangle of the window, e.g. Left 100 and Right 740 give a
      ' width of 640, or from its client rectangle when only the client area is shot.
      Dim windowSize As New Size(targetWindowRect.Right - targetWindowRect.Left, targetWindowRect.Bottom - targetWindowRect.Top)
      ' A width or height of 0 makes the Bitmap constructor throw, and that lands in the Catch
      ' block below.
      Dim WindowBMP As New Bitmap(windowSize.Width, windowSize.Height)
      Dim WindowGraphic As Graphics = Graphics.FromImage(WindowBMP)
      WindowGraphic.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
      WindowGraphic.SmoothingMode = SmoothingMode.HighQuality
      WindowGraphic.InterpolationMode = InterpolationMode.HighQualityBicubic
      WindowGraphic.CompositingQuality = CompositingQuality.HighQuality

      If chkClientAreaOnly.Checked Then
        ' The client-area DC starts at the client origin, and the copy size comes from the client
        ' rectangle.
        windowDeviceContext = GetDC(WindowHandle)
        ' GetHdc locks WindowGraphic until ReleaseHdc, so no GDI+ drawing may run on it in
        ' between.
        BitBlt(WindowGraphic.GetHdc(), 0, 0, windowSize.Width, windowSize.Height, windowDeviceContext, 0, 0, SRCCOPY)

      Else
        ' GetWindowDC covers the title bar and borders, which matches the GetWindowRect size used
        ' for the copy.
        windowDeviceContext = GetWindowDC(WindowHandle)
        BitBlt(WindowGraphic.GetHdc(), 0, 0, windowSize.Width, windowSize.Height, windowDeviceContext, 0, 0, SRCCOPY)

      End If

      ' The Graphics HDC is released first, then the window DC with the same handle it was taken
      ' from, and only after that is the Graphics disposed.
      WindowGraphic.ReleaseHdc()
      ReleaseDC(WindowHandle, windowDeviceContext)
      WindowGraphic.Dispose()

      ' picImage gets a copy scaled to the box. drawBitmapBuffer gets a separate full-size bitmap
      ' because WindowBMP is disposed below.
      picImage.Image = resizeScreenShot(WindowBMP, picImage.Width, picImage.Height, WindowBMP.Width, WindowBMP.Height)
      drawBitmapBuffer = New Bitmap(WindowBMP)
      ' Runs the fit handler, which rescales from the new drawBitmapBuffer and resets
      ' viewActualImageSize, so the buffer must be assigned before this call.
      cMnuViewImageFitSize.PerformClick()

      lblImageWidth.Text = "Snapshot Width: " & WindowBMP.Size.Width.ToString
      lblImageHeight.Text = "Snapshot Height: " & WindowBMP.Size.Height.ToString
      tsLblInformation.Text = "Target was Captured. The size is: " & WindowBMP.Size.ToString
      ' The size labels read WindowBMP before it is disposed. The images kept in picImage and
      ' drawBitmapBuffer are separate bitmaps.
      WindowBMP.Dispose()

    Catch ex As Exception

      MessageBox.Show(ex.Message & vbNewLine + vbNewLine + "Also be sure the Target Window still exists!", _
                      " Error Capturing Target Window", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Try
  End Sub

  ''' <summary>
  ''' Copies the desktop window into a bitmap. It can hide the form first and can draw the mouse
  ''' cursor on the result.
  ''' </summary>
  Public Sub captureEntireScreen()
    Try

      Dim newWindowRect As New windowRectangle


      'hide form before snapshot if checked
      If chkFullscreenWithoutProgram.Checked = True Then

        ' Hide removes the form entirely, while Opacity 0 leaves it in place but invisible. The
        ' end of the method calls Show and sets Opacity in either case.
        If tsMnuCompletelyHideProgram.Checked = True Then
          Me.Hide()

        Else
          Me.Opacity = 0

        End If

        ' Val reads the leading number of the selected item's text, so text starting with 1000
        ' pauses for 1000 ms. Load sets index 0, so an item is selected before any capture.
        System.Threading.Thread.Sleep(CInt(Val(tsCmbCaptureDelay.SelectedItem.ToString)))

      End If


      Dim WindowHandle As IntPtr = GetDesktopWindow()
      GetWindowRect(WindowHandle, newWindowRect)
      Dim windowSize As New Size(newWindowRect.Right - newWindowRect.Left, newWindowRect.Bottom - newWindowRect.Top)
      Dim WindowBMP As New Bitmap(windowSize.Width, windowSize.Height)
      Dim WindowGraphic As Graphics = Graphics.FromImage(WindowBMP)

      WindowGraphic.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
      WindowGraphic.SmoothingMode = SmoothingMode.HighQuality
      WindowGraphic.InterpolationMode = InterpolationMode.HighQualityBicubic
      WindowGraphic.CompositingQuality = CompositingQuality.HighQuality


      Dim desktopDeviceContext As IntPtr = GetWindowDC(WindowHandle)
      BitBlt(WindowGraphic.GetHdc(), 0, 0, windowSize.Width, windowSize.Height, desktopDeviceContext, 0, 0, SRCCOPY)
      WindowGraphic.ReleaseHdc()
      ReleaseDC(WindowHandle, desktopDeviceContext)

      ' The cursor is drawn only after ReleaseHdc, because GDI+ drawing is not allowed while the
      ' HDC is held.
      If chkCaptureWithMouseCursor.Checked Then

        'Draw Mouse icon to the canvas
        If tsMnuInvertMouseIcon.Checked Then
          ' Subtracting the hotspot places the icon so that its hotspot lands on the pointer.
          ' Example: pointer (500, 300) and hotspot (10, 10) draw the icon at (490, 290).
          WindowGraphic.DrawImage(InvertImage(getCursorIconImage, False), System.Windows.Forms.Cursor.Position - CType(mouseHotspot, Size))

        Else
          WindowGraphic.DrawImage(getCursorIconImage, System.Windows.Forms.Cursor.Position - CType(mouseHotspot, Size))
        End If

      End If
      WindowGraphic.Dispose()

      ' Unlike the target capture, the buffer here is WindowBMP itself and not a copy, which is
      ' why this method never disposes it.
      drawBitmapBuffer = WindowBMP


      picImage.Image = resizeScreenShot(WindowBMP, picImage.Width, picImage.Height, WindowBMP.Width, WindowBMP.Height)
      cMnuViewImageFitSize.PerformClick()



      viewActualImageSize = False
      lblImageWidth.Text = "Snapshot Width: " & WindowBMP.Size.Width.ToString
      lblImageHeight.Text = "Snapshot Height: " & WindowBMP.Size.Height.ToString


      ' A capture of 0 by 0 only changes the status text. The empty image is still kept.
      If drawBitmapBuffer.Size.Width > 0 AndAlso drawBitmapBuffer.Size.Height > 0 Then
        tsLblInformation.Text = "Looks like you did a successful snapshot. Capture size is: " & drawBitmapBuffer.Size.ToString

      Else
        tsLblInformation.Text = "Well the capture Width/Height size appears to be 0. So i'm not sure if it was successful or not?"

      End If


      ' Show and Opacity run whether or not the form was hidden before the capture.
      Me.Show()
      Me.Opacity = 100


    Catch ex As Exception

      MessageBox.Show(ex.Message, _
                             " Error Capturing Entire Screen", _
                             MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Try
  End Sub


  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    Me.Close()
  End Sub

  Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

  End Sub

  ''' <summary>
  ''' Selects the first delay item before any capture reads SelectedItem, restores the saved window
  ''' size, and chooses the JPEG quality menu item.
  ''' </summary>
  Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    tsCmbCaptureDelay.SelectedIndex = 0
    tsLblInformation.Text = "This program has the common snagging features while focusing on simplicity..."

    Dim jpegSetting As String

    ' A stored width of 0 leaves the designer size in place.
    If My.Settings.userAdjustedProgramSize.Width <> 0 Then
      If My.Settings.userAdjustedProgramSize.Width <> Nothing Then
        Me.Size = My.Settings.userAdjustedProgramSize
      End If
    End If

    ' ToLower makes the match case-insensitive. "best" is tested first, and any other text,
    ' including an empty one, selects Good.
    jpegSetting = My.Settings.jpegQualitySetting.ToLower

    If jpegSetting.Contains("best") Then
      tsMnuSaveJpegBest.PerformClick()
    ElseIf jpegSetting.Contains("fair") Then
      tsMnuSaveJpegFair.PerformClick()
    Else
      tsMnuSaveJpegGood.PerformClick()
    End If


  End Sub

  ''' <summary>
  ''' Restores the draw style, draw mode and colours that the menu handlers below save. The style
  ''' items change only when the saved setting is False, while the mode items are set both ways.
  ''' </summary>
  Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    If My.Settings.Fullscreen_Draw_Style_Default = False Then
      tsMnuFullscreenDrawStyleBoxOutline.Checked = False
      tsMnuFullscreenDrawStyleBoxFill.Checked = True
    End If

    If My.Settings.Fullscreen_Draw_Mode_Default Then
      tsMnuFullscreenModeDefault.Checked = True : tsMnuFullscreenModeQuality.Checked = False
    Else
      tsMnuFullscreenModeDefault.Checked = False : tsMnuFullscreenModeQuality.Checked = True
    End If

    ' drawPenColor feeds the pen built on XButton1 press, and both colours seed the colour
    ' dialogs.
    drawPenColor = My.Settings.Fullscreen_Draw_PenColor
    drawFillColor = My.Settings.Fullscreen_Draw_FillColor

    btnCaptureTarget.Focus()

    ' The flag is cleared in My.Settings after the greeting, so the greeting shows only while the
    ' flag is still True.
    If My.Settings.isProgramsFirstRun = True Then
      MessageBox.Show("Hello! This looks to be the first time your using this program. This program was made to be very easy to use. You have various features to perform snap shots of specic windows, objects, and the entire computer screen. While this program can't snag images of every specific type of window (Direct X rendered Windows), its usually able to get at least 95% of the anything on your screen. Feel free to check out the About option under the Help Menu to send any errors or request features. Thanks! :)", _
                "  First Time Running", MessageBoxButtons.OK, MessageBoxIcon.Information)

      My.Settings.isProgramsFirstRun = False
    End If

  End Sub

  ''' <summary>
  ''' Fakes a PrintScreen key press and takes the resulting clipboard image. Only picImage is set
  ''' here; drawBitmapBuffer keeps the earlier capture, which the view handlers use.
  ''' </summary>
  Private Sub btnKeyboardEntireScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKeyboardEntireScreen.Click

    ' The simulated PrintScreen puts a screen image on the clipboard once the key is released. The
    ' system handles the keys after this call returns, so the pause gives it time to.
    keybd_event(CInt(Keys.PrintScreen), 0, KEYEVENTF_KEYDOWN, 0)
    keybd_event(CInt(Keys.PrintScreen), 0, KEYEVENTF_KEYUP, 0)
    System.Threading.Thread.Sleep(500)

    ' If no image has reached the clipboard after the pause, nothing on screen changes.
    If My.Computer.Clipboard.ContainsImage Then
      Dim img As Image = My.Computer.Clipboard.GetImage
      Dim cnvCanvas As Bitmap = New Bitmap(img, sizeScreenCaptureToPicturebox(img.Width, img.Height, picImage.Width, picImage.Height))
      picImage.Image = cnvCanvas
      System.Windows.Forms.Clipboard.Clear()
    End If

  End Sub

  ''' <summary>
  ''' Loads target.ico from the program folder as the cursor for the drag and sets pauseTimer until
  ''' the button is released.
  ''' </summary>
  Private Sub pnlIcon_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlIcon.MouseDown

    Dim iconTarget As New Icon(Application.StartupPath & "\target.ico")
    Dim target As New Cursor(iconTarget.Handle)
    pnlIcon.Cursor = target
    pauseTimer = True

  End Sub

  ''' <summary>
  ''' While the left button is held, the title shows the pointer's screen position.
  ''' </summary>
  Private Sub pnlIcon_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlIcon.MouseMove

    If e.Button = Windows.Forms.MouseButtons.Left Then
      Me.Text = "  pritaNia Screen Capture 2012 - " & Cursor.Position.ToString
    End If

  End Sub

  ''' <summary>
  ''' The control that received MouseDown also gets MouseUp wherever the pointer is released, so
  ''' WindowFromPoint here returns the window under the drop point. That handle is what
  ''' captureTargetWindow reads.
  ''' </summary>
  Private Sub pnlIcon_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlIcon.MouseUp

    pnlIcon.Cursor = Cursors.Hand
    pauseTimer = False
    Dim winCoord As Point = Cursor.Position
    whPoint = WindowFromPoint(winCoord.X, Cursor.Position.Y)

  End Sub

  ''' <summary>
  ''' Mirrors the pnlIcon handlers so the label works as a second drag handle, and both must set
  ''' whPoint the same way.
  ''' </summary>
  Private Sub lblDragIcon_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblDragIcon.MouseDown

    Dim iconTarget As New Icon(Application.StartupPath & "\target.ico")
    Dim target As New Cursor(iconTarget.Handle)
    lblDragIcon.Cursor = target
    pauseTimer = True

  End Sub

  Private Sub lblDragIcon_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblDragIcon.MouseMove

    If e.Button = Windows.Forms.MouseButtons.Left Then
      Me.Text = "  pritaNia Screen Capture 2012 - " & Cursor.Position.ToString
    End If

  End Sub

  Private Sub lblDragIcon_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblDragIcon.MouseUp

    lblDragIcon.Cursor = Cursors.Hand
    pauseTimer = False
    Dim winCoord As Point = Cursor.Position
    whPoint = WindowFromPoint(winCoord.X, Cursor.Position.Y)

  End Sub

  ''' <summary>
  ''' sender.checked is resolved at run time, so sender must be an object with a Checked property.
  ''' </summary>
  Private Sub tsMnuTopMostWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuTopMostWindow.Click

    Me.TopMost = sender.checked

  End Sub

  Private Sub tmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr.Tick

  End Sub

  ''' <summary>
  ''' XButton1 starts a rectangle. The origin and the fixed anchor both take the press point, and a
  ''' new pen is built from the current colour, size and dash style.
  ''' </summary>
  Private Sub frmMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

    Try

      If e.Button = Windows.Forms.MouseButtons.XButton1 Then
        drawX = e.X
        drawY = e.Y

        drawRedirectX = e.X
        drawRedirectY = e.Y

        drawDrawPen = New Pen(drawPenColor, drawPenSize)
        drawDrawPen.DashStyle = drawDashStyle

        Me.Cursor = Cursors.Cross

      End If

      Me.Refresh()

    Catch ex As Exception
      MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Try

  End Sub

  ''' <summary>
  ''' Redraws only when the pointer has changed the size. Refresh first erases the last rectangle,
  ''' which was drawn straight onto the form and is not kept.
  ''' </summary>
  Private Sub frmMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

    Try

      If e.Button = Windows.Forms.MouseButtons.XButton1 Then

        If e.X - drawX <> drawWidth Or e.Y - drawY <> drawHeight Then

          Me.Refresh()

          ' drawRedirectX/Y stay fixed at the press point. When the pointer crosses to the left of
          ' or above it, the origin moves to the pointer and the size becomes anchor minus
          ' pointer, so width and height never go negative. Example: anchor X 200, pointer X 150
          ' gives drawX 150 and drawWidth 50. Back across it, the origin returns to the anchor.
          If e.Y > drawRedirectY Then
            drawY = drawRedirectY
            drawHeight = e.Y - drawY

          Else
            drawHeight = drawRedirectY - e.Y
            drawY = e.Y

          End If

          If e.X > drawRedirectX Then
            drawX = drawRedirectX
            drawWidth = e.X - drawX

          Else
            drawWidth = drawRedirectX - e.X
            drawX = e.X

          End If


          ' Drawing through CreateGraphics is not repainted, so the next Refresh or any repaint of
          ' the form removes it.
          Dim G As Graphics = Me.CreateGraphics()
          G.DrawRectangle(drawDrawPen, drawX, drawY, drawWidth, drawHeight)
          G.Dispose()
        End If


      End If


    Catch ex As Exception
      MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub frmMain_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

    Try

    Catch ex As Exception
      MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' Fit runs first to reset the scroll position and box size, then the image is removed.
  ''' drawBitmapBuffer is left as it is.
  ''' </summary>
  Private Sub tsBtnClearCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBtnClearCapture.Click

    If picImage.Image Is Nothing Then Exit Sub

    cMnuViewImageFitSize.PerformClick()
    picImage.Image = Nothing

    lblImageWidth.Text = "Snapshot Width: n/a"
    lblImageHeight.Text = "Snapshot Height: n/a"

  End Sub

  ''' <summary>
  ''' A left click toggles between actual size and fit. The flag is flipped before PerformClick, and
  ''' each handler sets it again.
  ''' </summary>
  Private Sub picImage_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImage.MouseClick

    If picImage.Image Is Nothing Then Exit Sub

    If e.Button = Windows.Forms.MouseButtons.Left Then
      If viewActualImageSize = True Then
        viewActualImageSize = False
        cMnuViewImageFitSize.PerformClick()
      Else
        viewActualImageSize = True
        cMnuViewImageActualSize.PerformClick()
      End If

    End If

  End Sub

  Private Sub picImage_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImage.MouseDown

    Try

    Catch ex As Exception
      MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub picImage_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImage.MouseMove

    Try

    Catch ex As Exception
      MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub picImage_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImage.MouseUp

    Try
      Me.Cursor = Cursors.Default

    Catch ex As Exception
      MessageBox.Show(ex.Message, " Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' Keeps this menu item, the context menu item and the checkbox in step. Setting the checkbox
  ''' raises its CheckedChanged handler only when the value actually changes, so the two handlers do
  ''' not loop.
  ''' </summary>
  Private Sub tsMnuHideProgramOnFullCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuHideProgramOnFullCapture.Click

    cMnuHideThisProgramFromCapture.Checked = sender.checked
    chkFullscreenWithoutProgram.Checked = sender.checked

  End Sub

  ''' <summary>
  ''' This pair and the pair after it act like radio items: each click checks one item, unchecks the
  ''' other and saves the choice.
  ''' </summary>
  Private Sub tsMnuFullscreenModeDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuFullscreenModeDefault.Click
    tsMnuFullscreenModeQuality.Checked = False : tsMnuFullscreenModeDefault.Checked = True
    My.Settings.Fullscreen_Draw_Mode_Default = True
  End Sub

  Private Sub tsMnuFullscreenModeQuality_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuFullscreenModeQuality.Click
    tsMnuFullscreenModeQuality.Checked = True : tsMnuFullscreenModeDefault.Checked = False
    My.Settings.Fullscreen_Draw_Mode_Default = False
  End Sub


  ''' <summary>
  ''' Box outline and box fill are another exclusive pair. The saved style flag is True for outline
  ''' and False for fill.
  ''' </summary>
  Private Sub tsMnuFullscreenDrawStyleBoxOutline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuFullscreenDrawStyleBoxOutline.Click
    tsMnuFullscreenDrawStyleBoxFill.Checked = False : tsMnuFullscreenDrawStyleBoxOutline.Checked = True
    My.Settings.Fullscreen_Draw_Style_Default = True
  End Sub

  Private Sub tsMnuFullscreenDrawStyleBoxFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuFullscreenDrawStyleBoxFill.Click
    tsMnuFullscreenDrawStyleBoxFill.Checked = True : tsMnuFullscreenDrawStyleBoxOutline.Checked = False
    My.Settings.Fullscreen_Draw_Style_Default = False
  End Sub

  ''' <summary>
  ''' The dialog opens on the current pen colour. On OK, the colour goes to the field, to
  ''' My.Settings and to a new pen; Cancel keeps the old colour.
  ''' </summary>
  Private Sub tsMnuFullscreenDrawColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuFullscreenDrawColor.Click
    Try

      Dim colorDia As New ColorDialog
      colorDia.SolidColorOnly = True

      colorDia.Color = drawPenColor

      If colorDia.ShowDialog = DialogResult.OK Then

        drawPenColor = colorDia.Color
        My.Settings.Fullscreen_Draw_PenColor = drawPenColor
        drawDrawPen = New Pen(drawPenColor, drawPenSize)

        colorDia.Dispose()
      End If

    Catch ex As Exception
      MessageBox.Show(ex.Message, " Set Draw Color", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub


  ''' <summary>
  ''' Same flow as the pen colour, but the new colour goes into drawFillColor and a new fill brush.
  ''' </summary>
  Private Sub tsMnuFullscreenFillColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuFullscreenFillColor.Click

    Try

      Dim colorDia As New ColorDialog

      colorDia.SolidColorOnly = True
      colorDia.Color = drawFillColor

      If colorDia.ShowDialog = DialogResult.OK Then
        drawFillColor = colorDia.Color
        My.Settings.Fullscreen_Draw_FillColor = drawFillColor
        drawFillBrush = New SolidBrush(drawFillColor)

        colorDia.Dispose()
      End If

    Catch ex As Exception
      MessageBox.Show(ex.Message, " Set Fill Color", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Try
  End Sub

  ''' <summary>
  ''' Shows the full-size buffer only when it is larger than the box in either dimension. The box
  ''' takes the bitmap's size and is centred on any axis where the bitmap is smaller than the panel.
  ''' Example: panel height 600 and bitmap height 400 give Top 100.
  ''' </summary>
  Private Sub cMnuViewImageActualSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMnuViewImageActualSize.Click

    Try

      If picImage.Image Is Nothing Then Exit Sub

      If drawBitmapBuffer.Width > picImage.Width Or drawBitmapBuffer.Height > picImage.Height Then
        picImage.Image = drawBitmapBuffer

        picImage.Size = drawBitmapBuffer.Size

        If drawBitmapBuffer.Height < pnlImageView.Height Then
          picImage.Top = CInt((pnlImageView.Height - picImage.Height) / 2)

        End If

        If drawBitmapBuffer.Width < pnlImageView.Width Then
          picImage.Left = CInt((pnlImageView.Width - picImage.Width) / 2)

        End If

      End If

      viewActualImageSize = True

    Catch ex As Exception
      MessageBox.Show(ex.Message, " Error Expanding Image", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Try

  End Sub

  ''' <summary>
  ''' Scrolls back to the origin, sizes the box to the panel and rescales from drawBitmapBuffer each
  ''' time, so repeated fits start from the full-size image rather than an earlier scaled copy.
  ''' </summary>
  Private Sub cMnuViewImageFitSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMnuViewImageFitSize.Click
    Try

      If picImage.Image Is Nothing Then Exit Sub

      pnlImageView.AutoScrollPosition = New Point(0, 0)
      picImage.Top = 0
      picImage.Left = 0

      picImage.Size = pnlImageView.Size
      picImage.SizeMode = PictureBoxSizeMode.CenterImage
      picImage.Image = resizeScreenShot(drawBitmapBuffer, picImage.Width, picImage.Height, drawBitmapBuffer.Width, drawBitmapBuffer.Height)

      viewActualImageSize = False


    Catch ex As Exception
      MessageBox.Show(ex.Message, " Error Fitting Image", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Try

  End Sub


  ''' <summary>
  ''' StretchImage scales whatever image picImage currently holds to the panel. Unchecking returns
  ''' to CenterImage with a fresh copy rescaled from the buffer.
  ''' </summary>
  Private Sub chkCaptureReSizeStretchToViewScreen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCaptureReSizeStretchToViewScreen.CheckedChanged

    If drawBitmapBuffer Is Nothing Then
      Exit Sub

    ElseIf chkCaptureReSizeStretchToViewScreen.Checked Then
      picImage.Size = pnlImageView.Size
      picImage.SizeMode = PictureBoxSizeMode.StretchImage

    Else
      picImage.SizeMode = PictureBoxSizeMode.CenterImage
      picImage.Image = resizeScreenShot(drawBitmapBuffer, picImage.Width, picImage.Height, drawBitmapBuffer.Width, drawBitmapBuffer.Height)

    End If
  End Sub

  ''' <summary>
  ''' Mirror of the menu handler above, so all three controls agree whichever one the user changes.
  ''' </summary>
  Private Sub chkFullscreenWithoutProgram_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFullscreenWithoutProgram.CheckedChanged
    tsMnuHideProgramOnFullCapture.Checked = sender.checked
    cMnuHideThisProgramFromCapture.Checked = sender.checked
  End Sub


  Private Sub tsSBtnSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSBtnSaveImage.Click
    cMnuSaveImage.PerformClick()
  End Sub


  Private Sub pnlImageView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlImageView.Resize
    pnlImageView.Focus()
  End Sub

  ''' <summary>
  ''' False captures the picked window itself, and True its parent; the buttons and menu items below
  ''' call it the same way.
  ''' </summary>
  Private Sub cMnuCaptureObjectWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMnuCaptureObjectWindow.Click
    captureTargetWindow(False)
  End Sub

  Private Sub cMnuCaptureParentWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cMnuCaptureParentWindow.Click
    captureTargetWindow(True)
  End Sub

  ''' <summary>
  ''' The image is refitted only in the Normal and Maximized states, so minimizing leaves it as it
  ''' was.
  ''' </summary>
  Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    If picImage.Image Is Nothing Then
      Exit Sub

    ElseIf (WindowState = FormWindowState.Normal) Or (WindowState = FormWindowState.Maximized) Then
      cMnuViewImageFitSize.PerformClick()

    End If

  End Sub

  ''' <summary>
  ''' Converts the displayed bitmap in place, pixel by pixel. drawBitmapBuffer is not changed, so a
  ''' later fit or actual-size view brings the colours back.
  ''' </summary>
  Private Sub cMnuConvertImageToGrayscale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMnuConvertImageToGrayscale.Click

    If picImage.Image Is Nothing Then Exit Sub
    Dim thatBitmap As Bitmap = CType(picImage.Image, Bitmap)

    Dim grayInt As Integer

    For y = 0 To thatBitmap.Height - 1
      For x = 0 To thatBitmap.Width - 1

        With thatBitmap.GetPixel(x, y)
          ' The weights add up to 1, so the result stays in 0 to 255. Example: R 200, G 100, B 50
          ' gives 60 + 50 + 10 = 120.
          grayInt = CInt(0.3 * .R + 0.5 * .G + 0.2 * .B)
        End With

        thatBitmap.SetPixel(x, y, Color.FromArgb(255, grayInt, grayInt, grayInt))

      Next
    Next

    ' Assigning the bitmap again makes the picture box show the pixels that were changed.
    picImage.Image = thatBitmap

  End Sub

  Private Sub tsSBtnCaptureTarget_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsSBtnCaptureTarget.ButtonClick
    captureTargetWindow(False)
  End Sub

  Private Sub tsMnuCaptureTargetWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuCaptureTargetWindow.Click
    captureTargetWindow(False)
  End Sub

  Private Sub tsMnuCaptureTargetsOwnerWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuCaptureTargetsOwnerWindow.Click
    captureTargetWindow(True)
  End Sub

  Private Sub tsMnuCaptureEntireScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuCaptureEntireScreen.Click
    captureEntireScreen()
  End Sub

  ''' <summary>
  ''' The menu path hides this form before showing frmFullscreen with this form as its owner.
  ''' </summary>
  Private Sub tsMnuCaptureSelectedArea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMnuCaptureSelectedArea.Click
    Me.Hide()
    frmFullscreen.Show(Me)
  End Sub

  ''' <summary>
  ''' Opens the target capture menu at the pointer.
  ''' </summary>
  Private Sub btnCaptureTargetWindowDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCaptureTargetWindowDropDown.Click
    cMnuTargetScreenshot.Show(Cursor.Position)
  End Sub

  Private Sub btnCaptureTarget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCaptureTarget.Click
    captureTargetWindow(False)
  End Sub

  Private Sub btnCaptureEntireScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCaptureEntireScreen.Click
    captureEntireScreen()
  End Sub

  ''' <summary>
  ''' The button path shows frmFullscreen first, then hides this form or only minimizes it,
  ''' depending on the complete-hide menu item.
  ''' </summary>
  Private Sub btnCaptureSelectedArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCaptureSelectedArea.Click
    frmFullscreen.Show(Me)

    If tsMnuCompletelyHideProgram.Checked = True Then
      Me.Hide()
    Else
      Me.WindowState = FormWindowState.Minimized
    End If

  End Sub

End Class
