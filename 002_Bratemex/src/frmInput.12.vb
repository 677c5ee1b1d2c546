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
