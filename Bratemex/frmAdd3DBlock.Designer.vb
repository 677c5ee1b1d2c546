<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdd3DBlock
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdd3DBlock))
        Dim PrintInfo1 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo1 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo2 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo2 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo3 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo3 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo4 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo4 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo5 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo5 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.btnSelectMatFromDB = New System.Windows.Forms.Button()
        Me.lblLambda = New System.Windows.Forms.Label()
        Me.lblMju = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtEpsilon1 = New Bratemex.MyControls.TextBox()
        Me.txtSd = New Bratemex.MyControls.TextBox()
        Me.txtR = New Bratemex.MyControls.TextBox()
        Me.txtLambda = New Bratemex.MyControls.TextBox()
        Me.txtMju = New Bratemex.MyControls.TextBox()
        Me.cbymax = New Bratemex.MyControls.ComboBox()
        Me.cbZmax = New Bratemex.MyControls.ComboBox()
        Me.cbXmax = New Bratemex.MyControls.ComboBox()
        Me.txtHeightY = New Bratemex.MyControls.TextBox()
        Me.txtWidthZ = New Bratemex.MyControls.TextBox()
        Me.txtThicknessX = New Bratemex.MyControls.TextBox()
        Me.cbXmin = New Bratemex.MyControls.ComboBox()
        Me.cbZMin = New Bratemex.MyControls.ComboBox()
        Me.cbYMin = New Bratemex.MyControls.ComboBox()
        Me.pbHelp = New System.Windows.Forms.PictureBox()
        Me.txtEpsilon2 = New Bratemex.MyControls.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblR = New System.Windows.Forms.Label()
        Me.lblSd = New System.Windows.Forms.Label()
        Me.lblEmisivity = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtColor = New Bratemex.MyControls.TextBox()
        Me.txtVrstvaName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.pbHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'btnStorno
        '
        resources.ApplyResources(Me.btnStorno, "btnStorno")
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'btnSelectMatFromDB
        '
        resources.ApplyResources(Me.btnSelectMatFromDB, "btnSelectMatFromDB")
        Me.btnSelectMatFromDB.Name = "btnSelectMatFromDB"
        Me.btnSelectMatFromDB.UseVisualStyleBackColor = True
        '
        'lblLambda
        '
        Me.lblLambda.AutoEllipsis = True
        resources.ApplyResources(Me.lblLambda, "lblLambda")
        Me.lblLambda.Name = "lblLambda"
        '
        'lblMju
        '
        Me.lblMju.AutoEllipsis = True
        resources.ApplyResources(Me.lblMju, "lblMju")
        Me.lblMju.Name = "lblMju"
        '
        'Label10
        '
        Me.Label10.AutoEllipsis = True
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtEpsilon1
        '
        Me.txtEpsilon1.ConvertNaNToZero = True
        Me.txtEpsilon1.EntryType = Bratemex.MyControls.TextBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.txtEpsilon1, "txtEpsilon1")
        Me.txtEpsilon1.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtEpsilon1.Name = "txtEpsilon1"
        PrintInfo1.Jednotky = ""
        PrintInfo1.Text = ""
        Me.txtEpsilon1.Print = PrintInfo1
        Me.ToolTip1.SetToolTip(Me.txtEpsilon1, resources.GetString("txtEpsilon1.ToolTip"))
        WizardInfo1.Image = Nothing
        WizardInfo1.Text = ""
        WizardInfo1.Title = ""
        Me.txtEpsilon1.Wizard = WizardInfo1
        '
        'txtSd
        '
        Me.txtSd.ConvertNaNToZero = True
        Me.txtSd.EntryType = Bratemex.MyControls.TextBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.txtSd, "txtSd")
        Me.txtSd.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtSd.Name = "txtSd"
        PrintInfo2.Jednotky = ""
        PrintInfo2.Text = ""
        Me.txtSd.Print = PrintInfo2
        Me.ToolTip1.SetToolTip(Me.txtSd, resources.GetString("txtSd.ToolTip"))
        WizardInfo2.Image = Nothing
        WizardInfo2.Text = ""
        WizardInfo2.Title = ""
        Me.txtSd.Wizard = WizardInfo2
        '
        'txtR
        '
        Me.txtR.ConvertNaNToZero = True
        Me.txtR.EntryType = Bratemex.MyControls.TextBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.txtR, "txtR")
        Me.txtR.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtR.Name = "txtR"
        PrintInfo3.Jednotky = ""
        PrintInfo3.Text = ""
        Me.txtR.Print = PrintInfo3
        Me.ToolTip1.SetToolTip(Me.txtR, resources.GetString("txtR.ToolTip"))
        WizardInfo3.Image = Nothing
        WizardInfo3.Text = ""
        WizardInfo3.Title = ""
        Me.txtR.Wizard = WizardInfo3
        '
        'txtLambda
        '
        Me.txtLambda.ConvertNaNToZero = True
        Me.txtLambda.EntryType = Bratemex.MyControls.TextBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.txtLambda, "txtLambda")
        Me.txtLambda.KeyPressMessageIfNotEnabled = "U nehomogenního bloku nemá  tato hodnota smysl!"
        Me.txtLambda.Name = "txtLambda"
        PrintInfo4.Jednotky = ""
        PrintInfo4.Text = ""
        Me.txtLambda.Print = PrintInfo4
        Me.ToolTip1.SetToolTip(Me.txtLambda, resources.GetString("txtLambda.ToolTip"))
        WizardInfo4.Image = Nothing
        WizardInfo4.Text = ""
        WizardInfo4.Title = ""
        Me.txtLambda.Wizard = WizardInfo4
        '
        'txtMju
        '
        Me.txtMju.ConvertNaNToZero = True
        Me.txtMju.EntryType = Bratemex.MyControls.TextBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.txtMju, "txtMju")
        Me.txtMju.KeyPressMessageIfNotEnabled = "U nehomogenního bloku nemá  tato hodnota smysl!"
        Me.txtMju.Name = "txtMju"
        PrintInfo5.Jednotky = ""
        PrintInfo5.Text = ""
        Me.txtMju.Print = PrintInfo5
        Me.ToolTip1.SetToolTip(Me.txtMju, resources.GetString("txtMju.ToolTip"))
        WizardInfo5.Image = Nothing
        WizardInfo5.Text = ""
        WizardInfo5.Title = ""
        Me.txtMju.Wizard = WizardInfo5
        '
        'cbymax
        '
        Me.cbymax.ConvertEmptyValue = True
        Me.cbymax.ConvertNaNToZero = True
        Me.cbymax.EntryType = Bratemex.MyControls.ComboBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.cbymax, "cbymax")
        Me.cbymax.Key = CType(resources.GetObject("cbymax.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbymax.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbymax.Name = "cbymax"
        PrintInfo6.Jednotky = ""
        PrintInfo6.Text = ""
        Me.cbymax.Print = PrintInfo6
        Me.ToolTip1.SetToolTip(Me.cbymax, resources.GetString("cbymax.ToolTip"))
        Me.cbymax.Values = CType(resources.GetObject("cbymax.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo6.Image = Nothing
        WizardInfo6.Text = ""
        WizardInfo6.Title = ""
        Me.cbymax.Wizard = WizardInfo6
        '
        'cbZmax
        '
        Me.cbZmax.ConvertEmptyValue = True
        Me.cbZmax.ConvertNaNToZero = True
        Me.cbZmax.EntryType = Bratemex.MyControls.ComboBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.cbZmax, "cbZmax")
        Me.cbZmax.Key = CType(resources.GetObject("cbZmax.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbZmax.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbZmax.Name = "cbZmax"
        PrintInfo7.Jednotky = ""
        PrintInfo7.Text = ""
        Me.cbZmax.Print = PrintInfo7
        Me.ToolTip1.SetToolTip(Me.cbZmax, resources.GetString("cbZmax.ToolTip"))
        Me.cbZmax.Values = CType(resources.GetObject("cbZmax.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo7.Image = Nothing
        WizardInfo7.Text = ""
        WizardInfo7.Title = ""
        Me.cbZmax.Wizard = WizardInfo7
        '
        'cbXmax
        '
        Me.cbXmax.ConvertEmptyValue = True
        Me.cbXmax.ConvertNaNToZero = True
        Me.cbXmax.EntryType = Bratemex.MyControls.ComboBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.cbXmax, "cbXmax")
        Me.cbXmax.Key = CType(resources.GetObject("cbXmax.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbXmax.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbXmax.Name = "cbXmax"
        PrintInfo8.Jednotky = ""
        PrintInfo8.Text = ""
        Me.cbXmax.Print = PrintInfo8
        Me.ToolTip1.SetToolTip(Me.cbXmax, resources.GetString("cbXmax.ToolTip"))
        Me.cbXmax.Values = CType(resources.GetObject("cbXmax.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo8.Image = Nothing
        WizardInfo8.Text = ""
        WizardInfo8.Title = ""
        Me.cbXmax.Wizard = WizardInfo8
        '
        'txtHeightY
        '
        Me.txtHeightY.ConvertNaNToZero = True
        Me.txtHeightY.EntryType = Bratemex.MyControls.TextBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.txtHeightY, "txtHeightY")
        Me.txtHeightY.KeyPressMessageIfNotEnabled = "Tento rozměr nehomogenního bloku nelze měnit!"
        Me.txtHeightY.Name = "txtHeightY"
        PrintInfo9.Jednotky = ""
        PrintInfo9.Text = ""
        Me.txtHeightY.Print = PrintInfo9
        Me.ToolTip1.SetToolTip(Me.txtHeightY, resources.GetString("txtHeightY.ToolTip"))
        WizardInfo9.Image = Nothing
        WizardInfo9.Text = ""
        WizardInfo9.Title = ""
        Me.txtHeightY.Wizard = WizardInfo9
        '
        'txtWidthZ
        '
        Me.txtWidthZ.ConvertNaNToZero = True
        Me.txtWidthZ.EntryType = Bratemex.MyControls.TextBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.txtWidthZ, "txtWidthZ")
        Me.txtWidthZ.KeyPressMessageIfNotEnabled = "Tento rozměr nehomogenního bloku nelze měnit!"
        Me.txtWidthZ.Name = "txtWidthZ"
        PrintInfo10.Jednotky = ""
        PrintInfo10.Text = ""
        Me.txtWidthZ.Print = PrintInfo10
        Me.ToolTip1.SetToolTip(Me.txtWidthZ, resources.GetString("txtWidthZ.ToolTip"))
        WizardInfo10.Image = Nothing
        WizardInfo10.Text = ""
        WizardInfo10.Title = ""
        Me.txtWidthZ.Wizard = WizardInfo10
        '
        'txtThicknessX
        '
        Me.txtThicknessX.ConvertNaNToZero = True
        Me.txtThicknessX.EntryType = Bratemex.MyControls.TextBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.txtThicknessX, "txtThicknessX")
        Me.txtThicknessX.KeyPressMessageIfNotEnabled = "Tento rozměr nehomogenního bloku nelze měnit!"
        Me.txtThicknessX.Name = "txtThicknessX"
        PrintInfo11.Jednotky = ""
        PrintInfo11.Text = ""
        Me.txtThicknessX.Print = PrintInfo11
        Me.ToolTip1.SetToolTip(Me.txtThicknessX, resources.GetString("txtThicknessX.ToolTip"))
        WizardInfo11.Image = Nothing
        WizardInfo11.Text = ""
        WizardInfo11.Title = ""
        Me.txtThicknessX.Wizard = WizardInfo11
        '
        'cbXmin
        '
        Me.cbXmin.ConvertEmptyValue = True
        Me.cbXmin.ConvertNaNToZero = True
        Me.cbXmin.EntryType = Bratemex.MyControls.ComboBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.cbXmin, "cbXmin")
        Me.cbXmin.FormattingEnabled = True
        Me.cbXmin.Key = CType(resources.GetObject("cbXmin.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbXmin.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbXmin.Name = "cbXmin"
        PrintInfo12.Jednotky = ""
        PrintInfo12.Text = ""
        Me.cbXmin.Print = PrintInfo12
        Me.ToolTip1.SetToolTip(Me.cbXmin, resources.GetString("cbXmin.ToolTip"))
        Me.cbXmin.Values = CType(resources.GetObject("cbXmin.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo12.Image = Nothing
        WizardInfo12.Text = ""
        WizardInfo12.Title = ""
        Me.cbXmin.Wizard = WizardInfo12
        '
        'cbZMin
        '
        Me.cbZMin.ConvertEmptyValue = True
        Me.cbZMin.ConvertNaNToZero = True
        Me.cbZMin.EntryType = Bratemex.MyControls.ComboBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.cbZMin, "cbZMin")
        Me.cbZMin.FormattingEnabled = True
        Me.cbZMin.Key = CType(resources.GetObject("cbZMin.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbZMin.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbZMin.Name = "cbZMin"
        PrintInfo13.Jednotky = ""
        PrintInfo13.Text = ""
        Me.cbZMin.Print = PrintInfo13
        Me.ToolTip1.SetToolTip(Me.cbZMin, resources.GetString("cbZMin.ToolTip"))
        Me.cbZMin.Values = CType(resources.GetObject("cbZMin.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo13.Image = Nothing
        WizardInfo13.Text = ""
        WizardInfo13.Title = ""
        Me.cbZMin.Wizard = WizardInfo13
        '
        'cbYMin
        '
        Me.cbYMin.ConvertEmptyValue = True
        Me.cbYMin.ConvertNaNToZero = True
        Me.cbYMin.EntryType = Bratemex.MyControls.ComboBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.cbYMin, "cbYMin")
        Me.cbYMin.FormattingEnabled = True
        Me.cbYMin.Key = CType(resources.GetObject("cbYMin.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbYMin.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbYMin.Name = "cbYMin"
        PrintInfo14.Jednotky = ""
        PrintInfo14.Text = ""
        Me.cbYMin.Print = PrintInfo14
        Me.ToolTip1.SetToolTip(Me.cbYMin, resources.GetString("cbYMin.ToolTip"))
        Me.cbYMin.Values = CType(resources.GetObject("cbYMin.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo14.Image = Nothing
        WizardInfo14.Text = ""
        WizardInfo14.Title = ""
        Me.cbYMin.Wizard = WizardInfo14
        '
        'pbHelp
        '
        resources.ApplyResources(Me.pbHelp, "pbHelp")
        Me.pbHelp.Name = "pbHelp"
        Me.pbHelp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbHelp, resources.GetString("pbHelp.ToolTip"))
        '
        'txtEpsilon2
        '
        Me.txtEpsilon2.ConvertNaNToZero = True
        Me.txtEpsilon2.EntryType = Bratemex.MyControls.TextBox.enEntryType.DecimalNumber
        resources.ApplyResources(Me.txtEpsilon2, "txtEpsilon2")
        Me.txtEpsilon2.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtEpsilon2.Name = "txtEpsilon2"
        PrintInfo15.Jednotky = ""
        PrintInfo15.Text = ""
        Me.txtEpsilon2.Print = PrintInfo15
        Me.ToolTip1.SetToolTip(Me.txtEpsilon2, resources.GetString("txtEpsilon2.ToolTip"))
        WizardInfo15.Image = Nothing
        WizardInfo15.Text = ""
        WizardInfo15.Title = ""
        Me.txtEpsilon2.Wizard = WizardInfo15
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblR
        '
        Me.lblR.AutoEllipsis = True
        resources.ApplyResources(Me.lblR, "lblR")
        Me.lblR.Name = "lblR"
        '
        'lblSd
        '
        Me.lblSd.AutoEllipsis = True
        resources.ApplyResources(Me.lblSd, "lblSd")
        Me.lblSd.Name = "lblSd"
        '
        'lblEmisivity
        '
        Me.lblEmisivity.AutoEllipsis = True
        resources.ApplyResources(Me.lblEmisivity, "lblEmisivity")
        Me.lblEmisivity.Name = "lblEmisivity"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'txtColor
        '
        Me.txtColor.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtColor, "txtColor")
        Me.txtColor.EntryType = Bratemex.MyControls.TextBox.enEntryType.NotSet
        Me.txtColor.KeyPressMessageIfNotEnabled = "U nehomogenního bloku nemá  tato hodnota smysl!"
        Me.txtColor.Name = "txtColor"
        PrintInfo16.Jednotky = ""
        PrintInfo16.Text = ""
        Me.txtColor.Print = PrintInfo16
        WizardInfo16.Image = Nothing
        WizardInfo16.Text = ""
        WizardInfo16.Title = ""
        Me.txtColor.Wizard = WizardInfo16
        '
        'txtVrstvaName
        '
        resources.ApplyResources(Me.txtVrstvaName, "txtVrstvaName")
        Me.txtVrstvaName.Name = "txtVrstvaName"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'frmAdd3DBlock
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbHelp)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtVrstvaName)
        Me.Controls.Add(Me.cbZMin)
        Me.Controls.Add(Me.cbYMin)
        Me.Controls.Add(Me.cbXmin)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cbymax)
        Me.Controls.Add(Me.cbZmax)
        Me.Controls.Add(Me.cbXmax)
        Me.Controls.Add(Me.lblEmisivity)
        Me.Controls.Add(Me.txtEpsilon2)
        Me.Controls.Add(Me.txtEpsilon1)
        Me.Controls.Add(Me.lblSd)
        Me.Controls.Add(Me.txtSd)
        Me.Controls.Add(Me.lblR)
        Me.Controls.Add(Me.txtR)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnSelectMatFromDB)
        Me.Controls.Add(Me.txtColor)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.txtLambda)
        Me.Controls.Add(Me.txtHeightY)
        Me.Controls.Add(Me.lblMju)
        Me.Controls.Add(Me.lblLambda)
        Me.Controls.Add(Me.txtMju)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtWidthZ)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtThicknessX)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Name = "frmAdd3DBlock"
        CType(Me.pbHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtThicknessX As MyControls.TextBox
    Friend WithEvents txtWidthZ As MyControls.TextBox
    Friend WithEvents txtHeightY As MyControls.TextBox
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents btnSelectMatFromDB As System.Windows.Forms.Button
    Friend WithEvents lblLambda As System.Windows.Forms.Label
    Friend WithEvents txtLambda As MyControls.TextBox
    Friend WithEvents lblMju As System.Windows.Forms.Label
    Friend WithEvents txtMju As MyControls.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtColor As MyControls.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblR As System.Windows.Forms.Label
    Friend WithEvents txtR As MyControls.TextBox
    Friend WithEvents lblSd As System.Windows.Forms.Label
    Friend WithEvents txtSd As MyControls.TextBox
    Friend WithEvents lblEmisivity As System.Windows.Forms.Label
    Friend WithEvents txtEpsilon1 As MyControls.TextBox
    Friend WithEvents txtEpsilon2 As MyControls.TextBox
    Friend WithEvents cbymax As MyControls.ComboBox
    Friend WithEvents cbZmax As MyControls.ComboBox
    Friend WithEvents cbXmax As MyControls.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cbXmin As MyControls.ComboBox
    Friend WithEvents cbZMin As MyControls.ComboBox
    Friend WithEvents cbYMin As MyControls.ComboBox
    Friend WithEvents txtVrstvaName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp As System.Windows.Forms.PictureBox
End Class
