<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFullscreen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnClose = New System.Windows.Forms.Button
        Me.pic = New System.Windows.Forms.PictureBox
        Me.cMnu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cMnuFinish = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.cMnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.lblCursorPosition = New System.Windows.Forms.Label
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cMnu.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(784, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(0, 0)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'pic
        '
        Me.pic.BackColor = System.Drawing.Color.Black
        Me.pic.ContextMenuStrip = Me.cMnu
        Me.pic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pic.Location = New System.Drawing.Point(0, 0)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(765, 378)
        Me.pic.TabIndex = 1
        Me.pic.TabStop = False
        '
        'cMnu
        '
        Me.cMnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cMnuFinish, Me.ToolStripMenuItem1, Me.cMnuExit})
        Me.cMnu.Name = "cMnu"
        Me.cMnu.Size = New System.Drawing.Size(194, 54)
        '
        'cMnuFinish
        '
        Me.cMnuFinish.Name = "cMnuFinish"
        Me.cMnuFinish.Size = New System.Drawing.Size(193, 22)
        Me.cMnuFinish.Text = "Lets See Our Result!"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(190, 6)
        '
        'cMnuExit
        '
        Me.cMnuExit.Name = "cMnuExit"
        Me.cMnuExit.Size = New System.Drawing.Size(193, 22)
        Me.cMnuExit.Text = "Exit"
        '
        'lblCursorPosition
        '
        Me.lblCursorPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCursorPosition.AutoSize = True
        Me.lblCursorPosition.BackColor = System.Drawing.Color.Transparent
        Me.lblCursorPosition.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCursorPosition.ForeColor = System.Drawing.Color.Yellow
        Me.lblCursorPosition.Location = New System.Drawing.Point(550, 30)
        Me.lblCursorPosition.Name = "lblCursorPosition"
        Me.lblCursorPosition.Size = New System.Drawing.Size(104, 19)
        Me.lblCursorPosition.TabIndex = 3
        Me.lblCursorPosition.Text = "Position: n/a"
        '
        'frmFullscreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(765, 378)
        Me.Controls.Add(Me.lblCursorPosition)
        Me.Controls.Add(Me.pic)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmFullscreen"
        Me.Opacity = 0.15
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cMnu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pic As System.Windows.Forms.PictureBox
    Friend WithEvents lblCursorPosition As System.Windows.Forms.Label
    Friend WithEvents cMnu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cMnuFinish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cMnuExit As System.Windows.Forms.ToolStripMenuItem
End Class
