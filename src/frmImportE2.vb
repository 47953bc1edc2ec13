' Imports an Enigma2 lamedb channel list into a tvheadend-style folder of JSON files and into the
' SQLite database psb.db, then loads the lamedb favourite bouquets into the DB_Editor form.
' btImporta_Click drives the whole run. It reads lamedb and its bouquets through Enigma2, unpacks
' the base archive, and then calls CaricaSat, CercaAdapter, CreaCartelle, CaricaCanaliE2 and
' Normalizzafrequenze in that order. After that it writes channel tags, muxes, transports,
' channels and satellite configurations. The helpers return nothing; they share work through
' module-level tables such as tb_importchannel, tb_satelliti, tb_channeltags and the adapter
' names, so each step relies on the earlier ones having filled those tables.
Imports System.IO
Imports System.Data.SQLite
Imports Newtonsoft.Json

Public Class frmImportE2
    ''' <summary>
    ''' Transponders read from the scan files by CaricaSat, each tagged with the position from the
    ''' last "#LO" line seen. Only Normalizzafrequenze reads this list, as the set of reference
    ''' frequencies.
    ''' </summary>
    Dim tb_sat_app As New List(Of importchannel)

    ''' <summary>
    ''' Indexed by the lamedb FEC code; code 15 (no FEC) is handled apart.
    ''' </summary>
    Dim wtb_E2_FEC() As String = {"AUTO", "1/2", "2/3", "3/4", "5/6", "7/8", "8/9", "3/5", "4/5", "9/10", "6/7"}
    ''' <summary>
    ''' Indexed by the lamedb polarisation code, so code 1 gives "V". CaricaCanaliE2 handles code 5
    ''' apart and turns it into 0.
    ''' </summary>
    Dim wtb_E2_pol() As String = {"H", "V", "L", "R"}

    ''' <summary>
    ''' Sets the captions from CercaTraduzione, using a translation key and the current language
    ''' setting; Label1 and the window title share the same key.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Label1.Text = DatabaseTV.CercaTraduzione("05-001", DatabaseTV.info_setting.lingua)
        btImporta.Text = DatabaseTV.CercaTraduzione("02-004", DatabaseTV.info_setting.lingua)
        btChiudi.Text = DatabaseTV.CercaTraduzione("02-005", DatabaseTV.info_setting.lingua)
        Me.Text = DatabaseTV.CercaTraduzione("05-001", DatabaseTV.info_setting.lingua)

    End Sub

    ''' <summary>
    ''' Runs the full import on the UI thread, with DoEvents calls so the log list can repaint. The
    ''' local counters and "previous row" values below carry state across the single sorted pass
    ''' over tb_importchannel.
    ''' </summary>
    Private Sub btImporta_Click(sender As Object, e As EventArgs) Handles btImporta.Click
        Dim netconfs_E2 As String = ""
        ' Holds the id of the channel tag for the current position. It is set each time the
        ' position changes and becomes the first tag of every channel on that position.
        Dim channeltag_E2 As String = 0
        ' pos_E2 and freq_E2 start at -1 so that the first sorted row always differs and opens a
        ' new satellite configuration and a new mux.
        Dim pos_E2 As Integer = -1
        Dim freq_E2 As Integer = -1
        Dim pol_E2 As String = ""
        ' These three counters are raised before use, so satellite configuration, mux and channel
        ' ids all start at 1. id_dvbconf counts positions, id_muxes counts muxes and id_service
        ' counts channels.
        Dim id_dvbconf As Integer = 0
        Dim id_muxes As Integer = 0
        Dim id_service As Integer = 0
        ' Name of the mux most recently written, satellite or terrestrial. The rows that follow on
        ' the same mux reuse it as the folder and file prefix for their transports.
        Dim dvbmuxes As String = ""
        Dim dvbmuxesdtt As String = ""

        ' Create OpenFileDialog 
        Dim file_selezionato As String
        ' The filter accepts only files named exactly lamedb.
        Dim lamedb As New OpenFileDialog()

        ' Set filter options and filter index.
        lamedb.Title = "Open File Dialog"
        lamedb.InitialDirectory = "c:"

        lamedb.Filter = "lamedb files (lamedb)|lamedb"
        lamedb.FilterIndex = 2
        lamedb.RestoreDirectory = True

        ' Call the ShowDialog method to show the dialog box.
        If lamedb.ShowDialog() <> DialogResult.OK Then
            ' Cancelling the dialog closes the whole form without importing anything.
            Me.Close()
            Exit Sub
        End If
        ' Process input if the user clicked OK.
        file_selezionato = lamedb.FileName
        'fine de codice pour ouvrir de selectionner le fichier importer

        ' débute import
        btImporta.Enabled = False
        ' The Enigma2 tables and tb_importchannel are emptied first, so a second import in the
        ' same session does not add to the rows of the first.
        tb_E2_preferiti.Clear()
        tb_E2_Trasponder.Clear()
        tb_E2_service.Clear()
        tb_importchannel.Clear()
        ' Both readers get the folder of the chosen file with a "/" appended, not the file itself,
        ' so the bouquet files are found next to lamedb.
        Call Enigma2.ReadLameDB("V4", IO.Path.GetDirectoryName(file_selezionato) & "/")
        Call Enigma2.ReadBouquets(IO.Path.GetDirectoryName(file_selezionato) & "/")
        Me.Cursor = Cursors.WaitCursor
        ' Clears the DatabaseTV tables before the base database is unpacked again.
        Call DatabaseTV.PulisciTabelle()
        lbinfo.Items.Add(Now.ToString & " Clear tables")

        '-----------------------------------------
        'apre dbase di base
        pathBase = "C:/ftpTemp/dinobot_base"
        lbinfo.Items.Add(Now.ToString & " start extraction database")
        ' Unpacks tvdata.tar.gz from the program folder into pathBase. Every later read and write
        ' happens under this tree: the scan files, the adapter files, pineone/psb.db and the
        ' tvheadend folders. It must therefore run before CaricaSat and CercaAdapter.
        ExtractTarGZ(Application.StartupPath & "/tvdata.tar.gz", pathBase)
        lbinfo.Items.Add(Now.ToString & " end extraction database")

        'message ----------------------------
        lbinfo.Items.Add(Now.ToString & " start import from internet")
        ' Lets the form repaint the log list before the long synchronous work goes on.
        Application.DoEvents()

        'create satellite file
        Call CaricaSat()

        'cerca adapter -----------------------
        Call CercaAdapter()
        ' The order matters. CreaCartelle needs the adapter names found by CercaAdapter.
        ' CaricaCanaliE2 drops services whose position CaricaSat did not register.
        ' Normalizzafrequenze then needs both tb_importchannel and tb_sat_app to be filled.
        Call CreaCartelle()

        'inserisce canali presenti su lamedb
        Call CaricaCanaliE2()
        ' Frequencies are snapped once the channel list is filled.
        Call Normalizzafrequenze()

        ' carica gruppi preferiti IPTV----------------
        lbinfo.Items.Add(Now.ToString & " load FAV")

        ' Tag ids are handed out in sequence. FAV1 to FAV5 take ids 1 to 5, the terrestrial tag
        ' takes 6, FTA takes 7 and Scrambled takes 8. Next come the used satellite positions and
        ' then the bouquets. For example, two positions and three bouquets give ids 9 and 10 for
        ' the positions and 11 to 13 for the bouquets.
        Dim id_tag As Integer = 1
        For i = 1 To 5
            Dim Channeltags As New channeltags
            Channeltags.name = "FAV" & i.ToString
            Channeltags.id = id_tag
            Channeltags.type = 3
            Channeltags.icon = ""
            Channeltags.comment = ""
            Channeltags.internal = 0
            Channeltags.titledIcon = 0
            Channeltags.enabled = 1
            tb_channeltags.Add(Channeltags)
            id_tag += 1
        Next

        Dim channeltags_sat_ As New channeltags
        ' Position 8888 always exists in tb_satelliti because CaricaSat adds it at its end, so
        ' this Find has an entry to return.
        channeltags_sat_.name = tb_satelliti.Find(Function(f) f.pos = 8888).Descrizione
        channeltags_sat_.id = id_tag
        channeltags_sat_.type = 11
        channeltags_sat_.icon = ""
        channeltags_sat_.comment = ""
        channeltags_sat_.internal = 0
        channeltags_sat_.titledIcon = 0
        channeltags_sat_.enabled = 1
        tb_channeltags.Add(channeltags_sat_)
        id_tag += 1

        Dim channeltags_fta As New channeltags
        ' Channels are later given the FTA or the Scrambled tag by searching for these exact
        ' names, so renaming either one would break that lookup.
        channeltags_fta.name = "FTA"
        channeltags_fta.id = id_tag
        channeltags_fta.type = 7
        channeltags_fta.icon = ""
        channeltags_fta.comment = ""
        channeltags_fta.internal = 0
        channeltags_fta.titledIcon = 0
        channeltags_fta.enabled = 1
        tb_channeltags.Add(channeltags_fta)
        id_tag += 1

        Dim channeltags_scrambled As New channeltags
        channeltags_scrambled.name = "Scrambled"
        channeltags_scrambled.id = id_tag
        channeltags_scrambled.type = 7
        channeltags_scrambled.icon = ""
        channeltags_scrambled.comment = ""
        channeltags_scrambled.internal = 0
        channeltags_scrambled.titledIcon = 0
        channeltags_scrambled.enabled = 1
        tb_channeltags.Add(channeltags_scrambled)
        id_tag += 1

        'carica satelliti usati da bouquet
        Dim channeltags_sat As channeltags
        ' Creates one tag per distinct non-terrestrial position, in ascending order.
        ' CaricaCanaliE2 adds a channel only when its position is in tb_satelliti, so this Find
        ' always has an entry. The per-service loop later finds this tag again by its description.
        For Each sat In (From tb1 In tb_importchannel
                            Where tb1.Pos <> 8888
                            Order By tb1.Pos
                            Select tb1.Pos).Distinct()
            channeltags_sat = New channeltags
            channeltags_sat.name = tb_satelliti.Find(Function(f) f.pos = sat).Descrizione
            channeltags_sat.id = id_tag
            channeltags_sat.type = 4
            channeltags_sat.icon = ""
            channeltags_sat.comment = ""
            channeltags_sat.internal = 0
            channeltags_sat.titledIcon = 0
            channeltags_sat.enabled = 1
            tb_channeltags.Add(channeltags_sat)
            id_tag += 1
        Next

        'carica i bouquet ------------------------
        For Each grp In (From tb1 In tb_importchannel
                         Where tb1.Bouquet <> ""
                         Order By tb1.Bouquet
                         Select tb1.Bouquet).Distinct()
            ' Creates one tag per distinct non-empty bouquet name (the trimmed lamedb provider),
            ' sorted by name. Channels find their bouquet tag again by that name.
            Dim channeltags_grp As New channeltags
            channeltags_grp.name = grp
            channeltags_grp.id = id_tag
            channeltags_grp.type = 5
            channeltags_grp.icon = ""
            channeltags_grp.comment = ""
            channeltags_grp.internal = 0
            channeltags_grp.titledIcon = 0
            channeltags_grp.enabled = 1
            tb_channeltags.Add(channeltags_grp)
            id_tag += 1
        Next
        lbinfo.Items.Add(Now.ToString & " load tb_channeltags")
        Application.DoEvents()

        'create file channeltags
        Using connection = New SQLiteConnection("Data Source=" & pathBase & "/pineone/psb.db;Version=3;")
            ' All group rows are written in one transaction. If an exception occurs before Commit,
            ' disposing the transaction rolls the rows back.
            connection.Open()
            Using transaction = connection.BeginTransaction()
                Dim commd As SQLiteCommand = connection.CreateCommand

                ' Empties the group table and resets its autoincrement counter, so each import
                ' starts the table from scratch.
                commd.CommandText = "delete from enc_favorite_group; UPDATE SQLITE_SEQUENCE SET SEQ=0 WHERE NAME='enc_favorite_group'"
                commd.ExecuteNonQuery()

                commd.CommandText = "INSERT INTO enc_favorite_group (name, mode, tagid, type) VALUES (@name, @mode, @tagid, @type )"
                ' The parameters are created once with placeholder values and only their values
                ' change per row, so one command serves every insert.
                commd.Parameters.AddWithValue("@name", "")
                commd.Parameters.AddWithValue("@mode", "")
                commd.Parameters.AddWithValue("@tagid", "")
                commd.Parameters.AddWithValue("@type", "")

                ' Every tag goes into the database, including FAV1 to FAV5. Because those five
                ' hold ids 1 to 5, only the tags with an id above 5 also get a JSON file.
                For Each tag As channeltags In tb_channeltags
                    commd.Parameters("@name").Value = tag.name
                    commd.Parameters("@mode").Value = 0
                    commd.Parameters("@tagid").Value = tag.id
                    commd.Parameters("@type").Value = tag.type
                    commd.ExecuteNonQuery()
                    'create file channeltags
                    If tag.id > 5 Then
                        Dim channeltags As New channeltags
                        channeltags.enabled = 1
                        channeltags.internal = 0
                        channeltags.titledIcon = 0
                        channeltags.name = tag.name
                        channeltags.comment = ""
                        channeltags.icon = ""
                        channeltags.id = tag.id
                        channeltags.type = tag.type

                        Dim settings As New JsonSerializerSettings()
                        settings.NullValueHandling = NullValueHandling.Ignore
                        settings.Formatting = Formatting.Indented
                        ' Null properties are left out and the JSON is indented. CRLF is replaced
                        ' by LF so the file uses Unix line endings.
                        Dim output As String = Replace(JsonConvert.SerializeObject(channeltags, settings), vbCrLf, vbLf)

                        ' The file is named only by the tag id and written with the shared
                        ' encoding codifica.
                        IO.File.WriteAllText(DatabaseTV.pathBase & "/tvheadend/channeltags/" & tag.id.ToString(), output, codifica)
                    End If
                Next
                transaction.Commit()
                commd.Dispose()
            End Using
        End Using

        'create file channel --------------------------------------------------------------------

        lbinfo.Items.Add(Now.ToString & " load service")
        Application.DoEvents()
        'carica service ------------------------------------------------
        Dim tb_serv_sort = From tb_serv In tb_importchannel
                           Order By tb_serv.Pos, tb_serv.Frequence, tb_serv.Pol

        Using connection = New SQLiteConnection("Data Source=" & pathBase & "/pineone/psb.db;Version=3;")
            connection.Open()
            Using transaction = connection.BeginTransaction()
                Dim commd1 As SQLiteCommand = connection.CreateCommand
                Dim commd2 As SQLiteCommand = connection.CreateCommand
                ' commd1 writes one row per tag of a channel, linking the channel number to the
                ' tag id and group name. commd2 writes one service row per channel.
                commd1.CommandText = "INSERT INTO enc_favorite_service (number,name,groupname,tagid) VALUES (@number,@name,@groupname,@tagid)"
                commd1.Parameters.AddWithValue("@number", "")
                commd1.Parameters.AddWithValue("@name", "")
                commd1.Parameters.AddWithValue("@groupname", "")
                commd1.Parameters.AddWithValue("@tagid", "")

                commd2.CommandText = "INSERT INTO service (number,frequency,symbolrate,polar,scramble,name,channel_id,lock,rec_state,mode,service_id,satinfo,groupinfo,tunerinfo,other_frequency_flag,transport_stream_id) VALUES (@number,@frequency,@symbolrate,@polar,@scramble,@name,@channel_id,@lock,@rec_state,@mode,@service_id,@satinfo,@groupinfo,@tunerinfo,@other_frequency_flag,@transport_stream_id) "
                commd2.Parameters.AddWithValue("@number", "")
                commd2.Parameters.AddWithValue("@frequency", "")
                commd2.Parameters.AddWithValue("@symbolrate", "")
                commd2.Parameters.AddWithValue("@polar", "")
                commd2.Parameters.AddWithValue("@scramble", "")
                commd2.Parameters.AddWithValue("@name", "")
                commd2.Parameters.AddWithValue("@channel_id", "")
                commd2.Parameters.AddWithValue("@lock", "")
                commd2.Parameters.AddWithValue("@rec_state", "")
                commd2.Parameters.AddWithValue("@mode", "")
                commd2.Parameters.AddWithValue("@service_id", "")
                commd2.Parameters.AddWithValue("@satinfo", "")
                commd2.Parameters.AddWithValue("@groupinfo", "")
                commd2.Parameters.AddWithValue("@tunerinfo", "")
                commd2.Parameters.AddWithValue("@other_frequency_flag", "")
                commd2.Parameters.AddWithValue("@transport_stream_id", "")

                ' The loop depends on the Pos, Frequence, Pol sort. Satconf ids and muxes are
                ' opened only when Pos, Frequence or Pol changes from the previous row, so unsorted
                ' input would split one mux into many.
                For Each tb_serv As importchannel In tb_serv_sort
                    'scrive dvbsatconf--------------------------------------------------------------
                    If tb_serv.Pos <> pos_E2 Then
                        id_dvbconf += 1
                        netconfs_E2 = tb_satelliti.Find(Function(f) f.pos = tb_serv.Pos).Descrizione
                        channeltag_E2 = tb_channeltags.Find(Function(f) f.name = netconfs_E2).id
                        pos_E2 = tb_serv.Pos
                        freq_E2 = -1

                    End If

                    ' A mux is opened per change of position, frequency or polarisation in the
                    ' sorted sequence. Every following row on the same mux attaches its transport
                    ' to that mux's id and folder.
                    If tb_serv.Frequence <> freq_E2 Or tb_serv.Pol <> pol_E2 Then
                        ' Position 8888 is treated as terrestrial: its mux is written with
                        ' SYS_DVBT and the DTT adapter.
                        If tb_serv.Pos = 8888 Then '----------------dtt
                            'muxes
                            id_muxes += 1
                            Dim dvbmuxes_dtt_ As New dvbmuxes_dtt
                            dvbmuxes_dtt_.id = id_muxes
                            dvbmuxes_dtt_.quality = 100
                            dvbmuxes_dtt_.enabled = 1
                            dvbmuxes_dtt_.status = "OK"
                            dvbmuxes_dtt_.transportstreamid = tb_serv.TID
                            dvbmuxes_dtt_.originalnetworkid = tb_serv.NID
                            dvbmuxes_dtt_.adapternum = dvbadapterDTTnum
                            dvbmuxes_dtt_.network = ""
                            ' Terrestrial frequencies are multiplied by 1000 for the mux, so
                            ' 474000 becomes 474000000. Satellite muxes keep the stored value.
                            dvbmuxes_dtt_.frequency = tb_serv.Frequence * 1000
                            dvbmuxes_dtt_.fesystem = 2
                            dvbmuxes_dtt_.delivery_system = "SYS_DVBT"
                            dvbmuxes_dtt_.maxisnum = 0
                            dvbmuxes_dtt_.symbol_rate = 0
                            dvbmuxes_dtt_.bandwidth = "8MHz"
                            dvbmuxes_dtt_.constellation = "AUTO"
                            dvbmuxes_dtt_.netconfs = netconfs_E2

                            tb_dvbmuxes_dtt.Add(dvbmuxes_dtt_)
                            ' Records which adapter the current mux belongs to. This value is
                            ' written later into the tunerinfo column of each service row.
                            dvbadapterNum = dvbadapterDTTnum 'rete da 0 a 4

                            'create muxes
                            Dim settings_dtt As New JsonSerializerSettings()
                            settings_dtt.NullValueHandling = NullValueHandling.Ignore
                            settings_dtt.Formatting = Formatting.Indented
                            Dim output_dtt As String = JsonConvert.SerializeObject(dvbmuxes_dtt_, settings_dtt)
                            output_dtt = Replace(multiple_to_Stream(output_dtt), vbCrLf, vbLf)
                            ' The terrestrial mux name is the adapter folder name followed by the
                            ' scaled frequency. The transports of this mux use the same name as
                            ' their folder name and file prefix.
                            dvbmuxesdtt = dvbadapterDTT & dvbmuxes_dtt_.frequency.ToString()
                            IO.File.WriteAllText(DatabaseTV.pathBase & "/tvheadend/dvbmuxes/" & dvbadapterDTT & "/" & dvbmuxesdtt, output_dtt, codifica)

                        Else
                            ' A satellite position with an empty description skips the row
                            ' entirely: no mux, transport, channel or service is written. freq_E2
                            ' is not updated here, so every later row of that mux comes back to
                            ' this branch and is skipped as well.
                            If netconfs_E2 = "" Then
                                Continue For
                            End If
                            'muxes
                            id_muxes += 1
                            Dim dvbmuxes_sat_ As New dvbmuxes_sat
                            dvbmuxes_sat_.id = id_muxes
                            dvbmuxes_sat_.quality = 100
                            dvbmuxes_sat_.enabled = 1
                            dvbmuxes_sat_.status = "OK"
                            dvbmuxes_sat_.transportstreamid = tb_serv.TID
                            dvbmuxes_sat_.originalnetworkid = tb_serv.NID
                            dvbmuxes_sat_.adapternum = dvbadapterSATnum
                            dvbmuxes_sat_.frequency = tb_serv.Frequence
                            dvbmuxes_sat_.fesystem = 0
                            dvbmuxes_sat_.maxisnum = 0
                            dvbmuxes_sat_.misids = ""
                            dvbmuxes_sat_.symbol_rate = tb_serv.SR
                            ' Pol holds a letter from wtb_E2_pol, or 0 for lamedb code 5. descrPOL
                            ' maps every value that is not H, V, L or R to "AUTO".
                            dvbmuxes_sat_.polarisation = descrPOL(tb_serv.Pol)
                            dvbmuxes_sat_.fec = tb_serv.FEC
                            dvbmuxes_sat_.pls_code = 0
                            dvbmuxes_sat_.modulation = tb_serv.Modulation
                            ' Standard is "DVBS" or "DVBS2" from CaricaCanaliE2, which gives
                            ' SYS_DVBS or SYS_DVBS2.
                            dvbmuxes_sat_.delivery_system = "SYS_" & tb_serv.Standard
                            dvbmuxes_sat_.rolloff = "ROLLOFF_AUTO"
                            ' Links the mux to the satellite configuration file written after the
                            ' loop with the same id.
                            dvbmuxes_sat_.satconf = id_dvbconf
                            dvbmuxes_sat_.netconfs = netconfs_E2

                            tb_dvbmuxes_sat.Add(dvbmuxes_sat_)
                            dvbadapterNum = dvbadapterSATnum 'rete da 0 a 4

                            'create muxes
                            Dim settings_sat As New JsonSerializerSettings()
                            settings_sat.NullValueHandling = NullValueHandling.Ignore
                            settings_sat.Formatting = Formatting.Indented
                            Dim output_sat As String = JsonConvert.SerializeObject(dvbmuxes_sat_, settings_sat)
                            output_sat = Replace(multiple_to_Stream(output_sat), vbCrLf, vbLf)

                            ' The mux name joins the adapter, frequency, polarisation and
                            ' configuration id. For frequency 11766, polarisation H and
                            ' configuration 3, the name is the adapter name followed by
                            ' 11766_H_satconf_3.
                            dvbmuxes = dvbadapterSAT & dvbmuxes_sat_.frequency.ToString & "_" & tb_serv.Pol & "_satconf_" & dvbmuxes_sat_.satconf
                            IO.File.WriteAllText(DatabaseTV.pathBase & "/tvheadend/dvbmuxes/" & dvbadapterSAT & "/" & dvbmuxes, output_sat, codifica)
                        End If
                        ' These are updated only after a mux is written, so the rows that follow
                        ' with the same frequency and polarisation skip the branch above and reuse
                        ' the mux.
                        freq_E2 = tb_serv.Frequence
                        pol_E2 = tb_serv.Pol
                    End If

                    'create trasponder

                    If tb_serv.Pos = 8888 Then '----------------dtt
                        'trasponder
                        Dim dvbtransports_dtt_ As New dvbtransports_dtt
                        ' The transport takes the current mux id, which links it to the mux opened
                        ' by this row or by an earlier row in the sorted sequence.
                        dvbtransports_dtt_.id = id_muxes
                        dvbtransports_dtt_.service_id = tb_serv.SID
                        dvbtransports_dtt_.pmt = tb_serv.PMT
                        dvbtransports_dtt_.stype = tb_serv.ServiceType
                        dvbtransports_dtt_.srvtype = tb_serv.ServiceType
                        'scrambled--------------------------------------
                        If InStr(tb_serv.Codifica.ToUpper, "FTA") > 0 Then
                            dvbtransports_dtt_.scrambled = 0
                        Else
                            dvbtransports_dtt_.scrambled = 1
                        End If

                        dvbtransports_dtt_.channel = 0
                        dvbtransports_dtt_.scanowner = 0
                        dvbtransports_dtt_.audio_selected = -1
                        dvbtransports_dtt_.subt_selected = -1
                        dvbtransports_dtt_.subt_enabled = 0
                        dvbtransports_dtt_.ttx_selected = -1
                        dvbtransports_dtt_.ttxsub_enabled = 0
                        dvbtransports_dtt_.cc_enabled = 0
                        dvbtransports_dtt_.cc_selected = 0
                        dvbtransports_dtt_.cc_services = 0
                        dvbtransports_dtt_.provider = tb_serv.Bouquet
                        dvbtransports_dtt_.servicename = tb_serv.Nome
                        dvbtransports_dtt_.channelname = tb_serv.Nome
                        dvbtransports_dtt_.mapped = 1
                        dvbtransports_dtt_.dvb_eit_enable = 1
                        dvbtransports_dtt_.pcr = tb_serv.PCR
                        dvbtransports_dtt_.disabled = 0

                        Dim stream1_dvbtransports_dtt_ As New Stream_dvbtransports
                        ' Takes the first audio PID, or 0 when the list is empty. CaricaCanaliE2
                        ' always stores exactly one PID, using 8191 when lamedb has none.
                        stream1_dvbtransports_dtt_.pid = If(tb_serv.Audio_pid.Count = 0, 0, tb_serv.Audio_pid(0))
                        stream1_dvbtransports_dtt_.type = "MPEG2AUDIO"
                        stream1_dvbtransports_dtt_.position = 0
                        dvbtransports_dtt_.stream1 = stream1_dvbtransports_dtt_
                        ' A service type of 2 is kept as radio by CaricaCanaliE2, so radio
                        ' transports get only the audio stream and no video stream.
                        If dvbtransports_dtt_.stype <> 2 Then '-- not radio
                            Dim stream2_dvbtransports_dtt_ As New Stream_dvbtransports
                            stream2_dvbtransports_dtt_.pid = tb_serv.VPID
                            stream2_dvbtransports_dtt_.type = "MPEG2VIDEO"
                            stream2_dvbtransports_dtt_.position = 1
                            dvbtransports_dtt_.stream2 = stream2_dvbtransports_dtt_
                        End If

                        tb_dvbtransports_dtt.Add(dvbtransports_dtt_)

                        'create file 
                        Dim settings_dtt1 As New JsonSerializerSettings()
                        settings_dtt1.NullValueHandling = NullValueHandling.Ignore
                        settings_dtt1.Formatting = Formatting.Indented
                        Dim output_dtt1 As String = JsonConvert.SerializeObject(dvbtransports_dtt_, settings_dtt1)
                        output_dtt1 = Replace(multiple_to_Stream(output_dtt1), vbCrLf, vbLf)
                        ' CreateDirectory does nothing when the folder already exists, so each
                        ' transport on a mux writes into the same mux folder.
                        IO.Directory.CreateDirectory(pathBase & "/tvheadend/dvbtransports/" & dvbmuxesdtt)
                        ' The transport file is named after the mux plus the SID as four uppercase
                        ' hex digits, so SID 4660 gives the suffix "1234".
                        IO.File.WriteAllText(pathBase & "/tvheadend/dvbtransports/" & dvbmuxesdtt & "/" & dvbmuxesdtt & "_" & dvbtransports_dtt_.service_id.ToString("X4"), output_dtt1, codifica)

                    Else
                        'trasponder
                        Dim dvbtransports_sat_ As New dvbtransports_sat
                        dvbtransports_sat_.id = id_muxes
                        dvbtransports_sat_.service_id = tb_serv.SID
                        dvbtransports_sat_.pmt = tb_serv.PMT
                        dvbtransports_sat_.stype = tb_serv.ServiceType
                        dvbtransports_sat_.srvtype = tb_serv.ServiceType
                        'scrambled--------------------------------------
                        If InStr(tb_serv.Codifica.ToUpper, "FTA") > 0 Then
                            dvbtransports_sat_.scrambled = 0
                        Else
                            dvbtransports_sat_.scrambled = 1
                        End If

                        dvbtransports_sat_.channel = 0
                        dvbtransports_sat_.scanowner = 0
                        dvbtransports_sat_.audio_selected = -1
                        dvbtransports_sat_.subt_selected = -1
                        dvbtransports_sat_.subt_enabled = 0
                        dvbtransports_sat_.ttx_selected = -1
                        dvbtransports_sat_.ttxsub_enabled = 0
                        dvbtransports_sat_.cc_enabled = 0
                        dvbtransports_sat_.cc_selected = -1
                        dvbtransports_sat_.cc_services = 0
                        dvbtransports_sat_.provider = tb_serv.Bouquet
                        dvbtransports_sat_.servicename = tb_serv.Nome
                        dvbtransports_sat_.channelname = tb_serv.Nome
                        dvbtransports_sat_.mapped = 1
                        dvbtransports_sat_.dvb_eit_enable = 1
                        dvbtransports_sat_.pcr = tb_serv.PCR
                        dvbtransports_sat_.disabled = 0

                        Dim stream1_dvbtransports_sat_ As New Stream_dvbtransports
                        stream1_dvbtransports_sat_.pid = If(tb_serv.Audio_pid.Count = 0, 0, tb_serv.Audio_pid(0))
                        stream1_dvbtransports_sat_.type = "MPEG2AUDIO"
                        stream1_dvbtransports_sat_.position = 0
                        dvbtransports_sat_.stream1 = stream1_dvbtransports_sat_
                        If dvbtransports_sat_.stype <> 2 Then '-- not radio
                            Dim stream2_dvbtransports_sat_ As New Stream_dvbtransports
                            stream2_dvbtransports_sat_.pid = tb_serv.VPID
                            stream2_dvbtransports_sat_.type = "MPEG2VIDEO"
                            stream2_dvbtransports_sat_.position = 1
                            dvbtransports_sat_.stream2 = stream2_dvbtransports_sat_
                        End If

                        tb_dvbtransports_sat.Add(dvbtransports_sat_)

                        'create file 
                        Dim settings_sat1 As New JsonSerializerSettings()
                        settings_sat1.NullValueHandling = NullValueHandling.Ignore
                        settings_sat1.Formatting = Formatting.Indented
                        Dim output_sat1 As String = JsonConvert.SerializeObject(dvbtransports_sat_, settings_sat1)
                        output_sat1 = Replace(multiple_to_Stream(output_sat1), vbCrLf, vbLf)
                        ' Same layout as the terrestrial case, keyed by the satellite mux name
                        ' held in dvbmuxes.
                        IO.Directory.CreateDirectory(pathBase & "/tvheadend/dvbtransports/" & dvbmuxes)

                        IO.File.WriteAllText(pathBase & "/tvheadend/dvbtransports/" & dvbmuxes & "/" & dvbmuxes & "_" & dvbtransports_sat_.service_id.ToString("X4"), output_sat1, codifica)
                    End If
                    'create channel
                    id_service += 1
                    Dim channels As New channels
                    channels.channel_grant = 1
                    channels.channel_number = id_service
                    channels.channel_service_number = id_service
                    channels.dvr_extra_time_post = 0
                    channels.dvr_extra_time_pre = 0
                    channels.hide = 0
                    channels.id = id_service
                    channels.lock = 0
                    channels.name = tb_serv.Nome

                    ' i follows the position of the tag just added to channels.tags, so each
                    ' commd1 insert sends that tag.
                    Dim i As Integer = 0
                    ' The first tag is always the position tag. For terrestrial rows this is the
                    ' tag named after the description of position 8888.
                    channels.tags.Add(channeltag_E2)

                    'scrive channeltag e groupname sulla tabella tmp_import
                    commd1.Parameters("@number").Value = channels.id
                    commd1.Parameters("@name").Value = channels.name
                    commd1.Parameters("@groupname").Value = netconfs_E2
                    commd1.Parameters("@tagid").Value = channels.tags(i)
                    commd1.ExecuteNonQuery()
                    i += 1

                    'assegnazione ubouquet
                    If tb_serv.Bouquet <> "" Then
                        ' The bouquet tag exists because one was created for each distinct
                        ' non-empty bouquet. Find returns the first tag with that name, so a
                        ' bouquet named like a position, FTA or Scrambled resolves to that earlier
                        ' tag.
                        channels.tags.Add(tb_channeltags.Find(Function(f) f.name = tb_serv.Bouquet).id)

                        'scrive channeltag e groupname sulla tabella tmp_import
                        commd1.Parameters("@number").Value = channels.id
                        commd1.Parameters("@name").Value = channels.name
                        commd1.Parameters("@groupname").Value = tb_serv.Bouquet
                        commd1.Parameters("@tagid").Value = channels.tags(i)
                        commd1.ExecuteNonQuery()
                        i += 1
                    End If

                    'scrive canali scramblati
                    If InStr(tb_serv.Codifica.ToUpper, "FTA") = 0 Then
                        channels.tags.Add(tb_channeltags.Find(Function(f) f.name = "Scrambled").id)

                        'scrive channeltag e groupname sulla tabella tmp_import
                        commd1.Parameters("@number").Value = channels.id
                        commd1.Parameters("@name").Value = channels.name
                        commd1.Parameters("@groupname").Value = "Scrambled"
                        commd1.Parameters("@tagid").Value = channels.tags(i)
                        commd1.ExecuteNonQuery()
                        i += 1
                    End If

                    'scrive canali liberi
                    If InStr(tb_serv.Codifica.ToUpper, "FTA") > 0 Then
                        channels.tags.Add(tb_channeltags.Find(Function(f) f.name = "FTA").id)

                        'scrive channeltag e groupname sulla tabella tmp_import
                        commd1.Parameters("@number").Value = channels.id
                        commd1.Parameters("@name").Value = channels.name
                        commd1.Parameters("@groupname").Value = "FTA"
                        commd1.Parameters("@tagid").Value = channels.tags(i)
                        commd1.ExecuteNonQuery()
                        i += 1
                    End If

                    tb_channels.Add(channels)

                    'create file 
                    Dim settings_ch As New JsonSerializerSettings()
                    settings_ch.NullValueHandling = NullValueHandling.Ignore
                    settings_ch.Formatting = Formatting.Indented
                    Dim output_ch As String = Replace(JsonConvert.SerializeObject(channels, settings_ch), vbCrLf, vbLf)

                    ' The channel JSON file is named by id_service, which matches the number
                    ' written into the service table.
                    IO.File.WriteAllText(pathBase & "/tvheadend/channels/" & id_service.ToString(), output_ch, codifica)

                    'inserisce in servizi ipaytv
                    commd2.Parameters("@number").Value = id_service
                    ' Frequency and symbol rate are divided by 1000 using floating-point division,
                    ' so a symbol rate of 27500000 is stored as 27500. Terrestrial rows use the
                    ' unscaled Frequence here, not the value multiplied for the mux.
                    commd2.Parameters("@frequency").Value = tb_serv.Frequence / 1000
                    commd2.Parameters("@symbolrate").Value = tb_serv.SR / 1000
                    commd2.Parameters("@polar").Value = tb_serv.Pol
                    commd2.Parameters("@scramble").Value = "0x0"
                    commd2.Parameters("@name").Value = tb_serv.Nome
                    commd2.Parameters("@channel_id").Value = id_service.ToString
                    commd2.Parameters("@lock").Value = 0
                    commd2.Parameters("@rec_state").Value = 0
                    ' A missing video PID was read as 8191.
                    commd2.Parameters("@mode").Value = IIf(tb_serv.VPID = 8191, 1, 0)
                    commd2.Parameters("@service_id").Value = tb_serv.SID
                    commd2.Parameters("@satinfo").Value = netconfs_E2
                    commd2.Parameters("@groupinfo").Value = ""
                    ' This is the adapter of the mux the row belongs to, because dvbadapterNum is
                    ' set whenever a mux is opened.
                    commd2.Parameters("@tunerinfo").Value = dvbadapterNum
                    commd2.Parameters("@other_frequency_flag").Value = id_service
                    commd2.Parameters("@transport_stream_id").Value = 0
                    commd2.ExecuteNonQuery()
                Next
                ' One commit covers every channel row. The JSON files are written outside the
                ' transaction, so if an exception occurs mid-loop the files stay on disk while the
                ' rows are rolled back.
                transaction.Commit()
                commd1.Dispose()
                commd2.Dispose()
            End Using
        End Using

        'create file dvbsatconf ------------------------------------------------
        lbinfo.Items.Add(Now.ToString & " load dvbsatconf")
        ' Takes the distinct satellite configuration ids of the satellite muxes. Each id was given
        ' to one position, so the pairs are distinct by id and each id produces one file.
        For Each tb_dvbsat In (From tb1 In tb_dvbmuxes_sat
                               Order By tb1.satconf
                               Select tb1.satconf, tb1.netconfs).Distinct()


            Dim dvbsatconf_ As New dvbsatconf
            dvbsatconf_.id = tb_dvbsat.satconf
            dvbsatconf_.port = 0
            dvbsatconf_.name = "dvb-s_" & tb_dvbsat.netconfs
            dvbsatconf_.satname = tb_dvbsat.netconfs
            dvbsatconf_.comment = tb_dvbsat.netconfs
            dvbsatconf_.lnb = "Unicable(9750-10600)"
            dvbsatconf_.lnbpwr = 1
            dvbsatconf_._22khz = 0
            ' Finds the position whose description matches; when two positions share a
            ' description, the first one found is used.
            dvbsatconf_.longitude = tb_satelliti.Find(Function(f) f.Descrizione = tb_dvbsat.netconfs).pos 'pos  
            dvbsatconf_.diseqc_mode = 0
            dvbsatconf_.position = 999
            dvbsatconf_.pseudo = 0
            dvbsatconf_.usermode = 257
            dvbsatconf_.motor = 0
            dvbsatconf_.clone = 0
            dvbsatconf_.swlegacy = 0
            'create file 

            Dim settings_sat As New JsonSerializerSettings()
            settings_sat.NullValueHandling = NullValueHandling.Ignore
            settings_sat.Formatting = Formatting.Indented
            Dim output_sat As String = JsonConvert.SerializeObject(dvbsatconf_, settings_sat)
            output_sat = Replace(output_sat, vbCrLf, vbLf)

            ' The serializer writes the _22khz property under that name, and the text replacement
            ' turns it into the 22khz key in the saved file.
            IO.File.WriteAllText(pathBase & "/tvheadend/dvbsatconf/" & dvbadapterSAT & "/" & dvbsatconf_.id.ToString(), Replace(output_sat, "_22khz", "22khz"), codifica)

        Next

        'carica dati in tb_db
        Call PulisciTabelle() 'inserito per eliminare errore duplicazione id
        ' The favourite matching below searches tb_dvbmuxes_dvbtransports_dtt and
        ' tb_dvbmuxes_dvbtransports_sat, which this method does not fill itself, so this reload
        ' runs first.
        Call ReadJSON()
        Call ReadDB()
        Call CaricaTabelle()

        'crea tabelle preferiti ----------------------------------------------------
        Dim idgroup As Integer = new_maxidgroup() - 1
        Dim nome As String = ""
        Dim skipimport As Boolean = False

        ' Entries are walked in IDPreferiti order. A group header (FavoriteType -1 with an empty
        ' description) sets idgroup and skipimport for all the channel entries that follow it,
        ' until the next header.
        For Each tb_fav In (From tb1 In tb_E2_preferiti Order By tb1.IDPreferiti Select tb1).Distinct()

            ' group ---------------------------------------------
            If tb_fav.FavoriteType = -1 And tb_fav.Description = "" Then
                ' Group names are compared without regard to case. A name already present is
                ' logged and its channels are skipped, because skipimport stays True until the
                ' next header.
                If tb_lista_gruppi_preferiti.Where(Function(tb1) tb1.name.ToLower = tb_fav.BouquetName.ToLower).Count > 0 Then
                    lbinfo.Items.Add(tb_fav.BouquetName & " - " & CercaTraduzione("01-045", info_setting.lingua))
                    skipimport = True
                    Continue For
                Else
                    skipimport = False
                    idgroup += 1
                    Dim Lista_gruppi_preferiti As New Lista_gruppi_preferiti
                    Lista_gruppi_preferiti.name = tb_fav.BouquetName
                    Lista_gruppi_preferiti.id = idgroup
                    Lista_gruppi_preferiti.type = 6

                    tb_lista_gruppi_preferiti.Add(Lista_gruppi_preferiti)
                    lbinfo.Items.Add("Import group : " & tb_fav.BouquetName)
                End If
            End If

            'channel -----------------------------------------
            If tb_fav.FavoriteType = 1 And Not skipimport Then

                ' Looks first among terrestrial transports and then among satellite ones, matching
                ' SID, NID and TID. x is declared As Object, so its members are bound at run time.
                Dim x As Object = tb_dvbmuxes_dvbtransports_dtt.Find(Function(x1) x1.dvbtransports.service_id = tb_fav.SID And x1.dvbmuxes.originalnetworkid = tb_fav.NID And x1.dvbmuxes.transportstreamid = tb_fav.TID)
                If IsNothing(x) Then
                    x = tb_dvbmuxes_dvbtransports_sat.Find(Function(x1) x1.dvbtransports.service_id = tb_fav.SID And x1.dvbmuxes.originalnetworkid = tb_fav.NID And x1.dvbmuxes.transportstreamid = tb_fav.TID)
                End If

                ' For the log line, the service name is found in tb_E2_service by also matching
                ' the namespace; when there is no match, the name is " unknow".
                If IsNothing(x) Then
                    Dim bouquetname As String = ""
                    Dim canale As E2_Service = tb_E2_service.Find(Function(f) f.SID = tb_fav.SID And f.NID = tb_fav.NID And f.TID = tb_fav.TID And f.NameSpaces = tb_fav.NameSpaces)
                    If IsNothing(canale) Then
                        bouquetname = " unknow"
                    Else
                        bouquetname = canale.NomeCanale
                    End If
                    nome = "SID=" & tb_fav.SID.ToString & " NID=" & tb_fav.NID.ToString & " TID=" & tb_fav.TID.ToString & " " & bouquetname
                    lbinfo.Items.Add("channel not imported : " & nome)
                    Continue For
                End If

                If IsNothing(x.dvbtransports.channelname) Then
                    Dim bouquetname As String = ""
                    Dim canale As E2_Service = tb_E2_service.Find(Function(f) f.SID = tb_fav.SID And f.NID = tb_fav.NID And f.TID = tb_fav.TID And f.NameSpaces = tb_fav.NameSpaces)
                    If IsNothing(canale) Then
                        bouquetname = " unknow"
                    Else
                        bouquetname = canale.NomeCanale
                    End If
                    nome = "SID=" & tb_fav.SID.ToString & " NID=" & tb_fav.NID.ToString & " TID=" & tb_fav.TID.ToString & " " & bouquetname
                    lbinfo.Items.Add("channel not imported : " & nome)
                    Continue For
                End If

                Dim Lista_canali_preferiti As New lista_canali_preferiti
                Lista_canali_preferiti.id = 0
                ' The favourite points to the matched entry's id, and it is placed in the group
                ' most recently created.
                Lista_canali_preferiti.idchannel = x.id

                Lista_canali_preferiti.stype = x.dvbtransports.stype
                Lista_canali_preferiti.name = x.dvbtransports.channelname
                Lista_canali_preferiti.idgroup = idgroup
                Lista_canali_preferiti.lock = 0
                Lista_canali_preferiti.hide = 0
                Lista_canali_preferiti.scramble = x.dvbtransports.scrambled
                Lista_canali_preferiti.delivery_system = x.dvbmuxes.delivery_system
                Lista_canali_preferiti.type = 6
                tb_lista_canali_preferiti.Add(Lista_canali_preferiti)
            End If
        Next

        ' Loads the updated group list into DB_Editor and selects the last group, which is the
        ' newest one when new groups were imported.
        My.Forms.DB_Editor.tsslGruppi.Text = tb_lista_gruppi_preferiti.Count
        My.Forms.DB_Editor.objGruppi.SetObjects(tb_lista_gruppi_preferiti)
        My.Forms.DB_Editor.objGruppi.SelectedIndex = My.Forms.DB_Editor.objGruppi.Items.Count - 1
        MsgBox(CercaTraduzione("05-002", info_setting.lingua))
        My.Forms.DB_Editor.csmGroup.Enabled = True
        My.Forms.DB_Editor.csmPreferiti.Enabled = True
        My.Forms.DB_Editor.csmCanali.Enabled = True
        Me.Cursor = Cursors.Default
        My.Forms.DB_Editor.SalvaStripMenuItem.Enabled = True
        My.Forms.DB_Editor.ImportaGruppiDaE2ToolStripMenuItem.Enabled = True
        Me.btImporta.Enabled = True

    End Sub

    ''' <summary>
    ''' Builds tb_importchannel from the lamedb services, joining each service to its transponder on
    ''' NID, TID and namespace. The lamedb codes are mapped to names, missing PIDs are replaced by
    ''' 8191, and each name is made unique.
    ''' </summary>
    Public Sub CaricaCanaliE2()
        Dim i As Integer = 0
        ' Keys are the channel names already used; the stored value i is never read back.
        Dim ht As New Hashtable

        'carica canali IPTV
        Dim query = From tb_serv In tb_E2_service
                    Group Join tb_tra In tb_E2_Trasponder
                    On tb_serv.NID Equals tb_tra.NID And tb_serv.TID Equals tb_tra.TID And tb_serv.NameSpaces Equals tb_tra.NameSpaces Into tras_ = Group
                    Select tb_serv, tb_tras = tras_.FirstOrDefault()

        ' FirstOrDefault takes the first transponder that matches, or Nothing when there is none.
        For Each tb In query
            ' Services with no transponder entry, or whose transponder position has no entry in
            ' tb_satelliti, are dropped without a log line.
            If tb.tb_tras Is Nothing Then Continue For

            Dim importchannel As New importchannel
            importchannel.Pos = tb.tb_tras.satPos

            Dim sat As Satelliti = tb_satelliti.Find(Function(f) f.pos = tb.tb_tras.satPos)
            If sat IsNot Nothing Then
                importchannel.Satellite = sat.Descrizione
                importchannel.PosOrbitale = "" ''
                importchannel.Frequence = tb.tb_tras.frequency
                ' Code 5 becomes 0 and codes 0 to 3 index wtb_E2_pol; any other code is out of
                ' range and throws.
                importchannel.Pol = If(tb.tb_tras.Polarization = 5, 0, wtb_E2_pol(tb.tb_tras.Polarization))

                importchannel.Txp = 8191 ''
                importchannel.Beam = "" ''
                ' StandardTrasm 0 means DVBS and any other value means DVBS2. Modulation 1 is QPSK
                ' and every other value is 8PSK.
                importchannel.Standard = IIf(tb.tb_tras.StandardTrasm = 0, "DVBS", "DVBS2")
                importchannel.Modulation = If(tb.tb_tras.Modulation = 1, "QPSK", "8PSK")
                importchannel.SR = tb.tb_tras.SymRate
                ' The lamedb FEC code indexes wtb_E2_FEC, so codes 0-10 and 15 (no FEC) are
                ' accepted and others throw.
                importchannel.FEC = If(tb.tb_tras.FEC = 15, "NONE", wtb_E2_FEC(tb.tb_tras.FEC))

                importchannel.Network = ""
                importchannel.bitrate = 0
                importchannel.NID = tb.tb_tras.NID
                importchannel.TID = tb.tb_tras.TID

                importchannel.Paese = "" ''
                importchannel.Categoria = "" ''
                importchannel.Bouquet = Trim(tb.tb_serv.Provider)
                importchannel.Codifica = "" ''
                importchannel.SID = tb.tb_serv.SID

                ' A PID of -1 from lamedb is stored as 8191 for video, audio, PCR and teletext
                ' alike.
                importchannel.VPID = If(tb.tb_serv.VideoPID = -1, 8191, tb.tb_serv.VideoPID)

                Dim audiopid As New List(Of Integer)
                audiopid.Add(If(tb.tb_serv.AudioPID = -1, 8191, tb.tb_serv.AudioPID))

                importchannel.Audio_pid = audiopid
                importchannel.Audio_type = Nothing
                importchannel.Audio_lang = Nothing
                importchannel.PMT = 8191 '' 
                importchannel.PCR = If(tb.tb_serv.PCRPID = -1, 8191, tb.tb_serv.PCRPID)
                importchannel.TXT = If(tb.tb_serv.TeletextPID = -1, 8191, tb.tb_serv.TeletextPID)

                importchannel.aggiornamento = "" ''
                importchannel.Nome = Trim(tb.tb_serv.NomeCanale)

                ' Appends spaces until the name is unused. Three services named "News" become
                ' "News", "News " and "News  ". Keys are compared with case sensitivity, so "news"
                ' and "News" both keep their names.
                While (True)
                    If Not ht.ContainsKey(importchannel.Nome) Then
                        ht.Add(importchannel.Nome, i)
                        Exit While
                    End If
                    importchannel.Nome = importchannel.Nome & " "
                End While

                importchannel.ServiceType = tb.tb_serv.Servicetype

                ' Type 2 is kept as radio. Any other type becomes 25 when the upper-cased name
                ' contains " HD" or " 4K" (with the leading space), and 1 otherwise. "Sport HD"
                ' gives 25, while "SportHD" gives 1.
                If tb.tb_serv.Servicetype = 2 Then
                    importchannel.ServiceType = 2
                Else
                    If InStr(importchannel.Nome.ToUpper, " HD") > 0 Or InStr(importchannel.Nome.ToUpper, " 4K") > 0 Then
                        importchannel.ServiceType = 25
                    Else
                        importchannel.ServiceType = 1
                    End If
                End If

                i += 1
                tb_importchannel.Add(importchannel)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the satellite scan files. "#LO" lines declare a position named after the file; blank
    ''' and other comment lines are skipped, and the rest add a transponder to tb_sat_app for the
    ''' last declared position.
    ''' </summary>
    Private Sub CaricaSat()

        ' Holds the position of the last "#LO" line; transponder lines read before any such line
        ' get 0.
        Dim satnum As Integer

        For Each File As String In My.Computer.FileSystem.GetFiles(pathBase & "/tvheadend/data/dvb-scan/dvb-s")
            Using sr As New StreamReader(File)

                While Not sr.EndOfStream
                    ' The line is split on single spaces, so fields must be separated by exactly
                    ' one space; runs of spaces create empty fields and shift the columns.
                    Dim array As String() = Split(sr.ReadLine(), " ")
                    If array(0) = "#LO" Then
                        '#LO 8888 #it-All
                        'variabile per associazione sat channell
                        satnum = array(1)
                        Dim Satelliti As New Satelliti
                        ' tb_satelliti gets the position with any "#LO" text removed, and the file
                        ' name becomes its description.
                        Satelliti.pos = Replace(array(1), "#LO", "")
                        Satelliti.Descrizione = My.Computer.FileSystem.GetName(File)
                        tb_satelliti.Add(Satelliti)
                    ElseIf array(0) <> "" And Not array(0).StartsWith("#") Then
                        Dim Importchannel As New importchannel
                        Importchannel.Pos = satnum
                        ' Column 0 is ignored; columns 1 to 4 are the frequency, polarisation,
                        ' symbol rate and FEC. A line "S 11766000 H 27500000 2/3" gives frequency
                        ' 11766000 and polarisation H.
                        Importchannel.Frequence = array(1)
                        Importchannel.Pol = array(2)
                        Importchannel.FEC = array(4)
                        Importchannel.SR = array(3)
                        tb_sat_app.Add(Importchannel)
                    End If

                End While
            End Using
        Next

        ' Position 8888 is added after every scan file has been read. If a scan file also declares
        ' 8888, Find returns that earlier entry instead.
        Dim satell1 As New Satelliti
        satell1.pos = 8888
        satell1.Descrizione = "it-All"
        tb_satelliti.Add(satell1)
    End Sub
    ''' <summary>
    ''' Snaps each channel's frequency to a scan-file transponder on the same position whose
    ''' frequency is equal to it or exactly 1000 above or below it. For example, 11767000 against a
    ''' scan entry of 11766000 becomes 11766000, while 11766500 stays unchanged. The first match in
    ''' tb_sat_app order wins, even when an exact match appears later in the list.
    ''' </summary>
    Private Sub Normalizzafrequenze()
        For Each importchannel As importchannel In tb_importchannel

            Dim importchannel2 As Object = tb_sat_app.Find(Function(f) f.Pos = importchannel.Pos And (f.Frequence = importchannel.Frequence Or f.Frequence = importchannel.Frequence - 1000 Or f.Frequence = importchannel.Frequence + 1000))
            If Not IsNothing(importchannel2) Then
                importchannel.Frequence = importchannel2.Frequence
            End If

        Next

    End Sub

    ''' <summary>
    ''' Deserializes every adapter file into tb_dvbadapters and keeps its file name as the display
    ''' name. The first DVB-S adapter, and the first DVB-T adapter with a non-zero fesystem, give
    ''' their file names and numbers. Because a name is set only while it is still empty, the first
    ''' matching file in enumeration order wins.
    ''' </summary>
    Private Sub CercaAdapter()
        For Each File As String In My.Computer.FileSystem.GetFiles(pathBase & "/tvheadend/dvbadapters")
            tb_dvbadapters.Add(JsonConvert.DeserializeObject(Of dvbadapters)(IO.File.ReadAllText(File)))
            tb_dvbadapters(tb_dvbadapters.Count - 1).displayname = IO.Path.GetFileName(File)

            If tb_dvbadapters(tb_dvbadapters.Count - 1).type = "DVB-S" Then
                If dvbadapterSAT = "" Then
                    dvbadapterSAT = IO.Path.GetFileName(File)
                    ' Takes the first run of digits in the file name.
                    dvbadapterSATnum = System.Text.RegularExpressions.Regex.Matches(Trim(IO.Path.GetFileName(File)), "[0-9]+", System.Text.RegularExpressions.RegexOptions.IgnoreCase)(0).Value
                End If
            End If
            If tb_dvbadapters(tb_dvbadapters.Count - 1).type = "DVB-T" And tb_dvbadapters(tb_dvbadapters.Count - 1).fesystem <> 0 AndAlso dvbadapterDTT = "" Then
                dvbadapterDTT = IO.Path.GetFileName(File)
                dvbadapterDTTnum = System.Text.RegularExpressions.Regex.Matches(Trim(IO.Path.GetFileName(File)), "[0-9]+", System.Text.RegularExpressions.RegexOptions.IgnoreCase)(0).Value
            End If
        Next
    End Sub

    ''' <summary>
    ''' The adapter names are part of the paths, so this must run after CercaAdapter; when a name is
    ''' empty, the parent folder itself is created.
    ''' </summary>
    Private Sub CreaCartelle()
        IO.Directory.CreateDirectory(pathBase & "/tvheadend/dvbmuxes/" & dvbadapterDTT)
        IO.Directory.CreateDirectory(pathBase & "/tvheadend/dvbmuxes/" & dvbadapterSAT)
        IO.Directory.CreateDirectory(pathBase & "/tvheadend/channels")
        IO.Directory.CreateDirectory(pathBase & "/tvheadend/dvbsatconf/" & dvbadapterSAT)
        IO.Directory.CreateDirectory(pathBase & "/tvheadend/dvbtransports")
    End Sub

    ''' <summary>
    ''' Maps H, V, L and R to the polarisation names; every other value, including the 0 used for
    ''' lamedb code 5, returns "AUTO".
    ''' </summary>
    Private Function descrPOL(ByVal valore As String) As String
        'H – horizontal polarisation V – vertical polarisation L – left circular polarisation R – right circular polarisation
        If valore = "H" Then
            Return "Horizontal"
        ElseIf valore = "V" Then
            Return "Vertical"
        ElseIf valore = "L" Then
            Return "Left"
        ElseIf valore = "R" Then
            Return "Right"
        Else
            Return "AUTO"
        End If
    End Function

    Private Sub frmImportE2_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Closes the form without any import.
    ''' </summary>
    Private Sub btChiudi_Click(sender As Object, e As EventArgs) Handles btChiudi.Click
        Me.Close()
    End Sub
End Class
