<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPrivateKey = New System.Windows.Forms.TextBox
        Me.btnGenerate = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPublicKey = New System.Windows.Forms.TextBox
        Me.txtLicenseKey = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkLicenseExpiryDate = New System.Windows.Forms.CheckBox
        Me.txtLicenseOption = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtLicenseExpiry = New System.Windows.Forms.DateTimePicker
        Me.txtPublicKeyLocalMachine = New System.Windows.Forms.TextBox
        Me.lblLicenseStatus = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(299, 44)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Private Key - Your own key for your Software (Exactly 8 Characters - can be of an" & _
            "ything) This key will be used inside the code of your Software  for Validating t" & _
            "he license"
        '
        'txtPrivateKey
        '
        Me.txtPrivateKey.Location = New System.Drawing.Point(336, 64)
        Me.txtPrivateKey.MaxLength = 8
        Me.txtPrivateKey.Name = "txtPrivateKey"
        Me.txtPrivateKey.Size = New System.Drawing.Size(198, 20)
        Me.txtPrivateKey.TabIndex = 1
        '
        'btnGenerate
        '
        Me.btnGenerate.Location = New System.Drawing.Point(23, 245)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(159, 24)
        Me.btnGenerate.TabIndex = 4
        Me.btnGenerate.Text = "Generate License Key"
        Me.btnGenerate.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(297, 31)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Public Key from the Customer Machine - As mentioned in the Step 1 of the Quick De" & _
            "mo in the Sample Applications"
        '
        'txtPublicKey
        '
        Me.txtPublicKey.Location = New System.Drawing.Point(336, 12)
        Me.txtPublicKey.Name = "txtPublicKey"
        Me.txtPublicKey.Size = New System.Drawing.Size(198, 20)
        Me.txtPublicKey.TabIndex = 0
        '
        'txtLicenseKey
        '
        Me.txtLicenseKey.Location = New System.Drawing.Point(217, 248)
        Me.txtLicenseKey.Name = "txtLicenseKey"
        Me.txtLicenseKey.ReadOnly = True
        Me.txtLicenseKey.Size = New System.Drawing.Size(326, 20)
        Me.txtLicenseKey.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkLicenseExpiryDate)
        Me.GroupBox1.Controls.Add(Me.txtLicenseOption)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.dtLicenseExpiry)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(8, 110)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(547, 117)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Your License Key Settings"
        '
        'chkLicenseExpiryDate
        '
        Me.chkLicenseExpiryDate.AutoSize = True
        Me.chkLicenseExpiryDate.Location = New System.Drawing.Point(15, 28)
        Me.chkLicenseExpiryDate.Name = "chkLicenseExpiryDate"
        Me.chkLicenseExpiryDate.Size = New System.Drawing.Size(120, 17)
        Me.chkLicenseExpiryDate.TabIndex = 12
        Me.chkLicenseExpiryDate.Text = "License Expiry Date"
        Me.chkLicenseExpiryDate.UseVisualStyleBackColor = True
        '
        'txtLicenseOption
        '
        Me.txtLicenseOption.Location = New System.Drawing.Point(317, 71)
        Me.txtLicenseOption.Name = "txtLicenseOption"
        Me.txtLicenseOption.Size = New System.Drawing.Size(198, 20)
        Me.txtLicenseOption.TabIndex = 3
        Me.txtLicenseOption.Text = "0"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(251, 27)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Software Edition (0 for Demo, 1 for Standard, 2 for professional etc)"
        '
        'dtLicenseExpiry
        '
        Me.dtLicenseExpiry.Enabled = False
        Me.dtLicenseExpiry.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtLicenseExpiry.Location = New System.Drawing.Point(317, 25)
        Me.dtLicenseExpiry.Name = "dtLicenseExpiry"
        Me.dtLicenseExpiry.Size = New System.Drawing.Size(198, 20)
        Me.dtLicenseExpiry.TabIndex = 2
        '
        'txtPublicKeyLocalMachine
        '
        Me.txtPublicKeyLocalMachine.Location = New System.Drawing.Point(389, 90)
        Me.txtPublicKeyLocalMachine.Name = "txtPublicKeyLocalMachine"
        Me.txtPublicKeyLocalMachine.Size = New System.Drawing.Size(100, 20)
        Me.txtPublicKeyLocalMachine.TabIndex = 12
        Me.txtPublicKeyLocalMachine.Visible = False
        '
        'lblLicenseStatus
        '
        Me.lblLicenseStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseStatus.Location = New System.Drawing.Point(53, 282)
        Me.lblLicenseStatus.Name = "lblLicenseStatus"
        Me.lblLicenseStatus.Size = New System.Drawing.Size(327, 57)
        Me.lblLicenseStatus.TabIndex = 13
        Me.lblLicenseStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(404, 327)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(139, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Apply New License"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(404, 282)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(139, 27)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Request Demo License "
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(567, 364)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblLicenseStatus)
        Me.Controls.Add(Me.txtPublicKeyLocalMachine)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtLicenseKey)
        Me.Controls.Add(Me.txtPublicKey)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.txtPrivateKey)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BririMex Generator"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPrivateKey As System.Windows.Forms.TextBox
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPublicKey As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseKey As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLicenseOption As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtLicenseExpiry As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkLicenseExpiryDate As System.Windows.Forms.CheckBox
    Friend WithEvents txtPublicKeyLocalMachine As System.Windows.Forms.TextBox
    Friend WithEvents lblLicenseStatus As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button

End Class
