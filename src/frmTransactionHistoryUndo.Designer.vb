<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransactionHistoryUndo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransactionHistoryUndo))
        Me.btnRemoveTransactions = New System.Windows.Forms.Button
        Me.dgTransactions = New System.Windows.Forms.DataGrid
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblFilter = New System.Windows.Forms.Label
        Me.cboFilter = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'btnRemoveTransactions
        '
        Me.btnRemoveTransactions.Enabled = False
        Me.btnRemoveTransactions.Location = New System.Drawing.Point(31, 199)
        Me.btnRemoveTransactions.Name = "btnRemoveTransactions"
        Me.btnRemoveTransactions.Size = New System.Drawing.Size(187, 29)
        Me.btnRemoveTransactions.TabIndex = 1
        Me.btnRemoveTransactions.Text = "Remove / Undo Transaction"
        '
        'dgTransactions
        '
        Me.dgTransactions.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgTransactions.Location = New System.Drawing.Point(3, 29)
        Me.dgTransactions.Name = "dgTransactions"
        Me.dgTransactions.RowHeadersVisible = False
        Me.dgTransactions.Size = New System.Drawing.Size(234, 164)
        Me.dgTransactions.TabIndex = 2
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnClose.Location = New System.Drawing.Point(74, 234)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(101, 31)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        '
        'lblFilter
        '
        Me.lblFilter.Location = New System.Drawing.Point(3, 6)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(46, 20)
        Me.lblFilter.Text = "Filter:"
        '
        'cboFilter
        '
        Me.cboFilter.Items.Add("ALL")
        Me.cboFilter.Items.Add("A")
        Me.cboFilter.Items.Add("B")
        Me.cboFilter.Items.Add("C")
        Me.cboFilter.Items.Add("D")
        Me.cboFilter.Items.Add("E")
        Me.cboFilter.Items.Add("F")
        Me.cboFilter.Items.Add("G")
        Me.cboFilter.Items.Add("H")
        Me.cboFilter.Items.Add("I")
        Me.cboFilter.Items.Add("J")
        Me.cboFilter.Items.Add("K")
        Me.cboFilter.Items.Add("L")
        Me.cboFilter.Items.Add("M")
        Me.cboFilter.Items.Add("N")
        Me.cboFilter.Items.Add("O")
        Me.cboFilter.Items.Add("P")
        Me.cboFilter.Items.Add("Q")
        Me.cboFilter.Items.Add("R")
        Me.cboFilter.Items.Add("S")
        Me.cboFilter.Items.Add("T")
        Me.cboFilter.Items.Add("U")
        Me.cboFilter.Items.Add("V")
        Me.cboFilter.Items.Add("W")
        Me.cboFilter.Items.Add("X")
        Me.cboFilter.Items.Add("Y")
        Me.cboFilter.Items.Add("Z")
        Me.cboFilter.Items.Add("1")
        Me.cboFilter.Items.Add("2")
        Me.cboFilter.Items.Add("3")
        Me.cboFilter.Items.Add("4")
        Me.cboFilter.Items.Add("5")
        Me.cboFilter.Items.Add("6")
        Me.cboFilter.Items.Add("7")
        Me.cboFilter.Items.Add("8")
        Me.cboFilter.Items.Add("9")
        Me.cboFilter.Location = New System.Drawing.Point(46, 3)
        Me.cboFilter.Name = "cboFilter"
        Me.cboFilter.Size = New System.Drawing.Size(49, 23)
        Me.cboFilter.TabIndex = 5
        '
        'frmTransactionHistoryUndo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 273)
        Me.Controls.Add(Me.cboFilter)
        Me.Controls.Add(Me.lblFilter)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.dgTransactions)
        Me.Controls.Add(Me.btnRemoveTransactions)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmTransactionHistoryUndo"
        Me.Text = "Transaction History"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnRemoveTransactions As System.Windows.Forms.Button
    Friend WithEvents dgTransactions As System.Windows.Forms.DataGrid
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents cboFilter As System.Windows.Forms.ComboBox
End Class
