Imports System.Data.SQLite
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization
Imports ICSharpCode.SharpZipLib.GZip
Imports ICSharpCode.SharpZipLib.Tar
Imports Newtonsoft.Json

''' <summary>
''' Tabelle in memoria, impostazioni, traduzioni e lettura/scrittura del database TV.
''' </summary>
Module DatabaseTV

    ''' <summary>
    ''' Program settings shared across the module; CaricaTabelle reads its lingua field to pick the
    ''' language for translated combo text.
    ''' </summary>
    Public info_setting As New setting_program
    ''' <summary>Cartella in cui e' estratto il database aperto.</summary>
    Public pathBase As String = ""
    ''' <summary>UTF-8 senza BOM, come i file JSON del decoder.</summary>
    Public codifica As New System.Text.UTF8Encoding(False)

    ''' <summary>
    ''' Rows shown in the channel list, rebuilt by CaricaTabelle from tb_channels. ReadJSON, ReadDB
    ''' and CaricaTabelle only ever Add to these lists, so PulisciTabelle must empty them before
    ''' another database is read.
    ''' </summary>
    Public tb_Lista_Canali As New List(Of Lista_Canali)
    Public tb_channels As New List(Of channels)
    Public tb_channeltags As New List(Of channeltags)
    Public tb_lista_gruppi_preferiti As New List(Of Lista_gruppi_preferiti)
    Public tb_lista_canali_preferiti As New List(Of lista_canali_preferiti)
    ''' <summary>
    ''' AdeguaTabelle clears this list and then adds each favourite as it is inserted into psb.db,
    ''' so after a save it holds the rows that were written.
    ''' </summary>
    Public w_tb_lista_canali_preferiti As New List(Of lista_canali_preferiti)
    Public tb_enc_favorite_service As New List(Of enc_favorite_service)
    Public tb_dvbmuxes_dtt As New List(Of dvbmuxes_dtt)
    Public tb_dvbmuxes_sat As New List(Of dvbmuxes_sat)
    Public tb_dvbtransports_dtt As New List(Of dvbtransports_dtt)
    Public tb_dvbtransports_sat As New List(Of dvbtransports_sat)
    Public tb_dvbmuxes_dvbtransports_dtt As New List(Of dvbmuxes_dvbtransports_dtt)
    Public tb_dvbmuxes_dvbtransports_sat As New List(Of dvbmuxes_dvbtransports_sat)
    Public tb_dvbadapters As New List(Of dvbadapters)
    ''' <summary>
    ''' Neither ReadJSON nor ReadDB fills this list or the E2 lists below it, and PulisciTabelle
    ''' leaves them as they are, unlike tb_satelliti.
    ''' </summary>
    Public tb_importchannel As New List(Of importchannel)
    Public tb_satelliti As New List(Of Satelliti)
    Public tb_E2_Trasponder As New List(Of E2_Trasponder)
    Public tb_E2_service As New List(Of E2_Service)
    Public tb_E2_preferiti As New List(Of E2_Preferiti)

    ''' <summary>
    ''' Filled on the first CercaTraduzione call and then kept, so language.xml is read from disk
    ''' only once per run.
    ''' </summary>
    Private lingue As XElement

#Region "Impostazioni e lingue"

    ''' <summary>
    ''' The settings file always sits next to the executable, for both loading and writing.
    ''' </summary>
    Private Function FileSetting() As String
        Return Path.Combine(Application.StartupPath, "setting.xml")
    End Function

    ''' <summary>False quando il file delle impostazioni non c'e'.</summary>
    Public Function Setting_Load(ByRef setting As setting_program) As Boolean
        ' On a missing file the ByRef argument is left unchanged. Errors from a malformed file are
        ' thrown by Deserialize, not turned into False.
        If Not File.Exists(FileSetting()) Then Return False
        Using reader As New StreamReader(FileSetting())
            setting = CType(New XmlSerializer(GetType(setting_program)).Deserialize(reader), setting_program)
        End Using
        Return True
    End Function

    Public Sub Setting_Write(setting As setting_program)
        ' StreamWriter replaces any existing settings file rather than appending to it.
        Using writer As New StreamWriter(FileSetting())
            Dim serializer As New XmlSerializer(GetType(setting_program))
            serializer.Serialize(writer, setting)
        End Using
    End Sub

    ''' <summary>Testo della chiave nella lingua scelta (language.xml); la chiave stessa se manca.</summary>
    Public Function CercaTraduzione(chiave As String, lingua As String) As String
        If lingue Is Nothing Then lingue = XElement.Load(Path.Combine(Application.StartupPath, "language.xml"))
        ' A language is matched on its element's first attribute, whatever that attribute is
        ' called, while a text is matched on its "key" attribute. Only the first matching text is
        ' used.
        Dim testo = (From l In lingue.Elements("lang") Where l.FirstAttribute.Value = lingua
                     From t In l.Elements("text") Where t.Attribute("key").Value = chiave
                     Select t.Value).FirstOrDefault()
        ' When nothing matches, the key itself comes back, so CercaTraduzione("01-050", lingua)
        ' with no entry yields "01-050". An empty translation is still returned, because only
        ' Nothing falls back.
        Return If(testo, chiave)
    End Function

#End Region

#Region "JSON"

    ''' <summary>
    ''' Le classi hanno stream1..stream9 perche' un oggetto non puo' avere due volte la stessa
    ''' chiave; i file del decoder ripetono la chiave "stream".
    ''' </summary>
    Public Function multiple_to_Stream(json As String) As String
        ' Example: {"stream1":{...},"stream2":{...}} becomes {"stream":{...},"stream":{...}}. Only
        ' a single digit from 1 to 9 matches, so a key such as "stream10" is left as it is.
        Return Regex.Replace(json, """stream[1-9]""", """stream""")
    End Function

    ''' <summary>Il contrario di multiple_to_Stream: la n-esima chiave "stream" diventa streamN.</summary>
    Private Function Stream_to_multiple(json As String) As String
        ' The counter belongs to this call alone, so numbering restarts at 1 for each file. Three
        ' "stream" tokens become stream1, stream2 and stream3. Any quoted "stream" string is
        ' renumbered, whether it is a key or a value.
        Dim n As Integer = 0
        Return Regex.Replace(json, """stream""", Function(m)
                                                    n += 1
                                                    Return """stream" & n & """"
                                                End Function)
    End Function

    Private Sub ScriviJSON(file As String, oggetto As Object)
        Dim settings As New JsonSerializerSettings
        settings.NullValueHandling = NullValueHandling.Ignore
        settings.Formatting = Formatting.Indented
        ' Null properties are omitted and the output is indented. CRLF line breaks become LF, and
        ' the text is written as UTF-8 without a BOM, replacing any existing file.
        IO.File.WriteAllText(file, Replace(JsonConvert.SerializeObject(oggetto, settings), vbCrLf, vbLf), codifica)
    End Sub

#End Region

#Region "Archivio tar.gz"

    ''' <summary>Estrae l'archivio nella cartella, svuotata prima.</summary>
    Public Sub ExtractTarGZ(archivio As String, cartella As String)
        ' The target folder is removed recursively first, so anything left from a previously
        ' opened database is lost.
        If Directory.Exists(cartella) Then Directory.Delete(cartella, True)
        Directory.CreateDirectory(cartella)
        Using input As New GZipInputStream(File.OpenRead(archivio))
            Using tar = TarArchive.CreateInputTarArchive(input, System.Text.Encoding.UTF8)
                tar.ExtractContents(cartella)
            End Using
        End Using
    End Sub

    ''' <summary>Impacchetta l'albero della cartella, con percorsi relativi ad essa.</summary>
    Public Sub CreateTarGZ(archivio As String, cartella As String)
        ' Trailing separators are trimmed so that Substring(radice.Length + 1) skips exactly one
        ' separator. With cartella "C:\db\", the entry "C:\db\tvheadend\channels\1" is named
        ' "tvheadend/channels/1".
        Dim radice = Path.GetFullPath(cartella).TrimEnd("/"c, "\"c)
        Using output As New GZipOutputStream(File.Create(archivio))
            Using tar = TarArchive.CreateOutputTarArchive(output, System.Text.Encoding.UTF8)
                tar.RootPath = radice.Replace("\", "/")
                ' GetFileSystemEntries already lists every descendant, which is why WriteEntry is
                ' called with recursion off; recursing as well would add entries twice. Sorting
                ' gives a stable order in which a folder, being a prefix of its children, comes
                ' before them.
                For Each elemento In Directory.GetFileSystemEntries(radice, "*", SearchOption.AllDirectories).OrderBy(Function(f) f)
                    Dim entry = TarEntry.CreateEntryFromFile(elemento)
                    ' Folders get a trailing "/" so the entry is stored as a directory rather than
                    ' as an empty file.
                    entry.Name = elemento.Substring(radice.Length + 1).Replace("\", "/") & If(Directory.Exists(elemento), "/", "")
                    tar.WriteEntry(entry, False)
                Next
            End Using
        End Using
    End Sub

#End Region

#Region "Lettura"

    ''' <summary>
    ''' Every read and write path is built under pathBase, so pathBase must already point at the
    ''' extracted database.
    ''' </summary>
    Private Function Cartella(ParamArray parti() As String) As String
        Return Path.Combine({pathBase}.Concat(parti).ToArray())
    End Function

    ''' <summary>Legge i file JSON di tvheadend: canali, tag, adattatori, mux e transport.</summary>
    Public Sub ReadJSON()
        ' The channels folder is optional; without it tb_channels stays empty and every transport
        ' pair gets channel id 0.
        If Directory.Exists(Cartella("tvheadend", "channels")) Then
            ' Val sorts file names numerically, so "10" follows "9" instead of "1". A name that
            ' does not start with a number counts as 0.
            For Each f In Directory.GetFiles(Cartella("tvheadend", "channels")).OrderBy(Function(x) Val(Path.GetFileName(x)))
                tb_channels.Add(JsonConvert.DeserializeObject(Of channels)(File.ReadAllText(f)))
            Next
        End If
        For Each f In Directory.GetFiles(Cartella("tvheadend", "channeltags")).OrderBy(Function(x) Val(Path.GetFileName(x)))
            tb_channeltags.Add(JsonConvert.DeserializeObject(Of channeltags)(File.ReadAllText(f)))
        Next
        For Each f In Directory.GetFiles(Cartella("tvheadend", "dvbadapters"))
            Dim adapter = JsonConvert.DeserializeObject(Of dvbadapters)(File.ReadAllText(f))
            ' The adapter's displayname is always overwritten with its file name, whatever the
            ' JSON contained.
            adapter.displayname = Path.GetFileName(f)
            tb_dvbadapters.Add(adapter)
        Next
        ' Without a dvbmuxes folder, no mux or transport lists are filled, but the channels, tags
        ' and adapters read above are kept.
        If Not Directory.Exists(Cartella("tvheadend", "dvbmuxes")) Then Exit Sub

        ' Muxes are numbered 1, 2, 3… in sorted full-path order across all subfolders. Each mux's
        ' transports get the same number, which is the only link between the two lists, and it is
        ' recomputed on every read.
        Dim id_mux As Integer = 0
        For Each f In Directory.GetFiles(Cartella("tvheadend", "dvbmuxes"), "*", SearchOption.AllDirectories).OrderBy(Function(x) x)
            Dim json = File.ReadAllText(f)
            id_mux += 1
            ' Only the mux file name, not its subfolder, selects the transports folder, so
            ' same-named mux files in different subfolders share one transports folder.
            Dim cartella_trs = Cartella("tvheadend", "dvbtransports", Path.GetFileName(f))
            ' A mux with no transports folder gets an empty array and is still added.
            Dim transports = If(Directory.Exists(cartella_trs), Directory.GetFiles(cartella_trs).OrderBy(Function(x) x).ToArray(), New String() {})
            ' The file is parsed as terrestrial first only to read delivery_system. A value
            ' containing "DVBT", such as "DVBT2", keeps it terrestrial; anything else is parsed
            ' again as satellite.
            Dim mux_dtt = JsonConvert.DeserializeObject(Of dvbmuxes_dtt)(json)
            If mux_dtt.delivery_system.Contains("DVBT") Then
                Dim mux = mux_dtt
                mux.id = id_mux
                tb_dvbmuxes_dtt.Add(mux)
                For Each t In transports
                    ' The repeated "stream" keys are renumbered before parsing so that they land
                    ' in the stream1..stream9 properties instead of colliding.
                    Dim trs = JsonConvert.DeserializeObject(Of dvbtransports_dtt)(Stream_to_multiple(File.ReadAllText(t)))
                    trs.id = id_mux
                    tb_dvbtransports_dtt.Add(trs)
                    ' The pair's id is the channel id found by name, so every transport without a
                    ' matching channel shares id 0.
                    tb_dvbmuxes_dvbtransports_dtt.Add(New dvbmuxes_dvbtransports_dtt With {.id = IdCanale(trs.channelname), .dvbmuxes = mux, .dvbtransports = trs})
                Next
            Else
                Dim mux = JsonConvert.DeserializeObject(Of dvbmuxes_sat)(json)
                mux.id = id_mux
                tb_dvbmuxes_sat.Add(mux)
                For Each t In transports
                    Dim trs = JsonConvert.DeserializeObject(Of dvbtransports_sat)(Stream_to_multiple(File.ReadAllText(t)))
                    trs.id = id_mux
                    tb_dvbtransports_sat.Add(trs)
                    tb_dvbmuxes_dvbtransports_sat.Add(New dvbmuxes_dvbtransports_sat With {.id = IdCanale(trs.channelname), .dvbmuxes = mux, .dvbtransports = trs})
                Next
            End If
        Next
    End Sub

    ''' <summary>Il transport e' legato al canale dal nome; 0 quando nessun canale lo porta.</summary>
    Private Function IdCanale(nome As String) As Integer
        ' Names are compared exactly; when two channels share a name, the first in tb_channels
        ' wins.
        Dim canale = tb_channels.Find(Function(c) c.name = nome)
        Return If(canale Is Nothing, 0, canale.id)
    End Function

    ''' <summary>La coppia mux+transport (satellite o terrestre) del canale; Nothing se non c'e'.</summary>
    Private Function MuxTransport(idcanale As Integer) As Object
        ' Satellite pairs are searched first, so a channel id present in both lists resolves to
        ' satellite. CObj gives both branches the type Object, and callers reach dvbmuxes and
        ' dvbtransports on it by late binding.
        Return If(CObj(tb_dvbmuxes_dvbtransports_sat.Find(Function(p) p.id = idcanale)), tb_dvbmuxes_dvbtransports_dtt.Find(Function(p) p.id = idcanale))
    End Function

    ''' <summary>Legge gruppi e preferiti da pineone/psb.db.</summary>
    Public Sub ReadDB()
        Using cn As New SQLiteConnection("Data Source=" & Cartella("pineone", "psb.db") & ";Version=3;")
            cn.Open()
            Using cmd = cn.CreateCommand()
                ' A group's tagid becomes its id, which favourites refer to through their own
                ' tagid.
                cmd.CommandText = "SELECT name, tagid, type FROM enc_favorite_group ORDER BY _id"
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        tb_lista_gruppi_preferiti.Add(New Lista_gruppi_preferiti With {.name = rd.GetString(0), .id = rd.GetInt32(1), .type = rd.GetInt32(2)})
                    End While
                End Using
                cmd.CommandText = "SELECT _id, number, name, groupname, tagid FROM enc_favorite_service ORDER BY _id"
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        tb_enc_favorite_service.Add(New enc_favorite_service With {._id = rd.GetInt32(0), .number = rd.GetInt32(1), .name = rd.GetString(2), .groupname = rd.GetString(3), .tagid = rd.GetInt32(4)})
                    End While
                End Using
            End Using
        End Using

        ' Each favourite is joined three ways: to its group through tagid, to a channel through
        ' number, and to the mux and transport pair through the same number.
        For Each fav In tb_enc_favorite_service
            Dim gruppo = tb_lista_gruppi_preferiti.Find(Function(g) g.id = fav.tagid)
            Dim canale = tb_channels.Find(Function(c) c.id = fav.number)
            Dim preferito As New lista_canali_preferiti With {.id = fav._id, .idgroup = fav.tagid, .idchannel = fav.number, .name = fav.name}
            ' With no matching group, type keeps its default; with no channel, lock and hide do
            ' too.
            If gruppo IsNot Nothing Then preferito.type = gruppo.type
            If canale IsNot Nothing Then
                preferito.lock = canale.lock
                preferito.hide = canale.hide
            End If
            Dim coppia = MuxTransport(fav.number)
            If coppia IsNot Nothing Then
                preferito.stype = coppia.dvbtransports.stype
                preferito.scramble = coppia.dvbtransports.scrambled
                preferito.delivery_system = coppia.dvbmuxes.delivery_system
            End If
            tb_lista_canali_preferiti.Add(preferito)
        Next
    End Sub

    ''' <summary>Costruisce la lista canali e mostra tabelle, satelliti e contatori nella finestra.</summary>
    Public Sub CaricaTabelle()
        ' Each channel gives one row, whose id and idchannel are both the channel id. Tuning
        ' fields stay empty when no mux and transport pair carries the channel.
        For Each canale In tb_channels
            Dim riga As New Lista_Canali With {.id = canale.id, .idchannel = canale.id, .channel = canale.name, .hide = canale.hide, .lock = canale.lock}
            Dim coppia = MuxTransport(canale.id)
            If coppia IsNot Nothing Then
                riga.freq = coppia.dvbmuxes.frequency.ToString
                riga.possat = coppia.dvbmuxes.netconfs
                riga.stype = coppia.dvbtransports.stype
                riga.scramble = coppia.dvbtransports.scrambled
                riga.delivery_system = coppia.dvbmuxes.delivery_system
                riga.sid = coppia.dvbtransports.service_id
            End If
            tb_Lista_Canali.Add(riga)
        Next

        DB_Editor.objListaCanali.SetObjects(tb_Lista_Canali)
        DB_Editor.objGruppi.SetObjects(tb_lista_gruppi_preferiti)
        DB_Editor.objPreferiti.SetObjects(tb_lista_canali_preferiti)
        ' The integer count is converted implicitly to the label's text.
        DB_Editor.tsslGruppi.Text = tb_lista_gruppi_preferiti.Count
        DB_Editor.cbSatelliti.Items.Clear()
        ' The first entry uses translation key "01-050" with value 999, which keeps it apart from
        ' the satellite entries' values.
        DB_Editor.cbSatelliti.Items.Add(New DictionaryEntry(CercaTraduzione("01-050", info_setting.lingua), 999))
        ' Each distinct, sorted netconfs value gets the entry count at the moment it is added as
        ' its value. With two satellites, they get 1 and 2 after the first entry.
        For Each sat In tb_Lista_Canali.Select(Function(c) c.possat).Where(Function(p) p IsNot Nothing).Distinct().OrderBy(Function(p) p)
            DB_Editor.cbSatelliti.Items.Add(New DictionaryEntry(sat, DB_Editor.cbSatelliti.Items.Count))
        Next
        ' Selecting index 0 starts the combo on the 999 entry.
        DB_Editor.cbSatelliti.SelectedIndex = 0
        DB_Editor.Gestione_CUT_PASTE()
    End Sub

#End Region

#Region "Scrittura"

    ''' <summary>Svuota le tabelle del database aperto e le liste della finestra.</summary>
    Public Sub PulisciTabelle()
        tb_Lista_Canali.Clear()
        tb_channels.Clear()
        tb_channeltags.Clear()
        tb_lista_gruppi_preferiti.Clear()
        tb_lista_canali_preferiti.Clear()
        w_tb_lista_canali_preferiti.Clear()
        tb_enc_favorite_service.Clear()
        tb_dvbmuxes_dtt.Clear()
        tb_dvbmuxes_sat.Clear()
        tb_dvbtransports_dtt.Clear()
        tb_dvbtransports_sat.Clear()
        tb_dvbmuxes_dvbtransports_dtt.Clear()
        tb_dvbmuxes_dvbtransports_sat.Clear()
        tb_dvbadapters.Clear()
        tb_satelliti.Clear()
        ' Passing Nothing unbinds the window's lists so they no longer show the cleared tables.
        DB_Editor.objListaCanali.SetObjects(Nothing)
        DB_Editor.objGruppi.SetObjects(Nothing)
        DB_Editor.objPreferiti.SetObjects(Nothing)
    End Sub

    ''' <summary>
    ''' Riporta le modifiche nei file prima del salvataggio: gruppi e preferiti in psb.db e nei
    ''' tag, hide e lock nei canali.
    ''' </summary>
    Public Sub AdeguaTabelle()
        w_tb_lista_canali_preferiti.Clear()
        Using cn As New SQLiteConnection("Data Source=" & Cartella("pineone", "psb.db") & ";Version=3;")
            cn.Open()
            ' The deletes and inserts commit together; an exception before Commit leaves the
            ' transaction uncommitted when it is disposed.
            Using transaction = cn.BeginTransaction()
                Dim cmd As SQLiteCommand = cn.CreateCommand
                ' Resetting SQLITE_SEQUENCE restarts the autoincrement, so the rewritten rows get
                ' _id values 1, 2, 3… in list order.
                cmd.CommandText = "delete from enc_favorite_group; delete from enc_favorite_service; UPDATE SQLITE_SEQUENCE SET SEQ=0 WHERE NAME IN ('enc_favorite_group', 'enc_favorite_service')"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO enc_favorite_group (name, mode, tagid, type) VALUES (@name, 0, @tagid, @type)"
                For Each gruppo In tb_lista_gruppi_preferiti
                    ' One command object is reused, so its parameters are cleared before each
                    ' row's values are added.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@name", gruppo.name)
                    cmd.Parameters.AddWithValue("@tagid", gruppo.id)
                    cmd.Parameters.AddWithValue("@type", gruppo.type)
                    cmd.ExecuteNonQuery()
                Next
                cmd.CommandText = "INSERT INTO enc_favorite_service (number, name, groupname, tagid) VALUES (@number, @name, @groupname, @tagid)"
                For Each preferito In tb_lista_canali_preferiti
                    Dim gruppo = tb_lista_gruppi_preferiti.Find(Function(g) g.id = preferito.idgroup)
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@number", preferito.idchannel)
                    cmd.Parameters.AddWithValue("@name", preferito.name)
                    ' groupname is copied from the group with the favourite's idgroup; it is
                    ' written empty when no such group exists.
                    cmd.Parameters.AddWithValue("@groupname", If(gruppo Is Nothing, "", gruppo.name))
                    cmd.Parameters.AddWithValue("@tagid", preferito.idgroup)
                    cmd.ExecuteNonQuery()
                    w_tb_lista_canali_preferiti.Add(preferito)
                Next
                transaction.Commit()
            End Using
        End Using

        ' Every tag file is deleted, then only groups with id above 5 get one written, so groups 1
        ' to 5 are left without a tag file.
        For Each f In Directory.GetFiles(Cartella("tvheadend", "channeltags"))
            File.Delete(f)
        Next
        For Each gruppo In tb_lista_gruppi_preferiti.Where(Function(g) g.id > 5)
            ' An existing tag is reused to keep its icon, comment and flags; a new one gets empty
            ' strings, 0 for internal and titledIcon, and 1 for enabled.
            Dim tag = tb_channeltags.Find(Function(t) t.id = gruppo.id)
            If tag Is Nothing Then
                tag = New channeltags With {.id = gruppo.id, .icon = "", .comment = "", .internal = 0, .titledIcon = 0, .enabled = 1}
                tb_channeltags.Add(tag)
            End If
            tag.name = gruppo.name
            tag.type = gruppo.type
            ScriviJSON(Cartella("tvheadend", "channeltags", tag.id.ToString), tag)
        Next

        For Each canale In tb_channels
            ' A channel's tags are rebuilt as the distinct group ids of its favourites, including
            ' groups 1 to 5. A channel with no favourites gets an empty list.
            canale.tags = tb_lista_canali_preferiti.Where(Function(p) p.idchannel = canale.id).Select(Function(p) p.idgroup).Distinct().ToList()
            ScriviJSON(Cartella("tvheadend", "channels", canale.id.ToString), canale)
        Next
    End Sub

    ''' <summary>Prossimo id libero per un gruppo: il piu' alto piu' uno.</summary>
    Public Function new_maxidgroup() As Integer
        ' Example: with group ids 3 and 7 the result is 8. Gaps below the highest id are never
        ' reused.
        If tb_lista_gruppi_preferiti.Count = 0 Then Return 1
        Return tb_lista_gruppi_preferiti.Max(Function(g) g.id) + 1
    End Function

#End Region

End Module

Public Class channels
    Public Property channel_grant As Integer
    Public Property channel_number As Integer
    Public Property channel_service_number As Integer
    Public Property dvr_extra_time_post As Integer
    Public Property dvr_extra_time_pre As Integer
    Public Property hide As Integer
    Public Property id As Integer
    Public Property lock As Integer
    Public Property name As String
    ''' <summary>
    ''' Starts as an empty list, so a channel file without tags still gives a usable list.
    ''' AdeguaTabelle replaces it before the file is written back.
    ''' </summary>
    Public Property tags As New List(Of Integer)
End Class

''' <summary>
''' Read from tvheadend/channeltags, and written back by AdeguaTabelle under its id as file name.
''' </summary>
Public Class channeltags
    Public Property name As String
    Public Property id As Integer
    Public Property type As Integer
    Public Property icon As String
    Public Property comment As String
    Public Property internal As Integer
    Public Property titledIcon As Integer
    Public Property enabled As Integer
End Class

Public Class Stream_dvbtransports
    Public Property pid As Integer
    Public Property type As String
    Public Property position As Integer
End Class
