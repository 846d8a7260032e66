' Stores up to 51 transaction records as fixed-size arrays, one per field, each exposed through an
' indexed read-write property, plus a separate Length value. The same index addresses one position
' in every array, so a caller reads or writes a record by using one index across the properties.
' Length is only stored and is never compared with the array bounds, so its meaning and range rest
' with the caller. A second class implements ICertificatePolicy and accepts a server certificate
' only when the reported problem code is zero.
Imports System.Net

Public Class TransactionsInformation

    ''' <summary>
    ''' Each array is declared with an upper bound of 50, giving 51 slots with indices 0 to 50; an
    ''' index of 51 or -1 throws IndexOutOfRangeException.
    ''' </summary>
    Private strStreet(50) As String
    ''' <summary>
    ''' Default makes Street the indexer, so transactions(3) reads or writes the same slot as
    ''' transactions.Street(3).
    ''' </summary>
    Default Public Property Street(ByVal index As Integer) As String
        Get
            ' Assigning to the property name sets the Get's return value, the VB idiom used by
            ' every indexed getter in this class.
            Street = strStreet(index)
        End Get
        Set(ByVal value As String)
            strStreet(index) = value
        End Set
    End Property
    Private strAddress(50) As String
    Public Property Address(ByVal index As Integer) As String
        Get
            Address = strAddress(index)
        End Get
        Set(ByVal value As String)
            strAddress(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Unwritten string slots hold Nothing, so reading a slot that was never set returns Nothing
    ''' rather than an empty string.
    ''' </summary>
    Private strContainerSize(50) As String

    Public Property ContainerSize(ByVal index As Integer) As String
        Get
            ContainerSize = strContainerSize(index)
        End Get
        Set(ByVal value As String)
            strContainerSize(index) = value
        End Set
    End Property

    Private strAddressType(50) As String

    Public Property AddressType(ByVal index As Integer) As String
        Get
            AddressType = strAddressType(index)
        End Get
        Set(ByVal value As String)
            strAddressType(index) = value
        End Set
    End Property

    Private strRFID(50) As String

    Public Property RFID(ByVal index As Integer) As String
        Get
            RFID = strRFID(index)
        End Get
        Set(ByVal value As String)
            strRFID(index) = value
        End Set
    End Property

    Private strLatitude(50) As String

    Public Property Latitude(ByVal index As Integer) As String
        Get
            Latitude = strLatitude(index)
        End Get
        Set(ByVal value As String)
            strLatitude(index) = value
        End Set
    End Property
    Private strLongitude(50) As String

    Public Property Longitude(ByVal index As Integer) As String
        Get
            Longitude = strLongitude(index)
        End Get
        Set(ByVal value As String)
            strLongitude(index) = value
        End Set
    End Property
    Private strBrokenComponent(50) As String

    Public Property BrokenComponent(ByVal index As Integer) As String
        Get
            BrokenComponent = strBrokenComponent(index)
        End Get
        Set(ByVal value As String)
            strBrokenComponent(index) = value
        End Set
    End Property
    Private strBrokenComments(50) As String

    Public Property BrokenComments(ByVal index As Integer) As String
        Get
            BrokenComments = strBrokenComments(index)
        End Get
        Set(ByVal value As String)
            strBrokenComments(index) = value
        End Set
    End Property

    Private strStatus(50) As String

    Public Property Status(ByVal index As Integer) As String
        Get
            Status = strStatus(index)
        End Get
        Set(ByVal value As String)
            strStatus(index) = value
        End Set
    End Property
    Private strServiceType(50) As String

    Public Property ServiceType(ByVal index As Integer) As String
        Get
            ServiceType = strServiceType(index)
        End Get
        Set(ByVal value As String)
            strServiceType(index) = value
        End Set
    End Property

    Private strSystemID(50) As String

    Public Property SystemID(ByVal index As Integer) As String
        Get
            SystemID = strSystemID(index)
        End Get
        Set(ByVal value As String)
            strSystemID(index) = value
        End Set
    End Property

    Private strUserName(50) As String

    Public Property UserName(ByVal index As Integer) As String
        Get
            UserName = strUserName(index)
        End Get
        Set(ByVal value As String)
            strUserName(index) = value
        End Set
    End Property

    Private strSuffix(50) As String

    Public Property Suffix(ByVal index As Integer) As String
        Get
            Suffix = strSuffix(index)
        End Get
        Set(ByVal value As String)
            strSuffix(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Unwritten DateTime slots hold DateTime.MinValue, the default for that value type.
    ''' </summary>
    Private dtDateTime(50) As DateTime

    Public Property DateTimeValue(ByVal index As Integer) As DateTime
        Get
            DateTimeValue = dtDateTime(index)
        End Get
        Set(ByVal value As DateTime)
            dtDateTime(index) = value
        End Set
    End Property

    ''' <summary>
    ''' Length is a plain number with no link to the arrays: setting it neither resizes them nor
    ''' clears slots beyond it, and values above 51 or below zero are stored unchanged.
    ''' </summary>
    Private iLength As Integer

    Public Property Length As Integer
        Get
            Length = iLength
        End Get
        Set(ByVal value As Integer)
            iLength = value
        End Set
    End Property

    ''' <summary>
    ''' Route IDs are stored as Long despite the i prefix, so values beyond the Integer range fit;
    ''' unwritten slots read as zero.
    ''' </summary>
    Private iRouteID(50) As Long

    Public Property RouteID(ByVal index As Integer) As Long
        Get
            RouteID = iRouteID(index)
        End Get
        Set(ByVal value As Long)
            iRouteID(index) = value
        End Set
    End Property
    Private strCustomerTixID(50) As String

    Public Property CustomerTixID(ByVal index As Integer) As String
        Get
            CustomerTixID = strCustomerTixID(index)
        End Get
        Set(ByVal value As String)
            strCustomerTixID(index) = value
        End Set
    End Property

End Class
Public Class TrustAllCertificatePolicy
    Implements ICertificatePolicy

    ''' <summary>
    ''' certificateProblem is the status code reported for the certificate; returning True only when
    ''' it is zero lets the request continue just for certificates with no reported problem, and any
    ''' nonzero code makes the check fail.
    ''' </summary>
    Public Function CheckValidationResult(ByVal srvPoint As ServicePoint, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal request As System.Net.WebRequest, ByVal certificateProblem As Integer) As Boolean Implements ICertificatePolicy.CheckValidationResult
        Return certificateProblem = 0
    End Function
End Class
