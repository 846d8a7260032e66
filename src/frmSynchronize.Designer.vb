<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSynchronize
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
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSynchronize))
		Me.btnUpload = New System.Windows.Forms.Button
		Me.btnDownload = New System.Windows.Forms.Button
		Me.lblFieldSite = New System.Windows.Forms.Label
		Me.txtFieldSite = New System.Windows.Forms.TextBox
		Me.InputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
		Me.btnClose = New System.Windows.Forms.Button
		Me.txtStatus = New System.Windows.Forms.TextBox
		Me.lblStatus = New System.Windows.Forms.Label
		Me.lblUserName = New System.Windows.Forms.Label
		Me.txtUserName = New System.Windows.Forms.TextBox
		Me.txtPassword = New System.Windows.Forms.TextBox
		Me.lblPassword = New System.Windows.Forms.Label
		Me.pBarDownload = New System.Windows.Forms.ProgressBar
		Me.pnlLogin = New System.Windows.Forms.Panel
		Me.btnCancel = New System.Windows.Forms.Button
		Me.btnLogin = New System.Windows.Forms.Button
		Me.btnLogout = New System.Windows.Forms.Button
		Me.lstboxSiteList = New System.Windows.Forms.ListBox
		Me.pnlLogin.SuspendLayout()
		Me.SuspendLayout()
		'
		'btnUpload
		'
		Me.btnUpload.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular)
		Me.btnUpload.Location = New System.Drawing.Point(25, 149)
		Me.btnUpload.Name = "btnUpload"
		Me.btnUpload.Size = New System.Drawing.Size(190, 25)
		Me.btnUpload.TabIndex = 0
		Me.btnUpload.Text = "Upload Completed Tickets"
		Me.btnUpload.Visible = False
		'
		'btnDownload
		'
		Me.btnDownload.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular)
		Me.btnDownload.Location = New System.Drawing.Point(25, 184)
		Me.btnDownload.Name = "btnDownload"
		Me.btnDownload.Size = New System.Drawing.Size(190, 25)
		Me.btnDownload.TabIndex = 1
		Me.btnDownload.Text = "Filter/Download Tickets"
		Me.btnDownload.Visible = False
		'
		'lblFieldSite
		'
		Me.lblFieldSite.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular)
		Me.lblFieldSite.Location = New System.Drawing.Point(12, 17)
		Me.lblFieldSite.Name = "lblFieldSite"
		Me.lblFieldSite.Size = New System.Drawing.Size(78, 20)
		Me.lblFieldSite.Text = "Field Site:"
		'
		'txtFieldSite
		'
		Me.txtFieldSite.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular)
		Me.txtFieldSite.Location = New System.Drawing.Point(85, 14)
		Me.txtFieldSite.Multiline = True
		Me.txtFieldSite.Name = "txtFieldSite"
		Me.txtFieldSite.Size = New System.Drawing.Size(128, 23)
		Me.txtFieldSite.TabIndex = 3
		Me.txtFieldSite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'btnClose
		'
		Me.btnClose.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular)
		Me.btnClose.Location = New System.Drawing.Point(138, 243)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(77, 24)
		Me.btnClose.TabIndex = 6
		Me.btnClose.Text = "Close"
		'
		'txtStatus
		'
		Me.txtStatus.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular)
		Me.txtStatus.Location = New System.Drawing.Point(7, 30)
		Me.txtStatus.Multiline = True
		Me.txtStatus.Name = "txtStatus"
		Me.txtStatus.ReadOnly = True
		Me.txtStatus.Size = New System.Drawing.Size(213, 23)
		Me.txtStatus.TabIndex = 1
		Me.txtStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lblStatus
		'
		Me.lblStatus.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular)
		Me.lblStatus.Location = New System.Drawing.Point(7, 7)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.Size = New System.Drawing.Size(60, 20)
		Me.lblStatus.Text = "Status:"
		'
		'lblUserName
		'
		Me.lblUserName.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular)
		Me.lblUserName.Location = New System.Drawing.Point(3, 43)
		Me.lblUserName.Name = "lblUserName"
		Me.lblUserName.Size = New System.Drawing.Size(90, 20)
		Me.lblUserName.Text = "User Name:"
		'
		'txtUserName
		'
		Me.txtUserName.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular)
		Me.txtUserName.Location = New System.Drawing.Point(85, 40)
		Me.txtUserName.Multiline = True
		Me.txtUserName.Name = "txtUserName"
		Me.txtUserName.Size = New System.Drawing.Size(128, 23)
		Me.txtUserName.TabIndex = 4
		Me.txtUserName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPassword
		'
		Me.txtPassword.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular)
		Me.txtPassword.Location = New System.Drawing.Point(85, 66)
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassword.Size = New System.Drawing.Size(128, 23)
		Me.txtPassword.TabIndex = 5
		'
		'lblPassword
		'
		Me.lblPassword.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular)
		Me.lblPassword.Location = New System.Drawing.Point(11, 69)
		Me.lblPassword.Name = "lblPassword"
		Me.lblPassword.Size = New System.Drawing.Size(79, 20)
		Me.lblPassword.Text = "Password:"
		'
		'pBarDownload
		'
		Me.pBarDownload.Location = New System.Drawing.Point(25, 217)
		Me.pBarDownload.Name = "pBarDownload"
		Me.pBarDownload.Size = New System.Drawing.Size(190, 20)
		Me.pBarDownload.Visible = False
		'
		'pnlLogin
		'
		Me.pnlLogin.Controls.Add(Me.txtUserName)
		Me.pnlLogin.Controls.Add(Me.btnCancel)
		Me.pnlLogin.Controls.Add(Me.btnLogin)
		Me.pnlLogin.Controls.Add(Me.txtFieldSite)
		Me.pnlLogin.Controls.Add(Me.lblFieldSite)
		Me.pnlLogin.Controls.Add(Me.txtPassword)
		Me.pnlLogin.Controls.Add(Me.lblUserName)
		Me.pnlLogin.Controls.Add(Me.lblPassword)
		Me.pnlLogin.Location = New System.Drawing.Point(3, 56)
		Me.pnlLogin.Name = "pnlLogin"
		Me.pnlLogin.Size = New System.Drawing.Size(230, 153)
		'
		'btnCancel
		'
		Me.btnCancel.Location = New System.Drawing.Point(34, 109)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(72, 30)
		Me.btnCancel.TabIndex = 11
		Me.btnCancel.Text = "Cancel"
		'
		'btnLogin
		'
		Me.btnLogin.Location = New System.Drawing.Point(141, 109)
		Me.btnLogin.Name = "btnLogin"
		Me.btnLogin.Size = New System.Drawing.Size(72, 30)
		Me.btnLogin.TabIndex = 10
		Me.btnLogin.Text = "Login"
		'
		'btnLogout
		'
		Me.btnLogout.Location = New System.Drawing.Point(25, 243)
		Me.btnLogout.Name = "btnLogout"
		Me.btnLogout.Size = New System.Drawing.Size(72, 24)
		Me.btnLogout.TabIndex = 14
		Me.btnLogout.Text = "Log Out"
		'
		'lstboxSiteList
		'
		Me.lstboxSiteList.Location = New System.Drawing.Point(7, 60)
		Me.lstboxSiteList.Name = "lstboxSiteList"
		Me.lstboxSiteList.Size = New System.Drawing.Size(208, 82)
		Me.lstboxSiteList.TabIndex = 11
		'
		'frmSynchronize
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoScroll = True
		Me.BackColor = System.Drawing.SystemColors.ControlLight
		Me.ClientSize = New System.Drawing.Size(240, 273)
		Me.Controls.Add(Me.btnLogout)
		Me.Controls.Add(Me.pnlLogin)
		Me.Controls.Add(Me.lstboxSiteList)
		Me.Controls.Add(Me.pBarDownload)
		Me.Controls.Add(Me.txtStatus)
		Me.Controls.Add(Me.lblStatus)
		Me.Controls.Add(Me.btnClose)
		Me.Controls.Add(Me.btnDownload)
		Me.Controls.Add(Me.btnUpload)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSynchronize"
		Me.Text = "Synchronize Data"
		Me.pnlLogin.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents btnUpload As System.Windows.Forms.Button
	Friend WithEvents btnDownload As System.Windows.Forms.Button
	Friend WithEvents lblFieldSite As System.Windows.Forms.Label
	Friend WithEvents txtFieldSite As System.Windows.Forms.TextBox
	Friend WithEvents InputPanel As Microsoft.WindowsCE.Forms.InputPanel
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents txtStatus As System.Windows.Forms.TextBox
	Friend WithEvents lblStatus As System.Windows.Forms.Label
	Friend WithEvents lblUserName As System.Windows.Forms.Label
	Friend WithEvents txtUserName As System.Windows.Forms.TextBox
	Friend WithEvents txtPassword As System.Windows.Forms.TextBox
	Friend WithEvents lblPassword As System.Windows.Forms.Label
	Friend WithEvents pBarDownload As System.Windows.Forms.ProgressBar
	Friend WithEvents pnlLogin As System.Windows.Forms.Panel
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents btnLogin As System.Windows.Forms.Button
	Friend WithEvents btnLogout As System.Windows.Forms.Button
	Friend WithEvents lstboxSiteList As System.Windows.Forms.ListBox
End Class
