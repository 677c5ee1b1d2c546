''' <summary>
''' Shows status text during a calculation: each setter writes into a control and calls Update so it
''' repaints at once, and Sit is only stored until lbltext is next set, so Sit must be set first.
''' </summary>
Public Class frmIsCalculating
    Private _iterace As Integer = 0
    Public WriteOnly Property Nejistota As String
        Set(value As String)
            Me.txtNejistota.Text = value
            Update()
        End Set
    End Property
    Private _Sit As String
    Public WriteOnly Property Sit As String
        Set(value As String)
            _Sit = value
        End Set
    End Property


    Public WriteOnly Property lbltext As String
        Set(value As String)
            Me.lblInfoText.Text = value
            ' _Sit reaches the screen only here.
            Me.txtSit.Text = _Sit
            Update()
        End Set
    End Property
    Private _UkoncitVypocet As Boolean = False
    Public ReadOnly Property UkoncitVypocet As Boolean
        Get
            Return _UkoncitVypocet
        End Get
    End Property


    Private Sub frmIsCalculating_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The wait cursor is set once when the form loads.
        Me.Cursor = Cursors.WaitCursor
    End Sub

End Class
