' Edits one zone of Prog.edif.zoneU, chosen by indZona, and writes each input straight back into
' that zone object. On activation it loads the zone, fills the environment-type list in
' CaricaSempl and, depending on TipoValA and BsemplHU, shows the ventilation panel that
' CaricaCompl fills. Any change to LblBtr's text runs ScriviTa, which rebuilds the temperature
' column of GrdTemp from Btr. The result is that combo, checkbox and grid edits all reach the grid
' through that label. The simplified checkbox also adds or removes the "Altro ambiente" entry and
' the zone's child nodes in the main form's tree view.
Imports torvemex.base
Public Class FrmUteU
    ''' <summary>
    ''' The value is 1-based: it must be set before the form is activated, because Activated reads
    ''' zoneU(indZona - 1) and the tree code reads node indZona - 1.
    ''' </summary>
    Public indZona As Integer
    ''' <summary>
    ''' Every handler reads and writes this field, but it is assigned only in FrmUteU_Activated.
    ''' </summary>
    Private zona As ClsZona

    ''' <summary>
    ''' Procedura per assegnare le proprietà.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaSempl()
        With cboAmbConf
            ' The list is rebuilt on each call, and the selection below is 1-based. For example,
            ' TipoAmb 3 selects index 2, and TipoAmb 0 in simplified mode selects the trailing
            ' "Altro ambiente". Setting SelectedIndex raises CboAmbConf_SelectedIndexChanged,
            ' which writes TipoAmb back.
            .Items.Clear()
            ' A Tipo outside 1 to 5 adds no entries, leaving at most the "Altro ambiente" item.
            Select Case zona.Tipo
                Case 1
                    .Items.Add("Piano interrato o seminterrato senza finestre e serramenti esterni")
                    .Items.Add("Piano interrato o seminterrato con finestre e serramenti esterni")
                Case 2, 3
                    .Items.Add("Ambiente con una parete esterna")
                    .Items.Add("Ambiente senza serramenti esterni e con almeno due pareti esterne")
                    .Items.Add("Ambiente con serramenti esterni e con almeno due pareti esterne (per esempio autorimesse)")
                    .Items.Add("Ambiente con tre pareti esterne (per esempio vani scala esterni)")
                Case 4
                    .Items.Add("Sottotetto con tasso di ventilazione elevato senza rivestimento con feltro o assito")
                    .Items.Add("Sottotetto con tetto non isolato")
                    .Items.Add("Sottotetto con tetto isolato")
                Case 5
                    .Items.Add("Aree interne di circolazione (senza muri esterni e con ricambio d'aria minore di 0.5 Vol/h")
                    .Items.Add("Aree interne di ventilazione liberamente ventilate")
            End Select
            If zona.BsemplHU = 1 Then
                'In tal caso siamo in presenza di "Altro Ambiente" (il database prevede una zona x alla quale non si può accedere)
                .Items.Add("Altro ambiente")
                Me.lblFattCorr.Text = "Fattore di correzione"
                Me.GrdTemp.Visible = True
            Else
                Me.lblFattCorr.Text = "Fattore di correzione di riferimento"
                Me.GrdTemp.Visible = False
            End If

            'Inseriamo il tipo di ambiente:
            If zona.TipoAmb = 0 AndAlso zona.BsemplHU = 1 Then .SelectedIndex = .Items.Count - 1 Else .SelectedIndex = zona.TipoAmb - 1
        End With
        ' Writing this label raises LblBtr_TextChanged, so ScriviTa refills the grid's second
        ' column.
        LblBtr.Text = zona.BtrSempl().ToString("0.##")
        txtArea.Text = zona.areaN.ToString()
        
    End Sub

    Private Sub CaricaCompl()
        ' The checkbox is only made visible here, never hidden, so its visibility depends on its
        ' earlier state when TipoValA is 1.
        If Prog.edif.TipoValA > 1 Then
            Me.chkSemplTerr.Visible = True
            If zona.BsemplTerr = 1 Then
                chkSemplTerr.Checked = True
            Else
                chkSemplTerr.Checked = False
            End If
        End If

        ' Nnat is captured before the radio loop because checking a button runs
        ' RbtAria_CheckedChanged, which rewrites txtRicAria and, through its TextChanged handler,
        ' Nnat. Writing ric back at the end restores the stored value.
        Dim ric As Double = zona.vent.Nnat
        'Verifica dell'aria 
        For Each ctrl As Control In grpAria.Controls
            ' Radio buttons are matched by type name, and each Tag holds the byte ventilation type
            ' that is compared with TipoVent.
            If ctrl.GetType.Name = "RadioButton" Then
                Dim rb As RadioButton = ctrl
                If CByte(rb.Tag) = zona.vent.TipoVent Then
                    rb.Checked = True
                Else
                    rb.Checked = False
                End If
            End If
        Next
        Me.txtVolN.Text = zona.VolN.ToString()
        Me.txtRicAria.Text = ric.ToString()
    End Sub

    Private Sub FrmUteU_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        zona = Prog.edif.zoneU(indZona - 1)

        Me.chkSemplHU.Visible = False
        pnlCalcCompl.Visible = False

        CaricaSempl()

        'L'elaborazione è semplificata solo per i componenti opachi e vetri
        If Prog.edif.TipoValA = 1 Then
            'Nessun accesso ai dati analitici, bsemplHU sarà sempre 0
            pnlCalcCompl.Visible = True
            CaricaCompl()
        Else
            'Bisogna verificare se la zona accede ai dati analitici
            chkSemplHU.Visible = True
            If zona.BsemplHU = 1 Then
                'La zona accede ai dati analitici con il calcolo semplificato
                Me.chkSemplHU.Checked = True
            Else
                Me.chkSemplHU.Checked = False
                pnlCalcCompl.Visible = True
                CaricaCompl()
            End If
        End If

        ' Months 1 to 12 go into rows 0 to 11 of the first column; row 12 holds the design
        ' temperature Tprog.
        Dim i As Integer = 1
        Do While i <= 12
            GrdTemp.Rows(i - 1).Cells(0).Value = Prog.Clima.Mesi(i).Te
            i += 1
        Loop
        GrdTemp.Rows(12).Cells(0).Value = Prog.Clima.Tprog

    End Sub

    ''' <summary>
    ''' Computes each month's temperature as Ti - Btr * (Ti - Te), using TintI for months where Risc
    ''' is positive and TintE otherwise.
    ''' </summary>
    Private Sub ScriviTa()
        Dim i As Integer = 1
        Dim Ti As Double
        Do While i <= 12
            If Prog.Clima.Risc(i) > 0 Then
                Ti = zona.TintI
            Else
                Ti = zona.TintE
            End If
            ' For example, Ti 20, Btr 0.5 and Te 5 give 20 - 0.5 * 15 = 12.5.
            GrdTemp.Rows(i - 1).Cells(1).Value = Ti - zona.Btr * (Ti - Prog.Clima.Mesi(i).Te)
            i += 1
        Loop
        ' The design row always uses TintI with Tprog, whatever the heating months are.
        GrdTemp.Rows(12).Cells(1).Value = zona.TintI - zona.Btr * (zona.TintI - Prog.Clima.Tprog)
    End Sub


    Private Sub TxtVolN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVolN.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtVolN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVolN.TextChanged
        ' Commas are converted by VirgPunto before parsing.
        zona.volN = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Me.txtVolN.Text))
        lblHV.Text = zona.HV.ToString("0.00")
    End Sub

    Private Sub TxtRicAria_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRicAria.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtRicAria_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRicAria.TextChanged
        zona.vent.Nnat = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Me.txtRicAria.Text))
        ' CalcHV runs before HV is read so the label reflects the new Nnat.
        zona.CalcHV()
        lblHV.Text = zona.HV.ToString("0.00")
    End Sub

    Private Sub ChkSemplTerr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSemplTerr.Click
        If chkSemplTerr.Checked Then
            zona.BsemplTerr = 1
        Else
            zona.BsemplTerr = 0
        End If
    End Sub

    ''' <summary>
    ''' Esegue calcolo semplificato per le dispersioni attraverso la zona
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ChkSemplHU_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSemplHU.CheckedChanged
        Dim trvComp As TreeNode
        ' Both views are hidden first, then only the one matching the new mode is shown.
        pnlCalcCompl.Visible = False
        GrdTemp.Visible = False
        If Me.chkSemplHU.Checked Then
            zona.BsemplHU = 1
            GrdTemp.Visible = True
            ' Checking the last item keeps repeated toggles from adding a second "Altro ambiente"
            ' entry.
            If cboAmbConf.Items(cboAmbConf.Items.Count - 1).ToString <> "Altro ambiente" Then cboAmbConf.Items.Add("Altro ambiente")
        Else
            zona.BsemplHU = 0
            pnlCalcCompl.Visible = True
            If cboAmbConf.Items(cboAmbConf.Items.Count - 1).ToString = "Altro ambiente" Then cboAmbConf.Items.RemoveAt(cboAmbConf.Items.Count - 1)
            ' CaricaCompl re-checks the radio buttons, which can rewrite txtRicAria and Nnat
            ' through their handlers.
            CaricaCompl()
        End If

        If zona.BsemplHU = 1 Then
            lblFattCorr.Text = "Fattore di correzione"
        Else
            Me.lblFattCorr.Text = "Fattore di correzione di riferimento"
        End If

        ' The zone's tree node has children only in detailed mode: simplified mode removes the
        ' first child, and detailed mode rebuilds them with InitNodiDispU when none exist.
        trvComp = FrmMainLeto.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneU").Nodes(indZona - 1)
        If Prog.edif.zoneU(indZona - 1).BsemplHU = 1 Then
            'Rimozione del nodo dal TreeView
            If trvComp.Nodes.Count > 0 Then trvComp.Nodes(0).Remove()
        Else
            If trvComp.Nodes.Count < 1 Then FrmMainLeto.InitNodiDispU(trvComp, indZona)
        End If
    End Sub

    Private Sub CboAmbConf_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAmbConf.SelectedIndexChanged
        Dim cbo As ComboBox

        ' SelectedIndex is -1 after Items.Clear, so this guard skips updates while the list is
        ' being rebuilt.
        If cboAmbConf.SelectedIndex >= 0 Then
            cbo = sender
            zona.TipoAmb = cbo.SelectedIndex + 1
            ' In simplified mode the last entry is "Altro ambiente"; its TipoAmb is 0 and the
            ' design-row cell in column 1 becomes editable, marked in yellow.
            If zona.BsemplHU = 1 AndAlso cbo.SelectedIndex = cboAmbConf.Items.Count - 1 Then
                'In caso di Altro ambiente entriamo in modifica immediata
                zona.TipoAmb = 0
                GrdTemp.Rows(GrdTemp.Rows.Count - 1).Cells(1).ReadOnly = False
                GrdTemp.Rows(GrdTemp.Rows.Count - 1).Cells(1).Style.BackColor = Color.LightYellow
            Else
                GrdTemp.Rows(GrdTemp.Rows.Count - 1).Cells(1).ReadOnly = True
                GrdTemp.Rows(GrdTemp.Rows.Count - 1).Cells(1).Style.BackColor = Color.White
                GrdTemp.ClearSelection()
            End If
            LblBtr.Text = zona.BtrSempl().ToString("0.##")
        End If
    End Sub

    Private Sub RbtAria_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtAria1.CheckedChanged, rbtAria2.CheckedChanged, rbtAria3.CheckedChanged, rbtAria4.CheckedChanged, rbtAria5.CheckedChanged
        Dim rb As RadioButton
        rb = sender
        ' Unchecking also raises this event, so only the newly checked button updates TipoVent and
        ' the air-change text.
        If rb.Checked Then
            zona.vent.TipoVent = CByte(rb.Tag)
            txtRicAria.Text = zona.vent.Nnat.ToString()
        End If
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        MdiParent = FrmMainLeto

        Me.Size = FrmMainLeto.MisuraInt

        Prog.ColForm(Me)
        ' MesiGrd sets up the month rows; the loop makes rows 0 to 11 of column 1 read-only. Row
        ' 12's cell is left for CboAmbConf_SelectedIndexChanged to lock or unlock.
        ZenvozoForm.MesiGrd(Me.GrdTemp, 1)

        With GrdTemp
            Dim i As Integer
            For i = 0 To 11
                .Rows(i).Cells(1).ReadOnly = True
                .Rows(i).Cells(1).Style.BackColor = Color.White
            Next
            'Progetto
            .Rows(12).HeaderCell.Value = "di progetto"
            .Rows(12).Cells(0).Style.BackColor = Color.White
            .Rows(12).Cells(1).Style.BackColor = Color.LightYellow
        End With
    End Sub

    Private Sub TxtArea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtArea.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtArea_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArea.TextChanged
        ' Only areaN is stored; LblBtr is not refreshed here.
        zona.areaN = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtArea.Text))
    End Sub

    Private Sub TxtBtr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TxtBtr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub FrmUteU_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub chkSemplTerr_CheckedChanged(sender As Object, e As EventArgs) Handles chkSemplTerr.CheckedChanged

    End Sub

    Private Sub LblBtr_TextChanged(sender As Object, e As EventArgs) Handles LblBtr.TextChanged
        ' Each write to LblBtr (in CaricaSempl, the combo handler and the cell-edit handler)
        ' redraws the grid. A write of identical text raises no event.
        ScriviTa()
    End Sub

    Private Sub GrdTemp_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdTemp.CellContentClick

    End Sub

    Private Sub GrdTemp_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdTemp.CellEndEdit
        With GrdTemp.Rows(12).Cells(1)
            ' The edited design-row value goes through ValCella before being parsed into TintC.
            ZenvozoForm.ValCella(.Value, 0, -1, 0)
        End With
        zona.TintC = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(GrdTemp.Rows(12).Cells(1).Value.ToString))
        ' Btr is shown with two fixed decimals here, unlike the "0.##" format used elsewhere. The
        ' text change then runs ScriviTa, which recomputes every row of column 1.
        LblBtr.Text = zona.btr.ToString("0.00")
    End Sub
End Class
