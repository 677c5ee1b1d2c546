Imports Meta.Numerics
Imports System.ComponentModel
Imports System.Drawing
Imports Bratemex.Constants
Imports Bratemex.ExtensionMethods

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

#Region "Fields"

#Region "Delegates"
    ''' <summary>
    ''' A method passed through this delegate must take exactly a period and a moisture flag, in
    ''' that order.
    ''' </summary>
    Private Delegate Sub CreateColorMapsFunctionDelegate(obdobi As Blocks3D.enObdobi, bMoist As Boolean)
#End Region

#End Region

    ''' <summary>
    ''' The guide of the MDIParent1 menu (called late-bound on the active task window): shows the
    ''' help panel of the 3D window.
    ''' </summary>
    Public Sub pruvodce()
        OutputWindow1.help.Show()
        OutputWindow1.help.BringToFront()
    End Sub

    ''' <summary>
    ''' The right button on the climate wizard opens the help panel; the left one runs the wizard
    ''' through Click.
    ''' </summary>
    Private Sub btnKlimaPruvodce_MouseUp(sender As Object, e As MouseEventArgs) Handles btnKlimaPruvodce.MouseUp
        If e.Button = MouseButtons.Right Then pruvodce()
    End Sub

    ''' <summary>
    ''' The help of the picture under the mouse (its tooltip) is shown in the help line of the 3D
    ''' window, as frmKlimaVenkovni shows a tooltip in its status line.
    ''' </summary>
    Private Sub pbAdd_MouseMove(sender As Object, e As MouseEventArgs) Handles pbAdd3DVrstvu.MouseMove, pbAddBodove_mosty.MouseMove, pbAddHmozdinky.MouseMove, pbAddHomogenni.MouseMove, pbAddKlimaPlus.MouseMove, pbAddKrokve.MouseMove, pbAddStandardKlima.MouseMove
        OutputWindow1.lblHelp.Content = ToolTip1.GetToolTip(CType(sender, Control))
        bNapovedaObrazku = True
    End Sub

    ''' <summary>True while the help line shows the tooltip of a picture of this window.</summary>
    Private bNapovedaObrazku As Boolean

    ''' <summary>Off the pictures their help is cleared; another message (e.g. Hotovo) stays.</summary>
    Private Sub frmInput_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If bNapovedaObrazku Then
            OutputWindow1.lblHelp.Content = ""
            bNapovedaObrazku = False
        End If
    End Sub

    ''' <summary>
    ''' A changed dimension goes into the model: CreateMeshFromDgwRows reads the dimensions of the
    ''' stretchable directions from these fields and then writes the model's real ones into them.
    ''' </summary>
    Private Sub txtRozmer_Leave(sender As Object, e As EventArgs) Handles txtRozmerX.Leave, txtRozmerY.Leave, txtRozmerZ.Leave
        Dim rozmer As Double
        With OutputWindow1.MeshBlock1
            If sender Is txtRozmerX Then
                rozmer = .Max.X - .Min.X
            ElseIf sender Is txtRozmerY Then
                rozmer = .Max.Y - .Min.Y
            Else
                rozmer = .Max.Z - .Min.Z
            End If
        End With
        If Math.Round(rozmer * 1000, 1) = CDbl(CType(sender, MyControls.TextBox).GetText) Then Exit Sub
        CreateMeshFromDgwRows()
        bUlohaJeVypoctena = False
    End Sub
End Class
''' <summary>
''' Metoda zabranujici likaci threadu pri zmene stavu user controlky v s multiThread
''' </summary>
''' <remarks></remarks>
Public Module ExtensionMethods
#Region "Fields"
    ''' <summary>
    ''' The body is left empty on purpose, because only queuing this delegate matters. It is kept in
    ''' one shared instance, so each Refresh call does not allocate a new lambda.
    ''' </summary>
    Public EmptyDelegate As System.Action = Sub()
                                            End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Invoking an empty action at Render priority makes the dispatcher first run the queued work
    ''' at Render priority and above. Pending layout and drawing of the element then happen before
    ''' the call returns. Invoke is synchronous, so calling this from another thread blocks that
    ''' thread until the UI thread has processed the queue.
    ''' </summary>
    Public Sub Refresh(ByVal uiElement As System.Windows.UIElement)
        uiElement.Dispatcher.Invoke(System.Windows.Threading.DispatcherPriority.Render, EmptyDelegate)
    End Sub
#End Region
End Module
