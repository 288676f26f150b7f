''' <summary>
''' Recalculates the shared building model in Prog.edif and shows its compliance checks across six
''' grids, colouring each project value green or red against its limit or reference. Activation
''' drives the flow: the model is recalculated until total EP settles, then the whole-building
''' certificate and each unit are calculated, and Carica fills the grids from those results. The
''' constructor builds the fixed rows and headers of GrdNzeb, GrdEp, GrdQR, GrdEta and GrdFV, and
''' the fill methods write into those rows by index. Only CaricaUI rebuilds its own rows. The nZEB
''' check box writes its state back into the shared model.
''' </summary>
Public Class FrmVerLegge
    Dim cert As New ClsCertificato
    Dim IDcert As Integer
    ''' <summary>
    ''' Runs on every activation, not only on first load, so returning to this form always shows
    ''' values recalculated from the current model.
    ''' </summary>
    Private Sub FrmVerLegge_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim oldEP As Double
        Dim delta As Double

        oldEP = Prog.edif.EPtot
        ' Starting delta at 1 forces at least one Calcola pass. The loop then repeats until EPtot
        ' changes by no more than 0.0001 between two passes. For example, 120.5 then 118.2 then
        ' 118.20005 stops after the third pass.
        delta = 1
        While delta > 0.0001
            Prog.edif.Calcola()
            delta = Math.Abs(Prog.edif.EPtot - oldEP)
            oldEP = Prog.edif.EPtot
        End While

        ' Runs only after the building-level loop has settled, so the certificate and unit results
        ' use the converged model. The grids read these results in Carica.
        Prog.edif.certEdif.Calcola()
        For i = 0 To Prog.edif.UnitImm.Count - 1
            Prog.edif.UnitImm(i).Calcola()
        Next
        ' Buttons are placed from the current column widths before the grids are filled. The same
        ' step runs again whenever GrdVerUI is resized.
        LocInfo()
        Carica()

        ErrAnom.SetIconAlignment(GrdEp, ErrorIconAlignment.TopRight)
    End Sub
    ''' <summary>
    ''' Each step fills a separate grid. All of them except CaricaUI rely on rows created in New.
    ''' CaricaEP also sets or clears the error icon on GrdEp.
    ''' </summary>
    Private Sub Carica()
        CaricaEP()
        CaricaEta()
        CaricaQR()
        CaricaFV()
        CaricaUI()
        CaricaNzeb()
    End Sub
    ''' <summary>
    ''' Clears and rebuilds the rows each time, one row per unit plus a final whole-building row.
    ''' With 3 units, rows 0 to 2 hold the units and row 3 holds the grey building row. Because the
    ''' rows are fresh, cells that AggiornaRigaUI skips stay blank.
    ''' </summary>
    Private Sub CaricaUI()
        With GrdVerUI
            .Rows.Clear()
            .Rows.Add(Prog.edif.UnitImm.Count + 1)

            For i = 0 To Prog.edif.UnitImm.Count - 1
                AggiornaRigaUI(i, Prog.edif.UnitImm(i))
            Next

            ' The building row is filled with the same layout as the units. Its description cell
            ' is then overwritten with a fixed label.
            AggiornaRigaUI(Prog.edif.UnitImm.Count, Prog.edif.certEdif)
            .Rows(Prog.edif.UnitImm.Count).Cells(0).Value = "Intero edificio"
            .Rows(Prog.edif.UnitImm.Count).DefaultCellStyle.BackColor = Color.LightGray

            .ClearSelection()
        End With
    End Sub

    ''' <summary>
    ''' Writes one row. Column 0 is the description, 1 and 2 are area and volume, 3 is S/V, 4 and 5
    ''' are H'T and its limit, 7 to 10 are the solar-area values, and 11 to 14 are the EP pairs.
    ''' Column 6 is not written. The parameter cert hides the form field of the same name inside
    ''' this method.
    ''' </summary>
    Private Sub AggiornaRigaUI(ByVal Index As Integer, ByRef cert As ClsCertificato)
        With GrdVerUI.Rows(Index)

            .Cells(0).Value = cert.Descr
            'superficie
            If Prog.edif.bMisInt = 1 Then
                .Cells(1).Value = cert.SupL.ToString
            Else
                .Cells(1).Value = cert.Sup.ToString("0.0")
            End If
            .Cells(2).Value = cert.VolL.ToString("0.0")
            .Cells(3).Value = cert.SV.ToString("0.00")
            .Cells(4).Value = cert.H1T.ToString("0.00")
            ' The limit comes from Prog.H1Tlim using the row's S/V and SupVsup. The check passes
            ' on equality, so H1T 0.55 against a limit of 0.55 is green.
            Dim H1Tlim As Double = Prog.H1Tlim(cert.SV, cert.SupVsup)
            .Cells(5).Value = H1Tlim.ToString("0.00")
            If cert.H1T <= H1Tlim Then
                .Cells(4).Style.BackColor = Color.Green
            Else
                .Cells(4).Style.BackColor = Color.Red
            End If
            'aree solari
            .Cells(7).Value = cert.AsolEst.ToString("0.00")
            .Cells(8).Value = cert.AreaN.ToString("0.00")
            ' The ratio is written only when AreaN is positive, which avoids dividing by zero.
            ' Otherwise cells 9 and 10 stay blank. For example, AsolEst 2.4 over AreaN 80 gives
            ' 0.030, which is compared with AsolLim for the row's Bresid value.
            If cert.AreaN > 0 Then
                .Cells(9).Value = (cert.AsolEst / cert.AreaN).ToString("0.000")
                .Cells(10).Value = Prog.AsolLim(cert.Bresid).ToString("0.000")
                If cert.AsolEst / cert.AreaN <= Prog.AsolLim(cert.Bresid) Then
                    .Cells(9).Style.BackColor = Color.Green
                Else
                    .Cells(9).Style.BackColor = Color.Red
                End If
            End If
            'EP
            .Cells(11).Value = cert.EPHnd.ToString("0.00")
            ' Heating and cooling EP pass when they are at or below their own reference values.
            ' Only the project cells (11 and 13) are coloured, not the reference cells.
            If cert.EPHnd <= cert.EPHndRif Then
                .Cells(11).Style.BackColor = Color.Green
            Else
                .Cells(11).Style.BackColor = Color.Red
            End If
            .Cells(12).Value = cert.EPHndRif.ToString("0.00")
            .Cells(13).Value = cert.EPCnd.ToString("0.00")
            If cert.EPCnd <= cert.EPCndRif Then
                .Cells(13).Style.BackColor = Color.Green
            Else
                .Cells(13).Style.BackColor = Color.Red
            End If
            .Cells(14).Value = cert.EPCndRif.ToString("0.00")
        End With
    End Sub

    ''' <summary>
    ''' Row 0 shows the project Wpv. Rows 1 to 3 show FotoVoltTot(0) to FotoVoltTot(2). A limit row
    ''' is green only when Wpv is strictly greater than that limit, so equality is red, unlike the
    ''' less-or-equal rule in AggiornaRigaUI. Row 0 itself is never coloured.
    ''' </summary>
    Private Sub CaricaFV()
        With GrdFV

            .Rows(0).Cells(0).Value = (Prog.edif.FotoVoltTot.Wpv).ToString("0.00")
            For i = 0 To 2
                .Rows(i + 1).Cells(0).Value = (Prog.edif.FotoVoltTot(i)).ToString("0.00")
                If Prog.edif.FotoVoltTot.Wpv > Prog.edif.FotoVoltTot(i) Then
                    .Rows(i + 1).Cells(0).Style.BackColor = Color.Green
                Else
                    .Rows(i + 1).Cells(0).Style.BackColor = Color.Red
                End If
                .Rows(i + 1).Cells(0).Style.ForeColor = Color.White
            Next
            ' Copying the normal colours into the selection colours keeps a clicked cell from
            ' losing its pass/fail colour.
            For i = 0 To 3
                .Rows(i).Cells(0).Style.SelectionBackColor = .Rows(i).Cells(0).Style.BackColor
                .Rows(i).Cells(0).Style.SelectionForeColor = .Rows(i).Cells(0).Style.ForeColor
            Next
            .ClearSelection()

        End With
    End Sub
    ''' <summary>
    ''' The certificate indexer is read for 1 to 5 and mapped to grid rows 0 to 4. A value of
    ''' exactly 1 shows "Sì" in green, and any other value shows "No" in red.
    ''' </summary>
    Private Sub CaricaNzeb()
        With GrdNzeb
            Dim Line As Integer
            For Line = 1 To 5
                If Prog.edif.certEdif(Line) = 1 Then
                    GrdNzeb.Rows(Line - 1).Cells(0).Value = "Sì"
                    GrdNzeb.Rows(Line - 1).Cells(0).Style.BackColor = Color.Green
                Else
                    GrdNzeb.Rows(Line - 1).Cells(0).Value = "No"
                    GrdNzeb.Rows(Line - 1).Cells(0).Style.BackColor = Color.Red
                End If
                ' Only the background is copied to the selection style. The white text comes from
                ' the column default set in New.
                GrdNzeb.Rows(Line - 1).Cells(0).Style.SelectionBackColor = GrdNzeb.Rows(Line - 1).Cells(0).Style.BackColor
            Next
            .ClearSelection()
            ' BnZeb 0 leaves the box unchecked and disabled, 1 unchecked but enabled, and 2
            ' checked. Any other value leaves the box and picture as they were. Assigning Checked
            ' raises ChkNzero_CheckedChanged whenever the value actually changes.
            Select Case Prog.edif.certEdif.BnZeb
                Case 0
                    ChkNzero.Checked = False
                    ChkNzero.Enabled = False
                    picNzeb.Image = My.Resources.checkNver
                Case 1
                    ChkNzero.Checked = False
                    ChkNzero.Enabled = True
                    picNzeb.Image = My.Resources.checkNver
                Case 2
                    ChkNzero.Checked = True
                    ChkNzero.Enabled = True
                    picNzeb.Image = My.Resources.checkVer
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Rows 0, 1 and 2 hold the heating, cooling and hot-water efficiencies as percentages with one
    ''' decimal, so 0.853 shows as 85.3. The same rule is written out three times for the three
    ''' services.
    ''' </summary>
    Private Sub CaricaEta()
        With GrdEta
            .Rows(0).Cells(0).Value = (100 * Prog.edif.certEdif.EtaHgl).ToString("0.0")
            .Rows(0).Cells(1).Value = (100 * Prog.edif.certEdif.etaHglRif).ToString("0.0")
            ' When project and reference sum to zero, both cells are shown white on black with no
            ' verdict. Otherwise both cells turn green only when the project value is strictly
            ' greater than the reference, and red otherwise.
            If Prog.edif.certEdif.EtaHgl + Prog.edif.certEdif.etaHglRif = 0 Then
                .Rows(0).Cells(0).Style.BackColor = Color.White
                .Rows(0).Cells(1).Style.BackColor = Color.White
                .Rows(0).Cells(0).Style.ForeColor = Color.Black
                .Rows(0).Cells(1).Style.ForeColor = Color.Black
            Else
                .Rows(0).Cells(0).Style.ForeColor = Color.White
                .Rows(0).Cells(1).Style.ForeColor = Color.White
                If Prog.edif.certEdif.EtaHgl > Prog.edif.certEdif.etaHglRif Then
                    .Rows(0).Cells(0).Style.BackColor = Color.Green
                    .Rows(0).Cells(1).Style.BackColor = Color.Green
                Else
                    .Rows(0).Cells(0).Style.BackColor = Color.Red
                    .Rows(0).Cells(1).Style.BackColor = Color.Red
                End If
            End If

            .Rows(1).Cells(0).Value = (100 * Prog.edif.certEdif.EtaCgl).ToString("0.0")
            .Rows(1).Cells(1).Value = (100 * Prog.edif.certEdif.etaCglRif).ToString("0.0")
            If Prog.edif.certEdif.EtaCgl + Prog.edif.certEdif.etaCglRif = 0 Then
                .Rows(1).Cells(0).Style.BackColor = Color.White
                .Rows(1).Cells(1).Style.BackColor = Color.White
                .Rows(1).Cells(0).Style.ForeColor = Color.Black
                .Rows(1).Cells(1).Style.ForeColor = Color.Black
            Else
                .Rows(1).Cells(0).Style.ForeColor = Color.White
                .Rows(1).Cells(1).Style.ForeColor = Color.White
                If Prog.edif.certEdif.EtaCgl > Prog.edif.certEdif.etaCglRif Then
                    .Rows(1).Cells(0).Style.BackColor = Color.Green
                    .Rows(1).Cells(1).Style.BackColor = Color.Green
                Else
                    .Rows(1).Cells(0).Style.BackColor = Color.Red
                    .Rows(1).Cells(1).Style.BackColor = Color.Red
                End If
            End If

            .Rows(2).Cells(0).Value = (100 * Prog.edif.certEdif.EtaWgl).ToString("0.0")
            .Rows(2).Cells(1).Value = (100 * Prog.edif.certEdif.etaWglRif).ToString("0.0")
            If Prog.edif.certEdif.EtaWgl + Prog.edif.certEdif.etaWglRif = 0 Then
                .Rows(2).Cells(0).Style.BackColor = Color.White
                .Rows(2).Cells(1).Style.BackColor = Color.White
                .Rows(2).Cells(0).Style.ForeColor = Color.Black
                .Rows(2).Cells(1).Style.ForeColor = Color.Black
            Else
                .Rows(2).Cells(0).Style.ForeColor = Color.White
                .Rows(2).Cells(1).Style.ForeColor = Color.White
                If Prog.edif.certEdif.EtaWgl > Prog.edif.certEdif.etaWglRif Then
                    .Rows(2).Cells(0).Style.BackColor = Color.Green
                    .Rows(2).Cells(1).Style.BackColor = Color.Green
                Else
                    .Rows(2).Cells(0).Style.BackColor = Color.Red
                    .Rows(2).Cells(1).Style.BackColor = Color.Red
                End If
            End If

            ' Keeps the verdict colours and text colours visible while a cell is selected.
            For i = 0 To 2
                For j = 0 To 1
                    .Rows(i).Cells(j).Style.SelectionBackColor = .Rows(i).Cells(j).Style.BackColor
                    .Rows(i).Cells(j).Style.SelectionForeColor = .Rows(i).Cells(j).Style.ForeColor
                Next
            Next

        End With
    End Sub
    ''' <summary>
    ''' Column 0 compares 100·QR28 with QRlim(1) to QRlim(3) in rows 1 to 3. Column 1 compares
    ''' 100·QRW with QRlim(0) in all three of those rows. Row 4 checks both columns against
    ''' QRlim(4). A cell is green only when the project share is strictly greater than the limit.
    ''' For example, QR28 0.52 gives 52.0, which is green against a limit of 50 and red against 52.
    ''' </summary>
    Private Sub CaricaQR()
        With GrdQR
            .Rows(0).Cells(0).Value = (100 * Prog.edif.certEdif.QR28).ToString("0.0")
            .Rows(0).Cells(1).Value = (100 * Prog.edif.certEdif.QRW).ToString("0.0")
            For i = 1 To 3
                If (100 * Prog.edif.certEdif.QR28) > QRlim(i) Then
                    .Rows(i).Cells(0).Style.BackColor = Color.Green
                Else
                    .Rows(i).Cells(0).Style.BackColor = Color.Red
                End If
                If (100 * Prog.edif.certEdif.QRW) > QRlim(0) Then
                    .Rows(i).Cells(1).Style.BackColor = Color.Green
                Else
                    .Rows(i).Cells(1).Style.BackColor = Color.Red
                End If
            Next
            ' Both project shares are checked against the same QRlim(4), which matches the two
            ' cells New writes in row 4.
            If (100 * Prog.edif.certEdif.QR28) > QRlim(4) Then
                .Rows(4).Cells(0).Style.BackColor = Color.Green
            Else
                .Rows(4).Cells(0).Style.BackColor = Color.Red
            End If
            If (100 * Prog.edif.certEdif.QRW) > QRlim(4) Then
                .Rows(4).Cells(1).Style.BackColor = Color.Green
            Else
                .Rows(4).Cells(1).Style.BackColor = Color.Red
            End If

            .ClearSelection()

            For i = 0 To 4
                For j = 0 To 1
                    .Rows(i).Cells(j).Style.SelectionBackColor = .Rows(i).Cells(j).Style.BackColor
                    .Rows(i).Cells(j).Style.SelectionForeColor = .Rows(i).Cells(j).Style.ForeColor
                Next
            Next
        End With
    End Sub
    Private Sub CaricaAsol()
    End Sub
    ''' <summary>
    ''' The rows are: 0 project, 1 minimum-requirements reference, 2 the 2019/2021 reference
    ''' (visible only when bAnnoRif is 0), 3 the classification reference, and 4 the DLgs 199/2021
    ''' reference. Rows 2 and 3 both show the classification values. Row 4 fills only columns 0 to
    ''' 2, with column 2 taken from EPnren199.
    ''' </summary>
    Private Sub CaricaEP()

        With GrdEp

            .Rows(0).Cells(0).Value = Prog.edif.certEdif.EPHnd.ToString("0.00")
            .Rows(0).Cells(1).Value = Prog.edif.certEdif.EPCnd.ToString("0.00")
            .Rows(0).Cells(2).Value = Prog.edif.certEdif.EPnren.ToString("0.00")
            .Rows(0).Cells(3).Value = Prog.edif.certEdif.EPtot.ToString("0.00")
            .Rows(1).Cells(0).Value = Prog.edif.certEdif.EPHndRif.ToString("0.00")
            .Rows(1).Cells(1).Value = Prog.edif.certEdif.EPCndRif.ToString("0.00")
            .Rows(1).Cells(2).Value = Prog.edif.certEdif.EPnrenRif.ToString("0.00")
            .Rows(1).Cells(3).Value = Prog.edif.certEdif.EPtotRif.ToString("0.00")

            If Prog.edif.bAnnoRif = 0 Then
                .Rows(2).Visible = True
                .Rows(2).Cells(0).Value = Prog.edif.certEdif.EPHndClass.ToString("0.00")
                .Rows(2).Cells(1).Value = Prog.edif.certEdif.EPCndClass.ToString("0.00")
                .Rows(2).Cells(2).Value = Prog.edif.certEdif.EPnrenClass.ToString("0.00")
                .Rows(2).Cells(3).Value = Prog.edif.certEdif.EPtotClass.ToString("0.00")
            Else
                .Rows(2).Visible = False
            End If
            .Rows(3).Cells(0).Value = Prog.edif.certEdif.EPHndClass.ToString("0.00")
            .Rows(3).Cells(1).Value = Prog.edif.certEdif.EPCndClass.ToString("0.00")
            .Rows(3).Cells(2).Value = Prog.edif.certEdif.EPnrenClass.ToString("0.00")
            .Rows(3).Cells(3).Value = Prog.edif.certEdif.EPtotClass.ToString("0.00")

            .Rows(4).Cells(0).Value = Prog.edif.certEdif.EPHndClass.ToString("0.00")
            .Rows(4).Cells(1).Value = Prog.edif.certEdif.EPCndClass.ToString("0.00")
            .Rows(4).Cells(2).Value = Prog.edif.certEdif.EPnren199.ToString("0.00")

            .Rows(0).Cells(0).Style.ForeColor = Color.White
            .Rows(1).Cells(0).Style.ForeColor = Color.White
            .Rows(0).Cells(1).Style.ForeColor = Color.White
            .Rows(1).Cells(1).Style.ForeColor = Color.White
            .Rows(0).Cells(3).Style.ForeColor = Color.White
            .Rows(1).Cells(3).Style.ForeColor = Color.White
            .Rows(0).Cells(2).Style.ForeColor = Color.White
            .Rows(4).Cells(2).Style.ForeColor = Color.White

            ' Each project/reference pair is coloured together: both cells turn red when the
            ' project is strictly greater, and green otherwise. Non-renewable EP is judged against
            ' the DLgs 199 value in row 4, not against row 1.
            If Prog.edif.certEdif.EPHnd > Prog.edif.certEdif.EPHndRif Then
                .Rows(0).Cells(0).Style.BackColor = Color.Red
                .Rows(1).Cells(0).Style.BackColor = Color.Red
            Else
                .Rows(0).Cells(0).Style.BackColor = Color.Green
                .Rows(1).Cells(0).Style.BackColor = Color.Green
            End If
            If Prog.edif.certEdif.EPCnd > Prog.edif.certEdif.EPCndRif Then
                .Rows(0).Cells(1).Style.BackColor = Color.Red
                .Rows(1).Cells(1).Style.BackColor = Color.Red
            Else
                .Rows(0).Cells(1).Style.BackColor = Color.Green
                .Rows(1).Cells(1).Style.BackColor = Color.Green
            End If
            If Prog.edif.certEdif.EPtot > Prog.edif.certEdif.EPtotRif Then
                .Rows(0).Cells(3).Style.BackColor = Color.Red
                .Rows(1).Cells(3).Style.BackColor = Color.Red
            Else
                .Rows(0).Cells(3).Style.BackColor = Color.Green
                .Rows(1).Cells(3).Style.BackColor = Color.Green
            End If
            If Prog.edif.certEdif.EPnren > Prog.edif.certEdif.EPnren199 Then
                .Rows(0).Cells(2).Style.BackColor = Color.Red
                .Rows(4).Cells(2).Style.BackColor = Color.Red
            Else
                .Rows(0).Cells(2).Style.BackColor = Color.Green
                .Rows(4).Cells(2).Style.BackColor = Color.Green
            End If

            ' Only rows 0 to 3 get selection colours, so a selected row-4 cell shows the grid's
            ' default selection style.
            For i = 0 To 3
                For j = 0 To 3
                    .Rows(i).Cells(j).Style.SelectionBackColor = .Rows(i).Cells(j).Style.BackColor
                    .Rows(i).Cells(j).Style.SelectionForeColor = .Rows(i).Cells(j).Style.ForeColor
                Next
            Next

        End With
        ' Non-renewable EP above 1500 raises a warning icon on the grid. Passing an empty string
        ' clears any earlier warning, so the icon follows the latest recalculation.
        If Prog.edif.certEdif.EPnren > 1500 Then
            ErrAnom.SetError(GrdEp, "Il valore di EPnren sembra essere anomalo. Controllare i dati inseriti.")
        Else
            ErrAnom.SetError(GrdEp, "")
        End If
    End Sub
    ''' <summary>
    ''' InitializeComponent must run first, because every step after it touches designer controls.
    ''' The fixed row counts created here (5, 5, 5, 3 and 4) are the rows the Carica methods index
    ''' directly.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Prog.ColForm(Me)
        MdiParent = FrmMainLeto
        Size = FrmMainLeto.MisuraInt
        BtnInfoH1T.BackColor = Color.White
        BtnInfoAsol.BackColor = Color.White

        With GrdVerUI
            ' These are the columns that AggiornaRigaUI paints green or red, so their text is
            ' white to stay readable.
            .Columns(4).DefaultCellStyle.ForeColor = Color.White
            .Columns(9).DefaultCellStyle.ForeColor = Color.White
            .Columns(11).DefaultCellStyle.ForeColor = Color.White
            .Columns(13).DefaultCellStyle.ForeColor = Color.White
        End With

        With GrdNzeb

            ' The header numbers 1 to 5 match the certificate indexes that CaricaNzeb reads into
            ' rows 0 to 4.
            .Rows.Add(5)
            .Rows(0).HeaderCell.Value = "1) H't"
            .Rows(1).HeaderCell.Value = "2) Asol,est/Asup utile"
            .Rows(2).HeaderCell.Value = "3) EP_H,nd e EP_C,nd"
            .Rows(3).HeaderCell.Value = "4) EP_gl,tot"
            .Rows(4).HeaderCell.Value = "5) η_H, η_W, η_C"
            .Columns(0).DefaultCellStyle.ForeColor = Color.White
        End With

        With GrdEp
            .Rows.Add(5)
            .Rows(0).HeaderCell.Value = "Edificio di progetto"
            .Rows(1).HeaderCell.Value = "Edificio riferimento requisiti minimi"
            .Rows(2).HeaderCell.Value = "Edificio riferimento 2019/2021"
            .Rows(3).HeaderCell.Value = "Edificio riferimento classificazione"
            .Rows(4).HeaderCell.Value = "Edificio riferimento DLgs 199/2021"
            For i = 0 To 4
                .Rows(i).Height = 30
            Next
        End With


        With GrdQR
            .Rows.Add(5)


            .Rows(0).HeaderCell.Value = "Di progetto"
            .Rows(1).HeaderCell.Value = "Limite 2012"
            .Rows(2).HeaderCell.Value = "Limite 2014"
            .Rows(3).HeaderCell.Value = "Limite 2017"
            .Rows(4).HeaderCell.Value = "Limite 2022"

            ' The limit values are written only once, here. The water column of rows 1 to 3
            ' repeats QRlim(0), which is the value CaricaQR compares against.
            .Rows(1).Cells(0).Value = QRlim(1).ToString
            .Rows(1).Cells(1).Value = QRlim(0).ToString

            .Rows(2).Cells(0).Value = QRlim(2).ToString
            .Rows(2).Cells(1).Value = QRlim(0).ToString

            .Rows(3).Cells(0).Value = QRlim(3).ToString
            .Rows(3).Cells(1).Value = QRlim(0).ToString

            .Rows(4).Cells(0).Value = QRlim(4).ToString
            .Rows(4).Cells(1).Value = QRlim(4).ToString

            For i = 1 To 4
                .Rows(i).DefaultCellStyle.ForeColor = Color.White
            Next
        End With


        With GrdEta
            .Rows.Add(3)
            .Rows(0).HeaderCell.Value = "Riscaldamento"
            .Rows(1).HeaderCell.Value = "Raffrescamento"
            .Rows(2).HeaderCell.Value = "ACS"
            ' The whole grid defaults to white text. CaricaEta switches cells to black only when
            ' no value is present.
            .DefaultCellStyle.ForeColor = Color.White
        End With
        GrdEta.Columns("Column7").DefaultCellStyle.ForeColor = Color.White
        With GrdFV
            .Rows.Add(4)

            .Rows(0).HeaderCell.Value = "Di progetto"
            .Rows(1).HeaderCell.Value = "Limite fino 2016"
            .Rows(2).HeaderCell.Value = "Limite dal 2017"
            .Rows(3).HeaderCell.Value = "Limite dal 2022"
            ' Only the limit rows get white text, because row 0 is never coloured in CaricaFV.
            For i = 1 To 3
                .Rows(i).DefaultCellStyle.ForeColor = Color.White
            Next

        End With


    End Sub
    ''' <summary>
    ''' Hides this form instead of closing it, so the instance and its filled grids remain until the
    ''' next activation refills them.
    ''' </summary>
    Private Sub BtnRel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Hide()
        FrmSelRel.Show()
    End Sub

    Private Sub BtnInfoH1T_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInfoH1T.Click
        FrmInfo.ApriInfo("PnlH1T")
    End Sub
    Private Sub BtnInfoAsol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInfoAsol.Click
        FrmInfo.ApriInfo("PnlAsol")
    End Sub
    ''' <summary>
    ''' Writes 2 when checked and 1 when unchecked, never 0. It also runs when CaricaNzeb assigns
    ''' Checked and the value changes. In cases 1 and 2 that write-back stores the same value
    ''' CaricaNzeb just read.
    ''' </summary>
    Private Sub ChkNzero_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkNzero.CheckedChanged
        If ChkNzero.Checked Then
            Prog.edif.certEdif.BnZeb = 2
            picNzeb.Image = My.Resources.checkVer
        Else
            Prog.edif.certEdif.BnZeb = 1
            picNzeb.Image = My.Resources.checkNver
        End If
    End Sub

    Private Sub GrdNzeb_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdNzeb.CellContentClick

    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub FrmVerLegge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub GrdVerUI_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdVerUI.CellContentClick

    End Sub

    ''' <summary>
    ''' Column widths can change with the grid size, so the info buttons are placed again.
    ''' </summary>
    Private Sub GrdVerUI_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrdVerUI.Resize

        LocInfo()
    End Sub
    ''' <summary>
    ''' The H'T button goes to the left edge of column 4: grid left, plus row-header width, plus the
    ''' widths of columns 0 to 3. For example, 10 + 40 + 4·80 = 370. Adding the widths of columns 4
    ''' to 8 then gives the left edge of column 9, the solar-area ratio, for the second button.
    ''' </summary>
    Private Sub LocInfo()

        Dim ptr As Integer = GrdVerUI.Left + GrdVerUI.RowHeadersWidth
        For i = 0 To 3
            ptr += GrdVerUI.Columns(i).Width
        Next
        BtnInfoH1T.Left = ptr
        For i = 4 To 8
            ptr += GrdVerUI.Columns(i).Width
        Next
        BtnInfoAsol.Left = ptr
    End Sub
    Private Sub GrdFV_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdFV.CellContentClick

    End Sub


    Private Sub GrdQR_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdQR.CellContentClick

    End Sub

    Private Sub GrdEp_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdEp.CellContentClick

    End Sub

    Private Sub GrdEta_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdEta.CellContentClick

    End Sub
End Class
