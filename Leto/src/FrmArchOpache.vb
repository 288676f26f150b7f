' Lets the user choose or enter an opaque wall, held in the public parete field, either by picking
' a stored stack from a paged grid or by typing measured values. The radio buttons, check boxes
' and text boxes write straight into parete through their change handlers. CaricaParete goes the
' other way and pushes parete back into the controls on every activation. sFil, bOr, nRec and iIni
' hold the grid's filter, orientation code, page size and page offset; every reload passes them to
' CaricaPareti, and ScriviNr uses the returned count to set the paging buttons. The form is hidden
' rather than closed, so the caller can read parete afterwards.
Imports torvemex.base

Public Class FrmArchOpache
    ''' <summary>
    ''' The many CType casts to ClsPareteTermica rely on this instance, and any wall assigned later,
    ''' being a ClsPareteTermica.
    ''' </summary>
    Public parete As New ClsPareteLeto(clima)

    ''' <summary>
    ''' Grid filter text, kept in step with txtFiltro.
    ''' </summary>
    Dim sFil As String = ""
    ''' <summary>
    ''' Orientation code passed to CaricaPareti, set in RbtOrient_CheckedChanged.
    ''' </summary>
    Dim bOr As Byte
    ''' <summary>
    ''' Page size: how many grid rows each CaricaPareti call asks for.
    ''' </summary>
    Dim nRec As Integer = 50
    ''' <summary>
    ''' Zero-based offset of the first row on the current page; each filter, type or orientation
    ''' change resets it to 0.
    ''' </summary>
    Dim iIni As Integer
    Private Sub GrdPareti_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPareti.CellClick
        ' A RowIndex of -1 means the column header row was clicked, so there is no wall to load.
        If e.RowIndex >= 0 Then
            Dim indDB As Integer

            ' The row header cell carries the record's database index, not the grid position.
            indDB = grdPareti.Rows(e.RowIndex).HeaderCell.Value

            ' Type 3 (UNI TR 11552 tag) reads the standard table on ZenvozoIO.conn. Every other type
            ' reads the user's own stacks on ZenvozoIO.connUte.
            If parete.tipoDato = 3 Then
                CType(parete, ClsPareteTermica).Apri(ZenvozoIO.conn, "pareti11552", "paretiMat", 0, indDB, "")

            Else
                parete.Apri(ZenvozoIO.connUte, "pareti", "paretiMat", 0, indDB, "")
            End If


            ' Refreshing these boxes fires their TextChanged handlers, which write the same Alpha
            ' and Eps back into parete.
            txtAlpha.Text = CType(parete, ClsPareteTermica).SupEst.Alpha.ToString
            txtEps.Text = CType(parete, ClsPareteTermica).SupEst.Eps.ToString

        End If
    End Sub

    Private Sub RbtDato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtDatoSempl.CheckedChanged, rbtDatoMis.CheckedChanged, rbtDatoCalc.CheckedChanged, rbtDatoTr.CheckedChanged
        Dim rbt As RadioButton = sender
        Dim nr As Integer

        ' CheckedChanged fires for the button being cleared as well, so only the newly checked one
        ' is acted on.
        If rbt.Checked Then
            parete.tipoDato = rbt.Tag
            grpDatoCalc.Visible = False
            grpDatoMis.Visible = False
            iIni = 0
            Select Case parete.tipoDato
                Case 0
                    grpDatoCalc.Visible = True
                    ' nr stays 0 for types with no case here, so ScriviNr then shows an empty
                    ' range.
                    nr = CaricaPareti(bOr, grdPareti, sFil, parete.tipoDato, nRec, iIni)

                Case 1
                    grpDatoMis.Visible = True

                    ' Measured mode shows the wall's current values for editing instead of loading
                    ' a list.
                    txtDescrOpa.Text = parete.descr
                    txtU.Text = CType(parete, ClsPareteTermica).U.ToString("0.000")
                    txtChi.Text = CType(parete, ClsPareteTermica).ChiInt.ToString("0.0")

                Case 3
                    grpDatoCalc.Visible = True
                    nr = CaricaPareti(bOr, grdPareti, sFil, parete.tipoDato, nRec, iIni)


            End Select
            ScriviNr(nr)
        End If
    End Sub

    Private Sub NuovaPar()

        txtDescrOpa.Text = ""
        txtU.Text = ""
        txtChi.Text = ""
        ' A new wall loses the surface values, so Alpha and Eps are copied back in from the boxes.
        parete = New ClsPareteLeto(clima)
        CType(parete, ClsPareteTermica).SupEst.Alpha = Val(VirgPunto(txtAlpha.Text))
        CType(parete, ClsPareteTermica).SupEst.Eps = Val(VirgPunto(txtEps.Text))


    End Sub

    Private Sub TxtDescr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescrOpa.TextChanged
        parete.descr = txtDescrOpa.Text
    End Sub

    ''' <summary>
    ''' KeyUp rather than TextChanged means only typing triggers the prompt; CaricaParete setting
    ''' txtU.Text does not clear the layers.
    ''' </summary>
    Private Sub TxtU_KeyUp(sender As Object, e As KeyEventArgs) Handles txtU.KeyUp
        If parete.materiali.Count > 0 Then
            If MessageBox.Show("La trasmittanza è calcolata a partire dalla stratigrafia. Inserendo una nuova trasmittanza, la stratigrafia andrà persa. Continuare?", "Modifica trasmittanza", MessageBoxButtons.YesNo) = DialogResult.No Then
                Exit Sub
            End If
            ' Once a U value is typed, the layer list is dropped so the wall no longer reflects a
            ' stratigraphy that disagrees with it.
            parete.materiali.Clear()
        End If

        ' Val returns 0 when the text has no leading number, which BtnOK then rejects in measured
        ' mode.
        CType(parete, ClsPareteTermica).U = Val(VirgPunto(txtU.Text))

    End Sub

    Private Sub RbtCol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtColMedio.CheckedChanged, rbtColChiaro.CheckedChanged, rbtColScuro.CheckedChanged
        Dim rbt As RadioButton = sender

        If rbt.Checked Then
            CType(parete, ClsPareteTermica).SupEst.IndCol = rbt.Tag
            ' Setting IndCol changes Alpha, so the box is refreshed from the wall rather than
            ' kept.
            txtAlpha.Text = CType(parete, ClsPareteTermica).SupEst.Alpha.ToString


        End If
    End Sub

    Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChi.KeyPress, txtU.KeyPress, txtAlpha.KeyPress, txtEps.KeyPress, txtIncl.KeyPress
        ' Every keystroke in these numeric boxes goes through Reali, which may replace the typed
        ' character.
        e.KeyChar = Reali(e.KeyChar)

    End Sub

    Private Sub TxtAlpha_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlpha.TextChanged
        CType(parete, ClsPareteTermica).SupEst.Alpha = Val(VirgPunto(txtAlpha.Text))
    End Sub

    Private Sub TxtEps_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEps.TextChanged
        CType(parete, ClsPareteTermica).SupEst.Eps = Val(VirgPunto(txtEps.Text))
    End Sub

    Private Sub CaricaParete()
        grpColore.Visible = False
        pnlIncl.Visible = False

        ' Bint, Orient and Alpha are read before any control is touched, because checking radio
        ' buttons and boxes below fires handlers that overwrite these fields on parete.
        Dim bInt As Byte = CType(parete, ClsPareteTermica).Bint
        Dim nOr As Integer = CType(parete, ClsPareteTermica).Orient
        Dim alpha As Double = CType(parete, ClsPareteTermica).SupEst.Alpha


        Select Case parete.tipoDato
            Case 0
                rbtDatoCalc.Checked = True

                ' Highlights the grid row whose header index matches the loaded wall, if it is on
                ' the current page.
                For Each rd As DataGridViewRow In grdPareti.Rows
                    If CInt(rd.HeaderCell.Value) = parete.indDB Then
                        rd.Selected = True
                    Else
                        rd.Selected = False
                    End If
                Next

            Case 1
                rbtDatoMis.Checked = True

                txtDescrOpa.Text = parete.descr
                txtU.Text = CType(parete, ClsPareteTermica).U.ToString("0.000")
                txtChi.Text = CType(parete, ClsPareteTermica).ChiInt.ToString("0.0")
                txtSpess.Text = parete.Spess.ToString("0.000")
                txtYie.Text = CType(parete, ClsPareteTermica).Yie.ToString("0.000")
            Case 3
                rbtDatoTr.Checked = True
                For Each rd As DataGridViewRow In grdPareti.Rows
                    If CInt(rd.HeaderCell.Value) = parete.indDB Then
                        rd.Selected = True
                    Else
                        rd.Selected = False
                    End If
                Next


        End Select

        ' Bint 0 checks the box; the handler then writes the same value back and shows the colour
        ' group.
        If bInt = 0 Then
            chkSupEst.Checked = True
        Else
            chkSupEst.Checked = False
        End If

        Select Case CType(parete, ClsPareteTermica).SupEst.IndCol
            Case 1
                rbtColChiaro.Checked = True
            Case 2
                rbtColMedio.Checked = True
            Case 3
                rbtColScuro.Checked = True
        End Select

        ' Writing the saved alpha last undoes the Alpha that the colour radio handler recomputed
        ' just above.
        txtAlpha.Text = alpha.ToString

        txtEps.Text = CType(parete, ClsPareteTermica).SupEst.Eps.ToString

        Select Case nOr
            ' Orient 0 and -2 both show as horizontal, -1 as floor, and any other value as
            ' vertical.
            Case 0, -2
                rbtOrientOrizz.Checked = True
            Case -1
                rbtOrientPav.Checked = True
            Case Else
                rbtOrientVert.Checked = True
        End Select
        If parete.bChius = 1 Then
            chkChius.Checked = True
        Else
            chkChius.Checked = False
        End If

    End Sub

    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ColForm(Me, My.Resources.leto, ModCom.applCol)
    End Sub

    Private Sub BtnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click

        ' An empty description is what BtnOK treats as no selection; Hide keeps the form and
        ' parete alive for the caller.
        parete.descr = ""
        Me.Hide()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Types 0, 2 and 3 need only a chosen wall; measured type 1 also needs a non-zero U.
        Select Case parete.tipoDato
            Case 0
                If parete.descr = "" Then
                    MsgBox("Selezionare la struttura da inserire")
                    Exit Sub
                End If

            Case 1
                If parete.descr = "" Then
                    MsgBox("Inserire la descrizione")
                    txtDescrOpa.Focus()
                    Exit Sub
                End If
                If CType(parete, ClsPareteTermica).U = 0 Then
                    MsgBox("Inserire la trasmittanza")
                    txtU.Focus()
                    Exit Sub
                End If
            Case 2, 3
                If parete.descr = "" Then
                    MsgBox("Selezionare la struttura da inserire")
                    Exit Sub
                End If
        End Select
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Runs on every activation, not once, so the controls are rebuilt from parete each time the
    ''' form comes forward.
    ''' </summary>
    Private Sub FrmOpache_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        grpColore.Visible = False
        pnlIncl.Visible = False

        ' When TipoValA is 1, the simplified option is unchecked and disabled.
        If edif.TipoValA = 1 Then
            rbtDatoSempl.Checked = False
            rbtDatoSempl.Enabled = False
        Else
            rbtDatoSempl.Enabled = True

        End If

        CaricaParete()
    End Sub

    Private Sub TxtChi_KeyUp(sender As Object, e As KeyEventArgs) Handles txtChi.KeyUp
        If parete.materiali.Count > 0 Then
            If MessageBox.Show("La capacità termica è calcolata a partire dalla stratigrafia. Inserendo una nuova capacità, la stratigrafia andrà persa. Continuare?", "Modifica capacità termica", MessageBoxButtons.YesNo) = DialogResult.No Then
                Exit Sub
            End If
            parete.materiali.Clear()
        End If

        CType(parete, ClsPareteTermica).ChiInt = Val(VirgPunto(txtChi.Text))

    End Sub

    Private Sub BtnStrat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStrat.Click
        ' The dialog edits a clone, so cancelling there leaves parete untouched; a non-empty
        ' description on return is taken as acceptance.
        FrmParete.parete = parete.Clone
        FrmParete.ShowDialog()

        If FrmParete.parete.descr <> "" Then
            parete = FrmParete.parete.Clone
            CaricaParete()
        End If
        iIni = 0


        ScriviNr(CaricaPareti(bOr, grdPareti, sFil, parete.tipoDato, nRec, iIni))


        ' Disposing the default instance means the next use of FrmParete starts with a fresh form.
        FrmParete.Close()
        FrmParete.Dispose()
    End Sub

    Private Sub ChkSupEst_CheckedChanged(sender As Object, e As EventArgs) Handles chkSupEst.CheckedChanged
        iIni = 0
        If chkSupEst.Checked Then
            ' Checked box means Bint 0, unchecked means 1; VediYie hides the Yie panel when Bint
            ' is 1.
            CType(parete, ClsPareteTermica).Bint = 0
        Else
            CType(parete, ClsPareteTermica).Bint = 1
        End If

        grpColore.Visible = chkSupEst.Checked

        Dim nr As Integer = CaricaPareti(bOr, grdPareti, sFil, parete.tipoDato, nRec, iIni)
        ScriviNr(nr)


        pnlYie.Visible = VediYie()

    End Sub

    Private Sub RbtOrient_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtOrientVert.CheckedChanged, rbtOrientOrizz.CheckedChanged, rbtOrientPav.CheckedChanged
        Dim rbt As RadioButton = sender

        If rbt.Checked Then
            CType(parete, ClsPareteTermica).Orient = rbt.Tag
            ' The tag's Orient is shifted by one, except -1 maps to 3: Orient 0 gives bOr 1,
            ' Orient 1 gives 2, Orient -1 gives 3.
            bOr = CType(parete, ClsPareteTermica).Orient + 1
            If CType(parete, ClsPareteTermica).Orient = -1 Then
                bOr = 3
            End If

            iIni = 0
            ScriviNr(CaricaPareti(bOr, grdPareti, sFil, parete.tipoDato, nRec, iIni))
            pnlYie.Visible = VediYie()

        End If

    End Sub

    Private Function VediYie() As Boolean

        ' Yie is offered only for a wall that is not a floor (Orient -1), not closed and has Bint
        ' 0.
        If CType(parete, ClsPareteTermica).Orient = -1 Or parete.bChius = 1 Or CType(parete, ClsPareteTermica).Bint = 1 Then
            VediYie = False
        Else
            VediYie = True

        End If

    End Function

    Private Sub ScriviNr(nr As Integer)
        ' Example: iIni 50, nRec 50, nr 120 enables both buttons and shows "elementi 51-100 di
        ' 120"; with nr 80 the next button is disabled and the label reads "elementi 51-80 di 80".
        If iIni > 0 Then
            btnPrec.Enabled = True
        Else
            btnPrec.Enabled = False
        End If

        If nr > iIni + nRec Then
            btnSucc.Enabled = True
            lblNrElem.Text = "elementi " & (iIni + 1) & "-" & (iIni + nRec) & " di " & nr
        Else
            btnSucc.Enabled = False
            lblNrElem.Text = "elementi " & (iIni + 1) & "-" & nr & " di " & nr
        End If
    End Sub

    Private Sub TxtSpess_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSpess.KeyPress
        e.KeyChar = Reali(e.KeyChar)

    End Sub

    Private Sub TxtSpess_TextChanged(sender As Object, e As EventArgs) Handles txtSpess.TextChanged
        parete.Spess = Val(VirgPunto(txtSpess.Text))

    End Sub

    Private Sub TxtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        sFil = txtFiltro.Text
        iIni = 0


        ScriviNr(CaricaPareti(bOr, grdPareti, sFil, parete.tipoDato, nRec, iIni))
    End Sub

    Private Sub ChkChius_CheckedChanged(sender As Object, e As EventArgs) Handles chkChius.CheckedChanged
        If chkChius.Checked Then
            parete.bChius = 1
        Else
            parete.bChius = 0

        End If

        pnlYie.Visible = VediYie()

    End Sub

    Private Sub BtnSucc_Click(sender As Object, e As EventArgs) Handles btnSucc.Click
        ' Advances one page; btnSucc is enabled only when rows remain past the current page.
        iIni += nRec

        ScriviNr(CaricaPareti(bOr, grdPareti, sFil, parete.tipoDato, nRec, iIni))
    End Sub

    Private Sub BtnPrec_Click(sender As Object, e As EventArgs) Handles btnPrec.Click
        ' iIni cannot go negative: btnPrec is enabled only when iIni > 0, and every step is a
        ' whole page.
        iIni -= nRec

        ScriviNr(CaricaPareti(bOr, grdPareti, sFil, parete.tipoDato, nRec, iIni))
    End Sub

    Private Sub TxtYie_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtYie.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtYie_TextChanged(sender As Object, e As EventArgs) Handles txtYie.TextChanged
        CType(parete, ClsPareteTermica).Yie = Val(VirgPunto(txtYie.Text))

    End Sub


    Private Sub FrmArchOpache_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load runs once, before the first Activated; a wall that already has a description opens
        ' in measured mode.
        If parete.descr <> "" Then
            rbtDatoMis.Checked = True
        End If

    End Sub
End Class
