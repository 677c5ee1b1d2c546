Imports System
Imports System.Windows
Imports System.Windows.Automation
Imports System.Windows.Controls
Imports System.Windows.Ink
Imports System.Windows.Input
Imports System.Windows.Markup
Imports System.Windows.Media.Animation
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls.Primitives

Partial Public Class OutputWindow
    Inherits System.Windows.Window
    Implements System.Windows.Markup.IComponentConnector
    
    Friend WithEvents grdMainGrid As System.Windows.Controls.Grid
    
    Friend WithEvents Viewport1 As System.Windows.Controls.Viewport3D
    
    Friend WithEvents Camera1 As System.Windows.Media.Media3D.PerspectiveCamera
    
    Friend WithEvents dirLightMain As System.Windows.Media.Media3D.DirectionalLight
    
    Friend WithEvents ViewportContextMenu As System.Windows.Controls.ContextMenu
    
    Friend WithEvents cmnuAddBlock As System.Windows.Controls.MenuItem
    
    Friend WithEvents cmnuAddBoundary As System.Windows.Controls.MenuItem
    
    Friend WithEvents cmnuEditBlock As System.Windows.Controls.MenuItem
    
    Friend WithEvents cmnuEditBoundary As System.Windows.Controls.MenuItem
    
    Friend WithEvents cmnuRotateBlock As System.Windows.Controls.MenuItem
    
    Friend WithEvents rbShowKce1 As System.Windows.Controls.RadioButton
    
    Friend WithEvents rbShowHeatMap1 As System.Windows.Controls.RadioButton
    
    Friend WithEvents rbShowMoistMap1 As System.Windows.Controls.RadioButton
    
    Friend WithEvents rbShowRhMap1 As System.Windows.Controls.RadioButton
    
    Friend WithEvents rbShowBoundary1 As System.Windows.Controls.RadioButton
    
    Friend WithEvents cmnuResetView As System.Windows.Controls.MenuItem
    
    Friend WithEvents btnSelectByMouse1 As System.Windows.Controls.Button
    
    Friend WithEvents btnDeleteByMouse1 As System.Windows.Controls.Button
    
    Friend WithEvents btnExposeByMouse1 As System.Windows.Controls.Button
    
    Friend WithEvents btnRotateCamera1 As System.Windows.Controls.Button
    
    Friend WithEvents btnMoveCamera1 As System.Windows.Controls.Button
    
    Friend WithEvents btnShowDetails1 As System.Windows.Controls.Button
    
    Friend WithEvents Viewport1Canvas As System.Windows.Controls.Canvas
    
    Friend WithEvents thBod As System.Windows.Controls.Primitives.Thumb
    
    Friend WithEvents sbVertical As System.Windows.Controls.Primitives.ScrollBar
    
    Friend WithEvents sbHorizontal As System.Windows.Controls.Primitives.ScrollBar
    
    Friend WithEvents slRotateVertical As System.Windows.Controls.Slider
    
    Friend WithEvents slRotateHorizontal As System.Windows.Controls.Slider
    
    Friend WithEvents MainCanvas As System.Windows.Controls.Canvas
    
    Friend WithEvents lblPosition As System.Windows.Controls.Label
    
    Friend WithEvents lblInfo As System.Windows.Controls.Label
    
    Friend WithEvents mainMenu As System.Windows.Controls.Menu
    
    Friend WithEvents btnUndo As System.Windows.Controls.Button
    
    Friend WithEvents btnRedo As System.Windows.Controls.Button
    
    Friend WithEvents btnHelp As System.Windows.Controls.Button
    
    Friend WithEvents btnSelectByMouse As System.Windows.Controls.Button
    
    Friend WithEvents btnDeleteByMouse As System.Windows.Controls.Button
    
    Friend WithEvents btnExposeByMouse As System.Windows.Controls.Button
    
    Friend WithEvents btnRotateCamera As System.Windows.Controls.Button
    
    Friend WithEvents btnMoveCamera As System.Windows.Controls.Button
    
    Friend WithEvents btnShowDetails As System.Windows.Controls.Button
    
    Friend WithEvents gbZobrazeni As System.Windows.Controls.GroupBox
    
    Friend WithEvents rbShowKce As System.Windows.Controls.RadioButton
    
    Friend WithEvents rbShowHeatMap As System.Windows.Controls.RadioButton
    
    Friend WithEvents rbShowMoistMap As System.Windows.Controls.RadioButton
    
    Friend WithEvents rbShowRhMap As System.Windows.Controls.RadioButton
    
    Friend WithEvents rbShowBoundary As System.Windows.Controls.RadioButton
    
    Friend WithEvents stpObdobi As System.Windows.Controls.StackPanel
    
    Friend WithEvents btnMinus As System.Windows.Controls.Button
    
    Friend WithEvents txtObdobi As System.Windows.Controls.TextBox
    
    Friend WithEvents btnPlus As System.Windows.Controls.Button
    
    Friend WithEvents gbShowMesh As System.Windows.Controls.GroupBox
    
    Friend WithEvents rbShowNoneMesh As System.Windows.Controls.RadioButton
    
    Friend WithEvents rbShowBasicMesh As System.Windows.Controls.RadioButton
    
    Friend WithEvents rbShowActualMesh As System.Windows.Controls.RadioButton
    
    Friend WithEvents btnResetView As System.Windows.Controls.Button
    
    Friend WithEvents gbEditace As System.Windows.Controls.GroupBox
    
    Friend WithEvents btnAddBlock As System.Windows.Controls.Button
    
    Friend WithEvents btnEditBlock As System.Windows.Controls.Button
    
    Friend WithEvents btnRotateBlock As System.Windows.Controls.Button
    
    Friend WithEvents btnAddBoundary As System.Windows.Controls.Button
    
    Friend WithEvents btnEditBoundary As System.Windows.Controls.Button
    
    Friend WithEvents sbar As System.Windows.Controls.Primitives.StatusBar
    
    Friend WithEvents lblHelp As System.Windows.Controls.Label
    
    Friend WithEvents progressBar1 As System.Windows.Controls.ProgressBar
    
    Friend WithEvents lblPresnost As System.Windows.Controls.Label
    
    Friend WithEvents btnStop As System.Windows.Controls.Button
    
    Private _contentLoaded As Boolean
    
    '''<summary>
    '''InitializeComponent
    '''</summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("PresentationBuildTasks", "4.0.0.0")>  _
    Public Sub InitializeComponent() Implements System.Windows.Markup.IComponentConnector.InitializeComponent
        If _contentLoaded Then
            Return
        End If
        _contentLoaded = true
        Dim resourceLocater As System.Uri = New System.Uri("/KI-Real;component/outputwindow.xaml", System.UriKind.Relative)
        
        System.Windows.Application.LoadComponent(Me, resourceLocater)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("PresentationBuildTasks", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Sub Connect(ByVal connectionId As Integer, ByVal target As Object) Implements System.Windows.Markup.IComponentConnector.Connect
        If (connectionId = 1) Then
            Me.grdMainGrid = CType(target,System.Windows.Controls.Grid)
            Return
        End If
        If (connectionId = 2) Then
            Me.Viewport1 = CType(target,System.Windows.Controls.Viewport3D)
            AddHandler Me.Viewport1.MouseUp, New System.Windows.Input.MouseButtonEventHandler(AddressOf Me.OnViewportMouseUp)
            AddHandler Me.Viewport1.MouseDown, New System.Windows.Input.MouseButtonEventHandler(AddressOf Me.OnViewportMouseDown)
            AddHandler Me.Viewport1.MouseMove, New System.Windows.Input.MouseEventHandler(AddressOf Me.OnViewportMouseMove)
            AddHandler Me.Viewport1.MouseLeave, New System.Windows.Input.MouseEventHandler(AddressOf Me.OnVieportMouseLeave)
            Return
        End If
        If (connectionId = 3) Then
            Me.Camera1 = CType(target,System.Windows.Media.Media3D.PerspectiveCamera)
            Return
        End If
        If (connectionId = 4) Then
            Me.dirLightMain = CType(target,System.Windows.Media.Media3D.DirectionalLight)
            Return
        End If
        If (connectionId = 5) Then
            Me.ViewportContextMenu = CType(target,System.Windows.Controls.ContextMenu)
            Return
        End If
        If (connectionId = 6) Then
            Me.cmnuAddBlock = CType(target,System.Windows.Controls.MenuItem)
            Return
        End If
        If (connectionId = 7) Then
            Me.cmnuAddBoundary = CType(target,System.Windows.Controls.MenuItem)
            Return
        End If
        If (connectionId = 8) Then
            Me.cmnuEditBlock = CType(target,System.Windows.Controls.MenuItem)
            Return
        End If
        If (connectionId = 9) Then
            Me.cmnuEditBoundary = CType(target,System.Windows.Controls.MenuItem)
            Return
        End If
        If (connectionId = 10) Then
            Me.cmnuRotateBlock = CType(target,System.Windows.Controls.MenuItem)
            Return
        End If
        If (connectionId = 11) Then
            Me.rbShowKce1 = CType(target,System.Windows.Controls.RadioButton)
            Return
        End If
        If (connectionId = 12) Then
            Me.rbShowHeatMap1 = CType(target,System.Windows.Controls.RadioButton)
            Return
        End If
        If (connectionId = 13) Then
            Me.rbShowMoistMap1 = CType(target,System.Windows.Controls.RadioButton)
            Return
        End If
        If (connectionId = 14) Then
            Me.rbShowRhMap1 = CType(target,System.Windows.Controls.RadioButton)
            Return
        End If
        If (connectionId = 15) Then
            Me.rbShowBoundary1 = CType(target,System.Windows.Controls.RadioButton)
            Return
        End If
        If (connectionId = 16) Then
            Me.cmnuResetView = CType(target,System.Windows.Controls.MenuItem)
            Return
        End If
        If (connectionId = 17) Then
            Me.btnSelectByMouse1 = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 18) Then
            Me.btnDeleteByMouse1 = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 19) Then
            Me.btnExposeByMouse1 = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 20) Then
            Me.btnRotateCamera1 = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 21) Then
            Me.btnMoveCamera1 = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 22) Then
            Me.btnShowDetails1 = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 23) Then
            Me.Viewport1Canvas = CType(target,System.Windows.Controls.Canvas)
            Return
        End If
        If (connectionId = 24) Then
            Me.thBod = CType(target,System.Windows.Controls.Primitives.Thumb)
            Return
        End If
        If (connectionId = 25) Then
            Me.sbVertical = CType(target,System.Windows.Controls.Primitives.ScrollBar)
            Return
        End If
        If (connectionId = 26) Then
            Me.sbHorizontal = CType(target,System.Windows.Controls.Primitives.ScrollBar)
            Return
        End If
        If (connectionId = 27) Then
            Me.slRotateVertical = CType(target,System.Windows.Controls.Slider)
            Return
        End If
        If (connectionId = 28) Then
            Me.slRotateHorizontal = CType(target,System.Windows.Controls.Slider)
            Return
        End If
        If (connectionId = 29) Then
            Me.MainCanvas = CType(target,System.Windows.Controls.Canvas)
            Return
        End If
        If (connectionId = 30) Then
            Me.lblPosition = CType(target,System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 31) Then
            Me.lblInfo = CType(target,System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 32) Then
            Me.mainMenu = CType(target,System.Windows.Controls.Menu)
            Return
        End If
        If (connectionId = 33) Then
            Me.btnUndo = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 34) Then
            Me.btnRedo = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 35) Then
            Me.btnHelp = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 36) Then
            Me.btnSelectByMouse = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 37) Then
            Me.btnDeleteByMouse = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 38) Then
            Me.btnExposeByMouse = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 39) Then
            Me.btnRotateCamera = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 40) Then
            Me.btnMoveCamera = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 41) Then
            Me.btnShowDetails = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 42) Then
            Me.gbZobrazeni = CType(target,System.Windows.Controls.GroupBox)
            Return
        End If
        If (connectionId = 43) Then
            Me.rbShowKce = CType(target,System.Windows.Controls.RadioButton)
            Return
        End If
        If (connectionId = 44) Then
            Me.rbShowHeatMap = CType(target,System.Windows.Controls.RadioButton)
            Return
        End If
        If (connectionId = 45) Then
            Me.rbShowMoistMap = CType(target,System.Windows.Controls.RadioButton)
            Return
        End If
        If (connectionId = 46) Then
            Me.rbShowRhMap = CType(target,System.Windows.Controls.RadioButton)
            Return
        End If
        If (connectionId = 47) Then
            Me.rbShowBoundary = CType(target,System.Windows.Controls.RadioButton)
            Return
        End If
        If (connectionId = 48) Then
            Me.stpObdobi = CType(target,System.Windows.Controls.StackPanel)
            Return
        End If
        If (connectionId = 49) Then
            Me.btnMinus = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 50) Then
            Me.txtObdobi = CType(target,System.Windows.Controls.TextBox)
            Return
        End If
        If (connectionId = 51) Then
            Me.btnPlus = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 52) Then
            Me.gbShowMesh = CType(target,System.Windows.Controls.GroupBox)
            Return
        End If
        If (connectionId = 53) Then
            Me.rbShowNoneMesh = CType(target,System.Windows.Controls.RadioButton)
            Return
        End If
        If (connectionId = 54) Then
            Me.rbShowBasicMesh = CType(target,System.Windows.Controls.RadioButton)
            Return
        End If
        If (connectionId = 55) Then
            Me.rbShowActualMesh = CType(target,System.Windows.Controls.RadioButton)
            Return
        End If
        If (connectionId = 56) Then
            Me.btnResetView = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 57) Then
            Me.gbEditace = CType(target,System.Windows.Controls.GroupBox)
            Return
        End If
        If (connectionId = 58) Then
            Me.btnAddBlock = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 59) Then
            Me.btnEditBlock = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 60) Then
            Me.btnRotateBlock = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 61) Then
            Me.btnAddBoundary = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 62) Then
            Me.btnEditBoundary = CType(target,System.Windows.Controls.Button)
            Return
        End If
        If (connectionId = 63) Then
            Me.sbar = CType(target,System.Windows.Controls.Primitives.StatusBar)
            Return
        End If
        If (connectionId = 64) Then
            Me.lblHelp = CType(target,System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 65) Then
            Me.progressBar1 = CType(target,System.Windows.Controls.ProgressBar)
            Return
        End If
        If (connectionId = 66) Then
            Me.lblPresnost = CType(target,System.Windows.Controls.Label)
            Return
        End If
        If (connectionId = 67) Then
            Me.btnStop = CType(target,System.Windows.Controls.Button)
            Return
        End If
        Me._contentLoaded = true
    End Sub
End Class
