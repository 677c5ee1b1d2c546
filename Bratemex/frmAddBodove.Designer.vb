<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddBodove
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddBodove))
        Me.btnSelectMatrice = New System.Windows.Forms.Button()
        Me.txtMatrice = New Bratemex.MyControls.TextBox()
        Me.btnSelectMost = New System.Windows.Forms.Button()
        Me.txtMost = New Bratemex.MyControls.TextBox()
        Me.lblNazev = New System.Windows.Forms.Label()
        Me.lblVrstvaName = New System.Windows.Forms.Label()
        Me.lblWidth = New System.Windows.Forms.Label()
        Me.txtWidth = New Bratemex.MyControls.TextBox()
        Me.lblMostA = New System.Windows.Forms.Label()
        Me.txtMostA = New Bratemex.MyControls.TextBox()
        Me.lblMostB = New System.Windows.Forms.Label()
        Me.txtMostB = New Bratemex.MyControls.TextBox()
        Me.lblRoztecA = New System.Windows.Forms.Label()
        Me.txtRoztecA = New Bratemex.MyControls.TextBox()
        Me.lblRoztecB = New System.Windows.Forms.Label()
        Me.txtRoztecB = New Bratemex.MyControls.TextBox()
        Me.lblEkvLambda = New System.Windows.Forms.Label()
        Me.txtEkvLambda = New Bratemex.MyControls.TextBox()
        Me.lblEkvMju = New System.Windows.Forms.Label()
        Me.txtEkvMju = New Bratemex.MyControls.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'btnSelectMatrice
        '
        Me.btnSelectMatrice.Location = New System.Drawing.Point(12, 12)
        Me.btnSelectMatrice.Name = "btnSelectMatrice"
        Me.btnSelectMatrice.Size = New System.Drawing.Size(210, 23)
        Me.btnSelectMatrice.TabIndex = 0
        resources.ApplyResources(Me.btnSelectMatrice, "btnSelectMatrice")
        Me.btnSelectMatrice.UseVisualStyleBackColor = True
        '
        'txtMatrice
        '
        Me.txtMatrice.ConvertNaNToZero = True
        Me.txtMatrice.EntryType = Bratemex.MyControls.TextBox.enEntryType.ReadOnly
        resources.ApplyResources(Me.txtMatrice, "txtMatrice")
        Me.txtMatrice.Location = New System.Drawing.Point(230, 13)
        Me.txtMatrice.Name = "txtMatrice"
        Me.txtMatrice.Size = New System.Drawing.Size(250, 20)
        Me.txtMatrice.TabIndex = 1
        '
        'btnSelectMost
        '
        Me.btnSelectMost.Location = New System.Drawing.Point(12, 40)
        Me.btnSelectMost.Name = "btnSelectMost"
        Me.btnSelectMost.Size = New System.Drawing.Size(210, 23)
        Me.btnSelectMost.TabIndex = 2
        resources.ApplyResources(Me.btnSelectMost, "btnSelectMost")
        Me.btnSelectMost.UseVisualStyleBackColor = True
        '
        'txtMost
        '
        Me.txtMost.ConvertNaNToZero = True
        Me.txtMost.EntryType = Bratemex.MyControls.TextBox.enEntryType.ReadOnly
        resources.ApplyResources(Me.txtMost, "txtMost")
        Me.txtMost.Location = New System.Drawing.Point(230, 41)
        Me.txtMost.Name = "txtMost"
        Me.txtMost.Size = New System.Drawing.Size(250, 20)
        Me.txtMost.TabIndex = 3
        '
        'lblNazev
        '
        Me.lblNazev.AutoEllipsis = True
        Me.lblNazev.Location = New System.Drawing.Point(12, 71)
        Me.lblNazev.Name = "lblNazev"
        Me.lblNazev.Size = New System.Drawing.Size(210, 18)
        Me.lblNazev.TabIndex = 4
        resources.ApplyResources(Me.lblNazev, "lblNazev")
        '
        'lblVrstvaName
        '
        Me.lblVrstvaName.AutoEllipsis = True
        Me.lblVrstvaName.Location = New System.Drawing.Point(230, 68)
        Me.lblVrstvaName.Name = "lblVrstvaName"
        Me.lblVrstvaName.Size = New System.Drawing.Size(250, 20)
        Me.lblVrstvaName.TabIndex = 5
        Me.lblVrstvaName.Text = ""
        '
        'lblWidth
        '
        Me.lblWidth.AutoEllipsis = True
        Me.lblWidth.Location = New System.Drawing.Point(12, 99)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(210, 18)
        Me.lblWidth.TabIndex = 6
        resources.ApplyResources(Me.lblWidth, "lblWidth")
        '
        'txtWidth
        '
        Me.txtWidth.ConvertNaNToZero = True
        Me.txtWidth.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtWidth.Location = New System.Drawing.Point(230, 96)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(150, 20)
        Me.txtWidth.TabIndex = 7
        '
        'lblMostA
        '
        Me.lblMostA.AutoEllipsis = True
        Me.lblMostA.Location = New System.Drawing.Point(12, 127)
        Me.lblMostA.Name = "lblMostA"
        Me.lblMostA.Size = New System.Drawing.Size(210, 18)
        Me.lblMostA.TabIndex = 8
        resources.ApplyResources(Me.lblMostA, "lblMostA")
        '
        'txtMostA
        '
        Me.txtMostA.ConvertNaNToZero = True
        Me.txtMostA.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtMostA.Location = New System.Drawing.Point(230, 124)
        Me.txtMostA.Name = "txtMostA"
        Me.txtMostA.Size = New System.Drawing.Size(150, 20)
        Me.txtMostA.TabIndex = 9
        '
        'lblMostB
        '
        Me.lblMostB.AutoEllipsis = True
        Me.lblMostB.Location = New System.Drawing.Point(12, 155)
        Me.lblMostB.Name = "lblMostB"
        Me.lblMostB.Size = New System.Drawing.Size(210, 18)
        Me.lblMostB.TabIndex = 10
        resources.ApplyResources(Me.lblMostB, "lblMostB")
        '
        'txtMostB
        '
        Me.txtMostB.ConvertNaNToZero = True
        Me.txtMostB.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtMostB.Location = New System.Drawing.Point(230, 152)
        Me.txtMostB.Name = "txtMostB"
        Me.txtMostB.Size = New System.Drawing.Size(150, 20)
        Me.txtMostB.TabIndex = 11
        '
        'lblRoztecA
        '
        Me.lblRoztecA.AutoEllipsis = True
        Me.lblRoztecA.Location = New System.Drawing.Point(12, 183)
        Me.lblRoztecA.Name = "lblRoztecA"
        Me.lblRoztecA.Size = New System.Drawing.Size(210, 18)
        Me.lblRoztecA.TabIndex = 12
        resources.ApplyResources(Me.lblRoztecA, "lblRoztecA")
        '
        'txtRoztecA
        '
        Me.txtRoztecA.ConvertNaNToZero = True
        Me.txtRoztecA.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtRoztecA.Location = New System.Drawing.Point(230, 180)
        Me.txtRoztecA.Name = "txtRoztecA"
        Me.txtRoztecA.Size = New System.Drawing.Size(150, 20)
        Me.txtRoztecA.TabIndex = 13
        '
        'lblRoztecB
        '
        Me.lblRoztecB.AutoEllipsis = True
        Me.lblRoztecB.Location = New System.Drawing.Point(12, 211)
        Me.lblRoztecB.Name = "lblRoztecB"
        Me.lblRoztecB.Size = New System.Drawing.Size(210, 18)
        Me.lblRoztecB.TabIndex = 14
        resources.ApplyResources(Me.lblRoztecB, "lblRoztecB")
        '
        'txtRoztecB
        '
        Me.txtRoztecB.ConvertNaNToZero = True
        Me.txtRoztecB.EntryType = Bratemex.MyControls.TextBox.enEntryType.Num
        Me.txtRoztecB.Location = New System.Drawing.Point(230, 208)
        Me.txtRoztecB.Name = "txtRoztecB"
        Me.txtRoztecB.Size = New System.Drawing.Size(150, 20)
        Me.txtRoztecB.TabIndex = 15
        '
        'lblEkvLambda
        '
        Me.lblEkvLambda.AutoEllipsis = True
        Me.lblEkvLambda.Location = New System.Drawing.Point(12, 239)
        Me.lblEkvLambda.Name = "lblEkvLambda"
        Me.lblEkvLambda.Size = New System.Drawing.Size(210, 18)
        Me.lblEkvLambda.TabIndex = 16
        resources.ApplyResources(Me.lblEkvLambda, "lblEkvLambda")
        '
        'txtEkvLambda
        '
        Me.txtEkvLambda.ConvertNaNToZero = True
        Me.txtEkvLambda.EntryType = Bratemex.MyControls.TextBox.enEntryType.ReadOnly
        resources.ApplyResources(Me.txtEkvLambda, "txtEkvLambda")
        Me.txtEkvLambda.Location = New System.Drawing.Point(230, 236)
        Me.txtEkvLambda.Name = "txtEkvLambda"
        Me.txtEkvLambda.Size = New System.Drawing.Size(150, 20)
        Me.txtEkvLambda.TabIndex = 17
        '
        'lblEkvMju
        '
        Me.lblEkvMju.AutoEllipsis = True
        Me.lblEkvMju.Location = New System.Drawing.Point(12, 267)
        Me.lblEkvMju.Name = "lblEkvMju"
        Me.lblEkvMju.Size = New System.Drawing.Size(210, 18)
        Me.lblEkvMju.TabIndex = 18
        resources.ApplyResources(Me.lblEkvMju, "lblEkvMju")
        '
        'txtEkvMju
        '
        Me.txtEkvMju.ConvertNaNToZero = True
        Me.txtEkvMju.EntryType = Bratemex.MyControls.TextBox.enEntryType.ReadOnly
        resources.ApplyResources(Me.txtEkvMju, "txtEkvMju")
        Me.txtEkvMju.Location = New System.Drawing.Point(230, 264)
        Me.txtEkvMju.Name = "txtEkvMju"
        Me.txtEkvMju.Size = New System.Drawing.Size(150, 20)
        Me.txtEkvMju.TabIndex = 19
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
        'frmAddBodove
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 329)
        Me.Controls.Add(Me.btnSelectMatrice)
        Me.Controls.Add(Me.txtMatrice)
        Me.Controls.Add(Me.btnSelectMost)
        Me.Controls.Add(Me.txtMost)
        Me.Controls.Add(Me.lblNazev)
        Me.Controls.Add(Me.lblVrstvaName)
        Me.Controls.Add(Me.lblWidth)
        Me.Controls.Add(Me.txtWidth)
        Me.Controls.Add(Me.lblMostA)
        Me.Controls.Add(Me.txtMostA)
        Me.Controls.Add(Me.lblMostB)
        Me.Controls.Add(Me.txtMostB)
        Me.Controls.Add(Me.lblRoztecA)
        Me.Controls.Add(Me.txtRoztecA)
        Me.Controls.Add(Me.lblRoztecB)
        Me.Controls.Add(Me.txtRoztecB)
        Me.Controls.Add(Me.lblEkvLambda)
        Me.Controls.Add(Me.txtEkvLambda)
        Me.Controls.Add(Me.lblEkvMju)
        Me.Controls.Add(Me.txtEkvMju)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddBodove"
        Me.ShowInTaskbar = False
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSelectMatrice As System.Windows.Forms.Button
    Friend WithEvents txtMatrice As Bratemex.MyControls.TextBox
    Friend WithEvents btnSelectMost As System.Windows.Forms.Button
    Friend WithEvents txtMost As Bratemex.MyControls.TextBox
    Friend WithEvents lblNazev As System.Windows.Forms.Label
    Friend WithEvents lblVrstvaName As System.Windows.Forms.Label
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents txtWidth As Bratemex.MyControls.TextBox
    Friend WithEvents lblMostA As System.Windows.Forms.Label
    Friend WithEvents txtMostA As Bratemex.MyControls.TextBox
    Friend WithEvents lblMostB As System.Windows.Forms.Label
    Friend WithEvents txtMostB As Bratemex.MyControls.TextBox
    Friend WithEvents lblRoztecA As System.Windows.Forms.Label
    Friend WithEvents txtRoztecA As Bratemex.MyControls.TextBox
    Friend WithEvents lblRoztecB As System.Windows.Forms.Label
    Friend WithEvents txtRoztecB As Bratemex.MyControls.TextBox
    Friend WithEvents lblEkvLambda As System.Windows.Forms.Label
    Friend WithEvents txtEkvLambda As Bratemex.MyControls.TextBox
    Friend WithEvents lblEkvMju As System.Windows.Forms.Label
    Friend WithEvents txtEkvMju As Bratemex.MyControls.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
