' Declares property-only data holders for multiplexes, mux–transport pairings in _dtt and _sat
' variants, adapter settings and satellite configuration entries. Each pairing class keeps its own
' id next to one mux object and one transport object, so the pairings work as containers rather
' than as id links. Only dvbmuxes_dtt carries a Json.NET attribute, which controls how it is
' serialized.
Imports System.Data.SQLite
Imports Newtonsoft.Json

Public Class dvbmuxes_dtt

    ''' <summary>
    ''' JsonIgnore leaves id out of Json.NET output and skips it when reading, so after a JSON round
    ''' trip id is 0 until code sets it.
    ''' </summary>
    <JsonIgnore()> Public Property id As Integer
    Public Property quality As Integer
    Public Property enabled As Integer
    Public Property status As String
    Public Property transportstreamid As Integer
    Public Property originalnetworkid As Integer
    Public Property adapternum As Integer
    Public Property network As String
    Public Property frequency As Integer
    Public Property fesystem As Integer
    Public Property delivery_system As String
    Public Property maxisnum As Integer
    Public Property symbol_rate As Integer
    Public Property bandwidth As String
    Public Property constellation As String
    Public Property netconfs As String


End Class

Public Class dvbmuxes_dvbtransports_dtt

    Public Property id As Integer
    ''' <summary>
    ''' Holds whole objects, so serializing a pairing nests the full mux, minus its ignored id,
    ''' inside it.
    ''' </summary>
    Public Property dvbmuxes As dvbmuxes_dtt
    Public Property dvbtransports As dvbtransports_dtt

End Class

Public Class dvbmuxes_dvbtransports_sat

    Public Property id As Integer
    ''' <summary>
    ''' Same shape as the _dtt pairing, typed to the _sat variants.
    ''' </summary>
    Public Property dvbmuxes As dvbmuxes_sat
    Public Property dvbtransports As dvbtransports_sat

End Class


Public Class dvbadapters

    Public Property enabled As Integer
    Public Property adapter_num As Integer
    Public Property fe_path As String
    Public Property dmx_path As String
    Public Property type As String
    Public Property displayname As String
    Public Property autodiscovery As Integer
    Public Property idlescan As Integer
    Public Property idleclose As Integer
    Public Property skip_checksubscr As Integer
    Public Property sidtochan As Integer
    Public Property qmon As Integer
    Public Property poweroff As Integer
    Public Property nitoid As Integer
    Public Property diseqc_version As Integer
    Public Property diseqc_repeats As Integer
    Public Property extrapriority As Integer
    Public Property skip_initialscan As Integer
    Public Property disable_pmt_monitor As Integer
    Public Property local_latitude As Integer
    Public Property local_longitude As Integer
    Public Property full_mux_rx As Integer
    Public Property grace_period As Integer
    Public Property fesystem As Integer
    Public Property country As String
    Public Property antennapower As Integer
    Public Property tvhe_mode As Integer


End Class

Public Class dvbsatconf

    Public Property id As String
    Public Property port As Integer
    Public Property name As String
    Public Property satname As String
    Public Property comment As String
    Public Property lnb As String
    Public Property lnbpwr As Integer
    ''' <summary>
    ''' The leading underscore is needed because a Visual Basic identifier cannot start with a
    ''' digit.
    ''' </summary>
    Public Property _22khz As Integer
    Public Property longitude As Integer
    Public Property diseqc_mode As Integer
    Public Property position As Integer
    Public Property pseudo As Integer
    Public Property usermode As Integer
    Public Property motor As Integer
    Public Property clone As Integer
    Public Property swlegacy As Integer

End Class
