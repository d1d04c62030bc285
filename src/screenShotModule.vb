Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Module screenShotModule
    Public drawBitmapBuffer As Bitmap

    Private bitSave As Bitmap

    ' Image save to filename
    Public saveImageFilename As String

    ' Drawing bitmaps and graphics
    Public drawOutlineOrFillBitmap As Bitmap
    Public drawOutlineOrFillGraphics As Graphics

    ' Drawing coordinate system
    Public drawX As Integer ' Points
    Public drawY As Integer ' Points
    Public drawWidth As Integer ' Points
    Public drawHeight As Integer ' Points

    ' Drawing redirect points
    Public drawRedirectX As Integer ' Points
    Public drawRedirectY As Integer ' Points

    ' Drawing encoder parameters
    Private encoderParameters As EncoderParameters

    ' Drawing pen and brush properties
    Public drawDrawPen As New Pen(My.Settings.Fullscreen_Draw_PenColor)
    Public drawFillBrush As New SolidBrush(My.Settings.Fullscreen_Draw_FillColor)
    Public drawPenSize As Single = My.Settings.Fullscreen_Draw_PenSize
    Public drawDashStyle As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash

    ' Drawing selected pen color
    Public drawPenColor As Color = My.Settings.Fullscreen_Draw_PenColor

    ' Drawing fill color
    Public drawFillColor As Color = My.Settings.Fullscreen_Draw_FillColor

    ' Save image compression
    Public saveImageCompressionQuality As Long = 85

    ' Picturebox mouse hotspot
    Public mouseHotspot As Point

    ''' <summary>
    ''' Returns the current mouse cursor as a bitmap, or Nothing while no cursor is showing, and
    ''' sets mouseHotspot to its hotspot, so Cursor.Position - mouseHotspot is where it is drawn.
    ''' </summary>
    Public Function getCursorIconImage() As Bitmap
        Dim cursorInformation As New CURSORINFO
        cursorInformation.cbSize = System.Runtime.InteropServices.Marshal.SizeOf(GetType(CURSORINFO))

        If GetCursorInfo(cursorInformation) AndAlso cursorInformation.flags = CURSOR_SHOWING Then
            ' The cursor handle stays the system's; the copy and the two bitmaps of its icon info
            ' are freed here.
            Dim cursorIcon As IntPtr = CopyIcon(cursorInformation.hCursor)
            Dim cursorIconInfo As New ICONINFO

            If GetIconInfo(cursorIcon, cursorIconInfo) Then
                mouseHotspot = New Point(cursorIconInfo.xHotspot, cursorIconInfo.yHotspot)
                DeleteObject(cursorIconInfo.hbmMask)
                DeleteObject(cursorIconInfo.hbmColor)
            End If

            Dim cursorImage As Bitmap = Icon.FromHandle(cursorIcon).ToBitmap()
            DestroyIcon(cursorIcon)
            Return cursorImage
        End If

        Return Nothing
    End Function

    ' Set tiff compression parameter
    Public Sub setTiffCompressionQuality(ByVal quality As Integer)
        ' Replaces the shared encoderParameters, so only the most recent tiff or jpeg setter call
        ' takes effect.
        encoderParameters = New EncoderParameters(1)
        encoderParameters.Param(0) = _
          New EncoderParameter(Encoder.Compression, 4, quality)
    End Sub

    ' Set jpg quality parameter
    Public Sub setJpegCompressionQuality(ByVal quality As Integer)
        encoderParameters = New EncoderParameters(1)
        encoderParameters.Param(0) = _
          New EncoderParameter(Encoder.Quality, quality)
    End Sub

    ''' <summary>
    ''' Builds encoder parameters but never saves, so nothing is written to saveToPath.
    ''' </summary>
    Public Sub saveResizedTiffImage(ByVal saveToPath As String, ByVal sourceImage As Image)

        ' save with encoder  
        Dim myEncoderParameters As New EncoderParameters(1)

        Dim info As ImageCodecInfo()


        info = ImageCodecInfo.GetImageEncoders()
        Dim myImageCodecInfo As ImageCodecInfo = info(3)

        myEncoderParameters.Param(0) = New EncoderParameter(Imaging.Encoder.Compression, CLng(EncoderValue.CompressionCCITT4))

    End Sub

    ''' <summary>
    ''' Always writes TIFF format, whatever extension saveToPath has.
    ''' </summary>
    Public Sub saveResizedImage(ByVal saveToPath As String, ByVal sourceImage As Image)

        sourceImage.Save(saveToPath, ImageFormat.Tiff)

    End Sub

    ' Other encoding methods
    Public Function GetImageCodecInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim encoders As ImageCodecInfo()

        encoders = ImageCodecInfo.GetImageEncoders()

        For Each encoder As ImageCodecInfo In encoders
            ' Case-insensitive match; Nothing is returned when no installed encoder has this MIME
            ' type.
            If encoder.MimeType.Equals(mimeType, StringComparison.OrdinalIgnoreCase) Then
                Return encoder
            End If
        Next

        Return Nothing
    End Function

    ' Resize the screenshot
    Public Function resizeScreenShot(ByVal img As Image, ByVal availableWidth As Integer, ByVal availableHeight As Integer, ByVal sourceWidth As Integer, ByVal sourceHeight As Integer) As Image
        ' sourceWidth = width of source image
        ' sourceHeight = height of source image

        ' Source image
        Dim oldWidth As Int32 = sourceWidth
        Dim oldHeight As Int32 = sourceHeight

        ' Pre-size factoring
        Dim fWidth, fHeight As Single

        ' Output size
        Dim newWidth As Int32
        Dim newHeight As Int32

        ' Calculate the resize factor for the lowest dimension
        fWidth = availableWidth / CSng(oldWidth)
        fHeight = availableHeight / CSng(oldHeight)

        Dim fFactor As Single ' Resize scale factor
        ' Taking the smaller factor keeps the aspect ratio and fits both sides, e.g. 1920x1080
        ' into 800x600 gives 0.4167 versus 0.5556, so 800x450.
        If fHeight < fWidth Then
            fFactor = fHeight
        Else
            fFactor = fWidth
        End If

        ' Generate destination dimensions based on row with lowest resize factor
        newWidth = Math.Round(oldWidth * fFactor)
        newHeight = Math.Round(oldHeight * fFactor)

        ' Perform the resize
        If availableWidth > sourceWidth AndAlso availableHeight > sourceHeight Then
            Return New Bitmap(img, sourceWidth, sourceHeight)
        End If
        Return New Bitmap(img, newWidth, newHeight)
    End Function

    ' Scales picture-width and -height to that of the screen capture pictureboxes
    Public Function sizeScreenCaptureToPicturebox(ByVal sourceWidth As Integer, ByVal sourceHeight As Integer, ByVal availWidth As Integer, ByVal availHeight As Integer) As System.Drawing.Size

        ' Source image
        Dim oldWidth As Int32 = sourceWidth
        Dim oldHeight As Int32 = sourceHeight

        ' Pre-size factoring
        Dim fWidth As Single
        Dim fHeight As Single

        ' Output size
        Dim newWidth As Int32
        Dim newHeight As Int32

        ' Calculate the resize factor for the lowest dimension
        fWidth = availWidth / CSng(oldWidth)
        fHeight = availHeight / CSng(oldHeight)

        Dim fFactor As Double ' Resize scale factor

        ' Unlike resizeScreenShot this also enlarges small captures, e.g. 400x300 into 800x800
        ' gives factor 2, so 800x600.
        If fHeight < fWidth Then
            fFactor = fHeight
        Else
            fFactor = fWidth
        End If

        ' Perform the resize
        ' Generate destination dimensions based on row with lowest resize factor
        newWidth = oldWidth * fFactor
        newHeight = oldHeight * fFactor

        Return New Size(newWidth, newHeight)

    End Function

    ''' <summary>
    ''' Fits the image inside a maxWidthHeight square; the result is only newWidth x newHeight, e.g.
    ''' 1600x900 with 200 gives 200x112.
    ''' </summary>
    Public Function resizeImage(ByVal img As Image, ByVal maxWidthHeight As Integer, ByVal sourceWidth As Int32, ByVal sourceHeight As Int32, ByVal backColor As System.Drawing.Color) As Image

        ' Source image
        Dim oldWidth As Int32 = sourceWidth
        Dim oldHeight As Int32 = sourceHeight

        ' Pre-size factoring
        Dim fWidth As Single
        Dim fHeight As Single

        ' Output size
        Dim newWidth As Int32
        Dim newHeight As Int32

        ' Calculate the resize factor for the lowest dimension
        fWidth = maxWidthHeight / CSng(oldWidth)
        fHeight = maxWidthHeight / CSng(oldHeight)

        ' Resize scale factor
        Dim fFactor As Single

        If fHeight < fWidth Then
            fFactor = fHeight
        Else
            fFactor = fWidth
        End If

        ' Perform the resize

        ' Generate destination dimensions based on row with lowest resize factor
        newWidth = oldWidth * fFactor
        newHeight = oldHeight * fFactor

        ' A new Bitmap starts fully transparent, so the fill below gives transparent source areas
        ' the backColor.
        Dim tempImg As New Bitmap(newWidth, newHeight)
        Using g As Graphics = Graphics.FromImage(tempImg)
            Using backBrush As New SolidBrush(backColor)
                ' Fill with back color to do need care about transparency background
                g.FillRectangle(backBrush, 0, 0, maxWidthHeight, maxWidthHeight)
                ' Adjust interpolation mode according to scaling ratio
                g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.High
                g.DrawImage(img, 0, 0, newWidth, newHeight)
            End Using
        End Using

        Return tempImg

    End Function

    ''' <summary>
    ''' Changes the passed bitmap in place and returns that same instance.
    ''' </summary>
    Public Function InvertImage(ByVal image As Bitmap, ByVal InvertAlpha As Boolean) As Bitmap
        Dim pixelY, pixelX As Integer

        For pixelX = 0 To image.Width - 1
            For pixelY = 0 To image.Height - 1
                ' GetPixel and SetPixel work per pixel; SetPixel does not accept indexed pixel
                ' formats.
                Dim p As Color = image.GetPixel(pixelX, pixelY)
                Dim newValue As Color
                If InvertAlpha Then
                    ' Each channel becomes 255 minus its value, e.g. (200, 10, 0) becomes (55,
                    ' 245, 255); alpha is inverted only when InvertAlpha is set.
                    newValue = Color.FromArgb(255 - p.A, 255 - p.R, 255 - p.G, 255 - p.B)
                Else
                    newValue = Color.FromArgb(p.A, 255 - p.R, 255 - p.G, 255 - p.B)
                End If

                image.SetPixel(pixelX, pixelY, newValue)
            Next
        Next
        Return image
    End Function

    Private Function GetEncoderInfo(ByVal mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
        Dim j As Int32
        Dim encoders As System.Drawing.Imaging.ImageCodecInfo()
        encoders = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()

        For j = 0 To encoders.Length
            ' Exact, case-sensitive MIME type match.
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j
        Return Nothing
    End Function

    ' Save jpg images with compression
    Public Sub SaveJPGWithCompressionSetting(ByVal image As System.Drawing.Image, ByVal szFileName As String, ByVal lCompression As Long)
        ' Both branches are identical, so the file is JPEG-encoded whatever its extension.
        If szFileName.EndsWith(".jpg") = True Or szFileName.EndsWith("jpeg") = True Then

            Dim eps As New System.Drawing.Imaging.EncoderParameters(1)
            ' JPEG quality runs from 0 to 100; higher means better quality and a larger file.
            eps.Param(0) = New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, lCompression)
            Dim ici As System.Drawing.Imaging.ImageCodecInfo = GetEncoderInfo("image/jpeg")
            image.Save(szFileName, ici, eps)
        Else

            Dim eps As New System.Drawing.Imaging.EncoderParameters(1)
            eps.Param(0) = New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, lCompression)
            Dim ici As System.Drawing.Imaging.ImageCodecInfo = GetEncoderInfo("image/jpeg")
            image.Save(szFileName, ici, eps)
        End If
    End Sub

    ' Save tiff images with compression
    Public Sub SaveTiffWithCompressionSetting(ByVal image As System.Drawing.Image, ByVal szFileName As String, ByVal lCompression As Long)
        ' The extension check ignores case, like the caller's; other names are silently not saved.
        If LCase(szFileName).EndsWith(".tif") = True Or LCase(szFileName).EndsWith(".tiff") = True Then

            Dim eps As New System.Drawing.Imaging.EncoderParameters(1)
            Dim ep As New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Compression, _
                CLng(EncoderValue.CompressionLZW))
            eps.Param(0) = ep

            Dim ici As System.Drawing.Imaging.ImageCodecInfo = GetEncoderInfo("image/tiff")
            image.Save(szFileName, ici, eps)
        End If
    End Sub

End Module
