' Builds an About box that fills its labels from the assembly's metadata when it loads and lets
' the user check for a ClickOnce update on demand. The update button runs one synchronous routine
' that queries the current deployment and reports each outcome in a message box. Unless the user
' declines an optional update, that routine downloads the new version and restarts the
' application. Each caught failure ends in a message box and an early return, so the form stays
' open. The handlers share no state beyond the form's own controls.
Imports System.Deployment.Application

Public NotInheritable Class frmAboutProgram
#Region " PROPERTIES / VARIABLES "

#End Region

#Region " VB.NET CONTROL EVENTS "

#End Region

#Region " VOID UPDATE APPLICATION "

    ''' <summary>
    ''' Shows update info
    ''' </summary>
    ''' <remarks>Demonstrating the use of UpdateCheckInfo, which is returned by
    ''' ApplicationDeployment.CheckForDetailedUpdate.
    ''' </remarks>
    Private Sub InstallUpdateSyncWithInfo()
        Dim info As UpdateCheckInfo = Nothing

        ' CurrentDeployment is only valid for a ClickOnce-deployed app, so this check guards every
        ' deployment call below; otherwise the final Else message is shown.
        If (ApplicationDeployment.IsNetworkDeployed) Then
            Dim ad As ApplicationDeployment = ApplicationDeployment.CurrentDeployment

            Try
                ' This blocks the UI thread while the deployment server is contacted; info is left
                ' Nothing only when a catch below returns, so the later use of info always has a
                ' value.
                info = ad.CheckForDetailedUpdate()

            Catch dde As DeploymentDownloadException
                ' Probably unable to connect/get files
                MessageBox.Show("I can not download or check for a new version at this time." & ControlChars.Lf _
                                & ControlChars.Lf & "Please check your network connection, or try again later." & vbCrLf _
                                & vbCrLf & "Error: " & dde.Message, dde.Source)
                Return

            Catch ioe As InvalidOperationException
                ' This is thrown if the deployment is not ClickOnce. Should never happen.
                MessageBox.Show("I cannot be updated for some reason. I don't believe it to be an actual problem with this application though... Error: " _
                                & vbCrLf & ioe.Message, ioe.Source)
                Return
            End Try

            If (info.UpdateAvailable) Then
                Dim doUpdate As Boolean = True

                ' Optional updates ask the user first; a required update skips the prompt and
                ' leaves doUpdate True, so it always installs.
                If (Not info.IsUpdateRequired) Then
                    ' The size is shown in kilobytes rounded to a whole number, e.g. 2,560,000
                    ' bytes / 1024 = 2500 KB.
                    Dim dr As DialogResult = MessageBox.Show("Looks like an update is available!" & vbCrLf _
                                                             & vbCrLf & "The Update version is: " & info.AvailableVersion.ToString() _
                                                             & vbCrLf & "Your current version is: " & ad.CurrentVersion.ToString() _
                                                             & vbCrLf & vbCrLf & "The Size of the Update is about: " & FormatNumber(info.UpdateSizeBytes / 1024, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " KB" _
                                                             & vbCrLf & vbCrLf & "Required update: " & info.IsUpdateRequired.ToString() _
                                                             & vbCrLf & vbCrLf & "So, would you like to go ahead and perform the update now?", _
                                                             "  An Update Available", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                    ' Cancel or closing the dialog clears doUpdate, so nothing is installed and no
                    ' further message appears.
                    If (DialogResult.OK <> dr) Then
                        doUpdate = False
                    End If
                Else
                    ' Display a message that the app MUST reboot. Display the minimum required version.
                    MessageBox.Show("This application has detected a mandatory update from your current " _
                        & "version to version " & info.MinimumRequiredVersion.ToString() & ". The application " _
                        & "will now install the update and reload.", "  A Required Update Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                If (doUpdate) Then
                    Try
                        ' This downloads and installs synchronously; the running process still
                        ' uses the old version until it restarts.
                        ad.Update()
                        MessageBox.Show("I have now been upgraded! I will go ahead and reload to make the new version active.", _
                                        "Finish the Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Restarting is what activates the new version; without it the user keeps
                        ' running the old binaries after a successful update.
                        Application.Restart()

                    Catch dde As DeploymentDownloadException
                        MessageBox.Show("I can not install a new version at this time. " & ControlChars.Lf & ControlChars.Lf & _
                            "Please check your network connection, or feel free to try again later.", "  Can't Install")
                        Return
                    End Try
                End If

            Else
                MessageBox.Show("Looks like you have the latest verson!", "  No Update Available", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Else ' If the user is NOT using the ClickOnce versions
            MessageBox.Show("I'm not seeing a valid network connection. Please double-check your network connection!", "  Properly Connected to a Network?", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

#End Region

    Private Sub frmAboutProgram_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        ' When no Title attribute is set, the assembly name is used instead, with anything after
        ' its last dot stripped.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        ' Three fixed web addresses are appended below the assembly description, separated from it
        ' by a blank line.
        Me.TextBoxDescription.Text = My.Application.Info.Description & vbCrLf & vbCrLf & "http://www.homepage.example" & vbCrLf & "http://www.tutorials.example" & vbCrLf & "http://www.snippets.example"

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Closing only dismisses this form; no update work is pending because the update check
        ' runs to completion inside its own click.
        Me.Close()
    End Sub

    Private Sub btnCheckForUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckForUpdate.Click
        ' The whole check runs inside the click handler, so the form stays unresponsive until
        ' every dialog it raises is dismissed.
        InstallUpdateSyncWithInfo()
    End Sub

    Private Sub LogoPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoPictureBox.Click

    End Sub
End Class
