<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRFIDGPSOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRFIDGPSOptions))
        Me.lblRFIDPower = New System.Windows.Forms.Label
        Me.cboPowerLevel = New System.Windows.Forms.ComboBox
        Me.chkGPSEnable = New System.Windows.Forms.CheckBox
        Me.lblLatitude = New System.Windows.Forms.Label
        Me.lblLongitude = New System.Windows.Forms.Label
        Me.lblGPSTime = New System.Windows.Forms.Label
        Me.txtLatitude = New System.Windows.Forms.TextBox
        Me.txtLongitude = New System.Windows.Forms.TextBox
        Me.txtGPSDateTime = New System.Windows.Forms.TextBox
        Me.btnUpdateGPS = New System.Windows.Forms.Button
        Me.chkLiveAcquisition = New System.Windows.Forms.CheckBox
        Me.txtGPSStatus = New System.Windows.Forms.TextBox
        Me.lblGPSStatus = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.tmrLiveGPSData = New System.Windows.Forms.Timer
        Me.txtSatelliteCount = New System.Windows.Forms.TextBox
        Me.lblSatelliteCount = New System.Windows.Forms.Label
        Me.lblSatellitesInView = New System.Windows.Forms.Label
        Me.txtSatellitesInView = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblRFIDPower
        '
        Me.lblRFIDPower.Location = New System.Drawing.Point(5, 15)
        Me.lblRFIDPower.Name = "lblRFIDPower"
        Me.lblRFIDPower.Size = New System.Drawing.Size(118, 20)
        Me.lblRFIDPower.Text = "RFID Power (%):"
        '
        'cboPowerLevel
        '
        Me.cboPowerLevel.Location = New System.Drawing.Point(129, 12)
        Me.cboPowerLevel.Name = "cboPowerLevel"
        Me.cboPowerLevel.Size = New System.Drawing.Size(100, 23)
        Me.cboPowerLevel.TabIndex = 1
        '
        'chkGPSEnable
        '
        Me.chkGPSEnable.Location = New System.Drawing.Point(2, 50)
        Me.chkGPSEnable.Name = "chkGPSEnable"
        Me.chkGPSEnable.Size = New System.Drawing.Size(100, 20)
        Me.chkGPSEnable.TabIndex = 4
        Me.chkGPSEnable.Text = "Enable GPS"
        '
        'lblLatitude
        '
        Me.lblLatitude.Location = New System.Drawing.Point(61, 74)
        Me.lblLatitude.Name = "lblLatitude"
        Me.lblLatitude.Size = New System.Drawing.Size(69, 20)
        Me.lblLatitude.Text = "Latitude:"
        '
        'lblLongitude
        '
        Me.lblLongitude.Location = New System.Drawing.Point(52, 98)
        Me.lblLongitude.Name = "lblLongitude"
        Me.lblLongitude.Size = New System.Drawing.Size(78, 20)
        Me.lblLongitude.Text = "Longitude:"
        '
        'lblGPSTime
        '
        Me.lblGPSTime.Location = New System.Drawing.Point(18, 122)
        Me.lblGPSTime.Name = "lblGPSTime"
        Me.lblGPSTime.Size = New System.Drawing.Size(105, 20)
        Me.lblGPSTime.Text = "GPS Date Time:"
        '
        'txtLatitude
        '
        Me.txtLatitude.Location = New System.Drawing.Point(129, 71)
        Me.txtLatitude.Multiline = True
        Me.txtLatitude.Name = "txtLatitude"
        Me.txtLatitude.ReadOnly = True
        Me.txtLatitude.Size = New System.Drawing.Size(100, 23)
        Me.txtLatitude.TabIndex = 10
        Me.txtLatitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLongitude
        '
        Me.txtLongitude.Location = New System.Drawing.Point(129, 95)
        Me.txtLongitude.Multiline = True
        Me.txtLongitude.Name = "txtLongitude"
        Me.txtLongitude.ReadOnly = True
        Me.txtLongitude.Size = New System.Drawing.Size(100, 23)
        Me.txtLongitude.TabIndex = 11
        Me.txtLongitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGPSDateTime
        '
        Me.txtGPSDateTime.Location = New System.Drawing.Point(129, 119)
        Me.txtGPSDateTime.Multiline = True
        Me.txtGPSDateTime.Name = "txtGPSDateTime"
        Me.txtGPSDateTime.ReadOnly = True
        Me.txtGPSDateTime.Size = New System.Drawing.Size(100, 23)
        Me.txtGPSDateTime.TabIndex = 12
        Me.txtGPSDateTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnUpdateGPS
        '
        Me.btnUpdateGPS.Enabled = False
        Me.btnUpdateGPS.Location = New System.Drawing.Point(101, 41)
        Me.btnUpdateGPS.Name = "btnUpdateGPS"
        Me.btnUpdateGPS.Size = New System.Drawing.Size(136, 29)
        Me.btnUpdateGPS.TabIndex = 13
        Me.btnUpdateGPS.Text = "Get Current Location"
        '
        'chkLiveAcquisition
        '
        Me.chkLiveAcquisition.Enabled = False
        Me.chkLiveAcquisition.Font = New System.Drawing.Font("Tahoma", 9.5!, System.Drawing.FontStyle.Regular)
        Me.chkLiveAcquisition.Location = New System.Drawing.Point(3, 217)
        Me.chkLiveAcquisition.Name = "chkLiveAcquisition"
        Me.chkLiveAcquisition.Size = New System.Drawing.Size(237, 20)
        Me.chkLiveAcquisition.TabIndex = 18
        Me.chkLiveAcquisition.Text = "Enable Live GPS Acquisition (debug)"
        '
        'txtGPSStatus
        '
        Me.txtGPSStatus.Location = New System.Drawing.Point(129, 191)
        Me.txtGPSStatus.Multiline = True
        Me.txtGPSStatus.Name = "txtGPSStatus"
        Me.txtGPSStatus.ReadOnly = True
        Me.txtGPSStatus.Size = New System.Drawing.Size(100, 23)
        Me.txtGPSStatus.TabIndex = 24
        Me.txtGPSStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblGPSStatus
        '
        Me.lblGPSStatus.Location = New System.Drawing.Point(46, 193)
        Me.lblGPSStatus.Name = "lblGPSStatus"
        Me.lblGPSStatus.Size = New System.Drawing.Size(84, 20)
        Me.lblGPSStatus.Text = "GPS Status:"
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnClose.Location = New System.Drawing.Point(69, 243)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(98, 24)
        Me.btnClose.TabIndex = 30
        Me.btnClose.Text = "Close"
        '
        'tmrLiveGPSData
        '
        Me.tmrLiveGPSData.Interval = 1000
        '
        'txtSatelliteCount
        '
        Me.txtSatelliteCount.Location = New System.Drawing.Point(129, 143)
        Me.txtSatelliteCount.Multiline = True
        Me.txtSatelliteCount.Name = "txtSatelliteCount"
        Me.txtSatelliteCount.ReadOnly = True
        Me.txtSatelliteCount.Size = New System.Drawing.Size(100, 23)
        Me.txtSatelliteCount.TabIndex = 37
        Me.txtSatelliteCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSatelliteCount
        '
        Me.lblSatelliteCount.Location = New System.Drawing.Point(15, 146)
        Me.lblSatelliteCount.Name = "lblSatelliteCount"
        Me.lblSatelliteCount.Size = New System.Drawing.Size(108, 20)
        Me.lblSatelliteCount.Text = "Satellites In Use:"
        '
        'lblSatellitesInView
        '
        Me.lblSatellitesInView.Location = New System.Drawing.Point(10, 170)
        Me.lblSatellitesInView.Name = "lblSatellitesInView"
        Me.lblSatellitesInView.Size = New System.Drawing.Size(120, 20)
        Me.lblSatellitesInView.Text = "Satellites In View:"
        '
        'txtSatellitesInView
        '
        Me.txtSatellitesInView.Location = New System.Drawing.Point(129, 167)
        Me.txtSatellitesInView.Multiline = True
        Me.txtSatellitesInView.Name = "txtSatellitesInView"
        Me.txtSatellitesInView.ReadOnly = True
        Me.txtSatellitesInView.Size = New System.Drawing.Size(100, 23)
        Me.txtSatellitesInView.TabIndex = 46
        Me.txtSatellitesInView.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmRFIDGPSOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 273)
        Me.Controls.Add(Me.txtSatellitesInView)
        Me.Controls.Add(Me.lblSatellitesInView)
        Me.Controls.Add(Me.txtSatelliteCount)
        Me.Controls.Add(Me.lblSatelliteCount)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtGPSStatus)
        Me.Controls.Add(Me.lblGPSStatus)
        Me.Controls.Add(Me.chkLiveAcquisition)
        Me.Controls.Add(Me.btnUpdateGPS)
        Me.Controls.Add(Me.txtGPSDateTime)
        Me.Controls.Add(Me.txtLongitude)
        Me.Controls.Add(Me.txtLatitude)
        Me.Controls.Add(Me.lblGPSTime)
        Me.Controls.Add(Me.lblLongitude)
        Me.Controls.Add(Me.lblLatitude)
        Me.Controls.Add(Me.chkGPSEnable)
        Me.Controls.Add(Me.cboPowerLevel)
        Me.Controls.Add(Me.lblRFIDPower)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRFIDGPSOptions"
        Me.Text = "RFID & GPS Options"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblRFIDPower As System.Windows.Forms.Label
    Friend WithEvents cboPowerLevel As System.Windows.Forms.ComboBox
    Friend WithEvents chkGPSEnable As System.Windows.Forms.CheckBox
    Friend WithEvents lblLatitude As System.Windows.Forms.Label
    Friend WithEvents lblLongitude As System.Windows.Forms.Label
    Friend WithEvents lblGPSTime As System.Windows.Forms.Label
    Friend WithEvents btnUpdateGPS As System.Windows.Forms.Button
    Friend WithEvents chkLiveAcquisition As System.Windows.Forms.CheckBox
    Friend WithEvents txtGPSStatus As System.Windows.Forms.TextBox
    Friend WithEvents lblGPSStatus As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Public WithEvents txtLatitude As System.Windows.Forms.TextBox
    Public WithEvents txtLongitude As System.Windows.Forms.TextBox
    Public WithEvents txtGPSDateTime As System.Windows.Forms.TextBox
    Friend WithEvents tmrLiveGPSData As System.Windows.Forms.Timer
    Public WithEvents txtSatelliteCount As System.Windows.Forms.TextBox
    Friend WithEvents lblSatelliteCount As System.Windows.Forms.Label
    Friend WithEvents lblSatellitesInView As System.Windows.Forms.Label
    Public WithEvents txtSatellitesInView As System.Windows.Forms.TextBox
End Class
