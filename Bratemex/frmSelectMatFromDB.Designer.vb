<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectMatFromDB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectMatFromDB))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLambdaCharakteristicke = New System.Windows.Forms.TextBox()
        Me.txtLambdaNavrhova = New System.Windows.Forms.TextBox()
        Me.rbNavrhova = New System.Windows.Forms.RadioButton()
        Me.rbCharakteristicka = New System.Windows.Forms.RadioButton()
        Me.btnAddMattFromProject = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.TreeView1 = New Bratemex.MyControls.TreeView()
        Me.txtMaterialName = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtLambdaCharakteristicke)
        Me.GroupBox1.Controls.Add(Me.txtLambdaNavrhova)
        Me.GroupBox1.Controls.Add(Me.rbNavrhova)
        Me.GroupBox1.Controls.Add(Me.rbCharakteristicka)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox1, resources.GetString("GroupBox1.ToolTip"))
        '
        'txtLambdaCharakteristicke
        '
        resources.ApplyResources(Me.txtLambdaCharakteristicke, "txtLambdaCharakteristicke")
        Me.txtLambdaCharakteristicke.Name = "txtLambdaCharakteristicke"
        '
        'txtLambdaNavrhova
        '
        Me.txtLambdaNavrhova.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtLambdaNavrhova, "txtLambdaNavrhova")
        Me.txtLambdaNavrhova.Name = "txtLambdaNavrhova"
        '
        'rbNavrhova
        '
        resources.ApplyResources(Me.rbNavrhova, "rbNavrhova")
        Me.rbNavrhova.BackColor = System.Drawing.SystemColors.Control
        Me.rbNavrhova.Checked = True
        Me.rbNavrhova.Name = "rbNavrhova"
        Me.rbNavrhova.TabStop = True
        Me.rbNavrhova.UseVisualStyleBackColor = False
        '
        'rbCharakteristicka
        '
        resources.ApplyResources(Me.rbCharakteristicka, "rbCharakteristicka")
        Me.rbCharakteristicka.BackColor = System.Drawing.SystemColors.Control
        Me.rbCharakteristicka.Name = "rbCharakteristicka"
        Me.rbCharakteristicka.UseVisualStyleBackColor = False
        '
        'btnAddMattFromProject
        '
        resources.ApplyResources(Me.btnAddMattFromProject, "btnAddMattFromProject")
        Me.btnAddMattFromProject.Name = "btnAddMattFromProject"
        Me.ToolTip1.SetToolTip(Me.btnAddMattFromProject, resources.GetString("btnAddMattFromProject.ToolTip"))
        Me.btnAddMattFromProject.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnStorno, "btnStorno")
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.TreeView1, "TreeView1")
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.ShowNodeToolTips = True
        '
        'txtMaterialName
        '
        Me.txtMaterialName.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.txtMaterialName, "txtMaterialName")
        Me.txtMaterialName.Name = "txtMaterialName"
        '
        'frmSelectMatFromDB
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtMaterialName)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAddMattFromProject)
        Me.Controls.Add(Me.TreeView1)
        Me.Name = "frmSelectMatFromDB"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents TreeView1 As Bratemex.MyControls.TreeView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Public WithEvents btnAddMattFromProject As System.Windows.Forms.Button
    Public WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtLambdaCharakteristicke As System.Windows.Forms.TextBox
    Friend WithEvents txtLambdaNavrhova As System.Windows.Forms.TextBox
    Friend WithEvents rbCharakteristicka As System.Windows.Forms.RadioButton
    Friend WithEvents rbNavrhova As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMaterialName As System.Windows.Forms.TextBox
End Class
