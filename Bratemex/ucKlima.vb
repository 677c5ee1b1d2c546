' Fills four grids with boundary climate values for one side of a building element: twelve monthly
' rows computed from altitude, a ten-row table filled only in the cs-CZ UI culture, one design row
' and one surface row. FillVnejsiAndVnitrni first calls CreateHeaders to relabel the columns for
' the interior or exterior side. It then computes monthly air temperatures with their mean,
' extremes and coldest month, which the ground cases pass to teplotaZeminy. Values are written as
' strings into a reused row array, and theta_e_bt carries the exterior temperature from the
' ten-row table into the design and surface rows. Editing a grid, changing txtRhsicr, switching
' the side radio buttons or a fill that reaches its end raises dataChanged so the host can
' recompute.
Imports System.Globalization
Imports System.Math
Imports System.Threading
Imports Bratemex.Blocks3D

Public Class ucKlima
    ''' <summary>
    ''' Mean of the twelve monthly air temperatures from the last fill; the ground cases pass it to
    ''' teplotaZeminy as the mean around which the soil temperature swings.
    ''' </summary>
    Public prumTeVzduch As Double
    ''' <summary>
    ''' Declared without a type, so both fields are Object; each fill resets them and then holds the
    ''' coldest and warmest monthly air temperature, and half their difference becomes the soil
    ''' amplitude.
    ''' </summary>
    Public minTeVzduch, maxTeVzduch

    ''' <summary>
    ''' Creates the starting rows: one empty design row, twelve month rows numbered 1 to 12 with the
    ''' text MesicName returns for the UI culture, and one empty surface row. TabPage730540 is
    ''' removed for every UI culture except cs-CZ, which matches FillVnejsiAndVnitrni refilling
    ''' dgw730540 only for cs-CZ.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dgwNavrhove.Rows.Add(1)
        For i As Integer = 1 To 12
            ' Three cells, of which only the first two are set here; a fill later clears these
            ' rows and adds its own.
            Dim radek(2) As String
            radek(0) = i
            radek(1) = MesicName(i, 1, Thread.CurrentThread.CurrentUICulture.Name)
            dgw13788.Rows.Add(radek)
        Next
        dgwU.Rows.Add(1)

        If Not (Thread.CurrentThread.CurrentUICulture.Name = "cs-CZ") Then
            TabControl1.TabPages.Remove(TabPage730540)
        End If

        dgw13788.Refresh()
        dgw730540.Refresh()
        dgwNavrhove.Refresh()
        dgwU.Refresh()
    End Sub

    ''' <summary>
    ''' Typing either '.' or ',' in dgw13788 enters the current culture's decimal separator instead,
    ''' so both keys give text that parses as a decimal in that culture; CChar keeps only the first
    ''' character of the separator string. Only dgw13788 is wired to this handler.
    ''' </summary>
    Private Sub grd_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgw13788.KeyPress
        If e.KeyChar.ToString = "." Or e.KeyChar.ToString = "," Then
            e.KeyChar = CChar(CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        End If
    End Sub

    ''' <summary>
    ''' Relabels the columns of all four grids for the interior side (Rsi, θi, sdsi) or the exterior
    ''' side (Rse, θe, sdse). The side is read from rbIsInternal rather than from an argument, so
    ''' headers match the rows only when FillVnejsiAndVnitrni receives an isVnitrni equal to
    ''' rbIsInternal.Checked.
    ''' </summary>
    Sub CreateHeaders(typkonstrukce As Blocks3D.enTypKonstrukce, venkovniProstredi As frmKlimaVenkovni.enVenkovniKlima)
        If rbIsInternal.Checked Then ' pokud je to vnitřní 

            dgwcolVrstvaRs13788.HeaderText = "Rsi (m2K/W)"
            dgwcolVrstvaRh13788.HeaderText = "φi (%)"
            dgwcolTe13788.HeaderText = "θi (°C)"

            dgwcolVrstvaRs730540.HeaderText = "Rsi (m2K/W)"
            dgwcolVrstvaRh730540.HeaderText = "φi,u (%) *)"
            dgwcolTe730540.HeaderText = "θia,u (°C)"

            dgwcolVrstvaRsNavrhove.HeaderText = "Rsi (m2K/W)"
            dgwcolVrstvaRhNavrhove.HeaderText = "φi,r (%) *)"
            dgwcolTeNavrhove.HeaderText = "θai (°C)"
            dgwcolVrstvaSdNavrhove.HeaderText = "sdsi (m)"

            dgwcolTeU.HeaderText = "θai (°C)"
            dgwcolVrstvaRsU.HeaderText = "Rsi (m2K/W)"
            dgwcolVrstvaRsFazPosun.HeaderText = "Rsi* (m2K/W)"
            dgwcolVrstvaSdNavrhove.HeaderText = "sdsi (m)"

        Else ' pokud je to vnejsi
            dgwcolVrstvaRs13788.HeaderText = "Rse (m2K/W)"
            dgwcolVrstvaRh13788.HeaderText = "φe (%)"
            ' On the exterior side the monthly temperature column is titled θeq for roof and
            ' tilted_roof, the same two types whose monthly temperature FillVnejsiAndVnitrni
            ' lowers by 2.
            Select Case typkonstrukce
                Case Blocks3D.enTypKonstrukce.tilted_roof, Blocks3D.enTypKonstrukce.roof
                    dgwcolTe13788.HeaderText = "θeq (°C)"
                Case Else
                    dgwcolTe13788.HeaderText = "θe (°C)"
            End Select

            dgwcolVrstvaRs730540.HeaderText = "Rse (m2K/W)"
            dgwcolVrstvaRh730540.HeaderText = "φe (%)"
            dgwcolTe730540.HeaderText = "θe (°C)"

            dgwcolVrstvaRsNavrhove.HeaderText = "Rse (m2K/W)"
            dgwcolVrstvaRhNavrhove.HeaderText = "φe (%)"
            dgwcolVrstvaSdNavrhove.HeaderText = "sdse (m)"
            ' Every non-ground environment gets θex and the four ground cases get θgr. An unlisted
            ' value shows the message and leaves, so the dgwU headers below keep their previous
            ' text.
            Select Case venkovniProstredi
                Case frmKlimaVenkovni.enVenkovniKlima.Venkovni
                    dgwcolTeNavrhove.HeaderText = "θex (°C)"
                Case frmKlimaVenkovni.enVenkovniKlima.VetranaVzduchVrstva
                    dgwcolTeNavrhove.HeaderText = "θex (°C)"
                Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodNetesnou
                    dgwcolTeNavrhove.HeaderText = "θex (°C)"
                Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodTesnouSPodbitim
                    dgwcolTeNavrhove.HeaderText = "θex (°C)"
                Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodtesnouSReflexPodbitim
                    dgwcolTeNavrhove.HeaderText = "θex (°C)"
                Case frmKlimaVenkovni.enVenkovniKlima.NevytapenyProstor
                    dgwcolTeNavrhove.HeaderText = "θex (°C)"
                Case frmKlimaVenkovni.enVenkovniKlima.ZeminaPodPodlahou,
                    frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle1m,
                    frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle1_2m,
                    frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle2_3m
                    dgwcolTeNavrhove.HeaderText = "θgr (°C)"
                Case Else
                    mbox(My.Resources.str_Chyba_definici_venkovniho_prostredi)
                    Exit Sub
            End Select


            dgwcolTeU.HeaderText = "θe (°C)"
            dgwcolVrstvaRsU.HeaderText = "Rse (m2K/W)"
            dgwcolVrstvaRsFazPosun.HeaderText = "Rse* (m2K/W)"
        End If
    End Sub

    ''' <summary>
    ''' Vyplní data pro vnější a vnitřní povrch pokud je normová. 
    ''' </summary>
    ''' <remarks></remarks>
    Sub FillVnejsiAndVnitrni(ByVal isVnitrni As Boolean, nadmVyska As Double, Te_n As Double, venkovniProstredi As frmKlimaVenkovni.enVenkovniKlima, Ti_Vzduch As Double, Rhi_n As Double, Rhi_trida As Integer, typKonstrukce As Blocks3D.enTypKonstrukce, ByRef prum_text As Double, aZemina As Double, stavebnikonstrukce As String)
        ' An unknown environment ends only CreateHeaders; for the exterior side this method then
        ' reaches the same message in its own Case Else and leaves too.
        CreateHeaders(typKonstrukce, venkovniProstredi)

        Dim i As Integer
        Dim theta_e_bt As Double
        Dim DnyVMesici(12) As Integer
        Array.Clear(DnyVMesici, 0, 12)
        ' Row buffer shared by every grid row; cells not assigned in a pass keep the value from
        ' the previous row, and the ReDim steps below resize and clear it for the design and
        ' surface rows.
        Dim MesicniTeNavrhove(10) As String
        ' Indices 1 to 12 hold the months; index 0 is never written and stays 0.
        Dim TeVzduchMesicni(12) As Double

        Dim koefA, koefB, koefC, koefD As Double

        Dim tep_sat As Double, pokles_RHsi As Double, pok_RHsi As Double
        Dim MonthWithMinTemp As Integer
        Dim TeMesicni_bt As Double
        Dim rhZimni As Double

        ' An error in the monthly table is reported in the Catch below and does not stop the
        ' second Try block, which fills the remaining grids.
        Try

            ' VÝPOČET MĚSÍČNÍCH TEPLOT VNĚJŠÍHO VZDUCHU.
            ' Popisuje závislosti mesicni teploty na nadmořské výšce z.

            minTeVzduch = 1000
            ' With the 1000 set just above, these sentinels make the first month replace both
            ' extremes.
            maxTeVzduch = -1000

            ' Each month's air temperature is a cubic in nadmVyska built from that month's four
            ' coefficients.
            For i = 1 To 12
                Select Case i
                    Case 1
                        ' leden
                        koefA = -3.13
                        koefB = 5.71
                        koefC = -6.8
                        koefD = -0.5424
                    Case 2
                        ' únor
                        koefA = -1.88
                        koefB = 2.94
                        koefC = -6.08
                        koefD = 1.2242
                    Case 3
                        ' březen
                        koefA = 0.214
                        koefB = -1.4
                        koefC = -4.79
                        koefD = 5.1879
                    Case 4
                        ' duben
                        koefA = 3.81
                        koefB = -8.73
                        koefC = -2.04
                        koefD = 10.212
                    Case 5
                        ' květen
                        koefA = 2.89
                        koefB = -7.21
                        koefC = -2.14
                        koefD = 14.87
                    Case 6
                        ' červen
                        koefA = -1.32
                        koefB = 2.86
                        koefC = -9.03
                        koefD = 19.267
                    Case 7
                        ' červenec
                        koefA = 1.67
                        koefB = -4.64
                        koefC = -3.52
                        koefD = 19.724
                    Case 8
                        ' srpen
                        koefA = 3.59
                        koefB = -8.21
                        koefC = -1.93
                        koefD = 19.27
                    Case 9
                        ' září
                        koefA = -3.4
                        koefB = 6.07
                        koefC = -8.98
                        koefD = 16.033
                    Case 10
                        ' říjen
                        koefA = -2.33
                        koefB = 4.3
                        koefC = -7.32
                        koefD = 10.782
                    Case 11
                        ' listopad
                        koefA = -4.2
                        koefB = 8.43
                        koefC = -9.8
                        koefD = 5.7727
                    Case 12
                        ' prosinec
                        koefA = 1.09
                        koefB = -3.66
                        koefC = -1.43
                        koefD = 0.5424
                End Select
                ' Example for January at 500 m: -3.13e-9·500³ + 5.71e-6·500² - 6.8e-3·500 - 0.5424
                ' = -0.391 + 1.428 - 3.4 - 0.542 ≈ -2.91 °C; at 0 m the result is just koefD.
                TeVzduchMesicni(i) = koefA * 10 ^ -9 * nadmVyska ^ 3 + koefB * 10 ^ -6 * nadmVyska ^ 2 + koefC * 10 ^ -3 * nadmVyska + koefD
                ' A strict comparison keeps the earliest month when two months tie for the
                ' minimum; MonthWithMinTemp later sets the phase of the soil temperature wave.
                If TeVzduchMesicni(i) < minTeVzduch Then
                    minTeVzduch = TeVzduchMesicni(i)
                    MonthWithMinTemp = i
                End If
                If TeVzduchMesicni(i) > maxTeVzduch Then
                    maxTeVzduch = TeVzduchMesicni(i)
                End If
            Next

            ' The divisor is fixed at 12 while the range starts at index 0, which holds 0.
            prumTeVzduch = Sum(TeVzduchMesicni, 0, TeVzduchMesicni.Count - 1, Double.MinValue, Double.MaxValue) / 12
            ' The constructor's placeholder rows are discarded and exactly one row per month is
            ' added in the loop below.
            dgw13788.Rows.Clear()
            ' Sestavení výstupu o měsíční teplotě.
            For i = 1 To 12

                ' Teploty =>θe  θi  Rse  φe  Φi
                MesicniTeNavrhove(0) = i
                MesicniTeNavrhove(1) = MesicName(i, 1, Thread.CurrentThread.CurrentUICulture.Name)

                ' Interior rows: cell 2 is the interior temperature, cell 3 the Rsi and cell 4 the
                ' interior humidity.
                If isVnitrni Then
                    ' The interior temperature follows the month's exterior value: below 10 °C it
                    ' is 20, between 10 and 20 it rises by half the excess over 10 (14 °C gives
                    ' 22), above 20 it is 25. A value of exactly 10 or 20 reaches the message
                    ' branch and keeps TeMesicni_bt from the previous month.
                    If TeVzduchMesicni(i) < 10 Then
                        TeMesicni_bt = 20
                    ElseIf TeVzduchMesicni(i) > 10 And TeVzduchMesicni(i) < 20 Then
                        TeMesicni_bt = 20 + (TeVzduchMesicni(i) - 10) / 2
                    ElseIf TeVzduchMesicni(i) > 20 Then
                        TeMesicni_bt = 25
                    Else
                        mboxEx(My.Resources.str_Chyba_definici_Ti)
                    End If
                    MesicniTeNavrhove(2) = Round(TeMesicni_bt, 1)
                    ' Rsi by type: 0.1 for roofs, 0.13 for walls, 0.17 for floors; any other type
                    ' keeps cell 3 from the previous month.
                    Select Case typKonstrukce
                        Case Blocks3D.enTypKonstrukce.tilted_roof, Blocks3D.enTypKonstrukce.roof
                            MesicniTeNavrhove(3) = 0.1
                        Case Blocks3D.enTypKonstrukce.wall
                            MesicniTeNavrhove(3) = 0.13
                        Case Blocks3D.enTypKonstrukce.floor
                            MesicniTeNavrhove(3) = 0.17
                    End Select

                    ' Humidity classes 1 to 5 pick a starting increment from 270 to 1360; any
                    ' other class shows a message and keeps the previous pok_RHsi, which is 0 in
                    ' the first month.
                    Select Case Rhi_trida
                        Case 1
                            pok_RHsi = 270
                        Case 2
                            pok_RHsi = 540
                        Case 3
                            pok_RHsi = 810
                        Case 4
                            pok_RHsi = 1080
                        Case 5
                            pok_RHsi = 1360
                        Case Else
                            mbox(My.Resources.str_Chybna_definice_tridy_vlhkosti)
                    End Select
                    ' The increment stays at its class value below 0 °C and falls linearly to 100
                    ' at 20 °C. Example for class 2 at 5 °C: 540 - (540 - 100)/20·5 = 430.
                    If TeVzduchMesicni(i) < 0 Then
                        pok_RHsi = pok_RHsi
                    ElseIf TeVzduchMesicni(i) < 20 Then
                        pok_RHsi = pok_RHsi - (pok_RHsi - 100) / 20 * TeVzduchMesicni(i)         ' 20'C a vice => RHsi=100%
                    Else
                        pok_RHsi = 100
                    End If

                    ' tep_sat is a rational function of the exterior temperature, rounded to 0.1;
                    ' -2.9 °C gives (-269.7 - 3153.5)/(-42.07) ≈ 81.4 and 0 °C gives 80.5.
                    tep_sat = Round((93 * TeVzduchMesicni(i) - 3153.5) / (TeVzduchMesicni(i) - 39.17), 1)
                    ' tep_sat percent of P_sat at the exterior temperature plus the class
                    ' increment, divided by P_sat at the interior temperature and scaled by 100,
                    ' with the result capped at 100.
                    pokles_RHsi = Min((tep_sat * P_sat(TeVzduchMesicni(i)) / 100 + pok_RHsi) * 100 / P_sat(TeMesicni_bt), 100)
                    MesicniTeNavrhove(4) = Round(pokles_RHsi, 1)

                Else
                    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Select Case typKonstrukce
                        Case Blocks3D.enTypKonstrukce.tilted_roof, Blocks3D.enTypKonstrukce.roof
                            ' Roof types subtract 2 after rounding, so -2.906 becomes -2.9 and
                            ' then -4.9.
                            MesicniTeNavrhove(2) = Round(TeVzduchMesicni(i), 1) - 2
                        Case Else
                            MesicniTeNavrhove(2) = Round(TeVzduchMesicni(i), 1)
                    End Select
                    ' CInt rounds to the nearest integer with ties to even, so 10.4 and 10.5 both
                    ' give 10 and take 0.04 or 0.03 by altitude, while 10.6 gives 11 and takes
                    ' 0.07.
                    If Not (CInt(TeVzduchMesicni(i)) > 10) Then
                        If nadmVyska < 1000 Then
                            MesicniTeNavrhove(3) = 0.04
                        Else
                            MesicniTeNavrhove(3) = 0.03
                        End If
                    Else
                        MesicniTeNavrhove(3) = 0.07
                    End If

                    tep_sat = Round((93 * TeVzduchMesicni(i) - 3153.5) / (TeVzduchMesicni(i) - 39.17), 1)
                    ' Rounding again to 0.1 leaves the already rounded tep_sat unchanged.
                    MesicniTeNavrhove(4) = Round(tep_sat, 1)
                    ' Úprava podle vnějšího prostředí.
                    Select Case venkovniProstredi
                        ' Venkovni keeps the values above. The sheltered cases add 0.06, 0.2, 0.3
                        ' or 0.49 to the Rse picked above; the cell is a string, so += converts it
                        ' to a number, adds, and stores the sum back as text.
                        Case frmKlimaVenkovni.enVenkovniKlima.Venkovni

                        ' A ventilated layer uses the same by-type values as the interior branch
                        ' in place of the exterior Rse.
                        Case frmKlimaVenkovni.enVenkovniKlima.VetranaVzduchVrstva
                            Select Case typKonstrukce
                                Case Blocks3D.enTypKonstrukce.tilted_roof, Blocks3D.enTypKonstrukce.roof
                                    MesicniTeNavrhove(3) = 0.1
                                Case Blocks3D.enTypKonstrukce.wall
                                    MesicniTeNavrhove(3) = 0.13
                                Case Blocks3D.enTypKonstrukce.floor
                                    MesicniTeNavrhove(3) = 0.17
                            End Select

                        Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodNetesnou
                            MesicniTeNavrhove(3) += 0.06

                        Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodTesnouSPodbitim
                            MesicniTeNavrhove(3) += 0.2

                        Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodtesnouSReflexPodbitim
                            MesicniTeNavrhove(3) += 0.3

                        Case frmKlimaVenkovni.enVenkovniKlima.NevytapenyProstor
                            MesicniTeNavrhove(3) += 0.49

                        ' Ground under the floor is fixed at 5 °C, Rse 0 and humidity 100 in every
                        ' month.
                        Case frmKlimaVenkovni.enVenkovniKlima.ZeminaPodPodlahou
                            MesicniTeNavrhove(2) = 5
                            MesicniTeNavrhove(4) = 100
                            MesicniTeNavrhove(3) = 0
                        Case frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle1m
                            ' The wall ground cases evaluate teplotaZeminy for month i at 0.5, 1.5
                            ' or 2.5 m, with an amplitude of half the annual air temperature range
                            ' and the coldest month as the phase origin.
                            MesicniTeNavrhove(2) = Math.Round(teplotaZeminy(0.5, (maxTeVzduch - minTeVzduch) / 2, prumTeVzduch, MonthWithMinTemp, aZemina, i), 1)
                            MesicniTeNavrhove(4) = 100
                            MesicniTeNavrhove(3) = 0
                        Case frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle1_2m
                            MesicniTeNavrhove(2) = Math.Round(teplotaZeminy(1.5, (maxTeVzduch - minTeVzduch) / 2, prumTeVzduch, MonthWithMinTemp, aZemina, i), 1)
                            MesicniTeNavrhove(4) = 100
                            MesicniTeNavrhove(3) = 0
                        Case frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle2_3m
                            MesicniTeNavrhove(2) = Math.Round(teplotaZeminy(2.5, (maxTeVzduch - minTeVzduch) / 2, prumTeVzduch, MonthWithMinTemp, aZemina, i), 1)
                            MesicniTeNavrhove(4) = 100
                            MesicniTeNavrhove(3) = 0
                        ' An unlisted environment leaves the method here and skips the second
                        ' block and dataChanged; dgw13788 then holds only the months already
                        ' added.
                        Case Else
                            mbox(My.Resources.str_Chyba_definici_venkovniho_prostredi)
                            Exit Sub
                    End Select
                End If
                ' Rows.Add takes the buffer's current values, so reusing the array for the next
                ' month does not alter this row.
                dgw13788.Rows.Add(MesicniTeNavrhove)
            Next

            ' The critical humidity text is set only when stavebnikonstrukce equals one of the two
            ' resource strings; a changed text also raises dataChanged through txtRse_TextChanged.
            If isVnitrni Then
                Select Case stavebnikonstrukce
                    Case My.Resources.str_Stavebni_konstrukce
                        txtRhsicr.Text = "80"

                    Case My.Resources.str_Vypln_otvoru
                        txtRhsicr.Text = "100"

                    Case Else
                        mboxEx(My.Resources.str_chyba_definici_stavebni_konstrukce)
                End Select
            End If
        Catch ex As Exception
            gShowError(ex, My.Settings.LogFilePath, My.Settings.Emajl, "", False)
        End Try

        Try
            ' Cleared in every culture but refilled only for cs-CZ, so in other cultures the grid
            ' stays empty.
            dgw730540.Rows.Clear()
            ' theta_e_bt starts as Te_n rounded to 0.1 in every culture and is replaced only in
            ' the ground cases below. It later becomes the exterior temperature of the design row
            ' and of the surface table.
            theta_e_bt = Round(Te_n, 1)
            ' Výpočet hodnot pro kapitolu návrhová řada.
            If Thread.CurrentThread.CurrentUICulture.Name = "cs-CZ" Then
                ' Ten candidate rows at exterior temperatures from -20 to 25 °C in steps of 5,
                ' each with a fixed humidity from 85 down to 59. A Te_n of -15 or above selects
                ' the first value set for cell 1 and numbers the rows from 0.
                For i = 1 To 10

                    If Te_n >= -15 Then
                        MesicniTeNavrhove(0) = i - 1
                    Else
                        MesicniTeNavrhove(0) = i
                    End If
                    Select Case i
                        Case 1
                            If Te_n >= -15 Then
                                MesicniTeNavrhove(1) = 0
                            Else
                                MesicniTeNavrhove(1) = 2
                            End If
                            MesicniTeNavrhove(2) = -20
                            MesicniTeNavrhove(4) = 85

                        Case 2
                            If Te_n >= -15 Then
                                MesicniTeNavrhove(1) = 7
                            Else
                                MesicniTeNavrhove(1) = 5
                            End If
                            MesicniTeNavrhove(2) = -15
                            MesicniTeNavrhove(4) = 84

                        Case 3
                            If Te_n >= -15 Then
                                MesicniTeNavrhove(1) = 11.5
                            Else
                                MesicniTeNavrhove(1) = 17
                            End If
                            MesicniTeNavrhove(2) = -10
                            MesicniTeNavrhove(4) = 83
                        Case 4
                            If Te_n >= -15 Then
                                MesicniTeNavrhove(1) = 30
                            Else
                                MesicniTeNavrhove(1) = 39.5
                            End If
                            MesicniTeNavrhove(2) = -5
                            MesicniTeNavrhove(4) = 82
                        Case 5
                            If Te_n >= -15 Then
                                MesicniTeNavrhove(1) = 64.5
                            Else
                                MesicniTeNavrhove(1) = 66
                            End If
                            MesicniTeNavrhove(2) = 0
                            MesicniTeNavrhove(4) = 81
                        Case 6
                            If Te_n >= -15 Then
                                MesicniTeNavrhove(1) = 67
                            Else
                                MesicniTeNavrhove(1) = 69
                            End If
                            MesicniTeNavrhove(2) = 5
                            MesicniTeNavrhove(4) = 79
                        Case 7
                            If Te_n >= -15 Then
                                MesicniTeNavrhove(1) = 65
                            Else
                                MesicniTeNavrhove(1) = 67
                            End If
                            MesicniTeNavrhove(2) = 10
                            MesicniTeNavrhove(4) = 76
                        Case 8
                            If Te_n >= -15 Then
                                MesicniTeNavrhove(1) = 67.5
                            Else
                                MesicniTeNavrhove(1) = 63.5
                            End If
                            MesicniTeNavrhove(2) = 15
                            MesicniTeNavrhove(4) = 73
                        Case 9
                            If Te_n >= -15 Then
                                MesicniTeNavrhove(1) = 47.5
                            Else
                                MesicniTeNavrhove(1) = 34
                            End If
                            MesicniTeNavrhove(2) = 20
                            MesicniTeNavrhove(4) = 68
                        Case 10
                            If Te_n >= -15 Then
                                MesicniTeNavrhove(1) = 5
                            Else
                                MesicniTeNavrhove(1) = 2
                            End If
                            MesicniTeNavrhove(2) = 25
                            MesicniTeNavrhove(4) = 59
                    End Select

                    ' On the interior side every row gets the same interior temperature, Rhi_n + 5
                    ' as humidity, and Rsi 0.25 or 0.13 by stavebnikonstrukce; an unmatched string
                    ' keeps cell 3 from the previous row.
                    If isVnitrni Then
                        ' Korekce pro vnitřní povrch.
                        MesicniTeNavrhove(4) = Rhi_n + 5
                        lblPrirazkaRh730540.Visible = True
                        MesicniTeNavrhove(2) = Round(Ti_Vzduch, 1)
                        ' Úprava Rsi dle konstrukce.
                        Select Case stavebnikonstrukce
                            Case My.Resources.str_Stavebni_konstrukce
                                MesicniTeNavrhove(3) = 0.25

                            Case My.Resources.str_Vypln_otvoru
                                MesicniTeNavrhove(3) = 0.13
                        End Select
                    Else
                        ' Exterior side: Rse follows the row temperature through CInt as in the
                        ' monthly table, so rows from -20 to 10 °C get 0.04 or 0.03 and rows from
                        ' 15 to 25 °C get 0.07.
                        lblPrirazkaRh730540.Visible = False
                        lblPrirazkaRhNavrhove.Visible = False
                        lblPrirazkaRh13788.Visible = False
                        If Not (CInt(MesicniTeNavrhove(2)) > 10) Then
                            If nadmVyska < 1000 Then
                                MesicniTeNavrhove(3) = 0.04
                            Else
                                MesicniTeNavrhove(3) = 0.03
                            End If
                        Else
                            MesicniTeNavrhove(3) = 0.07
                        End If
                        ' The sheltered cases adjust Rse as in the monthly table, except that a
                        ' ventilated layer takes 0.25.
                        Select Case venkovniProstredi
                            Case frmKlimaVenkovni.enVenkovniKlima.Venkovni

                            Case frmKlimaVenkovni.enVenkovniKlima.VetranaVzduchVrstva
                                MesicniTeNavrhove(3) = 0.25

                            Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodNetesnou
                                MesicniTeNavrhove(3) += 0.06

                            Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodTesnouSPodbitim
                                MesicniTeNavrhove(3) += 0.2

                            Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodtesnouSReflexPodbitim
                                MesicniTeNavrhove(3) += 0.3

                            Case frmKlimaVenkovni.enVenkovniKlima.NevytapenyProstor
                                MesicniTeNavrhove(3) += 0.49

                            ' Case Else covers the four ground cases and any other value: Rse 0
                            ' and humidity 100. The ground cases also replace the row temperature,
                            ' theta_e_bt and the ByRef prum_text: 5 under the floor, and for walls
                            ' a fixed value by depth that is 3 °C lower when Te_n is below -15, so
                            ' ZeminaUSvisle1m gives -3 or -6.
                            Case Else
                                MesicniTeNavrhove(3) = 0
                                MesicniTeNavrhove(4) = 100
                                lblPrirazkaRh730540.Text = ""
                                If venkovniProstredi = frmKlimaVenkovni.enVenkovniKlima.ZeminaPodPodlahou Then
                                    prum_text = 5
                                    theta_e_bt = 5
                                    MesicniTeNavrhove(2) = theta_e_bt
                                End If
                                If venkovniProstredi = frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle1m Then
                                    If Te_n >= -15 Then
                                        theta_e_bt = -3
                                        prum_text = -3
                                    Else
                                        theta_e_bt = -6
                                        prum_text = -6
                                    End If
                                    MesicniTeNavrhove(2) = theta_e_bt
                                End If
                                If venkovniProstredi = frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle1_2m Then
                                    If Te_n >= -15 Then
                                        theta_e_bt = 0
                                        prum_text = 0
                                    Else
                                        theta_e_bt = -3
                                        prum_text = -3
                                    End If
                                    MesicniTeNavrhove(2) = theta_e_bt
                                End If
                                If venkovniProstredi = frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle2_3m Then
                                    If Te_n >= -15 Then
                                        theta_e_bt = 3
                                        prum_text = 3
                                    Else
                                        theta_e_bt = 0
                                        prum_text = 0
                                    End If
                                    MesicniTeNavrhove(2) = theta_e_bt
                                End If
                        End Select
                    End If
                    ' With Te_n of -15 or above, the -20 °C row is not added, which leaves nine
                    ' rows numbered 1 to 9; otherwise all ten rows are added, numbered 1 to 10.
                    If Not (i = 1 And Te_n >= -15) Then
                        dgw730540.Rows.Add(MesicniTeNavrhove)
                    End If
                Next
            End If

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Výpočet hodnot pro kapitolu zimní období.
            ReDim MesicniTeNavrhove(8)
            ' Design row of nine cells: cell 0 is 1 and cell 1 stays empty; cell 5 gets 0.02 on
            ' the interior side, 0.01 for non-ground exteriors and 0 for ground.
            MesicniTeNavrhove(0) = 1
            If isVnitrni Then
                MesicniTeNavrhove(2) = Round(Ti_Vzduch, 1)
                ' Interior humidity rises one point per degree of Te_n above -5, plus 5: Rhi_n 50
                ' with Te_n -15 gives 50 - 10 + 5 = 45.
                rhZimni = Rhi_n + 1 * (Te_n + 5) + 5
                MesicniTeNavrhove(4) = Round(rhZimni, 1)
                ' An unmatched stavebnikonstrukce leaves cell 3 empty, because the ReDim above
                ' cleared the buffer.
                Select Case stavebnikonstrukce
                    Case My.Resources.str_Stavebni_konstrukce
                        MesicniTeNavrhove(3) = 0.25

                    Case My.Resources.str_Vypln_otvoru
                        MesicniTeNavrhove(3) = 0.13
                End Select
                MesicniTeNavrhove(5) = 0.02
            Else
                ' The exterior temperature is theta_e_bt, so in cs-CZ a ground case shows the
                ' fixed ground value from the loop above; in other cultures it is Te_n rounded to
                ' 0.1, and prum_text is left as the caller passed it.
                MesicniTeNavrhove(2) = theta_e_bt
                ' Unlike the monthly tables, this test uses Te_n itself without CInt, so 10.4
                ' still gives 0.04 or 0.03 and only values above 10 give 0.07.
                If (Te_n <= 10) Then
                    If nadmVyska < 1000 Then
                        MesicniTeNavrhove(3) = 0.04

                    Else
                        MesicniTeNavrhove(3) = 0.03

                    End If

                Else
                    MesicniTeNavrhove(3) = 0.07

                End If
                ' Same tep_sat expression as in the monthly table, evaluated at Te_n.
                tep_sat = Round((93 * Te_n - 3153.5) / (Te_n - 39.17), 1)
                MesicniTeNavrhove(4) = Round(tep_sat, 1)
                lblPrirazkaRhNavrhove.Text = ""
                ' Úprava Rse a R soused. vrstvy.
                Select Case venkovniProstredi
                    Case frmKlimaVenkovni.enVenkovniKlima.Venkovni
                        MesicniTeNavrhove(5) = 0.01
                    Case frmKlimaVenkovni.enVenkovniKlima.VetranaVzduchVrstva
                        MesicniTeNavrhove(3) = 0.25
                        MesicniTeNavrhove(5) = 0.01

                    Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodNetesnou
                        MesicniTeNavrhove(3) += 0.06
                        MesicniTeNavrhove(5) = 0.01

                    Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodTesnouSPodbitim
                        MesicniTeNavrhove(3) += 0.2
                        MesicniTeNavrhove(5) = 0.01

                    Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodtesnouSReflexPodbitim
                        MesicniTeNavrhove(3) += 0.3
                        MesicniTeNavrhove(5) = 0.01

                    Case frmKlimaVenkovni.enVenkovniKlima.NevytapenyProstor
                        MesicniTeNavrhove(3) += 0.49
                        MesicniTeNavrhove(5) = 0.01
                    ' Ground cases zero Rse and cell 5 and set humidity to 100, while the
                    ' temperature stays theta_e_bt.
                    Case frmKlimaVenkovni.enVenkovniKlima.ZeminaPodPodlahou, frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle1m, frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle1_2m, frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle2_3m
                        MesicniTeNavrhove(4) = 100
                        MesicniTeNavrhove(3) = 0
                        MesicniTeNavrhove(5) = 0.0
                    ' Leaving here skips the design, surface and dataChanged steps, so dgwNavrhove
                    ' and dgwU keep their previous rows.
                    Case Else
                        mbox(My.Resources.str_Chyba_definici_venkovniho_prostredi)
                        Exit Sub
                End Select
            End If

            ' After each pass that gets this far, the design grid holds exactly one row.
            dgwNavrhove.Rows.Clear()
            dgwNavrhove.Rows.Add(MesicniTeNavrhove)
            dgw13788.Refresh()
            dgw730540.Refresh()
            dgwNavrhove.Refresh()
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Teploty =>θe  θi  Rse  φe  Φi
            ' KAPITOLA: TEPLOTA POVRCHU STAVEBNÍ KONSTRUKCE
            ReDim MesicniTeNavrhove(2)
            ' Úprava teploty a Rsi v závislosti na použitém typu konstrukce.
            If isVnitrni Then
                ' Surface row: cell 0 is the temperature, cell 1 the Rs column and cell 2 the Rs*
                ' column. On the interior side tilted_roof uses 0.11 where roof uses 0.1, and both
                ' Rs cells are equal.
                MesicniTeNavrhove(0) = Round(Ti_Vzduch, 1)
                Select Case typKonstrukce
                    Case Blocks3D.enTypKonstrukce.tilted_roof
                        MesicniTeNavrhove(1) = 0.11
                    Case Blocks3D.enTypKonstrukce.roof
                        MesicniTeNavrhove(1) = 0.1
                    Case Blocks3D.enTypKonstrukce.floor
                        MesicniTeNavrhove(1) = 0.17
                    Case Blocks3D.enTypKonstrukce.wall
                        MesicniTeNavrhove(1) = 0.13

                    Case Else
                        mboxErr(My.Resources.str_To_by_nemelo_nastat)
                End Select
                MesicniTeNavrhove(2) = MesicniTeNavrhove(1)
            Else
                ' On the exterior side cell 1 depends only on altitude, with no temperature test,
                ' and cell 2 starts at 0.07.
                MesicniTeNavrhove(0) = theta_e_bt
                If nadmVyska < 1000 Then
                    MesicniTeNavrhove(1) = 0.04
                Else
                    MesicniTeNavrhove(1) = 0.03
                End If
                MesicniTeNavrhove(2) = 0.07

                ' Úprava podle vnějšího prostředí.
                Select Case venkovniProstredi
                    Case frmKlimaVenkovni.enVenkovniKlima.Venkovni

                    ' A ventilated layer puts the interior by-type Rsi values in both columns.
                    Case frmKlimaVenkovni.enVenkovniKlima.VetranaVzduchVrstva

                        Select Case typKonstrukce
                            Case Blocks3D.enTypKonstrukce.tilted_roof
                                MesicniTeNavrhove(1) = 0.11
                            Case Blocks3D.enTypKonstrukce.floor
                                MesicniTeNavrhove(1) = 0.17
                            Case Blocks3D.enTypKonstrukce.roof
                                MesicniTeNavrhove(1) = 0.1
                            Case Blocks3D.enTypKonstrukce.wall
                                MesicniTeNavrhove(1) = 0.13
                            Case Else
                                mboxErr(My.Resources.str_To_by_nemelo_nastat)
                        End Select
                        MesicniTeNavrhove(2) = MesicniTeNavrhove(1)

                    ' The sheltered cases add the same increment to both columns, for example 0.49
                    ' to both 0.04 and 0.07 for NevytapenyProstor below 1000 m.
                    Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodNetesnou
                        MesicniTeNavrhove(1) = 0.06 + MesicniTeNavrhove(1)
                        MesicniTeNavrhove(2) = 0.06 + MesicniTeNavrhove(2)

                    Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodTesnouSPodbitim
                        MesicniTeNavrhove(1) = 0.2 + MesicniTeNavrhove(1)
                        MesicniTeNavrhove(2) = 0.2 + MesicniTeNavrhove(2)

                    Case frmKlimaVenkovni.enVenkovniKlima.PodstresniProstorPodtesnouSReflexPodbitim
                        MesicniTeNavrhove(1) = 0.3 + MesicniTeNavrhove(1)
                        MesicniTeNavrhove(2) = 0.3 + MesicniTeNavrhove(2)

                    Case frmKlimaVenkovni.enVenkovniKlima.NevytapenyProstor
                        MesicniTeNavrhove(1) = 0.49 + MesicniTeNavrhove(1)
                        MesicniTeNavrhove(2) = 0.49 + MesicniTeNavrhove(2)

                    ' The ground cases write the text "0" into both Rs columns.
                    Case frmKlimaVenkovni.enVenkovniKlima.ZeminaPodPodlahou
                        MesicniTeNavrhove(1) = "0"
                        MesicniTeNavrhove(2) = "0"

                    Case frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle1m
                        MesicniTeNavrhove(1) = "0"
                        MesicniTeNavrhove(2) = "0"

                    Case frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle1_2m
                        MesicniTeNavrhove(1) = "0"
                        MesicniTeNavrhove(2) = "0"

                    Case frmKlimaVenkovni.enVenkovniKlima.ZeminaUSvisle2_3m
                        MesicniTeNavrhove(1) = "0"
                        MesicniTeNavrhove(2) = "0"

                    Case Else
                        mbox(My.Resources.str_Chyba_definici_venkovniho_prostredi)
                        Exit Sub
                End Select
            End If
            ' The surface grid likewise ends with a single row.
            dgwU.Rows.Clear()
            dgwU.Rows.Add(MesicniTeNavrhove)
            dgwU.Refresh()
        Catch ex As Exception
            ' Reports the error without rethrowing, so dataChanged below is still raised.
            gShowError(ex, "FillVnitřniaVnejsi", My.Settings.Emajl, "", False)
        End Try

        ' Raised once both blocks have run, even when either block caught an error; the Exit Sub
        ' paths return before it.
        RaiseEvent dataChanged()
    End Sub

    ''' <summary>
    ''' Událost změny dat.
    ''' </summary>
    ''' <remarks></remarks>
    Public Event dataChanged()

    ''' <summary>
    ''' Any change of the critical humidity text, whether typed or set by a fill, notifies
    ''' listeners.
    ''' </summary>
    Private Sub txtRse_TextChanged(sender As Object, e As EventArgs) Handles txtRhsicr.TextChanged
        RaiseEvent dataChanged()
    End Sub

    ''' <summary>
    ''' Finishing an edit in any of the four grids notifies listeners; the entered values are not
    ''' checked here.
    ''' </summary>
    Private Sub dgwNavrhove_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgw13788.CellEndEdit, dgw730540.CellEndEdit, dgwNavrhove.CellEndEdit, dgwU.CellEndEdit
        RaiseEvent dataChanged()
    End Sub

    ''' <summary>
    ''' Soil temperature at a depth for a given month, as an annual sine wave around TAver whose
    ''' amplitude decays and whose phase lags with depth. With no As clause the function returns
    ''' Object.
    ''' </summary>
    Private Function teplotaZeminy(ByVal depth As Double, ByVal ampl As Double, ByVal TAver As Double,
                        ByVal minMonth As Integer, ByVal aZemina As Double, ByVal month As Integer)
        ' The year is expressed in seconds, so depth/damping is dimensionless when aZemina uses
        ' the square of depth's length unit per second, for example m²/s with depth in m.
        Dim damping = Math.Sqrt(aZemina * 365 * 24 * 3600 / Math.PI)
        ' The amplitude shrinks by exp(-depth/damping) and the wave shifts by depth/damping
        ' radians. At depth 0 the -π/2 term puts the minimum TAver - ampl at minMonth and the
        ' maximum TAver + ampl six months later; TAver 8 with ampl 10 gives -2 in the coldest
        ' month and 18 six months on.
        Dim teplotaZeminyZad = TAver + ampl * Math.Exp(-depth / damping) * Math.Sin(2 * (month - minMonth) * Math.PI / 12 - depth / damping - Math.PI / 2)
        Return teplotaZeminyZad
    End Function

    ''' <summary>
    ''' Handles both radio buttons: the critical humidity box, its label and the three
    ''' added-humidity labels are shown only for the interior side, and then listeners are notified.
    ''' Column headers are rebuilt only when FillVnejsiAndVnitrni runs.
    ''' </summary>
    Private Sub rbIsInternal_CheckedChanged(sender As Object, e As EventArgs) Handles rbIsInternal.CheckedChanged, rbIsExternal.CheckedChanged
        txtRhsicr.Visible = rbIsInternal.Checked
        lblRhsicr.Visible = rbIsInternal.Checked

        lblPrirazkaRh730540.Visible = rbIsInternal.Checked

        lblPrirazkaRhNavrhove.Visible = rbIsInternal.Checked

        lblPrirazkaRh13788.Visible = rbIsInternal.Checked

        RaiseEvent dataChanged()
    End Sub
End Class
