Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnKeyboardEntireScreen = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblImageHeight = New System.Windows.Forms.Label
        Me.lblImageWidth = New System.Windows.Forms.Label
        Me.btnKeyboardActiveWindowOnly = New System.Windows.Forms.Button
        Me.gbWindowsAPIFunctions = New System.Windows.Forms.GroupBox
        Me.btnCaptureEntireScreen = New System.Windows.Forms.Button
        Me.cMnuCaptureScreen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cMnuInvertMouseCursorColors = New System.Windows.Forms.ToolStripMenuItem
        Me.cMnuIncludeMouseCursorInCapture = New System.Windows.Forms.ToolStripMenuItem
        Me.cMnuHideThisProgramFromCapture = New System.Windows.Forms.ToolStripMenuItem
        Me.chkCaptureWithMouseCursor = New System.Windows.Forms.CheckBox
        Me.btnCaptureTarget = New System.Windows.Forms.Button
        Me.cMnuTargetScreenshot = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cMnuCaptureObjectWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.cMnuCaptureParentWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.btnCaptureSelectedArea = New System.Windows.Forms.Button
        Me.btnCaptureTargetWindowDropDown = New System.Windows.Forms.Button
        Me.chkFullscreenWithoutProgram = New System.Windows.Forms.CheckBox
        Me.chkCaptureReSizeStretchToViewScreen = New System.Windows.Forms.CheckBox
        Me.chkClientAreaOnly = New System.Windows.Forms.CheckBox
        Me.pnlWindow = New System.Windows.Forms.Panel
        Me.pnlIcon = New System.Windows.Forms.Panel
        Me.lblDragIcon = New System.Windows.Forms.Label
        Me.tmr = New System.Windows.Forms.Timer(Me.components)
        Me.tsTop = New System.Windows.Forms.ToolStrip
        Me.tsSBtnCaptureTarget = New System.Windows.Forms.ToolStripSplitButton
        Me.tsMnuCaptureTargetWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuCaptureTargetsOwnerWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.tsDBtnCaptureScreen = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsMnuCaptureEntireScreen = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuCaptureSelectedArea = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsDdBtnOptions = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsMnuTopMostWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsMnuOpenImageAfterSave = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuOpenFolderAfterSave = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuKeepAspectRatio = New System.Windows.Forms.ToolStripMenuItem
        Me.FitCapturedInDisplayBoxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuAutoSetJpegQuality = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuSaveJpegBest = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuSaveJpegGood = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuSaveJpegFair = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsMnuSaveJpegCustom = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuTiffUseLZWCompression = New System.Windows.Forms.ToolStripMenuItem
        Me.AlphaBlendImagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.HideProgramTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuCompletelyHideProgram = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuMakeProgramInvisible = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuHideProgramOnFullCapture = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuFullScreenCaptureDelay = New System.Windows.Forms.ToolStripMenuItem
        Me.tsCmbCaptureDelay = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsMnuCaptureWithMouseCursor = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuInvertMouseIcon = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsMnuFullScreenColor = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuFullscreenDrawColor = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuFullscreenFillColor = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuFullScreenDrawMode = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuFullscreenModeDefault = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuFullscreenModeQuality = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuFullScreenDrawStyle = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuFullscreenDrawStyleBoxOutline = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMnuFullscreenDrawStyleBoxFill = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsSBtnSaveImage = New System.Windows.Forms.ToolStripButton
        Me.tsBtnClearCapture = New System.Windows.Forms.ToolStripButton
        Me.tsBtnStart = New System.Windows.Forms.ToolStripButton
        Me.tsBtnPause = New System.Windows.Forms.ToolStripButton
        Me.ssBottom = New System.Windows.Forms.StatusStrip
        Me.tsLblInformation = New System.Windows.Forms.ToolStripStatusLabel
        Me.gbKeyboardFunctions = New System.Windows.Forms.GroupBox
        Me.cMnuImageOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cMnuViewImageActualSize = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.cMnuViewImageFitSize = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.cMnuConvertImageToGrayscale = New System.Windows.Forms.ToolStripMenuItem
        Me.cMnuSaveImage = New System.Windows.Forms.ToolStripMenuItem
        Me.cMnuCopyImageToClipboard = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlImageView = New System.Windows.Forms.Panel
        Me.picImage = New System.Windows.Forms.PictureBox
        Me.tTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbWindowsAPIFunctions.SuspendLayout()
        Me.cMnuCaptureScreen.SuspendLayout()
        Me.cMnuTargetScreenshot.SuspendLayout()
        Me.tsTop.SuspendLayout()
        Me.ssBottom.SuspendLayout()
        Me.gbKeyboardFunctions.SuspendLayout()
        Me.cMnuImageOptions.SuspendLayout()
        Me.pnlImageView.SuspendLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnKeyboardEntireScreen
        '
        Me.btnKeyboardEntireScreen.Location = New System.Drawing.Point(9, 40)
        Me.btnKeyboardEntireScreen.Name = "btnKeyboardEntireScreen"
        Me.btnKeyboardEntireScreen.Size = New System.Drawing.Size(140, 25)
        Me.btnKeyboardEntireScreen.TabIndex = 0
        Me.btnKeyboardEntireScreen.Text = "Entire Screen Image - Keyboard"
        Me.btnKeyboardEntireScreen.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(701, -20)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(10, 11)
        Me.btnClose.TabIndex = 1
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblImageHeight
        '
        Me.lblImageHeight.AutoSize = True
        Me.lblImageHeight.Location = New System.Drawing.Point(5, 209)
        Me.lblImageHeight.Name = "lblImageHeight"
        Me.lblImageHeight.Size = New System.Drawing.Size(107, 15)
        Me.lblImageHeight.TabIndex = 1
        Me.lblImageHeight.Text = "Snapshot Height: n/a"
        '
        'lblImageWidth
        '
        Me.lblImageWidth.AutoSize = True
        Me.lblImageWidth.Location = New System.Drawing.Point(5, 194)
        Me.lblImageWidth.Name = "lblImageWidth"
        Me.lblImageWidth.Size = New System.Drawing.Size(105, 15)
        Me.lblImageWidth.TabIndex = 0
        Me.lblImageWidth.Text = "Snapshot Width: n/a"
        '
        'btnKeyboardActiveWindowOnly
        '
        Me.btnKeyboardActiveWindowOnly.Location = New System.Drawing.Point(9, 18)
        Me.btnKeyboardActiveWindowOnly.Name = "btnKeyboardActiveWindowOnly"
        Me.btnKeyboardActiveWindowOnly.Size = New System.Drawing.Size(140, 25)
        Me.btnKeyboardActiveWindowOnly.TabIndex = 1
        Me.btnKeyboardActiveWindowOnly.Text = "Target Window Only - Keyboard"
        Me.btnKeyboardActiveWindowOnly.UseVisualStyleBackColor = True
        '
        'gbWindowsAPIFunctions
        '
        Me.gbWindowsAPIFunctions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbWindowsAPIFunctions.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gbWindowsAPIFunctions.Controls.Add(Me.btnCaptureEntireScreen)
        Me.gbWindowsAPIFunctions.Controls.Add(Me.chkCaptureWithMouseCursor)
        Me.gbWindowsAPIFunctions.Controls.Add(Me.btnCaptureTarget)
        Me.gbWindowsAPIFunctions.Controls.Add(Me.btnCaptureSelectedArea)
        Me.gbWindowsAPIFunctions.Controls.Add(Me.btnCaptureTargetWindowDropDown)
        Me.gbWindowsAPIFunctions.Controls.Add(Me.lblImageHeight)
        Me.gbWindowsAPIFunctions.Controls.Add(Me.lblImageWidth)
        Me.gbWindowsAPIFunctions.Controls.Add(Me.chkFullscreenWithoutProgram)
        Me.gbWindowsAPIFunctions.Controls.Add(Me.chkCaptureReSizeStretchToViewScreen)
        Me.gbWindowsAPIFunctions.Controls.Add(Me.chkClientAreaOnly)
        Me.gbWindowsAPIFunctions.Location = New System.Drawing.Point(460, 108)
        Me.gbWindowsAPIFunctions.Name = "gbWindowsAPIFunctions"
        Me.gbWindowsAPIFunctions.Size = New System.Drawing.Size(205, 225)
        Me.gbWindowsAPIFunctions.TabIndex = 4
        Me.gbWindowsAPIFunctions.TabStop = False
        Me.gbWindowsAPIFunctions.Text = "Screen Capture and Basics"
        '
        'btnCaptureEntireScreen
        '
        Me.btnCaptureEntireScreen.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCaptureEntireScreen.ContextMenuStrip = Me.cMnuCaptureScreen
        Me.btnCaptureEntireScreen.Image = CType(resources.GetObject("btnCaptureEntireScreen.Image"), System.Drawing.Image)
        Me.btnCaptureEntireScreen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCaptureEntireScreen.Location = New System.Drawing.Point(6, 115)
        Me.btnCaptureEntireScreen.Name = "btnCaptureEntireScreen"
        Me.btnCaptureEntireScreen.Size = New System.Drawing.Size(193, 34)
        Me.btnCaptureEntireScreen.TabIndex = 101
        Me.btnCaptureEntireScreen.Text = "Capture Entire Screen"
        Me.tTip.SetToolTip(Me.btnCaptureEntireScreen, "This will take a snapshot of your entire screen")
        Me.btnCaptureEntireScreen.UseVisualStyleBackColor = False
        '
        'cMnuCaptureScreen
        '
        Me.cMnuCaptureScreen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cMnuInvertMouseCursorColors, Me.cMnuIncludeMouseCursorInCapture, Me.cMnuHideThisProgramFromCapture})
        Me.cMnuCaptureScreen.Name = "cMnuCaptureScreen"
        Me.cMnuCaptureScreen.Size = New System.Drawing.Size(269, 70)
        '
        'cMnuInvertMouseCursorColors
        '
        Me.cMnuInvertMouseCursorColors.CheckOnClick = True
        Me.cMnuInvertMouseCursorColors.Name = "cMnuInvertMouseCursorColors"
        Me.cMnuInvertMouseCursorColors.Size = New System.Drawing.Size(268, 22)
        Me.cMnuInvertMouseCursorColors.Text = "Invert Mouse Cursor Color"
        Me.cMnuInvertMouseCursorColors.ToolTipText = resources.GetString("cMnuInvertMouseCursorColors.ToolTipText")
        '
        'cMnuIncludeMouseCursorInCapture
        '
        Me.cMnuIncludeMouseCursorInCapture.CheckOnClick = True
        Me.cMnuIncludeMouseCursorInCapture.Name = "cMnuIncludeMouseCursorInCapture"
        Me.cMnuIncludeMouseCursorInCapture.Size = New System.Drawing.Size(268, 22)
        Me.cMnuIncludeMouseCursorInCapture.Text = "Include Mouse Cursor in Capture"
        Me.cMnuIncludeMouseCursorInCapture.ToolTipText = "If this is checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then when doing an Entire Screen snaps" & _
            "hot," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  it will include the mouse cursor icon in the image"
        '
        'cMnuHideThisProgramFromCapture
        '
        Me.cMnuHideThisProgramFromCapture.CheckOnClick = True
        Me.cMnuHideThisProgramFromCapture.Name = "cMnuHideThisProgramFromCapture"
        Me.cMnuHideThisProgramFromCapture.Size = New System.Drawing.Size(268, 22)
        Me.cMnuHideThisProgramFromCapture.Text = "Hide this Program from Capture"
        Me.cMnuHideThisProgramFromCapture.ToolTipText = "If your capturing the entire screen," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " and this is checke" & _
            "d," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  then the capture will NOT include this program"
        '
        'chkCaptureWithMouseCursor
        '
        Me.chkCaptureWithMouseCursor.AutoSize = True
        Me.chkCaptureWithMouseCursor.Checked = True
        Me.chkCaptureWithMouseCursor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCaptureWithMouseCursor.ContextMenuStrip = Me.cMnuCaptureScreen
        Me.chkCaptureWithMouseCursor.Location = New System.Drawing.Point(9, 99)
        Me.chkCaptureWithMouseCursor.Name = "chkCaptureWithMouseCursor"
        Me.chkCaptureWithMouseCursor.Size = New System.Drawing.Size(161, 19)
        Me.chkCaptureWithMouseCursor.TabIndex = 103
        Me.chkCaptureWithMouseCursor.Text = "With Mouse Cursor/Pointer"
        Me.tTip.SetToolTip(Me.chkCaptureWithMouseCursor, "If this is checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then when doing an Entire Screen snaps" & _
            "hot," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  it will include the mouse cursor icon in the image")
        Me.chkCaptureWithMouseCursor.UseVisualStyleBackColor = True
        '
        'btnCaptureTarget
        '
        Me.btnCaptureTarget.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCaptureTarget.ContextMenuStrip = Me.cMnuTargetScreenshot
        Me.btnCaptureTarget.Image = CType(resources.GetObject("btnCaptureTarget.Image"), System.Drawing.Image)
        Me.btnCaptureTarget.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCaptureTarget.Location = New System.Drawing.Point(6, 35)
        Me.btnCaptureTarget.Name = "btnCaptureTarget"
        Me.btnCaptureTarget.Size = New System.Drawing.Size(167, 36)
        Me.btnCaptureTarget.TabIndex = 97
        Me.btnCaptureTarget.Text = "Capture Target Window"
        Me.btnCaptureTarget.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tTip.SetToolTip(Me.btnCaptureTarget, "After you click and drag the Target icon above,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &" to the window or object you" & _
                " want to capture,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &"   this will take a snapshot that specific window")
        Me.btnCaptureTarget.UseVisualStyleBackColor = False
        '
        'cMnuTargetScreenshot
        '
        Me.cMnuTargetScreenshot.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cMnuTargetScreenshot.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cMnuCaptureObjectWindow, Me.cMnuCaptureParentWindow})
        Me.cMnuTargetScreenshot.Name = "cMnuTargetScreenshot"
        Me.cMnuTargetScreenshot.ShowImageMargin = False
        Me.cMnuTargetScreenshot.Size = New System.Drawing.Size(189, 48)
        '
        'cMnuCaptureObjectWindow
        '
        Me.cMnuCaptureObjectWindow.Name = "cMnuCaptureObjectWindow"
        Me.cMnuCaptureObjectWindow.Size = New System.Drawing.Size(188, 22)
        Me.cMnuCaptureObjectWindow.Text = "Specific Object Window"
        Me.cMnuCaptureObjectWindow.ToolTipText = "This will try to capture an item," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " or object you'v" & _
            "e targeted." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Eg: Like a textbox or specific program only"
        '
        'cMnuCaptureParentWindow
        '
        Me.cMnuCaptureParentWindow.Name = "cMnuCaptureParentWindow"
        Me.cMnuCaptureParentWindow.Size = New System.Drawing.Size(188, 22)
        Me.cMnuCaptureParentWindow.Text = "Objects Parent Window"
        Me.cMnuCaptureParentWindow.ToolTipText = "This will try to capture the objects," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " or a windows parent window," & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   you've targeted." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F" & _
            "or example the window that owns the textbox,, ect.. your targeting"
        '
        'btnCaptureSelectedArea
        '
        Me.btnCaptureSelectedArea.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCaptureSelectedArea.Image = CType(resources.GetObject("btnCaptureSelectedArea.Image"), System.Drawing.Image)
        Me.btnCaptureSelectedArea.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCaptureSelectedArea.Location = New System.Drawing.Point(6, 155)
        Me.btnCaptureSelectedArea.Name = "btnCaptureSelectedArea"
        Me.btnCaptureSelectedArea.Size = New System.Drawing.Size(193, 36)
        Me.btnCaptureSelectedArea.TabIndex = 99
        Me.btnCaptureSelectedArea.Text = "Capture Selected Area"
        Me.tTip.SetToolTip(Me.btnCaptureSelectedArea, "This screen shot method,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &" will allow you to draw an outline," & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &"  on the screen area you want to captu" & _
                "re,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &"   using your mouse.")
        Me.btnCaptureSelectedArea.UseVisualStyleBackColor = False
        '
        'btnCaptureTargetWindowDropDown
        '
        Me.btnCaptureTargetWindowDropDown.Location = New System.Drawing.Point(171, 35)
        Me.btnCaptureTargetWindowDropDown.Name = "btnCaptureTargetWindowDropDown"
        Me.btnCaptureTargetWindowDropDown.Size = New System.Drawing.Size(28, 36)
        Me.btnCaptureTargetWindowDropDown.TabIndex = 102
        Me.btnCaptureTargetWindowDropDown.Text = "▼"
        Me.btnCaptureTargetWindowDropDown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tTip.SetToolTip(Me.btnCaptureTargetWindowDropDown, "Click here for window specific snapshot options")
        Me.btnCaptureTargetWindowDropDown.UseVisualStyleBackColor = False
        '
        'chkFullscreenWithoutProgram
        '
        Me.chkFullscreenWithoutProgram.AutoSize = True
        Me.chkFullscreenWithoutProgram.Checked = True
        Me.chkFullscreenWithoutProgram.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFullscreenWithoutProgram.ContextMenuStrip = Me.cMnuCaptureScreen
        Me.chkFullscreenWithoutProgram.Location = New System.Drawing.Point(9, 80)
        Me.chkFullscreenWithoutProgram.Name = "chkFullscreenWithoutProgram"
        Me.chkFullscreenWithoutProgram.Size = New System.Drawing.Size(130, 19)
        Me.chkFullscreenWithoutProgram.TabIndex = 91
        Me.chkFullscreenWithoutProgram.Text = "Without this Program"
        Me.tTip.SetToolTip(Me.chkFullscreenWithoutProgram, "If your capturing the entire screen," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " and this is checke" & _
            "d," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  then the capture will NOT include this program")
        Me.chkFullscreenWithoutProgram.UseVisualStyleBackColor = True
        '
        'chkCaptureReSizeStretchToViewScreen
        '
        Me.chkCaptureReSizeStretchToViewScreen.AutoSize = True
        Me.chkCaptureReSizeStretchToViewScreen.Location = New System.Drawing.Point(8, 273)
        Me.chkCaptureReSizeStretchToViewScreen.Name = "chkCaptureReSizeStretchToViewScreen"
        Me.chkCaptureReSizeStretchToViewScreen.Size = New System.Drawing.Size(44, 19)
        Me.chkCaptureReSizeStretchToViewScreen.TabIndex = 5
        Me.chkCaptureReSizeStretchToViewScreen.Text = "  23"
        Me.tTip.SetToolTip(Me.chkCaptureReSizeStretchToViewScreen, "Check here if you want to stretch the entire image in the viewscreen," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " which will scale the image " & _
                "to the size of the view screen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  The image will NOT save as being viewed in the view screen.")
        Me.chkCaptureReSizeStretchToViewScreen.UseVisualStyleBackColor = True
        Me.chkCaptureReSizeStretchToViewScreen.Visible = False
        '
        'chkClientAreaOnly
        '
        Me.chkClientAreaOnly.AutoSize = True
        Me.chkClientAreaOnly.Location = New System.Drawing.Point(8, 19)
        Me.chkClientAreaOnly.Name = "chkClientAreaOnly"
        Me.chkClientAreaOnly.Size = New System.Drawing.Size(140, 19)
        Me.chkClientAreaOnly.TabIndex = 2
        Me.chkClientAreaOnly.Text = "Shoot Client Area Only"
        Me.tTip.SetToolTip(Me.chkClientAreaOnly, "If your capturing a single window or program," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " and this is checke" & _
            "d," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  then the capture will NOT include the windows Titlebar")
        Me.chkClientAreaOnly.UseVisualStyleBackColor = True
        '
        'pnlWindow
        '
        Me.pnlWindow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlWindow.BackColor = System.Drawing.Color.Transparent
        Me.pnlWindow.BackgroundImage = CType(resources.GetObject("pnlWindow.BackgroundImage"), System.Drawing.Image)
        Me.pnlWindow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pnlWindow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlWindow.Location = New System.Drawing.Point(577, 25)
        Me.pnlWindow.Name = "pnlWindow"
        Me.pnlWindow.Size = New System.Drawing.Size(87, 82)
        Me.pnlWindow.TabIndex = 83
        Me.tTip.SetToolTip(Me.pnlWindow, "Click to read about this Program...")
        '
        'pnlIcon
        '
        Me.pnlIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlIcon.BackgroundImage = CType(resources.GetObject("pnlIcon.BackgroundImage"), System.Drawing.Image)
        Me.pnlIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pnlIcon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlIcon.Location = New System.Drawing.Point(502, 30)
        Me.pnlIcon.Name = "pnlIcon"
        Me.pnlIcon.Size = New System.Drawing.Size(32, 30)
        Me.pnlIcon.TabIndex = 65
        '
        'lblDragIcon
        '
        Me.lblDragIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDragIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDragIcon.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDragIcon.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.lblDragIcon.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDragIcon.Location = New System.Drawing.Point(456, 68)
        Me.lblDragIcon.Name = "lblDragIcon"
        Me.lblDragIcon.Size = New System.Drawing.Size(126, 32)
        Me.lblDragIcon.TabIndex = 64
        Me.lblDragIcon.Text = "Click and Drag Target Icon to Window"
        Me.lblDragIcon.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tmr
        '
        '
        'tsTop
        '
        Me.tsTop.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tsTop.Font = New System.Drawing.Font("Times New Roman", 9.267326!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSBtnCaptureTarget, Me.tsDBtnCaptureScreen, Me.ToolStripSeparator1, Me.tsDdBtnOptions, Me.ToolStripSeparator2, Me.tsSBtnSaveImage, Me.tsBtnClearCapture, Me.tsBtnStart, Me.tsBtnPause})
        Me.tsTop.Location = New System.Drawing.Point(0, 0)
        Me.tsTop.Name = "tsTop"
        Me.tsTop.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tsTop.Size = New System.Drawing.Size(665, 25)
        Me.tsTop.TabIndex = 85
        Me.tsTop.Text = "csEasy Bar"
        '
        'tsSBtnCaptureTarget
        '
        Me.tsSBtnCaptureTarget.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMnuCaptureTargetWindow, Me.tsMnuCaptureTargetsOwnerWindow})
        Me.tsSBtnCaptureTarget.Image = CType(resources.GetObject("tsSBtnCaptureTarget.Image"), System.Drawing.Image)
        Me.tsSBtnCaptureTarget.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSBtnCaptureTarget.Name = "tsSBtnCaptureTarget"
        Me.tsSBtnCaptureTarget.Size = New System.Drawing.Size(168, 22)
        Me.tsSBtnCaptureTarget.Text = "Capture Target Window"
        Me.tsSBtnCaptureTarget.ToolTipText = "After you click and drag the Target icon," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " to the window you want to " & _
            "capture," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  click here to take a snapshot"
        '
        'tsMnuCaptureTargetWindow
        '
        Me.tsMnuCaptureTargetWindow.Name = "tsMnuCaptureTargetWindow"
        Me.tsMnuCaptureTargetWindow.ShortcutKeyDisplayString = ""
        Me.tsMnuCaptureTargetWindow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tsMnuCaptureTargetWindow.Size = New System.Drawing.Size(240, 22)
        Me.tsMnuCaptureTargetWindow.Text = "Target Object/Control"
        Me.tsMnuCaptureTargetWindow.ToolTipText = "After you click and drag the Target icon," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " to the window you want to " & _
            "capture," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  this will take a snapshot of that specific window"
        '
        'tsMnuCaptureTargetsOwnerWindow
        '
        Me.tsMnuCaptureTargetsOwnerWindow.Name = "tsMnuCaptureTargetsOwnerWindow"
        Me.tsMnuCaptureTargetsOwnerWindow.Size = New System.Drawing.Size(240, 22)
        Me.tsMnuCaptureTargetsOwnerWindow.Text = "Targets Owner/Parent Window"
        Me.tsMnuCaptureTargetsOwnerWindow.ToolTipText = resources.GetString("tsMnuCaptureTargetsOwnerWindow.ToolTipText")
        '
        'tsDBtnCaptureScreen
        '
        Me.tsDBtnCaptureScreen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMnuCaptureEntireScreen, Me.tsMnuCaptureSelectedArea})
        Me.tsDBtnCaptureScreen.Image = CType(resources.GetObject("tsDBtnCaptureScreen.Image"), System.Drawing.Image)
        Me.tsDBtnCaptureScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDBtnCaptureScreen.Name = "tsDBtnCaptureScreen"
        Me.tsDBtnCaptureScreen.Size = New System.Drawing.Size(117, 22)
        Me.tsDBtnCaptureScreen.Text = "Capture Screen"
        '
        'tsMnuCaptureEntireScreen
        '
        Me.tsMnuCaptureEntireScreen.Image = CType(resources.GetObject("tsMnuCaptureEntireScreen.Image"), System.Drawing.Image)
        Me.tsMnuCaptureEntireScreen.Name = "tsMnuCaptureEntireScreen"
        Me.tsMnuCaptureEntireScreen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsMnuCaptureEntireScreen.Size = New System.Drawing.Size(240, 22)
        Me.tsMnuCaptureEntireScreen.Text = "Capture Entire Screen"
        Me.tsMnuCaptureEntireScreen.ToolTipText = "This will capture the entire visible screen"
        '
        'tsMnuCaptureSelectedArea
        '
        Me.tsMnuCaptureSelectedArea.Image = CType(resources.GetObject("tsMnuCaptureSelectedArea.Image"), System.Drawing.Image)
        Me.tsMnuCaptureSelectedArea.Name = "tsMnuCaptureSelectedArea"
        Me.tsMnuCaptureSelectedArea.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsMnuCaptureSelectedArea.Size = New System.Drawing.Size(240, 22)
        Me.tsMnuCaptureSelectedArea.Text = "Capture Selection Area"
        Me.tsMnuCaptureSelectedArea.ToolTipText = "This will allow you to," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " draw an outline of the scre" & _
            "en area," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  you want to capture"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsDdBtnOptions
        '
        Me.tsDdBtnOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMnuTopMostWindow, Me.ToolStripMenuItem1, Me.tsMnuOpenImageAfterSave, Me.tsMnuOpenFolderAfterSave, Me.tsMnuKeepAspectRatio, Me.FitCapturedInDisplayBoxToolStripMenuItem, Me.tsMnuAutoSetJpegQuality, Me.tsMnuTiffUseLZWCompression, Me.AlphaBlendImagesToolStripMenuItem, Me.ToolStripSeparator3, Me.HideProgramTypeToolStripMenuItem, Me.tsMnuHideProgramOnFullCapture, Me.tsMnuFullScreenCaptureDelay, Me.ToolStripMenuItem6, Me.tsMnuCaptureWithMouseCursor, Me.tsMnuInvertMouseIcon, Me.ToolStripMenuItem2, Me.tsMnuFullScreenColor, Me.tsMnuFullScreenDrawMode, Me.tsMnuFullScreenDrawStyle})
        Me.tsDdBtnOptions.Image = CType(resources.GetObject("tsDdBtnOptions.Image"), System.Drawing.Image)
        Me.tsDdBtnOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDdBtnOptions.Name = "tsDdBtnOptions"
        Me.tsDdBtnOptions.Size = New System.Drawing.Size(79, 22)
        Me.tsDdBtnOptions.Text = "Options"
        '
        'tsMnuTopMostWindow
        '
        Me.tsMnuTopMostWindow.Checked = True
        Me.tsMnuTopMostWindow.CheckOnClick = True
        Me.tsMnuTopMostWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMnuTopMostWindow.Name = "tsMnuTopMostWindow"
        Me.tsMnuTopMostWindow.Size = New System.Drawing.Size(229, 22)
        Me.tsMnuTopMostWindow.Text = "Top Most Window "
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(226, 6)
        '
        'tsMnuOpenImageAfterSave
        '
        Me.tsMnuOpenImageAfterSave.Checked = True
        Me.tsMnuOpenImageAfterSave.CheckOnClick = True
        Me.tsMnuOpenImageAfterSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMnuOpenImageAfterSave.Name = "tsMnuOpenImageAfterSave"
        Me.tsMnuOpenImageAfterSave.Size = New System.Drawing.Size(229, 22)
        Me.tsMnuOpenImageAfterSave.Text = "Open Image on Save"
        '
        'tsMnuOpenFolderAfterSave
        '
        Me.tsMnuOpenFolderAfterSave.CheckOnClick = True
        Me.tsMnuOpenFolderAfterSave.Name = "tsMnuOpenFolderAfterSave"
        Me.tsMnuOpenFolderAfterSave.Size = New System.Drawing.Size(229, 22)
        Me.tsMnuOpenFolderAfterSave.Text = "Open Image Folder on Save"
        '
        'tsMnuKeepAspectRatio
        '
        Me.tsMnuKeepAspectRatio.Checked = True
        Me.tsMnuKeepAspectRatio.CheckOnClick = True
        Me.tsMnuKeepAspectRatio.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMnuKeepAspectRatio.Name = "tsMnuKeepAspectRatio"
        Me.tsMnuKeepAspectRatio.Size = New System.Drawing.Size(229, 22)
        Me.tsMnuKeepAspectRatio.Text = "Keep Aspect Ratio on Resize"
        Me.tsMnuKeepAspectRatio.Visible = False
        '
        'FitCapturedInDisplayBoxToolStripMenuItem
        '
        Me.FitCapturedInDisplayBoxToolStripMenuItem.Checked = True
        Me.FitCapturedInDisplayBoxToolStripMenuItem.CheckOnClick = True
        Me.FitCapturedInDisplayBoxToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FitCapturedInDisplayBoxToolStripMenuItem.Name = "FitCapturedInDisplayBoxToolStripMenuItem"
        Me.FitCapturedInDisplayBoxToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.FitCapturedInDisplayBoxToolStripMenuItem.Text = "Fit Image in Display Box"
        Me.FitCapturedInDisplayBoxToolStripMenuItem.Visible = False
        '
        'tsMnuAutoSetJpegQuality
        '
        Me.tsMnuAutoSetJpegQuality.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMnuSaveJpegBest, Me.tsMnuSaveJpegGood, Me.tsMnuSaveJpegFair, Me.ToolStripMenuItem4, Me.tsMnuSaveJpegCustom})
        Me.tsMnuAutoSetJpegQuality.Name = "tsMnuAutoSetJpegQuality"
        Me.tsMnuAutoSetJpegQuality.Size = New System.Drawing.Size(229, 22)
        Me.tsMnuAutoSetJpegQuality.Text = "JPEG (JPG) Image Quality"
        Me.tsMnuAutoSetJpegQuality.ToolTipText = "If your saving as .jpg image," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  then the program will save you" & _
            "r jpeg images,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &"   with the quality you select," & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   or allow you to set a custom quality"
        '
        'tsMnuSaveJpegBest
        '
        Me.tsMnuSaveJpegBest.Name = "tsMnuSaveJpegBest"
        Me.tsMnuSaveJpegBest.Size = New System.Drawing.Size(157, 22)
        Me.tsMnuSaveJpegBest.Text = "Best"
        Me.tsMnuSaveJpegBest.ToolTipText = "This setting will save your jpeg images," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " around 96% compression q" & _
            "uality"
        '
        'tsMnuSaveJpegGood
        '
        Me.tsMnuSaveJpegGood.Name = "tsMnuSaveJpegGood"
        Me.tsMnuSaveJpegGood.Size = New System.Drawing.Size(157, 22)
        Me.tsMnuSaveJpegGood.Text = "Good"
        Me.tsMnuSaveJpegGood.ToolTipText = "This setting will save your jpegs," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " with around 85% compression"
        '
        'tsMnuSaveJpegFair
        '
        Me.tsMnuSaveJpegFair.Name = "tsMnuSaveJpegFair"
        Me.tsMnuSaveJpegFair.Size = New System.Drawing.Size(157, 22)
        Me.tsMnuSaveJpegFair.Text = "Fair"
        Me.tsMnuSaveJpegFair.ToolTipText = "This saves your images" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " around 66% compression"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(154, 6)
        Me.ToolStripMenuItem4.Visible = False
        '
        'tsMnuSaveJpegCustom
        '
        Me.tsMnuSaveJpegCustom.Name = "tsMnuSaveJpegCustom"
        Me.tsMnuSaveJpegCustom.Size = New System.Drawing.Size(157, 22)
        Me.tsMnuSaveJpegCustom.Text = "Custom Quality"
        Me.tsMnuSaveJpegCustom.ToolTipText = "This will bring up a window," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " to allow you to set the q" & _
            "uality"
        Me.tsMnuSaveJpegCustom.Visible = False
        '
        'tsMnuTiffUseLZWCompression
        '
        Me.tsMnuTiffUseLZWCompression.Checked = True
        Me.tsMnuTiffUseLZWCompression.CheckOnClick = True
        Me.tsMnuTiffUseLZWCompression.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMnuTiffUseLZWCompression.Name = "tsMnuTiffUseLZWCompression"
        Me.tsMnuTiffUseLZWCompression.Size = New System.Drawing.Size(229, 22)
        Me.tsMnuTiffUseLZWCompression.Text = "TIFF use LZW Compression"
        Me.tsMnuTiffUseLZWCompression.ToolTipText = "If this option is checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " and your saving a Tiff Image," & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  then LZW Compression will be used," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   to optimize your im" & _
            "age when saving."
        '
        'AlphaBlendImagesToolStripMenuItem
        '
        Me.AlphaBlendImagesToolStripMenuItem.Checked = True
        Me.AlphaBlendImagesToolStripMenuItem.CheckOnClick = True
        Me.AlphaBlendImagesToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AlphaBlendImagesToolStripMenuItem.Name = "AlphaBlendImagesToolStripMenuItem"
        Me.AlphaBlendImagesToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.AlphaBlendImagesToolStripMenuItem.Text = "Alpha Blend Images"
        Me.AlphaBlendImagesToolStripMenuItem.ToolTipText = "If this is checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then each time you take a snapsho" & _
            "t," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  the prior images will be blended with each"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &"   new snapshot you " & _
                "take"
        Me.AlphaBlendImagesToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(226, 6)
        '
        'HideProgramTypeToolStripMenuItem
        '
        Me.HideProgramTypeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMnuCompletelyHideProgram, Me.tsMnuMakeProgramInvisible})
        Me.HideProgramTypeToolStripMenuItem.Name = "HideProgramTypeToolStripMenuItem"
        Me.HideProgramTypeToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.HideProgramTypeToolStripMenuItem.Text = "Hide Program Type"
        Me.HideProgramTypeToolStripMenuItem.ToolTipText = "If you set not to include this program," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " in your entire scree" & _
            "n snapshots,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &"  then you can select,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &"   how you want to hide this pr" & _
                "ogram"
        '
        'tsMnuCompletelyHideProgram
        '
        Me.tsMnuCompletelyHideProgram.Checked = True
        Me.tsMnuCompletelyHideProgram.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMnuCompletelyHideProgram.Name = "tsMnuCompletelyHideProgram"
        Me.tsMnuCompletelyHideProgram.Size = New System.Drawing.Size(209, 22)
        Me.tsMnuCompletelyHideProgram.Text = "Completely Hide Program"
        Me.tsMnuCompletelyHideProgram.ToolTipText = "If this and Without this Program is checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then all traces o" & _
            "f this program,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &" will be hidden,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &"  when you do a full screen sna" & _
                "pshot"
        '
        'tsMnuMakeProgramInvisible
        '
        Me.tsMnuMakeProgramInvisible.Name = "tsMnuMakeProgramInvisible"
        Me.tsMnuMakeProgramInvisible.Size = New System.Drawing.Size(209, 22)
        Me.tsMnuMakeProgramInvisible.Text = "Minmize to Taskbar"
        Me.tsMnuMakeProgramInvisible.ToolTipText = "If this and Without this Program is checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then the program " & _
            "will minimize,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &"  to your taskbar"
        '
        'tsMnuHideProgramOnFullCapture
        '
        Me.tsMnuHideProgramOnFullCapture.Checked = True
        Me.tsMnuHideProgramOnFullCapture.CheckOnClick = True
        Me.tsMnuHideProgramOnFullCapture.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMnuHideProgramOnFullCapture.Name = "tsMnuHideProgramOnFullCapture"
        Me.tsMnuHideProgramOnFullCapture.Size = New System.Drawing.Size(229, 22)
        Me.tsMnuHideProgramOnFullCapture.Text = "Hide Program on Capture"
        Me.tsMnuHideProgramOnFullCapture.ToolTipText = "If this is checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then the program will hide," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  when you Capture" & _
            " the Entire Screen"
        '
        'tsMnuFullScreenCaptureDelay
        '
        Me.tsMnuFullScreenCaptureDelay.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsCmbCaptureDelay})
        Me.tsMnuFullScreenCaptureDelay.Name = "tsMnuFullScreenCaptureDelay"
        Me.tsMnuFullScreenCaptureDelay.Size = New System.Drawing.Size(229, 22)
        Me.tsMnuFullScreenCaptureDelay.Text = "Desktop Capture Delay"
        '
        'tsCmbCaptureDelay
        '
        Me.tsCmbCaptureDelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tsCmbCaptureDelay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tsCmbCaptureDelay.Items.AddRange(New Object() {"250 - ms", "350 - ms", "500 - ms", "1500 - ms", "2000 - ms", "2500 - ms", "3000 - ms"})
        Me.tsCmbCaptureDelay.Name = "tsCmbCaptureDelay"
        Me.tsCmbCaptureDelay.Size = New System.Drawing.Size(121, 25)
        Me.tsCmbCaptureDelay.ToolTipText = "This value will determine," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " how long this program is hidd" & _
            "en,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &" before taking the snapshot."& Global.Microsoft.VisualBasic.ChrW(13) &Global.Microsoft.VisualBasic.ChrW(10) &"If the program hasn't had enough " & _
                "time to hide,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &" then increase this value"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(226, 6)
        '
        'tsMnuCaptureWithMouseCursor
        '
        Me.tsMnuCaptureWithMouseCursor.CheckOnClick = True
        Me.tsMnuCaptureWithMouseCursor.Name = "tsMnuCaptureWithMouseCursor"
        Me.tsMnuCaptureWithMouseCursor.Size = New System.Drawing.Size(229, 22)
        Me.tsMnuCaptureWithMouseCursor.Text = "Capture Mouse Cursor"
        Me.tsMnuCaptureWithMouseCursor.ToolTipText = "If this is checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then when doing an Entire Screen snaps" & _
            "hot," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  it will include the mouse cursor icon in the image"
        '
        'tsMnuInvertMouseIcon
        '
        Me.tsMnuInvertMouseIcon.CheckOnClick = True
        Me.tsMnuInvertMouseIcon.Name = "tsMnuInvertMouseIcon"
        Me.tsMnuInvertMouseIcon.Size = New System.Drawing.Size(229, 22)
        Me.tsMnuInvertMouseIcon.Text = "Invert Mouse Cursor Color"
        Me.tsMnuInvertMouseIcon.ToolTipText = resources.GetString("tsMnuInvertMouseIcon.ToolTipText")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(226, 6)
        '
        'tsMnuFullScreenColor
        '
        Me.tsMnuFullScreenColor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMnuFullscreenDrawColor, Me.tsMnuFullscreenFillColor})
        Me.tsMnuFullScreenColor.Name = "tsMnuFullScreenColor"
        Me.tsMnuFullScreenColor.Size = New System.Drawing.Size(229, 22)
        Me.tsMnuFullScreenColor.Text = "Selected Area Draw Color"
        Me.tsMnuFullScreenColor.ToolTipText = "If clicked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " this will allow you to select the color," & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  for mouse mode capturing. Pen and Fill modes"
        '
        'tsMnuFullscreenDrawColor
        '
        Me.tsMnuFullscreenDrawColor.Name = "tsMnuFullscreenDrawColor"
        Me.tsMnuFullscreenDrawColor.Size = New System.Drawing.Size(134, 22)
        Me.tsMnuFullscreenDrawColor.Text = "Draw Color"
        Me.tsMnuFullscreenDrawColor.ToolTipText = "You can click here," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " to select the color to draw the outl" & _
            "ine,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &"  when your capturing a selected area"
        '
        'tsMnuFullscreenFillColor
        '
        Me.tsMnuFullscreenFillColor.Name = "tsMnuFullscreenFillColor"
        Me.tsMnuFullscreenFillColor.Size = New System.Drawing.Size(134, 22)
        Me.tsMnuFullscreenFillColor.Text = "Fill Color"
        Me.tsMnuFullscreenFillColor.ToolTipText = "You can click here," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " to select the color to fill the area," & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  when your capturing a selected area"
        '
        'tsMnuFullScreenDrawMode
        '
        Me.tsMnuFullScreenDrawMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMnuFullscreenModeDefault, Me.tsMnuFullscreenModeQuality})
        Me.tsMnuFullScreenDrawMode.Name = "tsMnuFullScreenDrawMode"
        Me.tsMnuFullScreenDrawMode.Size = New System.Drawing.Size(229, 22)
        Me.tsMnuFullScreenDrawMode.Text = "Selected Area Draw Mode"
        '
        'tsMnuFullscreenModeDefault
        '
        Me.tsMnuFullscreenModeDefault.Checked = True
        Me.tsMnuFullscreenModeDefault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMnuFullscreenModeDefault.Name = "tsMnuFullscreenModeDefault"
        Me.tsMnuFullscreenModeDefault.Size = New System.Drawing.Size(245, 22)
        Me.tsMnuFullscreenModeDefault.Text = "Default (Less CPU more Flicker)"
        Me.tsMnuFullscreenModeDefault.ToolTipText = "If checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " and you do a Selected Area capture," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  it will draw a boxed outline of the area"
        '
        'tsMnuFullscreenModeQuality
        '
        Me.tsMnuFullscreenModeQuality.Name = "tsMnuFullscreenModeQuality"
        Me.tsMnuFullscreenModeQuality.Size = New System.Drawing.Size(245, 22)
        Me.tsMnuFullscreenModeQuality.Text = "Quality (More CPU, less Flicker)"
        Me.tsMnuFullscreenModeQuality.ToolTipText = "If checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then when you do a Selected Area capture" & _
            "," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  it will draw a filled box of the area"
        '
        'tsMnuFullScreenDrawStyle
        '
        Me.tsMnuFullScreenDrawStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMnuFullscreenDrawStyleBoxOutline, Me.tsMnuFullscreenDrawStyleBoxFill})
        Me.tsMnuFullScreenDrawStyle.Name = "tsMnuFullScreenDrawStyle"
        Me.tsMnuFullScreenDrawStyle.Size = New System.Drawing.Size(229, 22)
        Me.tsMnuFullScreenDrawStyle.Text = "Selected Area Draw Style"
        Me.tsMnuFullScreenDrawStyle.ToolTipText = "If your capturing a selected area," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then this option will deter" & _
            "mine whether,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &"  the area your selecting with the mouse,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &"   will be show" & _
                "n to you as an outline or a fill color"
        '
        'tsMnuFullscreenDrawStyleBoxOutline
        '
        Me.tsMnuFullscreenDrawStyleBoxOutline.Checked = True
        Me.tsMnuFullscreenDrawStyleBoxOutline.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsMnuFullscreenDrawStyleBoxOutline.Name = "tsMnuFullscreenDrawStyleBoxOutline"
        Me.tsMnuFullscreenDrawStyleBoxOutline.Size = New System.Drawing.Size(193, 22)
        Me.tsMnuFullscreenDrawStyleBoxOutline.Text = "Box Outlined (Default)"
        Me.tsMnuFullscreenDrawStyleBoxOutline.ToolTipText = "If checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then the when selecting the capture point" & _
            "s,"& Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &"  it will draw a border outline of your selection"
        '
        'tsMnuFullscreenDrawStyleBoxFill
        '
        Me.tsMnuFullscreenDrawStyleBoxFill.Name = "tsMnuFullscreenDrawStyleBoxFill"
        Me.tsMnuFullscreenDrawStyleBoxFill.Size = New System.Drawing.Size(193, 22)
        Me.tsMnuFullscreenDrawStyleBoxFill.Text = "Box Filled"
        Me.tsMnuFullscreenDrawStyleBoxFill.ToolTipText = "If checked," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " then a filled Box will display your select" & _
            "ion to capture"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsSBtnSaveImage
        '
        Me.tsSBtnSaveImage.Image = CType(resources.GetObject("tsSBtnSaveImage.Image"), System.Drawing.Image)
        Me.tsSBtnSaveImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSBtnSaveImage.Name = "tsSBtnSaveImage"
        Me.tsSBtnSaveImage.Size = New System.Drawing.Size(88, 22)
        Me.tsSBtnSaveImage.Text = "Save Image"
        '
        'tsBtnClearCapture
        '
        Me.tsBtnClearCapture.Image = CType(resources.GetObject("tsBtnClearCapture.Image"), System.Drawing.Image)
        Me.tsBtnClearCapture.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnClearCapture.Name = "tsBtnClearCapture"
        Me.tsBtnClearCapture.Size = New System.Drawing.Size(89, 22)
        Me.tsBtnClearCapture.Text = "Clear Image"
        '
        'tsBtnStart
        '
        Me.tsBtnStart.Image = CType(resources.GetObject("tsBtnStart.Image"), System.Drawing.Image)
        Me.tsBtnStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnStart.Name = "tsBtnStart"
        Me.tsBtnStart.Size = New System.Drawing.Size(52, 22)
        Me.tsBtnStart.Text = "Start"
        Me.tsBtnStart.Visible = False
        '
        'tsBtnPause
        '
        Me.tsBtnPause.Image = CType(resources.GetObject("tsBtnPause.Image"), System.Drawing.Image)
        Me.tsBtnPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBtnPause.Name = "tsBtnPause"
        Me.tsBtnPause.Size = New System.Drawing.Size(59, 22)
        Me.tsBtnPause.Text = "Pause"
        Me.tsBtnPause.Visible = False
        '
        'ssBottom
        '
        Me.ssBottom.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ssBottom.Font = New System.Drawing.Font("Times New Roman", 9.267326!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ssBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLblInformation})
        Me.ssBottom.Location = New System.Drawing.Point(0, 341)
        Me.ssBottom.Name = "ssBottom"
        Me.ssBottom.Size = New System.Drawing.Size(665, 22)
        Me.ssBottom.SizingGrip = False
        Me.ssBottom.TabIndex = 86
        '
        'tsLblInformation
        '
        Me.tsLblInformation.Font = New System.Drawing.Font("Times New Roman", 9.267326!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsLblInformation.Name = "tsLblInformation"
        Me.tsLblInformation.Size = New System.Drawing.Size(428, 17)
        Me.tsLblInformation.Text = "This program has the common snagging features while focusing on simplicity..."
        '
        'gbKeyboardFunctions
        '
        Me.gbKeyboardFunctions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbKeyboardFunctions.Controls.Add(Me.btnKeyboardActiveWindowOnly)
        Me.gbKeyboardFunctions.Controls.Add(Me.btnKeyboardEntireScreen)
        Me.gbKeyboardFunctions.Location = New System.Drawing.Point(708, 55)
        Me.gbKeyboardFunctions.Name = "gbKeyboardFunctions"
        Me.gbKeyboardFunctions.Size = New System.Drawing.Size(158, 71)
        Me.gbKeyboardFunctions.TabIndex = 87
        Me.gbKeyboardFunctions.TabStop = False
        Me.gbKeyboardFunctions.Text = "Use Keyboard Functions"
        '
        'cMnuImageOptions
        '
        Me.cMnuImageOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cMnuViewImageActualSize, Me.ToolStripMenuItem7, Me.cMnuViewImageFitSize, Me.ToolStripMenuItem3, Me.cMnuConvertImageToGrayscale, Me.cMnuSaveImage, Me.cMnuCopyImageToClipboard})
        Me.cMnuImageOptions.Name = "cMnuImageOptions"
        Me.cMnuImageOptions.Size = New System.Drawing.Size(198, 126)
        '
        'cMnuViewImageActualSize
        '
        Me.cMnuViewImageActualSize.Image = CType(resources.GetObject("cMnuViewImageActualSize.Image"), System.Drawing.Image)
        Me.cMnuViewImageActualSize.Name = "cMnuViewImageActualSize"
        Me.cMnuViewImageActualSize.Size = New System.Drawing.Size(197, 22)
        Me.cMnuViewImageActualSize.Text = "View Actual Size"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(194, 6)
        '
        'cMnuViewImageFitSize
        '
        Me.cMnuViewImageFitSize.Image = CType(resources.GetObject("cMnuViewImageFitSize.Image"), System.Drawing.Image)
        Me.cMnuViewImageFitSize.Name = "cMnuViewImageFitSize"
        Me.cMnuViewImageFitSize.Size = New System.Drawing.Size(197, 22)
        Me.cMnuViewImageFitSize.Text = "Fit Image to Viewer"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(194, 6)
        '
        'cMnuConvertImageToGrayscale
        '
        Me.cMnuConvertImageToGrayscale.Name = "cMnuConvertImageToGrayscale"
        Me.cMnuConvertImageToGrayscale.Size = New System.Drawing.Size(197, 22)
        Me.cMnuConvertImageToGrayscale.Text = "Convert to Grayscale"
        Me.cMnuConvertImageToGrayscale.Visible = False
        '
        'cMnuSaveImage
        '
        Me.cMnuSaveImage.Image = CType(resources.GetObject("cMnuSaveImage.Image"), System.Drawing.Image)
        Me.cMnuSaveImage.Name = "cMnuSaveImage"
        Me.cMnuSaveImage.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.cMnuSaveImage.Size = New System.Drawing.Size(197, 22)
        Me.cMnuSaveImage.Text = "Save Image"
        '
        'cMnuCopyImageToClipboard
        '
        Me.cMnuCopyImageToClipboard.Image = CType(resources.GetObject("cMnuCopyImageToClipboard.Image"), System.Drawing.Image)
        Me.cMnuCopyImageToClipboard.Name = "cMnuCopyImageToClipboard"
        Me.cMnuCopyImageToClipboard.Size = New System.Drawing.Size(197, 22)
        Me.cMnuCopyImageToClipboard.Text = "Copy to Clipboard"
        '
        'pnlImageView
        '
        Me.pnlImageView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlImageView.AutoScroll = True
        Me.pnlImageView.BackColor = System.Drawing.SystemColors.ControlText
        Me.pnlImageView.ContextMenuStrip = Me.cMnuImageOptions
        Me.pnlImageView.Controls.Add(Me.picImage)
        Me.pnlImageView.Location = New System.Drawing.Point(2, 30)
        Me.pnlImageView.Name = "pnlImageView"
        Me.pnlImageView.Size = New System.Drawing.Size(455, 305)
        Me.pnlImageView.TabIndex = 93
        '
        'picImage
        '
        Me.picImage.BackColor = System.Drawing.Color.Transparent
        Me.picImage.ContextMenuStrip = Me.cMnuImageOptions
        Me.picImage.Cursor = System.Windows.Forms.Cursors.Default
        Me.picImage.Location = New System.Drawing.Point(0, 0)
        Me.picImage.Name = "picImage"
        Me.picImage.Size = New System.Drawing.Size(455, 305)
        Me.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picImage.TabIndex = 3
        Me.picImage.TabStop = False
        '
        'tTip
        '
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(665, 363)
        Me.Controls.Add(Me.gbWindowsAPIFunctions)
        Me.Controls.Add(Me.pnlImageView)
        Me.Controls.Add(Me.gbKeyboardFunctions)
        Me.Controls.Add(Me.ssBottom)
        Me.Controls.Add(Me.tsTop)
        Me.Controls.Add(Me.pnlWindow)
        Me.Controls.Add(Me.pnlIcon)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblDragIcon)
        Me.Font = New System.Drawing.Font("Times New Roman", 7.841584!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(681, 400)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  csSimple Screen Capture 2012 - Easy Edition"
        Me.TopMost = True
        Me.gbWindowsAPIFunctions.ResumeLayout(False)
        Me.gbWindowsAPIFunctions.PerformLayout()
        Me.cMnuCaptureScreen.ResumeLayout(False)
        Me.cMnuTargetScreenshot.ResumeLayout(False)
        Me.tsTop.ResumeLayout(False)
        Me.tsTop.PerformLayout()
        Me.ssBottom.ResumeLayout(False)
        Me.ssBottom.PerformLayout()
        Me.gbKeyboardFunctions.ResumeLayout(False)
        Me.cMnuImageOptions.ResumeLayout(False)
        Me.pnlImageView.ResumeLayout(False)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
