<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents OptionsDisplayAll As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsDisplayEven As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsDisplayOdd As System.Windows.Forms.MenuItem
    Friend WithEvents FileConnectRFIDReader As System.Windows.Forms.MenuItem
    Friend WithEvents Database As System.Windows.Forms.MenuItem
    Friend WithEvents DatabaseAddAddress As System.Windows.Forms.MenuItem
    Friend WithEvents lblStreetFilter As System.Windows.Forms.Label
    Public WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Public WithEvents cboRoute As System.Windows.Forms.ComboBox
    Friend WithEvents OptionsRFID As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsIncludeDeliveredAddresses As System.Windows.Forms.MenuItem
    Friend WithEvents FileExporttoCSV As System.Windows.Forms.MenuItem
    Friend WithEvents FileExporttoText As System.Windows.Forms.MenuItem
    Friend WithEvents FileImport As System.Windows.Forms.MenuItem
    Friend WithEvents DatabaseClearCompletedTransactions As System.Windows.Forms.MenuItem
    Friend WithEvents DatabaseClearRouteData As System.Windows.Forms.MenuItem
    Friend WithEvents FileExporttoRMO As System.Windows.Forms.MenuItem
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents OptionsCartService As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsDisplayLowtoHigh As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsDisplayHightoLow As System.Windows.Forms.MenuItem
    Friend WithEvents GPSStatus As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsAuditMode As System.Windows.Forms.MenuItem
    Friend WithEvents DatabaseTransactionHistoryUndo As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsCamera As System.Windows.Forms.MenuItem
    Friend WithEvents lblCamera As System.Windows.Forms.Label
    Friend WithEvents tmrShowCapturedImage As System.Windows.Forms.Timer
    Friend WithEvents tmrReadTags As System.Windows.Forms.Timer
    Friend WithEvents FileExportToGoogleEarth As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsWriteRFIDTags As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents FileExporttoRMO4 As System.Windows.Forms.MenuItem
    Friend WithEvents FileAbout As System.Windows.Forms.MenuItem
    Friend WithEvents DatabaseCartSizesServiceTypes As System.Windows.Forms.MenuItem
    Friend WithEvents OptionsScanInventory As System.Windows.Forms.MenuItem
    Friend WithEvents DatabaseClearScannedInventory As System.Windows.Forms.MenuItem
    Friend WithEvents FileExportScannedInventory As System.Windows.Forms.MenuItem
    Public WithEvents tmrReadInventory As System.Windows.Forms.Timer
    Friend WithEvents dgRouteData As System.Windows.Forms.DataGrid
    Friend WithEvents picBoxSubmit As System.Windows.Forms.PictureBox
    Friend WithEvents picBoxInquiry As System.Windows.Forms.PictureBox
    Friend WithEvents picBoxUnsuccessful As System.Windows.Forms.PictureBox
    Friend WithEvents picBoxComments As System.Windows.Forms.PictureBox
    Friend WithEvents FileSynchronizeData As System.Windows.Forms.MenuItem
End Class
