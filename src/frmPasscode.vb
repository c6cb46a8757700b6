Imports System.Data.Odbc
Imports System.Net
Imports ADODB

Public Class frmPasscode
    ''' <summary>
    ''' Escape only asks before closing, and disposing the form skips registration entirely;
    ''' answering No leaves the form open.
    ''' </summary>
    Private Sub frmPasscode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("If you Quit now, the software will not work properly. do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, DrName) = MsgBoxResult.Yes Then
                Me.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs only when both boxes are filled. The licence service must answer exactly "YES", case
    ''' and whitespace included, or the keys are rejected. After that, local data and company
    ''' details are set up before the service is told this machine's drive serial number. Any
    ''' exception from the web calls or file writes lands in the Catch and leaves the form open.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If txtCdKey.Text <> "" And txtPassCode.Text <> "" Then
                Dim client As New WebClient
                Dim strRet As String = client.DownloadString(My.Settings.LicenceService & "/checkPass.aspx?CdKey=" & txtCdKey.Text & "&Pass_Code=" & txtPassCode.Text)
                If strRet = "YES" Then
                    Dim tmprs As New ADODB.Recordset
                    tmprs = VirtualDB()
                    ' The XML file is written to the current working directory, so its location
                    ' depends on how the program was started.
                    tmprs.Save(Environment.CurrentDirectory & "\acc.xml", PersistFormatEnum.adPersistXML)
                    tmprs.Close()
                    ' This runs before WriteUser, so a failure here stops the machine from being
                    ' recorded on the server.
                    getCoInfoFromServer(txtCdKey.Text)
                    Dim DID As String = GetDriveSerialNumber()
                    Dim ret As String = client.DownloadString(My.Settings.LicenceService & "/WriteUser.aspx?CdKey=" & txtCdKey.Text & "&v=" & DID)
                    ' Only the server's reply to WriteUser is logged; the second argument is
                    ' empty.
                    WriteLog(ret, "")
                    MsgBox("Registration completed successfully! Welcome to Contoso Trade", MsgBoxStyle.Exclamation, "The Team")
                    ' Only the success path closes the form; the other branches keep it open for
                    ' another try.
                    Me.Dispose()
                Else
                    MsgBox("Invalid Cd-Key or Passcode. Contact Contoso Trade", MsgBoxStyle.Information, DrName)
                End If
            Else
                MsgBox("CD Key and Passcode required for Registering the software!", MsgBoxStyle.Information, DrName)
            End If
        Catch ex As Exception
            MsgBox("An Error has occured!" & vbCrLf & ex.Message.ToString, MsgBoxStyle.Critical, DrName)
        End Try


    End Sub
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' The registration dialog is modal, and this form is disposed however that dialog ends.
        frmRegistration.ShowDialog()
        Me.Dispose()
    End Sub
    Private Sub frmPasscode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress


    End Sub

    Private Sub frmPasscode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Preselects the first database type, which throws if the list is empty.
        cmbDbType.Text = cmbDbType.Items(0).ToString
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim OpenFileDialog1 As New OpenFileDialog()
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.InitialDirectory = Environment.CurrentDirectory

        ' Suggests a default file name; the text box is updated only when the dialog returns OK.
        OpenFileDialog1.FileName = "ERPMain.mdb"
        If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim fpath As String = OpenFileDialog1.FileName
            txtDBPath.Text = fpath
        End If
    End Sub

    Private Sub cmbDbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDbType.SelectedIndexChanged
        ' The match is exact on the text. "MSA" enables the path controls, "LMY" enables the root
        ' credentials, and anything else disables all of them and clears the path.
        If cmbDbType.Text = "MSA" Then
            txtDBPath.Enabled = True
            btnBrowse.Enabled = True
            txtRootUser.Enabled = False
            txtRootPwd.Enabled = False
        ElseIf cmbDbType.Text = "LMY" Then
            txtDBPath.Enabled = False
            btnBrowse.Enabled = False
            txtRootUser.Enabled = True
            txtRootPwd.Enabled = True
        Else
            txtDBPath.Enabled = False
            txtDBPath.Text = ""
            btnBrowse.Enabled = False
            txtRootUser.Enabled = False
            txtRootPwd.Enabled = False
        End If
    End Sub

    Private Sub chkTerms_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTerms.CheckedChanged
        ' Save is usable only while the terms box is ticked.
        If chkTerms.Checked = True Then
            btnSave.Enabled = True
        Else
            btnSave.Enabled = False
        End If
    End Sub

    Private Sub lblLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLabel.LinkClicked
        ' Opens the terms document with the system's default handler.
        System.Diagnostics.Process.Start("http://www.contosotrade.example/focus/Focus_ERP_Terms.pdf")
    End Sub
End Class
