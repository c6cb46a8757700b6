''' <summary>
''' A registration form that collects contact details and a 19-character key and checks each
''' required box when focus leaves it. It registers the key with a web service whose base address
''' comes from My.Settings.LicenceService. Save becomes enabled only through txtCdKey_Validating or
''' chkTerms_CheckedChanged, and both require the terms box to be checked. btnSave_Click calls
''' getCred.aspx, then WriteCred.aspx, then writes acc.xml through ADO, then calls
''' sendwelcomemail.aspx, and each step runs only if the one before it succeeded. Pressing Escape or
''' Cancel disposes the form, as does a completed registration.
''' </summary>
Public Class frmRegistration
    Private Sub frmRegistration_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The form only sees keys typed into its child controls when its KeyPreview setting allows
        ' it; in that case Escape anywhere closes the form without saving.
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub

    Private Sub frmRegistration_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Replacing KeyChar upper-cases each character before the focused control receives it, so
        ' the name, address and email text all reach the server in upper case.
        e.KeyChar = UCase(e.KeyChar)
    End Sub
    Private Sub frmRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The three-letter prefix of each entry is what cmbDB_SelectedIndexChanged tests. The full
        ' text, description included, is sent as dbType in btnSave_Click.
        cmbDB.Items.Add("MYS - MySql")
        cmbDB.Items.Add("MSS - MSSql")
        cmbDB.Items.Add("MSA - Access")
        cmbDB.Items.Add("LMY - Local MySql")
        cmbDB.Text = cmbDB.Items.Item(0).ToString
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged

    End Sub

    ''' <summary>
    ''' Setting e.Cancel keeps focus in the box until it holds text. The test is against an exact
    ''' empty string, so a box containing only spaces passes. DrName is the message box title here
    ''' and in every other message on this form.
    ''' </summary>
    Private Sub txtName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtName.Validating
        If txtName.Text = "" Then
            MsgBox("Name cannot be Blank", MsgBoxStyle.Information, DrName)
            e.Cancel = True
        End If
    End Sub

    Private Sub txtCoName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCoName.TextChanged

    End Sub

    Private Sub txtCoName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCoName.Validating
        If txtCoName.Text = "" Then
            MsgBox("Company Name cannot be blank", MsgBoxStyle.Information, DrName)
            e.Cancel = True
        End If
    End Sub

    Private Sub txtAdd1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdd1.TextChanged

    End Sub

    ''' <summary>
    ''' Cancel is set before the message box appears; the outcome is the same in either order
    ''' because the box keeps focus once the handler returns.
    ''' </summary>
    Private Sub txtAdd1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAdd1.Validating
        If txtAdd1.Text = "" Then
            e.Cancel = True
            MsgBox("Address cannot be Blank!", MsgBoxStyle.Information, DrName)
        End If
    End Sub

    Private Sub txtCity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.TextChanged

    End Sub

    Private Sub txtCity_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCity.Validating
        If txtCity.Text = "" Then
            e.Cancel = True
            MsgBox("City cannot be Blank", MsgBoxStyle.Information, DrName)
        End If
    End Sub

    Private Sub txtPin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPin.TextChanged

    End Sub

    ''' <summary>
    ''' The pin code has no check, so an empty value is sent to WriteCred.aspx as an empty
    ''' parameter.
    ''' </summary>
    Private Sub txtPin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPin.Validating

    End Sub

    Private Sub txtState_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtState.TextChanged

    End Sub

    Private Sub txtState_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtState.Validating
        If txtState.Text = "" Then
            MsgBox("State cannot be Blank!", MsgBoxStyle.Information, DrName)
            e.Cancel = True
        End If
    End Sub

    Private Sub txtEmail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged

    End Sub

    Private Sub txtEmail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEmail.Validating
        ' The blank check comes first, and each Exit Sub makes sure only one message is shown per
        ' failed validation.
        If txtEmail.Text = "" Then
            e.Cancel = True
            MsgBox("Email Cannot be Blank", MsgBoxStyle.Information, DrName)
            Exit Sub
        End If
        ' EmailChk decides validity; any False result keeps focus in the box.
        If EmailChk(txtEmail.Text) = False Then
            e.Cancel = True
            MsgBox("Invalid Email id", MsgBoxStyle.Information, DrName)
            Exit Sub
        End If
    End Sub

    Private Sub txtPhone_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhone.TextChanged

    End Sub

    Private Sub txtCdKey_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCdKey.Validating
        ' Save is disabled on every validation, so a key edited into an invalid one cannot leave
        ' Save enabled. It is re-enabled only after both checks below pass and the terms box is
        ' checked.
        btnSave.Enabled = False
        If txtCdKey.Text = "" Then
            e.Cancel = True
            MsgBox("Cd Key cannot be Blank", MsgBoxStyle.Information, DrName)
            Exit Sub
        End If
        ' Only the length is tested here: an entry of 18 or 20 characters is rejected, while any
        ' 19-character text passes regardless of content.
        If Len(txtCdKey.Text) <> 19 Then
            e.Cancel = True
            MsgBox("Invalid Cd key", MsgBoxStyle.Information, DrName)
            Exit Sub
        End If
        If chkTerms.Checked = True Then
            btnSave.Enabled = True
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Each server step below runs only if the previous one succeeded. Every early exit
            ' shows its own message and leaves the form open so the user can retry.
            If isInternetConnected() Then
                Dim client As New Net.WebClient
                Dim reply As String
                ' The key is appended to the query string without escaping, unlike the contact
                ' fields sent to WriteCred.aspx.
                reply = client.DownloadString(My.Settings.LicenceService & "/getCred.aspx?CdKey=" & txtCdKey.Text)
                ' A reply is accepted only if it is neither "NO" nor "Cd Key is required" and
                ' contains the key somewhere. InStr returns a 1-based position, or 0 when the key
                ' is absent.
                If (reply <> "NO") And reply <> "Cd Key is required" And InStr(reply, txtCdKey.Text) > 0 Then
                    ' The reply is split on "$". A reply without "$" yields one element, and the
                    ' click then ends with no message and nothing written.
                    Dim ary() As String = Split(reply, "$")
                    If ary.Count > 1 Then
                        ' A non-empty second field rejects the key, so every path past this point
                        ' has ary(1) equal to an empty string.
                        If ary(1) <> "" Then
                            MsgBox("Cd Key is not Original. Please contact ZenneTro", MsgBoxStyle.Information, DrName)
                            Exit Sub
                        End If
                        Dim Pwd As String
                        Dim InstallDate As String
                        Pwd = PassGenerate()
                        ' The date is built as four-digit year, two-digit month and two-digit day
                        ' joined by dashes; month 3, day 5 gives "-03-05" after the year.
                        InstallDate = Format(Year(Now()), "0000") & "-" & Format(Month(Now), "00") & "-" & Format(Microsoft.VisualBasic.Day(Now()), "00")
                        Dim main As String
                        ' The contact fields are escaped with Uri.EscapeDataString. The key, date,
                        ' pass code and cmbDB.Text are sent as they are, even though the combo
                        ' text contains spaces. Only an exact "YES" reply counts as success.
                        main = client.DownloadString(My.Settings.LicenceService & "/WriteCred.aspx?CdKey=" & txtCdKey.Text & "&co_Name=" & Uri.EscapeDataString(txtCoName.Text) & "&co_Ctc=" & Uri.EscapeDataString(txtName.Text) & "&ctc_Address1=" & Uri.EscapeDataString(txtAdd1.Text) & "&ctc_Address2=" & Uri.EscapeDataString(txtAdd2.Text) & "&ctc_Address3=" & Uri.EscapeDataString(txtAdd3.Text) & "&ctc_City=" & Uri.EscapeDataString(txtCity.Text) & "&ctc_State=" & Uri.EscapeDataString(txtState.Text) & "&ctc_PinCode=" & Uri.EscapeDataString(txtPin.Text) & "&co_Email=" & Uri.EscapeDataString(txtEmail.Text) & "&co_Phone=" & Uri.EscapeDataString(txtPhone.Text) & "&Import=Y" & "&installation_Date=" & InstallDate & "&Pass_Code=" & Pwd & "&dbType=" & cmbDB.Text & "&Mobile=" & Uri.EscapeDataString(txtMobile.Text))
                        If main = "YES" Then
                            Dim rs As New ADODB.Recordset
                            rs = VirtualDB()
                            ' The recordset is saved to acc.xml in the current working directory,
                            ' not necessarily the executable's folder. It is then reopened from
                            ' that file through the MSPersist provider so that AddNew appends a
                            ' row to the file-backed copy.
                            rs.Save(Environment.CurrentDirectory & "\acc.xml", ADODB.PersistFormatEnum.adPersistXML)
                            rs.Close()
                            rs.Open(Environment.CurrentDirectory & "\acc.xml", "Provider=MSPersist;", ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockPessimistic, ADODB.CommandTypeEnum.adCmdFile)
                            rs.AddNew()
                            Dim di As String
                            ' This value is the encryption key for co_Code and isSigner, and it is
                            ' itself stored in UniqueNo, encrypted under a fixed key. isSigner
                            ' always receives the empty ary(1) checked above.
                            di = GetDriveSerialNumber()
                            rs.Fields("co_Code").Value = Encrypt(txtCdKey.Text, di)
                            rs.Fields("UniqueNo").Value = Encrypt(di, "<UNIQUE_NO_KEY>")
                            rs.Fields("isSigner").Value = Encrypt(ary(1), di)
                            ' The second Save writes the appended row back to the same acc.xml
                            ' path.
                            rs.Save(Environment.CurrentDirectory & "\acc.xml", ADODB.PersistFormatEnum.adPersistXML)
                            rs.Close()
                            Dim rply As String
                            Dim client2 As New Net.WebClient
                            ' The reply is not examined. A failure here reaches the Catch after
                            ' the server has accepted the details and acc.xml has been written, so
                            ' the form stays open.
                            rply = client2.DownloadString(My.Settings.LicenceService & "/sendwelcomemail.aspx?cdkey=" & txtCdKey.Text)
                            MsgBox("Registration completed successfully! Welcome to ZenneTro", MsgBoxStyle.Exclamation, "The Team")
                            Me.Dispose()
                        Else
                            MsgBox("Unable to write company info to Server!. Registration not Completed!!!", MsgBoxStyle.Critical, DrName)
                            Exit Sub
                        End If
                    End If
                Else
                    MsgBox("Invalid Cd Key! Please contact ZenneTro", MsgBoxStyle.Information, DrName)
                    Exit Sub
                End If
            Else
                MsgBox("Unable to register without internet connection!", MsgBoxStyle.Critical, DrName)
                Exit Sub

            End If
        Catch ex As Exception
            ' Any exception from the web calls or the ADO file steps ends here with its message
            ' shown. The file may or may not have been written, depending on which step failed.
            MsgBox("An Error has occured!" & vbNewLine & ex.Message.ToString, MsgBoxStyle.Critical, DrName)
        End Try

    End Sub
    ''' <summary>
    ''' The function builds an HTML order summary and mails it. It contains the key, the company
    ''' name, today's date in dd/MM/yyyy form and the pass code. No value is assigned to the
    ''' function, so it returns Nothing.
    ''' </summary>
    Function sendPassCodeEmail(ByVal Pwd As String, ByVal CDkey As String)
        Dim rw As String
        rw = "<HTML><Head></Head><Body>" & _
            "<font face=Verdana size=-1>Hi,</font>" & _
            "<p Align=Justify>" & _
            "<font face=Verdana size=-1>Your Focus Enterprise Edition has been successfully registered. Please find the details of your order below:</font>" & _
            "<p align=justify>" & _
            "<font face=Verdana size=-1><b>Order Details</B></font>" & _
            "<p align=justify>" & _
            "<blockquote>" & _
            "<font face=Verdana size=-1>Cd Key:" & CDkey & "<font>" & _
            "<br>  <font face=Verdana size=-1>Customer Name : " & txtCoName.Text & "<font>" & _
            "<br>  <font face=Verdana size=-1>Date of Installation : " & Format(Now(), "dd/MM/yyyy") & "<font>" & _
            "<br>  <font face=Verdana size=-1>Pass Code : " & Pwd & "<font>" & _
            "<br></blockquote>"

        rw = rw & "<font face=Verdana size=-1><b>Support</B></font>" & _
            "<p align=justify>" & _
            "<font face=Verdana size=-1>For any support with respect to your relationship with us you can always contact us directly using the following Information<p align=Justify>" & _
            "<font face=Verdana size=-1><i>Technical Support</i><br>" & _
            "<font face=Verdana size=-1>Technical Support Phone: <font color=Blue>+91 44 10000001</font><br>" & _
            "<font face=Verdana size=-1>Technical Support eMail: <a href=mailto:customercare@zennetro.example>customercare@zennetro.example</a></font>" & _
            "<p>" & _
            "<font face=Verdana size=-1><i>Sales Contact</i><br>"
        rw = rw & "<font face=Verdana size=-1>Email Address: <font color=Blue><a href=mailto:sales@zennetro.example>sales@zennetro.example</a></font><br>" & _
            "<font face=Verdana size=-1>Sales Phone: <font color=Blue>+91 44 10000002</font><p>"
        rw = rw & "<font face=Verdana size=-1 Color=Green><b>Sales Department</b></font><br>" & _
            "<font face=Verdana size=-1 Color=Red><b>ZenneTro Software Solutions Private Limited</b></font><br>" & _
            "<font face=Verdana size=-1 Color=Blue>No.1, Sample Street,</font><br>" & _
            "<font face=Verdana size=-1 Color=Blue>Sample City - 000 000.</font><br>" & _
            "<font face=Verdana size=-1 Color=Blue>Sample State, INDIA.</font><br>" & _
            "<font face=Verdana size=-1 Color=Blue>Phone : +91.44.10000002</font><br>" & _
            "<font face=Verdana size=-1 Color=Blue>eMail : info@zennetro.example</font><br>" & _
            "</body></html>"
        ' Construction, addressing and sending share one Try, so an address that MailAddress or
        ' To.Add cannot parse is reported the same way as a send failure, with the full exception
        ' text.
        Try
            Dim mailClient As New Net.Mail.SmtpClient
            Dim mailMsg As New Net.Mail.MailMessage

            mailClient.Credentials = New System.Net.NetworkCredential("server@zennetro.example", "<SMTP_PASSWORD>")
            mailClient.Port = 25
            mailClient.Host = "mail.zennetro.example"
            ' The connection uses port 25 without SSL, with the credentials set above.
            mailClient.EnableSsl = False

            mailMsg = New Net.Mail.MailMessage
            mailMsg.From = New Net.Mail.MailAddress("server@zennetro.example")
            mailMsg.To.Add(txtEmail.Text)
            mailMsg.CC.Add("sales@zennetro.example")
            mailMsg.Bcc.Add("customercare@zennetro.example")
            mailMsg.Subject = "Welcome to ZenneTro"
            mailMsg.IsBodyHtml = True
            mailMsg.Body = rw
            mailClient.Send(mailMsg)
            mailMsg.Dispose()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information, DrName)
        End Try
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub cmbDB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDB.SelectedIndexChanged
        ' Only entries starting with "LMY" show the root user and password boxes and their labels.
        ' btnSave_Click does not send their contents.
        If cmbDB.Text.StartsWith("LMY") Then
            Label10.Visible = True
            Label11.Visible = True
            txtRootUser.Visible = True
            txtRootPwd.Visible = True
        Else
            Label10.Visible = False
            Label11.Visible = False
            txtRootUser.Visible = False
            txtRootPwd.Visible = False
        End If
    End Sub

    Private Sub chkTerms_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTerms.CheckedChanged
        ' Nothing changes while the key box is empty. Unlike txtCdKey_Validating, this handler
        ' tests only that the key is non-empty, not its length, before toggling Save with the
        ' checkbox.
        If txtCdKey.Text <> "" Then
            If chkTerms.Checked = True Then
                btnSave.Enabled = True
            Else
                btnSave.Enabled = False
            End If
        End If
    End Sub


    Private Sub lblLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLabel.LinkClicked
        ' Process.Start opens the terms document with whatever program the system associates with
        ' the link.
        System.Diagnostics.Process.Start("http://www.zennetro.example/focus/Focus_ERP_Terms.pdf")
    End Sub
End Class
