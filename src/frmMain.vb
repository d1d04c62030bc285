' Declares the main window's form class with Option Strict on, so implicit narrowing conversions
' and late binding are compile errors. It holds the controls for screen capture: buttons, a split
' button and drop-downs for capturing a target window, its owner window, the entire screen or a
' selected area. It also holds menu options for the mouse cursor, hiding the program, JPEG quality
' and TIFF compression. The constructor builds the controls, and Dispose releases the component
' container before the base form is disposed.
Option Strict On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the form's controls, so any code that reads the control fields must run after this
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base form is still disposed even if releasing the components
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; the Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and
    ''' assigning a new object to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents cMnuConvertImageToGrayscale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSBtnCaptureTarget As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsMnuCaptureTargetWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuCaptureTargetsOwnerWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsDBtnCaptureScreen As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsMnuCaptureEntireScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuCaptureSelectedArea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCaptureTarget As System.Windows.Forms.Button
    Friend WithEvents btnCaptureSelectedArea As System.Windows.Forms.Button
    Friend WithEvents btnCaptureEntireScreen As System.Windows.Forms.Button
    Friend WithEvents btnCaptureTargetWindowDropDown As System.Windows.Forms.Button
    Friend WithEvents chkCaptureWithMouseCursor As System.Windows.Forms.CheckBox
    Friend WithEvents cMnuSaveImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuInvertMouseIcon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMnuCaptureWithMouseCursor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMnuCopyImageToClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMnuCaptureScreen As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cMnuInvertMouseCursorColors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMnuIncludeMouseCursorInCapture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cMnuHideThisProgramFromCapture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuOpenFolderAfterSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuAutoSetJpegQuality As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlphaBlendImagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideProgramTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuCompletelyHideProgram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuMakeProgramInvisible As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuSaveJpegBest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuSaveJpegGood As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuSaveJpegFair As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMnuSaveJpegCustom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMnuTiffUseLZWCompression As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Private flag that starts False when the form is created.
    ''' </summary>
    Private viewActualImageSize As Boolean = False
End Class
