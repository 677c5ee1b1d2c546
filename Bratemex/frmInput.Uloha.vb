' Handles a calculation task's input form: printing the output protocol, switching this form and
' its 3D output window between running and idle states, showing or clearing results, and cleaning
' up on close. The IsCalculating setter enables or disables every editing control in both windows.
' The bUlohaJeVypoctena setter either fills the outputs through Vystupy or clears the result views
' and reallocates the per-boundary arrays. Print works only once a result exists. The constructor
' must create OutputWindow1 before it sets IsCalculating, because that setter uses the window.
Imports System.Windows.Media.Media3D
Imports MyMath
Imports System.IO
Imports Bratemex.Blocks3D

Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shown by the bUlohaJeVypoctena setter once results exist. Clicking it prints and then opens
    ''' the comment PDF.
    ''' </summary>
    Public WithEvents btnPrintProtokolKomentar As System.Windows.Forms.Button
    ''' <summary>
    ''' Shares its click handler with btnVypocti, and the IsCalculating setter shows only one of the
    ''' two at a time.
    ''' </summary>
    Public WithEvents btnStop As System.Windows.Forms.Button


#Region "PUBLIC VARIABLES"

    'V této části jsou public proměnné


    Public HiddenControls, InputControls, InputVedlejsiControls, OutputControls, OutputVedlejsiControls As New Collection

    Public UlohaShortName As String = "" 'v této proměnné bude uloženo krátké označení úlohy pro vypis výsledků

    ''' <summary> Tolerance v ΔT v [ K] pro kontrolu, zda se řešení ustálilo</summary>
    Public MaxDeltaTok As Double = 0.1

    ''' <summary> relativní vlhkost v %, po překročení, které je vypsáno upozornění vlhkost (zatím jen pro 730540) </summary>
    Public RhMaxNaVnitrnichPovrsich(25)() As Double

    ''' <summary> teplota na vnitřním povrchu [°C] (zatím jen pro 730540), ve kterém začíná kondenzace</summary>
    Public Tsi_MinTeplotaNaVnitrnichPovrsich(25)() As Double

    ''' <summary>teplota na vnitřním povrchu [°C], ve kterém začíná kondenzace</summary>
    Public Tsicr(25) As Double
    ''' <summary>nejnižší teplota na vnitřním povrchu</summary>
    Public Tsimin(25) As Double
    ''' <summary>kritický faktor teplotního činitele na vnitřním povrchu, ve kterém pro nižší hodnoty začíná kondenzace</summary>
    Public fRsicr(25) As Double
    ''' <summary>minimální hodnota faktoru teplotního činitele na vnitřním povrchu</summary>
    Public fRsimin(25) As Double

    ''' <summary>
    ''' Each of these text arrays has indices 0 to 25, the same size as the other arrays in this
    ''' region.
    ''' </summary>
    Public strU(25) As String
    Public strDifuze(25) As String
    Public strKondenzace(25) As String
    Public strOdpar(25) As String
    Public strVlhkost(25) As String


    ''' <summary>zjednodušená admitanční matice, matice 2x2</summary>
    Public Y_ISO As Array = Array.CreateInstance(GetType(Complex), 2, 2)


    ''' <summary>matice 2x2</summary>
    Public YT As Array = Array.CreateInstance(GetType(Complex), 2, 2)

    ''' <summary>matice 2x2</summary>
    Public Ytb As Array = Array.CreateInstance(GetType(Complex), 2, 2)


    Public Ym As Array = Array.CreateInstance(GetType(Complex), 2, 2)

    ''' <summary> počet nehomogenních vrstev </summary>
    Public pocetNehomogVrstev As Integer = 0

    Public VypoctenParalelniTok As Boolean = False

    Public Zee_CSN As Array = Array.CreateInstance(GetType(Complex), 2, 2)

    Public Zee_ISO As Array = Array.CreateInstance(GetType(Complex), 2, 2)

    Public PocitejFazovyPosun As Boolean = False

#End Region


    ''' <summary>
    ''' Shows a message and does nothing else when no result exists. Otherwise it switches the 3D
    ''' window to the basic mesh and starts bgwPrint unless it is already busy. It then shows a
    ''' preparation message and passes this form to aw of a new Tisk. An exception from aw is
    ''' reported through gShowError instead of escaping. The message form is closed and the view
    ''' restored whether aw succeeded or not.
    ''' </summary>
    Public Sub Print()
        If Not bUlohaJeVypoctena Then
            mbox(My.Resources.str_Uloha_jeste_nebyla_vypoctena_Vypocet)
        Else
            OutputWindow1.rbShowBasicMesh.IsChecked = True
            If Not bgwPrint.IsBusy Then
                bgwPrint.RunWorkerAsync()
                ' The wait cursor is set only when the worker was started, but the cursor is reset
                ' to default at the end in every case.
                Me.Cursor = Cursors.WaitCursor
            End If
            btnUloz.Visible = False
            Dim frmPriprava As New frmMessage(Me.Text, My.Resources.str_Pripravuji_vystupni_protokol, Nothing)
            frmPriprava.Show()
            frmPriprava.Update()
            Dim tisk1 As New Tisk
            Try
                tisk1.aw(Me)
            Catch ex As Exception
                gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
            End Try
            frmPriprava.Close()
            frmPriprava.Dispose()
            ' Leaves the 3D window in the construction view, not the heat map that the
            ' bUlohaJeVypoctena setter selects.
            OutputWindow1.ViewMode = enViewMode.konstrukce
            Me.Cursor = Cursors.Default
        End If
    End Sub


    ''' <summary>
    ''' The handler does not check the sender, so the calculate and stop buttons both reach
    ''' Prepocitat with the same call.
    ''' </summary>
    Private Sub btnVypocti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVypocti.Click, btnStop.Click
        Prepocitat()
    End Sub


#Region "Temttt pro 730540"

    Private stopwatch1 As New Stopwatch

    Private delkaObdobi730540(25) As Byte

    Public PrvniObdobiSOdparem730540 As enObdobi = enObdobi.Navrhove

    ''' <summary>
    ''' True from the first 730540 period whose net condensation exceeds 0.01 kg per m3 of the
    ''' construction; the later periods are then calculated with evaporation. Reset at the start of
    ''' each 730540 run.
    ''' </summary>
    Public PredchoziObdobiOdpar730540 As Boolean = False

    ''' <summary>
    ''' The 730540 period with the most moisture in the construction (MaxPole over Vlhkost_kg);
    ''' every evaporation period starts from its mesh.
    ''' </summary>
    Public PosledniObdobiSDifuzi730540 As enObdobi = enObdobi.obdobi1

    ''' <summary>
    ''' The defaults make a 13788 run span October through the following September.
    ''' </summary>
    Public prvniMesicVypoctu13788 As enObdobi = enObdobi.Oktober
    Public posledniMesicVypoctu13788 As enObdobi = enObdobi.September

#End Region

#Region "Messages"

    ''' <summary>
    ''' Created by a field initializer, which runs before InitializeComponent, so its caption is
    ''' Me.Text from before the designer sets it.
    ''' </summary>
    Private frmMessage1 As New frmMessage(Me.Text, " ", Nothing)

#End Region


    ''' <summary>
    ''' During a calculation, a user close first asks the mesh to stop and shows a message. Any
    ''' other close also flags the calculation to stop. The parent window then shows its pictures,
    ''' the settings are saved and the mesh backup directory is removed.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles _
    Me.FormClosing

        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing And IsCalculating Then
            OutputWindow1.MeshBlock1.UkoncitVypocet = True
            mboxEx(My.Resources.str_Okno_nelze_uzavrit_dokud_probiha)
            ' IsCalculating is read again after the message, so a calculation that ended in the
            ' meantime lets the close go on.
            If IsCalculating Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        OutputWindow1.MeshBlock1.UkoncitVypocet = True

        ' MdiParent must be an MDIParent1 here: otherwise TryCast gives Nothing and the call
        ' throws.
        TryCast(MdiParent, MDIParent1).ShowPictures(Me)

        My.Settings.Save()

        ' The existence check comes first because Directory.Delete throws for a missing directory.
        ' The True argument removes the directory's contents as well.
        If Directory.Exists(OutputWindow1.MeshBlock1.backupDirectory) Then
            Directory.Delete(OutputWindow1.MeshBlock1.backupDirectory, True)
        End If

    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The 3D window only hides when it is closed; with its task it closes for good.
        OutputWindow1.Dispose()
    End Sub

    Private frmKlimaVenkovni1 As New frmKlimaVenkovni

    Private frmKlimaVnitrni1 As New frmKlimaVnitrni

    ''' <summary>
    ''' InitializeComponent must run before the lines below, since they all touch designer-created
    ''' controls.
    ''' </summary>
    Public Sub New(ByVal _mdiParent As Form)

        ' This call is required by the designer.

        InitializeComponent()

        Me.MdiParent = _mdiParent

        ' Add any initialization after the InitializeComponent() call.

        tpKlimaVnejsi.Text = My.Resources.str_venkovni
        tpKlimaVnitrni.Text = My.Resources.str_vnitrni

        ChartISO13788.Titles("Title1").Text = My.Resources.str_Title1
        ChartTeplotavsR.Titles("Title2").Text = My.Resources.str_Title2
        ChartTeplotavsSd.Titles("Title3").Text = My.Resources.str_Title3
        ChartRhvsX.Titles("TitleRh").Text = My.Resources.str_TitleRh

        ' The 730540 moisture chart stays visible only under the cs-CZ UI culture.
        If System.Threading.Thread.CurrentThread.CurrentUICulture.Name <> "cs-CZ" Then
            ChartVlhkost730540.Visible = False
        End If

        ToolTip1.Active = My.Settings.ShowTooltip

        ' Must come before IsCalculating is set at the end of the constructor, because the setter
        ' works on OutputWindow1 throughout.
        OutputWindow1 = New OutputWindow(Me.MdiParent, Me)

        ' A WPF Application is created only when none exists. Explicit shutdown mode keeps it
        ' alive when WPF windows close. A failure is logged and construction continues.
        If Windows.Application.Current Is Nothing Then
            Try
                Dim wpfApplication As New Windows.Application
                wpfApplication.ShutdownMode = Windows.ShutdownMode.OnExplicitShutdown
            Catch ex As Exception
                gShowError(ex, My.Settings.LogFilePath, "Name", "Application.Current", False)
            End Try
        End If

        ' The three lists are cleared first, so they hold exactly the five types added below. Each
        ' type goes into all three: the display text into Items, the enum-to-text pair into Values
        ' and the enum name into Key.
        With Me.cbTypKonstrukce
            .Key.Clear()
            .Items.Clear()
            .Values.Clear()
            Dim mystring As Object

            mystring = My.Resources.str_Sikma_strecha
            .Items.Add(mystring)
            .Values.Add(enTypKonstrukce.tilted_roof, mystring, Nothing, Nothing)
            .Key.Add(enTypKonstrukce.tilted_roof.ToString, mystring)

            mystring = My.Resources.str_Stena_fasada
            .Items.Add(mystring)
            .Values.Add(enTypKonstrukce.wall, mystring, Nothing, Nothing)
            .Key.Add(enTypKonstrukce.wall.ToString, mystring)

            mystring = My.Resources.str_Plocha_strecha_strop
            .Items.Add(mystring)
            .Values.Add(enTypKonstrukce.roof, mystring, Nothing, Nothing)
            .Key.Add(enTypKonstrukce.roof.ToString, mystring)

            mystring = My.Resources.str_Podlaha_strop
            .Items.Add(mystring)
            .Values.Add(enTypKonstrukce.floor, mystring, Nothing, Nothing)
            .Key.Add(enTypKonstrukce.floor.ToString, mystring)

            mystring = My.Resources.str_konstrukce_tepelne_mosty
            .Items.Add(mystring)
            .Values.Add(enTypKonstrukce.free_3D, mystring, Nothing, Nothing)
            .Key.Add(enTypKonstrukce.free_3D.ToString, mystring)


        End With

        My.Settings.WorkingDir = My.Settings.WorkingDir


        Me.pbAddKlimaPlus.Image = My.Resources.DalšíOkrajPodm
        Me.pbAddStandardKlima.Image = My.Resources.Okraj_Podmínky

        Me.IsCalculating = False 'znamená nastavit všechny položky pro stav, kdy neprobíhá výpočet


    End Sub


    ''' <summary>adresář, ve kterém se daný projekt právě nachází</summary>
    Public Property ProjektDirectory() As DirectoryInfo
        Get
            Return _projektDirectory
        End Get
        Set(ByVal value As DirectoryInfo)
            _projektDirectory = value
        End Set
    End Property

    ''' <summary>
    ''' Besides storing the flag, the setter switches both windows between states. While running, it
    ''' shows the progress bar, precision label and stop button, starts the scrolling info text and
    ''' opens the results tab. When idle, it hides the progress display, stops the animation and
    ''' relabels the stop button as calculate.
    ''' </summary>
    Public Property IsCalculating() As Boolean
        Get
            Return _IsCalculating
        End Get
        Set(ByVal value As Boolean)
            _IsCalculating = value

            With OutputWindow1
                .MouseModeOrViewModeChanged()

                If _IsCalculating Then
                    .progressBar1.Visibility = Windows.Visibility.Visible
                    .lblPresnost.Visibility = Windows.Visibility.Visible
                    .btnStop.Visibility = Windows.Visibility.Visible
                    .btnStop.Content = My.Resources.str_Stop
                    .MouseMode = enMouseMode.ShowDetails
                    .lblInfo.Content = My.Resources.str_Vypocet_ze_komplikovanych
                    ' The info text scrolls from the right edge past the left edge, using the
                    ' canvas width at this moment. For example, a width of 800 animates from 800
                    ' to -800.
                    .lblInfodblAnimation.From = .MainCanvas.ActualWidth
                    .lblInfodblAnimation.To = -.MainCanvas.ActualWidth
                    .lblInfoStoryboard.Begin(.lblInfo, True)
                    Me.tcKonstrukce.SelectTab(Me.tpVysledky)

                    Me.txtVysledkyConsole.Text = My.Resources.str_Probiha_vypocet_cekejte & vbNewLine & .lblInfo.Content & _
                        vbNewLine & vbNewLine

                    ShowWPFWindow(enViewMode.konstrukce)
                Else
                    .progressBar1.Visibility = Windows.Visibility.Collapsed
                    .lblPresnost.Visibility = Windows.Visibility.Collapsed
                    .btnStop.Content = My.Resources.str_Vypocti
                    .MouseMode = enMouseMode.ShowDetails
                    .lblInfo.Content = " "
                    .lblInfoStoryboard.Stop(.lblInfo)
                    .lblHelp.Content = My.Resources.str_Hotovo
                End If

                Me.dgwSkladbaKce.Enabled = Not _IsCalculating
                Me.tcKlima.Enabled = Not _IsCalculating
                Me.cbTypKonstrukce.Enabled = Not _IsCalculating
                Me.pbAdd3DVrstvu.Enabled = Not _IsCalculating
                Me.pbAddHomogenni.Enabled = Not _IsCalculating
                Me.pbAddHmozdinky.Enabled = Not _IsCalculating
                Me.pbAddBodove_mosty.Enabled = Not _IsCalculating
                Me.pbAddKrokve.Enabled = Not _IsCalculating
                Me.pbAddStandardKlima.Enabled = Not _IsCalculating
                Me.pbAddKlimaPlus.Enabled = Not _IsCalculating

                Me.ScrollControlIntoView(lblProjektUlohaName)

                ' These are this form's own buttons, separate from the stop button in
                ' OutputWindow1. Exactly one of them is visible.
                btnStop.Visible = _IsCalculating
                btnVypocti.Visible = Not _IsCalculating


                .btnAddBlock.IsEnabled = Not _IsCalculating
                .btnAddBoundary.IsEnabled = Not _IsCalculating
                ' Delete-by-mouse additionally requires a free_3D construction type, so it stays
                ' disabled for the layered types even when idle.
                .btnDeleteByMouse.IsEnabled = Not _IsCalculating AndAlso .MeshBlock1.typKce = enTypKonstrukce.free_3D ' an editing tool, as in OutputWindow.MouseModeOrViewModeChanged
                .btnEditBlock.IsEnabled = Not _IsCalculating
                .btnEditBoundary.IsEnabled = Not _IsCalculating
                .btnMinus.IsEnabled = Not _IsCalculating
                .btnPlus.IsEnabled = Not _IsCalculating
                .mainMenu.IsEnabled = Not _IsCalculating
                .btnRotateBlock.IsEnabled = Not _IsCalculating
            End With


        End Set
    End Property

    ''' <summary>
    ''' MouseModeOrViewModeChanged is called only on an actual change, before the new value is
    ''' stored. True shows the print buttons, selects the heat map at the first calculated period
    ''' and fills outputs through Vystupy. False clears the console, lists and chart series and
    ''' refreshes the 3D models.
    ''' </summary>
    Public Property bUlohaJeVypoctena() As Boolean
        Get
            Return _bUlohaJeVypoctena
        End Get
        Set(ByVal value As Boolean)
            If _bUlohaJeVypoctena <> value Then OutputWindow1.MouseModeOrViewModeChanged()
            _bUlohaJeVypoctena = value
            If _bUlohaJeVypoctena Then
                Me.ScrollControlIntoView(lblProjektUlohaName)
                Me.btnPrint.Show()
                Me.btnPrintProtokolKomentar.Show()
                Me.OutputWindow1.ViewMode = enViewMode.heatmap
                Me.OutputWindow1.obdobi = OutputWindow1.MeshBlock1.PrvniObdobiVypoctu

                Vystupy()
                btnUloz.Visible = False
                btnPrint.Select()
            Else
                OutputWindow1.MeshBlock1.RefreshVisualModels(True, True)
                Me.btnPrint.Hide()
                Me.btnPrintProtokolKomentar.Hide()
                btnUloz.Visible = False

                Me.txtVysledkyConsole.Text = ""


                Me.cbVypisXValue.Items.Clear()
                Me.cbVypisYValue.Items.Clear()
                Me.cbVypisZValue.Items.Clear()
                Me.txtVypisPoli.Text = ""
                Me.ChartRhvsX.Series.Clear()
                Me.ChartISO13788.Series.Clear()
                Me.ChartTeplotavsR.Series.Clear()
                Me.ChartTeplotavsSd.Series.Clear()
                Me.ChartVlhkost730540.Series.Clear()


                For i As Integer = 0 To 25
                    ' Each of the 26 inner arrays gets upper bound collOfBoundary3D.Count, so it
                    ' has Count+1 elements. With 3 boundaries, for example, the indices run 0 to
                    ' 3. ReDim without Preserve discards earlier values.
                    ReDim Me.RhMaxNaVnitrnichPovrsich(i)(Me.OutputWindow1.MeshBlock1.collOfBoundary3D.Count)
                    ReDim Me.Tsi_MinTeplotaNaVnitrnichPovrsich(i)(Me.OutputWindow1.MeshBlock1.collOfBoundary3D.Count)
                Next

            End If

            ' The CSV button and the map options follow the flag in both branches.
            Me.btnVypisSaveCSV.Visible = _bUlohaJeVypoctena

            Me.OutputWindow1.rbShowHeatMap.IsEnabled = _bUlohaJeVypoctena
            Me.OutputWindow1.rbShowRhMap.IsEnabled = _bUlohaJeVypoctena
            Me.OutputWindow1.rbShowMoistMap.IsEnabled = _bUlohaJeVypoctena

            Me.OutputWindow1.gbShowMesh.IsEnabled = _bUlohaJeVypoctena
            Me.OutputWindow1.rbShowHeatMap1.IsEnabled = _bUlohaJeVypoctena
            Me.OutputWindow1.rbShowRhMap1.IsEnabled = _bUlohaJeVypoctena
            Me.OutputWindow1.rbShowMoistMap1.IsEnabled = _bUlohaJeVypoctena

        End Set
    End Property


    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Print()
    End Sub

    ''' <summary>
    ''' The PDF is opened from the startup folder through the shell even when Print refused because
    ''' nothing was calculated. If the start fails, a message is shown instead.
    ''' </summary>
    Private Sub btnPrintKom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintProtokolKomentar.Click
        Print()

        Try
            System.Diagnostics.Process.Start(Application.StartupPath & "\" & My.Resources.str_KomentarKProtokolu_pdf)
        Catch ex As Exception
            mbox(My.Resources.str_Pro_tuto_lokalizaci_neexistuji)
        End Try
    End Sub
End Class
