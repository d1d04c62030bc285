''' <summary>
''' While it is open, each modal dialog that shows up (message box, file or colour dialog) is
''' handed to Answer, or closed, and its caption is kept, so a test never waits on one.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Captions As New List(Of String)
    Public Answer As Action(Of Form) = Sub(dialog) dialog.Close()
    Private WithEvents watch As New Timer With {.Interval = 50}

    Public Sub New()
        watch.Start()
    End Sub

    Private Sub watch_Tick(sender As Object, e As EventArgs) Handles watch.Tick
        For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso Not ReferenceEquals(f.Tag, Me)).ToList()
            dialog.Tag = Me
            Captions.Add(dialog.Text)
            Answer(dialog)
        Next
    End Sub

    ''' <summary>Answers a save dialog as a user does: types the file name and presses Save.</summary>
    Public Shared Function SaveAs(fileName As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim nameBox = dialog.Controls.OfType(Of ComboBox).SingleOrDefault(Function(box) box.TabIndex = 1)
                   If nameBox Is Nothing Then
                       dialog.Close()
                       Return
                   End If
                   nameBox.Text = fileName
                   dialog.Controls.OfType(Of Button).Single(Function(button) button.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>Answers a colour dialog as a user does: types red, green and blue and presses Enter.</summary>
    Public Shared Function PickColor(color As Color) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of TextBox).Single(Function(box) box.TabIndex = 17).Focus()
                   SendInput($"key ctrl+a type {color.R}")
                   SendInput($"key Tab ctrl+a type {color.G}")
                   SendInput($"key Tab ctrl+a type {color.B}")
                   SendInput("key Tab Return")
               End Sub
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        watch.Dispose()
    End Sub
End Class
