' Builds a receiver settings package from online channel lists. The form downloads an index of
' satellite list files, and the user checks the ones to import. ReadFile parses each checked file
' into tb_importchannel. CaricaDati then reads satellites and transponders from the scan files of
' a base archive extracted to pathBase, snaps frequencies to them and finds the adapters. It
' writes tags, muxes, transports, channels and satellite configurations as JSON files and fills
' the favourite and service tables of an SQLite database in one ordered pass. btCompressione later
' packs pathBase back into a tar.gz archive.
Imports System.Data.SQLite
Imports System.Net
Imports Newtonsoft.Json

Public Class frmImport
    ''' <summary>
    ''' Transponders read from the scan files by CaricaSat, one entry per position, frequency,
    ''' polarisation, symbol rate and FEC. Normalizzafrequenze uses them only to snap imported
    ''' frequencies to known ones. Nothing here clears the list, so it keeps growing for as long as
    ''' the form is open.
    ''' </summary>
    Private tb_sat_app As New List(Of importchannel)
    ''' <summary>
    ''' Number of checked list items, kept by lvSatelliti_ItemCheck. When it falls to zero, both
    ''' buttons are disabled.
    ''' </summary>
    Dim numcheck As Integer = 0
    ''' <summary>
    ''' Sets every caption from CercaTraduzione with the language in info_setting.
    ''' </summary>
    Sub New()
        InitializeComponent()
        csmCheck_SelezionaTutti.Text = CercaTraduzione("02-001", info_setting.lingua)
        csmCheck_DeselezionaTutti.Text = CercaTraduzione("02-002", info_setting.lingua)
        Label1.Text = CercaTraduzione("03-001", info_setting.lingua)
        btImporta.Text = CercaTraduzione("02-004", info_setting.lingua)
        btAnnulla.Text = CercaTraduzione("02-005", info_setting.lingua)
        btCompressione.Text = CercaTraduzione("03-002", info_setting.lingua)
        Me.Text = CercaTraduzione("03-003", info_setting.lingua)
    End Sub

    ''' <summary>
    ''' Reads the index one line at a time. The first "|" field is the file name of a list, and the
    ''' second is the text shown. The list is read with a synchronous call on the UI thread, so the
    ''' window waits until the download ends.
    ''' </summary>
    Private Sub frmImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim url As String = "http://satlists.example/dati/Satellitiking.txt"
        Dim client As New WebClient()
        Dim reader As IO.StreamReader
        Try
            reader = New IO.StreamReader(client.OpenRead(url))
        Catch ex As Exception
            ' Without the list server the window shows the error and closes.
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error")
            Me.Close()
            Exit Sub
        End Try
        ' Holds the file name of the previous line. A name is skipped only when it repeats the
        ' line just before it, so the index must keep duplicates together.
        Dim ogroup As String = ""

        While reader.EndOfStream = False
            Dim values() As String = Split(reader.ReadLine, "|")
            If values(0) <> ogroup Then
                ogroup = values(0)
                ' The file name goes into the item's image key, which btImporta_Click later uses
                ' to build the download address of that list.
                lvSatelliti.Items.Add(values(1), values(0))
            End If
        End While
        reader.Close()
        client.Dispose()

        ' Checkboxes are turned on only after the items are added.
        lvSatelliti.CheckBoxes = True

    End Sub

    Private Sub btAnnulla_Click(sender As Object, e As EventArgs) Handles btAnnulla.Click
        ' Close ends the dialog; the caller disposes it after ShowDialog.
        Me.Close()
    End Sub


    ''' <summary>
    ''' Runs in order: download and parse every checked list, log, reset the tables, extract the
    ''' base archive, then build everything with CaricaDati. A failure while downloading a list is
    ''' not caught here, and the import button then stays disabled.
    ''' </summary>
    Private Sub btImporta_Click(sender As Object, e As EventArgs) Handles btImporta.Click
        If lvSatelliti.CheckedItems.Count = 0 Then
            Exit Sub
        End If

        Dim numrec As Integer = 0
        lbinfo.Items.Clear()
        ' tb_importchannel collects rows from all the selected lists, so it is emptied once here
        ' before the first file is read.
        tb_importchannel.Clear()

        ' Disabled for the whole import and enabled again only at the end, so a second click
        ' cannot start an overlapping import while DoEvents lets the UI handle clicks.
        btImporta.Enabled = False
        ' Items are typed as Object, so Checked, ImageKey and Text are resolved at run time.
        For Each item As Object In lvSatelliti.Items
            If item.checked = True Then
                Dim url As String = "http://satlists.example/dati/" & item.imagekey.ToString
                Dim client As New WebClient()
                Dim reader As New IO.StreamReader(client.OpenRead(url))

                ' ReadFile resets numrec to zero on entry, so the logged count covers only this
                ' file. The rows themselves build up in tb_importchannel.
                ReadFile(reader, numrec)
                reader.Close()
                client.Dispose()
                writeLog(Now.ToString + " " + item.text + " rec: " + numrec.ToString)
                ' Lets the log list box repaint between downloads.
                Application.DoEvents()
            End If
        Next

        Me.Cursor = Cursors.WaitCursor

        'pulisco tabelle 
        PulisciTabelle()
        writeLog(Now.ToString & " Clear tables")

        'apro il database
        pathBase = "C:/ftpTemp/dinobot_base"
        ' pathBase is shared with CaricaDati and btCompressione. Each import extracts the
        ' tvdata.tar.gz next to the executable into this fixed folder, and all later reads and
        ' writes go there.
        writeLog(Now.ToString & " start extraction database")
        ExtractTarGZ(Application.StartupPath & "/tvdata.tar.gz", pathBase)
        writeLog(Now.ToString & " end extraction database")
        writeLog(Now.ToString & " start import from internet")
        Application.DoEvents()

        ' Expects tb_importchannel to be filled and the archive to be extracted by this point.
        CaricaDati()

        writeLog(Now.ToString & " end import from internet")
        Me.Cursor = Cursors.Default
        MsgBox(CercaTraduzione("03-004", info_setting.lingua))
        ' Compression becomes available only after a complete import. lvSatelliti_ItemCheck turns
        ' it off again when the selection changes.
        btCompressione.Enabled = True
        btImporta.Enabled = True

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Turns tb_importchannel into tvheadend JSON files and SQLite rows. The order matters.
    ''' Satellites and adapters are loaded first, then the tags are created and their ids given out
    ''' in sequence. Channel rows look those tags up by name. Finally the sorted channels are walked
    ''' once to write muxes, transports, channels and services.
    ''' </summary>
    Private Sub CaricaDati()
        Dim netconfs_sat As String = ""
        ' Tag id of the current position, given to every channel as its first tag. It is set each
        ' time the position changes.
        Dim channeltag As String = 0
        ' oPos, oFrequency and oPol remember the previous sorted row. A difference from that row
        ' means a new satellite or a new mux.
        Dim oPos As Integer = -1
        Dim oFrequency As Integer = -1
        Dim oPol As String = ""
        ' index_mux_t numbers all muxes, index_mux_s numbers satellite positions and is used as
        ' the satconf id, and index_trs numbers channels and services. All start at zero and are
        ' raised before use, so the ids are 1-based.
        Dim index_mux_t As Integer = 0
        Dim index_mux_s As Integer = 0
        Dim index_trs As Integer = 0
        ' Directory names of the last terrestrial and the last satellite mux written. Transports
        ' are stored under the name of the mux they belong to.
        Dim satconf_path As String = ""
        Dim mux_path As String = ""

        '**************************
        'carico Satelliti e adapter
        '**************************
        CaricaSat()
        ' CaricaSat must run first, because Normalizzafrequenze searches the transponders it
        ' loads. CercaAdapter must run before CreaCartelle, because the folder paths use the
        ' adapter file names it finds.
        Normalizzafrequenze()
        CercaAdapter()
        CreaCartelle()

        ' One counter for every tag, so tag ids are unique across all tag types. Later tags look
        ' up earlier ones only by name.
        Dim index_Channels As Integer = 1

        '*************************
        'carico tb_channeltegs
        '*************************
        writeLog(Now.ToString & " load FAV")


        '************************************************************************************
        'preferiti
        '************************************************************************************

        For i = 1 To 5
            ' Five favourite tags of type 3 take ids 1 to 5. The favourite-group loop below writes
            ' no JSON file for ids up to 5.
            Dim o_chaneltags As New channeltags
            o_chaneltags.name = "FAV" & i.ToString
            o_chaneltags.id = index_Channels
            o_chaneltags.type = 3
            o_chaneltags.icon = ""
            o_chaneltags.comment = ""
            o_chaneltags.internal = 0
            o_chaneltags.titledIcon = 0
            o_chaneltags.enabled = 1
            tb_channeltags.Add(o_chaneltags)
            index_Channels += 1
        Next


        'crea satelliti 
        Dim temp_channel As New channeltags
        ' The tag for position 8888 is named after its description, "it-All", added by CaricaSat.
        ' It takes id 6 and type 11, and it becomes the first tag of each channel on that
        ' position.
        temp_channel.name = tb_satelliti.Find(Function(f) f.pos = 8888).Descrizione
        temp_channel.id = index_Channels
        temp_channel.type = 11
        temp_channel.icon = ""
        temp_channel.comment = ""
        temp_channel.internal = 0
        temp_channel.titledIcon = 0
        temp_channel.enabled = 1
        tb_channeltags.Add(temp_channel)
        index_Channels += 1

        '************************************************************************************
        'Servicestype
        '************************************************************************************
        temp_channel = New channeltags
        ' FTA and Scrambled are type-7 tags with ids 7 and 8. Every channel later gets exactly one
        ' of them, looked up by name.
        temp_channel.name = "FTA"
        temp_channel.id = index_Channels
        temp_channel.type = 7
        temp_channel.icon = ""
        temp_channel.comment = ""
        temp_channel.internal = 0
        temp_channel.titledIcon = 0
        temp_channel.enabled = 1
        tb_channeltags.Add(temp_channel)
        index_Channels += 1

        temp_channel = New channeltags
        temp_channel.name = "Scrambled"
        temp_channel.id = index_Channels
        temp_channel.type = 7
        temp_channel.icon = ""
        temp_channel.comment = ""
        temp_channel.internal = 0
        temp_channel.titledIcon = 0
        temp_channel.enabled = 1
        tb_channeltags.Add(temp_channel)
        index_Channels += 1


        '************************************************************************************
        'codifica satellite
        '************************************************************************************
        Dim o_chaneltags_sat As channeltags
        ' One type-4 tag is added for each satellite position in the import, sorted by position
        ' and excluding 8888 and positions with no scan file, so these ids follow on from 8 in
        ' position order. The tag name is the scan-file name for that position.
        For Each i In (From tb1 In tb_importchannel
                       Where tb1.Pos <> 8888 AndAlso tb_satelliti.Exists(Function(f) f.pos = tb1.Pos)
                       Order By tb1.Pos
                       Select tb1.Pos).Distinct
            o_chaneltags_sat = New channeltags
            o_chaneltags_sat.name = tb_satelliti.Find(Function(f) f.pos = i).Descrizione
            o_chaneltags_sat.id = index_Channels
            o_chaneltags_sat.type = 4
            o_chaneltags_sat.icon = ""
            o_chaneltags_sat.comment = ""
            o_chaneltags_sat.internal = 0
            o_chaneltags_sat.titledIcon = 0
            o_chaneltags_sat.enabled = 1

            tb_channeltags.Add(o_chaneltags_sat)
            index_Channels += 1
        Next


        '************************************************************************************
        'bouquet
        '************************************************************************************
        For Each i In (From tb1 In tb_importchannel
                       Where tb1.Bouquet <> ""
                       Order By tb1.Bouquet
                       Select nomeBouquet = tb1.Bouquet).Distinct
            ' One type-5 tag for each different non-empty bouquet name, sorted by name. Its ids
            ' follow the satellite tags. Channel rows find it by name, so each bouquet in the data
            ' has a tag.
            Dim o_chaneltags_bouquet = New channeltags
            o_chaneltags_bouquet.name = i
            o_chaneltags_bouquet.id = index_Channels
            o_chaneltags_bouquet.type = 5
            o_chaneltags_bouquet.icon = ""
            o_chaneltags_bouquet.comment = ""
            o_chaneltags_bouquet.internal = 0
            o_chaneltags_bouquet.titledIcon = 0
            o_chaneltags_bouquet.enabled = 1
            tb_channeltags.Add(o_chaneltags_bouquet)
            index_Channels += 1
        Next


        'carico preferiti json 
        '*************************
        writeLog(Now.ToString & " load tb_channeltags")
        Application.DoEvents()

        ' The psb.db comes from the extracted archive. All group rows are written in one
        ' transaction, so a failure rolls back the delete as well.
        Using cn As New SQLiteConnection("Data Source=" & pathBase & "/pineone/psb.db;Version=3;")
            '    'apro connesione 
            cn.Open()
            Using transaction = cn.BeginTransaction()
                Dim cmd As SQLiteCommand = cn.CreateCommand
                ' Empties the group table and resets its AUTOINCREMENT counter in SQLITE_SEQUENCE,
                ' so the new rows are numbered again from 1.
                cmd.CommandText = "delete from enc_favorite_group; UPDATE SQLITE_SEQUENCE SET SEQ=0 WHERE NAME='enc_favorite_group'"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "INSERT INTO enc_favorite_group (name, mode, tagid, type) VALUES (@name, @mode, @tagid, @type )"
                ' Parameters are created once with placeholder values and only their Value changes
                ' for each row. The same command runs once per tag.
                cmd.Parameters.AddWithValue("@name", "")
                cmd.Parameters.AddWithValue("@mode", "")
                cmd.Parameters.AddWithValue("@tagid", "")
                cmd.Parameters.AddWithValue("@type", "")

                ' Every tag, favourites included, gets a row in enc_favorite_group with mode 0,
                ' its id as tagid and its type.
                For Each tb In tb_channeltags
                    cmd.Parameters("@name").Value = tb.name
                    cmd.Parameters("@mode").Value = 0
                    cmd.Parameters("@tagid").Value = tb.id
                    cmd.Parameters("@type").Value = tb.type
                    cmd.ExecuteNonQuery()

                    ' Tags with id above 5, meaning everything except FAV1 to FAV5, are also
                    ' written as channeltags JSON files named by the tag id. Only the id and type
                    ' come from the source tag, and the rest is filled with fixed values.
                    If tb.id > 5 Then
                        Dim temp_channetags As New channeltags
                        temp_channetags.enabled = 1 'enabled
                        temp_channetags.internal = 0 'internal
                        temp_channetags.titledIcon = 0 'titleicon
                        temp_channetags.name = tb.name 'name
                        temp_channetags.comment = "" 'comment
                        temp_channetags.icon = "" 'icon
                        temp_channetags.id = tb.id
                        temp_channetags.type = tb.type

                        Dim jsonSettings As New JsonSerializerSettings
                        jsonSettings.NullValueHandling = NullValueHandling.Ignore
                        jsonSettings.Formatting = Formatting.Indented

                        ' The serialiser's CRLF line endings are turned into LF before the file is
                        ' written, as is done for every JSON file in this method.
                        Dim jsonData = Replace(JsonConvert.SerializeObject(temp_channetags, jsonSettings), vbCrLf, vbLf)

                        System.IO.File.WriteAllText(pathBase & "/tvheadend/channeltags/" & tb.id.ToString, jsonData, codifica)

                    End If

                Next
                ' Committing after the loop makes all group rows visible at once.
                transaction.Commit()
                cmd.Dispose()
            End Using
        End Using


        '************************************************************************************
        'carico service e dvbtransports
        '************************************************************************************
        writeLog(Now.ToString & " load service")
        ' Everything below goes through tb_importchannel_serv. Because of that sort, the satellite
        ' rows of one position are grouped together, as are the rows of one frequency and
        ' polarisation.
        Application.DoEvents()
        ' Sorting by position, frequency and polarisation is what makes the change checks in the
        ' loop work. A new satellite or a new mux is detected only by comparing with the previous
        ' row.
        Dim tb_importchannel_serv = From tb_serv In tb_importchannel
                                    Order By tb_serv.Pos, tb_serv.Frequence, tb_serv.Pol

        'service  & dvbtransports
        Using cn As New SQLiteConnection("Data Source=" & pathBase & "/pineone/psb.db;Version=3;")
            '    'apro connesione 
            cn.Open()
            Using transaction = cn.BeginTransaction()
                ' cmd writes one enc_favorite_service row per tag of each channel. cmdserv writes
                ' one service row per channel. Both share the transaction, so the pass is
                ' committed or lost as a whole.
                Dim cmd As SQLiteCommand = cn.CreateCommand
                Dim cmdserv As SQLiteCommand = cn.CreateCommand

                'creo i comandi di inserimento enc_favorite_service
                '**************************************************
                '@mumber chanellid
                cmd.CommandText = "INSERT INTO enc_favorite_service (number,name,groupname,tagid) VALUES (@number,@name,@groupname,@tagid)"

                ' @number = service_number
                cmd.Parameters.AddWithValue("@number", "")
                cmd.Parameters.AddWithValue("@name", "")
                cmd.Parameters.AddWithValue("@groupname", "")
                cmd.Parameters.AddWithValue("@tagid", "")

                'creo i comandi di inserimento service
                '*************************************************
                cmdserv.CommandText = "INSERT INTO service (number,frequency,symbolrate,polar,scramble,name,channel_id,lock,rec_state,mode,service_id,satinfo,groupinfo,tunerinfo,other_frequency_flag,transport_stream_id) VALUES (@number,@frequency,@symbolrate,@polar,@scramble,@name,@channel_id,@lock,@rec_state,@mode,@service_id,@satinfo,@groupinfo,@tunerinfo,@other_frequency_flag,@transport_stream_id) "

                ' @number = service_number
                cmdserv.Parameters.AddWithValue("@number", "")
                cmdserv.Parameters.AddWithValue("@frequency", "")
                cmdserv.Parameters.AddWithValue("@symbolrate", "")
                cmdserv.Parameters.AddWithValue("@polar", "")
                cmdserv.Parameters.AddWithValue("@scramble", "")
                cmdserv.Parameters.AddWithValue("@name", "")
                cmdserv.Parameters.AddWithValue("@channel_id", "")
                cmdserv.Parameters.AddWithValue("@lock", "")
                cmdserv.Parameters.AddWithValue("@rec_state", "")
                cmdserv.Parameters.AddWithValue("@mode", "")
                cmdserv.Parameters.AddWithValue("@service_id", "")
                cmdserv.Parameters.AddWithValue("@satinfo", "")
                cmdserv.Parameters.AddWithValue("@groupinfo", "")
                cmdserv.Parameters.AddWithValue("@tunerinfo", "")
                cmdserv.Parameters.AddWithValue("@other_frequency_flag", "")
                cmdserv.Parameters.AddWithValue("@transport_stream_id", "")

                'scorro i canali importati
                '*************************
                For Each tb In tb_importchannel_serv

                    'offset di satconf
                    If tb.Pos <> oPos Then
                        ' satconf ids are 1-based, in the order positions appear in the sort.
                        ' Position 8888 sorts last and also takes a number. The description found
                        ' here is used as groupname, satinfo and netconfs. Its tag becomes the
                        ' first tag of every channel on this position. A position with no scan file
                        ' has no description, and a new position always opens a new mux.
                        index_mux_s += 1
                        ' The null-conditional ?. gives Nothing when the position has no scan
                        ' file. That leaves no description, so the satellite branch below skips
                        ' those rows.
                        netconfs_sat = tb_satelliti.Find(Function(f) f.pos = tb.Pos)?.Descrizione  'descrizione policaster
                        ' The tag is found by the position's description, so the satellite tag on
                        ' 8888 is id 6. When no tag has that name, If gives 0 and the channel's
                        ' first tag becomes 0.
                        channeltag = If(tb_channeltags.Find(Function(f) f.name = netconfs_sat)?.id, 0)

                        oPos = tb.Pos
                        oFrequency = -1
                    End If


                    ''**************************************************************
                    'inizio creo file dvbmuxes
                    '**************************************************************
                    If tb.Frequence = oFrequency And tb.Pol = oPol Then
                        'inserisco servixce solo dvbtransports
                    Else
                        'creo tb_dvbmuxes_dtt tb_dvbmuxes_sat

                        'DTT
                        If tb.Pos = 8888 Then
                            ' One counter numbers both terrestrial and satellite muxes. Each
                            ' transport takes the id of the mux written last. Rows on a mux already
                            ' written add only a transport and a channel, and index_mux_t,
                            ' mux_path and satconf_path still point at that mux.
                            index_mux_t += 1


                            'inizio scrivo su file tb_dvbmuxes_dtt
                            Dim o_mux_dtt As New dvbmuxes_dtt
                            ' Terrestrial muxes take their id from the same counter as satellite
                            ' muxes, so mux ids stay unique across both adapters.
                            o_mux_dtt.id = index_mux_t
                            o_mux_dtt.quality = 100
                            o_mux_dtt.enabled = 1
                            o_mux_dtt.status = "OK"
                            o_mux_dtt.transportstreamid = tb.TID
                            o_mux_dtt.originalnetworkid = tb.NID
                            o_mux_dtt.adapternum = dvbadapterDTTnum

                            o_mux_dtt.network = ""
                            ' Import frequencies are stored already multiplied by 1000 in
                            ' ReadFile, and the terrestrial mux multiplies by 1000 again. A value
                            ' of 500000 is written as 500000000.
                            o_mux_dtt.frequency = tb.Frequence * 1000
                            o_mux_dtt.fesystem = 2
                            o_mux_dtt.delivery_system = "SYS_DVBT"
                            o_mux_dtt.maxisnum = 0
                            o_mux_dtt.symbol_rate = 0
                            o_mux_dtt.bandwidth = "8MHz"
                            o_mux_dtt.constellation = "AUTO"
                            o_mux_dtt.netconfs = netconfs_sat
                            tb_dvbmuxes_dtt.Add(o_mux_dtt)


                            'scrivo tb_dvbmuxes_dtt
                            dvbadapterNum = dvbadapterDTTnum
                            Dim jsonSettings As New JsonSerializerSettings
                            jsonSettings.NullValueHandling = NullValueHandling.Ignore
                            jsonSettings.Formatting = Formatting.Indented
                            Dim jsonData = JsonConvert.SerializeObject(o_mux_dtt, jsonSettings)
                            ' multiple_to_Stream runs on the serialised text before the line
                            ' endings are changed, as for every mux and transport file.
                            jsonData = Replace(multiple_to_Stream(jsonData), vbCrLf, vbLf)
                            ' The mux file name is the adapter folder name followed by the
                            ' frequency. The same string is used below as the folder and prefix of
                            ' this mux's transports.
                            mux_path = dvbadapterDTT & o_mux_dtt.frequency.ToString
                            System.IO.File.WriteAllText(pathBase & "/tvheadend/dvbmuxes/" & dvbadapterDTT & "/" & mux_path, jsonData, codifica)

                        Else
                            ' Rows on a position with no scan-file description, or whose
                            ' polarisation has characters not allowed in file names, are skipped
                            ' entirely. They get no mux, transport, channel or service. oFrequency
                            ' is not updated, so every row of that mux is skipped in the same way.
                            If netconfs_sat = "" OrElse tb.Pol.IndexOfAny(IO.Path.GetInvalidFileNameChars()) >= 0 Then
                                Continue For
                            End If

                            index_mux_t += 1
                            'inizio scrivo su file tb_dvbmuxes_sat
                            Dim o_mux_sat As New dvbmuxes_sat
                            o_mux_sat.id = index_mux_t
                            o_mux_sat.quality = 100
                            o_mux_sat.enabled = 1
                            o_mux_sat.status = "OK"
                            o_mux_sat.transportstreamid = tb.TID
                            o_mux_sat.originalnetworkid = tb.NID
                            o_mux_sat.adapternum = dvbadapterSATnum
                            ' Satellite muxes keep the frequency as stored, which may have been
                            ' snapped to a scan-file value by Normalizzafrequenze.
                            o_mux_sat.frequency = tb.Frequence
                            o_mux_sat.fesystem = 0
                            o_mux_sat.maxisnum = 0
                            o_mux_sat.misids = ""
                            o_mux_sat.symbol_rate = tb.SR
                            ' The single-letter polarisation is written in long form, and an
                            ' unknown letter becomes AUTO.
                            o_mux_sat.polarisation = descrPOL(tb.Pol)
                            o_mux_sat.fec = tb.FEC
                            o_mux_sat.pls_code = 0
                            o_mux_sat.modulation = tb.Modulation
                            ' ReadFile keeps Standard as DVBS or DVBS2, so this gives SYS_DVBS or
                            ' SYS_DVBS2.
                            o_mux_sat.delivery_system = "SYS_" & tb.Standard
                            o_mux_sat.rolloff = "ROLLOFF_AUTO"
                            ' Each satellite mux points at the satconf id of its position. The
                            ' satconf loop at the end writes one file for each such id.
                            o_mux_sat.satconf = index_mux_s
                            o_mux_sat.netconfs = netconfs_sat
                            tb_dvbmuxes_sat.Add(o_mux_sat)


                            'scrivo tb_dvbmuxes_sat
                            dvbadapterNum = dvbadapterSATnum
                            Dim jsonSettings As New JsonSerializerSettings
                            jsonSettings.NullValueHandling = NullValueHandling.Ignore
                            jsonSettings.Formatting = Formatting.Indented
                            Dim jsonData = JsonConvert.SerializeObject(o_mux_sat, jsonSettings)
                            jsonData = Replace(multiple_to_Stream(jsonData), vbCrLf, vbLf)
                            ' For adapter folder A, frequency 11767000, polarisation H and satconf
                            ' 2, the name is A11767000_H_satconf_2. It is both the mux file name
                            ' and the transport folder name.
                            satconf_path = dvbadapterSAT & o_mux_sat.frequency.ToString & "_" & tb.Pol & "_satconf_" & o_mux_sat.satconf
                            System.IO.File.WriteAllText(pathBase & "/tvheadend/dvbmuxes/" & dvbadapterSAT & "/" & satconf_path, jsonData, codifica)

                        End If
                        'imposto frequenza vecchia equale a nuova
                        oFrequency = tb.Frequence
                        ' Frequency and polarisation are updated only when a mux is actually
                        ' written, so the next row on the same transponder skips this whole block.
                        oPol = tb.Pol

                    End If

                    ''**************************************************************
                    'inizio creo file dvbtransports
                    '**************************************************************

                    If tb.Pos = 8888 Then
                        'creo tb_dvbmuxes_dtt
                        'inizio scrivo su tb_dvbmuxes_dtt\
                        Dim o_trs_dtt As New dvbtransports_dtt
                        ' The transport takes the id of the mux written last, which ties it to
                        ' that mux through the shared counter.
                        o_trs_dtt.id = index_mux_t
                        o_trs_dtt.service_id = tb.SID
                        o_trs_dtt.pmt = tb.PMT
                        o_trs_dtt.stype = tb.ServiceType
                        o_trs_dtt.srvtype = tb.ServiceType
                        ' A service counts as free only when its encryption field contains FTA in
                        ' any case, such as fta or FTA. Any other text, including an empty field,
                        ' marks it scrambled.
                        o_trs_dtt.scrambled = If(InStr(tb.Codifica.ToUpper, "FTA") > 0, 0, 1)
                        o_trs_dtt.channel = 0
                        o_trs_dtt.scanowner = 0
                        o_trs_dtt.audio_selected = -1
                        o_trs_dtt.subt_selected = -1
                        o_trs_dtt.subt_enabled = 0
                        o_trs_dtt.ttx_selected = -1
                        o_trs_dtt.ttxsub_enabled = 0
                        o_trs_dtt.cc_enabled = 0
                        o_trs_dtt.cc_selected = 0
                        o_trs_dtt.cc_services = 0
                        o_trs_dtt.provider = tb.Bouquet
                        o_trs_dtt.servicename = tb.Nome
                        o_trs_dtt.channelname = tb.Nome
                        o_trs_dtt.mapped = 1
                        o_trs_dtt.dvb_eit_enable = 1
                        o_trs_dtt.pcr = tb.PCR
                        o_trs_dtt.disabled = 0
                        Dim o_Stream_dvbtransports_dtt As New Stream_dvbtransports
                        ' Only the first audio PID is written, and 0 is used when there is none.
                        ' ReadFile drops rows that have neither video nor audio.
                        o_Stream_dvbtransports_dtt.pid = If(tb.Audio_pid.Count = 0, 0, tb.Audio_pid(0))
                        o_Stream_dvbtransports_dtt.type = "MPEG2AUDIO"
                        o_Stream_dvbtransports_dtt.position = 0
                        o_trs_dtt.stream1 = o_Stream_dvbtransports_dtt

                        ' Service type 2 is set by ReadFile when there is no video PID, and only
                        ' other types get a video stream.
                        If o_trs_dtt.stype <> 2 Then
                            Dim o_Stream_dvbtransports_dtt2 As New Stream_dvbtransports
                            o_Stream_dvbtransports_dtt2.pid = tb.VPID
                            o_Stream_dvbtransports_dtt2.type = "MPEG2VIDEO"
                            o_Stream_dvbtransports_dtt2.position = 1
                            o_trs_dtt.stream2 = o_Stream_dvbtransports_dtt2
                        End If

                        tb_dvbtransports_dtt.Add(o_trs_dtt)

                        'scrivo tb_dvbtransports_dtt
                        Dim jsonSettingsDtt As New JsonSerializerSettings
                        jsonSettingsDtt.NullValueHandling = NullValueHandling.Ignore
                        jsonSettingsDtt.Formatting = Formatting.Indented
                        Dim jsonData3 = JsonConvert.SerializeObject(o_trs_dtt, jsonSettingsDtt)
                        jsonData3 = Replace(multiple_to_Stream(jsonData3), vbCrLf, vbLf)

                        System.IO.Directory.CreateDirectory(pathBase & "/tvheadend/dvbtransports/" & mux_path)
                        ' The file name is the mux name, an underscore and the service id as four
                        ' hex digits. For example, SID 1234 gives the suffix 04D2.
                        System.IO.File.WriteAllText(pathBase & "/tvheadend/dvbtransports/" & mux_path & "/" & mux_path & "_" & o_trs_dtt.service_id.ToString("X4"), jsonData3, codifica)

                    Else
                        'creo tb_dvbtransports_sat
                        Dim o_trs_sat = New dvbtransports_sat
                        o_trs_sat.id = index_mux_t
                        o_trs_sat.service_id = tb.SID
                        o_trs_sat.pmt = tb.PMT
                        o_trs_sat.stype = tb.ServiceType
                        o_trs_sat.srvtype = tb.ServiceType
                        o_trs_sat.scrambled = If(InStr(tb.Codifica.ToUpper, "FTA") > 0, 0, 1)
                        o_trs_sat.channel = 0
                        o_trs_sat.scanowner = 0
                        o_trs_sat.audio_selected = -1
                        o_trs_sat.subt_selected = -1
                        o_trs_sat.subt_enabled = 0
                        o_trs_sat.ttx_selected = -1
                        o_trs_sat.ttxsub_enabled = 0
                        o_trs_sat.cc_enabled = 0
                        o_trs_sat.cc_selected = -1
                        o_trs_sat.cc_services = 0
                        o_trs_sat.provider = tb.Bouquet
                        o_trs_sat.servicename = tb.Nome
                        o_trs_sat.channelname = tb.Nome
                        o_trs_sat.mapped = 1
                        o_trs_sat.dvb_eit_enable = 1
                        o_trs_sat.pcr = tb.PCR
                        o_trs_sat.disabled = 0
                        Dim o_Stream_dvbtransports_sat As New Stream_dvbtransports
                        o_Stream_dvbtransports_sat.pid = If(tb.Audio_pid.Count = 0, 0, tb.Audio_pid(0))
                        o_Stream_dvbtransports_sat.type = "MPEG2AUDIO"
                        o_Stream_dvbtransports_sat.position = 0
                        o_trs_sat.stream1 = o_Stream_dvbtransports_sat

                        If o_trs_sat.stype <> 2 Then
                            Dim o_Stream_dvbtransports_sat2 As New Stream_dvbtransports
                            o_Stream_dvbtransports_sat2.pid = tb.VPID
                            o_Stream_dvbtransports_sat2.type = "MPEG2VIDEO"
                            o_Stream_dvbtransports_sat2.position = 1
                            o_trs_sat.stream2 = o_Stream_dvbtransports_sat2
                        End If

                        tb_dvbtransports_sat.Add(o_trs_sat)
                        'scrivo tb_dvbtransports_sat
                        Dim jsonSettingsSat As New JsonSerializerSettings
                        jsonSettingsSat.NullValueHandling = NullValueHandling.Ignore
                        jsonSettingsSat.Formatting = Formatting.Indented
                        Dim jsonData2 = JsonConvert.SerializeObject(o_trs_sat, jsonSettingsSat)
                        jsonData2 = Replace(multiple_to_Stream(jsonData2), vbCrLf, vbLf)
                        ' The transport folder is made on demand, because CreaCartelle creates
                        ' only the dvbtransports root.
                        System.IO.Directory.CreateDirectory(pathBase & "/tvheadend/dvbtransports/" & satconf_path)
                        System.IO.File.WriteAllText(pathBase & "/tvheadend/dvbtransports/" & satconf_path & "/" & satconf_path & "_" & o_trs_sat.service_id.ToString("X4"), jsonData2, codifica)

                    End If


                    '************************************************
                    'creo tb_channels & tb_service
                    'scrivo tb_channels  
                    '************************************************
                    index_trs += 1
                    ' Each written row becomes one channel. Its id, channel number and service
                    ' number are all index_trs, so channels are numbered 1, 2, 3 in sorted order.
                    Dim o_chaneltemp As New channels
                    o_chaneltemp.channel_grant = 1
                    o_chaneltemp.channel_number = index_trs
                    o_chaneltemp.channel_service_number = index_trs
                    o_chaneltemp.dvr_extra_time_post = 0
                    o_chaneltemp.dvr_extra_time_pre = 0
                    o_chaneltemp.hide = 0
                    o_chaneltemp.id = index_trs
                    o_chaneltemp.lock = 0
                    o_chaneltemp.name = tb.Nome
                    Dim i = 0
                    ' i is the index into tags of the tag just added, so each favourite-service
                    ' row carries the matching tag id. The first tag is always the position tag.
                    o_chaneltemp.tags.Add(channeltag)
                    cmd.Parameters("@number").Value = o_chaneltemp.id
                    cmd.Parameters("@name").Value = o_chaneltemp.name
                    cmd.Parameters("@groupname").Value = netconfs_sat
                    cmd.Parameters("@tagid").Value = o_chaneltemp.tags.Item(i)
                    cmd.ExecuteNonQuery()
                    i += 1
                    If tb.Bouquet <> "" Then
                        ' id per i preferiti
                        o_chaneltemp.tags.Add(tb_channeltags.Find(Function(f) f.name = tb.Bouquet).id)
                        ' A channel with a bouquet also gets that bouquet's tag, and its groupname
                        ' is the bouquet name.
                        cmd.Parameters("@number").Value = o_chaneltemp.id
                        cmd.Parameters("@name").Value = o_chaneltemp.name
                        cmd.Parameters("@groupname").Value = tb.Bouquet
                        cmd.Parameters("@tagid").Value = o_chaneltemp.tags.Item(i)
                        cmd.ExecuteNonQuery()
                        i += 1
                    End If

                    'if FTA o Criptato
                    If InStr(tb.Codifica.ToUpper, "FTA") = 0 Then
                        ' The Scrambled and FTA checks are opposites, so each channel gets exactly
                        ' one of the two tags. An FTA channel with a bouquet ends with three tags
                        ' and three favourite-service rows.
                        o_chaneltemp.tags.Add(tb_channeltags.Find(Function(f) f.name = "Scrambled").id)
                        cmd.Parameters("@number").Value = o_chaneltemp.id
                        cmd.Parameters("@name").Value = o_chaneltemp.name
                        cmd.Parameters("@groupname").Value = "Scrambled"
                        cmd.Parameters("@tagid").Value = o_chaneltemp.tags.Item(i)
                        cmd.ExecuteNonQuery()
                        i += 1
                    End If

                    'if FTA o Criptato
                    If InStr(tb.Codifica.ToUpper, "FTA") > 0 Then
                        o_chaneltemp.tags.Add(tb_channeltags.Find(Function(f) f.name = "FTA").id)
                        cmd.Parameters("@number").Value = o_chaneltemp.id
                        cmd.Parameters("@name").Value = o_chaneltemp.name
                        cmd.Parameters("@groupname").Value = "FTA"
                        cmd.Parameters("@tagid").Value = o_chaneltemp.tags.Item(i)
                        cmd.ExecuteNonQuery()
                        i += 1
                    End If

                    tb_channels.Add(o_chaneltemp)

                    Dim jsonSettingsChannel As New JsonSerializerSettings
                    jsonSettingsChannel.NullValueHandling = NullValueHandling.Ignore
                    jsonSettingsChannel.Formatting = Formatting.Indented

                    Dim jsonData4 = Replace(JsonConvert.SerializeObject(o_chaneltemp, jsonSettingsChannel), vbCrLf, vbLf)
                    ' The channel JSON is named by the channel number and lists all the tag ids
                    ' gathered above.
                    System.IO.File.WriteAllText(pathBase & "/tvheadend/channels/" & index_trs.ToString, jsonData4, codifica)

                    'service
                    cmdserv.Parameters("@number").Value = index_trs
                    ' Frequency and symbol rate are divided by 1000 for the service table. For
                    ' example, 11767000 becomes 11767 and 27500000 becomes 27500.
                    cmdserv.Parameters("@frequency").Value = tb.Frequence / 1000
                    cmdserv.Parameters("@symbolrate").Value = tb.SR / 1000
                    cmdserv.Parameters("@polar").Value = tb.Pol
                    cmdserv.Parameters("@scramble").Value = "0x0"
                    cmdserv.Parameters("@name").Value = tb.Nome
                    cmdserv.Parameters("@channel_id").Value = index_trs.ToString
                    cmdserv.Parameters("@lock").Value = 0
                    cmdserv.Parameters("@rec_state").Value = 0
                    ' Mode is 1 for a service without a video PID and 0 for any other.
                    cmdserv.Parameters("@mode").Value = IIf(tb.VPID = 0, 1, 0)
                    cmdserv.Parameters("@service_id").Value = tb.SID
                    cmdserv.Parameters("@satinfo").Value = netconfs_sat
                    cmdserv.Parameters("@groupinfo").Value = ""
                    ' The adapter number of the mux most recently written, set in the mux branch
                    ' above.
                    cmdserv.Parameters("@tunerinfo").Value = dvbadapterNum
                    cmdserv.Parameters("@other_frequency_flag").Value = index_trs
                    cmdserv.Parameters("@transport_stream_id").Value = 0


                    cmdserv.ExecuteNonQuery()

                Next
                ' Commits every favourite-service and service row of the pass together.
                transaction.Commit()
                cmd.Dispose()
                cmdserv.Dispose()
            End Using
        End Using


        'mi creo dvbsatconf per struttura canali
        '*************************
        writeLog(Now.ToString & " load dvbsatconf")
        ' Distinct pairs of satconf and description taken from the satellite muxes written. Each
        ' position's satconf id has a single description, so one dvbsatconf file is written per
        ' satconf id under the satellite adapter folder.
        For Each tb In (From tb1 In tb_dvbmuxes_sat
                        Order By tb1.satconf
                        Select tb1.satconf, tb1.netconfs).Distinct

            Dim o_dvbsatconf As New dvbsatconf
            o_dvbsatconf.id = tb.satconf
            o_dvbsatconf.port = 0
            o_dvbsatconf.name = "dvb-s_" & tb.netconfs
            o_dvbsatconf.satname = tb.netconfs
            o_dvbsatconf.comment = tb.netconfs
            o_dvbsatconf.lnb = "Unicable(9750-10600)"
            o_dvbsatconf.lnbpwr = 1
            o_dvbsatconf._22khz = 0
            ' The longitude is found again from the description, so it is the position read from
            ' that scan file's #LO line.
            o_dvbsatconf.longitude = tb_satelliti.Find(Function(f) f.Descrizione = tb.netconfs).pos
            o_dvbsatconf.diseqc_mode = 0
            o_dvbsatconf.position = 999
            o_dvbsatconf.pseudo = 0
            o_dvbsatconf.usermode = 257
            o_dvbsatconf.motor = 0
            o_dvbsatconf.clone = 0
            o_dvbsatconf.swlegacy = 0


            Dim jsonSettings As New JsonSerializerSettings
            jsonSettings.NullValueHandling = NullValueHandling.Ignore
            jsonSettings.Formatting = Formatting.Indented

            Dim jsonData = JsonConvert.SerializeObject(o_dvbsatconf, jsonSettings)
            jsonData = Replace(jsonData, vbCrLf, vbLf)
            ' A Visual Basic property name can't start with a digit, so the field is declared as
            ' _22khz and renamed to 22khz in the written text.
            System.IO.File.WriteAllText(pathBase & "/tvheadend/dvbsatconf/" & dvbadapterSAT & "/" & o_dvbsatconf.id.ToString, Replace(jsonData, "_22khz", "22khz"), codifica)
        Next



        ' After the files and the database are written, the module tables are reset and reloaded
        ' through ReadJSON, ReadDB and CaricaTabelle before the editor menus are enabled.
        PulisciTabelle()
        ReadJSON()
        ReadDB()
        CaricaTabelle()

        ' The editor's group, favourite and channel menus and its save and import commands are
        ' enabled only after a completed import.
        DB_Editor.csmGroup.Enabled = True
        DB_Editor.csmPreferiti.Enabled = True
        DB_Editor.csmCanali.Enabled = True

        Me.Cursor = Cursors.Default

        DB_Editor.SalvaStripMenuItem.Enabled = True
        DB_Editor.ImportaGruppiDaE2ToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Each line holds two halves split by "|". The left half, split by ";", has transponder
    ''' fields, with symbol rate and FEC together in field 10. The right half has service fields.
    ''' Only rows with a numeric service part of at least five fields, a name and at least one video
    ''' or audio PID are added to tb_importchannel. numrec counts the rows added from this file.
    ''' </summary>
    Sub ReadFile(ByVal reader As System.IO.StreamReader, ByRef numrec As Integer)
        numrec = 0

        ' Names already used in this file. Each is stored once, with the row count as its value.
        Dim dic_name As New Hashtable
        While reader.EndOfStream = False
            Dim values() As String = Split(reader.ReadLine, "|")
            Dim valuesd() As String = Split(values(0), ";")
            Dim valusen() As String = Split(values(1), ";")
            ' Field 10 holds the symbol rate and the FEC separated by a space, as in "27500 3/4".
            ' Lines without both parts are ignored.
            Dim sr = Split(Trim(valuesd(10)), " ")

            If sr.Length >= 2 Then
                Dim newimportchannel As New importchannel
                ' Non-numeric numeric fields become 0 instead of failing.
                newimportchannel.Pos = If(IsNumeric(valuesd(0)), CInt(valuesd(0)), 0)
                newimportchannel.Satellite = Trim(valuesd(1))
                newimportchannel.PosOrbitale = Trim(valuesd(2))
                ' Frequencies are stored times 1000, so "11767" becomes 11767000.
                ' Normalizzafrequenze compares this value with the scan-file frequencies.
                newimportchannel.Frequence = If(IsNumeric(valuesd(4)), Decimal.Round(CInt(Replace(valuesd(4), ".", ",")), 1), 0) * 1000

                newimportchannel.Pol = Trim(valuesd(5))
                newimportchannel.Txp = If(IsNumeric(valuesd(6)), CInt(valuesd(6)), 0)
                newimportchannel.Beam = Trim(valuesd(0))
                ' An exact "DVB-S2" or "DVB-S" loses its dash. Any other text becomes DVBS2 if it
                ' contains DVB-S2, and DVBS otherwise.
                If Trim(valuesd(8)) = "DVB-S2" Or Trim(valuesd(8)) = "DVB-S" Then
                    newimportchannel.Standard = Replace(Trim(valuesd(8)), "-", "")
                Else
                    newimportchannel.Standard = IIf(InStr(Trim(valuesd(8)), "DVB-S2") > 0, "DVBS2", "DVBS")
                End If

                newimportchannel.Modulation = Trim(valuesd(9))

                ' The symbol rate is also stored times 1000, so "27500" becomes 27500000.
                newimportchannel.SR = If(IsNumeric(sr(0)), CInt(Replace(sr(0), ".", ",")), 0) * 1000
                newimportchannel.FEC = Trim(sr(1))
                newimportchannel.Network = ""
                newimportchannel.bitrate = 0

                ' With exactly 13 fields, NID and TID are in fields 11 and 12. With any other
                ' count they are one field later.
                If valuesd.Length = 13 Then
                    newimportchannel.NID = If(IsNumeric(valuesd(11)), CInt(valuesd(11)), 0)
                    newimportchannel.TID = If(IsNumeric(valuesd(12)), CInt(valuesd(12)), 0)
                Else
                    newimportchannel.NID = If(IsNumeric(valuesd(12)), CInt(valuesd(12)), 0)
                    newimportchannel.TID = If(IsNumeric(valuesd(13)), CInt(valuesd(13)), 0)
                End If

                If valusen.Length >= 5 Then
                    ' Lines whose country field reads exactly "Paese" and lines with an empty
                    ' service name are skipped.
                    If Trim(valusen(4)) <> "Paese" AndAlso Trim(valusen(3)) <> "" Then
                        Dim ListLingue As New List(Of String)
                        Dim Listaudio_pid As New List(Of Integer)
                        ' Field 10 mixes languages and audio PIDs. Each non-digit run becomes a
                        ' language and each digit run becomes a PID. Scanning stops at the first
                        ' run longer than five characters. For example, "1234ita 1235eng" gives
                        ' PIDs 1234 and 1235 and the languages "ita " and "eng".
                        For Each Match As Object In System.Text.RegularExpressions.Regex.Matches(Trim(valusen(10)), "[^0-9]+", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                            If Match.ToString.Length > 5 Then
                                Exit For
                            Else
                                ListLingue.Add(Match.ToString)
                            End If
                        Next

                        For Each Match As Object In System.Text.RegularExpressions.Regex.Matches(Trim(valusen(10)), "[0-9]+", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                            If Match.ToString.Length > 5 Then
                                Exit For
                            Else
                                Listaudio_pid.Add(CInt(Match.ToString))
                            End If
                        Next


                        newimportchannel.Paese = Trim(valusen(4))
                        newimportchannel.Categoria = Trim(valusen(5))
                        newimportchannel.Bouquet = Trim(valusen(6))
                        newimportchannel.Codifica = Trim(valusen(7))
                        newimportchannel.SID = If(IsNumeric(valusen(8)), CInt(valusen(8)), 0)
                        newimportchannel.VPID = If(IsNumeric(valusen(9)), CInt(valusen(9)), 0)
                        newimportchannel.Audio_pid = Listaudio_pid
                        newimportchannel.Audio_type = Nothing
                        newimportchannel.Audio_lang = ListLingue
                        newimportchannel.PMT = If(IsNumeric(valusen(11)), CInt(valusen(11)), 0)
                        newimportchannel.PCR = If(IsNumeric(valusen(12)), CInt(valusen(12)), 0)
                        newimportchannel.TXT = If(IsNumeric(valusen(13)), CInt(valusen(13)), 0)
                        newimportchannel.aggiornamento = Trim(valusen(14))

                        ' Rows with no video PID and no audio PID are dropped without being
                        ' counted.
                        If newimportchannel.VPID = 0 And Listaudio_pid.Count = 0 Then
                            'salto la riga non ci sono azioni
                        Else
                            newimportchannel.Nome = Trim(valusen(3))
                            ' Repeated names within one file get extra trailing spaces until they
                            ' are unique, so the second "News" becomes "News " and the third "News
                            ' ". The check does not cover other files in the same import.
                            Do Until dic_name.ContainsKey(newimportchannel.Nome) = False
                                newimportchannel.Nome = newimportchannel.Nome & " "
                            Loop
                            dic_name.Add(newimportchannel.Nome, numrec)
                            ' Type 2 is for rows without video, and type 25 for names containing "
                            ' HD" or " 4K" in any case. All others are type 1.
                            If newimportchannel.VPID = 0 Then
                                newimportchannel.ServiceType = 2
                            ElseIf InStr(newimportchannel.Nome.ToUpper, " HD") > 0 Or InStr(newimportchannel.Nome.ToUpper, " 4K") > 0 Then
                                newimportchannel.ServiceType = 25
                            Else
                                newimportchannel.ServiceType = 1
                            End If
                            numrec += 1
                            tb_importchannel.Add(newimportchannel)
                        End If

                    End If
                End If
            End If
        End While

    End Sub

    ''' <summary>
    ''' Reads every file in the dvb-s scan folder of the extracted base. Each file adds one
    ''' Satelliti per #LO line and one tb_sat_app entry per transponder line. The position 8888
    ''' entry is added after the loop, so it always comes last in tb_satelliti.
    ''' </summary>
    Private Sub CaricaSat()
        Dim temp_position As Integer
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(pathBase & "/tvheadend/data/dvb-scan/dvb-s")
            Using reader As New IO.StreamReader(foundFile)
                While Not reader.EndOfStream
                    Dim values() As String = Split(reader.ReadLine, " ")
                    ' Each "#LO" line starts a satellite at that position, named after the scan file.
                    ' The lines that follow are transponders of that position, with frequency,
                    ' polarisation, symbol rate and FEC in fields 1 to 4. Blank and other comment
                    ' lines are skipped.
                    If values(0) = "#LO" Then
                        temp_position = values(1)
                        Dim o_sat As New Satelliti
                        ' The position is parsed from the second field of the #LO line. The file
                        ' name becomes the description, which CaricaDati uses for tag names,
                        ' groupname, satinfo and netconfs.
                        o_sat.pos = Replace(values(1), "#LO", "")
                        o_sat.Descrizione = My.Computer.FileSystem.GetName(foundFile)
                        tb_satelliti.Add(o_sat)
                    ElseIf values(0) <> "" And Not values(0).StartsWith("#") Then
                        Dim importtemp As New importchannel
                        importtemp.Pos = temp_position
                        importtemp.Frequence = values(1)
                        importtemp.Pol = values(2)
                        importtemp.FEC = values(4)
                        importtemp.SR = values(3)
                        tb_sat_app.Add(importtemp)
                    End If
                End While
            End Using
        Next
        ' The "it-All" entry is what the terrestrial rows on position 8888 use. CaricaDati reads
        ' its description for the type-11 tag and for their groupname.
        tb_satelliti.Add(New Satelliti With {.pos = 8888, .Descrizione = "it-All"})
    End Sub

    ''' <summary>
    ''' Replaces each imported frequency with the first scan transponder on the same position whose
    ''' frequency is equal or 1000 away. With a scan entry at 11767000, an imported 11766000 or
    ''' 11768000 becomes 11767000. Frequencies with no close match stay as they are.
    ''' </summary>
    Private Sub Normalizzafrequenze()
        For Each tb In tb_importchannel
            Dim importtemp As Object
            ' Find returns the first match in file order. When several transponders lie within
            ' 1000 of the value, the one read first wins, whatever its polarisation.
            importtemp = (tb_sat_app.Find(Function(f) f.Pos = tb.Pos And (f.Frequence = tb.Frequence Or f.Frequence = tb.Frequence - 1000 Or f.Frequence = tb.Frequence + 1000)))
            If IsNothing(importtemp) = False Then tb.Frequence = importtemp.Frequence
        Next
    End Sub


    ''' <summary>
    ''' Loads every adapter JSON in the dvbadapters folder into tb_dvbadapters and picks the
    ''' satellite and terrestrial adapters. Each tb_dvbadapters entry takes its file name as display
    ''' name.
    ''' </summary>
    Private Sub CercaAdapter()
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(pathBase & "/tvheadend/dvbadapters")
            tb_dvbadapters.Add(JsonConvert.DeserializeObject(Of dvbadapters)(IO.File.ReadAllText(foundFile)))
            tb_dvbadapters(tb_dvbadapters.Count - 1).displayname = IO.Path.GetFileName(foundFile)
            If tb_dvbadapters(tb_dvbadapters.Count - 1).type = "DVB-S" Then
                ' Only the first DVB-S adapter is used, and only the first DVB-T adapter with a
                ' non-zero fesystem. The adapter number is the first run of digits in the file's
                ' name.
                If dvbadapterSAT = "" Then
                    dvbadapterSAT = IO.Path.GetFileName(foundFile)
                    dvbadapterSATnum = CInt(System.Text.RegularExpressions.Regex.Matches(Trim(IO.Path.GetFileName(foundFile)), "[0-9]+", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Item(0).Value)
                End If
            End If
            ' fesystem is used as a Boolean, so a zero value never selects a DVB-T adapter.
            If tb_dvbadapters(tb_dvbadapters.Count - 1).type = "DVB-T" And tb_dvbadapters(tb_dvbadapters.Count - 1).fesystem Then
                If dvbadapterDTT = "" Then
                    dvbadapterDTT = IO.Path.GetFileName(foundFile)
                    dvbadapterDTTnum = CInt(System.Text.RegularExpressions.Regex.Matches(Trim(IO.Path.GetFileName(foundFile)), "[0-9]+", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Item(0).Value)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Makes the output folders under the chosen adapter names before any file is written.
    ''' Directory.CreateDirectory does nothing for a folder that already exists.
    ''' </summary>
    Private Sub CreaCartelle()
        System.IO.Directory.CreateDirectory(pathBase & "/tvheadend/dvbmuxes/" & dvbadapterDTT)
        System.IO.Directory.CreateDirectory(pathBase & "/tvheadend/dvbmuxes/" & dvbadapterSAT)
        System.IO.Directory.CreateDirectory(pathBase & "/tvheadend/channels")
        System.IO.Directory.CreateDirectory(pathBase & "/tvheadend/dvbsatconf/" & dvbadapterSAT)
        System.IO.Directory.CreateDirectory(pathBase & "/tvheadend/dvbtransports")
    End Sub

    ''' <summary>
    ''' Maps H, V, L and R to their long names. Any other value, lowercase letters included, gives
    ''' AUTO.
    ''' </summary>
    Private Function descrPOL(ByVal valore As String) As String

        If valore = "H" Then
            descrPOL = "Horizontal"
        ElseIf valore = "V" Then
            descrPOL = "Vertical"
        ElseIf valore = "L" Then
            descrPOL = "Left"
        ElseIf valore = "R" Then
            descrPOL = "Right"
        Else
            descrPOL = "AUTO"
        End If

    End Function

    ''' <summary>
    ''' Packs the whole pathBase folder into the tar.gz chosen by the user. The button is enabled
    ''' only after a finished import.
    ''' </summary>
    Private Sub btCompressione_Click(sender As Object, e As EventArgs) Handles btCompressione.Click
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Title = "Save File Dialog"
        SaveFileDialog1.FileName = "tvdata.tar.gz"
        SaveFileDialog1.InitialDirectory = "c:"
        SaveFileDialog1.Filter = "Tar.gz files (*.tar.gz)|*.tar.gz"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

            Dim NomeFile As String = SaveFileDialog1.FileName
            Me.Cursor = Cursors.WaitCursor
            writeLog(Now.ToString & " start compression tvdata.tar.gz")
            Application.DoEvents()
            ' Runs on the UI thread. The wait cursor and the DoEvents calls around it are all the
            ' feedback the user gets during compression.
            CreateTarGZ(NomeFile, pathBase)
            writeLog(Now.ToString & " end compression tvdata.tar.gz")
            Application.DoEvents()
            Me.Cursor = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' Each change fires lvSatelliti_ItemCheck, which keeps numcheck and the buttons up to date.
    ''' </summary>
    Private Sub csmCheck_SelezionaTutti_Click(sender As Object, e As EventArgs) Handles csmCheck_SelezionaTutti.Click
        For Each item In lvSatelliti.Items
            item.checked = True
        Next
    End Sub

    Private Sub csmCheck_DeselezionaTutti_Click(sender As Object, e As EventArgs) Handles csmCheck_DeselezionaTutti.Click
        For Each item In lvSatelliti.Items
            item.checked = False
        Next
    End Sub

    Private Sub lvSatelliti_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lvSatelliti.ItemCheck
        ' ItemCheck fires before the change, so an Unchecked CurrentValue means the item is being
        ' checked. Any change to the selection disables compression until the next import
        ' finishes.
        If e.CurrentValue = CheckState.Unchecked Then
            numcheck += 1
        Else
            numcheck -= 1
        End If
        ' With nothing checked, import is disabled. With at least one item checked, only import is
        ' enabled.
        If numcheck = 0 Then
            btCompressione.Enabled = False
            btImporta.Enabled = False
        Else
            btCompressione.Enabled = False
            btImporta.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Adds a line to the log list. Raising SelectedIndex by one moves the selection from the
    ''' previous last line to the new one, starting from -1 when the list is empty.
    ''' </summary>
    Private Sub writeLog(testo As String)
        lbinfo.Items.Add(testo)
        lbinfo.SelectedIndex += 1
    End Sub
End Class
