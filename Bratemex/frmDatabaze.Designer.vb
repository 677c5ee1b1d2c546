<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabaze
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatabaze))
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tpIzolaceObvivel = New System.Windows.Forms.TabPage()
        Me.dgwObvivelInsulationIzolace = New System.Windows.Forms.DataGridView()
        Me.colIDObvivelInsulation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNázev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTypIzolace = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLambda0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colObvivelInsulationMju = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colObvivelInsulationEmisivita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colObvivelInsulationcp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colObvivelInsulationRho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colwebIzolace = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.colObvivelInsulationcolor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colJePipe = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TloušťkyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKatalog = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObvivelInsulationIzolaceBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ObvivelInsulationDataSet = New Bratemex.ObvivelInsulationDataSet()
        Me.tpFolieLDS = New System.Windows.Forms.TabPage()
        Me.dgwFolieLDS = New System.Windows.Forms.DataGridView()
        Me.dgwcolFolieLDSName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolFolieLDSSd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolFolieLDSR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolFolieLDSColor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolFolieLDSID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FolieLDSBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ObvivelInsulationDataSet1 = New Bratemex.ObvivelInsulationDataSet()
        Me.tpOstMaterialy = New System.Windows.Forms.TabPage()
        Me.dgwOstMaterialy = New System.Windows.Forms.DataGridView()
        Me.MateriálBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RealDataSet = New Bratemex.RealDataSet()
        Me.tpHmozdinky = New System.Windows.Forms.TabPage()
        Me.dgwHmozdinky = New System.Windows.Forms.DataGridView()
        Me.dgwcolHmozdinkaTyp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolBodovýČinitelProstupuTepla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHmozdinkyID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HmozdinkyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.tpNatery = New System.Windows.Forms.TabPage()
        Me.dgwNatery = New System.Windows.Forms.DataGridView()
        Me.dgwcolNateryName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolNaterySd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolNateryR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolNateryColor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolNateryID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NateryIzolaceBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PovrchyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.mnuStripMain = New System.Windows.Forms.MenuStrip()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.KITechTableAdapterManager = New Bratemex.RealDataSetTableAdapters.TableAdapterManager()
        Me.HmozdinkyTableAdapter = New Bratemex.RealDataSetTableAdapters.HmoždinkyTableAdapter()
        Me.MateriálTableAdapter = New Bratemex.RealDataSetTableAdapters.MateriálTableAdapter()
        Me.PovrchyTableAdapter1 = New Bratemex.RealDataSetTableAdapters.PovrchyTableAdapter()
        Me.ObvivelInsulationIzolaceTableAdapter = New Bratemex.ObvivelInsulationDataSetTableAdapters.IzolaceTableAdapter()
        Me.ObvivelInsulationTableAdapterManager = New Bratemex.ObvivelInsulationDataSetTableAdapters.TableAdapterManager()
        Me.FólieLDSTableAdapter = New Bratemex.ObvivelInsulationDataSetTableAdapters.FólieLDSTableAdapter()
        Me.NátěryTableAdapter1 = New Bratemex.RealDataSetTableAdapters.NátěryTableAdapter()
        Me.colOstatniMat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOstatniLambdaNavrhova = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOstatniMju = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOstatniRho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOstatnicp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOstatnicolor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOstatniID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOstatniLambdaCharakteristicka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabControl1.SuspendLayout()
        Me.tpIzolaceObvivel.SuspendLayout()
        CType(Me.dgwObvivelInsulationIzolace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObvivelInsulationIzolaceBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObvivelInsulationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpFolieLDS.SuspendLayout()
        CType(Me.dgwFolieLDS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FolieLDSBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObvivelInsulationDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpOstMaterialy.SuspendLayout()
        CType(Me.dgwOstMaterialy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MateriálBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RealDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHmozdinky.SuspendLayout()
        CType(Me.dgwHmozdinky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HmozdinkyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNatery.SuspendLayout()
        CType(Me.dgwNatery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NateryIzolaceBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PovrchyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabControl1
        '
        resources.ApplyResources(Me.tabControl1, "tabControl1")
        Me.tabControl1.Controls.Add(Me.tpIzolaceObvivel)
        Me.tabControl1.Controls.Add(Me.tpFolieLDS)
        Me.tabControl1.Controls.Add(Me.tpOstMaterialy)
        Me.tabControl1.Controls.Add(Me.tpHmozdinky)
        Me.tabControl1.Controls.Add(Me.tpNatery)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.ToolTip1.SetToolTip(Me.tabControl1, resources.GetString("tabControl1.ToolTip"))
        '
        'tpIzolaceObvivel
        '
        resources.ApplyResources(Me.tpIzolaceObvivel, "tpIzolaceObvivel")
        Me.tpIzolaceObvivel.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.tpIzolaceObvivel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tpIzolaceObvivel.Controls.Add(Me.dgwObvivelInsulationIzolace)
        Me.tpIzolaceObvivel.Name = "tpIzolaceObvivel"
        Me.ToolTip1.SetToolTip(Me.tpIzolaceObvivel, resources.GetString("tpIzolaceObvivel.ToolTip"))
        '
        'dgwObvivelInsulationIzolace
        '
        resources.ApplyResources(Me.dgwObvivelInsulationIzolace, "dgwObvivelInsulationIzolace")
        Me.dgwObvivelInsulationIzolace.AllowUserToAddRows = False
        Me.dgwObvivelInsulationIzolace.AllowUserToDeleteRows = False
        Me.dgwObvivelInsulationIzolace.AutoGenerateColumns = False
        Me.dgwObvivelInsulationIzolace.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dgwObvivelInsulationIzolace.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwObvivelInsulationIzolace.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIDObvivelInsulation, Me.colNázev, Me.colTypIzolace, Me.colLambda0, Me.colObvivelInsulationMju, Me.colObvivelInsulationEmisivita, Me.colObvivelInsulationcp, Me.colObvivelInsulationRho, Me.colwebIzolace, Me.colObvivelInsulationcolor, Me.colJePipe, Me.TloušťkyDataGridViewTextBoxColumn, Me.colKatalog})
        Me.dgwObvivelInsulationIzolace.DataSource = Me.ObvivelInsulationIzolaceBindingSource
        Me.dgwObvivelInsulationIzolace.Name = "dgwObvivelInsulationIzolace"
        Me.dgwObvivelInsulationIzolace.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.dgwObvivelInsulationIzolace, resources.GetString("dgwObvivelInsulationIzolace.ToolTip"))
        '
        'colIDObvivelInsulation
        '
        Me.colIDObvivelInsulation.DataPropertyName = "ID"
        resources.ApplyResources(Me.colIDObvivelInsulation, "colIDObvivelInsulation")
        Me.colIDObvivelInsulation.Name = "colIDObvivelInsulation"
        Me.colIDObvivelInsulation.ReadOnly = True
        '
        'colNázev
        '
        Me.colNázev.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colNázev.DataPropertyName = "Název"
        resources.ApplyResources(Me.colNázev, "colNázev")
        Me.colNázev.Name = "colNázev"
        Me.colNázev.ReadOnly = True
        '
        'colTypIzolace
        '
        Me.colTypIzolace.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colTypIzolace.DataPropertyName = "Typ"
        resources.ApplyResources(Me.colTypIzolace, "colTypIzolace")
        Me.colTypIzolace.Name = "colTypIzolace"
        Me.colTypIzolace.ReadOnly = True
        Me.colTypIzolace.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'colLambda0
        '
        Me.colLambda0.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colLambda0.DataPropertyName = "Lambda0"
        resources.ApplyResources(Me.colLambda0, "colLambda0")
        Me.colLambda0.Name = "colLambda0"
        Me.colLambda0.ReadOnly = True
        '
        'colObvivelInsulationMju
        '
        Me.colObvivelInsulationMju.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colObvivelInsulationMju.DataPropertyName = "FaktorDifOdporu"
        resources.ApplyResources(Me.colObvivelInsulationMju, "colObvivelInsulationMju")
        Me.colObvivelInsulationMju.Name = "colObvivelInsulationMju"
        Me.colObvivelInsulationMju.ReadOnly = True
        '
        'colObvivelInsulationEmisivita
        '
        Me.colObvivelInsulationEmisivita.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colObvivelInsulationEmisivita.DataPropertyName = "emisivita"
        resources.ApplyResources(Me.colObvivelInsulationEmisivita, "colObvivelInsulationEmisivita")
        Me.colObvivelInsulationEmisivita.Name = "colObvivelInsulationEmisivita"
        Me.colObvivelInsulationEmisivita.ReadOnly = True
        '
        'colObvivelInsulationcp
        '
        Me.colObvivelInsulationcp.DataPropertyName = "cp"
        resources.ApplyResources(Me.colObvivelInsulationcp, "colObvivelInsulationcp")
        Me.colObvivelInsulationcp.Name = "colObvivelInsulationcp"
        Me.colObvivelInsulationcp.ReadOnly = True
        '
        'colObvivelInsulationRho
        '
        Me.colObvivelInsulationRho.DataPropertyName = "hustota"
        resources.ApplyResources(Me.colObvivelInsulationRho, "colObvivelInsulationRho")
        Me.colObvivelInsulationRho.Name = "colObvivelInsulationRho"
        Me.colObvivelInsulationRho.ReadOnly = True
        '
        'colwebIzolace
        '
        Me.colwebIzolace.DataPropertyName = "web"
        Me.colwebIzolace.FillWeight = 200.0!
        resources.ApplyResources(Me.colwebIzolace, "colwebIzolace")
        Me.colwebIzolace.Name = "colwebIzolace"
        Me.colwebIzolace.ReadOnly = True
        Me.colwebIzolace.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colwebIzolace.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colObvivelInsulationcolor
        '
        Me.colObvivelInsulationcolor.DataPropertyName = "color"
        resources.ApplyResources(Me.colObvivelInsulationcolor, "colObvivelInsulationcolor")
        Me.colObvivelInsulationcolor.Name = "colObvivelInsulationcolor"
        Me.colObvivelInsulationcolor.ReadOnly = True
        '
        'colJePipe
        '
        Me.colJePipe.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.colJePipe.DataPropertyName = "Potrubí"
        resources.ApplyResources(Me.colJePipe, "colJePipe")
        Me.colJePipe.Name = "colJePipe"
        Me.colJePipe.ReadOnly = True
        '
        'TloušťkyDataGridViewTextBoxColumn
        '
        Me.TloušťkyDataGridViewTextBoxColumn.DataPropertyName = "tloušťky"
        resources.ApplyResources(Me.TloušťkyDataGridViewTextBoxColumn, "TloušťkyDataGridViewTextBoxColumn")
        Me.TloušťkyDataGridViewTextBoxColumn.Name = "TloušťkyDataGridViewTextBoxColumn"
        Me.TloušťkyDataGridViewTextBoxColumn.ReadOnly = True
        '
        'colKatalog
        '
        Me.colKatalog.DataPropertyName = "Katalog"
        resources.ApplyResources(Me.colKatalog, "colKatalog")
        Me.colKatalog.Name = "colKatalog"
        Me.colKatalog.ReadOnly = True
        '
        'ObvivelInsulationIzolaceBindingSource
        '
        Me.ObvivelInsulationIzolaceBindingSource.DataMember = "Izolace"
        Me.ObvivelInsulationIzolaceBindingSource.DataSource = Me.ObvivelInsulationDataSet
        '
        'ObvivelInsulationDataSet
        '
        Me.ObvivelInsulationDataSet.DataSetName = "ObvivelInsulationDataSet"
        Me.ObvivelInsulationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'tpFolieLDS
        '
        resources.ApplyResources(Me.tpFolieLDS, "tpFolieLDS")
        Me.tpFolieLDS.Controls.Add(Me.dgwFolieLDS)
        Me.tpFolieLDS.Name = "tpFolieLDS"
        Me.ToolTip1.SetToolTip(Me.tpFolieLDS, resources.GetString("tpFolieLDS.ToolTip"))
        Me.tpFolieLDS.UseVisualStyleBackColor = True
        '
        'dgwFolieLDS
        '
        resources.ApplyResources(Me.dgwFolieLDS, "dgwFolieLDS")
        Me.dgwFolieLDS.AllowUserToAddRows = False
        Me.dgwFolieLDS.AllowUserToDeleteRows = False
        Me.dgwFolieLDS.AutoGenerateColumns = False
        Me.dgwFolieLDS.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dgwFolieLDS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwFolieLDS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgwcolFolieLDSName, Me.dgwcolFolieLDSSd, Me.dgwcolFolieLDSR, Me.dgwcolFolieLDSColor, Me.dgwcolFolieLDSID})
        Me.dgwFolieLDS.DataSource = Me.FolieLDSBindingSource
        Me.dgwFolieLDS.Name = "dgwFolieLDS"
        Me.dgwFolieLDS.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.dgwFolieLDS, resources.GetString("dgwFolieLDS.ToolTip"))
        '
        'dgwcolFolieLDSName
        '
        Me.dgwcolFolieLDSName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgwcolFolieLDSName.DataPropertyName = "Název"
        resources.ApplyResources(Me.dgwcolFolieLDSName, "dgwcolFolieLDSName")
        Me.dgwcolFolieLDSName.Name = "dgwcolFolieLDSName"
        Me.dgwcolFolieLDSName.ReadOnly = True
        '
        'dgwcolFolieLDSSd
        '
        Me.dgwcolFolieLDSSd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgwcolFolieLDSSd.DataPropertyName = "Sd"
        resources.ApplyResources(Me.dgwcolFolieLDSSd, "dgwcolFolieLDSSd")
        Me.dgwcolFolieLDSSd.Name = "dgwcolFolieLDSSd"
        Me.dgwcolFolieLDSSd.ReadOnly = True
        '
        'dgwcolFolieLDSR
        '
        Me.dgwcolFolieLDSR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgwcolFolieLDSR.DataPropertyName = "R"
        resources.ApplyResources(Me.dgwcolFolieLDSR, "dgwcolFolieLDSR")
        Me.dgwcolFolieLDSR.Name = "dgwcolFolieLDSR"
        Me.dgwcolFolieLDSR.ReadOnly = True
        '
        'dgwcolFolieLDSColor
        '
        Me.dgwcolFolieLDSColor.DataPropertyName = "Color"
        resources.ApplyResources(Me.dgwcolFolieLDSColor, "dgwcolFolieLDSColor")
        Me.dgwcolFolieLDSColor.Name = "dgwcolFolieLDSColor"
        Me.dgwcolFolieLDSColor.ReadOnly = True
        '
        'dgwcolFolieLDSID
        '
        Me.dgwcolFolieLDSID.DataPropertyName = "ID"
        resources.ApplyResources(Me.dgwcolFolieLDSID, "dgwcolFolieLDSID")
        Me.dgwcolFolieLDSID.Name = "dgwcolFolieLDSID"
        Me.dgwcolFolieLDSID.ReadOnly = True
        '
        'FolieLDSBindingSource
        '
        Me.FolieLDSBindingSource.DataMember = "Fólie"
        Me.FolieLDSBindingSource.DataSource = Me.ObvivelInsulationDataSet1
        '
        'ObvivelInsulationDataSet1
        '
        Me.ObvivelInsulationDataSet1.DataSetName = "ObvivelInsulationDataSet"
        Me.ObvivelInsulationDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'tpOstMaterialy
        '
        resources.ApplyResources(Me.tpOstMaterialy, "tpOstMaterialy")
        Me.tpOstMaterialy.Controls.Add(Me.dgwOstMaterialy)
        Me.tpOstMaterialy.Name = "tpOstMaterialy"
        Me.ToolTip1.SetToolTip(Me.tpOstMaterialy, resources.GetString("tpOstMaterialy.ToolTip"))
        Me.tpOstMaterialy.UseVisualStyleBackColor = True
        '
        'dgwOstMaterialy
        '
        resources.ApplyResources(Me.dgwOstMaterialy, "dgwOstMaterialy")
        Me.dgwOstMaterialy.AllowUserToAddRows = False
        Me.dgwOstMaterialy.AllowUserToDeleteRows = False
        Me.dgwOstMaterialy.AllowUserToOrderColumns = True
        Me.dgwOstMaterialy.AutoGenerateColumns = False
        Me.dgwOstMaterialy.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.dgwOstMaterialy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwOstMaterialy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOstatniMat, Me.colOstatniLambdaNavrhova, Me.colOstatniMju, Me.colOstatniRho, Me.colOstatnicp, Me.colOstatnicolor, Me.colOstatniID, Me.colOstatniLambdaCharakteristicka})
        Me.dgwOstMaterialy.DataSource = Me.MateriálBindingSource
        Me.dgwOstMaterialy.Name = "dgwOstMaterialy"
        Me.dgwOstMaterialy.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.dgwOstMaterialy, resources.GetString("dgwOstMaterialy.ToolTip"))
        '
        'MateriálBindingSource
        '
        Me.MateriálBindingSource.DataMember = "Materiál"
        Me.MateriálBindingSource.DataSource = Me.RealDataSet
        '
        'RealDataSet
        '
        Me.RealDataSet.DataSetName = "RealDataSet"
        Me.RealDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'tpHmozdinky
        '
        resources.ApplyResources(Me.tpHmozdinky, "tpHmozdinky")
        Me.tpHmozdinky.Controls.Add(Me.dgwHmozdinky)
        Me.tpHmozdinky.Name = "tpHmozdinky"
        Me.ToolTip1.SetToolTip(Me.tpHmozdinky, resources.GetString("tpHmozdinky.ToolTip"))
        Me.tpHmozdinky.UseVisualStyleBackColor = True
        '
        'dgwHmozdinky
        '
        resources.ApplyResources(Me.dgwHmozdinky, "dgwHmozdinky")
        Me.dgwHmozdinky.AutoGenerateColumns = False
        Me.dgwHmozdinky.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.dgwHmozdinky.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwHmozdinky.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgwcolHmozdinkaTyp, Me.dgwcolBodovýČinitelProstupuTepla, Me.colHmozdinkyID})
        Me.dgwHmozdinky.DataSource = Me.HmozdinkyBindingSource
        Me.dgwHmozdinky.Name = "dgwHmozdinky"
        Me.ToolTip1.SetToolTip(Me.dgwHmozdinky, resources.GetString("dgwHmozdinky.ToolTip"))
        '
        'dgwcolHmozdinkaTyp
        '
        Me.dgwcolHmozdinkaTyp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgwcolHmozdinkaTyp.DataPropertyName = "typ"
        resources.ApplyResources(Me.dgwcolHmozdinkaTyp, "dgwcolHmozdinkaTyp")
        Me.dgwcolHmozdinkaTyp.Name = "dgwcolHmozdinkaTyp"
        '
        'dgwcolBodovýČinitelProstupuTepla
        '
        Me.dgwcolBodovýČinitelProstupuTepla.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgwcolBodovýČinitelProstupuTepla.DataPropertyName = "bodový činitel prostupu tepla"
        resources.ApplyResources(Me.dgwcolBodovýČinitelProstupuTepla, "dgwcolBodovýČinitelProstupuTepla")
        Me.dgwcolBodovýČinitelProstupuTepla.Name = "dgwcolBodovýČinitelProstupuTepla"
        '
        'colHmozdinkyID
        '
        Me.colHmozdinkyID.DataPropertyName = "ID"
        resources.ApplyResources(Me.colHmozdinkyID, "colHmozdinkyID")
        Me.colHmozdinkyID.Name = "colHmozdinkyID"
        '
        'HmozdinkyBindingSource
        '
        Me.HmozdinkyBindingSource.DataMember = "Hmoždinky"
        Me.HmozdinkyBindingSource.DataSource = Me.RealDataSet
        '
        'tpNatery
        '
        resources.ApplyResources(Me.tpNatery, "tpNatery")
        Me.tpNatery.Controls.Add(Me.dgwNatery)
        Me.tpNatery.Name = "tpNatery"
        Me.ToolTip1.SetToolTip(Me.tpNatery, resources.GetString("tpNatery.ToolTip"))
        Me.tpNatery.UseVisualStyleBackColor = True
        '
        'dgwNatery
        '
        resources.ApplyResources(Me.dgwNatery, "dgwNatery")
        Me.dgwNatery.AllowUserToAddRows = False
        Me.dgwNatery.AllowUserToDeleteRows = False
        Me.dgwNatery.AutoGenerateColumns = False
        Me.dgwNatery.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dgwNatery.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwNatery.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgwcolNateryName, Me.dgwcolNaterySd, Me.dgwcolNateryR, Me.dgwcolNateryColor, Me.dgwcolNateryID})
        Me.dgwNatery.DataSource = Me.NateryIzolaceBindingSource
        Me.dgwNatery.Name = "dgwNatery"
        Me.dgwNatery.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.dgwNatery, resources.GetString("dgwNatery.ToolTip"))
        '
        'dgwcolNateryName
        '
        Me.dgwcolNateryName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.dgwcolNateryName.DataPropertyName = "Název"
        resources.ApplyResources(Me.dgwcolNateryName, "dgwcolNateryName")
        Me.dgwcolNateryName.Name = "dgwcolNateryName"
        Me.dgwcolNateryName.ReadOnly = True
        '
        'dgwcolNaterySd
        '
        Me.dgwcolNaterySd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgwcolNaterySd.DataPropertyName = "Sd"
        resources.ApplyResources(Me.dgwcolNaterySd, "dgwcolNaterySd")
        Me.dgwcolNaterySd.Name = "dgwcolNaterySd"
        Me.dgwcolNaterySd.ReadOnly = True
        '
        'dgwcolNateryR
        '
        Me.dgwcolNateryR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.dgwcolNateryR.DataPropertyName = "R"
        resources.ApplyResources(Me.dgwcolNateryR, "dgwcolNateryR")
        Me.dgwcolNateryR.Name = "dgwcolNateryR"
        Me.dgwcolNateryR.ReadOnly = True
        '
        'dgwcolNateryColor
        '
        Me.dgwcolNateryColor.DataPropertyName = "Color"
        resources.ApplyResources(Me.dgwcolNateryColor, "dgwcolNateryColor")
        Me.dgwcolNateryColor.Name = "dgwcolNateryColor"
        Me.dgwcolNateryColor.ReadOnly = True
        '
        'dgwcolNateryID
        '
        Me.dgwcolNateryID.DataPropertyName = "ID"
        resources.ApplyResources(Me.dgwcolNateryID, "dgwcolNateryID")
        Me.dgwcolNateryID.Name = "dgwcolNateryID"
        Me.dgwcolNateryID.ReadOnly = True
        '
        'NateryIzolaceBindingSource
        '
        Me.NateryIzolaceBindingSource.DataMember = "Nátěry"
        Me.NateryIzolaceBindingSource.DataSource = Me.RealDataSet
        '
        'PovrchyBindingSource
        '
        Me.PovrchyBindingSource.DataMember = "Povrchy"
        Me.PovrchyBindingSource.DataSource = Me.RealDataSet
        '
        'mnuStripMain
        '
        resources.ApplyResources(Me.mnuStripMain, "mnuStripMain")
        Me.mnuStripMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.mnuStripMain.Name = "mnuStripMain"
        Me.ToolTip1.SetToolTip(Me.mnuStripMain, resources.GetString("mnuStripMain.ToolTip"))
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 20
        '
        'KITechTableAdapterManager
        '
        Me.KITechTableAdapterManager.BackupDataSetBeforeUpdate = False
        Me.KITechTableAdapterManager.HmoždinkyTableAdapter = Me.HmozdinkyTableAdapter
        Me.KITechTableAdapterManager.MateriálTableAdapter = Me.MateriálTableAdapter
        Me.KITechTableAdapterManager.NátěryTableAdapter = Nothing
        Me.KITechTableAdapterManager.PovrchyTableAdapter = Me.PovrchyTableAdapter1
        Me.KITechTableAdapterManager.UpdateOrder = Bratemex.RealDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete
        '
        'HmozdinkyTableAdapter
        '
        Me.HmozdinkyTableAdapter.ClearBeforeFill = True
        '
        'MateriálTableAdapter
        '
        Me.MateriálTableAdapter.ClearBeforeFill = True
        '
        'PovrchyTableAdapter1
        '
        Me.PovrchyTableAdapter1.ClearBeforeFill = True
        '
        'ObvivelInsulationIzolaceTableAdapter
        '
        Me.ObvivelInsulationIzolaceTableAdapter.ClearBeforeFill = True
        '
        'ObvivelInsulationTableAdapterManager
        '
        Me.ObvivelInsulationTableAdapterManager.BackupDataSetBeforeUpdate = False
        Me.ObvivelInsulationTableAdapterManager.FólieLDSTableAdapter = Nothing
        Me.ObvivelInsulationTableAdapterManager.IzolaceTableAdapter = Me.ObvivelInsulationIzolaceTableAdapter
        Me.ObvivelInsulationTableAdapterManager.UpdateOrder = Bratemex.ObvivelInsulationDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete
        '
        'FólieLDSTableAdapter
        '
        Me.FólieLDSTableAdapter.ClearBeforeFill = True
        '
        'NátěryTableAdapter1
        '
        Me.NátěryTableAdapter1.ClearBeforeFill = True
        '
        'colOstatniMat
        '
        Me.colOstatniMat.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colOstatniMat.DataPropertyName = "Materiál"
        resources.ApplyResources(Me.colOstatniMat, "colOstatniMat")
        Me.colOstatniMat.Name = "colOstatniMat"
        Me.colOstatniMat.ReadOnly = True
        '
        'colOstatniLambdaNavrhova
        '
        Me.colOstatniLambdaNavrhova.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colOstatniLambdaNavrhova.DataPropertyName = "lambda"
        resources.ApplyResources(Me.colOstatniLambdaNavrhova, "colOstatniLambdaNavrhova")
        Me.colOstatniLambdaNavrhova.Name = "colOstatniLambdaNavrhova"
        Me.colOstatniLambdaNavrhova.ReadOnly = True
        Me.colOstatniLambdaNavrhova.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'colOstatniMju
        '
        Me.colOstatniMju.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colOstatniMju.DataPropertyName = "FaktorDifOdporu"
        resources.ApplyResources(Me.colOstatniMju, "colOstatniMju")
        Me.colOstatniMju.Name = "colOstatniMju"
        Me.colOstatniMju.ReadOnly = True
        '
        'colOstatniRho
        '
        Me.colOstatniRho.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colOstatniRho.DataPropertyName = "hustota"
        resources.ApplyResources(Me.colOstatniRho, "colOstatniRho")
        Me.colOstatniRho.Name = "colOstatniRho"
        Me.colOstatniRho.ReadOnly = True
        '
        'colOstatnicp
        '
        Me.colOstatnicp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colOstatnicp.DataPropertyName = "cp"
        resources.ApplyResources(Me.colOstatnicp, "colOstatnicp")
        Me.colOstatnicp.Name = "colOstatnicp"
        Me.colOstatnicp.ReadOnly = True
        '
        'colOstatnicolor
        '
        Me.colOstatnicolor.DataPropertyName = "color"
        resources.ApplyResources(Me.colOstatnicolor, "colOstatnicolor")
        Me.colOstatnicolor.Name = "colOstatnicolor"
        Me.colOstatnicolor.ReadOnly = True
        '
        'colOstatniID
        '
        Me.colOstatniID.DataPropertyName = "ID"
        resources.ApplyResources(Me.colOstatniID, "colOstatniID")
        Me.colOstatniID.Name = "colOstatniID"
        Me.colOstatniID.ReadOnly = True
        '
        'colOstatniLambdaCharakteristicka
        '
        Me.colOstatniLambdaCharakteristicka.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colOstatniLambdaCharakteristicka.DataPropertyName = "lambdaCharakteristicka"
        resources.ApplyResources(Me.colOstatniLambdaCharakteristicka, "colOstatniLambdaCharakteristicka")
        Me.colOstatniLambdaCharakteristicka.Name = "colOstatniLambdaCharakteristicka"
        Me.colOstatniLambdaCharakteristicka.ReadOnly = True
        '
        'frmDatabaze
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.Controls.Add(Me.tabControl1)
        Me.Controls.Add(Me.mnuStripMain)
        Me.Name = "frmDatabaze"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tabControl1.ResumeLayout(False)
        Me.tpIzolaceObvivel.ResumeLayout(False)
        CType(Me.dgwObvivelInsulationIzolace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObvivelInsulationIzolaceBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObvivelInsulationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpFolieLDS.ResumeLayout(False)
        CType(Me.dgwFolieLDS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FolieLDSBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObvivelInsulationDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpOstMaterialy.ResumeLayout(False)
        CType(Me.dgwOstMaterialy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MateriálBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RealDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHmozdinky.ResumeLayout(False)
        CType(Me.dgwHmozdinky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HmozdinkyBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNatery.ResumeLayout(False)
        CType(Me.dgwNatery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NateryIzolaceBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PovrchyBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents tabControl1 As System.Windows.Forms.TabControl

    Public WithEvents tpIzolaceObvivel As System.Windows.Forms.TabPage

    Public WithEvents dgwObvivelInsulationIzolace As System.Windows.Forms.DataGridView

    Public WithEvents ObvivelInsulationDataSet As Bratemex.ObvivelInsulationDataSet

    Public WithEvents ObvivelInsulationIzolaceBindingSource As System.Windows.Forms.BindingSource

    Public WithEvents ObvivelInsulationIzolaceTableAdapter As Bratemex.ObvivelInsulationDataSetTableAdapters.IzolaceTableAdapter

    Public WithEvents ObvivelInsulationTableAdapterManager As Bratemex.ObvivelInsulationDataSetTableAdapters.TableAdapterManager

    Public WithEvents mnuStripMain As System.Windows.Forms.MenuStrip

    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    Public WithEvents RealDataSet As Bratemex.RealDataSet

    Public WithEvents FolieTableAdapter1 As Bratemex.RealDataSetTableAdapters.NátěryTableAdapter

    Public WithEvents KITechTableAdapterManager As Bratemex.RealDataSetTableAdapters.TableAdapterManager

    Public WithEvents tpOstMaterialy As System.Windows.Forms.TabPage

    Public WithEvents dgwOstMaterialy As System.Windows.Forms.DataGridView

    Public WithEvents tpHmozdinky As System.Windows.Forms.TabPage

    Public WithEvents MateriálTableAdapter As Bratemex.RealDataSetTableAdapters.MateriálTableAdapter

    Public WithEvents MateriálBindingSource As System.Windows.Forms.BindingSource

    Public WithEvents HmozdinkyTableAdapter As Bratemex.RealDataSetTableAdapters.HmoždinkyTableAdapter

    Public WithEvents HmozdinkyBindingSource As System.Windows.Forms.BindingSource

    Public WithEvents dgwHmozdinky As System.Windows.Forms.DataGridView

    Public WithEvents PovrchyTableAdapter1 As Bratemex.RealDataSetTableAdapters.PovrchyTableAdapter

    Public WithEvents PovrchyBindingSource As System.Windows.Forms.BindingSource

    Public WithEvents colMediumName As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents colMediumLambda As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents colMediumRho As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents colMediumcp As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents colMediumTmin As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents tpFolieLDS As System.Windows.Forms.TabPage

    Public WithEvents dgwFolieLDS As System.Windows.Forms.DataGridView

    Public WithEvents FolieLDSBindingSource As System.Windows.Forms.BindingSource

    Public WithEvents ObvivelInsulationDataSet1 As Bratemex.ObvivelInsulationDataSet

    Public WithEvents FólieLDSTableAdapter As Bratemex.ObvivelInsulationDataSetTableAdapters.FólieLDSTableAdapter

    Public WithEvents dgwcolHmozdinkaTyp As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents dgwcolBodovýČinitelProstupuTepla As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents colHmozdinkyID As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents dgwcolFolieLDSName As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents dgwcolFolieLDSSd As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents dgwcolFolieLDSR As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents dgwcolFolieLDSColor As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents dgwcolFolieLDSID As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents tpNatery As System.Windows.Forms.TabPage

    Public WithEvents NátěryTableAdapter1 As Bratemex.RealDataSetTableAdapters.NátěryTableAdapter

    Public WithEvents dgwNatery As System.Windows.Forms.DataGridView

    Public WithEvents NateryIzolaceBindingSource As System.Windows.Forms.BindingSource

    Public WithEvents dgwcolNateryName As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents dgwcolNaterySd As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents dgwcolNateryR As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents dgwcolNateryColor As System.Windows.Forms.DataGridViewTextBoxColumn

    Public WithEvents dgwcolNateryID As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colIDObvivelInsulation As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colNázev As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colTypIzolace As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colLambda0 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colObvivelInsulationMju As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colObvivelInsulationEmisivita As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colObvivelInsulationcp As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colObvivelInsulationRho As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colwebIzolace As System.Windows.Forms.DataGridViewLinkColumn

    Friend WithEvents colObvivelInsulationcolor As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colJePipe As System.Windows.Forms.DataGridViewCheckBoxColumn

    Friend WithEvents TloušťkyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colKatalog As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colOstatniMat As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colOstatniLambdaNavrhova As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colOstatniMju As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colOstatniRho As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colOstatnicp As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colOstatnicolor As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colOstatniID As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents colOstatniLambdaCharakteristicka As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
