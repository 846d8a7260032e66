<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScanInventory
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScanInventory))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.lstRFIDTags = New System.Windows.Forms.ListBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblRFIDTagsRead = New System.Windows.Forms.Label()
        Me.txtRFIDTagsScanned = New System.Windows.Forms.TextBox()
        Me.txtTriggerRFIDTagsRead = New System.Windows.Forms.TextBox()
        Me.lblTriggerRFIDTagsRead = New System.Windows.Forms.Label()
        Me.lblReadDuration = New System.Windows.Forms.Label()
        Me.cboReadDuration = New System.Windows.Forms.ComboBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.PnlSettings = New System.Windows.Forms.Panel()
        Me.PicBoxSettings = New System.Windows.Forms.PictureBox()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.cboCartSize = New System.Windows.Forms.ComboBox()
        Me.cboCartType = New System.Windows.Forms.ComboBox()
        Me.cboLocation = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.PnlSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstRFIDTags
        '
        Me.lstRFIDTags.Location = New System.Drawing.Point(13, 51)
        Me.lstRFIDTags.Name = "lstRFIDTags"
        Me.lstRFIDTags.Size = New System.Drawing.Size(214, 98)
        Me.lstRFIDTags.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.btnClose.Location = New System.Drawing.Point(47, 243)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(76, 26)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Close"
        '
        'lblRFIDTagsRead
        '
        Me.lblRFIDTagsRead.Location = New System.Drawing.Point(5, 61)
        Me.lblRFIDTagsRead.Name = "lblRFIDTagsRead"
        Me.lblRFIDTagsRead.Size = New System.Drawing.Size(165, 20)
        Me.lblRFIDTagsRead.Text = "Total RFID Tags Scanned:"
        '
        'txtRFIDTagsScanned
        '
        Me.txtRFIDTagsScanned.Location = New System.Drawing.Point(170, 58)
        Me.txtRFIDTagsScanned.Name = "txtRFIDTagsScanned"
        Me.txtRFIDTagsScanned.ReadOnly = True
        Me.txtRFIDTagsScanned.Size = New System.Drawing.Size(54, 23)
        Me.txtRFIDTagsScanned.TabIndex = 13
        '
        'txtTriggerRFIDTagsRead
        '
        Me.txtTriggerRFIDTagsRead.Location = New System.Drawing.Point(170, 35)
        Me.txtTriggerRFIDTagsRead.Name = "txtTriggerRFIDTagsRead"
        Me.txtTriggerRFIDTagsRead.ReadOnly = True
        Me.txtTriggerRFIDTagsRead.Size = New System.Drawing.Size(54, 23)
        Me.txtTriggerRFIDTagsRead.TabIndex = 17
        '
        'lblTriggerRFIDTagsRead
        '
        Me.lblTriggerRFIDTagsRead.Location = New System.Drawing.Point(35, 38)
        Me.lblTriggerRFIDTagsRead.Name = "lblTriggerRFIDTagsRead"
        Me.lblTriggerRFIDTagsRead.Size = New System.Drawing.Size(129, 20)
        Me.lblTriggerRFIDTagsRead.Text = "RFID Tags Scanned:"
        '
        'lblReadDuration
        '
        Me.lblReadDuration.Location = New System.Drawing.Point(35, 12)
        Me.lblReadDuration.Name = "lblReadDuration"
        Me.lblReadDuration.Size = New System.Drawing.Size(135, 20)
        Me.lblReadDuration.Text = "Read Duration (sec):"
        '
        'cboReadDuration
        '
        Me.cboReadDuration.Items.Add("1")
        Me.cboReadDuration.Items.Add("2")
        Me.cboReadDuration.Items.Add("3")
        Me.cboReadDuration.Items.Add("4")
        Me.cboReadDuration.Items.Add("5")
        Me.cboReadDuration.Items.Add("6")
        Me.cboReadDuration.Items.Add("7")
        Me.cboReadDuration.Items.Add("8")
        Me.cboReadDuration.Items.Add("9")
        Me.cboReadDuration.Items.Add("10")
        Me.cboReadDuration.Location = New System.Drawing.Point(170, 12)
        Me.cboReadDuration.Name = "cboReadDuration"
        Me.cboReadDuration.Size = New System.Drawing.Size(54, 23)
        Me.cboReadDuration.TabIndex = 22
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(13, 28)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(214, 20)
        Me.lblStatus.Text = "Status:"
        '
        'PnlSettings
        '
        Me.PnlSettings.Controls.Add(Me.lblReadDuration)
        Me.PnlSettings.Controls.Add(Me.lblRFIDTagsRead)
        Me.PnlSettings.Controls.Add(Me.cboReadDuration)
        Me.PnlSettings.Controls.Add(Me.txtRFIDTagsScanned)
        Me.PnlSettings.Controls.Add(Me.lblTriggerRFIDTagsRead)
        Me.PnlSettings.Controls.Add(Me.txtTriggerRFIDTagsRead)
        Me.PnlSettings.Location = New System.Drawing.Point(3, 149)
        Me.PnlSettings.Name = "PnlSettings"
        Me.PnlSettings.Size = New System.Drawing.Size(234, 88)
        Me.PnlSettings.Visible = False
        '
        'PicBoxSettings
        '
        Me.PicBoxSettings.Image = CType(resources.GetObject("PicBoxSettings.Image"), System.Drawing.Image)
        Me.PicBoxSettings.Location = New System.Drawing.Point(8, 243)
        Me.PicBoxSettings.Name = "PicBoxSettings"
        Me.PicBoxSettings.Size = New System.Drawing.Size(27, 26)
        '
        'cboStatus
        '
        Me.cboStatus.Location = New System.Drawing.Point(116, 156)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(105, 23)
        Me.cboStatus.TabIndex = 14
        '
        'cboCartSize
        '
        Me.cboCartSize.Location = New System.Drawing.Point(64, 202)
        Me.cboCartSize.Name = "cboCartSize"
        Me.cboCartSize.Size = New System.Drawing.Size(54, 23)
        Me.cboCartSize.TabIndex = 15
        '
        'cboCartType
        '
        Me.cboCartType.Location = New System.Drawing.Point(165, 202)
        Me.cboCartType.Name = "cboCartType"
        Me.cboCartType.Size = New System.Drawing.Size(56, 23)
        Me.cboCartType.TabIndex = 16
        '
        'cboLocation
        '
        Me.cboLocation.Location = New System.Drawing.Point(121, 179)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(100, 23)
        Me.cboLocation.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 202)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 20)
        Me.Label1.Text = "Size:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(116, 202)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 20)
        Me.Label2.Text = "Type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 20)
        Me.Label3.Text = "Inventory Status:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(-7, 179)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 20)
        Me.Label4.Text = "Inventory Location:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.btnSave.Location = New System.Drawing.Point(145, 243)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(76, 26)
        Me.btnSave.TabIndex = 23
        Me.btnSave.Text = "Save"
        '
        'frmScanInventory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 273)
        Me.Controls.Add(Me.PicBoxSettings)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.PnlSettings)
        Me.Controls.Add(Me.cboLocation)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboStatus)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboCartType)
        Me.Controls.Add(Me.cboCartSize)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lstRFIDTags)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmScanInventory"
        Me.Text = "Scan Inventory"
        Me.PnlSettings.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents lstRFIDTags As System.Windows.Forms.ListBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblRFIDTagsRead As System.Windows.Forms.Label
    Friend WithEvents txtRFIDTagsScanned As System.Windows.Forms.TextBox
    Friend WithEvents txtTriggerRFIDTagsRead As System.Windows.Forms.TextBox
    Friend WithEvents lblTriggerRFIDTagsRead As System.Windows.Forms.Label
    Friend WithEvents lblReadDuration As System.Windows.Forms.Label
    Friend WithEvents cboReadDuration As System.Windows.Forms.ComboBox
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents PnlSettings As System.Windows.Forms.Panel
    Friend WithEvents PicBoxSettings As System.Windows.Forms.PictureBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboCartSize As System.Windows.Forms.ComboBox
    Friend WithEvents cboCartType As System.Windows.Forms.ComboBox
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
End Class
