Imports fenreMex

Public Class StartTests
    Inherits DesktopTest

    <Test>
    Public Sub StartGreetsOnceAndTheNextStartKeepsSizeAndJpegQuality()
        ' A first start: nothing stored yet in the settings folder that test.sh gives the tests.
        For Each stored In IO.Directory.GetFiles(Environment.GetEnvironmentVariable("XDG_DATA_HOME"), "user.config", IO.SearchOption.AllDirectories)
            ' Only files that hold this program's settings are deleted; other user.config files
            ' stay.
            If IO.File.ReadAllText(stored).Contains("fenreMex.My.MySettings") Then IO.File.Delete(stored)
        Next
        ' Clearing the loaded values makes the next read go back to the now empty store rather
        ' than values held from earlier tests.
        fenreMex.My.Settings.PropertyValues.Clear()
        fenreMex.My.Settings.isProgramsFirstRun = True
        Dim splash As String = Nothing
        Dim draggedSize As Size
        Dim ticks = 0

        ' Application.Run blocks until the program ends, so a timer inside its message loop drives
        ' the steps.
        Using dialogs As New Dialogs, steps As New Timer With {.Interval = 100}
            AddHandler steps.Tick,
                Sub()
                    Dim shown = Application.OpenForms.OfType(Of frmSplashScreen).FirstOrDefault()
                    ' The splash text is taken on every tick while the splash is open, so the last
                    ' reading is kept.
                    If shown IsNot Nothing Then splash = String.Join("|", shown.ApplicationTitle.Text, shown.Version.Text, shown.Copyright.Text)
                    Dim main = Application.OpenForms.OfType(Of frmMain).FirstOrDefault()
                    ' Counting starts only once the main form exists and the first-run box has
                    ' been recorded and closed.
                    If main Is Nothing OrElse dialogs.Captions.Count = 0 Then Return
                    ticks += 1
                    ' At a 100 ms interval, tick 5 is about half a second after counting starts,
                    ' and tick 15 a second later, leaving time for the resize.
                    If ticks = 5 Then
                        ' The user drags the window's corner (with the window manager's Alt + right button).
                        Dim place = OnScreen(main)
                        ' From 60 px inside the corner, the pointer moves in three steps, 60 px
                        ' right and 40 px down in all.
                        SendInput($"mousemove {place.Right - 60} {place.Bottom - 60} keydown alt mousedown 3 sleep 0.1 mousemove {place.Right - 30} {place.Bottom - 40} sleep 0.1 mousemove {place.Right} {place.Bottom - 20} sleep 0.1 mouseup 3 keyup alt")
                    ElseIf ticks = 15 Then
                        ' The size is taken after the drag. Escape is expected to end the program,
                        ' so that Run returns and the stored settings can be read.
                        draggedSize = main.Size
                        main.tsMnuSaveJpegBest.PerformClick()
                        SendInput("key Escape")
                    End If
                End Sub
            steps.Start()
            fenreMex.My.Application.Run(New String() {})
            Assert.AreEqual({"  First Time Running"}, dialogs.Captions)
        End Using

        Assert.AreEqual("fenreMex|Version 1.00|Copyright © 2026 fenreMex", splash)
        ' Reload reads back from disk what the closed program saved.
        fenreMex.My.Settings.Reload()
        Assert.IsFalse(fenreMex.My.Settings.isProgramsFirstRun)
        Assert.AreEqual(draggedSize, fenreMex.My.Settings.userAdjustedProgramSize)
        Assert.AreEqual("tsMnuSaveJpegBest", fenreMex.My.Settings.jpegQualitySetting)
        ' After a first start the drawing settings must hold these defaults: red pen, white fill,
        ' pen size 2.
        Assert.AreEqual(Color.Red, fenreMex.My.Settings.Fullscreen_Draw_PenColor)
        Assert.AreEqual(Color.White, fenreMex.My.Settings.Fullscreen_Draw_FillColor)
        Assert.AreEqual(2, fenreMex.My.Settings.Fullscreen_Draw_PenSize)

        ' On the second start no first-time box may appear, and the dragged size and the Best
        ' choice must return. Best maps to quality 96.
        Using dialogs As New Dialogs
            Dim main = ShowMain()
            Assert.IsEmpty(dialogs.Captions)
            Assert.AreEqual(draggedSize, main.Size)
            Assert.IsTrue(main.tsMnuSaveJpegBest.Checked)
            Assert.AreEqual(96, screenShotModule.saveImageCompressionQuality)
        End Using
    End Sub
End Class
