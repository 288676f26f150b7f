' Edits one water heating distribution (distrW) of the heating system at position indImp, with its
' circuits, pipes and auxiliaries, and shows the resulting monthly losses and efficiencies. Each
' time the form is activated it reloads risc, recalculates zones and system loads, then
' CaricaDistrAcqua sets up the panels for distrW.TipoDistr and fills the circuit combo. Choosing a
' circuit sets IDcircW and circW, which the edit handlers share: IDcircW 0 sends changes to every
' circuit whose zone uses this system, otherwise only to circW. After each change AggDistrAcqua
' recalculates through risc.CalcQgnOut and redraws the results.
Imports torvemex.base

Public Class FrmImpRiscDistrW
    ''' <summary>
    ''' 1-based position of the heating system; it is read with -1 in impRisc and maxImpRisc, so the
    ''' caller must set it before the form is activated.
    ''' </summary>
    Public indImp As Integer
    ''' <summary>
    ''' Reloaded from Prog.edif.impRisc on every activation.
    ''' </summary>
    Private risc As ClsImpianto
    ''' <summary>
    ''' Set by the caller; most handlers read it without a Nothing check.
    ''' </summary>
    Public distrW As ClsDistribuzione
    ''' <summary>
    ''' Currently selected circuit; Nothing when "Tutte le zone" is selected or nothing is selected.
    ''' </summary>
    Private circW As ClsCircuito
    ''' <summary>
    ''' 1-based position in distrW.circAcqua, taken from the selected combo item's indice; 0 means
    ''' all zones or no selection.
    ''' </summary>
    Private IDcircW As Integer

    Public Sub New()
        InitializeComponent()
        MdiParent = FrmMainLeto
        Prog.ColForm(Me)
        ' AggDistrAcqua later writes rows 0-11 of grdThetaWdistr and rows 0-12 of grdQd, but it
        ' only checks Rows.Count > 0, so these grids must already have those rows.
        ZenvozoForm.MesiGrd(grdThetaWdistr, 0)
        ZenvozoForm.MesiGrd(grdQd, 1)
    End Sub

    'Aggiorna i valori nella griglia tubazioni nei Circuiti ad acqua
    Private Sub AggTubiAcqua()
        ' With no circuit selected the pipe grid keeps its old rows and the results are not
        ' refreshed here.
        If circW Is Nothing Then
        Else
            Dim griglia As DataGridView = grdTubi
            Dim tubo As ClsTubo
            With griglia
                .Rows.Clear()
                ' The loop counter is 1-based so that the row header shows the pipe's position;
                ' GrdTubi_CellClick reads this header back to find the pipe.
                For ind As Integer = 1 To circW.tubazioni.Count
                    tubo = circW.tubazioni.Item(ind - 1)
                    .Rows.Add()
                    .Rows(ind - 1).HeaderCell.Value = ind.ToString
                    .Rows(ind - 1).Cells(0).Value = tubo.descr
                    .Rows(ind - 1).Cells(1).Value = tubo.Psi
                    .Rows(ind - 1).Cells(2).Value = tubo.L
                    .Rows(ind - 1).Cells(3).Value = tubo.Leq
                    .Rows(ind - 1).Cells(4).Value = tubo.Qve
                Next
            End With
            AggDistrAcqua()
        End If
    End Sub


    Private Sub CaricaCboDistr()
        Dim cbo As ComboBox = cboCirc
        Dim itemC As ClsCboItem
        cbo.Items.Clear()
        Dim ind As Integer
        ' Type 1 lists one item per zone that uses this system, type 2 lists the defined circuits,
        ' and any other type leaves the combo empty.
        Select Case distrW.TipoDistr
            Case 1
                If distrW.BcalcSempl = 1 Then
                    itemC = New ClsCboItem("Tutte le zone", 0)
                    cbo.Items.Add(itemC)
                End If
                For Each z As ClsZona In Prog.edif.zoneH
                    ' ind counts every zone, including skipped ones, so indice is the zone's
                    ' position. For example, zones A (no system) and B (with system) give
                    ' "Circuito B" with indice 2, and CboCirc then selects circAcqua(1).
                    ind = ind + 1
                    If z.maxImpRisc(indImp - 1) > 0 Then
                        itemC = New ClsCboItem("Circuito " & z.Descr, ind)
                        cbo.Items.Add(itemC)
                    End If
                Next
            Case 2
                For Each c As ClsCircuito In distrW.circAcqua
                    ind = ind + 1
                    ' A blank description gets a numbered default, which is written onto the
                    ' circuit itself.
                    If c.descr = "" Then c.descr = "Circuito ad acqua " & ind
                    itemC = New ClsCboItem(c.descr, ind)
                    cbo.Items.Add(itemC)
                Next
        End Select
        ' Setting SelectedIndex raises CboCirc_SelectedIndexChanged, which loads the circuit. In
        ' simplified mode item 0 is "Tutte le zone"; otherwise, with several circuits, nothing is
        ' selected and the pipe grid is emptied.
        If cbo.Items.Count = 1 OrElse distrW.BcalcSempl = 1 Then
            cbo.SelectedIndex = 0
        Else
            grdTubi.Rows.Clear()
        End If
    End Sub

    'Caricamento griglia ausiliari nella distribuzione ad acqua
    Private Sub AggAuxDistrAcqua()
        With grdAux.Rows
            Dim ind As Integer
            .Clear()
            ' Only auxiliaries with Baria = 0 are listed, and the header shows their running count
            ' rather than their index in auxW; IndAuxW converts it back.
            For Each a As ClsAuxDistr In risc.distrGener.auxW
                If a.Baria = 0 Then
                    ind = ind + 1
                    .Add()
                    .Item(ind - 1).HeaderCell.Value = ind.ToString
                    .Item(ind - 1).Cells(0).Value = a.descr
                    ' A zero value is shown as "-" instead of 0.
                    If a.Phi = 0 Then
                        .Item(ind - 1).Cells(1).Value = "-"
                    Else
                        .Item(ind - 1).Cells(1).Value = a.Phi
                    End If
                    If a.Eta = 0 Then
                        .Item(ind - 1).Cells(2).Value = "-"
                    Else
                        .Item(ind - 1).Cells(2).Value = a.Eta
                    End If
                    .Item(ind - 1).Cells(3).Value = a.Waux
                End If
            Next
        End With
    End Sub


    '*** CAMBIO TIPOLOGIA IMPIANTO *** Imposto le posizioni tubazioni disponibili
    Public Sub CboTipoImp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTipoImp.SelectedIndexChanged
        ' Index -1, which AggCalcSempl sets when circuits disagree, changes nothing.
        If cboTipoImp.SelectedIndex >= 0 Then
            cboPos1.Visible = False
            cboPos2.Visible = False
            cboPos4.Visible = False
            pnlPiani.Visible = False
            ' The insulation letters depend on the type, so the list is rebuilt below.
            cboIsol.Items.Clear()

            '*** IMPOSTO POSIZIONE E COEFF. ISOLAMENTO PER TUTTO IL SISTEMA TERMICO ***
            If IDcircW = 0 Then
                For i As Integer = 0 To Prog.edif.zoneH.Count - 1
                    If Prog.edif.zoneH(i).maxImpRisc(indImp - 1) > 0 Then
                        ' circAcqua is indexed by zone position, so it must run parallel to zoneH.
                        With distrW.circAcqua(i)
                            ' Stored 1-based. Position and insulation are cleared because each
                            ' type offers a different list of positions and letters.
                            .TipoImp = cboTipoImp.SelectedIndex + 1
                            .Posiz = 0
                            .Isol = ""
                        End With
                    End If
                Next
            Else
                With circW
                    .TipoImp = cboTipoImp.SelectedIndex + 1
                    .Posiz = 0
                    .Isol = ""
                End With
            End If
            Select Case cboTipoImp.SelectedIndex
                Case 0, 2   'Autonomo o terminale
                    cboPos1.Visible = True
                    ' Resetting to -1 does not store anything, because CboPos_SelectedIndexChanged
                    ' ignores negative indexes.
                    cboPos1.SelectedIndex = -1
                    cboIsol.Items.Add("A")
                    cboIsol.Items.Add("E")
                Case 1          'Autonomo in edificio 1 solo piano
                    cboPos2.Visible = True
                    cboPos2.SelectedIndex = -1
                    cboIsol.Items.Add("A")
                    cboIsol.Items.Add("B")
                    cboIsol.Items.Add("C")
                    cboIsol.Items.Add("D")
                Case 3
                    cboPos4.Visible = True
                    cboPos4.SelectedIndex = -1
                    cboIsol.Items.Add("A")
                    cboIsol.Items.Add("B")
                    cboIsol.Items.Add("C")
                    cboIsol.Items.Add("D")
                    ' Only type index 3 shows the floors panel; Piani is not reset here.
                    pnlPiani.Visible = True
            End Select

            AggDistrAcqua()
        End If
    End Sub

    'Caricamento griglia distribuzione generale nei circuiti ad acqua
    'Eseguita quando cambio circuito
    Private Sub AggDistrAcqua()
        Dim Qld, QldTot As Double
        If distrW Is Nothing Then
        Else
            ' Recalculates the system before any result is read.
            risc.CalcQgnOut()
            Dim griglia As DataGridView
            ' Average water temperatures exist only for a single circuit in detailed mode.
            If Not circW Is Nothing AndAlso distrW.BcalcSempl = 0 Then
                griglia = grdThetaWdistr
                If griglia.Rows.Count > 0 Then
                    With griglia
                        For mese As Integer = 1 To 12
                            .Rows(mese - 1).Cells(0).Value = circW.ThetaAvg(mese).ToString("0.00")
                        Next
                    End With
                End If
            End If
            AggAuxDistrAcqua()

            griglia = grdQd
            If griglia.Rows.Count > 0 Then
                With griglia
                    For mese As Integer = 1 To 12
                        .Rows(mese - 1).Cells(0).Value = risc.distrUtenza.Qout(mese).ToString("0.0")
                        ' Each level's column shows Qlw minus QlRh for that month.
                        .Rows(mese - 1).Cells(1).Value = (risc.distrUtenza.Qlw(mese) - risc.distrUtenza.QlRh(mese)).ToString("0.0")
                        .Rows(mese - 1).Cells(2).Value = (risc.distrComune.Qlw(mese) - risc.distrComune.QlRh(mese)).ToString("0.0")
                        .Rows(mese - 1).Cells(3).Value = (risc.distrPrim.Qlw(mese) - risc.distrPrim.QlRh(mese)).ToString("0.0")
                        .Rows(mese - 1).Cells(4).Value = (risc.distrGener.Qlw(mese) - risc.distrGener.QlRh(mese)).ToString("0.0")
                        ' Sum of the four level values. For example, 10-2, 5-1, 3-0 and 2-0 give
                        ' Qld = 17.
                        Qld = risc.distrUtenza.Qlw(mese) - risc.distrUtenza.QlRh(mese)
                        Qld = Qld + risc.distrComune.Qlw(mese) - risc.distrComune.QlRh(mese)
                        Qld = Qld + risc.distrPrim.Qlw(mese) - risc.distrPrim.QlRh(mese)
                        Qld = Qld + risc.distrGener.Qlw(mese) - risc.distrGener.QlRh(mese)
                        .Rows(mese - 1).Cells(5).Value = Qld.ToString("0.0")
                        ' Sum of the four levels' values read through their default indexed
                        ' property for the month.
                        .Rows(mese - 1).Cells(6).Value = (risc.distrUtenza(mese) + risc.distrComune(mese) + risc.distrPrim(mese) + risc.distrGener(mese)).ToString("0.0")

                        QldTot = QldTot + Qld
                    Next
                    ' Row 12 holds totals. Columns 0-4 and 6 come from each level's own totals;
                    ' column 5 is the QldTot summed in the loop above.
                    .Rows(12).Cells(0).Value = risc.distrUtenza.QoutTot.ToString("0.0")
                    .Rows(12).Cells(1).Value = (risc.distrUtenza.QlwTot - risc.distrUtenza.QlRhTot).ToString("0.0")
                    .Rows(12).Cells(2).Value = (risc.distrComune.QlwTot - risc.distrComune.QlRhTot).ToString("0.0")
                    .Rows(12).Cells(3).Value = (risc.distrPrim.QlwTot - risc.distrPrim.QlRhTot).ToString("0.0")
                    .Rows(12).Cells(4).Value = (risc.distrGener.QlwTot - risc.distrGener.QlRhTot).ToString("0.0")
                    .Rows(12).Cells(5).Value = QldTot.ToString("0.0")
                    .Rows(12).Cells(6).Value = (risc.distrUtenza.QauxWtot + risc.distrComune.QauxWtot + risc.distrPrim.QauxWtot + risc.distrGener.QauxWtot).ToString("0.0")
                End With
            End If

            lblEtaD.Text = distrW.EtaW.ToString("0.000")
            ' Product of the four level efficiencies. For example, 0.95 × 0.98 × 0.99 × 1.0 shows
            ' as "0.922".
            lblEtaDtot.Text = (risc.distrUtenza.EtaW * risc.distrComune.EtaW * risc.distrPrim.EtaW * risc.distrGener.EtaW).ToString("0.000")

        End If
    End Sub

    'Seleziono un Circuito ad acqua
    Private Sub CboCirc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCirc.SelectedIndexChanged
        If cboCirc.SelectedIndex >= 0 Then
            ' The indice is 0 for "Tutte le zone", otherwise the 1-based circuit position.
            IDcircW = CType(cboCirc.SelectedItem, ClsCboItem).indice
            If IDcircW = 0 Then
                circW = Nothing
            Else
                circW = distrW.circAcqua(IDcircW - 1)
            End If
            If distrW.BcalcSempl = 1 Then
                AggCalcSempl()
            Else
                AggTubiAcqua()
            End If
        End If
    End Sub

    'Per i calcoli semplificati cerca i dati da visualizzare
    Private Sub AggCalcSempl()
        Dim TipoImp, Posiz, Piani As Integer
        Dim Isol As String = ""
        ' For all zones, the values of every circuit using this system are merged: the first sets
        ' them, and any later difference resets that value to 0 or "" so its combo shows no
        ' selection. For example, Posiz 1 and 3 give 0, which becomes index -1.
        If circW Is Nothing Then
            Dim i As Integer
            Dim trovato As Integer = 0
            Dim c As ClsCircuito
            i = 0
            For Each z As ClsZona In Prog.edif.zoneH
                i = i + 1
                If z.maxImpRisc(indImp - 1) > 0 Then
                    c = distrW.circAcqua(i - 1)
                    trovato = trovato + 1
                    If trovato = 1 Then
                        TipoImp = c.TipoImp
                        Posiz = c.Posiz
                        Piani = c.Piani
                        Isol = c.Isol
                    Else
                        If TipoImp <> c.TipoImp Then TipoImp = 0
                        If Posiz <> c.Posiz Then Posiz = 0
                        If Piani <> c.Piani Then Piani = 0
                        If Isol <> c.Isol Then Isol = ""
                    End If
                End If
            Next

        Else
            With circW
                TipoImp = .TipoImp
                Posiz = .Posiz
                Piani = .Piani
                Isol = .Isol
            End With
        End If
        ' The order matters. Changing cboTipoImp raises its handler, which clears Posiz and Isol
        ' and rebuilds cboIsol. The selections below then raise their own handlers, which write
        ' the saved values back. No event is raised if the index is unchanged.
        cboTipoImp.SelectedIndex = TipoImp - 1
        cboPos1.SelectedIndex = Posiz - 1
        ' All three position combos get the same index, visible or not, and each raises
        ' CboPos_SelectedIndexChanged.
        cboPos2.SelectedIndex = Posiz - 1
        cboPos4.SelectedIndex = Posiz - 1
        cboPiani.SelectedIndex = Piani - 1
        Select Case Isol
            Case "A"
                cboIsol.SelectedIndex = 0
            Case "B"
                cboIsol.SelectedIndex = 1
            Case "C"
                cboIsol.SelectedIndex = 2
            Case "D"
                cboIsol.SelectedIndex = 3
            Case "E"
                ' For types offering only A and E, E is the second item, hence index 1.
                cboIsol.SelectedIndex = 1
            Case Else
                cboIsol.SelectedIndex = -1
        End Select
    End Sub

    Private Sub CaricaDistrAcqua()
        With distrW
            ' Everything is hidden first and only the panels for the current type are shown.
            pnlTipoCalcDistr.Visible = False
            grpCalc.Visible = False
            grpSempl.Visible = False
            pnlDistrCom.Visible = False
            circW = Nothing
            Select Case .TipoDistr
                Case 1      'Distribuzione utenza
                    lblDistr.Text = "Rendimento distribuzione utenza"
                    pnlTipoCalcDistr.Visible = True
                    ' Unchecking both first makes sure the line below raises CheckedChanged.
                    ' Rbt_CheckedChanged then stores BcalcSempl and adds or removes the "Tutte le
                    ' zone" item, so the combo must be filled first.
                    rbtCalcSempl.Checked = False
                    rbtCalcCompl.Checked = False
                    CaricaCboDistr()
                    If .BcalcSempl = 0 Then
                        rbtCalcCompl.Checked = True
                    Else
                        rbtCalcSempl.Checked = True
                        AggCalcSempl()
                    End If
                Case 2      'Distribuzione comune
                    lblDistr.Text = "Rendimento distribuzione comune"
                    pnlDistrCom.Visible = True
                    CaricaCboDistr()
                    grpCalc.Visible = True
                Case 3, 4      'Distribuzione primaria o generazione
                    If .TipoDistr = 4 Then
                        lblDistr.Text = "Rendimento distribuzione generazione"
                    Else
                        lblDistr.Text = "Rendimento distribuzione primaria"
                    End If
                    ' Primary and generation distributions always use the first circuit.
                    IDcircW = 1
                    circW = distrW.circAcqua(0)
                    grpCalc.Visible = True
                    AggTubiAcqua()
            End Select
        End With
        AggDistrAcqua()
    End Sub
    'Seleziono il radio button rbtCalcSempl o rbtCalcCompl
    Private Sub Rbt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtCalcSempl.CheckedChanged, rbtCalcCompl.CheckedChanged
        ' Both radio buttons share this handler, and unchecking one also raises it, so the groups
        ' are hidden first and only the checked button acts.
        grpSempl.Visible = False
        grpCalc.Visible = False
        Dim rbt As RadioButton = CType(sender, RadioButton)
        If rbt.Checked Then
            ' The button's Tag holds the mode number that is stored as BcalcSempl.
            distrW.BcalcSempl = CByte(rbt.Tag)
            Dim itemC As ClsCboItem
            If distrW.BcalcSempl = 1 Then
                grpSempl.Visible = True

                ' Simplified mode needs "Tutte le zone" (indice 0) as the first item, and detailed
                ' mode removes it. Both branches read item 0, so the combo must already be filled.
                itemC = cboCirc.Items.Item(0)
                If itemC.indice > 0 Then
                    itemC = New ClsCboItem("Tutte le zone", 0)
                    cboCirc.Items.Insert(0, itemC)
                End If
            Else
                itemC = cboCirc.Items.Item(0)
                If itemC.indice = 0 Then
                    cboCirc.Items.RemoveAt(0)
                End If
                grpCalc.Visible = True
            End If
            AggDistrAcqua()
        End If
    End Sub


    'Click su bottoni nella finestra Tubazioni
    Private Sub BtnAggTubo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAggTubo.Click
        If circW Is Nothing Then
            MessageBox.Show("Selezionare il circuito")
        Else
            With frmUtubiAcqua
                ' The dialog signals cancellation by leaving Psi at 0 or less. A Clone of the
                ' dialog's pipe is added, because the dialog is then disposed.
                .tubo = New ClsTubo(0, 0)
                .ShowDialog()
                If .tubo.Psi > 0 Then
                    Dim T As ClsTubo = frmUtubiAcqua.tubo.Clone
                    circW.tubazioni.Add(T)
                    AggTubiAcqua()
                End If
                .Close()
                .Dispose()
            End With
        End If
    End Sub


    'Click su bottoni nella griglia tubazioni
    Private Sub GrdTubi_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTubi.CellClick
        ' Columns 5-7 are the modify, duplicate and delete buttons; the row header holds the
        ' pipe's 1-based position.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 5 Then
            Dim ind As Integer = CInt(grdTubi.Rows.Item(e.RowIndex).HeaderCell.Value)
            Select Case e.ColumnIndex
                Case 5  'MODIFICA
                    With frmUtubiAcqua
                        .tubo = circW.tubazioni.Item(ind - 1).Clone
                        .ShowDialog()
                        If .tubo.Psi > 0 Then
                            circW.tubazioni.Item(ind - 1) = .tubo.Clone()
                        End If
                        .Close()
                        .Dispose()
                    End With
                Case 6      'DUPLICA
                    Dim T As ClsTubo = circW.tubazioni.Item(ind - 1).Clone
                    circW.tubazioni.Add(T)
                Case 7      'ELIMINA
                    ' Answering No leaves before the grid is refreshed.
                    If MsgBox("Eliminare la tubazione " & ind & " ?", vbYesNo, "Elimina") = vbNo Then Exit Sub
                    circW.tubazioni.RemoveAt(ind - 1)
            End Select
            ' The grid is rebuilt after every action so that headers match the list positions
            ' again.
            AggTubiAcqua()
        End If
    End Sub

    ''' <summary>
    ''' The three position combos share this handler; the index is stored 1-based on all matching
    ''' circuits or on circW.
    ''' </summary>
    Private Sub CboPos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPos1.SelectedIndexChanged, cboPos2.SelectedIndexChanged, cboPos4.SelectedIndexChanged
        Dim cbo As ComboBox = CType(sender, ComboBox)
        If cbo.SelectedIndex >= 0 Then
            If IDcircW = 0 Then
                For indZ As Integer = 0 To Prog.edif.zoneH.Count - 1
                    If Prog.edif.zoneH(indZ).maxImpRisc(indImp - 1) > 0 Then
                        distrW.circAcqua(indZ).Posiz = cbo.SelectedIndex + 1
                    End If
                Next
            Else
                circW.Posiz = cbo.SelectedIndex + 1
            End If
            AggDistrAcqua()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the position handler, applied to Piani.
    ''' </summary>
    Private Sub CboPiani_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPiani.SelectedIndexChanged
        If cboPiani.SelectedIndex >= 0 Then
            If IDcircW = 0 Then
                For indZ As Integer = 0 To Prog.edif.zoneH.Count - 1
                    If Prog.edif.zoneH(indZ).maxImpRisc(indImp - 1) > 0 Then
                        distrW.circAcqua(indZ).Piani = cboPiani.SelectedIndex + 1
                    End If
                Next
            Else
                circW.Piani = cboPiani.SelectedIndex + 1
            End If
            AggDistrAcqua()
        End If
    End Sub

    Private Sub CboIsol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIsol.SelectedIndexChanged
        If cboIsol.SelectedIndex >= 0 Then
            If IDcircW = 0 Then
                For indZ As Integer = 0 To Prog.edif.zoneH.Count - 1
                    If Prog.edif.zoneH(indZ).maxImpRisc(indImp - 1) > 0 Then
                        ' The letter itself is stored, not the index, because index 1 is B or E
                        ' depending on the type.
                        distrW.circAcqua(indZ).Isol = cboIsol.SelectedItem.ToString
                    End If
                Next
            Else
                circW.Isol = cboIsol.SelectedItem.ToString
            End If
            AggDistrAcqua()
        End If
    End Sub


    Private Sub BtnAggCirc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAggCircAc.Click
        ' The circuit is created before the dialog opens, and the dialog receives IDcirc = Count +
        ' 1, the position it will take. An empty description means cancel.
        Dim nuovoCirc As New ClsCircuito(0)
        With New FrmAssocZone
            .tipoAss = 1
            .IDimp = indImp
            .IDcirc = distrW.circAcqua.Count + 1
            .MdiParent = Nothing
            .ShowDialog()
            If .txtDescr.Text = "" Then
            Else
                circW = nuovoCirc
                circW.descr = .txtDescr.Text.Trim
                distrW.circAcqua.Add(circW)
                CaricaCboDistr()
                ' Assumes the combo items match circAcqua one for one, with no "Tutte le zone"
                ' item in front.
                cboCirc.SelectedIndex = distrW.circAcqua.Count - 1
            End If
            .Close()
            .Dispose()
        End With
        ' Results are refreshed even when the dialog is cancelled.
        AggDistrAcqua()
    End Sub


    Private Sub BtnModCirc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModCirc.Click
        If circW Is Nothing Then
            MessageBox.Show("Selezionare il circuito da modificare")
            cboCirc.Focus()
            Exit Sub
        End If
        With New FrmAssocZone
            .tipoAss = 1
            .IDimp = indImp
            .IDcirc = IDcircW
            .txtDescr.Text = circW.descr
            .MdiParent = Nothing
            .ShowDialog()
            If .txtDescr.Text = "" Then
            Else
                circW.descr = .txtDescr.Text.Trim
                Dim itemC = New ClsCboItem(circW.descr, IDcircW)
                ' The combo item is replaced so that the new text appears; its position assumes no
                ' "Tutte le zone" item shifts the list.
                cboCirc.Items(IDcircW - 1) = itemC
            End If
            .Close()
            .Dispose()
        End With
        AggDistrAcqua()
    End Sub


    Private Sub BtnElimCirc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnElimCirc.Click
        If IDcircW = 0 Then
            MessageBox.Show("Selezionare il circuito da eliminare")
            cboCirc.Focus()
            Exit Sub
        End If
        If MessageBox.Show("Eliminare il circuito '" & circW.descr & "'?", "Elimina circuito", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Removing the circuit shifts later circuits down by one position.
            distrW.circAcqua.RemoveAt(IDcircW - 1)
            'Elimino il riferimento al Circuito eliminato
            Prog.edif.AggZoneCirc(IDcircW, 0, 0, 0)
            ' The selection state is cleared before the combo is rebuilt, so no handler uses the
            ' removed circuit.
            circW = Nothing
            IDcircW = 0
            CaricaCboDistr()
        End If
    End Sub

    Private Sub BtnAggAux_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAggAux.Click
        ' An empty description returned by the dialog means cancel. New auxiliaries always go into
        ' distrGener.auxW and appear in the grid only if Baria = 0.
        With FrmAuxDistr
            .aux = New ClsAuxDistr(0)
            .ShowDialog()
            If .aux.descr = "" Then
            Else
                Dim aux As ClsAuxDistr = .aux.Clone()
                risc.distrGener.auxW.Add(aux)
                AggDistrAcqua()
            End If
            .Close()
            .Dispose()
        End With
    End Sub
    'Click su bottoni nella griglia ausiliari
    Private Sub GrdAux_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAux.CellClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 4 Then
            ' Converts the visible row number into a list position. For example, with auxW = [air,
            ' water, water], header 2 gives IndAuxW(2) = 2, so ind = 3 and item(2) is used.
            Dim ind As Integer = IndAuxW(CInt(grdAux.Rows.Item(e.RowIndex).HeaderCell.Value)) + 1
            Select Case e.ColumnIndex
                Case 4  'MODIFICA
                    With FrmAuxDistr
                        .aux = risc.distrGener.auxW.Item(ind - 1).Clone()
                        .ShowDialog()
                        If .aux.descr = "" Then
                        Else
                            risc.distrGener.auxW.Item(ind - 1) = .aux.Clone()
                        End If
                        .Close()
                        .Dispose()
                    End With
                Case 5      'DUPLICA
                    Dim aux As ClsAuxDistr = risc.distrGener.auxW.Item(ind - 1).Clone()
                    risc.distrGener.auxW.Add(aux)
                Case 6      'ELIMINA
                    ' Deletion asks for confirmation; the grid is refreshed below in every case.
                    If MessageBox.Show("Eliminare " & risc.distrGener.auxW.Item(ind - 1).descr & "?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        risc.distrGener.auxW.RemoveAt(ind - 1)
                    End If
            End Select
            AggDistrAcqua()
        End If

    End Sub


    'Posizione nella lista completa dell'n-esimo ausiliario ad acqua (Baria = 0)
    Private Function IndAuxW(ByVal n As Integer) As Integer
        ' Returns the 0-based index of the n-th item with Baria = 0, or -1 when fewer than n
        ' exist.
        Dim conta As Integer
        For i As Integer = 0 To risc.distrGener.auxW.Count - 1
            If risc.distrGener.auxW.Item(i).Baria = 0 Then
                conta = conta + 1
                If conta = n Then Return i
            End If
        Next
        Return -1
    End Function

    Private Sub grdTubi_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTubi.CellContentClick

    End Sub

    Private Sub FrmImpRiscDistrW_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so the data is reloaded and recalculated, and the combos are
        ' rebuilt from the data rather than kept from before.
        risc = Prog.edif.impRisc(indImp - 1)
        For indZ As Integer = 0 To Prog.edif.zoneH.Count - 1
            ' Each zone is recalculated before CalcQimpHacs, which comes next.
            Prog.edif.CalcQzona(indZ)
        Next
        Prog.edif.CalcQimpHacs()
        CaricaDistrAcqua()
        ' Refreshes the pipe grid for whichever circuit CaricaDistrAcqua left selected.
        AggTubiAcqua()
    End Sub
End Class
