Imports fenreMex

Public Class CursorTests
    Inherits DesktopTest

    ''' <summary>Each opaque pixel of the cursor image, where the capture has it: at the pointer less the hotspot.</summary>
    Friend Shared Function CursorPixels(pointer As Point) As IEnumerable(Of Tuple(Of Color, Color))
        ' The cursor image is fetched now, but the query below is lazy, so drawBitmapBuffer is
        ' read when the result is enumerated, after whichever capture came last.
        Dim cursor = screenShotModule.getCursorIconImage()
        ' The pointer less the hotspot is the image's top-left corner; with a hotspot of (1, 1), a
        ' pointer at (150, 120) gives (149, 119).
        Dim corner = pointer - CType(screenShotModule.mouseHotspot, Size)
        Return From x In Enumerable.Range(0, cursor.Width), y In Enumerable.Range(0, cursor.Height)
               Where cursor.GetPixel(x, y).A = 255
               Select Tuple.Create(cursor.GetPixel(x, y), screenShotModule.drawBitmapBuffer.GetPixel(corner.X + x, corner.Y + y))
    End Function

    <Test>
    Public Sub EntireScreenShowsTheCursorAtThePointerAndInvertedOnRequest()
        ShowWindow(New Rectangle(40, 40, 300, 200), Color.FromArgb(40, 160, 90))
        Dim main = ShowMain()
        Xdotool("mousemove 150 120")

        main.btnCaptureEntireScreen.PerformClick()
        ' (60, 60) is inside the green window and away from the cursor at (150, 120).
        Assert.AreEqual(Color.FromArgb(40, 160, 90).ToArgb, screenShotModule.drawBitmapBuffer.GetPixel(60, 60).ToArgb, "the desktop under the cursor")
        Dim pixels = CursorPixels(New Point(150, 120)).ToList()
        Assert.IsNotEmpty(pixels)
        For Each pixel In pixels
            Assert.AreEqual(pixel.Item1.ToArgb, pixel.Item2.ToArgb)
        Next

        main.cMnuInvertMouseCursorColors.PerformClick()
        Assert.IsTrue(main.tsMnuInvertMouseIcon.Checked)
        main.btnCaptureEntireScreen.PerformClick()
        For Each pixel In CursorPixels(New Point(150, 120))
            ' Inverting takes each channel from 255, so a red of 200 must be captured as 55.
            Assert.AreEqual(Color.FromArgb(255 - pixel.Item1.R, 255 - pixel.Item1.G, 255 - pixel.Item1.B).ToArgb, pixel.Item2.ToArgb)
        Next
    End Sub
End Class
