' Copies the calculated energy results held in Prog.edif into the result grids of the form, one
' decimal per cell. ScriviElettr fills grdQel from the electricity objects chosen by its argument,
' while ScriviTrasp, ScriviIll and ScriviVent each fill a grid and its Rif grid from impTrasp,
' impIll and impVent. Every routine maps source indices 1 to 12 onto grid rows 0 to 11 and writes
' annual totals into row 12, so each grid needs at least 13 rows and every column addressed. The
' routines only read Prog.edif, so the figures they show are only meaningful after those objects
' have been filled.
Partial Public Class FrmRisImp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' grdIllum takes the plain figures and grdIllumRif the Rif-suffixed figures of impIll, both
    ''' written by ScriviIll with the same column layout, except that the Rif grid gets no CO2
    ''' value.
    ''' </summary>
    Friend WithEvents grdIllum As System.Windows.Forms.DataGridView
    Friend WithEvents grdIllumRif As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' grdTraspRif and grdTrasp are the pair written by ScriviTrasp; WithEvents lets event handlers
    ''' declared with Handles attach to these grids.
    ''' </summary>
    Friend WithEvents grdTraspRif As System.Windows.Forms.DataGridView
    Friend WithEvents grdTrasp As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' grdQel is written only by ScriviElettr, which also switches its columns 1 to 5 on and off
    ''' according to the selected source.
    ''' </summary>
    Friend WithEvents grdQel As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' grdVent and grdVentRif are the pair written by ScriviVent, with the same layout as the other
    ''' two pairs.
    ''' </summary>
    Friend WithEvents grdVent As System.Windows.Forms.DataGridView
    Friend WithEvents grdVentRif As System.Windows.Forms.DataGridView


#Region "subs results DGV"


    ''' <summary>
    ''' IDel picks the data source: 0 combines FotoVoltTot.Elettr with Elettr0 and ElettrRes, -1
    ''' shows ElettrRes alone, and any other value n reads Fotovolt(n - 1). Columns 0, 6 and 7 are
    ''' written in every case.
    ''' </summary>
    Private Sub ScriviElettr(IDel As Integer)
        Dim Elettr As New ClsElettr
        Dim cont As Integer
        With grdQel
            ' Columns 1 to 5 are made visible first so that columns hidden by an earlier call for
            ' another IDel reappear; each case then hides only the columns it does not fill.
            For cont = 1 To 5
                .Columns(cont).Visible = True
            Next

            Select Case IDel
                Case 0 'Total
                    Elettr = Prog.edif.FotoVoltTot.Elettr
                    For cont = 1 To 12
                        ' The default indexer gives the monthly base value: cell 0 adds the
                        ' FotoVoltTot value and the Elettr0 value for the same month, so 120.0 +
                        ' 35.5 shows 155.5.
                        .Rows(cont - 1).Cells(0).Value = (Elettr(cont) + Prog.edif.Elettr0(cont)).ToString("0.0")
                        ' Production is split across two columns, with cell 1 taken from
                        ' FotoVoltTot.Elettr and cell 2 from ElettrRes, while cell 4 (Qdel) comes
                        ' from ElettrRes only.
                        .Rows(cont - 1).Cells(1).Value = Elettr.Qprod(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(2).Value = Prog.edif.ElettrRes.Qprod(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(3).Value = (Elettr.Qused(cont) + Prog.edif.ElettrRes.Qused(cont)).ToString("0.0")
                        .Rows(cont - 1).Cells(4).Value = (Prog.edif.ElettrRes.Qdel(cont)).ToString("0.0")
                        .Rows(cont - 1).Cells(5).Value = (Elettr.Qexp(cont) + Prog.edif.ElettrRes.Qexp(cont)).ToString("0.0")
                        ' Cell 6 adds Elettr.Qused to ElettrRes.QpRen, whereas cell 7 is
                        ' ElettrRes.QpNren alone; the other two cases fill cell 6 from QpRen only.
                        .Rows(cont - 1).Cells(6).Value = (Elettr.Qused(cont) + Prog.edif.ElettrRes.QpRen(cont)).ToString("0.0")
                        .Rows(cont - 1).Cells(7).Value = (Prog.edif.ElettrRes.QpNren(cont)).ToString("0.0")
                    Next
                    ' Row 12 repeats the monthly combinations using the annual members (QndElTot,
                    ' Qprodtot and so on) instead of summing the monthly grid cells, so the shown
                    ' total is not built from the rounded monthly strings.
                    .Rows(12).Cells(0).Value = (Elettr.QndElTot + Prog.edif.Elettr0.QndElTot).ToString("0.0")
                    .Rows(12).Cells(1).Value = (Elettr.Qprodtot).ToString("0.0")
                    .Rows(12).Cells(2).Value = (Prog.edif.ElettrRes.Qprodtot).ToString("0.0")
                    .Rows(12).Cells(3).Value = (Elettr.Qusedtot + Prog.edif.ElettrRes.Qusedtot).ToString("0.0")
                    .Rows(12).Cells(4).Value = (Prog.edif.ElettrRes.QdelTot).ToString("0.0")
                    .Rows(12).Cells(5).Value = (Elettr.QexpTot + Prog.edif.ElettrRes.QexpTot).ToString("0.0")
                    .Rows(12).Cells(6).Value = (Elettr.Qusedtot + Prog.edif.ElettrRes.QpRenTot).ToString("0.0")
                    .Rows(12).Cells(7).Value = (Prog.edif.ElettrRes.QpNrenTot).ToString("0.0")
                Case -1 ' loads only
                    ' Column 1 is hidden because this case never writes cell 1; a value left there
                    ' by an earlier call stays in the cell but is not shown.
                    .Columns(1).Visible = False
                    ' The test is an exact equality with zero, so any nonzero annual production,
                    ' however small, keeps columns 2 to 5 visible. When it is zero, only columns
                    ' 0, 6 and 7 remain.
                    If Prog.edif.ElettrRes.Qprodtot = 0 Then
                        For cont = 2 To 5
                            .Columns(cont).Visible = False
                        Next
                    End If
                    For cont = 1 To 12
                        ' Here cell 0 comes from the ElettrRes default indexer, whereas case 0
                        ' uses FotoVoltTot.Elettr plus Elettr0 for that column.
                        .Rows(cont - 1).Cells(0).Value = Prog.edif.ElettrRes(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(2).Value = Prog.edif.ElettrRes.Qprod(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(3).Value = Prog.edif.ElettrRes.Qused(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(4).Value = Prog.edif.ElettrRes.Qdel(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(5).Value = Prog.edif.ElettrRes.Qexp(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(6).Value = Prog.edif.ElettrRes.QpRen(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(7).Value = Prog.edif.ElettrRes.QpNren(cont).ToString("0.0")
                    Next
                    ' Totals here come only from ElettrRes, matching the monthly rows, and cell 1
                    ' of row 12 is again left unwritten.
                    .Rows(12).Cells(0).Value = Prog.edif.ElettrRes.QndElTot.ToString("0.0")
                    .Rows(12).Cells(2).Value = Prog.edif.ElettrRes.Qprodtot.ToString("0.0")
                    .Rows(12).Cells(3).Value = Prog.edif.ElettrRes.Qusedtot.ToString("0.0")
                    .Rows(12).Cells(4).Value = Prog.edif.ElettrRes.QdelTot.ToString("0.0")
                    .Rows(12).Cells(5).Value = Prog.edif.ElettrRes.QexpTot.ToString("0.0")
                    .Rows(12).Cells(6).Value = Prog.edif.ElettrRes.QpRenTot.ToString("0.0")
                    .Rows(12).Cells(7).Value = Prog.edif.ElettrRes.QpNrenTot.ToString("0.0")
                Case Else
                    ' The index is shifted by one, so IDel = 3 reads Fotovolt(2). Column 2 is
                    ' hidden and cell 2 is never written in this case, so any older content
                    ' remains in it, out of sight.
                    Elettr = Prog.edif.Fotovolt(IDel - 1).Elettr
                    .Columns(2).Visible = False
                    For cont = 1 To 12
                        .Rows(cont - 1).Cells(0).Value = Elettr(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(1).Value = Elettr.Qprod(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(3).Value = Elettr.Qused(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(4).Value = Elettr.Qdel(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(5).Value = Elettr.Qexp(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(6).Value = Elettr.QpRen(cont).ToString("0.0")
                        .Rows(cont - 1).Cells(7).Value = Elettr.QpNren(cont).ToString("0.0")
                    Next

                    ' Totals come from the annual members of the same Fotovolt entry, again
                    ' skipping column 2.
                    .Rows(12).Cells(0).Value = Elettr.QndElTot.ToString("0.0")
                    .Rows(12).Cells(1).Value = Elettr.Qprodtot.ToString("0.0")
                    .Rows(12).Cells(3).Value = Elettr.Qusedtot.ToString("0.0")
                    .Rows(12).Cells(4).Value = Elettr.QdelTot.ToString("0.0")
                    .Rows(12).Cells(5).Value = Elettr.QexpTot.ToString("0.0")
                    .Rows(12).Cells(6).Value = Elettr.QpRenTot.ToString("0.0")
                    .Rows(12).Cells(7).Value = Elettr.QpNrenTot.ToString("0.0")
            End Select

            ' Clearing the selection after filling leaves no cell highlighted once the grid is
            ' refreshed.
            .ClearSelection()

        End With
    End Sub

    ''' <summary>
    ''' Fills grdTrasp from impTrasp and then grdTraspRif from its Rif-suffixed members. The columns
    ''' are 0 Qin, 1 QelFV plus QelCG, 2 QpNren, 3 QpRen, 4 their sum, 5 QR as a percentage and 6
    ''' CO2, and no CO2 value is written in the Rif grid.
    ''' </summary>
    Private Sub ScriviTrasp()

        With grdTrasp

            For cont = 1 To 12
                .Rows(cont - 1).Cells(0).Value = Prog.edif.impTrasp.Qin(cont).ToString("0.0")
                ' Cell 1 merges two electricity sources into one figure, so QelFV 12.34 plus QelCG
                ' 5.00 shows 17.3.
                .Rows(cont - 1).Cells(1).Value = (Prog.edif.impTrasp.QelFV(cont) + Prog.edif.impTrasp.QelCG(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(2).Value = (Prog.edif.impTrasp.QpNren(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(3).Value = (Prog.edif.impTrasp.QpRen(cont)).ToString("0.0")
                ' Cell 4 is computed here as QpRen + QpNren rather than read from a stored member,
                ' so before rounding it equals the sum of cells 2 and 3.
                .Rows(cont - 1).Cells(4).Value = (Prog.edif.impTrasp.QpRen(cont) + Prog.edif.impTrasp.QpNren(cont)).ToString("0.0")
                ' QR is held as a fraction and scaled for display: 0.4567 * 100 = 45.67, shown as
                ' 45.7.
                .Rows(cont - 1).Cells(5).Value = (Prog.edif.impTrasp.QR(cont) * 100).ToString("0.0")
                .Rows(cont - 1).Cells(6).Value = (Prog.edif.impTrasp.CO2(cont)).ToString("0.0")
            Next
            ' Row 12 uses the annual Tot members of impTrasp, with the same sums and percentage
            ' scaling as the monthly rows.
            .Rows(12).Cells(0).Value = Prog.edif.impTrasp.QinTot.ToString("0.0")
            .Rows(12).Cells(1).Value = (Prog.edif.impTrasp.QelFVtot + Prog.edif.impTrasp.QelCGtot).ToString("0.0")
            .Rows(12).Cells(2).Value = Prog.edif.impTrasp.QpNrenTot.ToString("0.0")
            .Rows(12).Cells(3).Value = Prog.edif.impTrasp.QpRenTot.ToString("0.0")
            .Rows(12).Cells(4).Value = (Prog.edif.impTrasp.QpRenTot + Prog.edif.impTrasp.QpNrenTot).ToString("0.0")
            .Rows(12).Cells(5).Value = (Prog.edif.impTrasp.QRtot * 100).ToString("0.0")
            .Rows(12).Cells(6).Value = Prog.edif.impTrasp.CO2tot.ToString("0.0")
        End With
        ' The Rif grid mirrors the layout above but stops at cell 5, so any CO2 column in it is
        ' left untouched.
        With grdTraspRif
            For cont = 1 To 12
                .Rows(cont - 1).Cells(0).Value = Prog.edif.impTrasp.QinRif(cont).ToString("0.0")
                .Rows(cont - 1).Cells(1).Value = (Prog.edif.impTrasp.QelFVrif(cont) + Prog.edif.impTrasp.QelCGrif(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(2).Value = Prog.edif.impTrasp.QpNrenRif(cont).ToString("0.0")
                .Rows(cont - 1).Cells(3).Value = Prog.edif.impTrasp.QpRenRif(cont).ToString("0.0")
                .Rows(cont - 1).Cells(4).Value = (Prog.edif.impTrasp.QpRenRif(cont) + Prog.edif.impTrasp.QpNrenRif(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(5).Value = (Prog.edif.impTrasp.QRrif(cont) * 100).ToString("0.0")
            Next
            .Rows(12).Cells(0).Value = Prog.edif.impTrasp.QinTotRif.ToString("0.0")
            .Rows(12).Cells(1).Value = (Prog.edif.impTrasp.QelFVtotRif + Prog.edif.impTrasp.QelCGtotRif).ToString("0.0")
            .Rows(12).Cells(2).Value = Prog.edif.impTrasp.QpNrenTotRif.ToString("0.0")
            .Rows(12).Cells(3).Value = Prog.edif.impTrasp.QpRenTotRif.ToString("0.0")
            .Rows(12).Cells(4).Value = (Prog.edif.impTrasp.QpRenTotRif + Prog.edif.impTrasp.QpNrenTotRif).ToString("0.0")
            .Rows(12).Cells(5).Value = (Prog.edif.impTrasp.QRtotRif * 100).ToString("0.0")
        End With

    End Sub

    ''' <summary>
    ''' Uses the same layout and ordering as ScriviTrasp, applied to impIll and written to grdIllum
    ''' and grdIllumRif.
    ''' </summary>
    Private Sub ScriviIll()
        With grdIllum
            For cont = 1 To 12
                .Rows(cont - 1).Cells(0).Value = Prog.edif.impIll.Qin(cont).ToString("0.0")
                .Rows(cont - 1).Cells(1).Value = (Prog.edif.impIll.QelFV(cont) + Prog.edif.impIll.QelCG(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(2).Value = (Prog.edif.impIll.QpNren(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(3).Value = (Prog.edif.impIll.QpRen(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(4).Value = (Prog.edif.impIll.QpRen(cont) + Prog.edif.impIll.QpNren(cont)).ToString("0.0")
                ' As in the other grids, QR is scaled by 100, so 0.25 shows as 25.0.
                .Rows(cont - 1).Cells(5).Value = (Prog.edif.impIll.QR(cont) * 100).ToString("0.0")
                .Rows(cont - 1).Cells(6).Value = (Prog.edif.impIll.CO2(cont)).ToString("0.0")
            Next
            .Rows(12).Cells(0).Value = Prog.edif.impIll.QinTot.ToString("0.0")
            .Rows(12).Cells(1).Value = (Prog.edif.impIll.QelFVtot + Prog.edif.impIll.QelCGtot).ToString("0.0")
            .Rows(12).Cells(2).Value = Prog.edif.impIll.QpNrenTot.ToString("0.0")
            .Rows(12).Cells(3).Value = Prog.edif.impIll.QpRenTot.ToString("0.0")
            .Rows(12).Cells(4).Value = (Prog.edif.impIll.QpRenTot + Prog.edif.impIll.QpNrenTot).ToString("0.0")
            .Rows(12).Cells(5).Value = (Prog.edif.impIll.QRtot * 100).ToString("0.0")
            .Rows(12).Cells(6).Value = Prog.edif.impIll.CO2tot.ToString("0.0")
        End With
        ' grdIllumRif receives the Rif-suffixed members and no CO2 value, matching grdTraspRif.
        With grdIllumRif
            For cont = 1 To 12
                .Rows(cont - 1).Cells(0).Value = Prog.edif.impIll.QinRif(cont).ToString("0.0")
                .Rows(cont - 1).Cells(1).Value = (Prog.edif.impIll.QelFVrif(cont) + Prog.edif.impIll.QelCGrif(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(2).Value = Prog.edif.impIll.QpNrenRif(cont).ToString("0.0")
                .Rows(cont - 1).Cells(3).Value = Prog.edif.impIll.QpRenRif(cont).ToString("0.0")
                .Rows(cont - 1).Cells(4).Value = (Prog.edif.impIll.QpRenRif(cont) + Prog.edif.impIll.QpNrenRif(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(5).Value = (Prog.edif.impIll.QRrif(cont) * 100).ToString("0.0")
            Next
            .Rows(12).Cells(0).Value = Prog.edif.impIll.QinTotRif.ToString("0.0")
            .Rows(12).Cells(1).Value = (Prog.edif.impIll.QelFVtotRif + Prog.edif.impIll.QelCGtotRif).ToString("0.0")
            .Rows(12).Cells(2).Value = Prog.edif.impIll.QpNrenTotRif.ToString("0.0")
            .Rows(12).Cells(3).Value = Prog.edif.impIll.QpRenTotRif.ToString("0.0")
            .Rows(12).Cells(4).Value = (Prog.edif.impIll.QpRenTotRif + Prog.edif.impIll.QpNrenTotRif).ToString("0.0")
            .Rows(12).Cells(5).Value = (Prog.edif.impIll.QRtotRif * 100).ToString("0.0")
        End With

    End Sub

    ''' <summary>
    ''' Uses the same layout as ScriviTrasp and ScriviIll, applied to impVent and written to grdVent
    ''' and grdVentRif.
    ''' </summary>
    Private Sub ScriviVent()
        With grdVent
            For cont = 1 To 12
                .Rows(cont - 1).Cells(0).Value = Prog.edif.impVent.Qin(cont).ToString("0.0")
                .Rows(cont - 1).Cells(1).Value = (Prog.edif.impVent.QelFV(cont) + Prog.edif.impVent.QelCG(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(2).Value = (Prog.edif.impVent.QpNren(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(3).Value = (Prog.edif.impVent.QpRen(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(4).Value = (Prog.edif.impVent.QpRen(cont) + Prog.edif.impVent.QpNren(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(5).Value = (Prog.edif.impVent.QR(cont) * 100).ToString("0.0")
                .Rows(cont - 1).Cells(6).Value = (Prog.edif.impVent.CO2(cont)).ToString("0.0")
            Next
            ' The totals row again sums QelFVtot and QelCGtot into one cell and QpRenTot with
            ' QpNrenTot into cell 4, as the monthly rows do.
            .Rows(12).Cells(0).Value = Prog.edif.impVent.QinTot.ToString("0.0")
            .Rows(12).Cells(1).Value = (Prog.edif.impVent.QelFVtot + Prog.edif.impVent.QelCGtot).ToString("0.0")
            .Rows(12).Cells(2).Value = Prog.edif.impVent.QpNrenTot.ToString("0.0")
            .Rows(12).Cells(3).Value = Prog.edif.impVent.QpRenTot.ToString("0.0")
            .Rows(12).Cells(4).Value = (Prog.edif.impVent.QpRenTot + Prog.edif.impVent.QpNrenTot).ToString("0.0")
            .Rows(12).Cells(5).Value = (Prog.edif.impVent.QRtot * 100).ToString("0.0")
            .Rows(12).Cells(6).Value = Prog.edif.impVent.CO2tot.ToString("0.0")
        End With
        ' The Rif grid again fills only cells 0 to 5 of each row, with row 12 taken from the
        ' TotRif members.
        With grdVentRif
            For cont = 1 To 12
                .Rows(cont - 1).Cells(0).Value = Prog.edif.impVent.QinRif(cont).ToString("0.0")
                .Rows(cont - 1).Cells(1).Value = (Prog.edif.impVent.QelFVrif(cont) + Prog.edif.impVent.QelCGrif(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(2).Value = Prog.edif.impVent.QpNrenRif(cont).ToString("0.0")
                .Rows(cont - 1).Cells(3).Value = Prog.edif.impVent.QpRenRif(cont).ToString("0.0")
                .Rows(cont - 1).Cells(4).Value = (Prog.edif.impVent.QpRenRif(cont) + Prog.edif.impVent.QpNrenRif(cont)).ToString("0.0")
                .Rows(cont - 1).Cells(5).Value = (Prog.edif.impVent.QRrif(cont) * 100).ToString("0.0")
            Next
            .Rows(12).Cells(0).Value = Prog.edif.impVent.QinTotRif.ToString("0.0")
            .Rows(12).Cells(1).Value = (Prog.edif.impVent.QelFVtotRif + Prog.edif.impVent.QelCGtotRif).ToString("0.0")
            .Rows(12).Cells(2).Value = Prog.edif.impVent.QpNrenTotRif.ToString("0.0")
            .Rows(12).Cells(3).Value = Prog.edif.impVent.QpRenTotRif.ToString("0.0")
            .Rows(12).Cells(4).Value = (Prog.edif.impVent.QpRenTotRif + Prog.edif.impVent.QpNrenTotRif).ToString("0.0")
            .Rows(12).Cells(5).Value = (Prog.edif.impVent.QRtotRif * 100).ToString("0.0")
        End With

    End Sub
#End Region

End Class
