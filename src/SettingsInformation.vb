''' <summary>
''' Holds one set of application settings in memory as plain read-write properties, each backed by
''' its own private field with no validation, conversion or change notification. Values go in and
''' come out unchanged, so whatever code loads or saves these settings decides their format and
''' ranges. Until assigned, strings hold Nothing, integers zero and booleans False, so readers must
''' cope with those defaults when nothing has been loaded. No member depends on another, so
''' properties may be set in any order.
''' </summary>
Public Class SettingsInformation

    ''' <summary>
    ''' Every string setting is kept exactly as assigned, and nothing here splits, trims or parses
    ''' it, so Nothing and an empty string stay distinct.
    ''' </summary>
    Private strCartSizes As String
    Private strServiceTypes As String
    Private strUnsuccessfulReasons As String
    Private strFieldSite As String
    Private strUserName As String
    ''' <summary>
    ''' The password and token are held in ordinary string fields exactly as assigned; this class
    ''' does not encode, mask or clear them.
    ''' </summary>
    Private strPassword As String
    Private strToken As String
    Private strMotorollaCOMPort As String
    Private strInventoryStatus As String
    Private strInventoryLocation As String

    ''' <summary>
    ''' RFIDPower is an unchecked Integer, so any allowed range must be enforced by the code that
    ''' sets or uses it.
    ''' </summary>
    Private iRFIDPower As Integer
    ''' <summary>
    ''' Each column width is stored raw: zero, which is the default, and negative numbers are
    ''' accepted without any check, so code that sizes columns from these values must handle them.
    ''' </summary>
    Private iHouseColWidth As Integer
    Private iUnitColWidth As Integer
    Private iCartSizeColWidth As Integer
    Private iCartTypeColWidth As Integer
    Private iServiceTypeColWidth As Integer
    Private iDeliveryStatusColWidth As Integer
    Private iRFIDColWidth As Integer
    Private iSystemIDColWidth As Integer
    Private iRouteIDColWidth As Integer

    Private bGPSEnable As Boolean
    ''' <summary>
    ''' These two fields back the properties CartSizeTypeDisable and AddServiceDisable, whose names
    ''' put the words in a different order; the value passes through without inversion, so True
    ''' stored is True returned.
    ''' </summary>
    Private bDisableCartSizeType As Boolean
    Private bDisableAddService As Boolean
    Private bEnableServiceCenter As Boolean

    ''' <summary>
    ''' The getter and setter only copy the field, and every property below follows the same
    ''' pattern.
    ''' </summary>
    Public Property CartSizes As String
        Get
            Return strCartSizes
        End Get
        Set(ByVal value As String)
            strCartSizes = value
        End Set
    End Property
    Public Property ServiceTypes As String
        Get
            Return strServiceTypes
        End Get
        Set(ByVal value As String)
            strServiceTypes = value
        End Set
    End Property
    Public Property UnsuccessfulReasons As String
        Get
            Return strUnsuccessfulReasons
        End Get
        Set(ByVal value As String)
            strUnsuccessfulReasons = value
        End Set
    End Property
    Public Property FieldSite As String
        Get
            Return strFieldSite
        End Get
        Set(ByVal value As String)
            strFieldSite = value
        End Set
    End Property
    Public Property UserName As String
        Get
            Return strUserName
        End Get
        Set(ByVal value As String)
            strUserName = value
        End Set
    End Property
    Public Property Password As String
        Get
            Return strPassword
        End Get
        Set(ByVal value As String)
            strPassword = value
        End Set
    End Property
    Public Property Token As String
        Get
            Return strToken
        End Get
        Set(ByVal value As String)
            strToken = value
        End Set
    End Property

    Public Property RFIDPower As Integer
        Get
            Return iRFIDPower
        End Get
        Set(ByVal value As Integer)
            iRFIDPower = value
        End Set
    End Property
    Public Property HouseColWidth As Integer
        Get
            Return iHouseColWidth
        End Get
        Set(ByVal value As Integer)
            iHouseColWidth = value
        End Set
    End Property
    Public Property UnitColWidth As Integer
        Get
            Return iUnitColWidth
        End Get
        Set(ByVal value As Integer)
            iUnitColWidth = value
        End Set
    End Property
    Public Property CartSizeColWidth As Integer
        Get
            Return iCartSizeColWidth
        End Get
        Set(ByVal value As Integer)
            iCartSizeColWidth = value
        End Set
    End Property
    Public Property CartTypeColWidth As Integer
        Get
            Return iCartTypeColWidth
        End Get
        Set(ByVal value As Integer)
            iCartTypeColWidth = value
        End Set
    End Property
    Public Property ServiceTypeColWidth As Integer
        Get
            Return iServiceTypeColWidth
        End Get
        Set(ByVal value As Integer)
            iServiceTypeColWidth = value
        End Set
    End Property
    Public Property DeliveryStatusColWidth As Integer
        Get
            Return iDeliveryStatusColWidth
        End Get
        Set(ByVal value As Integer)
            iDeliveryStatusColWidth = value
        End Set
    End Property
    Public Property RFIDColWidth As Integer
        Get
            Return iRFIDColWidth
        End Get
        Set(ByVal value As Integer)
            iRFIDColWidth = value
        End Set
    End Property
    Public Property SystemIDColWidth As Integer
        Get
            Return iSystemIDColWidth
        End Get
        Set(ByVal value As Integer)
            iSystemIDColWidth = value
        End Set
    End Property
    Public Property RouteIDColWidth As Integer
        Get
            Return iRouteIDColWidth
        End Get
        Set(ByVal value As Integer)
            iRouteIDColWidth = value
        End Set
    End Property

    Public Property GPSEnable As Boolean
        Get
            Return bGPSEnable
        End Get
        Set(ByVal value As Boolean)
            bGPSEnable = value
        End Set
    End Property
    Public Property CartSizeTypeDisable As Boolean
        Get
            Return bDisableCartSizeType
        End Get
        Set(ByVal value As Boolean)
            bDisableCartSizeType = value
        End Set
    End Property
    Public Property AddServiceDisable As Boolean
        Get
            Return bDisableAddService
        End Get
        Set(ByVal value As Boolean)
            bDisableAddService = value
        End Set
    End Property
    Public Property ServiceCenterEnable As Boolean
        Get
            Return bEnableServiceCenter
        End Get
        Set(ByVal value As Boolean)
            bEnableServiceCenter = value
        End Set
    End Property

    ''' <summary>
    ''' The COM port is kept as a string, so a port name is stored verbatim and is not checked here
    ''' for format or existence.
    ''' </summary>
    Public Property MotorollaCOMPort As String
        Get
            Return strMotorollaCOMPort
        End Get
        Set(ByVal value As String)
            strMotorollaCOMPort = value
        End Set
    End Property
    Public Property InventoryStatus As String
        Get
            Return strInventoryStatus
        End Get
        Set(ByVal value As String)
            strInventoryStatus = value
        End Set
    End Property
    ''' <summary>
    ''' The plural property reads and writes the singular field strInventoryLocation; both names
    ''' refer to the same stored string.
    ''' </summary>
    Public Property InventoryLocations As String
        Get
            Return strInventoryLocation
        End Get
        Set(ByVal value As String)
            strInventoryLocation = value
        End Set
    End Property
End Class
