' Menu, checkbox and keyboard handlers for the main form's screen-shot viewer. The save handler
' copies drawBitmapBuffer into a new bitmap and picks an encoder from the typed file extension,
' using saveImageCompressionQuality (set by the JPEG quality menu items) and the TIFF LZW option.
' Many handlers only mirror one checked state across the tool menu, context menu and checkbox
' copies of the same option. Groups of menu items are kept exclusive by checking the clicked item
' and clearing the others.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Imaging

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clause on picImage_Click binds; an Image of Nothing is
    ''' how these handlers tell that no snap shot has been taken.
    ''' </summary>
    Public WithEvents picImage As System.Windows.Forms.PictureBox

    ' =============================================================================================== '
#Region "My Various Screen Shot Pages Below"

    ''' <summary>
    ''' The check is on picImage.Image, but the pixels written come from drawBitmapBuffer.
    ''' Cancelling the dialog writes nothing and changes no status, and any exception from the
    ''' dialog, encoder or file system lands in the error box below.
    ''' </summary>
    Private Sub cMnuSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMnuSaveImage.Click
        Try
            If picImage.Image IsNot Nothing Then
                Dim dlg As New SaveFileDialog()
                dlg.AutoUpgradeEnabled = True
                dlg.AddExtension = True
                dlg.DefaultExt = ".jpg"
                dlg.Title = "Set the Path and Filename to Save your Image; JPEG (.jpg) is the Default"
                ' The chosen filter does not pick the format; only the extension of the final file
                ' name does (see the Split below).
                dlg.Filter = "All Image Files (*.bmp, *.gif, *.jpg, *.jpeg, *.png, *.tif, *.tiff)|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.tif;*.tiff|Save As - Bitmap (*.bmp)|*.bmp|Save As - GIF Image (*.gif)|*.gif|Save As - JPEG Image (*.jpg, *.jpeg)|*.jpg;*.jpeg|Save As - PNG Image (*.png)|*.png|Save As - TIFF Image (*.tif, *.tiff)|*.tif;*.tiff|All Files (*.*)|*.*"
                dlg.FileName = "Image-Name"
                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The new bitmap has the buffer's size and the buffer is drawn at 0,0
                    ' unscaled, so it is a full copy; only this copy is encoded and disposed.
                    Dim saveBitmap As New Bitmap(drawBitmapBuffer.Width, drawBitmapBuffer.Height)
                    Dim g As Graphics = Graphics.FromImage(saveBitmap)
                    g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit
                    g.SmoothingMode = SmoothingMode.HighQuality
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic
                    g.CompositingQuality = CompositingQuality.HighQuality

                    saveImageFilename = dlg.FileName
                    g.DrawImage(drawBitmapBuffer, 0, 0)
                    g.Dispose()

                    ' Takes the text after the last dot and lower-cases it, e.g. "shot.v2.PNG"
                    ' gives "png". A path with no dot yields the whole path, which matches no case
                    ' and goes to the fallback save.
                    Dim splitArray As String() = Split(dlg.FileName, ".")
                    Dim filetypeExtension As String = LCase(splitArray.GetValue(splitArray.Length - 1).ToString)

                    If filetypeExtension = "jpg" Or filetypeExtension = "jpeg" Then  ' Save As JPEG
                        ' If none of the four quality items is checked, no JPEG file is written.
                        If tsMnuSaveJpegBest.Checked Then
                            ' The quality comes from saveImageCompressionQuality, which the JPEG
                            ' menu handlers set to 96 (Best), 85 (Good) or 66 (Fair); Custom keeps
                            ' the last of these.
                            SaveJPGWithCompressionSetting(saveBitmap, saveImageFilename, saveImageCompressionQuality) ' JPEG Codec with defined options
                        ElseIf tsMnuSaveJpegGood.Checked Then
                            SaveJPGWithCompressionSetting(saveBitmap, saveImageFilename, saveImageCompressionQuality) ' JPEG Codec with defined options
                        ElseIf tsMnuSaveJpegFair.Checked Then
                            SaveJPGWithCompressionSetting(saveBitmap, saveImageFilename, saveImageCompressionQuality) ' JPEG Codec with defined options
                        ElseIf tsMnuSaveJpegCustom.Checked Then
                            SaveJPGWithCompressionSetting(saveBitmap, saveImageFilename, saveImageCompressionQuality) ' JPEG Codec with defined options
                        End If
                    ElseIf filetypeExtension = "bmp" Then  ' Save As BMP
                        saveBitmap.Save(saveImageFilename, ImageFormat.Bmp)

                    ElseIf filetypeExtension = "gif" Then  ' Save As GIF
                        saveBitmap.Save(saveImageFilename, ImageFormat.Gif)

                    ElseIf filetypeExtension = "png" Then  ' Save As PNG
                        saveBitmap.Save(saveImageFilename, ImageFormat.Png)

                    ElseIf filetypeExtension = "tif" Or filetypeExtension = "tiff" Then  ' Save As TIFF
                        If tsMnuTiffUseLZWCompression.Checked Then   ' Save as TIFF with LZW Compression
                            ' The LZW option only affects TIFF names; the other formats never read
                            ' it.
                            SaveTiffWithCompressionSetting(saveBitmap, saveImageFilename, 100)
                        Else                                         ' Save as TIFF without Compression
                            saveBitmap.Save(saveImageFilename, ImageFormat.Tiff)
                        End If

                    Else   ' Save in the default format as the Fallback
                        ' Save without a format uses the bitmap's own format, not the extension,
                        ' so unknown extensions are not converted to match their name.
                        saveBitmap.Save(saveImageFilename)
                    End If
                    saveBitmap.Dispose()

                    If tsMnuOpenFolderAfterSave.Checked = True Then
                        ' Each enabled option minimizes the form and blocks the UI thread for half
                        ' a second before starting Explorer or the viewer. Explorer's "/select,"
                        ' argument highlights the file in its folder.
                        Me.WindowState = FormWindowState.Minimized
                        System.Threading.Thread.Sleep(500)
                        Process.Start("explorer", "/select," & saveImageFilename)   ' show file in Explorer
                    End If

                    If tsMnuOpenImageAfterSave.Checked = True Then
                        Me.WindowState = FormWindowState.Minimized
                        System.Threading.Thread.Sleep(500)
                        Process.Start(saveImageFilename)   ' open the saved image
                    End If

                    ' Size is whole kilobytes rounded down: 150000 bytes / 1024 = 146.48, shown as
                    ' 146 KB.
                    tsLblInformation.Text = "Status: You have saved your snap shot to a file named: '" & My.Computer.FileSystem.GetName(saveImageFilename) & " ' With a file size around: " & Int(My.Computer.FileSystem.GetFileInfo(dlg.FileName).Length / 1024) & " KB"
                    Exit Sub  ' Event's work is done; Exit...
                End If
            Else
                tsLblInformation.Text = "Status: You first need to take a snap shot!"
                MessageBox.Show("You need to capture an image first before you can save it!", "  Image Invalid!", MessageBoxButtons.OK)
            End If  ' InvalidImage xor Valid

        Catch ex As Exception
            MessageBox.Show(ex.Message, "  Problem Saving Image...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' sender is late-bound, so it must expose a Checked property. Setting Checked on the other
    ''' menu item does not raise its Click, so these handlers do not call each other; the checkbox
    ''' raises CheckedChanged only if its value actually changes, which just reassigns the same
    ''' values.
    ''' </summary>
    Private Sub tsMnuCaptureWithMouseCursor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuCaptureWithMouseCursor.Click
        chkCaptureWithMouseCursor.Checked = sender.checked
        cMnuIncludeMouseCursorInCapture.Checked = sender.checked
    End Sub

    ''' <summary>
    ''' Keeps both menu copies in step with the checkbox, however the checkbox was changed.
    ''' </summary>
    Private Sub chkCaptureWithMouseCursor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCaptureWithMouseCursor.CheckedChanged
        tsMnuCaptureWithMouseCursor.Checked = sender.checked
        cMnuIncludeMouseCursorInCapture.Checked = sender.checked
    End Sub

#End Region

    ' =============================================================================================== '

#Region "My Various Screen Shot Edit Menu Pages"

    ''' <summary>
    ''' Copies the displayed picImage image, not drawBitmapBuffer as the save does.
    ''' </summary>
    Private Sub cMnuCopyImageToClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMnuCopyImageToClipboard.Click
        Try
            If picImage.Image IsNot Nothing Then
                My.Computer.Clipboard.SetImage(picImage.Image)
                tsLblInformation.Text = "Status: Image copied to your clipboard."

            Else
                tsLblInformation.Text = "Status: You first need to take a snap shot!"
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "  Problem Copying Image to Clipboard...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Context-menu twin of tsMnuInvertMouseIcon; each copies its state to the other.
    ''' </summary>
    Private Sub cMnuInvertMouseCursorColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMnuInvertMouseCursorColors.Click
        tsMnuInvertMouseIcon.Checked = sender.checked
    End Sub

    ''' <summary>
    ''' Same three-way mirror as tsMnuCaptureWithMouseCursor_Click, started from the context menu.
    ''' </summary>
    Private Sub cMnuIncludeMouseCursorInCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMnuIncludeMouseCursorInCapture.Click
        chkCaptureWithMouseCursor.Checked = sender.checked
        tsMnuCaptureWithMouseCursor.Checked = sender.checked
    End Sub

    ''' <summary>
    ''' Mirrors the hide-from-capture choice to the tool-menu item and the full-screen checkbox.
    ''' </summary>
    Private Sub cMnuHideThisProgramFromCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMnuHideThisProgramFromCapture.Click
        tsMnuHideProgramOnFullCapture.Checked = sender.checked
        chkFullscreenWithoutProgram.Checked = sender.checked
    End Sub

#End Region

    ' =============================================================================================== '

#Region "My Various Screen Shot Option Menu Pages Below"

    Private Sub tsMnuInvertMouseIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuInvertMouseIcon.Click
        cMnuInvertMouseCursorColors.Checked = sender.checked
    End Sub

    Private Sub tsMnuOpenImageAfterSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuOpenImageAfterSave.Click

    End Sub

    Private Sub tsMnuOpenFolderAfterSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuOpenFolderAfterSave.Click

    End Sub

    Private Sub tsMnuAutoSetJpegQuality_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuAutoSetJpegQuality.Click

    End Sub

    ''' <summary>
    ''' This and tsMnuMakeProgramInvisible_Click form a two-item choice: the clicked item always
    ''' ends checked, even when clicked again, and the other is cleared.
    ''' </summary>
    Private Sub tsMnuCompletelyHideProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuCompletelyHideProgram.Click
        sender.checked = True
        tsMnuMakeProgramInvisible.Checked = False
    End Sub

    Private Sub tsMnuMakeProgramInvisible_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuMakeProgramInvisible.Click
        sender.checked = True
        tsMnuCompletelyHideProgram.Checked = False
    End Sub

#End Region

    ' =============================================================================================== '

#Region "My Various ImageBox Keyboard and Event Pages Below"

    Private Sub picImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picImage.Click
        ' no ImageBox click event code needed at this time...
    End Sub

    Private Sub frmMain_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp

    End Sub

    ''' <summary>
    ''' Enter toggles between fit-to-box and actual size, but only when an image is shown.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If Me.picImage.Image IsNot Nothing Then
            ' Focus is called here, so focus moves to the picture box; if it cannot take focus the
            ' key is ignored.
            If picImage.Focus = False Then
                Exit Sub
            End If

            If e.KeyCode = Keys.Enter Then
                ' The flag is flipped before the menu click, e.g. True becomes False and then the
                ' Fit item is clicked, so Enter alternates on each press.
                If viewActualImageSize Then
                    viewActualImageSize = False
                    cMnuViewImageFitSize.PerformClick()
                Else
                    viewActualImageSize = True
                    cMnuViewImageActualSize.PerformClick()
                End If
            End If
        End If
    End Sub
#End Region

    ' =============================================================================================== '

    Private Sub tsMnuSaveJpegBest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuSaveJpegBest.Click
        ' The four JPEG items act as a radio group: the clicked one is checked and the other three
        ' cleared.
        sender.checked = True
        tsMnuSaveJpegGood.Checked = False
        tsMnuSaveJpegFair.Checked = False
        tsMnuSaveJpegCustom.Checked = False

        ' Stores the item's Name, not the number, so the choice can be matched back to a menu
        ' item; 96 is the quality later passed to SaveJPGWithCompressionSetting.
        My.Settings.jpegQualitySetting = sender.name
        saveImageCompressionQuality = 96
    End Sub

    Private Sub tsMnuSaveJpegGood_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuSaveJpegGood.Click
        sender.checked = True
        tsMnuSaveJpegBest.Checked = False
        tsMnuSaveJpegFair.Checked = False
        tsMnuSaveJpegCustom.Checked = False

        My.Settings.jpegQualitySetting = sender.name
        saveImageCompressionQuality = 85
    End Sub

    Private Sub tsMnuSaveJpegFair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuSaveJpegFair.Click
        sender.checked = True
        tsMnuSaveJpegGood.Checked = False
        tsMnuSaveJpegBest.Checked = False
        tsMnuSaveJpegCustom.Checked = False

        My.Settings.jpegQualitySetting = sender.name
        saveImageCompressionQuality = 66
    End Sub

    ''' <summary>
    ''' Unlike the three presets, Custom stores no setting and leaves the quality number as it was.
    ''' </summary>
    Private Sub tsMnuSaveJpegCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMnuSaveJpegCustom.Click
        sender.checked = True
        tsMnuSaveJpegGood.Checked = False
        tsMnuSaveJpegBest.Checked = False
        tsMnuSaveJpegFair.Checked = False

    End Sub

    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd
        ' ResizeEnd fires once the user finishes resizing, so the size is saved once per drag, not
        ' per step.
        My.Settings.userAdjustedProgramSize = Me.Size    ' save new user adjusted program Size
    End Sub

    Private Sub pnlWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlWindow.Click
        ' Modal with this form as owner, so the main form is blocked until the About box closes.
        frmAboutProgram.ShowDialog(Me)   ' Show Application's About Program Box Window
    End Sub

End Class
