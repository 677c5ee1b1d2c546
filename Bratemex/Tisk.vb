' Builds a calculation report from the results held by an input form and its mesh, renders it to
' PDF, saves it and opens it. aw is the entry point: it stores the form, lets CreateDocument fill
' a MigraDoc document by calling Hlavicka, Vysledky, SkladbaKce and OkrajovePodminky in that
' order, each appending to the document's last section, then renders with PdfSharp and writes the
' file. The builders share the fields paragraph, table, row, cell, formattedText and text as
' scratch variables. Charts and 3D views are first written as image files in the working
' directory, because the document refers to images by path and reads them only when rendered.
' textWidth, set in CreateDocument, must exist before any table stretches a column to the page
' width.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.DocumentObjectModel.IO
Imports MigraDoc.Rendering
Imports Bratemex.Blocks3D
Imports System.IO
Imports System.Windows.Media.Imaging

''' <summary>
''' One instance produces one report: the document field is created with the instance and
''' CreateDocument adds a section to it, so calling aw twice on the same instance would append a
''' second section to the same document. IDisposable is implemented to release the GDI bitmap kept
''' in bmp.
''' </summary>
Friend Class Tisk
    Implements IDisposable

    ''' <summary>
    ''' Form that supplies every value printed: result fields, grids, text boxes, charts and the 3D
    ''' output window. aw assigns it before CreateDocument runs, and every builder dereferences it,
    ''' so no builder can be called before aw.
    ''' </summary>
    Private Input As frmInput

    ''' <summary>
    ''' Created with the instance; CreateDocument fills this same object and returns it, so the
    ''' reassignment in aw keeps the reference unchanged.
    ''' </summary>
    Private document As Document = New Document
    ''' <summary>
    ''' Assigned once in CreateDocument. Vysledky adds its ISO 13788 table through this field while
    ''' all other code uses document.LastSection; both point to the same section because only one
    ''' section is ever added in the report path.
    ''' </summary>
    Private section As Section
    ''' <summary>
    ''' paragraph, table, column, row and cell are scratch references reused by every builder for
    ''' the object currently being filled. Each new table replaces the previous reference only after
    ''' the previous one was added to the section, so no value carries meaning from one method to
    ''' the next.
    ''' </summary>
    Private paragraph As Paragraph
    Private table As New Table
    Private column As Column
    Private row As Row
    Private cell As Cell
    ''' <summary>
    ''' Holds the most recent chart captured with DrawToBitmap. It is kept alive after saving to
    ''' file and released either when the next chart replaces it or in Dispose.
    ''' </summary>
    Private bmp As Bitmap
    ''' <summary>
    ''' Usable text width in centimetres: page width less the right and left margins. Tables give
    ''' one column the remainder of this width so that each table spans exactly the text area.
    ''' </summary>
    Private textWidth As Double 'sirka v cm
    ''' <summary>
    ''' Scratch Unit used when computing the stretched column width; it is a structure, so each
    ''' assignment to a column copies the value.
    ''' </summary>
    Private ColumnWidth As Unit
    Private formattedText As FormattedText
    ''' <summary>
    ''' Shared string field. Vysledky stores the moisture unit label in it, OkrajovePodminky stores
    ''' the interior or exterior phrase, and some blocks declare a local of the same name that hides
    ''' it inside that block.
    ''' </summary>
    Private text As String = " "

    Private image As MigraDoc.DocumentObjectModel.Shapes.Image
    Private ii As Byte

    ''' <summary>
    ''' These shared colours copy the alpha, red, green and blue components of the main window's
    ''' colours into MigraDoc Color values, so table shading matches the application; they are built
    ''' once when the type is first used.
    ''' </summary>
    Public Shared Modra As New Color(MDIParent1.Modra.A, MDIParent1.Modra.R, MDIParent1.Modra.G, MDIParent1.Modra.B)
    Public Shared Oranzova As New Color(MDIParent1.Oranzova.A, MDIParent1.Oranzova.R, MDIParent1.Oranzova.G, MDIParent1.Oranzova.B)
    Public Shared Zelena As New Color(MDIParent1.Zelena.A, MDIParent1.Zelena.R, MDIParent1.Zelena.G, MDIParent1.Zelena.B)

    ''' <summary>
    ''' Releases bmp only when called with True; a call with False does nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If bmp IsNot Nothing Then bmp.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Releases the bitmap and tells the garbage collector that no finalization is needed for this
    ''' instance.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Entry point. Steps must stay in this order: Input is needed by CreateDocument, all image
    ''' files must exist before RenderDocument reads them, and the output path is chosen only after
    ''' rendering, so a cancelled dialog ends the method after a complete render without writing any
    ''' PDF.
    ''' </summary>
    Friend Sub aw(_Input As frmInput)
        Input = _Input
        document = CreateDocument()
        ' Writes the document in MigraDoc's DDL text form to the working directory, overwriting
        ' the previous file. This happens on every call, independently of whether the PDF is saved
        ' afterwards.
        DdlWriter.WriteToFile(document, My.Settings.WorkingDir & "\MigraDoc.mdddl")
        ' MigraDoc 6 renders Unicode always, so Czech characters and the Greek symbols in the labels
        ' come out correctly; it finds its fonts through the FontResolver.
        If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New FontResolver
        ' The renderer lays the document out into renderer.PdfDocument; at this point the chart
        ' BMPs and viewport PNGs referenced by path are loaded, so they must already be on disk.
        Dim renderer As PdfDocumentRenderer = New PdfDocumentRenderer()
        renderer.Document = document
        renderer.RenderDocument()


        Dim ff As String
        Dim UlohaFI As FileInfo
        ' When the task file exists, the PDF goes next to it as the short task name plus .pdf
        ' without asking, replacing any file of that name; for a task stored in a folder "jobs"
        ' with short name "wall" the result is jobs\wall.pdf. Otherwise the user picks the path.
        If File.Exists(Input.OutputWindow1.MeshBlock1.UlohaFullPath) Then
            'pokud soubor existuje, pak automaticky ulož výsledek do trojkového adresáře
            UlohaFI = New FileInfo(Input.OutputWindow1.MeshBlock1.UlohaFullPath)
            ' UlohaFI is kept because the error branch at the end opens its folder when the PDF
            ' cannot be opened.
            ff = UlohaFI.Directory.FullName & "\" & Input.UlohaShortName & ".pdf"
        Else
            'pokud soubor neexistuje, pak normální uložení
            Dim saveFileDialog1 As SaveFileDialog
            ' Dialog for the case without a saved task file; it starts in the working directory
            ' and offers PDF and all-files filters.
            saveFileDialog1 = New SaveFileDialog()
            saveFileDialog1.Title = My.Resources.str_Protokol_ulozte_jako
            saveFileDialog1.InitialDirectory = My.Settings.WorkingDir
            saveFileDialog1.AddExtension = True
            saveFileDialog1.Filter = My.Resources.str_soubory_pdf & " (*.pdf)|*.pdf|" & My.Resources.str_vsechny_soubory & " (*.*)|*.*"
            ' The dialog is owned by the input form. Cancelling shows a message and returns before
            ' anything is written; on OK UlohaFI is built from the chosen path so the folder
            ' fallback below also works in this branch.
            If saveFileDialog1.ShowDialog(Input) = DialogResult.OK Then
                ff = saveFileDialog1.FileName
                UlohaFI = New FileInfo(ff)
            Else
                Services.mbox(Input, My.Resources.str_Protokol_nebyl_ulozen)
                Exit Sub
            End If

        End If

        '###### tisk PDF
        Try
            ' Any exception during saving, for example a file locked by an open viewer, is
            ' reported with the path and ends the method, so no attempt is made to open a file
            ' that was not written.
            renderer.PdfDocument.Save(ff)
        Catch ex As Exception
            Services.mboxErr(String.Format(My.Resources.str_Do_souboru_nelze_zapisovat, ff))
            Exit Sub
        End Try

        '###### otevření PDF
        Try
            ' Process.Start on the PDF path opens it with the application associated with the
            ' extension; if that throws, the user is told and the containing folder is opened
            ' instead.
            Process.Start(ff)
        Catch ex As Exception
            Services.mboxErr(String.Format(My.Resources.str_Soubor_nelze_otevrit_pravdepodobne, ff))
            Process.Start(UlohaFI.Directory.FullName)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the document metadata, applies the styles, configures the single section's margins,
    ''' headers and footers, and then calls the four content builders, each of which appends after
    ''' the previous one. Returns the same document object held in the field.
    ''' </summary>
    Private Function CreateDocument() As Document
        '###### NAPLNĚNÍ PARAMETRŮ SOUBORU
        document.Info.Title = ("MELBEREN-Real")
        document.Info.Subject = Input.UlohaShortName
        document.Info.Author = My.Settings.Emajl

        ' Content below refers to styles by name ("Heading1", "Vysledek", "NormalRed", "CellRed"
        ' and others), so the style definitions are applied before any paragraph is added.
        Styles.DefineStyles(document)
        section = document.AddSection
        ' With separate odd/even and first-page settings, odd pages use the Primary header and
        ' footer, even pages use EvenPage, and the first page uses FirstPage, which is never
        ' filled, so the title page carries no header and no page number.
        section.PageSetup.OddAndEvenPagesHeaderFooter = True
        section.PageSetup.DifferentFirstPageHeaderFooter = True
        ' Page numbering restarts at 1 for this section, so the first numbered page shows 2
        ' because the first page has no footer.
        section.PageSetup.StartingNumber = 1

        Dim u As Unit
        ' Unit is a structure, so setting Centimeter on the local and then assigning it gives a
        ' right margin of exactly 2 cm.
        u.Centimeter = 2
        section.PageSetup.RightMargin = u
        ' The right margin comes from the section, the width and left margin from the document
        ' defaults. For example a 21 cm page with a 2.5 cm left margin leaves 21 - 2 - 2.5 = 16.5
        ' cm of text width.
        textWidth = document.DefaultPageSetup.PageWidth.Centimeter - section.PageSetup.RightMargin.Centimeter - document.DefaultPageSetup.LeftMargin.Centimeter

        Dim headerFooter As Paragraph = New Paragraph
        ' The leading tab moves the page number field to the first tab stop of the paragraph's
        ' style instead of the left edge.
        headerFooter.AddTab()
        headerFooter.AddPageField()
        section.Footers.Primary.Add(headerFooter)
        ' A MigraDoc document object can belong to only one parent, so the even-page footer
        ' receives a clone of the paragraph rather than the same instance.
        section.Footers.EvenPage.Add(headerFooter.Clone)

        Dim hf As HeaderFooter = section.Headers.Primary
        ' Odd and even pages show the same header text: a tab, the resource label and the short
        ' task name.
        hf.AddParagraph(vbTab & My.Resources.str_KI_Real_uloha & Input.UlohaShortName)
        hf = section.Headers.EvenPage
        hf.AddParagraph(vbTab & My.Resources.str_KI_Real_uloha & Input.UlohaShortName)

        '###### obsah protokolu
        Hlavicka()


        Vysledky()

        SkladbaKce()

        OkrajovePodminky()

        Return document
    End Function

    ''' <summary>
    ''' Adds the title block: right-aligned logo, main heading with a bold 10 pt subtitle, program
    ''' version, task name, author e-mail and date, followed by two empty lines before the results.
    ''' </summary>
    Private Sub Hlavicka()
        '###### HLAVIČKA
        '##  - logo
        '##  - název
        '##  - verze
        '##  - dne
        '##  - mailový kontakt

        paragraph = document.LastSection.AddParagraph
        paragraph.Format.Alignment = ParagraphAlignment.Right
        Dim culture As String = System.Threading.Thread.CurrentThread.CurrentUICulture.Name
        ' Every branch of this Select loads the same image file from the Resources folder under
        ' the application directory, so the UI culture currently has no effect on the logo.
        Select Case culture
            Case "cs-CZ"
                image = paragraph.AddImage(Application.StartupPath & "/Resources/Obvivel Insulation Logo.jpg")
            Case "en-US"
                image = paragraph.AddImage(Application.StartupPath & "/Resources/Obvivel Insulation Logo.jpg")
            Case Else
                image = paragraph.AddImage(Application.StartupPath & "/Resources/Obvivel Insulation Logo.jpg")
        End Select
        ' Only the width is set, giving the logo a fixed 8 cm size in the header area regardless
        ' of the file's pixel size.
        image.Width = "8cm"

        paragraph = document.LastSection.AddParagraph(My.Resources.str_Tepelne_technicke_posouzeni, "Heading1")
        paragraph.AddLineBreak()
        formattedText = paragraph.AddFormattedText(My.Resources.str_podle_CSN_EN_ISO_CSN_EN_ISO_CSN_CSN_EN_ISO)
        formattedText.Bold = True
        formattedText.Size = 10
        paragraph.AddLineBreak()
        paragraph.AddLineBreak()

        '## aktualni verze
        document.LastSection.AddParagraph(My.Resources.str_Vypocetni_software_KI_Real_verze & Services.Version.ToString, "Normal")

        '## název úlohy
        document.LastSection.AddParagraph(My.Resources.str_Uloha & Input.UlohaShortName, "BoldText")

        '## datum
        paragraph = document.LastSection.AddParagraph(My.Resources.str_Zpracoval & My.Settings.Emajl, "Normal")
        ' The date comes from Now.ToShortDateString, so its format follows the current thread
        ' culture; the returned paragraph receives the two trailing line breaks.
        paragraph = document.LastSection.AddParagraph(My.Resources.str_Dne & Now.ToShortDateString, "Normal")

        paragraph.AddLineBreak()
        paragraph.AddLineBreak()

    End Sub

    ''' <summary>
    ''' Writes the results chapter from the mesh block inside the With. Each part checks its own
    ''' computed flag and prints a short explanatory line instead when that calculation was not run,
    ''' so the report keeps the same structure whether or not results exist. Parts limited to a
    ''' Czech UI (two-letter name "cs") are omitted entirely in other languages.
    ''' </summary>
    Private Sub Vysledky()
        ' bIsTsiOK is reused by two independent surface-temperature checks; Max_fRsi starts at
        ' Single.MinValue so that the first month read always replaces it.
        Dim bIsTsiOK As Boolean = True
        Dim Max_fRsi As Double = Single.MinValue
        Dim statement As String
        ' The full culture name is passed to MesicName when the month labels of the tables are
        ' produced.
        Dim culture As String = System.Threading.Thread.CurrentThread.CurrentUICulture.Name

        With Input.OutputWindow1.MeshBlock1

            document.LastSection.AddParagraph(My.Resources.str_Vysledky_vypoctu, "Heading2")
            document.LastSection.AddParagraph(My.Resources.str_Prostup_tepla, "Heading3")

            '#############################################
            '###
            '###  VÝPOČET SOUČINITELE PROSTUPU TEPLA DLE ČSN EN ISO
            '###
            paragraph = document.LastSection.AddParagraph(My.Resources.str_Soucinitel_prostupu_tepla)
            formattedText = paragraph.AddFormattedText(" U ")
            formattedText.Italic = True
            paragraph.AddText(My.Resources.str_dle_CSN_EN_ISO)
            paragraph.Style = "Heading3"

            ' bVypocetU gates the whole heat-transfer part, including the heat-flow line and the
            ' 2D transmittance lines; when False only one note is printed.
            If .bVypocetU Then
                Dim ConstructionWidth As Double = .S
                ' U is stated only when a characteristic section is defined and there are exactly
                ' two boundary definitions; any other case prints the "cannot determine" line
                ' instead.
                If .IsCharakteristickyVysek.Length > 0 AndAlso .collOfBoundaryDefinitions.Count = 2 Then
                    ' The uncertainty is the sum of the convergence and discretisation tests
                    ' multiplied by U. For U = 0.250 and tests summing to 0.02, the line reads "=
                    ' (0.250 ± 0.005)".
                    statement = String.Format("= ({0:0.000}  ± {1:0.000})", Input.U, (.TestKonvergenceHeat(enObdobi.U) + .TestDiskreditaceHeat) * Input.U)
                    '## součinitel prostupu tepla dle ISO
                    paragraph = document.LastSection.AddParagraph("", "Vysledek")
                    formattedText = paragraph.AddFormattedText("U ")
                    formattedText.Italic = True
                    paragraph.AddText(statement)
                    paragraph.AddText(" Wm")
                    formattedText = paragraph.AddFormattedText("-2")
                    formattedText.Superscript = True
                    paragraph.AddText("K")
                    formattedText = paragraph.AddFormattedText("-1")
                    formattedText.Superscript = True
                    paragraph.AddText(" ")

                    ' Scans the layer grid for a quasi-homogeneous anchor layer; Exit For stops at
                    ' the first match, so the note about the f and g corrections is printed at
                    ' most once.
                    For iW As Integer = 0 To Input.dgwSkladbaKce.Rows.Count - 1 'prohledá vrstvy, jestli některá vrstva nemá homogenizaci, pokud má, pak je to poznámka 
                        ' The cell Value is typed Object, so .typVrstvy is resolved at run time
                        ' against whatever object the grid holds.
                        If Input.dgwSkladbaKce.Rows(iW).Cells(Input.dgwcolBlock3DGroupVrstva.Name).Value.typVrstvy = enTypVrstvy.hmozdinky_kvazihomogenni Then
                            paragraph = document.LastSection.AddParagraph(My.Resources.str_Soucinitel_prostupu_tepla_je_uveden, "Normal")
                            formattedText = paragraph.AddFormattedText("f")
                            formattedText.Subscript = True
                            paragraph.AddText(My.Resources.str_avsak_bez_korekce_na_vzduchove_dutiny)
                            formattedText = paragraph.AddFormattedText("g")
                            formattedText.Subscript = True
                            paragraph.AddText(")")
                            Exit For
                        End If
                    Next

                    '## normová hodnota pro roofy, walli (nasledující pasáž by se dala zjednodušit, na druhou stranu nechávám to takto popsané, pokud by někdo chtěl později průkazně obhajovat výpočet)
                    If System.Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName = "cs" Then
                        'tato pasáž je u cs (česká norma obsahuje mezní hodnoty U pro konstrukce) 
                        Dim jeToCz As Boolean = False
                        ' fmax_n is the limit printed below. jeToCz becomes True only in the wall
                        ' branch, so any other construction type prints no limit line at all.
                        Dim fmax_n As Double
                        With Input.OutputWindow1.MeshBlock1
                            ' Any exception while reading or converting the grid and text box
                            ' values, such as an empty or non-numeric cell, leaves jeToCz False
                            ' and skips the limit line without a message.
                            Try
                                Select Case .typKce
                                    Case enTypKonstrukce.wall
                                        Dim fmax As Double 'v [Wm-2K-1]
                                        ' The limit is picked by temperature: if the first-row
                                        ' external temperature equals txtTe_n within 1 the limit
                                        ' is 0.3; otherwise an interior minus exterior difference
                                        ' above 10 gives 0.45, above 5 gives 1.3, and anything
                                        ' else 2.7. Example: interior 20 and exterior 12, not
                                        ' matching txtTe_n, differ by 8 and give 1.3.
                                        If MyMath.AreEqual(CSng(Input.UcKlimaVnejsi.dgwU.Rows(0).Cells(0).Value), CSng(CType(Input.txtTe_n, TextBox).Text), 1) Then
                                            'předpokládá se konstrukce exteriér/interiér
                                            fmax = 0.3
                                        ElseIf (Input.UcKlimaVnitrni.dgwU.Rows(0).Cells(0).Value - Input.UcKlimaVnejsi.dgwU.Rows(0).Cells(0).Value) > 10 Then
                                            fmax = 0.45
                                        ElseIf (Input.UcKlimaVnitrni.dgwU.Rows(0).Cells(0).Value - Input.UcKlimaVnejsi.dgwU.Rows(0).Cells(0).Value) > 5 Then
                                            fmax = 1.3
                                        Else
                                            fmax = 2.7
                                        End If
                                        ' Outside the 18 to 22 °C interior range the limit is
                                        ' scaled by 16/(θi - 4). Example: fmax 0.3 with θi 26
                                        ' gives 0.3·16/22 ≈ 0.218; with θi 15 it gives 0.3·16/11 ≈
                                        ' 0.436. Inside the range, including exactly 18 and 22,
                                        ' the base value is used.
                                        If Input.txtTi_n.GetText < 18 Or Input.txtTi_n.GetText > 22 Then
                                            fmax_n = fmax * (16 / (Input.txtTi_n.GetText - 4))
                                        Else
                                            fmax_n = fmax
                                        End If
                                        jeToCz = True
                                End Select
                            Catch ex As Exception

                            End Try
                            If jeToCz Then
                                paragraph = document.LastSection.AddParagraph("", "Normal")
                                Dim text As String
                                ' The requirement fails only when U is strictly above the limit;
                                ' equality passes. CStr prints the limit unrounded, so a scaled
                                ' value appears with all its digits.
                                If Input.U > fmax_n Then
                                    text = My.Resources.str_Soucinitel_prostupu_tepla1 & CStr(fmax_n)
                                    paragraph.Style = "NormalRed"
                                Else
                                    text = My.Resources.str_Soucinitel_prostupu_tepla2 & CStr(fmax_n)
                                    paragraph.Style = "Normal"
                                End If
                                paragraph.AddText(text)
                                paragraph.AddText(" Wm")
                                formattedText = paragraph.AddFormattedText("-2")
                                formattedText.Superscript = True
                                paragraph.AddText("K")
                                formattedText = paragraph.AddFormattedText("-1")
                                formattedText.Superscript = True
                                paragraph.AddText(".")
                            End If
                        End With
                    End If

                Else
                    ' Branch for a geometry that does not meet the condition above; it prints the
                    ' fixed "cannot determine" resource text in the result style.
                    statement = String.Format(My.Resources.str_Soucinitel_prostupu_tepla_nelze_pro1)
                    '## součinitel prostupu tepla dle ISO - nelze stanovit
                    paragraph = document.LastSection.AddParagraph(statement, "Vysledek")
                    paragraph.AddText(" ")
                End If

                '###
                '#### Tepelný tok přes vnitřní povrchy
                '###
                paragraph = document.LastSection.AddParagraph(My.Resources.str_Tepelny_tok_pres_vnitrni_povrchy)
                paragraph.Style = "Heading3"
                ' Heat flow through the internal surfaces, formatted to three decimals in watts.
                statement = String.Format("Φ = {0:0.000} ", .tokHeatPresVnitrniPovrchy)
                paragraph = document.LastSection.AddParagraph(statement, "Vysledek")
                paragraph.AddText(" W")
                paragraph.AddText(" ")

                '###
                '#### kontaktní zateplovací systémy
                '###
                If .IsDistensible.Length > 0 AndAlso .collOfBoundaryDefinitions.Count = 2 Then 'pokud se jedná o kontaktní zateplovací systém, 
                    paragraph = document.LastSection.AddParagraph(My.Resources.str_Tepelna_propustnost_na_metr_delky, "Heading3")
                    formattedText = paragraph.AddFormattedText("2D ")
                    formattedText.Subscript = True
                    paragraph.AddText(My.Resources.str_dle_CSN_EN_ISO1)

                    If .IsDistensible.x = True Then
                        paragraph = document.LastSection.AddParagraph(My.Resources.str_Tepelna_propustnost_na_metr_delky_ve, "Normal")
                        paragraph = document.LastSection.AddParagraph("L", "Vysledek")
                        formattedText = paragraph.AddFormattedText("2D,x")
                        formattedText.Subscript = True
                        paragraph.AddText(String.Format(" = ({0:0.000}  ± {1:0.000})", Input.L2D.x, (.TestKonvergenceHeat(enObdobi.U) + .TestDiskreditaceHeat) * Input.L2D.x))
                        paragraph.AddText(" Wm")
                        formattedText = paragraph.AddFormattedText("-1")
                        formattedText.Superscript = True
                        paragraph.AddText("K")
                        formattedText = paragraph.AddFormattedText("-1")
                        formattedText.Superscript = True
                        paragraph.AddText(" ")
                        document.LastSection.AddParagraph()
                    End If

                    ' Same block as for x, reading L2D.y and the y flag.
                    If .IsDistensible.y = True Then
                        paragraph = document.LastSection.AddParagraph(My.Resources.str_Tepelna_propustnost_na_metr_delky_ve1, "Normal")
                        paragraph = document.LastSection.AddParagraph("L", "Vysledek")
                        formattedText = paragraph.AddFormattedText("2D,y")
                        formattedText.Subscript = True
                        paragraph.AddText(String.Format(" = ({0:0.000}  ± {1:0.000})", Input.L2D.y, (.TestKonvergenceHeat(enObdobi.U) + .TestDiskreditaceHeat) * Input.L2D.y))
                        paragraph.AddText(" Wm")
                        formattedText = paragraph.AddFormattedText("-1")
                        formattedText.Superscript = True
                        paragraph.AddText("K")
                        formattedText = paragraph.AddFormattedText("-1")
                        formattedText.Superscript = True
                        paragraph.AddText(" ")
                        document.LastSection.AddParagraph()
                    End If

                    ' Same block as for x, reading L2D.z and the z flag.
                    If .IsDistensible.z = True Then
                        paragraph = document.LastSection.AddParagraph(My.Resources.str_Tepelna_propustnost_na_metr_delky_ve2, "Normal")
                        paragraph = document.LastSection.AddParagraph("L", "Vysledek")
                        formattedText = paragraph.AddFormattedText("2D,z")
                        formattedText.Subscript = True
                        paragraph.AddText(String.Format(" = ({0:0.000}  ± {1:0.000})", Input.L2D.z, (.TestKonvergenceHeat(enObdobi.U) + .TestDiskreditaceHeat) * Input.L2D.z))
                        paragraph.AddText(" Wm")
                        formattedText = paragraph.AddFormattedText("-1")
                        formattedText.Superscript = True
                        paragraph.AddText("K")
                        formattedText = paragraph.AddFormattedText("-1")
                        formattedText.Superscript = True
                        paragraph.AddText(" ")
                        document.LastSection.AddParagraph()
                    End If
                End If

            Else
                ' Printed when the heat-transfer calculation was not run at all.
                statement = String.Format(My.Resources.str_Vypocet_soucinitele_prostupu_tepla)
                document.LastSection.AddParagraph(statement, "Normal")
            End If


            '#############################################
            '###
            '###  BILANCE VLHKOSTI
            '###
            document.LastSection.AddParagraph()
            document.LastSection.AddParagraph(My.Resources.str_Bilance_vlhkosti_konstrukci, "Heading3")

            '#############################################
            '### ISO13788
            '###
            document.LastSection.AddParagraph(My.Resources.str_Bilance_vlhkosti_dle_CSN_EN_ISO, "Heading4")
            ' bVypocetDle13788 gates the ISO 13788 part: annual condensation text, surface factor
            ' checks, the monthly table and the chart.
            If .bVypocetDle13788 Then
                '## kondenzace a souč. prostupu tepla
                Dim sum_KodenzacePer1m1K As Double = Sum(.KondenzaceV_Obdobi_kg, enObdobi.January, enObdobi.December, 0, Double.MaxValue) / .S 'změna na kg/(1m1K)
                Dim sum_PotencOdparuPer1m1K As Double = Sum(.PotencialOdparuV_obdobi_kg, enObdobi.January, enObdobi.December, 0, Double.MaxValue) / .S

                If .IsCharakteristickyVysek.Length > 0 Then
                    ' This writes the class-level text field; the ČSN block further down declares
                    ' its own local instead.
                    text = "kg/(m2a)"
                Else
                    text = "kg/a"
                End If

                ' A sum of zero or less prints the "no condensation" sentence; otherwise the
                ' amount and a red warning are printed, followed by the year-end check.
                If sum_KodenzacePer1m1K <= 0 Then
                    document.LastSection.AddParagraph(My.Resources.str_pr_behu_vypoctoveho_roku_nedochazi_ke, "Normal")
                Else

                    document.LastSection.AddParagraph(String.Format(My.Resources.str_Zkondenzovane_mnozstvi_vodni_pary & text, sum_KodenzacePer1m1K), "Vysledek")
                    document.LastSection.AddParagraph(My.Resources.str_pr_behu_vypoctoveho_roku_dochazi_ke, "NormalRed")

                    document.LastSection.AddParagraph()
                    ' The year-end check uses the same 0.0005 threshold as the table's last row,
                    ' so the sentence and the red marking in the table agree. It compares the kg
                    ' value before dividing by .S, while the value printed in the other branch is
                    ' divided.
                    If .Vlhkost_kg(Input.posledniMesicVypoctu13788) <= 0.0005 Then
                        'hodnotu Ma,an na konci listopadu či prosince zaokrouhlím na 3 des. místa, a zjistím, zda není v nenulové až třetím desetinném místě, kterékoliv jednotky větší jak 5 
                        '(=zaokrouhlení se provede na nulu). Pokud ano, pak je to chyba, která se na konci roku naakumuluje a následně poskytne chybný výsledek.
                        document.LastSection.AddParagraph(My.Resources.str_Na_konci_vypoctoveho_roku_je, "Normal")
                    Else
                        document.LastSection.AddParagraph(My.Resources.str_Akumulovana_nevyparena_vlhkost_na, "Normal") 'čímž by došlo k jeho kumulaci v rámci dalších let.
                        document.LastSection.AddParagraph(String.Format("Ma,an = {0:0.000} " & text, .Vlhkost_kg(Input.posledniMesicVypoctu13788) / .S), "Vysledek")
                        document.LastSection.AddParagraph(My.Resources.str_Na_konci_vypoctoveho_roku_je1, "NormalRed")
                    End If
                End If
                document.LastSection.AddParagraph()

                '## teplota na vnútorném povrchu a minimalni povrchová teplota na vnitřním povrchu (faktor)
                If .collOfBoundaryDefinitions.Count = 2 Then
                    ' The flag is reset, then any month whose coldest internal surface (Min over
                    ' the surfaces) lies below that month's Tsimin marks the requirement as
                    ' failed; the loop stops at the first failing month.
                    bIsTsiOK = True
                    For im As Integer = enObdobi.January To enObdobi.December
                        If Input.Tsi_MinTeplotaNaVnitrnichPovrsich(im).Min < Input.Tsimin(im) Then bIsTsiOK = False : Exit For
                    Next
                    If bIsTsiOK Then
                        document.LastSection.AddParagraph(My.Resources.str_Pozadavek_na_minimalni_vnitrni, "Normal")
                    Else
                        document.LastSection.AddParagraph(My.Resources.str_Pozadavek_na_minimalni_vnitrni1, "NormalRed")
                    End If
                    document.LastSection.AddParagraph()


                    ' Takes the highest monthly fRsimin from January to December regardless of the
                    ' calculation range. Monthly values 0.52, 0.71 and 0.68 give 0.71.
                    Max_fRsi = Single.MinValue
                    For im As Integer = enObdobi.January To enObdobi.December
                        Max_fRsi = Math.Max(Max_fRsi, Input.fRsimin(im))
                    Next

                    '### fRisi,max
                    paragraph = document.LastSection.AddParagraph("", "Vysledek")
                    formattedText = paragraph.AddFormattedText("fRsi,max")
                    formattedText.Italic = True
                    paragraph.AddText(String.Format(" = {0:0.000}", Max_fRsi))
                    formattedText = paragraph.AddFormattedText(My.Resources.str_nejvyssi_hodnot_fRsi_min_behem)
                    formattedText.Style = "Normal"

                    '### fRsi
                    paragraph = document.LastSection.AddParagraph("", "Vysledek")
                    formattedText = paragraph.AddFormattedText("fRsi")
                    formattedText.Italic = True
                    paragraph.AddText(String.Format(" = {0:0.000}", Input.fRsi))
                    formattedText = paragraph.AddFormattedText(My.Resources.str_teplotni_faktor_konstrukce_je_stejny)
                    formattedText.Style = "Normal"

                    '### porovnání fRsi s fRsi,max
                    If Input.fRsi > Max_fRsi Then
                        document.LastSection.AddParagraph(My.Resources.str_Pozadavek_fRsi_fRsi_max_je_splnen_pro, "Normal")
                    Else
                        document.LastSection.AddParagraph(My.Resources.str_Pozadavek_fRsi_fRsi_max_neni_splnen, "NormalRed")
                    End If
                Else
                    ' With other than two boundary definitions only this note is written; the
                    ' table below is still produced, with dashes in the fRsi and θsi columns.
                    document.LastSection.AddParagraph(My.Resources.str_modelu_jsou_vice_nez_dve_hranicni, "Normal")
                End If


                '############ TABULKA
                table = New Table
                table.KeepTogether = True
                table.Borders.Width = 0.75
                table.Format.Alignment = ParagraphAlignment.Right
                table.Rows.VerticalAlignment = VerticalAlignment.Center

                column = table.AddColumn(Unit.FromCentimeter(3))
                column.Format.Alignment = ParagraphAlignment.Center
                table.AddColumn(Unit.FromCentimeter(1.7))
                table.AddColumn(Unit.FromCentimeter(1.7))
                table.AddColumn(Unit.FromCentimeter(1.7))
                table.AddColumn(Unit.FromCentimeter(1.7))
                table.AddColumn(Unit.FromCentimeter(1))
                table.AddColumn(Unit.FromCentimeter(1.5))
                ColumnWidth.Centimeter = textWidth - TableActualWidth(table).Centimeter
                table.AddColumn(ColumnWidth)

                row = table.AddRow
                ' KeepWith 13 keeps the title row on the same page as the header row and twelve
                ' month rows.
                row.KeepWith = 13
                row.Format.Alignment = ParagraphAlignment.Left
                cell = row.Cells(0)
                ' MergeRight = Count - 1 spans the title across all eight columns; the legend
                ' lines are further paragraphs stacked in that merged cell.
                cell.MergeRight = table.Columns.Count - 1
                paragraph = cell.AddParagraph(My.Resources.str_Tab_Bilance_vlhkosti_pr_behu)
                paragraph.Style = "Heading4"

                cell.AddParagraph(My.Resources.str_Ma_akumulovana_vlhkost_ke_konci) 'Ma,an je akumulovaná a nevyparená vlhkost na konci vypoctoveho obdobi [kgm-2]
                cell.AddParagraph(My.Resources.str_Mc_dilci_mnozstvi_vodni_pary) 'kondenzace a vnitrni prostredi, v lokalnich minimech
                cell.AddParagraph(My.Resources.str_Mev_dilci_mnozstvi_vodni_pary) 'vodni par kondenzuje ve vnitrnim prostredi uvazovane konstrukce (Mev,a)
                cell.AddParagraph(My.Resources.str_fRsi_min_nejnizsi_pripustna_hodnota)
                cell.AddParagraph(My.Resources.str_si_teplota_nejchladnejsiho_mista_na)
                cell.AddParagraph(My.Resources.str_si_min_nejnizsi_pripustna_teplota_na)

                row = table.AddRow
                ' HeadingFormat marks this row as the table header, so it repeats if the table
                ' breaks across pages.
                row.HeadingFormat = True
                row.Shading.Color = Modra
                row.Format.Alignment = ParagraphAlignment.Center
                cell = row.Cells(0)
                cell.AddParagraph(My.Resources.str_Mesic)
                ' Units per square metre are used when a characteristic section is defined, plain
                ' kilograms otherwise, matching the unit label chosen above.
                If .IsCharakteristickyVysek.Length > 0 Then 'kg/(m2.rok)
                    cell = row.Cells(1)
                    paragraph = cell.AddParagraph("Ma" & vbCrLf & "(kgm")
                    formattedText = paragraph.AddFormattedText("-2")
                    formattedText.Superscript = True
                    paragraph.AddText(")")
                    cell = row.Cells(2)
                    paragraph = cell.AddParagraph("Mc,j" & vbCrLf & "(kgm")
                    formattedText = paragraph.AddFormattedText("-2")
                    formattedText.Superscript = True
                    formattedText.Superscript = True
                    paragraph.AddText(")")
                    cell = row.Cells(3)
                    paragraph = cell.AddParagraph("Mev,j" & vbCrLf & "(kgm")
                    formattedText = paragraph.AddFormattedText("-2")
                    formattedText.Superscript = True
                    paragraph.AddText(")")
                Else
                    cell = row.Cells(1)
                    cell.AddParagraph("Ma" & vbCrLf & "(kg)")
                    cell = row.Cells(2)
                    paragraph = cell.AddParagraph("Mc,j" & vbCrLf & "(kg)")
                    cell = row.Cells(3)
                    paragraph = cell.AddParagraph("Mev,j" & vbCrLf & "(kg)")
                End If
                cell = row.Cells(4)
                cell.AddParagraph("fRsi,min" & vbCrLf & "(-)")
                cell = row.Cells(5)
                cell.AddParagraph("θsi" & vbCrLf & "(°C)")
                cell = row.Cells(6)
                cell.AddParagraph("θsi,min" & vbCrLf & "(°C)")
                cell = row.Cells(7)
                cell.AddParagraph(My.Resources.str_Poznamky)

                ' The chart is captured at its on-screen size and saved as a BMP in the working
                ' directory, overwriting the previous one; it is inserted into the document below
                ' only when condensation occurs, but the file is written in every case.
                bmp = New Bitmap(Input.ChartISO13788.Width, Input.ChartISO13788.Height)
                Input.ChartISO13788.DrawToBitmap(bmp, New System.Drawing.Rectangle(0, 0, Input.ChartISO13788.Width, Input.ChartISO13788.Height))
                bmp.Save(My.Settings.WorkingDir & "\ChartISO13788.bmp")


                ' Walks from the first to the last month of the calculation inclusive; the range
                ' can cross the year end.
                Dim mesic As enObdobi = Input.prvniMesicVypoctu13788
                Do 'cyklus měsíců
                    row = table.AddRow

                    cell = row.Cells(0)
                    cell.AddParagraph(MesicName(mesic, 1, culture))

                    cell = row.Cells(1)
                    ' Accumulated moisture above zero is shaded light blue; zero or below is
                    ' shaded orange.
                    If .Vlhkost_kg(mesic) > 0 Then cell.Shading.Color = Colors.LightBlue Else cell.Shading.Color = Oranzova
                    cell.AddParagraph(String.Format("{0:0.000}", .Vlhkost_kg(mesic) / .S))

                    cell = row.Cells(2)
                    Dim Mc As Double = .KondenzaceV_Obdobi_kg(mesic) / .S
                    ' Condensation above 0.0005 is shaded light blue and evaporation above 0.0005
                    ' orange; smaller values print as 0.000 and stay unshaded.
                    If Mc > 0.0005 Then cell.Shading.Color = Colors.LightBlue
                    cell.AddParagraph(String.Format("{0:0.000}", Mc))

                    cell = row.Cells(3)
                    Dim Mev As Double = .PotencialOdparuV_obdobi_kg(mesic) / .S
                    If Mev > 0.0005 Then cell.Shading.Color = Oranzova
                    cell.AddParagraph(String.Format("{0:0.000}", Mev))

                    cell = row.Cells(4)
                    ' With other than two boundary definitions the factor and temperature columns
                    ' show dashes.
                    If .collOfBoundaryDefinitions.Count = 2 Then
                        cell.AddParagraph(String.Format("{0:0.000}", Input.fRsimin(mesic)))
                    Else
                        cell.AddParagraph("  -  ")
                    End If

                    cell = row.Cells(5)
                    If .collOfBoundaryDefinitions.Count = 2 Then
                        paragraph = cell.AddParagraph(String.Format("{0:0.0}", Input.Tsi_MinTeplotaNaVnitrnichPovrsich(mesic).Min))
                        ' A month whose coldest surface is below Tsimin gets its temperature in
                        ' red and a red "nevyhovuje" note in column 7 of the same row; cell.Row(7)
                        ' reaches that row's eighth cell.
                        If Input.Tsi_MinTeplotaNaVnitrnichPovrsich(mesic).Min < Input.Tsimin(mesic) Then 'pokud je min. teploty vnitřního povrchu konstrukce menší než maximální povolená RH, pak je označeno jako "nevyhovuje"
                            paragraph.Style = "CellRed"
                            paragraph = cell.Row(7).AddParagraph(My.Resources.str_nevyhovuje)
                            paragraph.Style = "CellRed"
                            paragraph.Format.Alignment = ParagraphAlignment.Center
                        End If
                    Else
                        cell.AddParagraph("  -  ")
                    End If

                    cell = row.Cells(6)
                    cell.AddParagraph(String.Format("{0:0.0}", Input.Tsimin(mesic)))

                    ' The exit test runs before the increment, so the last month gets its own row.
                    ' Reaching enObdobi.U after December wraps to January: a range October to
                    ' April gives Oct, Nov, Dec, Jan, Feb, Mar and Apr, seven rows; equal first
                    ' and last months give one row.
                    If mesic = Input.posledniMesicVypoctu13788 Then Exit Do
                    mesic += 1
                    If mesic = enObdobi.U Then mesic = enObdobi.January
                Loop

                '############ poslední řádek tabulky - Nejromantičtější řádek v této tabulce :-)
                row = table.AddRow

                cell = row.Cells(0)
                cell.AddParagraph(My.Resources.str_Ke_konci_roku)

                cell = row.Cells(1)
                paragraph = cell.AddParagraph(RoundTXT(.Vlhkost_kg(Input.posledniMesicVypoctu13788) / .S, 3))
                ' Year-end moisture above 0.0005 is marked red with a note in column 7, the same
                ' rule as the sentence above the table.
                If .Vlhkost_kg(Input.posledniMesicVypoctu13788) > 0.0005 Then
                    'hodnotu Ma,an na konci listopadu či prosince zaokrouhlím na 3 des. místa, a zjistím, zda není v nenulové až třetím desetinném místě, kterékoliv jednotky větší jak 5 
                    '(=zaokrouhlení se provede na nulu). Pokud ano, pak je to chyba, která se na konci roku naakumuluje a následně poskytne chybný výsledek.

                    paragraph.Style = "CellRed"
                    paragraph = cell.Row(7).AddParagraph(My.Resources.str_nevyhovuje)
                    paragraph.Style = "CellRed"
                    paragraph.Format.Alignment = ParagraphAlignment.Center
                End If

                cell = row.Cells(2)
                paragraph = cell.AddParagraph(RoundTXT(sum_KodenzacePer1m1K, 3))

                cell = row.Cells(3)
                paragraph = cell.AddParagraph(RoundTXT(sum_PotencOdparuPer1m1K, 3))


                ' The title row gets a zero-width white box so it looks borderless; rows from the
                ' header down get a 1.5 pt black outline, and the closing row gets its own outline
                ' to set it apart.
                table.SetEdge(0, 0, table.Columns.Count, 1, Edge.Box, BorderStyle.Single, 0, Colors.White)
                table.SetEdge(0, 1, table.Columns.Count, table.Rows.Count - 1, Edge.Box, BorderStyle.Single, 1.5, Colors.Black)
                table.SetEdge(0, table.Rows.Count - 1, table.Columns.Count, 1, Edge.Box, BorderStyle.Single, 1.5, Colors.Black)

                ' Added through the section field, which is the same section as
                ' document.LastSection.
                section.Add(table)

                '### image
                If Sum(.KondenzaceV_Obdobi_kg, enObdobi.January, enObdobi.December, Double.MinValue, Double.MaxValue) > 0.0005 Then 'vystup grafickeho vyjadreni bilance vlhkosti - vypis pouze pokud se v nejakem z mesicu vyskytne zkondenzovana vlhkost
                    paragraph = document.LastSection.AddParagraph()
                    paragraph.Format.Alignment = ParagraphAlignment.Center
                    image = paragraph.AddImage(My.Settings.WorkingDir & "\ChartISO13788.bmp")
                    image.Width = "12cm"
                    paragraph.AddLineBreak()
                    paragraph.AddText(My.Resources.str_Obr_Bilance_zkondenzovane_vodni_pary)
                    paragraph.Style = "Heading4"
                End If

            Else
                statement = String.Format(My.Resources.str_Vypocet_bilance_vlhkosti_dle_CSN_EN)
                document.LastSection.AddParagraph(statement, "Normal")
            End If


            document.LastSection.AddParagraph()

            '#############################################
            '### 73 05 40
            '###
            If System.Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName = "cs" Then
                document.LastSection.AddParagraph(My.Resources.str_Bilance_vlhkosti_dle_CSN, "Heading4")
                If .bVypocetDle730540 Then

                    '## kondenzace a souč. prostupu tepla
                    Dim sum_Mca As Double = Sum(.KondenzaceV_Obdobi_kg, enObdobi.obdobi1, enObdobi.obdobi10, 0, Double.MaxValue) / .S
                    Dim sum_Mevan As Double = Sum(.PotencialOdparuV_obdobi_kg, enObdobi.obdobi1, enObdobi.obdobi10, 0, Double.MaxValue) / .S

                    Dim text As String
                    If .IsCharakteristickyVysek.Length > 0 Then
                        text = "kg/(m2a)"
                    Else
                        text = "kg/a"
                    End If

                    document.LastSection.AddParagraph(String.Format(My.Resources.str_Rocni_mnozstvi_zkondenzovane_vodni & text, sum_Mca), "Vysledek")
                    document.LastSection.AddParagraph(String.Format(My.Resources.str_Rocni_mnozstvi_vyparitelne_vodni & text, sum_Mevan), "Vysledek")

                    ' When annual condensation strictly exceeds the evaporable amount, a red
                    ' failure line is added quoting the evaporable amount.
                    If sum_Mca > sum_Mevan Then
                        document.LastSection.AddParagraph(String.Format(My.Resources.str_Pozadavek_Mc_an_Mev_an_neni_splnen, sum_Mevan), "NormalRed")
                    End If

                    ' The period table is produced only when some condensation occurs in the
                    ' periods.
                    If Sum(.KondenzaceV_Obdobi_kg, enObdobi.obdobi1, enObdobi.obdobi10, 0, Double.MaxValue) > 0 Then
                        '############ tabulka
                        table = New Table
                        table.KeepTogether = True
                        table.Borders.Width = 0.75
                        table.Rows.VerticalAlignment = VerticalAlignment.Center
                        table.Format.Alignment = ParagraphAlignment.Right
                        ' Five columns: period number, net, condensed and evaporated amounts, and
                        ' a 9 cm column that will hold the chart in one merged cell.
                        column = table.AddColumn(Unit.FromCentimeter(1.5))
                        column.Format.Alignment = ParagraphAlignment.Center
                        table.AddColumn(Unit.FromCentimeter(1.7))
                        table.AddColumn(Unit.FromCentimeter(1.7))
                        table.AddColumn(Unit.FromCentimeter(1.7))
                        column = table.AddColumn(Unit.FromCentimeter(9))
                        column.Format.Alignment = ParagraphAlignment.Center

                        row = table.AddRow
                        ' KeepWith is derived from the numeric value of the last computed period,
                        ' with the fixed offsets 14 and 3 applied to it.
                        row.KeepWith = .posledniObdobi730540 - 14 + 3
                        row.Format.Alignment = ParagraphAlignment.Left
                        cell = row.Cells(0)
                        cell.MergeRight = table.Columns.Count - 1
                        paragraph = cell.AddParagraph(My.Resources.str_Tab_Dilci_mnozstvi_zkondenzovane)
                        paragraph.Style = "Heading4"
                        cell.AddParagraph("Ma,j = Mc,j - Mev,j")
                        cell.AddParagraph(My.Resources.str_Mc_dilci_mnozstvi_vodni_pary)
                        cell.AddParagraph(My.Resources.str_Mev_dilci_mnozstvi_vodni_pary)

                        row = table.AddRow
                        row.Shading.Color = Modra
                        row.Format.Alignment = ParagraphAlignment.Center
                        cell = row.Cells(0)

                        ' The digits of the last period's label, with dots removed, are read as
                        ' its number. For a label that yields 10, the chart cell merges down 11
                        ' rows: the ten period rows and the total row.
                        row.Cells(4).MergeDown = CInt(ExtractNumbers(Blocks3D.CommonFunctions.ObdobiToString(.posledniObdobi730540)).Replace(".", "")) + 1
                        row.Cells(4).Shading.Color = Colors.White
                        row.Cells(4).VerticalAlignment = VerticalAlignment.Bottom
                        cell.AddParagraph(My.Resources.str_obdobi)
                        If .IsCharakteristickyVysek.Length > 0 Then 'kg/(m2.rok)
                            cell = row.Cells(1)
                            paragraph = cell.AddParagraph("Ma,j" & vbCrLf & "(kgm")
                            formattedText = paragraph.AddFormattedText("-2")
                            formattedText.Superscript = True
                            paragraph.AddText(")")
                            cell = row.Cells(2)
                            paragraph = cell.AddParagraph("Mc,j" & vbCrLf & "(kgm")
                            formattedText = paragraph.AddFormattedText("-2")
                            formattedText.Superscript = True
                            paragraph.AddText(")")
                            cell = row.Cells(3)
                            paragraph = cell.AddParagraph("Mev,j" & vbCrLf & "(kgm")
                            formattedText = paragraph.AddFormattedText("-2")
                            formattedText.Superscript = True
                            paragraph.AddText(")")
                        Else
                            cell = row.Cells(1)
                            cell.AddParagraph("Ma,j (kg)")
                            cell = row.Cells(2)
                            cell.AddParagraph("Mc,j" & vbCrLf & "(kg)")
                            cell = row.Cells(3)
                            cell.AddParagraph("Mev,j" & vbCrLf & "(kg)")
                        End If

                        ' The ISO 13788 chart's bitmap is already saved, so it is released before
                        ' the field takes this one.
                        If bmp IsNot Nothing Then bmp.Dispose()
                        ' The ČSN chart is captured at its on-screen size, saved as
                        ' Chart730540.bmp, and placed 9 cm wide in the merged cell of the header
                        ' row.
                        bmp = New Bitmap(Input.ChartVlhkost730540.Width, Input.ChartVlhkost730540.Height)
                        Input.ChartVlhkost730540.DrawToBitmap(bmp, New System.Drawing.Rectangle(0, 0, Input.ChartVlhkost730540.Width, Input.ChartVlhkost730540.Height))
                        bmp.Save(My.Settings.WorkingDir & "\Chart730540.bmp")

                        cell = row.Cells(4)
                        paragraph = cell.AddParagraph()
                        paragraph.Format.Alignment = ParagraphAlignment.Center
                        image = paragraph.AddImage(My.Settings.WorkingDir & "\Chart730540.bmp")
                        image.Width = "9cm"

                        Dim sumj As Double = 0
                        ' One row per period from obdobi1 to the last computed one; the label is
                        ' the digits of the period's name with dots removed.
                        For im As enObdobi = enObdobi.obdobi1 To .posledniObdobi730540 'cyklus měsíců
                            row = table.AddRow

                            cell = row.Cells(0)
                            cell.AddParagraph(ExtractNumbers(Blocks3D.CommonFunctions.ObdobiToString(im)).Replace(".", ""))

                            cell = row.Cells(1)
                            ' Net amount per period, (condensation - evaporation)/S, which is
                            ' negative when evaporation dominates: 0.12 kg condensed, 0.30 kg
                            ' evaporated and S = 1 give -0.180.
                            sumj = (.KondenzaceV_Obdobi_kg(im) - .PotencialOdparuV_obdobi_kg(im)) / .S
                            cell.AddParagraph(String.Format("{0:0.000}", sumj))

                            cell = row.Cells(2)
                            'kg/m2
                            cell.AddParagraph(String.Format("{0:0.000}", .KondenzaceV_Obdobi_kg(im) / .S))
                            If .KondenzaceV_Obdobi_kg(im) / .S > 0.0005 Then cell.Shading.Color = Colors.LightBlue

                            cell = row.Cells(3)
                            If .PotencialOdparuV_obdobi_kg(im) / .S > 0.0005 Then cell.Shading.Color = Oranzova
                            cell.AddParagraph(String.Format("{0:0.000}", .PotencialOdparuV_obdobi_kg(im) / .S))
                        Next

                        'Sum a Average
                        row = table.AddRow

                        cell = row.Cells(0)
                        cell.AddParagraph(My.Resources.str_Celkem)

                        cell = row.Cells(1)
                        ' The total net is the difference of the two sums; above 0.0005 it is red
                        ' and a "nevyhovuje" paragraph is added to column 4 of the total row.
                        paragraph = cell.AddParagraph(RoundTXT(sum_Mca - sum_Mevan, 3))
                        If (sum_Mca - sum_Mevan) > 0.0005 Then
                            paragraph.Style = "CellRed"
                            paragraph = cell.Row(4).AddParagraph(My.Resources.str_nevyhovuje)
                            paragraph.Style = "CellRed"
                            paragraph.Format.Alignment = ParagraphAlignment.Center
                        End If

                        cell = row.Cells(2)
                        paragraph = cell.AddParagraph(RoundTXT(sum_Mca, 3))

                        cell = row.Cells(3)
                        paragraph = cell.AddParagraph(RoundTXT(sum_Mevan, 3))

                        table.SetEdge(0, 0, table.Columns.Count, 1, Edge.Box, BorderStyle.Single, 0, Colors.White)
                        ' Here the outline of the main block stops one row before the last, and
                        ' the total row receives its own box.
                        table.SetEdge(0, 1, table.Columns.Count, table.Rows.Count - 2, Edge.Box, BorderStyle.Single, 1.5, Colors.Black)
                        table.SetEdge(0, table.Rows.Count - 1, table.Columns.Count, 1, Edge.Box, BorderStyle.Single, 1.5, Colors.Black)

                        document.LastSection.Add(table)
                    End If

                Else
                    statement = String.Format(My.Resources.str_Vypocet_bilance_vlhkosti_dle_CSN)
                    document.LastSection.AddParagraph(statement, "Normal")
                End If
            End If
            document.LastSection.AddParagraph()

            '#############################################
            '###
            '###  VNITŘNÍ POVRCHOVÁ TEPLOTA A RELATIVNÍ VLHKOST
            '###
            If System.Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName = "cs" Then
                document.LastSection.AddParagraph(My.Resources.str_Vnitrni_povrchova_teplota_relativni, "Heading4")
                ' bVypocetVNavrhovych gates the design-condition part: fRsi against fRsi,cr and
                ' the table of internal surfaces.
                If .bVypocetVNavrhovych Then
                    '### pokud se jedná o jednu hranici konstrukce
                    If .collOfBoundaryDefinitions.Count = 2 Then

                        '## faktory fRsi: Actual
                        paragraph = document.LastSection.AddParagraph(String.Format("fRsi = {0:0.000}", Input.fRsi), "Vysledek")
                        formattedText = paragraph.AddFormattedText(My.Resources.str_bezrozmerne_vyjadreni_teploty)
                        formattedText.Style = "Normal"

                        '## faktory fRsi: Critical
                        paragraph = document.LastSection.AddParagraph(String.Format("fRsi,cr = {0:0.000}", Input.fRsicr(0)))
                        formattedText = paragraph.AddFormattedText(My.Resources.str_kriticka_hodnota_teplotniho_faktoru)
                        formattedText.Style = "Normal"

                        ' The fRsi,cr paragraph is styled after the comparison: result style on
                        ' pass, red on fail. Passing needs fRsi strictly above fRsi,cr.
                        If Input.fRsi > Input.fRsicr(0) Then
                            paragraph.Style = "Vysledek"
                            document.LastSection.AddParagraph(My.Resources.str_Pozadavek_fRsi_fRsi_cr_je_splnen_pro, "Normal")
                        Else
                            paragraph.Style = "NormalRed"
                            document.LastSection.AddParagraph(My.Resources.str_Pozadavek_fRsi_fRsi_cr_neni_splnen, "NormalRed")
                        End If

                    Else 'pokud existuje více než jedna hranice
                        paragraph = document.LastSection.AddParagraph(My.Resources.str_Vypocet_fRsi_nelze_provest_protoze)
                    End If


                    '## TABULKA
                    table = New Table
                    table.KeepTogether = True
                    table.Borders.Width = 0.75
                    table.Rows.VerticalAlignment = VerticalAlignment.Center
                    table.Format.Alignment = ParagraphAlignment.Right

                    column = table.AddColumn(Unit.FromCentimeter(2))
                    column.Format.Alignment = ParagraphAlignment.Center
                    column = table.AddColumn(Unit.FromCentimeter(4))
                    column.Format.Alignment = ParagraphAlignment.Center
                    table.AddColumn(Unit.FromCentimeter(2))
                    table.AddColumn(Unit.FromCentimeter(2.3))
                    table.AddColumn(Unit.FromCentimeter(2))
                    ColumnWidth.Centimeter = textWidth - TableActualWidth(table).Centimeter
                    table.AddColumn(ColumnWidth)

                    row = table.AddRow
                    cell = row.Cells(0)
                    cell.MergeRight = table.Columns.Count - 1
                    paragraph = cell.AddParagraph(My.Resources.str_Tab_Vypis_vysledk_pro_jednotlive)
                    paragraph.Style = "Heading4"
                    paragraph = cell.AddParagraph("θ")
                    paragraph.Style = "Normal"
                    formattedText = paragraph.AddFormattedText("si")
                    formattedText.Subscript = True
                    paragraph.AddText(My.Resources.str_nejnizsi_teplota_na_vnitrni_plose)
                    paragraph.AddText("θ")
                    formattedText = paragraph.AddFormattedText("si,cr")
                    formattedText.Subscript = True
                    paragraph.AddText(My.Resources.str_kriticka_teplota_na_plose)
                    paragraph.AddText("φ")
                    formattedText = paragraph.AddFormattedText("si")
                    formattedText.Subscript = True
                    paragraph.AddText(My.Resources.str_relativni_vlhkost_na_plose)

                    row = table.AddRow
                    row.Shading.Color = Modra
                    row.Format.Alignment = ParagraphAlignment.Center
                    cell = row.Cells(0)
                    paragraph = cell.AddParagraph(My.Resources.str_Plocha)
                    cell = row.Cells(1)
                    paragraph = cell.AddParagraph(My.Resources.str_Okrajova_podminka)
                    cell = row.Cells(2)
                    paragraph = cell.AddParagraph("θ")
                    formattedText = paragraph.AddFormattedText("si")
                    formattedText.Subscript = True
                    paragraph.AddText(" (°C)")
                    cell = row.Cells(3)
                    paragraph = cell.AddParagraph("θ")
                    formattedText = paragraph.AddFormattedText("si,cr")
                    formattedText.Subscript = True
                    paragraph.AddText(" (°C)")
                    cell = row.Cells(4)
                    paragraph = cell.AddParagraph
                    paragraph.AddText("φ")
                    formattedText = paragraph.AddFormattedText("si")
                    formattedText.Subscript = True
                    paragraph.AddText(" (%)")
                    cell = row.Cells(5)
                    cell.AddParagraph(My.Resources.str_Poznamka)

                    ' Surfaces are numbered by their 1-based position in collOfBoundary3D and only
                    ' internal ones get a row, so numbering keeps gaps: with surfaces 1 and 3
                    ' internal and 2 external the rows read 1 and 3.
                    For i As Integer = 1 To Input.OutputWindow1.MeshBlock1.collOfBoundary3D.Count
                        Dim boundary As Boundary3D = TryCast(Input.OutputWindow1.MeshBlock1.collOfBoundary3D(i), Boundary3D)
                        If boundary.BoundaryCondition.IsInternal Then 'tabulka obsahuje pouze výsledky pro vnitřní povrchové plochy
                            row = table.AddRow
                            cell = row.Cells(0)
                            paragraph = cell.AddParagraph
                            paragraph.AddText(CStr(i))

                            cell = row.Cells(1)
                            paragraph = cell.AddParagraph
                            paragraph.AddText(boundary.BoundaryCondition.ID)

                            cell = row.Cells(2)
                            paragraph = cell.AddParagraph
                            paragraph.AddText(RoundTXT(Input.Tsi_MinTeplotaNaVnitrnichPovrsich(0)(i), 2))
                            ' A surface passes only when its minimum temperature is strictly above
                            ' θsi,cr; otherwise its value turns red and "nevyhovuje" goes into
                            ' column 5 of the same row.
                            If Input.Tsi_MinTeplotaNaVnitrnichPovrsich(0)(i) > Input.Tsicr(0) Then
                                paragraph.Style = "Cell"
                            Else
                                paragraph.Style = "CellRed"
                                paragraph = cell.Row(5).AddParagraph(My.Resources.str_nevyhovuje)
                                paragraph.Style = "CellRed"
                                paragraph.Format.Alignment = ParagraphAlignment.Center
                            End If

                            cell = row.Cells(3)
                            paragraph = cell.AddParagraph
                            paragraph.AddText(RoundTXT(Input.Tsicr(0), 2))

                            cell = row.Cells(4)
                            paragraph = cell.AddParagraph
                            paragraph.AddText(RoundTXT(Input.RhMaxNaVnitrnichPovrsich(0)(i), 2))
                        End If
                    Next

                    table.SetEdge(0, 0, table.Columns.Count, 1, Edge.Box, BorderStyle.Single, 0, Colors.White)
                    table.SetEdge(0, 1, table.Columns.Count, table.Rows.Count - 1, Edge.Box, BorderStyle.Single, 1.5, Colors.Black)
                    document.LastSection.Add(table)

                    ' The overall verdict takes the minimum over all entries of the index-0 array,
                    ' the same slot used by the table rows, and compares it with Tsicr(0).
                    If Input.Tsi_MinTeplotaNaVnitrnichPovrsich(0).Min < Input.Tsicr(0) Then
                        bIsTsiOK = False
                    Else
                        bIsTsiOK = True
                    End If

                    If bIsTsiOK Then
                        document.LastSection.AddParagraph(My.Resources.str_Pozadavek_na_minimalni_vnitrni, "Normal")
                    Else
                        document.LastSection.AddParagraph(My.Resources.str_Pozadavek_na_minimalni_vnitrni1, "NormalRed")
                    End If

                Else
                    statement = String.Format(My.Resources.str_Vypocet_navrhovych_podminkach_dle)
                    document.LastSection.AddParagraph(statement, "Normal")
                End If
            End If


            '#############################################
            '###
            '###  DYNAMICKÉ TEPELNÉ CHARAKTERISTIKY
            '###
            document.LastSection.AddParagraph()
            document.LastSection.AddParagraph(My.Resources.str_Dynamicke_tepelne_charakteristiky, "Heading3")
            ' PocitejFazovyPosun gates the dynamic characteristics; without it only a note about
            ' the geometry is printed.
            If Input.PocitejFazovyPosun Then

                document.LastSection.AddParagraph(My.Resources.str_Dynamicke_tepelne_charakteristiky1, "Heading4")
                ' Phase shift and damping are printed only with at most one non-homogeneous layer;
                ' with exactly one, a red note follows whose wording depends on whether the
                ' parallel-flow calculation was run.
                If Input.pocetNehomogVrstev <= 1 Then
                    statement = String.Format(My.Resources.str_Fazovy_posun_teplotniho_kmitu, Input.Psihod)
                    paragraph = document.LastSection.AddParagraph(statement, "Vysledek")
                    statement = String.Format(My.Resources.str_Teplotni_utlum, Input.ny)
                    paragraph = document.LastSection.AddParagraph(statement, "Vysledek")

                    '## oprava označení pro zobrazení v grafu, píši to dolů, aby se mi to nemontovalo hodně dopředu 
                    If Input.pocetNehomogVrstev > 0 Then
                        If Input.VypoctenParalelniTok Then
                            statement = My.Resources.str_Vyse_uvedene_vysledky_jsou_velmi
                        Else
                            statement = My.Resources.str_Vyse_uvedene_vysledky_jsou_velmi1
                        End If
                        paragraph = document.LastSection.AddParagraph(statement, "NormalRed")
                    End If
                Else
                    statement = My.Resources.str_Konstrukce_obsahuje_vice_nez_jednu
                    paragraph = document.LastSection.AddParagraph(statement, "Normal")
                End If

                'dynamická tepelná admitance
                document.LastSection.AddParagraph(My.Resources.str_Dynamicke_tepelne_charakteristiky2, "Heading4")

                statement = String.Format(My.Resources.str_Faktor_utlumu_pri_prostupu_tepla, Input.FaktorTeplotnihoUtlumu_f)
                paragraph = document.LastSection.AddParagraph(statement, "Vysledek")

                paragraph = document.LastSection.AddParagraph(My.Resources.str_Prenosova_matice, "Heading4")
                formattedText = paragraph.AddFormattedText("ee")
                formattedText.Subscript = True
                paragraph.AddText(":")

                ' Each element of the 2×2 transfer matrix is cast to MyMath.Complex and printed
                ' with its ToString, with the indices as subscripts.
                paragraph = document.LastSection.AddParagraph("Z", "Normal")
                formattedText = paragraph.AddFormattedText("11")
                formattedText.Subscript = True
                paragraph.AddText(" = " & CType(Input.Zee_ISO(0, 0), MyMath.Complex).ToString)
                paragraph = document.LastSection.AddParagraph("Z", "Normal")
                formattedText = paragraph.AddFormattedText("12")
                formattedText.Subscript = True
                paragraph.AddText(" = " & CType(Input.Zee_ISO(0, 1), MyMath.Complex).ToString)
                paragraph = document.LastSection.AddParagraph("Z", "Normal")
                formattedText = paragraph.AddFormattedText("21")
                formattedText.Subscript = True
                paragraph.AddText(" = " & CType(Input.Zee_ISO(1, 0), MyMath.Complex).ToString)
                paragraph = document.LastSection.AddParagraph("Z", "Normal")
                formattedText = paragraph.AddFormattedText("22")
                formattedText.Subscript = True
                paragraph.AddText(" = " & CType(Input.Zee_ISO(1, 1), MyMath.Complex).ToString)


                ' Three columns: property, modulus and phase shift; column 0 is widened afterwards
                ' so the table fills textWidth.
                table = New Table
                table.KeepTogether = True
                table.Borders.Width = 0.75
                table.Format.Alignment = ParagraphAlignment.Right
                table.Rows.VerticalAlignment = VerticalAlignment.Center
                column = table.AddColumn(Unit.FromCentimeter(5))
                column.Format.Alignment = ParagraphAlignment.Center
                column = table.AddColumn(Unit.FromCentimeter(2))
                column.Format.Alignment = ParagraphAlignment.Center
                table.AddColumn(Unit.FromCentimeter(2))
                column.Format.Alignment = ParagraphAlignment.Center

                ' Column 0 gets its own width plus whatever textWidth leaves over: with widths 5,
                ' 2 and 2 cm and textWidth 16.5, column 0 becomes 5 - 9 + 16.5 = 12.5 cm.
                ColumnWidth.Centimeter = table.Columns(0).Width.Centimeter - TableActualWidth(table).Centimeter + textWidth
                table.Columns(0).Width = ColumnWidth

                row = table.AddRow
                ' KeepWith 6 keeps the title with the header row and the five property rows.
                row.KeepWith = 6
                cell = row.Cells(0)
                cell.MergeRight = table.Columns.Count - 1
                paragraph = cell.AddParagraph(My.Resources.str_Tab_Dynamicke_tepelne)
                paragraph.Style = "Heading4"
                row = table.AddRow
                row.Shading.Color = Modra
                row.Format.Alignment = ParagraphAlignment.Center
                cell = row.Cells(0)
                cell.AddParagraph(My.Resources.str_Vlastnost)
                cell = row.Cells(1)
                cell.AddParagraph(My.Resources.str_Modul)
                cell = row.Cells(2)
                cell.AddParagraph(My.Resources.str_Fazovy_posun)

                row = table.AddRow
                row.Format.Alignment = ParagraphAlignment.Center
                cell = row.Cells(0)
                paragraph = cell.AddParagraph(My.Resources.str_Admitance_tepla_na_vnitrnim_povrchu)
                formattedText = paragraph.AddFormattedText("11")
                formattedText.Subscript = True
                paragraph.AddText(" (Wm")
                formattedText = paragraph.AddFormattedText("-2")
                formattedText.Superscript = True
                paragraph.AddText("K")
                formattedText = paragraph.AddFormattedText("-1")
                formattedText.Superscript = True
                paragraph.AddText(")")
                cell.Style = "Normal"
                cell = row.Cells(1)
                ' Moduli are rounded to two decimals, the periodic transmittance below to three.
                cell.AddParagraph(Math.Round(Input.Y_ISO(0, 0).modul, 2))
                cell.Style = "Cell"
                cell = row.Cells(2)
                ' Phase in radians is converted to hours as perioda/(2π)/3600·psi. A 24 h period
                ' (86400 s) and psi = π/2 give 86400/(2π)/3600·π/2 = 6.0 h.
                cell.AddParagraph(Math.Round(Input.perioda / 2 / Math.PI / 3600 * Input.Y_ISO(0, 0).psirad, 1))
                cell.Style = "Cell"

                row = table.AddRow
                row.Format.Alignment = ParagraphAlignment.Center
                cell = row.Cells(0)
                paragraph = cell.AddParagraph(My.Resources.str_Admitance_tepla_na_vnejsim_povrchu)
                formattedText = paragraph.AddFormattedText("22")
                formattedText.Subscript = True
                paragraph.AddText(" (Wm")
                formattedText = paragraph.AddFormattedText("-2")
                formattedText.Superscript = True
                paragraph.AddText("K")
                formattedText = paragraph.AddFormattedText("-1")
                formattedText.Superscript = True
                paragraph.AddText(")")
                cell.Style = "Normal"
                cell = row.Cells(1)
                cell.AddParagraph(Math.Round(Input.Y_ISO(1, 1).modul, 2))
                cell.Style = "Cell"
                cell = row.Cells(2)
                cell.AddParagraph(Math.Round(Input.perioda / 2 / Math.PI / 3600 * Input.Y_ISO(1, 1).psirad, 1))
                cell.Style = "Cell"

                '##  tepelny tok 
                row = table.AddRow
                row.Format.Alignment = ParagraphAlignment.Center
                cell = row.Cells(0)
                paragraph = cell.AddParagraph(My.Resources.str_Periodicky_prostup_tepla)
                formattedText = paragraph.AddFormattedText("12")
                formattedText.Subscript = True
                paragraph.AddText(" (Wm")
                formattedText = paragraph.AddFormattedText("-2")
                formattedText.Superscript = True
                paragraph.AddText("K")
                formattedText = paragraph.AddFormattedText("-1")
                formattedText.Superscript = True
                paragraph.AddText(")")
                cell.Style = "Normal"
                cell = row.Cells(1)
                cell.AddParagraph(Math.Round(Input.Y_ISO(0, 1).modul, 3))
                cell.Style = "Cell"
                cell = row.Cells(2)
                cell.AddParagraph(Math.Round(Input.perioda / 2 / Math.PI / 3600 * Input.Y_ISO(0, 1).psirad, 1))
                cell.Style = "Cell"

                row = table.AddRow
                row.Format.Alignment = ParagraphAlignment.Center
                cell = row.Cells(0)
                paragraph = cell.AddParagraph(My.Resources.str_Tepelna_kapacita_na_vnitrnim_povrchu)
                formattedText = paragraph.AddFormattedText("in")
                formattedText.Subscript = True
                paragraph.AddText(" (kJm")
                formattedText = paragraph.AddFormattedText("-2")
                formattedText.Superscript = True
                paragraph.AddText("K")
                formattedText = paragraph.AddFormattedText("-1")
                formattedText.Superscript = True
                paragraph.AddText(")")
                cell.Style = "Normal"
                cell = row.Cells(1)
                ' Heat capacity is perioda/(2π)·|Y11 - Y12| in kJ. For 86400 s and a modulus of 5,
                ' 86400/6.283·5/1000 ≈ 68.8 kJ m-2 K-1.
                cell.AddParagraph(Math.Round(Input.perioda / 2 / Math.PI * (Input.Y_ISO(0, 0) - Input.Y_ISO(0, 1)).modul / 1000, 1))
                cell.Style = "Cell"
                cell = row.Cells(2)
                cell.AddParagraph(Math.Round(Input.perioda / 2 / Math.PI / 3600 * (Input.Y_ISO(0, 0) - Input.Y_ISO(0, 1)).psirad, 1))
                cell.Style = "Cell"

                row = table.AddRow
                row.Format.Alignment = ParagraphAlignment.Center
                cell = row.Cells(0)
                paragraph = cell.AddParagraph(My.Resources.str_Tepelna_kapacita_na_vnejsim_povrchu)
                formattedText = paragraph.AddFormattedText("ex")
                formattedText.Subscript = True
                paragraph.AddText(" (kJm")
                formattedText = paragraph.AddFormattedText("-2")
                formattedText.Superscript = True
                paragraph.AddText("K")
                formattedText = paragraph.AddFormattedText("-1")
                formattedText.Superscript = True
                paragraph.AddText(")")
                cell.Style = "Normal"
                cell = row.Cells(1)
                ' The external capacity uses the same formula with Y22 in place of Y11.
                cell.AddParagraph(Math.Round(Input.perioda / 2 / Math.PI * (Input.Y_ISO(1, 1) - Input.Y_ISO(0, 1)).modul / 1000, 1))
                cell.Style = "Cell"
                cell = row.Cells(2)
                cell.AddParagraph(Math.Round(Input.perioda / 2 / Math.PI / 3600 * (Input.Y_ISO(1, 1) - Input.Y_ISO(0, 1)).psirad, 1))
                cell.Style = "Cell"

                table.SetEdge(0, 0, table.Columns.Count, 1, Edge.Box, BorderStyle.Single, 0, Colors.White)
                table.SetEdge(0, 1, table.Columns.Count, table.Rows.Count - 1, Edge.Box, BorderStyle.Single, 1.5, Colors.Black)
                document.LastSection.Add(table)

                ' The extra lines for the parallel-flow calculation are added only when that
                ' calculation was run.
                If Input.VypoctenParalelniTok Then
                    document.LastSection.AddParagraph(My.Resources.str_Dynamicke_tepelne_charakteristiky, "Heading4")
                    ' The phase in hours is printed with its sign reversed relative to the product
                    ' used in the table above.
                    statement = String.Format(My.Resources.str_Fazovy_posun_teplotniho_kmitu_tb & "  = {0:0.0} h ", -Input.perioda / 2 / Math.PI / 3600 * Input.Ytb(0, 1).psirad) & vbCrLf
                    paragraph = document.LastSection.AddParagraph(statement, "Vysledek")
                    statement = String.Format(My.Resources.str_Fazovy_posun_teplotniho_kmitu_mezi & "  Ψm = {0:0.0} h ", -Input.perioda / 2 / Math.PI / 3600 * Input.Ym(0, 1).psirad) & vbCrLf
                    paragraph = document.LastSection.AddParagraph(statement, "Vysledek")
                    statement = String.Format(My.Resources.str_Fazovy_posun_souctu_teplotnich_tok, -Input.perioda / 2 / Math.PI / 3600 * Input.YT(0, 1).psirad) & vbCrLf
                    paragraph = document.LastSection.AddParagraph(statement, "Vysledek")
                    document.LastSection.AddParagraph()

                    ' Gama is read from the first row of the internal climate grid, column
                    ' dgwcolVrstvaRsFazPosun. Each damping value is |1/(|Y12|·Gama)|; for |Y12| =
                    ' 0.5 and Gama = 0.13 that is 1/0.065 ≈ 15.4.
                    Dim Gama As Double = Input.UcKlimaVnitrni.dgwU.Rows(0).Cells(Input.UcKlimaVnitrni.dgwcolVrstvaRsFazPosun.Name).Value
                    statement = String.Format(My.Resources.str_Teplotni_utlum_toku_vysekem_tepelnym1 & " = {0:0.0} ", Math.Abs(1 / (Input.Ytb(0, 1).Modul * Gama))) & vbCrLf
                    paragraph = document.LastSection.AddParagraph(statement, "Vysledek")

                    statement = String.Format(My.Resources.str_Teplotni_utlum_toku_vysekem_mezi1 & "  νm = {0:0.0} ", Math.Abs(1 / (Input.Ym(0, 1).Modul * Gama))) & vbCrLf
                    paragraph = document.LastSection.AddParagraph(statement, "Vysledek")

                    '## teplotní útlum s negativním fázovým posunem
                    statement = String.Format(My.Resources.str_Teplotni_utlum_souctu_teplotnich_tok & "  νT = {0:0.0} ", Math.Abs(1 / (Input.YT(0, 1).Modul * Gama))) & vbCrLf
                    paragraph = document.LastSection.AddParagraph(statement, "Vysledek")

                End If

            Else
                document.LastSection.AddParagraph(My.Resources.str_Vypocet_teto_geometrii_nelze_provest, "Normal")
            End If

        End With
    End Sub

    ''' <summary>
    ''' Writes the construction chapter: the layer-by-layer table for walls, a table of every
    ''' homogeneous block with its material and extent, and a rendered view of the construction.
    ''' </summary>
    Private Sub SkladbaKce()

        document.LastSection.AddParagraph(My.Resources.str_Skladba_konstrukce, "Heading2")

        ' The construction type is the text of the combo box's selected item, inserted into the
        ' resource's format string.
        document.LastSection.AddParagraph(String.Format(My.Resources.str_Typ_konstrukce, CType(Input.cbTypKonstrukce, ComboBox).SelectedItem), "BoldText")

        Select Case Input.OutputWindow1.MeshBlock1.typKce
            Case enTypKonstrukce.wall

                ' The layer table exists only for walls; other construction types go straight to
                ' the block list.
                table = New Table
                table.KeepTogether = True
                table.Borders.Width = 0.75
                table.Format.Alignment = ParagraphAlignment.Right
                table.Rows.VerticalAlignment = VerticalAlignment.Center

                column = table.AddColumn(Unit.FromCentimeter(0.5))
                column.Format.Alignment = ParagraphAlignment.Center
                column = table.AddColumn(Unit.FromCentimeter(5))
                column.Format.Alignment = ParagraphAlignment.Center
                table.AddColumn(Unit.FromCentimeter(1.2))
                table.AddColumn(Unit.FromCentimeter(1.8))
                table.AddColumn(Unit.FromCentimeter(1.5))
                table.AddColumn(Unit.FromCentimeter(1.7))
                table.AddColumn(Unit.FromCentimeter(1.9))
                table.AddColumn(Unit.FromCentimeter(1))
                table.AddColumn(Unit.FromCentimeter(1.7))
                table.AddColumn(Unit.FromCentimeter(1.2))
                ' Column 1 takes whatever textWidth leaves over. The ten fixed widths total 17.5
                ' cm, so with textWidth 16.5 column 1 shrinks from 5 to 5 - 17.5 + 16.5 = 4.0 cm.
                ColumnWidth.Centimeter = table.Columns(1).Width.Centimeter - TableActualWidth(table).Centimeter + textWidth
                table.Columns(1).Width = ColumnWidth

                row = table.AddRow
                ' KeepWith keeps the title with the header row and every layer row.
                row.KeepWith = Input.dgwSkladbaKce.Rows.Count + 1
                cell = row.Cells(0)
                cell.MergeRight = table.Columns.Count - 1
                paragraph = cell.AddParagraph(My.Resources.str_Tab_Skladba_konstrukce_po_vrstvach)
                paragraph.Style = "Heading4"
                row = table.AddRow
                row.Shading.Color = Modra
                row.Format.Alignment = ParagraphAlignment.Center
                cell = row.Cells(0)
                cell.AddParagraph(My.Resources.String15)
                cell = row.Cells(1)
                cell.AddParagraph(My.Resources.str_vrstva)
                cell = row.Cells(2)
                paragraph = cell.AddParagraph
                paragraph.AddText("d (mm)")
                cell = row.Cells(3)
                paragraph = cell.AddParagraph("λ" & vbCrLf & "(Wm")
                formattedText = paragraph.AddFormattedText("-1")
                formattedText.Superscript = True
                paragraph.AddText("K")
                formattedText = paragraph.AddFormattedText("-1")
                formattedText.Superscript = True
                paragraph.AddText(")")
                cell = row.Cells(4)
                cell.AddParagraph("μ (-)")
                cell = row.Cells(5)
                paragraph = cell.AddParagraph("Ρ" & vbCrLf & "(kgm")
                formattedText = paragraph.AddFormattedText("-3")
                formattedText.Superscript = True
                paragraph.AddText(")")
                cell = row.Cells(6)
                paragraph = cell.AddParagraph("c" & vbCrLf & "(Jkg")
                formattedText = paragraph.AddFormattedText("-1")
                formattedText.Superscript = True
                paragraph = cell.AddParagraph("K")
                formattedText = paragraph.AddFormattedText("-1")
                formattedText.Superscript = True
                paragraph.AddText(")")
                cell = row.Cells(7)
                cell.AddParagraph("ε (-)")
                cell = row.Cells(8)
                paragraph = cell.AddParagraph("R" & vbCrLf & "(Km")
                formattedText = paragraph.AddFormattedText("2")
                formattedText.Superscript = True
                paragraph.AddText("W")
                formattedText = paragraph.AddFormattedText("-1")
                formattedText.Superscript = True
                paragraph.AddText(")")
                cell = row.Cells(9)
                cell.AddParagraph("Sd" & vbCrLf & "(m)")

                For im As Integer = 0 To Input.dgwSkladbaKce.Rows.Count - 1
                    ' The grid cell holds the layer's block group; the assignment converts the
                    ' Object value to Block3DGroup at run time.
                    Dim BB As Block3DGroup = Input.dgwSkladbaKce.Rows(im).Cells(Input.dgwcolBlock3DGroupVrstva.Name).Value
                    Dim dgwRow As System.Windows.Forms.DataGridViewRow
                    dgwRow = Input.dgwSkladbaKce.Rows(im)
                    row = table.AddRow
                    cell = row.Cells(0)
                    cell.AddParagraph(CStr(im + 1))
                    cell = row.Cells(1)
                    cell.AddParagraph(BB.name)
                    cell.Style = "Normal"
                    cell = row.Cells(2)

                    ' Layer thickness is the block group's extent along X for walls and along Y
                    ' otherwise, then printed in millimetres: 0.2 m becomes 200.0.
                    Dim dX As Double = BB.Max.X - BB.Min.X

                    Select Case Input.OutputWindow1.MeshBlock1.typKce
                        Case enTypKonstrukce.wall
                            dX = BB.Max.X - BB.Min.X
                        Case Else
                            dX = BB.Max.Y - BB.Min.Y
                    End Select

                    cell.AddParagraph(Math.Round(CSng(dX * 1000), 1))

                    ' Material values for R, Sd and emissivity come from the group's first block,
                    ' index 1.
                    Dim matr As Matter = BB.collOfBlock3D(1).matter
                    cell = row.Cells(3)
                    ' λ, μ, ρ and c are printed from the grid columns as entered, while R and Sd
                    ' below use the material's own lambda and mju.
                    cell.AddParagraph(Math.Round(CSng(dgwRow.Cells(Input.dgwcolVrstvaLambda0.Name).Value), 4))
                    cell = row.Cells(4)
                    cell.AddParagraph(Math.Round(CSng(dgwRow.Cells(Input.dgwcolVrstvaMju.Name).Value), 2))
                    cell = row.Cells(5)
                    cell.AddParagraph(Math.Round(CSng(dgwRow.Cells(Input.dgwcolVrstvaRho.Name).Value), 4))
                    cell = row.Cells(6)
                    cell.AddParagraph(Math.Round(CSng(dgwRow.Cells(Input.dgwcolVrstvacp.Name).Value), 2))
                    cell = row.Cells(7)
                    ' Emissivities are shown only for an air gap whose λ is computed
                    ' automatically, detected by comparing the material ID with that enum member's
                    ' name.
                    If matr.ID = enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString Then
                        cell.AddParagraph(matr.emisivity1 & " / " & matr.emisivity2)
                    Else
                        cell.AddParagraph("-")
                    End If
                    cell = row.Cells(8)
                    ' R = d/λ and Sd = d·μ with d in metres: d = 0.2, λ = 0.04 and μ = 30 give R =
                    ' 5.00 and Sd = 6.000 m.
                    cell.AddParagraph(Math.Round(CSng(dX / matr.lambda), 2))
                    cell = row.Cells(9)
                    cell.AddParagraph(Math.Round(CSng(dX * matr.mju), 3))
                Next

                table.SetEdge(0, 0, table.Columns.Count, 1, Edge.Box, BorderStyle.Single, 0, Colors.White)
                table.SetEdge(0, 1, table.Columns.Count, table.Rows.Count - 1, Edge.Box, BorderStyle.Single, 1.5, Colors.Black)
                document.LastSection.Add(table)
        End Select


        '################################################
        '### vypis vsech vrstev
        '###
        paragraph = document.LastSection.AddParagraph()
        paragraph.AddLineBreak()

        ' Table of every block in the mesh with its material and bounding coordinates; the first
        ' column is stretched to fill textWidth.
        table = New Table
        table.Format.Alignment = ParagraphAlignment.Center
        table.KeepTogether = True
        table.Borders.Width = 0.75
        table.Format.Alignment = ParagraphAlignment.Right
        table.Rows.VerticalAlignment = VerticalAlignment.Center

        column = table.AddColumn(Unit.FromCentimeter(5))
        column.Format.Alignment = ParagraphAlignment.Center
        table.AddColumn(Unit.FromCentimeter(1.8))
        table.AddColumn(Unit.FromCentimeter(1.5))
        table.AddColumn(Unit.FromCentimeter(1))
        table.AddColumn(Unit.FromCentimeter(1.2))
        table.AddColumn(Unit.FromCentimeter(1.2))
        table.AddColumn(Unit.FromCentimeter(1.2))
        table.AddColumn(Unit.FromCentimeter(1.2))
        table.AddColumn(Unit.FromCentimeter(1.2))
        table.AddColumn(Unit.FromCentimeter(1.2))
        ' The nine fixed columns after the first total 11.5 cm, 16.5 cm with column 0, so for
        ' textWidth 16.5 column 0 stays at 5.0 cm.
        ColumnWidth.Centimeter = table.Columns(0).Width.Centimeter - TableActualWidth(table).Centimeter + textWidth
        table.Columns(0).Width = ColumnWidth

        row = table.AddRow
        ' KeepWith equals the number of blocks, so the title and header try to stay with the block
        ' rows.
        row.KeepWith = Input.OutputWindow1.MeshBlock1.collOfBlock3D.Count
        cell = row.Cells(0)
        cell.MergeRight = table.Columns.Count - 1
        paragraph = cell.AddParagraph(My.Resources.str_Tab_Podrobny_vypis_vsech_homogennich)
        paragraph.Style = "Heading4"
        row = table.AddRow
        row.KeepWith = Input.OutputWindow1.MeshBlock1.collOfBlock3D.Count
        row.Shading.Color = Modra
        row.Format.Alignment = ParagraphAlignment.Center
        cell = row.Cells(0)
        cell.AddParagraph(My.Resources.str_Material)
        cell = row.Cells(1)
        paragraph = cell.AddParagraph("λ" & vbCrLf & "(Wm")
        formattedText = paragraph.AddFormattedText("-1")
        formattedText.Superscript = True
        paragraph.AddText("K")
        formattedText = paragraph.AddFormattedText("-1")
        formattedText.Superscript = True
        paragraph.AddText(")")
        cell = row.Cells(2)
        cell.AddParagraph("μ (-)")
        cell = row.Cells(3)
        cell.AddParagraph("ε (-)")
        cell = row.Cells(4)
        paragraph = cell.AddParagraph
        paragraph.AddText("x")
        formattedText = paragraph.AddFormattedText("min")
        formattedText.Subscript = True
        paragraph.AddText(" (mm)")
        cell = row.Cells(5)
        paragraph = cell.AddParagraph
        paragraph.AddText("y")
        formattedText = paragraph.AddFormattedText("min")
        formattedText.Subscript = True
        paragraph.AddText(" (mm)")
        cell = row.Cells(6)
        paragraph = cell.AddParagraph
        paragraph.AddText("z")
        formattedText = paragraph.AddFormattedText("min")
        formattedText.Subscript = True
        paragraph.AddText(" (mm)")
        cell = row.Cells(7)
        paragraph = cell.AddParagraph
        paragraph.AddText("x")
        formattedText = paragraph.AddFormattedText("max")
        formattedText.Subscript = True
        paragraph.AddText(" (mm)")
        cell = row.Cells(8)
        paragraph = cell.AddParagraph
        paragraph.AddText("y")
        formattedText = paragraph.AddFormattedText("max")
        formattedText.Subscript = True
        paragraph.AddText(" (mm)")
        cell = row.Cells(9)
        paragraph = cell.AddParagraph
        paragraph.AddText("z")
        formattedText = paragraph.AddFormattedText("max")
        formattedText.Subscript = True
        paragraph.AddText(" (mm)")

        ' One row per block; coordinates in metres are multiplied by 1000 and rounded to 0.1 mm,
        ' so 0.125 m prints as 125.
        For Each Block3D As Block3D In Input.OutputWindow1.MeshBlock1.collOfBlock3D
            row = table.AddRow
            cell = row.Cells(0)
            cell.AddParagraph(Block3D.Matter.Name)
            cell.Style = "Normal"
            cell = row.Cells(1)
            cell.AddParagraph(Math.Round(CSng(Block3D.Matter.lambda), 4))
            cell = row.Cells(2)
            cell.AddParagraph(Math.Round(CSng(Block3D.Matter.mju), 2))
            cell = row.Cells(3)
            If Block3D.Matter.ID = enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString Then
                cell.AddParagraph(Block3D.Matter.emisivity1 & " / " & Block3D.Matter.emisivity2)
            Else
                cell.AddParagraph("-")
            End If
            cell = row.Cells(4)
            cell.AddParagraph(Math.Round(CSng(Block3D.Min.X * 1000), 1))
            cell = row.Cells(5)
            cell.AddParagraph(Math.Round(CSng(Block3D.Min.Y * 1000), 1))
            cell = row.Cells(6)
            cell.AddParagraph(Math.Round(CSng(Block3D.Min.Z * 1000), 1))
            cell = row.Cells(7)
            cell.AddParagraph(Math.Round(CSng(Block3D.Max.X * 1000), 1))
            cell = row.Cells(8)
            cell.AddParagraph(Math.Round(CSng(Block3D.Max.Y * 1000), 1))
            cell = row.Cells(9)
            cell.AddParagraph(Math.Round(CSng(Block3D.Max.Z * 1000), 1))
        Next

        table.SetEdge(0, 0, table.Columns.Count, 1, Edge.Box, BorderStyle.Single, 0, Colors.White)
        table.SetEdge(0, 1, table.Columns.Count, table.Rows.Count - 1, Edge.Box, BorderStyle.Single, 1.5, Colors.Black)
        document.LastSection.Add(table)

        ' CreatePNG changes the 3D view and renders WPF visuals, which must happen on the WPF
        ' application's dispatcher thread. Invoke runs it synchronously, so the PNG exists before
        ' AddImage refers to its path.
        Dim dCreatePNG As New CreatePNGDelegate(AddressOf CreatePNG)
        System.Windows.Application.Current.Dispatcher.Invoke(dCreatePNG, {enViewMode.konstrukce, My.Settings.WorkingDir & "\Viewport1.png"})

        paragraph = document.LastSection.AddParagraph()
        paragraph.Format.Alignment = ParagraphAlignment.Center
        image = paragraph.AddImage(My.Settings.WorkingDir & "\Viewport1.png")
        image.Width = "10cm"
        paragraph.AddLineBreak()
        paragraph.AddText(My.Resources.str_Obr_Pohled_na_konstrukci)
        paragraph.Style = "Heading4"

        document.LastSection.AddParagraph()
    End Sub

    ''' <summary>
    ''' The delegate matches CreatePNG's parameters; the encoder CreatePNG returns is discarded when
    ''' it is called through this Sub delegate.
    ''' </summary>
    Private Delegate Sub CreatePNGDelegate(_viewMode As enViewMode, file As String)
    ''' <summary>
    ''' Switches the output window to the requested view, resets the camera, renders the viewport
    ''' and writes the PNG to file, replacing any existing one. A second render is made for the
    ''' return value.
    ''' </summary>
    Private Function CreatePNG(_viewMode As enViewMode, file As String) As PngBitmapEncoder

        Input.OutputWindow1.ViewMode = _viewMode
        Input.OutputWindow1.ResetView()
        Dim pngbeTmp As PngBitmapEncoder = ObjektToBitmap(Input.OutputWindow1.Viewport1)
        Using fs As New FileStream(file, FileMode.Create)
            pngbeTmp.Save(fs)
        End Using

        Return ObjektToBitmap(Input.OutputWindow1.Viewport1)
    End Function

    ''' <summary>
    ''' Writes the boundary-condition chapter. For every climate panel on every tab page it adds
    ''' numbered headings with surface resistances, the ISO 13788 monthly table and the ČSN period
    ''' table when those calculations were run, and the design-condition table; it closes with a
    ''' table of all surfaces and a rendered view of where the conditions lie.
    ''' </summary>
    Private Sub OkrajovePodminky()
        ' Counter shared across all tab pages, incremented once per climate panel: two pages with
        ' one panel each give headings 3.1 and 3.2.
        Dim BoundaryCondition As Integer

        document.LastSection.AddParagraph(My.Resources.str_Okrajove_podminky_pouzite_pro, "Heading2")
        Dim culture As String = System.Threading.Thread.CurrentThread.CurrentUICulture.Name

        If Input.PocitejFazovyPosun Then
            Dim perioda_s As String
            ' The value passed is the text box string, so the numeric format has no effect and the
            ' period appears exactly as entered.
            perioda_s = String.Format(My.Resources.str_Perioda_teplotniho_kmitu & "  = {0:0.0}  h", CType(Input.txtPerioda, TextBox).Text)
            document.LastSection.AddParagraph(perioda_s, "Normal")
        End If

        For Each tpage As TabPage In Input.tcKlima.TabPages
            'typicky jen jeden, pokud existuje vice tabpagesu pak: indexTP>0 a JfirstLoop=true
            For Each Control As Object In tpage.Controls
                ' Only climate panels are processed; any other control on the tab page is skipped.
                If TypeOf Control Is ucKlima Then
                    Dim uc As ucKlima = Control

                    Dim bD As New BoundaryConditionDefinition(24UI)
                    ' The panel's back colour shades the header rows of that panel's tables, tying
                    ' them visually to the panel.
                    Dim backColor As New Color(uc.BackColor.A, uc.BackColor.R, uc.BackColor.G, uc.BackColor.B)
                    BoundaryCondition += 1
                    ' Local string that hides the section field inside this loop: "i" for
                    ' interior, "e" for exterior, used as subscript suffix.
                    Dim section As String
                    If uc.rbIsInternal.Checked Then
                        text = My.Resources.str_podminka_je_interieru
                        section = "i"
                    Else
                        text = My.Resources.str_podminka_je_exterieru
                        section = "e"
                    End If

                    '#### vertikální člen
                    document.LastSection.AddParagraph("3." & CType(BoundaryCondition, String) & My.Resources.str_podminka1 & " '" & tpage.Text & " '" & text, "Heading3")

                    ' The critical surface humidity is printed only for interior conditions.
                    If uc.rbIsInternal.Checked Then
                        paragraph = document.LastSection.AddParagraph("φ")
                        formattedText = paragraph.AddFormattedText("si,cr")
                        formattedText.Subscript = True
                        paragraph.AddText(" = " & CType(uc.txtRhsicr, TextBox).Text & My.Resources.str_kriticka_vnitrni_povrchova_vlhkost)
                    End If

                    document.LastSection.AddParagraph(My.Resources.str_Podminka3 & tpage.Text & My.Resources.str_pro_vypocet_soucinitele_prostupu, "Heading3")
                    ' Rs is read from column 1 and θ from column 0 of the first row of the panel's
                    ' U grid; R* for the dynamic calculation comes from column 2.
                    paragraph = document.LastSection.AddParagraph("R")
                    formattedText = paragraph.AddFormattedText("s" & section)
                    formattedText.Subscript = True
                    paragraph.AddText(" = " & uc.dgwU.Rows(0).Cells(1).Value & " Km")
                    formattedText = paragraph.AddFormattedText("2")
                    formattedText.Superscript = True
                    paragraph.AddText("/W")
                    paragraph.AddText(", θ")
                    formattedText = paragraph.AddFormattedText(section)
                    paragraph.AddText(" = " & uc.dgwU.Rows(0).Cells(0).Value & " °C")
                    formattedText.Subscript = True
                    document.LastSection.AddParagraph(My.Resources.str_Podminka3 & tpage.Text & My.Resources.str_pro_vypocet_dynamickych, "Heading3")
                    paragraph = document.LastSection.AddParagraph("R*")
                    formattedText = paragraph.AddFormattedText("s" & section)
                    formattedText.Subscript = True
                    paragraph.AddText(" = " & uc.dgwU.Rows(0).Cells(2).Value & " Km")
                    formattedText = paragraph.AddFormattedText("2")
                    formattedText.Superscript = True
                    paragraph.AddText("/W")

                    ' The monthly table is produced only when the ISO 13788 balance was computed.
                    If Input.OutputWindow1.MeshBlock1.bVypocetDle13788 Then
                        table = New Table
                        table.KeepTogether = True
                        table.Borders.Width = 0.75
                        table.Format.Alignment = ParagraphAlignment.Right
                        table.Rows.VerticalAlignment = VerticalAlignment.Center

                        column = table.AddColumn(Unit.FromCentimeter(2))
                        column.Format.Alignment = ParagraphAlignment.Center
                        table.AddColumn(Unit.FromCentimeter(2))
                        table.AddColumn(Unit.FromCentimeter(2.3))
                        table.AddColumn(Unit.FromCentimeter(2))
                        table.AddColumn(Unit.FromCentimeter(2))
                        ColumnWidth.Centimeter = textWidth - TableActualWidth(table).Centimeter
                        table.AddColumn(ColumnWidth)

                        row = table.AddRow
                        ' KeepWith 13 keeps the title with the header row and the twelve month
                        ' rows.
                        row.KeepWith = 13
                        cell = row.Cells(0)
                        cell.MergeRight = table.Columns.Count - 1
                        paragraph = cell.AddParagraph("Tab 3." & CType(BoundaryCondition, String) & My.Resources.str_Podminka2 & tpage.Text & My.Resources.str_pro_vypocet_bilance_vlhkosti_dle_CSN)
                        paragraph.Style = "Heading4"
                        row = table.AddRow
                        row.Shading.Color = backColor
                        row.Format.Alignment = ParagraphAlignment.Center
                        cell = row.Cells(0)
                        cell.AddParagraph(My.Resources.str_Mesic)
                        cell = row.Cells(1)
                        paragraph = cell.AddParagraph("θ")
                        ' For an exterior condition on a roof or tilted roof the temperature
                        ' subscript gets a "q" suffix, giving "eq"; otherwise just "i" or "e".
                        If (Input.OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.roof Or Input.OutputWindow1.MeshBlock1.typKce = enTypKonstrukce.tilted_roof) And uc.rbIsExternal.Checked Then
                            formattedText = paragraph.AddFormattedText(section & "q")
                        Else
                            formattedText = paragraph.AddFormattedText(section)
                        End If
                        formattedText.Subscript = True
                        paragraph.AddText(" (°C)")
                        cell = row.Cells(2)
                        paragraph = cell.AddParagraph
                        paragraph.AddText("R")
                        formattedText = paragraph.AddFormattedText("s" & section)
                        formattedText.Subscript = True
                        paragraph.AddText("(Km")
                        formattedText = paragraph.AddFormattedText("2")
                        formattedText.Superscript = True
                        paragraph.AddText("W")
                        formattedText = paragraph.AddFormattedText("-1")
                        formattedText.Superscript = True
                        paragraph.AddText(")")

                        cell = row.Cells(3)
                        paragraph = cell.AddParagraph("φ")
                        formattedText = paragraph.AddFormattedText(section)
                        formattedText.Subscript = True
                        paragraph.AddText(" (%)")
                        cell = row.Cells(4)
                        paragraph = cell.AddParagraph
                        paragraph.AddText("s")
                        formattedText = paragraph.AddFormattedText("ds" & section)
                        formattedText.Subscript = True
                        paragraph.AddText(" (m)")
                        cell = row.Cells(5)
                        cell.AddParagraph(My.Resources.str_Poznamka)

                        With uc.dgw13788
                            ' Grid row im - 1 is read for each month, so January must map to the
                            ' first grid row for the months to line up.
                            For im As enObdobi = enObdobi.January To enObdobi.December 'cyklus měsíců
                                row = table.AddRow
                                cell = row.Cells(0)
                                cell.AddParagraph(MesicName(im, 1, culture))
                                cell = row.Cells(1)
                                cell.AddParagraph(.Rows(im - 1).Cells(2).Value)
                                cell = row.Cells(2)
                                cell.AddParagraph(.Rows(im - 1).Cells(3).Value)
                                cell = row.Cells(3)
                                cell.AddParagraph(.Rows(im - 1).Cells(4).Value)
                                cell = row.Cells(4)
                                ' The sd column shows the same design value, column 5 of the
                                ' design grid's first row, in every month.
                                cell.AddParagraph(uc.dgwNavrhove.Rows(0).Cells(5).Value)
                            Next im
                        End With


                        table.SetEdge(0, 0, table.Columns.Count, 1, Edge.Box, BorderStyle.Single, 0, Colors.White)
                        table.SetEdge(0, 1, table.Columns.Count, table.Rows.Count - 1, Edge.Box, BorderStyle.Single, 1.5, Colors.Black)
                        document.LastSection.Add(table)
                    End If

                    '############### dle CSN
                    If Input.OutputWindow1.MeshBlock1.bVypocetDle730540 Then
                        table = New Table
                        table.KeepTogether = True
                        table.Borders.Width = 0.75
                        table.Format.Alignment = ParagraphAlignment.Right
                        table.Rows.VerticalAlignment = VerticalAlignment.Center

                        column = table.AddColumn(Unit.FromCentimeter(2))
                        column.Format.Alignment = ParagraphAlignment.Center
                        table.AddColumn(Unit.FromCentimeter(2))
                        table.AddColumn(Unit.FromCentimeter(2.3))
                        table.AddColumn(Unit.FromCentimeter(2))
                        table.AddColumn(Unit.FromCentimeter(2))
                        ColumnWidth.Centimeter = textWidth - TableActualWidth(table).Centimeter
                        table.AddColumn(ColumnWidth)

                        row = table.AddRow
                        ' KeepWith follows the number of rows in the panel's ČSN grid.
                        row.KeepWith = uc.dgw730540.Rows.Count
                        cell = row.Cells(0)
                        cell.MergeRight = table.Columns.Count - 1
                        paragraph = cell.AddParagraph(String.Format(My.Resources.str_Tab_Podminka_pro_vypocet_bilance, BoundaryCondition, tpage.Text))
                        paragraph.Style = "Heading4"
                        row = table.AddRow
                        row.Shading.Color = backColor
                        row.Format.Alignment = ParagraphAlignment.Center
                        cell = row.Cells(0)
                        cell.AddParagraph(My.Resources.str_obdobi)
                        cell = row.Cells(1)
                        paragraph = cell.AddParagraph("θ")
                        If uc.rbIsInternal.Checked Then
                            formattedText = paragraph.AddFormattedText("ai,u")
                        Else
                            formattedText = paragraph.AddFormattedText("e")
                        End If
                        formattedText.Subscript = True
                        paragraph.AddText(" (°C)")
                        cell = row.Cells(2)
                        paragraph = cell.AddParagraph
                        paragraph.AddText("R")
                        formattedText = paragraph.AddFormattedText("s" & section)
                        formattedText.Subscript = True
                        paragraph.AddText("(Km")
                        formattedText = paragraph.AddFormattedText("2")
                        formattedText.Superscript = True
                        paragraph.AddText("W")
                        formattedText = paragraph.AddFormattedText("-1")
                        formattedText.Superscript = True
                        paragraph.AddText(")")
                        cell = row.Cells(3)
                        paragraph = cell.AddParagraph("φ")
                        If uc.rbIsInternal.Checked Then
                            formattedText = paragraph.AddFormattedText("i,u")
                        Else
                            formattedText = paragraph.AddFormattedText("e")
                        End If
                        formattedText.Subscript = True
                        paragraph.AddText(" (%)")
                        cell = row.Cells(4)
                        paragraph = cell.AddParagraph
                        paragraph.AddText("s")
                        formattedText = paragraph.AddFormattedText("ds" & section)
                        formattedText.Subscript = True
                        paragraph.AddText(" (m)")
                        cell = row.Cells(5)
                        cell.AddParagraph(My.Resources.str_Poznamka)

                        '#### roky
                        With uc.dgw730540
                            ' Rows start at i = 14 and are labelled i - 13 while reading grid row
                            ' i - 14. With 11 grid rows, i runs 14 to 23, printing labels 1 to 10
                            ' from rows 0 to 9.
                            For i As Integer = 14 To uc.dgw730540.Rows.Count + 12
                                row = table.AddRow
                                cell = row.Cells(0)
                                cell.AddParagraph(CType(i - 13, String))
                                cell = row.Cells(1)
                                cell.AddParagraph(CType(.Rows(i - 14).Cells(2).Value, String))
                                cell = row.Cells(2)
                                cell.AddParagraph(CType(.Rows(i - 14).Cells(3).Value, String))
                                cell = row.Cells(3)
                                cell.AddParagraph(CType(.Rows(i - 14).Cells(4).Value, String))
                                cell = row.Cells(4)
                                cell.AddParagraph(uc.dgwNavrhove.Rows(0).Cells(5).Value)
                            Next
                        End With

                        Dim bDisplayLegend As Boolean = False
                        table.SetEdge(0, 0, table.Columns.Count, 1, Edge.Box, BorderStyle.Single, 0, Colors.White)
                        table.SetEdge(0, 1, table.Columns.Count, table.Rows.Count - 1, Edge.Box, BorderStyle.Single, 1.5, Colors.Black)
                        document.LastSection.Add(table)
                    End If


                    '################################
                    '####
                    '#### UC - navrhove okrajove podminky
                    '####   - input data a umisteni do ohrazeni
                    '####
                    table = New Table
                    table.KeepTogether = True
                    table.Borders.Width = 0.75
                    table.Format.Alignment = ParagraphAlignment.Right
                    table.Rows.VerticalAlignment = VerticalAlignment.Center

                    table.AddColumn(Unit.FromCentimeter(2))
                    table.AddColumn(Unit.FromCentimeter(2.3))
                    table.AddColumn(Unit.FromCentimeter(2))
                    table.AddColumn(Unit.FromCentimeter(2))
                    ColumnWidth.Centimeter = textWidth - TableActualWidth(table).Centimeter
                    table.AddColumn(ColumnWidth)

                    row = table.AddRow
                    ' KeepWith 2 keeps the title with the header and the single data row.
                    row.KeepWith = 2
                    cell = row.Cells(0)
                    cell.MergeRight = table.Columns.Count - 1
                    paragraph = cell.AddParagraph(String.Format(My.Resources.str_Tab_Podminka_navrhova_pro_vypocet, BoundaryCondition, tpage.Text))
                    paragraph.Style = "Heading4"
                    row = table.AddRow
                    row.Shading.Color = backColor
                    row.Format.Alignment = ParagraphAlignment.Center
                    cell = row.Cells(0)
                    paragraph = cell.AddParagraph("θ")
                    If uc.rbIsInternal.Checked Then
                        formattedText = paragraph.AddFormattedText("ai")
                    Else
                        ' For an exterior condition, the ground-approximation climate types get
                        ' the subscript "gr" and all others "ex".
                        Select Case Input.OutputWindow1.MeshBlock1.Exterier
                            Case frmKlimaVenkovni.enVenkovniKlima.Exterier_Aproximace_T0z, frmKlimaVenkovni.enVenkovniKlima.Exterier_Aproximace_T0m, frmKlimaVenkovni.enVenkovniKlima.Exterier_Aproximace_T0md, frmKlimaVenkovni.enVenkovniKlima.Exterier_Aproximace_T0zd
                                formattedText = paragraph.AddFormattedText("gr")
                            Case Else
                                formattedText = paragraph.AddFormattedText("ex")
                        End Select
                    End If
                    formattedText.Subscript = True
                    paragraph.AddText(" (°C)")
                    cell = row.Cells(1)
                    paragraph = cell.AddParagraph
                    paragraph.AddText("R")
                    formattedText = paragraph.AddFormattedText("s" & section)
                    formattedText.Subscript = True
                    paragraph.AddText("(Km")
                    formattedText = paragraph.AddFormattedText("2")
                    formattedText.Superscript = True
                    paragraph.AddText("W")
                    formattedText = paragraph.AddFormattedText("-1")
                    formattedText.Superscript = True
                    paragraph.AddText(")")

                    cell = row.Cells(2)
                    paragraph = cell.AddParagraph("φ")
                    If uc.rbIsInternal.Checked Then
                        formattedText = paragraph.AddFormattedText("i,r")
                    Else
                        formattedText = paragraph.AddFormattedText("e")
                    End If
                    formattedText.Subscript = True
                    paragraph.AddText(" (%)")
                    cell = row.Cells(3)
                    paragraph = cell.AddParagraph
                    paragraph.AddText("s")
                    formattedText = paragraph.AddFormattedText("ds" & section)
                    formattedText.Subscript = True
                    paragraph.AddText(" (m)")
                    cell = row.Cells(4)
                    cell.AddParagraph(My.Resources.str_Poznamka)

                    'Navrhove
                    row = table.AddRow
                    row.Format.Alignment = ParagraphAlignment.Right
                    With uc.dgwNavrhove
                        cell = row.Cells(0)
                        ' Design values come from the first row of the design grid, columns 2 to
                        ' 5, rounded to 1, 3, 1 and 3 decimals.
                        cell.AddParagraph(Math.Round(CType(.Rows(0).Cells(2).Value, Single), 1))
                        cell = row.Cells(1)
                        cell.AddParagraph(Math.Round(CType(.Rows(0).Cells(3).Value, Single), 3))
                        cell = row.Cells(2)
                        cell.AddParagraph(Math.Round(CType(.Rows(0).Cells(4).Value, Single), 1))
                        cell = row.Cells(3)
                        cell.AddParagraph(Math.Round(CType(.Rows(0).Cells(5).Value, Single), 3))
                    End With

                    table.SetEdge(0, 0, table.Columns.Count, 1, Edge.Box, BorderStyle.Single, 0, Colors.White)
                    table.SetEdge(0, 1, table.Columns.Count, table.Rows.Count - 1, Edge.Box, BorderStyle.Single, 1.5, Colors.Black)
                    document.LastSection.Add(table)
                End If
            Next

            ' An empty paragraph separates the content of each tab page.
            document.LastSection.AddParagraph()
        Next

        '############ SEZNAM OKRAJOVÝCH PODMÍNEK
        table = New Table
        table.KeepTogether = True
        table.Borders.Width = 0.75
        table.Format.Alignment = ParagraphAlignment.Right
        table.Rows.VerticalAlignment = VerticalAlignment.Center
        column = table.AddColumn(Unit.FromCentimeter(2))
        column.Format.Alignment = ParagraphAlignment.Center
        column = table.AddColumn(Unit.FromCentimeter(5))
        column.Format.Alignment = ParagraphAlignment.Center
        column = table.AddColumn(Unit.FromCentimeter(1.5))
        column.Format.Alignment = ParagraphAlignment.Center
        table.AddColumn(Unit.FromCentimeter(1.2))
        table.AddColumn(Unit.FromCentimeter(1.2))
        table.AddColumn(Unit.FromCentimeter(1.2))
        table.AddColumn(Unit.FromCentimeter(1.2))
        table.AddColumn(Unit.FromCentimeter(1.2))
        table.AddColumn(Unit.FromCentimeter(1.2))

        row = table.AddRow
        ' KeepWith keeps the title with the header and every surface row.
        row.KeepWith = Input.OutputWindow1.MeshBlock1.collOfBoundary3D.Count + 1
        cell = row.Cells(0)
        cell.MergeRight = table.Columns.Count - 1
        paragraph = cell.AddParagraph(My.Resources.str_Tab_Podrobny_vypis_vsech_ploch)
        paragraph.Style = "Heading4"

        row = table.AddRow
        row.Shading.Color = Zelena
        row.Format.Alignment = ParagraphAlignment.Center
        cell = row.Cells(0)
        cell.AddParagraph(My.Resources.str_Plocha)
        cell = row.Cells(1)
        cell.AddParagraph(My.Resources.str_Podminka)
        cell = row.Cells(2)
        cell.AddParagraph(My.Resources.str_umisteni)
        cell = row.Cells(3)
        paragraph = cell.AddParagraph
        paragraph.AddText("x")
        formattedText = paragraph.AddFormattedText("min")
        formattedText.Subscript = True
        paragraph.AddText(" (mm)")
        cell = row.Cells(4)
        paragraph = cell.AddParagraph
        paragraph.AddText("y")
        formattedText = paragraph.AddFormattedText("min")
        formattedText.Subscript = True
        paragraph.AddText(" (mm)")
        cell = row.Cells(5)
        paragraph = cell.AddParagraph
        paragraph.AddText("z")
        formattedText = paragraph.AddFormattedText("min")
        formattedText.Subscript = True
        paragraph.AddText(" (mm)")
        cell = row.Cells(6)
        paragraph = cell.AddParagraph
        paragraph.AddText("x")
        formattedText = paragraph.AddFormattedText("max")
        formattedText.Subscript = True
        paragraph.AddText(" (mm)")
        cell = row.Cells(7)
        paragraph = cell.AddParagraph
        paragraph.AddText("y")
        formattedText = paragraph.AddFormattedText("max")
        formattedText.Subscript = True
        paragraph.AddText(" (mm)")
        cell = row.Cells(8)
        paragraph = cell.AddParagraph
        paragraph.AddText("z")
        formattedText = paragraph.AddFormattedText("max")
        formattedText.Subscript = True
        paragraph.AddText(" (mm)")

        ' Every surface, internal or external, gets a row, numbered by its 1-based position in the
        ' collection.
        For i As Integer = 1 To Input.OutputWindow1.MeshBlock1.collOfBoundary3D.Count
            Dim boundary As Boundary3D = TryCast(Input.OutputWindow1.MeshBlock1.collOfBoundary3D(i), Boundary3D)
            row = table.AddRow
            cell = row.Cells(0)
            cell.AddParagraph(CStr(i))
            cell = row.Cells(1)
            cell.AddParagraph(boundary.BoundaryCondition.ID)
            ' The condition cell is shaded in the condition's own colour, converted component by
            ' component, so the table matches the colours in the boundary view.
            cell.Shading.Color = New Color(
                        boundary.BoundaryCondition.color.A,
                        boundary.BoundaryCondition.color.R,
                        boundary.BoundaryCondition.color.G,
                        boundary.BoundaryCondition.color.B)

            cell = row.Cells(2)
            With boundary.BoundaryCondition
                If .IsInternal Then cell.AddParagraph(My.Resources.str_interier) Else cell.AddParagraph(My.Resources.str_exterier)
            End With
            cell = row.Cells(3)
            cell.AddParagraph(Math.Round(CSng(boundary.Min.X * 1000), 1))
            cell = row.Cells(4)
            cell.AddParagraph(Math.Round(CSng(boundary.Min.Y * 1000), 1))
            cell = row.Cells(5)
            cell.AddParagraph(Math.Round(CSng(boundary.Min.Z * 1000), 1))
            cell = row.Cells(6)
            cell.AddParagraph(Math.Round(CSng(boundary.Max.X * 1000), 1))
            cell = row.Cells(7)
            cell.AddParagraph(Math.Round(CSng(boundary.Max.Y * 1000), 1))
            cell = row.Cells(8)
            cell.AddParagraph(Math.Round(CSng(boundary.Max.Z * 1000), 1))
        Next

        table.SetEdge(0, 0, table.Columns.Count, 1, Edge.Box, BorderStyle.Single, 0, Colors.White)
        table.SetEdge(0, 1, table.Columns.Count, table.Rows.Count - 1, Edge.Box, BorderStyle.Single, 1.5, Colors.Black)
        document.LastSection.Add(table)

        Dim dCreatePNG As New CreatePNGDelegate(AddressOf CreatePNG)
        ' Same synchronous dispatcher call as for the construction view, here with the arguments
        ' passed directly instead of as an array.
        System.Windows.Application.Current.Dispatcher.Invoke(dCreatePNG, enViewMode.boundary, My.Settings.WorkingDir & "\Boundaries3DView.png")
        paragraph = document.LastSection.AddParagraph()
        paragraph.Format.Alignment = ParagraphAlignment.Center
        image = paragraph.AddImage(My.Settings.WorkingDir & "\Boundaries3DView.png")
        image.Width = "10cm"
        paragraph.AddLineBreak()
        paragraph.AddText(My.Resources.str_Obr_Umisteni_okrajovych_podminek)
        paragraph.Style = "Heading4"
    End Sub

    ''' <summary>
    ''' Renders a WPF element into a PNG encoder. The pixel size is 2.6 times the element's
    ''' ActualWidth and ActualHeight, and at 192 DPI the content is drawn at twice its size; a
    ''' 500×300 element gives a 1300×780 pixel image.
    ''' </summary>
    Function ObjektToBitmap(ByVal objekt) As PngBitmapEncoder
        ' Int16 holds at most 32767, so an element wider or taller than about 12600 units makes
        ' the conversion throw an OverflowException.
        Dim l_width As Int16, l_height As Int16
        l_width = 2.6 * (objekt.actualWidth)
        l_height = 2.6 * (objekt.actualHeight)

        ' Pbgra32 keeps transparency, so areas without content stay transparent in the PNG.
        Dim bmpSrc As New RenderTargetBitmap(l_width, l_height, 192, 192, System.Windows.Media.PixelFormats.Pbgra32)
        bmpSrc.Render(objekt) 'BmpSrc obsahuje render okna objekt

        Dim pngBmp As New PngBitmapEncoder() 'vlastní konvertování do PNG

        pngBmp.Frames.Add(BitmapFrame.Create(bmpSrc))   'naplni bitmapu pngBmp obrázkem bmpSrc
        ObjektToBitmap = pngBmp
    End Function

    Private Sub DefineContentSection(document As Document)
        Dim Section As Section = document.AddSection
        Section.PageSetup.OddAndEvenPagesHeaderFooter = True
        Section.PageSetup.StartingNumber = 1

        Dim header As HeaderFooter = Section.Headers.Primary
        header.AddParagraph(vbTab & "Odd Page Header")

        header = Section.Headers.EvenPage
        header.AddParagraph("Even Page Header")

        ' Add a paragraph with the page number field in the footer.
        Dim footer As Paragraph = New Paragraph
        footer.AddTab()
        footer.AddPageField()

        ' Add the footer to the section.
        Section.Footers.Primary.Add(footer)

        ' Create a clone of the footer for the even pages.
        Section.Footers.EvenPage.Add(footer.Clone)
    End Sub

    ''' <summary>
    ''' Sums the widths of all columns added so far, in centimetres. For columns of 3, 1.7, 1.7,
    ''' 1.7, 1.7, 1 and 1.5 cm it returns 12.3 cm; callers subtract this from textWidth to size the
    ''' fill column.
    ''' </summary>
    Private Function TableActualWidth(ByVal _table As Table) As Unit
        TableActualWidth = 0
        For i As Integer = 0 To _table.Columns.Count - 1
            TableActualWidth.Centimeter += _table.Columns(i).Width.Centimeter
        Next
    End Function

End Class
