' Loads the report data record datiRel into the form's controls each time the form is activated,
' and writes some text edits back into it. IDui chooses the source: 0 is the whole-building
' certificate, and any other value is the unit at UnitImm(IDui - 1). nrAll decides which groups
' are shown or enabled. When the building record is being edited (IDui = 0), each TextChanged
' handler also copies the new value to every unit whose field still equals the building's old
' value. That comparison must run before datiRel is overwritten.
Imports torvemex.base
Partial Public Class FrmDatiRelDM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This runs on every activation, not only the first, so controls are refilled from datiRel
    ''' whenever the form regains focus.
    ''' </summary>
    Private Sub FrmDatiRelDM_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' IDui is 1-based for units, so IDui = 3 reads UnitImm(2). The record must be picked
        ' before any Carica routine runs, since all of them read datiRel.
        If IDui = 0 Then
            datiRel = Prog.edif.certEdif.datiRel
        Else
            datiRel = Prog.edif.UnitImm(IDui - 1).datiRel
        End If
        'pagina Relazione
        'relazione
        CaricaInfoGen()

        CaricaDatiTec()
        'pagina impianti info generali
        CaricaImpianti51()
        'vecchia pagina 10.1
        CaricaImpianti()
        'pagine Diagnostica, regolazione e controllo, involucro, 
        CaricaAltriDati()
    End Sub

    ''' <summary>
    ''' Flags are tested against 1, so any other value, including 0, selects the "No" radio button.
    ''' </summary>
    Private Sub CaricaInfoGen()
        With datiRel
            txtTipoOpere.Text = .tipoOpere
            If .bPubbl = 1 Then
                rbtPubblSi.Checked = True
            Else
                rbtPubblNo.Checked = True
            End If
            If .bUsoPubbl = 1 Then
                rbtUsoPubblSi.Checked = True
            Else
                rbtUsoPubblNo.Checked = True
            End If
            txbUnitaImmob.Text = .unitaimmobiliari
            ' permN and permData are read at indices 1 to 3; the permData indices must match the
            ' Tag values that TxtPermData_TextChanged uses.
            txtPermN1.Text = .permN(1)
            txtPermData1.Text = .permData(1)
            txtPermN2.Text = .permN(2)
            txtPermData2.Text = .permData(2)
            txtPermN3.Text = .permN(3)
            txtPermData3.Text = .permData(3)
            txbSitoMappale.Text = .sitoMappale
            txbSitoSezione.Text = .sitoSezione
            txbSitoFoglio.Text = .sitoFoglio
            txbSitoParticella.Text = .sitoParticella
            txbSitoSubalterni.Text = .sitoSubalterni
            txtComm.Text = .comm
            txtProg.Text = .progtxt
            txtDir.Text = .dir
            txtProgIllum.Text = .progillum
            txtDirIllum.Text = .dirillum
            txtTecnicoAttestato.Text = .tecnicoAttestato
        End With
    End Sub

    ''' <summary>
    ''' Every optional group is hidden first, so a group stays visible only if the nrAll branch
    ''' below shows it again.
    ''' </summary>
    Private Sub CaricaDatiTec()
        grpTelerisc.Visible = False
        grpBacs.Visible = False
        grpVerEstive.Visible = False
        pnlRegAutom.Visible = False
        pnlValvole.Visible = False
        grpMisEnergia.Visible = False
        grpContab.Visible = False
        grpFontiRinn.Visible = False
        With datiRel
            ' Only the text boxes of the branch taken are filled; those of the other branch keep
            ' whatever they held before.
            If .bRiflSolare = 1 Then
                rbnRiflSolareSi.Checked = True
                txbRiflettenzaDescr.Text = .RiflettanzaDescr
                txbRiflSolarePiane.Text = .RiflSolarePiana
                txbRiflSolareFalda.Text = .RiflSolareFalda
            Else
                rbnRiflSolareNo.Checked = True
                txbRiflSolareNODescr.Text = .RiflettanzaDescr
            End If
            If .bClimPassiva = 1 Then
                rbnClimPassivaSi.Checked = True
            Else
                rbnClimPassivaNo.Checked = True
                txbClimPassivaNO.Text = .ClimPassivaNO
            End If
            If .bCompensaz = 1 Then
                rbnCompensazSi.Checked = True
            Else
                rbnCompensazNo.Checked = True
                txbNoRegolazAutomatica.Text = .NoRegolazClimatica
            End If

            ' nrAll = 1 shows the district-heating, BACS, energy-meter, metering, renewables,
            ' automatic-control and summer-check groups. Every other nrAll value, including 2 and
            ' 3, shows only the valves panel.
            If nrAll = 1 Then
                grpTelerisc.Visible = True
                If .bTeleriscaldamento = 1 Then
                    rbnTeleriscaldamentoSi.Checked = True
                Else
                    rbnTeleriscaldamentoNo.Checked = True
                End If
                txbMotivTeleRisc.Text = .motivTeleRisc
                grpBacs.Visible = True
                txbClasseBacs.Text = .classeBacs
                grpMisEnergia.Visible = True
                If .bMisuratoriEnergia = 1 Then
                    rbnMisEnergiaSi.Checked = True
                    txbMisEnergia.Text = .MisuratoriEnergiaDescr
                Else
                    rbnMisEnergiaNo.Checked = True
                End If

                grpContab.Visible = True
                ' Values 0, 1 and 2 pick No, Ind and Dir. Any other value checks none of the
                ' three, so the previous selection stays.
                Select Case .bContabCal
                    Case 0
                        rbtContabCaloreNo.Checked = True
                    Case 1
                        rbtContabCaloreInd.Checked = True
                    Case 2
                        rbtContabCaloreDir.Checked = True
                End Select
                Select Case .bContabFre
                    Case 0
                        rbtContabFreddoNo.Checked = True
                    Case 1
                        rbtContabFreddoInd.Checked = True
                    Case 2
                        rbtContabFreddoDir.Checked = True
                End Select
                Select Case .bContabACS
                    Case 0
                        rbtContabAcsNo.Checked = True
                    Case 1
                        rbtContabAcsInd.Checked = True
                    Case 2
                        rbtContabAcsDir.Checked = True
                End Select

                txbContabNO.Text = .contabNO
                grpFontiRinn.Visible = True
                txbDescrImpiantiRinnovabili.Text = .DescrImpiantiRinnovabili

                pnlRegAutom.Visible = True
                If .bRegolazAutom = 1 Then
                    rbnRegAutomSi.Checked = True
                Else
                    rbnRegAutomNo.Checked = True
                End If

                grpVerEstive.Visible = True
                txbValutazioneVetrate.Text = .ValutazioneVetrate
                ' This flag is read from the building certificate even when datiRel belongs to a
                ' unit, so every unit follows the building's setting.
                If Prog.edif.certEdif.bVerEst = 0 Then
                    pnlC.Visible = True
                    txbLetteraC.Text = .letteraC
                Else
                    pnlC.Visible = False
                End If
            Else
                pnlValvole.Visible = True
                If .bValvole = 1 Then
                    rbtValvSi.Checked = True
                    txtDescrValv.Text = .descrValvole
                Else
                    rbtValvNo.Checked = True
                End If
            End If
        End With
    End Sub

    Private Sub CaricaImpianti51()
        With datiRel
            If .bCondizChimico = 1 Then
                rbnCondizChimicoSi.Checked = True
            Else
                rbnCondizChimicoNo.Checked = True
            End If
            ' durezza is shown with its default ToString, so its format follows the current
            ' culture.
            txbDurezzaAcqua.Text = .durezza.ToString

            If .bFiltroSicurezza = 1 Then
                rbnFiltroSicurezzaSi.Checked = True
            Else
                rbnFiltroSicurezzaNo.Checked = True
            End If

            If .bContatoreAcqua = 1 Then
                rbnContatoreAcquaSi.Checked = True
            Else
                rbnContatoreAcquaNo.Checked = True
            End If

            If .bContatoreVolume = 1 Then
                rbnContatoreVolumeSi.Checked = True
            Else
                rbnContatoreVolumeNo.Checked = True
            End If

            txbConduzInvernale.Text = .ConduzInvernale
            txbConduzioneEstiva.Text = .ConduzEstiva
            txbGestioneTermico.Text = .GestioneTermico
            txbRegolazCentrale.Text = .RegolazCentrale
            txbCentralinaClimatica.Text = .centralina
            txbRegolClimat.Text = .RegolClimat
            txbNumApparRg.Text = .nAppReg
            txbNappContab.Text = .nAppContab
            txbNumApparE.Text = .nAppErog
            txbDimCaratt.Text = .DimCaratt
            txbTrattamAcqua.Text = .trattamentoAcqua
            txbSpecificheIsolamento.Text = .SpecificheIsolamento

        End With
    End Sub

    ''' <summary>
    ''' Fills plain text fields only, with no visibility logic, so it runs the same way for every
    ''' nrAll.
    ''' </summary>
    Private Sub CaricaImpianti()
        With datiRel
            txbFotovoltaici.Text = .descrFotovoltaici
            txbSolTermici.Text = .descrSolTermico
            txbIlluminaz.Text = .descrIlluminaz
            txbAltriImp.Text = .descrAltriImpianti
            txbMinAscensori.Text = .minAscensori
            txbTipoInstalazST.Text = .TipoInstallST
            txbTipoSupportoST.Text = .TipoSupportoST
            txbImpiantoIntegrazione.Text = .ImpiantoIntegrazione
            txbConnessFV.Text = .ConnessFV
            txbTipoInstallFV.Text = .TipoInstallFV
            txbTipoSupportoFV.Text = .TipoSupportoFV
        End With

    End Sub

    ''' <summary>
    ''' The page-specific groups are hidden first, and only nrAll 3 or 2 shows one of them again.
    ''' </summary>
    Private Sub CaricaAltriDati()
        grpDiagn.Visible = False
        grpRegCom.Visible = False
        grpInvolRiqual.Visible = False
        If nrAll = 3 Then
            grpDiagn.Visible = True
            grpRegCom.Visible = True
            'pagine Diagnostica, regolazione
            With datiRel
                If .bReqMin = 1 Then
                    rbnReqMinSi.Checked = True
                    ' The energy-diagnosis answer is loaded only when bReqMin = 1; otherwise
                    ' rbnDiagnEn keeps its earlier state.
                    If .bDiagEn = 1 Then
                        rbnDiagnEnSi.Checked = True
                        txbDiagnEn.Text = .DiagEn
                    Else
                        rbnDiagnEnNo.Checked = True
                    End If
                Else
                    rbnReqMinNo.Checked = True
                End If
                If .bRegComAcs = 1 Then
                    rbnRegComAcsSi.Checked = True
                Else
                    rbnRegComAcsNo.Checked = True
                End If
                If .bRegComIll = 1 Then
                    rbnRegComIllSi.Checked = True
                Else
                    rbnRegComIllNo.Checked = True
                End If

                If .bRegComVent = 1 Then
                    rbnRegComVentSi.Checked = True
                Else
                    rbnRegComVentNo.Checked = True
                End If
            End With
        ElseIf nrAll = 2 Then
            grpInvolRiqual.Visible = True
            'pagine involucro
            With grdOpa.Rows
                ' The grid is cleared on every activation so rows are not duplicated. Add(count)
                ' then creates all rows at once, and row i shows ParProg(i).
                .Clear()
                If Prog.edif.ParProg.Count > 0 Then
                    .Add(Prog.edif.ParProg.Count)
                    For i As Integer = 0 To Prog.edif.ParProg.Count - 1
                        Dim Parete As ClsPareteLeto = Prog.edif.ParProg(i)
                        With .Item(i)
                            ' The row header is 1-based, so the first wall shows "1".
                            .HeaderCell.Value = (i + 1).ToString
                            .Cells(0).Value = Parete.Descr
                            ' A tipoInv or posIso of 0 leaves the cell empty; a positive value is
                            ' used directly as an index into StipoInv or SposIso.
                            If Parete.tipoInv > 0 Then .Cells(1).Value = StipoInv(Parete.tipoInv)
                            If Parete.posIso > 0 Then .Cells(2).Value = SposIso(Parete.posIso)
                            .Cells(3).Value = Parete.spessIso.ToString
                            .Cells(4).Value = Parete.isolante
                            .Cells(5).Value = Parete.UanteOp.ToString
                            ' U and Yie use three decimals, so U = 0.2567 shows "0.257".
                            .Cells(6).Value = Parete.U.ToString("0.000")
                            .Cells(7).Value = Parete.Yie.ToString("0.000")
                        End With
                    Next
                End If
            End With
        End If
        ' All three panels are disabled first. nrAll = 1 then enables all three, 2 enables only
        ' pnlAll12, 3 only pnlAll13, and any other value leaves all disabled.
        pnlAll1.Enabled = False
        pnlAll12.Enabled = False
        pnlAll13.Enabled = False
        Select Case nrAll
            Case 1
                pnlAll1.Enabled = True
                pnlAll12.Enabled = True
                pnlAll13.Enabled = True
            Case 2
                pnlAll12.Enabled = True
            Case 3
                pnlAll13.Enabled = True
        End Select
        ' These fields are loaded whatever nrAll is.
        With datiRel

            txbObblighiNorma.Text = .ObblighiNorma

            nrPiante.Value = .nrPiante
            nrProsp.Value = .nrProsp
            nrGraf.Value = .nrGraf
            nrSchemi.Value = .nrSchemi
            nrTabOpa.Value = .nrTabOpa
            nrTabFin.Value = .nrTabFin
            nrSchede.Value = .nrSchede
            txtAltriAll.Text = .AltriAll

            txbDichNome.Text = .dichNome
            txbDichAlbo.Text = .dichAlbo
            txbDichIscr.Text = .dichIscr
        End With
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Inizializza(Me) 'form, superclasse, ... padre

    End Sub

    ''' <summary>
    ''' Example: the building value is "A", unit 1 holds "A" and unit 2 holds "B". Typing "AB" sets
    ''' unit 1 to "AB" and leaves unit 2 at "B", since only units still matching the old building
    ''' value follow it.
    ''' </summary>
    Private Sub TxtTipoOpere_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipoOpere.TextChanged

        'l'unita immobiliare assume lo stesso valore di tipo opere
        If IDui = 0 Then
            For Each unita As ClsCertificato In Prog.edif.UnitImm
                If unita.datiRel.tipoOpere = datiRel.tipoOpere Then unita.datiRel.tipoOpere = txtTipoOpere.Text
            Next
        End If
        ' Runs for a unit as well as for the building; for a unit only that unit's record changes.
        datiRel.tipoOpere = txtTipoOpere.Text

    End Sub

    Private Sub TxtPermData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPermData1.TextChanged, txtPermData2.TextChanged, txtPermData3.TextChanged

        ' sender is converted implicitly to TextBox, so this handler expects only the three
        ' permit-date boxes listed in Handles.
        Dim txt As TextBox = sender
        If IDui = 0 Then
            For Each unita As ClsCertificato In Prog.edif.UnitImm
                ' txt.Tag is used as the permData index, so each box's Tag must hold the index
                ' that CaricaInfoGen reads for it (1, 2 or 3).
                If unita.datiRel.permData(txt.Tag) = datiRel.permData(txt.Tag) Then unita.datiRel.permData(txt.Tag) = txt.Text
            Next
        End If
        datiRel.permData(txt.Tag) = txt.Text

    End Sub

    ''' <summary>
    ''' Same building-to-unit propagation as TxtTipoOpere_TextChanged, applied to comm.
    ''' </summary>
    Private Sub TxtComm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComm.TextChanged

        If IDui = 0 Then
            For Each unita As ClsCertificato In Prog.edif.UnitImm
                If unita.datiRel.comm = datiRel.comm Then unita.datiRel.comm = txtComm.Text
            Next
        End If
        datiRel.comm = txtComm.Text

    End Sub

    ''' <summary>
    ''' Same propagation rule, applied to progtxt.
    ''' </summary>
    Private Sub TxtProg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProg.TextChanged

        If IDui = 0 Then
            For Each unita As ClsCertificato In Prog.edif.UnitImm
                If unita.datiRel.progtxt = datiRel.progtxt Then unita.datiRel.progtxt = txtProg.Text
            Next
        End If
        datiRel.progtxt = txtProg.Text

    End Sub

    Private Sub TxtDir_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDir.TextChanged

        If IDui = 0 Then
            For Each unita As ClsCertificato In Prog.edif.UnitImm
                If unita.datiRel.dir = datiRel.dir Then unita.datiRel.dir = txtDir.Text
            Next
        End If
        datiRel.dir = txtDir.Text

    End Sub

End Class
