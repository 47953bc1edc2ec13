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
    Friend WithEvents csmCanali_Aggiugi As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
