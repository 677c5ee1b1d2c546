<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMoznosti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMoznosti))
        Me.lblMoznostiJazyk = New System.Windows.Forms.Label()
        Me.cbMoznostiJazyk = New System.Windows.Forms.ComboBox()
        Me.lblMoznostiAdresar = New System.Windows.Forms.Label()
        Me.txtMoznostiAdresar = New System.Windows.Forms.TextBox()
        Me.btnMoznostiAdresar = New System.Windows.Forms.Button()
        Me.lblMoznostiEmail = New System.Windows.Forms.Label()
        Me.txtMoznostiEmail = New System.Windows.Forms.TextBox()
        Me.lblMoznostiHeslo = New System.Windows.Forms.Label()
        Me.txtMoznostiHeslo = New System.Windows.Forms.TextBox()
        Me.btnMoznostiOK = New System.Windows.Forms.Button()
        Me.btnMoznostiStorno = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblMoznostiJazyk
        '
        Me.lblMoznostiJazyk.AutoSize = True
        Me.lblMoznostiJazyk.Location = New System.Drawing.Point(12, 15)
        Me.lblMoznostiJazyk.Name = "lblMoznostiJazyk"
        resources.ApplyResources(Me.lblMoznostiJazyk, "lblMoznostiJazyk")
        '
        'cbMoznostiJazyk
        '
        Me.cbMoznostiJazyk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMoznostiJazyk.Items.AddRange(New Object() {"Čeština (cs-CZ)", "English (en-US)"})
        Me.cbMoznostiJazyk.Location = New System.Drawing.Point(140, 12)
        Me.cbMoznostiJazyk.Name = "cbMoznostiJazyk"
        Me.cbMoznostiJazyk.Size = New System.Drawing.Size(200, 21)
        Me.cbMoznostiJazyk.TabIndex = 0
        '
        'lblMoznostiAdresar
        '
        Me.lblMoznostiAdresar.AutoSize = True
        Me.lblMoznostiAdresar.Location = New System.Drawing.Point(12, 48)
        Me.lblMoznostiAdresar.Name = "lblMoznostiAdresar"
        resources.ApplyResources(Me.lblMoznostiAdresar, "lblMoznostiAdresar")
        '
        'txtMoznostiAdresar
        '
        Me.txtMoznostiAdresar.Location = New System.Drawing.Point(140, 45)
        Me.txtMoznostiAdresar.Name = "txtMoznostiAdresar"
        Me.txtMoznostiAdresar.Size = New System.Drawing.Size(290, 20)
        Me.txtMoznostiAdresar.TabIndex = 1
        '
        'btnMoznostiAdresar
        '
        Me.btnMoznostiAdresar.Location = New System.Drawing.Point(436, 43)
        Me.btnMoznostiAdresar.Name = "btnMoznostiAdresar"
        Me.btnMoznostiAdresar.Size = New System.Drawing.Size(30, 23)
        Me.btnMoznostiAdresar.TabIndex = 2
        Me.btnMoznostiAdresar.Text = "..."
        '
        'lblMoznostiEmail
        '
        Me.lblMoznostiEmail.AutoSize = True
        Me.lblMoznostiEmail.Location = New System.Drawing.Point(12, 81)
        Me.lblMoznostiEmail.Name = "lblMoznostiEmail"
        resources.ApplyResources(Me.lblMoznostiEmail, "lblMoznostiEmail")
        '
        'txtMoznostiEmail
        '
        Me.txtMoznostiEmail.Location = New System.Drawing.Point(140, 78)
        Me.txtMoznostiEmail.Name = "txtMoznostiEmail"
        Me.txtMoznostiEmail.Size = New System.Drawing.Size(326, 20)
        Me.txtMoznostiEmail.TabIndex = 3
        '
        'lblMoznostiHeslo
        '
        Me.lblMoznostiHeslo.AutoSize = True
        Me.lblMoznostiHeslo.Location = New System.Drawing.Point(12, 114)
        Me.lblMoznostiHeslo.Name = "lblMoznostiHeslo"
        resources.ApplyResources(Me.lblMoznostiHeslo, "lblMoznostiHeslo")
        '
        'txtMoznostiHeslo
        '
        Me.txtMoznostiHeslo.Location = New System.Drawing.Point(140, 111)
        Me.txtMoznostiHeslo.Name = "txtMoznostiHeslo"
        Me.txtMoznostiHeslo.Size = New System.Drawing.Size(326, 20)
        Me.txtMoznostiHeslo.TabIndex = 4
        '
        'btnMoznostiOK
        '
        Me.btnMoznostiOK.Location = New System.Drawing.Point(310, 150)
        Me.btnMoznostiOK.Name = "btnMoznostiOK"
        Me.btnMoznostiOK.Size = New System.Drawing.Size(75, 23)
        Me.btnMoznostiOK.TabIndex = 5
        Me.btnMoznostiOK.Text = "OK"
        '
        'btnMoznostiStorno
        '
        Me.btnMoznostiStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnMoznostiStorno.Location = New System.Drawing.Point(391, 150)
        Me.btnMoznostiStorno.Name = "btnMoznostiStorno"
        Me.btnMoznostiStorno.Size = New System.Drawing.Size(75, 23)
        Me.btnMoznostiStorno.TabIndex = 6
        resources.ApplyResources(Me.btnMoznostiStorno, "btnMoznostiStorno")
        '
        'frmMoznosti
        '
        Me.AcceptButton = Me.btnMoznostiOK
        Me.CancelButton = Me.btnMoznostiStorno
        Me.ClientSize = New System.Drawing.Size(480, 186)
        Me.Controls.Add(Me.lblMoznostiJazyk)
        Me.Controls.Add(Me.cbMoznostiJazyk)
        Me.Controls.Add(Me.lblMoznostiAdresar)
        Me.Controls.Add(Me.txtMoznostiAdresar)
        Me.Controls.Add(Me.btnMoznostiAdresar)
        Me.Controls.Add(Me.lblMoznostiEmail)
        Me.Controls.Add(Me.txtMoznostiEmail)
        Me.Controls.Add(Me.lblMoznostiHeslo)
        Me.Controls.Add(Me.txtMoznostiHeslo)
        Me.Controls.Add(Me.btnMoznostiOK)
        Me.Controls.Add(Me.btnMoznostiStorno)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMoznosti"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMoznostiJazyk As System.Windows.Forms.Label
    Friend WithEvents cbMoznostiJazyk As System.Windows.Forms.ComboBox
    Friend WithEvents lblMoznostiAdresar As System.Windows.Forms.Label
    Friend WithEvents txtMoznostiAdresar As System.Windows.Forms.TextBox
    Friend WithEvents btnMoznostiAdresar As System.Windows.Forms.Button
    Friend WithEvents lblMoznostiEmail As System.Windows.Forms.Label
    Friend WithEvents txtMoznostiEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblMoznostiHeslo As System.Windows.Forms.Label
    Friend WithEvents txtMoznostiHeslo As System.Windows.Forms.TextBox
    Friend WithEvents btnMoznostiOK As System.Windows.Forms.Button
    Friend WithEvents btnMoznostiStorno As System.Windows.Forms.Button
End Class
