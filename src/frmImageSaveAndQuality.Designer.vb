<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImageSaveAndQuality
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImageSaveAndQuality))
        Me.tbJpegQuality = New System.Windows.Forms.TrackBar()
        Me.lblJpegQuality = New System.Windows.Forms.Label()
        Me.btnSetQuality = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.lblImageAndFilesize = New System.Windows.Forms.Label()
        Me.tTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        CType(Me.tbJpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbJpegQuality
        '
        Me.tbJpegQuality.Location = New System.Drawing.Point(2, 29)
        Me.tbJpegQuality.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tbJpegQuality.Maximum = 100
        Me.tbJpegQuality.Name = "tbJpegQuality"
        Me.tbJpegQuality.Size = New System.Drawing.Size(389, 48)
        Me.tbJpegQuality.TabIndex = 0
        Me.tTip.SetToolTip(Me.tbJpegQuality, "Set the quality of your jpeg images")
        Me.tbJpegQuality.Value = 90
        '
        'lblJpegQuality
        '
        Me.lblJpegQuality.Font = New System.Drawing.Font("Times New Roman", 7.841584!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJpegQuality.Location = New System.Drawing.Point(-1, 14)
        Me.lblJpegQuality.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblJpegQuality.Name = "lblJpegQuality"
        Me.lblJpegQuality.Size = New System.Drawing.Size(342, 17)
        Me.lblJpegQuality.TabIndex = 1
        Me.lblJpegQuality.Text = "◄ Lower is Smaller File Size - Higher is better Quality ►"
        Me.lblJpegQuality.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSetQuality
        '
        Me.btnSetQuality.Location = New System.Drawing.Point(24, 78)
        Me.btnSetQuality.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnSetQuality.Name = "btnSetQuality"
        Me.btnSetQuality.Size = New System.Drawing.Size(74, 25)
        Me.btnSetQuality.TabIndex = 2
        Me.btnSetQuality.Text = "OK"
        Me.btnSetQuality.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(115, 78)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 25)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'picPreview
        '
        Me.picPreview.Location = New System.Drawing.Point(406, 29)
        Me.picPreview.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(144, 83)
        Me.picPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPreview.TabIndex = 4
        Me.picPreview.TabStop = False
        '
        'lblImageAndFilesize
        '
        Me.lblImageAndFilesize.AutoSize = True
        Me.lblImageAndFilesize.Location = New System.Drawing.Point(403, 11)
        Me.lblImageAndFilesize.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblImageAndFilesize.Name = "lblImageAndFilesize"
        Me.lblImageAndFilesize.Size = New System.Drawing.Size(98, 15)
        Me.lblImageAndFilesize.TabIndex = 5
        Me.lblImageAndFilesize.Text = "Image and Size: n/a"
        '
        'lblPercent
        '
        Me.lblPercent.BackColor = System.Drawing.Color.Transparent
        Me.lblPercent.Location = New System.Drawing.Point(337, 9)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(54, 29)
        Me.lblPercent.TabIndex = 6
        Me.lblPercent.Text = "%"
        Me.lblPercent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(293, 82)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(106, 19)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.Text = "Preview Settings"
        Me.tTip.SetToolTip(Me.CheckBox1, resources.GetString("CheckBox1.ToolTip"))
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'frmImageSaveAndQuality
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(559, 125)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.tbJpegQuality)
        Me.Controls.Add(Me.lblImageAndFilesize)
        Me.Controls.Add(Me.picPreview)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSetQuality)
        Me.Controls.Add(Me.lblJpegQuality)
        Me.Controls.Add(Me.lblPercent)
        Me.Font = New System.Drawing.Font("Times New Roman", 7.841584!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.Name = "frmImageSaveAndQuality"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  csSimple Screen Capture - Save your image..."
        CType(Me.tbJpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbJpegQuality As System.Windows.Forms.TrackBar
    Friend WithEvents lblJpegQuality As System.Windows.Forms.Label
    Friend WithEvents btnSetQuality As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents lblImageAndFilesize As System.Windows.Forms.Label
    Friend WithEvents tTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
End Class
