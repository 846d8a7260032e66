<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWriteRFIDTags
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
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWriteRFIDTags))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.btnExit = New System.Windows.Forms.Button
        Me.txtCartNumber = New System.Windows.Forms.TextBox
        Me.lblCartNumber = New System.Windows.Forms.Label
        Me.cboPowerLevel = New System.Windows.Forms.ComboBox
        Me.lblRFIDPower = New System.Windows.Forms.Label
        Me.btnWrite = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.btnUpdatePowerLevel = New System.Windows.Forms.Button
        Me.tmrReadTags = New System.Windows.Forms.Timer
        Me.InputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.lblTagsWritten = New System.Windows.Forms.Label
        Me.txtInquiry = New System.Windows.Forms.TextBox
        Me.lblInquiry = New System.Windows.Forms.Label
        Me.btnInquiry = New System.Windows.Forms.Button
        Me.tmrWriteTag = New System.Windows.Forms.Timer
        Me.btnConnect = New System.Windows.Forms.Button
        Me.btnHWND = New System.Windows.Forms.Button
        Me.btnPowerOff = New System.Windows.Forms.Button
        Me.btnPowerOn = New System.Windows.Forms.Button
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.picLock = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(155, 247)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(73, 23)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "Exit"
        '
        'txtCartNumber
        '
        Me.txtCartNumber.Location = New System.Drawing.Point(3, 108)
        Me.txtCartNumber.Name = "txtCartNumber"
        Me.txtCartNumber.Size = New System.Drawing.Size(115, 23)
        Me.txtCartNumber.TabIndex = 1
        '
        'lblCartNumber
        '
        Me.lblCartNumber.Location = New System.Drawing.Point(3, 87)
        Me.lblCartNumber.Name = "lblCartNumber"
        Me.lblCartNumber.Size = New System.Drawing.Size(137, 20)
        Me.lblCartNumber.Text = "Cart Serial Number"
        '
        'cboPowerLevel
        '
        Me.cboPowerLevel.Location = New System.Drawing.Point(4, 155)
        Me.cboPowerLevel.Name = "cboPowerLevel"
        Me.cboPowerLevel.Size = New System.Drawing.Size(100, 23)
        Me.cboPowerLevel.TabIndex = 4
        '
        'lblRFIDPower
        '
        Me.lblRFIDPower.Location = New System.Drawing.Point(4, 133)
        Me.lblRFIDPower.Name = "lblRFIDPower"
        Me.lblRFIDPower.Size = New System.Drawing.Size(120, 20)
        Me.lblRFIDPower.Text = "RFID Power (%)"
        '
        'btnWrite
        '
        Me.btnWrite.Enabled = False
        Me.btnWrite.Location = New System.Drawing.Point(124, 101)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(88, 30)
        Me.btnWrite.TabIndex = 6
        Me.btnWrite.Text = "Write Cart"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(3, 25)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(100, 16)
        Me.lblStatus.Text = "Status:"
        '
        'txtStatus
        '
        Me.txtStatus.Location = New System.Drawing.Point(3, 43)
        Me.txtStatus.Multiline = True
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(225, 41)
        Me.txtStatus.TabIndex = 8
        Me.txtStatus.Text = "Please enter in the cart's serial number in order to write its RFID tag."
        '
        'btnUpdatePowerLevel
        '
        Me.btnUpdatePowerLevel.Location = New System.Drawing.Point(110, 144)
        Me.btnUpdatePowerLevel.Name = "btnUpdatePowerLevel"
        Me.btnUpdatePowerLevel.Size = New System.Drawing.Size(94, 30)
        Me.btnUpdatePowerLevel.TabIndex = 12
        Me.btnUpdatePowerLevel.Text = "Update Power"
        '
        'tmrReadTags
        '
        Me.tmrReadTags.Interval = 2000
        '
        'lblTagsWritten
        '
        Me.lblTagsWritten.Location = New System.Drawing.Point(3, 250)
        Me.lblTagsWritten.Name = "lblTagsWritten"
        Me.lblTagsWritten.Size = New System.Drawing.Size(121, 20)
        Me.lblTagsWritten.Text = "Tags Written: 0"
        '
        'txtInquiry
        '
        Me.txtInquiry.Location = New System.Drawing.Point(3, 200)
        Me.txtInquiry.Name = "txtInquiry"
        Me.txtInquiry.ReadOnly = True
        Me.txtInquiry.Size = New System.Drawing.Size(192, 23)
        Me.txtInquiry.TabIndex = 16
        '
        'lblInquiry
        '
        Me.lblInquiry.Location = New System.Drawing.Point(4, 180)
        Me.lblInquiry.Name = "lblInquiry"
        Me.lblInquiry.Size = New System.Drawing.Size(137, 20)
        Me.lblInquiry.Text = "RFID Inquiry"
        '
        'btnInquiry
        '
        Me.btnInquiry.Location = New System.Drawing.Point(3, 225)
        Me.btnInquiry.Name = "btnInquiry"
        Me.btnInquiry.Size = New System.Drawing.Size(71, 23)
        Me.btnInquiry.TabIndex = 21
        Me.btnInquiry.Text = "Inquiry"
        '
        'tmrWriteTag
        '
        Me.tmrWriteTag.Interval = 3000
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(76, 227)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(58, 20)
        Me.btnConnect.TabIndex = 27
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.Visible = False
        '
        'btnHWND
        '
        Me.btnHWND.Location = New System.Drawing.Point(134, 227)
        Me.btnHWND.Name = "btnHWND"
        Me.btnHWND.Size = New System.Drawing.Size(49, 20)
        Me.btnHWND.TabIndex = 33
        Me.btnHWND.Text = "HWND"
        Me.btnHWND.Visible = False
        '
        'btnPowerOff
        '
        Me.btnPowerOff.Location = New System.Drawing.Point(92, 180)
        Me.btnPowerOff.Name = "btnPowerOff"
        Me.btnPowerOff.Size = New System.Drawing.Size(46, 20)
        Me.btnPowerOff.TabIndex = 39
        Me.btnPowerOff.Text = "Off"
        Me.btnPowerOff.Visible = False
        '
        'btnPowerOn
        '
        Me.btnPowerOn.Location = New System.Drawing.Point(140, 180)
        Me.btnPowerOn.Name = "btnPowerOn"
        Me.btnPowerOn.Size = New System.Drawing.Size(42, 20)
        Me.btnPowerOn.TabIndex = 40
        Me.btnPowerOn.Text = "On"
        Me.btnPowerOn.Visible = False
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(187, 180)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(49, 20)
        Me.btnStop.TabIndex = 46
        Me.btnStop.Text = "Stop"
        Me.btnStop.Visible = False
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(187, 228)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(49, 20)
        Me.btnClear.TabIndex = 52
        Me.btnClear.Text = "Clear"
        Me.btnClear.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(100, 250)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(49, 20)
        Me.btnClose.TabIndex = 58
        Me.btnClose.Text = "Close"
        Me.btnClose.Visible = False
        '
        'picLock
        '
        Me.picLock.Image = CType(resources.GetObject("picLock.Image"), System.Drawing.Image)
        Me.picLock.Location = New System.Drawing.Point(209, 137)
        Me.picLock.Name = "picLock"
        Me.picLock.Size = New System.Drawing.Size(27, 22)
        Me.picLock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'frmWriteRFIDTags
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(239, 273)
        Me.Controls.Add(Me.picLock)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnPowerOn)
        Me.Controls.Add(Me.btnPowerOff)
        Me.Controls.Add(Me.btnHWND)
        Me.Controls.Add(Me.btnConnect)
        Me.Controls.Add(Me.btnInquiry)
        Me.Controls.Add(Me.lblInquiry)
        Me.Controls.Add(Me.txtInquiry)
        Me.Controls.Add(Me.lblTagsWritten)
        Me.Controls.Add(Me.btnUpdatePowerLevel)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.cboPowerLevel)
        Me.Controls.Add(Me.lblRFIDPower)
        Me.Controls.Add(Me.lblCartNumber)
        Me.Controls.Add(Me.txtCartNumber)
        Me.Controls.Add(Me.btnExit)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmWriteRFIDTags"
        Me.Text = "Write RFID Tags"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtCartNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblCartNumber As System.Windows.Forms.Label
    Friend WithEvents cboPowerLevel As System.Windows.Forms.ComboBox
    Friend WithEvents lblRFIDPower As System.Windows.Forms.Label
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdatePowerLevel As System.Windows.Forms.Button
    Friend WithEvents tmrReadTags As System.Windows.Forms.Timer
    Friend WithEvents InputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents lblTagsWritten As System.Windows.Forms.Label
    Friend WithEvents txtInquiry As System.Windows.Forms.TextBox
    Friend WithEvents lblInquiry As System.Windows.Forms.Label
    Friend WithEvents btnInquiry As System.Windows.Forms.Button
    Friend WithEvents tmrWriteTag As System.Windows.Forms.Timer
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnHWND As System.Windows.Forms.Button
    Friend WithEvents btnPowerOff As System.Windows.Forms.Button
    Friend WithEvents btnPowerOn As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents picLock As System.Windows.Forms.PictureBox
End Class
