' Sets up the main editor form and handles its menus and list drag rules. The constructor loads or
' creates the program settings, builds the language menu from language.xml, applies translated
' captions, runs the update dialog check and configures the channel, group and favourites lists.
' Opening a tar.gz stores the working folder in pathBase, clears the tables, extracts the archive
' there, reads JSON and database data and loads the lists. Saving runs AdeguaTabelle and then
' packs the same pathBase folder, so it relies on an earlier open; the Save item is enabled only
' after one.
Imports BrightIdeasSoftware
Imports System.ComponentModel
Imports System.Data.SQLite
Imports SevenZip
Imports System.IO.Compression
Imports System.IO
Imports Newtonsoft.Json
Imports System.Xml



Partial Public Class DB_Editor
    Inherits System.Windows.Forms.Form

    Dim flag_canali_pref_Taglia As Boolean = True  ''Flag per l' abilitazione al taglio canali su Preferiti
    Dim flag_canali_pref_copia As Boolean = True  ''Flag per l' abilitazione alla copia canali su Preferiti
    Dim flag_canali_pref_Incolla As Boolean = False ''Flag per l' abilitazione all' incolla canali su Preferiti
    ''' <summary>
    ''' Colorazione riga canali DVB_T in Blu
    ''' </summary>
    Sub obj_FormatRow(sender As Object, e As FormatRowEventArgs) Handles objListaCanali.FormatRow, objPreferiti.FormatRow
        ' InStr returns a 1-based position or 0, so any delivery system text containing DVBT
        ' matches, for example DVBT2. CStr of Nothing gives an empty string, which yields 0. Rows
        ' that do not match are left with their default colour.
        If InStr(CStr(e.Model.delivery_system), "DVBT") > 0 Then e.Item.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Lettura lingue da file XML e caricamento su menu
    ''' </summary>
    Function CaricaLingue() As Boolean
        ' Any exception in this block is reported in a message box and returns False. Menu items
        ' added before the failure stay in the menu, and the constructor does not check the return
        ' value.
        Try

            ''lingue
            Dim lingue As IEnumerable(Of String) = (From el In XElement.Load(Application.StartupPath & "/language.xml").Elements("lang") Select (el.FirstAttribute.Value))
            For Each sFile As String In lingue
                Dim myItem As New ToolStripMenuItem
                myItem.Text = sFile
                myItem.Font = New Font("Segoe UI Semibold", 9, FontStyle.Bold)
                ' The language currently stored in the settings gets a check mark and ImageList2
                ' image 14; every other language gets image 2.
                If DatabaseTV.info_setting.lingua = sFile Then
                    myItem.Checked = True
                    myItem.Image = ImageList2.Images(14)
                Else
                    myItem.Checked = False
                    myItem.Image = ImageList2.Images(2)
                End If
                myItem.Name = sFile
                LinguaToolStripMenuItem.DropDownItems.Add(myItem)
                ' Each language item is routed to the same item_Click handler, which can tell them
                ' apart by Name, since Name is set to the language text.
                AddHandler myItem.Click, AddressOf item_Click
            Next
            Return True
        Catch ex As Exception
            MsgBox(Err.Description)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Traduzione oggetti
    ''' </summary>
    Sub ImpostaLingua()
        ' Every caption is looked up by translation key and the current language. Some keys are
        ' shared: 01-002 for both channel-name columns, 01-005 for olvpossat and Label1, and
        ' 01-022/01-023 for the ON/OFF items of both hide and lock.
        Label2.Text = CercaTraduzione("01-001", DatabaseTV.info_setting.lingua)
        olvchannel.Text = CercaTraduzione("01-002", DatabaseTV.info_setting.lingua)
        olvstatus_listacanali.Text = CercaTraduzione("01-003", DatabaseTV.info_setting.lingua)
        olvfrequency.Text = CercaTraduzione("01-004", DatabaseTV.info_setting.lingua)
        olvpossat.Text = CercaTraduzione("01-005", DatabaseTV.info_setting.lingua)
        olvsid.Text = CercaTraduzione("01-006", DatabaseTV.info_setting.lingua)
        csmCanali_Aggiungi.Text = CercaTraduzione("01-007", DatabaseTV.info_setting.lingua)
        csmCanali_Cerca.Text = CercaTraduzione("01-008", DatabaseTV.info_setting.lingua)
        olvgruppo.Text = CercaTraduzione("01-009", DatabaseTV.info_setting.lingua)
        csmGroup_inserisci.Text = CercaTraduzione("01-010", DatabaseTV.info_setting.lingua)
        csmGroup_cancella.Text = CercaTraduzione("01-011", DatabaseTV.info_setting.lingua)
        csmGroup_modifica.Text = CercaTraduzione("01-012", DatabaseTV.info_setting.lingua)
        Label3.Text = CercaTraduzione("01-013", DatabaseTV.info_setting.lingua)
        lblListacanalipreferiti.Text = CercaTraduzione("01-014", DatabaseTV.info_setting.lingua)
        olvNome.Text = CercaTraduzione("01-002", DatabaseTV.info_setting.lingua)
        olvstatus_listapreferiti.Text = CercaTraduzione("01-016", DatabaseTV.info_setting.lingua)
        csmPreferiti_Cancella.Text = CercaTraduzione("01-017", DatabaseTV.info_setting.lingua)
        csmPreferiti_Copia.Text = CercaTraduzione("01-018", DatabaseTV.info_setting.lingua)
        csmPreferiti_Taglia.Text = CercaTraduzione("01-019", DatabaseTV.info_setting.lingua)
        csmPreferiti_Incolla.Text = CercaTraduzione("01-020", DatabaseTV.info_setting.lingua)
        csmCanali_hide.Text = CercaTraduzione("01-021", DatabaseTV.info_setting.lingua)
        csmCanali_hide_ON.Text = CercaTraduzione("01-022", DatabaseTV.info_setting.lingua)
        csmCanali_hide_OFF.Text = CercaTraduzione("01-023", DatabaseTV.info_setting.lingua)
        csmCanali_lock.Text = CercaTraduzione("01-024", DatabaseTV.info_setting.lingua)
        csmCanali_lock_ON.Text = CercaTraduzione("01-022", DatabaseTV.info_setting.lingua)
        csmCanali_lock_OFF.Text = CercaTraduzione("01-023", DatabaseTV.info_setting.lingua)
        FileStripMenuItem.Text = CercaTraduzione("01-027", DatabaseTV.info_setting.lingua)
        ApriStripMenuItem.Text = CercaTraduzione("01-028", DatabaseTV.info_setting.lingua)
        SalvaStripMenuItem.Text = CercaTraduzione("01-029", DatabaseTV.info_setting.lingua)
        ExitStripMenuItem.Text = CercaTraduzione("01-030", DatabaseTV.info_setting.lingua)
        StrumentiToolStripMenuItem.Text = CercaTraduzione("01-031", DatabaseTV.info_setting.lingua)
        ImportaGruppiDaE2ToolStripMenuItem.Text = CercaTraduzione("01-032", DatabaseTV.info_setting.lingua)
        ImportaSettingsE2ToolStripMenuItem.Text = CercaTraduzione("01-052", DatabaseTV.info_setting.lingua)
        InfoStripMenuItem.Text = CercaTraduzione("01-033", DatabaseTV.info_setting.lingua)
        Label1.Text = CercaTraduzione("01-005", DatabaseTV.info_setting.lingua)
        chkdati.Text = CercaTraduzione("01-035", DatabaseTV.info_setting.lingua)
        chkradio.Text = CercaTraduzione("01-036", DatabaseTV.info_setting.lingua)
        chktv.Text = CercaTraduzione("01-037", DatabaseTV.info_setting.lingua)
        LinguaToolStripMenuItem.Text = CercaTraduzione("01-038", DatabaseTV.info_setting.lingua)
        ImportaSatellitiToolStripMenuItem.Text = CercaTraduzione("03-003", DatabaseTV.info_setting.lingua)
        Me.Text = CercaTraduzione("01-039", DatabaseTV.info_setting.lingua) & " " & My.Application.Info.Version.ToString()
        ' lblListacanalipreferiti was already set from key 01-014 above; this later assignment is
        ' the text that remains.
        lblListacanalipreferiti.Text = CercaTraduzione("01-051", DatabaseTV.info_setting.lingua)
        ' Refreshes only the first combo entry in the new language. A DictionaryEntry holding the
        ' translated text and 999 is inserted at index 0, and the old first entry, now shifted to
        ' index 1, is removed. An empty combo is skipped because there is nothing to replace.
        If cbSatelliti.Items.Count > 0 Then
            cbSatelliti.Items.Insert(0, New DictionaryEntry(CercaTraduzione("01-050", DatabaseTV.info_setting.lingua), 999))
            cbSatelliti.Items.RemoveAt(1)
            cbSatelliti.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Inizilizzazione connessioni
    ''' </summary>
    Sub InizializzaConnessioni(ByVal daMenu As Boolean)
        ' The update form decides through its own Tag whether it should appear. Only "ON" shows it
        ' modally; otherwise it is dropped and the main form is repainted.
        Try
            Dim objAggiorna As New frmAggiornaAppl
            If objAggiorna.Tag = "ON" Then
                objAggiorna.ShowDialog()
            Else
                objAggiorna = Nothing
                Me.Refresh()
            End If
        Catch ex As Exception
            ' Errors are only shown, not rethrown, so the constructor carries on with form setup.
            MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error")
            Me.Refresh()
        End Try
    End Sub

    ''' <summary>
    ''' Apertura database TV
    ''' </summary>
    Private Sub ApriStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriStripMenuItem.Click
        Dim file = New OpenFileDialog
        ' pathBase is the working folder that the archive is extracted into and that
        ' SalvaStripMenuItem_Click later packs. It is set on every open.
        pathBase = "C:/ftpTemp/dinobot"
        file.Title = "Open File Dialog"
        file.InitialDirectory = "c:"
        file.Filter = "Tar.gz files (*.tar.gz)|*.tar.gz"
        file.FilterIndex = 2
        file.RestoreDirectory = True
        If file.ShowDialog() = DialogResult.OK Then
            Dim sfilename As String = file.FileName
            Cursor = Cursors.WaitCursor
            DisplayWait(True)
            tssInfo.Text = file.FileName
            ' The order matters: old data is cleared first, then the archive is extracted into
            ' pathBase, then the JSON and database reads run on that folder, and only then are the
            ' lists filled.
            PulisciTabelle()
            ExtractTarGZ(sfilename, pathBase)
            ReadJSON()
            ReadDB()
            CaricaTabelle()
            ' The context menus, Save and the group import become usable only once data has been
            ' loaded; the constructor keeps them disabled until then.
            csmGroup.Enabled = True
            csmPreferiti.Enabled = True
            csmCanali.Enabled = True
            Cursor = Cursors.Default
            DisplayWait(False)
            SalvaStripMenuItem.Enabled = True
            ImportaGruppiDaE2ToolStripMenuItem.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Salvataggio database TV
    ''' </summary>
    Private Sub SalvaStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaStripMenuItem.Click
        Dim file = New SaveFileDialog
        file.Title = "Save File Dialog"
        file.FileName = "tvdata.tar.gz"
        file.InitialDirectory = "c:"
        file.Filter = "Tar.gz files (*.tar.gz)|*.tar.gz"
        file.FilterIndex = 2
        file.RestoreDirectory = True
        If file.ShowDialog() = DialogResult.OK Then
            Dim sfilename As String = file.FileName
            Cursor = Cursors.WaitCursor
            DisplayWait(True)
            ' AdeguaTabelle runs before CreateTarGZ, which packs the pathBase folder filled by the
            ' last open into the chosen file.
            AdeguaTabelle()
            CreateTarGZ(sfilename, pathBase)
            Cursor = Cursors.Default
            DisplayWait(False)
            ' The confirmation reuses key 01-029, the Save menu caption, as its title.
            MsgBox(CercaTraduzione("01-040", DatabaseTV.info_setting.lingua), vbInformation, CercaTraduzione("01-029", DatabaseTV.info_setting.lingua))
        End If
    End Sub
    ''' <summary>
    ''' uscita dal programma
    ''' </summary>
    Private Sub ExitStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitStripMenuItem.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Import gruppi da decoder Enigma2
    ''' </summary>
    Private Sub ImportaGruppiDaE2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaGruppiDaE2ToolStripMenuItem.Click
        ' Each dialog below is shown modally and disposed explicitly after it closes, because a
        ' form shown with ShowDialog is hidden, not disposed, when it closes.
        Dim frm As New frmGruppi
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' import Settings da decoder Enigma2
    ''' </summary>
    Private Sub ImportaSettingsE2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaSettingsE2ToolStripMenuItem.Click
        Dim frm As New frmImportE2
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' form import Satellite
    ''' </summary>
    Private Sub ImportaSatellitiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaSatellitiToolStripMenuItem.Click
        Dim frm As New frmImport
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Form informazioni
    ''' </summary>
    Private Sub InfoStripMenuItem_Click(sender As Object, e As EventArgs) Handles InfoStripMenuItem.Click
        Dim frm As New frmInfo
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Dim SearchRow As Integer = 0

    ''' <summary>
    ''' Inizializzazione varibili globali oggetti
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' caricamento parametri
        If Not Setting_Load(info_setting) Then
            ' When loading fails, a default setting_program is created and written at once, so the
            ' next start finds a settings file to load.
            info_setting = New setting_program
            Setting_Write(info_setting)
        End If

        ' Add any initialization after the InitializeComponent() call.
        ''carica lingue
        CaricaLingue()

        ''applica lingue
        ImpostaLingua()

        ' The update check runs inside the constructor, so any update dialog appears before the
        ' main form is shown.
        InizializzaConnessioni(False)

        ''inizializzazione form
        ApriStripMenuItem.Enabled = True
        ' Start state with no database loaded: only Open and Exit are active, and in the
        ' favourites menu only Copy is enabled.
        SalvaStripMenuItem.Enabled = False
        ExitStripMenuItem.Enabled = True
        ImportaGruppiDaE2ToolStripMenuItem.Enabled = False
        csmGroup.Enabled = False
        csmPreferiti.Enabled = False
        csmCanali.Enabled = False
        csmPreferiti_Copia.Enabled = True
        csmPreferiti_Taglia.Enabled = False
        csmPreferiti_Incolla.Enabled = False
        msFind.Visible = False

        ''colorazioen riga icone servizio
        Dim flagRenderer As New FlagRenderer()
        ' Each bit value maps to an image key. The status AspectGetters return an OR of bits, and
        ' the renderer draws one image per set bit. Only bits 8, 16, 32, 512 and 2048 are produced
        ' by those getters.
        flagRenderer.Add(1, "TV")
        flagRenderer.Add(2, "radio")
        flagRenderer.Add(4, "vuoto")
        flagRenderer.Add(8, "HD")
        flagRenderer.Add(16, "lock")
        flagRenderer.Add(32, "skip")
        flagRenderer.Add(64, "dati")
        flagRenderer.Add(128, "tunerA")
        flagRenderer.Add(256, "tunerB")
        flagRenderer.Add(512, "criptato")
        flagRenderer.Add(2048, "u4K")

        ''Inizializzazione Campi Lista canali
        Dim lst_FromCanali As New RearrangingDropSink
        lst_FromCanali.CanDropOnItem = False
        lst_FromCanali.AcceptExternal = True
        lst_FromCanali.Billboard.BorderWidth = 1
        lst_FromCanali.Billboard.TextColor = Color.Black
        lst_FromCanali.Billboard.BackColor = Color.FromArgb(255, 200, 80)
        lst_FromCanali.Billboard.BorderColor = Color.Black

        ''Inizializzazione Campi preferiti
        Dim lst_FromPref As New RearrangingDropSink
        ' Favourites refuse drops onto an existing row but accept drops on empty background and
        ' from other lists. As a RearrangingDropSink it also lets rows be reordered. It becomes
        ' the favourites drop sink further down.
        lst_FromPref.CanDropOnItem = False
        lst_FromPref.CanDropOnBackground = True
        lst_FromPref.AcceptExternal = True
        lst_FromPref.Billboard.BorderWidth = 0
        lst_FromPref.Billboard.TextColor = Color.Black
        lst_FromPref.Billboard.BackColor = Color.FromArgb(255, 200, 80)
        lst_FromPref.Billboard.BorderColor = Color.Black

        ' One header style is shared by all three lists. Normal, Pressed and Hot use identical
        ' colours and font, so headers do not change on hover or click.
        Dim Header_format As New HeaderFormatStyle
        Header_format.Normal.BackColor = Color.AliceBlue
        Header_format.Normal.ForeColor = Color.Black
        Header_format.Normal.Font = New Font("Segoe UI", 10, FontStyle.Bold)
        Header_format.Pressed.BackColor = Color.AliceBlue
        Header_format.Pressed.ForeColor = Color.Black
        Header_format.Pressed.Font = New Font("Segoe UI", 10, FontStyle.Bold)
        Header_format.Hot.BackColor = Color.AliceBlue
        Header_format.Hot.ForeColor = Color.Black
        Header_format.Hot.Font = New Font("Segoe UI", 10, FontStyle.Bold)

        ''inizializzazione lista canali
        objListaCanali.FullRowSelect = True   ''stlea riga completa
        objListaCanali.UseCustomSelectionColors = True  ''colori ombabili riga canali
        objListaCanali.HideSelection = False            ''maniente la selezione del controllo canale
        objListaCanali.ShowItemToolTips = True          ''visualizza il tooltip icona
        objListaCanali.ShowImagesOnSubItems = True      ''Visualizza le immagini nelle colonne singole
        objListaCanali.ShowGroups = False               ''visualizza gruppi su lista canali
        objListaCanali.UseFiltering = True              ''Filtraggio riga canali con valore imputato su search
        objListaCanali.HeaderWordWrap = True            ''Testata su piu righe
        objListaCanali.DragSource = New SimpleDragSource
        objListaCanali.HighlightBackgroundColor = Color.FromArgb(255, 200, 80) ''Colore sfondo selezione
        objListaCanali.HighlightForegroundColor = Color.Black    ''Colore testo selezione
        objListaCanali.UnfocusedHighlightBackgroundColor = Color.FromArgb(255, 200, 80)  ''Colore sfondo selezione su riga senza focus
        objListaCanali.UnfocusedHighlightForegroundColor = Color.Black  ''Colore testo selezione su riga senza focus
        objListaCanali.HeaderUsesThemes = False  '' Colore testata
        objListaCanali.HeaderFormatStyle = Header_format

        ' The status column shows the flag images computed by the AspectGetter below instead of a
        ' text value.
        olvstatus_listacanali.Renderer = flagRenderer
        ' Builds the bitmask from the row's fields through late binding. For example, hide = 1,
        ' lock = 1 and stype = 25 give 32 Or 16 Or 8 = 56, which shows the skip, lock and HD
        ' images. scramble <> 0 adds 512.
        olvstatus_listacanali.AspectGetter = Function(x)
                                                 Dim flags As Integer = 0
                                                 If x.hide = 1 Then flags = flags Or 32
                                                 If x.lock = 1 Then flags = flags Or 16
                                                 If x.stype = 25 Then flags = flags Or 8
                                                 If x.stype = 31 Then flags = flags Or 2048
                                                 If x.scramble <> 0 Then flags = flags Or 512
                                                 Return flags
                                             End Function
        ' The channel column shows image index 1 for stype 2 and index 0 for every other service
        ' type.
        olvchannel.ImageGetter = Function(a) If(a.stype = 2, 1, 0)

        ''inizializzazione lista gruppi
        objGruppi.FullRowSelect = True ''Seleziona riga completa
        objGruppi.HeaderUsesThemes = False
        objGruppi.HeaderFormatStyle = Header_format
        objGruppi.UseCustomSelectionColors = True
        objGruppi.HighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        objGruppi.HighlightForegroundColor = Color.Black
        objGruppi.UnfocusedHighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        objGruppi.UnfocusedHighlightForegroundColor = Color.Black
        objGruppi.HideSelection = False

        ''inizializzazione lista canali preferiti
        objPreferiti.FullRowSelect = True
        ' IsSimpleDropSink installs a default sink, but the DropSink assignment further down
        ' replaces it with lst_FromPref. The later assignment is the one that takes effect.
        objPreferiti.IsSimpleDropSink = True
        objPreferiti.IsSimpleDragSource = True
        objPreferiti.DragSource = New SimpleDragSource
        olvstatus_listapreferiti.Renderer = flagRenderer
        objPreferiti.HeaderUsesThemes = False
        objPreferiti.HeaderFormatStyle = Header_format
        objPreferiti.DropSink = lst_FromPref
        objPreferiti.UseCustomSelectionColors = True
        objPreferiti.HighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        objPreferiti.HighlightForegroundColor = Color.Black
        objPreferiti.UnfocusedHighlightBackgroundColor = Color.FromArgb(255, 200, 80)
        objPreferiti.UnfocusedHighlightForegroundColor = Color.Black
        objPreferiti.HideSelection = False

        ' Same bitmask logic as the channel list's status column; a change to the flag rules must
        ' be made in both getters to keep the two lists consistent.
        olvstatus_listapreferiti.AspectGetter = Function(x)
                                                    Dim flags As Integer = 0
                                                    If x.hide = 1 Then flags = flags Or 32
                                                    If x.lock = 1 Then flags = flags Or 16
                                                    If x.stype = 25 Then flags = flags Or 8
                                                    If x.stype = 31 Then flags = flags Or 2048
                                                    If x.scramble <> 0 Then flags = flags Or 512
                                                    Return flags
                                                End Function
        ' Same image choice as the channel column: index 1 when stype is 2, otherwise 0.
        olvNome.ImageGetter = Function(a) If(a.stype = 2, 1, 0)


    End Sub

    ''' <summary>
    ''' Drag gruppo su lista canale
    ''' </summary>
    Private Sub objListaCanali_ModelCanDrop(sender As Object, e As ModelDropEventArgs) Handles objListaCanali.ModelCanDrop
        ' Sources are compared by control Name. Drops coming from groups or favourites are refused
        ' with a translated message padded by blank lines. Handled tells the drop sink to use this
        ' verdict.
        If e.SourceListView.Name = objGruppi.Name Or e.SourceListView.Name = objPreferiti.Name Then
            e.Effect = DragDropEffects.None
            e.InfoMessage = " " & vbLf & CercaTraduzione("01-041", DatabaseTV.info_setting.lingua) & vbLf & " "
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Drag canale su gruppo
    ''' </summary>
    Private Sub objGruppi_ModelCanDrop(sender As Object, e As ModelDropEventArgs) Handles objGruppi.ModelCanDrop
        ' The group list refuses drops coming from the channel list or the favourites, showing the
        ' same translated message as the channel list.
        If e.SourceListView.Name = objListaCanali.Name Or e.SourceListView.Name = objPreferiti.Name Then
            e.Effect = DragDropEffects.None
            e.InfoMessage = " " & vbLf & CercaTraduzione("01-041", DatabaseTV.info_setting.lingua) & vbLf & " "
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Drag canale da gruppo a preferiti
    ''' </summary>
    Private Sub objPreferiti_ModelCanDrop(sender As Object, e As ModelDropEventArgs) Handles objPreferiti.ModelCanDrop
        ' Only drags from the group list are refused. Drops from the channel list and reordering
        ' within favourites fall through to the drop sink's own handling.
        If e.SourceListView.Name = objGruppi.Name Then
            e.Effect = DragDropEffects.None
            e.InfoMessage = " " & vbLf & CercaTraduzione("01-041", DatabaseTV.info_setting.lingua) & vbLf & " "
            e.Handled = True
        End If
    End Sub

End Class
