''' <summary>
''' Drives the update dialog in two timed phases. Loading starts a marquee and Timer1, whose single
''' tick calls CheckVersion, closes the form on -1, and otherwise shows both versions as dotted
''' digits: a reply of 114 shows as 1.1.4 and, being above 113, enables the download button. That
''' button disables both buttons, enables Timer2 and calls DownLoad. Timer2 then polls the shared
''' UpdateDone flag and closes the dialog once the download finishes or fails. Exit resets the flag
''' to UpdateNone so the caller neither reports an error nor runs anything.
''' </summary>
Public Class FormUpdates

    Private Sub FormUpdatesLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormMain.StatusProgress.Style = ProgressBarStyle.Marquee
        Timer1.Enabled = True
    End Sub


    Private Sub OnTimer1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim version As String = ""
        Dim newver As String = ""
        Dim resp As Byte() = Nothing

        Timer1.Enabled = False

        'Current version is 113
        newver = CheckVersion()
        FormMain.StatusProgress.Style = ProgressBarStyle.Blocks

        If (newver = -1) Then
            Close()
            Return
        End If

        LB_CurrentVersion.Visible = True
        LB_AvaliableVersion.Visible = True
        TX_CurrentVersion.Visible = True
        TX_AvaliableVersion.Visible = True
        TX_CurrentVersion.Text = "1.1.3"
        TX_AvaliableVersion.Text = newver(0) + "." + newver(1) + "." + newver(2)
        If (newver > 113) Then
            BT_Download.Enabled = True
            TX_Download.Text = "A new version is available" + Chr(13) + "Push button <Update> for download"
        Else
            TX_Download.Text = "The current version is the latest available" + Chr(13) + "Push button <Exit> to terminate"
        End If

    End Sub

    Private Sub OnTimer2(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If (UpdateDone > UpdateDoneTypes.UpdateNone) Then
            DialogResult = Windows.Forms.DialogResult.Yes
            Close()
        End If
    End Sub


    Private Sub BT_Download_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Download.Click
        TX_Download.Text = "Download will start in a few seconds" + Chr(13) + "Please wait..."
        BT_Download.Enabled = False
        BT_Exit.Enabled = False
        FormMain.StatusProgress.Style = ProgressBarStyle.Marquee
        Timer2.Enabled = True
        DownLoad()
    End Sub

    Private Sub ButtonExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BT_Exit.Click
        UpdateDone = UpdateDoneTypes.UpdateNone
        Close()
    End Sub

End Class
