' Defines two record types, dvbtransports_sat and dvbtransports_dtt, with identical members: a run
' of Integer and String values plus nine fixed slots of type Stream_dvbtransports. Each member is
' a property over a private field that Newtonsoft.Json serializes and fills by property name. The
' two types share no base class or interface, so code handling both must treat them separately. A
' member added, renamed or retyped in one is not reflected in the other, and the JSON for the two
' stays alike only while both are edited in step. Nothing here validates, converts or relates one
' value to another.
Imports Newtonsoft.Json
''' <summary>
''' Holds one service record whose fields all pass straight through their properties, with id as the
''' only member kept out of JSON.
''' </summary>
Public Class dvbtransports_sat
    ''' <summary>
    ''' A new instance holds 0 in each Integer field and Nothing in each String field until a setter
    ''' runs, so 0 here does not by itself mean the value was supplied.
    ''' </summary>
    Private _id As Integer
    Private _service_id As Integer
    Private _pmt As Integer
    Private _stype As Integer
    Private _srvtype As Integer
    Private _scrambled As Integer
    Private _channel As Integer
    Private _scanowner As Integer
    Private _audio_selected As Integer
    Private _subt_selected As Integer
    Private _subt_enabled As Integer
    Private _ttx_selected As Integer
    Private _ttxsub_enabled As Integer
    Private _cc_enabled As Integer
    Private _cc_selected As Integer
    Private _cc_services As Integer
    ''' <summary>
    ''' provider, servicename and channelname keep whatever string they are given, including null
    ''' from JSON, so code that compares, trims or joins them must allow for Nothing.
    ''' </summary>
    Private _provider As String
    Private _servicename As String
    Private _channelname As String
    Private _mapped As Integer
    Private _dvb_eit_enable As Integer
    Private _pcr As Integer
    Private _disabled As Integer
    ''' <summary>
    ''' The streams are nine separate fields rather than a list, so the JSON carries exactly the
    ''' members stream1 to stream9 and there is no slot for a tenth. The class keeps no count of
    ''' filled slots, so code walking them must test each one. An unset slot holds the default value
    ''' of Stream_dvbtransports.
    ''' </summary>
    Private _stream1 As Stream_dvbtransports
    Private _stream2 As Stream_dvbtransports
    Private _stream3 As Stream_dvbtransports
    Private _stream4 As Stream_dvbtransports
    Private _stream5 As Stream_dvbtransports
    Private _stream6 As Stream_dvbtransports
    Private _stream7 As Stream_dvbtransports
    Private _stream8 As Stream_dvbtransports
    Private _stream9 As Stream_dvbtransports

    ''' <summary>
    ''' JsonIgnore on id means deserializing never sets it and serializing never writes it. A record
    ''' read from JSON keeps id at 0 until code assigns it.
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

    ''' <summary>
    ''' service_id, pmt and pcr are Integer. JSON numbers outside the Int32 range make
    ''' Newtonsoft.Json fail deserialization of the whole object instead of storing a clipped value.
    ''' </summary>
    Public Property service_id As Integer
        Get
            Return _service_id
        End Get
        Set(value As Integer)
            _service_id = value
        End Set
    End Property

    Public Property pmt As Integer
        Get
            Return _pmt
        End Get
        Set(value As Integer)
            _pmt = value
        End Set
    End Property

    ''' <summary>
    ''' stype and srvtype are separate fields with no link between them in this class, so setting
    ''' one never updates the other.
    ''' </summary>
    Public Property stype As Integer
        Get
            Return _stype
        End Get
        Set(value As Integer)
            _stype = value
        End Set
    End Property

    Public Property srvtype As Integer
        Get
            Return _srvtype
        End Get
        Set(value As Integer)
            _srvtype = value
        End Set
    End Property

    ''' <summary>
    ''' scrambled is an Integer rather than a Boolean, like the other flag-like fields below, so it
    ''' is written as a JSON number. No range is enforced, so any integer, not only 0 or 1,
    ''' round-trips unchanged.
    ''' </summary>
    Public Property scrambled As Integer
        Get
            Return _scrambled
        End Get
        Set(value As Integer)
            _scrambled = value
        End Set
    End Property

    Public Property channel As Integer
        Get
            Return _channel
        End Get
        Set(value As Integer)
            _channel = value
        End Set
    End Property

    Public Property scanowner As Integer
        Get
            Return _scanowner
        End Get
        Set(value As Integer)
            _scanowner = value
        End Set
    End Property

    ''' <summary>
    ''' The selection and enable fields for audio, subtitles, teletext and cc are independent
    ''' Integers, and nothing here checks that a selected value matches a filled stream slot.
    ''' </summary>
    Public Property audio_selected As Integer
        Get
            Return _audio_selected
        End Get
        Set(value As Integer)
            _audio_selected = value
        End Set
    End Property

    Public Property subt_selected As Integer
        Get
            Return _subt_selected
        End Get
        Set(value As Integer)
            _subt_selected = value
        End Set
    End Property

    Public Property subt_enabled As Integer
        Get
            Return _subt_enabled
        End Get
        Set(value As Integer)
            _subt_enabled = value
        End Set
    End Property

    Public Property ttx_selected As Integer
        Get
            Return _ttx_selected
        End Get
        Set(value As Integer)
            _ttx_selected = value
        End Set
    End Property

    Public Property ttxsub_enabled As Integer
        Get
            Return _ttxsub_enabled
        End Get
        Set(value As Integer)
            _ttxsub_enabled = value
        End Set
    End Property

    Public Property cc_enabled As Integer
        Get
            Return _cc_enabled
        End Get
        Set(value As Integer)
            _cc_enabled = value
        End Set
    End Property

    Public Property cc_selected As Integer
        Get
            Return _cc_selected
        End Get
        Set(value As Integer)
            _cc_selected = value
        End Set
    End Property

    Public Property cc_services As Integer
        Get
            Return _cc_services
        End Get
        Set(value As Integer)
            _cc_services = value
        End Set
    End Property

    Public Property provider As String
        Get
            Return _provider
        End Get
        Set(value As String)
            _provider = value
        End Set
    End Property

    Public Property servicename As String
        Get
            Return _servicename
        End Get
        Set(value As String)
            _servicename = value
        End Set
    End Property

    Public Property channelname As String
        Get
            Return _channelname
        End Get
        Set(value As String)
            _channelname = value
        End Set
    End Property

    ''' <summary>
    ''' mapped and disabled follow the same Integer rule as scrambled: values are stored and
    ''' serialized exactly as set, with no meaning enforced by this class.
    ''' </summary>
    Public Property mapped As Integer
        Get
            Return _mapped
        End Get
        Set(value As Integer)
            _mapped = value
        End Set
    End Property

    Public Property dvb_eit_enable As Integer
        Get
            Return _dvb_eit_enable
        End Get
        Set(value As Integer)
            _dvb_eit_enable = value
        End Set
    End Property

    Public Property pcr As Integer
        Get
            Return _pcr
        End Get
        Set(value As Integer)
            _pcr = value
        End Set
    End Property

    Public Property disabled As Integer
        Get
            Return _disabled
        End Get
        Set(value As Integer)
            _disabled = value
        End Set
    End Property

    ''' <summary>
    ''' Each stream property only stores and returns the field, so assigning one slot leaves the
    ''' other eight untouched and unchecked against it.
    ''' </summary>
    Public Property stream1 As Stream_dvbtransports
        Get
            Return _stream1
        End Get
        Set(value As Stream_dvbtransports)
            _stream1 = value
        End Set
    End Property

    Public Property stream2 As Stream_dvbtransports
        Get
            Return _stream2
        End Get
        Set(value As Stream_dvbtransports)
            _stream2 = value
        End Set
    End Property

    Public Property stream3 As Stream_dvbtransports
        Get
            Return _stream3
        End Get
        Set(value As Stream_dvbtransports)
            _stream3 = value
        End Set
    End Property

    Public Property stream4 As Stream_dvbtransports
        Get
            Return _stream4
        End Get
        Set(value As Stream_dvbtransports)
            _stream4 = value
        End Set
    End Property

    Public Property stream5 As Stream_dvbtransports
        Get
            Return _stream5
        End Get
        Set(value As Stream_dvbtransports)
            _stream5 = value
        End Set
    End Property

    Public Property stream6 As Stream_dvbtransports
        Get
            Return _stream6
        End Get
        Set(value As Stream_dvbtransports)
            _stream6 = value
        End Set
    End Property

    Public Property stream7 As Stream_dvbtransports
        Get
            Return _stream7
        End Get
        Set(value As Stream_dvbtransports)
            _stream7 = value
        End Set
    End Property

    Public Property stream8 As Stream_dvbtransports
        Get
            Return _stream8
        End Get
        Set(value As Stream_dvbtransports)
            _stream8 = value
        End Set
    End Property

    ''' <summary>
    ''' stream9 is the last slot. Keeping the number of slots equal in dvbtransports_sat and
    ''' dvbtransports_dtt keeps the JSON shape of the two types the same.
    ''' </summary>
    Public Property stream9 As Stream_dvbtransports
        Get
            Return _stream9
        End Get
        Set(value As Stream_dvbtransports)
            _stream9 = value
        End Set
    End Property
End Class
''' <summary>
''' Mirror of dvbtransports_sat with the same member names, types and attribute. A change to either
''' class has to be repeated here for code and JSON that treat the two alike.
''' </summary>
Public Class dvbtransports_dtt
    ''' <summary>
    ''' Defaults match the other class: 0 for each Integer field and Nothing for each String field
    ''' until set.
    ''' </summary>
    Private _id As Integer
    Private _service_id As Integer
    Private _pmt As Integer
    Private _stype As Integer
    Private _srvtype As Integer
    Private _scrambled As Integer
    Private _channel As Integer
    Private _scanowner As Integer
    Private _audio_selected As Integer
    Private _subt_selected As Integer
    Private _subt_enabled As Integer
    Private _ttx_selected As Integer
    Private _ttxsub_enabled As Integer
    Private _cc_enabled As Integer
    Private _cc_selected As Integer
    Private _cc_services As Integer
    ''' <summary>
    ''' Same free-text handling as in dvbtransports_sat: strings, including null, are kept as given.
    ''' </summary>
    Private _provider As String
    Private _servicename As String
    Private _channelname As String
    Private _mapped As Integer
    Private _dvb_eit_enable As Integer
    Private _pcr As Integer
    Private _disabled As Integer
    Private _stream1 As Stream_dvbtransports
    Private _stream2 As Stream_dvbtransports
    Private _stream3 As Stream_dvbtransports
    Private _stream4 As Stream_dvbtransports
    Private _stream5 As Stream_dvbtransports
    Private _stream6 As Stream_dvbtransports
    Private _stream7 As Stream_dvbtransports
    Private _stream8 As Stream_dvbtransports
    Private _stream9 As Stream_dvbtransports

    ''' <summary>
    ''' This JsonIgnore must stay in step with the one on dvbtransports_sat.id. Removing it from
    ''' only one class would make that type alone read and write an "id" member.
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

    ''' <summary>
    ''' service_id, pmt and pcr carry the same Int32 limit here, so oversized JSON numbers fail
    ''' deserialization.
    ''' </summary>
    Public Property service_id As Integer
        Get
            Return _service_id
        End Get
        Set(value As Integer)
            _service_id = value
        End Set
    End Property

    Public Property pmt As Integer
        Get
            Return _pmt
        End Get
        Set(value As Integer)
            _pmt = value
        End Set
    End Property

    Public Property stype As Integer
        Get
            Return _stype
        End Get
        Set(value As Integer)
            _stype = value
        End Set
    End Property

    Public Property srvtype As Integer
        Get
            Return _srvtype
        End Get
        Set(value As Integer)
            _srvtype = value
        End Set
    End Property

    ''' <summary>
    ''' Flag-like Integers such as scrambled, mapped and disabled accept any integer and serialize
    ''' as numbers, as in the other class.
    ''' </summary>
    Public Property scrambled As Integer
        Get
            Return _scrambled
        End Get
        Set(value As Integer)
            _scrambled = value
        End Set
    End Property

    Public Property channel As Integer
        Get
            Return _channel
        End Get
        Set(value As Integer)
            _channel = value
        End Set
    End Property

    Public Property scanowner As Integer
        Get
            Return _scanowner
        End Get
        Set(value As Integer)
            _scanowner = value
        End Set
    End Property

    Public Property audio_selected As Integer
        Get
            Return _audio_selected
        End Get
        Set(value As Integer)
            _audio_selected = value
        End Set
    End Property

    Public Property subt_selected As Integer
        Get
            Return _subt_selected
        End Get
        Set(value As Integer)
            _subt_selected = value
        End Set
    End Property

    Public Property subt_enabled As Integer
        Get
            Return _subt_enabled
        End Get
        Set(value As Integer)
            _subt_enabled = value
        End Set
    End Property

    Public Property ttx_selected As Integer
        Get
            Return _ttx_selected
        End Get
        Set(value As Integer)
            _ttx_selected = value
        End Set
    End Property

    Public Property ttxsub_enabled As Integer
        Get
            Return _ttxsub_enabled
        End Get
        Set(value As Integer)
            _ttxsub_enabled = value
        End Set
    End Property

    Public Property cc_enabled As Integer
        Get
            Return _cc_enabled
        End Get
        Set(value As Integer)
            _cc_enabled = value
        End Set
    End Property

    Public Property cc_selected As Integer
        Get
            Return _cc_selected
        End Get
        Set(value As Integer)
            _cc_selected = value
        End Set
    End Property

    Public Property cc_services As Integer
        Get
            Return _cc_services
        End Get
        Set(value As Integer)
            _cc_services = value
        End Set
    End Property

    Public Property provider As String
        Get
            Return _provider
        End Get
        Set(value As String)
            _provider = value
        End Set
    End Property

    Public Property servicename As String
        Get
            Return _servicename
        End Get
        Set(value As String)
            _servicename = value
        End Set
    End Property

    Public Property channelname As String
        Get
            Return _channelname
        End Get
        Set(value As String)
            _channelname = value
        End Set
    End Property

    Public Property mapped As Integer
        Get
            Return _mapped
        End Get
        Set(value As Integer)
            _mapped = value
        End Set
    End Property

    Public Property dvb_eit_enable As Integer
        Get
            Return _dvb_eit_enable
        End Get
        Set(value As Integer)
            _dvb_eit_enable = value
        End Set
    End Property

    Public Property pcr As Integer
        Get
            Return _pcr
        End Get
        Set(value As Integer)
            _pcr = value
        End Set
    End Property

    Public Property disabled As Integer
        Get
            Return _disabled
        End Get
        Set(value As Integer)
            _disabled = value
        End Set
    End Property

    ''' <summary>
    ''' The nine stream slots repeat the fixed layout of dvbtransports_sat. Code that copies between
    ''' the two types has to move all nine by name, since there is no collection to loop over.
    ''' </summary>
    Public Property stream1 As Stream_dvbtransports
        Get
            Return _stream1
        End Get
        Set(value As Stream_dvbtransports)
            _stream1 = value
        End Set
    End Property

    Public Property stream2 As Stream_dvbtransports
        Get
            Return _stream2
        End Get
        Set(value As Stream_dvbtransports)
            _stream2 = value
        End Set
    End Property

    Public Property stream3 As Stream_dvbtransports
        Get
            Return _stream3
        End Get
        Set(value As Stream_dvbtransports)
            _stream3 = value
        End Set
    End Property

    Public Property stream4 As Stream_dvbtransports
        Get
            Return _stream4
        End Get
        Set(value As Stream_dvbtransports)
            _stream4 = value
        End Set
    End Property

    Public Property stream5 As Stream_dvbtransports
        Get
            Return _stream5
        End Get
        Set(value As Stream_dvbtransports)
            _stream5 = value
        End Set
    End Property

    Public Property stream6 As Stream_dvbtransports
        Get
            Return _stream6
        End Get
        Set(value As Stream_dvbtransports)
            _stream6 = value
        End Set
    End Property

    Public Property stream7 As Stream_dvbtransports
        Get
            Return _stream7
        End Get
        Set(value As Stream_dvbtransports)
            _stream7 = value
        End Set
    End Property

    Public Property stream8 As Stream_dvbtransports
        Get
            Return _stream8
        End Get
        Set(value As Stream_dvbtransports)
            _stream8 = value
        End Set
    End Property

    ''' <summary>
    ''' Last stream slot of this class. Adding a slot means a new field and property here and the
    ''' matching pair in dvbtransports_sat.
    ''' </summary>
    Public Property stream9 As Stream_dvbtransports
        Get
            Return _stream9
        End Get
        Set(value As Stream_dvbtransports)
            _stream9 = value
        End Set
    End Property
End Class
