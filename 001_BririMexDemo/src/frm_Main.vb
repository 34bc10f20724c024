' A demo form drives one License object from BririMex. One button copies the private and license
' keys from text boxes, calls ValidateLicence, and shows the verdict label, license option and
' error message. Another button blanks both keys and validates again to read the public key. Two
' buttons switch tabs, and selecting the third tab hides the results group box. Library exceptions
' appear in message boxes.
Imports BririMex

Public Class frm_Main
    ''' <summary>
    ''' The same instance serves every click, so keys set by one button stay until another button
    ''' overwrites them.
    ''' </summary>
    Dim lic As New License

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        GroupBox1.Show()

        lic.PrivateKey = txtPrivateKey.Text
        lic.LicenseKey = txtLicenseKey.Text

        Try
            ' Both branches fill the option and error boxes; they differ only in the visible label
            ' and whether the option box is enabled.
            If lic.ValidateLicence = True Then
                lblLicenseValid.Show()
                lblLicenseInvalid.Hide()
                txtLicenseOption.Text = lic.LicenseOption.ToString
                txtLicenseOption.Enabled = True
                txtErrorMessage.Text = lic.ErrorMessage
            Else
                lblLicenseValid.Hide()
                lblLicenseInvalid.Show()
                txtLicenseOption.Text = lic.LicenseOption.ToString
                txtLicenseOption.Enabled = False
                txtErrorMessage.Text = lic.ErrorMessage
            End If
        Catch ex As Exception
            MessageBox.Show("Error in Validating License - " & ex.Message.ToString, "BririMex", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' Keys are blanked first, so PublicKey is read after a validation with empty keys.
            lic.LicenseKey = ""
            lic.PrivateKey = ""
            lic.ValidateLicence()
            txtPublicKey.Text = lic.PublicKey
        Catch ex As Exception
            MessageBox.Show("Error in finding the Public Key - " & ex.Message.ToString, "BririMex", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Index 2 is the tab Button4 selects; other tabs leave the group box as it was.
        If TabControl1.SelectedIndex = 2 Then
            GroupBox1.Visible = False
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TabControl1.SelectedIndex = 2
    End Sub
End Class
