''' <summary>
''' Holds one place's coordinates in degrees and its address parts as plain read-write properties
''' with no checks or change notification, so after code edits a bound instance, Form1 calls
''' ResetCurrentItem to show the new values.
''' </summary>
Public Class Location
    Private _lon As Double
    ''' <summary>
    ''' Both coordinates default to 0 until set; Form1 writes them with the invariant culture into
    ''' the geocoder query, latitude first.
    ''' </summary>
    Private _lat As Double
    ''' <summary>
    ''' The address parts stay Nothing until something assigns them.
    ''' </summary>
    Private _address As String
    Private _city As String
    Private _state As String
    Private _postalCode As String
    Private _country As String

    ''' <summary>
    ''' The geocoder's coordinates come back as longitude first, the reverse of the query order.
    ''' </summary>
    Public Property Lon() As Double
        Get
            Return _lon
        End Get
        Set(ByVal value As Double)
            _lon = value
        End Set
    End Property

    Public Property Lat() As Double
        Get
            Return _lat
        End Get
        Set(ByVal value As Double)
            _lat = value
        End Set
    End Property

    Public Property Address() As String
        Get
            Return _address
        End Get
        Set(ByVal value As String)
            _address = value
        End Set
    End Property

    Public Property City() As String
        Get
            Return _city
        End Get
        Set(ByVal value As String)
            _city = value
        End Set
    End Property

    Public Property State() As String
        Get
            Return _state
        End Get
        Set(ByVal value As String)
            _state = value
        End Set
    End Property

    Public Property PostalCode() As String
        Get
            Return _postalCode
        End Get
        Set(ByVal value As String)
            _postalCode = value
        End Set
    End Property

    Public Property Country() As String
        Get
            Return _country
        End Get
        Set(ByVal value As String)
            _country = value
        End Set
    End Property
End Class
