<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKlimaVenkovni
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblcRoZemina As System.Windows.Forms.Label
    Friend WithEvents txtPlochaKce As Bratemex.MyControls.TextBox
    Friend WithEvents lblPlochaKce As System.Windows.Forms.Label
    Friend WithEvents txtObvodKce As Bratemex.MyControls.TextBox
    Friend WithEvents lblObvodKce As System.Windows.Forms.Label
    Friend WithEvents txtCelkW As Bratemex.MyControls.TextBox
    Friend WithEvents lblCelkW As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbTem As Bratemex.MyControls.ComboBox
    Public WithEvents cbLokalita As Bratemex.MyControls.ComboBox
    Friend WithEvents lblTypKce As System.Windows.Forms.Label
    Friend WithEvents cbtypKce As Bratemex.MyControls.ComboBox
    Public WithEvents cbStat As Bratemex.MyControls.ComboBox
    Friend WithEvents txtPerioda As Bratemex.MyControls.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblTypZemina As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKlimaVenkovni))
        Dim PrintInfo1 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo1 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo2 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo2 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo14 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo14 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo16 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo15 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo17 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo16 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo18 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo17 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo19 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo18 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo20 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo19 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo21 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo20 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo15 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo21 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo6 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo6 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo7 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo22 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo8 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo7 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo9 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo8 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo10 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo9 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo11 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo10 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Dim PrintInfo13 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo
        Dim WizardInfo13 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo
        Me.cbOblast = New Bratemex.MyControls.ComboBox
        Me.txtm_n_m = New Bratemex.MyControls.TextBox
        Me.gbProstrediNaVenkovniStrane = New System.Windows.Forms.GroupBox
        Me.lblTypKce = New System.Windows.Forms.Label
        Me.cbtypKce = New Bratemex.MyControls.ComboBox
        Me.txtLambdaZemina = New Bratemex.MyControls.TextBox
        Me.txtPerioda = New Bratemex.MyControls.TextBox
        Me.txtCelkW = New Bratemex.MyControls.TextBox
        Me.txtObvodKce = New Bratemex.MyControls.TextBox
        Me.txtPlochaKce = New Bratemex.MyControls.TextBox
        Me.txtcRoZemina = New Bratemex.MyControls.TextBox
        Me.cbTypZemina = New Bratemex.MyControls.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblCelkW = New System.Windows.Forms.Label
        Me.lblObvodKce = New System.Windows.Forms.Label
        Me.lblPlochaKce = New System.Windows.Forms.Label
        Me.lblcRoZemina = New System.Windows.Forms.Label
        Me.lblTypZemina = New System.Windows.Forms.Label
        Me.lblSoucTepVod = New System.Windows.Forms.Label
        Me.cbExterier = New Bratemex.MyControls.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.grbLokalita = New System.Windows.Forms.GroupBox
        Me.cbStat = New Bratemex.MyControls.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbTem = New Bratemex.MyControls.ComboBox
        Me.cbLokalita = New Bratemex.MyControls.ComboBox
        Me.btnMapa = New System.Windows.Forms.Button
        Me.txtTeplotaVenkovni = New Bratemex.MyControls.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtTextPrum = New Bratemex.MyControls.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.gboxOtopObd = New System.Windows.Forms.GroupBox
        Me.txtDelkaOtopObd = New Bratemex.MyControls.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.gbProstrediNaVenkovniStrane.SuspendLayout()
        Me.grbLokalita.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxOtopObd.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbOblast
        '
        Me.cbOblast.ConvertEmptyValue = True
        Me.cbOblast.ConvertNaNToZero = True
        Me.cbOblast.EntryType = Bratemex.MyControls.ComboBox.enEntryType.text
        Me.cbOblast.Key = CType(resources.GetObject("cbOblast.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbOblast.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.cbOblast, "cbOblast")
        Me.cbOblast.Name = "cbOblast"
        PrintInfo1.Jednotky = ""
        PrintInfo1.Text = ""
        Me.cbOblast.Print = PrintInfo1
        Me.ToolTip1.SetToolTip(Me.cbOblast, resources.GetString("cbOblast.ToolTip"))
        Me.cbOblast.Values = CType(resources.GetObject("cbOblast.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo1.Image = Nothing
        WizardInfo1.Text = ""
        WizardInfo1.Title = ""
        Me.cbOblast.Wizard = WizardInfo1
        '
        'txtm_n_m
        '
        Me.txtm_n_m.ConvertNaNToZero = True
        Me.txtm_n_m.EntryType = Bratemex.MyControls.TextBox.enEntryType.number
        Me.txtm_n_m.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.txtm_n_m, "txtm_n_m")
        Me.txtm_n_m.Name = "txtm_n_m"
        PrintInfo2.Jednotky = ""
        PrintInfo2.Text = ""
        Me.txtm_n_m.Print = PrintInfo2
        WizardInfo2.Image = Nothing
        WizardInfo2.Text = ""
        WizardInfo2.Title = ""
        Me.txtm_n_m.Wizard = WizardInfo2
        '
        'gbProstrediNaVenkovniStrane
        '
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.lblTypKce)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.cbtypKce)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.txtLambdaZemina)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.txtPerioda)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.txtCelkW)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.txtObvodKce)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.txtPlochaKce)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.txtcRoZemina)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.cbTypZemina)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.Label7)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.lblCelkW)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.lblObvodKce)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.lblPlochaKce)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.lblcRoZemina)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.lblTypZemina)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.lblSoucTepVod)
        Me.gbProstrediNaVenkovniStrane.Controls.Add(Me.cbExterier)
        resources.ApplyResources(Me.gbProstrediNaVenkovniStrane, "gbProstrediNaVenkovniStrane")
        Me.gbProstrediNaVenkovniStrane.Name = "gbProstrediNaVenkovniStrane"
        Me.gbProstrediNaVenkovniStrane.TabStop = False
        '
        'lblTypKce
        '
        resources.ApplyResources(Me.lblTypKce, "lblTypKce")
        Me.lblTypKce.Name = "lblTypKce"
        '
        'cbtypKce
        '
        Me.cbtypKce.ConvertEmptyValue = True
        Me.cbtypKce.ConvertNaNToZero = True
        Me.cbtypKce.EntryType = Bratemex.MyControls.ComboBox.enEntryType.text
        Me.cbtypKce.Key = CType(resources.GetObject("cbtypKce.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbtypKce.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.cbtypKce, "cbtypKce")
        Me.cbtypKce.Name = "cbtypKce"
        PrintInfo14.Jednotky = ""
        PrintInfo14.Text = ""
        Me.cbtypKce.Print = PrintInfo14
        Me.ToolTip1.SetToolTip(Me.cbtypKce, resources.GetString("cbtypKce.ToolTip"))
        Me.cbtypKce.Values = CType(resources.GetObject("cbtypKce.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo14.Image = Nothing
        WizardInfo14.Text = ""
        WizardInfo14.Title = ""
        Me.cbtypKce.Wizard = WizardInfo14
        '
        'txtLambdaZemina
        '
        Me.txtLambdaZemina.ConvertNaNToZero = True
        Me.txtLambdaZemina.EntryType = Bratemex.MyControls.TextBox.enEntryType.numberDotOnly
        Me.txtLambdaZemina.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.txtLambdaZemina, "txtLambdaZemina")
        Me.txtLambdaZemina.Name = "txtLambdaZemina"
        PrintInfo16.Jednotky = ""
        PrintInfo16.Text = ""
        Me.txtLambdaZemina.Print = PrintInfo16
        Me.ToolTip1.SetToolTip(Me.txtLambdaZemina, resources.GetString("txtLambdaZemina.ToolTip"))
        WizardInfo15.Image = Nothing
        WizardInfo15.Text = ""
        WizardInfo15.Title = ""
        Me.txtLambdaZemina.Wizard = WizardInfo15
        '
        'txtPerioda
        '
        Me.txtPerioda.ConvertNaNToZero = True
        Me.txtPerioda.EntryType = Bratemex.MyControls.TextBox.enEntryType.numberDotOnly
        Me.txtPerioda.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.txtPerioda, "txtPerioda")
        Me.txtPerioda.Name = "txtPerioda"
        PrintInfo17.Jednotky = ""
        PrintInfo17.Text = ""
        Me.txtPerioda.Print = PrintInfo17
        Me.ToolTip1.SetToolTip(Me.txtPerioda, resources.GetString("txtPerioda.ToolTip"))
        WizardInfo16.Image = Nothing
        WizardInfo16.Text = ""
        WizardInfo16.Title = ""
        Me.txtPerioda.Wizard = WizardInfo16
        '
        'txtCelkW
        '
        Me.txtCelkW.ConvertNaNToZero = True
        Me.txtCelkW.EntryType = Bratemex.MyControls.TextBox.enEntryType.numberDotOnly
        Me.txtCelkW.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.txtCelkW, "txtCelkW")
        Me.txtCelkW.Name = "txtCelkW"
        PrintInfo18.Jednotky = ""
        PrintInfo18.Text = ""
        Me.txtCelkW.Print = PrintInfo18
        Me.ToolTip1.SetToolTip(Me.txtCelkW, resources.GetString("txtCelkW.ToolTip"))
        WizardInfo17.Image = Nothing
        WizardInfo17.Text = ""
        WizardInfo17.Title = ""
        Me.txtCelkW.Wizard = WizardInfo17
        '
        'txtObvodKce
        '
        Me.txtObvodKce.ConvertNaNToZero = True
        Me.txtObvodKce.EntryType = Bratemex.MyControls.TextBox.enEntryType.numberDotOnly
        Me.txtObvodKce.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.txtObvodKce, "txtObvodKce")
        Me.txtObvodKce.Name = "txtObvodKce"
        PrintInfo19.Jednotky = ""
        PrintInfo19.Text = ""
        Me.txtObvodKce.Print = PrintInfo19
        Me.ToolTip1.SetToolTip(Me.txtObvodKce, resources.GetString("txtObvodKce.ToolTip"))
        WizardInfo18.Image = Nothing
        WizardInfo18.Text = ""
        WizardInfo18.Title = ""
        Me.txtObvodKce.Wizard = WizardInfo18
        '
        'txtPlochaKce
        '
        Me.txtPlochaKce.ConvertNaNToZero = True
        Me.txtPlochaKce.EntryType = Bratemex.MyControls.TextBox.enEntryType.numberDotOnly
        Me.txtPlochaKce.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.txtPlochaKce, "txtPlochaKce")
        Me.txtPlochaKce.Name = "txtPlochaKce"
        PrintInfo20.Jednotky = ""
        PrintInfo20.Text = ""
        Me.txtPlochaKce.Print = PrintInfo20
        WizardInfo19.Image = Nothing
        WizardInfo19.Text = ""
        WizardInfo19.Title = ""
        Me.txtPlochaKce.Wizard = WizardInfo19
        '
        'txtcRoZemina
        '
        Me.txtcRoZemina.ConvertNaNToZero = True
        Me.txtcRoZemina.EntryType = Bratemex.MyControls.TextBox.enEntryType.numberDotOnly
        Me.txtcRoZemina.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.txtcRoZemina, "txtcRoZemina")
        Me.txtcRoZemina.Name = "txtcRoZemina"
        PrintInfo21.Jednotky = ""
        PrintInfo21.Text = ""
        Me.txtcRoZemina.Print = PrintInfo21
        WizardInfo20.Image = Nothing
        WizardInfo20.Text = ""
        WizardInfo20.Title = ""
        Me.txtcRoZemina.Wizard = WizardInfo20
        '
        'cbTypZemina
        '
        Me.cbTypZemina.ConvertEmptyValue = True
        Me.cbTypZemina.ConvertNaNToZero = True
        Me.cbTypZemina.EntryType = Bratemex.MyControls.ComboBox.enEntryType.text
        Me.cbTypZemina.Key = CType(resources.GetObject("cbTypZemina.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbTypZemina.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.cbTypZemina, "cbTypZemina")
        Me.cbTypZemina.Name = "cbTypZemina"
        PrintInfo15.Jednotky = ""
        PrintInfo15.Text = ""
        Me.cbTypZemina.Print = PrintInfo15
        Me.cbTypZemina.Values = CType(resources.GetObject("cbTypZemina.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo21.Image = Nothing
        WizardInfo21.Text = ""
        WizardInfo21.Title = ""
        Me.cbTypZemina.Wizard = WizardInfo21
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'lblCelkW
        '
        resources.ApplyResources(Me.lblCelkW, "lblCelkW")
        Me.lblCelkW.Name = "lblCelkW"
        '
        'lblObvodKce
        '
        resources.ApplyResources(Me.lblObvodKce, "lblObvodKce")
        Me.lblObvodKce.Name = "lblObvodKce"
        Me.ToolTip1.SetToolTip(Me.lblObvodKce, resources.GetString("lblObvodKce.ToolTip"))
        '
        'lblPlochaKce
        '
        resources.ApplyResources(Me.lblPlochaKce, "lblPlochaKce")
        Me.lblPlochaKce.Name = "lblPlochaKce"
        '
        'lblcRoZemina
        '
        resources.ApplyResources(Me.lblcRoZemina, "lblcRoZemina")
        Me.lblcRoZemina.Name = "lblcRoZemina"
        '
        'lblTypZemina
        '
        resources.ApplyResources(Me.lblTypZemina, "lblTypZemina")
        Me.lblTypZemina.Name = "lblTypZemina"
        '
        'lblSoucTepVod
        '
        resources.ApplyResources(Me.lblSoucTepVod, "lblSoucTepVod")
        Me.lblSoucTepVod.Name = "lblSoucTepVod"
        Me.ToolTip1.SetToolTip(Me.lblSoucTepVod, resources.GetString("lblSoucTepVod.ToolTip"))
        '
        'cbExterier
        '
        Me.cbExterier.ConvertEmptyValue = True
        Me.cbExterier.ConvertNaNToZero = True
        Me.cbExterier.DropDownWidth = 400
        Me.cbExterier.EntryType = Bratemex.MyControls.ComboBox.enEntryType.text
        Me.cbExterier.Key = CType(resources.GetObject("cbExterier.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbExterier.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.cbExterier, "cbExterier")
        Me.cbExterier.Name = "cbExterier"
        PrintInfo6.Jednotky = ""
        PrintInfo6.Text = ""
        Me.cbExterier.Print = PrintInfo6
        Me.ToolTip1.SetToolTip(Me.cbExterier, resources.GetString("cbExterier.ToolTip"))
        Me.cbExterier.Values = CType(resources.GetObject("cbExterier.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo6.Image = Nothing
        WizardInfo6.Text = ""
        WizardInfo6.Title = ""
        Me.cbExterier.Wizard = WizardInfo6
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'grbLokalita
        '
        Me.grbLokalita.Controls.Add(Me.cbStat)
        Me.grbLokalita.Controls.Add(Me.Label6)
        Me.grbLokalita.Controls.Add(Me.cbTem)
        Me.grbLokalita.Controls.Add(Me.cbLokalita)
        Me.grbLokalita.Controls.Add(Me.btnMapa)
        Me.grbLokalita.Controls.Add(Me.txtm_n_m)
        Me.grbLokalita.Controls.Add(Me.txtTeplotaVenkovni)
        Me.grbLokalita.Controls.Add(Me.Label3)
        Me.grbLokalita.Controls.Add(Me.cbOblast)
        resources.ApplyResources(Me.grbLokalita, "grbLokalita")
        Me.grbLokalita.Name = "grbLokalita"
        Me.grbLokalita.TabStop = False
        '
        'cbStat
        '
        Me.cbStat.ConvertEmptyValue = True
        Me.cbStat.ConvertNaNToZero = True
        Me.cbStat.EntryType = Bratemex.MyControls.ComboBox.enEntryType.text
        Me.cbStat.Items.AddRange(New Object() {resources.GetString("cbStat.Items"), resources.GetString("cbStat.Items1")})
        Me.cbStat.Key = CType(resources.GetObject("cbStat.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbStat.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.cbStat, "cbStat")
        Me.cbStat.Name = "cbStat"
        PrintInfo7.Jednotky = ""
        PrintInfo7.Text = ""
        Me.cbStat.Print = PrintInfo7
        Me.cbStat.Sorted = True
        Me.cbStat.Values = CType(resources.GetObject("cbStat.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo22.Image = Nothing
        WizardInfo22.Text = ""
        WizardInfo22.Title = ""
        Me.cbStat.Wizard = WizardInfo22
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'cbTem
        '
        Me.cbTem.ConvertEmptyValue = True
        Me.cbTem.ConvertNaNToZero = True
        Me.cbTem.EntryType = Bratemex.MyControls.ComboBox.enEntryType.text
        Me.cbTem.Key = CType(resources.GetObject("cbTem.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbTem.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.cbTem, "cbTem")
        Me.cbTem.Name = "cbTem"
        PrintInfo8.Jednotky = ""
        PrintInfo8.Text = ""
        Me.cbTem.Print = PrintInfo8
        Me.cbTem.Sorted = True
        Me.ToolTip1.SetToolTip(Me.cbTem, resources.GetString("cbTem.ToolTip"))
        Me.cbTem.Values = CType(resources.GetObject("cbTem.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo7.Image = Nothing
        WizardInfo7.Text = ""
        WizardInfo7.Title = ""
        Me.cbTem.Wizard = WizardInfo7
        '
        'cbLokalita
        '
        Me.cbLokalita.ConvertEmptyValue = True
        Me.cbLokalita.ConvertNaNToZero = True
        Me.cbLokalita.EntryType = Bratemex.MyControls.ComboBox.enEntryType.text
        Me.cbLokalita.Key = CType(resources.GetObject("cbLokalita.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbLokalita.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.cbLokalita, "cbLokalita")
        Me.cbLokalita.Name = "cbLokalita"
        PrintInfo9.Jednotky = ""
        PrintInfo9.Text = ""
        Me.cbLokalita.Print = PrintInfo9
        Me.cbLokalita.Sorted = True
        Me.cbLokalita.Values = CType(resources.GetObject("cbLokalita.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo8.Image = Nothing
        WizardInfo8.Text = ""
        WizardInfo8.Title = ""
        Me.cbLokalita.Wizard = WizardInfo8
        '
        'btnMapa
        '
        resources.ApplyResources(Me.btnMapa, "btnMapa")
        Me.btnMapa.Name = "btnMapa"
        '
        'txtTeplotaVenkovni
        '
        Me.txtTeplotaVenkovni.ConvertNaNToZero = True
        Me.txtTeplotaVenkovni.EntryType = Bratemex.MyControls.TextBox.enEntryType.numberDotOnly
        Me.txtTeplotaVenkovni.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.txtTeplotaVenkovni, "txtTeplotaVenkovni")
        Me.txtTeplotaVenkovni.Name = "txtTeplotaVenkovni"
        PrintInfo10.Jednotky = ""
        PrintInfo10.Text = ""
        Me.txtTeplotaVenkovni.Print = PrintInfo10
        Me.ToolTip1.SetToolTip(Me.txtTeplotaVenkovni, resources.GetString("txtTeplotaVenkovni.ToolTip"))
        WizardInfo9.Image = Nothing
        WizardInfo9.Text = ""
        WizardInfo9.Title = ""
        Me.txtTeplotaVenkovni.Wizard = WizardInfo9
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'StatusBar1
        '
        resources.ApplyResources(Me.StatusBar1, "StatusBar1")
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.StatusBar1.ShowPanels = True
        '
        'StatusBarPanel1
        '
        resources.ApplyResources(Me.StatusBarPanel1, "StatusBarPanel1")
        '
        'txtTextPrum
        '
        Me.txtTextPrum.ConvertNaNToZero = True
        Me.txtTextPrum.EntryType = Bratemex.MyControls.TextBox.enEntryType.numberDotOnly
        Me.txtTextPrum.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.txtTextPrum, "txtTextPrum")
        Me.txtTextPrum.Name = "txtTextPrum"
        PrintInfo11.Jednotky = ""
        PrintInfo11.Text = ""
        Me.txtTextPrum.Print = PrintInfo11
        Me.ToolTip1.SetToolTip(Me.txtTextPrum, resources.GetString("txtTextPrum.ToolTip"))
        WizardInfo10.Image = Nothing
        WizardInfo10.Text = ""
        WizardInfo10.Title = ""
        Me.txtTextPrum.Wizard = WizardInfo10
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'gboxOtopObd
        '
        Me.gboxOtopObd.Controls.Add(Me.txtDelkaOtopObd)
        Me.gboxOtopObd.Controls.Add(Me.txtTextPrum)
        Me.gboxOtopObd.Controls.Add(Me.Label5)
        Me.gboxOtopObd.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.gboxOtopObd, "gboxOtopObd")
        Me.gboxOtopObd.Name = "gboxOtopObd"
        Me.gboxOtopObd.TabStop = False
        '
        'txtDelkaOtopObd
        '
        Me.txtDelkaOtopObd.ConvertNaNToZero = True
        Me.txtDelkaOtopObd.EntryType = Bratemex.MyControls.TextBox.enEntryType.numberDotOnly
        Me.txtDelkaOtopObd.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        resources.ApplyResources(Me.txtDelkaOtopObd, "txtDelkaOtopObd")
        Me.txtDelkaOtopObd.Name = "txtDelkaOtopObd"
        PrintInfo13.Jednotky = ""
        PrintInfo13.Text = ""
        Me.txtDelkaOtopObd.Print = PrintInfo13
        WizardInfo13.Image = Nothing
        WizardInfo13.Text = ""
        WizardInfo13.Title = ""
        Me.txtDelkaOtopObd.Wizard = WizardInfo13
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'frmKlimaVenkovni
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.gboxOtopObd)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.gbProstrediNaVenkovniStrane)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grbLokalita)
        Me.Name = "frmKlimaVenkovni"
        Me.gbProstrediNaVenkovniStrane.ResumeLayout(False)
        Me.gbProstrediNaVenkovniStrane.PerformLayout()
        Me.grbLokalita.ResumeLayout(False)
        Me.grbLokalita.PerformLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxOtopObd.ResumeLayout(False)
        Me.gboxOtopObd.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents gbProstrediNaVenkovniStrane As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grbLokalita As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents cbOblast As Bratemex.MyControls.ComboBox
    Friend WithEvents txtm_n_m As Bratemex.MyControls.TextBox
    Friend WithEvents cbExterier As Bratemex.MyControls.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTeplotaVenkovni As Bratemex.MyControls.TextBox
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents gboxOtopObd As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLambdaZemina As Bratemex.MyControls.TextBox
    Friend WithEvents txtcRoZemina As Bratemex.MyControls.TextBox
    Friend WithEvents cbTypZemina As Bratemex.MyControls.ComboBox
    Friend WithEvents lblSoucTepVod As System.Windows.Forms.Label
    Friend WithEvents txtDelkaOtopObd As Bratemex.MyControls.TextBox
    Friend WithEvents txtTextPrum As Bratemex.MyControls.TextBox
    Friend WithEvents btnMapa As System.Windows.Forms.Button

End Class
