<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabella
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip8 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.DataGridView7 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip9 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip7 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.DataGridView8 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip6 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip3 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer8 = New System.Windows.Forms.SplitContainer()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip4 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.DataGridView9 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip5 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel9 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.SplitContainer9 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer10 = New System.Windows.Forms.SplitContainer()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.DataGridView10 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip10 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel10 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer11 = New System.Windows.Forms.SplitContainer()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.DataGridView11 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip11 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel11 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.DataGridView12 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip12 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel12 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer12 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer13 = New System.Windows.Forms.SplitContainer()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.DataGridView13 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip13 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel13 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer14 = New System.Windows.Forms.SplitContainer()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.DataGridView14 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip14 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel14 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.DataGridView15 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip15 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel15 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer15 = New System.Windows.Forms.SplitContainer()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.DataGridView16 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip16 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel16 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer16 = New System.Windows.Forms.SplitContainer()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.DataGridView17 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip17 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel17 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.DataGridView18 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip18 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel18 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip9.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip2.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip7.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.DataGridView8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip6.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip3.SuspendLayout()
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer8.Panel1.SuspendLayout()
        Me.SplitContainer8.Panel2.SuspendLayout()
        Me.SplitContainer8.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip5.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer9.Panel1.SuspendLayout()
        Me.SplitContainer9.Panel2.SuspendLayout()
        Me.SplitContainer9.SuspendLayout()
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer10.Panel1.SuspendLayout()
        Me.SplitContainer10.Panel2.SuspendLayout()
        Me.SplitContainer10.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip10.SuspendLayout()
        CType(Me.SplitContainer11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer11.Panel1.SuspendLayout()
        Me.SplitContainer11.Panel2.SuspendLayout()
        Me.SplitContainer11.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.DataGridView11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip11.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip12.SuspendLayout()
        CType(Me.SplitContainer12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer12.Panel1.SuspendLayout()
        Me.SplitContainer12.Panel2.SuspendLayout()
        Me.SplitContainer12.SuspendLayout()
        CType(Me.SplitContainer13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer13.Panel1.SuspendLayout()
        Me.SplitContainer13.Panel2.SuspendLayout()
        Me.SplitContainer13.SuspendLayout()
        Me.Panel15.SuspendLayout()
        CType(Me.DataGridView13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip13.SuspendLayout()
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer14.Panel1.SuspendLayout()
        Me.SplitContainer14.Panel2.SuspendLayout()
        Me.SplitContainer14.SuspendLayout()
        Me.Panel16.SuspendLayout()
        CType(Me.DataGridView14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip14.SuspendLayout()
        Me.Panel17.SuspendLayout()
        CType(Me.DataGridView15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip15.SuspendLayout()
        CType(Me.SplitContainer15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer15.Panel1.SuspendLayout()
        Me.SplitContainer15.Panel2.SuspendLayout()
        Me.SplitContainer15.SuspendLayout()
        Me.Panel18.SuspendLayout()
        CType(Me.DataGridView16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip16.SuspendLayout()
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer16.Panel1.SuspendLayout()
        Me.SplitContainer16.Panel2.SuspendLayout()
        Me.SplitContainer16.SuspendLayout()
        Me.Panel19.SuspendLayout()
        CType(Me.DataGridView17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip17.SuspendLayout()
        Me.Panel20.SuspendLayout()
        CType(Me.DataGridView18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip18.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1242, 637)
        Me.Panel1.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1242, 637)
        Me.SplitContainer1.SplitterDistance = 463
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Panel2)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer6)
        Me.SplitContainer3.Size = New System.Drawing.Size(463, 637)
        Me.SplitContainer3.SplitterDistance = 179
        Me.SplitContainer3.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DataGridView1)
        Me.Panel2.Controls.Add(Me.StatusStrip1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(463, 179)
        Me.Panel2.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 51
        Me.DataGridView1.Size = New System.Drawing.Size(463, 157)
        Me.DataGridView1.TabIndex = 2
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(463, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(98, 17)
        Me.ToolStripStatusLabel1.Text = "tb_dvbmuxes_dtt"
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.Panel9)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.Panel10)
        Me.SplitContainer6.Size = New System.Drawing.Size(463, 454)
        Me.SplitContainer6.SplitterDistance = 216
        Me.SplitContainer6.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.DataGridView4)
        Me.Panel9.Controls.Add(Me.StatusStrip8)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(463, 216)
        Me.Panel9.TabIndex = 1
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToOrderColumns = True
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView4.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowHeadersWidth = 51
        Me.DataGridView4.Size = New System.Drawing.Size(463, 194)
        Me.DataGridView4.TabIndex = 2
        '
        'StatusStrip8
        '
        Me.StatusStrip8.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip8.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3})
        Me.StatusStrip8.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip8.Name = "StatusStrip8"
        Me.StatusStrip8.Size = New System.Drawing.Size(463, 22)
        Me.StatusStrip8.TabIndex = 0
        Me.StatusStrip8.Text = "StatusStrip8"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(116, 17)
        Me.ToolStripStatusLabel3.Text = "tb_dvbtransports_dtt"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.DataGridView7)
        Me.Panel10.Controls.Add(Me.StatusStrip9)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(463, 234)
        Me.Panel10.TabIndex = 1
        '
        'DataGridView7
        '
        Me.DataGridView7.AllowUserToOrderColumns = True
        Me.DataGridView7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView7.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.RowHeadersWidth = 51
        Me.DataGridView7.Size = New System.Drawing.Size(463, 212)
        Me.DataGridView7.TabIndex = 3
        '
        'StatusStrip9
        '
        Me.StatusStrip9.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip9.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip9.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel5})
        Me.StatusStrip9.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip9.Name = "StatusStrip9"
        Me.StatusStrip9.Size = New System.Drawing.Size(463, 22)
        Me.StatusStrip9.TabIndex = 0
        Me.StatusStrip9.Text = "StatusStrip9"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(70, 17)
        Me.ToolStripStatusLabel5.Text = "tb_channels"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer4)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer2.Size = New System.Drawing.Size(775, 637)
        Me.SplitContainer2.SplitterDistance = 401
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.Panel3)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.SplitContainer7)
        Me.SplitContainer4.Size = New System.Drawing.Size(401, 637)
        Me.SplitContainer4.SplitterDistance = 182
        Me.SplitContainer4.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.DataGridView2)
        Me.Panel3.Controls.Add(Me.StatusStrip2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(401, 182)
        Me.Panel3.TabIndex = 1
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToOrderColumns = True
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersWidth = 51
        Me.DataGridView2.Size = New System.Drawing.Size(401, 160)
        Me.DataGridView2.TabIndex = 2
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(401, 22)
        Me.StatusStrip2.TabIndex = 0
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(98, 17)
        Me.ToolStripStatusLabel2.Text = "tb_dvbmuxes_sat"
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer7.Name = "SplitContainer7"
        Me.SplitContainer7.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.Panel8)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.Panel7)
        Me.SplitContainer7.Size = New System.Drawing.Size(401, 451)
        Me.SplitContainer7.SplitterDistance = 213
        Me.SplitContainer7.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.DataGridView5)
        Me.Panel8.Controls.Add(Me.StatusStrip7)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(401, 213)
        Me.Panel8.TabIndex = 1
        '
        'DataGridView5
        '
        Me.DataGridView5.AllowUserToOrderColumns = True
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView5.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.RowHeadersWidth = 51
        Me.DataGridView5.Size = New System.Drawing.Size(401, 191)
        Me.DataGridView5.TabIndex = 2
        '
        'StatusStrip7
        '
        Me.StatusStrip7.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip7.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel4})
        Me.StatusStrip7.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip7.Name = "StatusStrip7"
        Me.StatusStrip7.Size = New System.Drawing.Size(401, 22)
        Me.StatusStrip7.TabIndex = 0
        Me.StatusStrip7.Text = "StatusStrip7"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(116, 17)
        Me.ToolStripStatusLabel4.Text = "tb_dvbtransports_sat"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.DataGridView8)
        Me.Panel7.Controls.Add(Me.StatusStrip6)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(401, 234)
        Me.Panel7.TabIndex = 1
        '
        'DataGridView8
        '
        Me.DataGridView8.AllowUserToOrderColumns = True
        Me.DataGridView8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView8.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView8.Name = "DataGridView8"
        Me.DataGridView8.RowHeadersWidth = 51
        Me.DataGridView8.Size = New System.Drawing.Size(401, 212)
        Me.DataGridView8.TabIndex = 2
        '
        'StatusStrip6
        '
        Me.StatusStrip6.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip6.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel6})
        Me.StatusStrip6.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip6.Name = "StatusStrip6"
        Me.StatusStrip6.Size = New System.Drawing.Size(401, 22)
        Me.StatusStrip6.TabIndex = 0
        Me.StatusStrip6.Text = "StatusStrip6"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(87, 17)
        Me.ToolStripStatusLabel6.Text = "tb_channeltags"
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.Panel4)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.SplitContainer8)
        Me.SplitContainer5.Size = New System.Drawing.Size(370, 637)
        Me.SplitContainer5.SplitterDistance = 187
        Me.SplitContainer5.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.DataGridView3)
        Me.Panel4.Controls.Add(Me.StatusStrip3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(370, 187)
        Me.Panel4.TabIndex = 1
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToOrderColumns = True
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView3.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowHeadersWidth = 51
        Me.DataGridView3.Size = New System.Drawing.Size(370, 165)
        Me.DataGridView3.TabIndex = 2
        '
        'StatusStrip3
        '
        Me.StatusStrip3.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel7})
        Me.StatusStrip3.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip3.Name = "StatusStrip3"
        Me.StatusStrip3.Size = New System.Drawing.Size(370, 22)
        Me.StatusStrip3.TabIndex = 0
        Me.StatusStrip3.Text = "StatusStrip3"
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(128, 17)
        Me.ToolStripStatusLabel7.Text = "tb_enc_favorite_service"
        '
        'SplitContainer8
        '
        Me.SplitContainer8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer8.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer8.Name = "SplitContainer8"
        Me.SplitContainer8.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer8.Panel1
        '
        Me.SplitContainer8.Panel1.Controls.Add(Me.Panel5)
        '
        'SplitContainer8.Panel2
        '
        Me.SplitContainer8.Panel2.Controls.Add(Me.Panel6)
        Me.SplitContainer8.Size = New System.Drawing.Size(370, 446)
        Me.SplitContainer8.SplitterDistance = 206
        Me.SplitContainer8.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.DataGridView6)
        Me.Panel5.Controls.Add(Me.StatusStrip4)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(370, 206)
        Me.Panel5.TabIndex = 1
        '
        'DataGridView6
        '
        Me.DataGridView6.AllowUserToOrderColumns = True
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView6.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.RowHeadersWidth = 51
        Me.DataGridView6.Size = New System.Drawing.Size(370, 184)
        Me.DataGridView6.TabIndex = 2
        '
        'StatusStrip4
        '
        Me.StatusStrip4.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel8})
        Me.StatusStrip4.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip4.Name = "StatusStrip4"
        Me.StatusStrip4.Size = New System.Drawing.Size(370, 22)
        Me.StatusStrip4.TabIndex = 0
        Me.StatusStrip4.Text = "StatusStrip4"
        '
        'ToolStripStatusLabel8
        '
        Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
        Me.ToolStripStatusLabel8.Size = New System.Drawing.Size(140, 17)
        Me.ToolStripStatusLabel8.Text = "w_tb_lista_canali_preferiti"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.DataGridView9)
        Me.Panel6.Controls.Add(Me.StatusStrip5)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(370, 236)
        Me.Panel6.TabIndex = 1
        '
        'DataGridView9
        '
        Me.DataGridView9.AllowUserToOrderColumns = True
        Me.DataGridView9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView9.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView9.Name = "DataGridView9"
        Me.DataGridView9.RowHeadersWidth = 51
        Me.DataGridView9.Size = New System.Drawing.Size(370, 214)
        Me.DataGridView9.TabIndex = 2
        '
        'StatusStrip5
        '
        Me.StatusStrip5.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip5.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel9})
        Me.StatusStrip5.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip5.Name = "StatusStrip5"
        Me.StatusStrip5.Size = New System.Drawing.Size(370, 22)
        Me.StatusStrip5.TabIndex = 0
        Me.StatusStrip5.Text = "StatusStrip5"
        '
        'ToolStripStatusLabel9
        '
        Me.ToolStripStatusLabel9.Name = "ToolStripStatusLabel9"
        Me.ToolStripStatusLabel9.Size = New System.Drawing.Size(126, 17)
        Me.ToolStripStatusLabel9.Text = "tb_lista_canali_preferiti"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(17, 33)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 19)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1256, 669)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1248, 643)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dinobot"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel11)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1248, 643)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Enigma2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.SplitContainer9)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(3, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1242, 637)
        Me.Panel11.TabIndex = 1
        '
        'SplitContainer9
        '
        Me.SplitContainer9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer9.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer9.Name = "SplitContainer9"
        '
        'SplitContainer9.Panel1
        '
        Me.SplitContainer9.Panel1.Controls.Add(Me.SplitContainer10)
        '
        'SplitContainer9.Panel2
        '
        Me.SplitContainer9.Panel2.Controls.Add(Me.SplitContainer12)
        Me.SplitContainer9.Size = New System.Drawing.Size(1242, 637)
        Me.SplitContainer9.SplitterDistance = 463
        Me.SplitContainer9.TabIndex = 0
        '
        'SplitContainer10
        '
        Me.SplitContainer10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer10.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer10.Name = "SplitContainer10"
        Me.SplitContainer10.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer10.Panel1
        '
        Me.SplitContainer10.Panel1.Controls.Add(Me.Panel12)
        '
        'SplitContainer10.Panel2
        '
        Me.SplitContainer10.Panel2.Controls.Add(Me.SplitContainer11)
        Me.SplitContainer10.Size = New System.Drawing.Size(463, 637)
        Me.SplitContainer10.SplitterDistance = 179
        Me.SplitContainer10.TabIndex = 0
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.DataGridView10)
        Me.Panel12.Controls.Add(Me.StatusStrip10)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(463, 179)
        Me.Panel12.TabIndex = 0
        '
        'DataGridView10
        '
        Me.DataGridView10.AllowUserToOrderColumns = True
        Me.DataGridView10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView10.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView10.Name = "DataGridView10"
        Me.DataGridView10.RowHeadersWidth = 51
        Me.DataGridView10.Size = New System.Drawing.Size(463, 157)
        Me.DataGridView10.TabIndex = 2
        '
        'StatusStrip10
        '
        Me.StatusStrip10.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip10.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip10.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel10})
        Me.StatusStrip10.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip10.Name = "StatusStrip10"
        Me.StatusStrip10.Size = New System.Drawing.Size(463, 22)
        Me.StatusStrip10.TabIndex = 0
        Me.StatusStrip10.Text = "StatusStrip10"
        '
        'ToolStripStatusLabel10
        '
        Me.ToolStripStatusLabel10.Name = "ToolStripStatusLabel10"
        Me.ToolStripStatusLabel10.Size = New System.Drawing.Size(98, 17)
        Me.ToolStripStatusLabel10.Text = "tb_E2_Trasponder"
        '
        'SplitContainer11
        '
        Me.SplitContainer11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer11.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer11.Name = "SplitContainer11"
        Me.SplitContainer11.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer11.Panel1
        '
        Me.SplitContainer11.Panel1.Controls.Add(Me.Panel13)
        '
        'SplitContainer11.Panel2
        '
        Me.SplitContainer11.Panel2.Controls.Add(Me.Panel14)
        Me.SplitContainer11.Size = New System.Drawing.Size(463, 454)
        Me.SplitContainer11.SplitterDistance = 215
        Me.SplitContainer11.TabIndex = 0
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.DataGridView11)
        Me.Panel13.Controls.Add(Me.StatusStrip11)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(463, 215)
        Me.Panel13.TabIndex = 1
        '
        'DataGridView11
        '
        Me.DataGridView11.AllowUserToOrderColumns = True
        Me.DataGridView11.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView11.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DataGridView11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView11.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView11.Name = "DataGridView11"
        Me.DataGridView11.RowHeadersWidth = 51
        Me.DataGridView11.Size = New System.Drawing.Size(463, 193)
        Me.DataGridView11.TabIndex = 2
        '
        'StatusStrip11
        '
        Me.StatusStrip11.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip11.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip11.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel11})
        Me.StatusStrip11.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip11.Name = "StatusStrip11"
        Me.StatusStrip11.Size = New System.Drawing.Size(463, 22)
        Me.StatusStrip11.TabIndex = 0
        Me.StatusStrip11.Text = "StatusStrip11"
        '
        'ToolStripStatusLabel11
        '
        Me.ToolStripStatusLabel11.Name = "ToolStripStatusLabel11"
        Me.ToolStripStatusLabel11.Size = New System.Drawing.Size(43, 17)
        Me.ToolStripStatusLabel11.Text = "Import"
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.DataGridView12)
        Me.Panel14.Controls.Add(Me.StatusStrip12)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(463, 235)
        Me.Panel14.TabIndex = 1
        '
        'DataGridView12
        '
        Me.DataGridView12.AllowUserToOrderColumns = True
        Me.DataGridView12.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView12.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView12.Name = "DataGridView12"
        Me.DataGridView12.RowHeadersWidth = 51
        Me.DataGridView12.Size = New System.Drawing.Size(463, 213)
        Me.DataGridView12.TabIndex = 3
        '
        'StatusStrip12
        '
        Me.StatusStrip12.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip12.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip12.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel12})
        Me.StatusStrip12.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip12.Name = "StatusStrip12"
        Me.StatusStrip12.Size = New System.Drawing.Size(463, 22)
        Me.StatusStrip12.TabIndex = 0
        Me.StatusStrip12.Text = "StatusStrip12"
        '
        'ToolStripStatusLabel12
        '
        Me.ToolStripStatusLabel12.Name = "ToolStripStatusLabel12"
        Me.ToolStripStatusLabel12.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel12.Text = "-"
        '
        'SplitContainer12
        '
        Me.SplitContainer12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer12.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer12.Name = "SplitContainer12"
        '
        'SplitContainer12.Panel1
        '
        Me.SplitContainer12.Panel1.Controls.Add(Me.SplitContainer13)
        '
        'SplitContainer12.Panel2
        '
        Me.SplitContainer12.Panel2.Controls.Add(Me.SplitContainer15)
        Me.SplitContainer12.Size = New System.Drawing.Size(775, 637)
        Me.SplitContainer12.SplitterDistance = 401
        Me.SplitContainer12.TabIndex = 0
        '
        'SplitContainer13
        '
        Me.SplitContainer13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer13.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer13.Name = "SplitContainer13"
        Me.SplitContainer13.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer13.Panel1
        '
        Me.SplitContainer13.Panel1.Controls.Add(Me.Panel15)
        '
        'SplitContainer13.Panel2
        '
        Me.SplitContainer13.Panel2.Controls.Add(Me.SplitContainer14)
        Me.SplitContainer13.Size = New System.Drawing.Size(401, 637)
        Me.SplitContainer13.SplitterDistance = 182
        Me.SplitContainer13.TabIndex = 0
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.DataGridView13)
        Me.Panel15.Controls.Add(Me.StatusStrip13)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(0, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(401, 182)
        Me.Panel15.TabIndex = 1
        '
        'DataGridView13
        '
        Me.DataGridView13.AllowUserToOrderColumns = True
        Me.DataGridView13.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView13.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView13.Name = "DataGridView13"
        Me.DataGridView13.RowHeadersWidth = 51
        Me.DataGridView13.Size = New System.Drawing.Size(401, 160)
        Me.DataGridView13.TabIndex = 2
        '
        'StatusStrip13
        '
        Me.StatusStrip13.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip13.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip13.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel13})
        Me.StatusStrip13.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip13.Name = "StatusStrip13"
        Me.StatusStrip13.Size = New System.Drawing.Size(401, 22)
        Me.StatusStrip13.TabIndex = 0
        Me.StatusStrip13.Text = "StatusStrip13"
        '
        'ToolStripStatusLabel13
        '
        Me.ToolStripStatusLabel13.Name = "ToolStripStatusLabel13"
        Me.ToolStripStatusLabel13.Size = New System.Drawing.Size(76, 17)
        Me.ToolStripStatusLabel13.Text = "tb_E2_service"
        '
        'SplitContainer14
        '
        Me.SplitContainer14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer14.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer14.Name = "SplitContainer14"
        Me.SplitContainer14.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer14.Panel1
        '
        Me.SplitContainer14.Panel1.Controls.Add(Me.Panel16)
        '
        'SplitContainer14.Panel2
        '
        Me.SplitContainer14.Panel2.Controls.Add(Me.Panel17)
        Me.SplitContainer14.Size = New System.Drawing.Size(401, 451)
        Me.SplitContainer14.SplitterDistance = 213
        Me.SplitContainer14.TabIndex = 0
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.DataGridView14)
        Me.Panel16.Controls.Add(Me.StatusStrip14)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel16.Location = New System.Drawing.Point(0, 0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(401, 213)
        Me.Panel16.TabIndex = 1
        '
        'DataGridView14
        '
        Me.DataGridView14.AllowUserToOrderColumns = True
        Me.DataGridView14.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView14.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView14.Name = "DataGridView14"
        Me.DataGridView14.RowHeadersWidth = 51
        Me.DataGridView14.Size = New System.Drawing.Size(401, 191)
        Me.DataGridView14.TabIndex = 2
        '
        'StatusStrip14
        '
        Me.StatusStrip14.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip14.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip14.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel14})
        Me.StatusStrip14.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip14.Name = "StatusStrip14"
        Me.StatusStrip14.Size = New System.Drawing.Size(401, 22)
        Me.StatusStrip14.TabIndex = 0
        Me.StatusStrip14.Text = "StatusStrip14"
        '
        'ToolStripStatusLabel14
        '
        Me.ToolStripStatusLabel14.Name = "ToolStripStatusLabel14"
        Me.ToolStripStatusLabel14.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel14.Text = "-"
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.DataGridView15)
        Me.Panel17.Controls.Add(Me.StatusStrip15)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel17.Location = New System.Drawing.Point(0, 0)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(401, 234)
        Me.Panel17.TabIndex = 1
        '
        'DataGridView15
        '
        Me.DataGridView15.AllowUserToOrderColumns = True
        Me.DataGridView15.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView15.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView15.Name = "DataGridView15"
        Me.DataGridView15.RowHeadersWidth = 51
        Me.DataGridView15.Size = New System.Drawing.Size(401, 212)
        Me.DataGridView15.TabIndex = 2
        '
        'StatusStrip15
        '
        Me.StatusStrip15.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip15.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip15.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel15})
        Me.StatusStrip15.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip15.Name = "StatusStrip15"
        Me.StatusStrip15.Size = New System.Drawing.Size(401, 22)
        Me.StatusStrip15.TabIndex = 0
        Me.StatusStrip15.Text = "StatusStrip15"
        '
        'ToolStripStatusLabel15
        '
        Me.ToolStripStatusLabel15.Name = "ToolStripStatusLabel15"
        Me.ToolStripStatusLabel15.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel15.Text = "-"
        '
        'SplitContainer15
        '
        Me.SplitContainer15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer15.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer15.Name = "SplitContainer15"
        Me.SplitContainer15.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer15.Panel1
        '
        Me.SplitContainer15.Panel1.Controls.Add(Me.Panel18)
        '
        'SplitContainer15.Panel2
        '
        Me.SplitContainer15.Panel2.Controls.Add(Me.SplitContainer16)
        Me.SplitContainer15.Size = New System.Drawing.Size(370, 637)
        Me.SplitContainer15.SplitterDistance = 180
        Me.SplitContainer15.TabIndex = 0
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.DataGridView16)
        Me.Panel18.Controls.Add(Me.StatusStrip16)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(0, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(370, 180)
        Me.Panel18.TabIndex = 1
        '
        'DataGridView16
        '
        Me.DataGridView16.AllowUserToOrderColumns = True
        Me.DataGridView16.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView16.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView16.Name = "DataGridView16"
        Me.DataGridView16.RowHeadersWidth = 51
        Me.DataGridView16.Size = New System.Drawing.Size(370, 158)
        Me.DataGridView16.TabIndex = 2
        '
        'StatusStrip16
        '
        Me.StatusStrip16.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip16.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip16.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel16})
        Me.StatusStrip16.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip16.Name = "StatusStrip16"
        Me.StatusStrip16.Size = New System.Drawing.Size(370, 22)
        Me.StatusStrip16.TabIndex = 0
        Me.StatusStrip16.Text = "StatusStrip16"
        '
        'ToolStripStatusLabel16
        '
        Me.ToolStripStatusLabel16.Name = "ToolStripStatusLabel16"
        Me.ToolStripStatusLabel16.Size = New System.Drawing.Size(84, 17)
        Me.ToolStripStatusLabel16.Text = "tb_E2_preferiti "
        '
        'SplitContainer16
        '
        Me.SplitContainer16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer16.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer16.Name = "SplitContainer16"
        Me.SplitContainer16.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer16.Panel1
        '
        Me.SplitContainer16.Panel1.Controls.Add(Me.Panel19)
        '
        'SplitContainer16.Panel2
        '
        Me.SplitContainer16.Panel2.Controls.Add(Me.Panel20)
        Me.SplitContainer16.Size = New System.Drawing.Size(370, 453)
        Me.SplitContainer16.SplitterDistance = 211
        Me.SplitContainer16.TabIndex = 0
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.DataGridView17)
        Me.Panel19.Controls.Add(Me.StatusStrip17)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel19.Location = New System.Drawing.Point(0, 0)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(370, 211)
        Me.Panel19.TabIndex = 1
        '
        'DataGridView17
        '
        Me.DataGridView17.AllowUserToOrderColumns = True
        Me.DataGridView17.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView17.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView17.Name = "DataGridView17"
        Me.DataGridView17.RowHeadersWidth = 51
        Me.DataGridView17.Size = New System.Drawing.Size(370, 189)
        Me.DataGridView17.TabIndex = 2
        '
        'StatusStrip17
        '
        Me.StatusStrip17.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip17.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip17.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel17})
        Me.StatusStrip17.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip17.Name = "StatusStrip17"
        Me.StatusStrip17.Size = New System.Drawing.Size(370, 22)
        Me.StatusStrip17.TabIndex = 0
        Me.StatusStrip17.Text = "StatusStrip17"
        '
        'ToolStripStatusLabel17
        '
        Me.ToolStripStatusLabel17.Name = "ToolStripStatusLabel17"
        Me.ToolStripStatusLabel17.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel17.Text = "-"
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.DataGridView18)
        Me.Panel20.Controls.Add(Me.StatusStrip18)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel20.Location = New System.Drawing.Point(0, 0)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(370, 238)
        Me.Panel20.TabIndex = 1
        '
        'DataGridView18
        '
        Me.DataGridView18.AllowUserToOrderColumns = True
        Me.DataGridView18.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView18.Location = New System.Drawing.Point(0, 22)
        Me.DataGridView18.Name = "DataGridView18"
        Me.DataGridView18.RowHeadersWidth = 51
        Me.DataGridView18.Size = New System.Drawing.Size(370, 216)
        Me.DataGridView18.TabIndex = 2
        '
        'StatusStrip18
        '
        Me.StatusStrip18.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip18.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip18.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel18})
        Me.StatusStrip18.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip18.Name = "StatusStrip18"
        Me.StatusStrip18.Size = New System.Drawing.Size(370, 22)
        Me.StatusStrip18.TabIndex = 0
        Me.StatusStrip18.Text = "StatusStrip18"
        '
        'ToolStripStatusLabel18
        '
        Me.ToolStripStatusLabel18.Name = "ToolStripStatusLabel18"
        Me.ToolStripStatusLabel18.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel18.Text = "-"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button2)
        Me.TabPage3.Controls.Add(Me.Button1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1248, 643)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Tools"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(17, 70)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 19)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        '
        'frmTabella
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1256, 669)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmTabella"
        Me.Text = "frmTabella"
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip8.ResumeLayout(False)
        Me.StatusStrip8.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip9.ResumeLayout(False)
        Me.StatusStrip9.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip7.ResumeLayout(False)
        Me.StatusStrip7.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.DataGridView8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip6.ResumeLayout(False)
        Me.StatusStrip6.PerformLayout()
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip3.ResumeLayout(False)
        Me.StatusStrip3.PerformLayout()
        Me.SplitContainer8.Panel1.ResumeLayout(False)
        Me.SplitContainer8.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer8.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip4.ResumeLayout(False)
        Me.StatusStrip4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip5.ResumeLayout(False)
        Me.StatusStrip5.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.SplitContainer9.Panel1.ResumeLayout(False)
        Me.SplitContainer9.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer9.ResumeLayout(False)
        Me.SplitContainer10.Panel1.ResumeLayout(False)
        Me.SplitContainer10.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer10.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip10.ResumeLayout(False)
        Me.StatusStrip10.PerformLayout()
        Me.SplitContainer11.Panel1.ResumeLayout(False)
        Me.SplitContainer11.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer11.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.DataGridView11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip11.ResumeLayout(False)
        Me.StatusStrip11.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip12.ResumeLayout(False)
        Me.StatusStrip12.PerformLayout()
        Me.SplitContainer12.Panel1.ResumeLayout(False)
        Me.SplitContainer12.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer12.ResumeLayout(False)
        Me.SplitContainer13.Panel1.ResumeLayout(False)
        Me.SplitContainer13.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer13.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.DataGridView13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip13.ResumeLayout(False)
        Me.StatusStrip13.PerformLayout()
        Me.SplitContainer14.Panel1.ResumeLayout(False)
        Me.SplitContainer14.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer14.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        CType(Me.DataGridView14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip14.ResumeLayout(False)
        Me.StatusStrip14.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        CType(Me.DataGridView15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip15.ResumeLayout(False)
        Me.StatusStrip15.PerformLayout()
        Me.SplitContainer15.Panel1.ResumeLayout(False)
        Me.SplitContainer15.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer15.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        CType(Me.DataGridView16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip16.ResumeLayout(False)
        Me.StatusStrip16.PerformLayout()
        Me.SplitContainer16.Panel1.ResumeLayout(False)
        Me.SplitContainer16.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer16.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        CType(Me.DataGridView17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip17.ResumeLayout(False)
        Me.StatusStrip17.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        CType(Me.DataGridView18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip18.ResumeLayout(False)
        Me.StatusStrip18.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer6 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip8 As System.Windows.Forms.StatusStrip
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip9 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer7 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip7 As System.Windows.Forms.StatusStrip
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView8 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip6 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip3 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer8 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView6 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip4 As System.Windows.Forms.StatusStrip
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView9 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip5 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel7 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel9 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataGridView7 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer9 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer10 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView10 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip10 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel10 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer11 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView11 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip11 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel11 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView12 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip12 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel12 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer12 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer13 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView13 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip13 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel13 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer14 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView14 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip14 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel14 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView15 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip15 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel15 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer15 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView16 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip16 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel16 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer16 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView17 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip17 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel17 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView18 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip18 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel18 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
