Partial Class frmInput
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInput))
        Dim PrintInfo1 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo1 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo2 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo2 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim ChartArea9 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend11 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title94 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title95 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea10 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend12 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title96 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title5 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title6 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim PrintInfo3 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo3 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo4 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo4 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo5 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo5 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim PrintInfo6 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo6 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo7 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo7 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo8 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo8 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo9 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo9 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo10 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo10 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo11 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo11 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo12 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo12 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo13 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo13 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo14 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo14 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo15 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo15 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo16 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo16 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo17 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo17 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo18 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo18 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo19 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo19 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo20 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo20 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo21 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo21 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo22 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo22 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo23 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo23 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo24 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo24 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo25 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo25 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo26 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo26 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo27 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo27 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo28 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo28 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo29 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo29 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim ChartArea11 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend13 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title97 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea12 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend14 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title7 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title98 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim PrintInfo30 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo30 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim ChartArea13 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend15 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title99 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title100 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title101 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.btnVypocti = New System.Windows.Forms.Button()
        Me.picBox1 = New System.Windows.Forms.PictureBox()
        Me.picBox2 = New System.Windows.Forms.PictureBox()
        Me.picBox3 = New System.Windows.Forms.PictureBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnUloz = New System.Windows.Forms.Button()
        Me.picBox4 = New System.Windows.Forms.PictureBox()
        Me.picBox5 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPoznamka = New Bratemex.MyControls.TextBox()
        Me.cbTypKonstrukce = New Bratemex.MyControls.ComboBox()
        Me.btnKlimaDolni = New System.Windows.Forms.Button()
        Me.btnKlimaHorni = New System.Windows.Forms.Button()
        Me.pbAddStandardKlima = New System.Windows.Forms.PictureBox()
        Me.pbAddHmozdinky = New System.Windows.Forms.PictureBox()
        Me.pbAddKrokve = New System.Windows.Forms.PictureBox()
        Me.pbAddHomogenni = New System.Windows.Forms.PictureBox()
        Me.pbAddBodove_mosty = New System.Windows.Forms.PictureBox()
        Me.ChartTeplotavsSd = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ChartTeplotavsR = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pbAdd3DVrstvu = New System.Windows.Forms.PictureBox()
        Me.lblLate = New System.Windows.Forms.Label()
        Me.lbl3DVrstva = New System.Windows.Forms.Label()
        Me.lblBodove = New System.Windows.Forms.Label()
        Me.pbProjektUlohaName = New System.Windows.Forms.PictureBox()
        Me.lblProjektUlohaName = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.pbIcon = New System.Windows.Forms.PictureBox()
        Me.tcKonstrukce = New System.Windows.Forms.TabControl()
        Me.tpKonstrukce = New System.Windows.Forms.TabPage()
        Me.gbRozmery = New System.Windows.Forms.GroupBox()
        Me.txtRozmerZ = New Bratemex.MyControls.TextBox()
        Me.Label_Z = New System.Windows.Forms.Label()
        Me.txtRozmerY = New Bratemex.MyControls.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRozmerX = New Bratemex.MyControls.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblUOdhad = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnZobrazitWPFWindow = New System.Windows.Forms.Button()
        Me.dgwSkladbaKce = New System.Windows.Forms.DataGridView()
        Me.dgwcolNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolMaterial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaThickness = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaLambda0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaRho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvacp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaMju = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaSd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolEdit = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dgwcolDown = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dgwcolUp = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dgwcolDelete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dgwcolBlock3DGroupVrstva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pbAddKlimaPlus = New System.Windows.Forms.PictureBox()
        Me.pbPlusKlima = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblKrokve = New System.Windows.Forms.Label()
        Me.lblKlimaPlus = New System.Windows.Forms.Label()
        Me.lblKlimaStandard = New System.Windows.Forms.Label()
        Me.lblHomogenni = New System.Windows.Forms.Label()
        Me.lblSkladbaKce = New System.Windows.Forms.Label()
        Me.LblPridej = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.tpKlima = New System.Windows.Forms.TabPage()
        Me.tcKlima = New System.Windows.Forms.TabControl()
        Me.tpKlimaVnitrni = New System.Windows.Forms.TabPage()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtEko_Tem = New Bratemex.MyControls.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtTi_n = New Bratemex.MyControls.TextBox()
        Me.txtRhInt = New Bratemex.MyControls.TextBox()
        Me.txtt_Int = New Bratemex.MyControls.TextBox()
        Me.txtStavebniKonstrukce = New Bratemex.MyControls.TextBox()
        Me.txtVytapeni = New Bratemex.MyControls.TextBox()
        Me.txtRhTrida = New Bratemex.MyControls.TextBox()
        Me.UcKlimaVnitrni = New Bratemex.ucKlima()
        Me.btnKlimaPruvodce = New System.Windows.Forms.Button()
        Me.tpKlimaVnejsi = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPerioda = New Bratemex.MyControls.TextBox()
        Me.txtTe_n = New Bratemex.MyControls.TextBox()
        Me.txtEko_T_Amp_Anual = New Bratemex.MyControls.TextBox()
        Me.txtEko_T_Prum_Anual = New Bratemex.MyControls.TextBox()
        Me.txtEkot_Ext = New Bratemex.MyControls.TextBox()
        Me.txtEkot_DelkaOtop = New Bratemex.MyControls.TextBox()
        Me.txtmnm = New Bratemex.MyControls.TextBox()
        Me.txtOblast = New Bratemex.MyControls.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtEko_CelkW = New Bratemex.MyControls.TextBox()
        Me.txtPlocha_Strechy = New Bratemex.MyControls.TextBox()
        Me.txtObvodKce = New Bratemex.MyControls.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtExterier = New Bratemex.MyControls.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtStat = New Bratemex.MyControls.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtLokalita = New Bratemex.MyControls.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtLambdaZemina = New Bratemex.MyControls.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtcRoZemina = New Bratemex.MyControls.TextBox()
        Me.txtTypZemina = New Bratemex.MyControls.TextBox()
        Me.btnklimaPruvodce2 = New System.Windows.Forms.Button()
        Me.UcKlimaVnejsi = New Bratemex.ucKlima()
        Me.tpKlimaPlus = New System.Windows.Forms.TabPage()
        Me.tpVysledky = New System.Windows.Forms.TabPage()
        Me.ChartVlhkost730540 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ChartISO13788 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.txtVysledkyConsole = New Bratemex.MyControls.TextBox()
        Me.tpVypisPoli = New System.Windows.Forms.TabPage()
        Me.btnZoomResetX = New System.Windows.Forms.Button()
        Me.btnZoomResetSd = New System.Windows.Forms.Button()
        Me.ChartRhvsX = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.btnZoomResetR = New System.Windows.Forms.Button()
        Me.btnVypisSaveCSV = New System.Windows.Forms.Button()
        Me.btnVypisPoli = New System.Windows.Forms.Button()
        Me.txtVypisPoli = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.cbVypisZValue = New System.Windows.Forms.ComboBox()
        Me.cbVypisYValue = New System.Windows.Forms.ComboBox()
        Me.cbVypisXValue = New System.Windows.Forms.ComboBox()
        Me.cbVypisObdobi = New System.Windows.Forms.ComboBox()
        Me.cbVypisVeSmeru = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnPrintProtokolKomentar = New System.Windows.Forms.Button()
        Me.bgwCreateHeatMesh = New System.ComponentModel.BackgroundWorker()
        Me.bgwVypocet = New System.ComponentModel.BackgroundWorker()
        Me.bgwPrint = New System.ComponentModel.BackgroundWorker()
        Me.IzolaceBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ObvivelInsulationDataSet = New Bratemex.ObvivelInsulationDataSet()
        Me.IzolaceTableAdapter = New Bratemex.ObvivelInsulationDataSetTableAdapters.IzolaceTableAdapter()
        Me.ObvivelInsulationTableAdapterManager = New Bratemex.ObvivelInsulationDataSetTableAdapters.TableAdapterManager()
        CType(Me.picBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAddStandardKlima, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAddHmozdinky, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAddKrokve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAddHomogenni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAddBodove_mosty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartTeplotavsSd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartTeplotavsR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAdd3DVrstvu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbProjektUlohaName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcKonstrukce.SuspendLayout()
        Me.tpKonstrukce.SuspendLayout()
        Me.gbRozmery.SuspendLayout()
        CType(Me.dgwSkladbaKce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAddKlimaPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPlusKlima, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpKlima.SuspendLayout()
        Me.tcKlima.SuspendLayout()
        Me.tpKlimaVnitrni.SuspendLayout()
        Me.tpKlimaVnejsi.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tpVysledky.SuspendLayout()
        CType(Me.ChartVlhkost730540, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartISO13788, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpVypisPoli.SuspendLayout()
        CType(Me.ChartRhvsX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IzolaceBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObvivelInsulationDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnVypocti
        '
        Me.btnVypocti.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.btnVypocti, "btnVypocti")
        Me.btnVypocti.Name = "btnVypocti"
        Me.btnVypocti.UseVisualStyleBackColor = False
        '
        'picBox1
        '
        Me.picBox1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.picBox1, "picBox1")
        Me.picBox1.Name = "picBox1"
        Me.picBox1.TabStop = False
        '
        'picBox2
        '
        Me.picBox2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.picBox2, "picBox2")
        Me.picBox2.Name = "picBox2"
        Me.picBox2.TabStop = False
        '
        'picBox3
        '
        Me.picBox3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.picBox3, "picBox3")
        Me.picBox3.Name = "picBox3"
        Me.picBox3.TabStop = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(235, Byte), Integer))
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnUloz
        '
        Me.btnUloz.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(46, Byte), Integer))
        resources.ApplyResources(Me.btnUloz, "btnUloz")
        Me.btnUloz.Name = "btnUloz"
        Me.btnUloz.UseVisualStyleBackColor = False
        '
        'picBox4
        '
        resources.ApplyResources(Me.picBox4, "picBox4")
        Me.picBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.picBox4.Name = "picBox4"
        Me.picBox4.TabStop = False
        '
        'picBox5
        '
        resources.ApplyResources(Me.picBox5, "picBox5")
        Me.picBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.picBox5.Name = "picBox5"
        Me.picBox5.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 20
        '
        'txtPoznamka
        '
        Me.txtPoznamka.ConvertNaNToZero = True
        Me.txtPoznamka.EntryType = Bratemex.MyControls.TextBox.enEntryType.[String]
        Me.txtPoznamka.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.txtPoznamka, "txtPoznamka")
        Me.txtPoznamka.Name = "txtPoznamka"
        PrintInfo1.Jednotky = ""
        PrintInfo1.Text = ""
        Me.txtPoznamka.Print = PrintInfo1
        Me.ToolTip1.SetToolTip(Me.txtPoznamka, resources.GetString("txtPoznamka.ToolTip"))
        WizardInfo1.Image = Nothing
        WizardInfo1.Text = ""
        WizardInfo1.Title = ""
        Me.txtPoznamka.Wizard = WizardInfo1
        '
        'cbTypKonstrukce
        '
        Me.cbTypKonstrukce.ConvertEmptyValue = True
        Me.cbTypKonstrukce.ConvertNaNToZero = True
        Me.cbTypKonstrukce.EntryType = Bratemex.MyControls.ComboBox.enEntryType.IntegerNumber
        resources.ApplyResources(Me.cbTypKonstrukce, "cbTypKonstrukce")
        Me.cbTypKonstrukce.FormattingEnabled = True
        Me.cbTypKonstrukce.Key = CType(resources.GetObject("cbTypKonstrukce.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbTypKonstrukce.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbTypKonstrukce.Name = "cbTypKonstrukce"
        PrintInfo2.Jednotky = ""
        PrintInfo2.Text = ""
        Me.cbTypKonstrukce.Print = PrintInfo2
        Me.ToolTip1.SetToolTip(Me.cbTypKonstrukce, resources.GetString("cbTypKonstrukce.ToolTip"))
        Me.cbTypKonstrukce.Values = CType(resources.GetObject("cbTypKonstrukce.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo2.Image = Nothing
        WizardInfo2.Text = Nothing
        WizardInfo2.Title = Nothing
        Me.cbTypKonstrukce.Wizard = WizardInfo2
        '
        'btnKlimaDolni
        '
        Me.btnKlimaDolni.BackColor = System.Drawing.Color.Gold
        Me.btnKlimaDolni.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnKlimaDolni.FlatAppearance.BorderColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.btnKlimaDolni, "btnKlimaDolni")
        Me.btnKlimaDolni.Name = "btnKlimaDolni"
        Me.ToolTip1.SetToolTip(Me.btnKlimaDolni, resources.GetString("btnKlimaDolni.ToolTip"))
        Me.btnKlimaDolni.UseVisualStyleBackColor = False
        '
        'btnKlimaHorni
        '
        Me.btnKlimaHorni.BackColor = System.Drawing.Color.SkyBlue
        Me.btnKlimaHorni.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnKlimaHorni.FlatAppearance.BorderColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.btnKlimaHorni, "btnKlimaHorni")
        Me.btnKlimaHorni.Name = "btnKlimaHorni"
        Me.ToolTip1.SetToolTip(Me.btnKlimaHorni, resources.GetString("btnKlimaHorni.ToolTip"))
        Me.btnKlimaHorni.UseVisualStyleBackColor = False
        '
        'pbAddStandardKlima
        '
        Me.pbAddStandardKlima.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.pbAddStandardKlima, "pbAddStandardKlima")
        Me.pbAddStandardKlima.Name = "pbAddStandardKlima"
        Me.pbAddStandardKlima.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbAddStandardKlima, resources.GetString("pbAddStandardKlima.ToolTip"))
        '
        'pbAddHmozdinky
        '
        Me.pbAddHmozdinky.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.pbAddHmozdinky, "pbAddHmozdinky")
        Me.pbAddHmozdinky.Name = "pbAddHmozdinky"
        Me.pbAddHmozdinky.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbAddHmozdinky, resources.GetString("pbAddHmozdinky.ToolTip"))
        '
        'pbAddKrokve
        '
        Me.pbAddKrokve.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.pbAddKrokve, "pbAddKrokve")
        Me.pbAddKrokve.Name = "pbAddKrokve"
        Me.pbAddKrokve.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbAddKrokve, resources.GetString("pbAddKrokve.ToolTip"))
        '
        'pbAddHomogenni
        '
        Me.pbAddHomogenni.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.pbAddHomogenni, "pbAddHomogenni")
        Me.pbAddHomogenni.Name = "pbAddHomogenni"
        Me.pbAddHomogenni.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbAddHomogenni, resources.GetString("pbAddHomogenni.ToolTip"))
        '
        'pbAddBodove_mosty
        '
        Me.pbAddBodove_mosty.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.pbAddBodove_mosty, "pbAddBodove_mosty")
        Me.pbAddBodove_mosty.Name = "pbAddBodove_mosty"
        Me.pbAddBodove_mosty.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbAddBodove_mosty, resources.GetString("pbAddBodove_mosty.ToolTip"))
        '
        'ChartTeplotavsSd
        '
        Me.ChartTeplotavsSd.BorderSkin.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Me.ChartTeplotavsSd.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.FrameTitle1
        ChartArea9.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea9.AxisX.LabelStyle.Format = "0.00"
        ChartArea9.AxisX.Minimum = 0.0R
        ChartArea9.AxisX.MinorTickMark.Enabled = True
        ChartArea9.AxisX.TitleFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea9.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea9.AxisY.MajorGrid.Enabled = False
        ChartArea9.AxisY.TitleFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea9.AxisY2.MajorGrid.Enabled = False
        ChartArea9.CursorX.Interval = 0.1R
        ChartArea9.CursorX.IsUserEnabled = True
        ChartArea9.CursorX.IsUserSelectionEnabled = True
        ChartArea9.CursorY.AxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        ChartArea9.CursorY.IsUserEnabled = True
        ChartArea9.CursorY.IsUserSelectionEnabled = True
        ChartArea9.Name = "ChartArea1"
        Me.ChartTeplotavsSd.ChartAreas.Add(ChartArea9)
        Legend11.DockedToChartArea = "ChartArea1"
        Legend11.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Legend11.IsDockedInsideChartArea = False
        Legend11.IsTextAutoFit = False
        Legend11.Name = "Legend1"
        Me.ChartTeplotavsSd.Legends.Add(Legend11)
        resources.ApplyResources(Me.ChartTeplotavsSd, "ChartTeplotavsSd")
        Me.ChartTeplotavsSd.Name = "ChartTeplotavsSd"
        Title94.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title94.Name = "Title3"
        Title94.Text = "Průběh teploty a parciálního tlaku vodní páry ve zvolené ose"
        Title1.Alignment = System.Drawing.ContentAlignment.MiddleRight
        Title1.DockedToChartArea = "ChartArea1"
        Title1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Title1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title1.IsDockedInsideChartArea = False
        Title1.Name = "PopisOsyX"
        Title1.Text = "Sd (m)"
        Title2.Alignment = System.Drawing.ContentAlignment.MiddleRight
        Title2.DockedToChartArea = "ChartArea1"
        Title2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title2.IsDockedInsideChartArea = False
        Title2.Name = "PopisOsyY"
        Title2.Text = "θ (°C)"
        Title95.Alignment = System.Drawing.ContentAlignment.MiddleRight
        Title95.DockedToChartArea = "ChartArea1"
        Title95.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Right
        Title95.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title95.IsDockedInsideChartArea = False
        Title95.Name = "PopisOsyY2"
        Title95.Text = "p (Pa)"
        Title95.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated270
        Me.ChartTeplotavsSd.Titles.Add(Title94)
        Me.ChartTeplotavsSd.Titles.Add(Title1)
        Me.ChartTeplotavsSd.Titles.Add(Title2)
        Me.ChartTeplotavsSd.Titles.Add(Title95)
        Me.ToolTip1.SetToolTip(Me.ChartTeplotavsSd, resources.GetString("ChartTeplotavsSd.ToolTip"))
        '
        'ChartTeplotavsR
        '
        Me.ChartTeplotavsR.BorderSkin.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Me.ChartTeplotavsR.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.FrameTitle1
        ChartArea10.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea10.AxisX.LabelStyle.Format = "0.00"
        ChartArea10.AxisX.Minimum = 0.0R
        ChartArea10.AxisX.MinorTickMark.Enabled = True
        ChartArea10.AxisX.TitleFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea10.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea10.AxisY.MajorGrid.Enabled = False
        ChartArea10.AxisY.TitleFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea10.AxisY2.MajorGrid.Enabled = False
        ChartArea10.CursorX.Interval = 0.1R
        ChartArea10.CursorX.IsUserEnabled = True
        ChartArea10.CursorX.IsUserSelectionEnabled = True
        ChartArea10.CursorY.AxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        ChartArea10.CursorY.IsUserEnabled = True
        ChartArea10.CursorY.IsUserSelectionEnabled = True
        ChartArea10.Name = "ChartArea1"
        Me.ChartTeplotavsR.ChartAreas.Add(ChartArea10)
        Legend12.DockedToChartArea = "ChartArea1"
        Legend12.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Legend12.IsDockedInsideChartArea = False
        Legend12.IsTextAutoFit = False
        Legend12.Name = "Legend1"
        Me.ChartTeplotavsR.Legends.Add(Legend12)
        resources.ApplyResources(Me.ChartTeplotavsR, "ChartTeplotavsR")
        Me.ChartTeplotavsR.Name = "ChartTeplotavsR"
        Title96.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title96.Name = "Title2"
        Title96.Text = "Průběh teploty a parciálního tlaku vodní páry ve zvolené ose"
        Title4.Alignment = System.Drawing.ContentAlignment.MiddleRight
        Title4.DockedToChartArea = "ChartArea1"
        Title4.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Title4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title4.IsDockedInsideChartArea = False
        Title4.Name = "PopisOsyX"
        Title4.Text = "R (m2K/W)"
        Title5.Alignment = System.Drawing.ContentAlignment.MiddleRight
        Title5.DockedToChartArea = "ChartArea1"
        Title5.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title5.IsDockedInsideChartArea = False
        Title5.Name = "PopisOsyY"
        Title5.Text = "θ (°C)"
        Title6.Alignment = System.Drawing.ContentAlignment.MiddleRight
        Title6.DockedToChartArea = "ChartArea1"
        Title6.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Right
        Title6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title6.IsDockedInsideChartArea = False
        Title6.Name = "PopisOsyY2"
        Title6.Text = "p (Pa)"
        Title6.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated270
        Me.ChartTeplotavsR.Titles.Add(Title96)
        Me.ChartTeplotavsR.Titles.Add(Title4)
        Me.ChartTeplotavsR.Titles.Add(Title5)
        Me.ChartTeplotavsR.Titles.Add(Title6)
        Me.ToolTip1.SetToolTip(Me.ChartTeplotavsR, resources.GetString("ChartTeplotavsR.ToolTip"))
        '
        'pbAdd3DVrstvu
        '
        Me.pbAdd3DVrstvu.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.pbAdd3DVrstvu, "pbAdd3DVrstvu")
        Me.pbAdd3DVrstvu.Name = "pbAdd3DVrstvu"
        Me.pbAdd3DVrstvu.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbAdd3DVrstvu, resources.GetString("pbAdd3DVrstvu.ToolTip"))
        '
        'lblLate
        '
        Me.lblLate.AutoEllipsis = True
        resources.ApplyResources(Me.lblLate, "lblLate")
        Me.lblLate.Name = "lblLate"
        Me.ToolTip1.SetToolTip(Me.lblLate, resources.GetString("lblLate.ToolTip"))
        '
        'lbl3DVrstva
        '
        Me.lbl3DVrstva.AutoEllipsis = True
        resources.ApplyResources(Me.lbl3DVrstva, "lbl3DVrstva")
        Me.lbl3DVrstva.Name = "lbl3DVrstva"
        Me.ToolTip1.SetToolTip(Me.lbl3DVrstva, resources.GetString("lbl3DVrstva.ToolTip"))
        '
        'lblBodove
        '
        resources.ApplyResources(Me.lblBodove, "lblBodove")
        Me.lblBodove.Name = "lblBodove"
        Me.ToolTip1.SetToolTip(Me.lblBodove, resources.GetString("lblBodove.ToolTip"))
        '
        'pbProjektUlohaName
        '
        Me.pbProjektUlohaName.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(235, Byte), Integer))
        resources.ApplyResources(Me.pbProjektUlohaName, "pbProjektUlohaName")
        Me.pbProjektUlohaName.Name = "pbProjektUlohaName"
        Me.pbProjektUlohaName.TabStop = False
        '
        'lblProjektUlohaName
        '
        resources.ApplyResources(Me.lblProjektUlohaName, "lblProjektUlohaName")
        Me.lblProjektUlohaName.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.lblProjektUlohaName.Name = "lblProjektUlohaName"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(235, Byte), Integer))
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'pbIcon
        '
        Me.pbIcon.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.pbIcon, "pbIcon")
        Me.pbIcon.Name = "pbIcon"
        Me.pbIcon.TabStop = False
        '
        'tcKonstrukce
        '
        Me.tcKonstrukce.CausesValidation = False
        Me.tcKonstrukce.Controls.Add(Me.tpKonstrukce)
        Me.tcKonstrukce.Controls.Add(Me.tpKlima)
        Me.tcKonstrukce.Controls.Add(Me.tpVysledky)
        Me.tcKonstrukce.Controls.Add(Me.tpVypisPoli)
        resources.ApplyResources(Me.tcKonstrukce, "tcKonstrukce")
        Me.tcKonstrukce.Name = "tcKonstrukce"
        Me.tcKonstrukce.SelectedIndex = 0
        '
        'tpKonstrukce
        '
        Me.tpKonstrukce.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.tpKonstrukce.Controls.Add(Me.gbRozmery)
        Me.tpKonstrukce.Controls.Add(Me.lblUOdhad)
        Me.tpKonstrukce.Controls.Add(Me.btnKlimaDolni)
        Me.tpKonstrukce.Controls.Add(Me.btnKlimaHorni)
        Me.tpKonstrukce.Controls.Add(Me.Label37)
        Me.tpKonstrukce.Controls.Add(Me.btnZobrazitWPFWindow)
        Me.tpKonstrukce.Controls.Add(Me.txtPoznamka)
        Me.tpKonstrukce.Controls.Add(Me.dgwSkladbaKce)
        Me.tpKonstrukce.Controls.Add(Me.pbAddKlimaPlus)
        Me.tpKonstrukce.Controls.Add(Me.pbAddStandardKlima)
        Me.tpKonstrukce.Controls.Add(Me.pbPlusKlima)
        Me.tpKonstrukce.Controls.Add(Me.pbAdd3DVrstvu)
        Me.tpKonstrukce.Controls.Add(Me.pbAddBodove_mosty)
        Me.tpKonstrukce.Controls.Add(Me.pbAddHmozdinky)
        Me.tpKonstrukce.Controls.Add(Me.pbAddKrokve)
        Me.tpKonstrukce.Controls.Add(Me.pbAddHomogenni)
        Me.tpKonstrukce.Controls.Add(Me.PictureBox1)
        Me.tpKonstrukce.Controls.Add(Me.lbl3DVrstva)
        Me.tpKonstrukce.Controls.Add(Me.lblBodove)
        Me.tpKonstrukce.Controls.Add(Me.lblLate)
        Me.tpKonstrukce.Controls.Add(Me.lblKrokve)
        Me.tpKonstrukce.Controls.Add(Me.lblKlimaPlus)
        Me.tpKonstrukce.Controls.Add(Me.lblKlimaStandard)
        Me.tpKonstrukce.Controls.Add(Me.lblHomogenni)
        Me.tpKonstrukce.Controls.Add(Me.lblSkladbaKce)
        Me.tpKonstrukce.Controls.Add(Me.LblPridej)
        Me.tpKonstrukce.Controls.Add(Me.Label36)
        Me.tpKonstrukce.Controls.Add(Me.Label43)
        Me.tpKonstrukce.Controls.Add(Me.cbTypKonstrukce)
        resources.ApplyResources(Me.tpKonstrukce, "tpKonstrukce")
        Me.tpKonstrukce.Name = "tpKonstrukce"
        '
        'gbRozmery
        '
        Me.gbRozmery.Controls.Add(Me.txtRozmerZ)
        Me.gbRozmery.Controls.Add(Me.Label_Z)
        Me.gbRozmery.Controls.Add(Me.txtRozmerY)
        Me.gbRozmery.Controls.Add(Me.Label3)
        Me.gbRozmery.Controls.Add(Me.txtRozmerX)
        Me.gbRozmery.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.gbRozmery, "gbRozmery")
        Me.gbRozmery.Name = "gbRozmery"
        Me.gbRozmery.TabStop = False
        '
        'txtRozmerZ
        '
        Me.txtRozmerZ.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtRozmerZ, "txtRozmerZ")
        Me.txtRozmerZ.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtRozmerZ.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, konstrukce je v daném směru heterogenní!"
        Me.txtRozmerZ.Name = "txtRozmerZ"
        PrintInfo3.Jednotky = ""
        PrintInfo3.Text = ""
        Me.txtRozmerZ.Print = PrintInfo3
        WizardInfo3.Image = Nothing
        WizardInfo3.Text = ""
        WizardInfo3.Title = ""
        Me.txtRozmerZ.Wizard = WizardInfo3
        '
        'Label_Z
        '
        resources.ApplyResources(Me.Label_Z, "Label_Z")
        Me.Label_Z.Name = "Label_Z"
        '
        'txtRozmerY
        '
        Me.txtRozmerY.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtRozmerY, "txtRozmerY")
        Me.txtRozmerY.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtRozmerY.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, konstrukce je v daném směru heterogenní!"
        Me.txtRozmerY.Name = "txtRozmerY"
        PrintInfo4.Jednotky = ""
        PrintInfo4.Text = ""
        Me.txtRozmerY.Print = PrintInfo4
        WizardInfo4.Image = Nothing
        WizardInfo4.Text = ""
        WizardInfo4.Title = ""
        Me.txtRozmerY.Wizard = WizardInfo4
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtRozmerX
        '
        Me.txtRozmerX.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtRozmerX, "txtRozmerX")
        Me.txtRozmerX.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtRozmerX.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, konstrukce je v daném směru heterogenní!"
        Me.txtRozmerX.Name = "txtRozmerX"
        PrintInfo5.Jednotky = ""
        PrintInfo5.Text = ""
        Me.txtRozmerX.Print = PrintInfo5
        WizardInfo5.Image = Nothing
        WizardInfo5.Text = ""
        WizardInfo5.Title = ""
        Me.txtRozmerX.Wizard = WizardInfo5
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblUOdhad
        '
        resources.ApplyResources(Me.lblUOdhad, "lblUOdhad")
        Me.lblUOdhad.Name = "lblUOdhad"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'btnZobrazitWPFWindow
        '
        Me.btnZobrazitWPFWindow.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.btnZobrazitWPFWindow, "btnZobrazitWPFWindow")
        Me.btnZobrazitWPFWindow.Name = "btnZobrazitWPFWindow"
        Me.btnZobrazitWPFWindow.UseVisualStyleBackColor = True
        '
        'dgwSkladbaKce
        '
        Me.dgwSkladbaKce.AllowUserToAddRows = False
        Me.dgwSkladbaKce.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgwSkladbaKce.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgwSkladbaKce.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgwSkladbaKce.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgwcolNo, Me.dgwcolMaterial, Me.dgwcolVrstvaThickness, Me.dgwcolVrstvaLambda0, Me.dgwcolVrstvaRho, Me.dgwcolVrstvacp, Me.dgwcolVrstvaMju, Me.dgwcolVrstvaR, Me.dgwcolVrstvaSd, Me.dgwcolEdit, Me.dgwcolDown, Me.dgwcolUp, Me.dgwcolDelete, Me.dgwcolBlock3DGroupVrstva})
        resources.ApplyResources(Me.dgwSkladbaKce, "dgwSkladbaKce")
        Me.dgwSkladbaKce.Name = "dgwSkladbaKce"
        Me.dgwSkladbaKce.ReadOnly = True
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgwSkladbaKce.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgwSkladbaKce.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgwcolNo
        '
        Me.dgwcolNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        resources.ApplyResources(Me.dgwcolNo, "dgwcolNo")
        Me.dgwcolNo.Name = "dgwcolNo"
        Me.dgwcolNo.ReadOnly = True
        Me.dgwcolNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgwcolMaterial
        '
        Me.dgwcolMaterial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.dgwcolMaterial.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgwcolMaterial, "dgwcolMaterial")
        Me.dgwcolMaterial.Name = "dgwcolMaterial"
        Me.dgwcolMaterial.ReadOnly = True
        Me.dgwcolMaterial.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgwcolMaterial.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgwcolVrstvaThickness
        '
        Me.dgwcolVrstvaThickness.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle3.Format = "N1"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.dgwcolVrstvaThickness.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.dgwcolVrstvaThickness, "dgwcolVrstvaThickness")
        Me.dgwcolVrstvaThickness.Name = "dgwcolVrstvaThickness"
        Me.dgwcolVrstvaThickness.ReadOnly = True
        '
        'dgwcolVrstvaLambda0
        '
        Me.dgwcolVrstvaLambda0.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle4.Format = "N4"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.dgwcolVrstvaLambda0.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.dgwcolVrstvaLambda0, "dgwcolVrstvaLambda0")
        Me.dgwcolVrstvaLambda0.Name = "dgwcolVrstvaLambda0"
        Me.dgwcolVrstvaLambda0.ReadOnly = True
        '
        'dgwcolVrstvaRho
        '
        Me.dgwcolVrstvaRho.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        resources.ApplyResources(Me.dgwcolVrstvaRho, "dgwcolVrstvaRho")
        Me.dgwcolVrstvaRho.Name = "dgwcolVrstvaRho"
        Me.dgwcolVrstvaRho.ReadOnly = True
        '
        'dgwcolVrstvacp
        '
        Me.dgwcolVrstvacp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        resources.ApplyResources(Me.dgwcolVrstvacp, "dgwcolVrstvacp")
        Me.dgwcolVrstvacp.Name = "dgwcolVrstvacp"
        Me.dgwcolVrstvacp.ReadOnly = True
        '
        'dgwcolVrstvaMju
        '
        Me.dgwcolVrstvaMju.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle5.Format = "N1"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.dgwcolVrstvaMju.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.dgwcolVrstvaMju, "dgwcolVrstvaMju")
        Me.dgwcolVrstvaMju.Name = "dgwcolVrstvaMju"
        Me.dgwcolVrstvaMju.ReadOnly = True
        '
        'dgwcolVrstvaR
        '
        Me.dgwcolVrstvaR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.dgwcolVrstvaR.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.dgwcolVrstvaR, "dgwcolVrstvaR")
        Me.dgwcolVrstvaR.Name = "dgwcolVrstvaR"
        Me.dgwcolVrstvaR.ReadOnly = True
        '
        'dgwcolVrstvaSd
        '
        Me.dgwcolVrstvaSd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.dgwcolVrstvaSd.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.dgwcolVrstvaSd, "dgwcolVrstvaSd")
        Me.dgwcolVrstvaSd.Name = "dgwcolVrstvaSd"
        Me.dgwcolVrstvaSd.ReadOnly = True
        '
        'dgwcolEdit
        '
        resources.ApplyResources(Me.dgwcolEdit, "dgwcolEdit")
        Me.dgwcolEdit.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.dgwcolEdit.Name = "dgwcolEdit"
        Me.dgwcolEdit.ReadOnly = True
        '
        'dgwcolDown
        '
        resources.ApplyResources(Me.dgwcolDown, "dgwcolDown")
        Me.dgwcolDown.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.dgwcolDown.Name = "dgwcolDown"
        Me.dgwcolDown.ReadOnly = True
        Me.dgwcolDown.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgwcolUp
        '
        resources.ApplyResources(Me.dgwcolUp, "dgwcolUp")
        Me.dgwcolUp.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.dgwcolUp.Name = "dgwcolUp"
        Me.dgwcolUp.ReadOnly = True
        '
        'dgwcolDelete
        '
        resources.ApplyResources(Me.dgwcolDelete, "dgwcolDelete")
        Me.dgwcolDelete.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.dgwcolDelete.Name = "dgwcolDelete"
        Me.dgwcolDelete.ReadOnly = True
        '
        'dgwcolBlock3DGroupVrstva
        '
        resources.ApplyResources(Me.dgwcolBlock3DGroupVrstva, "dgwcolBlock3DGroupVrstva")
        Me.dgwcolBlock3DGroupVrstva.Name = "dgwcolBlock3DGroupVrstva"
        Me.dgwcolBlock3DGroupVrstva.ReadOnly = True
        '
        'pbAddKlimaPlus
        '
        Me.pbAddKlimaPlus.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.pbAddKlimaPlus, "pbAddKlimaPlus")
        Me.pbAddKlimaPlus.Name = "pbAddKlimaPlus"
        Me.pbAddKlimaPlus.TabStop = False
        '
        'pbPlusKlima
        '
        Me.pbPlusKlima.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        resources.ApplyResources(Me.pbPlusKlima, "pbPlusKlima")
        Me.pbPlusKlima.Name = "pbPlusKlima"
        Me.pbPlusKlima.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'lblKrokve
        '
        Me.lblKrokve.AutoEllipsis = True
        resources.ApplyResources(Me.lblKrokve, "lblKrokve")
        Me.lblKrokve.Name = "lblKrokve"
        '
        'lblKlimaPlus
        '
        resources.ApplyResources(Me.lblKlimaPlus, "lblKlimaPlus")
        Me.lblKlimaPlus.Name = "lblKlimaPlus"
        '
        'lblKlimaStandard
        '
        resources.ApplyResources(Me.lblKlimaStandard, "lblKlimaStandard")
        Me.lblKlimaStandard.Name = "lblKlimaStandard"
        '
        'lblHomogenni
        '
        Me.lblHomogenni.AutoEllipsis = True
        resources.ApplyResources(Me.lblHomogenni, "lblHomogenni")
        Me.lblHomogenni.Name = "lblHomogenni"
        '
        'lblSkladbaKce
        '
        resources.ApplyResources(Me.lblSkladbaKce, "lblSkladbaKce")
        Me.lblSkladbaKce.Name = "lblSkladbaKce"
        '
        'LblPridej
        '
        resources.ApplyResources(Me.LblPridej, "LblPridej")
        Me.LblPridej.Name = "LblPridej"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'tpKlima
        '
        Me.tpKlima.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.tpKlima.Controls.Add(Me.tcKlima)
        resources.ApplyResources(Me.tpKlima, "tpKlima")
        Me.tpKlima.Name = "tpKlima"
        '
        'tcKlima
        '
        Me.tcKlima.Controls.Add(Me.tpKlimaVnitrni)
        Me.tcKlima.Controls.Add(Me.tpKlimaVnejsi)
        Me.tcKlima.Controls.Add(Me.tpKlimaPlus)
        resources.ApplyResources(Me.tcKlima, "tcKlima")
        Me.tcKlima.Name = "tcKlima"
        Me.tcKlima.SelectedIndex = 0
        '
        'tpKlimaVnitrni
        '
        Me.tpKlimaVnitrni.Controls.Add(Me.Label65)
        Me.tpKlimaVnitrni.Controls.Add(Me.txtEko_Tem)
        Me.tpKlimaVnitrni.Controls.Add(Me.Label58)
        Me.tpKlimaVnitrni.Controls.Add(Me.Label57)
        Me.tpKlimaVnitrni.Controls.Add(Me.Label56)
        Me.tpKlimaVnitrni.Controls.Add(Me.Label55)
        Me.tpKlimaVnitrni.Controls.Add(Me.Label1)
        Me.tpKlimaVnitrni.Controls.Add(Me.Label54)
        Me.tpKlimaVnitrni.Controls.Add(Me.txtTi_n)
        Me.tpKlimaVnitrni.Controls.Add(Me.txtRhInt)
        Me.tpKlimaVnitrni.Controls.Add(Me.txtt_Int)
        Me.tpKlimaVnitrni.Controls.Add(Me.txtStavebniKonstrukce)
        Me.tpKlimaVnitrni.Controls.Add(Me.txtVytapeni)
        Me.tpKlimaVnitrni.Controls.Add(Me.txtRhTrida)
        Me.tpKlimaVnitrni.Controls.Add(Me.UcKlimaVnitrni)
        Me.tpKlimaVnitrni.Controls.Add(Me.btnKlimaPruvodce)
        resources.ApplyResources(Me.tpKlimaVnitrni, "tpKlimaVnitrni")
        Me.tpKlimaVnitrni.Name = "tpKlimaVnitrni"
        Me.tpKlimaVnitrni.UseVisualStyleBackColor = True
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'txtEko_Tem
        '
        Me.txtEko_Tem.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtEko_Tem, "txtEko_Tem")
        Me.txtEko_Tem.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtEko_Tem.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtEko_Tem.Name = "txtEko_Tem"
        PrintInfo6.Jednotky = ""
        PrintInfo6.Text = ""
        Me.txtEko_Tem.Print = PrintInfo6
        WizardInfo6.Image = Nothing
        WizardInfo6.Text = ""
        WizardInfo6.Title = ""
        Me.txtEko_Tem.Wizard = WizardInfo6
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.Name = "Label56"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'txtTi_n
        '
        Me.txtTi_n.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtTi_n, "txtTi_n")
        Me.txtTi_n.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtTi_n.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtTi_n.Name = "txtTi_n"
        PrintInfo7.Jednotky = ""
        PrintInfo7.Text = ""
        Me.txtTi_n.Print = PrintInfo7
        WizardInfo7.Image = Nothing
        WizardInfo7.Text = ""
        WizardInfo7.Title = ""
        Me.txtTi_n.Wizard = WizardInfo7
        '
        'txtRhInt
        '
        Me.txtRhInt.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtRhInt, "txtRhInt")
        Me.txtRhInt.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtRhInt.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtRhInt.Name = "txtRhInt"
        PrintInfo8.Jednotky = ""
        PrintInfo8.Text = ""
        Me.txtRhInt.Print = PrintInfo8
        WizardInfo8.Image = Nothing
        WizardInfo8.Text = ""
        WizardInfo8.Title = ""
        Me.txtRhInt.Wizard = WizardInfo8
        '
        'txtt_Int
        '
        Me.txtt_Int.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtt_Int, "txtt_Int")
        Me.txtt_Int.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtt_Int.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtt_Int.Name = "txtt_Int"
        PrintInfo9.Jednotky = ""
        PrintInfo9.Text = ""
        Me.txtt_Int.Print = PrintInfo9
        WizardInfo9.Image = Nothing
        WizardInfo9.Text = ""
        WizardInfo9.Title = ""
        Me.txtt_Int.Wizard = WizardInfo9
        '
        'txtStavebniKonstrukce
        '
        Me.txtStavebniKonstrukce.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtStavebniKonstrukce, "txtStavebniKonstrukce")
        Me.txtStavebniKonstrukce.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtStavebniKonstrukce.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtStavebniKonstrukce.Name = "txtStavebniKonstrukce"
        PrintInfo10.Jednotky = ""
        PrintInfo10.Text = ""
        Me.txtStavebniKonstrukce.Print = PrintInfo10
        WizardInfo10.Image = Nothing
        WizardInfo10.Text = ""
        WizardInfo10.Title = ""
        Me.txtStavebniKonstrukce.Wizard = WizardInfo10
        '
        'txtVytapeni
        '
        Me.txtVytapeni.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtVytapeni, "txtVytapeni")
        Me.txtVytapeni.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtVytapeni.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtVytapeni.Name = "txtVytapeni"
        PrintInfo11.Jednotky = ""
        PrintInfo11.Text = ""
        Me.txtVytapeni.Print = PrintInfo11
        WizardInfo11.Image = Nothing
        WizardInfo11.Text = ""
        WizardInfo11.Title = ""
        Me.txtVytapeni.Wizard = WizardInfo11
        '
        'txtRhTrida
        '
        Me.txtRhTrida.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtRhTrida, "txtRhTrida")
        Me.txtRhTrida.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtRhTrida.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtRhTrida.Name = "txtRhTrida"
        PrintInfo12.Jednotky = ""
        PrintInfo12.Text = ""
        Me.txtRhTrida.Print = PrintInfo12
        WizardInfo12.Image = Nothing
        WizardInfo12.Text = ""
        WizardInfo12.Title = ""
        Me.txtRhTrida.Wizard = WizardInfo12
        '
        'UcKlimaVnitrni
        '
        resources.ApplyResources(Me.UcKlimaVnitrni, "UcKlimaVnitrni")
        Me.UcKlimaVnitrni.BackColor = System.Drawing.SystemColors.Control
        Me.UcKlimaVnitrni.Name = "UcKlimaVnitrni"
        '
        'btnKlimaPruvodce
        '
        resources.ApplyResources(Me.btnKlimaPruvodce, "btnKlimaPruvodce")
        Me.btnKlimaPruvodce.Name = "btnKlimaPruvodce"
        Me.btnKlimaPruvodce.UseVisualStyleBackColor = True
        '
        'tpKlimaVnejsi
        '
        Me.tpKlimaVnejsi.Controls.Add(Me.Label11)
        Me.tpKlimaVnejsi.Controls.Add(Me.txtPerioda)
        Me.tpKlimaVnejsi.Controls.Add(Me.txtTe_n)
        Me.tpKlimaVnejsi.Controls.Add(Me.txtEko_T_Amp_Anual)
        Me.tpKlimaVnejsi.Controls.Add(Me.txtEko_T_Prum_Anual)
        Me.tpKlimaVnejsi.Controls.Add(Me.txtEkot_Ext)
        Me.tpKlimaVnejsi.Controls.Add(Me.txtEkot_DelkaOtop)
        Me.tpKlimaVnejsi.Controls.Add(Me.txtmnm)
        Me.tpKlimaVnejsi.Controls.Add(Me.txtOblast)
        Me.tpKlimaVnejsi.Controls.Add(Me.GroupBox4)
        Me.tpKlimaVnejsi.Controls.Add(Me.Label68)
        Me.tpKlimaVnejsi.Controls.Add(Me.Label67)
        Me.tpKlimaVnejsi.Controls.Add(Me.Label66)
        Me.tpKlimaVnejsi.Controls.Add(Me.Label53)
        Me.tpKlimaVnejsi.Controls.Add(Me.Label52)
        Me.tpKlimaVnejsi.Controls.Add(Me.Label49)
        Me.tpKlimaVnejsi.Controls.Add(Me.txtExterier)
        Me.tpKlimaVnejsi.Controls.Add(Me.Label5)
        Me.tpKlimaVnejsi.Controls.Add(Me.txtStat)
        Me.tpKlimaVnejsi.Controls.Add(Me.Label44)
        Me.tpKlimaVnejsi.Controls.Add(Me.txtLokalita)
        Me.tpKlimaVnejsi.Controls.Add(Me.GroupBox3)
        Me.tpKlimaVnejsi.Controls.Add(Me.btnklimaPruvodce2)
        Me.tpKlimaVnejsi.Controls.Add(Me.UcKlimaVnejsi)
        resources.ApplyResources(Me.tpKlimaVnejsi, "tpKlimaVnejsi")
        Me.tpKlimaVnejsi.Name = "tpKlimaVnejsi"
        Me.tpKlimaVnejsi.UseVisualStyleBackColor = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Name = "Label11"
        '
        'txtPerioda
        '
        Me.txtPerioda.ConvertNaNToZero = True
        Me.txtPerioda.EntryType = Bratemex.MyControls.TextBox.enEntryType.[String]
        Me.txtPerioda.KeyPressMessageIfNotEnabled = ""
        resources.ApplyResources(Me.txtPerioda, "txtPerioda")
        Me.txtPerioda.Name = "txtPerioda"
        PrintInfo13.Jednotky = ""
        PrintInfo13.Text = ""
        Me.txtPerioda.Print = PrintInfo13
        WizardInfo13.Image = Nothing
        WizardInfo13.Text = ""
        WizardInfo13.Title = ""
        Me.txtPerioda.Wizard = WizardInfo13
        '
        'txtTe_n
        '
        Me.txtTe_n.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtTe_n, "txtTe_n")
        Me.txtTe_n.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtTe_n.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtTe_n.Name = "txtTe_n"
        PrintInfo14.Jednotky = ""
        PrintInfo14.Text = ""
        Me.txtTe_n.Print = PrintInfo14
        WizardInfo14.Image = Nothing
        WizardInfo14.Text = ""
        WizardInfo14.Title = ""
        Me.txtTe_n.Wizard = WizardInfo14
        '
        'txtEko_T_Amp_Anual
        '
        Me.txtEko_T_Amp_Anual.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtEko_T_Amp_Anual, "txtEko_T_Amp_Anual")
        Me.txtEko_T_Amp_Anual.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtEko_T_Amp_Anual.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtEko_T_Amp_Anual.Name = "txtEko_T_Amp_Anual"
        PrintInfo15.Jednotky = ""
        PrintInfo15.Text = ""
        Me.txtEko_T_Amp_Anual.Print = PrintInfo15
        WizardInfo15.Image = Nothing
        WizardInfo15.Text = ""
        WizardInfo15.Title = ""
        Me.txtEko_T_Amp_Anual.Wizard = WizardInfo15
        '
        'txtEko_T_Prum_Anual
        '
        Me.txtEko_T_Prum_Anual.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtEko_T_Prum_Anual, "txtEko_T_Prum_Anual")
        Me.txtEko_T_Prum_Anual.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtEko_T_Prum_Anual.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtEko_T_Prum_Anual.Name = "txtEko_T_Prum_Anual"
        PrintInfo16.Jednotky = ""
        PrintInfo16.Text = ""
        Me.txtEko_T_Prum_Anual.Print = PrintInfo16
        WizardInfo16.Image = Nothing
        WizardInfo16.Text = ""
        WizardInfo16.Title = ""
        Me.txtEko_T_Prum_Anual.Wizard = WizardInfo16
        '
        'txtEkot_Ext
        '
        Me.txtEkot_Ext.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtEkot_Ext, "txtEkot_Ext")
        Me.txtEkot_Ext.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtEkot_Ext.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtEkot_Ext.Name = "txtEkot_Ext"
        PrintInfo17.Jednotky = ""
        PrintInfo17.Text = ""
        Me.txtEkot_Ext.Print = PrintInfo17
        WizardInfo17.Image = Nothing
        WizardInfo17.Text = ""
        WizardInfo17.Title = ""
        Me.txtEkot_Ext.Wizard = WizardInfo17
        '
        'txtEkot_DelkaOtop
        '
        Me.txtEkot_DelkaOtop.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtEkot_DelkaOtop, "txtEkot_DelkaOtop")
        Me.txtEkot_DelkaOtop.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtEkot_DelkaOtop.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtEkot_DelkaOtop.Name = "txtEkot_DelkaOtop"
        PrintInfo18.Jednotky = ""
        PrintInfo18.Text = ""
        Me.txtEkot_DelkaOtop.Print = PrintInfo18
        WizardInfo18.Image = Nothing
        WizardInfo18.Text = ""
        WizardInfo18.Title = ""
        Me.txtEkot_DelkaOtop.Wizard = WizardInfo18
        '
        'txtmnm
        '
        Me.txtmnm.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtmnm, "txtmnm")
        Me.txtmnm.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtmnm.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtmnm.Name = "txtmnm"
        PrintInfo19.Jednotky = ""
        PrintInfo19.Text = ""
        Me.txtmnm.Print = PrintInfo19
        WizardInfo19.Image = Nothing
        WizardInfo19.Text = ""
        WizardInfo19.Title = ""
        Me.txtmnm.Wizard = WizardInfo19
        '
        'txtOblast
        '
        Me.txtOblast.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtOblast, "txtOblast")
        Me.txtOblast.EntryType = Bratemex.MyControls.TextBox.enEntryType.[String]
        Me.txtOblast.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtOblast.Name = "txtOblast"
        PrintInfo20.Jednotky = ""
        PrintInfo20.Text = ""
        Me.txtOblast.Print = PrintInfo20
        WizardInfo20.Image = Nothing
        WizardInfo20.Text = ""
        WizardInfo20.Title = ""
        Me.txtOblast.Wizard = WizardInfo20
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label50)
        Me.GroupBox4.Controls.Add(Me.txtEko_CelkW)
        Me.GroupBox4.Controls.Add(Me.txtPlocha_Strechy)
        Me.GroupBox4.Controls.Add(Me.txtObvodKce)
        Me.GroupBox4.Controls.Add(Me.Label48)
        Me.GroupBox4.Controls.Add(Me.Label51)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'txtEko_CelkW
        '
        Me.txtEko_CelkW.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtEko_CelkW, "txtEko_CelkW")
        Me.txtEko_CelkW.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtEko_CelkW.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtEko_CelkW.Name = "txtEko_CelkW"
        PrintInfo21.Jednotky = ""
        PrintInfo21.Text = ""
        Me.txtEko_CelkW.Print = PrintInfo21
        WizardInfo21.Image = Nothing
        WizardInfo21.Text = ""
        WizardInfo21.Title = ""
        Me.txtEko_CelkW.Wizard = WizardInfo21
        '
        'txtPlocha_Strechy
        '
        Me.txtPlocha_Strechy.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtPlocha_Strechy, "txtPlocha_Strechy")
        Me.txtPlocha_Strechy.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtPlocha_Strechy.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtPlocha_Strechy.Name = "txtPlocha_Strechy"
        PrintInfo22.Jednotky = ""
        PrintInfo22.Text = ""
        Me.txtPlocha_Strechy.Print = PrintInfo22
        WizardInfo22.Image = Nothing
        WizardInfo22.Text = ""
        WizardInfo22.Title = ""
        Me.txtPlocha_Strechy.Wizard = WizardInfo22
        '
        'txtObvodKce
        '
        Me.txtObvodKce.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtObvodKce, "txtObvodKce")
        Me.txtObvodKce.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtObvodKce.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtObvodKce.Name = "txtObvodKce"
        PrintInfo23.Jednotky = ""
        PrintInfo23.Text = ""
        Me.txtObvodKce.Print = PrintInfo23
        WizardInfo23.Image = Nothing
        WizardInfo23.Text = ""
        WizardInfo23.Title = ""
        Me.txtObvodKce.Wizard = WizardInfo23
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'Label68
        '
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'txtExterier
        '
        Me.txtExterier.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtExterier, "txtExterier")
        Me.txtExterier.EntryType = Bratemex.MyControls.TextBox.enEntryType.[String]
        Me.txtExterier.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtExterier.Name = "txtExterier"
        PrintInfo24.Jednotky = ""
        PrintInfo24.Text = ""
        Me.txtExterier.Print = PrintInfo24
        WizardInfo24.Image = Nothing
        WizardInfo24.Text = ""
        WizardInfo24.Title = ""
        Me.txtExterier.Wizard = WizardInfo24
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtStat
        '
        Me.txtStat.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtStat, "txtStat")
        Me.txtStat.EntryType = Bratemex.MyControls.TextBox.enEntryType.[String]
        Me.txtStat.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtStat.Name = "txtStat"
        PrintInfo25.Jednotky = ""
        PrintInfo25.Text = ""
        Me.txtStat.Print = PrintInfo25
        WizardInfo25.Image = Nothing
        WizardInfo25.Text = ""
        WizardInfo25.Title = ""
        Me.txtStat.Wizard = WizardInfo25
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'txtLokalita
        '
        Me.txtLokalita.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtLokalita, "txtLokalita")
        Me.txtLokalita.EntryType = Bratemex.MyControls.TextBox.enEntryType.[String]
        Me.txtLokalita.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtLokalita.Name = "txtLokalita"
        PrintInfo26.Jednotky = ""
        PrintInfo26.Text = ""
        Me.txtLokalita.Print = PrintInfo26
        WizardInfo26.Image = Nothing
        WizardInfo26.Text = ""
        WizardInfo26.Title = ""
        Me.txtLokalita.Wizard = WizardInfo26
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtLambdaZemina)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.txtcRoZemina)
        Me.GroupBox3.Controls.Add(Me.txtTypZemina)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txtLambdaZemina
        '
        Me.txtLambdaZemina.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtLambdaZemina, "txtLambdaZemina")
        Me.txtLambdaZemina.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtLambdaZemina.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtLambdaZemina.Name = "txtLambdaZemina"
        PrintInfo27.Jednotky = ""
        PrintInfo27.Text = ""
        Me.txtLambdaZemina.Print = PrintInfo27
        WizardInfo27.Image = Nothing
        WizardInfo27.Text = ""
        WizardInfo27.Title = ""
        Me.txtLambdaZemina.Wizard = WizardInfo27
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'txtcRoZemina
        '
        Me.txtcRoZemina.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtcRoZemina, "txtcRoZemina")
        Me.txtcRoZemina.EntryType = Bratemex.MyControls.TextBox.enEntryType.RealNumber
        Me.txtcRoZemina.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtcRoZemina.Name = "txtcRoZemina"
        PrintInfo28.Jednotky = ""
        PrintInfo28.Text = ""
        Me.txtcRoZemina.Print = PrintInfo28
        WizardInfo28.Image = Nothing
        WizardInfo28.Text = ""
        WizardInfo28.Title = ""
        Me.txtcRoZemina.Wizard = WizardInfo28
        '
        'txtTypZemina
        '
        Me.txtTypZemina.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtTypZemina, "txtTypZemina")
        Me.txtTypZemina.EntryType = Bratemex.MyControls.TextBox.enEntryType.IntegerNumber
        Me.txtTypZemina.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        Me.txtTypZemina.Name = "txtTypZemina"
        PrintInfo29.Jednotky = ""
        PrintInfo29.Text = ""
        Me.txtTypZemina.Print = PrintInfo29
        WizardInfo29.Image = Nothing
        WizardInfo29.Text = ""
        WizardInfo29.Title = ""
        Me.txtTypZemina.Wizard = WizardInfo29
        '
        'btnklimaPruvodce2
        '
        resources.ApplyResources(Me.btnklimaPruvodce2, "btnklimaPruvodce2")
        Me.btnklimaPruvodce2.Name = "btnklimaPruvodce2"
        Me.btnklimaPruvodce2.UseVisualStyleBackColor = True
        '
        'UcKlimaVnejsi
        '
        resources.ApplyResources(Me.UcKlimaVnejsi, "UcKlimaVnejsi")
        Me.UcKlimaVnejsi.BackColor = System.Drawing.SystemColors.Control
        Me.UcKlimaVnejsi.Name = "UcKlimaVnejsi"
        '
        'tpKlimaPlus
        '
        resources.ApplyResources(Me.tpKlimaPlus, "tpKlimaPlus")
        Me.tpKlimaPlus.Name = "tpKlimaPlus"
        Me.tpKlimaPlus.UseVisualStyleBackColor = True
        '
        'tpVysledky
        '
        Me.tpVysledky.Controls.Add(Me.ChartVlhkost730540)
        Me.tpVysledky.Controls.Add(Me.ChartISO13788)
        Me.tpVysledky.Controls.Add(Me.txtVysledkyConsole)
        resources.ApplyResources(Me.tpVysledky, "tpVysledky")
        Me.tpVysledky.Name = "tpVysledky"
        Me.tpVysledky.UseVisualStyleBackColor = True
        '
        'ChartVlhkost730540
        '
        Me.ChartVlhkost730540.BorderSkin.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Me.ChartVlhkost730540.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Emboss
        ChartArea11.AxisX.Interval = 1.0R
        ChartArea11.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea11.AxisX.Maximum = 11.0R
        ChartArea11.AxisX.Minimum = 0.0R
        ChartArea11.AxisX.TitleFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea11.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea11.AxisY.TitleFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea11.Name = "ChartArea1"
        Me.ChartVlhkost730540.ChartAreas.Add(ChartArea11)
        Legend13.DockedToChartArea = "ChartArea1"
        Legend13.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend13.Font = New System.Drawing.Font("Arial", 8.0!)
        Legend13.IsDockedInsideChartArea = False
        Legend13.IsTextAutoFit = False
        Legend13.MaximumAutoSize = 100.0!
        Legend13.Name = "Legend1"
        Me.ChartVlhkost730540.Legends.Add(Legend13)
        resources.ApplyResources(Me.ChartVlhkost730540, "ChartVlhkost730540")
        Me.ChartVlhkost730540.Name = "ChartVlhkost730540"
        Title97.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title97.Name = "Title1"
        Title97.Text = "Dílčí množství zkondenzované a vypařitelné vodní páry dle ČSN 730540-4"
        Title3.Alignment = System.Drawing.ContentAlignment.MiddleRight
        Title3.DockedToChartArea = "ChartArea1"
        Title3.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title3.IsDockedInsideChartArea = False
        Title3.Name = "PopisOsyY"
        Title3.Text = "kg/m2"
        Me.ChartVlhkost730540.Titles.Add(Title97)
        Me.ChartVlhkost730540.Titles.Add(Title3)
        '
        'ChartISO13788
        '
        Me.ChartISO13788.BorderSkin.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Me.ChartISO13788.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Emboss
        ChartArea12.AxisX.Interval = 1.0R
        ChartArea12.AxisX.IsLabelAutoFit = False
        ChartArea12.AxisX.LabelAutoFitStyle = CType(((((((System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.StaggeredLabels) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep90) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap), System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles)
        ChartArea12.AxisX.LabelStyle.Angle = -45
        ChartArea12.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea12.AxisX.LabelStyle.Interval = 1.0R
        ChartArea12.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea12.AxisX.MajorGrid.Interval = 1.0R
        ChartArea12.AxisX.Maximum = 13.0R
        ChartArea12.AxisX.Minimum = 0.0R
        ChartArea12.AxisY.IsLabelAutoFit = False
        ChartArea12.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea12.Name = "ChartArea1"
        Me.ChartISO13788.ChartAreas.Add(ChartArea12)
        Legend14.DockedToChartArea = "ChartArea1"
        Legend14.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend14.Font = New System.Drawing.Font("Arial", 8.0!)
        Legend14.IsDockedInsideChartArea = False
        Legend14.IsTextAutoFit = False
        Legend14.MaximumAutoSize = 100.0!
        Legend14.Name = "Legend1"
        Me.ChartISO13788.Legends.Add(Legend14)
        resources.ApplyResources(Me.ChartISO13788, "ChartISO13788")
        Me.ChartISO13788.Name = "ChartISO13788"
        Title7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title7.Name = "Title1"
        Title7.Text = "Bilance zkondenzované vodní páry v průběhu roku dle ČSN EN ISO 13788"
        Title98.Alignment = System.Drawing.ContentAlignment.MiddleRight
        Title98.DockedToChartArea = "ChartArea1"
        Title98.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title98.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title98.IsDockedInsideChartArea = False
        Title98.Name = "PopisOsyY"
        Title98.Text = "kg/m2"
        Me.ChartISO13788.Titles.Add(Title7)
        Me.ChartISO13788.Titles.Add(Title98)
        '
        'txtVysledkyConsole
        '
        Me.txtVysledkyConsole.ConvertNaNToZero = True
        Me.txtVysledkyConsole.EntryType = Bratemex.MyControls.TextBox.enEntryType.[String]
        Me.txtVysledkyConsole.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.txtVysledkyConsole, "txtVysledkyConsole")
        Me.txtVysledkyConsole.Name = "txtVysledkyConsole"
        PrintInfo30.Jednotky = ""
        PrintInfo30.Text = ""
        Me.txtVysledkyConsole.Print = PrintInfo30
        WizardInfo30.Image = Nothing
        WizardInfo30.Text = ""
        WizardInfo30.Title = ""
        Me.txtVysledkyConsole.Wizard = WizardInfo30
        '
        'tpVypisPoli
        '
        Me.tpVypisPoli.Controls.Add(Me.btnZoomResetX)
        Me.tpVypisPoli.Controls.Add(Me.btnZoomResetSd)
        Me.tpVypisPoli.Controls.Add(Me.ChartRhvsX)
        Me.tpVypisPoli.Controls.Add(Me.ChartTeplotavsSd)
        Me.tpVypisPoli.Controls.Add(Me.btnZoomResetR)
        Me.tpVypisPoli.Controls.Add(Me.btnVypisSaveCSV)
        Me.tpVypisPoli.Controls.Add(Me.btnVypisPoli)
        Me.tpVypisPoli.Controls.Add(Me.txtVypisPoli)
        Me.tpVypisPoli.Controls.Add(Me.Label62)
        Me.tpVypisPoli.Controls.Add(Me.Label61)
        Me.tpVypisPoli.Controls.Add(Me.Label60)
        Me.tpVypisPoli.Controls.Add(Me.cbVypisZValue)
        Me.tpVypisPoli.Controls.Add(Me.cbVypisYValue)
        Me.tpVypisPoli.Controls.Add(Me.cbVypisXValue)
        Me.tpVypisPoli.Controls.Add(Me.cbVypisObdobi)
        Me.tpVypisPoli.Controls.Add(Me.cbVypisVeSmeru)
        Me.tpVypisPoli.Controls.Add(Me.Label63)
        Me.tpVypisPoli.Controls.Add(Me.Label64)
        Me.tpVypisPoli.Controls.Add(Me.Label59)
        Me.tpVypisPoli.Controls.Add(Me.ChartTeplotavsR)
        resources.ApplyResources(Me.tpVypisPoli, "tpVypisPoli")
        Me.tpVypisPoli.Name = "tpVypisPoli"
        Me.tpVypisPoli.UseVisualStyleBackColor = True
        '
        'btnZoomResetX
        '
        resources.ApplyResources(Me.btnZoomResetX, "btnZoomResetX")
        Me.btnZoomResetX.Name = "btnZoomResetX"
        Me.btnZoomResetX.UseVisualStyleBackColor = True
        '
        'btnZoomResetSd
        '
        resources.ApplyResources(Me.btnZoomResetSd, "btnZoomResetSd")
        Me.btnZoomResetSd.Name = "btnZoomResetSd"
        Me.btnZoomResetSd.UseVisualStyleBackColor = True
        '
        'ChartRhvsX
        '
        Me.ChartRhvsX.BorderSkin.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Me.ChartRhvsX.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.FrameTitle1
        ChartArea13.AxisX.Crossing = 0.0R
        ChartArea13.AxisX.IntervalOffset = 10.0R
        ChartArea13.AxisX.IsStartedFromZero = False
        ChartArea13.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea13.AxisX.LabelStyle.Format = "0.00"
        ChartArea13.AxisX.Minimum = -10.0R
        ChartArea13.AxisX.MinorTickMark.Enabled = True
        ChartArea13.AxisX.TitleFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea13.AxisY.Crossing = 0.0R
        ChartArea13.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea13.AxisY.MajorGrid.Interval = 20.0R
        ChartArea13.AxisY.Maximum = 110.0R
        ChartArea13.AxisY.TitleFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        ChartArea13.AxisY2.MajorGrid.Enabled = False
        ChartArea13.CursorX.Interval = 0.1R
        ChartArea13.CursorX.IsUserEnabled = True
        ChartArea13.CursorX.IsUserSelectionEnabled = True
        ChartArea13.CursorY.AxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        ChartArea13.CursorY.IsUserEnabled = True
        ChartArea13.CursorY.IsUserSelectionEnabled = True
        ChartArea13.Name = "ChartArea1"
        Me.ChartRhvsX.ChartAreas.Add(ChartArea13)
        Legend15.DockedToChartArea = "ChartArea1"
        Legend15.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Legend15.IsDockedInsideChartArea = False
        Legend15.IsTextAutoFit = False
        Legend15.Name = "Legend1"
        Me.ChartRhvsX.Legends.Add(Legend15)
        resources.ApplyResources(Me.ChartRhvsX, "ChartRhvsX")
        Me.ChartRhvsX.Name = "ChartRhvsX"
        Title99.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title99.Name = "TitleRh"
        Title99.Text = "Průběh Rh ve zvolené ose"
        Title100.Alignment = System.Drawing.ContentAlignment.MiddleRight
        Title100.DockedToChartArea = "ChartArea1"
        Title100.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Title100.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title100.IsDockedInsideChartArea = False
        Title100.Name = "PopisOsyX"
        Title100.Text = "d (mm)"
        Title101.Alignment = System.Drawing.ContentAlignment.MiddleRight
        Title101.DockedToChartArea = "ChartArea1"
        Title101.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Title101.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Title101.IsDockedInsideChartArea = False
        Title101.Name = "PopisOsyY"
        Title101.Text = "φ (%)"
        Me.ChartRhvsX.Titles.Add(Title99)
        Me.ChartRhvsX.Titles.Add(Title100)
        Me.ChartRhvsX.Titles.Add(Title101)
        '
        'btnZoomResetR
        '
        resources.ApplyResources(Me.btnZoomResetR, "btnZoomResetR")
        Me.btnZoomResetR.Name = "btnZoomResetR"
        Me.btnZoomResetR.UseVisualStyleBackColor = True
        '
        'btnVypisSaveCSV
        '
        resources.ApplyResources(Me.btnVypisSaveCSV, "btnVypisSaveCSV")
        Me.btnVypisSaveCSV.Name = "btnVypisSaveCSV"
        Me.btnVypisSaveCSV.UseVisualStyleBackColor = True
        '
        'btnVypisPoli
        '
        Me.btnVypisPoli.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        resources.ApplyResources(Me.btnVypisPoli, "btnVypisPoli")
        Me.btnVypisPoli.Name = "btnVypisPoli"
        Me.btnVypisPoli.UseVisualStyleBackColor = False
        '
        'txtVypisPoli
        '
        resources.ApplyResources(Me.txtVypisPoli, "txtVypisPoli")
        Me.txtVypisPoli.Name = "txtVypisPoli"
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        '
        'cbVypisZValue
        '
        Me.cbVypisZValue.FormattingEnabled = True
        resources.ApplyResources(Me.cbVypisZValue, "cbVypisZValue")
        Me.cbVypisZValue.Name = "cbVypisZValue"
        '
        'cbVypisYValue
        '
        Me.cbVypisYValue.FormattingEnabled = True
        resources.ApplyResources(Me.cbVypisYValue, "cbVypisYValue")
        Me.cbVypisYValue.Name = "cbVypisYValue"
        '
        'cbVypisXValue
        '
        Me.cbVypisXValue.FormattingEnabled = True
        resources.ApplyResources(Me.cbVypisXValue, "cbVypisXValue")
        Me.cbVypisXValue.Name = "cbVypisXValue"
        '
        'cbVypisObdobi
        '
        resources.ApplyResources(Me.cbVypisObdobi, "cbVypisObdobi")
        Me.cbVypisObdobi.FormattingEnabled = True
        Me.cbVypisObdobi.Name = "cbVypisObdobi"
        '
        'cbVypisVeSmeru
        '
        resources.ApplyResources(Me.cbVypisVeSmeru, "cbVypisVeSmeru")
        Me.cbVypisVeSmeru.FormattingEnabled = True
        Me.cbVypisVeSmeru.Name = "cbVypisVeSmeru"
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.Name = "Label63"
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'btnStop
        '
        resources.ApplyResources(Me.btnStop, "btnStop")
        Me.btnStop.ForeColor = System.Drawing.Color.Red
        Me.btnStop.Name = "btnStop"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnPrintProtokolKomentar
        '
        Me.btnPrintProtokolKomentar.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(235, Byte), Integer))
        resources.ApplyResources(Me.btnPrintProtokolKomentar, "btnPrintProtokolKomentar")
        Me.btnPrintProtokolKomentar.Name = "btnPrintProtokolKomentar"
        Me.btnPrintProtokolKomentar.UseVisualStyleBackColor = False
        '
        'bgwCreateHeatMesh
        '
        Me.bgwCreateHeatMesh.WorkerReportsProgress = True
        Me.bgwCreateHeatMesh.WorkerSupportsCancellation = True
        '
        'bgwVypocet
        '
        Me.bgwVypocet.WorkerReportsProgress = True
        Me.bgwVypocet.WorkerSupportsCancellation = True
        '
        'IzolaceBindingSource
        '
        Me.IzolaceBindingSource.DataMember = "Izolace"
        Me.IzolaceBindingSource.DataSource = Me.ObvivelInsulationDataSet
        '
        'ObvivelInsulationDataSet
        '
        Me.ObvivelInsulationDataSet.DataSetName = "ObvivelInsulationDataSet"
        Me.ObvivelInsulationDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'IzolaceTableAdapter
        '
        Me.IzolaceTableAdapter.ClearBeforeFill = True
        '
        'ObvivelInsulationTableAdapterManager
        '
        Me.ObvivelInsulationTableAdapterManager.BackupDataSetBeforeUpdate = False
        Me.ObvivelInsulationTableAdapterManager.FólieLDSTableAdapter = Nothing
        Me.ObvivelInsulationTableAdapterManager.IzolaceTableAdapter = Me.IzolaceTableAdapter
        Me.ObvivelInsulationTableAdapterManager.UpdateOrder = Bratemex.ObvivelInsulationDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete
        '
        'frmInput
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.Controls.Add(Me.btnPrintProtokolKomentar)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.tcKonstrukce)
        Me.Controls.Add(Me.pbIcon)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnVypocti)
        Me.Controls.Add(Me.btnUloz)
        Me.Controls.Add(Me.lblProjektUlohaName)
        Me.Controls.Add(Me.pbProjektUlohaName)
        Me.Controls.Add(Me.picBox3)
        Me.Controls.Add(Me.picBox4)
        Me.Controls.Add(Me.picBox5)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.picBox1)
        Me.Controls.Add(Me.picBox2)
        Me.Name = "frmInput"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.picBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAddStandardKlima, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAddHmozdinky, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAddKrokve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAddHomogenni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAddBodove_mosty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartTeplotavsSd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartTeplotavsR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAdd3DVrstvu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbProjektUlohaName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcKonstrukce.ResumeLayout(False)
        Me.tpKonstrukce.ResumeLayout(False)
        Me.tpKonstrukce.PerformLayout()
        Me.gbRozmery.ResumeLayout(False)
        Me.gbRozmery.PerformLayout()
        CType(Me.dgwSkladbaKce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAddKlimaPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPlusKlima, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpKlima.ResumeLayout(False)
        Me.tcKlima.ResumeLayout(False)
        Me.tpKlimaVnitrni.ResumeLayout(False)
        Me.tpKlimaVnitrni.PerformLayout()
        Me.tpKlimaVnejsi.ResumeLayout(False)
        Me.tpKlimaVnejsi.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tpVysledky.ResumeLayout(False)
        Me.tpVysledky.PerformLayout()
        CType(Me.ChartVlhkost730540, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartISO13788, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpVypisPoli.ResumeLayout(False)
        Me.tpVypisPoli.PerformLayout()
        CType(Me.ChartRhvsX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IzolaceBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObvivelInsulationDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
