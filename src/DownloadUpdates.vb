Imports System.Net
Imports System.Text
Imports System.ComponentModel

Module DownloadUpdates

    ''' <summary>
    ''' Outcome of the last check or download, read by the update form's polling timer and by
    ''' UpdateSoftware; the order matters because the form treats any value above UpdateNone as
    ''' finished.
    ''' </summary>
    Enum UpdateDoneTypes
        UpdateNone = 0
        UpdateDone = 1
        UpdateError = 2
    End Enum

    ''' <summary>
    ''' Shared with the update form: CheckVersion, the download paths and the Exit button each
    ''' overwrite it, so its value when the dialog closes decides what UpdateSoftware does.
    ''' </summary>
    Public UpdateDone As UpdateDoneTypes = UpdateDoneTypes.UpdateNone

    Const remoteUri As String = "http://updates.example/download/sw/"
    Const fileName As String = "SWC5090.exe"
    ''' <summary>
    ''' Saved relative to the current working directory, and later started from there by
    ''' UpdateSoftware.
    ''' </summary>
    Const downloadedFileName As String = "New_SWC5090.exe"


    Friend Function CheckVersion() As Int32
        Dim localString As String = ""
        Dim wClient As WebClient = Nothing
        Dim response() As Byte = Nothing

        ' Stays UpdateError on every early return, so a failed check is reported once the dialog
        ' closes.
        UpdateDone = UpdateDoneTypes.UpdateError                    'setup return error from server

        Try
            wClient = New WebClient()
            response = wClient.DownloadData("http://updates.example/software/updates/swc5090.php")
            wClient.Dispose()
        Catch ex As Exception
            If IsNothing(wClient) = False Then
                wClient.Dispose()
            End If
            Return -1
        End Try

        If IsNothing(response) Then
            Return -1
        End If

        Dim encoding As New System.Text.UTF8Encoding()
        localString = encoding.GetString(response)

        ' Only a three-character numeric reply is accepted, e.g. "114" becomes 114; anything else
        ' returns -1.
        If (localString.Length <> 3) OrElse Not IsNumeric(localString) Then
            Return -1
        End If

        Dim i As Int32 = CInt(localString)

        UpdateDone = UpdateDoneTypes.UpdateNone                             'setup return for message everything ok

        Return i

    End Function


    Friend Sub DownLoad()
        Dim uri As Uri = New Uri(remoteUri + fileName)

        Try
            Dim myWebClient As New WebClient()
            Dim proxy As Net.IWebProxy = myWebClient.Proxy
            ' Handle the DownloadFileCompleted Event.
            AddHandler myWebClient.DownloadFileCompleted, AddressOf DownloadFileCallback

            ' Handle the DownloadProgressChanged Event.
            AddHandler myWebClient.DownloadProgressChanged, AddressOf DownloadProgressCallback

            ' Set the Download Status
            FormUpdates.TX_Download.Text = "Connecting Server...please wait..."
            FormMain.StatusProgress.Value = 0
            FormUpdates.TX_Download.Text = "DownLoading Updates..."
            ' Returns at once; progress and completion arrive through the two handlers, and the
            ' completion handler disposes the client.
            myWebClient.DownloadFileAsync(uri, downloadedFileName)

        Catch ex As Exception
            General.MsgError(ex.Message)
            ' The form's second timer is already running when this is called, so this value makes
            ' it close the dialog.
            UpdateDone = UpdateDoneTypes.UpdateError
        End Try

    End Sub


    ' The DownloadProgressChanged event handler displays download progress to the user.
    Private Sub DownloadProgressCallback(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        FormMain.StatusProgress.Style = ProgressBarStyle.Blocks
        FormMain.StatusProgress.Value = e.ProgressPercentage
        FormUpdates.Refresh()
    End Sub


    ' The DownloadFileCompleted event handler frees the DownloadFileAsync method call
    ' and is invoked after the file download is complete.
    Private Sub DownloadFileCallback(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        FormMain.StatusProgress.Style = ProgressBarStyle.Blocks
        FormUpdates.TX_Download.Text = ""
        FormMain.StatusProgress.Value = 0
        ' Releases the client created in DownLoad now that the transfer has ended.
        DirectCast(sender, WebClient).Dispose()

        ' Only a null e.Error counts as success and lets UpdateSoftware start the file.
        If (IsNothing(e.Error) = False) Then
            UpdateDone = UpdateDoneTypes.UpdateError
        Else
            UpdateDone = UpdateDoneTypes.UpdateDone
        End If

    End Sub

    Friend Function UpdateSoftware() As Boolean
        UpdateDone = UpdateDoneTypes.UpdateNone

        ' The default instance is shown, as DownLoad and its callbacks write to it.
        FormUpdates.ShowDialog()
        ' Disposing the default instance makes the next access create a fresh form.
        FormUpdates.Dispose()

        ' UpdateError here means the version check or the download failed; UpdateNone means the
        ' user left through Exit without downloading.
        If (UpdateDone = UpdateDoneTypes.UpdateError) Then
            General.MsgError("Error retrieving information from Contoso Server")
        End If

        If (UpdateDone = UpdateDoneTypes.UpdateDone) Then
            ' Runs the downloaded file; True tells the caller an update was launched.
            Process.Start(downloadedFileName)
            Return True
        End If
        Return False
    End Function


End Module
