<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetDateTime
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetDateTime))
        Me.lblYear = New System.Windows.Forms.Label
        Me.cboYear = New System.Windows.Forms.ComboBox
        Me.cboMonth = New System.Windows.Forms.ComboBox
        Me.lblMonth = New System.Windows.Forms.Label
        Me.cboDay = New System.Windows.Forms.ComboBox
        Me.lblDay = New System.Windows.Forms.Label
        Me.cboHour = New System.Windows.Forms.ComboBox
        Me.lblHour = New System.Windows.Forms.Label
        Me.cboMinute = New System.Windows.Forms.ComboBox
        Me.lblMinute = New System.Windows.Forms.Label
        Me.lblAlert = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblYear
        '
        Me.lblYear.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lblYear.Location = New System.Drawing.Point(46, 68)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(100, 20)
        Me.lblYear.Text = "Year:"
        '
        'cboYear
        '
        Me.cboYear.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.cboYear.Items.Add("2012")
        Me.cboYear.Items.Add("2013")
        Me.cboYear.Items.Add("2014")
        Me.cboYear.Items.Add("2015")
        Me.cboYear.Items.Add("2016")
        Me.cboYear.Items.Add("2017")
        Me.cboYear.Items.Add("2018")
        Me.cboYear.Items.Add("2019")
        Me.cboYear.Items.Add("2020")
        Me.cboYear.Items.Add("2021")
        Me.cboYear.Items.Add("2022")
        Me.cboYear.Items.Add("2023")
        Me.cboYear.Items.Add("2024")
        Me.cboYear.Items.Add("2025")
        Me.cboYear.Location = New System.Drawing.Point(93, 61)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.Size = New System.Drawing.Size(90, 26)
        Me.cboYear.TabIndex = 1
        '
        'cboMonth
        '
        Me.cboMonth.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.cboMonth.Items.Add("1")
        Me.cboMonth.Items.Add("2")
        Me.cboMonth.Items.Add("3")
        Me.cboMonth.Items.Add("4")
        Me.cboMonth.Items.Add("5")
        Me.cboMonth.Items.Add("6")
        Me.cboMonth.Items.Add("7")
        Me.cboMonth.Items.Add("8")
        Me.cboMonth.Items.Add("9")
        Me.cboMonth.Items.Add("10")
        Me.cboMonth.Items.Add("11")
        Me.cboMonth.Items.Add("12")
        Me.cboMonth.Location = New System.Drawing.Point(93, 94)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(90, 26)
        Me.cboMonth.TabIndex = 3
        '
        'lblMonth
        '
        Me.lblMonth.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lblMonth.Location = New System.Drawing.Point(32, 101)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(100, 20)
        Me.lblMonth.Text = "Month:"
        '
        'cboDay
        '
        Me.cboDay.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.cboDay.Items.Add("1")
        Me.cboDay.Items.Add("2")
        Me.cboDay.Items.Add("3")
        Me.cboDay.Items.Add("4")
        Me.cboDay.Items.Add("5")
        Me.cboDay.Items.Add("6")
        Me.cboDay.Items.Add("7")
        Me.cboDay.Items.Add("8")
        Me.cboDay.Items.Add("9")
        Me.cboDay.Items.Add("10")
        Me.cboDay.Items.Add("11")
        Me.cboDay.Items.Add("12")
        Me.cboDay.Items.Add("13")
        Me.cboDay.Items.Add("14")
        Me.cboDay.Items.Add("15")
        Me.cboDay.Items.Add("16")
        Me.cboDay.Items.Add("17")
        Me.cboDay.Items.Add("18")
        Me.cboDay.Items.Add("19")
        Me.cboDay.Items.Add("20")
        Me.cboDay.Items.Add("21")
        Me.cboDay.Items.Add("22")
        Me.cboDay.Items.Add("23")
        Me.cboDay.Items.Add("24")
        Me.cboDay.Items.Add("25")
        Me.cboDay.Items.Add("26")
        Me.cboDay.Items.Add("27")
        Me.cboDay.Items.Add("28")
        Me.cboDay.Items.Add("29")
        Me.cboDay.Items.Add("30")
        Me.cboDay.Items.Add("31")
        Me.cboDay.Location = New System.Drawing.Point(93, 127)
        Me.cboDay.Name = "cboDay"
        Me.cboDay.Size = New System.Drawing.Size(90, 26)
        Me.cboDay.TabIndex = 6
        '
        'lblDay
        '
        Me.lblDay.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lblDay.Location = New System.Drawing.Point(51, 134)
        Me.lblDay.Name = "lblDay"
        Me.lblDay.Size = New System.Drawing.Size(95, 20)
        Me.lblDay.Text = "Day:"
        '
        'cboHour
        '
        Me.cboHour.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.cboHour.Items.Add("12:00 AM")
        Me.cboHour.Items.Add("01:00 AM")
        Me.cboHour.Items.Add("02:00 AM")
        Me.cboHour.Items.Add("03:00 AM")
        Me.cboHour.Items.Add("04:00 AM")
        Me.cboHour.Items.Add("05:00 AM")
        Me.cboHour.Items.Add("06:00 AM")
        Me.cboHour.Items.Add("07:00 AM")
        Me.cboHour.Items.Add("08:00 AM")
        Me.cboHour.Items.Add("09:00 AM")
        Me.cboHour.Items.Add("10:00 AM")
        Me.cboHour.Items.Add("11:00 AM")
        Me.cboHour.Items.Add("12:00 PM")
        Me.cboHour.Items.Add("01:00 PM")
        Me.cboHour.Items.Add("02:00 PM")
        Me.cboHour.Items.Add("03:00 PM")
        Me.cboHour.Items.Add("04:00 PM")
        Me.cboHour.Items.Add("05:00 PM")
        Me.cboHour.Items.Add("06:00 PM")
        Me.cboHour.Items.Add("07:00 PM")
        Me.cboHour.Items.Add("08:00 PM")
        Me.cboHour.Items.Add("09:00 PM")
        Me.cboHour.Items.Add("10:00 PM")
        Me.cboHour.Items.Add("11:00 PM")
        Me.cboHour.Location = New System.Drawing.Point(93, 160)
        Me.cboHour.Name = "cboHour"
        Me.cboHour.Size = New System.Drawing.Size(90, 26)
        Me.cboHour.TabIndex = 9
        '
        'lblHour
        '
        Me.lblHour.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lblHour.Location = New System.Drawing.Point(46, 167)
        Me.lblHour.Name = "lblHour"
        Me.lblHour.Size = New System.Drawing.Size(85, 20)
        Me.lblHour.Text = "Hour:"
        '
        'cboMinute
        '
        Me.cboMinute.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.cboMinute.Items.Add("00")
        Me.cboMinute.Items.Add("01")
        Me.cboMinute.Items.Add("02")
        Me.cboMinute.Items.Add("03")
        Me.cboMinute.Items.Add("04")
        Me.cboMinute.Items.Add("05")
        Me.cboMinute.Items.Add("06")
        Me.cboMinute.Items.Add("07")
        Me.cboMinute.Items.Add("08")
        Me.cboMinute.Items.Add("09")
        Me.cboMinute.Items.Add("10")
        Me.cboMinute.Items.Add("11")
        Me.cboMinute.Items.Add("12")
        Me.cboMinute.Items.Add("13")
        Me.cboMinute.Items.Add("14")
        Me.cboMinute.Items.Add("15")
        Me.cboMinute.Items.Add("16")
        Me.cboMinute.Items.Add("17")
        Me.cboMinute.Items.Add("18")
        Me.cboMinute.Items.Add("19")
        Me.cboMinute.Items.Add("20")
        Me.cboMinute.Items.Add("21")
        Me.cboMinute.Items.Add("22")
        Me.cboMinute.Items.Add("23")
        Me.cboMinute.Items.Add("24")
        Me.cboMinute.Items.Add("25")
        Me.cboMinute.Items.Add("26")
        Me.cboMinute.Items.Add("27")
        Me.cboMinute.Items.Add("28")
        Me.cboMinute.Items.Add("29")
        Me.cboMinute.Items.Add("30")
        Me.cboMinute.Items.Add("31")
        Me.cboMinute.Items.Add("32")
        Me.cboMinute.Items.Add("33")
        Me.cboMinute.Items.Add("34")
        Me.cboMinute.Items.Add("35")
        Me.cboMinute.Items.Add("36")
        Me.cboMinute.Items.Add("37")
        Me.cboMinute.Items.Add("38")
        Me.cboMinute.Items.Add("39")
        Me.cboMinute.Items.Add("40")
        Me.cboMinute.Items.Add("41")
        Me.cboMinute.Items.Add("42")
        Me.cboMinute.Items.Add("43")
        Me.cboMinute.Items.Add("44")
        Me.cboMinute.Items.Add("45")
        Me.cboMinute.Items.Add("46")
        Me.cboMinute.Items.Add("47")
        Me.cboMinute.Items.Add("48")
        Me.cboMinute.Items.Add("49")
        Me.cboMinute.Items.Add("50")
        Me.cboMinute.Items.Add("51")
        Me.cboMinute.Items.Add("52")
        Me.cboMinute.Items.Add("53")
        Me.cboMinute.Items.Add("54")
        Me.cboMinute.Items.Add("55")
        Me.cboMinute.Items.Add("56")
        Me.cboMinute.Items.Add("57")
        Me.cboMinute.Items.Add("58")
        Me.cboMinute.Items.Add("59")
        Me.cboMinute.Location = New System.Drawing.Point(93, 193)
        Me.cboMinute.Name = "cboMinute"
        Me.cboMinute.Size = New System.Drawing.Size(90, 26)
        Me.cboMinute.TabIndex = 12
        '
        'lblMinute
        '
        Me.lblMinute.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lblMinute.Location = New System.Drawing.Point(32, 200)
        Me.lblMinute.Name = "lblMinute"
        Me.lblMinute.Size = New System.Drawing.Size(85, 20)
        Me.lblMinute.Text = "Minute:"
        '
        'lblAlert
        '
        Me.lblAlert.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.lblAlert.Location = New System.Drawing.Point(17, 0)
        Me.lblAlert.Name = "lblAlert"
        Me.lblAlert.Size = New System.Drawing.Size(207, 58)
        Me.lblAlert.Text = "Invalid system date / time, please set the date time to continue."
        '
        'btnClose
        '
        Me.btnClose.Enabled = False
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnClose.Location = New System.Drawing.Point(78, 231)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(105, 39)
        Me.btnClose.TabIndex = 18
        Me.btnClose.Text = "Close"
        '
        'frmSetDateTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 273)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblAlert)
        Me.Controls.Add(Me.cboMinute)
        Me.Controls.Add(Me.lblMinute)
        Me.Controls.Add(Me.cboHour)
        Me.Controls.Add(Me.lblHour)
        Me.Controls.Add(Me.cboDay)
        Me.Controls.Add(Me.lblDay)
        Me.Controls.Add(Me.cboMonth)
        Me.Controls.Add(Me.lblMonth)
        Me.Controls.Add(Me.cboYear)
        Me.Controls.Add(Me.lblYear)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetDateTime"
        Me.Text = "Set System Date Time"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents cboYear As System.Windows.Forms.ComboBox
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents cboDay As System.Windows.Forms.ComboBox
    Friend WithEvents lblDay As System.Windows.Forms.Label
    Friend WithEvents cboHour As System.Windows.Forms.ComboBox
    Friend WithEvents lblHour As System.Windows.Forms.Label
    Friend WithEvents cboMinute As System.Windows.Forms.ComboBox
    Friend WithEvents lblMinute As System.Windows.Forms.Label
    Friend WithEvents lblAlert As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
