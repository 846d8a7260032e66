<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnsuccessful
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.lblUnsuccessfulReason = New System.Windows.Forms.Label
        Me.cboUnsuccessfulReasons = New System.Windows.Forms.ComboBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblSerialNumber = New System.Windows.Forms.Label
        Me.txtSerialNumber = New System.Windows.Forms.TextBox
        Me.InputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.SuspendLayout()
        '
        'lblUnsuccessfulReason
        '
        Me.lblUnsuccessfulReason.Location = New System.Drawing.Point(50, 14)
        Me.lblUnsuccessfulReason.Name = "lblUnsuccessfulReason"
        Me.lblUnsuccessfulReason.Size = New System.Drawing.Size(184, 20)
        Me.lblUnsuccessfulReason.Text = "Select Reason Code"
        '
        'cboUnsuccessfulReasons
        '
        Me.cboUnsuccessfulReasons.Location = New System.Drawing.Point(50, 37)
        Me.cboUnsuccessfulReasons.Name = "cboUnsuccessfulReasons"
        Me.cboUnsuccessfulReasons.Size = New System.Drawing.Size(138, 23)
        Me.cboUnsuccessfulReasons.TabIndex = 1
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(21, 137)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 20)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(149, 137)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 20)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'lblSerialNumber
        '
        Me.lblSerialNumber.Location = New System.Drawing.Point(50, 76)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(100, 20)
        Me.lblSerialNumber.Text = "Serial Number:"
        Me.lblSerialNumber.Visible = False
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(50, 99)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(138, 23)
        Me.txtSerialNumber.TabIndex = 7
        Me.txtSerialNumber.Visible = False
        '
        'frmUnsuccessful
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(239, 173)
        Me.Controls.Add(Me.txtSerialNumber)
        Me.Controls.Add(Me.lblSerialNumber)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cboUnsuccessfulReasons)
        Me.Controls.Add(Me.lblUnsuccessfulReason)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmUnsuccessful"
        Me.Text = "Reason Codes"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblUnsuccessfulReason As System.Windows.Forms.Label
    Friend WithEvents cboUnsuccessfulReasons As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblSerialNumber As System.Windows.Forms.Label
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents InputPanel As Microsoft.WindowsCE.Forms.InputPanel
End Class
