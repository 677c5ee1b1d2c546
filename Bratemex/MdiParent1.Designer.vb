Imports Bratemex.MyControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIParent1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIParent1))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStrechaSikma = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStena = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRoof1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPodlaha1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu3DEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMRU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.UložitVšeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSmazatÚlohu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrepocitat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNápověda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKontakty = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangelog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDomovskáStránka = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucheckForUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuVideotutorialy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPříklady = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKomentářKVýstupnímuProtokolu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrůvodceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSikmaStrecha = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWall = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRoof = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPodlaha = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu3DKce = New System.Windows.Forms.ToolStripMenuItem()
        Me.UspořádatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KaskádněToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VertikálněToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HorizontálněToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IconyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DPohled3DEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNastavení = New System.Windows.Forms.ToolStripMenuItem()
        Me.UživatelskáDatabázeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportovatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportovatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBIMTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSketchUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSketchUpFree = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMožnosti = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.btnUloz = New System.Windows.Forms.ToolStripButton()
        Me.btnOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrepocitat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.btnStena = New System.Windows.Forms.ToolStripButton()
        Me.btnStrecha_sikma = New System.Windows.Forms.ToolStripButton()
        Me.btnStrechaVodor = New System.Windows.Forms.ToolStripButton()
        Me.btnPodlaha = New System.Windows.Forms.ToolStripButton()
        Me.btn3DEditor = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbPodlaha = New System.Windows.Forms.PictureBox()
        Me.pbStrecha_vodorovna = New System.Windows.Forms.PictureBox()
        Me.pbStrechaSikma = New System.Windows.Forms.PictureBox()
        Me.pbStena = New System.Windows.Forms.PictureBox()
        Me.pb3DEditor = New System.Windows.Forms.PictureBox()
        Me.lblVyber = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblSoftName = New System.Windows.Forms.Label()
        Me.lblPotrubi = New System.Windows.Forms.Label()
        Me.lblRDuct = New System.Windows.Forms.Label()
        Me.lblBCyl = New System.Windows.Forms.Label()
        Me.lblCDuct = New System.Windows.Forms.Label()
        Me.lbl3DEditor = New System.Windows.Forms.Label()
        Me.pbSBoil = New System.Windows.Forms.PictureBox()
        Me.lblSBoil = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.pbPodlaha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbStrecha_vodorovna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbStrechaSikma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbStena, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb3DEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSBoil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        resources.ApplyResources(Me.MenuStrip, "MenuStrip")
        Me.MenuStrip.GripMargin = New System.Windows.Forms.Padding(2, 2, 0, 2)
        Me.MenuStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.mnuNápověda, Me.PrůvodceToolStripMenuItem, Me.mnuWindows, Me.mnuTools, Me.EditMenu, Me.ViewMenu, Me.mnuMožnosti, Me.HelpMenu})
        Me.MenuStrip.MdiWindowListItem = Me.mnuWindows
        Me.MenuStrip.Name = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.mnuOpen, Me.mnuMRU, Me.ToolStripSeparator3, Me.mnuSave, Me.mnuSaveAs, Me.UložitVšeToolStripMenuItem, Me.mnuSmazatÚlohu, Me.ToolStripSeparator11, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintSetupToolStripMenuItem, Me.ToolStripSeparator9, Me.mnuPrepocitat, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        resources.ApplyResources(Me.FileMenu, "FileMenu")
        Me.FileMenu.Name = "FileMenu"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStrechaSikma, Me.mnuStena, Me.mnuRoof1, Me.mnuPodlaha1, Me.mnu3DEditor})
        resources.ApplyResources(Me.NewToolStripMenuItem, "NewToolStripMenuItem")
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        '
        'mnuStrechaSikma
        '
        resources.ApplyResources(Me.mnuStrechaSikma, "mnuStrechaSikma")
        Me.mnuStrechaSikma.Name = "mnuStrechaSikma"
        '
        'mnuStena
        '
        resources.ApplyResources(Me.mnuStena, "mnuStena")
        Me.mnuStena.Name = "mnuStena"
        '
        'mnuRoof1
        '
        resources.ApplyResources(Me.mnuRoof1, "mnuRoof1")
        Me.mnuRoof1.Name = "mnuRoof1"
        '
        'mnuPodlaha1
        '
        resources.ApplyResources(Me.mnuPodlaha1, "mnuPodlaha1")
        Me.mnuPodlaha1.Name = "mnuPodlaha1"
        '
        'mnu3DEditor
        '
        Me.mnu3DEditor.Name = "mnu3DEditor"
        resources.ApplyResources(Me.mnu3DEditor, "mnu3DEditor")
        '
        'mnuOpen
        '
        resources.ApplyResources(Me.mnuOpen, "mnuOpen")
        Me.mnuOpen.Name = "mnuOpen"
        '
        'mnuMRU
        '
        Me.mnuMRU.Name = "mnuMRU"
        resources.ApplyResources(Me.mnuMRU, "mnuMRU")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'mnuSave
        '
        resources.ApplyResources(Me.mnuSave, "mnuSave")
        Me.mnuSave.Name = "mnuSave"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        resources.ApplyResources(Me.mnuSaveAs, "mnuSaveAs")
        '
        'UložitVšeToolStripMenuItem
        '
        resources.ApplyResources(Me.UložitVšeToolStripMenuItem, "UložitVšeToolStripMenuItem")
        Me.UložitVšeToolStripMenuItem.Name = "UložitVšeToolStripMenuItem"
        '
        'mnuSmazatÚlohu
        '
        resources.ApplyResources(Me.mnuSmazatÚlohu, "mnuSmazatÚlohu")
        Me.mnuSmazatÚlohu.Name = "mnuSmazatÚlohu"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        '
        'PrintToolStripMenuItem
        '
        resources.ApplyResources(Me.PrintToolStripMenuItem, "PrintToolStripMenuItem")
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        '
        'PrintPreviewToolStripMenuItem
        '
        resources.ApplyResources(Me.PrintPreviewToolStripMenuItem, "PrintPreviewToolStripMenuItem")
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        resources.ApplyResources(Me.PrintSetupToolStripMenuItem, "PrintSetupToolStripMenuItem")
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'mnuPrepocitat
        '
        resources.ApplyResources(Me.mnuPrepocitat, "mnuPrepocitat")
        Me.mnuPrepocitat.Name = "mnuPrepocitat"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'mnuNápověda
        '
        Me.mnuNápověda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuKontakty, Me.mnuAbout, Me.MnuVideotutorialy, Me.mnuPříklady, Me.mnuKomentářKVýstupnímuProtokolu})
        resources.ApplyResources(Me.mnuNápověda, "mnuNápověda")
        Me.mnuNápověda.Name = "mnuNápověda"
        '
        'mnuKontakty
        '
        Me.mnuKontakty.Name = "mnuKontakty"
        resources.ApplyResources(Me.mnuKontakty, "mnuKontakty")
        '
        'mnuAbout
        '
        Me.mnuAbout.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuChangelog, Me.mnuDomovskáStránka, Me.mnucheckForUpdates})
        Me.mnuAbout.Name = "mnuAbout"
        resources.ApplyResources(Me.mnuAbout, "mnuAbout")
        '
        'mnuChangelog
        '
        Me.mnuChangelog.Name = "mnuChangelog"
        resources.ApplyResources(Me.mnuChangelog, "mnuChangelog")
        '
        'mnuDomovskáStránka
        '
        Me.mnuDomovskáStránka.Name = "mnuDomovskáStránka"
        resources.ApplyResources(Me.mnuDomovskáStránka, "mnuDomovskáStránka")
        '
        'mnucheckForUpdates
        '
        Me.mnucheckForUpdates.Name = "mnucheckForUpdates"
        resources.ApplyResources(Me.mnucheckForUpdates, "mnucheckForUpdates")
        '
        'MnuVideotutorialy
        '
        Me.MnuVideotutorialy.Name = "MnuVideotutorialy"
        resources.ApplyResources(Me.MnuVideotutorialy, "MnuVideotutorialy")
        '
        'mnuPříklady
        '
        Me.mnuPříklady.Name = "mnuPříklady"
        resources.ApplyResources(Me.mnuPříklady, "mnuPříklady")
        '
        'mnuKomentářKVýstupnímuProtokolu
        '
        Me.mnuKomentářKVýstupnímuProtokolu.Name = "mnuKomentářKVýstupnímuProtokolu"
        resources.ApplyResources(Me.mnuKomentářKVýstupnímuProtokolu, "mnuKomentářKVýstupnímuProtokolu")
        '
        'PrůvodceToolStripMenuItem
        '
        resources.ApplyResources(Me.PrůvodceToolStripMenuItem, "PrůvodceToolStripMenuItem")
        Me.PrůvodceToolStripMenuItem.Name = "PrůvodceToolStripMenuItem"
        '
        'mnuWindows
        '
        Me.mnuWindows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewWindow, Me.UspořádatToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.DPohled3DEditorToolStripMenuItem})
        resources.ApplyResources(Me.mnuWindows, "mnuWindows")
        Me.mnuWindows.Name = "mnuWindows"
        '
        'mnuNewWindow
        '
        Me.mnuNewWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSikmaStrecha, Me.mnuWall, Me.mnuRoof, Me.mnuPodlaha, Me.mnu3DKce})
        resources.ApplyResources(Me.mnuNewWindow, "mnuNewWindow")
        Me.mnuNewWindow.Name = "mnuNewWindow"
        '
        'mnuSikmaStrecha
        '
        resources.ApplyResources(Me.mnuSikmaStrecha, "mnuSikmaStrecha")
        Me.mnuSikmaStrecha.Name = "mnuSikmaStrecha"
        '
        'mnuWall
        '
        resources.ApplyResources(Me.mnuWall, "mnuWall")
        Me.mnuWall.Name = "mnuWall"
        '
        'mnuRoof
        '
        resources.ApplyResources(Me.mnuRoof, "mnuRoof")
        Me.mnuRoof.Name = "mnuRoof"
        '
        'mnuPodlaha
        '
        resources.ApplyResources(Me.mnuPodlaha, "mnuPodlaha")
        Me.mnuPodlaha.Name = "mnuPodlaha"
        '
        'mnu3DKce
        '
        resources.ApplyResources(Me.mnu3DKce, "mnu3DKce")
        Me.mnu3DKce.Name = "mnu3DKce"
        '
        'UspořádatToolStripMenuItem
        '
        Me.UspořádatToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KaskádněToolStripMenuItem, Me.VertikálněToolStripMenuItem, Me.HorizontálněToolStripMenuItem, Me.IconyToolStripMenuItem})
        resources.ApplyResources(Me.UspořádatToolStripMenuItem, "UspořádatToolStripMenuItem")
        Me.UspořádatToolStripMenuItem.Name = "UspořádatToolStripMenuItem"
        '
        'KaskádněToolStripMenuItem
        '
        Me.KaskádněToolStripMenuItem.Name = "KaskádněToolStripMenuItem"
        resources.ApplyResources(Me.KaskádněToolStripMenuItem, "KaskádněToolStripMenuItem")
        '
        'VertikálněToolStripMenuItem
        '
        Me.VertikálněToolStripMenuItem.Name = "VertikálněToolStripMenuItem"
        resources.ApplyResources(Me.VertikálněToolStripMenuItem, "VertikálněToolStripMenuItem")
        '
        'HorizontálněToolStripMenuItem
        '
        Me.HorizontálněToolStripMenuItem.Name = "HorizontálněToolStripMenuItem"
        resources.ApplyResources(Me.HorizontálněToolStripMenuItem, "HorizontálněToolStripMenuItem")
        '
        'IconyToolStripMenuItem
        '
        Me.IconyToolStripMenuItem.Name = "IconyToolStripMenuItem"
        resources.ApplyResources(Me.IconyToolStripMenuItem, "IconyToolStripMenuItem")
        '
        'CloseAllToolStripMenuItem
        '
        resources.ApplyResources(Me.CloseAllToolStripMenuItem, "CloseAllToolStripMenuItem")
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        '
        'DPohled3DEditorToolStripMenuItem
        '
        Me.DPohled3DEditorToolStripMenuItem.Name = "DPohled3DEditorToolStripMenuItem"
        resources.ApplyResources(Me.DPohled3DEditorToolStripMenuItem, "DPohled3DEditorToolStripMenuItem")
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.mnuNastavení, Me.UživatelskáDatabázeToolStripMenuItem, Me.mnuBIMTools, Me.mnuSketchUp, Me.mnuSketchUpFree})
        resources.ApplyResources(Me.mnuTools, "mnuTools")
        Me.mnuTools.Name = "mnuTools"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        resources.ApplyResources(Me.OptionsToolStripMenuItem, "OptionsToolStripMenuItem")
        '
        'mnuNastavení
        '
        resources.ApplyResources(Me.mnuNastavení, "mnuNastavení")
        Me.mnuNastavení.Name = "mnuNastavení"
        '
        'UživatelskáDatabázeToolStripMenuItem
        '
        Me.UživatelskáDatabázeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportovatToolStripMenuItem, Me.ExportovatToolStripMenuItem})
        Me.UživatelskáDatabázeToolStripMenuItem.Name = "UživatelskáDatabázeToolStripMenuItem"
        resources.ApplyResources(Me.UživatelskáDatabázeToolStripMenuItem, "UživatelskáDatabázeToolStripMenuItem")
        '
        'ImportovatToolStripMenuItem
        '
        Me.ImportovatToolStripMenuItem.Name = "ImportovatToolStripMenuItem"
        resources.ApplyResources(Me.ImportovatToolStripMenuItem, "ImportovatToolStripMenuItem")
        '
        'ExportovatToolStripMenuItem
        '
        Me.ExportovatToolStripMenuItem.Name = "ExportovatToolStripMenuItem"
        resources.ApplyResources(Me.ExportovatToolStripMenuItem, "ExportovatToolStripMenuItem")
        '
        'mnuBIMTools
        '
        resources.ApplyResources(Me.mnuBIMTools, "mnuBIMTools")
        Me.mnuBIMTools.Name = "mnuBIMTools"
        '
        'mnuSketchUp
        '
        resources.ApplyResources(Me.mnuSketchUp, "mnuSketchUp")
        Me.mnuSketchUp.Name = "mnuSketchUp"
        '
        'mnuSketchUpFree
        '
        resources.ApplyResources(Me.mnuSketchUpFree, "mnuSketchUpFree")
        Me.mnuSketchUpFree.Name = "mnuSketchUpFree"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator6, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator7, Me.SelectAllToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        resources.ApplyResources(Me.EditMenu, "EditMenu")
        '
        'UndoToolStripMenuItem
        '
        resources.ApplyResources(Me.UndoToolStripMenuItem, "UndoToolStripMenuItem")
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        '
        'RedoToolStripMenuItem
        '
        resources.ApplyResources(Me.RedoToolStripMenuItem, "RedoToolStripMenuItem")
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'CutToolStripMenuItem
        '
        resources.ApplyResources(Me.CutToolStripMenuItem, "CutToolStripMenuItem")
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        '
        'CopyToolStripMenuItem
        '
        resources.ApplyResources(Me.CopyToolStripMenuItem, "CopyToolStripMenuItem")
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        '
        'PasteToolStripMenuItem
        '
        resources.ApplyResources(Me.PasteToolStripMenuItem, "PasteToolStripMenuItem")
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        resources.ApplyResources(Me.SelectAllToolStripMenuItem, "SelectAllToolStripMenuItem")
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        resources.ApplyResources(Me.ViewMenu, "ViewMenu")
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        resources.ApplyResources(Me.ToolBarToolStripMenuItem, "ToolBarToolStripMenuItem")
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        resources.ApplyResources(Me.StatusBarToolStripMenuItem, "StatusBarToolStripMenuItem")
        '
        'mnuMožnosti
        '
        resources.ApplyResources(Me.mnuMožnosti, "mnuMožnosti")
        Me.mnuMožnosti.Name = "mnuMožnosti"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        resources.ApplyResources(Me.HelpMenu, "HelpMenu")
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        resources.ApplyResources(Me.ContentsToolStripMenuItem, "ContentsToolStripMenuItem")
        '
        'IndexToolStripMenuItem
        '
        resources.ApplyResources(Me.IndexToolStripMenuItem, "IndexToolStripMenuItem")
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        '
        'SearchToolStripMenuItem
        '
        resources.ApplyResources(Me.SearchToolStripMenuItem, "SearchToolStripMenuItem")
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnUloz, Me.btnOpen, Me.ToolStripSeparator1, Me.btnPrint, Me.PrintPreviewToolStripButton, Me.ToolStripSeparator10, Me.btnPrepocitat, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.btnStena, Me.btnStrecha_sikma, Me.btnStrechaVodor, Me.btnPodlaha, Me.btn3DEditor, Me.HelpToolStripButton})
        Me.ToolStrip.Name = "ToolStrip"
        '
        'btnUloz
        '
        resources.ApplyResources(Me.btnUloz, "btnUloz")
        Me.btnUloz.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUloz.Name = "btnUloz"
        '
        'btnOpen
        '
        resources.ApplyResources(Me.btnOpen, "btnOpen")
        Me.btnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpen.Name = "btnOpen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint.Name = "btnPrint"
        '
        'PrintPreviewToolStripButton
        '
        resources.ApplyResources(Me.PrintPreviewToolStripButton, "PrintPreviewToolStripButton")
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'btnPrepocitat
        '
        resources.ApplyResources(Me.btnPrepocitat, "btnPrepocitat")
        Me.btnPrepocitat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrepocitat.Name = "btnPrepocitat"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripLabel1
        '
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'btnStena
        '
        resources.ApplyResources(Me.btnStena, "btnStena")
        Me.btnStena.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnStena.Name = "btnStena"
        '
        'btnStrecha_sikma
        '
        resources.ApplyResources(Me.btnStrecha_sikma, "btnStrecha_sikma")
        Me.btnStrecha_sikma.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnStrecha_sikma.Name = "btnStrecha_sikma"
        '
        'btnStrechaVodor
        '
        resources.ApplyResources(Me.btnStrechaVodor, "btnStrechaVodor")
        Me.btnStrechaVodor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnStrechaVodor.Name = "btnStrechaVodor"
        '
        'btnPodlaha
        '
        resources.ApplyResources(Me.btnPodlaha, "btnPodlaha")
        Me.btnPodlaha.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPodlaha.Name = "btnPodlaha"
        Me.btnPodlaha.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        '
        'btn3DEditor
        '
        resources.ApplyResources(Me.btn3DEditor, "btn3DEditor")
        Me.btn3DEditor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn3DEditor.Margin = New System.Windows.Forms.Padding(0, 3, 0, 2)
        Me.btn3DEditor.Name = "btn3DEditor"
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.HelpToolStripButton, "HelpToolStripButton")
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        '
        'ToolTip
        '
        Me.ToolTip.AutomaticDelay = 100
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.InitialDelay = 100
        Me.ToolTip.IsBalloon = True
        Me.ToolTip.ReshowDelay = 20
        Me.ToolTip.ShowAlways = True
        '
        'pbPodlaha
        '
        Me.pbPodlaha.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        resources.ApplyResources(Me.pbPodlaha, "pbPodlaha")
        Me.pbPodlaha.Name = "pbPodlaha"
        Me.pbPodlaha.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbPodlaha, resources.GetString("pbPodlaha.ToolTip"))
        '
        'pbStrecha_vodorovna
        '
        Me.pbStrecha_vodorovna.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        resources.ApplyResources(Me.pbStrecha_vodorovna, "pbStrecha_vodorovna")
        Me.pbStrecha_vodorovna.Name = "pbStrecha_vodorovna"
        Me.pbStrecha_vodorovna.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbStrecha_vodorovna, resources.GetString("pbStrecha_vodorovna.ToolTip"))
        '
        'pbStrechaSikma
        '
        Me.pbStrechaSikma.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        resources.ApplyResources(Me.pbStrechaSikma, "pbStrechaSikma")
        Me.pbStrechaSikma.Name = "pbStrechaSikma"
        Me.pbStrechaSikma.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbStrechaSikma, resources.GetString("pbStrechaSikma.ToolTip"))
        '
        'pbStena
        '
        Me.pbStena.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        resources.ApplyResources(Me.pbStena, "pbStena")
        Me.pbStena.Name = "pbStena"
        Me.pbStena.TabStop = False
        Me.ToolTip.SetToolTip(Me.pbStena, resources.GetString("pbStena.ToolTip"))
        '
        'pb3DEditor
        '
        Me.pb3DEditor.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        resources.ApplyResources(Me.pb3DEditor, "pb3DEditor")
        Me.pb3DEditor.Name = "pb3DEditor"
        Me.pb3DEditor.TabStop = False
        Me.ToolTip.SetToolTip(Me.pb3DEditor, resources.GetString("pb3DEditor.ToolTip"))
        '
        'lblVyber
        '
        resources.ApplyResources(Me.lblVyber, "lblVyber")
        Me.lblVyber.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblVyber.Name = "lblVyber"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.ControlDark
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'lblSoftName
        '
        resources.ApplyResources(Me.lblSoftName, "lblSoftName")
        Me.lblSoftName.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblSoftName.Name = "lblSoftName"
        '
        'lblPotrubi
        '
        resources.ApplyResources(Me.lblPotrubi, "lblPotrubi")
        Me.lblPotrubi.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblPotrubi.Name = "lblPotrubi"
        '
        'lblRDuct
        '
        resources.ApplyResources(Me.lblRDuct, "lblRDuct")
        Me.lblRDuct.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblRDuct.Name = "lblRDuct"
        '
        'lblBCyl
        '
        resources.ApplyResources(Me.lblBCyl, "lblBCyl")
        Me.lblBCyl.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblBCyl.Name = "lblBCyl"
        '
        'lblCDuct
        '
        resources.ApplyResources(Me.lblCDuct, "lblCDuct")
        Me.lblCDuct.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblCDuct.Name = "lblCDuct"
        '
        'lbl3DEditor
        '
        resources.ApplyResources(Me.lbl3DEditor, "lbl3DEditor")
        Me.lbl3DEditor.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lbl3DEditor.Name = "lbl3DEditor"
        '
        'pbSBoil
        '
        Me.pbSBoil.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        resources.ApplyResources(Me.pbSBoil, "pbSBoil")
        Me.pbSBoil.Name = "pbSBoil"
        Me.pbSBoil.TabStop = False
        '
        'lblSBoil
        '
        resources.ApplyResources(Me.lblSBoil, "lblSBoil")
        Me.lblSBoil.BackColor = System.Drawing.SystemColors.ControlDark
        Me.lblSBoil.Name = "lblSBoil"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(151, Byte), Integer))
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        resources.ApplyResources(Me.NotifyIcon1, "NotifyIcon1")
        '
        'MDIParent1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.pbStrechaSikma)
        Me.Controls.Add(Me.pbSBoil)
        Me.Controls.Add(Me.pb3DEditor)
        Me.Controls.Add(Me.pbPodlaha)
        Me.Controls.Add(Me.pbStena)
        Me.Controls.Add(Me.pbStrecha_vodorovna)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.lblSBoil)
        Me.Controls.Add(Me.lbl3DEditor)
        Me.Controls.Add(Me.lblSoftName)
        Me.Controls.Add(Me.lblBCyl)
        Me.Controls.Add(Me.lblCDuct)
        Me.Controls.Add(Me.lblRDuct)
        Me.Controls.Add(Me.lblPotrubi)
        Me.Controls.Add(Me.lblVyber)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.PictureBox2)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIParent1"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.pbPodlaha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbStrecha_vodorovna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbStrechaSikma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbStena, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb3DEditor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSBoil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents btnOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUloz As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbStrechaSikma As System.Windows.Forms.PictureBox
    Friend WithEvents pbStrecha_vodorovna As System.Windows.Forms.PictureBox
    Friend WithEvents lblVyber As System.Windows.Forms.Label
    Friend WithEvents pbPodlaha As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSoftName As System.Windows.Forms.Label
    Friend WithEvents mnuSikmaStrecha As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRoof As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPodlaha As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3DKce As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblPotrubi As System.Windows.Forms.Label
    Friend WithEvents lblRDuct As System.Windows.Forms.Label
    Friend WithEvents lblBCyl As System.Windows.Forms.Label
    Friend WithEvents mnuMožnosti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UspořádatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KaskádněToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VertikálněToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HorizontálněToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IconyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbStena As System.Windows.Forms.PictureBox
    Friend WithEvents lblCDuct As System.Windows.Forms.Label
    Friend WithEvents mnuStrechaSikma As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStena As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRoof1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPodlaha1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu3DEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPrepocitat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnStrecha_sikma As System.Windows.Forms.ToolStripButton
    Friend WithEvents UložitVšeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPrepocitat As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnStena As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuNápověda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrůvodceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSmazatÚlohu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnStrechaVodor As System.Windows.Forms.ToolStripButton
    Friend WithEvents pb3DEditor As System.Windows.Forms.PictureBox
    Friend WithEvents lbl3DEditor As System.Windows.Forms.Label
    Friend WithEvents pbSBoil As System.Windows.Forms.PictureBox
    Friend WithEvents lblSBoil As System.Windows.Forms.Label
    Friend WithEvents btnPodlaha As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents mnuMRU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnucheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChangelog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents mnuNastavení As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UživatelskáDatabázeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportovatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportovatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKontakty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents btn3DEditor As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuDomovskáStránka As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DPohled3DEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuVideotutorialy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPříklady As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKomentářKVýstupnímuProtokolu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBIMTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSketchUpFree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSketchUp As System.Windows.Forms.ToolStripMenuItem

End Class
