' Builds a material-picker dialog. The constructor fills a tree from the grids of the database
' form: insulation grouped by catalog year, foils, coatings, construction materials and two
' air-gap entries. It then adds blocks and materials read from a project file. Each selectable
' leaf carries an object array, read back as Values(1): slot 0 holds the matter or block group,
' and database insulation and construction rows add characteristic λ, design λ and an insulation
' flag. Selecting a leaf shows those λ values and ChangeSelectedLambda writes the chosen one into
' the matter; double-click or OK closes with DialogResult.OK only if that write succeeds.
Imports System.ComponentModel
Imports Bratemex.Blocks3D
Imports Bratemex.MyControls
Imports Bratemex.Services

Public Class frmSelectMatFromDB
    ''' <summary>
    ''' Set once in the constructor and read again by AddMattAndGroupsFromProject, so files loaded
    ''' later through AddMattFromFile follow the same choice; this one gates the non-homogeneous
    ''' block groups.
    ''' </summary>
    Dim bAddNehomogenni As Boolean
    ''' <summary>
    ''' Gates both the whole database section of the constructor and the plain block materials taken
    ''' from project files.
    ''' </summary>
    Dim bAddHomogenni As Boolean

    ''' <summary>
    ''' Turns a declared insulation λ into the design λ. For example, 0.035 × 1.08 = 0.0378, which
    ''' rounds to 0.038 at three places.
    ''' </summary>
    Const PisvejcovaKonstanta = 1.08
    ''' <summary>
    ''' _MDIParent1 is used late bound: its databaze() must return the frmDatabaze whose grids and
    ''' column objects are read below. If _meshblockFilepath names no existing file, no project
    ''' nodes are added.
    ''' </summary>
    Public Sub New(_MDIParent1 As Object, _meshblockFilepath As String, Optional _baddhomogenni As Boolean = True, Optional _bAddNehomogenni As Boolean = False)
        InitializeComponent()
        bAddNehomogenni = _bAddNehomogenni
        bAddHomogenni = _baddhomogenni

        Dim frmDB As frmDatabaze = _MDIParent1.databaze()


        ' Keeps insertion order, so catalog years appear newest first and items keep the order
        ' their grids were sorted into.
        Me.TreeView1.Sorted = False


        Dim ValueOfS As Object
        ' Each node gets a new array literal, and its length tells AfterSelect what the node
        ' holds. A length of 1 means the matter only, 4 adds the λ pair and flag, and 5 adds the
        ' insulation type.
        Dim hodnotyUzlu(3) As Object
        Dim lambdaC, lambdaN As Double
        Dim i As Integer

        If bAddHomogenni Then
            Dim kat2019 As MyControls.TreeNode
            Dim kat2018 As MyControls.TreeNode
            Dim kat2017 As MyControls.TreeNode
            Dim kat2016 As MyControls.TreeNode
            Dim kat2015 As MyControls.TreeNode
            Dim tnFoilsType As MyControls.TreeNode
            Dim tnConstructMatterType As MyControls.TreeNode
            Dim tnSpace As MyControls.TreeNode


            'Obvivel insulation
            Dim itemObvivelInsulation As Matter
            ' One Matter variable is filled for every row of every section below. Any field a
            ' section does not assign keeps the value left by the previous row or section. For
            ' example, foils keep the last insulation's λ and µ, while each construction material
            ' starts from a new Matter.
            itemObvivelInsulation = New Matter(1)
            '
            Dim tnObvivelInsulation As New MyControls.TreeNode("Obvivel Insulation")
            TreeView1.Nodes.Add(tnObvivelInsulation)

            ' Insulation - Nodes add node
            Dim tnInsulationType As New MyControls.TreeNode(My.Resources.str_Izolace)
            TreeView1.Nodes(tnObvivelInsulation.Name).Nodes.Add(tnInsulationType)


            ' Year headings are fixed. Items are routed to them by the catalog number in each row,
            ' so a year outside 2015–2019 has nowhere to go.
            kat2019 = New MyControls.TreeNode(My.Resources.str_Katalog & " 2019/2020")
            tnInsulationType.Nodes.Add(kat2019)
            kat2018 = New MyControls.TreeNode(My.Resources.str_Katalog & " 2018")
            tnInsulationType.Nodes.Add(kat2018)
            kat2017 = New MyControls.TreeNode(My.Resources.str_Katalog & " 2017")
            tnInsulationType.Nodes.Add(kat2017)
            kat2016 = New MyControls.TreeNode(My.Resources.str_Katalog & " 2016")
            tnInsulationType.Nodes.Add(kat2016)
            kat2015 = New MyControls.TreeNode(My.Resources.str_Katalog & " 2015")
            tnInsulationType.Nodes.Add(kat2015)

            ' Insulation - Nodes add items
            frmDB.dgwObvivelInsulationIzolace.Sort(frmDB.colNázev, System.ComponentModel.ListSortDirection.Ascending)

            ' The grid has just been sorted by name, so rows are read alphabetically and each
            ' catalog's children end up in that order.
            For i = 0 To frmDB.dgwObvivelInsulationIzolace.Rows.Count - 1

                ValueOfS = frmDB.dgwObvivelInsulationIzolace.Rows(i).Cells(frmDB.colNázev.Name).Value
                itemObvivelInsulation.Name = ValueOfS
                'global item....
                lambdaC = frmDB.dgwObvivelInsulationIzolace.Rows(i).Cells(frmDB.colLambda0.Name).Value
                ' lambdaC keeps the declared value and lambdaN gets the rounded design value; the
                ' matter starts with the design value.
                lambdaN = Math.Round(frmDB.dgwObvivelInsulationIzolace.Rows(i).Cells(frmDB.colLambda0.Name).Value * PisvejcovaKonstanta, 3)
                itemObvivelInsulation.lambda = lambdaN
                itemObvivelInsulation.mju = frmDB.dgwObvivelInsulationIzolace.Rows(i).Cells(frmDB.colObvivelInsulationMju.Name).Value
                itemObvivelInsulation.hustota = frmDB.dgwObvivelInsulationIzolace.Rows(i).Cells(frmDB.colObvivelInsulationRho.Name).Value
                itemObvivelInsulation.cp = frmDB.dgwObvivelInsulationIzolace.Rows(i).Cells(frmDB.colObvivelInsulationcp.Name).Value
                Dim intSeznam As Int16
                ' Read before the node is built and used only for routing. The value must convert
                ' to a short number.
                intSeznam = CShort(frmDB.dgwObvivelInsulationIzolace.Rows(i).Cells(frmDB.colKatalog.Name).Value)
                ' Missing or unparsable colour text throws inside ConvertFromString and falls back
                ' to a random colour. The next step keeps only R, G and B and applies
                ' OutputWindow.alpha, so all entries share one transparency.
                Try
                    itemObvivelInsulation.color = System.Windows.Media.ColorConverter.ConvertFromString(CType(frmDB.dgwObvivelInsulationIzolace.Rows(i).Cells(frmDB.colObvivelInsulationcolor.Name).Value, String))
                Catch ex As Exception
                    itemObvivelInsulation.color = MyMath.RandomARGBMediaColor(255, 0, 0, 0, 255, 255, 255)
                End Try
                itemObvivelInsulation.color = System.Windows.Media.Color.FromArgb(OutputWindow.alpha, itemObvivelInsulation.color.R, itemObvivelInsulation.color.G, itemObvivelInsulation.color.B)
                itemObvivelInsulation.ID = CStr(frmDB.dgwObvivelInsulationIzolace.Rows(i).Cells(frmDB.colIDObvivelInsulation.Name).Value)

                Dim strTyp As String
                strTyp = CStr(frmDB.dgwObvivelInsulationIzolace.Rows(i).Cells(frmDB.colTypIzolace.Name).Value)
                ' True in slot 3 makes AfterSelect label the values as declared and estimated
                ' design λ. Slot 4, the insulation type, is shown after the name in parentheses.
                hodnotyUzlu = {itemObvivelInsulation, lambdaC, lambdaN, True, strTyp}
                Dim tnZateznaIzolace = New MyControls.TreeNode(CStr(ValueOfS))
                tnZateznaIzolace.ToolTipText = strTyp & ", λ = " & CStr(itemObvivelInsulation.lambda) & "  µ = " & CStr(itemObvivelInsulation.mju)
                tnZateznaIzolace.Values.Add(hodnotyUzlu, CStr(ValueOfS), Nothing, Nothing)
                ' The key is a fixed prefix followed by the row's ID, paired with the display
                ' name.
                tnZateznaIzolace.Key.Add("MELBEREN-Izolace_No. " & MDIParent1.databaze.dgwObvivelInsulationIzolace.Rows(i).Cells(MDIParent1.databaze.colIDObvivelInsulation.Name).Value, CStr(ValueOfS))


                Try

                    ' A year with no heading only raises a warning and the item is left out of the
                    ' tree. Errors while adding are shown through gShowError, and the loop
                    ' continues.
                    If intSeznam = 2016 Then
                        kat2016.Nodes.Add(tnZateznaIzolace)
                    ElseIf intSeznam = 2015 Then
                        kat2015.Nodes.Add(tnZateznaIzolace)
                    ElseIf intSeznam = 2017 Then
                        kat2017.Nodes.Add(tnZateznaIzolace)
                    ElseIf intSeznam = 2018 Then
                        kat2018.Nodes.Add(tnZateznaIzolace)
                    ElseIf intSeznam = 2019 Then
                        kat2019.Nodes.Add(tnZateznaIzolace)
                    Else
                        mboxEx("Izolace " & ValueOfS & " není v žádném katalogu!!!")
                    End If
                Catch ex As Exception
                    gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
                End Try

            Next


            ' Foils - Nodes add node
            tnFoilsType = New MyControls.TreeNode(My.Resources.str_Folie_LDS)
            ' Foils go under the Obvivel root, beside the insulation type, and not at the top
            ' level.
            tnObvivelInsulation.Nodes.Add(tnFoilsType)
            ' Foils - Nodes add items
            For i = 0 To frmDB.dgwFolieLDS.Rows.Count - 1
                ValueOfS = frmDB.dgwFolieLDS.Rows(i).Cells(frmDB.dgwcolFolieLDSName.Name).Value
                itemObvivelInsulation.Name = ValueOfS
                itemObvivelInsulation.R = frmDB.dgwFolieLDS.Rows(i).Cells(frmDB.dgwcolFolieLDSR.Name).Value
                itemObvivelInsulation.Sd = frmDB.dgwFolieLDS.Rows(i).Cells(frmDB.dgwcolFolieLDSSd.Name).Value
                Try
                    itemObvivelInsulation.color = System.Windows.Media.ColorConverter.ConvertFromString(CType(frmDB.dgwFolieLDS.Rows(i).Cells(frmDB.dgwcolFolieLDSColor.Name).Value, String))
                Catch ex As Exception
                    itemObvivelInsulation.color = MyMath.RandomARGBMediaColor(255, 0, 0, 0, 255, 255, 255)
                End Try
                itemObvivelInsulation.color = System.Windows.Media.Color.FromArgb(OutputWindow.alpha, itemObvivelInsulation.color.R, itemObvivelInsulation.color.G, itemObvivelInsulation.color.B)
                itemObvivelInsulation.ID = "Folie" & frmDB.dgwFolieLDS.Rows(i).Cells(frmDB.dgwcolFolieLDSID.Name).Value
                ' This one-element array makes AfterSelect hide the λ box and show only the name,
                ' and ChangeSelectedLambda leaves this matter untouched.
                hodnotyUzlu = {itemObvivelInsulation}
                Dim tnConcrete = New MyControls.TreeNode(CStr(ValueOfS))
                tnConcrete.ToolTipText = "R = " & CStr(itemObvivelInsulation.R) & "  Sd = " & CStr(itemObvivelInsulation.Sd)
                tnConcrete.Values.Add(hodnotyUzlu, CStr(ValueOfS), Nothing, Nothing)
                ' The key is the str_Folie resource text followed by the row's ID.
                tnConcrete.Key.Add(My.Resources.str_Folie & MDIParent1.databaze.dgwFolieLDS.Rows(i).Cells(MDIParent1.databaze.dgwcolFolieLDSID.Name).Value, CStr(ValueOfS))
                Try
                    tnFoilsType.Nodes.Add(tnConcrete)

                Catch ex As Exception
                    gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
                End Try

            Next

            ' Nátěry - Nodes add node
            tnFoilsType = New MyControls.TreeNode(My.Resources.str_Povrchove_upravy)
            ' The foil heading is already in the tree, so reusing this variable for the top-level
            ' coatings heading does not move or remove it.
            TreeView1.Nodes.Add(tnFoilsType)
            ' Nátěry - Nodes add items
            For i = 0 To frmDB.dgwNatery.Rows.Count - 1
                ValueOfS = frmDB.dgwNatery.Rows(i).Cells(frmDB.dgwcolNateryName.Name).Value
                itemObvivelInsulation.Name = ValueOfS
                itemObvivelInsulation.R = frmDB.dgwNatery.Rows(i).Cells(frmDB.dgwcolNateryR.Name).Value
                itemObvivelInsulation.Sd = frmDB.dgwNatery.Rows(i).Cells(frmDB.dgwcolNaterySd.Name).Value
                Try
                    itemObvivelInsulation.color = System.Windows.Media.ColorConverter.ConvertFromString(CType(frmDB.dgwNatery.Rows(i).Cells(frmDB.dgwcolNateryColor.Name).Value, String))
                Catch ex As Exception
                    itemObvivelInsulation.color = MyMath.RandomARGBMediaColor(255, 0, 0, 0, 255, 255, 255)
                End Try
                itemObvivelInsulation.color = System.Windows.Media.Color.FromArgb(OutputWindow.alpha, itemObvivelInsulation.color.R, itemObvivelInsulation.color.G, itemObvivelInsulation.color.B)
                ' Coatings get the same "Folie" ID prefix as foils, followed by their own row ID.
                itemObvivelInsulation.ID = "Folie" & frmDB.dgwNatery.Rows(i).Cells(frmDB.dgwcolNateryID.Name).Value
                hodnotyUzlu = {itemObvivelInsulation}
                Dim tnConcrete = New MyControls.TreeNode(CStr(ValueOfS))
                tnConcrete.ToolTipText = "R = " & CStr(itemObvivelInsulation.R) & "  Sd = " & CStr(itemObvivelInsulation.Sd)
                tnConcrete.Values.Add(hodnotyUzlu, CStr(ValueOfS), Nothing, Nothing)
                tnConcrete.Key.Add(My.Resources.str_Folie & MDIParent1.databaze.dgwNatery.Rows(i).Cells(MDIParent1.databaze.dgwcolNateryID.Name).Value, CStr(ValueOfS))
                Try
                    tnFoilsType.Nodes.Add(tnConcrete)

                Catch ex As Exception
                    gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
                End Try

            Next

            ' Ost materialy - Nodes add node
            tnConstructMatterType = New MyControls.TreeNode(My.Resources.str_Konstrukcni_materialy)
            TreeView1.Nodes.Add(tnConstructMatterType)

            ' Sorted by material name, so construction materials appear alphabetically.
            frmDB.dgwOstMaterialy.Sort(frmDB.colOstatniMat, System.ComponentModel.ListSortDirection.Ascending)

            ' Ostatni materialy - Nodes add items
            For i = 0 To frmDB.dgwOstMaterialy.Rows.Count - 1
                itemObvivelInsulation = New Matter(1)
                ValueOfS = frmDB.dgwOstMaterialy.Rows(i).Cells(frmDB.colOstatniMat.Name).Value
                itemObvivelInsulation.Name = ValueOfS
                ' The design value is the default λ of the matter. The characteristic value is
                ' kept only in the node array, for the radio-button choice.
                itemObvivelInsulation.lambda = frmDB.dgwOstMaterialy.Rows(i).Cells(frmDB.colOstatniLambdaNavrhova.Name).Value 'global item....
                lambdaN = frmDB.dgwOstMaterialy.Rows(i).Cells(frmDB.colOstatniLambdaNavrhova.Name).Value
                lambdaC = frmDB.dgwOstMaterialy.Rows(i).Cells(frmDB.colOstatniLambdaCharakteristicka.Name).Value
                itemObvivelInsulation.mju = frmDB.dgwOstMaterialy.Rows(i).Cells(frmDB.colOstatniMju.Name).Value
                itemObvivelInsulation.hustota = frmDB.dgwOstMaterialy.Rows(i).Cells(frmDB.colOstatniRho.Name).Value
                itemObvivelInsulation.cp = frmDB.dgwOstMaterialy.Rows(i).Cells(frmDB.colOstatnicp.Name).Value
                Try
                    itemObvivelInsulation.color = System.Windows.Media.ColorConverter.ConvertFromString(CType(frmDB.dgwOstMaterialy.Rows(i).Cells(frmDB.colOstatnicolor.Name).Value, String))
                Catch ex As Exception
                    itemObvivelInsulation.color = MyMath.RandomARGBMediaColor(255, 0, 0, 0, 255, 255, 255)
                End Try
                itemObvivelInsulation.color = System.Windows.Media.Color.FromArgb(OutputWindow.alpha, itemObvivelInsulation.color.R, itemObvivelInsulation.color.G, itemObvivelInsulation.color.B)
                itemObvivelInsulation.ID = CStr(frmDB.dgwOstMaterialy.Rows(i).Cells(frmDB.colOstatniID.Name).Value)
                ' False in slot 3 gives the characteristic/design labels. The array has no slot 4,
                ' so no type is appended to the name.
                hodnotyUzlu = {itemObvivelInsulation, lambdaC, lambdaN, False}
                Dim tnConcrete = New MyControls.TreeNode(CStr(ValueOfS))
                tnConcrete.ToolTipText = "λ = " & CStr(itemObvivelInsulation.lambda) & "  µ = " & CStr(itemObvivelInsulation.mju)
                tnConcrete.Values.Add(hodnotyUzlu, CStr(ValueOfS), Nothing, Nothing)
                ' Unlike insulation and foils, the key is the bare row ID with no prefix.
                tnConcrete.Key.Add(MDIParent1.databaze.dgwOstMaterialy.Rows(i).Cells(MDIParent1.databaze.colOstatniID.Name).Value, CStr(ValueOfS))
                Try
                    ' The heading is looked up again in TreeView1.Nodes by its Name, so the add
                    ' depends on that key finding it.
                    TreeView1.Nodes(tnConstructMatterType.Name).Nodes.Add(tnConcrete) ' "Ostatní materiály"
                Catch ex As Exception
                    gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
                End Try
            Next i

            tnSpace = New MyControls.TreeNode(My.Resources.str_Vzduchova_mezera) ' ekvivalentni vzduchova mezera")
            TreeView1.Nodes.Add(tnSpace)

            ' This entry represents an air gap entered by an equivalent value: λ starts at 0 and µ
            ' at 1.
            ValueOfS = My.Resources.str_Vzduchova_mezera_hodnotou_ekv
            itemObvivelInsulation.Name = ValueOfS
            itemObvivelInsulation.lambda = 0
            itemObvivelInsulation.mju = 1
            ' The ID is the enum member's name as text, which tells the two air-gap kinds apart.
            itemObvivelInsulation.ID = (enTypVrstvy.vzduchMezeraLambdaKonst).ToString
            itemObvivelInsulation.color = System.Windows.Media.Colors.DeepSkyBlue
            itemObvivelInsulation.color = System.Windows.Media.Color.FromArgb(OutputWindow.alpha, itemObvivelInsulation.color.R, itemObvivelInsulation.color.G, itemObvivelInsulation.color.B)
            hodnotyUzlu = {itemObvivelInsulation}
            Dim tnAirGap1 = New MyControls.TreeNode()
            tnAirGap1.Name = CStr(ValueOfS)
            tnAirGap1.Text = CStr(ValueOfS)
            tnAirGap1.ToolTipText = My.Resources.str_Vyberte_tuto_moznost_pokud_chcete
            ' Unlike the database rows, this node gets no key and no Key entry; only the
            ' one-element array is stored.
            tnAirGap1.Values.Add(hodnotyUzlu, Nothing, Nothing, Nothing)
            Try

                TreeView1.Nodes(tnSpace.Name).Nodes.Add(tnAirGap1)
            Catch ex As Exception
                gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
            End Try

            ValueOfS = My.Resources.str_Vzduchova_mezera_nevetrana
            itemObvivelInsulation.Name = ValueOfS
            ' Starting values for the unventilated gap: λ 0.026 and R 0.2, with µ 1.
            itemObvivelInsulation.lambda = 0.026
            itemObvivelInsulation.R = 0.2
            itemObvivelInsulation.mju = 1
            ' The ID comes from a different enum member than the equivalent-value gap, so the two
            ' gaps can be distinguished.
            itemObvivelInsulation.ID = (enTypVrstvy.vzduchMezeraLambdaAutoPocitana).ToString
            itemObvivelInsulation.color = System.Windows.Media.Colors.DeepSkyBlue
            itemObvivelInsulation.color = System.Windows.Media.Color.FromArgb(OutputWindow.alpha, itemObvivelInsulation.color.R, itemObvivelInsulation.color.G, itemObvivelInsulation.color.B)

            hodnotyUzlu = {itemObvivelInsulation}
            Dim tnAirGap = New MyControls.TreeNode()
            tnAirGap.Name = CStr(ValueOfS)
            tnAirGap.Text = CStr(ValueOfS)
            tnAirGap.ToolTipText = My.Resources.str_Hodnota_soucinitele_prestupu_tepla
            tnAirGap.Values.Add(hodnotyUzlu, Nothing, Nothing, Nothing)
            Try

                TreeView1.Nodes(tnSpace.Name).Nodes.Add(tnAirGap)
            Catch ex As Exception
                gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
            End Try
        End If

        ' These headings enter the tree only when AddNode first puts an item under them, so a
        ' missing or empty project leaves no empty heading.
        Dim tnMeterialsFromProject As New MyControls.TreeNode(My.Resources.str_Nehomogenni_bloky_pouzite_aktualnim) ' ("materiály nalezené v aktivnim projektu")
        Dim tnNonMeterialsFromProject As New MyControls.TreeNode(My.Resources.str_Materialy_pouzite_aktualnim) ' ("ostatní materiály nalezené")

        AddMattAndGroupsFromProject(_meshblockFilepath, tnMeterialsFromProject, tnNonMeterialsFromProject)

    End Sub

    Private Property Charakteristicka As Boolean = False

    ''' <summary>
    ''' Fills the detail area for the chosen node. Category headings have no values, so they are
    ''' expanded instead.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect


        If Me.TreeView1.MySelectedNode.Values.Count > 0 Then
            ' Arrays longer than 1 carry a characteristic and a design λ. One-element arrays, such
            ' as foils, air gaps and project items, have no λ choice, so the box is hidden.
            If Me.TreeView1.MySelectedNode.Values(1).length > 1 Then
                ' Slot 3 is True only for catalog insulation; it picks the declared/estimated
                ' wording instead of the characteristic/design wording.
                If Me.TreeView1.MySelectedNode.Values(1)(3) Then
                    rbCharakteristicka.Text = My.Resources.str_deklarovana_mK
                    ToolTip1.SetToolTip(txtLambdaCharakteristicke, My.Resources.str_deklarovana_hodnota)
                    rbNavrhova.Text = My.Resources.str_navrhova_mK
                    ToolTip1.SetToolTip(txtLambdaNavrhova, My.Resources.str_odhad_navrhove_hodnoty_dle_CSN_EN_ISO)
                Else
                    rbCharakteristicka.Text = My.Resources.str_charakteristicka_mK
                    ToolTip1.SetToolTip(txtLambdaCharakteristicke, My.Resources.str_charakteristicka_hodnota_dle_CSN)
                    rbNavrhova.Text = My.Resources.str_navrhova_mK
                    ToolTip1.SetToolTip(txtLambdaNavrhova, My.Resources.str_navrhova_hodnota_dle_CSN_priloha)
                End If
                txtLambdaCharakteristicke.Text = Me.TreeView1.MySelectedNode.Values(1)(1)
                ' A zero value is shown as blank, or as "-" for the design value below.
                ' ChangeSelectedLambda writes the box text back into the matter, so this
                ' placeholder text reaches that conversion when its option is chosen.
                If txtLambdaCharakteristicke.Text = "0" Then txtLambdaCharakteristicke.Text = ""
                ' Slot 2 is the design λ; for insulation it is already the value multiplied by
                ' PisvejcovaKonstanta.
                txtLambdaNavrhova.Text = Me.TreeView1.MySelectedNode.Values(1)(2)
                If txtLambdaNavrhova.Text = "0" Then txtLambdaNavrhova.Text = "-"
                ' Applies the checked option at once, so the matter in slot 0 holds the λ of the
                ' highlighted box even before OK.
                ChangeSelectedLambda()
                GroupBox1.Visible = True
            Else
                GroupBox1.Visible = False
            End If
            txtMaterialName.Text = Me.TreeView1.MySelectedNode.Values(1)(0).name
            ' Only catalog insulation arrays have a fifth slot, its type.
            If Me.TreeView1.MySelectedNode.Values(1).length > 4 Then
                txtMaterialName.Text &= vbNewLine & "(" & Me.TreeView1.MySelectedNode.Values(1)(4) & ")"
            End If
        Else ' expand node
            txtMaterialName.Text = ""
            GroupBox1.Visible = False
            ' Headings have no values, so selecting one clears the name, hides the λ box and opens
            ' the branch.
            Me.TreeView1.MySelectedNode.Expand()
        End If

    End Sub

    Private Sub btnAddMattFromProject_Click(sender As Object, e As EventArgs) Handles btnAddMattFromProject.Click
        AddMattFromFile()

    End Sub

    ''' <summary>
    ''' The result of ShowDialog is not checked. On cancel FileName is empty, File.Exists returns
    ''' False for it, and AddMattAndGroupsFromProject adds nothing.
    ''' </summary>
    Public Sub AddMattFromFile()
        Dim OfdExistConstruction As OpenFileDialog = New OpenFileDialog()
        OfdExistConstruction.Filter = My.Resources.str_soubory_Real & " (*.real)|*.real|" & My.Resources.str_vsechny_soubory & " (*.*)|*.*"
        OfdExistConstruction.CheckFileExists = True
        OfdExistConstruction.ShowDialog()

        ' Static locals in an instance method last as long as this form. Every file loaded in the
        ' same dialog therefore lands under the same two headings, which AddNode adds to the tree
        ' only if missing.
        Static tnMeterialsFromProject As New MyControls.TreeNode(My.Resources.str_Nehomogenni_bloky_nactene_ze_souboru) ' ("materiály nactené ze souboru")
        Static tnNonMeterialsFromProject As New MyControls.TreeNode(My.Resources.str_Materialy_nactene_ze_souboru) ' ("ostatní materiály nactené ze souboru")
        Dim strFilePath = OfdExistConstruction.FileName
        OfdExistConstruction.Dispose()
        AddMattAndGroupsFromProject(strFilePath, tnMeterialsFromProject, tnNonMeterialsFromProject)

    End Sub

    ''' <summary>
    ''' Reads the file as a Block3DGroup. Non-homogeneous groups go under tnNehomog and block
    ''' materials under tnMatt, each set only when its flag allows it.
    ''' </summary>
    Private Sub AddMattAndGroupsFromProject(ByVal _NewFilePath As String, ByVal tnNehomog As MyControls.TreeNode, ByVal tnMatt As MyControls.TreeNode)
        If IO.File.Exists(_NewFilePath) = False Then Exit Sub

        Dim koncovyProdukt As Block3DGroup
        koncovyProdukt = Blocks3D.CommonFunctions.readBlock3DGroup(_NewFilePath)
        Dim namebool As Boolean
        If Me.bAddNehomogenni Then

            namebool = True
            Dim k As Integer
            ' A group counts as non-homogeneous if it cannot stretch along any one axis. For
            ' example, a group that stretches in x and y but not in z is still added.
            If (Not koncovyProdukt.IsDistensible.x) Or (Not koncovyProdukt.IsDistensible.y) Or (Not koncovyProdukt.IsDistensible.z) Then
                AddNode(koncovyProdukt, tnNehomog)
                namebool = False
            End If

            ' Sub-groups are checked with the same rule. The collection is read from index 1 to
            ' Count.
            For k = 1 To koncovyProdukt.collOfBlock3DGroups.Count
                Dim group As Block3D = koncovyProdukt.collOfBlock3DGroups.Item(k)
                If (Not group.IsDistensible.x) Or (Not group.IsDistensible.y) Or (Not group.IsDistensible.z) Then
                    AddNode(group, tnNehomog)
                    namebool = False
                End If
            Next
        End If


        If bAddHomogenni Then

            Dim i As Integer
            ' Each block contributes its matter, not the block itself, so the node array holds a
            ' Matter in slot 0.
            For i = 1 To koncovyProdukt.collOfBlock3D.Count
                AddNode(koncovyProdukt.collOfBlock3D.Item(i), tnMatt)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Wraps a block group or a block in a leaf node and puts it under _node, adding _node to the
    ''' tree first if needed.
    ''' </summary>
    Private Sub AddNode(ByVal _group As Object, ByVal _node As MyControls.TreeNode)
        Dim ValueOfS As Object
        Dim hodnotyUzlu(3) As Object
        Dim tnZateznaIzolace = New MyControls.TreeNode
        ' A group node stores the group itself; its name is read later through Values(1)(0).name,
        ' like a matter's.
        If TypeOf (_group) Is Block3DGroup Then
            ValueOfS = _group.name
            tnZateznaIzolace = New MyControls.TreeNode(CStr(ValueOfS))
            hodnotyUzlu = {_group}
        ElseIf TypeOf (_group) Is Block3D Then
            ValueOfS = _group.matter.name
            tnZateznaIzolace = New MyControls.TreeNode(CStr(ValueOfS))
            ' Both branches build a one-element array, so AfterSelect shows only the name and
            ' ChangeSelectedLambda changes nothing for these items.
            hodnotyUzlu = {_group.matter}
            tnZateznaIzolace.ToolTipText &= "λ = " & _group.Matter.lambda & "  µ = " & _group.Matter.mju
        End If

        tnZateznaIzolace.Values.Add(hodnotyUzlu, Nothing, Nothing, Nothing)

        Try

            ' The heading enters the tree on its first child. It is found again by its Name for
            ' the child insert.
            If Not TreeView1.Nodes.Contains(_node) Then
                TreeView1.Nodes.Add(_node)
            End If

            If Not TreeView1.Nodes(_node.Name).Nodes.Contains(tnZateznaIzolace) Then
                TreeView1.Nodes(_node.Name).Nodes.Add(tnZateznaIzolace)
            End If

        Catch ex As Exception
            gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
        End Try
    End Sub
    Private Sub TreeView1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseDoubleClick
        If Me.TreeView1.MySelectedNode.Values.Count > 0 Then
            ' A double-click closes only on a node that has values, and only if the chosen λ text
            ' could be written into the matter.
            If ChangeSelectedLambda() Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If

    End Sub

    Private Sub TreeView1_NodeMouseHover(sender As Object, e As TreeNodeMouseHoverEventArgs) Handles TreeView1.NodeMouseHover

    End Sub

    ''' <summary>
    ''' The event fires when the option is cleared as well as when it is set, so
    ''' ChangeSelectedLambda runs for either choice.
    ''' </summary>
    Private Sub rbCharakteristicke_CheckedChanged(sender As Object, e As EventArgs) Handles rbCharakteristicka.CheckedChanged

        ChangeSelectedLambda()
    End Sub


    ''' <summary>
    ''' Highlights the active λ box and copies its text into the selected matter. It returns False
    ''' only if that fails, which keeps the dialog open.
    ''' </summary>
    Private Function ChangeSelectedLambda() As Boolean
        If rbCharakteristicka.Checked Then
            ' The single-line border marks the box whose value is used, and the other box is shown
            ' sunken.
            Me.txtLambdaCharakteristicke.BorderStyle = BorderStyle.FixedSingle
            Me.txtLambdaNavrhova.BorderStyle = BorderStyle.Fixed3D
        Else
            Me.txtLambdaNavrhova.BorderStyle = BorderStyle.FixedSingle
            Me.txtLambdaCharakteristicke.BorderStyle = BorderStyle.Fixed3D
        End If
        Try
            If Me.TreeView1.MySelectedNode.Values.Count > 0 Then
                If Me.TreeView1.MySelectedNode.Values(1).length > 1 Then
                    Dim selMatter As Matter

                    selMatter = Me.TreeView1.MySelectedNode.Values(1)(0)

                    ' The text is converted to Double on assignment. The "" and "-" placeholders
                    ' or other non-numbers throw and land in the Catch below. For example, a
                    ' design value of 0 is shown as "-", so choosing it produces a message and a
                    ' False result.
                    If rbCharakteristicka.Checked Then
                        selMatter.lambda = txtLambdaCharakteristicke.Text
                    Else
                        selMatter.lambda = txtLambdaNavrhova.Text
                    End If
                    ' Stores the edited matter back in slot 0, so the node holds the λ chosen here
                    ' when the dialog closes.
                    Me.TreeView1.MySelectedNode.Values(1)(0) = selMatter

                End If
            End If
        Catch ex As Exception
            ' Any failure, including having no selected node, shows the same message and returns
            ' False.
            mboxEx(My.Resources.str_Vybrany_soucinitel_tepelne)
            Return False
        End Try
        ' Also returned for nodes without λ data, which need no change before closing.
        Return True
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not ValidateInput() Then
            Exit Sub
        End If
        ' The selection is checked first, then the λ from the highlighted box is applied. The
        ' dialog closes only if both succeed.
        If ChangeSelectedLambda() Then

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        End If
    End Sub
    Private Function ValidateInput() As Boolean
        ' Category headings carry no values, so only a leaf counts as a valid choice.
        If Not Me.TreeView1.MySelectedNode.Values.Count > 0 Then
            mboxEx(My.Resources.str_Vyberte_nejakou_polozku_nabidky_nebo)
            Return False
        Else
            Return True
        End If
    End Function
End Class
