<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddHmozdinky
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddHmozdinky))
        Me.btnSelectMatFromDB = New System.Windows.Forms.Button()
        Me.txtVrstvaName = New Bratemex.MyControls.TextBox()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.txtWidth = New Bratemex.MyControls.TextBox()
        Me.lblLambdaIz = New System.Windows.Forms.Label()
        Me.txtLambdaIz = New Bratemex.MyControls.TextBox()
        Me.lblMjuIz = New System.Windows.Forms.Label()
        Me.txtMjuIz = New Bratemex.MyControls.TextBox()
        Me.lblRhoIz = New System.Windows.Forms.Label()
        Me.txtRhoIz = New Bratemex.MyControls.TextBox()
        Me.lblcpIz = New System.Windows.Forms.Label()
        Me.txtcpIz = New Bratemex.MyControls.TextBox()
        Me.lblPocetKotev = New System.Windows.Forms.Label()
        Me.txtPocetKotev = New Bratemex.MyControls.TextBox()
        Me.lblTypKotvy = New System.Windows.Forms.Label()
        Me.cbTypKotvy = New System.Windows.Forms.ComboBox()
        Me.lblChi = New System.Windows.Forms.Label()
        Me.txtChi = New Bratemex.MyControls.TextBox()
        Me.lblEkvivalLambda = New System.Windows.Forms.Label()
        Me.txtEkvivalLambda = New Bratemex.MyControls.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'btnSelectMatFromDB
        '
        Me.btnSelectMatFromDB.Location = New System.Drawing.Point(12, 12)
        Me.btnSelectMatFromDB.Name = "btnSelectMatFromDB"
        Me.btnSelectMatFromDB.Size = New System.Drawing.Size(210, 23)
        Me.btnSelectMatFromDB.TabIndex = 0
        resources.ApplyResources(Me.btnSelectMatFromDB, "btnSelectMatFromDB")
        Me.btnSelectMatFromDB.UseVisualStyleBackColor = True
        '
        'txtVrstvaName
        '
        Me.txtVrstvaName.ConvertNaNToZero = True
        Me.txtVrstvaName.EntryType = Bratemex.MyControls.TextBox.enEntryType.ReadOnly
        resources.ApplyResources(Me.txtVrstvaName, "txtVrstvaName")
        Me.txtVrstvaName.Location = New System.Drawing.Point(230, 13)
        Me.txtVrstvaName.Name = "txtVrstvaName"
        Me.txtVrstvaName.Size = New System.Drawing.Size(250, 20)
        Me.txtVrstvaName.TabIndex = 1
        '
        'lblWidth
        '
        Me.lblWidth.AutoEllipsis = True
        Me.lblWidth.Location = New System.Drawing.Point(12, 43)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(210, 18)
        Me.lblWidth.TabIndex = 2
        resources.ApplyResources(Me.lblWidth, "lblWidth")
        '
        'txtWidth
        '
        Me.txtWidth.ConvertNaNToZero = True
        Me.txtWidth.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtWidth.Location = New System.Drawing.Point(230, 40)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(150, 20)
        Me.txtWidth.TabIndex = 3
        '
        'lblLambdaIz
        '
        Me.lblLambdaIz.AutoEllipsis = True
        Me.lblLambdaIz.Location = New System.Drawing.Point(12, 71)
        Me.lblLambdaIz.Name = "lblLambdaIz"
        Me.lblLambdaIz.Size = New System.Drawing.Size(210, 18)
        Me.lblLambdaIz.TabIndex = 4
        resources.ApplyResources(Me.lblLambdaIz, "lblLambdaIz")
        '
        'txtLambdaIz
        '
        Me.txtLambdaIz.ConvertNaNToZero = True
        Me.txtLambdaIz.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtLambdaIz.Location = New System.Drawing.Point(230, 68)
        Me.txtLambdaIz.Name = "txtLambdaIz"
        Me.txtLambdaIz.Size = New System.Drawing.Size(150, 20)
        Me.txtLambdaIz.TabIndex = 5
        '
        'lblMjuIz
        '
        Me.lblMjuIz.AutoEllipsis = True
        Me.lblMjuIz.Location = New System.Drawing.Point(12, 99)
        Me.lblMjuIz.Name = "lblMjuIz"
        Me.lblMjuIz.Size = New System.Drawing.Size(210, 18)
        Me.lblMjuIz.TabIndex = 6
        resources.ApplyResources(Me.lblMjuIz, "lblMjuIz")
        '
        'txtMjuIz
        '
        Me.txtMjuIz.ConvertNaNToZero = True
        Me.txtMjuIz.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtMjuIz.Location = New System.Drawing.Point(230, 96)
        Me.txtMjuIz.Name = "txtMjuIz"
        Me.txtMjuIz.Size = New System.Drawing.Size(150, 20)
        Me.txtMjuIz.TabIndex = 7
        '
        'lblRhoIz
        '
        Me.lblRhoIz.AutoEllipsis = True
        Me.lblRhoIz.Location = New System.Drawing.Point(12, 127)
        Me.lblRhoIz.Name = "lblRhoIz"
        Me.lblRhoIz.Size = New System.Drawing.Size(210, 18)
        Me.lblRhoIz.TabIndex = 8
        resources.ApplyResources(Me.lblRhoIz, "lblRhoIz")
        '
        'txtRhoIz
        '
        Me.txtRhoIz.ConvertNaNToZero = True
        Me.txtRhoIz.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtRhoIz.Location = New System.Drawing.Point(230, 124)
        Me.txtRhoIz.Name = "txtRhoIz"
        Me.txtRhoIz.Size = New System.Drawing.Size(150, 20)
        Me.txtRhoIz.TabIndex = 9
        '
        'lblcpIz
        '
        Me.lblcpIz.AutoEllipsis = True
        Me.lblcpIz.Location = New System.Drawing.Point(12, 155)
        Me.lblcpIz.Name = "lblcpIz"
        Me.lblcpIz.Size = New System.Drawing.Size(210, 18)
        Me.lblcpIz.TabIndex = 10
        resources.ApplyResources(Me.lblcpIz, "lblcpIz")
        '
        'txtcpIz
        '
        Me.txtcpIz.ConvertNaNToZero = True
        Me.txtcpIz.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtcpIz.Location = New System.Drawing.Point(230, 152)
        Me.txtcpIz.Name = "txtcpIz"
        Me.txtcpIz.Size = New System.Drawing.Size(150, 20)
        Me.txtcpIz.TabIndex = 11
        '
        'lblPocetKotev
        '
        Me.lblPocetKotev.AutoEllipsis = True
        Me.lblPocetKotev.Location = New System.Drawing.Point(12, 183)
        Me.lblPocetKotev.Name = "lblPocetKotev"
        Me.lblPocetKotev.Size = New System.Drawing.Size(210, 18)
        Me.lblPocetKotev.TabIndex = 12
        resources.ApplyResources(Me.lblPocetKotev, "lblPocetKotev")
        '
        'txtPocetKotev
        '
        Me.txtPocetKotev.ConvertNaNToZero = True
        Me.txtPocetKotev.EntryType = Bratemex.MyControls.TextBox.enEntryType.IntegerNumber
        Me.txtPocetKotev.Location = New System.Drawing.Point(230, 180)
        Me.txtPocetKotev.Name = "txtPocetKotev"
        Me.txtPocetKotev.Size = New System.Drawing.Size(150, 20)
        Me.txtPocetKotev.TabIndex = 13
        '
        'lblTypKotvy
        '
        Me.lblTypKotvy.AutoEllipsis = True
        Me.lblTypKotvy.Location = New System.Drawing.Point(12, 211)
        Me.lblTypKotvy.Name = "lblTypKotvy"
        Me.lblTypKotvy.Size = New System.Drawing.Size(210, 18)
        Me.lblTypKotvy.TabIndex = 14
        resources.ApplyResources(Me.lblTypKotvy, "lblTypKotvy")
        '
        'cbTypKotvy
        '
        Me.cbTypKotvy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTypKotvy.FormattingEnabled = True
        Me.cbTypKotvy.Location = New System.Drawing.Point(230, 208)
        Me.cbTypKotvy.Name = "cbTypKotvy"
        Me.cbTypKotvy.Size = New System.Drawing.Size(250, 20)
        Me.cbTypKotvy.TabIndex = 15
        '
        'lblChi
        '
        Me.lblChi.AutoEllipsis = True
        Me.lblChi.Location = New System.Drawing.Point(12, 239)
        Me.lblChi.Name = "lblChi"
        Me.lblChi.Size = New System.Drawing.Size(210, 18)
        Me.lblChi.TabIndex = 16
        resources.ApplyResources(Me.lblChi, "lblChi")
        '
        'txtChi
        '
        Me.txtChi.ConvertNaNToZero = True
        Me.txtChi.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtChi.Location = New System.Drawing.Point(230, 236)
        Me.txtChi.Name = "txtChi"
        Me.txtChi.Size = New System.Drawing.Size(150, 20)
        Me.txtChi.TabIndex = 17
        '
        'lblEkvivalLambda
        '
        Me.lblEkvivalLambda.AutoEllipsis = True
        Me.lblEkvivalLambda.Location = New System.Drawing.Point(12, 267)
        Me.lblEkvivalLambda.Name = "lblEkvivalLambda"
        Me.lblEkvivalLambda.Size = New System.Drawing.Size(210, 18)
        Me.lblEkvivalLambda.TabIndex = 18
        resources.ApplyResources(Me.lblEkvivalLambda, "lblEkvivalLambda")
        '
        'txtEkvivalLambda
        '
        Me.txtEkvivalLambda.ConvertNaNToZero = True
        Me.txtEkvivalLambda.EntryType = Bratemex.MyControls.TextBox.enEntryType.ReadOnly
        resources.ApplyResources(Me.txtEkvivalLambda, "txtEkvivalLambda")
        Me.txtEkvivalLambda.Location = New System.Drawing.Point(230, 264)
        Me.txtEkvivalLambda.Name = "txtEkvivalLambda"
        Me.txtEkvivalLambda.Size = New System.Drawing.Size(150, 20)
        Me.txtEkvivalLambda.TabIndex = 19
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(390, 292)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 25)
        Me.btnOK.TabIndex = 20
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmAddHmozdinky
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 329)
        Me.Controls.Add(Me.btnSelectMatFromDB)
        Me.Controls.Add(Me.txtVrstvaName)
        Me.Controls.Add(Me.lblWidth)
        Me.Controls.Add(Me.txtWidth)
        Me.Controls.Add(Me.lblLambdaIz)
        Me.Controls.Add(Me.txtLambdaIz)
        Me.Controls.Add(Me.lblMjuIz)
        Me.Controls.Add(Me.txtMjuIz)
        Me.Controls.Add(Me.lblRhoIz)
        Me.Controls.Add(Me.txtRhoIz)
        Me.Controls.Add(Me.lblcpIz)
        Me.Controls.Add(Me.txtcpIz)
        Me.Controls.Add(Me.lblPocetKotev)
        Me.Controls.Add(Me.txtPocetKotev)
        Me.Controls.Add(Me.lblTypKotvy)
        Me.Controls.Add(Me.cbTypKotvy)
        Me.Controls.Add(Me.lblChi)
        Me.Controls.Add(Me.txtChi)
        Me.Controls.Add(Me.lblEkvivalLambda)
        Me.Controls.Add(Me.txtEkvivalLambda)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddHmozdinky"
        Me.ShowInTaskbar = False
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSelectMatFromDB As System.Windows.Forms.Button
    Friend WithEvents txtVrstvaName As Bratemex.MyControls.TextBox
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents txtWidth As Bratemex.MyControls.TextBox
    Friend WithEvents lblLambdaIz As System.Windows.Forms.Label
    Friend WithEvents txtLambdaIz As Bratemex.MyControls.TextBox
    Friend WithEvents lblMjuIz As System.Windows.Forms.Label
    Friend WithEvents txtMjuIz As Bratemex.MyControls.TextBox
    Friend WithEvents lblRhoIz As System.Windows.Forms.Label
    Friend WithEvents txtRhoIz As Bratemex.MyControls.TextBox
    Friend WithEvents lblcpIz As System.Windows.Forms.Label
    Friend WithEvents txtcpIz As Bratemex.MyControls.TextBox
    Friend WithEvents lblPocetKotev As System.Windows.Forms.Label
    Friend WithEvents txtPocetKotev As Bratemex.MyControls.TextBox
    Friend WithEvents lblTypKotvy As System.Windows.Forms.Label
    Friend WithEvents cbTypKotvy As System.Windows.Forms.ComboBox
    Friend WithEvents lblChi As System.Windows.Forms.Label
    Friend WithEvents txtChi As Bratemex.MyControls.TextBox
    Friend WithEvents lblEkvivalLambda As System.Windows.Forms.Label
    Friend WithEvents txtEkvivalLambda As Bratemex.MyControls.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
