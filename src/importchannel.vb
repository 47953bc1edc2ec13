''' <summary>
''' Holds one imported channel record as a flat set of mutable auto-implemented properties, with no
''' logic and no checking or conversion of assigned values.
''' </summary>
Public Class importchannel
    ''' <summary>
    ''' Unset Integer properties stay 0 and unset String properties stay Nothing, so an unassigned
    ''' integer looks the same as a real zero.
    ''' </summary>
    Public Property Pos As Integer
    Public Property Satellite As String
    Public Property PosOrbitale As String
    Public Property Frequence As Integer
    Public Property Pol As String
    Public Property Txp As Integer
    Public Property Beam As String
    Public Property Standard As String
    Public Property Modulation As String
    Public Property SR As Integer
    Public Property FEC As String
    Public Property Network As String
    Public Property bitrate As Integer
    Public Property NID As Integer
    Public Property TID As Integer
    Public Property Nome As String
    Public Property Paese As String
    Public Property Categoria As String
    Public Property Bouquet As String
    Public Property Codifica As String
    Public Property SID As Integer
    Public Property VPID As Integer
    ''' <summary>
    ''' None of the three audio lists is initialized here, so each starts as Nothing and must be
    ''' assigned before Add is called on it.
    ''' </summary>
    Public Property Audio_pid As List(Of Integer)
    Public Property Audio_type As List(Of String)
    Public Property Audio_lang As List(Of String)
    Public Property PMT As Integer
    Public Property PCR As Integer
    Public Property TXT As String
    Public Property ServiceType As Integer
    Public Property aggiornamento As String
End Class
