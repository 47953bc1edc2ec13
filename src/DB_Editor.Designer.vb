Imports BrightIdeasSoftware

Partial Class DB_Editor
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents objListaCanali As ObjectListView
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents olvchannel As OLVColumn
    Friend WithEvents olvstatus_listacanali As OLVColumn
    Friend WithEvents olvfrequency As OLVColumn
    Friend WithEvents olvpossat As OLVColumn
    Friend WithEvents olvsid As OLVColumn
    Friend WithEvents ImageList2 As ImageList
    Friend WithEvents olvstype As OLVColumn
    Friend WithEvents olvscramble As OLVColumn
    Friend WithEvents olvtype As OLVColumn
    Friend WithEvents olvid As OLVColumn
    Friend WithEvents objPreferiti As ObjectListView
    Friend WithEvents olvNome As OLVColumn
    Friend WithEvents olvstatus_listapreferiti As OLVColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents cbSatelliti As ComboBox
    Friend WithEvents chkdati As CheckBox
    Friend WithEvents chkradio As CheckBox
    Friend WithEvents chktv As CheckBox
    Friend WithEvents csmGroup As ContextMenuStrip
    Friend WithEvents csmGroup_inserisci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csmGroup_cancella As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csmGroup_modifica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csmPreferiti As ContextMenuStrip
    Friend WithEvents csmPreferiti_Cancella As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents csmPreferiti_Copia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csmPreferiti_Taglia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csmPreferiti_Incolla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents csmCanali As ContextMenuStrip
    Friend WithEvents csmCanali_Aggiungi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents csmCanali_Cerca As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents objGruppi As ObjectListView
    Friend WithEvents olvgruppo As OLVColumn
    Friend WithEvents olvidgroup As OLVColumn
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents tssInfo As ToolStripStatusLabel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents SplitContainer3 As SplitContainer
    Friend WithEvents StatusStrip2 As StatusStrip
    Friend WithEvents tsslTV As ToolStripStatusLabel
    Friend WithEvents tsslRadio As ToolStripStatusLabel
    Friend WithEvents tsslDati As ToolStripStatusLabel
    Friend WithEvents Label2 As Label
    Friend WithEvents SplitContainer4 As SplitContainer
    Friend WithEvents StatusStrip3 As StatusStrip
    Friend WithEvents tsslGruppi As ToolStripStatusLabel
    Friend WithEvents Label3 As Label
    Friend WithEvents StatusStrip4 As StatusStrip
    Friend WithEvents tsslCanali As ToolStripStatusLabel
    Friend WithEvents lblListacanalipreferiti As Label
    Friend WithEvents StrumentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.msFind = New System.Windows.Forms.MenuStrip()
        Me.ToolStripFindText = New System.Windows.Forms.ToolStripTextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbSatelliti = New System.Windows.Forms.ComboBox()
        Me.chktv = New System.Windows.Forms.CheckBox()
        Me.chkradio = New System.Windows.Forms.CheckBox()
        Me.chkdati = New System.Windows.Forms.CheckBox()
        Me.objListaCanali = New BrightIdeasSoftware.ObjectListView()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.tsslTV = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslRadio = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslDati = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.objGruppi = New BrightIdeasSoftware.ObjectListView()
        Me.StatusStrip3 = New System.Windows.Forms.StatusStrip()
        Me.tsslGruppi = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblListacanalipreferiti = New System.Windows.Forms.Label()
        Me.objPreferiti = New BrightIdeasSoftware.ObjectListView()
        Me.StatusStrip4 = New System.Windows.Forms.StatusStrip()
        Me.tsslCanali = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.csmCanali = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csmGroup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csmPreferiti = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.iconWait1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblPercProg = New System.Windows.Forms.Label()
        Me.FileStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaGruppiDaE2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaSettingsE2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaSatellitiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabelleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinguaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripFindDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripFindUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmCanali_Aggiungi = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmCanali_Cerca = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmCanali_hide = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmCanali_hide_ON = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmCanali_hide_OFF = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmCanali_lock = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmCanali_lock_ON = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmCanali_lock_OFF = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmGroup_inserisci = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmGroup_cancella = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmGroup_modifica = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmPreferiti_Cancella = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmPreferiti_Copia = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmPreferiti_Taglia = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmPreferiti_Incolla = New System.Windows.Forms.ToolStripMenuItem()
        Me.olvchannel = New BrightIdeasSoftware.OLVColumn()
        Me.olvstatus_listacanali = New BrightIdeasSoftware.OLVColumn()
        Me.olvfrequency = New BrightIdeasSoftware.OLVColumn()
        Me.olvpossat = New BrightIdeasSoftware.OLVColumn()
        Me.olvsid = New BrightIdeasSoftware.OLVColumn()
        Me.olvstype = New BrightIdeasSoftware.OLVColumn()
        Me.olvscramble = New BrightIdeasSoftware.OLVColumn()
        Me.olvtype = New BrightIdeasSoftware.OLVColumn()
        Me.olvid = New BrightIdeasSoftware.OLVColumn()
        Me.olvgruppo = New BrightIdeasSoftware.OLVColumn()
        Me.olvidgroup = New BrightIdeasSoftware.OLVColumn()
        Me.olvNome = New BrightIdeasSoftware.OLVColumn()
        Me.olvstatus_listapreferiti = New BrightIdeasSoftware.OLVColumn()
        Me.MenuStrip1.SuspendLayout()
        Me.msFind.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileStripMenuItem, Me.StrumentiToolStripMenuItem, Me.LinguaToolStripMenuItem, Me.InfoStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.FileStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApriStripMenuItem, Me.SalvaStripMenuItem, Me.ExitStripMenuItem})
        Me.FileStripMenuItem.Name = "FileStripMenuItem"
        Me.FileStripMenuItem.Text = "&File"
        Me.ApriStripMenuItem.Name = "ApriStripMenuItem"
        Me.ApriStripMenuItem.Text = "&Apri"
        Me.SalvaStripMenuItem.Name = "SalvaStripMenuItem"
        Me.SalvaStripMenuItem.Text = "&Salva"
        Me.ExitStripMenuItem.Name = "ExitStripMenuItem"
        Me.ExitStripMenuItem.Text = "&Esci"
        Me.StrumentiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportaGruppiDaE2ToolStripMenuItem, Me.ImportaSettingsE2ToolStripMenuItem, Me.ImportaSatellitiToolStripMenuItem, Me.TabelleToolStripMenuItem})
        Me.StrumentiToolStripMenuItem.Name = "StrumentiToolStripMenuItem"
        Me.StrumentiToolStripMenuItem.Text = "Strumenti"
        Me.ImportaGruppiDaE2ToolStripMenuItem.Name = "ImportaGruppiDaE2ToolStripMenuItem"
        Me.ImportaGruppiDaE2ToolStripMenuItem.Text = "Importa gruppi da E2"
        Me.ImportaSettingsE2ToolStripMenuItem.Name = "ImportaSettingsE2ToolStripMenuItem"
        Me.ImportaSettingsE2ToolStripMenuItem.Text = "Importa settings E2"
        Me.ImportaSatellitiToolStripMenuItem.Name = "ImportaSatellitiToolStripMenuItem"
        Me.ImportaSatellitiToolStripMenuItem.Text = "Importa satelliti"
        Me.TabelleToolStripMenuItem.Name = "TabelleToolStripMenuItem"
        Me.TabelleToolStripMenuItem.Text = "Tabelle"
        Me.LinguaToolStripMenuItem.Name = "LinguaToolStripMenuItem"
        Me.LinguaToolStripMenuItem.Text = "Lingua"
        Me.InfoStripMenuItem.Name = "InfoStripMenuItem"
        Me.InfoStripMenuItem.Text = "Info"
        '
        'msFind
        '
        Me.msFind.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripFindText, Me.ToolStripFind, Me.ToolStripFindDown, Me.ToolStripFindUp, Me.ToolStripClose})
        Me.msFind.Name = "msFind"
        Me.msFind.Text = "msFind"
        Me.ToolStripFindText.Name = "ToolStripFindText"
        Me.ToolStripFindText.Size = New System.Drawing.Size(200, 23)
        Me.ToolStripFindText.TextBox.MinimumSize = New System.Drawing.Size(200, 0)
        Me.ToolStripFind.Name = "ToolStripFind"
        Me.ToolStripFind.Text = "Cerca"
        Me.ToolStripFindDown.Name = "ToolStripFindDown"
        Me.ToolStripFindDown.Text = "Giù"
        Me.ToolStripFindUp.Name = "ToolStripFindUp"
        Me.ToolStripFindUp.Text = "Su"
        Me.ToolStripClose.Name = "ToolStripClose"
        Me.ToolStripClose.Text = "X"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tssInfo})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = "File:"
        Me.tssInfo.Name = "tssInfo"
        '
        'ImageList2: immagini mancanti, segnaposto vuoti con le chiavi del FlagRenderer
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.Images.Add("TV", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("radio", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("vuoto", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("HD", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("lock", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("skip", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("dati", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("tunerA", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("tunerB", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("criptato", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("u4K", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("gruppo", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("preferiti", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("satellite", New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add("selezionato", New System.Drawing.Bitmap(16, 16))
        '
        'csmCanali
        '
        Me.csmCanali.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmCanali_Aggiungi, Me.ToolStripSeparator3, Me.csmCanali_Cerca, Me.ToolStripSeparator4, Me.csmCanali_hide, Me.csmCanali_lock})
        Me.csmCanali.Name = "csmCanali"
        Me.csmCanali_Aggiungi.Name = "csmCanali_Aggiungi"
        Me.csmCanali_Aggiungi.Text = "Aggiungi al gruppo"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.csmCanali_Cerca.Name = "csmCanali_Cerca"
        Me.csmCanali_Cerca.Text = "Cerca"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.csmCanali_hide.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmCanali_hide_ON, Me.csmCanali_hide_OFF})
        Me.csmCanali_hide.Name = "csmCanali_hide"
        Me.csmCanali_hide.Text = "Nascondi"
        Me.csmCanali_hide_ON.Name = "csmCanali_hide_ON"
        Me.csmCanali_hide_ON.Text = "ON"
        Me.csmCanali_hide_OFF.Name = "csmCanali_hide_OFF"
        Me.csmCanali_hide_OFF.Text = "OFF"
        Me.csmCanali_lock.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmCanali_lock_ON, Me.csmCanali_lock_OFF})
        Me.csmCanali_lock.Name = "csmCanali_lock"
        Me.csmCanali_lock.Text = "Blocca"
        Me.csmCanali_lock_ON.Name = "csmCanali_lock_ON"
        Me.csmCanali_lock_ON.Text = "ON"
        Me.csmCanali_lock_OFF.Name = "csmCanali_lock_OFF"
        Me.csmCanali_lock_OFF.Text = "OFF"
        '
        'csmGroup
        '
        Me.csmGroup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmGroup_inserisci, Me.csmGroup_cancella, Me.csmGroup_modifica})
        Me.csmGroup.Name = "csmGroup"
        Me.csmGroup_inserisci.Name = "csmGroup_inserisci"
        Me.csmGroup_inserisci.Text = "Inserisci"
        Me.csmGroup_cancella.Name = "csmGroup_cancella"
        Me.csmGroup_cancella.Text = "Cancella"
        Me.csmGroup_modifica.Name = "csmGroup_modifica"
        Me.csmGroup_modifica.Text = "Modifica"
        '
        'csmPreferiti
        '
        Me.csmPreferiti.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmPreferiti_Cancella, Me.ToolStripSeparator1, Me.csmPreferiti_Copia, Me.csmPreferiti_Taglia, Me.csmPreferiti_Incolla, Me.ToolStripSeparator2})
        Me.csmPreferiti.Name = "csmPreferiti"
        Me.csmPreferiti_Cancella.Name = "csmPreferiti_Cancella"
        Me.csmPreferiti_Cancella.Text = "Cancella"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.csmPreferiti_Copia.Name = "csmPreferiti_Copia"
        Me.csmPreferiti_Copia.Text = "Copia"
        Me.csmPreferiti_Taglia.Name = "csmPreferiti_Taglia"
        Me.csmPreferiti_Taglia.Text = "Taglia"
        Me.csmPreferiti_Incolla.Name = "csmPreferiti_Incolla"
        Me.csmPreferiti_Incolla.Text = "Incolla"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'colonne
        '
        Me.olvchannel.AspectName = "channel"
        Me.olvchannel.Text = "channel"
        Me.olvchannel.Width = 200
        Me.olvstatus_listacanali.Text = "stato"
        Me.olvstatus_listacanali.Width = 110
        Me.olvfrequency.AspectName = "freq"
        Me.olvfrequency.Text = "freq"
        Me.olvfrequency.Width = 80
        Me.olvpossat.AspectName = "possat"
        Me.olvpossat.Text = "possat"
        Me.olvpossat.Width = 110
        Me.olvsid.AspectName = "sid"
        Me.olvsid.Text = "sid"
        Me.olvsid.Width = 60
        Me.olvstype.AspectName = "stype"
        Me.olvstype.Text = "stype"
        Me.olvstype.Width = 50
        Me.olvscramble.AspectName = "scramble"
        Me.olvscramble.Text = "scramble"
        Me.olvscramble.Width = 60
        Me.olvtype.AspectName = "delivery_system"
        Me.olvtype.Text = "delivery_system"
        Me.olvtype.Width = 90
        Me.olvid.AspectName = "id"
        Me.olvid.Text = "id"
        Me.olvid.Width = 50
        Me.olvgruppo.AspectName = "name"
        Me.olvgruppo.Text = "name"
        Me.olvgruppo.Width = 170
        Me.olvidgroup.AspectName = "id"
        Me.olvidgroup.Text = "id"
        Me.olvidgroup.Width = 50
        Me.olvNome.AspectName = "name"
        Me.olvNome.Text = "name"
        Me.olvNome.Width = 200
        Me.olvstatus_listapreferiti.Text = "stato"
        Me.olvstatus_listapreferiti.Width = 110
        '
        'Panel2: intestazione e filtro della lista canali
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(600, 24)
        Me.Label2.Text = "Lista canali"
        Me.Label1.AutoSize = True
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Satellite"
        Me.cbSatelliti.DisplayMember = "Key"
        Me.cbSatelliti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSatelliti.Name = "cbSatelliti"
        Me.cbSatelliti.Size = New System.Drawing.Size(180, 23)
        Me.chktv.AutoSize = True
        Me.chktv.Checked = True
        Me.chktv.Name = "chktv"
        Me.chktv.Text = "TV"
        Me.chkradio.AutoSize = True
        Me.chkradio.Checked = True
        Me.chkradio.Name = "chkradio"
        Me.chkradio.Text = "Radio"
        Me.chkdati.AutoSize = True
        Me.chkdati.Name = "chkdati"
        Me.chkdati.Text = "Dati"
        Me.FlowLayoutPanel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.cbSatelliti, Me.chktv, Me.chkradio, Me.chkdati})
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(600, 58)
        '
        'objListaCanali
        '
        Me.objListaCanali.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.olvchannel, Me.olvstatus_listacanali, Me.olvfrequency, Me.olvpossat, Me.olvsid, Me.olvstype, Me.olvscramble, Me.olvtype, Me.olvid})
        Me.objListaCanali.ContextMenuStrip = Me.csmCanali
        Me.objListaCanali.Dock = System.Windows.Forms.DockStyle.Fill
        Me.objListaCanali.Name = "objListaCanali"
        Me.objListaCanali.SmallImageList = Me.ImageList2
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslTV, Me.tsslRadio, Me.tsslDati})
        Me.StatusStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.SizingGrip = False
        Me.tsslTV.Name = "tsslTV"
        Me.tsslTV.Text = "0"
        Me.tsslRadio.Name = "tsslRadio"
        Me.tsslRadio.Text = "0"
        Me.tsslDati.Name = "tsslDati"
        Me.tsslDati.Text = "0"
        '
        'objGruppi
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(250, 24)
        Me.Label3.Text = "Gruppi"
        Me.objGruppi.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.olvgruppo, Me.olvidgroup})
        Me.objGruppi.ContextMenuStrip = Me.csmGroup
        Me.objGruppi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.objGruppi.MultiSelect = False
        Me.objGruppi.Name = "objGruppi"
        Me.objGruppi.SmallImageList = Me.ImageList2
        Me.StatusStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslGruppi})
        Me.StatusStrip3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusStrip3.Name = "StatusStrip3"
        Me.StatusStrip3.SizingGrip = False
        Me.tsslGruppi.Name = "tsslGruppi"
        Me.tsslGruppi.Text = "0"
        '
        'objPreferiti
        '
        Me.lblListacanalipreferiti.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblListacanalipreferiti.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblListacanalipreferiti.Name = "lblListacanalipreferiti"
        Me.lblListacanalipreferiti.Size = New System.Drawing.Size(300, 24)
        Me.lblListacanalipreferiti.Text = "Canali preferiti"
        Me.objPreferiti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.olvNome, Me.olvstatus_listapreferiti})
        Me.objPreferiti.ContextMenuStrip = Me.csmPreferiti
        Me.objPreferiti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.objPreferiti.Name = "objPreferiti"
        Me.objPreferiti.SmallImageList = Me.ImageList2
        Me.StatusStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslCanali})
        Me.StatusStrip4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusStrip4.Name = "StatusStrip4"
        Me.StatusStrip4.SizingGrip = False
        Me.tsslCanali.Name = "tsslCanali"
        Me.tsslCanali.Text = "0"
        '
        'SplitContainer4: gruppi a sinistra, preferiti a destra
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Panel1.Controls.Add(Me.objGruppi)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer4.Panel1.Controls.Add(Me.StatusStrip3)
        Me.SplitContainer4.Panel2.Controls.Add(Me.objPreferiti)
        Me.SplitContainer4.Panel2.Controls.Add(Me.lblListacanalipreferiti)
        Me.SplitContainer4.Panel2.Controls.Add(Me.StatusStrip4)
        Me.SplitContainer4.Size = New System.Drawing.Size(560, 600)
        Me.SplitContainer4.SplitterDistance = 240
        '
        'SplitContainer3: canali a sinistra
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Panel1.Controls.Add(Me.objListaCanali)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainer3.Panel1.Controls.Add(Me.StatusStrip2)
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Size = New System.Drawing.Size(1200, 600)
        Me.SplitContainer3.SplitterDistance = 630
        '
        'iconWait1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 40)
        Me.lblPercProg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPercProg.Name = "lblPercProg"
        Me.lblPercProg.Text = "Wait..."
        Me.lblPercProg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.iconWait1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.iconWait1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.iconWait1.Controls.Add(Me.lblPercProg)
        Me.iconWait1.Controls.Add(Me.PictureBox1)
        Me.iconWait1.Location = New System.Drawing.Point(500, 260)
        Me.iconWait1.Name = "iconWait1"
        Me.iconWait1.Size = New System.Drawing.Size(200, 80)
        Me.iconWait1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.iconWait1)
        Me.Panel1.Controls.Add(Me.SplitContainer3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        '
        'DB_Editor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.msFind)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "DB_Editor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DB Editor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.msFind.ResumeLayout(False)
        Me.msFind.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents TabelleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
