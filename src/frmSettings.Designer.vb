<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.chkDisableAddService = New System.Windows.Forms.CheckBox
        Me.chkEnableServiceCenter = New System.Windows.Forms.CheckBox
        Me.chkDisableCartSizeType = New System.Windows.Forms.CheckBox
        Me.lblMotorollaCOMPort = New System.Windows.Forms.Label
        Me.txtMotorollaCOMPort = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'chkDisableAddService
        '
        Me.chkDisableAddService.Location = New System.Drawing.Point(10, 10)
        Me.chkDisableAddService.Name = "chkDisableAddService"
        Me.chkDisableAddService.Size = New System.Drawing.Size(220, 22)
        Me.chkDisableAddService.TabIndex = 0
        Me.chkDisableAddService.Text = "Disable Add Service"
        '
        'chkEnableServiceCenter
        '
        Me.chkEnableServiceCenter.Location = New System.Drawing.Point(10, 38)
        Me.chkEnableServiceCenter.Name = "chkEnableServiceCenter"
        Me.chkEnableServiceCenter.Size = New System.Drawing.Size(220, 22)
        Me.chkEnableServiceCenter.TabIndex = 1
        Me.chkEnableServiceCenter.Text = "Enable Service Centers"
        '
        'chkDisableCartSizeType
        '
        Me.chkDisableCartSizeType.Location = New System.Drawing.Point(10, 66)
        Me.chkDisableCartSizeType.Name = "chkDisableCartSizeType"
        Me.chkDisableCartSizeType.Size = New System.Drawing.Size(220, 22)
        Me.chkDisableCartSizeType.TabIndex = 2
        Me.chkDisableCartSizeType.Text = "Disable Cart Size and Type"
        '
        'lblMotorollaCOMPort
        '
        Me.lblMotorollaCOMPort.Location = New System.Drawing.Point(10, 98)
        Me.lblMotorollaCOMPort.Name = "lblMotorollaCOMPort"
        Me.lblMotorollaCOMPort.Size = New System.Drawing.Size(120, 20)
        Me.lblMotorollaCOMPort.Text = "Motorola COM Port"
        '
        'txtMotorollaCOMPort
        '
        Me.txtMotorollaCOMPort.Location = New System.Drawing.Point(136, 96)
        Me.txtMotorollaCOMPort.Name = "txtMotorollaCOMPort"
        Me.txtMotorollaCOMPort.Size = New System.Drawing.Size(90, 23)
        Me.txtMotorollaCOMPort.TabIndex = 3
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.btnSave.Location = New System.Drawing.Point(79, 136)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 20)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save"
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 172)
        Me.Controls.Add(Me.chkDisableAddService)
        Me.Controls.Add(Me.chkEnableServiceCenter)
        Me.Controls.Add(Me.chkDisableCartSizeType)
        Me.Controls.Add(Me.lblMotorollaCOMPort)
        Me.Controls.Add(Me.txtMotorollaCOMPort)
        Me.Controls.Add(Me.btnSave)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.Text = "Program Settings"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkDisableAddService As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableServiceCenter As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisableCartSizeType As System.Windows.Forms.CheckBox
    Friend WithEvents lblMotorollaCOMPort As System.Windows.Forms.Label
    Friend WithEvents txtMotorollaCOMPort As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class
