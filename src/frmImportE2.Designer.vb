<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportE2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportE2))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ApriToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ImpoeraGruppiDaE2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinguaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbinfo = New System.Windows.Forms.ListBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btChiudi = New System.Windows.Forms.Button()
        Me.btImporta = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApriToolStripMenuItem1, Me.SalvaToolStripMenuItem1, Me.ExitToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(111, 94)
        '
        'ApriToolStripMenuItem1
        '
        Me.ApriToolStripMenuItem1.BackColor = System.Drawing.Color.YellowGreen
        Me.ApriToolStripMenuItem1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApriToolStripMenuItem1.Image = CType(resources.GetObject("ApriToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ApriToolStripMenuItem1.Name = "ApriToolStripMenuItem1"
        Me.ApriToolStripMenuItem1.Size = New System.Drawing.Size(110, 30)
        Me.ApriToolStripMenuItem1.Text = "Apri"
        '
        'SalvaToolStripMenuItem1
        '
        Me.SalvaToolStripMenuItem1.BackColor = System.Drawing.Color.YellowGreen
        Me.SalvaToolStripMenuItem1.Image = CType(resources.GetObject("SalvaToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SalvaToolStripMenuItem1.Name = "SalvaToolStripMenuItem1"
        Me.SalvaToolStripMenuItem1.Size = New System.Drawing.Size(110, 30)
        Me.SalvaToolStripMenuItem1.Text = "Salva"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.BackColor = System.Drawing.Color.YellowGreen
        Me.ExitToolStripMenuItem1.Image = CType(resources.GetObject("ExitToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(110, 30)
        Me.ExitToolStripMenuItem1.Text = "Exit"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpoeraGruppiDaE2ToolStripMenuItem, Me.LinguaToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(196, 64)
        '
        'ImpoeraGruppiDaE2ToolStripMenuItem
        '
        Me.ImpoeraGruppiDaE2ToolStripMenuItem.Image = CType(resources.GetObject("ImpoeraGruppiDaE2ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImpoeraGruppiDaE2ToolStripMenuItem.Name = "ImpoeraGruppiDaE2ToolStripMenuItem"
        Me.ImpoeraGruppiDaE2ToolStripMenuItem.Size = New System.Drawing.Size(195, 30)
        Me.ImpoeraGruppiDaE2ToolStripMenuItem.Text = "Importa gruppi da E2"
        '
        'LinguaToolStripMenuItem
        '
        Me.LinguaToolStripMenuItem.Image = CType(resources.GetObject("LinguaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LinguaToolStripMenuItem.Name = "LinguaToolStripMenuItem"
        Me.LinguaToolStripMenuItem.Size = New System.Drawing.Size(195, 30)
        Me.LinguaToolStripMenuItem.Text = "Linguaggio"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.YellowGreen
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(389, 27)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Import canali da file setting E2"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbinfo
        '
        Me.lbinfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbinfo.BackColor = System.Drawing.SystemColors.MenuBar
        Me.lbinfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbinfo.FormattingEnabled = True
        Me.lbinfo.Location = New System.Drawing.Point(4, 30)
        Me.lbinfo.Name = "lbinfo"
        Me.lbinfo.Size = New System.Drawing.Size(382, 329)
        Me.lbinfo.TabIndex = 12
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btChiudi)
        Me.FlowLayoutPanel1.Controls.Add(Me.btImporta)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 368)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(389, 39)
        Me.FlowLayoutPanel1.TabIndex = 14
        '
        'btChiudi
        '
        Me.btChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btChiudi.AutoSize = True
        Me.btChiudi.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btChiudi.Location = New System.Drawing.Point(310, 3)
        Me.btChiudi.Name = "btChiudi"
        Me.btChiudi.Size = New System.Drawing.Size(76, 30)
        Me.btChiudi.TabIndex = 2
        Me.btChiudi.Text = "Chiudi"
        Me.btChiudi.UseVisualStyleBackColor = True
        '
        'btImporta
        '
        Me.btImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btImporta.AutoSize = True
        Me.btImporta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btImporta.Location = New System.Drawing.Point(215, 3)
        Me.btImporta.Name = "btImporta"
        Me.btImporta.Size = New System.Drawing.Size(89, 30)
        Me.btImporta.TabIndex = 1
        Me.btImporta.Text = "Importa file "
        Me.btImporta.UseVisualStyleBackColor = True
        '
        'frmImportE2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 407)
        Me.ControlBox = False
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.lbinfo)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmImportE2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form1"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents ImpoeraGruppiDaE2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LinguaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ApriToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SalvaToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents lbinfo As ListBox
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents btChiudi As Button
    Friend WithEvents btImporta As Button
End Class
