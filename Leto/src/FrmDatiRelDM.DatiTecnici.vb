' Keeps this form's datiRel in step with the text boxes and Yes/No radio pairs handled here, and
' can carry each edit across to the other certificates of the building. Every handler follows the
' same order: when IDui is False it walks Prog.edif.UnitImm and copies the new value into each
' certificate whose matching datiRel field still equals this form's current value, then it writes
' the new value into the form's own datiRel. Radio pairs store the sender's Tag instead of text,
' and some of them also show or hide panels from the stored value. The hardness box filters
' keystrokes through Reali and stores a number parsed with VirgPunto and Val.
Imports torvemex.base.ZenvozoUtil

Partial Public Class FrmDatiRelDM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Editing the mappale text pushes the edit only to certificates that still agree with this
    ''' form. Example: this form holds "12", unit A holds "12" and unit B holds "15"; typing a 3
    ''' raises the event with "123", A becomes "123" because it matched the old value, B keeps "15",
    ''' and then this form stores "123".
    ''' </summary>
    Private Sub TxbSitoMappale_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbSitoMappale.TextChanged

        ' With IDui True the loop is skipped and only this form's own datiRel takes the edit; the
        ' other certificates stay as they are.
        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                ' The test reads datiRel.sitoMappale before it is overwritten below, so it matches
                ' the value the field held just before this keystroke; units given a different
                ' value elsewhere never match and keep theirs.
                If cUI.datiRel.sitoMappale = datiRel.sitoMappale Then


                    cUI.datiRel.sitoMappale = txbSitoMappale.Text

                End If

            Next

        End If

        ' Written only after the loop: assigning it first would make the loop compare against the
        ' new text, and units still holding the old value would no longer be found.
        datiRel.sitoMappale = txbSitoMappale.Text

    End Sub
    Private Sub TxbSitoSezione_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbSitoSezione.TextChanged

        ' TextChanged fires on every keystroke, so units follow each step in turn: going from "A"
        ' to "AB", a unit holding "A" becomes "AB", and on the next keystroke it matches again
        ' because it now equals the form's stored value.
        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.sitoSezione = datiRel.sitoSezione Then

                    cUI.datiRel.sitoSezione = txbSitoSezione.Text

                End If

            Next

        End If

        datiRel.sitoSezione = txbSitoSezione.Text

    End Sub
    Private Sub TxbSitoFoglio_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbSitoFoglio.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.sitoFoglio = datiRel.sitoFoglio Then

                    cUI.datiRel.sitoFoglio = txbSitoFoglio.Text

                End If

            Next

        End If

        datiRel.sitoFoglio = txbSitoFoglio.Text

    End Sub
    Private Sub TxbSitoParticella_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbSitoParticella.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.sitoParticella = datiRel.sitoParticella Then

                    cUI.datiRel.sitoParticella = txbSitoParticella.Text

                End If

            Next

        End If

        datiRel.sitoParticella = txbSitoParticella.Text

    End Sub
    Private Sub TxbSitoSubalterni_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbSitoSubalterni.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.sitoSubalterni = datiRel.sitoSubalterni Then

                    cUI.datiRel.sitoSubalterni = txbSitoSubalterni.Text

                End If

            Next

        End If

        datiRel.sitoSubalterni = txbSitoSubalterni.Text

    End Sub
    ''' <summary>
    ''' One handler serves the three permit boxes, and each box's Tag picks the permN slot it edits,
    ''' so a box tagged 2 reads and writes permN(2) only and leaves the other slots untouched. The
    ''' Tag is an Object converted at run time, so every box listed in Handles needs a Tag that
    ''' permN accepts as an index.
    ''' </summary>
    Private Sub TxtPermN_TextChanged(sender As Object, e As EventArgs) Handles txtPermN1.TextChanged, txtPermN2.TextChanged, txtPermN3.TextChanged

        ' DirectCast requires sender to be a TextBox, which holds for the three controls wired in
        ' Handles.
        Dim txb As TextBox = DirectCast(sender, TextBox)

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                ' Both sides use the same Tag, so a unit's slot is compared with the same slot of
                ' this form, never with a neighbouring one.
                If cUI.datiRel.permN(txb.Tag) = datiRel.permN(txb.Tag) Then

                    cUI.datiRel.permN(txb.Tag) = txb.Text

                End If

            Next

        End If

        datiRel.permN(txb.Tag) = txb.Text

    End Sub
    Private Sub TxbUnitaImmob_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbUnitaImmob.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.unitaimmobiliari = datiRel.unitaimmobiliari Then

                    cUI.datiRel.unitaimmobiliari = txbUnitaImmob.Text

                End If

            Next

        End If

        datiRel.unitaimmobiliari = txbUnitaImmob.Text

    End Sub
    Private Sub TxbProgIllum_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtProgIllum.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.progillum = datiRel.progillum Then

                    cUI.datiRel.progillum = txtProgIllum.Text

                End If

            Next

        End If

        datiRel.progillum = txtProgIllum.Text

    End Sub
    Private Sub TxbDirIllum_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDirIllum.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.dirillum = datiRel.dirillum Then

                    cUI.datiRel.dirillum = txtDirIllum.Text

                End If

            Next

        End If

        datiRel.dirillum = txtDirIllum.Text

    End Sub
    Private Sub TxbTecnicoAttestato_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTecnicoAttestato.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.tecnicoAttestato = datiRel.tecnicoAttestato Then

                    cUI.datiRel.tecnicoAttestato = txtTecnicoAttestato.Text

                End If

            Next

        End If

        datiRel.tecnicoAttestato = txtTecnicoAttestato.Text

    End Sub
    Private Sub TxbMotivazione_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbMotivTeleRisc.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.motivTeleRisc = datiRel.motivTeleRisc Then

                    cUI.datiRel.motivTeleRisc = txbMotivTeleRisc.Text

                End If

            Next

        End If

        datiRel.motivTeleRisc = txbMotivTeleRisc.Text

    End Sub
    Private Sub TxbClasse_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbClasseBacs.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.classeBacs = datiRel.classeBacs Then

                    cUI.datiRel.classeBacs = txbClasseBacs.Text

                End If

            Next

        End If

        datiRel.classeBacs = txbClasseBacs.Text

    End Sub
    ''' <summary>
    ''' Moving the selection raises CheckedChanged on both buttons of the pair, once for the button
    ''' turning on and once for the one turning off; the Checked test lets only the button turning
    ''' on store and propagate its Tag. The panel toggling below sits outside that test, so it runs
    ''' on both events and shows whatever value is stored at that moment.
    ''' </summary>
    Private Sub RbnRiflSolare_CheckedChanged(sender As Object, e As EventArgs) Handles rbnRiflSolareSi.CheckedChanged, rbnRiflSolareNo.CheckedChanged

        Dim rbn As RadioButton = DirectCast(sender, RadioButton)

        If rbn.Checked = True Then

            If IDui = False Then

                'allineamento dati generici
                'se sono uguali
                For Each cUI As ClsCertificato In Prog.edif.UnitImm

                    If cUI.datiRel.bRiflSolare = datiRel.bRiflSolare Then

                        ' The button's Tag becomes the flag value, converted at run time to the
                        ' type of bRiflSolare; the panel logic below treats 1 as the value that
                        ' shows pnlRiflSi.
                        cUI.datiRel.bRiflSolare = rbn.Tag


                    End If

                Next

            End If

            datiRel.bRiflSolare = rbn.Tag

        End If

        ' Both panels are hidden first and exactly one is shown again: a stored 1 shows pnlRiflSi,
        ' while any other value, for example 0 or 2, shows pnlRiflNo.
        pnlRiflNo.Visible = False
        pnlRiflSi.Visible = False

        If datiRel.bRiflSolare = 1 Then

            pnlRiflSi.Visible = True

        Else

            pnlRiflNo.Visible = True

        End If

    End Sub
    ''' <summary>
    ''' This box and txbRiflSolareNODescr further down both write RiflettanzaDescr, so whichever of
    ''' the two was edited last decides the stored text and what the matching units receive.
    ''' </summary>
    Private Sub TxbRiflettenzaDescr_TextChanged(sender As Object, e As EventArgs) Handles txbRiflettenzaDescr.TextChanged
        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.RiflettanzaDescr = datiRel.RiflettanzaDescr Then

                    cUI.datiRel.RiflettanzaDescr = txbRiflettenzaDescr.Text

                End If

            Next

        End If

        datiRel.RiflettanzaDescr = txbRiflettenzaDescr.Text

    End Sub
    Private Sub TxbRiflSolarePiane_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbRiflSolarePiane.TextChanged
        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.RiflSolarePiana = datiRel.RiflSolarePiana Then

                    cUI.datiRel.RiflSolarePiana = txbRiflSolarePiane.Text

                End If

            Next

        End If

        datiRel.RiflSolarePiana = txbRiflSolarePiane.Text

    End Sub
    Private Sub TxbRiflSolareFalda_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbRiflSolareFalda.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.RiflSolareFalda = datiRel.RiflSolareFalda Then

                    cUI.datiRel.RiflSolareFalda = txbRiflSolareFalda.Text

                End If

            Next

        End If

        datiRel.RiflSolareFalda = txbRiflSolareFalda.Text

    End Sub
    ''' <summary>
    ''' Shares RiflettanzaDescr with txbRiflettenzaDescr, so the match here is made against whatever
    ''' text that box may have stored, and the reverse holds for edits made there.
    ''' </summary>
    Private Sub TxbRiflSolareNODescr_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbRiflSolareNODescr.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.RiflettanzaDescr = datiRel.RiflettanzaDescr Then

                    cUI.datiRel.RiflettanzaDescr = txbRiflSolareNODescr.Text

                End If

            Next

        End If

        datiRel.RiflettanzaDescr = txbRiflSolareNODescr.Text

    End Sub
    ''' <summary>
    ''' There is no Checked test here, so the handler runs both for the button being selected and
    ''' for the one being cleared, storing and propagating each sender's Tag in turn; the last event
    ''' to fire decides the value kept.
    ''' </summary>
    Private Sub RbnClimPassiva_CheckedChanged(sender As Object, e As EventArgs) Handles rbnClimPassivaSi.CheckedChanged, rbnClimPassivaNo.CheckedChanged

        Dim rbn As RadioButton = DirectCast(sender, RadioButton)

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                ' Whichever event of the pair fires first, its Tag is pushed to the matching
                ' units, and the second event then matches those same units against that Tag and
                ' overwrites them with its own.
                If cUI.datiRel.bClimPassiva = datiRel.bClimPassiva Then


                    cUI.datiRel.bClimPassiva = rbn.Tag


                End If

            Next

        End If

        datiRel.bClimPassiva = rbn.Tag

        ' A stored 1 hides pnlCliPassNo; any other value shows it.
        If datiRel.bClimPassiva = 1 Then

            'Si
            pnlCliPassNo.Visible = False

        Else

            'No
            pnlCliPassNo.Visible = True

        End If

    End Sub
    Private Sub TxbClimPassivaNO_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbClimPassivaNO.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.ClimPassivaNO = datiRel.ClimPassivaNO Then

                    cUI.datiRel.ClimPassivaNO = txbClimPassivaNO.Text

                End If

            Next

        End If

        datiRel.ClimPassivaNO = txbClimPassivaNO.Text

    End Sub
    ''' <summary>
    ''' Unguarded in the same way as RbnClimPassiva_CheckedChanged, so both the selected and the
    ''' cleared button pass through, each writing its own Tag.
    ''' </summary>
    Private Sub RbnMisEnergia_CheckedChanged(sender As Object, e As EventArgs) Handles rbnMisEnergiaSi.CheckedChanged, rbnMisEnergiaNo.CheckedChanged

        Dim rbn As RadioButton = DirectCast(sender, RadioButton)

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.bMisuratoriEnergia = datiRel.bMisuratoriEnergia Then


                    cUI.datiRel.bMisuratoriEnergia = rbn.Tag


                End If

            Next

        End If

        datiRel.bMisuratoriEnergia = rbn.Tag

        ' The sense is the opposite of pnlCliPassNo: a stored 1 shows pnlMis and any other value
        ' hides it.
        If datiRel.bMisuratoriEnergia = 1 Then

            'Si
            pnlMis.Visible = True

        Else

            'No
            pnlMis.Visible = False

        End If

    End Sub
    ''' <summary>
    ''' The description is saved even while pnlMis is hidden, because the toggling above only
    ''' changes Visible and clears no field.
    ''' </summary>
    Private Sub TxbMisuratoriEnergia_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbMisEnergia.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.MisuratoriEnergiaDescr = datiRel.MisuratoriEnergiaDescr Then

                    cUI.datiRel.MisuratoriEnergiaDescr = txbMisEnergia.Text

                End If

            Next

        End If

        datiRel.MisuratoriEnergiaDescr = txbMisEnergia.Text

    End Sub
    Private Sub TxbContabNO_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbContabNO.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.contabNO = datiRel.contabNO Then

                    cUI.datiRel.contabNO = txbContabNO.Text

                End If

            Next

        End If

        datiRel.contabNO = txbContabNO.Text

    End Sub
    Private Sub TxbDescrImpiantiRinnovabili_TextChanged(sender As Object, e As EventArgs) Handles txbDescrImpiantiRinnovabili.TextChanged
        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.DescrImpiantiRinnovabili = datiRel.DescrImpiantiRinnovabili Then

                    cUI.datiRel.DescrImpiantiRinnovabili = txbDescrImpiantiRinnovabili.Text

                End If

            Next

        End If

        datiRel.DescrImpiantiRinnovabili = txbDescrImpiantiRinnovabili.Text

    End Sub
    ''' <summary>
    ''' Guarded by Checked like the RiflSolare pair, but with no panel to toggle; only the selected
    ''' button's Tag reaches bRegolazAutom.
    ''' </summary>
    Private Sub RbnRegolazAutomTemperatura_CheckedChanged(sender As Object, e As EventArgs) Handles rbnRegAutomSi.CheckedChanged, rbnRegAutomNo.CheckedChanged

        Dim rbn As RadioButton = DirectCast(sender, RadioButton)

        If rbn.Checked = True Then

            If IDui = False Then

                'allineamento dati generici
                'se sono uguali
                For Each cUI As ClsCertificato In Prog.edif.UnitImm

                    If cUI.datiRel.bRegolazAutom = datiRel.bRegolazAutom Then

                        cUI.datiRel.bRegolazAutom = rbn.Tag


                    End If

                Next

            End If

            datiRel.bRegolazAutom = rbn.Tag

        End If

    End Sub
    ''' <summary>
    ''' Unguarded like RbnClimPassiva_CheckedChanged; after storing the Tag it shows pnlCompensNo
    ''' unless the stored value is 1.
    ''' </summary>
    Private Sub RbnCompensaz_CheckedChanged(sender As Object, e As EventArgs) Handles rbnCompensazSi.CheckedChanged, rbnCompensazNo.CheckedChanged

        Dim rbn As RadioButton = DirectCast(sender, RadioButton)

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.bCompensaz = datiRel.bCompensaz Then


                    cUI.datiRel.bCompensaz = rbn.Tag


                End If

            Next

        End If

        datiRel.bCompensaz = rbn.Tag

        If datiRel.bCompensaz = 1 Then

            'Si
            pnlCompensNo.Visible = False

        Else

            'No
            pnlCompensNo.Visible = True

        End If

    End Sub
    ''' <summary>
    ''' The field written is NoRegolazClimatica, whose name differs from the box and the handler, so
    ''' trace reads of this value by the field name.
    ''' </summary>
    Private Sub TxbNoRegolazAutomatica_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbNoRegolazAutomatica.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.NoRegolazClimatica = datiRel.NoRegolazClimatica Then

                    cUI.datiRel.NoRegolazClimatica = txbNoRegolazAutomatica.Text

                End If

            Next

        End If

        datiRel.NoRegolazClimatica = txbNoRegolazAutomatica.Text

    End Sub
    Private Sub TxbValutazioneVetrate_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbValutazioneVetrate.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.ValutazioneVetrate = datiRel.ValutazioneVetrate Then

                    cUI.datiRel.ValutazioneVetrate = txbValutazioneVetrate.Text

                End If

            Next

        End If

        datiRel.ValutazioneVetrate = txbValutazioneVetrate.Text

    End Sub
    Private Sub TxbLetteraC_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbLetteraC.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.letteraC = datiRel.letteraC Then

                    cUI.datiRel.letteraC = txbLetteraC.Text

                End If

            Next

        End If

        datiRel.letteraC = txbLetteraC.Text

    End Sub
    Private Sub RbnCondizChimico_CheckedChanged(sender As Object, e As EventArgs) Handles rbnCondizChimicoSi.CheckedChanged, rbnCondizChimicoNo.CheckedChanged

        Dim rbn As RadioButton = DirectCast(sender, RadioButton)

        If rbn.Checked = True Then

            If IDui = False Then

                'allineamento dati generici
                'se sono uguali
                For Each cUI As ClsCertificato In Prog.edif.UnitImm

                    If cUI.datiRel.bCondizChimico = datiRel.bCondizChimico Then


                        cUI.datiRel.bCondizChimico = rbn.Tag


                    End If

                Next

            End If

            datiRel.bCondizChimico = rbn.Tag

        End If

    End Sub
    Private Sub TxbDurezzaAcqua_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbDurezzaAcqua.KeyPress

        ' Each typed character is replaced by whatever Reali returns for it before the box
        ' receives it, so which characters can reach the hardness text is decided entirely by
        ' Reali.
        e.KeyChar = Reali(e.KeyChar)

    End Sub
    ''' <summary>
    ''' Unlike the other text handlers this one stores a number: the text passes through VirgPunto
    ''' and then Val, and the comparison at the If is numeric rather than textual.
    ''' </summary>
    Private Sub TxbDurezzaAcqua_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbDurezzaAcqua.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.durezza = datiRel.durezza Then

                    ' Val reads the leading numeric part with a dot as decimal separator and stops
                    ' at the first character it cannot use: "12.5" gives 12.5, "12.5x" also gives
                    ' 12.5, and text with no leading number gives 0. The same parse is repeated
                    ' for every matching unit and once more below.
                    cUI.datiRel.durezza = Val(VirgPunto(txbDurezzaAcqua.Text))

                End If

            Next

        End If

        ' Assigned after the loop so the If above compared against the previous number; units
        ' holding a different hardness keep theirs.
        datiRel.durezza = Val(VirgPunto(txbDurezzaAcqua.Text))

    End Sub
    ''' <summary>
    ''' The Handles list names No before Si, but that order has no effect: only the sender whose
    ''' Checked is True proceeds, and its Tag alone is stored.
    ''' </summary>
    Private Sub RbnFiltroSicurezza_CheckedChanged(sender As Object, e As EventArgs) Handles rbnFiltroSicurezzaNo.CheckedChanged, rbnFiltroSicurezzaSi.CheckedChanged

        Dim rbn As RadioButton = DirectCast(sender, RadioButton)

        If rbn.Checked = True Then

            If IDui = False Then

                'allineamento dati generici
                'se sono uguali
                For Each cUI As ClsCertificato In Prog.edif.UnitImm

                    If cUI.datiRel.bFiltroSicurezza = datiRel.bFiltroSicurezza Then


                        cUI.datiRel.bFiltroSicurezza = rbn.Tag


                    End If

                Next

            End If

            datiRel.bFiltroSicurezza = rbn.Tag

        End If

    End Sub
    ''' <summary>
    ''' This pair and the volume-meter pair below follow the guarded form and touch no panels, so
    ''' their flags change nothing on screen beyond the buttons themselves.
    ''' </summary>
    Private Sub RbnContatoreAcqua_CheckedChanged(sender As Object, e As EventArgs) Handles rbnContatoreAcquaSi.CheckedChanged, rbnContatoreAcquaNo.CheckedChanged

        Dim rbn As RadioButton = DirectCast(sender, RadioButton)

        If rbn.Checked = True Then

            If IDui = False Then

                'allineamento dati generici
                'se sono uguali
                For Each cUI As ClsCertificato In Prog.edif.UnitImm

                    If cUI.datiRel.bContatoreAcqua = datiRel.bContatoreAcqua Then


                        cUI.datiRel.bContatoreAcqua = rbn.Tag


                    End If

                Next

            End If

            datiRel.bContatoreAcqua = rbn.Tag

        End If

    End Sub
    Private Sub RbnContatoreVolume_CheckedChanged(sender As Object, e As EventArgs) Handles rbnContatoreVolumeSi.CheckedChanged, rbnContatoreVolumeNo.CheckedChanged

        Dim rbn As RadioButton = DirectCast(sender, RadioButton)

        If rbn.Checked = True Then

            If IDui = False Then

                'allineamento dati generici
                'se sono uguali
                For Each cUI As ClsCertificato In Prog.edif.UnitImm

                    If cUI.datiRel.bContatoreVolume = datiRel.bContatoreVolume Then


                        cUI.datiRel.bContatoreVolume = rbn.Tag


                    End If

                Next

            End If

            datiRel.bContatoreVolume = rbn.Tag

        End If

    End Sub
    ''' <summary>
    ''' Winter and summer operation texts go to separate fields, ConduzInvernale and ConduzEstiva,
    ''' each matched and propagated on its own.
    ''' </summary>
    Private Sub TxbConduzInvernale_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbConduzInvernale.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.ConduzInvernale = datiRel.ConduzInvernale Then

                    cUI.datiRel.ConduzInvernale = txbConduzInvernale.Text

                End If

            Next

        End If

        datiRel.ConduzInvernale = txbConduzInvernale.Text

    End Sub
    Private Sub TxbConduzioneEstiva_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbConduzioneEstiva.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.ConduzEstiva = datiRel.ConduzEstiva Then

                    cUI.datiRel.ConduzEstiva = txbConduzioneEstiva.Text

                End If

            Next

        End If

        datiRel.ConduzEstiva = txbConduzioneEstiva.Text

    End Sub
    Private Sub TxbGestioneTermico_TextChanged(sender As Object, e As EventArgs) Handles txbGestioneTermico.TextChanged
        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.GestioneTermico = datiRel.GestioneTermico Then

                    cUI.datiRel.GestioneTermico = txbGestioneTermico.Text

                End If

            Next

        End If

        datiRel.GestioneTermico = txbGestioneTermico.Text

    End Sub
    Private Sub TxbRegolazCentrale_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbRegolazCentrale.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.RegolazCentrale = datiRel.RegolazCentrale Then

                    cUI.datiRel.RegolazCentrale = txbRegolazCentrale.Text

                End If

            Next

        End If

        datiRel.RegolazCentrale = txbRegolazCentrale.Text

    End Sub
    Private Sub TxbCentralinaClimatica_TextChanged(sender As System.Object, e As System.EventArgs) Handles txbCentralinaClimatica.TextChanged

        If IDui = False Then

            'allineamento dati generici
            'se sono uguali
            For Each cUI As ClsCertificato In Prog.edif.UnitImm

                If cUI.datiRel.centralina = datiRel.centralina Then

                    cUI.datiRel.centralina = txbCentralinaClimatica.Text

                End If

            Next

        End If

        ' Written last, after the other certificates have been aligned, so that the next keystroke
        ' compares those certificates against this text.
        datiRel.centralina = txbCentralinaClimatica.Text

    End Sub

End Class
