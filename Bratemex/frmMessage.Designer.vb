<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMessage))
        Me.pbObrazek = New System.Windows.Forms.PictureBox()
        Me.flpMessage = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnMessageOK = New System.Windows.Forms.Button()
        CType(Me.pbObrazek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpMessage.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbObrazek
        '
        Me.pbObrazek.Dock = System.Windows.Forms.DockStyle.Left
        Me.pbObrazek.Name = "pbObrazek"
        Me.pbObrazek.Size = New System.Drawing.Size(64, 64)
        Me.pbObrazek.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbObrazek.Visible = False
        '
        'flpMessage
        '
        Me.flpMessage.AutoSize = True
        Me.flpMessage.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpMessage.Controls.Add(Me.lblMessage)
        Me.flpMessage.Controls.Add(Me.btnMessageOK)
        Me.flpMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpMessage.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpMessage.Name = "flpMessage"
        Me.flpMessage.Padding = New System.Windows.Forms.Padding(9)
        Me.flpMessage.WrapContents = False
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(3, 3, 3, 12)
        Me.lblMessage.MaximumSize = New System.Drawing.Size(480, 0)
        Me.lblMessage.MinimumSize = New System.Drawing.Size(360, 0)
        Me.lblMessage.Name = "lblMessage"
        '
        'btnMessageOK
        '
        Me.btnMessageOK.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnMessageOK.Name = "btnMessageOK"
        Me.btnMessageOK.Size = New System.Drawing.Size(75, 23)
        Me.btnMessageOK.TabIndex = 0
        resources.ApplyResources(Me.btnMessageOK, "btnMessageOK")
        '
        'frmMessage
        '
        Me.AcceptButton = Me.btnMessageOK
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.flpMessage)
        Me.Controls.Add(Me.pbObrazek)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMessage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.pbObrazek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpMessage.ResumeLayout(False)
        Me.flpMessage.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbObrazek As System.Windows.Forms.PictureBox
    Friend WithEvents flpMessage As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnMessageOK As System.Windows.Forms.Button
End Class
