''' <summary>
''' Lets the user choose a JPEG quality for the shared drawBitmapBuffer and preview the resulting
''' file size before saving. On load, the slider starts at saveImageCompressionQuality. When the
''' form is shown, and on each scroll, setPreviewAndData encodes the bitmap to a scratch file beside
''' the executable and reports that file's size. The set button writes the bitmap to
''' saveImageFilename at the chosen quality, then closes the form.
''' </summary>
Public Class frmImageSaveAndQuality

    ''' <summary>
    ''' Waits howLong milliseconds while still pumping window messages, so the form keeps
    ''' repainting; the 1 ms sleep stops the loop from spinning the CPU.
    ''' </summary>
    Public Sub timeoutPause(ByVal howLong As Integer)
        Dim sleepTil As DateTime = Now.AddMilliseconds(howLong)
        Do
            Application.DoEvents()
            System.Threading.Thread.Sleep(1)
        Loop Until Now > sleepTil
    End Sub

    Public Sub setPreviewAndData()
        Dim imageFilenameAndLocation As String
        Dim drawTarget As Bitmap

        imageFilenameAndLocation = System.IO.Path.Combine(Application.StartupPath, "tempFile.temp")
        drawTarget = drawBitmapBuffer
        tTip.Show(tbJpegQuality.Value.ToString, tbJpegQuality)
        lblPercent.Text = tbJpegQuality.Value.ToString & "%"
        SaveJPGWithCompressionSetting(drawTarget, imageFilenameAndLocation, tbJpegQuality.Value)
        Call timeoutPause(1000) ' Pause to allow file creation
        picPreview.Image = drawTarget
        ' Bytes are divided by 1024 and shown without decimals, so 204800 bytes reads "200 KB".
        lblImageAndFilesize.Text = "Image and Size: " & FormatNumber(My.Computer.FileSystem.GetFileInfo(imageFilenameAndLocation).Length / 1024, 0) & " KB"
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSetQuality_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetQuality.Click
        ' With no bitmap there is nothing to save, so the form stays open.
        If drawBitmapBuffer Is Nothing Then
            Exit Sub
        End If
        SaveJPGWithCompressionSetting(drawBitmapBuffer, saveImageFilename, tbJpegQuality.Value)
        Me.Close()
    End Sub

    Private Sub frmImageSaveAndQuality_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        picPreview.Image = drawBitmapBuffer
        ' Setting Value in code does not raise Scroll, so the first size preview comes from the
        ' Shown handler.
        tbJpegQuality.Value = saveImageCompressionQuality
    End Sub

    Private Sub tbJpegQuality_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbJpegQuality.Scroll
        Call setPreviewAndData()
    End Sub

    Private Sub frmImageSaveAndQuality_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Call setPreviewAndData()
    End Sub
End Class
