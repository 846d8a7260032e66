<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigureSizesTypes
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
        Me.btnMoveDown = New System.Windows.Forms.Button
        Me.btnMoveUp = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.dgConfigure = New System.Windows.Forms.DataGrid
        Me.cboSelect = New System.Windows.Forms.ComboBox
        Me.lblSelect = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Location = New System.Drawing.Point(3, 209)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(64, 22)
        Me.btnMoveDown.TabIndex = 16
        Me.btnMoveDown.Text = "Move Dn"
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Location = New System.Drawing.Point(3, 174)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(64, 22)
        Me.btnMoveUp.TabIndex = 15
        Me.btnMoveUp.Text = "Move Up"
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(3, 97)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(64, 22)
        Me.btnRemove.TabIndex = 14
        Me.btnRemove.Text = "Remove"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(3, 59)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(64, 22)
        Me.btnAdd.TabIndex = 13
        Me.btnAdd.Text = "Add"
        '
        'dgConfigure
        '
        Me.dgConfigure.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgConfigure.Location = New System.Drawing.Point(73, 59)
        Me.dgConfigure.Name = "dgConfigure"
        Me.dgConfigure.Size = New System.Drawing.Size(152, 173)
        Me.dgConfigure.TabIndex = 12
        '
        'cboSelect
        '
        Me.cboSelect.Items.Add("Cart Sizes")
        Me.cboSelect.Items.Add("Cart Types")
        Me.cboSelect.Items.Add("Unsuccessful Reasons")
        Me.cboSelect.Items.Add("Inventory Statuses")
        Me.cboSelect.Items.Add("Inventory Locations")
        Me.cboSelect.Location = New System.Drawing.Point(73, 27)
        Me.cboSelect.Name = "cboSelect"
        Me.cboSelect.Size = New System.Drawing.Size(152, 23)
        Me.cboSelect.TabIndex = 11
        '
        'lblSelect
        '
        Me.lblSelect.Location = New System.Drawing.Point(22, 30)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(53, 20)
        Me.lblSelect.Text = "Select:"
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.btnClose.Location = New System.Drawing.Point(82, 238)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(76, 22)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Close"
        '
        'frmConfigureSizesTypes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 273)
        Me.Controls.Add(Me.btnMoveDown)
        Me.Controls.Add(Me.btnMoveUp)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.dgConfigure)
        Me.Controls.Add(Me.cboSelect)
        Me.Controls.Add(Me.lblSelect)
        Me.Controls.Add(Me.btnClose)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmConfigureSizesTypes"
        Me.Text = "Configuration Menu"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents dgConfigure As System.Windows.Forms.DataGrid
    Friend WithEvents cboSelect As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
