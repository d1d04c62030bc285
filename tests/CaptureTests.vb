Imports fenreMex

Public Class CaptureTests
    Inherits DesktopTest

    Private ReadOnly red As Color = Color.FromArgb(200, 30, 40)
    Private ReadOnly blue As Color = Color.FromArgb(20, 60, 210)

    ''' <summary>A red window at (40, 40), 300 x 200, with a blue one inside at (90, 80), 120 x 80.</summary>
    Private Function ShowBlueInRedAndMain() As frmMain
        ' The blue window's bounds are relative to its red parent, so (50, 40) inside (40, 40)
        ' puts it at (90, 80) on the screen.
        Dim outer = ShowWindow(New Rectangle(40, 40, 300, 200), red)
        ShowWindow(New Rectangle(50, 40, 120, 80), blue, outer)
        Return ShowMain()
    End Function

    Private Shared Function Captured() As Bitmap
        Return screenShotModule.drawBitmapBuffer
    End Function

    <Test>
    Public Sub EntireScreenCopiesTheDesktopWithoutTheProgram()
        ShowWindow(New Rectangle(40, 40, 200, 120), red)
        Dim main = ShowMain()
        main.chkCaptureWithMouseCursor.Checked = False

        main.btnCaptureEntireScreen.PerformClick()

        Dim screen = Windows.Forms.Screen.PrimaryScreen.Bounds
        Assert.AreEqual(screen.Size, Captured.Size)
        ' (140, 100) lies inside the red window, which spans 40 to 240 across and 40 to 160 down.
        Assert.AreEqual(red.ToArgb, Captured.GetPixel(140, 100).ToArgb)
        Dim status = OnScreen(main.ssBottom)
        ' A point 400 right and 5 down from the status strip's corner is on the strip, so the
        ' capture must not show the strip's colour there.
        Assert.AreNotEqual(main.ssBottom.BackColor.ToArgb, Captured.GetPixel(status.X + 400, status.Y + 5).ToArgb)
        Assert.AreEqual("Snapshot Width: " & screen.Width, main.lblImageWidth.Text)
        Assert.AreEqual("Snapshot Height: " & screen.Height, main.lblImageHeight.Text)
        StringAssert.EndsWith(screen.Size.ToString, main.tsLblInformation.Text)
        Assert.IsTrue(main.Visible)
    End Sub

    <Test>
    Public Sub EntireScreenMinimizedToTaskbarLeavesTheProgramOutAndShowsItAgain()
        Dim main = ShowMain()
        main.chkCaptureWithMouseCursor.Checked = False
        Dim status = OnScreen(main.ssBottom)
        main.tsMnuMakeProgramInvisible.PerformClick()

        main.btnCaptureEntireScreen.PerformClick()
        Assert.AreNotEqual(main.ssBottom.BackColor.ToArgb, Captured.GetPixel(status.X + 400, status.Y + 5).ToArgb)
        Assert.IsTrue(main.Visible)
        Assert.AreEqual(1.0, main.Opacity)

        ' With this option off, the program stays in the capture, so the same strip pixel now has
        ' the strip's colour.
        main.chkFullscreenWithoutProgram.Checked = False
        main.btnCaptureEntireScreen.PerformClick()
        Assert.AreEqual(main.ssBottom.BackColor.ToArgb, Captured.GetPixel(status.X + 400, status.Y + 5).ToArgb)
    End Sub

    <Test>
    Public Sub DraggedTargetAndItsParentAreCaptured()
        Dim main = ShowBlueInRedAndMain()
        Dim icon = OnScreen(main.pnlIcon).Location + New Size(10, 10)

        Xdotool($"mousemove {icon.X} {icon.Y}")
        Xdotool("mousedown 1")
        ' The pointer moves twice while the button is held; the title ends with the last position,
        ' (150, 120), which is inside the blue window (90 to 210 across, 80 to 160 down).
        Xdotool("mousemove 120 100")
        Xdotool("mousemove 150 120")
        StringAssert.EndsWith("{X=150,Y=120}", main.Text)
        Xdotool("mouseup 1")

        main.btnCaptureTarget.PerformClick()
        Assert.AreEqual(New Size(120, 80), Captured.Size)
        Assert.AreEqual(blue.ToArgb, Captured.GetPixel(60, 40).ToArgb)
        Assert.AreEqual("Snapshot Width: 120", main.lblImageWidth.Text)
        Assert.AreEqual("Snapshot Height: 80", main.lblImageHeight.Text)
        StringAssert.EndsWith("{Width=120, Height=80}", main.tsLblInformation.Text)

        main.chkClientAreaOnly.Checked = True
        main.tsMnuCaptureTargetWindow.PerformClick()
        Assert.AreEqual(New Size(120, 80), Captured.Size)
        Assert.AreEqual(blue.ToArgb, Captured.GetPixel(60, 40).ToArgb)

        ' The parent is the red window, 300 by 200; (250, 150) is past the blue child, which
        ' covers 50 to 170 across and 40 to 120 down, while (100, 70) is inside it.
        main.cMnuCaptureParentWindow.PerformClick()
        Assert.AreEqual(New Size(300, 200), Captured.Size)
        Assert.AreEqual(red.ToArgb, Captured.GetPixel(250, 150).ToArgb)
        Assert.AreEqual(blue.ToArgb, Captured.GetPixel(100, 70).ToArgb)
    End Sub

    Private Function OpenSelection(main As frmMain, dialogs As Dialogs) As frmFullscreen
        ' The first-run hint is modal, so the callback only sends Enter without pumping, and the
        ' hint's own loop takes the key.
        dialogs.Answer = Sub(hint) SendInput("key Return")
        main.btnCaptureSelectedArea.PerformClick()
        Pump(1000)
        Assert.AreEqual({"  First Time Running"}, dialogs.Captions)
        Return Application.OpenForms.OfType(Of frmFullscreen).Single()
    End Function

    <Test>
    Public Sub SelectedAreaIsDrawnAndTakenWithEnter()
        Dim main = ShowBlueInRedAndMain()

        Using dialogs As New Dialogs
            Dim overlay = OpenSelection(main, dialogs)
            Assert.IsFalse(main.Visible)
            ' Press at (60, 60) and release at (140, 130) give a selection 80 wide and 70 high,
            ' which the overlay's label reports.
            Xdotool("mousemove 60 60 mousedown 1")
            Xdotool("mousemove 100 100")
            Xdotool("mousemove 140 130")
            Xdotool("mouseup 1")
            StringAssert.Contains("Size: 80  x 70", overlay.lblCursorPosition.Text)
            Xdotool("key Return")
            Assert.IsTrue(overlay.IsDisposed)
        End Using

        Assert.AreEqual(New Size(80, 70), Captured.Size)
        ' Capture pixel (5, 5) is screen (65, 65), in red; (70, 60) is screen (130, 120), in blue.
        Assert.AreEqual(red.ToArgb, Captured.GetPixel(5, 5).ToArgb)
        Assert.AreEqual(blue.ToArgb, Captured.GetPixel(70, 60).ToArgb)
        Assert.IsTrue(main.Visible)
        Assert.AreEqual("Snapshot Width: 80", main.lblImageWidth.Text)
        Assert.AreEqual("Snapshot Height: 70", main.lblImageHeight.Text)
        Assert.AreEqual("Your selection was Captured. The size is: {Width=80, Height=70}", main.tsLblInformation.Text)
    End Sub

    <Test>
    Public Sub SelectedAreaFinishesFromItsMenuAndCancelsWithoutCapture()
        ShowWindow(New Rectangle(40, 40, 300, 200), red)
        Dim main = ShowMain()

        Using dialogs As New Dialogs
            Dim overlay = OpenSelection(main, dialogs)
            ' Enter before any selection leaves the overlay open; Escape then closes it and shows
            ' the main window again.
            Xdotool("key Return")
            Assert.IsTrue(overlay.Visible, "Enter with no selection does nothing")
            Xdotool("key Escape")
            Assert.IsTrue(overlay.IsDisposed, "Escape")
            Assert.IsTrue(main.Visible)

            overlay = OpenSelection(main, dialogs)
            ' A middle-button drag from (100, 100) to (150, 130) marks a 50 by 30 selection; the
            ' double left click then closes the overlay, and the null buffer shows nothing was
            ' taken.
            Xdotool("mousemove 100 100 mousedown 2")
            Xdotool("mousemove 150 130")
            Xdotool("mouseup 2")
            Xdotool("click --repeat 2 1")
            Assert.IsTrue(overlay.IsDisposed, "double-click")
            Assert.IsNull(Captured)

            overlay = OpenSelection(main, dialogs)
            Xdotool("mousemove 100 100 mousedown 2")
            Xdotool("mousemove 150 130")
            Xdotool("mouseup 2")
            ' The same selection, finished from the overlay's menu, is captured; (25, 15) is
            ' screen (125, 115), in red.
            overlay.cMnuFinish.PerformClick()
            Assert.IsTrue(overlay.IsDisposed, "Lets See Our Result!")
        End Using

        Assert.AreEqual(New Size(50, 30), Captured.Size)
        Assert.AreEqual(red.ToArgb, Captured.GetPixel(25, 15).ToArgb)
        Assert.IsTrue(main.Visible)
    End Sub

    <Test>
    Public Sub SelectedAreaDraggedBackPastItsStartBeginsThereAndHoldsTheCursor()
        ShowWindow(New Rectangle(40, 40, 300, 200), red)
        Dim main = ShowMain()

        Using dialogs As New Dialogs
            OpenSelection(main, dialogs)
            ' Press at (100, 80), drag back to (60, 60), then out to (180, 150): the selection
            ' still starts at the press point and is 80 by 70.
            Xdotool("mousemove 100 80 mousedown 1")
            Xdotool("mousemove 60 60")
            Xdotool("mousemove 180 150")
            Xdotool("mouseup 1")
            ' The pointer rests at (140, 115) when Enter is pressed; less the corner (100, 80),
            ' that is (40, 35) in the capture.
            Xdotool("mousemove 140 115 key Return")
            Assert.AreEqual(New Size(80, 70), Captured.Size)
            Dim pixels = CursorTests.CursorPixels(New Point(40, 35)).ToList()
            Assert.IsNotEmpty(pixels)
            For Each pixel In pixels
                Assert.AreEqual(pixel.Item1.ToArgb, pixel.Item2.ToArgb, "Enter")
            Next

            Dim overlay = OpenSelection(main, dialogs)
            Xdotool("mousemove 100 80 mousedown 1")
            Xdotool("mousemove 180 150")
            Xdotool("mouseup 1")
            Xdotool("mousemove 140 115")
            overlay.cMnuFinish.PerformClick()
            For Each pixel In CursorTests.CursorPixels(New Point(40, 35))
                Assert.AreEqual(pixel.Item1.ToArgb, pixel.Item2.ToArgb, "Lets See Our Result!")
            Next
        End Using
    End Sub

    <Test>
    Public Sub TargetCaptureWithoutTargetOrParentSaysSo()
        Dim top = ShowWindow(New Rectangle(40, 40, 300, 200), red)
        Dim main = ShowMain()

        Using dialogs As New Dialogs
            main.btnCaptureTarget.PerformClick()
            Assert.AreEqual({"  No Window/Object/Item Selected Yet!"}, dialogs.Captions)
            StringAssert.StartsWith("Look at the top right area", main.tsLblInformation.Text)

            ' This sets the red window as if it had been picked; it was made directly under the
            ' root window, so the program finds no owner or parent.
            apiModule.whPoint = top
            main.tsMnuCaptureTargetsOwnerWindow.PerformClick()
            Assert.AreEqual("  No Parent/Owner Found", dialogs.Captions.Last)
            Assert.AreEqual("Target doesn't have an owner or parent associated with it.", main.tsLblInformation.Text)
        End Using
        Assert.IsNull(Captured)
    End Sub
End Class
