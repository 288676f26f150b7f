' Event handlers that copy edits from the form's controls into the data held in dc, into
' Prog.Certificatore, and, for cadastral fields, into dc.Catasto(IDcat). When IDcert is 0, most
' handlers first walk Prog.edif.UnitImm and give a unit's datiCert the new value wherever that
' unit still holds the same value as dc. Units that were never changed on their own therefore
' follow the shared record, while units with a different value keep it. That comparison reads dc's
' old value, so each such loop runs before dc itself is assigned. Some handlers also check the new
' value against certif, or against the region in Prog.Clima, and set or clear a message on
' ErrDatiGen for the control. Fields of Prog.Certificatore and of dc.Catasto are written without
' any per-unit propagation.
Imports torvemex.base
Imports System.Drawing.Imaging
Imports torvemex.base.ZenvozoConst
Imports torvemex.base.ZenvozoIO

Partial Public Class FrmDatiAttDM
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each edited grid cell maps to one field of racc, chosen by column: 0 intervento, 1
    ''' bRistrutt, 2 anni, 3 EP, 4 classe. Grid row r maps to racc(r + 1), so the first row (index
    ''' 0) writes racc(1).
    ''' </summary>
    Private Sub GrdRacc_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdRacc.CellEndEdit
        ' Header cells report negative indexes and have no racc entry. Or evaluates both tests,
        ' which does no harm here.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

        Select Case e.ColumnIndex
            Case 0
                ' A cleared cell empties only dc's intervento. The unit loop sits in the other
                ' branch, so the units keep their text.
                If grdRacc(0, e.RowIndex).Value Is Nothing Then
                    dc.racc(e.RowIndex + 1).intervento = ""
                Else
                    If IDcert = 0 Then
                        ' A unit whose racc entry for this row still equals dc's old intervento
                        ' takes the new text. A unit with its own text is skipped.
                        For Each edifCorr In Prog.edif.UnitImm
                            If edifCorr.datiCert.racc(e.RowIndex + 1).intervento = dc.racc(e.RowIndex + 1).intervento Then edifCorr.datiCert.racc(e.RowIndex + 1).intervento = grdRacc(0, e.RowIndex).Value.ToString
                        Next
                    End If

                    dc.racc(e.RowIndex + 1).intervento = grdRacc(0, e.RowIndex).Value.ToString
                End If
            Case 1
                ' The check-box cell becomes a Byte flag: 1 for checked, 0 otherwise. An empty
                ' cell (Nothing) converts to False and so to 0.
                Dim valoreRistrutt As Byte = 0
                If grdRacc(1, e.RowIndex).Value Then
                    valoreRistrutt = 1
                Else
                    valoreRistrutt = 0
                End If

                If IDcert = 0 Then
                    For Each edifCorr In Prog.edif.UnitImm
                        If edifCorr.datiCert.racc(e.RowIndex + 1).bRistrutt = dc.racc(e.RowIndex + 1).bRistrutt Then edifCorr.datiCert.racc(e.RowIndex + 1).bRistrutt = valoreRistrutt
                    Next
                End If

                dc.racc(e.RowIndex + 1).bRistrutt = valoreRistrutt
            Case 2
                ' The cell value passes through ZenvozoForm.ValCella before it is read as text
                ' below.
                ZenvozoForm.ValCella(grdRacc(2, e.RowIndex).Value, 0, -1, 0)

                If IDcert = 0 Then
                    For Each edifCorr In Prog.edif.UnitImm
                        If edifCorr.datiCert.racc(e.RowIndex + 1).anni = dc.racc(e.RowIndex + 1).anni Then edifCorr.datiCert.racc(e.RowIndex + 1).anni = grdRacc(2, e.RowIndex).Value.ToString
                    Next
                End If

                dc.racc(e.RowIndex + 1).anni = grdRacc(2, e.RowIndex).Value.ToString
                ' A zero return time is still stored in dc and in the units. The handler only
                ' warns and puts focus back on the grid.
                If dc.racc(e.RowIndex + 1).anni = 0 Then
                    MessageBox.Show("Il tempo di ritorno deve essere maggiore di zero")
                    grdRacc.Focus()
                End If
            Case 3
                ZenvozoForm.ValCella(grdRacc(3, e.RowIndex).Value, 0, -1, 0)

                If IDcert = 0 Then
                    For Each edifCorr In Prog.edif.UnitImm
                        ' EP is stored as a number: the cell text goes through
                        ' ZenvozoUtil.VirgPunto and then ZenvozoUtil.Val, the same conversion used
                        ' for txtEpTot below.
                        If edifCorr.datiCert.racc(e.RowIndex + 1).EP = dc.racc(e.RowIndex + 1).EP Then edifCorr.datiCert.racc(e.RowIndex + 1).EP = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdRacc(3, e.RowIndex).Value.ToString))
                    Next
                End If

                dc.racc(e.RowIndex + 1).EP = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdRacc(3, e.RowIndex).Value.ToString))
            Case 4
                ' As in column 0, a cleared class cell resets only dc and leaves the units
                ' untouched.
                If grdRacc(4, e.RowIndex).Value Is Nothing Then
                    dc.racc(e.RowIndex + 1).classe = ""
                Else
                    If IDcert = 0 Then
                        For Each edifCorr In Prog.edif.UnitImm
                            If edifCorr.datiCert.racc(e.RowIndex + 1).classe = dc.racc(e.RowIndex + 1).classe Then edifCorr.datiCert.racc(e.RowIndex + 1).classe = grdRacc(4, e.RowIndex).Value.ToString
                        Next
                    End If

                    dc.racc(e.RowIndex + 1).classe = grdRacc(4, e.RowIndex).Value.ToString
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Lets the user pick an image file. Its path, not the image data, is what gets stored in dc
    ''' and the units.
    ''' </summary>
    Private Sub BtnSelFoto_Click(sender As Object, e As EventArgs) Handles btnFoto.Click
        Dim o As New OpenFileDialog
        o.Filter = "File immagine (*.jpg;*.gif;*.png)|*.jpg;*.gif;*.png"

        ' Any dialog result other than Cancel is taken as a chosen file.
        If o.ShowDialog(FrmMainLeto) <> DialogResult.Cancel Then
            If IDcert = 0 Then
                For Each edifCorr In Prog.edif.UnitImm
                    If edifCorr.datiCert.foto = dc.foto Then edifCorr.datiCert.foto = o.FileName
                Next
            End If

            dc.foto = o.FileName

            ' If the file cannot be loaded, the path stays stored in dc and in the units and the
            ' picture box keeps its previous image, because the exception is swallowed.
            Try
                picFoto.Load(dc.foto)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Scales the image at dc.foto to a fixed 500 by 200 pixels regardless of its aspect ratio. It
    ''' then shows the result in picFoto and saves it as prova.jpg under percorsoUte.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim myBitmap As Bitmap
        Dim myGraphic As Graphics
        Dim myImage As Image
        Dim newW As Integer = 500
        Dim newH As Integer = 200

        myImage = Image.FromFile(dc.foto)
        myBitmap = New Bitmap(newW, newH)
        myGraphic = Graphics.FromImage(myBitmap)

        myGraphic.DrawImage(myImage, 0, 0, newW, newH)
        ' Image.FromFile keeps the source file open until its Image is disposed, so disposing it
        ' here releases the file. The new bitmap is not disposed, because picFoto now displays it.
        myGraphic.Dispose()
        myImage.Dispose()

        picFoto.Image = myBitmap
        myBitmap.Save(percorsoUte & "\prova.jpg", ImageFormat.Jpeg)
    End Sub
    ''' <summary>
    ''' Clears the photo path. Units whose path equals dc's path are cleared too, and the picture
    ''' box is emptied.
    ''' </summary>
    Private Sub BtnElimFoto_Click(sender As Object, e As EventArgs) Handles btnElimFoto.Click
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.foto = dc.foto Then edifCorr.datiCert.foto = ""
            Next
        End If

        dc.foto = ""
        picFoto.Image = Nothing
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button being checked and for the one being unchecked. Only
    ''' the checked one writes, and its Tag becomes Prog.Certificatore.tipo.
    ''' </summary>
    Private Sub RbtTipoCert_CheckedChanged(sender As Object, e As EventArgs) Handles rbtTipoCertTecnico.CheckedChanged, rbtTipoCertSocieta.CheckedChanged, rbtTipoCertEnte.CheckedChanged
        Dim b As RadioButton = sender

        If b.Checked Then
            Prog.Certificatore.tipo = b.Tag
        End If
    End Sub

    ''' <summary>
    ''' Certifier fields exist once in Prog.Certificatore, so these handlers write directly with no
    ''' per-unit loop.
    ''' </summary>
    Private Sub TxtCertifNome_TextChanged(sender As Object, e As EventArgs) Handles txtCertifNome.TextChanged
        Prog.Certificatore.Nome = txtCertifNome.Text
    End Sub
    Private Sub TxtCertifCognome_TextChanged(sender As Object, e As EventArgs) Handles TxtCertifCognome.TextChanged
        Prog.Certificatore.Cognome = TxtCertifCognome.Text
    End Sub
    Private Sub TxtCertifDenomin_TextChanged(sender As Object, e As EventArgs) Handles TxtCertifDenomin.TextChanged
        Prog.Certificatore.Denomin = TxtCertifDenomin.Text
    End Sub
    Private Sub TxtCertifIndir_TextChanged(sender As Object, e As EventArgs) Handles txtCertifIndir.TextChanged
        Prog.Certificatore.Indir = txtCertifIndir.Text
    End Sub
    Private Sub TxtCertifEmail_TextChanged(sender As Object, e As EventArgs) Handles txtCertifEmail.TextChanged
        Prog.Certificatore.Email = txtCertifEmail.Text
    End Sub
    Private Sub TxtTitolo_TextChanged(sender As Object, e As EventArgs) Handles txtTitolo.TextChanged
        Prog.Certificatore.titolo = txtTitolo.Text
    End Sub
    Private Sub TxtOrdine_TextChanged(sender As Object, e As EventArgs) Handles txtOrdine.TextChanged
        Prog.Certificatore.ordine = txtOrdine.Text
    End Sub
    Private Sub TxtInfoCert_TextChanged(sender As Object, e As EventArgs) Handles txtInfoCert.TextChanged
        Prog.Certificatore.Info = txtInfoCert.Text
    End Sub

    ''' <summary>
    ''' TextChanged fires on each keystroke, so propagation runs step by step. For example, typing
    ''' "ab" into an empty box first gives "a" to units holding "", then gives "ab" to units holding
    ''' "a".
    ''' </summary>
    Private Sub TxtNote_TextChanged(sender As Object, e As EventArgs) Handles txtNote.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.note = dc.note Then edifCorr.datiCert.note = txtNote.Text
            Next
        End If

        dc.note = txtNote.Text
    End Sub
    Private Sub TxtInfo_TextChanged(sender As Object, e As EventArgs) Handles txtInfo.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.info = dc.info Then edifCorr.datiCert.info = txtInfo.Text
            Next
        End If

        dc.info = txtInfo.Text
    End Sub

    ''' <summary>
    ''' Uses the same checked-only pattern as the certifier type. Here the Tag is stored as tipoOgg
    ''' and also propagated to matching units.
    ''' </summary>
    Private Sub RbtOgg_CheckedChanged(sender As Object, e As EventArgs) Handles rbtOggUnit.CheckedChanged, rbtOggGruppo.CheckedChanged, rbtOggEdif.CheckedChanged
        Dim b As RadioButton = sender

        If b.Checked Then
            If IDcert = 0 Then
                For Each edifCorr In Prog.edif.UnitImm
                    If edifCorr.datiCert.tipoOgg = dc.tipoOgg Then edifCorr.datiCert.tipoOgg = b.Tag
                Next
            End If

            dc.tipoOgg = b.Tag
        End If

        ' This rule runs on every CheckedChanged, checked or not. A tipoOgg of 1 together with
        ' nrApp above 1 (for example 3) puts the message on txtNrUI. TxtNrUI_TextChanged runs the
        ' same check, so the mark reflects whichever of the two fields changed last.
        If Prog.Clima.Regione = "VAL D'AOSTA" Then
            If dc.tipoOgg = 1 And dc.nrApp > 1 Then
                ErrDatiGen.SetError(txtNrUI, "Se l'APE viene redatto per un intero edificio, il numero delle unità immobiliari di cui è composto l'edificio deve essere pari ad 1.")
            Else
                ErrDatiGen.SetError(txtNrUI, "")
            End If
        Else
            ' In any other region the group option is enabled and any earlier message on txtNrUI
            ' is cleared.
            rbtOggGruppo.Enabled = True
            ErrDatiGen.SetError(txtNrUI, "")
        End If
    End Sub

    Private Sub TxtCertAltro_TextChanged(sender As Object, e As EventArgs) Handles txtCertAltro.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.certAltro = dc.certAltro Then edifCorr.datiCert.certAltro = txtCertAltro.Text
            Next
        End If

        dc.certAltro = txtCertAltro.Text
    End Sub

    ''' <summary>
    ''' Cadastral fields go only into the record selected by IDcat. They are not propagated to other
    ''' units.
    ''' </summary>
    Private Sub TxtSez_TextChanged(sender As Object, e As EventArgs) Handles txtSezione.TextChanged
        Dim t As TextBox = sender

        dc.Catasto(IDcat).sezione = t.Text
    End Sub
    Private Sub TxtFoglio_TextChanged(sender As Object, e As EventArgs) Handles txtFoglio.TextChanged
        Dim t As TextBox = sender

        dc.Catasto(IDcat).foglio = t.Text
    End Sub
    Private Sub TxtPart_TextChanged(sender As Object, e As EventArgs) Handles txtPart.TextChanged
        Dim t As TextBox = sender

        dc.Catasto(IDcat).particella = txtPart.Text
    End Sub
    ''' <summary>
    ''' Each box's Tag holds the index it writes in subA, which lets the four boxes share one
    ''' handler; a box tagged 2 writes subA(2).
    ''' </summary>
    Private Sub TxtSubA_TextChanged(sender As Object, e As EventArgs) Handles txtSubA1.TextChanged, txtSubA2.TextChanged, txtSubA3.TextChanged, txtSubA4.TextChanged
        Dim t As TextBox = sender
        Dim i As Integer = t.Tag

        dc.Catasto(IDcat).subA(i) = t.Text
    End Sub
    ''' <summary>
    ''' The twenty subalterni boxes use the same Tag-as-index scheme.
    ''' </summary>
    Private Sub TxtSub_TextChanged(sender As Object, e As EventArgs) Handles txtSub1.TextChanged, txtSub2.TextChanged, txtSub3.TextChanged, txtSub4.TextChanged, txtSub5.TextChanged, txtSub6.TextChanged, txtSub7.TextChanged, txtSub8.TextChanged, txtSub9.TextChanged, txtSub10.TextChanged, txtSub11.TextChanged, txtSub12.TextChanged, txtSub13.TextChanged, txtSub14.TextChanged, txtSub15.TextChanged, txtSub16.TextChanged, txtSub17.TextChanged, txtSub18.TextChanged, txtSub19.TextChanged, txtSub20.TextChanged
        Dim t As TextBox = sender
        Dim i As Integer = t.Tag

        dc.Catasto(IDcat).subalterni(i) = t.Text
    End Sub

    Private Sub TxtEpTot_TextChanged(sender As Object, e As EventArgs) Handles txtEpTot.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.raccTot.EP = dc.raccTot.EP Then edifCorr.datiCert.raccTot.EP = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtEpTot.Text))
            Next
        End If

        dc.raccTot.EP = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtEpTot.Text))

        ' The new total EP is compared with certif.EPnren. A higher value flags txtEpTot; an equal
        ' or lower one clears the flag.
        If dc.raccTot.EP > certif.EPnren Then
            ErrDatiGen.SetError(txtEpTot, "Indice superiore a quello della situazione esistente")
        Else
            ErrDatiGen.SetError(txtEpTot, "")
        End If
    End Sub

    Private Sub CboClasse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboClasse.SelectedIndexChanged
        ' SelectedIndex is -1 when the list has no selection, and then nothing is written or
        ' checked.
        If cboClasse.SelectedIndex < 0 Then Exit Sub

        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.raccTot.classe = dc.raccTot.classe Then edifCorr.datiCert.raccTot.classe = cboClasse.SelectedItem.ToString
            Next
        End If

        dc.raccTot.classe = cboClasse.SelectedItem.ToString
        ' The classes are compared as strings with >, so the result follows their string sort
        ' order.
        If dc.raccTot.classe > certif.classe Then
            ErrDatiGen.SetError(cboClasse, "Classe peggiore di quella di partenza")
        Else
            ErrDatiGen.SetError(cboClasse, "")
        End If
    End Sub

    Private Sub RbtSoprall_CheckedChanged(sender As Object, e As EventArgs) Handles rbtSoprallNo.CheckedChanged, rbtSoprallSi.CheckedChanged
        Dim b As RadioButton = sender

        If b.Checked Then
            If IDcert = 0 Then
                For Each edifCorr In Prog.edif.UnitImm
                    If edifCorr.datiCert.bSoprall = dc.bSoprall Then edifCorr.datiCert.bSoprall = b.Tag
                Next
            End If

            dc.bSoprall = b.Tag

            ' Only a Tag of 1 shows the date panel; the other button's Tag hides it.
            If dc.bSoprall = 1 Then
                pnlDataSopr.Visible = True
            Else
                pnlDataSopr.Visible = False
            End If
        End If
    End Sub

    Private Sub TxtCertifTel_TextChanged(sender As Object, e As EventArgs) Handles txtCertifTel.TextChanged
        Prog.Certificatore.Tel = txtCertifTel.Text
    End Sub


    Private Sub TxtNrUI_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNrUI.KeyPress
        ' Every typed character passes through ZenvozoUtil.Interi before it reaches the box.
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub
    ''' <summary>
    ''' The text is converted with ZenvozoUtil.Val both for the units and for dc.
    ''' </summary>
    Private Sub TxtNrUI_TextChanged(sender As Object, e As EventArgs) Handles txtNrUI.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.nrApp = dc.nrApp Then edifCorr.datiCert.nrApp = ZenvozoUtil.Val(txtNrUI.Text)
            Next
        End If

        dc.nrApp = ZenvozoUtil.Val(txtNrUI.Text)
        ' Values below 1 are raised to 1 in dc, so dc.nrApp is at least 1 once this handler
        ' finishes.
        If dc.nrApp < 1 Then
            dc.nrApp = 1
        End If

        ' Repeats the region check from RbtOgg_CheckedChanged with the freshly stored nrApp.
        If Prog.Clima.Regione = "VAL D'AOSTA" Then
            If dc.tipoOgg = 1 And dc.nrApp > 1 Then
                ErrDatiGen.SetError(txtNrUI, "Se l'APE viene redatto per un intero edificio, il numero delle unità immobiliari di cui è composto l'edificio deve essere pari ad 1.")
            Else
                ErrDatiGen.SetError(txtNrUI, "")
            End If
        Else
            rbtOggGruppo.Enabled = True
            ErrDatiGen.SetError(txtNrUI, "")
        End If
    End Sub

    Private Sub CboDichGenere_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDichGenere.SelectedIndexChanged
        ' Index 1 gives "F". Every other index, including -1 for no selection, gives "M".
        If cboDichGenere.SelectedIndex = 1 Then
            Prog.Certificatore.dichGenere = "F"
        Else
            Prog.Certificatore.dichGenere = "M"
        End If
    End Sub

    Private Sub TxtDichNome_TextChanged(sender As Object, e As EventArgs) Handles txtDichNome.TextChanged
        Prog.Certificatore.dichNome = txtDichNome.Text
    End Sub

#Region "Dati su stratigrafia"
    ''' <summary>
    ''' Each of the five text fields in this region follows the shared pattern: propagate to
    ''' matching units first, then write dc.
    ''' </summary>
    Private Sub TxtCopertura_TextChanged(sender As Object, e As EventArgs) Handles txtCopertura.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.tipoCopertura = dc.tipoCopertura Then edifCorr.datiCert.tipoCopertura = txtCopertura.Text
            Next
        End If

        dc.tipoCopertura = txtCopertura.Text
    End Sub

    Private Sub TxtStruttura_TextChanged(sender As Object, e As EventArgs) Handles txtStruttura.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.tipoStruttura = dc.tipoStruttura Then edifCorr.datiCert.tipoStruttura = txtStruttura.Text
            Next
        End If

        dc.tipoStruttura = txtStruttura.Text
    End Sub
    Private Sub TxtTelaio_TextChanged(sender As Object, e As EventArgs) Handles txtTelaio.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.tipoTelaio = dc.tipoTelaio Then edifCorr.datiCert.tipoTelaio = txtTelaio.Text
            Next
        End If

        dc.tipoTelaio = txtTelaio.Text
    End Sub
    Private Sub TxtVetro_TextChanged(sender As Object, e As EventArgs) Handles txtVetro.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.tipoVetro = dc.tipoVetro Then edifCorr.datiCert.tipoVetro = txtVetro.Text
            Next
        End If

        dc.tipoVetro = txtVetro.Text
    End Sub
    Private Sub TxtOmbre_TextChanged(sender As Object, e As EventArgs) Handles txtOmbre.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.tipoOmbre = dc.tipoOmbre Then edifCorr.datiCert.tipoOmbre = txtOmbre.Text
            Next
        End If

        dc.tipoOmbre = txtOmbre.Text
    End Sub
#End Region

    ''' <summary>
    ''' Follows the same flow as the photo button, for the logo path and picLogo. A failed load is
    ''' swallowed in the same way.
    ''' </summary>
    Private Sub BtnLogo_Click(sender As Object, e As EventArgs) Handles btnLogo.Click
        Dim o As New OpenFileDialog
        o.Filter = "File immagine (*.jpg;*.gif;*.png)|*.jpg;*.gif;*.png"

        If o.ShowDialog(FrmMainLeto) <> DialogResult.Cancel Then
            If IDcert = 0 Then
                For Each edifCorr In Prog.edif.UnitImm
                    If edifCorr.datiCert.logo = dc.logo Then edifCorr.datiCert.logo = o.FileName
                Next
            End If

            dc.logo = o.FileName

            Try
                picLogo.Load(dc.logo)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears the logo path in dc and in every unit that held the same path, then empties picLogo.
    ''' </summary>
    Private Sub BtnElimLogo_Click(sender As Object, e As EventArgs) Handles btnElimLogo.Click
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.logo = dc.logo Then edifCorr.datiCert.logo = ""
            Next
        End If

        dc.logo = ""
        picLogo.Image = Nothing
    End Sub


#Region "Dati Catastali"
    ''' <summary>
    ''' The two code fields use the shared pattern and store the text as typed.
    ''' </summary>
    Private Sub TxtCodAPE_TextChanged(sender As Object, e As EventArgs) Handles txtCodAPE.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.codAPE = dc.codAPE Then edifCorr.datiCert.codAPE = txtCodAPE.Text
            Next
        End If

        dc.codAPE = txtCodAPE.Text
    End Sub

    Private Sub TxtCodAQE_TextChanged(sender As Object, e As EventArgs) Handles txtCodAQE.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.codAQE = dc.codAQE Then edifCorr.datiCert.codAQE = txtCodAQE.Text
            Next
        End If

        dc.codAQE = txtCodAQE.Text
    End Sub
#End Region

    ''' <summary>
    ''' The text is stored as typed, and units holding dc's old value take the new one.
    ''' </summary>
    Private Sub TxtIDcatast_TextChanged(sender As Object, e As EventArgs) Handles txtIDcatast.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.IDcatast = dc.IDcatast Then edifCorr.datiCert.IDcatast = txtIDcatast.Text
            Next
        End If

        dc.IDcatast = txtIDcatast.Text
    End Sub

    ''' <summary>
    ''' When IDcert is 0, the building record Prog.edif.certEdif goes to XML. Otherwise IDcert
    ''' counts units from 1, so an IDcert of 3 sends UnitImm(2).
    ''' </summary>
    Private Sub BtnXML_Click(sender As Object, e As EventArgs) Handles btnXML.Click
        If IDcert = 0 Then
            XML(Prog.edif.certEdif, 0)
        Else
            XML(Prog.edif.UnitImm(IDcert - 1), 0)
        End If
    End Sub

    ''' <summary>
    ''' The combo's SelectedIndex is stored as TipoPropr. There is no guard here as there is for
    ''' cboClasse, so an empty selection stores -1.
    ''' </summary>
    Private Sub CboPropr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPropr.SelectedIndexChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.TipoPropr = dc.TipoPropr Then edifCorr.datiCert.TipoPropr = cboPropr.SelectedIndex
            Next
        End If

        dc.TipoPropr = cboPropr.SelectedIndex
    End Sub

    Private Sub CboTipoEdil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoEdil.SelectedIndexChanged
        ' sender is cboTipoEdil itself; its SelectedIndex becomes IDtipoEdil in the units and in
        ' dc.
        Dim c As ComboBox = sender

        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.IDtipoEdil = dc.IDtipoEdil Then edifCorr.datiCert.IDtipoEdil = c.SelectedIndex
            Next
        End If

        dc.IDtipoEdil = c.SelectedIndex
    End Sub
    Private Sub TxtCodEdifScol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodEdifScol.KeyPress
        ' Applies the same per-character filter as txtNrUI.
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub
    ''' <summary>
    ''' The filtered text is stored as text, not converted to a number as txtNrUI's is.
    ''' </summary>
    Private Sub TxtCodEdifScol_TextChanged(sender As Object, e As EventArgs) Handles txtCodEdifScol.TextChanged
        If IDcert = 0 Then
            For Each edifCorr In Prog.edif.UnitImm
                If edifCorr.datiCert.codEdifScol = dc.codEdifScol Then edifCorr.datiCert.codEdifScol = txtCodEdifScol.Text
            Next
        End If

        dc.codEdifScol = txtCodEdifScol.Text
    End Sub

End Class
