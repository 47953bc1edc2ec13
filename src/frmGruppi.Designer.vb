<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGruppi
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGruppi))
        Me.lvGruppi = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.csmCheck = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csmCheck_SelezionaTutti = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmCheck_DeselezionaTutti = New System.Windows.Forms.ToolStripMenuItem()
        Me.btImporta = New System.Windows.Forms.Button()
        Me.btAnnulla = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.csmCheck.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvGruppi
        '
        Me.lvGruppi.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvGruppi.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lvGruppi.BackColor = System.Drawing.Color.White
        Me.lvGruppi.CheckBoxes = True
        Me.lvGruppi.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvGruppi.ContextMenuStrip = Me.csmCheck
        Me.lvGruppi.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvGruppi.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvGruppi.HideSelection = False
        Me.lvGruppi.Location = New System.Drawing.Point(3, 33)
        Me.lvGruppi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lvGruppi.MultiSelect = False
        Me.lvGruppi.Name = "lvGruppi"
        Me.lvGruppi.ShowGroups = False
        Me.lvGruppi.Size = New System.Drawing.Size(299, 391)
        Me.lvGruppi.TabIndex = 4
        Me.lvGruppi.UseCompatibleStateImageBehavior = False
        Me.lvGruppi.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 250
        '
        'csmCheck
        '
        Me.csmCheck.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.csmCheck.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmCheck_SelezionaTutti, Me.csmCheck_DeselezionaTutti})
        Me.csmCheck.Name = "csmCheck"
        Me.csmCheck.Size = New System.Drawing.Size(187, 64)
        '
        'csmCheck_SelezionaTutti
        '
        Me.csmCheck_SelezionaTutti.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csmCheck_SelezionaTutti.Image = CType(resources.GetObject("csmCheck_SelezionaTutti.Image"), System.Drawing.Image)
        Me.csmCheck_SelezionaTutti.Name = "csmCheck_SelezionaTutti"
        Me.csmCheck_SelezionaTutti.Size = New System.Drawing.Size(186, 30)
        Me.csmCheck_SelezionaTutti.Text = "Seleziona tutti"
        '
        'csmCheck_DeselezionaTutti
        '
        Me.csmCheck_DeselezionaTutti.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csmCheck_DeselezionaTutti.Image = CType(resources.GetObject("csmCheck_DeselezionaTutti.Image"), System.Drawing.Image)
        Me.csmCheck_DeselezionaTutti.Name = "csmCheck_DeselezionaTutti"
        Me.csmCheck_DeselezionaTutti.Size = New System.Drawing.Size(186, 30)
        Me.csmCheck_DeselezionaTutti.Text = "Deseleziona tutti"
        '
        'btImporta
        '
        Me.btImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btImporta.AutoSize = True
        Me.btImporta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btImporta.Location = New System.Drawing.Point(597, 3)
        Me.btImporta.Name = "btImporta"
        Me.btImporta.Size = New System.Drawing.Size(76, 30)
        Me.btImporta.TabIndex = 1
        Me.btImporta.Text = "Importa"
        Me.btImporta.UseVisualStyleBackColor = True
        '
        'btAnnulla
        '
        Me.btAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAnnulla.AutoSize = True
        Me.btAnnulla.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAnnulla.Location = New System.Drawing.Point(679, 3)
        Me.btAnnulla.Name = "btAnnulla"
        Me.btAnnulla.Size = New System.Drawing.Size(76, 30)
        Me.btAnnulla.TabIndex = 2
        Me.btAnnulla.Text = "Chiudi"
        Me.btAnnulla.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btAnnulla)
        Me.FlowLayoutPanel1.Controls.Add(Me.btImporta)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 427)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(758, 39)
        Me.FlowLayoutPanel1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.YellowGreen
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(758, 27)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Selezionare i gruppi da importare"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.MenuBar
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(310, 33)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(444, 391)
        Me.RichTextBox1.TabIndex = 11
        Me.RichTextBox1.Text = ""
        '
        'frmGruppi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(758, 466)
        Me.ControlBox = False
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lvGruppi)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGruppi"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "JALMETIX+Editor"
        Me.csmCheck.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lvGruppi As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents btImporta As Button
    Friend WithEvents btAnnulla As Button
    Friend WithEvents csmCheck As ContextMenuStrip
    Friend WithEvents csmCheck_SelezionaTutti As ToolStripMenuItem
    Friend WithEvents csmCheck_DeselezionaTutti As ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents RichTextBox1 As RichTextBox
End Class
