<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKontakty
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKontakty))
        Me.lblKontaktyFirma = New System.Windows.Forms.Label()
        Me.llKontaktyWeb = New System.Windows.Forms.LinkLabel()
        Me.llKontaktyMail1 = New System.Windows.Forms.LinkLabel()
        Me.llKontaktyMail2 = New System.Windows.Forms.LinkLabel()
        Me.btnKontaktyZavrit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblKontaktyFirma
        '
        Me.lblKontaktyFirma.AutoSize = True
        Me.lblKontaktyFirma.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblKontaktyFirma.Location = New System.Drawing.Point(12, 12)
        Me.lblKontaktyFirma.Name = "lblKontaktyFirma"
        '
        'llKontaktyWeb
        '
        Me.llKontaktyWeb.AutoSize = True
        Me.llKontaktyWeb.Location = New System.Drawing.Point(12, 44)
        Me.llKontaktyWeb.Name = "llKontaktyWeb"
        Me.llKontaktyWeb.TabIndex = 0
        '
        'llKontaktyMail1
        '
        Me.llKontaktyMail1.AutoSize = True
        Me.llKontaktyMail1.Location = New System.Drawing.Point(12, 70)
        Me.llKontaktyMail1.Name = "llKontaktyMail1"
        Me.llKontaktyMail1.TabIndex = 1
        '
        'llKontaktyMail2
        '
        Me.llKontaktyMail2.AutoSize = True
        Me.llKontaktyMail2.Location = New System.Drawing.Point(12, 96)
        Me.llKontaktyMail2.Name = "llKontaktyMail2"
        Me.llKontaktyMail2.TabIndex = 2
        '
        'btnKontaktyZavrit
        '
        Me.btnKontaktyZavrit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnKontaktyZavrit.Location = New System.Drawing.Point(277, 128)
        Me.btnKontaktyZavrit.Name = "btnKontaktyZavrit"
        Me.btnKontaktyZavrit.Size = New System.Drawing.Size(75, 23)
        Me.btnKontaktyZavrit.TabIndex = 3
        Me.btnKontaktyZavrit.Text = "OK"
        '
        'frmKontakty
        '
        Me.CancelButton = Me.btnKontaktyZavrit
        Me.ClientSize = New System.Drawing.Size(364, 163)
        Me.Controls.Add(Me.lblKontaktyFirma)
        Me.Controls.Add(Me.llKontaktyWeb)
        Me.Controls.Add(Me.llKontaktyMail1)
        Me.Controls.Add(Me.llKontaktyMail2)
        Me.Controls.Add(Me.btnKontaktyZavrit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKontakty"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblKontaktyFirma As System.Windows.Forms.Label
    Friend WithEvents llKontaktyWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents llKontaktyMail1 As System.Windows.Forms.LinkLabel
    Friend WithEvents llKontaktyMail2 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnKontaktyZavrit As System.Windows.Forms.Button
End Class
