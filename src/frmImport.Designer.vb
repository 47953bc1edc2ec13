<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmImport
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImport))
        Me.lvSatelliti = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.csmCheck = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csmCheck_SelezionaTutti = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmCheck_DeselezionaTutti = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btAnnulla = New System.Windows.Forms.Button()
        Me.btImporta = New System.Windows.Forms.Button()
        Me.btCompressione = New System.Windows.Forms.Button()
        Me.lbinfo = New System.Windows.Forms.ListBox()
        Me.csmCheck.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvSatelliti
        '
        Me.lvSatelliti.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvSatelliti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvSatelliti.BackColor = System.Drawing.Color.White
        Me.lvSatelliti.CheckBoxes = True
        Me.lvSatelliti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvSatelliti.ContextMenuStrip = Me.csmCheck
        Me.lvSatelliti.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvSatelliti.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvSatelliti.HideSelection = False
        Me.lvSatelliti.Location = New System.Drawing.Point(4, 36)
        Me.lvSatelliti.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.lvSatelliti.MultiSelect = False
        Me.lvSatelliti.Name = "lvSatelliti"
        Me.lvSatelliti.ShowGroups = False
        Me.lvSatelliti.Size = New System.Drawing.Size(255, 395)
        Me.lvSatelliti.TabIndex = 5
        Me.lvSatelliti.UseCompatibleStateImageBehavior = False
        Me.lvSatelliti.View = System.Windows.Forms.View.Details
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
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.YellowGreen
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(718, 30)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Selezionare i satelliti da importare"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btAnnulla)
        Me.FlowLayoutPanel1.Controls.Add(Me.btImporta)
        Me.FlowLayoutPanel1.Controls.Add(Me.btCompressione)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 436)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(718, 39)
        Me.FlowLayoutPanel1.TabIndex = 7
        '
        'btAnnulla
        '
        Me.btAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAnnulla.AutoSize = True
        Me.btAnnulla.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAnnulla.Location = New System.Drawing.Point(639, 3)
        Me.btAnnulla.Name = "btAnnulla"
        Me.btAnnulla.Size = New System.Drawing.Size(76, 30)
        Me.btAnnulla.TabIndex = 2
        Me.btAnnulla.Text = "Chiudi"
        Me.btAnnulla.UseVisualStyleBackColor = True
        '
        'btImporta
        '
        Me.btImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btImporta.AutoSize = True
        Me.btImporta.Enabled = False
        Me.btImporta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btImporta.Location = New System.Drawing.Point(544, 3)
        Me.btImporta.Name = "btImporta"
        Me.btImporta.Size = New System.Drawing.Size(89, 30)
        Me.btImporta.TabIndex = 1
        Me.btImporta.Text = "Importa file "
        Me.btImporta.UseVisualStyleBackColor = True
        '
        'btCompressione
        '
        Me.btCompressione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCompressione.AutoSize = True
        Me.btCompressione.Enabled = False
        Me.btCompressione.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCompressione.Location = New System.Drawing.Point(426, 3)
        Me.btCompressione.Name = "btCompressione"
        Me.btCompressione.Size = New System.Drawing.Size(112, 30)
        Me.btCompressione.TabIndex = 3
        Me.btCompressione.Text = "Compressione"
        Me.btCompressione.UseVisualStyleBackColor = True
        '
        'lbinfo
        '
        Me.lbinfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbinfo.BackColor = System.Drawing.SystemColors.MenuBar
        Me.lbinfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbinfo.FormattingEnabled = True
        Me.lbinfo.Location = New System.Drawing.Point(265, 36)
        Me.lbinfo.Name = "lbinfo"
        Me.lbinfo.Size = New System.Drawing.Size(450, 394)
        Me.lbinfo.TabIndex = 8
        '
        'frmImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(718, 475)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbinfo)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lvSatelliti)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "D4K+Editor"
        Me.csmCheck.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvSatelliti As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents Label1 As Label
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents btAnnulla As Button
    Friend WithEvents btImporta As Button
    Friend WithEvents lbinfo As ListBox
    Friend WithEvents btCompressione As Button
    Friend WithEvents csmCheck As ContextMenuStrip
    Friend WithEvents csmCheck_SelezionaTutti As ToolStripMenuItem
    Friend WithEvents csmCheck_DeselezionaTutti As ToolStripMenuItem
End Class
