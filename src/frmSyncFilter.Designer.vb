<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSyncFilter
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
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabTicketsDats = New System.Windows.Forms.TabPage
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkBoxDateFilter = New System.Windows.Forms.CheckBox
        Me.chkBoxUnsuccessful = New System.Windows.Forms.CheckBox
        Me.chkBoxOpen = New System.Windows.Forms.CheckBox
        Me.chkBoxCompleted = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.tabRoutes = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboRoute = New System.Windows.Forms.ComboBox
        Me.cboRouteDay = New System.Windows.Forms.ComboBox
        Me.cboRouteType = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tabCarts = New System.Windows.Forms.TabPage
        Me.cboCartType = New System.Windows.Forms.ComboBox
        Me.cboCartSize = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnMainDownload = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnPnlDownload = New System.Windows.Forms.Button
        Me.btnFilerShow = New System.Windows.Forms.Button
        Me.btnRestoreDefaults = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.tabTicketsDats.SuspendLayout()
        Me.tabRoutes.SuspendLayout()
        Me.tabCarts.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabTicketsDats)
        Me.TabControl1.Controls.Add(Me.tabRoutes)
        Me.TabControl1.Controls.Add(Me.tabCarts)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(234, 197)
        Me.TabControl1.TabIndex = 0
        '
        'tabTicketsDats
        '
        Me.tabTicketsDats.Controls.Add(Me.DateTimePicker2)
        Me.tabTicketsDats.Controls.Add(Me.DateTimePicker1)
        Me.tabTicketsDats.Controls.Add(Me.Label8)
        Me.tabTicketsDats.Controls.Add(Me.Label7)
        Me.tabTicketsDats.Controls.Add(Me.chkBoxDateFilter)
        Me.tabTicketsDats.Controls.Add(Me.chkBoxUnsuccessful)
        Me.tabTicketsDats.Controls.Add(Me.chkBoxOpen)
        Me.tabTicketsDats.Controls.Add(Me.chkBoxCompleted)
        Me.tabTicketsDats.Controls.Add(Me.Label5)
        Me.tabTicketsDats.Controls.Add(Me.Label6)
        Me.tabTicketsDats.Location = New System.Drawing.Point(4, 25)
        Me.tabTicketsDats.Name = "tabTicketsDats"
        Me.tabTicketsDats.Size = New System.Drawing.Size(226, 168)
        Me.tabTicketsDats.Text = "Tickets/Date"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(129, 133)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(85, 24)
        Me.DateTimePicker2.TabIndex = 9
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(4, 133)
        Me.DateTimePicker1.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(85, 24)
        Me.DateTimePicker1.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(129, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 20)
        Me.Label8.Text = "To:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(3, 110)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.Text = "From:"
        '
        'chkBoxDateFilter
        '
        Me.chkBoxDateFilter.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.chkBoxDateFilter.Location = New System.Drawing.Point(3, 87)
        Me.chkBoxDateFilter.Name = "chkBoxDateFilter"
        Me.chkBoxDateFilter.Size = New System.Drawing.Size(164, 20)
        Me.chkBoxDateFilter.TabIndex = 4
        Me.chkBoxDateFilter.Text = "Filter by Date:"
        '
        'chkBoxUnsuccessful
        '
        Me.chkBoxUnsuccessful.Checked = True
        Me.chkBoxUnsuccessful.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBoxUnsuccessful.Location = New System.Drawing.Point(4, 54)
        Me.chkBoxUnsuccessful.Name = "chkBoxUnsuccessful"
        Me.chkBoxUnsuccessful.Size = New System.Drawing.Size(130, 20)
        Me.chkBoxUnsuccessful.TabIndex = 3
        Me.chkBoxUnsuccessful.Text = "UNSUCCESSFUL"
        '
        'chkBoxOpen
        '
        Me.chkBoxOpen.Checked = True
        Me.chkBoxOpen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBoxOpen.Location = New System.Drawing.Point(108, 28)
        Me.chkBoxOpen.Name = "chkBoxOpen"
        Me.chkBoxOpen.Size = New System.Drawing.Size(100, 20)
        Me.chkBoxOpen.TabIndex = 2
        Me.chkBoxOpen.Text = "OPEN"
        '
        'chkBoxCompleted
        '
        Me.chkBoxCompleted.Checked = True
        Me.chkBoxCompleted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBoxCompleted.Location = New System.Drawing.Point(4, 28)
        Me.chkBoxCompleted.Name = "chkBoxCompleted"
        Me.chkBoxCompleted.Size = New System.Drawing.Size(118, 20)
        Me.chkBoxCompleted.TabIndex = 1
        Me.chkBoxCompleted.Text = "COMPLETED"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(4, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 20)
        Me.Label5.Text = "Filter by Ticket Status:"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(8, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(222, 20)
        Me.Label6.Text = "_______________________________"
        '
        'tabRoutes
        '
        Me.tabRoutes.Controls.Add(Me.Label4)
        Me.tabRoutes.Controls.Add(Me.Label3)
        Me.tabRoutes.Controls.Add(Me.Label2)
        Me.tabRoutes.Controls.Add(Me.cboRoute)
        Me.tabRoutes.Controls.Add(Me.cboRouteDay)
        Me.tabRoutes.Controls.Add(Me.cboRouteType)
        Me.tabRoutes.Controls.Add(Me.Label1)
        Me.tabRoutes.Location = New System.Drawing.Point(4, 25)
        Me.tabRoutes.Name = "tabRoutes"
        Me.tabRoutes.Size = New System.Drawing.Size(226, 168)
        Me.tabRoutes.Text = "Routes"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 20)
        Me.Label4.Text = "Route:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 20)
        Me.Label3.Text = "Day:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 20)
        Me.Label2.Text = "Type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboRoute
        '
        Me.cboRoute.Items.Add("ALL")
        Me.cboRoute.Location = New System.Drawing.Point(63, 50)
        Me.cboRoute.Name = "cboRoute"
        Me.cboRoute.Size = New System.Drawing.Size(159, 23)
        Me.cboRoute.TabIndex = 3
        '
        'cboRouteDay
        '
        Me.cboRouteDay.Items.Add("ALL")
        Me.cboRouteDay.Location = New System.Drawing.Point(64, 83)
        Me.cboRouteDay.Name = "cboRouteDay"
        Me.cboRouteDay.Size = New System.Drawing.Size(159, 23)
        Me.cboRouteDay.TabIndex = 2
        '
        'cboRouteType
        '
        Me.cboRouteType.Items.Add("ALL")
        Me.cboRouteType.Location = New System.Drawing.Point(64, 117)
        Me.cboRouteType.Name = "cboRouteType"
        Me.cboRouteType.Size = New System.Drawing.Size(159, 23)
        Me.cboRouteType.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 20)
        Me.Label1.Text = "Filter Tickets by Route:"
        '
        'tabCarts
        '
        Me.tabCarts.Controls.Add(Me.cboCartType)
        Me.tabCarts.Controls.Add(Me.cboCartSize)
        Me.tabCarts.Controls.Add(Me.Label11)
        Me.tabCarts.Controls.Add(Me.Label10)
        Me.tabCarts.Controls.Add(Me.Label9)
        Me.tabCarts.Location = New System.Drawing.Point(4, 25)
        Me.tabCarts.Name = "tabCarts"
        Me.tabCarts.Size = New System.Drawing.Size(226, 168)
        Me.tabCarts.Text = "Carts"
        '
        'cboCartType
        '
        Me.cboCartType.Items.Add("ALL")
        Me.cboCartType.Location = New System.Drawing.Point(104, 91)
        Me.cboCartType.Name = "cboCartType"
        Me.cboCartType.Size = New System.Drawing.Size(100, 23)
        Me.cboCartType.TabIndex = 2
        '
        'cboCartSize
        '
        Me.cboCartSize.Items.Add("ALL")
        Me.cboCartSize.Location = New System.Drawing.Point(104, 45)
        Me.cboCartSize.Name = "cboCartSize"
        Me.cboCartSize.Size = New System.Drawing.Size(100, 23)
        Me.cboCartSize.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Label11.Location = New System.Drawing.Point(3, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 20)
        Me.Label11.Text = "Cart Type:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Label10.Location = New System.Drawing.Point(3, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 20)
        Me.Label10.Text = "Cart Size:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.Label9.Location = New System.Drawing.Point(3, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(201, 20)
        Me.Label9.Text = "Filter by Cart Size/Type:"
        '
        'btnMainDownload
        '
        Me.btnMainDownload.Location = New System.Drawing.Point(114, 206)
        Me.btnMainDownload.Name = "btnMainDownload"
        Me.btnMainDownload.Size = New System.Drawing.Size(119, 33)
        Me.btnMainDownload.TabIndex = 1
        Me.btnMainDownload.Text = "Download Tickets"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPnlDownload)
        Me.Panel1.Controls.Add(Me.btnFilerShow)
        Me.Panel1.Location = New System.Drawing.Point(0, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(237, 267)
        '
        'btnPnlDownload
        '
        Me.btnPnlDownload.Location = New System.Drawing.Point(31, 138)
        Me.btnPnlDownload.Name = "btnPnlDownload"
        Me.btnPnlDownload.Size = New System.Drawing.Size(174, 33)
        Me.btnPnlDownload.TabIndex = 1
        Me.btnPnlDownload.Text = "Download All Tickets"
        '
        'btnFilerShow
        '
        Me.btnFilerShow.Location = New System.Drawing.Point(31, 69)
        Me.btnFilerShow.Name = "btnFilerShow"
        Me.btnFilerShow.Size = New System.Drawing.Size(174, 33)
        Me.btnFilerShow.TabIndex = 0
        Me.btnFilerShow.Text = "Advanced Filter Options"
        '
        'btnRestoreDefaults
        '
        Me.btnRestoreDefaults.Location = New System.Drawing.Point(10, 206)
        Me.btnRestoreDefaults.Name = "btnRestoreDefaults"
        Me.btnRestoreDefaults.Size = New System.Drawing.Size(86, 33)
        Me.btnRestoreDefaults.TabIndex = 11
        Me.btnRestoreDefaults.Text = "Reset"
        '
        'frmSyncFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 273)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnRestoreDefaults)
        Me.Controls.Add(Me.btnMainDownload)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSyncFilter"
        Me.Text = "Download Filter"
        Me.TabControl1.ResumeLayout(False)
        Me.tabTicketsDats.ResumeLayout(False)
        Me.tabRoutes.ResumeLayout(False)
        Me.tabCarts.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabTicketsDats As System.Windows.Forms.TabPage
    Friend WithEvents tabRoutes As System.Windows.Forms.TabPage
    Friend WithEvents cboRouteType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabCarts As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboRoute As System.Windows.Forms.ComboBox
    Friend WithEvents cboRouteDay As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnMainDownload As System.Windows.Forms.Button
    Friend WithEvents chkBoxOpen As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxCompleted As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkBoxDateFilter As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxUnsuccessful As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboCartType As System.Windows.Forms.ComboBox
    Friend WithEvents cboCartSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnPnlDownload As System.Windows.Forms.Button
    Friend WithEvents btnFilerShow As System.Windows.Forms.Button
    Friend WithEvents btnRestoreDefaults As System.Windows.Forms.Button
End Class
