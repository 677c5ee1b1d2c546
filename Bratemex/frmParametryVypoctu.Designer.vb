<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParametryVypoctu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametryVypoctu))
        Me.gbVypocetVlhkosti = New System.Windows.Forms.GroupBox()
        Me.cbVypocetVNavrhovych = New System.Windows.Forms.CheckBox()
        Me.cbVypocetDle730540 = New System.Windows.Forms.CheckBox()
        Me.cbVypocetDle13788 = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.cbVypocetU = New System.Windows.Forms.CheckBox()
        Me.rbPresnyVypocet = New System.Windows.Forms.RadioButton()
        Me.rbOrientacniVypocet = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbVypocetVlhkosti.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbVypocetVlhkosti
        '
        Me.gbVypocetVlhkosti.Controls.Add(Me.cbVypocetVNavrhovych)
        Me.gbVypocetVlhkosti.Controls.Add(Me.cbVypocetDle730540)
        Me.gbVypocetVlhkosti.Controls.Add(Me.cbVypocetDle13788)
        resources.ApplyResources(Me.gbVypocetVlhkosti, "gbVypocetVlhkosti")
        Me.gbVypocetVlhkosti.Name = "gbVypocetVlhkosti"
        Me.gbVypocetVlhkosti.TabStop = False
        '
        'cbVypocetVNavrhovych
        '
        resources.ApplyResources(Me.cbVypocetVNavrhovych, "cbVypocetVNavrhovych")
        Me.cbVypocetVNavrhovych.Checked = True
        Me.cbVypocetVNavrhovych.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbVypocetVNavrhovych.Name = "cbVypocetVNavrhovych"
        Me.cbVypocetVNavrhovych.UseVisualStyleBackColor = True
        '
        'cbVypocetDle730540
        '
        resources.ApplyResources(Me.cbVypocetDle730540, "cbVypocetDle730540")
        Me.cbVypocetDle730540.Checked = True
        Me.cbVypocetDle730540.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbVypocetDle730540.Name = "cbVypocetDle730540"
        Me.cbVypocetDle730540.UseVisualStyleBackColor = True
        '
        'cbVypocetDle13788
        '
        resources.ApplyResources(Me.cbVypocetDle13788, "cbVypocetDle13788")
        Me.cbVypocetDle13788.Checked = True
        Me.cbVypocetDle13788.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbVypocetDle13788.Name = "cbVypocetDle13788"
        Me.cbVypocetDle13788.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'cbVypocetU
        '
        resources.ApplyResources(Me.cbVypocetU, "cbVypocetU")
        Me.cbVypocetU.Checked = True
        Me.cbVypocetU.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbVypocetU.Name = "cbVypocetU"
        Me.cbVypocetU.UseVisualStyleBackColor = True
        '
        'rbPresnyVypocet
        '
        resources.ApplyResources(Me.rbPresnyVypocet, "rbPresnyVypocet")
        Me.rbPresnyVypocet.Name = "rbPresnyVypocet"
        Me.ToolTip1.SetToolTip(Me.rbPresnyVypocet, resources.GetString("rbPresnyVypocet.ToolTip"))
        Me.rbPresnyVypocet.UseVisualStyleBackColor = True
        '
        'rbOrientacniVypocet
        '
        resources.ApplyResources(Me.rbOrientacniVypocet, "rbOrientacniVypocet")
        Me.rbOrientacniVypocet.Checked = True
        Me.rbOrientacniVypocet.Name = "rbOrientacniVypocet"
        Me.rbOrientacniVypocet.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbOrientacniVypocet, resources.GetString("rbOrientacniVypocet.ToolTip"))
        Me.rbOrientacniVypocet.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmParametryVypoctu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.rbOrientacniVypocet)
        Me.Controls.Add(Me.rbPresnyVypocet)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cbVypocetU)
        Me.Controls.Add(Me.gbVypocetVlhkosti)
        Me.Name = "frmParametryVypoctu"
        Me.TopMost = True
        Me.gbVypocetVlhkosti.ResumeLayout(False)
        Me.gbVypocetVlhkosti.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbVypocetVlhkosti As System.Windows.Forms.GroupBox
    Friend WithEvents cbVypocetVNavrhovych As System.Windows.Forms.CheckBox
    Friend WithEvents cbVypocetDle730540 As System.Windows.Forms.CheckBox
    Friend WithEvents cbVypocetDle13788 As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cbVypocetU As System.Windows.Forms.CheckBox
    Friend WithEvents rbPresnyVypocet As System.Windows.Forms.RadioButton
    Friend WithEvents rbOrientacniVypocet As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
