<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIsCalculating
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIsCalculating))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblInfoText = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIterace = New System.Windows.Forms.TextBox()
        Me.txtNejistota = New System.Windows.Forms.TextBox()
        Me.txtSit = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTokTotal = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtObdobi = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtKondenzace = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.Label1.UseWaitCursor = True
        '
        'lblInfoText
        '
        resources.ApplyResources(Me.lblInfoText, "lblInfoText")
        Me.lblInfoText.Name = "lblInfoText"
        Me.lblInfoText.UseWaitCursor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.Label3.UseWaitCursor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.Label4.UseWaitCursor = True
        '
        'txtIterace
        '
        resources.ApplyResources(Me.txtIterace, "txtIterace")
        Me.txtIterace.Name = "txtIterace"
        Me.txtIterace.UseWaitCursor = True
        '
        'txtNejistota
        '
        resources.ApplyResources(Me.txtNejistota, "txtNejistota")
        Me.txtNejistota.Name = "txtNejistota"
        Me.txtNejistota.UseWaitCursor = True
        '
        'txtSit
        '
        resources.ApplyResources(Me.txtSit, "txtSit")
        Me.txtSit.Name = "txtSit"
        Me.txtSit.UseWaitCursor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.Label2.UseWaitCursor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.Label5.UseWaitCursor = True
        '
        'txtTokTotal
        '
        resources.ApplyResources(Me.txtTokTotal, "txtTokTotal")
        Me.txtTokTotal.Name = "txtTokTotal"
        Me.txtTokTotal.UseWaitCursor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.Label6.UseWaitCursor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        Me.Label7.UseWaitCursor = True
        '
        'txtObdobi
        '
        resources.ApplyResources(Me.txtObdobi, "txtObdobi")
        Me.txtObdobi.Name = "txtObdobi"
        Me.txtObdobi.UseWaitCursor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.Label8.UseWaitCursor = True
        '
        'txtKondenzace
        '
        resources.ApplyResources(Me.txtKondenzace, "txtKondenzace")
        Me.txtKondenzace.Name = "txtKondenzace"
        Me.txtKondenzace.UseWaitCursor = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        Me.Label9.UseWaitCursor = True
        '
        'frmIsCalculating
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtKondenzace)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtTokTotal)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblInfoText)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSit)
        Me.Controls.Add(Me.txtIterace)
        Me.Controls.Add(Me.txtObdobi)
        Me.Controls.Add(Me.txtNejistota)
        Me.MaximizeBox = False
        Me.Name = "frmIsCalculating"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.UseWaitCursor = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNejistota As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblInfoText As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtIterace As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSit As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTokTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtObdobi As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents txtKondenzace As System.Windows.Forms.TextBox
End Class
