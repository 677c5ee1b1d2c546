<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddHomogenniVrstvu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddHomogenniVrstvu))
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblMju = New System.Windows.Forms.Label()
        Me.lblLambda = New System.Windows.Forms.Label()
        Me.txtLambda = New Bratemex.MyControls.TextBox()
        Me.txtMju = New Bratemex.MyControls.TextBox()
        Me.txtColor = New Bratemex.MyControls.TextBox()
        Me.txtWidth = New Bratemex.MyControls.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnSelectMatFromDB = New System.Windows.Forms.Button()
        Me.txtVrstvaName = New Bratemex.MyControls.TextBox()
        Me.txtEpsilon1 = New Bratemex.MyControls.TextBox()
        Me.lblEmisivity = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtSd = New Bratemex.MyControls.TextBox()
        Me.txtR = New Bratemex.MyControls.TextBox()
        Me.txtEpsilon2 = New Bratemex.MyControls.TextBox()
        Me.lblSd = New System.Windows.Forms.Label()
        Me.lblR = New System.Windows.Forms.Label()
        Me.txtcp = New Bratemex.MyControls.TextBox()
        Me.lblcp = New System.Windows.Forms.Label()
        Me.txtRho = New Bratemex.MyControls.TextBox()
        Me.lblRho = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblMju
        '
        Me.lblMju.AutoEllipsis = True
        resources.ApplyResources(Me.lblMju, "lblMju")
        Me.lblMju.Name = "lblMju"
        '
        'lblLambda
        '
        Me.lblLambda.AutoEllipsis = True
        resources.ApplyResources(Me.lblLambda, "lblLambda")
        Me.lblLambda.Name = "lblLambda"
        '
        'txtLambda
        '
        Me.txtLambda.ConvertNaNToZero = True
        Me.txtLambda.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        resources.ApplyResources(Me.txtLambda, "txtLambda")
        Me.txtLambda.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtLambda.Name = "txtLambda"
        PrintInfo1.Jednotky = ""
        PrintInfo1.Text = ""
        Me.txtLambda.Print = PrintInfo1
        Me.ToolTip1.SetToolTip(Me.txtLambda, resources.GetString("txtLambda.ToolTip"))
        WizardInfo1.Image = Nothing
        WizardInfo1.Text = ""
        WizardInfo1.Title = ""
        Me.txtLambda.Wizard = WizardInfo1
        '
        'txtMju
        '
        Me.txtMju.ConvertNaNToZero = True
        Me.txtMju.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        resources.ApplyResources(Me.txtMju, "txtMju")
        Me.txtMju.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtMju.Name = "txtMju"
        PrintInfo2.Jednotky = ""
        PrintInfo2.Text = ""
        Me.txtMju.Print = PrintInfo2
        Me.ToolTip1.SetToolTip(Me.txtMju, resources.GetString("txtMju.ToolTip"))
        WizardInfo2.Image = Nothing
        WizardInfo2.Text = ""
        WizardInfo2.Title = ""
        Me.txtMju.Wizard = WizardInfo2
        '
        'txtColor
        '
        Me.txtColor.ConvertNaNToZero = True
        resources.ApplyResources(Me.txtColor, "txtColor")
        Me.txtColor.EntryType = Bratemex.MyControls.TextBox.enEntryType.ReadOnly
        Me.txtColor.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit!"
        Me.txtColor.Name = "txtColor"
        PrintInfo3.Jednotky = ""
        PrintInfo3.Text = ""
        Me.txtColor.Print = PrintInfo3
        WizardInfo3.Image = Nothing
        WizardInfo3.Text = ""
        WizardInfo3.Title = ""
        Me.txtColor.Wizard = WizardInfo3
        '
        'txtWidth
        '
        Me.txtWidth.ConvertNaNToZero = True
        Me.txtWidth.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        resources.ApplyResources(Me.txtWidth, "txtWidth")
        Me.txtWidth.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtWidth.Name = "txtWidth"
        PrintInfo4.Jednotky = ""
        PrintInfo4.Text = ""
        Me.txtWidth.Print = PrintInfo4
        WizardInfo4.Image = Nothing
        WizardInfo4.Text = ""
        WizardInfo4.Title = ""
        Me.txtWidth.Wizard = WizardInfo4
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'btnSelectMatFromDB
        '
        resources.ApplyResources(Me.btnSelectMatFromDB, "btnSelectMatFromDB")
        Me.btnSelectMatFromDB.Name = "btnSelectMatFromDB"
        Me.btnSelectMatFromDB.UseVisualStyleBackColor = True
        '
        'txtVrstvaName
        '
        Me.txtVrstvaName.ConvertNaNToZero = True
        Me.txtVrstvaName.EntryType = Bratemex.MyControls.TextBox.enEntryType.ReadOnly
        resources.ApplyResources(Me.txtVrstvaName, "txtVrstvaName")
        Me.txtVrstvaName.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je určena výběrem z databáze."
        Me.txtVrstvaName.Name = "txtVrstvaName"
        PrintInfo5.Jednotky = ""
        PrintInfo5.Text = ""
        Me.txtVrstvaName.Print = PrintInfo5
        WizardInfo5.Image = Nothing
        WizardInfo5.Text = ""
        WizardInfo5.Title = ""
        Me.txtVrstvaName.Wizard = WizardInfo5
        '
        'txtEpsilon1
        '
        Me.txtEpsilon1.ConvertNaNToZero = True
        Me.txtEpsilon1.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        resources.ApplyResources(Me.txtEpsilon1, "txtEpsilon1")
        Me.txtEpsilon1.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtEpsilon1.Name = "txtEpsilon1"
        PrintInfo6.Jednotky = ""
        PrintInfo6.Text = ""
        Me.txtEpsilon1.Print = PrintInfo6
        Me.ToolTip1.SetToolTip(Me.txtEpsilon1, resources.GetString("txtEpsilon1.ToolTip"))
        WizardInfo6.Image = Nothing
        WizardInfo6.Text = ""
        WizardInfo6.Title = ""
        Me.txtEpsilon1.Wizard = WizardInfo6
        '
        'lblEmisivity
        '
        Me.lblEmisivity.AutoEllipsis = True
        resources.ApplyResources(Me.lblEmisivity, "lblEmisivity")
        Me.lblEmisivity.Name = "lblEmisivity"
        '
        'txtSd
        '
        Me.txtSd.ConvertNaNToZero = True
        Me.txtSd.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        resources.ApplyResources(Me.txtSd, "txtSd")
        Me.txtSd.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtSd.Name = "txtSd"
        PrintInfo7.Jednotky = ""
        PrintInfo7.Text = ""
        Me.txtSd.Print = PrintInfo7
        Me.ToolTip1.SetToolTip(Me.txtSd, resources.GetString("txtSd.ToolTip"))
        WizardInfo7.Image = Nothing
        WizardInfo7.Text = ""
        WizardInfo7.Title = ""
        Me.txtSd.Wizard = WizardInfo7
        '
        'txtR
        '
        Me.txtR.ConvertNaNToZero = True
        Me.txtR.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        resources.ApplyResources(Me.txtR, "txtR")
        Me.txtR.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtR.Name = "txtR"
        PrintInfo8.Jednotky = ""
        PrintInfo8.Text = ""
        Me.txtR.Print = PrintInfo8
        Me.ToolTip1.SetToolTip(Me.txtR, resources.GetString("txtR.ToolTip"))
        WizardInfo8.Image = Nothing
        WizardInfo8.Text = ""
        WizardInfo8.Title = ""
        Me.txtR.Wizard = WizardInfo8
        '
        'txtEpsilon2
        '
        Me.txtEpsilon2.ConvertNaNToZero = True
        Me.txtEpsilon2.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        resources.ApplyResources(Me.txtEpsilon2, "txtEpsilon2")
        Me.txtEpsilon2.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtEpsilon2.Name = "txtEpsilon2"
        PrintInfo9.Jednotky = ""
        PrintInfo9.Text = ""
        Me.txtEpsilon2.Print = PrintInfo9
        Me.ToolTip1.SetToolTip(Me.txtEpsilon2, resources.GetString("txtEpsilon2.ToolTip"))
        WizardInfo9.Image = Nothing
        WizardInfo9.Text = ""
        WizardInfo9.Title = ""
        Me.txtEpsilon2.Wizard = WizardInfo9
        '
        'lblSd
        '
        Me.lblSd.AutoEllipsis = True
        resources.ApplyResources(Me.lblSd, "lblSd")
        Me.lblSd.Name = "lblSd"
        '
        'lblR
        '
        Me.lblR.AutoEllipsis = True
        resources.ApplyResources(Me.lblR, "lblR")
        Me.lblR.Name = "lblR"
        '
        'txtcp
        '
        Me.txtcp.ConvertNaNToZero = True
        Me.txtcp.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        resources.ApplyResources(Me.txtcp, "txtcp")
        Me.txtcp.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtcp.Name = "txtcp"
        PrintInfo10.Jednotky = ""
        PrintInfo10.Text = ""
        Me.txtcp.Print = PrintInfo10
        WizardInfo10.Image = Nothing
        WizardInfo10.Text = ""
        WizardInfo10.Title = ""
        Me.txtcp.Wizard = WizardInfo10
        '
        'lblcp
        '
        Me.lblcp.AutoEllipsis = True
        resources.ApplyResources(Me.lblcp, "lblcp")
        Me.lblcp.Name = "lblcp"
        '
        'txtRho
        '
        Me.txtRho.ConvertNaNToZero = True
        Me.txtRho.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        resources.ApplyResources(Me.txtRho, "txtRho")
        Me.txtRho.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtRho.Name = "txtRho"
        PrintInfo11.Jednotky = ""
        PrintInfo11.Text = ""
        Me.txtRho.Print = PrintInfo11
        WizardInfo11.Image = Nothing
        WizardInfo11.Text = ""
        WizardInfo11.Title = ""
        Me.txtRho.Wizard = WizardInfo11
        '
        'lblRho
        '
        Me.lblRho.AutoEllipsis = True
        resources.ApplyResources(Me.lblRho, "lblRho")
        Me.lblRho.Name = "lblRho"
        '
        'frmAddHomogenniVrstvu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnSelectMatFromDB)
        Me.Controls.Add(Me.lblRho)
        Me.Controls.Add(Me.txtRho)
        Me.Controls.Add(Me.lblLambda)
        Me.Controls.Add(Me.txtLambda)
        Me.Controls.Add(Me.lblEmisivity)
        Me.Controls.Add(Me.txtEpsilon2)
        Me.Controls.Add(Me.lblcp)
        Me.Controls.Add(Me.txtEpsilon1)
        Me.Controls.Add(Me.lblR)
        Me.Controls.Add(Me.txtcp)
        Me.Controls.Add(Me.lblSd)
        Me.Controls.Add(Me.txtR)
        Me.Controls.Add(Me.lblMju)
        Me.Controls.Add(Me.txtSd)
        Me.Controls.Add(Me.txtMju)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtVrstvaName)
        Me.Controls.Add(Me.txtColor)
        Me.Controls.Add(Me.txtWidth)
        Me.Name = "frmAddHomogenniVrstvu"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtWidth As MyControls.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblMju As System.Windows.Forms.Label
    Friend WithEvents txtMju As MyControls.TextBox
    Friend WithEvents lblLambda As System.Windows.Forms.Label
    Friend WithEvents txtLambda As MyControls.TextBox
    Friend WithEvents txtColor As MyControls.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSelectMatFromDB As Button
    Friend WithEvents txtVrstvaName As Bratemex.MyControls.TextBox
    Friend WithEvents txtEpsilon1 As MyControls.TextBox
    Friend WithEvents lblEmisivity As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents txtSd As MyControls.TextBox
    Friend WithEvents lblSd As Label
    Friend WithEvents txtR As MyControls.TextBox
    Friend WithEvents lblR As Label
    Friend WithEvents txtEpsilon2 As MyControls.TextBox
    Friend WithEvents txtcp As MyControls.TextBox
    Friend WithEvents lblcp As Label
    Friend WithEvents txtRho As MyControls.TextBox
    Friend WithEvents lblRho As Label
End Class
