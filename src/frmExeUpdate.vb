''' <summary>
''' Downloads the published program from the update service and swaps it in for the running one.
''' Showing the window starts the download, which saves to FocusDigiSign_New.exe beside the
''' executing assembly, and progress events move the bar and status text. When the download
''' succeeds, any FocusDigiSign_Old.exe is deleted, the current executable is renamed to it, and the
''' new file takes the executable's name. When it fails, the partial file is deleted and the error
''' is shown. In both cases a message box is shown and the window then closes itself.
''' </summary>
Public Class frmExeUpdate
    Private WithEvents client As New Net.WebClient
    Private ReadOnly exeFolder As String = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)

    Private Sub frmExeUpdate_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        client.DownloadFileAsync(New Uri(My.Settings.UpdateService & "/FocusDigiSign.exe"), exeFolder & "\FocusDigiSign_New.exe")
    End Sub

    Private Sub client_DownloadProgressChanged(ByVal sender As Object, ByVal e As Net.DownloadProgressChangedEventArgs) Handles client.DownloadProgressChanged
        pbDownload.Value = e.ProgressPercentage
        lblStatus.Text = "Downloading the new version... " & e.ProgressPercentage & "%"
    End Sub

    Private Sub client_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles client.DownloadFileCompleted
        If e.Error Is Nothing Then
            System.IO.File.Delete(exeFolder & "\FocusDigiSign_Old.exe")
            System.IO.File.Move(exeFolder & "\FocusDigiSign.exe", exeFolder & "\FocusDigiSign_Old.exe")
            System.IO.File.Move(exeFolder & "\FocusDigiSign_New.exe", exeFolder & "\FocusDigiSign.exe")
            MsgBox("Update completed! The new version will run from the next start.", MsgBoxStyle.Information, DrName)
        Else
            System.IO.File.Delete(exeFolder & "\FocusDigiSign_New.exe")
            MsgBox("Unable to download the update!" & vbCrLf & e.Error.Message, MsgBoxStyle.Critical, DrName)
        End If
        Me.Close()
    End Sub
End Class
