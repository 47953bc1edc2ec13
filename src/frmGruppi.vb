''' <summary>
''' Lets the user choose a lamedb file, load the Enigma2 services and bouquets from its folder, and
''' import the checked bouquets as favourite groups with their channels. On load the three shared
''' tb_E2 tables are cleared and filled by the Enigma2 readers. The distinct bouquets then fill a
''' checkbox list, and each item's ImageIndex carries the bouquet id. The ItemCheck handler keeps a
''' running count that enables the import button. Import calls ImportE2 once for each checked
''' bouquet. That call adds the group and matches each channel against the DTT and then the
''' satellite transport tables, logging failures to the rich text box.
''' </summary>
Public Class frmGruppi
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Captions come from CercaTraduzione, keyed by a text code and the language held in
        ' info_setting.lingua.
        csmCheck_SelezionaTutti.Text = CercaTraduzione("02-001", info_setting.lingua)
        csmCheck_DeselezionaTutti.Text = CercaTraduzione("02-002", info_setting.lingua)
        Label1.Text = CercaTraduzione("02-003", info_setting.lingua)
        btImporta.Text = CercaTraduzione("02-004", info_setting.lingua)
        btAnnulla.Text = CercaTraduzione("02-005", info_setting.lingua)
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.Text = CercaTraduzione("01-032", info_setting.lingua)
    End Sub
    Private Sub frmGruppi_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim strFile As String
        Dim dlgFile As OpenFileDialog = New OpenFileDialog

        dlgFile.Title = "Open File Dialog"
        dlgFile.InitialDirectory = "c:"
        dlgFile.Filter = "lamedb files (lamedb)|lamedb"
        dlgFile.FilterIndex = 2
        dlgFile.RestoreDirectory = True

        ' On cancel the form closes before any table is cleared, so the E2 tables keep their
        ' earlier content.
        If dlgFile.ShowDialog() = DialogResult.OK Then
            strFile = dlgFile.FileName
        Else
            Close()
            Exit Sub
        End If
        ' These shared tables are filled by the reader calls below; clearing them first keeps rows
        ' from an earlier load out of this list.
        tb_E2_preferiti.Clear()
        tb_E2_Trasponder.Clear()
        tb_E2_service.Clear()
        ' Both readers get the folder of the chosen file with a trailing slash, so the bouquet
        ' data is read from beside lamedb.
        Enigma2.ReadLameDB("V4", IO.Path.GetDirectoryName(strFile) + "/")
        Enigma2.ReadBouquets(IO.Path.GetDirectoryName(strFile) + "/")

        ' Key fields make the anonymous type compare by id and name, so Distinct gives one entry
        ' per bouquet, although the table holds a header row plus channel rows for each one.
        ' Add(text, imageIndex) stores the bouquet id in ImageIndex for btImporta_Click to read
        ' back.
        For Each x In tb_E2_preferiti.Select(Function(tb1) (New With {Key .id = tb1.IDBouquet, Key .nome = tb1.BouquetName})).Distinct()
            lvGruppi.Items.Add(x.nome, x.id)
        Next
        lvGruppi.CheckBoxes = True
        ' Import stays disabled until ItemCheck raises numcheck above zero.
        btImporta.Enabled = False
    End Sub


    Private Sub btAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btAnnulla.Click
        Close()
    End Sub

    Private Sub btImporta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btImporta.Click
        Dim numcanali As Integer
        Dim msg As String
        Dim msgtot As String
        Dim errchan As String

        numcanali = 0
        msg = ""
        msgtot = ""
        errchan = ""

        For Each item In lvGruppi.Items
            If item.checked = True Then
                ' ImportE2 resets numcanali through ByRef, so it returns the count of this
                ' bouquet's channels that were not imported, and a message is built only when that
                ' count is above zero.
                ImportE2(item.imageindex, numcanali, errchan)
                If numcanali > 0 Then
                    ' XXX becomes the bouquet name and YYY the count.
                    msg = Replace(Replace(CercaTraduzione("02-008", info_setting.lingua), "XXX", item.text) _
                        , "YYY", numcanali.ToString) + vbCrLf
                    msgtot = msgtot & vbCrLf & msg
                    writeLog("")
                    writeLog(msg)
                    writeLog("--------------------------------------")
                End If
            End If
        Next

        MsgBox(CercaTraduzione("02-007", info_setting.lingua) + vbCrLf + msgtot, MsgBoxStyle.Information)

        DB_Editor.objGruppi.SetObjects(tb_lista_gruppi_preferiti)
        DB_Editor.objGruppi.SelectedIndex = DB_Editor.objGruppi.Items.Count - 1

    End Sub

    ''' <summary>
    ''' idgruppo selects the bouquet's rows; both ByRef outputs are reset at entry, and errchan ends
    ''' up holding only the last channel that failed.
    ''' </summary>
    Public Sub ImportE2(ByVal idgruppo As Integer, ByRef rec_no_import As Integer, ByRef errchan As String)
        Dim max_idgruppo As Integer
        Dim dipfind As Object
        Dim find_canale As E2_Service
        ' If new_maxidgroup returns 10, this starts at 9, the bouquet's header row raises it to
        ' 10, and the channels that follow get idgroup 10.
        max_idgruppo = new_maxidgroup() - 1

        errchan = ""
        rec_no_import = 0

        For Each tsp In tb_E2_preferiti.Where(Function(tb1) tb1.IDBouquet = idgruppo)

            '---------------- gestione gruppi ------------------------------------------
            If tsp.FavoriteType = -1 And tsp.Description = "" Then
                ' A name clash, ignoring case, shows a warning, and Exit For skips every remaining
                ' row of this bouquet; the editor list below is still refreshed.
                If tb_lista_gruppi_preferiti.Where(Function(tb1) tb1.name.ToLower = tsp.BouquetName.ToLower).Count > 0 Then
                    MsgBox(tsp.BouquetName + " - " + CercaTraduzione("01-045", info_setting.lingua), vbExclamation, CercaTraduzione("01-034", info_setting.lingua))
                    Exit For
                End If
                max_idgruppo = max_idgruppo + 1
                Dim gruppo As New Lista_gruppi_preferiti
                gruppo.name = tsp.BouquetName
                gruppo.id = max_idgruppo
                gruppo.type = 6
                tb_lista_gruppi_preferiti.Add(gruppo)
                writeLog("----------------------------------")
                writeLog("Import group : " + tsp.BouquetName)
                writeLog("----------------------------------")
            End If

            '---------------- gestione canali ------------------------------------------
            If tsp.FavoriteType = 1 Then
                ' The DTT table is searched first and the satellite table only on a miss, matching
                ' service id, original network id and transport stream id; Find returns the first
                ' match.
                dipfind = tb_dvbmuxes_dvbtransports_dtt.Find(Function(x) x.dvbtransports.service_id = tsp.SID And x.dvbmuxes.originalnetworkid = tsp.NID And x.dvbmuxes.transportstreamid = tsp.TID)
                If IsNothing(dipfind) Then
                    dipfind = tb_dvbmuxes_dvbtransports_sat.Find(Function(x) x.dvbtransports.service_id = tsp.SID And x.dvbmuxes.originalnetworkid = tsp.NID And x.dvbmuxes.transportstreamid = tsp.TID)
                End If
                If IsNothing(dipfind) Then
                    rec_no_import = rec_no_import + 1
                    Dim descrizcana As String = ""
                    ' The name for the log is looked up with NameSpaces as well; with no match, "
                    ' unknow" is used.
                    find_canale = tb_E2_service.Find(Function(f) f.SID = tsp.SID And f.NID = tsp.NID And f.TID = tsp.TID And f.NameSpaces = tsp.NameSpaces)
                    If IsNothing(find_canale) Then
                        descrizcana = " unknow"
                    Else
                        descrizcana = find_canale.NomeCanale
                    End If
                    errchan = "SID=" + tsp.SID.ToString + " NID=" + tsp.NID.ToString + " TID=" + tsp.TID.ToString + " " + descrizcana
                    writeLog("channel not imported : " + errchan)

                Else
                    ' A transport that is found but has no channel name is counted and logged the
                    ' same way as a missing one.
                    If IsNothing(dipfind.dvbtransports.channelname) Then
                        rec_no_import = rec_no_import + 1
                        Dim descrizcana As String = ""
                        find_canale = tb_E2_service.Find(Function(f) f.SID = tsp.SID And f.NID = tsp.NID And f.TID = tsp.TID And f.NameSpaces = tsp.NameSpaces)
                        If IsNothing(find_canale) Then
                            descrizcana = " unknow"
                        Else
                            descrizcana = find_canale.NomeCanale
                        End If
                        errchan = "SID=" + tsp.SID.ToString + " NID=" + tsp.NID.ToString + " TID=" + tsp.TID.ToString + " " + descrizcana
                        writeLog("channel not imported : " + errchan)
                    Else
                        Dim canale As New lista_canali_preferiti
                        canale.id = 0
                        canale.idchannel = dipfind.id
                        canale.stype = dipfind.dvbtransports.stype
                        canale.name = dipfind.dvbtransports.channelname
                        ' Each channel joins the group created most recently in this call.
                        canale.idgroup = max_idgruppo
                        canale.lock = 0
                        canale.hide = 0
                        canale.scramble = dipfind.dvbtransports.scrambled
                        canale.delivery_system = dipfind.dvbmuxes.delivery_system
                        canale.type = 6
                        tb_lista_canali_preferiti.Add(canale)
                    End If
                End If

            End If
        Next
        ' The status label shows the total number of groups, and the last group is selected in the
        ' editor.
        DB_Editor.tsslGruppi.Text = tb_lista_gruppi_preferiti.Count
        DB_Editor.objGruppi.SetObjects(tb_lista_gruppi_preferiti)
        DB_Editor.objGruppi.SelectedIndex = DB_Editor.objGruppi.Items.Count - 1

    End Sub

    Private Sub csmCheck_SelezionaTutti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles csmCheck_SelezionaTutti.Click
        For Each item In lvGruppi.Items
            item.checked = True
        Next
    End Sub

    Private Sub csmCheck_DeselezionaTutti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles csmCheck_DeselezionaTutti.Click
        For Each item In lvGruppi.Items
            item.checked = False
        Next
    End Sub
    Private Sub writeLog(ByVal testo As String)
        ' DoEvents lets the log repaint inside long import loops, and it also handles any other
        ' input waiting in the queue.
        Application.DoEvents()
        RichTextBox1.AppendText(testo + vbCrLf)
        RichTextBox1.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Counts the checked items; the list starts with none checked, so it starts at 0.
    ''' </summary>
    Dim numcheck As Integer = 0
    Private Sub lvGruppi_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles lvGruppi.ItemCheck

        ' ItemCheck fires before the change, so CurrentValue is the old state; going from
        ' unchecked to checked adds one to numcheck.
        If e.CurrentValue = CheckState.Unchecked Then
            numcheck += 1
        Else
            numcheck -= 1
        End If
        ' For example, checking two items and then unchecking one leaves 1, so the button stays
        ' enabled.
        If numcheck = 0 Then
            btImporta.Enabled = False
        Else
            btImporta.Enabled = True
        End If

    End Sub
End Class
