Imports fenreMex

Public Class AboutTests
    Inherits DesktopTest

    ''' <summary>
    ''' The callback runs for each dialog the program shows; the About box comes first, so about is
    ''' set before any other dialog reaches the Else branch.
    ''' </summary>
    <Test>
    Public Sub AboutShowsTheAssemblyInfoAndChecksForUpdateThroughClickOnce()
        Dim main = ShowMain()
        Dim shown As String = Nothing
        Dim about As frmAboutProgram = Nothing

        Using dialogs As New Dialogs
            dialogs.Answer =
                Sub(dialog)
                    If TypeOf dialog Is frmAboutProgram Then
                        about = CType(dialog, frmAboutProgram)
                        shown = String.Join("|", about.Text, about.LabelProductName.Text, about.LabelVersion.Text,
                                            about.LabelCopyright.Text, about.LabelCompanyName.Text, about.TextBoxDescription.Lines(0))
                        ' BeginInvoke queues the click, so it runs after this callback returns,
                        ' inside the About box's own modal loop.
                        about.BeginInvoke(New MethodInvoker(AddressOf about.btnCheckForUpdate.PerformClick))
                    Else
                        dialog.Close()
                        ' Closing the other dialog first and then pressing OK ends both modal
                        ' loops, so Pump can return.
                        about.OKButton.PerformClick()
                    End If
                End Sub
            Click(main.pnlWindow)
            Pump(500)
            Assert.AreEqual({"About fenreMex", "  Properly Connected to a Network?"}, dialogs.Captions)
        End Using

        Assert.AreEqual("About fenreMex|fenreMex Screen Capture|Version 1.0.0.0|Copyright © 2026 fenreMex|fenreMex|" &
                        "Captures the entire screen, a target window or a selected area, and saves it as an image.", shown)
        Assert.IsFalse(Application.OpenForms.OfType(Of frmAboutProgram).Any())
    End Sub
End Class
