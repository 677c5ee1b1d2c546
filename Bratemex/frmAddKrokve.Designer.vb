<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddKrokve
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddKrokve))
        Me.btnSelectKrokev = New System.Windows.Forms.Button()
        Me.txtKrokev = New Bratemex.MyControls.TextBox()
        Me.btnSelectIzolace = New System.Windows.Forms.Button()
        Me.txtIzolace = New Bratemex.MyControls.TextBox()
        Me.rbKrokve = New System.Windows.Forms.RadioButton()
        Me.rbLate = New System.Windows.Forms.RadioButton()
        Me.lblVrstvaName = New System.Windows.Forms.Label()
        Me.txtVrstvaName = New Bratemex.MyControls.TextBox()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.txtWidth = New Bratemex.MyControls.TextBox()
        Me.lblSirkaKrokve = New System.Windows.Forms.Label()
        Me.txtSirkaKrokve = New Bratemex.MyControls.TextBox()
        Me.lblRoztecKrokvi = New System.Windows.Forms.Label()
        Me.txtRoztecKrokvi = New Bratemex.MyControls.TextBox()
        Me.lblEkvLambda = New System.Windows.Forms.Label()
        Me.txtEkvLambda = New Bratemex.MyControls.TextBox()
        Me.lblEkvMju = New System.Windows.Forms.Label()
        Me.txtEkvMju = New Bratemex.MyControls.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'btnSelectKrokev
        '
        Me.btnSelectKrokev.Location = New System.Drawing.Point(12, 12)
        Me.btnSelectKrokev.Name = "btnSelectKrokev"
        Me.btnSelectKrokev.Size = New System.Drawing.Size(210, 23)
        Me.btnSelectKrokev.TabIndex = 0
        resources.ApplyResources(Me.btnSelectKrokev, "btnSelectKrokev")
        Me.btnSelectKrokev.UseVisualStyleBackColor = True
        '
        'txtKrokev
        '
        Me.txtKrokev.ConvertNaNToZero = True
        Me.txtKrokev.EntryType = Bratemex.MyControls.TextBox.enEntryType.ReadOnly
        resources.ApplyResources(Me.txtKrokev, "txtKrokev")
        Me.txtKrokev.Location = New System.Drawing.Point(230, 13)
        Me.txtKrokev.Name = "txtKrokev"
        Me.txtKrokev.Size = New System.Drawing.Size(250, 20)
        Me.txtKrokev.TabIndex = 1
        '
        'btnSelectIzolace
        '
        Me.btnSelectIzolace.Location = New System.Drawing.Point(12, 40)
        Me.btnSelectIzolace.Name = "btnSelectIzolace"
        Me.btnSelectIzolace.Size = New System.Drawing.Size(210, 23)
        Me.btnSelectIzolace.TabIndex = 2
        resources.ApplyResources(Me.btnSelectIzolace, "btnSelectIzolace")
        Me.btnSelectIzolace.UseVisualStyleBackColor = True
        '
        'txtIzolace
        '
        Me.txtIzolace.ConvertNaNToZero = True
        Me.txtIzolace.EntryType = Bratemex.MyControls.TextBox.enEntryType.ReadOnly
        resources.ApplyResources(Me.txtIzolace, "txtIzolace")
        Me.txtIzolace.Location = New System.Drawing.Point(230, 41)
        Me.txtIzolace.Name = "txtIzolace"
        Me.txtIzolace.Size = New System.Drawing.Size(250, 20)
        Me.txtIzolace.TabIndex = 3
        '
        'rbKrokve
        '
        Me.rbKrokve.Location = New System.Drawing.Point(12, 68)
        Me.rbKrokve.Name = "rbKrokve"
        Me.rbKrokve.Size = New System.Drawing.Size(210, 20)
        Me.rbKrokve.TabIndex = 4
        resources.ApplyResources(Me.rbKrokve, "rbKrokve")
        Me.rbKrokve.UseVisualStyleBackColor = True
        '
        'rbLate
        '
        Me.rbLate.Location = New System.Drawing.Point(230, 68)
        Me.rbLate.Name = "rbLate"
        Me.rbLate.Size = New System.Drawing.Size(250, 20)
        Me.rbLate.TabIndex = 5
        resources.ApplyResources(Me.rbLate, "rbLate")
        Me.rbLate.UseVisualStyleBackColor = True
        '
        'lblVrstvaName
        '
        Me.lblVrstvaName.AutoEllipsis = True
        Me.lblVrstvaName.Location = New System.Drawing.Point(12, 99)
        Me.lblVrstvaName.Name = "lblVrstvaName"
        Me.lblVrstvaName.Size = New System.Drawing.Size(210, 18)
        Me.lblVrstvaName.TabIndex = 6
        resources.ApplyResources(Me.lblVrstvaName, "lblVrstvaName")
        '
        'txtVrstvaName
        '
        Me.txtVrstvaName.ConvertNaNToZero = True
        Me.txtVrstvaName.EntryType = Bratemex.MyControls.TextBox.enEntryType.String
        Me.txtVrstvaName.Location = New System.Drawing.Point(230, 96)
        Me.txtVrstvaName.Name = "txtVrstvaName"
        Me.txtVrstvaName.Size = New System.Drawing.Size(150, 20)
        Me.txtVrstvaName.TabIndex = 7
        '
        'lblWidth
        '
        Me.lblWidth.AutoEllipsis = True
        Me.lblWidth.Location = New System.Drawing.Point(12, 127)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(210, 18)
        Me.lblWidth.TabIndex = 8
        resources.ApplyResources(Me.lblWidth, "lblWidth")
        '
        'txtWidth
        '
        Me.txtWidth.ConvertNaNToZero = True
        Me.txtWidth.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtWidth.Location = New System.Drawing.Point(230, 124)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(150, 20)
        Me.txtWidth.TabIndex = 9
        '
        'lblSirkaKrokve
        '
        Me.lblSirkaKrokve.AutoEllipsis = True
        Me.lblSirkaKrokve.Location = New System.Drawing.Point(12, 155)
        Me.lblSirkaKrokve.Name = "lblSirkaKrokve"
        Me.lblSirkaKrokve.Size = New System.Drawing.Size(210, 18)
        Me.lblSirkaKrokve.TabIndex = 10
        resources.ApplyResources(Me.lblSirkaKrokve, "lblSirkaKrokve")
        '
        'txtSirkaKrokve
        '
        Me.txtSirkaKrokve.ConvertNaNToZero = True
        Me.txtSirkaKrokve.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtSirkaKrokve.Location = New System.Drawing.Point(230, 152)
        Me.txtSirkaKrokve.Name = "txtSirkaKrokve"
        Me.txtSirkaKrokve.Size = New System.Drawing.Size(150, 20)
        Me.txtSirkaKrokve.TabIndex = 11
        '
        'lblRoztecKrokvi
        '
        Me.lblRoztecKrokvi.AutoEllipsis = True
        Me.lblRoztecKrokvi.Location = New System.Drawing.Point(12, 183)
        Me.lblRoztecKrokvi.Name = "lblRoztecKrokvi"
        Me.lblRoztecKrokvi.Size = New System.Drawing.Size(210, 18)
        Me.lblRoztecKrokvi.TabIndex = 12
        resources.ApplyResources(Me.lblRoztecKrokvi, "lblRoztecKrokvi")
        '
        'txtRoztecKrokvi
        '
        Me.txtRoztecKrokvi.ConvertNaNToZero = True
        Me.txtRoztecKrokvi.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtRoztecKrokvi.Location = New System.Drawing.Point(230, 180)
        Me.txtRoztecKrokvi.Name = "txtRoztecKrokvi"
        Me.txtRoztecKrokvi.Size = New System.Drawing.Size(150, 20)
        Me.txtRoztecKrokvi.TabIndex = 13
        '
        'lblEkvLambda
        '
        Me.lblEkvLambda.AutoEllipsis = True
        Me.lblEkvLambda.Location = New System.Drawing.Point(12, 211)
        Me.lblEkvLambda.Name = "lblEkvLambda"
        Me.lblEkvLambda.Size = New System.Drawing.Size(210, 18)
        Me.lblEkvLambda.TabIndex = 14
        resources.ApplyResources(Me.lblEkvLambda, "lblEkvLambda")
        '
        'txtEkvLambda
        '
        Me.txtEkvLambda.ConvertNaNToZero = True
        Me.txtEkvLambda.EntryType = Bratemex.MyControls.TextBox.enEntryType.ReadOnly
        resources.ApplyResources(Me.txtEkvLambda, "txtEkvLambda")
        Me.txtEkvLambda.Location = New System.Drawing.Point(230, 208)
        Me.txtEkvLambda.Name = "txtEkvLambda"
        Me.txtEkvLambda.Size = New System.Drawing.Size(150, 20)
        Me.txtEkvLambda.TabIndex = 15
        '
        'lblEkvMju
        '
        Me.lblEkvMju.AutoEllipsis = True
        Me.lblEkvMju.Location = New System.Drawing.Point(12, 239)
        Me.lblEkvMju.Name = "lblEkvMju"
        Me.lblEkvMju.Size = New System.Drawing.Size(210, 18)
        Me.lblEkvMju.TabIndex = 16
        resources.ApplyResources(Me.lblEkvMju, "lblEkvMju")
        '
        'txtEkvMju
        '
        Me.txtEkvMju.ConvertNaNToZero = True
        Me.txtEkvMju.EntryType = Bratemex.MyControls.TextBox.enEntryType.ReadOnly
        resources.ApplyResources(Me.txtEkvMju, "txtEkvMju")
        Me.txtEkvMju.Location = New System.Drawing.Point(230, 236)
        Me.txtEkvMju.Name = "txtEkvMju"
        Me.txtEkvMju.Size = New System.Drawing.Size(150, 20)
        Me.txtEkvMju.TabIndex = 17
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(390, 264)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 25)
        Me.btnOK.TabIndex = 18
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmAddKrokve
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 301)
        Me.Controls.Add(Me.btnSelectKrokev)
        Me.Controls.Add(Me.txtKrokev)
        Me.Controls.Add(Me.btnSelectIzolace)
        Me.Controls.Add(Me.txtIzolace)
        Me.Controls.Add(Me.rbKrokve)
        Me.Controls.Add(Me.rbLate)
        Me.Controls.Add(Me.lblVrstvaName)
        Me.Controls.Add(Me.txtVrstvaName)
        Me.Controls.Add(Me.lblWidth)
        Me.Controls.Add(Me.txtWidth)
        Me.Controls.Add(Me.lblSirkaKrokve)
        Me.Controls.Add(Me.txtSirkaKrokve)
        Me.Controls.Add(Me.lblRoztecKrokvi)
        Me.Controls.Add(Me.txtRoztecKrokvi)
        Me.Controls.Add(Me.lblEkvLambda)
        Me.Controls.Add(Me.txtEkvLambda)
        Me.Controls.Add(Me.lblEkvMju)
        Me.Controls.Add(Me.txtEkvMju)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddKrokve"
        Me.ShowInTaskbar = False
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSelectKrokev As System.Windows.Forms.Button
    Friend WithEvents txtKrokev As Bratemex.MyControls.TextBox
    Friend WithEvents btnSelectIzolace As System.Windows.Forms.Button
    Friend WithEvents txtIzolace As Bratemex.MyControls.TextBox
    Friend WithEvents rbKrokve As System.Windows.Forms.RadioButton
    Friend WithEvents rbLate As System.Windows.Forms.RadioButton
    Friend WithEvents lblVrstvaName As System.Windows.Forms.Label
    Friend WithEvents txtVrstvaName As Bratemex.MyControls.TextBox
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents txtWidth As Bratemex.MyControls.TextBox
    Friend WithEvents lblSirkaKrokve As System.Windows.Forms.Label
    Friend WithEvents txtSirkaKrokve As Bratemex.MyControls.TextBox
    Friend WithEvents lblRoztecKrokvi As System.Windows.Forms.Label
    Friend WithEvents txtRoztecKrokvi As Bratemex.MyControls.TextBox
    Friend WithEvents lblEkvLambda As System.Windows.Forms.Label
    Friend WithEvents txtEkvLambda As Bratemex.MyControls.TextBox
    Friend WithEvents lblEkvMju As System.Windows.Forms.Label
    Friend WithEvents txtEkvMju As Bratemex.MyControls.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
