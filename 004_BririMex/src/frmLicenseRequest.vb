''' <summary>
''' Requests a license by sending this machine's public key and the user's email address to an
''' online licensing web service, and falls back to an emailed request when the service reports an
''' error or cannot be reached. The load handler copies the public key from frmMain, so that form
''' must already hold it. The click handler checks the address, reads the service's XML reply for
''' ErrorCode and ErrorMessage, and then either confirms that keys were mailed or submits the
''' request over SMTP.
''' </summary>
Public Class frmLicenseRequest


    Private Sub frmLicenseRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The key is copied once at load, so later changes on frmMain are not seen here.
        Me.txtPublicKeyLocalMachine.Text = frmMain.txtPublicKeyLocalMachine.Text
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If txtEmailAddress.Text = "" Then
                MessageBox.Show("The Email Address is empty. Please enter", "BririMex Generator", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEmailAddress.Focus()
                Exit Sub
            End If

            If InStr(txtEmailAddress.Text, "@", CompareMethod.Text) = 0 Or InStr(txtEmailAddress.Text, ".", CompareMethod.Text) = 0 Then
                MessageBox.Show("The Email Address is not seems to be valid. Please enter a valid Email address", "BririMex Generator", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEmailAddress.Focus()
                Exit Sub
            End If

        Catch ex As Exception

        End Try

        ' Success is assumed until a nonzero ErrorCode arrives or the request throws, so a reply
        ' with no ErrorCode counts as success.
        Dim blnSuccess As Boolean = True
        Dim intErrorCode As Integer = 0

        ' Disabled while the request runs so it cannot be clicked again, and re-enabled below
        ' however the request ends.
        Button1.Enabled = False

        Try
            ' Both values are escaped so characters such as "&" or "+" in the address cannot break
            ' the query string.
            Dim reader As New Xml.XmlTextReader("http://apps.licensing-server.example:8080/bririmex/bririmex.asmx/GetLicense?PublicKey=" + Uri.EscapeDataString(Me.txtPublicKeyLocalMachine.Text) + "&EmailAddress=" + Uri.EscapeDataString(txtEmailAddress.Text))
            reader.DtdProcessing = Xml.DtdProcessing.Ignore
            reader.WhitespaceHandling = Xml.WhitespaceHandling.Significant

            Do While reader.Read()
                If reader.LocalName = "ErrorCode" Then
                    ' This moves onto the element's text node. The text is converted to Integer
                    ' implicitly, so a non-numeric value throws and lands in the Catch below.
                    reader.Read()
                    If reader.HasValue = True Then
                        intErrorCode = reader.Value
                    End If
                    If intErrorCode <> 0 Then
                        blnSuccess = False
                    End If
                End If
                If reader.LocalName = "ErrorMessage" Then
                    reader.Read()
                    If reader.HasValue = True Then
                        ' The icon follows the last ErrorCode read, so ErrorCode must come before
                        ' ErrorMessage in the reply. Codes other than 0, 1 and 2 show no message.
                        Select Case intErrorCode
                            Case 0
                                MessageBox.Show(reader.Value, "BririMex Generator", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Case 1
                                MessageBox.Show(reader.Value, "BririMex Generator", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Case 2
                                MessageBox.Show(reader.Value, "BririMex Generator", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End Select
                    End If
                End If
            Loop
        Catch ex As Exception
            ' Network and parse failures both count as failure and lead to the email fallback.
            MessageBox.Show("Sorry!!! Online License request is not possible at the moment. Will send you the license in 24 hours", "BririMex Generator", MessageBoxButtons.OK, MessageBoxIcon.Error)
            blnSuccess = False
        End Try

        Button1.Enabled = True

        If blnSuccess = True Then
            MessageBox.Show("The License Keys are sent to your email address " + txtEmailAddress.Text + ". Please check your mail box and make sure that you are checking in your Junk folder also.", "BririMex Generator", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' The fallback mails the key and address to the requests mailbox. The form closes only
            ' after the send succeeds.
            Try
                Me.Button1.Enabled = False
                Me.Button1.Text = "Sending ...."

                Dim SmtpMail As New System.Net.Mail.SmtpClient
                Dim Msg As New System.Net.Mail.MailMessage

                SmtpMail.Host = "smtp.net4india.com"
                SmtpMail.Credentials = New System.Net.NetworkCredential("requests@licensing.example", "<SMTP_PASSWORD>")

                Msg.From = New System.Net.Mail.MailAddress("""BririMex"" <requests@licensing.example>")
                Msg.To.Add("requests@licensing.example")
                Msg.Subject = "Demo License Key Request - BririMex"
                Msg.Body = "Product : BririMex" + vbCrLf + vbCrLf + "The Public Key : " + Me.txtPublicKeyLocalMachine.Text + vbCrLf + vbCrLf + "Email Address : " + Me.txtEmailAddress.Text

                SmtpMail.Send(Msg)

                MessageBox.Show("Your Demo license request is sent. You will get response within next 24 hours", "BririMex Generator", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Me.Close()

            Catch ex As Exception
                MessageBox.Show("Your Demo license request is not forwarded" + vbCrLf + vbCrLf + ex.Message.ToString + vbCrLf + vbCrLf + "Please send an email to requests@licensing.example on this error.", "BririMex Generator", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Reached after a failed send, or after Close when the send succeeded.
            Me.Button1.Enabled = True
            Me.Button1.Text = "Request License"
        End If
    End Sub
End Class
