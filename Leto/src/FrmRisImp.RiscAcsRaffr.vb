' Shows the energy results of the heating, domestic hot water and cooling plants for both the
' design building and the reference building, as monthly grids and summary charts. A selection in
' one of three combo boxes picks either the overall plant or one single plant from Prog.edif and
' passes it to ScriviImp with a type code. ScriviImp uses that code to choose a design grid, a
' reference grid and a chart. It writes twelve monthly rows plus a total row into each grid, then
' hands the totals and their labels to CreateImpiantiGraph. The constructor sets the month headers
' on every grid first, so the rows addressed later exist.
Imports System.Windows.Forms.DataVisualization.Charting
Imports torvemex.base.ZenvozoForm
Partial Public Class FrmRisImp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each design grid here (GrdRisc, grdAcs, grdRaffr) is paired in ScriviImp with the reference
    ''' grid of the same service, whose name ends in Rif, and with one of the charts below.
    ''' </summary>
    Friend WithEvents grdAcs As System.Windows.Forms.DataGridView
    Friend WithEvents grdRaffr As System.Windows.Forms.DataGridView
    Friend WithEvents grdRaffrRif As System.Windows.Forms.DataGridView
    Friend WithEvents grdAcsRif As System.Windows.Forms.DataGridView
    Friend WithEvents chRis As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chRaf As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chAcq As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents GrdRiscRif As System.Windows.Forms.DataGridView
    Friend WithEvents GrdRisc As System.Windows.Forms.DataGridView

#Region "Sezione risultati impianti energie rinnovabile"

    ''' <summary>
    ''' procedura che scrive i dati degli impianti di Risc, Acs, Raffr per le 3 tecniche e sviluppa i grafici righe 0 e 1 impianto di progetto e impianto di riferimento
    ''' </summary>
    ''' <param name="tipo">
    ''' tipo=0 riscaldamento
    ''' tipo=1 acqua calda sanitaria
    ''' tipo=2 illuminazione
    ''' tipo=3 raffrescamento
    ''' </param>
    ''' <param name="imp">ClsImpiato da salvare</param>
    Private Sub ScriviImp(ByVal tipo As Byte, ByRef imp As ClsImpianto)
        ' The grid pair and chart are chosen by tipo. The rest of the method then writes to them
        ' without knowing which service they belong to.
        Dim griglia As DataGridView
        Dim chart As DataVisualization.Charting.Chart
        ' front and front1 hold the total-row text of the design and reference grids. Indices 0 to
        ' 10 line up one-to-one with the labels in titoliRif.
        Dim front(11) As String
        Dim front1(11) As String
        Dim titoliRif() As String

        Dim grdRif As DataGridView
        ' Case 2 jumps to exit_ and any unknown code leaves the Sub. In both cases no grid or
        ' chart is touched.
        Select Case tipo
            Case 0
                griglia = GrdRisc

                grdRif = GrdRiscRif

                chart = chRis
            Case 1
                griglia = grdAcs

                grdRif = grdAcsRif

                chart = chAcq
            Case 3
                griglia = grdRaffr

                grdRif = grdRaffrRif

                chart = chRaf
            Case 2
                GoTo exit_
            Case Else
                Exit Sub
        End Select

        ' Grid row i-1 holds month i, because the plant arrays are read from index 1 to 12. Row 12
        ' holds the totals, so each grid needs rows 0 to 12 and columns 0 to 13.
        With griglia

            'passo 1 per i dati degli edifici di progetto
            For i = 1 To 12

                'Qout 
                If tipo = 0 Then
                    'se esiste il riscaldamento
                    If Prog.Clima.Risc(i) > 0 Then
                        ' For heating, a month whose Prog.Clima.Risc value is not above zero shows
                        ' "0.0" whatever imp.Qout holds for that month.
                        .Rows(i - 1).Cells(0).Value = imp.Qout(i).ToString("0.0")
                    Else
                        .Rows(i - 1).Cells(0).Value = "0.0"
                    End If
                Else
                    .Rows(i - 1).Cells(0).Value = imp.Qout(i).ToString("0.0")
                End If


                .Rows(i - 1).Cells(1).Value = imp.distrUtenza.Qout(i).ToString("0.0")
                ' Column 2 shows the input of the primary distribution for heating. For hot water
                ' and cooling it shows the input of the generator distribution.
                If tipo = 0 Then
                    .Rows(i - 1).Cells(2).Value = imp.distrPrim.Qin(i).ToString("0.0")
                Else
                    .Rows(i - 1).Cells(2).Value = imp.distrGener.Qin(i).ToString("0.0")
                End If
                ' For cooling, column 3 shows imp.Qv instead of the generator output.
                If tipo = 3 Then
                    .Rows(i - 1).Cells(3).Value = imp.Qv(i).ToString("0.0")
                Else
                    .Rows(i - 1).Cells(3).Value = imp.generazione.Qout(i).ToString("0.0")
                End If
                .Rows(i - 1).Cells(4).Value = imp.generazione.Qin(i).ToString("0.0")
                .Rows(i - 1).Cells(5).Value = imp.Qaux(i).ToString("0.0")
                ' Only for hot water does the electric column add the Joule electric term to Qel.
                If tipo = 1 Then 'acs
                    .Rows(i - 1).Cells(6).Value = (imp.Qel(i) + imp.QelJoule(i)).ToString("0.0")
                Else
                    .Rows(i - 1).Cells(6).Value = imp.Qel(i).ToString("0.0")
                End If

                ' Column 7 is the sum of the QelFV and QelCG energies of the month.
                .Rows(i - 1).Cells(7).Value = (imp.QelFV(i) + imp.QelCG(i)).ToString("0.0")
                .Rows(i - 1).Cells(8).Value = imp.QpNren(i).ToString("0.0")
                .Rows(i - 1).Cells(9).Value = imp.QpRen(i).ToString("0.0")
                ' Column 10 is the total primary energy, non-renewable plus renewable. For
                ' example, 120.0 and 30.0 give "150.0".
                .Rows(i - 1).Cells(10).Value = (imp.QpNren(i) + imp.QpRen(i)).ToString("0.0")
                .Rows(i - 1).Cells(11).Value = imp.EtaGl(i).ToString("0.00")
                ' Qr is stored as a fraction and shown as a percentage. For example, 0.254 becomes
                ' "25.4".
                .Rows(i - 1).Cells(12).Value = (imp.Qr(i) * 100.0).ToString("0.0")
                .Rows(i - 1).Cells(13).Value = imp.co2(i).ToString("0.0")

            Next

            'scrivo il totale
            .Rows(12).Cells(0).Value = imp.QoutTot.ToString("0.0")
            ' The total row repeats the same per-type column choices as the monthly rows, using
            ' the Tot properties of the plant.
            .Rows(12).Cells(1).Value = imp.distrUtenza.QoutTot.ToString("0.0")
            If tipo = 0 Then
                .Rows(12).Cells(2).Value = imp.distrPrim.QinTot.ToString("0.0")
            Else
                .Rows(12).Cells(2).Value = imp.distrGener.QinTot.ToString("0.0")
            End If
            If tipo = 3 Then
                .Rows(12).Cells(3).Value = imp.QvTot.ToString("0.0")
            Else
                .Rows(12).Cells(3).Value = imp.generazione.QoutTot.ToString("0.0")
            End If
            .Rows(12).Cells(4).Value = imp.generazione.QinTot.ToString("0.0")
            .Rows(12).Cells(5).Value = imp.QauxTot.ToString("0.0")
            If tipo = 1 Then
                .Rows(12).Cells(6).Value = (imp.QelTot + imp.QelJouleTot).ToString("0.0") 'in kWh
            Else
                .Rows(12).Cells(6).Value = imp.QelTot.ToString("0.0")
            End If
            .Rows(12).Cells(7).Value = (imp.QelFVtot + imp.QelCGtot).ToString("0.0")


            .Rows(12).Cells(8).Value = imp.QpNrenTot.ToString("0.0")
            .Rows(12).Cells(9).Value = imp.QpRenTot.ToString("0.0")
            .Rows(12).Cells(10).Value = (imp.QpNrenTot + imp.QpRenTot).ToString("0.0")
            .Rows(12).Cells(11).Value = imp.EtaGlTot.ToString("0.00")
            .Rows(12).Cells(12).Value = (imp.QRtot * 100.0).ToString("0.0")
            .Rows(12).Cells(13).Value = imp.CO2tot.ToString("0.0")

            'li copio in un array che userò dopo per scrivere nel grafico
            front(0) = imp.QoutTot.ToString("0.0")
            ' front copies the total-row text for columns 0 to 10 in the same order as the grid.
            ' The chart values therefore match what the user reads in row 12.
            front(1) = imp.distrUtenza.QoutTot.ToString("0.0")
            If tipo = 0 Then
                front(2) = imp.distrPrim.QinTot.ToString("0.0")
            Else
                front(2) = imp.distrGener.QinTot.ToString("0.0")
            End If
            If tipo = 3 Then
                front(3) = imp.QvTot.ToString("0.0")
            Else
                front(3) = imp.generazione.QoutTot.ToString("0.0")
            End If
            front(4) = imp.generazione.QinTot.ToString("0.0")
            front(5) = imp.QauxTot.ToString("0.0")
            If tipo = 1 Then
                front(6) = (imp.QelTot + imp.QelJouleTot).ToString("0.0") 'in kWh
            Else
                front(6) = imp.QelTot.ToString("0.0")
            End If
            front(7) = (imp.QelFVtot + imp.QelCGtot).ToString("0.0")
            front(8) = imp.QpNrenTot.ToString("0.0")
            front(9) = imp.QpRenTot.ToString("0.0")
            front(10) = (imp.QpNrenTot + imp.QpRenTot).ToString("0.0")

        End With


        'passo 2 per i dati degli edifici rifermento
        With grdRif

            ' The reference grid is filled only in columns 0, 2 or 3, 4 and 6 to 12. Columns 1, 5
            ' and 13 are not written here, so they keep whatever they held before.
            For i = 1 To 12

                'Qout 
                If tipo = 0 Then
                    'se esiste il riscaldamento
                    If Prog.Clima.Risc(i) > 0 Then
                        .Rows(i - 1).Cells(0).Value = imp.QoutRif(i).ToString("0.0")
                    Else
                        .Rows(i - 1).Cells(0).Value = "0.0"
                    End If
                Else
                    .Rows(i - 1).Cells(0).Value = imp.QoutRif(i).ToString("0.0")
                End If
                ' For cooling, the reference generator output goes into column 2. The design grid
                ' uses column 3 for Qv instead.
                If tipo = 3 Then
                    .Rows(i - 1).Cells(2).Value = imp.generazione.QoutRif(i).ToString("0.0")
                Else
                    .Rows(i - 1).Cells(3).Value = imp.generazione.QoutRif(i).ToString("0.0")
                End If
                .Rows(i - 1).Cells(4).Value = imp.generazione.QinRif(i).ToString("0.0")

                ' Unlike the design grid, the reference electric value has no Joule term, even for
                ' hot water.
                .Rows(i - 1).Cells(6).Value = imp.QelRif(i).ToString("0.0")

                .Rows(i - 1).Cells(7).Value = (imp.QelFVrif(i) + imp.QelCGrif(i)).ToString("0.0")
                .Rows(i - 1).Cells(8).Value = imp.QpNrenRif(i).ToString("0.0")
                .Rows(i - 1).Cells(9).Value = imp.QpRenRif(i).ToString("0.0")
                .Rows(i - 1).Cells(10).Value = (imp.QpNrenRif(i) + imp.QpRenRif(i)).ToString("0.0")
                .Rows(i - 1).Cells(11).Value = imp.etaGlRif(i).ToString("0.00")
                .Rows(i - 1).Cells(12).Value = (imp.QRrif(i) * 100.0).ToString("0.0")

            Next

            'scrivo il totale
            .Rows(12).Cells(0).Value = imp.QoutTotRif.ToString("0.0")

            If tipo = 3 Then
                .Rows(12).Cells(2).Value = imp.generazione.QoutTotRif.ToString("0.0")
            Else
                .Rows(12).Cells(3).Value = imp.generazione.QoutTotRif.ToString("0.0")
            End If
            .Rows(12).Cells(4).Value = imp.generazione.QinTotRif.ToString("0.0")

            .Rows(12).Cells(6).Value = imp.QelTotRif.ToString("0.0")

            .Rows(12).Cells(7).Value = (imp.QelFVtotRif + imp.QelCGtotRif).ToString("0.0")
            .Rows(12).Cells(8).Value = imp.QpNrenTotRif.ToString("0.0")
            .Rows(12).Cells(9).Value = imp.QpRenTotRif.ToString("0.0")
            .Rows(12).Cells(10).Value = (imp.QpNrenTotRif + imp.QpRenTotRif).ToString("0.0")
            .Rows(12).Cells(11).Value = imp.etaGlTotRif.ToString("0.00")
            .Rows(12).Cells(12).Value = (imp.QRtotRif * 100.0).ToString("0.0")


            front1(0) = imp.QoutTotRif.ToString("0.0")
            ' An empty string is passed for quantities that the reference plant does not provide
            ' here. Which index is left empty depends on whether tipo is 3.
            front1(1) = ""
            If tipo = 3 Then
                front1(2) = imp.generazione.QoutTotRif.ToString("0.0")
                front1(3) = ""
            Else
                front1(2) = ""
                front1(3) = imp.generazione.QoutTotRif.ToString("0.0")  'caldo
            End If
            front1(4) = imp.generazione.QinTotRif.ToString("0.0")
            front1(5) = ""
            front1(6) = imp.QelTotRif.ToString("0.0")
            front1(7) = (imp.QelFVtotRif + imp.QelCGtotRif).ToString("0.0")
            front1(8) = imp.QpNrenTotRif.ToString("0.0")
            front1(9) = imp.QpRenTotRif.ToString("0.0")
            front1(10) = (imp.QpNrenTotRif + imp.QpRenTotRif).ToString("0.0")

        End With

        ' ReDim creates 11 labels, indices 0 to 10, matching front and front1. The base set is for
        ' heating. Hot water replaces labels 0 to 5 and cooling replaces labels 0 to 3, so labels
        ' 6 to 10 are shared by every type.
        ReDim titoliRif(10)
        titoliRif(0) = "Q'h"
        titoliRif(1) = "Qhr"
        titoliRif(2) = "Qd,in"
        titoliRif(3) = "Qgn,out"
        titoliRif(4) = "Qgn,in"
        titoliRif(5) = "Qaux"
        titoliRif(6) = "Qel"
        titoliRif(7) = "Qel,used"
        titoliRif(8) = "Qp,nren"
        titoliRif(9) = "Qp,ren"
        titoliRif(10) = "Qp"
        If tipo = 1 Then
            titoliRif(0) = "Qh,w"
            titoliRif(1) = "Qhr,w"
            titoliRif(2) = "Qd,w,in"
            titoliRif(3) = "Qgn,w,out"
            titoliRif(4) = "Qgn,w,in"
            titoliRif(5) = "Qaux,w"
        End If
        If tipo = 3 Then
            titoliRif(0) = "QC,nd"
            titoliRif(1) = "Qd,out"
            titoliRif(2) = "Qcr"
            titoliRif(3) = "Qv"
        End If
        ' The chart for the chosen service receives the labels together with the design and
        ' reference totals.
        CreateImpiantiGraph(chart, titoliRif, front, front1)


' The label is reached directly when tipo is 2, skipping both grids and the chart.
exit_:
    End Sub

    Public Sub New()
        InitializeComponent()

        'Menu
        Me.MdiParent = FrmMainLeto
        ' The form becomes an MDI child of FrmMainLeto and is sized to that window's interior, as
        ' measured by MisuraInt.
        Prog.ColForm(Me)

        'ridimensiono al form come al menu principale
        Me.Size = FrmMainLeto.MisuraInt()

        'setto le intestazioni delle tabelle
        MesiGrd(GrdRisc, 1)
        ' MesiGrd sets up each grid's month layout before the header text is set. Rows 0 to 12
        ' that ScriviImp writes to depend on that layout.
        GrdRisc.TopLeftHeaderCell.Value = "Edificio di progetto"

        MesiGrd(grdAcs, 1)
        grdAcs.TopLeftHeaderCell.Value = "Edificio di progetto"

        MesiGrd(grdRaffr, 1)
        grdRaffr.TopLeftHeaderCell.Value = "Edificio di progetto"

        MesiGrd(grdVent, 1)
        grdVent.TopLeftHeaderCell.Value = "Edificio di progetto"

        MesiGrd(grdIllum, 1)
        grdIllum.TopLeftHeaderCell.Value = "Edificio di progetto"

        MesiGrd(grdTrasp, 1)
        grdTrasp.TopLeftHeaderCell.Value = "Edificio di progetto"

        MesiGrd(GrdRiscRif, 1)
        ' The reference grids get the same layout as the design grids, so a given column index
        ' means the same quantity in both.
        GrdRiscRif.TopLeftHeaderCell.Value = "Edificio di riferimento"

        MesiGrd(grdAcsRif, 1)
        grdAcsRif.TopLeftHeaderCell.Value = "Edificio di riferimento"

        MesiGrd(grdRaffrRif, 1)
        grdRaffrRif.TopLeftHeaderCell.Value = "Edificio di riferimento"

        MesiGrd(grdVentRif, 1)
        grdVentRif.TopLeftHeaderCell.Value = "Edificio di riferimento"

        MesiGrd(grdIllumRif, 1)
        grdIllumRif.TopLeftHeaderCell.Value = "Edificio di riferimento"

        MesiGrd(grdTraspRif, 1)
        grdTraspRif.TopLeftHeaderCell.Value = "Edificio di riferimento"

        ' grdQel gets the month layout but no top-left header text.
        MesiGrd(grdQel, 1)
    End Sub

    Private Sub TabPage4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region

    Private Sub TabPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FrmRisImp_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' CboRisc, CboAcs and CboRaffr share this handler. Each combo's Tag carries the type code that
    ''' ScriviImp expects.
    ''' </summary>
    Private Sub Cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboRisc.SelectedIndexChanged, CboAcs.SelectedIndexChanged, CboRaffr.SelectedIndexChanged

        Dim cbo As ComboBox = sender
        ' SelectedIndex is -1 when nothing is selected, and that case writes nothing.
        If cbo.SelectedIndex >= 0 Then
            Dim i As Integer = cbo.SelectedIndex
            ' Tag is converted implicitly to Byte, so it must hold a value convertible to the
            ' range 0 to 255.
            Dim tipo As Byte = cbo.Tag
            Dim imp As ClsImpianto
            Select Case tipo
                Case 2
                    GoTo exit_
                Case 0
                    ' Index 0 selects the overall plant, and index n selects entry n-1 of the
                    ' list. For example, index 2 on CboAcs gives Prog.edif.impAcs(1).
                    If i = 0 Then
                        imp = Prog.edif.impRiscTot
                    Else
                        imp = Prog.edif.impRisc(i - 1)
                    End If
                Case 1
                    If i = 0 Then
                        imp = Prog.edif.impAcsTot
                    Else
                        imp = Prog.edif.impAcs(i - 1)
                    End If
                Case 3
                    If i = 0 Then
                        imp = Prog.edif.impRaffrTot
                    Else
                        imp = Prog.edif.impRaffr(i - 1)
                    End If
                Case Else
                    Exit Sub
            End Select

            ' The chosen plant is passed ByRef, but ScriviImp only reads from it.
            ScriviImp(tipo, imp)
        End If
exit_:
    End Sub

    Private Sub CboRaffr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub grdQel_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub


    Private Sub CboElettr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CboElettr.SelectedIndexChanged
        If CboElettr.SelectedIndex >= 0 Then
            ' Indices greater than Prog.edif.Fotovolt.Count are mapped to -1, and the rest are
            ' passed unchanged. For example, with 2 photovoltaic entries, index 2 passes 2 and
            ' index 3 passes -1.
            If CboElettr.SelectedIndex > Prog.edif.Fotovolt.Count Then
                ScriviElettr(-1)
            Else
                ScriviElettr(CboElettr.SelectedIndex)
            End If
        End If
    End Sub


    Private Sub TabPage7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub grdVentRif_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub grdVent_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub
End Class
