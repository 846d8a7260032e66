' Registers batches of RFID tags as inventory. On load, the form shows the stored inventory count
' and fills its choice lists from settings held on frmMain. Save writes each tag listed in
' lstRFIDTags with the chosen cart attributes and a timestamp, then empties the list. The
' read-duration combo edits frmMain's shared read timer directly, working in seconds. On Intermec
' or Motorola devices, the constructor shifts the layout up 10 pixels.
Imports System.Windows.Forms
Public Class frmScanInventory
    Private clsDatabase As New Database
    ''' <summary>
    ''' Set on load from the database's inventory count and shown in txtRFIDTagsScanned. Save does
    ''' not refresh it.
    ''' </summary>
    Public iScannedInventoryCount As Long
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Drops the pending tags without writing anything to the database.
    ''' </summary>
    Private Sub btnClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.lstRFIDTags.Items.Clear()
    End Sub

    Private Sub frmScanInventory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strCartSize As String
        Dim strCartType As String
        Dim strLocation As String
        Dim strStatus As String

        ' The Long count goes into the Text property by implicit conversion.
        iScannedInventoryCount = clsDatabase.QueryRFIDCountInventory()
        txtRFIDTagsScanned.Text = iScannedInventoryCount
        ' The timer interval is in milliseconds, so dividing by 1000 shows seconds; for example,
        ' 5000 becomes "5".
        cboReadDuration.Text = frmMain.tmrReadInventory.Interval / 1000
        ' TrimEnd removes trailing commas, so "Yard,Dock," yields two items rather than a third
        ' empty one. An empty setting still yields a single empty entry.
        Dim arrLocations As String() = frmMain.strInventoryLocations.TrimEnd(",").Split(",")
        Dim arrStatuses As String() = frmMain.strInventoryStatus.TrimEnd(",").Split(",")
        ' All lists are cleared before filling so only the current settings appear.
        Me.cboStatus.Items.Clear()
        Me.cboLocation.Items.Clear()
        Me.cboCartType.Items.Clear()
        Me.cboCartSize.Items.Clear()
        Me.lstRFIDTags.Items.Clear()

        For Each strCartSize In frmMain.lstCartSizes
            cboCartSize.Items.Add(strCartSize)
        Next

        For Each strCartType In frmMain.lstCartTypes
            cboCartType.Items.Add(strCartType)
        Next

        For Each strLocation In arrLocations
            cboLocation.Items.Add(strLocation)
        Next
        For Each strStatus In arrStatuses
            cboStatus.Items.Add(strStatus)
        Next
    End Sub

    Private Sub cboReadDuration_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReadDuration.SelectedIndexChanged
        ' Converts the seconds back to milliseconds; for example, "3" becomes 3000.
        ' Convert.ToInt32 throws if the text is not a whole number.
        frmMain.tmrReadInventory.Interval = Convert.ToInt32(Me.cboReadDuration.Text) * 1000
    End Sub

    ''' <summary>
    ''' Point is a value type, so each Location is copied, adjusted and assigned back; changing
    ''' Location.Y in place would not move the control.
    ''' </summary>
    Private Sub MoveControlsUp()
        Dim offset As Integer
        Dim p As New Point
        offset = 10
        p = Me.lblReadDuration.Location
        p.Y = p.Y - offset
        Me.lblReadDuration.Location = p

        p = Me.lblRFIDTagsRead.Location
        p.Y = p.Y - offset
        Me.lblRFIDTagsRead.Location = p

        p = Me.lblTriggerRFIDTagsRead.Location
        p.Y = p.Y - offset
        Me.lblTriggerRFIDTagsRead.Location = p

        p = Me.cboReadDuration.Location
        p.Y = p.Y - offset
        Me.cboReadDuration.Location = p

        p = Me.lstRFIDTags.Location
        p.Y = p.Y - offset
        Me.lstRFIDTags.Location = p

        p = Me.txtRFIDTagsScanned.Location
        p.Y = p.Y - offset
        Me.txtRFIDTagsScanned.Location = p

        p = Me.txtTriggerRFIDTagsRead.Location
        p.Y = p.Y - offset
        Me.txtTriggerRFIDTagsRead.Location = p

        p = Me.btnClose.Location
        p.Y = p.Y - offset
        Me.btnClose.Location = p

        p = Me.lblStatus.Location
        p.Y = p.Y - offset
        Me.lblStatus.Location = p

        p = Me.PicBoxSettings.Location
        p.Y = p.Y - offset
        Me.PicBoxSettings.Location = p

        p = Me.PnlSettings.Location
        p.Y = p.Y - offset
        Me.PnlSettings.Location = p

        p = Me.Label1.Location
        p.Y = p.Y - offset
        Me.Label1.Location = p

        p = Me.Label2.Location
        p.Y = p.Y - offset
        Me.Label2.Location = p

        p = Me.Label3.Location
        p.Y = p.Y - offset
        Me.Label3.Location = p

        p = Me.Label4.Location
        p.Y = p.Y - offset
        Me.Label4.Location = p

        p = Me.cboCartSize.Location
        p.Y = p.Y - offset
        Me.cboCartSize.Location = p

        p = Me.cboCartType.Location
        p.Y = p.Y - offset
        Me.cboCartType.Location = p

        p = Me.cboLocation.Location
        p.Y = p.Y - offset
        Me.cboLocation.Location = p

        p = Me.cboStatus.Location
        p.Y = p.Y - offset
        Me.cboStatus.Location = p

        p = Me.btnSave.Location
        p.Y = p.Y - offset
        Me.btnSave.Location = p
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' This runs after InitializeComponent because the controls must exist before they can be
        ' moved.
        If frmMain.bIntermecDevice = True Or frmMain.bMotorolaDevice = True Then
            MoveControlsUp()
        End If


    End Sub


    Private Sub PicBoxSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBoxSettings.Click
        ' Each click toggles the settings panel between shown and hidden.
        If Me.PnlSettings.Visible = True Then
            Me.PnlSettings.Visible = False
        Else
            Me.PnlSettings.Visible = True
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim RFID As String
        ' Size, type and status are required. Location may be blank and is saved as it stands.
        If Me.cboCartSize.Text = "" Then
            MessageBox.Show("Please Enter a cart size.")
            Exit Sub
        ElseIf Me.cboCartType.Text = "" Then
            MessageBox.Show("Please Enter a cart type.")
            Exit Sub
        ElseIf Me.cboStatus.Text = "" Then
            MessageBox.Show("Please Enter a cart Status.")
            Exit Sub
        End If
        ' DateTime.Now is read on each pass, so rows in one batch can get different timestamps in
        ' month/day/year 24-hour form.
        For Each RFID In Me.lstRFIDTags.Items
            clsDatabase.InsertInventory(RFID, Me.cboCartSize.Text, Me.cboCartType.Text, Me.cboStatus.Text, Me.cboLocation.Text, DateTime.Now.ToString("MM/dd/yyyy HH:mm:ss"))
        Next RFID
        ' Clearing after the loop keeps a second Save click from inserting the same tags again.
        Me.lstRFIDTags.Items.Clear()


    End Sub


End Class
