''' <summary>Imports: Enigma2 groups and settings, satellites from the list server, and their parsers.</summary>
Public Class ImportTests

    Private Shared Function Favourites(group As String) As String()
        Dim id = tb_lista_gruppi_preferiti.Single(Function(g) g.name = group).id
        Return tb_lista_canali_preferiti.Where(Function(p) p.idgroup = id).Select(Function(p) p.name).ToArray()
    End Function

    ''' <summary>The adapter numbers written in the imported muxes of one adapter's folder.</summary>
    Private Shared Function AdapterNumbers(adapter As String) As Integer()
        Return Directory.GetFiles(pathBase & "/tvheadend/dvbmuxes/" & adapter).Select(Function(f) CInt(Newtonsoft.Json.Linq.JObject.Parse(File.ReadAllText(f))("adapternum"))).Distinct().ToArray()
    End Function

    ''' <summary>Runs an import with a comment line and a blank line in the base archive's Astra scan file.</summary>
    Private Shared Sub WithCommentedScanFile(import As Action)
        ' The archive's bytes are kept in memory before it is changed, so the Finally block writes
        ' back the exact original even when extraction, repacking or the import throws, and later
        ' tests read the unchanged archive.
        Dim archive = Path.Combine(Folder, "tvdata.tar.gz")
        Dim original = File.ReadAllBytes(archive)
        Dim work = Path.Combine(Path.GetTempPath(), "tvdata-commented")
        Try
            ExtractTarGZ(archive, work)
            ' Adds a comment line and an empty line to the end of the Astra-19.2E scan file, so
            ' the import must skip both kinds of line while matching frequencies.
            File.AppendAllText(work & "/tvheadend/data/dvb-scan/dvb-s/Astra-19.2E", "# freq pol sr fec" & vbLf & vbLf)
            ' Repacks the edited folder over the archive path, so the import that follows reads
            ' the altered scan file.
            CreateTarGZ(archive, work)
            import()
        Finally
            File.WriteAllBytes(archive, original)
        End Try
    End Sub

    ''' <summary>The satellite muxes written, as "file name FEC".</summary>
    Private Shared Function Muxes() As String()
        ' Each mux is paired with its "fec" value and the list is sorted, so the expected arrays
        ' do not depend on the order in which the files are listed.
        Return Directory.GetFiles(pathBase & "/tvheadend/dvbmuxes/adapter0").Select(Function(f) Path.GetFileName(f) & " " & CStr(Newtonsoft.Json.Linq.JObject.Parse(File.ReadAllText(f))("fec"))).OrderBy(Function(m) m).ToArray()
    End Function

    <Fact>
    Public Sub Enigma2_bouquets_become_groups_of_the_open_database()
        ' Starts from the sample database, so the bouquets are added to an existing set of groups
        ' rather than to an empty one.
        OpenSample()
        Dim log As String = Nothing
        ' The answers are used in the order the dialogs appear: the file dialog gets the lamedb
        ' path, then the group window, then the closing message box. Run fails if any of them
        ' never shows.
        Run(Sub() Main.ImportaGruppiDaE2ToolStripMenuItem.PerformClick(),
            Enter(Data("e2", "lamedb")),
            Sub(f)
                Dim window = CType(f, frmGruppi)
                ' Every bouquet is checked before importing, so the groups and log below cover all
                ' of them.
                For Each item As ListViewItem In window.lvGruppi.Items
                    item.Checked = True
                Next
                window.btImporta.PerformClick()
                ' The log is copied before the window is closed, because closing it drops the text
                ' box.
                log = window.RichTextBox1.Text
                window.btAnnulla.PerformClick()
            End Sub,
            Press("OK"))
        Assert.Equal({"Das Erste HD", "Rai 1 HD"}, Favourites("Preferiti TV"))
        Assert.Equal({"Bayern 3", "Rai Radio 1"}, Favourites("Radio"))
        Assert.Equal({17, 6}, {tb_lista_gruppi_preferiti.Single(Function(g) g.name = "Preferiti TV").id, tb_lista_gruppi_preferiti.Single(Function(g) g.name = "Preferiti TV").type})
        ' Both log lines must match exactly, including the double space before the missing name.
        Assert.Contains("channel not imported : SID=65535 NID=1 TID=1093  unknow", log)
        Assert.Contains("channel not imported : SID=1 NID=8572 TID=1 Rai 1", log)
        ' The status bar label belongs to the UI thread, so it is read through Run's function
        ' form.
        Assert.Equal("18", Run(Function() Main.tsslGruppi.Text))
    End Sub

    <Fact>
    Public Sub Enigma2_settings_build_a_new_database_with_their_bouquets()
        Dim log As String() = Nothing
        ' The import window appears first, and the file dialog opens only after btImporta is
        ' pressed inside it. Answer gives each queued action to the newest visible modal form, so
        ' the nested file dialog receives the path.
        Run(Sub() Main.ImportaSettingsE2ToolStripMenuItem.PerformClick(),
            Sub(f)
                Dim window = CType(f, frmImportE2)
                window.btImporta.PerformClick()
                log = window.lbinfo.Items.Cast(Of String)().ToArray()
                window.btChiudi.PerformClick()
            End Sub,
            Enter(Data("e2", "lamedb")),
            Press("OK"))
        ' Channels are compared in table order, so the import's output order is part of what is
        ' tested.
        Assert.Equal({"Rai 1 HD", "Rai Radio 1", "Das Erste HD", "Bayern 3", "Rai 1"}, tb_Lista_Canali.Select(Function(c) c.channel).ToArray())
        ' Distinct keeps first-seen order, so the positions must also first appear in this order.
        Assert.Equal({"Hotbird-13.0E", "Astra-19.2E", "it-All"}, tb_Lista_Canali.Select(Function(c) c.possat).Distinct().ToArray())
        Assert.Equal({"Das Erste HD", "Rai 1 HD", "Rai 1"}, Favourites("Preferiti TV"))
        Assert.Contains("channel not imported : SID=65535 NID=1 TID=1093  unknow", log)
        ' Muxes are split by adapter folder, and each folder's files must record only that
        ' folder's adapter number.
        Assert.Equal({0}, AdapterNumbers("adapter0"))
        Assert.Equal({1}, AdapterNumbers("adapter1"))
        Run(Sub()
                ' Single requires exactly one list row with the text "Rai 1", which separates it
                ' from "Rai 1 HD".
                Dim dtt = Main.objListaCanali.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "Rai 1")
                Assert.Equal(Drawing.Color.Blue, dtt.ForeColor)
                Assert.True(Main.SalvaStripMenuItem.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub Enigma2_settings_open_a_mux_for_each_position_frequency_and_polarisation()
        ' WithCommentedScanFile wraps the whole Run, so the archive is restored after the import
        ' window has closed.
        WithCommentedScanFile(Sub() Run(Sub() Main.ImportaSettingsE2ToolStripMenuItem.PerformClick(),
                                        Sub(f)
                                            CType(f, frmImportE2).btImporta.PerformClick()
                                            CType(f, frmImportE2).btChiudi.PerformClick()
                                        End Sub,
                                        Enter(Data("e2mux", "lamedb")),
                                        Press("OK")))
        ' 11765000 snaps to the scan file's 11766000; FEC code 4 is 5/6 and 15 is none.
        Assert.Equal({"adapter011766000_H_satconf_1 2/3", "adapter011766000_H_satconf_2 NONE", "adapter011766000_V_satconf_2 5/6"}, Muxes())
        Dim services As New List(Of String)
        ' The services written by the import are read straight from the SQLite file under
        ' pathBase, not from the in-memory tables.
        Using cn As New Data.SQLite.SQLiteConnection("Data Source=" & pathBase & "/pineone/psb.db;Version=3;")
            cn.Open()
            Using reader = New Data.SQLite.SQLiteCommand("select name, mode from service order by number", cn).ExecuteReader()
                While reader.Read()
                    ' GetValue(1).ToString() compares mode as text whatever type it is stored as,
                    ' so a stored 0 becomes "0".
                    services.Add(reader.GetString(0) & " " & reader.GetValue(1).ToString())
                End While
            End Using
        End Using
        Assert.Equal({"Tele 130 0", "Tele H 0", "Radio V 1"}, services)
    End Sub

    <Fact>
    Public Sub Satellites_are_imported_from_the_list_server_and_compressed()
        Dim packed = Path.Combine(Path.GetTempPath(), "satellites.tar.gz")
        ' Removes any archive left by an earlier run, so the reopen below reads only what this
        ' test wrote.
        File.Delete(packed)
        ' The answers are used in this order: the import window, OK on the message box after the
        ' import, then the save path for the file dialog opened by btCompressione.
        Run(Sub() Main.ImportaSatellitiToolStripMenuItem.PerformClick(),
            Sub(f)
                Dim window = CType(f, frmImport)
                Assert.Equal({"Astra 19.2E", "Hotbird 13.0E"}, window.lvSatelliti.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
                For Each item As ListViewItem In window.lvSatelliti.Items
                    item.Checked = True
                Next
                window.btImporta.PerformClick()
                window.btCompressione.PerformClick()
                window.btAnnulla.PerformClick()
            End Sub,
            Press("OK"),
            Enter(packed))
        Assert.Equal(9, tb_Lista_Canali.Count)
        Assert.Equal({"7", "2"}, Run(Function() {Main.tsslTV.Text, Main.tsslRadio.Text}))
        Assert.Equal(27, tb_lista_canali_preferiti.Count)
        Assert.Equal({0}, AdapterNumbers("adapter0"))
        ' Reopening the packed file through File > Open must give back the same channel count, so
        ' the archive holds what was imported.
        Run(Sub() Main.ApriStripMenuItem.PerformClick(), Enter(packed))
        Assert.Equal(9, tb_Lista_Canali.Count)
        Assert.Equal(16, tb_lista_gruppi_preferiti.Count)
    End Sub

    <Fact>
    Public Sub Satellite_import_opens_a_mux_for_each_position_frequency_and_polarisation()
        ' Reading Main here shows the window on the UI thread before the nested calls switch the
        ' server root.
        Dim form = Main
        Serving(Data("www"), Sub() WithCommentedScanFile(Sub() Run(Sub() form.ImportaSatellitiToolStripMenuItem.PerformClick(),
                                                                   Sub(f)
                                                                       Dim window = CType(f, frmImport)
                                                                       ' Only the first satellite is checked, so only its
                                                                       ' rows are imported.
                                                                       window.lvSatelliti.Items(0).Checked = True
                                                                       window.btImporta.PerformClick()
                                                                       window.btAnnulla.PerformClick()
                                                                   End Sub,
                                                                   Press("OK"))))
        ' Position 235 has no scan file, so its row is left out.
        Assert.Equal({"adapter011766000_H_satconf_1 2/3", "adapter011766000_H_satconf_2 3/4", "adapter011766000_V_satconf_2 3/4"}, Muxes())
        Assert.Equal({"Free One", "Astra H", "Astra V"}, tb_Lista_Canali.Select(Function(c) c.channel).ToArray())
        Assert.Equal({0, 0, 1}, tb_Lista_Canali.Select(Function(c) CInt(c.scramble)).ToArray())
        ' The FTA group holds exactly the two channels whose scramble value is 0 above.
        Assert.Equal({"Free One", "Astra H"}, Favourites("FTA"))
    End Sub

    <Fact>
    Public Sub Satellite_list_rows_are_parsed_by_their_fields()
        ' Head fills every field up to "SR FEC" with a FEC after the symbol rate. The last row has
        ' only "27500" there.
        Const Head = "192;Astra;19.2E;Ku;11765;H;5;Europe;DVB-S2;8PSK;27500 3/4;"
        Dim rows = {
            "Pos;Satellite;Position;Band;Freq;Pol;Txp;Beam;Standard;Modulation;SR FEC;NID;TID|Logo;Id;Type;Name;Paese;Categoria;Bouquet;Codifica;SID;VPID;Audio;PMT;PCR;TXT;Updated",
            Head & "1;1079|;1;TV;ZDF HD;Germany;General;ZDFvision;MPEG4 FTA;11110;6110;6120deu6121mis;6100;6110;0;2026",
            Head & "Wide;1;1080|;2;TV;ZDF HD;Germany;General;ZDFvision;MPEG4 FTA;11111;6111;6122deu;6101;6111;0;2026",
            Head & "1;1079|;3;R;Radio Eins;Germany;Radio;;MPEG FTA;11112;0;6130deu;6102;6130;0;2026",
            Head & "1;1079|;4;D;EPG;Germany;Data;;MPEG FTA;11113;0;;6103;0;0;2026",
            "192;Astra;19.2E;Ku;11765;H;5;Europe;DVB-S2;8PSK;27500;1;1079|;5;TV;No FEC;Germany;General;;FTA;11114;6114;6124deu;6104;6114;0;2026"}
        ' ReadFile fills count, and it must come out as 3.
        Dim count As Integer
        Run(Sub()
                ' The table is cleared first, so only rows read here are counted.
                tb_importchannel.Clear()
                ' The rows are joined with LF into a UTF-8 memory stream, so ReadFile reads them
                ' like a file without touching disk.
                Using reader As New StreamReader(New MemoryStream(Text.Encoding.UTF8.GetBytes(String.Join(vbLf, rows))))
                    ' The window is created on the UI thread but never shown; only its ReadFile is
                    ' used.
                    Dim window As New frmImport
                    window.ReadFile(reader, count)
                End Using
            End Sub)
        ' Three of the five data rows are kept. The EPG data row and the row without a FEC are not
        ' in the expected names.
        Assert.Equal(3, count)
        ' The third data row repeats "ZDF HD" and is expected back as "ZDF HD " with a trailing
        ' space.
        Assert.Equal({"ZDF HD", "ZDF HD ", "Radio Eins"}, tb_importchannel.Select(Function(c) c.Nome).ToArray())
        Dim first = tb_importchannel(0)
        ' Frequency and symbol rate are in thousands in the row: 11765 gives 11765000 and 27500
        ' gives 27500000.
        Assert.Equal({192, 11765000, 27500000, 1, 1079, 25}, {first.Pos, first.Frequence, first.SR, first.NID, first.TID, first.ServiceType})
        ' "DVB-S2" is expected with its hyphen removed.
        Assert.Equal({"DVBS2", "3/4"}, {first.Standard, first.FEC})
        ' The audio field "6120deu6121mis" is split into the PIDs 6120 and 6121 and the languages
        ' deu and mis.
        Assert.Equal({6120, 6121}, first.Audio_pid.ToArray())
        Assert.Equal({"deu", "mis"}, first.Audio_lang.ToArray())
        ' The third data row has an extra "Wide" field before NID, yet its NID and TID must still
        ' come out as 1 and 1080.
        Assert.Equal({1, 1080}, {tb_importchannel(1).NID, tb_importchannel(1).TID})
        Assert.Equal(2, tb_importchannel(2).ServiceType)
    End Sub

    <Fact>
    Public Sub Lamedb_and_bouquets_are_parsed_by_type_flags_pids_and_entries()
        ' The three tables are cleared because both readers add to them, so the expected indexes
        ' start at zero.
        tb_E2_Trasponder.Clear()
        tb_E2_service.Clear()
        tb_E2_preferiti.Clear()
        Run(Sub()
                Assert.True(Enigma2.ReadLameDB("V4", Data("e2")))
                Assert.True(Enigma2.ReadBouquets(Data("e2")))
            End Sub)
        Dim sat = tb_E2_Trasponder(0)
        ' Symbol rate and frequency are compared as stored values, for example 22000000 and
        ' 11494000.
        Assert.Equal({192, 11494000, 22000000, 0, 2, 1, 2}, {sat.satPos, sat.frequency, sat.SymRate, sat.Polarization, sat.FEC, sat.StandardTrasm, sat.Modulation})
        ' NameSpaces is compared as an eight-digit hex string, not as a number.
        Assert.Equal("00C00000", sat.NameSpaces)
        Assert.Equal({8888, 474000, 0}, {tb_E2_Trasponder(2).satPos, tb_E2_Trasponder(2).frequency, tb_E2_Trasponder(2).SymRate})
        Assert.Equal(7777, tb_E2_Trasponder(3).satPos)

        Dim erste = tb_E2_service(0)
        ' SID and TID are written as hex literals, so they can be checked against hex values in
        ' the source file.
        Assert.Equal({&H283D, &H445, 1, 25}, {erste.SID, erste.TID, erste.NID, erste.Servicetype})
        Assert.True(erste.bNew)
        Assert.Equal({5101, 5102, 5101}, {erste.VideoPID, erste.AudioPID, erste.PCRPID})
        Dim rai = tb_E2_service(2)
        Assert.Equal({True, False, True, True}, {rai.bNoSDT, rai.bskip, rai.bNoPMT, rai.blocked})
        Assert.Equal({512, 650, 576, -1}, {rai.VideoPID, rai.AudioPID, rai.TeletextPID, rai.SubtitlePID})
        Assert.Equal({"Rai 1", "Rai 1."}, {tb_E2_service(4).NomeCanale, tb_E2_service(5).NomeCanale})

        Dim tv = tb_E2_preferiti.Where(Function(p) p.BouquetName = "Preferiti TV").ToList()
        ' FavoriteType is checked entry by entry in bouquet order, including the two -1 entries
        ' and the 4097 entry.
        Assert.Equal({-1, 1, 1, 1, 1, -1, 4097}, tv.Select(Function(p) p.FavoriteType).ToArray())
        Assert.Equal("--- Web ---", tv(5).Description)
        ' The sixth and seventh entries are a marker line and a stream entry that carries a url
        ' and a description.
        Assert.Equal({"http://example.org/live.m3u8", "Web TV"}, {tv(6).url, tv(6).Description})
        Assert.Equal({1, -1}, {tv(6).SID, tv(6).NID})
        ' Assert.All passes on an empty sequence, so this line does not by itself prove that a
        ' Radio bouquet exists.
        Assert.All(tb_E2_preferiti.Where(Function(p) p.BouquetName = "Radio"), Sub(p) Assert.Equal(1, p.TypeBouquet))
    End Sub
End Class
