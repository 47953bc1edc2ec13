' Holds one record of tuning and state values as plain properties over private fields, so that
' Newtonsoft.Json can write an instance to JSON and fill one back from it. No setter checks or
' converts its value, and no getter alters what it returns. Any validation therefore belongs to
' the code that fills or reads the object. Every public property except id becomes a JSON member
' named exactly as the property, underscores included, because no attribute renames it.
Imports Newtonsoft.Json
Public Class dvbmuxes_sat
    ''' <summary>
    ''' Until a setter runs, a new instance holds 0 in every Integer field and Nothing in every
    ''' String field, so an unset Integer cannot be told apart from one set to 0. Under default
    ''' serializer settings these defaults are written out as 0 and null.
    ''' </summary>
    Private _id As Integer
    Private _quality As Integer
    Private _enabled As Integer
    Private _status As String
    Private _transportstreamid As Integer
    Private _originalnetworkid As Integer
    Private _adapternum As Integer
    ''' <summary>
    ''' frequency and symbol_rate are Integer, so they hold at most 2147483647. A larger JSON number
    ''' makes Newtonsoft.Json fail deserialization rather than truncate. To widen either one, change
    ''' both the field and its property to Long.
    ''' </summary>
    Private _frequency As Integer
    Private _fesystem As Integer
    Private _maxisnum As Integer
    ''' <summary>
    ''' misids, polarisation, fec, modulation, delivery_system and rolloff are stored as free text,
    ''' so whatever string the JSON carries is kept unparsed, including empty strings and null.
    ''' </summary>
    Private _misids As String
    Private _symbol_rate As Integer
    Private _polarisation As String
    Private _fec As String
    Private _pls_code As Integer
    Private _modulation As String
    Private _delivery_system As String
    Private _rolloff As String
    ''' <summary>
    ''' satconf and netconfs are plain strings, not nested objects, so any structure inside them is
    ''' invisible to this class and to the serializer.
    ''' </summary>
    Private _satconf As String
    Private _netconfs As String

    ''' <summary>
    ''' JsonIgnore keeps id out of JSON in both directions. Serializing never writes it, and
    ''' deserializing leaves it at 0 on a new object even if the input has an "id" member, so id
    ''' must be assigned in code.
    ''' </summary>
    <JsonIgnore>
    Public Property id As Integer
        Get
            Return _id
        End Get
        Set(value As Integer)
            _id = value
        End Set
    End Property

    Public Property quality As Integer
        Get
            Return _quality
        End Get
        Set(value As Integer)
            _quality = value
        End Set
    End Property

    Public Property enabled As Integer
        Get
            Return _enabled
        End Get
        Set(value As Integer)
            _enabled = value
        End Set
    End Property

    Public Property status As String
        Get
            Return _status
        End Get
        Set(value As String)
            _status = value
        End Set
    End Property

    Public Property transportstreamid As Integer
        Get
            Return _transportstreamid
        End Get
        Set(value As Integer)
            _transportstreamid = value
        End Set
    End Property

    Public Property originalnetworkid As Integer
        Get
            Return _originalnetworkid
        End Get
        Set(value As Integer)
            _originalnetworkid = value
        End Set
    End Property

    Public Property adapternum As Integer
        Get
            Return _adapternum
        End Get
        Set(value As Integer)
            _adapternum = value
        End Set
    End Property

    Public Property frequency As Integer
        Get
            Return _frequency
        End Get
        Set(value As Integer)
            _frequency = value
        End Set
    End Property

    Public Property fesystem As Integer
        Get
            Return _fesystem
        End Get
        Set(value As Integer)
            _fesystem = value
        End Set
    End Property

    Public Property maxisnum As Integer
        Get
            Return _maxisnum
        End Get
        Set(value As Integer)
            _maxisnum = value
        End Set
    End Property

    Public Property misids As String
        Get
            Return _misids
        End Get
        Set(value As String)
            _misids = value
        End Set
    End Property

    Public Property symbol_rate As Integer
        Get
            Return _symbol_rate
        End Get
        Set(value As Integer)
            _symbol_rate = value
        End Set
    End Property

    Public Property polarisation As String
        Get
            Return _polarisation
        End Get
        Set(value As String)
            _polarisation = value
        End Set
    End Property

    Public Property fec As String
        Get
            Return _fec
        End Get
        Set(value As String)
            _fec = value
        End Set
    End Property

    Public Property pls_code As Integer
        Get
            Return _pls_code
        End Get
        Set(value As Integer)
            _pls_code = value
        End Set
    End Property

    Public Property modulation As String
        Get
            Return _modulation
        End Get
        Set(value As String)
            _modulation = value
        End Set
    End Property

    Public Property delivery_system As String
        Get
            Return _delivery_system
        End Get
        Set(value As String)
            _delivery_system = value
        End Set
    End Property

    Public Property rolloff As String
        Get
            Return _rolloff
        End Get
        Set(value As String)
            _rolloff = value
        End Set
    End Property

    Public Property satconf As String
        Get
            Return _satconf
        End Get
        Set(value As String)
            _satconf = value
        End Set
    End Property

    Public Property netconfs As String
        Get
            Return _netconfs
        End Get
        Set(value As String)
            _netconfs = value
        End Set
    End Property
End Class
