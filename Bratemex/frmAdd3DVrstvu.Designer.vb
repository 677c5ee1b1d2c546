<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdd3DVrstvu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdd3DVrstvu))
        Me.btnSelect3DBlok = New System.Windows.Forms.Button()
        Me.lblVrstvaName = New System.Windows.Forms.Label()
        Me.txtVrstvaName = New Bratemex.MyControls.TextBox()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.txtWidth = New Bratemex.MyControls.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'btnSelect3DBlok
        '
        Me.btnSelect3DBlok.Location = New System.Drawing.Point(12, 12)
        Me.btnSelect3DBlok.Name = "btnSelect3DBlok"
        Me.btnSelect3DBlok.Size = New System.Drawing.Size(210, 23)
        Me.btnSelect3DBlok.TabIndex = 0
        resources.ApplyResources(Me.btnSelect3DBlok, "btnSelect3DBlok")
        Me.btnSelect3DBlok.UseVisualStyleBackColor = True
        '
        'lblVrstvaName
        '
        Me.lblVrstvaName.AutoEllipsis = True
        Me.lblVrstvaName.Location = New System.Drawing.Point(12, 43)
        Me.lblVrstvaName.Name = "lblVrstvaName"
        Me.lblVrstvaName.Size = New System.Drawing.Size(210, 18)
        Me.lblVrstvaName.TabIndex = 1
        resources.ApplyResources(Me.lblVrstvaName, "lblVrstvaName")
        '
        'txtVrstvaName
        '
        Me.txtVrstvaName.ConvertNaNToZero = True
        Me.txtVrstvaName.EntryType = Bratemex.MyControls.TextBox.enEntryType.String
        Me.txtVrstvaName.Location = New System.Drawing.Point(230, 40)
        Me.txtVrstvaName.Name = "txtVrstvaName"
        Me.txtVrstvaName.Size = New System.Drawing.Size(150, 20)
        Me.txtVrstvaName.TabIndex = 2
        '
        'lblWidth
        '
        Me.lblWidth.AutoEllipsis = True
        Me.lblWidth.Location = New System.Drawing.Point(12, 71)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(210, 18)
        Me.lblWidth.TabIndex = 3
        resources.ApplyResources(Me.lblWidth, "lblWidth")
        '
        'txtWidth
        '
        Me.txtWidth.ConvertNaNToZero = True
        Me.txtWidth.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtWidth.Location = New System.Drawing.Point(230, 68)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(150, 20)
        Me.txtWidth.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(390, 96)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 25)
        Me.btnOK.TabIndex = 5
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmAdd3DVrstvu
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 133)
        Me.Controls.Add(Me.btnSelect3DBlok)
        Me.Controls.Add(Me.lblVrstvaName)
        Me.Controls.Add(Me.txtVrstvaName)
        Me.Controls.Add(Me.lblWidth)
        Me.Controls.Add(Me.txtWidth)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdd3DVrstvu"
        Me.ShowInTaskbar = False
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSelect3DBlok As System.Windows.Forms.Button
    Friend WithEvents lblVrstvaName As System.Windows.Forms.Label
    Friend WithEvents txtVrstvaName As Bratemex.MyControls.TextBox
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents txtWidth As Bratemex.MyControls.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
