<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKlimaVnitrni
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If components IsNot Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKlimaVnitrni))
        Dim PrintInfo1 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo1 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo2 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo2 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo3 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo3 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Dim PrintInfo4 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo4 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Me.cboVlhkostniTrida = New System.Windows.Forms.ComboBox()
        Me.lblVlhkostniTrida = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTeplotaVnitrni = New Bratemex.MyControls.TextBox()
        Me.txtVlhkostVnitrni = New Bratemex.MyControls.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboZpusobVytapeni = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtTiVzduch = New Bratemex.MyControls.TextBox()
        Me.cbtypKce = New Bratemex.MyControls.ComboBox()
        Me.cbStavebniKOnstrukce = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblTypKce = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cboVlhkostniTrida
        '
        Me.cboVlhkostniTrida.DropDownWidth = 350
        resources.ApplyResources(Me.cboVlhkostniTrida, "cboVlhkostniTrida")
        Me.cboVlhkostniTrida.Name = "cboVlhkostniTrida"
        Me.ToolTip1.SetToolTip(Me.cboVlhkostniTrida, resources.GetString("cboVlhkostniTrida.ToolTip"))
        '
        'lblVlhkostniTrida
        '
        resources.ApplyResources(Me.lblVlhkostniTrida, "lblVlhkostniTrida")
        Me.lblVlhkostniTrida.Name = "lblVlhkostniTrida"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtTeplotaVnitrni
        '
        Me.txtTeplotaVnitrni.ConvertNaNToZero = True
        Me.txtTeplotaVnitrni.EntryType = Bratemex.MyControls.TextBox.enEntryType.[Double]
        resources.ApplyResources(Me.txtTeplotaVnitrni, "txtTeplotaVnitrni")
        Me.txtTeplotaVnitrni.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtTeplotaVnitrni.Name = "txtTeplotaVnitrni"
        PrintInfo1.Jednotky = ""
        PrintInfo1.Text = ""
        Me.txtTeplotaVnitrni.Print = PrintInfo1
        Me.ToolTip1.SetToolTip(Me.txtTeplotaVnitrni, resources.GetString("txtTeplotaVnitrni.ToolTip"))
        WizardInfo1.Image = Nothing
        WizardInfo1.Text = ""
        WizardInfo1.Title = ""
        Me.txtTeplotaVnitrni.Wizard = WizardInfo1
        '
        'txtVlhkostVnitrni
        '
        Me.txtVlhkostVnitrni.ConvertNaNToZero = True
        Me.txtVlhkostVnitrni.EntryType = Bratemex.MyControls.TextBox.enEntryType.[Double]
        resources.ApplyResources(Me.txtVlhkostVnitrni, "txtVlhkostVnitrni")
        Me.txtVlhkostVnitrni.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtVlhkostVnitrni.Name = "txtVlhkostVnitrni"
        PrintInfo2.Jednotky = ""
        PrintInfo2.Text = ""
        Me.txtVlhkostVnitrni.Print = PrintInfo2
        Me.ToolTip1.SetToolTip(Me.txtVlhkostVnitrni, resources.GetString("txtVlhkostVnitrni.ToolTip"))
        WizardInfo2.Image = Nothing
        WizardInfo2.Text = ""
        WizardInfo2.Title = ""
        Me.txtVlhkostVnitrni.Wizard = WizardInfo2
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'cboZpusobVytapeni
        '
        resources.ApplyResources(Me.cboZpusobVytapeni, "cboZpusobVytapeni")
        Me.cboZpusobVytapeni.Items.AddRange(New Object() {resources.GetString("cboZpusobVytapeni.Items"), resources.GetString("cboZpusobVytapeni.Items1"), resources.GetString("cboZpusobVytapeni.Items2"), resources.GetString("cboZpusobVytapeni.Items3")})
        Me.cboZpusobVytapeni.Name = "cboZpusobVytapeni"
        Me.ToolTip1.SetToolTip(Me.cboZpusobVytapeni, resources.GetString("cboZpusobVytapeni.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtTiVzduch
        '
        Me.txtTiVzduch.ConvertNaNToZero = True
        Me.txtTiVzduch.EntryType = Bratemex.MyControls.TextBox.enEntryType.[Double]
        resources.ApplyResources(Me.txtTiVzduch, "txtTiVzduch")
        Me.txtTiVzduch.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.txtTiVzduch.Name = "txtTiVzduch"
        PrintInfo3.Jednotky = ""
        PrintInfo3.Text = ""
        Me.txtTiVzduch.Print = PrintInfo3
        Me.ToolTip1.SetToolTip(Me.txtTiVzduch, resources.GetString("txtTiVzduch.ToolTip"))
        WizardInfo3.Image = Nothing
        WizardInfo3.Text = ""
        WizardInfo3.Title = ""
        Me.txtTiVzduch.Wizard = WizardInfo3
        '
        'cbtypKce
        '
        Me.cbtypKce.ConvertEmptyValue = True
        Me.cbtypKce.ConvertNaNToZero = True
        Me.cbtypKce.EntryType = Bratemex.MyControls.ComboBox.enEntryType.[Integer]
        resources.ApplyResources(Me.cbtypKce, "cbtypKce")
        Me.cbtypKce.Key = CType(resources.GetObject("cbtypKce.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbtypKce.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbtypKce.Name = "cbtypKce"
        PrintInfo4.Jednotky = ""
        PrintInfo4.Text = ""
        Me.cbtypKce.Print = PrintInfo4
        Me.ToolTip1.SetToolTip(Me.cbtypKce, resources.GetString("cbtypKce.ToolTip"))
        Me.cbtypKce.Values = CType(resources.GetObject("cbtypKce.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo4.Image = Nothing
        WizardInfo4.Text = ""
        WizardInfo4.Title = ""
        Me.cbtypKce.Wizard = WizardInfo4
        '
        'cbStavebniKOnstrukce
        '
        resources.ApplyResources(Me.cbStavebniKOnstrukce, "cbStavebniKOnstrukce")
        Me.cbStavebniKOnstrukce.Items.AddRange(New Object() {resources.GetString("cbStavebniKOnstrukce.Items"), resources.GetString("cbStavebniKOnstrukce.Items1")})
        Me.cbStavebniKOnstrukce.Name = "cbStavebniKOnstrukce"
        Me.ToolTip1.SetToolTip(Me.cbStavebniKOnstrukce, resources.GetString("cbStavebniKOnstrukce.ToolTip"))
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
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
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'lblTypKce
        '
        resources.ApplyResources(Me.lblTypKce, "lblTypKce")
        Me.lblTypKce.Name = "lblTypKce"
        '
        'frmKlimaVnitrni
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblTypKce)
        Me.Controls.Add(Me.cbtypKce)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtTiVzduch)
        Me.Controls.Add(Me.txtVlhkostVnitrni)
        Me.Controls.Add(Me.txtTeplotaVnitrni)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbStavebniKOnstrukce)
        Me.Controls.Add(Me.cboZpusobVytapeni)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cboVlhkostniTrida)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblVlhkostniTrida)
        Me.Controls.Add(Me.btnCancel)
        Me.MinimizeBox = False
        Me.Name = "frmKlimaVnitrni"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cboVlhkostniTrida As System.Windows.Forms.ComboBox
    Friend WithEvents lblVlhkostniTrida As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTeplotaVnitrni As Bratemex.MyControls.TextBox
    Friend WithEvents txtVlhkostVnitrni As Bratemex.MyControls.TextBox
    Friend WithEvents cboZpusobVytapeni As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtTiVzduch As Bratemex.MyControls.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbStavebniKOnstrukce As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTypKce As System.Windows.Forms.Label
    Friend WithEvents cbtypKce As Bratemex.MyControls.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
