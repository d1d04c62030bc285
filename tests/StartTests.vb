Imports fenreMex

Public Class StartTests
    Inherits DesktopTest

    <Test>
    Public Sub StartGreetsOnceAndTheNextStartKeepsSizeAndJpegQuality()
        fenreMex.My.Settings.isProgramsFirstRun = True
        Dim splash As String = Nothing
        Dim draggedSize As Size
        Dim ticks = 0

        Using dialogs As New Dialogs, steps As New Timer With {.Interval = 100}
            AddHandler steps.Tick,
                Sub()
                    Dim shown = Application.OpenForms.OfType(Of frmSplashScreen).FirstOrDefault()
                    If shown IsNot Nothing Then splash = String.Join("|", shown.ApplicationTitle.Text, shown.Version.Text, shown.Copyright.Text)
                    Dim main = Application.OpenForms.OfType(Of frmMain).FirstOrDefault()
                    If main Is Nothing OrElse dialogs.Captions.Count = 0 Then Return
                    ticks += 1
                    If ticks = 5 Then
                        ' The user drags the window's corner (with the window manager's Alt + right button).
                        Dim place = OnScreen(main)
                        SendInput($"mousemove {place.Right - 20} {place.Bottom - 20} keydown alt mousedown 3 mousemove {place.Right + 40} {place.Bottom + 30} mouseup 3 keyup alt")
                    ElseIf ticks = 15 Then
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
        fenreMex.My.Settings.Reload()
        Assert.IsFalse(fenreMex.My.Settings.isProgramsFirstRun)
        Assert.AreEqual(draggedSize, fenreMex.My.Settings.userAdjustedProgramSize)
        Assert.AreEqual("tsMnuSaveJpegBest", fenreMex.My.Settings.jpegQualitySetting)

        Using dialogs As New Dialogs
            Dim main = ShowMain()
            Assert.IsEmpty(dialogs.Captions)
            Assert.AreEqual(draggedSize, main.Size)
            Assert.IsTrue(main.tsMnuSaveJpegBest.Checked)
            Assert.AreEqual(96, screenShotModule.saveImageCompressionQuality)
        End Using
    End Sub
End Class
