' Event handlers for a certificate data form that copy each control edit into the form's data
' object dc and into related objects. IDcert chooses the certificate that the export buttons act
' on: 0 is Prog.edif.certEdif and n is Prog.edif.UnitImm(n - 1). When IDcert = 0, several handlers
' also push a new value into each unit that still holds dc's old value. Units left at the shared
' value therefore follow the edit, while units edited individually keep their own value. Other
' handlers manage the cadastral list indexed by IDcat, the professional edited through the shared
' reference prof, and the owner grid.
Imports torvemex.base

Partial Public Class FrmDatiAttDM
    Inherits System.Windows.Forms.Form

    Private Sub CboTipoCostr_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboTipoCostr.SelectedIndexChanged
        Dim cb As ComboBox = sender

        If IDcert = 0 Then
            ' With IDcert = 0, each unit whose ID still equals dc's current value takes the new
            ' index. The loop has to run before dc.IDtipoCostr is overwritten below, because it
            ' matches units against the old value. The stored ID is the raw combo index, which is
            ' -1 when the selection is cleared.
            For Each c As ClsCertificato In Prog.edif.UnitImm
                If c.datiCert.IDtipoCostr = dc.IDtipoCostr Then
                    c.datiCert.IDtipoCostr = cb.SelectedIndex
                End If
            Next
        End If

        dc.IDtipoCostr = cb.SelectedIndex

    End Sub

    ''' <summary>
    ''' The certificate is picked by IDcert, so IDcert = 2 exports UnitImm(1). The second argument
    ''' to modXML.XML is passed as 1 here.
    ''' </summary>
    Private Sub BtnXMLrid_Click(sender As Object, e As EventArgs) Handles btnXMLrid.Click
        If IDcert = 0 Then
            modXML.XML(Prog.edif.certEdif, 1)
        Else
            modXML.XML(Prog.edif.UnitImm(IDcert - 1), 1)
        End If
    End Sub

    Private Sub BtnAPE_Click(sender As Object, e As EventArgs) Handles btnAPE.Click
        ' CreaAPE builds the content from IDcert, and a new FrmRtfRep shows it without blocking,
        ' so each click opens a separate window.
        Dim f As New FrmRtfRep
        f.Mostra(CreaAPE(IDcert))
        f.Show()
    End Sub

    Private Sub BtnAQE_Click(sender As Object, e As EventArgs) Handles btnAQE.Click
        ' Follows the APE button's flow, with CreaAQE supplying the content.
        Dim f As New FrmRtfRep
        f.Mostra(CreaAQE(IDcert))
        f.Show()
    End Sub

    Private Sub DtpSopralluogo_ValueChanged(sender As Object, e As EventArgs) Handles dtpSopralluogo.ValueChanged
        ' Uses the same propagate-then-store order, keyed on the old dc.dataSoprall.
        If IDcert = 0 Then
            For Each c As ClsCertificato In Prog.edif.UnitImm
                If c.datiCert.dataSoprall = dc.dataSoprall Then
                    c.datiCert.dataSoprall = dtpSopralluogo.Value
                End If
            Next
        End If

        dc.dataSoprall = dtpSopralluogo.Value
    End Sub

    Private Sub DtpValidApe_ValueChanged(sender As Object, e As EventArgs) Handles dtpValidApe.ValueChanged
        If IDcert = 0 Then
            For Each c As ClsCertificato In Prog.edif.UnitImm
                If c.datiCert.validAPE = dc.validAPE Then
                    ' If the assignment throws for a unit, that unit is skipped silently and the
                    ' loop goes on to the next one.
                    Try
                        c.datiCert.validAPE = dtpValidApe.Value
                    Catch ex As Exception

                    End Try
                End If
            Next
        End If

        dc.validAPE = dtpValidApe.Value

        ' The check runs only after the date is already stored in dc and in the units, so a past
        ' date is kept and the message and refocus only prompt the user. Comparing with Now
        ' includes the time of day, so a value earlier today also triggers the message.
        If dc.validAPE < Now Then
            MessageBox.Show("La data di scadenza dell'APE non può essere antecedente alla data odierna")
            dtpValidApe.Focus()
        End If
    End Sub

    Private Sub DtpValidAqe_ValueChanged(sender As Object, e As EventArgs) Handles dtpValidAqe.ValueChanged
        ' Mirrors the APE handler for validAQE: failures on individual units are swallowed, and
        ' the stored date is checked against Now only afterwards.
        If IDcert = 0 Then
            For Each c As ClsCertificato In Prog.edif.UnitImm
                If c.datiCert.validAQE = dc.validAQE Then
                    Try
                        c.datiCert.validAQE = dtpValidAqe.Value
                    Catch ex As Exception

                    End Try

                End If
            Next
        End If

        dc.validAQE = dtpValidAqe.Value

        If dc.validAQE < Now Then
            MessageBox.Show("La data di scadenza dell'AQE non può essere antecedente alla data odierna")
            dtpValidAqe.Focus()
        End If
    End Sub


    Private Sub TabPage3_Click(sender As Object, e As EventArgs) Handles TabPage3.Click

    End Sub

    Private Sub BtnXMLemilia_Click(sender As Object, e As EventArgs) Handles BtnXMLemilia.Click
        ' XML_ER receives the same certificate selected by IDcert as the other export button, with
        ' no extra argument.
        If IDcert = 0 Then
            XML_ER(Prog.edif.certEdif)
        Else
            XML_ER(Prog.edif.UnitImm(IDcert - 1))
        End If
    End Sub

    Private Sub FrmDatiAttDM_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TxtCap_TextChanged(sender As Object, e As EventArgs) Handles TxtCap.TextChanged
        Dim txt As TextBox = sender
        If IDcert = 0 Then
            For Each c As ClsCertificato In Prog.edif.UnitImm
                If c.datiCert.capEdif = dc.capEdif Then
                    c.datiCert.capEdif = txt.Text
                End If
            Next
            ' Unlike the other propagating handlers, this one also writes the building
            ' certificate's own capEdif directly, in addition to the matching units and dc.
            Prog.edif.certEdif.datiCert.capEdif = txt.Text
        End If
        dc.capEdif = txt.Text
    End Sub

    Private Sub TxtPiano_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPiano.KeyPress
    End Sub

    Private Sub BtnCaricaCert_Click(sender As Object, e As EventArgs) Handles BtnCaricaCert.Click
        ' Apri reads through ZenvozoIO.connUte first, and CaricaCert runs afterwards, so it sees
        ' the result of that call.
        Prog.Certificatore.Apri(ZenvozoIO.connUte)
        CaricaCert()
    End Sub

    Private Sub BtnSalvaCertif_Click(sender As Object, e As EventArgs) Handles BtnSalvaCertif.Click
        Prog.Certificatore.Salva(ZenvozoIO.connUte)
        ' The confirmation appears only after Salva returns; if Salva throws, the exception
        ' propagates and no message is shown.
        MessageBox.Show("Salvataggio completato")
    End Sub

    Private Sub BtnElim_Click(sender As Object, e As EventArgs) Handles BtnElimCatasto.Click
        ' When the first entry is selected (IDcat = 0), the button adds an entry instead of
        ' deleting one. The label is numbered from the new count, so a list growing to 3 adds
        ' "Dati catastali 3". Selecting that label fires CboCatasto_SelectedIndexChanged, which
        ' moves IDcat to the new entry.
        If IDcat = 0 Then
            Dim cat As New ClsCatasto()
            dc.Catasto.Add(cat)
            CboCatasto.Items.Add("Dati catastali " & dc.Catasto.Count)
            CboCatasto.Visible = True
            CboCatasto.SelectedIndex = dc.Catasto.Count - 1
            Exit Sub
        End If

        ' The prompt shows a 1-based number, so IDcat 2 asks about entry 3. The combo's last label
        ' is removed rather than the label at IDcat, which keeps the labels numbered 1..n.
        ' Selecting index 0 afterwards reloads the first entry.
        If MessageBox.Show("Eliminare i dati catastali " & IDcat + 1 & "?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            dc.Catasto.RemoveAt(IDcat)
            CboCatasto.Items.RemoveAt(CboCatasto.Items.Count - 1)
            If dc.Catasto.Count = 1 Then CboCatasto.Visible = False
            CboCatasto.SelectedIndex = 0
        End If
    End Sub

    Private Sub TxtCodCat_TextChanged(sender As Object, e As EventArgs) Handles TxtCodCat.TextChanged
        Dim txt As TextBox = sender
        ' Writes straight into dc.Catasto(IDcat), so IDcat must index an existing entry whenever
        ' the text changes.
        dc.Catasto(IDcat).codice = txt.Text
    End Sub

    Private Sub TxtCodCat_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtCodCat.Validating
        Dim txt As TextBox = sender
        ' Like accepts one letter from A to M followed by exactly three digits: "B123" passes,
        ' while "N123" and "B12" fail. Clearing the text on failure also stores an empty codice
        ' through the TextChanged handler.
        If Not txt.Text Like "[A-M]###" Then
            MessageBox.Show("Inserire un formato valido 'A000'")
            txt.Text = ""
            txt.Focus()
        End If
    End Sub


    Private Sub DtpEmiss_ValueChanged(sender As Object, e As EventArgs) Handles DtpEmiss.ValueChanged
        ' Only dc is updated; the emission date is never copied to units.
        dc.DataEmiss = DtpEmiss.Value
    End Sub


    Private Sub CboTipoInterv_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CboTipoInterv.SelectedIndexChanged
        ' The code is the index plus one, except that index 8 gives 9, which is replaced by 11.
        ' Index 7 still gives 8, so code 9 is never stored from this combo.
        Dim tipoInterv As Byte = CboTipoInterv.SelectedIndex + 1
        If tipoInterv = 9 Then tipoInterv = 11

        If IDcert = 0 Then
            For Each c As ClsCertificato In Prog.edif.UnitImm
                If c.datiCert.IDtipoInterv = dc.IDtipoInterv Then
                    c.datiCert.IDtipoInterv = tipoInterv
                End If
            Next
        End If

        dc.IDtipoInterv = tipoInterv


    End Sub

    Private Sub TxtProprietario_TextChanged(sender As Object, e As EventArgs) Handles TxtProprietario.TextChanged
        ' Propagates to matching units before dc changes, like the other shared fields.
        If IDcert = 0 Then
            For Each c As ClsCertificato In Prog.edif.UnitImm
                If c.datiCert.Proprietario = dc.Proprietario Then
                    c.datiCert.Proprietario = TxtProprietario.Text
                End If
            Next
        End If
        dc.Proprietario = TxtProprietario.Text
    End Sub

    Private Sub TxtOrigDati_TextChanged(sender As Object, e As EventArgs) Handles TxtOrigDati.TextChanged
        If IDcert = 0 Then
            For Each c As ClsCertificato In Prog.edif.UnitImm
                If c.datiCert.OrigDati = dc.OrigDati Then
                    c.datiCert.OrigDati = TxtOrigDati.Text
                End If
            Next
        End If
        dc.OrigDati = TxtOrigDati.Text
    End Sub

    Private Sub TxtSistElab_TextChanged(sender As Object, e As EventArgs) Handles TxtSistElab.TextChanged
        If IDcert = 0 Then
            For Each c As ClsCertificato In Prog.edif.UnitImm
                If c.datiCert.SistElab = dc.SistElab Then
                    c.datiCert.SistElab = TxtSistElab.Text
                End If
            Next
        End If
        dc.SistElab = TxtSistElab.Text
    End Sub

    Private Sub CboTitolo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTitolo.SelectedIndexChanged
        ' A -1 selection, such as the one CaricaProf sets when no title matches, leaves
        ' prof.IDtitolo unchanged.
        If CboTitolo.SelectedIndex < 0 Then Exit Sub
        Dim cbi As ClsCboItem = CboTitolo.SelectedItem
        ' The stored title ID is the item's indice, not its position in the list.
        prof.IDtitolo = cbi.indice
    End Sub

    Private Sub RbtProf_CheckedChanged(sender As Object, e As EventArgs) Handles RbtProfDir.CheckedChanged, RbtProfMecc.CheckedChanged, RbtProfElettr.CheckedChanged, RbtProfArch.CheckedChanged
        Dim rbt As RadioButton = sender
        ' CheckedChanged fires for the button losing the check as well as the one gaining it; only
        ' the newly checked button continues.
        If Not rbt.Checked Then Exit Sub
        LblAzienda.Text = "Azienda"
        ' Tag picks the object that prof refers to: 1 ProgArch, 2 ProgElettr, 3 ProgMecc, 4
        ' Direttore. Only Direttore relabels the company field. Because prof is a shared
        ' reference, the name, surname, company and title handlers then write into that object.
        Select Case CInt(rbt.Tag)
            Case 1
                prof = dc.ProgArch
            Case 2
                prof = dc.ProgElettr
            Case 3
                prof = dc.ProgMecc
            Case 4
                prof = dc.Direttore
                LblAzienda.Text = "Costruttore"
        End Select

        CboTitolo.Enabled = True

        For Each txt As TextBox In GrpProf.Controls.OfType(Of TextBox)
            txt.Enabled = True
        Next

        ' prof must be reassigned before CaricaProf fills the text boxes, because their
        ' TextChanged handlers write into whatever prof refers to at that moment.
        CaricaProf(rbt.Tag)
    End Sub

    Private Sub CaricaProf(ByVal Index As Integer)

        Try
            ' The title is found by building a ClsCboItem from prof's stored ID and looking it up
            ' in CboTitolo, so the match depends on how ClsCboItem compares items. IndexOf gives
            ' -1 when the title is absent. Any exception from the lookup is caught and also clears
            ' the selection.
            Dim cbi As New ClsCboItem(prof.TitoliStudio(prof.IDtitolo), prof.IDtitolo)
            CboTitolo.SelectedIndex = CboTitolo.Items.IndexOf(cbi)
        Catch ex As Exception
            CboTitolo.SelectedIndex = -1
        End Try


        ' Setting these texts raises the TextChanged handlers, which write the same values back
        ' into prof.
        TxtNome.Text = prof.Nome
        TxtCognome.Text = prof.Cognome
        TxtAzienda.Text = prof.Azienda

    End Sub

    Private Sub TxtNome_TextChanged(sender As Object, e As EventArgs) Handles TxtNome.TextChanged
        prof.Nome = TxtNome.Text
    End Sub

    Private Sub TxtCognome_TextChanged(sender As Object, e As EventArgs) Handles TxtCognome.TextChanged
        prof.Cognome = TxtCognome.Text
    End Sub

    Private Sub TxtAzienda_TextChanged(sender As Object, e As EventArgs) Handles TxtAzienda.TextChanged
        prof.Azienda = TxtAzienda.Text
    End Sub

    Private Sub GrpER_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub CboTitoloAbil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTitoloAbil.SelectedIndexChanged
        ' These three handlers write to certif.datiCert rather than dc. The title ID is the raw
        ' combo index, which is -1 when nothing is selected.
        certif.datiCert.IDtitoloAbil = CboTitoloAbil.SelectedIndex
    End Sub

    Private Sub TxtTitoloAbil_TextChanged(sender As Object, e As EventArgs) Handles TxtTitoloAbil.TextChanged
        certif.datiCert.NrTitoloAbil = TxtTitoloAbil.Text
    End Sub

    Private Sub DtpTitoloAbil_ValueChanged(sender As Object, e As EventArgs) Handles DtpTitoloAbil.ValueChanged
        certif.datiCert.DataTitoloAbil = DtpTitoloAbil.Value
    End Sub


    Private Sub TxtCarEdil_TextChanged(sender As Object, e As EventArgs) Handles TxtCarEdil.TextChanged
        ' This and the following descriptive fields go to dc only, with no propagation to units.
        dc.CaratteristicheEdilizie = TxtCarEdil.Text
    End Sub

    Private Sub TxtBacs_TextChanged(sender As Object, e As EventArgs) Handles TxtBacs.TextChanged
        dc.DotazioneBacs = TxtBacs.Text
    End Sub

    Private Sub TxtAltriDispEnerg_TextChanged(sender As Object, e As EventArgs) Handles TxtAltriDispEnerg.TextChanged
        dc.AltriDispositiviEnergetici = TxtAltriDispEnerg.Text
    End Sub

    Private Sub TxtCarImpRisc_TextChanged(sender As Object, e As EventArgs) Handles TxtCarImpRisc.TextChanged
        dc.CaratteristicheSistemaImpiantiInvernale = TxtCarImpRisc.Text
    End Sub

    Private Sub TxtCarImpRaffr_TextChanged(sender As Object, e As EventArgs) Handles TxtCarImpRaffr.TextChanged
        dc.CaratteristicheSistemaImpiantiEstivo = TxtCarImpRaffr.Text
    End Sub

    Private Sub TxtCarImpAcs_TextChanged(sender As Object, e As EventArgs) Handles TxtCarImpAcs.TextChanged
        dc.CaratteristicheImpiantoAcs = TxtCarImpAcs.Text
    End Sub

    Private Sub TxtFonteImpRisc_TextChanged(sender As Object, e As EventArgs) Handles TxtFonteImpRisc.TextChanged
        dc.FonteCaratteristicheSistemaImpiantiInvernale = TxtFonteImpRisc.Text
    End Sub

    Private Sub TxtFonteImpRaffr_TextChanged(sender As Object, e As EventArgs) Handles TxtFonteImpRaffr.TextChanged
        dc.FonteCaratteristicheSistemaImpiantiEstivo = TxtFonteImpRaffr.Text
    End Sub

    Private Sub TxtFonteImpAcs_TextChanged(sender As Object, e As EventArgs) Handles TxtFonteImpAcs.TextChanged
        dc.FonteCaratteristicheImpiantoAcs = TxtFonteImpAcs.Text
    End Sub


    Private Sub TxtCarImpIllum_TextChanged(sender As Object, e As EventArgs) Handles TxtCarImpIllum.TextChanged
        dc.CaratteristicheImpiantoIlluminazione = TxtCarImpIllum.Text
    End Sub

    Private Sub CboTipoOrig_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTipoOrig.SelectedIndexChanged
        ' Without this guard, clearing the selection would compute -1 + 2 = 1 and store code 1.
        If CboTipoOrig.SelectedIndex < 0 Then Exit Sub
        ' Index 0 gives code 2; index 11 would give 13, which is stored as 1.
        dc.IDtipoOrigDati = CboTipoOrig.SelectedIndex + 2
        If dc.IDtipoOrigDati = 13 Then dc.IDtipoOrigDati = 1
    End Sub

    Private Sub CboTipoEdilER_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTipoEdilER.SelectedIndexChanged
        If CboTipoEdilER.SelectedIndex < 0 Then Exit Sub
        ' Uses the same scheme with 10 as the remapped value: index 8 gives 10, which is stored as
        ' 1.
        dc.IDtipoEdilER = CboTipoEdilER.SelectedIndex + 2
        If dc.IDtipoEdilER = 10 Then dc.IDtipoEdilER = 1
    End Sub

    Private Sub CboChiusure_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboChiusureVert.SelectedIndexChanged, CboChiusureTrasp.SelectedIndexChanged, CboChiusureBasam.SelectedIndexChanged, CboChiusureCopert.SelectedIndexChanged
        Dim cbo As ComboBox = sender
        If cbo.SelectedIndex < 0 Then Exit Sub
        Dim altro As Boolean = False

        ' For any of the four combos, the last item counts as "other": its code becomes 1 and the
        ' matching text box is shown. Any other index i gives code i + 2, so with 6 items, index 2
        ' gives 4 and index 5 gives 1.
        If cbo.SelectedIndex = cbo.Items.Count - 1 Then
            altro = True
        End If
        Dim tag As Integer = cbo.Tag

        ' Tag picks the pair of dc field and text box: 1 IDchiusureVert/TxtAltroVert, 2
        ' IDchiusureCopert/TxtAltroCopert, 3 IDchiusureBasam/TxtAltroBasam, 4
        ' IDchiusureTrasp/TxtAltroTrasp. Whichever combo changed, its text box is placed 315
        ' pixels right of CboChiusureTrasp's left edge.
        Select Case tag
            Case 1
                dc.IDchiusureVert = cbo.SelectedIndex + 2
                If altro Then dc.IDchiusureVert = 1
                TxtAltroVert.Visible = altro
                TxtAltroVert.Left = CboChiusureTrasp.Left + 315
            Case 2
                dc.IDchiusureCopert = cbo.SelectedIndex + 2
                If altro Then dc.IDchiusureCopert = 1
                TxtAltroCopert.Visible = altro
                TxtAltroCopert.Left = CboChiusureTrasp.Left + 315
            Case 3
                dc.IDchiusureBasam = cbo.SelectedIndex + 2
                If altro Then dc.IDchiusureBasam = 1
                TxtAltroBasam.Visible = altro
                TxtAltroBasam.Left = CboChiusureTrasp.Left + 315
            Case 4
                dc.IDchiusureTrasp = cbo.SelectedIndex + 2
                If altro Then dc.IDchiusureTrasp = 1
                TxtAltroTrasp.Visible = altro
                TxtAltroTrasp.Left = CboChiusureTrasp.Left + 315
        End Select
    End Sub

    Private Sub TxtAltroVert_TextChanged(sender As Object, e As EventArgs) Handles TxtAltroVert.TextChanged
        ' Each Altro text is stored whether or not its box is visible. Hiding the box does not
        ' clear dc, so earlier text stays after another item is chosen.
        dc.AltroVert = TxtAltroVert.Text
    End Sub

    Private Sub TxtAltroCopert_TextChanged(sender As Object, e As EventArgs) Handles TxtAltroCopert.TextChanged
        dc.AltroCopert = TxtAltroCopert.Text
    End Sub

    Private Sub TxtAltroBasam_TextChanged(sender As Object, e As EventArgs) Handles TxtAltroBasam.TextChanged
        dc.AltroBasam = TxtAltroBasam.Text
    End Sub

    Private Sub TxtAltroTrasp_TextChanged(sender As Object, e As EventArgs) Handles TxtAltroTrasp.TextChanged
        dc.AltroTrasp = TxtAltroTrasp.Text
    End Sub

    Private Sub TxtMiglior_TextChanged(sender As Object, e As EventArgs) Handles TxtMiglior.TextChanged
        dc.Miglioramento = TxtMiglior.Text
    End Sub

    Private Sub CboCarEdil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCarEdil.SelectedIndexChanged
        If CboCarEdil.SelectedIndex < 0 Then Exit Sub
        ' Uses the same +2 scheme: index 8 gives 10, which is stored as 1.
        dc.IDcarEdil = CboCarEdil.SelectedIndex + 2
        If dc.IDcarEdil = 10 Then dc.IDcarEdil = 1
    End Sub

    Private Sub GrdProprietari_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdProprietari.CellContentClick


    End Sub

    Private Sub CboCatasto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCatasto.SelectedIndexChanged
        ' Every selection change, including those made by BtnElim_Click, moves IDcat and reloads
        ' the cadastral fields through CaricaCatasto.
        IDcat = CboCatasto.SelectedIndex

        CaricaCatasto(IDcat)

    End Sub

    Private Sub BtnAggiungiPropr_Click(sender As Object, e As EventArgs) Handles BtnAggiungiPropr.Click
        Dim p As New ClsPersona

        ' A blank owner is appended, and ScriviProprietari is then called so the grid reflects the
        ' longer list.
        dc.Proprietari.Add(p)

        ScriviProprietari()
    End Sub

    Private Sub GrdProprietari_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdProprietari.CellClick
        ' Any click in column 7 or beyond is treated as a delete request. The row header holds the
        ' 1-based owner number, so header 3 removes dc.Proprietari(2).
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 7 Then

            Dim IDpropr As Integer = CInt(GrdProprietari.Rows(e.RowIndex).HeaderCell.Value)

            If MessageBox.Show($"Eliminare il proprietario {IDpropr}?", "Elimina", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub

            dc.Proprietari.RemoveAt(IDpropr - 1)
            ScriviProprietari()
        End If
    End Sub


    Private Sub LblComune_Click(sender As Object, e As EventArgs) Handles LblComune.Click

    End Sub

    Private Sub GrdProprietari_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdProprietari.CellEndEdit
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then

            ' The owner is located by the row header's 1-based number, not by the row index, so
            ' header 2 edits dc.Proprietari(1).
            Dim IDpropr As Integer = CInt(GrdProprietari.Rows(e.RowIndex).HeaderCell.Value)

            Dim riga As DataGridViewRow = GrdProprietari.Rows(e.RowIndex)
            Dim propr As ClsPersona = dc.Proprietari(IDpropr - 1)

            ' Each column maps to one field. A cleared text cell has a Nothing value, whose
            ' ToString throws, so the catch stores an empty string.
            Select Case e.ColumnIndex
                Case 0
                    Dim cbo As DataGridViewComboBoxCell = riga.Cells(0)
                    Try
                        ' Tipo is the 0-based position of the chosen value among the cell's items;
                        ' a value not in the list gives -1.
                        propr.Tipo = cbo.Items.IndexOf(cbo.Value)
                    Catch ex As Exception
                        propr.Tipo = 0
                    End Try
                Case 1
                    Try
                        propr.Nome = riga.Cells(1).Value.ToString
                    Catch ex As Exception
                        propr.Nome = ""
                    End Try
                Case 2
                    Try
                        propr.Cognome = riga.Cells(2).Value.ToString
                    Catch ex As Exception
                        propr.Cognome = ""
                    End Try
                Case 3
                    Try
                        propr.CodiceFiscale = riga.Cells(3).Value.ToString
                    Catch ex As Exception
                        propr.CodiceFiscale = ""
                    End Try
                Case 4
                    Try
                        propr.Azienda = riga.Cells(4).Value.ToString
                    Catch ex As Exception
                        propr.Azienda = ""
                    End Try
                Case 5
                    Try
                        propr.PartitaIva = riga.Cells(5).Value.ToString
                    Catch ex As Exception
                        propr.PartitaIva = ""
                    End Try
                Case 6
                    Try
                        ' IDRagioneSociale is 1-based, unlike Tipo: the first item stores 1, and a
                        ' value not found gives -1 + 1 = 0, the same as the fallback.
                        dc.Proprietari(IDpropr - 1).IDRagioneSociale = CType(GrdProprietari.Rows(e.RowIndex).Cells(6), DataGridViewComboBoxCell).Items.IndexOf(GrdProprietari.Rows(e.RowIndex).Cells(6).Value) + 1
                    Catch ex As Exception
                        dc.Proprietari(IDpropr - 1).IDRagioneSociale = 0
                    End Try

            End Select

        End If

    End Sub


End Class
