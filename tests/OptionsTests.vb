Imports fenreMex

Public Class OptionsTests
    Inherits DesktopTest

    ''' <summary>
    ''' The three controls for each option (toolbar menu item, form checkbox, context menu item)
    ''' must mirror each other whichever one is changed, and some choices must reach the stored
    ''' settings.
    ''' </summary>
    <Test>
    Public Sub OptionsStayInStepAndChoicesAreKept()
        Dim main = ShowMain()

        ' Each change goes through a different one of the three controls, so syncing is exercised
        ' from the toolbar menu, from the checkbox and from the context menu in turn.
        main.tsMnuHideProgramOnFullCapture.PerformClick()
        Assert.IsFalse(main.chkFullscreenWithoutProgram.Checked)
        Assert.IsFalse(main.cMnuHideThisProgramFromCapture.Checked)
        main.chkFullscreenWithoutProgram.Checked = True
        Assert.IsTrue(main.tsMnuHideProgramOnFullCapture.Checked)
        Assert.IsTrue(main.cMnuHideThisProgramFromCapture.Checked)
        main.cMnuHideThisProgramFromCapture.PerformClick()
        Assert.IsFalse(main.tsMnuHideProgramOnFullCapture.Checked)
        Assert.IsFalse(main.chkFullscreenWithoutProgram.Checked)

        ' The mouse cursor option must start checked in both menus. It is then turned off from the
        ' toolbar and back on from the context menu, and setting the checkbox directly must clear
        ' both menus.
        Assert.IsTrue(main.tsMnuCaptureWithMouseCursor.Checked And main.cMnuIncludeMouseCursorInCapture.Checked)
        main.tsMnuCaptureWithMouseCursor.PerformClick()
        Assert.IsFalse(main.chkCaptureWithMouseCursor.Checked Or main.cMnuIncludeMouseCursorInCapture.Checked)
        main.cMnuIncludeMouseCursorInCapture.PerformClick()
        Assert.IsTrue(main.chkCaptureWithMouseCursor.Checked And main.tsMnuCaptureWithMouseCursor.Checked)
        main.chkCaptureWithMouseCursor.Checked = False
        Assert.IsFalse(main.tsMnuCaptureWithMouseCursor.Checked Or main.cMnuIncludeMouseCursorInCapture.Checked)
        ' For the inverted icon only the context menu mirror is checked.
        main.tsMnuInvertMouseIcon.PerformClick()
        Assert.IsTrue(main.cMnuInvertMouseCursorColors.Checked)

        ' The item is clicked twice, and the assertions check the state after the repeated click:
        ' the item checked and its sibling unchecked.
        main.tsMnuMakeProgramInvisible.PerformClick()
        main.tsMnuMakeProgramInvisible.PerformClick()
        Assert.IsTrue(main.tsMnuMakeProgramInvisible.Checked)
        Assert.IsFalse(main.tsMnuCompletelyHideProgram.Checked)

        ' The form's own TopMost property, not just a menu check mark, must follow the item.
        main.tsMnuTopMostWindow.PerformClick()
        Assert.IsFalse(main.TopMost)

        ' The JPEG quality items act as one group: picking Fair clears Best and Good. The setting
        ' stores the chosen item's name as text.
        main.tsMnuSaveJpegFair.PerformClick()
        Assert.IsFalse(main.tsMnuSaveJpegBest.Checked Or main.tsMnuSaveJpegGood.Checked)
        Assert.AreEqual("tsMnuSaveJpegFair", fenreMex.My.Settings.jpegQualitySetting)

        ' Picking Quality mode and Box Fill must uncheck Default and Box Outline. Both Boolean
        ' defaults flags must then be stored as false, and Or evaluates both of them.
        main.tsMnuFullscreenModeQuality.PerformClick()
        main.tsMnuFullscreenDrawStyleBoxFill.PerformClick()
        Assert.IsFalse(main.tsMnuFullscreenModeDefault.Checked Or main.tsMnuFullscreenDrawStyleBoxOutline.Checked)
        Assert.IsFalse(fenreMex.My.Settings.Fullscreen_Draw_Mode_Default Or fenreMex.My.Settings.Fullscreen_Draw_Style_Default)
    End Sub

    ''' <summary>
    ''' Pen (0,200,255) and fill (255,200,0) differ in red and blue, so a swap between pen and fill
    ''' would fail the checks.
    ''' </summary>
    <Test>
    Public Sub SelectedAreaIsDrawnInTheChosenColours()
        Dim pen = Color.FromArgb(0, 200, 255)
        Dim fill = Color.FromArgb(255, 200, 0)
        Dim main = ShowMain()
        ' Answer is replaced before each menu click, so the first colour dialog receives the pen
        ' colour and the second the fill.
        Using dialogs As New Dialogs
            dialogs.Answer = Dialogs.PickColor(pen)
            main.tsMnuFullscreenDrawColor.PerformClick()
            dialogs.Answer = Dialogs.PickColor(fill)
            main.tsMnuFullscreenFillColor.PerformClick()
        End Using
        ' ToArgb compares only the packed colour value; Color equality also takes a colour's name
        ' into account.
        Assert.AreEqual(pen.ToArgb, fenreMex.My.Settings.Fullscreen_Draw_PenColor.ToArgb)
        Assert.AreEqual(fill.ToArgb, fenreMex.My.Settings.Fullscreen_Draw_FillColor.ToArgb)

        ' The Quality mode draws the box into a bitmap, where its colours can be read.
        fenreMex.My.Settings.isSelectedAreaFirstRun = False
        main.tsMnuFullscreenModeQuality.PerformClick()
        ' The first drag runs from (100,100) to (200,180) and the second to (220,180). Both boxes
        ' contain the sampled point (150,140).
        Dim right = 200
        For Each style In {main.tsMnuFullscreenDrawStyleBoxOutline, main.tsMnuFullscreenDrawStyleBoxFill}
            style.PerformClick()
            main.btnCaptureSelectedArea.PerformClick()
            ' Pumping for 800 ms lets the selection screen appear before the pointer is driven.
            Pump(800)
            Xdotool("mousemove 100 100 mousedown 1")
            Xdotool($"mousemove {right} 180")
            right += 20
            ' The bitmap is read while the button is still held, during the drag.
            Dim drawn = screenShotModule.drawOutlineOrFillBitmap
            If style Is main.tsMnuFullscreenDrawStyleBoxFill Then
                Assert.AreEqual(fill.ToArgb, drawn.GetPixel(150, 140).ToArgb)
            Else
                ' (101,100) lies on the top edge, one pixel right of the drag start, where the
                ' outline is drawn. The inside point (150,140) must not carry the pen colour.
                Assert.AreEqual(pen.ToArgb, drawn.GetPixel(101, 100).ToArgb)
                Assert.AreNotEqual(pen.ToArgb, drawn.GetPixel(150, 140).ToArgb)
            End If
            ' Releasing the button and pressing Escape end this selection before the next style's
            ' capture begins.
            Xdotool("mouseup 1")
            Xdotool("key Escape")
        Next
    End Sub
End Class
