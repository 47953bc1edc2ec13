' Declares plain property-only data holders for favourite channels, favourite groups, channel
' rows, encoded favourite services and satellites, with no logic of their own, so the code that
' fills them decides what each value means. The first three classes are marked Serializable, so
' .NET serializers that require that attribute accept them, while enc_favorite_service and
' Satelliti lack it.
Imports System.Data.SQLite
Imports Newtonsoft.Json

#Region "Canali Preferiti"

<Serializable()> Public Class lista_canali_preferiti

    Public Property id As Integer
    Public Property idchannel As Integer
    Public Property stype As Integer
    Public Property name As String
    Public Property idgroup As Integer
    Public Property lock As Integer
    Public Property hide As Integer
    Public Property scramble As Integer

    Public Property type As Integer

    'Lo uso solo per favlist
    Public delivery_system As String

End Class

<Serializable()> Public Class Lista_gruppi_preferiti

    Public Property name As String
    Public Property id As Integer
    Public Property type As Integer

End Class


#End Region

#Region "sat.radio del DB"

<Serializable()> Public Class Lista_Canali

    Public Property id As Integer
    Public Property idchannel As Integer
    Public Property channel As String
    Public Property freq As String
    Public Property possat As String
    Public Property stype As Integer
    Public Property scramble As Integer
    Public Property delivery_system As String
    Public Property hide As Integer
    Public Property lock As Integer
    Public Property sid As Integer

End Class

#End Region


#Region "Dvbsat"

Public Class enc_favorite_service

    Public Property _id As Integer
    Public Property number As Integer
    Public Property name As String
    Public Property groupname As String
    Public Property tagid As Integer

End Class

#End Region


Public Class Satelliti

    ''' <summary>
    ''' Defaults to -1, so a Satelliti created without assigning pos reads back -1 rather than 0.
    ''' </summary>
    Public Property pos As Integer = -1
    Public Property Descrizione As String

End Class
