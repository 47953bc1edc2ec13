<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAggiornaAppl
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAggiornaAppl))
        Me.lblIntestazione = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btAnnulla = New System.Windows.Forms.Button()
        Me.btAggiorna = New System.Windows.Forms.Button()
        Me.lblinfo = New System.Windows.Forms.Label()
        Me.iconWait1 = New System.Windows.Forms.Panel()
        Me.lblPercProg = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.iconWait1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblIntestazione
        '
        Me.lblIntestazione.BackColor = System.Drawing.Color.YellowGreen
        Me.lblIntestazione.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblIntestazione.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntestazione.Location = New System.Drawing.Point(0, 0)
        Me.lblIntestazione.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblIntestazione.Name = "lblIntestazione"
        Me.lblIntestazione.Size = New System.Drawing.Size(437, 42)
        Me.lblIntestazione.TabIndex = 1
        Me.lblIntestazione.Text = "Aggiornamento applicazione"
        Me.lblIntestazione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btAnnulla)
        Me.FlowLayoutPanel1.Controls.Add(Me.btAggiorna)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 180)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 6)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(437, 38)
        Me.FlowLayoutPanel1.TabIndex = 4
        '
        'btAnnulla
        '
        Me.btAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAnnulla.AutoSize = True
        Me.btAnnulla.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAnnulla.Location = New System.Drawing.Point(367, 5)
        Me.btAnnulla.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btAnnulla.Name = "btAnnulla"
        Me.btAnnulla.Size = New System.Drawing.Size(66, 27)
        Me.btAnnulla.TabIndex = 2
        Me.btAnnulla.Text = "NO"
        Me.btAnnulla.UseVisualStyleBackColor = True
        '
        'btAggiorna
        '
        Me.btAggiorna.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAggiorna.AutoSize = True
        Me.btAggiorna.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAggiorna.Location = New System.Drawing.Point(298, 5)
        Me.btAggiorna.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btAggiorna.Name = "btAggiorna"
        Me.btAggiorna.Size = New System.Drawing.Size(61, 27)
        Me.btAggiorna.TabIndex = 1
        Me.btAggiorna.Text = "SI"
        Me.btAggiorna.UseVisualStyleBackColor = True
        '
        'lblinfo
        '
        Me.lblinfo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinfo.Location = New System.Drawing.Point(25, 56)
        Me.lblinfo.Name = "lblinfo"
        Me.lblinfo.Size = New System.Drawing.Size(400, 112)
        Me.lblinfo.TabIndex = 5
        Me.lblinfo.Text = "Label1"
        Me.lblinfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'iconWait1
        '
        Me.iconWait1.BackColor = System.Drawing.Color.White
        Me.iconWait1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.iconWait1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.iconWait1.Controls.Add(Me.lblPercProg)
        Me.iconWait1.Controls.Add(Me.PictureBox1)
        Me.iconWait1.Location = New System.Drawing.Point(166, 56)
        Me.iconWait1.Name = "iconWait1"
        Me.iconWait1.Size = New System.Drawing.Size(112, 104)
        Me.iconWait1.TabIndex = 18
        Me.iconWait1.Visible = False
        '
        'lblPercProg
        '
        Me.lblPercProg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPercProg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercProg.ForeColor = System.Drawing.Color.Firebrick
        Me.lblPercProg.Location = New System.Drawing.Point(3, 79)
        Me.lblPercProg.Name = "lblPercProg"
        Me.lblPercProg.Size = New System.Drawing.Size(104, 23)
        Me.lblPercProg.TabIndex = 2
        Me.lblPercProg.Text = "0 %"
        Me.lblPercProg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(104, 76)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'frmAggiornaAppl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(437, 218)
        Me.ControlBox = False
        Me.Controls.Add(Me.iconWait1)
        Me.Controls.Add(Me.lblinfo)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.lblIntestazione)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAggiornaAppl"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "D4K+Editor"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.iconWait1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblIntestazione As Label
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents btAnnulla As Button
    Friend WithEvents btAggiorna As Button
    Friend WithEvents lblinfo As Label
    Friend WithEvents iconWait1 As Panel
    Friend WithEvents lblPercProg As Label
    Friend WithEvents PictureBox1 As PictureBox
End Class
