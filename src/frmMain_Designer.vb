' Gives the form a status strip and two labels as public WithEvents fields, so handlers can attach
' to their events with Handles clauses.
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents ssBottom As System.Windows.Forms.StatusStrip
    Public WithEvents lblImageWidth As System.Windows.Forms.Label
    Public WithEvents lblImageHeight As System.Windows.Forms.Label
End Class
