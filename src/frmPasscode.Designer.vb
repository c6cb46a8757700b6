<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPasscode
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPasscode))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblLabel = New System.Windows.Forms.LinkLabel
        Me.chkTerms = New System.Windows.Forms.CheckBox
        Me.txtRootPwd = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtRootUser = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtDBPath = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbDbType = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblCoName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPassCode = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCdKey = New System.Windows.Forms.TextBox
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblLabel)
        Me.Panel1.Controls.Add(Me.chkTerms)
        Me.Panel1.Controls.Add(Me.txtRootPwd)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtRootUser)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btnBrowse)
        Me.Panel1.Controls.Add(Me.txtDBPath)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cmbDbType)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblCoName)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtPassCode)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtCdKey)
        Me.Panel1.Location = New System.Drawing.Point(0, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(460, 223)
        Me.Panel1.TabIndex = 0
        '
        'lblLabel
        '
        Me.lblLabel.ActiveLinkColor = System.Drawing.Color.Blue
        Me.lblLabel.AutoSize = True
        Me.lblLabel.Location = New System.Drawing.Point(331, 195)
        Me.lblLabel.Name = "lblLabel"
        Me.lblLabel.Size = New System.Drawing.Size(96, 13)
        Me.lblLabel.TabIndex = 67
        Me.lblLabel.TabStop = True
        Me.lblLabel.Text = " www.contosotrade.example"
        Me.lblLabel.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'chkTerms
        '
        Me.chkTerms.AutoSize = True
        Me.chkTerms.Location = New System.Drawing.Point(54, 194)
        Me.chkTerms.Name = "chkTerms"
        Me.chkTerms.Size = New System.Drawing.Size(281, 17)
        Me.chkTerms.TabIndex = 66
        Me.chkTerms.Text = "I/We agree to the Terms && Conditions as mentioned in"
        Me.chkTerms.UseVisualStyleBackColor = True
        '
        'txtRootPwd
        '
        Me.txtRootPwd.Enabled = False
        Me.txtRootPwd.Location = New System.Drawing.Point(314, 162)
        Me.txtRootPwd.Name = "txtRootPwd"
        Me.txtRootPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtRootPwd.Size = New System.Drawing.Size(131, 20)
        Me.txtRootPwd.TabIndex = 65
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(241, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 17)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "Password :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRootUser
        '
        Me.txtRootUser.Enabled = False
        Me.txtRootUser.Location = New System.Drawing.Point(103, 161)
        Me.txtRootUser.Name = "txtRootUser"
        Me.txtRootUser.Size = New System.Drawing.Size(131, 20)
        Me.txtRootUser.TabIndex = 63
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(13, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 17)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "mySql User :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnBrowse
        '
        Me.btnBrowse.Enabled = False
        Me.btnBrowse.Location = New System.Drawing.Point(241, 130)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(80, 19)
        Me.btnBrowse.TabIndex = 52
        Me.btnBrowse.Text = "&Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtDBPath
        '
        Me.txtDBPath.Enabled = False
        Me.txtDBPath.Location = New System.Drawing.Point(103, 130)
        Me.txtDBPath.Name = "txtDBPath"
        Me.txtDBPath.Size = New System.Drawing.Size(131, 20)
        Me.txtDBPath.TabIndex = 51
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 17)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "DB Path :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbDbType
        '
        Me.cmbDbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDbType.FormattingEnabled = True
        Me.cmbDbType.Items.AddRange(New Object() {"MYS", "MSS", "MSA", "LMY"})
        Me.cmbDbType.Location = New System.Drawing.Point(103, 100)
        Me.cmbDbType.Name = "cmbDbType"
        Me.cmbDbType.Size = New System.Drawing.Size(69, 21)
        Me.cmbDbType.TabIndex = 49
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(13, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 17)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "DB :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCoName
        '
        Me.lblCoName.Location = New System.Drawing.Point(8, 66)
        Me.lblCoName.Name = "lblCoName"
        Me.lblCoName.Size = New System.Drawing.Size(314, 26)
        Me.lblCoName.TabIndex = 47
        Me.lblCoName.Text = "..."
        Me.lblCoName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(13, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 17)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Passcode :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPassCode
        '
        Me.txtPassCode.Location = New System.Drawing.Point(103, 43)
        Me.txtPassCode.Name = "txtPassCode"
        Me.txtPassCode.Size = New System.Drawing.Size(104, 20)
        Me.txtPassCode.TabIndex = 44
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(13, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 17)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "CD Key :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCdKey
        '
        Me.txtCdKey.Location = New System.Drawing.Point(103, 16)
        Me.txtCdKey.Name = "txtCdKey"
        Me.txtCdKey.Size = New System.Drawing.Size(199, 20)
        Me.txtCdKey.TabIndex = 12
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(219, 233)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(121, 23)
        Me.btnNew.TabIndex = 14
        Me.btnNew.Text = "&New Registration"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(134, 233)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 13
        Me.btnSave.Text = "&Submit"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmPasscode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 265)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPasscode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Installation Detected"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCdKey As System.Windows.Forms.TextBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPassCode As System.Windows.Forms.TextBox
    Friend WithEvents lblCoName As System.Windows.Forms.Label
    Friend WithEvents cmbDbType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDBPath As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtRootPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtRootUser As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents chkTerms As System.Windows.Forms.CheckBox
End Class
