' Edits a ClsPompaC held in pdc. Carica copies its fields into text boxes, combos and two grids
' each time the form is activated, and every change handler writes its edit straight back into
' pdc, so there is no separate commit step. Choosing the cold source or hot sink runs
' CaricaCorrEta, which shows one of four correction group boxes depending on whether IndElemIn and
' IndElemOut equal 2, and syncs check boxes and text boxes with pdc. GrafEER draws the EERrif
' values as a curve in a picture box. OK hides the form only after checks on pdc; Cancel clears
' descr and hides.
Partial Public Class FrmPompaCprog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public so a caller can assign a filled instance before showing the form and read it back
    ''' after Hide; every handler writes into this object directly.
    ''' </summary>
    Public pdc As New ClsPompaC

    ''' <summary>
    ''' Setting SelectedIndex and Text here raises the change handlers, so loading also writes the
    ''' same values back into pdc and runs CaricaCorrEta and GrafEER. pdc indices are 1-based and
    ''' combo indices 0-based, hence the -1; a stored 0 becomes SelectedIndex -1, which every combo
    ''' handler ignores through its &lt; 0 guard.
    ''' </summary>
    Private Sub Carica()

        With pdc
            'identificazione
            txtDescr.Text = .descr
            ' The fuel combo is set first and only for types above 1, because setting cboTipo on
            ' the next line runs CboTipo_SelectedIndexChanged, which copies cboCombust's current
            ' selection into IndCombust for types 2 and 3.
            If pdc.TipoGen > 1 Then cboCombust.SelectedIndex = pdc.IndCombust - 1
            cboTipo.SelectedIndex = pdc.TipoGen - 1
            ' Bmod is stored 0-based, unlike the other combo fields, so no offset is applied.
            cboFunz.SelectedIndex = pdc.Bmod
            ' Each of these two assignments runs CaricaCorrEta through its handler; only the sink
            ' handler also redraws the EER graph.
            cboSorgFd.SelectedIndex = pdc.IndElemIn - 1
            cboPozzoCd.SelectedIndex = pdc.IndElemOut - 1

            ' Month i of ThetaIn/ThetaOut goes to row i-1, so grdTemp must already hold at least
            ' 12 rows when this runs.
            For i As Integer = 1 To 12
                grdTemp.Rows(i - 1).Cells(0).Value = .ThetaIn(i).ToString("0.00")
                grdTemp.Rows(i - 1).Cells(1).Value = .ThetaOut(i).ToString("0.00")
            Next i

            ' Only EERrif(1) to EERrif(4) are editable, one per row built in the constructor;
            ' entries 5 to 10, which GrafEER also plots, are not shown here.
            For i As Integer = 1 To 4
                grdEER.Rows(i - 1).Cells(0).Value = .EERrif(i).ToString
            Next i

            'efficienze
            txtGUE.Text = .GUE.ToString
            txtPhiPn.Text = .PhiPn.ToString

            'energia aux e interna
            txtWint.Text = .Wint.ToString
            txtWaux.Text = .Waux.ToString

            'anno catasto
            txtAnno.Text = .Anno.ToString
            txtCatasto.Text = .catasto
        End With

    End Sub
    ''' <summary>
    ''' Grid layout is prepared once here, so Carica and the cell-edit handlers can index rows
    ''' directly without adding them.
    ''' </summary>
    Sub New()

        ' Chiamata richiesta dalla finestra di progettazione
        InitializeComponent()

        'colore di sfondo 
        'colore da impostazioni
        Prog.ColForm(Me)

        'colori grigl temp
        grdTemp.DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        grdTemp.DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText

        'nomi colonne griglia temperature
        torvemex.base.ZenvozoForm.MesiGrd(grdTemp, 0)

        'preparazione grid EER
        With grdEER
            ' Four rows are added, and row r maps to EERrif(r+1), so EERrif(1) is the 100% value
            ' and EERrif(4) the 25% value.
            .Rows.Add(4)
            .Rows(0).HeaderCell.Value = "100%"
            .Rows(1).HeaderCell.Value = "75%"
            .Rows(2).HeaderCell.Value = "50%"
            .Rows(3).HeaderCell.Value = "25%"
            .TopLeftHeaderCell.Value = "Fattori di carico"
        End With

    End Sub
    ''' <summary>
    ''' Activated fires every time the form regains focus, not just on first show, so Carica reloads
    ''' all controls from pdc each time; since handlers write on every change, the reload shows the
    ''' same data.
    ''' </summary>
    Private Sub FrmPompaCprog_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Carica()
    End Sub
    ''' <summary>
    ''' TipoGen is the combo index + 1. Both EER and GUE panels are hidden first so only the panels
    ''' of the chosen type end up visible.
    ''' </summary>
    Private Sub CboTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipo.SelectedIndexChanged
        If cboTipo.SelectedIndex < 0 Then Exit Sub
        pdc.TipoGen = cboTipo.SelectedIndex + 1
        pnlEER.Visible = False
        pnlGUE.Visible = False
        ' Type 1 shows EER only, type 2 shows fuel and GUE, type 3 shows EER and fuel; in case 3
        ' the later assignment wins, so the fuel panel is visible.
        Select Case pdc.TipoGen
            Case 1 'elettrica a compr elettrico
                pnlCombust.Visible = False
                pnlEER.Visible = True
            Case 2 'termica gas
                pnlCombust.Visible = True
                ' With no fuel selected, SelectedIndex is -1 and IndCombust becomes 0.
                pdc.IndCombust = cboCombust.SelectedIndex + 1
                pnlGUE.Visible = True
            Case 3 'Termica ad assorbimento
                pnlCombust.Visible = False
                pnlEER.Visible = True
                pnlCombust.Visible = True
                pdc.IndCombust = cboCombust.SelectedIndex + 1
        End Select
    End Sub
    Private Sub CboFunz_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFunz.SelectedIndexChanged
        If cboFunz.SelectedIndex < 0 Then Exit Sub
        pdc.Bmod = cboFunz.SelectedIndex
    End Sub
    Private Sub CboSorgFd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSorgFd.SelectedIndexChanged
        If cboSorgFd.SelectedIndex < 0 Then Exit Sub
        ' CaricaCorrEta reads both IndElemIn and IndElemOut, so the new value is stored before
        ' calling it.
        pdc.IndElemIn = cboSorgFd.SelectedIndex + 1
        CaricaCorrEta()
        ' With defaults enabled, the grid is refilled from whatever ThetaIn/ThetaOut pdc holds
        ' after the source change.
        If chkThetaDefault.Checked Then 'resetta le temp default
            For i As Integer = 1 To 12
                grdTemp.Rows(i - 1).Cells(0).Value = pdc.ThetaIn(i).ToString("0.00")
                grdTemp.Rows(i - 1).Cells(1).Value = pdc.ThetaOut(i).ToString("0.00")
            Next i
        End If


    End Sub
    ''' <summary>
    ''' Same steps as the source handler, plus a redraw of the EER graph at the end.
    ''' </summary>
    Private Sub CboPozzoCd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPozzoCd.SelectedIndexChanged
        If cboPozzoCd.SelectedIndex < 0 Then Exit Sub
        pdc.IndElemOut = cboPozzoCd.SelectedIndex + 1
        CaricaCorrEta()
        If chkThetaDefault.Checked Then 'resetta le temp default
            For i As Integer = 1 To 12
                grdTemp.Rows(i - 1).Cells(0).Value = pdc.ThetaIn(i).ToString("0.00")
                grdTemp.Rows(i - 1).Cells(1).Value = pdc.ThetaOut(i).ToString("0.00")
            Next i
        End If

        'Grafico EER
        GrafEER(picEER)
    End Sub
    ''' <summary>
    ''' Checks run on pdc, not on the controls, so they rely on the handlers having already written
    ''' each value; 0 means unset because the combo handlers store index + 1. The first failing
    ''' check shows a message, focuses its control and leaves the form open.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If pdc.descr = "" Then
            MessageBox.Show("Inserire la descrizione")
            txtDescr.Focus()
            Exit Sub
        End If

        If pdc.TipoGen = 0 Then
            MessageBox.Show("Selezionare il tipo di pompa di calore")
            cboTipo.Focus()
            Exit Sub
        End If

        If pdc.IndElemIn = 0 Then
            MessageBox.Show("Selezionare la sorgente fredda")
            cboSorgFd.Focus()
            Exit Sub
        End If
        If pdc.IndElemOut = 0 Then
            MessageBox.Show("Selezionare il pozzo caldo")
            cboPozzoCd.Focus()
            Exit Sub
        End If
        ' Hide rather than Close keeps the form and pdc alive for the caller to read.
        Me.Hide()
    End Sub
    Private Sub BtnAnn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnn.Click
        ' An empty descr is exactly what OK refuses, so it tells a cancelled form apart from a
        ' confirmed one.
        pdc.descr = ""
        Me.Hide()
    End Sub
    Private Sub CboCombust_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCombust.SelectedIndexChanged
        If cboCombust.SelectedIndex < 0 Then Exit Sub
        pdc.IndCombust = cboCombust.SelectedIndex + 1
    End Sub
    Private Sub TxtDescr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescr.TextChanged
        ' The text is trimmed, so a description of only spaces counts as empty at OK.
        pdc.descr = txtDescr.Text.Trim
    End Sub
    Private Sub GrdTemp_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTemp.CellEndEdit
        ' Events on header cells carry index -1 and are ignored.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        ' ValCella is given the cell value with arguments 0, -1, 0 before the value is read back
        ' and parsed.
        torvemex.base.ZenvozoForm.ValCella(grdTemp.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, 0, -1, 0)
        ' Row r maps to month r+1; column 0 feeds ThetaIn and any other column feeds ThetaOut.
        If e.ColumnIndex = 0 Then
            pdc.ThetaIn(e.RowIndex + 1) = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(grdTemp.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
        Else
            pdc.ThetaOut(e.RowIndex + 1) = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(grdTemp.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
        End If
    End Sub
    ''' <summary>
    ''' One key filter shared by four numeric boxes; each typed key is replaced by what Reali
    ''' returns for it.
    ''' </summary>
    Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWint.KeyPress, txtWaux.KeyPress, txtPhiPn.KeyPress, txtGUE.KeyPress
        e.KeyChar = torvemex.base.ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    Private Sub TxtWint_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWint.TextChanged
        ' The text goes through VirgPunto and then Val on every keystroke, so pdc always holds the
        ' parse of what is currently typed, even mid-entry.
        pdc.Wint = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txtWint.Text))
    End Sub
    Private Sub TxtWaux_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWaux.TextChanged
        pdc.Waux = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txtWaux.Text))
    End Sub
    ''' <summary>
    ''' Checked: BthetaDef is 1, the grid is refilled from pdc, made read-only with window-colored
    ''' cells, and the constant-temperature panel is hidden. Unchecked: the grid becomes editable,
    ''' turns light yellow and the panel appears; values are not reloaded, so editing starts from
    ''' the current ones.
    ''' </summary>
    Private Sub ChkThetaDefault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkThetaDefault.CheckedChanged
        If chkThetaDefault.Checked Then
            pdc.BthetaDef = 1
            For i As Integer = 1 To 12
                grdTemp.Rows(i - 1).Cells(0).Value = pdc.ThetaIn(i).ToString("0.00")
                grdTemp.Rows(i - 1).Cells(1).Value = pdc.ThetaOut(i).ToString("0.00")
                For j As Integer = 0 To 1
                    grdTemp.Rows(i - 1).Cells(j).Style.BackColor = SystemColors.Window
                Next
            Next i
            grdTemp.ReadOnly = True
            pnlToutCost.Visible = False
        Else
            pdc.BthetaDef = 0
            For i As Integer = 1 To 12
                For j As Integer = 0 To 1
                    grdTemp.Rows(i - 1).Cells(j).Style.BackColor = Color.LightYellow
                Next
            Next
            grdTemp.ReadOnly = False
            pnlToutCost.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Only column 0 exists; row r is stored in EERrif(r+1) and the graph is redrawn right away.
    ''' </summary>
    Private Sub GrdEER_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdEER.CellEndEdit
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        torvemex.base.ZenvozoForm.ValCella(grdEER.Rows(e.RowIndex).Cells(0).Value, 0, -1, 0)
        pdc.EERrif(e.RowIndex + 1) = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(grdEER.Rows(e.RowIndex).Cells(0).Value.ToString))
        GrafEER(picEER)
    End Sub
    ''' <summary>
    ''' The y scale tops out at 1.1 times the largest of EERrif(1..10), and x runs from 0 to 100
    ''' percent across the inner width. Example: a 300×200 box with margin 20 gives DX = 260/100 =
    ''' 2.6 px per percent; with a largest EERrif of 4, EErif = 4.4 and DY = 160/4.4 ≈ 36.36 px per
    ''' unit, so the 75% point with value 4 lands at x = 20 + 75×2.6 = 215 and y = 200 - 20 -
    ''' 4×36.36 ≈ 34.5.
    ''' </summary>
    Private Sub GrafEER(ByRef pic As PictureBox)

        Dim Larg As Integer
        Dim Alt As Integer

        Dim X1 As Single
        Dim Y1 As Single
        Dim X2 As Single
        Dim Y2 As Single
        Dim DX As Single
        Dim DY As Single
        Dim margine As Single = 20

        Dim EErif As Double
        ' pdc.EERrif must hold indices 1 through 10.
        EErif = Math.Max(pdc.EERrif(1), pdc.EERrif(2))
        For i As Integer = 3 To 10
            EErif = Math.Max(EErif, pdc.EERrif(i))
        Next

        Larg = pic.Width()
        Alt = pic.Height()

        EErif = EErif * 1.1
        ' When every entry is 0 nothing is drawn and the previous image stays in the box.
        If EErif <> 0 Then
            Dim grafico As New Bitmap(Larg, Alt)
            Dim disegno As Graphics = Graphics.FromImage(grafico)

            'no memory leak
            If Not pic Is Nothing AndAlso Not pic.Image Is Nothing Then
                ' The old image is detached before it is disposed, so the PictureBox never paints
                ' a disposed image.
                Dim vecchia As Image = pic.Image
                pic.Image = Nothing
                vecchia.Dispose()
            End If

            'sfondo
            disegno.FillRectangle(Brushes.White, 0, 0, Larg, Alt)

            'cornice
            Dim duepunti As New Pen(Color.Black, 2)
            ' The frame is inset by the margin on every side; the grid, labels and curve are
            ' placed relative to it.
            disegno.DrawRectangle(duepunti, margine, margine, Larg - 2 * margine, Alt - 2 * margine)

            'linee griglia
            DX = (Larg - 2 * margine) / 100
            DY = (Alt - 2 * margine) / EErif
            'verticali
            For i As Integer = 1 To 3
                ' Vertical lines sit at 25, 50 and 75 percent.
                X1 = margine + i * 25 * DX
                X2 = X1
                Y1 = margine
                Y2 = pic.Height - margine
                disegno.DrawLine(Pens.Blue, X1, Y1, X2, Y2)
            Next
            'oriziontali
            For i As Integer = 1 To 3
                X1 = margine
                X2 = pic.Width - margine
                ' Measured from the top, i×0.25×EErif×DY equals i quarters of the inner height, so
                ' these lines meet the quarter ordinate labels, which are measured from the
                ' bottom.
                Y1 = margine + i * 0.25 * EErif * DY
                Y2 = Y1
                disegno.DrawLine(Pens.Blue, X1, Y1, X2, Y2)
            Next

            'etichette assi
            Dim fnt As New Font("Microsoft sans serif", 10, FontStyle.Regular, GraphicsUnit.Pixel)
            Dim stringa As String = ""
            'ascisse
            For i As Integer = 1 To 4
                stringa = (i * 25).ToString + "%"
                ' The label is shifted left by about 5 px per character to sit roughly centered
                ' under its tick, just below the frame.
                disegno.DrawString(stringa, fnt, Brushes.Black, margine - stringa.Length * 5 + i * 25 * DX, pic.Height - margine)
            Next

            'ordinate
            For i As Integer = 0 To 4
                ' Labels run from 0 to EErif in quarters at x = 1 and are raised by the font size
                ' so the text sits above its line.
                disegno.DrawString((i * 0.25 * EErif).ToString("0.0"), fnt, Brushes.Black, 1, pic.Height - margine - i * 0.25 * EErif * DY - fnt.Size)
            Next
            'curva 
            X1 = margine
            Y1 = pic.Height - margine
            Dim Qf() As Integer
            ' Qf maps each EERrif index to its load percentage: index 1 is 100%, 4 is 25%, 10 is
            ' 1%; entry 0 only keeps the table 1-based.
            Qf = New Integer() {0, 100, 75, 50, 25, 20, 15, 10, 5, 2, 1}
            ' Walking from index 10 down to 1 makes x increase; the first segment starts at the
            ' bottom-left corner, i.e. 0% with value 0.
            For i As Integer = 10 To 1 Step -1
                X2 = margine + Qf(i) * DX
                Y2 = pic.Height - margine - CSng(pdc.EERrif(i) * DY)
                disegno.DrawLine(Pens.Black, X1, Y1, X2, Y2)
                X1 = X2
                Y1 = Y2
            Next

            disegno.Flush()
            ' The box gets a clone so grafico can be disposed at once; the clone is disposed on
            ' the next redraw by the block above.
            pic.Image = CType(grafico.Clone, Image)
            disegno.Dispose()
            grafico.Dispose()
            duepunti.Dispose()
            fnt.Dispose()
        End If
    End Sub
    Private Sub TxtPhiPn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhiPn.TextChanged
        pdc.PhiPn = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txtPhiPn.Text))
    End Sub
    Private Sub TxtGUE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGUE.TextChanged
        pdc.GUE = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txtGUE.Text))
    End Sub
    ''' <summary>
    ''' Same key filter as Txt_KeyPress, for every correction text box.
    ''' </summary>
    Private Sub TxtEtaArAr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEta5AcAr.KeyPress, txtEta5ArAc.KeyPress, txtEta5ArAr.KeyPress, txtEta5AcAc.KeyPress, txtEta4AcAr.KeyPress, txtEta4ArAc.KeyPress, txtEta4ArAr.KeyPress, txtEta4AcAc.KeyPress, txtEta3AcAr.KeyPress, txtEta3ArAc.KeyPress, txtEta3ArAr.KeyPress, txtEta3AcAc.KeyPress, txtEta7AcAc.KeyPress, txtEta6AcAc.KeyPress, txtEta6ArAc.KeyPress, txtEta2AcAc.KeyPress, txtEta2ArAc.KeyPress, txtEta7AcAr.KeyPress, txtEta6AcAr.KeyPress
        e.KeyChar = torvemex.base.ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    ''' <summary>
    ''' Each box's Tag holds the ValEta index it feeds. After storing the value, every Label in the
    ''' same container whose Tag string matches shows CorrEta for that index with three decimals.
    ''' CaricaCorrEta also calls this directly with e = Nothing, which is never read. Exceptions
    ''' while updating labels are caught and ignored, so typing is not interrupted.
    ''' </summary>
    Private Sub TxtEta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEta5AcAr.TextChanged, txtEta5ArAc.TextChanged, txtEta5ArAr.TextChanged, txtEta5AcAc.TextChanged, txtEta4AcAr.TextChanged, txtEta4ArAc.TextChanged, txtEta4ArAr.TextChanged, txtEta4AcAc.TextChanged, txtEta3AcAr.TextChanged, txtEta3ArAc.TextChanged, txtEta3ArAr.TextChanged, txtEta3AcAc.TextChanged, txtEta7AcAc.TextChanged, txtEta6AcAc.TextChanged, txtEta6ArAc.TextChanged, txtEta2AcAc.TextChanged, txtEta2ArAc.TextChanged, txtEta7AcAr.TextChanged, txtEta6AcAr.TextChanged
        ' pdc is created at its declaration, so this only returns if a caller sets it to Nothing.
        If pdc Is Nothing Then Exit Sub
        Dim Txt As TextBox
        Txt = CType(sender, TextBox)
        Dim Vind As Integer
        ' The Tag must convert to Integer for every box listed in Handles.
        Vind = CType(Txt.Tag, Integer)
        pdc.ValEta(Vind) = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(Txt.Text))
        Try
            For Each lbl As Label In Txt.Parent.Controls.OfType(Of Label)
                If Not lbl.Tag Is Nothing Then
                    If lbl.Tag.ToString = Txt.Tag.ToString Then
                        lbl.Text = pdc.CorrEta(Vind).ToString("0.000")
                    End If
                End If
            Next
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' ValEta(2) stores the raw 0-based combo index, and -1 when the selection is cleared, unlike
    ''' the other combos, which add 1; the label whose Tag matches the combo's Tag shows CorrEta(2).
    ''' </summary>
    Private Sub CboEta2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEta2ArAr.SelectedIndexChanged, cboEta2AcAr.SelectedIndexChanged
        Dim cbo As ComboBox
        cbo = CType(sender, ComboBox)
        pdc.ValEta(2) = cbo.SelectedIndex
        For Each ctrl In cbo.Parent.Controls
            If ctrl.GetType.Name = "Label" Then
                If Not CType(ctrl, Label).Tag Is Nothing Then
                    If CType(ctrl, Label).Tag.ToString = cbo.Tag.ToString Then
                        CType(ctrl, Label).Text = pdc.CorrEta(2).ToString("0.000")
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' All four groups are hidden, then one is shown: In 2/Out 2 uses AcAc, In 2/other uses AcAr,
    ''' other/Out 2 uses ArAc, other/other uses ArAr; an unset 0 counts as "other". For each factor
    ''' index, a stored 0 means unset and the box's current text is adopted; otherwise the stored
    ''' value is written into the box and the label refreshed. Optional factors are gated by the
    ''' pdc(i) flag, which drives the check box.
    ''' </summary>
    Private Sub CaricaCorrEta()
        grpEtaArAr.Visible = False
        grpEtaArAc.Visible = False
        grpEtaAcAr.Visible = False
        grpEtaAcAc.Visible = False
        ' Starting with new, unattached controls keeps chk and txt from ever being Nothing; each
        ' Select below assigns real controls for every i in its range.
        Dim chk As New CheckBox
        Dim txt As New TextBox
        If pdc.IndElemIn = 2 Then  'aria
            If pdc.IndElemOut = 2 Then  'aria 2d
                'Aria Aria 2d
                grpEtaAcAc.Visible = True
                For i As Integer = 2 To 3
                    Select Case i
                        Case 2 : txt = txtEta2AcAc
                        Case 3 : txt = txtEta3AcAc
                    End Select
                    ' A stored 0 is treated as unset, so the text box content becomes the value
                    ' and a genuine 0 is never written into the box.
                    If pdc.ValEta(i) = 0 Then
                        pdc.ValEta(i) = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txt.Text))
                    Else
                        txt.Text = pdc.ValEta(i).ToString
                        ' Setting Text raises TextChanged only when the text differs, so the
                        ' handler is called explicitly to refresh the label even when the text is
                        ' unchanged.
                        TxtEta_TextChanged(txt, Nothing)
                    End If
                Next
                For i As Integer = 4 To 7
                    Select Case i
                        Case 4
                            chk = chkEta4AcAc
                            txt = txtEta4AcAc
                        Case 5
                            chk = chkEta5AcAc
                            txt = txtEta5AcAc
                        Case 6
                            chk = chkEta5AcAc
                            txt = txtEta6AcAc
                        Case 7
                            chk = chkEta7AcAc
                            txt = txtEta7AcAc
                    End Select
                    ' Setting Checked raises ChkEta_CheckedChanged, which writes the flag back
                    ' from the box's Tag and shows or hides the group box with the same Tag.
                    If pdc(i) = 1 Then
                        chk.Checked = True
                        If pdc.ValEta(i) = 0 Then
                            pdc.ValEta(i) = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txt.Text))
                        Else
                            txt.Text = pdc.ValEta(i).ToString
                            TxtEta_TextChanged(txt, Nothing)
                        End If
                    Else
                        ' Unchecking hides the factor's group box but leaves ValEta(i) as it was.
                        chk.Checked = False
                    End If
                Next
            Else  'aria terra
                'Aria acqua
                grpEtaAcAr.Visible = True
                Try
                    ' ValEta(2) holds a combo index; an out-of-range value throws on assignment,
                    ' which is caught so the selection simply stays as it was.
                    cboEta2AcAr.SelectedIndex = CInt(pdc.ValEta(2))
                Catch
                End Try
                For i As Integer = 3 To 7
                    Select Case i
                        Case 3
                            chk = chkEta3AcAr
                            txt = txtEta3AcAr
                        Case 4
                            chk = chkEta4AcAr
                            txt = txtEta4AcAr
                        Case 5
                            chk = chkEta5AcAr
                            txt = txtEta5AcAr
                        Case 6
                            chk = chkEta5AcAr
                            txt = txtEta6AcAr
                        Case 7
                            chk = chkEta7AcAr
                            txt = txtEta7AcAr
                    End Select
                    If pdc(i) = 1 Then
                        chk.Checked = True
                        If pdc.ValEta(i) = 0 Then
                            pdc.ValEta(i) = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txt.Text))
                        Else
                            txt.Text = pdc.ValEta(i).ToString
                            TxtEta_TextChanged(txt, Nothing)
                        End If
                    Else
                        chk.Checked = False
                    End If
                Next
            End If
        Else   'terra
            If pdc.IndElemOut = 2 Then 'terra aria
                'acqua - aria
                grpEtaArAc.Visible = True
                For i As Integer = 2 To 3
                    Select Case i
                        Case 2  'eta2
                            txt = txtEta2ArAc
                        Case 3  'eta3
                            txt = txtEta3ArAc
                    End Select

                    ' Same unset-as-0 rule as the other layouts: adopt the box text, or push the
                    ' stored value into the box and refresh its label.
                    If pdc.ValEta(i) = 0 Then
                        pdc.ValEta(i) = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txt.Text))
                    Else
                        txt.Text = pdc.ValEta(i).ToString
                        TxtEta_TextChanged(txt, Nothing)
                    End If
                Next
                For i As Integer = 4 To 6
                    Select Case i
                        Case 4
                            chk = chkEta4ArAc
                            txt = txtEta4ArAc
                        Case 5
                            chk = chkEta5ArAc
                            txt = txtEta5ArAc
                        Case 6
                            chk = chkEta6ArAc
                            txt = txtEta6ArAc
                    End Select
                    ' Factors 4 to 6 are optional here, each gated by its pdc(i) flag.
                    If pdc(i) = 1 Then
                        chk.Checked = True
                        If pdc.ValEta(i) = 0 Then
                            pdc.ValEta(i) = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txt.Text))
                        Else
                            txt.Text = pdc.ValEta(i).ToString
                            TxtEta_TextChanged(txt, Nothing)
                        End If
                    Else
                        chk.Checked = False
                    End If
                Next

                'settoriale
                If pdc.BsettIns = 1 Then
                    chkSettInsArAc.Checked = True
                Else
                    chkSettInsArAc.Checked = False
                End If
            Else  'terra acqua
                'aria acqua
                grpEtaArAr.Visible = True

                ' The index is range-checked here; -1 clears the selection, and if that changes
                ' it, CboEta2_SelectedIndexChanged stores -1 into ValEta(2).
                If (pdc.ValEta(2) > -1) And (pdc.ValEta(2) < cboEta2ArAr.Items.Count) Then
                    cboEta2ArAr.SelectedIndex = CInt(pdc.ValEta(2))
                Else
                    cboEta2ArAr.SelectedIndex = -1
                End If

                For i As Integer = 3 To 5
                    Select Case i
                        Case 3
                            chk = chkEta3ArAr
                            txt = txtEta3ArAr
                        Case 4
                            chk = chkEta4ArAr
                            txt = txtEta4ArAr
                        Case 5
                            chk = chkEta5ArAr
                            txt = txtEta5ArAr
                    End Select
                    ' Factors 3 to 5 are optional in this layout.
                    If pdc(i) = 1 Then
                        chk.Checked = True
                        If pdc.ValEta(i) = 0 Then
                            pdc.ValEta(i) = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txt.Text))
                        Else
                            txt.Text = pdc.ValEta(i).ToString
                            TxtEta_TextChanged(txt, Nothing)
                        End If
                    Else
                        chk.Checked = False
                    End If
                Next

                'settoriale
                If pdc.BsettIns = 1 Then
                    chkSettInsArAr.Checked = True
                Else
                    chkSettInsArAr.Checked = False
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The Tag holds a factor index: 7 or less sets pdc(tag), 56 sets pdc(5) and pdc(6) together,
    ''' and any other value sets no flag. Either way, every sibling GroupBox whose Tag converts to
    ''' the same number is shown or hidden to match the check.
    ''' </summary>
    Private Sub ChkEta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles chkEta5ArAr.CheckedChanged, chkEta5AcAr.CheckedChanged, chkEta4ArAr.CheckedChanged,
        chkEta3ArAr.CheckedChanged, chkEta4AcAr.CheckedChanged, chkEta3AcAr.CheckedChanged,
        chkEta7AcAr.CheckedChanged, chkEta4ArAc.CheckedChanged, chkEta5ArAc.CheckedChanged,
        chkEta6ArAc.CheckedChanged, chkEta4AcAc.CheckedChanged, chkEta5AcAc.CheckedChanged,
        chkEta7AcAc.CheckedChanged
        Dim chk As CheckBox
        chk = CType(sender, CheckBox)
        Dim IndChk As Integer
        IndChk = CInt(chk.Tag)
        If IndChk <= 7 Then
            If chk.Checked Then
                pdc(IndChk) = 1
            Else
                pdc(IndChk) = 0
            End If
        ElseIf IndChk = 56 Then
            If chk.Checked Then
                pdc(5) = 1
                pdc(6) = 1
            Else
                pdc(5) = 0
                pdc(6) = 0
            End If
        End If
        For Each ctrl In chk.Parent.Controls
            If ctrl.GetType.Name = "GroupBox" Then
                ' CInt(Nothing) is 0, so a GroupBox without a Tag only reacts to a check box
                ' tagged 0.
                If CInt(CType(ctrl, GroupBox).Tag) = IndChk Then CType(ctrl, GroupBox).Visible = chk.Checked
            End If

        Next
    End Sub
    ''' <summary>
    ''' Checking sets Bvalv to 1 and forces off and disables check boxes 5 and 7 of the layout
    ''' picked by Tag ("acar" for AcAr, anything else for AcAc); forcing them off clears their flags
    ''' through ChkEta_CheckedChanged. Unchecking re-enables them but does not restore earlier
    ''' checks.
    ''' </summary>
    Private Sub ChkBvalv_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBvalvAcAr.CheckedChanged, chkBvalvAcAc.CheckedChanged
        Dim chk As CheckBox
        chk = CType(sender, CheckBox)
        If chk.Checked Then
            pdc.Bvalv = 1
            If chk.Tag.ToString = "acar" Then
                chkEta5AcAr.Checked = False
                chkEta5AcAr.Enabled = False
                chkEta7AcAr.Checked = False
                chkEta7AcAr.Enabled = False
            Else
                chkEta5AcAc.Checked = False
                chkEta5AcAc.Enabled = False
                chkEta7AcAc.Checked = False
                chkEta7AcAc.Enabled = False
            End If
        Else
            pdc.Bvalv = 0
            If chk.Tag.ToString = "acar" Then
                chkEta5AcAr.Enabled = True
                chkEta7AcAr.Enabled = True
            Else
                chkEta5AcAc.Enabled = True
                chkEta7AcAc.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' BsettIns is stored first, then the factor 5 label of the layout picked by Tag ("arar" or
    ''' otherwise ArAc) is recomputed from CorrEta(5).
    ''' </summary>
    Private Sub ChkSettIns_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSettInsArAr.CheckedChanged, chkSettInsArAc.CheckedChanged
        Dim chk As CheckBox = CType(sender, CheckBox)
        If chk.Checked Then
            pdc.BsettIns = 1
        Else
            pdc.BsettIns = 0
        End If

        If chk.Tag.ToString = "arar" Then
            lblEta5ArAr.Text = pdc.CorrEta(5).ToString("0.000")
        Else
            lblEta5ArAc.Text = pdc.CorrEta(5).ToString("0.000")
        End If
    End Sub
    ''' <summary>
    ''' Same key filter as the other numeric boxes.
    ''' </summary>
    Private Sub TxtThetaF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtThetaF.KeyPress
        e.KeyChar = torvemex.base.ZenvozoUtil.Reali(e.KeyChar)
    End Sub
    ''' <summary>
    ''' Each keystroke writes one parsed value to all 12 ThetaOut entries and to grid column 1,
    ''' formatted with plain ToString rather than "0.00"; setting cells from code does not raise
    ''' CellEndEdit, so nothing is written twice.
    ''' </summary>
    Private Sub TxtThetaF_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtThetaF.TextChanged
        For i As Integer = 1 To 12
            pdc.ThetaOut(i) = torvemex.base.ZenvozoUtil.Val(torvemex.base.ZenvozoUtil.VirgPunto(txtThetaF.Text))
            grdTemp.Rows(i - 1).Cells(1).Value = pdc.ThetaOut(i).ToString
        Next
    End Sub
End Class
