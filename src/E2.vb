''' <summary>
''' One service row. Numeric fields start at -1 to mark them unset, but id and Flags start at 0, so
''' a 0 there does not show that the value is missing.
''' </summary>
Public Class E2_Service


    ' colum name:    id	sid	namespaces	tid	nid	typeService	numeroprogramma	service_name	provider_name	FEC	namespace	flags	bNoSDT	bskip bNoPMT blocked bNew	pcr	pmt	txt	aspect_ratio	use_ac3	version	audio_channel audio_ac3_delay 	audio_delay subtitle	conditional_access	scrambled		timestamp_delay			cached_pid_ac3	cached_pid_teletext	cached_pid_subtitle

    Public Property id As UInteger = 0
    ''' <summary>
    ''' DVB service, transport stream and network ids are unsigned 16-bit values, so -1 cannot clash
    ''' with a real id.
    ''' </summary>
    Public Property SID As Integer = -1
    Public Property NameSpaces As String = String.Empty
    Public Property TID As Integer = -1
    Public Property NID As Integer = -1
    Public Property Servicetype As Integer = -1
    Public Property ServiceNumber As Integer = -1
    Public Property NomeCanale As String = String.Empty
    Public Property Provider As String = String.Empty
    Public Property lock As Boolean = False
    Public Property Flags As Integer = 0
    Public Property bNoSDT As Boolean = False
    Public Property bskip As Boolean = False
    Public Property bNoPMT As Boolean = False
    Public Property blocked As Boolean = False
    Public Property bNew As Boolean = False
    Public Property VideoPID As Integer = -1
    Public Property AudioPID As Integer = -1
    Public Property TeletextPID As Integer = -1
    Public Property PCRPID As Integer = -1
    Public Property AC3PID As Integer = -1
    Public Property VideoType As Integer = -1
    Public Property AudioChannel As Integer = -1
    Public Property AC3Delay As Integer = -1
    Public Property PCMDelay As Integer = -1
    Public Property SubtitlePID As Integer = -1


End Class

''' <summary>
''' One transponder's tuning parameters. It has the same NameSpaces, TID and NID fields as
''' E2_Service.
''' </summary>
Public Class E2_Trasponder

    'colum name:      id	namespaces	FEC	tsid	onid	systemDVB	frequenza	symbolrate	polarization	inversion	flags	pos	MODULATION	roll_off pilot	system	bandwidth	code_rate_ip	code_rate_lp	phase	guard	interval	stream_id	transmission_mode	is_id

    Public Property id As UInteger = 0
    Public Property NameSpaces As String = String.Empty
    Public Property TID As Integer = -1
    Public Property NID As Integer = -1
    Public Property StandardDVB As String = String.Empty
    Public Property frequency As Integer = -1
    Public Property SymRate As Integer = -1
    Public Property Polarization As Integer = -1
    Public Property FEC As Integer = -1
    Public Property satPos As Integer = -1
    Public Property Inversion As Integer = -1
    ''' <summary>
    ''' Unlike most fields here, this field and Modulation start at 0 rather than -1, so a new
    ''' instance cannot tell an unset value from a real 0.
    ''' </summary>
    Public Property StandardTrasm As Integer = 0
    Public Property TrasponderFlag As Integer = -1
    Public Property Modulation As Integer = 0
    Public Property RollOff As Integer = -1
    Public Property pilot As Integer = -1
    Public Property bandwidth As Integer = -1
    Public Property code_rate_HP As Integer = -1
    Public Property code_rate_LP As Integer = -1
    Public Property transmission_mode As Integer = -1
    Public Property guard_interval As Integer = -1
    Public Property hierarchy As Integer = -1
    Public Property flags As Integer = -1
    Public Property system As Integer = -1
    Public Property plpid As Integer = -1
    Public Property input_stream_id As Integer = -1
    ''' <summary>
    ''' This is a Long, unlike the other numeric fields, so it can hold values beyond the Integer
    ''' range. It is still -1 when unset.
    ''' </summary>
    Public Property pls_code As Long = -1
    Public Property pls_mode As Integer = -1


End Class

''' <summary>
''' One channel entry inside a bouquet. IDPreferiti picks the bouquet and IDBouquet the entry, and
''' both stay -1 until assigned.
''' </summary>
Public Class E2_Preferiti

    Public Property IDBouquet As Integer = -1 '--indice che indica il canale inserito nel bouquet
    Public Property IDPreferiti As Integer = -1 '--indice che indica il bouquet 
    Public Property BouquetName As String = String.Empty 'nome del bouquet
    Public Property Description As String = String.Empty 'descrizione del bouquet
    Public Property TypeBouquet As Integer = -1 '--tipo del bouquet -- tv = 0  0 = tv /  1 = sat tv / 2 = terrestre Tv / 3 = cavo Tv / 4 = Sat Tv / 5 = iptv / 6 stream gennerico
    Public Property NameSpaces As String = String.Empty ' Namespae.sid.tsid.onid
    Public Property TID As Integer = -1 '--tsid
    Public Property NID As Integer = -1 '--onid serve da identificare la rete del ripetitore con un valore intero il mux da cui proviene il canale
    Public Property SID As Integer = -1 '-- indice che indentifica il canale
    Public Property IdentService As Integer = -1 '-- numerio di identificazione del bouquet
    Public Property ServiceType As Integer = -1 '-- tipo di servizio endigma3 servicetype  tv = 1  radio = 2  tipo di servozio gestito da enigma
    Public Property FavoriteType As Integer = -1 '-- tipo di favorite utilizzato da enigma 2
    Public Property url As String = String.Empty ' url di streaming in caso di iptv

End Class


''' <summary>
''' A new instance holds "english" and "0.1" until other values are assigned.
''' </summary>
Public Class setting_program
    Public Property lingua As String = "english"
    Public Property version As String = "0.1"
End Class
