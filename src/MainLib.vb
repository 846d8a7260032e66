''' <summary>
''' Holds one route as parallel arrays: the same index in Street, House, RFID and the others
''' describes one stop.
''' </summary>
Public Class RouteDataInformation


    ''' <summary>
    ''' The constructor does no work, because each array is created by its field initializer. A new
    ''' object therefore starts with every String slot set to Nothing and every RouteID slot set to
    ''' 0.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Bound 50 gives 51 slots, indices 0 to 50; any other index throws IndexOutOfRangeException.
    ''' The same holds for every array in both classes.
    ''' </summary>
    Private strStreet(50) As String

    ''' <summary>
    ''' Default property, so data(i) reads or writes Street(i).
    ''' </summary>
    Default Public Property Street(ByVal index As Integer) As String
        Get
            ' A slot that was never written returns Nothing, not an empty string, so callers that
            ' test for "no value" must handle Nothing.
            Return strStreet(index)
        End Get

        Set(ByVal value As String)
            ' Writing Street(i) changes only strStreet. To keep stop i consistent across the
            ' parallel arrays, the caller must write House(i), RFID(i) and the other properties
            ' with the same index.
            strStreet(index) = value
        End Set
    End Property

    Private strHouse(50) As String

    Public Property House(ByVal index As Integer) As String
        Get
            Return strHouse(index)
        End Get

        Set(ByVal value As String)
            strHouse(index) = value
        End Set
    End Property

    Private strDeliveryStatus(50) As String

    ''' <summary>
    ''' The setter stores any text without checking it, so the allowed status values are whatever
    ''' callers agree to write.
    ''' </summary>
    Public Property DeliveryStatus(ByVal index As Integer) As String
        Get
            Return strDeliveryStatus(index)
        End Get

        Set(ByVal value As String)
            strDeliveryStatus(index) = value
        End Set
    End Property

    Private strSystemID(50) As String

    Public Property SystemID(ByVal index As Integer) As String
        Get
            Return strSystemID(index)
        End Get

        Set(ByVal value As String)
            strSystemID(index) = value
        End Set
    End Property

    Private strRFID(50) As String

    Public Property RFID(ByVal index As Integer) As String
        Get
            Return strRFID(index)
        End Get

        Set(ByVal value As String)
            strRFID(index) = value
        End Set
    End Property

    Private strSuffix(50) As String

    Public Property Suffix(ByVal index As Integer) As String
        Get
            Return strSuffix(index)
        End Get

        Set(ByVal value As String)
            strSuffix(index) = value
        End Set
    End Property

    Private strServiceType(50) As String

    Public Property ServiceType(ByVal index As Integer) As String
        Get
            Return strServiceType(index)
        End Get

        Set(ByVal value As String)
            strServiceType(index) = value
        End Set
    End Property

    Private strCartSize(50) As String

    Public Property CartSize(ByVal index As Integer) As String
        Get
            Return strCartSize(index)
        End Get

        Set(ByVal value As String)
            strCartSize(index) = value
        End Set
    End Property

    Private strCartType(50) As String

    Public Property CartType(ByVal index As Integer) As String
        Get
            Return strCartType(index)
        End Get

        Set(ByVal value As String)
            strCartType(index) = value
        End Set
    End Property

    ''' <summary>
    ''' This array holds Long values, which default to 0 rather than Nothing. An unset RouteID slot
    ''' therefore reads the same as a stored 0.
    ''' </summary>
    Private iRouteID(50) As Long

    Public Property RouteID(ByVal index As Integer) As Long
        Get
            Return iRouteID(index)
        End Get

        Set(ByVal value As Long)
            iRouteID(index) = value
        End Set
    End Property


    ''' <summary>
    ''' This array is independent like the others. Nothing links a ticket ID to its stop except the
    ''' shared index.
    ''' </summary>
    Private strCustomerTixID(50) As String

    Public Property CustomerTixID(ByVal index As Integer) As String
        Get
            Return strCustomerTixID(index)
        End Get

        Set(ByVal value As String)
            strCustomerTixID(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Set by the caller; nothing here keeps it in step with the filled slots or limits it to 51.
    ''' </summary>
    Private iLength As Integer

    ''' <summary>
    ''' A loop from 0 to Length - 1 stays inside the arrays only while Length is between 0 and 51.
    ''' For example, Length 52 reaches index 51 and throws.
    ''' </summary>
    Public Property Length() As Integer
        Get
            Return iLength
        End Get

        Set(ByVal value As Integer)
            iLength = value
        End Set
    End Property

End Class

''' <summary>
''' Holds inventory records as parallel arrays sharing one index per cart; RFID is the default
''' property.
''' </summary>
Public Class InventoryDataInformation

    ''' <summary>
    ''' Each instance allocates its own 51-slot arrays and shares no storage with
    ''' RouteDataInformation or with other instances. The capacity is fixed because no array is ever
    ''' resized.
    ''' </summary>
    Public Sub New()

    End Sub

    Private strRFID(50) As String

    ''' <summary>
    ''' As the default property, inventory(i) and inventory.RFID(i) read and write the same strRFID
    ''' slot.
    ''' </summary>
    Default Public Property RFID(ByVal index As Integer) As String
        Get
            Return strRFID(index)
        End Get

        Set(ByVal value As String)
            strRFID(index) = value
        End Set
    End Property

    Private strInventoryStatus(50) As String

    Public Property InventoryStatus(ByVal index As Integer) As String
        Get
            Return strInventoryStatus(index)
        End Get

        Set(ByVal value As String)
            strInventoryStatus(index) = value
        End Set
    End Property

    ''' <summary>
    ''' This array is separate from RouteDataInformation's CartSize. Moving a cart's size between
    ''' the two classes takes an explicit copy by the caller.
    ''' </summary>
    Private strCartSize(50) As String

    Public Property CartSize(ByVal index As Integer) As String
        Get
            Return strCartSize(index)
        End Get

        Set(ByVal value As String)
            strCartSize(index) = value
        End Set
    End Property

    Private strCartType(50) As String

    Public Property CartType(ByVal index As Integer) As String
        Get
            Return strCartType(index)
        End Get

        Set(ByVal value As String)
            strCartType(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Location text is stored as given, with no format enforced. It describes the cart at the same
    ''' index as RFID(i).
    ''' </summary>
    Private strInventoryLocation(50) As String

    Public Property InventoryLocation(ByVal index As Integer) As String
        Get
            Return strInventoryLocation(index)
        End Get

        Set(ByVal value As String)
            strInventoryLocation(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Because the array holds text rather than DateTime, sorting or comparing these values
    ''' compares strings, not times.
    ''' </summary>
    Private strDate(50) As String

    ''' <summary>
    ''' Backed by strDate; the text format is whatever the caller stores.
    ''' </summary>
    Public Property timeDate(ByVal index As Integer) As String
        Get
            Return strDate(index)
        End Get

        Set(ByVal value As String)
            strDate(index) = value
        End Set
    End Property

End Class
