Imports System.Data.SqlServerCe
Imports System.IO
Imports Intermec.DataCollection
Imports Intermec.DataCollection.RFID
Imports Newtonsoft.Json.Linq
Imports System.Threading

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.lblStreet = New System.Windows.Forms.Label()
        Me.lblCartType = New System.Windows.Forms.Label()
        Me.lblCartSize = New System.Windows.Forms.Label()
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.cboStreet = New System.Windows.Forms.ComboBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.cboCartSize = New System.Windows.Forms.ComboBox()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.File = New System.Windows.Forms.MenuItem()
        Me.FileAbout = New System.Windows.Forms.MenuItem()
        Me.FileConnectRFIDReader = New System.Windows.Forms.MenuItem()
        Me.FileImport = New System.Windows.Forms.MenuItem()
        Me.FileExporttoText = New System.Windows.Forms.MenuItem()
        Me.FileExporttoCSV = New System.Windows.Forms.MenuItem()
        Me.FileExporttoRMO4 = New System.Windows.Forms.MenuItem()
        Me.FileExporttoRMO = New System.Windows.Forms.MenuItem()
        Me.FileExportToGoogleEarth = New System.Windows.Forms.MenuItem()
        Me.FileExportScannedInventory = New System.Windows.Forms.MenuItem()
        Me.ServiceCentersMenu = New System.Windows.Forms.MenuItem()
        Me.FileImportCustomerTickets = New System.Windows.Forms.MenuItem()
        Me.FileExporttoCSV_Customer_ID = New System.Windows.Forms.MenuItem()
        Me.FileSynchronizeData = New System.Windows.Forms.MenuItem()
        Me.mnuSyncTickets = New System.Windows.Forms.MenuItem()
        Me.mnuUpCartsInv = New System.Windows.Forms.MenuItem()
        Me.FileExit = New System.Windows.Forms.MenuItem()
        Me.Options = New System.Windows.Forms.MenuItem()
        Me.menuRefresh = New System.Windows.Forms.MenuItem()
        Me.OptionsDisplayAll = New System.Windows.Forms.MenuItem()
        Me.OptionsDisplayEven = New System.Windows.Forms.MenuItem()
        Me.OptionsDisplayOdd = New System.Windows.Forms.MenuItem()
        Me.OptionsDisplayLowtoHigh = New System.Windows.Forms.MenuItem()
        Me.OptionsDisplayHightoLow = New System.Windows.Forms.MenuItem()
        Me.OptionsIncludeDeliveredAddresses = New System.Windows.Forms.MenuItem()
        Me.OptionsDisplayUploadedTickets = New System.Windows.Forms.MenuItem()
        Me.OptionsCartService = New System.Windows.Forms.MenuItem()
        Me.OptionsAuditMode = New System.Windows.Forms.MenuItem()
        Me.OptionsRFID = New System.Windows.Forms.MenuItem()
        Me.mnuProgramSettings = New System.Windows.Forms.MenuItem()
        Me.mnuRFIDGPSOptions = New System.Windows.Forms.MenuItem()
        Me.OptionsCamera = New System.Windows.Forms.MenuItem()
        Me.OptionsWriteRFIDTags = New System.Windows.Forms.MenuItem()
        Me.OptionsScanInventory = New System.Windows.Forms.MenuItem()
        Me.Database = New System.Windows.Forms.MenuItem()
        Me.DatabaseAddAddress = New System.Windows.Forms.MenuItem()
        Me.DatabaseClearRouteData = New System.Windows.Forms.MenuItem()
        Me.DatabaseClearCompletedTransactions = New System.Windows.Forms.MenuItem()
        Me.DatabaseClearScannedInventory = New System.Windows.Forms.MenuItem()
        Me.DatabaseTransactionHistoryUndo = New System.Windows.Forms.MenuItem()
        Me.DatabaseCartSizesServiceTypes = New System.Windows.Forms.MenuItem()
        Me.GPSStatus = New System.Windows.Forms.MenuItem()
        Me.cboRoute = New System.Windows.Forms.ComboBox()
        Me.lblStreetFilter = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.lblCamera = New System.Windows.Forms.Label()
        Me.tmrShowCapturedImage = New System.Windows.Forms.Timer()
        Me.tmrReadTags = New System.Windows.Forms.Timer()
        Me.PictureBox = New System.Windows.Forms.PictureBox()
        Me.tmrReadInventory = New System.Windows.Forms.Timer()
        Me.dgRouteData = New System.Windows.Forms.DataGrid()
        Me.picBoxSubmit = New System.Windows.Forms.PictureBox()
        Me.picBoxInquiry = New System.Windows.Forms.PictureBox()
        Me.picBoxUnsuccessful = New System.Windows.Forms.PictureBox()
        Me.picBoxComments = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        '
        'lblStreet
        '
        Me.lblStreet.Location = New System.Drawing.Point(76, 31)
        Me.lblStreet.Name = "lblStreet"
        Me.lblStreet.Size = New System.Drawing.Size(44, 25)
        Me.lblStreet.Text = "Street"
        '
        'lblCartType
        '
        Me.lblCartType.Location = New System.Drawing.Point(115, 57)
        Me.lblCartType.Name = "lblCartType"
        Me.lblCartType.Size = New System.Drawing.Size(37, 20)
        Me.lblCartType.Text = "Type"
        '
        'lblCartSize
        '
        Me.lblCartSize.Location = New System.Drawing.Point(3, 57)
        Me.lblCartSize.Name = "lblCartSize"
        Me.lblCartSize.Size = New System.Drawing.Size(37, 20)
        Me.lblCartSize.Text = "Size"
        '
        'StatusBar
        '
        Me.StatusBar.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular)
        Me.StatusBar.Location = New System.Drawing.Point(0, 247)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(240, 26)
        '
        'cboStreet
        '
        Me.cboStreet.DisplayMember = "Street"
        Me.cboStreet.Location = New System.Drawing.Point(118, 31)
        Me.cboStreet.Name = "cboStreet"
        Me.cboStreet.Size = New System.Drawing.Size(120, 23)
        Me.cboStreet.TabIndex = 28
        '
        'cboType
        '
        Me.cboType.Items.Add("Recycle")
        Me.cboType.Items.Add("Refuse")
        Me.cboType.Items.Add("Yard Waste")
        Me.cboType.Items.Add("Cardboard")
        Me.cboType.Items.Add("Comingled")
        Me.cboType.Location = New System.Drawing.Point(148, 57)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(89, 23)
        Me.cboType.TabIndex = 34
        '
        'cboCartSize
        '
        Me.cboCartSize.Items.Add("35 Gallon")
        Me.cboCartSize.Items.Add("64 Gallon")
        Me.cboCartSize.Items.Add("96 Gallon")
        Me.cboCartSize.Items.Add("2 Yard")
        Me.cboCartSize.Items.Add("3 Yard")
        Me.cboCartSize.Items.Add("4 Yard")
        Me.cboCartSize.Items.Add("6 Yard")
        Me.cboCartSize.Items.Add("8 Yard")
        Me.cboCartSize.Location = New System.Drawing.Point(32, 57)
        Me.cboCartSize.Name = "cboCartSize"
        Me.cboCartSize.Size = New System.Drawing.Size(77, 23)
        Me.cboCartSize.TabIndex = 35
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.File)
        Me.MainMenu1.MenuItems.Add(Me.Options)
        Me.MainMenu1.MenuItems.Add(Me.Database)
        Me.MainMenu1.MenuItems.Add(Me.GPSStatus)
        '
        'File
        '
        Me.File.MenuItems.Add(Me.FileAbout)
        Me.File.MenuItems.Add(Me.FileConnectRFIDReader)
        Me.File.MenuItems.Add(Me.FileImport)
        Me.File.MenuItems.Add(Me.FileExporttoText)
        Me.File.MenuItems.Add(Me.FileExporttoCSV)
        Me.File.MenuItems.Add(Me.FileExporttoRMO4)
        Me.File.MenuItems.Add(Me.FileExporttoRMO)
        Me.File.MenuItems.Add(Me.FileExportToGoogleEarth)
        Me.File.MenuItems.Add(Me.FileExportScannedInventory)
        Me.File.MenuItems.Add(Me.ServiceCentersMenu)
        Me.File.MenuItems.Add(Me.FileSynchronizeData)
        Me.File.MenuItems.Add(Me.FileExit)
        Me.File.Text = "File"
        '
        'FileAbout
        '
        Me.FileAbout.Text = "About"
        '
        'FileConnectRFIDReader
        '
        Me.FileConnectRFIDReader.Text = "Connect to RFID Reader"
        '
        'FileImport
        '
        Me.FileImport.Text = "Import Data"
        '
        'FileExporttoText
        '
        Me.FileExporttoText.Text = "Export Data to Text Format"
        '
        'FileExporttoCSV
        '
        Me.FileExporttoCSV.Text = "Export Data to Excel Format"
        '
        'FileExporttoRMO4
        '
        Me.FileExporttoRMO4.Text = "Export Data to MRO 4"
        '
        'FileExporttoRMO
        '
        Me.FileExporttoRMO.Text = "Export Data to MRO 6.X"
        '
        'FileExportToGoogleEarth
        '
        Me.FileExportToGoogleEarth.Text = "Export to Google Earth"
        '
        'FileExportScannedInventory
        '
        Me.FileExportScannedInventory.Text = "Export Scanned Inventory"
        '
        'ServiceCentersMenu
        '
        Me.ServiceCentersMenu.Enabled = False
        Me.ServiceCentersMenu.MenuItems.Add(Me.FileImportCustomerTickets)
        Me.ServiceCentersMenu.MenuItems.Add(Me.FileExporttoCSV_Customer_ID)
        Me.ServiceCentersMenu.Text = "Service Centers"
        '
        'FileImportCustomerTickets
        '
        Me.FileImportCustomerTickets.Text = "Import Customer Ticket Data"
        '
        'FileExporttoCSV_Customer_ID
        '
        Me.FileExporttoCSV_Customer_ID.Text = "Export to Text w/ Cust. ID Format"
        '
        'FileSynchronizeData
        '
        Me.FileSynchronizeData.MenuItems.Add(Me.mnuSyncTickets)
        Me.FileSynchronizeData.MenuItems.Add(Me.mnuUpCartsInv)
        Me.FileSynchronizeData.Text = "Synchronize Data"
        '
        'mnuSyncTickets
        '
        Me.mnuSyncTickets.Text = "Up/Download Ticket Data"
        '
        'mnuUpCartsInv
        '
        Me.mnuUpCartsInv.Text = "Upload Scanned Carts Inventory"
        '
        'FileExit
        '
        Me.FileExit.Text = "Exit"
        '
        'Options
        '
        Me.Options.MenuItems.Add(Me.menuRefresh)
        Me.Options.MenuItems.Add(Me.OptionsDisplayAll)
        Me.Options.MenuItems.Add(Me.OptionsDisplayEven)
        Me.Options.MenuItems.Add(Me.OptionsDisplayOdd)
        Me.Options.MenuItems.Add(Me.OptionsDisplayLowtoHigh)
        Me.Options.MenuItems.Add(Me.OptionsDisplayHightoLow)
        Me.Options.MenuItems.Add(Me.OptionsIncludeDeliveredAddresses)
        Me.Options.MenuItems.Add(Me.OptionsDisplayUploadedTickets)
        Me.Options.MenuItems.Add(Me.OptionsCartService)
        Me.Options.MenuItems.Add(Me.OptionsAuditMode)
        Me.Options.MenuItems.Add(Me.OptionsRFID)
        Me.Options.MenuItems.Add(Me.OptionsCamera)
        Me.Options.MenuItems.Add(Me.OptionsWriteRFIDTags)
        Me.Options.MenuItems.Add(Me.OptionsScanInventory)
        Me.Options.Text = "Options"
        '
        'menuRefresh
        '
        Me.menuRefresh.Text = "Refresh Screen Data"
        '
        'OptionsDisplayAll
        '
        Me.OptionsDisplayAll.Checked = True
        Me.OptionsDisplayAll.Text = "Display All Addresses"
        '
        'OptionsDisplayEven
        '
        Me.OptionsDisplayEven.Text = "Display Even Addresses"
        '
        'OptionsDisplayOdd
        '
        Me.OptionsDisplayOdd.Text = "Display Odd Addresses"
        '
        'OptionsDisplayLowtoHigh
        '
        Me.OptionsDisplayLowtoHigh.Checked = True
        Me.OptionsDisplayLowtoHigh.Text = "Display Low to High"
        '
        'OptionsDisplayHightoLow
        '
        Me.OptionsDisplayHightoLow.Text = "Display High to Low"
        '
        'OptionsIncludeDeliveredAddresses
        '
        Me.OptionsIncludeDeliveredAddresses.Text = "Include Completed Tickets"
        '
        'OptionsDisplayUploadedTickets
        '
        Me.OptionsDisplayUploadedTickets.Text = "Display Uploaded Tickets"
        '
        'OptionsCartService
        '
        Me.OptionsCartService.Text = "Cart Service"
        '
        'OptionsAuditMode
        '
        Me.OptionsAuditMode.Text = "Audit Mode"
        '
        'OptionsRFID
        '
        Me.OptionsRFID.MenuItems.Add(Me.mnuProgramSettings)
        Me.OptionsRFID.MenuItems.Add(Me.mnuRFIDGPSOptions)
        Me.OptionsRFID.Text = "Settings"
        '
        'mnuProgramSettings
        '
        Me.mnuProgramSettings.Text = "Program Settings"
        '
        'mnuRFIDGPSOptions
        '
        Me.mnuRFIDGPSOptions.Text = "RFID and GPS Options"
        '
        'OptionsCamera
        '
        Me.OptionsCamera.Text = "Enable Camera"
        '
        'OptionsWriteRFIDTags
        '
        Me.OptionsWriteRFIDTags.Text = "Write RFID Tags"
        '
        'OptionsScanInventory
        '
        Me.OptionsScanInventory.Text = "Scan Inventory Status"
        '
        'Database
        '
        Me.Database.MenuItems.Add(Me.DatabaseAddAddress)
        Me.Database.MenuItems.Add(Me.DatabaseClearRouteData)
        Me.Database.MenuItems.Add(Me.DatabaseClearCompletedTransactions)
        Me.Database.MenuItems.Add(Me.DatabaseClearScannedInventory)
        Me.Database.MenuItems.Add(Me.DatabaseTransactionHistoryUndo)
        Me.Database.MenuItems.Add(Me.DatabaseCartSizesServiceTypes)
        Me.Database.Text = "Database"
        '
        'DatabaseAddAddress
        '
        Me.DatabaseAddAddress.Text = "Add Service"
        '
        'DatabaseClearRouteData
        '
        Me.DatabaseClearRouteData.Text = "Clear Route Data"
        '
        'DatabaseClearCompletedTransactions
        '
        Me.DatabaseClearCompletedTransactions.Text = "Clear Completed Transactions"
        '
        'DatabaseClearScannedInventory
        '
        Me.DatabaseClearScannedInventory.Text = "Clear Scanned Inventory"
        '
        'DatabaseTransactionHistoryUndo
        '
        Me.DatabaseTransactionHistoryUndo.Text = "Transaction History and Undo"
        '
        'DatabaseCartSizesServiceTypes
        '
        Me.DatabaseCartSizesServiceTypes.Text = "Configure Size, Type, and Reason Codes"
        '
        'GPSStatus
        '
        Me.GPSStatus.Enabled = False
        Me.GPSStatus.Text = "GPS Off"
        '
        'cboRoute
        '
        Me.cboRoute.Items.Add("ALL")
        Me.cboRoute.Items.Add("A")
        Me.cboRoute.Items.Add("B")
        Me.cboRoute.Items.Add("C")
        Me.cboRoute.Items.Add("D")
        Me.cboRoute.Items.Add("E")
        Me.cboRoute.Items.Add("F")
        Me.cboRoute.Items.Add("G")
        Me.cboRoute.Items.Add("H")
        Me.cboRoute.Items.Add("I")
        Me.cboRoute.Items.Add("J")
        Me.cboRoute.Items.Add("K")
        Me.cboRoute.Items.Add("L")
        Me.cboRoute.Items.Add("M")
        Me.cboRoute.Items.Add("N")
        Me.cboRoute.Items.Add("O")
        Me.cboRoute.Items.Add("P")
        Me.cboRoute.Items.Add("Q")
        Me.cboRoute.Items.Add("R")
        Me.cboRoute.Items.Add("S")
        Me.cboRoute.Items.Add("T")
        Me.cboRoute.Items.Add("U")
        Me.cboRoute.Items.Add("V")
        Me.cboRoute.Items.Add("W")
        Me.cboRoute.Items.Add("X")
        Me.cboRoute.Items.Add("Y")
        Me.cboRoute.Items.Add("Z")
        Me.cboRoute.Items.Add("1")
        Me.cboRoute.Items.Add("2")
        Me.cboRoute.Items.Add("3")
        Me.cboRoute.Items.Add("4")
        Me.cboRoute.Items.Add("5")
        Me.cboRoute.Items.Add("6")
        Me.cboRoute.Items.Add("7")
        Me.cboRoute.Items.Add("8")
        Me.cboRoute.Items.Add("9")
        Me.cboRoute.Location = New System.Drawing.Point(32, 31)
        Me.cboRoute.Name = "cboRoute"
        Me.cboRoute.Size = New System.Drawing.Size(43, 23)
        Me.cboRoute.TabIndex = 41
        '
        'lblStreetFilter
        '
        Me.lblStreetFilter.Location = New System.Drawing.Point(0, 31)
        Me.lblStreetFilter.Name = "lblStreetFilter"
        Me.lblStreetFilter.Size = New System.Drawing.Size(40, 23)
        Me.lblStreetFilter.Text = "Filter"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(1, 221)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(237, 25)
        Me.ProgressBar.Visible = False
        '
        'lblCamera
        '
        Me.lblCamera.BackColor = System.Drawing.Color.Transparent
        Me.lblCamera.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblCamera.Location = New System.Drawing.Point(128, 123)
        Me.lblCamera.Name = "lblCamera"
        Me.lblCamera.Size = New System.Drawing.Size(40, 20)
        Me.lblCamera.Text = "Click"
        Me.lblCamera.Visible = False
        '
        'tmrShowCapturedImage
        '
        Me.tmrShowCapturedImage.Interval = 4000
        '
        'tmrReadTags
        '
        Me.tmrReadTags.Interval = 1000
        '
        'PictureBox
        '
        Me.PictureBox.Location = New System.Drawing.Point(1, 31)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(232, 142)
        Me.PictureBox.Tag = "Click"
        Me.PictureBox.Visible = False
        '
        'tmrReadInventory
        '
        Me.tmrReadInventory.Interval = 3000
        '
        'dgRouteData
        '
        Me.dgRouteData.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgRouteData.Location = New System.Drawing.Point(0, 80)
        Me.dgRouteData.Name = "dgRouteData"
        Me.dgRouteData.RowHeadersVisible = False
        Me.dgRouteData.ReadOnly = True
        Me.dgRouteData.SelectionBackColor = System.Drawing.SystemColors.Desktop
        Me.dgRouteData.SelectionForeColor = System.Drawing.SystemColors.Window
        Me.dgRouteData.Size = New System.Drawing.Size(237, 117)
        Me.dgRouteData.TabIndex = 138
        '
        'picBoxSubmit
        '
        Me.picBoxSubmit.Image = CType(resources.GetObject("picBoxSubmit.Image"), System.Drawing.Image)
        Me.picBoxSubmit.Location = New System.Drawing.Point(1, 198)
        Me.picBoxSubmit.Name = "picBoxSubmit"
        Me.picBoxSubmit.Size = New System.Drawing.Size(74, 43)
        Me.picBoxSubmit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBoxSubmit.Visible = False
        '
        'picBoxInquiry
        '
        Me.picBoxInquiry.Image = CType(resources.GetObject("picBoxInquiry.Image"), System.Drawing.Image)
        Me.picBoxInquiry.Location = New System.Drawing.Point(78, 198)
        Me.picBoxInquiry.Name = "picBoxInquiry"
        Me.picBoxInquiry.Size = New System.Drawing.Size(50, 43)
        Me.picBoxInquiry.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'picBoxUnsuccessful
        '
        Me.picBoxUnsuccessful.Image = CType(resources.GetObject("picBoxUnsuccessful.Image"), System.Drawing.Image)
        Me.picBoxUnsuccessful.Location = New System.Drawing.Point(131, 198)
        Me.picBoxUnsuccessful.Name = "picBoxUnsuccessful"
        Me.picBoxUnsuccessful.Size = New System.Drawing.Size(50, 43)
        Me.picBoxUnsuccessful.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'picBoxComments
        '
        Me.picBoxComments.Image = CType(resources.GetObject("picBoxComments.Image"), System.Drawing.Image)
        Me.picBoxComments.Location = New System.Drawing.Point(184, 198)
        Me.picBoxComments.Name = "picBoxComments"
        Me.picBoxComments.Size = New System.Drawing.Size(50, 43)
        Me.picBoxComments.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(240, 273)
        Me.Controls.Add(Me.picBoxComments)
        Me.Controls.Add(Me.picBoxUnsuccessful)
        Me.Controls.Add(Me.picBoxInquiry)
        Me.Controls.Add(Me.picBoxSubmit)
        Me.Controls.Add(Me.dgRouteData)
        Me.Controls.Add(Me.PictureBox)
        Me.Controls.Add(Me.lblCamera)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.cboRoute)
        Me.Controls.Add(Me.lblStreetFilter)
        Me.Controls.Add(Me.cboCartSize)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.cboStreet)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.lblCartSize)
        Me.Controls.Add(Me.lblCartType)
        Me.Controls.Add(Me.lblStreet)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Text = "Cart Logic"
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' InitializeComponent assigns these fields. WithEvents lets Handles clauses attach, and
    ''' reassigning a field moves its handlers to the new control.
    ''' </summary>
    Friend WithEvents lblStreet As System.Windows.Forms.Label
    Friend WithEvents lblCartType As System.Windows.Forms.Label
    Friend WithEvents lblCartSize As System.Windows.Forms.Label
    ''' <summary>
    ''' Placed at y 247 with height 26, so its bottom edge meets the 273-pixel client height.
    ''' </summary>
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    ''' <summary>
    ''' DisplayMember Street makes the list show that field of each item once a data source is
    ''' bound, instead of each item's ToString text.
    ''' </summary>
    Friend WithEvents cboStreet As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Starts with five fixed type names added in InitializeComponent.
    ''' </summary>
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents cboCartSize As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Within this class, an unqualified File means this menu item, not System.IO.File, so file
    ''' calls need IO.File.
    ''' </summary>
    Friend WithEvents File As System.Windows.Forms.MenuItem
    Friend WithEvents FileExit As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Of its submenu items, Display All Addresses and Display Low to High start checked.
    ''' </summary>
    Friend WithEvents Options As System.Windows.Forms.MenuItem
#End Region
End Class
