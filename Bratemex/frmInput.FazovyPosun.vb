' Computes the periodic (phase-shift) thermal response of the layered construction in
' dgwSkladbaKce and handles the buttons that add layers to that grid. FazovyPosun builds one 2×2
' complex matrix per layer with ZVrstvy, or a pure-resistance matrix for air gaps and foils. It
' chains these with nasobenictvercovychMatic between two surface matrices and stores the damping
' ny, the time shift Psihod in hours and FaktorTeplotnihoUtlumu_f in form fields. A rafter or
' batten layer also gets separate rafter and infill paths, which are blended by area fraction.
' PocitejFazovyPosun tells whether those results are usable and should be checked after each call.
' Each add-layer handler opens its dialog, fills the newest grid row on OK, redraws, rebuilds the
' mesh and clears bUlohaJeVypoctena.
Imports Bratemex, Petzold.Media3D, MigraDoc.DocumentObjectModel, MigraDoc.Rendering
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports Bratemex.frmAddHmoty
Imports MyMath
Imports Bratemex.Blocks3D


Partial Public Class frmInput
    Inherits System.Windows.Forms.Form

#Region "Výpočet"

    '' Výpočet součinitele fázového zpoždění a útlumu
    Private Sub FazovyPosun()
        ' One grid row is one layer; with no rows nothing is computed and the previous results
        ' stay in their fields.
        Dim pocetlayers As Integer = dgwSkladbaKce.Rows.Count
        If pocetlayers < 1 Then Exit Sub
        ' Index 0 and index pocetlayers+1 of Z1 hold the two surface matrices, and 1..pocetlayers
        ' hold the layers in processing order. Zf is the chain used for the ISO result. Zp(0,·)
        ' and Zp(1,·) are the rafter and infill paths. The two flags are reset so that nothing
        ' from a previous run leaks in.
        Dim Z1(pocetlayers + 2) As Array, Zf(pocetlayers + 2) As Array, Z7(2) As Array, Zp(2, pocetlayers + 2) As Array : VypoctenParalelniTok = False : pocetNehomogVrstev = 0
        Dim lambdamax As Double, Zi(pocetlayers + 2) As Complex, YT2 As Complex, Yijk(pocetlayers + 2) As Complex, Y77 As Complex = New Complex(1, 1) / Math.Sqrt(2)
        ' The period is entered in hours and converted to seconds, because ZVrstvy and the hour
        ' conversions at the end use it in seconds.
        perioda = txtPerioda.GetText * 3600

        ' Both values are read from the first row of each climate table. They enter the surface
        ' matrices exactly as a layer resistance R does, as [[1, −R], [0, 1]].
        Dim U_u As Double = UcKlimaVnitrni.dgwU.Rows(0).Cells(UcKlimaVnitrni.dgwcolVrstvaRsFazPosun.Name).Value, U_e As Double = UcKlimaVnejsi.dgwU.Rows(0).Cells(UcKlimaVnejsi.dgwcolVrstvaRsFazPosun.Name).Value
        '' Vnější prostředí
        Zi(0) = 1 / U_u
        Z1(0) = Array.CreateInstance(GetType(Complex), 2, 2)
        ' A pure resistance has no heat capacity, so its matrix is the identity with −R in the
        ' upper right.
        Z1(0)(0, 0) = 1 : Z1(0)(0, 1) = -U_u : Z1(0)(1, 0) = 0 : Z1(0)(1, 1) = 1

        '' Počítání zprava (uvažuji prostě průběh teploty a ne tepelné toky)
        '' Prázdný řádek
        Dim row As New DataGridViewRow
        Dim delta3 As Double = U_u
        Dim d As Integer = 0, i As Integer, j As Integer, indexRadkuTabulkyIzolace As Integer
        ' Walls and roofs are walked from the last grid row up to the first, and floors from the
        ' first row down. Either way, indexRadkuTabulkyIzolace numbers the layers 1..pocetlayers
        ' in that walking order.
        Select Case cbTypKonstrukce.SelectedValues
            Case enTypKonstrukce.tilted_roof, enTypKonstrukce.wall, enTypKonstrukce.roof : j = pocetlayers : d = 1 : i = -1
            Case enTypKonstrukce.floor : i = 1 : j = 1 : d = pocetlayers
        End Select
        ' Any branch below can clear this flag; it is checked after the loop and by callers.
        indexRadkuTabulkyIzolace = 0 : PocitejFazovyPosun = True
        '' Jednotlivé vrstvy v plochách a jejich části
        For lay = j To d Step i
            indexRadkuTabulkyIzolace += 1
            row = dgwSkladbaKce.Rows(lay - 1)
            Dim layer_R As Double = row.Cells(dgwcolVrstvaR.Name).Value
            Z1(indexRadkuTabulkyIzolace) = Array.CreateInstance(GetType(Complex), 2, 2)
            Try
                Select Case row.Cells(dgwcolBlock3DGroupVrstva.Name).Value.typVrstvy
                    Case enTypVrstvy.homogenni, enTypVrstvy.hmozdinky_kvazihomogenni
                        Dim layerID As String = row.Cells(dgwcolBlock3DGroupVrstva.Name).Value.collOfBlock3D(1).Matter.ID
                        ' Air gaps and foils are treated as resistance only, with no heat storage.
                        If layerID = enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString Or layerID = enTypVrstvy.vzduchMezeraLambdaKonst.ToString Or layerID.ToString.Contains("Folie") Then
                            ''''_________________ Pokud je vrstva vzduchová __________________
                            Z1(indexRadkuTabulkyIzolace)(0, 0) = 1 : Z1(indexRadkuTabulkyIzolace)(0, 1) = -layer_R : Z1(indexRadkuTabulkyIzolace)(1, 0) = 0 : Z1(indexRadkuTabulkyIzolace)(1, 1) = 1
                            Zi(0) = 1 / layer_R
                        Else
                            ' The thickness is stored in mm, so it is divided by 1000 to give
                            ' metres.
                            Z1(indexRadkuTabulkyIzolace) = ZVrstvy(row.Cells(dgwcolVrstvaRho.Name).Value, row.Cells(dgwcolVrstvaLambda0.Name).Value, row.Cells(dgwcolVrstvacp.Name).Value, row.Cells(dgwcolVrstvaThickness.Name).Value / 1000)
                        End If
                        delta3 += layer_R
                        Zf(indexRadkuTabulkyIzolace) = Z1(indexRadkuTabulkyIzolace)
                        ' A homogeneous layer is the same on both parallel paths.
                        Zp(0, indexRadkuTabulkyIzolace) = Z1(indexRadkuTabulkyIzolace) : Zp(1, indexRadkuTabulkyIzolace) = Z1(indexRadkuTabulkyIzolace)

                    Case enTypVrstvy.linMosty_krokve, enTypVrstvy.linMosty_late
                        '_____________ ERROR1
                        Dim R_i As Double, Delta4 As Double = (1 / U - U_u - U_e)
                        ' Delta4 is the resistance left for this layer when the overall 1/U is
                        ' reduced by both surface values and every other layer's R. For example,
                        ' with U = 0.25 (1/U = 4), surface values 0.13 and 0.04, and other layers
                        ' summing to 1.0, Delta4 = 2.83.
                        For j1 = j To d Step i : If Not (j1 = lay) Then Delta4 -= dgwSkladbaKce.Rows(j1 - 1).Cells(dgwcolVrstvaR.Name).Value
                        Next
                        ' R_i = thickness / Delta4 is an equivalent conductivity, not a
                        ' resistance, and it is passed to ZVrstvy as lambda. For example, 0.2 m /
                        ' 2.83 ≈ 0.0707.
                        R_i = (row.Cells(dgwcolVrstvaThickness.Name).Value / 1000) / Delta4
                        Z1(indexRadkuTabulkyIzolace) = ZVrstvy(row.Cells(dgwcolVrstvaRho.Name).Value, R_i, row.Cells(dgwcolVrstvacp.Name).Value, row.Cells(dgwcolVrstvaThickness.Name).Value / 1000)

                        '_____________ End of ERROR 1
                        '' Matice Z pro výpočet qN0 při přívodním vedení tepla taktéž po jednotlivých krokvích. Zko se používá jen v případě, že qN0 je vyšší než 30% maximální tepelné ztráty
                        pocetNehomogVrstev += 1
                        If layer_R >= 0.5 * OdhadR() Then VypoctenParalelniTok = True Else VypoctenParalelniTok = False
                        ' The dialog object is created for row lay−1 only to read the rafter and
                        ' infill materials and the rafter width and spacing; it is never shown.
                        Dim krok As New frmAddKrokve(OutputWindow1.MeshBlock1, dgwcolBlock3DGroupVrstva.Name, dgwSkladbaKce.Rows, lay - 1, dgwcolMaterial.Name, dgwcolVrstvaThickness.Name)
                        Dim Z1_krovy As Array = Array.CreateInstance(GetType(Complex), 2, 2), Z1_izolan As Array = Array.CreateInstance(GetType(Complex), 2, 2)

                        '' Matice Z krokev 
                        Z1_krovy = ZVrstvy(krok.krokev.Matter.hustota, krok.krokev.Matter.lambda, krok.krokev.Matter.cp, row.Cells(dgwcolVrstvaThickness.Name).Value / 1000)
                        Zp(0, indexRadkuTabulkyIzolace) = Z1_krovy
                        '' Matice Z mezer mezi krokvemi
                        Z1_izolan = ZVrstvy(krok.izolace.Matter.hustota, krok.izolace.Matter.lambda, krok.izolace.Matter.cp, row.Cells(dgwcolVrstvaThickness.Name).Value / 1000)

                        Zp(1, indexRadkuTabulkyIzolace) = Z1_izolan
                        Zf(indexRadkuTabulkyIzolace) = Z1_izolan
                        ' The ISO chain and delta3 treat the whole layer thickness as infill.
                        delta3 += (row.Cells(dgwcolVrstvaThickness.Name).Value / 1000) / krok.izolace.Matter.lambda     'Vždy se žavádí jako celková tloušťka vrstvy
                        lambdamax = krok.SirkaKrokve / krok.RoztecKrokvi
                    ' Any other layer type cannot be expressed by these matrices, so the
                    ' calculation stops unusable.
                    Case Else
                        '_____________ ERROR2
                        '' Matice Z pro výpočet přesného fázového zpoždění na maticích
                        PocitejFazovyPosun = False
                        Exit Sub
                End Select
                '_____________ ERROR3
            Catch ex As Exception : PocitejFazovyPosun = False : Exit Sub
            End Try
        Next
        If pocetNehomogVrstev > 1 Then VypoctenParalelniTok = False
        ' ZVrstvy may have cleared the flag for a layer with Rho·c below 1.
        If Not PocitejFazovyPosun Then Exit Sub

        Dim z2 As Array = Array.CreateInstance(GetType(Complex), 2, 2), Z2_paraleleTeple(2) As Array
        z2 = Z1(1)
        Dim z2_iso As Array = Zf(1)
        '' Matice Z2 vyjádřená od medzivrstvy
        '_____________ ERROR4
        Z2_paraleleTeple(0) = Zp(0, 1) : Z2_paraleleTeple(1) = Zp(1, 1)

        For lay = 1 To pocetlayers - 1
            ' Each new layer multiplies from the left, so z2 ends as Z(n)·…·Z(1) in the walking
            ' order. The order matters because matrix products do not commute.
            z2 = nasobenictvercovychMatic(Z1(lay + 1), z2)
            z2_iso = nasobenictvercovychMatic(Zf(lay + 1), z2_iso)
            If VypoctenParalelniTok Then
                Z2_paraleleTeple(0) = nasobenictvercovychMatic(Zp(0, lay + 1), Z2_paraleleTeple(0))
                Z2_paraleleTeple(1) = nasobenictvercovychMatic(Zp(1, lay + 1), Z2_paraleleTeple(1))
            End If
        Next
        Z1(pocetlayers + 1) = Array.CreateInstance(GetType(Complex), 2, 2)
        Z1(pocetlayers + 1)(0, 0) = 1 : Z1(pocetlayers + 1)(0, 1) = -U_e : Z1(pocetlayers + 1)(1, 0) = 0 : Z1(pocetlayers + 1)(1, 1) = 1
        delta3 = delta3 + U_e
        ' The full chain is outer surface · layers · Z1(0), with Z1(0) as the rightmost factor.
        Zee_CSN = nasobenictvercovychMatic(nasobenictvercovychMatic(Z1(pocetlayers + 1), z2), Z1(0))
        Zee_ISO = nasobenictvercovychMatic(nasobenictvercovychMatic(Z1(pocetlayers + 1), z2_iso), Z1(0))
        ' Each transfer value is −1 over the upper-right entry of the chain. The other Y_ISO
        ' entries are the diagonal chain entries scaled by that value, with (1,0) mirrored from
        ' (0,1).
        Dim R_In As Complex = -1 / Zee_CSN(0, 1) : Y_ISO(0, 1) = -1 / Zee_ISO(0, 1) : Y_ISO(0, 0) = Zee_ISO(0, 0) * Y_ISO(0, 1)
        Y_ISO(1, 1) = Zee_ISO(1, 1) * Y_ISO(0, 1) : Y_ISO(1, 0) = Y_ISO(0, 1)
        '_____________ Začátek náhrady za ERROR1
        If VypoctenParalelniTok Then
            Z7(0) = nasobenictvercovychMatic(nasobenictvercovychMatic(Z1(pocetlayers + 1), Z2_paraleleTeple(0)), Z1(0))
            Z7(1) = nasobenictvercovychMatic(nasobenictvercovychMatic(Z1(pocetlayers + 1), Z2_paraleleTeple(1)), Z1(0))

            ' The rafter and infill paths are combined in parallel. Each path's −1/Z(0,1) term is
            ' weighted by its area fraction: lambdamax for rafters and 1 − lambdamax for infill.
            YT(0, 1) = (-lambdamax / Z7(0)(0, 1) - (1 - lambdamax) / Z7(1)(0, 1))
            Ytb(0, 1) = -1 / Z7(0)(0, 1) : Ym(0, 1) = -1 / Z7(1)(0, 1)
            YT(0, 0) = (-lambdamax * Z7(0)(0, 0) / Z7(0)(0, 1) - (1 - lambdamax) * Z7(1)(0, 0) / Z7(1)(0, 1))
            YT(1, 1) = (-lambdamax * Z7(0)(1, 1) / Z7(0)(0, 1) - (1 - lambdamax) * Z7(1)(1, 1) / Z7(1)(0, 1))
            YT(1, 0) = YT(0, 1)
            ' period/(2π)/3600 converts radians to hours; for 24 h that is about 3.82 h per
            ' radian. The parallel result is dropped when it differs from the ISO one by less than
            ' 1 h in phase (about 0.26 rad at 24 h) and by less than 15% in modulus.
            If Math.Abs(perioda / 2 / Math.PI / 3600 * (Y_ISO(0, 1).psirad - YT(0, 1).psirad)) < 1 And Math.Abs(Y_ISO(0, 1).Modul - YT(0, 1).Modul) / Y_ISO(0, 1).Modul < (0.15) Then VypoctenParalelniTok = False
        End If

        '_____________ Konec náhrady za ERROR1
        ny = Math.Abs(1 / (R_In.Modul * U_u))
        ' The negated phase of R_In is converted to hours. For example, −2 rad with a 24 h period
        ' gives about 7.64 h.
        Psihod = perioda / 2 / Math.PI / 3600 * (-R_In.PsiRad)
        ' The modulus of the ISO transfer value is multiplied by the total resistance delta3,
        ' which includes both surface values.
        FaktorTeplotnihoUtlumu_f = Y_ISO(0, 1).Modul * delta3

    End Sub

    ' Výpočet Z matice
    Private Function ZVrstvy(Rho As Double, lambda As Double, c As Double, d As Double) As Array
        ' The result is a 2×2 complex matrix relating the temperature and heat-flow amplitudes on
        ' the two faces of one homogeneous layer.
        Dim Nz As Array = Array.CreateInstance(GetType(Complex), 2, 2)         'Z-matica vrstvy 
        Dim l As Double, x As Double
        ' l is the periodic penetration depth, sqrt(λ·T/(π·ρ·c)). For example, λ = 1.5, ρ = 2300,
        ' c = 1000 and T = 86400 s give l ≈ 0.134 m, so 0.2 m of material gives x ≈ 1.49.
        l = Math.Sqrt(lambda * perioda / Math.PI / Rho / c)
        x = d / l

        '_____________ ERROR3
        If Rho * c < 1 Then PocitejFazovyPosun = False

        ' The diagonal entries are equal: the real part is cosh(x)·cos(x) and the imaginary part
        ' is sinh(x)·sin(x).
        Nz(0, 0) = New Complex(Math.Cosh(x) * Math.Cos(x), Math.Sinh(x) * Math.Sin(x))
        Nz(1, 1) = Nz(0, 0)
        ' The upper-right entry scales with l/(2λ) and carries the layer's resistance-like part.
        ' The lower-left entry scales with λ/l.
        Nz(0, 1) = -l / 2 / lambda * New Complex(Math.Sinh(x) * Math.Cos(x) + Math.Cosh(x) * Math.Sin(x), (Math.Cosh(x) * Math.Sin(x) - Math.Sinh(x) * Math.Cos(x)))
        Nz(1, 0) = -lambda / l * New Complex(Math.Sinh(x) * Math.Cos(x) - Math.Cosh(x) * Math.Sin(x), (Math.Cosh(x) * Math.Sin(x) + Math.Sinh(x) * Math.Cos(x)))
        Return Nz
    End Function

    '_____________ Nová funkce
    Public Function nasobenictvercovychMatic(a(,) As Complex, b(,) As Complex)
        ' The result takes both dimensions from a's bounds, so a and b are expected to be square
        ' and of the same size, as the 2×2 matrices here are.
        Dim c(a.GetUpperBound(0), a.GetUpperBound(1)) As Complex

        For i = a.GetLowerBound(0) To a.GetUpperBound(0)
            ' Vynásobí toto matice 
            For j = b.GetLowerBound(1) To b.GetUpperBound(1)
                '' Sčítá Sloupce prvé
                For z = a.GetLowerBound(1) To a.GetUpperBound(1)
                    '' Sčítá řádky druhé
                    c(i, j) += a(i, z) * b(z, j)
                Next
            Next
        Next

        ' The result is a·b, with a on the left. FazovyPosun relies on this to put each new layer
        ' in front of the chain so far.
        Return c
    End Function

#End Region


    '' Přidá hmoždinky
    Private Sub pbAddHmozdinky_Click(sender As Object, e As EventArgs) Handles pbAddHmozdinky.Click
        Dim typHmotyZakotveni As enTypVrstvy = enTypVrstvy.hmozdinky_kvazihomogenni
        ' The dialog is expected to have appended its layer as the last grid row, which the OK
        ' branch then fills.
        Dim dlg As New frmAddHmozdinky(OutputWindow1.MeshBlock1, dgwcolBlock3DGroupVrstva.Name, dgwSkladbaKce.Rows, OdhadR, -1, "", "")
        dlg.StartPosition = FormStartPosition.CenterParent
        dlg.ShowDialog()
        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            dgwSkladbaKce.Rows(dgwSkladbaKce.Rows.Count - 1).Cells(dgwcolMaterial.Name).Value = dlg.txtVrstvaName.Text
            dgwSkladbaKce.Rows(dgwSkladbaKce.Rows.Count - 1).Cells(dgwcolVrstvaThickness.Name).Value = dlg.txtWidth.Text
            dgwSkladbaKce.Rows(dgwSkladbaKce.Rows.Count - 1).Cells(dgwcolVrstvaLambda0.Name).Value = dlg.txtEkvivalLambda.GetText
            dgwSkladbaKce.Rows(dgwSkladbaKce.Rows.Count - 1).Cells(dgwcolVrstvaMju.Name).Value = dlg.txtMjuIz.GetText
            dgwSkladbaKce.Rows(dgwSkladbaKce.Rows.Count - 1).Cells(dgwcolVrstvaRho.Name).Value = dlg.txtRhoIz.GetText
            dgwSkladbaKce.Rows(dgwSkladbaKce.Rows.Count - 1).Cells(dgwcolVrstvacp.Name).Value = dlg.txtcpIz.GetText
            ' R is the thickness in metres over the equivalent λ; for example, 100 mm with λ =
            ' 0.04 gives 2.5. sd on the next line is the thickness in metres times μ; for example,
            ' 0.1 × 30 = 3.
            dgwSkladbaKce.Rows(dgwSkladbaKce.Rows.Count - 1).Cells(dgwcolVrstvaR.Name).Value = dlg.txtWidth.Text / 1000 / dlg.txtEkvivalLambda.GetText
            dgwSkladbaKce.Rows(dgwSkladbaKce.Rows.Count - 1).Cells(dgwcolVrstvaSd.Name).Value = dlg.txtWidth.Text / 1000 * dlg.txtMjuIz.GetText

            ' After any change to the rows, the row picture and the 3D mesh are rebuilt, and the
            ' task is marked as not computed.
            Me.dgwRowShowPictures(dgwSkladbaKce.Rows.Count - 1)
            Me.CreateMeshFromDgwRows()
            bUlohaJeVypoctena = False
        End If
    End Sub

    '' Přidá homogenní vrstvu; vzduchové mezeře s počítanou lambdou se dopočtou ekvivalentní hodnoty
    Private Sub pbAddHomogenni_Click(sender As Object, e As EventArgs) Handles pbAddHomogenni.Click
        Dim dlg As New frmAddHomogenniVrstvu(OutputWindow1.MeshBlock1, dgwcolBlock3DGroupVrstva.Name, dgwSkladbaKce.Rows, -1, "", "")
        dlg.StartPosition = FormStartPosition.CenterParent
        dlg.ShowDialog()
        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim row As DataGridViewRow = dgwSkladbaKce.Rows(dgwSkladbaKce.Rows.Count - 1)
            Dim blok As Block3D = DirectCast(row.Cells(dgwcolBlock3DGroupVrstva.Name).Value, Block3DGroup).collOfBlock3D(1)
            Dim m As Matter = blok.Matter
            ' Only an air gap with an automatically computed λ has its equivalent values computed,
            ' from the gap thickness in metres.
            Dim bMezera As Boolean = m.ID = enTypVrstvy.vzduchMezeraLambdaAutoPocitana.ToString
            If bMezera Then
                lambdaEkvVzduchMezery(dlg.txtWidth.GetText / 1000, m)
                ' The adjusted material is written back to the block before the row is filled from
                ' it.
                blok.Matter = m
            End If
            VyplnitRadekVrstvy(row, dlg.txtVrstvaName.Text, dlg.txtWidth.GetText, m.lambda, m.hustota, m.cp, m.mju, bMezera)

            Me.dgwRowShowPictures(dgwSkladbaKce.Rows.Count - 1)
            Me.CreateMeshFromDgwRows()
            bUlohaJeVypoctena = False
        End If
    End Sub

    '' Přidá vrstvu s krokvemi nebo latěmi; lambda, mju, rho a cp jsou ekvivalentní hodnoty dialogu
    Private Sub pbAddKrokve_Click(sender As Object, e As EventArgs) Handles pbAddKrokve.Click
        Dim dlg As New frmAddKrokve(OutputWindow1.MeshBlock1, dgwcolBlock3DGroupVrstva.Name, dgwSkladbaKce.Rows, -1, "", "")
        dlg.StartPosition = FormStartPosition.CenterParent
        dlg.ShowDialog()
        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            VyplnitRadekVrstvy(dgwSkladbaKce.Rows(dgwSkladbaKce.Rows.Count - 1), dlg.txtVrstvaName.Text, dlg.txtWidth.GetText,
                               dlg.ekvivalentniLambda, dlg.ekvivalentnihustota, dlg.ekvivalentnicpDleObjemu, dlg.ekvivalentniMju, True)

            Me.dgwRowShowPictures(dgwSkladbaKce.Rows.Count - 1)
            Me.CreateMeshFromDgwRows()
            bUlohaJeVypoctena = False
        End If
    End Sub

    '' Přidá vrstvu s bodovými tepelnými mosty
    Private Sub pbAddBodove_mosty_Click(sender As Object, e As EventArgs) Handles pbAddBodove_mosty.Click
        Dim dlg As New frmAddBodove(OutputWindow1.MeshBlock1, dgwcolBlock3DGroupVrstva.Name, dgwSkladbaKce.Rows, -1, "", "")
        dlg.StartPosition = FormStartPosition.CenterParent
        dlg.ShowDialog()
        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim row As DataGridViewRow = dgwSkladbaKce.Rows(dgwSkladbaKce.Rows.Count - 1)
            Dim skupina As Block3DGroup = row.Cells(dgwcolBlock3DGroupVrstva.Name).Value
            ' λ and μ come from the dialog's equivalent values, while ρ and cp come from the layer
            ' group's material.
            VyplnitRadekVrstvy(row, dlg.lblVrstvaName.Text, dlg.txtWidth.GetText,
                               dlg.ekvivalentniLambda, skupina.Matter.hustota, skupina.Matter.cp, dlg.ekvivalentniMju, True)

            Me.dgwRowShowPictures(dgwSkladbaKce.Rows.Count - 1)
            Me.CreateMeshFromDgwRows()
            bUlohaJeVypoctena = False
        End If
    End Sub

    '' Přidá 3D vrstvu (nehomogenní blok z projektu nebo ze souboru); hodnoty jsou objemové průměry jejích bloků
    Private Sub pbAdd3DVrstvu_Click(sender As Object, e As EventArgs) Handles pbAdd3DVrstvu.Click
        Dim dlg As New frmAdd3DVrstvu(OutputWindow1.MeshBlock1, dgwcolBlock3DGroupVrstva.Name, dgwSkladbaKce.Rows, -1, "", "")
        dlg.StartPosition = FormStartPosition.CenterParent
        dlg.ShowDialog()
        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim row As DataGridViewRow = dgwSkladbaKce.Rows(dgwSkladbaKce.Rows.Count - 1)
            Dim m As Matter = DirectCast(row.Cells(dgwcolBlock3DGroupVrstva.Name).Value, Block3DGroup).Matter
            ' All material values come from the group's own Matter.
            VyplnitRadekVrstvy(row, dlg.txtVrstvaName.Text, dlg.txtWidth.GetText, m.lambda, m.hustota, m.cp, m.mju, True)

            Me.dgwRowShowPictures(dgwSkladbaKce.Rows.Count - 1)
            Me.CreateMeshFromDgwRows()
            bUlohaJeVypoctena = False
        End If
    End Sub

    '' Přepne na klima tab
    Private Sub btnKlimaHorni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKlimaHorni.Click, btnKlimaDolni.Click
        tcKonstrukce.SelectTab(tpKlima)
        ' Both buttons are handled here. The sub-tab is chosen by comparing the button's caption
        ' with the external-environment resource text; any other caption opens the internal
        ' climate tab.
        If sender.text = My.Resources.str_Vnejsi_prostredi Then tcKlima.SelectTab(tpKlimaVnejsi) Else tcKlima.SelectTab(tpKlimaVnitrni)
    End Sub
End Class
