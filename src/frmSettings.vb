''' <summary>
''' Edits four settings read from frmMain.clsDatabase: loading copies three flags and the COM port
''' into the controls, and Save writes the controls back, then closes the form.
''' </summary>
Public Class frmSettings

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Settings As SettingsInformation = frmMain.clsDatabase.QuerySettings()
        chkDisableAddService.Checked = Settings.AddServiceDisable
        chkEnableServiceCenter.Checked = Settings.ServiceCenterEnable
        chkDisableCartSizeType.Checked = Settings.CartSizeTypeDisable
        txtMotorollaCOMPort.Text = Settings.MotorollaCOMPort
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Arguments go in a different order than Load reads them, starting with the cart size/type
        ' flag, so keep this order when adding settings.
        frmMain.clsDatabase.UpdateMenuSettings(chkDisableCartSizeType.Checked, chkDisableAddService.Checked, chkEnableServiceCenter.Checked, txtMotorollaCOMPort.Text)
        Me.Close()
    End Sub
End Class
