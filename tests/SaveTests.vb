Imports System.Drawing.Imaging
Imports fenreMex

''' <summary>
''' Every test writes into a temporary folder of its own, which is created before the test and
''' removed after it.
''' </summary>
Public Class SaveTests
    Inherits DesktopTest

    Private folder As String

    <SetUp>
    Public Sub MakeFolder()
        ' A GUID in "N" form (32 hex digits, no hyphens) gives each test a distinct folder, so
        ' files from earlier runs never collide.
        folder = IO.Path.Combine(IO.Path.GetTempPath(), "fenreMex-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
    End Sub

    <TearDown>
    Public Sub RemoveFolder()
        ' A recursive delete removes the saved images. In the explorer test it also removes the
        ' script and its output file.
        IO.Directory.Delete(folder, True)
    End Sub

    ''' <summary>A capture to save, with "Open Image on Save" off: Mono opens no document (README).</summary>
    Private Function MainWithCapture() As frmMain
        Dim main = ShowMain()
        main.btnCaptureEntireScreen.PerformClick()
        main.tsMnuOpenImageAfterSave.PerformClick()
        Return main
    End Function

    Private Function SaveAs(main As frmMain, name As String) As String
        Dim file = IO.Path.Combine(folder, name)
        Using dialogs As New Dialogs
            dialogs.Answer = Dialogs.SaveAs(file)
            main.tsSBtnSaveImage.PerformClick()
            ' Any other modal dialog raised during the save would push the count above one.
            Assert.AreEqual(1, dialogs.Captions.Count, "only the save dialog")
        End Using
        Return file
    End Function

    ''' <summary>
    ''' The format is read from the file's contents, not its extension. Disposing the image releases
    ''' the lock that Image.FromFile keeps on the file, so the folder can be deleted afterwards.
    ''' </summary>
    Private Shared Function FormatOf(file As String) As Guid
        Using image = System.Drawing.Image.FromFile(file)
            Return image.RawFormat.Guid
        End Using
    End Function

    <Test>
    Public Sub SaveWritesTheCaptureAndShowsItsNameAndSize()
        Dim main = MainWithCapture()

        Dim file = SaveAs(main, "shot.png")

        Using saved = System.Drawing.Image.FromFile(file)
            Assert.AreEqual(screenShotModule.drawBitmapBuffer.Size, saved.Size)
        End Using
        ' The expected text keeps a space before the closing quote. The size is whole kilobytes by
        ' integer division: for example, 150,000 bytes gives 146 KB.
        Assert.AreEqual($"Status: You have saved your snap shot to a file named: 'shot.png ' With a file size around: {New IO.FileInfo(file).Length \ 1024} KB",
                        main.tsLblInformation.Text)
    End Sub

    <Test>
    Public Sub EachExtensionIsWrittenInItsFormat()
        Dim main = MainWithCapture()
        ' "shot.TIF" checks that extensions match regardless of case. "shot.xyz" checks that an
        ' unknown extension falls back to PNG.
        Dim formats As New Dictionary(Of String, ImageFormat) From {
            {"shot.bmp", ImageFormat.Bmp}, {"shot.gif", ImageFormat.Gif}, {"shot.jpg", ImageFormat.Jpeg},
            {"shot.jpeg", ImageFormat.Jpeg}, {"shot.png", ImageFormat.Png}, {"shot.tif", ImageFormat.Tiff},
            {"shot.TIF", ImageFormat.Tiff}, {"shot.xyz", ImageFormat.Png}}

        For Each name In formats.Keys
            Assert.AreEqual(formats(name).Guid, FormatOf(SaveAs(main, name)), name)
        Next
        ' The LZW option is toggled and a four-letter ".TIFF" name is saved, so that path must
        ' still produce a TIFF.
        main.tsMnuTiffUseLZWCompression.PerformClick()
        Assert.AreEqual(ImageFormat.Tiff.Guid, FormatOf(SaveAs(main, "plain.TIFF")), "TIFF without LZW")
    End Sub

    <Test>
    Public Sub JpegQualityIsBestGoodOrFair()
        Dim main = MainWithCapture()
        ' libjpeg scales its base tables by the quality: the first luminance entry, 16, becomes
        ' 1 at quality 96, 5 at 85 and 11 at 66. Custom keeps the quality chosen last.
        Dim choices = {Tuple.Create(main.tsMnuSaveJpegBest, 96, 1), Tuple.Create(main.tsMnuSaveJpegGood, 85, 5),
                       Tuple.Create(main.tsMnuSaveJpegFair, 66, 11), Tuple.Create(main.tsMnuSaveJpegCustom, 66, 11)}

        For Each choice In choices
            choice.Item1.PerformClick()
            ' The shared quality value must follow the menu choice before anything is saved.
            Assert.AreEqual(choice.Item2, screenShotModule.saveImageCompressionQuality)
            Dim bytes = IO.File.ReadAllBytes(SaveAs(main, choice.Item1.Name & ".jpg"))
            ' The search stops one byte short of the end, so bytes(i + 1) stays in range. It finds
            ' the first FF DB marker, which opens a quantisation table.
            Dim table = Enumerable.Range(0, bytes.Length - 1).First(Function(i) bytes(i) = &HFF AndAlso bytes(i + 1) = &HDB)
            ' The offset +5 skips the two marker bytes, the two length bytes and the
            ' precision/table-id byte, landing on the first table entry.
            Assert.AreEqual(choice.Item3, bytes(table + 5), choice.Item1.Text)
        Next
    End Sub

    <Test>
    Public Sub SaveWithoutImageSaysSo()
        Dim main = ShowMain()
        Using dialogs As New Dialogs
            main.cMnuSaveImage.PerformClick()
            ' With no capture only the error box appears; no save dialog is shown. The caption is
            ' compared with its two leading spaces.
            Assert.AreEqual({"  Image Invalid!"}, dialogs.Captions)
        End Using
        Assert.AreEqual("Status: You first need to take a snap shot!", main.tsLblInformation.Text)
    End Sub

    <Test>
    Public Sub OpenImageFolderOnSaveHandsTheFileToExplorer()
        ' An explorer of the test's own, first on the PATH, writes down what it was given.
        Dim explorer = IO.Path.Combine(folder, "explorer")
        ' vbLf gives the shell Unix line endings. $* writes all given arguments on one line into
        ' the file "given".
        IO.File.WriteAllText(explorer, $"#!/bin/sh{vbLf}echo ""$*"" > {folder}/given{vbLf}")
        ' The script is made executable, and WaitForExit makes sure that is done before PATH
        ' lookup can find it.
        Process.Start("chmod", "+x " & explorer).WaitForExit()
        Dim path = Environment.GetEnvironmentVariable("PATH")
        ' Prepending the folder, with ":" as the Unix separator, makes the script win over any
        ' other explorer on the PATH.
        Environment.SetEnvironmentVariable("PATH", folder & ":" & path)
        Try
            Dim main = MainWithCapture()
            main.tsMnuOpenFolderAfterSave.PerformClick()
            Dim file = SaveAs(main, "shot.png")
            ' The pause gives the started script time to write its file.
            Pump(500)
            ' A single argument is expected: "/select," followed directly by the full path. The
            ' window must also be minimised.
            Assert.AreEqual("/select," & file, IO.File.ReadAllText(IO.Path.Combine(folder, "given")).Trim())
            Assert.AreEqual(FormWindowState.Minimized, main.WindowState)
        Finally
            ' PATH is restored even when an assertion fails, so later tests in the same process do
            ' not reach the fake explorer.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Sub
End Class
