' Writes edits from this form's text boxes, radio buttons, numeric box and wall grid into the
' form's datiRel record and, when IDui is 0, into matching records of every certificate in
' Prog.edif.UnitImm. Each field handler follows one pattern. It walks the certificates and
' overwrites the field wherever it still equals the form's current value, then stores the new
' value in datiRel. Doing the comparison first is what lets the loop find the value from before
' the edit. Most radio handlers act only for the button that became checked and toggle dependent
' panels or labels, and the three metering groups share VerContab to drive one panel. The grid
' handler writes edited grdOpa cells into entries of Prog.edif.ParProg.
Imports torvemex.base

Partial Public Class FrmDatiRelDM
    Inherits Form

    ''' <summary>
    ''' Propagation is by value, not by link. With units holding "2", "2" and "5" and datiRel
    ''' holding "2", typing a 3 after the 2 sets the first two units to "23" and leaves "5" alone.
    ''' TextChanged fires on every keystroke, so linked units follow each intermediate text, and any
    ''' unit that happens to hold the same text is carried along too.
    ''' </summary>
    Private Sub TxbNumAppar_TextChanged(sender As Object, e As EventArgs) Handles txbNappContab.TextChanged
        ' The loop has to run before datiRel is assigned below, because it compares against
        ' datiRel's value from before this edit; after the assignment no unit would match the old
        ' text.
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.nAppContab = datiRel.nAppContab Then
                    cert.datiRel.nAppContab = txbNappContab.Text
                End If
            Next
        End If
        datiRel.nAppContab = txbNappContab.Text
    End Sub
    ''' <summary>
    ''' Same compare-old-then-store pattern for nAppErog: a unit matching the previous text takes
    ''' the new one, and a unit that already differed is left as it was.
    ''' </summary>
    Private Sub TxbNumApparE_TextChanged(sender As Object, e As EventArgs) Handles txbNumApparE.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.nAppErog = datiRel.nAppErog Then
                    cert.datiRel.nAppErog = txbNumApparE.Text
                End If
            Next
        End If
        datiRel.nAppErog = txbNumApparE.Text
    End Sub
    ''' <summary>
    ''' Runs per keystroke like the other text handlers, so clearing the box and retyping passes
    ''' through the empty string, and units that matched follow it there and back.
    ''' </summary>
    Private Sub TxbDimCaratt_TextChanged(sender As Object, e As EventArgs) Handles txbDimCaratt.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.DimCaratt = datiRel.DimCaratt Then
                    cert.datiRel.DimCaratt = txbDimCaratt.Text
                End If
            Next
        End If
        datiRel.DimCaratt = txbDimCaratt.Text
    End Sub
    ''' <summary>
    ''' Only the field trattamentoAcqua is touched; other fields of the matching units are not
    ''' compared or changed.
    ''' </summary>
    Private Sub TxbTrattamAcqua_TextChanged(sender As Object, e As EventArgs) Handles txbTrattamAcqua.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.trattamentoAcqua = datiRel.trattamentoAcqua Then
                    cert.datiRel.trattamentoAcqua = txbTrattamAcqua.Text
                End If
            Next
        End If
        datiRel.trattamentoAcqua = txbTrattamAcqua.Text
    End Sub
    ''' <summary>
    ''' When IDui is not 0 the loop is skipped entirely and only this form's datiRel changes.
    ''' </summary>
    Private Sub TxbSpecificheIsolamento_TextChanged(sender As Object, e As EventArgs) Handles txbSpecificheIsolamento.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.SpecificheIsolamento = datiRel.SpecificheIsolamento Then
                    cert.datiRel.SpecificheIsolamento = txbSpecificheIsolamento.Text
                End If
            Next
        End If
        datiRel.SpecificheIsolamento = txbSpecificheIsolamento.Text
    End Sub
    ''' <summary>
    ''' An emptied text box propagates like any other value: units whose descrFotovoltaici equalled
    ''' the old text become empty as well.
    ''' </summary>
    Private Sub TxbImpFotovoltaici_TextChanged(sender As Object, e As EventArgs) Handles txbFotovoltaici.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.descrFotovoltaici = datiRel.descrFotovoltaici Then
                    cert.datiRel.descrFotovoltaici = txbFotovoltaici.Text
                End If
            Next
        End If
        datiRel.descrFotovoltaici = txbFotovoltaici.Text
    End Sub
    ''' <summary>
    ''' Same by-value propagation for descrSolTermico; the unit is chosen by equality of this one
    ''' field, not by any identity of the certificate.
    ''' </summary>
    Private Sub TxbSolTermici_TextChanged(sender As Object, e As EventArgs) Handles txbSolTermici.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.descrSolTermico = datiRel.descrSolTermico Then
                    cert.datiRel.descrSolTermico = txbSolTermici.Text
                End If
            Next
        End If
        datiRel.descrSolTermico = txbSolTermici.Text
    End Sub
    ''' <summary>
    ''' Lighting description follows the common pattern; the old value is read from datiRel, never
    ''' from the text box.
    ''' </summary>
    Private Sub TxbIlluminaz_TextChanged(sender As Object, e As EventArgs) Handles txbIlluminaz.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.descrIlluminaz = datiRel.descrIlluminaz Then
                    cert.datiRel.descrIlluminaz = txbIlluminaz.Text
                End If
            Next
        End If
        datiRel.descrIlluminaz = txbIlluminaz.Text
    End Sub
    ''' <summary>
    ''' minAscensori is written from the raw text box content with no validation here.
    ''' </summary>
    Private Sub TxbMinAscensori_TextChanged(sender As Object, e As EventArgs) Handles txbMinAscensori.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.minAscensori = datiRel.minAscensori Then
                    cert.datiRel.minAscensori = txbMinAscensori.Text
                End If
            Next
        End If
        datiRel.minAscensori = txbMinAscensori.Text
    End Sub
    ''' <summary>
    ''' ST and FV fields are separate: this handler and the one for txbTipoSupportoST write only the
    ''' ST pair, while txbConnessFV, txbTipoInstallFV and txbTipoSupportoFV write the FV fields,
    ''' each propagated on its own.
    ''' </summary>
    Private Sub TxbTipoInstalaz_TextChanged(sender As Object, e As EventArgs) Handles txbTipoInstalazST.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.TipoInstallST = datiRel.TipoInstallST Then
                    cert.datiRel.TipoInstallST = txbTipoInstalazST.Text
                End If
            Next
        End If
        datiRel.TipoInstallST = txbTipoInstalazST.Text
    End Sub
    Private Sub TxbTipoSupporto_TextChanged(sender As Object, e As EventArgs) Handles txbTipoSupportoST.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.TipoSupportoST = datiRel.TipoSupportoST Then
                    cert.datiRel.TipoSupportoST = txbTipoSupportoST.Text
                End If
            Next
        End If
        datiRel.TipoSupportoST = txbTipoSupportoST.Text
    End Sub
    ''' <summary>
    ''' Same pattern for ImpiantoIntegrazione; no panel or label depends on this text.
    ''' </summary>
    Private Sub TxbImpiantoIntegrazione_TextChanged(sender As Object, e As EventArgs) Handles txbImpiantoIntegrazione.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.ImpiantoIntegrazione = datiRel.ImpiantoIntegrazione Then
                    cert.datiRel.ImpiantoIntegrazione = txbImpiantoIntegrazione.Text
                End If
            Next
        End If
        datiRel.ImpiantoIntegrazione = txbImpiantoIntegrazione.Text
    End Sub
    ''' <summary>
    ''' Writes ConnessFV from txbConnessFV, comparing each unit against datiRel before the new text
    ''' is stored.
    ''' </summary>
    Private Sub TxbConnessFotovolt_TextChanged(sender As Object, e As EventArgs) Handles txbConnessFV.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.ConnessFV = datiRel.ConnessFV Then
                    cert.datiRel.ConnessFV = txbConnessFV.Text
                End If
            Next
        End If
        datiRel.ConnessFV = txbConnessFV.Text
    End Sub
    ''' <summary>
    ''' Writes TipoInstallFV, again matching units on the value held before this keystroke.
    ''' </summary>
    Private Sub TxbTipoInstallD_TextChanged(sender As Object, e As EventArgs) Handles txbTipoInstallFV.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.TipoInstallFV = datiRel.TipoInstallFV Then
                    cert.datiRel.TipoInstallFV = txbTipoInstallFV.Text
                End If
            Next
        End If
        datiRel.TipoInstallFV = txbTipoInstallFV.Text
    End Sub
    ''' <summary>
    ''' Writes TipoSupportoFV with the same order: propagate to matching units, then update datiRel.
    ''' </summary>
    Private Sub TxbTipoSupportoD_TextChanged(sender As Object, e As EventArgs) Handles txbTipoSupportoFV.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.TipoSupportoFV = datiRel.TipoSupportoFV Then
                    cert.datiRel.TipoSupportoFV = txbTipoSupportoFV.Text
                End If
            Next
        End If
        datiRel.TipoSupportoFV = txbTipoSupportoFV.Text
    End Sub

    ''' <summary>
    ''' ObblighiNorma is free text copied as typed, following the same propagation rule as the
    ''' fields above.
    ''' </summary>
    Private Sub TxbObblighiNorma_TextChanged(sender As Object, e As EventArgs) Handles txbObblighiNorma.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.ObblighiNorma = datiRel.ObblighiNorma Then
                    cert.datiRel.ObblighiNorma = txbObblighiNorma.Text
                End If
            Next
        End If
        datiRel.ObblighiNorma = txbObblighiNorma.Text
    End Sub
    ''' <summary>
    ''' dichAlbo follows the common pattern; this is the last plain text handler before the radio
    ''' buttons.
    ''' </summary>
    Private Sub TxbAlbo_TextChanged(sender As Object, e As EventArgs) Handles txbDichAlbo.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.dichAlbo = datiRel.dichAlbo Then
                    cert.datiRel.dichAlbo = txbDichAlbo.Text
                End If
            Next
        End If
        datiRel.dichAlbo = txbDichAlbo.Text
    End Sub

#Region "radio buttons"

    ''' <summary>
    ''' When the selection moves, CheckedChanged fires on both buttons, once for the one losing its
    ''' check and once for the one gaining it. The Checked test lets only the newly checked button
    ''' do any work.
    ''' </summary>
    Private Sub RbnTeleriscaldamento_CheckedChanged(sender As Object, e As EventArgs) Handles rbnTeleriscaldamentoSi.CheckedChanged _
        , rbnTeleriscaldamentoNo.CheckedChanged
        Dim rb = DirectCast(sender, RadioButton)
        If rb.Checked Then
            ' Both labels are hidden first so that afterwards exactly one is shown: lblTeleriscSi
            ' when the Si button is checked, lblTeleriscNo otherwise.
            lblTeleriscNo.Visible = False
            lblTeleriscSi.Visible = False
            If IDui = 0 Then
                For Each cert As ClsCertificato In Prog.edif.UnitImm
                    If cert.datiRel.bTeleriscaldamento = datiRel.bTeleriscaldamento Then
                        ' The stored value is the checked button's Tag, not a constant in this
                        ' code, so the Tag set on each button decides what Si and No mean in the
                        ' data.
                        cert.datiRel.bTeleriscaldamento = rb.Tag
                    End If
                Next
            End If
            datiRel.bTeleriscaldamento = CType(rb.Tag, Byte)
            If rbnTeleriscaldamentoSi.Checked Then
                lblTeleriscSi.Visible = True
                Return
            End If
            lblTeleriscNo.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' There is no Checked guard here, so this runs for both the button losing and the one gaining
    ''' the check. Each pass reads rbtPubblSi at that moment, and Convert.ToByte turns True into 1
    ''' and False into 0.
    ''' </summary>
    Private Sub RbtPubbl_CheckedChanged(sender As Object, e As EventArgs) Handles rbtPubblSi.CheckedChanged _
        , rbtPubblNo.CheckedChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.bPubbl = datiRel.bPubbl Then
                    cert.datiRel.bPubbl = Convert.ToByte(rbtPubblSi.Checked)
                End If
            Next
        End If
        datiRel.bPubbl = Convert.ToByte(rbtPubblSi.Checked)
    End Sub
    ''' <summary>
    ''' Same scheme as bPubbl: the byte comes from rbtUsoPubblSi alone, whichever of the two buttons
    ''' raised the event.
    ''' </summary>
    Private Sub RbtUsoPubbl_CheckedChanged(sender As Object, e As EventArgs) Handles rbtUsoPubblSi.CheckedChanged _
        , rbtUsoPubblNo.CheckedChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.bUsoPubbl = datiRel.bUsoPubbl Then
                    cert.datiRel.bUsoPubbl = Convert.ToByte(rbtUsoPubblSi.Checked)
                End If
            Next
        End If
        datiRel.bUsoPubbl = Convert.ToByte(rbtUsoPubblSi.Checked)
    End Sub
    ''' <summary>
    ''' Shows a fixed passage of explanatory text in an information box titled "?"; it reads and
    ''' changes no data.
    ''' </summary>
    Private Sub BtnInfo_Click(sender As Object, e As EventArgs) Handles btnInfo.Click
        MessageBox.Show("c) qualora ritenga di raggiungere i medesimi effetti positivi che si ottengono con il rispetto dei valori di massa superficiale o trasmittanza termica periodica delle pareti opache di cui alla lettera b), con l'utilizzo di tecniche e materiali, anche innovativi, ovvero coperture a verde, che permettano di contenere le oscillazioni della temperatura degli ambienti in funzione dell’andamento dell’irraggiamento solare, produce adeguata documentazione e certificazione delle tecnologie e dei materiali che ne attesti l’equivalenza con le citate disposizioni", "?",
                MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Three-way choice for heating metering. The checked button's Tag goes into bContabCal, and
    ''' VerContab then recomputes the shared panel from all three metering values, so it must run
    ''' after datiRel is updated.
    ''' </summary>
    Private Sub RbtContabCalore_CheckedChanged(sender As Object, e As EventArgs) Handles rbtContabCaloreDir.CheckedChanged _
        , rbtContabCaloreInd.CheckedChanged, rbtContabCaloreNo.CheckedChanged
        Dim rb = DirectCast(sender, RadioButton)
        If rb.Checked Then
            If IDui = 0 Then
                For Each cert As ClsCertificato In Prog.edif.UnitImm
                    If cert.datiRel.bContabCal = datiRel.bContabCal Then
                        cert.datiRel.bContabCal = rb.Tag
                    End If
                Next
            End If
            datiRel.bContabCal = rb.Tag
            VerContab()
        End If
    End Sub
    ''' <summary>
    ''' Cooling metering choice; same Tag storage and VerContab refresh as the heating group.
    ''' </summary>
    Private Sub RbtContabFreddo_CheckedChanged(sender As Object, e As EventArgs) Handles rbtContabFreddoDir.CheckedChanged _
        , rbtContabFreddoInd.CheckedChanged, rbtContabFreddoNo.CheckedChanged
        Dim rb = DirectCast(sender, RadioButton)
        If rb.Checked Then
            If IDui = 0 Then
                For Each cert As ClsCertificato In Prog.edif.UnitImm
                    If cert.datiRel.bContabFre = datiRel.bContabFre Then
                        cert.datiRel.bContabFre = rb.Tag
                    End If
                Next
            End If
            datiRel.bContabFre = rb.Tag
            VerContab()
        End If
    End Sub
    ''' <summary>
    ''' Hot-water metering choice; it completes the three values VerContab combines.
    ''' </summary>
    Private Sub RbtContabAcs_CheckedChanged(sender As Object, e As EventArgs) Handles rbtContabAcsDir.CheckedChanged _
        , rbtContabAcsInd.CheckedChanged, rbtContabAcsNo.CheckedChanged
        Dim rb = DirectCast(sender, RadioButton)
        If rb.Checked Then
            If IDui = 0 Then
                For Each cert As ClsCertificato In Prog.edif.UnitImm
                    If cert.datiRel.bContabACS = datiRel.bContabACS Then
                        cert.datiRel.bContabACS = rb.Tag
                    End If
                Next
            End If
            datiRel.bContabACS = rb.Tag
            VerContab()
        End If
    End Sub
    ''' <summary>
    ''' pnlContabNo is shown when at least one of the three metering values is below 2, and hidden
    ''' only when all three are 2 or more. For example, Cal=2, Fre=2 and ACS=1 shows it, while all
    ''' three at 2 hide it.
    ''' </summary>
    Private Sub VerContab()
        pnlContabNo.Visible = datiRel.bContabCal < 2 _
                                Or datiRel.bContabFre < 2 _
                                Or datiRel.bContabACS < 2

    End Sub
    ''' <summary>
    ''' pnlValvSi becomes visible only when the stored value is exactly 1; any other Tag value hides
    ''' it.
    ''' </summary>
    Private Sub RbtValv_CheckedChanged(sender As Object, e As EventArgs) Handles rbtValvSi.CheckedChanged _
        , rbtValvNo.CheckedChanged
        Dim rb = DirectCast(sender, RadioButton)
        If rb.Checked Then
            If IDui = 0 Then
                For Each cert As ClsCertificato In Prog.edif.UnitImm
                    If cert.datiRel.bValvole = datiRel.bValvole Then
                        cert.datiRel.bValvole = rb.Tag
                    End If
                Next
            End If
            datiRel.bValvole = rb.Tag
            pnlValvSi.Visible = datiRel.bValvole = 1
        End If
    End Sub
    ''' <summary>
    ''' The valve description is kept as typed even when pnlValvSi is hidden, since no handler here
    ''' clears it when the choice changes.
    ''' </summary>
    Private Sub TxtDescrValv_TextChanged(sender As Object, e As EventArgs) Handles txtDescrValv.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.descrValvole = datiRel.descrValvole Then
                    cert.datiRel.descrValvole = txtDescrValv.Text
                End If
            Next
        End If
        datiRel.descrValvole = txtDescrValv.Text
    End Sub
    ''' <summary>
    ''' Climate regulation text, written with the same compare-old-then-store propagation.
    ''' </summary>
    Private Sub TxbRegolClimat_TextChanged(sender As Object, e As EventArgs) Handles txbRegolClimat.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.RegolClimat = datiRel.RegolClimat Then
                    cert.datiRel.RegolClimat = txbRegolClimat.Text
                End If
            Next
        End If
        datiRel.RegolClimat = txbRegolClimat.Text
    End Sub
    ''' <summary>
    ''' nAppReg is copied from the text box as typed and propagated by equality with the previous
    ''' value.
    ''' </summary>
    Private Sub TxbNumApparRg_TextChanged(sender As Object, e As EventArgs) Handles txbNumApparRg.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.nAppReg = datiRel.nAppReg Then
                    cert.datiRel.nAppReg = txbNumApparRg.Text
                End If
            Next
        End If
        datiRel.nAppReg = txbNumApparRg.Text
    End Sub
    ''' <summary>
    ''' Free description of other systems; same pattern, no dependent controls.
    ''' </summary>
    Private Sub TxbAltriImp_TextChanged(sender As Object, e As EventArgs) Handles txbAltriImp.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.descrAltriImpianti = datiRel.descrAltriImpianti Then
                    cert.datiRel.descrAltriImpianti = txbAltriImp.Text
                End If
            Next
        End If
        datiRel.descrAltriImpianti = txbAltriImp.Text
    End Sub

    ''' <summary>
    ''' Choosing the button whose Tag is 1 reveals pnlBdiagnEn; hiding it does not reset bDiagEn,
    ''' which keeps whatever was stored.
    ''' </summary>
    Private Sub RbnReqMin_CheckedChanged(sender As Object, e As EventArgs) Handles rbnReqMinSi.CheckedChanged _
        , rbnReqMinNo.CheckedChanged
        Dim rb = DirectCast(sender, RadioButton)
        If rb.Checked Then
            If IDui = 0 Then
                For Each cert As ClsCertificato In Prog.edif.UnitImm
                    If cert.datiRel.bReqMin = datiRel.bReqMin Then
                        cert.datiRel.bReqMin = rb.Tag
                    End If
                Next
            End If
            datiRel.bReqMin = rb.Tag
            pnlBdiagnEn.Visible = datiRel.bReqMin = 1
        End If
    End Sub
    ''' <summary>
    ''' pnlDiagn is visible only while bDiagEn is 1, updated right after the value is stored.
    ''' </summary>
    Private Sub RbnDiagEn_CheckedChanged(sender As Object, e As EventArgs) Handles rbnDiagnEnSi.CheckedChanged _
        , rbnDiagnEnNo.CheckedChanged
        Dim rb = DirectCast(sender, RadioButton)
        If rb.Checked Then
            If IDui = 0 Then
                For Each cert As ClsCertificato In Prog.edif.UnitImm
                    If cert.datiRel.bDiagEn = datiRel.bDiagEn Then
                        cert.datiRel.bDiagEn = rb.Tag
                    End If
                Next
            End If
            datiRel.bDiagEn = rb.Tag
            pnlDiagn.Visible = datiRel.bDiagEn = 1
        End If
    End Sub
    ''' <summary>
    ''' DiagEn text is saved and propagated even while pnlDiagn is hidden.
    ''' </summary>
    Private Sub TxbDiagEn_TextChanged(sender As Object, e As EventArgs) Handles txbDiagnEn.TextChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.DiagEn = datiRel.DiagEn Then
                    cert.datiRel.DiagEn = txbDiagnEn.Text
                End If
            Next
        End If
        datiRel.DiagEn = txbDiagnEn.Text
    End Sub
    ''' <summary>
    ''' Writes one edited grdOpa cell into the matching Prog.edif.ParProg entry, choosing the target
    ''' field by column. Edits in column 0 or past column 5 change nothing.
    ''' </summary>
    Private Sub GrdOpa_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdOpa.CellEndEdit
        ' RowIndex is -1 for the header row, which has no entry to update.
        If e.RowIndex >= 0 Then

            ' The row header cell holds a 1-based number, so header 3 maps to ParProg(2). The
            ' entry is found from the header value rather than from the row's position in the
            ' grid.
            Dim par = Prog.edif.ParProg(CType(grdOpa.Rows(e.RowIndex).HeaderCell.Value, Integer) - 1)
            Dim rig As DataGridViewRow = grdOpa.Rows(e.RowIndex)
            Select Case e.ColumnIndex
                Case 1
                    ' The text is matched against StipoInv(1) to StipoInv(7) and the matching
                    ' index is stored. With no match tipoInv keeps its old value, and if two
                    ' entries share the text the later index wins because the loop does not stop.
                    For i As Byte = 1 To 7
                        ' An empty cell has a Nothing Value, so ToString throws. The Catch
                        ' swallows it inside the loop, each iteration fails the same way, and
                        ' tipoInv is left unchanged.
                        Try
                            If rig.Cells(1).Value.ToString = StipoInv(i) Then
                                par.tipoInv = i
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                Case 2
                    ' Same lookup over SposIso(1) to SposIso(3) for posIso; unmatched or empty
                    ' cells leave the value as it was.
                    For i As Byte = 1 To 3
                        Try
                            If rig.Cells(2).Value.ToString = SposIso(i) Then
                                par.posIso = i
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                Case 3
                    ' The cell goes through ZenvozoForm.ValCella before its text is read. The text
                    ' then passes through ZenvozoUtil.VirgPunto before ZenvozoUtil.Val converts it to a
                    ' number.
                    ZenvozoForm.ValCella(rig.Cells(3).Value, 0, -1, 0)
                    par.spessIso = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(rig.Cells(3).Value.ToString))
                Case 4
                    ' Unlike the other columns there is no Try here; an empty cell is stored as an
                    ' empty string.
                    par.isolante = Convert.ToString(rig.Cells(4).Value)
                Case 5
                    ' Column 5 takes the same validate-then-convert path as column 3 and stores
                    ' the number in UanteOp.
                    ZenvozoForm.ValCella(rig.Cells(5).Value, 0, -1, 0)
                    par.UanteOp = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(rig.Cells(5).Value.ToString))
            End Select
            rig = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Stores the checked button's Tag in bRegComAcs; unlike the valve or diagnosis choices, no
    ''' panel depends on it.
    ''' </summary>
    Private Sub RbnRegComAcs_CheckedChanged(sender As Object, e As EventArgs) Handles rbnRegComAcsSi.CheckedChanged _
        , rbnRegComAcsNo.CheckedChanged
        Dim rb = DirectCast(sender, RadioButton)
        If rb.Checked Then
            If IDui = 0 Then
                For Each cert As ClsCertificato In Prog.edif.UnitImm
                    If cert.datiRel.bRegComAcs = datiRel.bRegComAcs Then
                        cert.datiRel.bRegComAcs = rb.Tag
                    End If
                Next
            End If
            datiRel.bRegComAcs = rb.Tag
        End If
    End Sub
    ''' <summary>
    ''' Lighting control choice; only the newly checked button stores its Tag and propagates it.
    ''' </summary>
    Private Sub RbnRegComIll_CheckedChanged(sender As Object, e As EventArgs) Handles rbnRegComIllSi.CheckedChanged _
        , rbnRegComIllNo.CheckedChanged
        Dim rb = DirectCast(sender, RadioButton)
        If rb.Checked Then
            If IDui = 0 Then
                For Each cert As ClsCertificato In Prog.edif.UnitImm
                    If cert.datiRel.bRegComIll = datiRel.bRegComIll Then
                        cert.datiRel.bRegComIll = rb.Tag
                    End If
                Next
            End If
            datiRel.bRegComIll = rb.Tag
        End If
    End Sub
    ''' <summary>
    ''' Ventilation control choice, handled exactly like the other two bRegCom fields.
    ''' </summary>
    Private Sub RbnRegComVent_CheckedChanged(sender As Object, e As EventArgs) Handles rbnRegComVentSi.CheckedChanged _
        , rbnRegComVentNo.CheckedChanged
        Dim rb = DirectCast(sender, RadioButton)
        If rb.Checked Then
            If IDui = 0 Then
                For Each cert As ClsCertificato In Prog.edif.UnitImm
                    If cert.datiRel.bRegComVent = datiRel.bRegComVent Then
                        cert.datiRel.bRegComVent = rb.Tag
                    End If
                Next
            End If
            datiRel.bRegComVent = rb.Tag
        End If
    End Sub
    ''' <summary>
    ''' Convert.ToByte rounds the Decimal Value to the nearest whole number, with halves going to
    ''' even, and throws OverflowException outside 0 to 255. The control's range must therefore stay
    ''' within a byte.
    ''' </summary>
    Private Sub NrPiante_ValueChanged(sender As Object, e As EventArgs) Handles nrPiante.ValueChanged
        If IDui = 0 Then
            For Each cert As ClsCertificato In Prog.edif.UnitImm
                If cert.datiRel.nrPiante = datiRel.nrPiante Then
                    cert.datiRel.nrPiante = Convert.ToByte(nrPiante.Value)
                End If
            Next
        End If
        datiRel.nrPiante = Convert.ToByte(nrPiante.Value)
    End Sub
#End Region

End Class
