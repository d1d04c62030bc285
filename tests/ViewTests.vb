Imports fenreMex

Public Class ViewTests
    Inherits DesktopTest

    <Test>
    Public Sub CopyToClipboardTakesTheShownImageOrSaysThereIsNone()
        Dim main = ShowMain()
        ' Before any capture, copying only reports in the status bar.
        main.cMnuCopyImageToClipboard.PerformClick()
        Assert.AreEqual("Status: You first need to take a snap shot!", main.tsLblInformation.Text)

        main.btnCaptureEntireScreen.PerformClick()
        main.cMnuCopyImageToClipboard.PerformClick()

        Assert.AreEqual("Status: Image copied to your clipboard.", main.tsLblInformation.Text)
        Assert.IsTrue(Clipboard.ContainsImage)
    End Sub

    <Test>
    Public Sub ClickAndEnterToggleActualSizeAndFitWhichResizingRedoes()
        Dim main = ShowMain()
        main.btnCaptureEntireScreen.PerformClick()
        ' Pumping lets the layout settle, so the fitted size reflects the panel.
        Pump(500)
        Dim capture = screenShotModule.drawBitmapBuffer.Size
        Dim fitted = main.pnlImageView.Size
        ' Fitted means the picture box fills the image panel exactly.
        Assert.AreEqual(fitted, main.picImage.Size)

        ' A click switches to the capture's full size and the next click back to fitted. The pause
        ' keeps the two clicks apart.
        Click(main.picImage)
        Assert.AreEqual(capture, main.picImage.Size)
        Pump(500)
        Click(main.picImage)
        Assert.AreEqual(fitted, main.picImage.Size)

        ' Enter must toggle the same way as a click.
        Xdotool("key Return")
        Assert.AreEqual(capture, main.picImage.Size)
        Xdotool("key Return")
        Assert.AreEqual(fitted, main.picImage.Size)

        main.cMnuViewImageActualSize.PerformClick()
        Assert.AreEqual(capture, main.picImage.Image.Size)
        ' Widening the window by 60 px must make the picture box follow the new panel size, which
        ' differs from the earlier fitted size.
        main.Width += 60
        Pump(300)
        Assert.AreEqual(main.pnlImageView.Size, main.picImage.Size)
        Assert.AreNotEqual(fitted, main.picImage.Size)

        ' Clearing removes the image and resets both size labels to "n/a".
        main.tsBtnClearCapture.PerformClick()
        Assert.IsNull(main.picImage.Image)
        Assert.AreEqual("Snapshot Width: n/a", main.lblImageWidth.Text)
        Assert.AreEqual("Snapshot Height: n/a", main.lblImageHeight.Text)
    End Sub
End Class
