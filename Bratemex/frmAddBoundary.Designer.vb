<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddBoundary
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddBoundary))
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.cbBoundaryConditions = New Bratemex.MyControls.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtHeightY = New Bratemex.MyControls.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtWidthZ = New Bratemex.MyControls.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtThicknessX = New Bratemex.MyControls.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbZMin = New Bratemex.MyControls.ComboBox()
        Me.cbYMin = New Bratemex.MyControls.ComboBox()
        Me.cbXmin = New Bratemex.MyControls.ComboBox()
        Me.cbymax = New Bratemex.MyControls.ComboBox()
        Me.cbZmax = New Bratemex.MyControls.ComboBox()
        Me.cbXmax = New Bratemex.MyControls.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        resources.ApplyResources(Me.btnStorno, "btnStorno")
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'cbBoundaryConditions
        '
        Me.cbBoundaryConditions.ConvertEmptyValue = True
        Me.cbBoundaryConditions.ConvertNaNToZero = True
        Me.cbBoundaryConditions.EntryType = Bratemex.MyControls.ComboBox.enEntryType.Hodnota
        resources.ApplyResources(Me.cbBoundaryConditions, "cbBoundaryConditions")
        Me.cbBoundaryConditions.FormattingEnabled = True
        Me.cbBoundaryConditions.Items.AddRange(New Object() {resources.GetString("cbBoundaryConditions.Items"), resources.GetString("cbBoundaryConditions.Items1"), resources.GetString("cbBoundaryConditions.Items2"), resources.GetString("cbBoundaryConditions.Items3")})
        Me.cbBoundaryConditions.Key = CType(resources.GetObject("cbBoundaryConditions.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbBoundaryConditions.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbBoundaryConditions.Name = "cbBoundaryConditions"
        PrintInfo1.Jednotky = ""
        PrintInfo1.Text = ""
        Me.cbBoundaryConditions.Print = PrintInfo1
        Me.cbBoundaryConditions.Values = CType(resources.GetObject("cbBoundaryConditions.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo1.Image = Nothing
        WizardInfo1.Text = ""
        WizardInfo1.Title = ""
        Me.cbBoundaryConditions.Wizard = WizardInfo1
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
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtHeightY
        '
        Me.txtHeightY.ConvertNaNToZero = True
        Me.txtHeightY.EntryType = Bratemex.MyControls.TextBox.enEntryType.NumberValue
        resources.ApplyResources(Me.txtHeightY, "txtHeightY")
        Me.txtHeightY.KeyPressMessageIfNotEnabled = "Tento rozměr nehomogenního bloku nelze měnit!"
        Me.txtHeightY.Name = "txtHeightY"
        PrintInfo2.Jednotky = ""
        PrintInfo2.Text = ""
        Me.txtHeightY.Print = PrintInfo2
        WizardInfo2.Image = Nothing
        WizardInfo2.Text = ""
        WizardInfo2.Title = ""
        Me.txtHeightY.Wizard = WizardInfo2
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtWidthZ
        '
        Me.txtWidthZ.ConvertNaNToZero = True
        Me.txtWidthZ.EntryType = Bratemex.MyControls.TextBox.enEntryType.NumberValue
        resources.ApplyResources(Me.txtWidthZ, "txtWidthZ")
        Me.txtWidthZ.KeyPressMessageIfNotEnabled = "Tento rozměr nehomogenního bloku nelze měnit!"
        Me.txtWidthZ.Name = "txtWidthZ"
        PrintInfo3.Jednotky = ""
        PrintInfo3.Text = ""
        Me.txtWidthZ.Print = PrintInfo3
        WizardInfo3.Image = Nothing
        WizardInfo3.Text = ""
        WizardInfo3.Title = ""
        Me.txtWidthZ.Wizard = WizardInfo3
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtThicknessX
        '
        Me.txtThicknessX.ConvertNaNToZero = True
        Me.txtThicknessX.EntryType = Bratemex.MyControls.TextBox.enEntryType.NumberValue
        resources.ApplyResources(Me.txtThicknessX, "txtThicknessX")
        Me.txtThicknessX.KeyPressMessageIfNotEnabled = "Tento rozměr nehomogenního bloku nelze měnit!"
        Me.txtThicknessX.Name = "txtThicknessX"
        PrintInfo4.Jednotky = ""
        PrintInfo4.Text = ""
        Me.txtThicknessX.Print = PrintInfo4
        WizardInfo4.Image = Nothing
        WizardInfo4.Text = ""
        WizardInfo4.Title = ""
        Me.txtThicknessX.Wizard = WizardInfo4
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cbZMin
        '
        Me.cbZMin.ConvertEmptyValue = True
        Me.cbZMin.ConvertNaNToZero = True
        Me.cbZMin.EntryType = Bratemex.MyControls.ComboBox.enEntryType.Hodnota
        resources.ApplyResources(Me.cbZMin, "cbZMin")
        Me.cbZMin.FormattingEnabled = True
        Me.cbZMin.Key = CType(resources.GetObject("cbZMin.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbZMin.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbZMin.Name = "cbZMin"
        PrintInfo5.Jednotky = ""
        PrintInfo5.Text = ""
        Me.cbZMin.Print = PrintInfo5
        Me.ToolTip1.SetToolTip(Me.cbZMin, resources.GetString("cbZMin.ToolTip"))
        Me.cbZMin.Values = CType(resources.GetObject("cbZMin.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo5.Image = Nothing
        WizardInfo5.Text = ""
        WizardInfo5.Title = ""
        Me.cbZMin.Wizard = WizardInfo5
        '
        'cbYMin
        '
        Me.cbYMin.ConvertEmptyValue = True
        Me.cbYMin.ConvertNaNToZero = True
        Me.cbYMin.EntryType = Bratemex.MyControls.ComboBox.enEntryType.Hodnota
        resources.ApplyResources(Me.cbYMin, "cbYMin")
        Me.cbYMin.FormattingEnabled = True
        Me.cbYMin.Key = CType(resources.GetObject("cbYMin.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbYMin.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbYMin.Name = "cbYMin"
        PrintInfo6.Jednotky = ""
        PrintInfo6.Text = ""
        Me.cbYMin.Print = PrintInfo6
        Me.ToolTip1.SetToolTip(Me.cbYMin, resources.GetString("cbYMin.ToolTip"))
        Me.cbYMin.Values = CType(resources.GetObject("cbYMin.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo6.Image = Nothing
        WizardInfo6.Text = ""
        WizardInfo6.Title = ""
        Me.cbYMin.Wizard = WizardInfo6
        '
        'cbXmin
        '
        Me.cbXmin.ConvertEmptyValue = True
        Me.cbXmin.ConvertNaNToZero = True
        Me.cbXmin.EntryType = Bratemex.MyControls.ComboBox.enEntryType.Hodnota
        resources.ApplyResources(Me.cbXmin, "cbXmin")
        Me.cbXmin.FormattingEnabled = True
        Me.cbXmin.Key = CType(resources.GetObject("cbXmin.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbXmin.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbXmin.Name = "cbXmin"
        PrintInfo7.Jednotky = ""
        PrintInfo7.Text = ""
        Me.cbXmin.Print = PrintInfo7
        Me.ToolTip1.SetToolTip(Me.cbXmin, resources.GetString("cbXmin.ToolTip"))
        Me.cbXmin.Values = CType(resources.GetObject("cbXmin.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo7.Image = Nothing
        WizardInfo7.Text = ""
        WizardInfo7.Title = ""
        Me.cbXmin.Wizard = WizardInfo7
        '
        'cbymax
        '
        Me.cbymax.ConvertEmptyValue = True
        Me.cbymax.ConvertNaNToZero = True
        Me.cbymax.EntryType = Bratemex.MyControls.ComboBox.enEntryType.Hodnota
        resources.ApplyResources(Me.cbymax, "cbymax")
        Me.cbymax.Key = CType(resources.GetObject("cbymax.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbymax.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbymax.Name = "cbymax"
        PrintInfo8.Jednotky = ""
        PrintInfo8.Text = ""
        Me.cbymax.Print = PrintInfo8
        Me.ToolTip1.SetToolTip(Me.cbymax, resources.GetString("cbymax.ToolTip"))
        Me.cbymax.Values = CType(resources.GetObject("cbymax.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo8.Image = Nothing
        WizardInfo8.Text = ""
        WizardInfo8.Title = ""
        Me.cbymax.Wizard = WizardInfo8
        '
        'cbZmax
        '
        Me.cbZmax.ConvertEmptyValue = True
        Me.cbZmax.ConvertNaNToZero = True
        Me.cbZmax.EntryType = Bratemex.MyControls.ComboBox.enEntryType.Hodnota
        resources.ApplyResources(Me.cbZmax, "cbZmax")
        Me.cbZmax.Key = CType(resources.GetObject("cbZmax.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbZmax.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbZmax.Name = "cbZmax"
        PrintInfo9.Jednotky = ""
        PrintInfo9.Text = ""
        Me.cbZmax.Print = PrintInfo9
        Me.ToolTip1.SetToolTip(Me.cbZmax, resources.GetString("cbZmax.ToolTip"))
        Me.cbZmax.Values = CType(resources.GetObject("cbZmax.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo9.Image = Nothing
        WizardInfo9.Text = ""
        WizardInfo9.Title = ""
        Me.cbZmax.Wizard = WizardInfo9
        '
        'cbXmax
        '
        Me.cbXmax.ConvertEmptyValue = True
        Me.cbXmax.ConvertNaNToZero = True
        Me.cbXmax.EntryType = Bratemex.MyControls.ComboBox.enEntryType.Hodnota
        resources.ApplyResources(Me.cbXmax, "cbXmax")
        Me.cbXmax.Key = CType(resources.GetObject("cbXmax.Key"), System.Collections.Generic.Dictionary(Of String, String))
        Me.cbXmax.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena výpočtem!"
        Me.cbXmax.Name = "cbXmax"
        PrintInfo10.Jednotky = ""
        PrintInfo10.Text = ""
        Me.cbXmax.Print = PrintInfo10
        Me.ToolTip1.SetToolTip(Me.cbXmax, resources.GetString("cbXmax.ToolTip"))
        Me.cbXmax.Values = CType(resources.GetObject("cbXmax.Values"), Microsoft.VisualBasic.Collection)
        WizardInfo10.Image = Nothing
        WizardInfo10.Text = ""
        WizardInfo10.Title = ""
        Me.cbXmax.Wizard = WizardInfo10
        '
        'frmAddBoundary
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cbZMin)
        Me.Controls.Add(Me.cbYMin)
        Me.Controls.Add(Me.cbXmin)
        Me.Controls.Add(Me.cbymax)
        Me.Controls.Add(Me.cbZmax)
        Me.Controls.Add(Me.cbXmax)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtHeightY)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtWidthZ)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtThicknessX)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbBoundaryConditions)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmAddBoundary"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents cbBoundaryConditions As Bratemex.MyControls.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtHeightY As Bratemex.MyControls.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtWidthZ As Bratemex.MyControls.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtThicknessX As Bratemex.MyControls.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbZMin As Bratemex.MyControls.ComboBox
    Friend WithEvents cbYMin As Bratemex.MyControls.ComboBox
    Friend WithEvents cbXmin As Bratemex.MyControls.ComboBox
    Friend WithEvents cbymax As Bratemex.MyControls.ComboBox
    Friend WithEvents cbZmax As Bratemex.MyControls.ComboBox
    Friend WithEvents cbXmax As Bratemex.MyControls.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
