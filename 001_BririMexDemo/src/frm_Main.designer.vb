<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Main))
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblLicenseInvalid = New System.Windows.Forms.Label()
        Me.lblLicenseValid = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLicenseOption = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtLicenseKey = New System.Windows.Forms.TextBox()
        Me.txtPrivateKey = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPublicKey = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtLicenseExpiryDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtErrorMessage = New System.Windows.Forms.TextBox()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.Button1)
        Me.TabPage3.Controls.Add(Me.txtLicenseKey)
        Me.TabPage3.Controls.Add(Me.txtPrivateKey)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(600, 331)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Step 3 - Apply License Key in Target Machine"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtErrorMessage)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtLicenseExpiryDate)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblLicenseInvalid)
        Me.GroupBox1.Controls.Add(Me.lblLicenseValid)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtLicenseOption)
        Me.GroupBox1.Location = New System.Drawing.Point(41, 199)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(502, 118)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "With the below information your Software can be controlled -  Software Version an" & _
            "d License Expiry"
        '
        'lblLicenseInvalid
        '
        Me.lblLicenseInvalid.AutoSize = True
        Me.lblLicenseInvalid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseInvalid.ForeColor = System.Drawing.Color.Red
        Me.lblLicenseInvalid.Location = New System.Drawing.Point(240, 36)
        Me.lblLicenseInvalid.Name = "lblLicenseInvalid"
        Me.lblLicenseInvalid.Size = New System.Drawing.Size(118, 16)
        Me.lblLicenseInvalid.TabIndex = 31
        Me.lblLicenseInvalid.Text = "In Valid License"
        '
        'lblLicenseValid
        '
        Me.lblLicenseValid.AutoSize = True
        Me.lblLicenseValid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseValid.ForeColor = System.Drawing.Color.Green
        Me.lblLicenseValid.Location = New System.Drawing.Point(73, 36)
        Me.lblLicenseValid.Name = "lblLicenseValid"
        Me.lblLicenseValid.Size = New System.Drawing.Size(102, 16)
        Me.lblLicenseValid.TabIndex = 30
        Me.lblLicenseValid.Text = "Valid License"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(44, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Software Edition"
        '
        'txtLicenseOption
        '
        Me.txtLicenseOption.Location = New System.Drawing.Point(226, 77)
        Me.txtLicenseOption.Name = "txtLicenseOption"
        Me.txtLicenseOption.ReadOnly = True
        Me.txtLicenseOption.Size = New System.Drawing.Size(153, 20)
        Me.txtLicenseOption.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(178, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(282, 16)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "This Step is executed in Customer Machine"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(34, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(255, 45)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "License Key Generated from BririMex Generator - This can be saved in the ta" & _
            "rget machine as .lic file and read it while starting your software"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(34, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(269, 29)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Private Key Used to generate the License in the Step 2 - This key should go insid" & _
            "e your Software (EXE)"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(181, 125)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(290, 50)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Validation Process Code to go inside your Software (EXE) to validate the license"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtLicenseKey
        '
        Me.txtLicenseKey.Location = New System.Drawing.Point(320, 88)
        Me.txtLicenseKey.Name = "txtLicenseKey"
        Me.txtLicenseKey.Size = New System.Drawing.Size(269, 20)
        Me.txtLicenseKey.TabIndex = 5
        '
        'txtPrivateKey
        '
        Me.txtPrivateKey.Location = New System.Drawing.Point(320, 42)
        Me.txtPrivateKey.MaxLength = 8
        Me.txtPrivateKey.Name = "txtPrivateKey"
        Me.txtPrivateKey.Size = New System.Drawing.Size(269, 20)
        Me.txtPrivateKey.TabIndex = 4
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(600, 331)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Step 2 - Generate License Key"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(456, 287)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(119, 23)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Next Step ===>"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(66, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(491, 44)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "This Step is executed in Your Machine - Use the BririMex Generator and gene" & _
            "rate license for the Publick Key you got from the Step 1"
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtPublicKey)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(600, 331)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Step 1 - Get Public key of Target Machine"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(456, 286)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(119, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Next Step ===>"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(230, 231)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(289, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Get this Code from Customer by email or by any other means"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(138, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(282, 16)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "This Step is executed in Customer Machine"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(118, 74)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(356, 75)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = resources.GetString("Button2.Text")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(89, 202)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(161, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Public Key of the target Machine"
        '
        'txtPublicKey
        '
        Me.txtPublicKey.Location = New System.Drawing.Point(269, 199)
        Me.txtPublicKey.Name = "txtPublicKey"
        Me.txtPublicKey.Size = New System.Drawing.Size(223, 20)
        Me.txtPublicKey.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(-2, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(608, 357)
        Me.TabControl1.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "License Expiry Date"
        Me.Label3.Visible = False
        '
        'dtLicenseExpiryDate
        '
        Me.dtLicenseExpiryDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtLicenseExpiryDate.Location = New System.Drawing.Point(226, 118)
        Me.dtLicenseExpiryDate.Name = "dtLicenseExpiryDate"
        Me.dtLicenseExpiryDate.Size = New System.Drawing.Size(153, 20)
        Me.dtLicenseExpiryDate.TabIndex = 33
        Me.dtLicenseExpiryDate.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(44, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Error Message"
        Me.Label6.Visible = False
        '
        'txtErrorMessage
        '
        Me.txtErrorMessage.Location = New System.Drawing.Point(226, 162)
        Me.txtErrorMessage.Name = "txtErrorMessage"
        Me.txtErrorMessage.Size = New System.Drawing.Size(251, 20)
        Me.txtErrorMessage.TabIndex = 35
        Me.txtErrorMessage.Visible = False
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 363)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BririMex Demo"
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtLicenseKey As System.Windows.Forms.TextBox
    Friend WithEvents txtPrivateKey As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPublicKey As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLicenseInvalid As System.Windows.Forms.Label
    Friend WithEvents lblLicenseValid As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseOption As System.Windows.Forms.TextBox
    Friend WithEvents dtLicenseExpiryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtErrorMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
