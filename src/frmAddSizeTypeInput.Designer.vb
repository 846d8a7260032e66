<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddSizeTypeInput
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
        Me.lblAddSizeType = New System.Windows.Forms.Label
        Me.txtSizeType = New System.Windows.Forms.TextBox
        Me.btnDone = New System.Windows.Forms.Button
        Me.InputPanel = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.SuspendLayout()
        '
        'lblAddSizeType
        '
        Me.lblAddSizeType.Location = New System.Drawing.Point(5, 34)
        Me.lblAddSizeType.Name = "lblAddSizeType"
        Me.lblAddSizeType.Size = New System.Drawing.Size(231, 37)
        Me.lblAddSizeType.Text = "Add Size, Type, Unsuccessful Reason Code, or Inventory Status"
        Me.lblAddSizeType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSizeType
        '
        Me.txtSizeType.Location = New System.Drawing.Point(30, 74)
        Me.txtSizeType.Name = "txtSizeType"
        Me.txtSizeType.Size = New System.Drawing.Size(184, 23)
        Me.txtSizeType.TabIndex = 4
        '
        'btnDone
        '
        Me.btnDone.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular)
        Me.btnDone.Location = New System.Drawing.Point(79, 121)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(72, 20)
        Me.btnDone.TabIndex = 2
        Me.btnDone.Text = "Done"
        '
        'frmAddSizeTypeInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 172)
        Me.Controls.Add(Me.lblAddSizeType)
        Me.Controls.Add(Me.txtSizeType)
        Me.Controls.Add(Me.btnDone)
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmAddSizeTypeInput"
        Me.Text = "Add Size or Type"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAddSizeType As System.Windows.Forms.Label
    Friend WithEvents txtSizeType As System.Windows.Forms.TextBox
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents InputPanel As Microsoft.WindowsCE.Forms.InputPanel
End Class
