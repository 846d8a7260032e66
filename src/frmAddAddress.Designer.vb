<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddAddress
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddAddress))
        Me.cboStreet = New System.Windows.Forms.ComboBox
        Me.btnAddService = New System.Windows.Forms.Button
        Me.txtHouseNumber = New System.Windows.Forms.TextBox
        Me.lblHouseNumber = New System.Windows.Forms.Label
        Me.lblStreet = New System.Windows.Forms.Label
        Me.InputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.lblSuffix = New System.Windows.Forms.Label
        Me.txtUnit = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblServiceType = New System.Windows.Forms.Label
        Me.cboServiceType = New System.Windows.Forms.ComboBox
        Me.btnAddNewStreet = New System.Windows.Forms.Button
        Me.cboCartSize = New System.Windows.Forms.ComboBox
        Me.cboCartType = New System.Windows.Forms.ComboBox
        Me.lblCartSize = New System.Windows.Forms.Label
        Me.lblCartType = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cboStreet
        '
        Me.cboStreet.DisplayMember = "Street"
        Me.cboStreet.Location = New System.Drawing.Point(117, 32)
        Me.cboStreet.Name = "cboStreet"
        Me.cboStreet.Size = New System.Drawing.Size(120, 23)
        Me.cboStreet.TabIndex = 24
        Me.cboStreet.ValueMember = "Street"
        '
        'btnAddService
        '
        Me.btnAddService.Enabled = False
        Me.btnAddService.Location = New System.Drawing.Point(53, 186)
        Me.btnAddService.Name = "btnAddService"
        Me.btnAddService.Size = New System.Drawing.Size(135, 23)
        Me.btnAddService.TabIndex = 23
        Me.btnAddService.Text = "Add Service"
        '
        'txtHouseNumber
        '
        Me.txtHouseNumber.Location = New System.Drawing.Point(117, 61)
        Me.txtHouseNumber.Name = "txtHouseNumber"
        Me.txtHouseNumber.Size = New System.Drawing.Size(120, 23)
        Me.txtHouseNumber.TabIndex = 22
        '
        'lblHouseNumber
        '
        Me.lblHouseNumber.Location = New System.Drawing.Point(18, 64)
        Me.lblHouseNumber.Name = "lblHouseNumber"
        Me.lblHouseNumber.Size = New System.Drawing.Size(107, 20)
        Me.lblHouseNumber.Text = "House Number:"
        '
        'lblStreet
        '
        Me.lblStreet.Location = New System.Drawing.Point(68, 35)
        Me.lblStreet.Name = "lblStreet"
        Me.lblStreet.Size = New System.Drawing.Size(57, 20)
        Me.lblStreet.Text = "Street:"
        '
        'lblSuffix
        '
        Me.lblSuffix.Location = New System.Drawing.Point(11, 93)
        Me.lblSuffix.Name = "lblSuffix"
        Me.lblSuffix.Size = New System.Drawing.Size(114, 20)
        Me.lblSuffix.Text = "Unit # (optional):"
        '
        'txtUnit
        '
        Me.txtUnit.Location = New System.Drawing.Point(117, 90)
        Me.txtUnit.Name = "txtUnit"
        Me.txtUnit.Size = New System.Drawing.Size(120, 23)
        Me.txtUnit.TabIndex = 30
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(83, 227)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(77, 32)
        Me.btnClose.TabIndex = 35
        Me.btnClose.Text = "Close"
        '
        'lblServiceType
        '
        Me.lblServiceType.Location = New System.Drawing.Point(30, 122)
        Me.lblServiceType.Name = "lblServiceType"
        Me.lblServiceType.Size = New System.Drawing.Size(89, 20)
        Me.lblServiceType.Text = "Service Type:"
        '
        'cboServiceType
        '
        Me.cboServiceType.Items.Add("DEL")
        Me.cboServiceType.Items.Add("")
        Me.cboServiceType.Items.Add("REM")
        Me.cboServiceType.Items.Add("")
        Me.cboServiceType.Items.Add("EXCHANGE")
        Me.cboServiceType.Items.Add("")
        Me.cboServiceType.Items.Add("REPAIR")
        Me.cboServiceType.Location = New System.Drawing.Point(117, 119)
        Me.cboServiceType.Name = "cboServiceType"
        Me.cboServiceType.Size = New System.Drawing.Size(120, 23)
        Me.cboServiceType.TabIndex = 42
        '
        'btnAddNewStreet
        '
        Me.btnAddNewStreet.Location = New System.Drawing.Point(3, 32)
        Me.btnAddNewStreet.Name = "btnAddNewStreet"
        Me.btnAddNewStreet.Size = New System.Drawing.Size(61, 22)
        Me.btnAddNewStreet.TabIndex = 48
        Me.btnAddNewStreet.Text = "Add New"
        '
        'cboCartSize
        '
        Me.cboCartSize.Location = New System.Drawing.Point(42, 148)
        Me.cboCartSize.Name = "cboCartSize"
        Me.cboCartSize.Size = New System.Drawing.Size(67, 23)
        Me.cboCartSize.TabIndex = 53
        '
        'cboCartType
        '
        Me.cboCartType.Location = New System.Drawing.Point(155, 148)
        Me.cboCartType.Name = "cboCartType"
        Me.cboCartType.Size = New System.Drawing.Size(82, 23)
        Me.cboCartType.TabIndex = 54
        '
        'lblCartSize
        '
        Me.lblCartSize.Location = New System.Drawing.Point(11, 151)
        Me.lblCartSize.Name = "lblCartSize"
        Me.lblCartSize.Size = New System.Drawing.Size(35, 20)
        Me.lblCartSize.Text = "Size:"
        '
        'lblCartType
        '
        Me.lblCartType.Location = New System.Drawing.Point(115, 151)
        Me.lblCartType.Name = "lblCartType"
        Me.lblCartType.Size = New System.Drawing.Size(45, 20)
        Me.lblCartType.Text = "Type:"
        '
        'frmAddAddress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(240, 273)
        Me.Controls.Add(Me.cboCartSize)
        Me.Controls.Add(Me.cboCartType)
        Me.Controls.Add(Me.lblCartType)
        Me.Controls.Add(Me.lblCartSize)
        Me.Controls.Add(Me.btnAddNewStreet)
        Me.Controls.Add(Me.cboServiceType)
        Me.Controls.Add(Me.lblServiceType)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtUnit)
        Me.Controls.Add(Me.lblSuffix)
        Me.Controls.Add(Me.cboStreet)
        Me.Controls.Add(Me.btnAddService)
        Me.Controls.Add(Me.txtHouseNumber)
        Me.Controls.Add(Me.lblHouseNumber)
        Me.Controls.Add(Me.lblStreet)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddAddress"
        Me.Text = "Add Service"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboStreet As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddService As System.Windows.Forms.Button
    Friend WithEvents txtHouseNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblHouseNumber As System.Windows.Forms.Label
    Friend WithEvents lblStreet As System.Windows.Forms.Label
    Friend WithEvents InputPanel As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents lblSuffix As System.Windows.Forms.Label
    Friend WithEvents txtUnit As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblServiceType As System.Windows.Forms.Label
    Friend WithEvents cboServiceType As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddNewStreet As System.Windows.Forms.Button
    Friend WithEvents cboCartSize As System.Windows.Forms.ComboBox
    Friend WithEvents cboCartType As System.Windows.Forms.ComboBox
    Friend WithEvents lblCartSize As System.Windows.Forms.Label
    Friend WithEvents lblCartType As System.Windows.Forms.Label
End Class
