<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucKlima
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucKlima))
        Dim PrintInfo1 As Bratemex.MyControls.PrintInfo = New Bratemex.MyControls.PrintInfo()
        Dim WizardInfo1 As Bratemex.MyControls.WizardInfo = New Bratemex.MyControls.WizardInfo()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpUdle6946 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgwU = New System.Windows.Forms.DataGridView()
        Me.dgwcolTeU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaRsU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaRsFazPosun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage13788 = New System.Windows.Forms.TabPage()
        Me.lblPrirazkaRh13788 = New System.Windows.Forms.Label()
        Me.dgw13788 = New System.Windows.Forms.DataGridView()
        Me.dgwcolMesicNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolMesicName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolTe13788 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaRs13788 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaRh13788 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage730540 = New System.Windows.Forms.TabPage()
        Me.lblPrirazkaRh730540 = New System.Windows.Forms.Label()
        Me.dgw730540 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolDni730540 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolTe730540 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaRs730540 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaRh730540 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabVypoctove = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPrirazkaRhNavrhove = New System.Windows.Forms.Label()
        Me.dgwNavrhove = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolTeNavrhove = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaRsNavrhove = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaRhNavrhove = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgwcolVrstvaSdNavrhove = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbIsInternal = New System.Windows.Forms.RadioButton()
        Me.rbIsExternal = New System.Windows.Forms.RadioButton()
        Me.lblRhsicr = New System.Windows.Forms.Label()
        Me.txtRhsicr = New Bratemex.MyControls.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.tpUdle6946.SuspendLayout()
        CType(Me.dgwU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage13788.SuspendLayout()
        CType(Me.dgw13788, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage730540.SuspendLayout()
        CType(Me.dgw730540, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabVypoctove.SuspendLayout()
        CType(Me.dgwNavrhove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpUdle6946)
        Me.TabControl1.Controls.Add(Me.TabPage13788)
        Me.TabControl1.Controls.Add(Me.TabPage730540)
        Me.TabControl1.Controls.Add(Me.TabVypoctove)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tpUdle6946
        '
        Me.tpUdle6946.Controls.Add(Me.Label2)
        Me.tpUdle6946.Controls.Add(Me.dgwU)
        resources.ApplyResources(Me.tpUdle6946, "tpUdle6946")
        Me.tpUdle6946.Name = "tpUdle6946"
        Me.ToolTip1.SetToolTip(Me.tpUdle6946, resources.GetString("tpUdle6946.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'dgwU
        '
        Me.dgwU.AllowUserToAddRows = False
        Me.dgwU.AllowUserToDeleteRows = False
        Me.dgwU.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        resources.ApplyResources(Me.dgwU, "dgwU")
        Me.dgwU.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgwcolTeU, Me.dgwcolVrstvaRsU, Me.dgwcolVrstvaRsFazPosun})
        Me.dgwU.Name = "dgwU"
        Me.ToolTip1.SetToolTip(Me.dgwU, resources.GetString("dgwU.ToolTip"))
        '
        'dgwcolTeU
        '
        resources.ApplyResources(Me.dgwcolTeU, "dgwcolTeU")
        Me.dgwcolTeU.Name = "dgwcolTeU"
        '
        'dgwcolVrstvaRsU
        '
        resources.ApplyResources(Me.dgwcolVrstvaRsU, "dgwcolVrstvaRsU")
        Me.dgwcolVrstvaRsU.Name = "dgwcolVrstvaRsU"
        '
        'dgwcolVrstvaRsFazPosun
        '
        resources.ApplyResources(Me.dgwcolVrstvaRsFazPosun, "dgwcolVrstvaRsFazPosun")
        Me.dgwcolVrstvaRsFazPosun.Name = "dgwcolVrstvaRsFazPosun"
        '
        'TabPage13788
        '
        Me.TabPage13788.Controls.Add(Me.lblPrirazkaRh13788)
        Me.TabPage13788.Controls.Add(Me.dgw13788)
        resources.ApplyResources(Me.TabPage13788, "TabPage13788")
        Me.TabPage13788.Name = "TabPage13788"
        Me.ToolTip1.SetToolTip(Me.TabPage13788, resources.GetString("TabPage13788.ToolTip"))
        '
        'lblPrirazkaRh13788
        '
        resources.ApplyResources(Me.lblPrirazkaRh13788, "lblPrirazkaRh13788")
        Me.lblPrirazkaRh13788.Name = "lblPrirazkaRh13788"
        '
        'dgw13788
        '
        Me.dgw13788.AllowUserToAddRows = False
        Me.dgw13788.AllowUserToDeleteRows = False
        Me.dgw13788.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgw13788.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        resources.ApplyResources(Me.dgw13788, "dgw13788")
        Me.dgw13788.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgwcolMesicNo, Me.dgwcolMesicName, Me.dgwcolTe13788, Me.dgwcolVrstvaRs13788, Me.dgwcolVrstvaRh13788})
        Me.dgw13788.Name = "dgw13788"
        Me.ToolTip1.SetToolTip(Me.dgw13788, resources.GetString("dgw13788.ToolTip"))
        '
        'dgwcolMesicNo
        '
        resources.ApplyResources(Me.dgwcolMesicNo, "dgwcolMesicNo")
        Me.dgwcolMesicNo.Name = "dgwcolMesicNo"
        '
        'dgwcolMesicName
        '
        resources.ApplyResources(Me.dgwcolMesicName, "dgwcolMesicName")
        Me.dgwcolMesicName.Name = "dgwcolMesicName"
        '
        'dgwcolTe13788
        '
        resources.ApplyResources(Me.dgwcolTe13788, "dgwcolTe13788")
        Me.dgwcolTe13788.Name = "dgwcolTe13788"
        '
        'dgwcolVrstvaRs13788
        '
        resources.ApplyResources(Me.dgwcolVrstvaRs13788, "dgwcolVrstvaRs13788")
        Me.dgwcolVrstvaRs13788.Name = "dgwcolVrstvaRs13788"
        '
        'dgwcolVrstvaRh13788
        '
        resources.ApplyResources(Me.dgwcolVrstvaRh13788, "dgwcolVrstvaRh13788")
        Me.dgwcolVrstvaRh13788.Name = "dgwcolVrstvaRh13788"
        '
        'TabPage730540
        '
        Me.TabPage730540.Controls.Add(Me.lblPrirazkaRh730540)
        Me.TabPage730540.Controls.Add(Me.dgw730540)
        resources.ApplyResources(Me.TabPage730540, "TabPage730540")
        Me.TabPage730540.Name = "TabPage730540"
        Me.ToolTip1.SetToolTip(Me.TabPage730540, resources.GetString("TabPage730540.ToolTip"))
        '
        'lblPrirazkaRh730540
        '
        resources.ApplyResources(Me.lblPrirazkaRh730540, "lblPrirazkaRh730540")
        Me.lblPrirazkaRh730540.Name = "lblPrirazkaRh730540"
        '
        'dgw730540
        '
        resources.ApplyResources(Me.dgw730540, "dgw730540")
        Me.dgw730540.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.dgwcolDni730540, Me.dgwcolTe730540, Me.dgwcolVrstvaRs730540, Me.dgwcolVrstvaRh730540})
        Me.dgw730540.Name = "dgw730540"
        Me.ToolTip1.SetToolTip(Me.dgw730540, resources.GetString("dgw730540.ToolTip"))
        '
        'DataGridViewTextBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'dgwcolDni730540
        '
        resources.ApplyResources(Me.dgwcolDni730540, "dgwcolDni730540")
        Me.dgwcolDni730540.Name = "dgwcolDni730540"
        '
        'dgwcolTe730540
        '
        resources.ApplyResources(Me.dgwcolTe730540, "dgwcolTe730540")
        Me.dgwcolTe730540.Name = "dgwcolTe730540"
        '
        'dgwcolVrstvaRs730540
        '
        resources.ApplyResources(Me.dgwcolVrstvaRs730540, "dgwcolVrstvaRs730540")
        Me.dgwcolVrstvaRs730540.Name = "dgwcolVrstvaRs730540"
        '
        'dgwcolVrstvaRh730540
        '
        resources.ApplyResources(Me.dgwcolVrstvaRh730540, "dgwcolVrstvaRh730540")
        Me.dgwcolVrstvaRh730540.Name = "dgwcolVrstvaRh730540"
        '
        'TabVypoctove
        '
        Me.TabVypoctove.Controls.Add(Me.Label1)
        Me.TabVypoctove.Controls.Add(Me.lblPrirazkaRhNavrhove)
        Me.TabVypoctove.Controls.Add(Me.dgwNavrhove)
        resources.ApplyResources(Me.TabVypoctove, "TabVypoctove")
        Me.TabVypoctove.Name = "TabVypoctove"
        Me.ToolTip1.SetToolTip(Me.TabVypoctove, resources.GetString("TabVypoctove.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblPrirazkaRhNavrhove
        '
        resources.ApplyResources(Me.lblPrirazkaRhNavrhove, "lblPrirazkaRhNavrhove")
        Me.lblPrirazkaRhNavrhove.Name = "lblPrirazkaRhNavrhove"
        '
        'dgwNavrhove
        '
        Me.dgwNavrhove.AllowUserToAddRows = False
        Me.dgwNavrhove.AllowUserToDeleteRows = False
        Me.dgwNavrhove.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        resources.ApplyResources(Me.dgwNavrhove, "dgwNavrhove")
        Me.dgwNavrhove.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.dgwcolTeNavrhove, Me.dgwcolVrstvaRsNavrhove, Me.dgwcolVrstvaRhNavrhove, Me.dgwcolVrstvaSdNavrhove})
        Me.dgwNavrhove.Name = "dgwNavrhove"
        Me.ToolTip1.SetToolTip(Me.dgwNavrhove, resources.GetString("dgwNavrhove.ToolTip"))
        '
        'DataGridViewTextBoxColumn6
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'dgwcolTeNavrhove
        '
        resources.ApplyResources(Me.dgwcolTeNavrhove, "dgwcolTeNavrhove")
        Me.dgwcolTeNavrhove.Name = "dgwcolTeNavrhove"
        '
        'dgwcolVrstvaRsNavrhove
        '
        resources.ApplyResources(Me.dgwcolVrstvaRsNavrhove, "dgwcolVrstvaRsNavrhove")
        Me.dgwcolVrstvaRsNavrhove.Name = "dgwcolVrstvaRsNavrhove"
        '
        'dgwcolVrstvaRhNavrhove
        '
        resources.ApplyResources(Me.dgwcolVrstvaRhNavrhove, "dgwcolVrstvaRhNavrhove")
        Me.dgwcolVrstvaRhNavrhove.Name = "dgwcolVrstvaRhNavrhove"
        '
        'dgwcolVrstvaSdNavrhove
        '
        Me.dgwcolVrstvaSdNavrhove.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.dgwcolVrstvaSdNavrhove, "dgwcolVrstvaSdNavrhove")
        Me.dgwcolVrstvaSdNavrhove.Name = "dgwcolVrstvaSdNavrhove"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 200000000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'rbIsInternal
        '
        resources.ApplyResources(Me.rbIsInternal, "rbIsInternal")
        Me.rbIsInternal.Name = "rbIsInternal"
        Me.ToolTip1.SetToolTip(Me.rbIsInternal, resources.GetString("rbIsInternal.ToolTip"))
        Me.rbIsInternal.UseVisualStyleBackColor = True
        '
        'rbIsExternal
        '
        resources.ApplyResources(Me.rbIsExternal, "rbIsExternal")
        Me.rbIsExternal.Name = "rbIsExternal"
        Me.rbIsExternal.UseVisualStyleBackColor = True
        '
        'lblRhsicr
        '
        resources.ApplyResources(Me.lblRhsicr, "lblRhsicr")
        Me.lblRhsicr.Name = "lblRhsicr"
        '
        'txtRhsicr
        '
        Me.txtRhsicr.ConvertNaNToZero = True
        Me.txtRhsicr.EntryType = Bratemex.MyControls.TextBox.enEntryType.[Double]
        Me.txtRhsicr.KeyPressMessageIfNotEnabled = "Hodnotu nelze měnit, je stanovena průvodcem!"
        resources.ApplyResources(Me.txtRhsicr, "txtRhsicr")
        Me.txtRhsicr.Name = "txtRhsicr"
        PrintInfo1.Jednotky = ""
        PrintInfo1.Text = ""
        Me.txtRhsicr.Print = PrintInfo1
        WizardInfo1.Image = Nothing
        WizardInfo1.Text = ""
        WizardInfo1.Title = ""
        Me.txtRhsicr.Wizard = WizardInfo1
        '
        'ucKlima
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.lblRhsicr)
        Me.Controls.Add(Me.txtRhsicr)
        Me.Controls.Add(Me.rbIsExternal)
        Me.Controls.Add(Me.rbIsInternal)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "ucKlima"
        Me.TabControl1.ResumeLayout(False)
        Me.tpUdle6946.ResumeLayout(False)
        Me.tpUdle6946.PerformLayout()
        CType(Me.dgwU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage13788.ResumeLayout(False)
        Me.TabPage13788.PerformLayout()
        CType(Me.dgw13788, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage730540.ResumeLayout(False)
        Me.TabPage730540.PerformLayout()
        CType(Me.dgw730540, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabVypoctove.ResumeLayout(False)
        Me.TabVypoctove.PerformLayout()
        CType(Me.dgwNavrhove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents TabControl1 As System.Windows.Forms.TabControl
    Public WithEvents TabPage13788 As System.Windows.Forms.TabPage
    Public WithEvents dgw13788 As System.Windows.Forms.DataGridView
    Public WithEvents TabPage730540 As System.Windows.Forms.TabPage
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents TabVypoctove As System.Windows.Forms.TabPage
    Public WithEvents tpUdle6946 As System.Windows.Forms.TabPage
    Public WithEvents dgw730540 As System.Windows.Forms.DataGridView
    Public WithEvents dgwNavrhove As System.Windows.Forms.DataGridView
    Public WithEvents lblPrirazkaRhNavrhove As System.Windows.Forms.Label
    Public WithEvents rbIsExternal As System.Windows.Forms.RadioButton
    Public WithEvents rbIsInternal As System.Windows.Forms.RadioButton
    Public WithEvents lblPrirazkaRh13788 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRhsicr As System.Windows.Forms.Label
    Friend WithEvents txtRhsicr As Bratemex.MyControls.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents dgwU As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolDni730540 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolTe730540 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaRs730540 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaRh730540 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolTeNavrhove As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaRsNavrhove As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaRhNavrhove As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaSdNavrhove As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolTeU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaRsU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaRsFazPosun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolMesicNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolMesicName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolTe13788 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaRs13788 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgwcolVrstvaRh13788 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents lblPrirazkaRh730540 As System.Windows.Forms.Label
End Class
