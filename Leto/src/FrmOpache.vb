' Lets the user pick an opaque building element from the project list Prog.edif.ParProg and enter
' its area. For oriented elements it also takes an area and three obstruction angles for each of
' eight orientations. The caller fills the public fields before showing the form. Activated then
' chooses which input panel is visible from IndConf and parete.Orient, and CaricaPar copies parete
' into the controls. Choosing an orientation radio button reloads GrdPareti with matching
' elements, and clicking a row replaces parete with a clone of that element while keeping the
' areas already typed. Grid edits write into parete.AreeOrient and parete.Ombre, and OK validates
' parete before closing with DialogResult.OK.
Imports torvemex.base

Public Class FrmOpache
    ''' <summary>
    ''' The element being edited, which the form leaves as its result. It is replaced by a Clone
    ''' whenever a row of GrdPareti is clicked.
    ''' </summary>
    Public parete As New ClsPareteLeto(Prog.Clima)
    ''' <summary>
    ''' IndConf picks the layout: 0 shows the orientation grid, -1 and -2 hide the area input unless
    ''' bSemplTerr is 1, and -3 is a partition. When IndDiv equals IndZona, the Chi label adds
    ''' ChiEst to ChiInt.
    ''' </summary>
    Public IndConf, IndDiv, IndZona As Integer
    ''' <summary>
    ''' Set on mouse hover so the context menu knows which cell to work on: IndAng is 0–2 and
    ''' IndOrient is 1–8, the same indices Ombre uses.
    ''' </summary>
    Private IndAng, IndOrient As Integer 'indici angolo e orientamento selezionati dall'utente
    ''' <summary>
    ''' When 0, CaricaParProg hides elements whose ChiInt is 0, which BtnOK would reject anyway.
    ''' </summary>
    Public bSemplCap As Byte
    Public bSemplTerr As Byte


    Private Sub TxtArea_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtArea.KeyPress
        ' Each keystroke is replaced by what Reali returns for it.
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtArea_KeyUp(sender As Object, e As EventArgs) Handles txtArea.KeyUp
        ' A single area goes in slot 0, and slots 1–8 are zeroed so earlier per-orientation areas
        ' don't linger. KeyUp fires on every key release, so parete follows the text as it is
        ' typed.
        parete.AreeOrient(0) = Val(VirgPunto(txtArea.Text))
        For i As Integer = 1 To 8
            parete.AreeOrient(i) = 0
        Next
    End Sub

    Private Sub GrdAree_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdAree.CellEndEdit
        ' Only columns 0–3 hold input; the columns to their right show Fsh values written by
        ' ScriviFsh.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso e.ColumnIndex <= 3 Then
            If ((e.ColumnIndex = 0) And (e.RowIndex < 8)) Then ' area parete azimutale e immissione manuale area
                With grdAree.Rows(e.RowIndex).Cells(e.ColumnIndex)
                    Dim obj = .Value
                    ValCella(obj, 0, -1, 0)
                    .Value = obj
                End With
                ' Slot 0 holds the single area, so row r maps to slot r+1: editing row "E" (index
                ' 2) writes AreeOrient(3).
                parete.AreeOrient(e.RowIndex + 1) = Val(VirgPunto(grdAree.Rows(e.RowIndex).Cells(0).Value.ToString))
                ' The read-only TOTALE row is refreshed from parete.Area after each area edit.
                grdAree.Rows(8).Cells(0).Value = parete.Area
            End If
            If e.ColumnIndex > 0 Then ' fsh pareti azimutali e dato manuale angolo ostruzione
                With grdAree
                    With .Rows(e.RowIndex).Cells(e.ColumnIndex)
                        Dim obj = .Value
                        ValCella(obj, 0, 90, 0)
                        .Value = obj
                    End With
                    ' Column c maps to angle index c-1 and row r to orientation r+1: column 2 of
                    ' row "S" writes Ang(1, 1).
                    parete.Ombre.Ang(e.ColumnIndex - 1, e.RowIndex + 1) = Val(VirgPunto(.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString))
                End With
                ' The Fsh columns for that orientation are rewritten so they match the changed
                ' angle.
                ScriviFsh(e.RowIndex + 1)
            End If
        End If
    End Sub

    Private Sub GrdAree_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grdAree.CellMouseEnter
        ' Only the three angle columns update the indices, so hovering over other cells keeps the
        ' last angle cell for the context menu.
        If e.ColumnIndex > 0 And e.ColumnIndex < 4 Then
            IndAng = e.ColumnIndex - 1
            IndOrient = e.RowIndex + 1
        End If
    End Sub

    Private Sub GrdPareti_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdPareti.CellClick
        ' Only clicks in column 3 or further right select an element.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 3 Then
            ' The header holds the 1-based position in ParProg set by CaricaParProg, so the index
            ' stays right after the list is filtered.
            Dim i As Integer = CInt((GrdPareti.Rows(e.RowIndex).HeaderCell.Value)) - 1
            parete = Prog.edif.ParProg(i).Clone
            ScriviPar()
            ' Areas already in the visible panel are put back into the new parete, so switching
            ' element doesn't lose them.
            If pnlArea.Visible Then
                parete.Area = Val(VirgPunto(txtArea.Text))
            ElseIf grpAree.Visible Then
                For j = 1 To 8
                    parete.AreeOrient(j) = Val(VirgPunto(grdAree.Rows(j - 1).Cells(0).Value.ToString))
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds grdAree with eight orientation rows in the order S, SE, E, NE, N, NO, O, SO, plus
    ''' TOTALE; row i is orientation index i+1 everywhere else in the form.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Prog.ColForm(Me)
        With grdAree
            .Rows.Add(9)
            .Rows(0).HeaderCell.Value = "S"
            .Rows(1).HeaderCell.Value = "SE"
            .Rows(2).HeaderCell.Value = "E"
            .Rows(3).HeaderCell.Value = "NE"
            .Rows(4).HeaderCell.Value = "N"
            .Rows(5).HeaderCell.Value = "NO"
            .Rows(6).HeaderCell.Value = "O"
            .Rows(7).HeaderCell.Value = "SO"
            .Rows(8).HeaderCell.Value = "TOTALE"
            .DefaultCellStyle.BackColor = Color.White
            For i = 0 To 3
                .Columns(i).DefaultCellStyle.BackColor = Color.LightYellow
            Next
            ' The TOTALE row loses the yellow input colour and becomes read-only because it only
            ' shows parete.Area.
            For i = 0 To 3
                .Rows(8).Cells(i).ReadOnly = True
                .Rows(8).Cells(i).Style.BackColor = .DefaultCellStyle.BackColor
            Next

            ' Columns 4–15 of rows 0–7 start at "1" until ScriviFsh writes computed values.
            For i = 1 To 12
                For j = 0 To 7
                    .Rows(j).Cells(i + 3).Value = "1"
                Next
            Next
            ' The calculation menu is attached only to the angle cells, matching the ranges of
            ' IndAng and IndOrient.
            For i = 0 To 7
                For j = 0 To 2
                    .Rows(i).Cells(j + 1).ContextMenuStrip = mnuCalcAng
                Next
            Next
        End With


    End Sub

    ''' <summary>
    ''' Runs on every activation, so panel visibility is recomputed from IndConf, bSemplTerr and
    ''' parete each time the form gains focus.
    ''' </summary>
    Private Sub FrmOpache_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        grpAree.Visible = False
        pnlArea.Visible = False
        grpDiv.Visible = False
        ' Convert.ToByte of a Boolean gives 1 or 0, so Bint is 1 exactly when IndConf isn't 0.
        parete.Bint = Convert.ToByte(IndConf <> 0)
        If IndConf = 0 And parete.Orient > 0 Then
            grpAree.Visible = True 'elemento con orientamento
        ElseIf bSemplTerr = 1 Or Not (IndConf = -1 Or IndConf = -2) Then
            pnlArea.Visible = True 'elemento orizzontale o riscaldamento
            If IndConf = -3 AndAlso Prog.edif.BcalcCarichi = 0 Then 'divisorio
                grpDiv.Visible = True
                CaricaCboZone()
            End If
        End If

        ' All buttons are cleared first, then the one whose Tag equals Orient is checked. That
        ' raises RbtOrient_CheckedChanged, which resets the panels and reloads GrdPareti.
        grpOrient.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(x) x.Checked = False)
        grpOrient.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(x) x.Checked = (CInt(x.Tag) = parete.Orient))

        CaricaPar()

    End Sub


    ''' <summary>
    ''' Copies parete into the controls and then into the labels through ScriviPar.
    ''' </summary>
    Private Sub CaricaPar()
        With parete
            If .Orient > 0 Then
                For i As Integer = 1 To 8
                    grdAree.Rows(i - 1).Cells(0).Value = .AreeOrient(i)
                Next
                grdAree.Rows(8).Cells(0).Value = .Area
                ' Checking this may raise RbtOrient_CheckedChanged, which calls CaricaPar again.
                ' In that nested call the button is already checked, so no further event fires and
                ' the recursion stops.
                rbtOrientVert.Checked = True
                ' Without Ombre, the angle and Fsh cells keep whatever values they already had.
                If .Ombre IsNot Nothing Then
                    For i As Integer = 1 To 8
                        For j As Integer = 0 To 2
                            grdAree.Rows(i - 1).Cells(j + 1).Value = .Ombre.Ang(j, i)
                        Next
                        ScriviFsh(i)
                    Next
                End If
            Else
                txtArea.Text = parete.AreeOrient(0).ToString
                rbtOrientOrizz.Checked = True
            End If
            ' For a partition, IndDiv is looked up among the combo items. If IndDiv equals
            ' IndZona, it isn't found, because CaricaCboZone skips that zone, so rbtDivInt ends up
            ' checked.
            If IndConf = -3 Then
                If Prog.edif.BcalcCarichi = 1 Then
                    rbtDivInt.Checked = True
                ElseIf CboZone.Items.Count > 0 Then
                    rbtDivEst.Checked = False
                    For I = 0 To CboZone.Items.Count - 1
                        Dim item As ClsCboItem = CType(CboZone.Items(I), ClsCboItem)
                        If item.indice = IndDiv Then
                            rbtDivEst.Checked = True
                            ' SelectedIndex is set after rbtDivEst is checked, so any item that
                            ' RbtDiv_CheckedChanged selects is overridden by the matching one.
                            CboZone.SelectedIndex = I
                            Exit For
                        End If
                    Next
                    rbtDivInt.Checked = Not rbtDivEst.Checked
                End If

            End If
            ScriviPar()
        End With
    End Sub

    Private Sub ScriviPar()
        With parete
            lblDescr.Text = .Descr
            lblU.Text = .U.ToString("0.000")
            ' With ChiInt 10 and ChiEst 5 the label reads "15.0" when IndDiv equals IndZona, and
            ' "10.0" otherwise.
            If IndDiv = IndZona Then
                lblChi.Text = (.ChiInt + .ChiEst).ToString("0.0")
            Else
                lblChi.Text = .ChiInt.ToString("0.0")
            End If
        End With
    End Sub

    ''' <summary>
    ''' bo 0 keeps only elements with Orient ≤ 0 and bo 1 only those with Orient ≥ 1; any other
    ''' value filters nothing by orientation.
    ''' </summary>
    Private Sub CaricaParProg(bo As Byte)
        Dim bAggiungi As Boolean
        bAggiungi = True
        With GrdPareti.Rows
            Dim index As Integer
            .Clear()
            For Each par As ClsPareteLeto In Prog.edif.ParProg
                bAggiungi = True
                If bo = 0 And par.Orient > 0 Then 'solo opache orizzontali
                    bAggiungi = False
                End If
                If bo = 1 And par.Orient < 1 Then 'solo opache verticali
                    bAggiungi = False
                End If
                If (bSemplCap = 0) And par.ChiInt = 0 Then
                    bAggiungi = False
                End If
                If bAggiungi Then
                    .Add()
                    index = Prog.edif.ParProg.IndexOf(par)
                    .Item(.Count - 1).HeaderCell.Value = (index + 1).ToString
                    .Item(.Count - 1).Cells(0).Value = par.Descr
                    .Item(.Count - 1).Cells(1).Value = par.U
                    .Item(.Count - 1).Cells(2).Value = par.ChiInt
                    .Item(.Count - 1).Cells(3).Value = par.ChiEst
                End If
            Next
        End With
        ' No row starts selected, so the user must click one to replace parete.
        GrdPareti.CurrentCell = Nothing
    End Sub

    Private Sub BtnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles btnAnnulla.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checks run in order; the first that fails shows a warning and leaves the form open.
    ''' </summary>
    Private Sub BtnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        If parete.Descr = "" Then
            MessageBox.Show("Selezionare la struttura da inserire", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If parete.ChiInt = 0 Then
            MessageBox.Show("Selezionare un elemento con capacità termica maggiore di zero", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' An area is required for a partition, or unless IndConf is negative with bSemplTerr 0. So
        ' IndConf 0 needs an area, while IndConf -1 with bSemplTerr 0 does not.
        If (IndConf = -3 Or Not (IndConf < 0 And bSemplTerr = 0)) AndAlso parete.Area = 0 Then
            MessageBox.Show("Inserire l'area della struttura", "!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub RbtOrient_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbtOrientVert.CheckedChanged, rbtOrientOrizz.CheckedChanged
        Dim rbt As RadioButton
        rbt = CType(sender, RadioButton)
        ' The event also fires for the button being unchecked, so only the newly checked one acts.
        If rbt.Checked Then
            grpAree.Visible = False
            pnlArea.Visible = False
            parete.Orient = CByte(rbt.Tag)
            ' Bint is 0 only when IndConf is 0, so the orientation grid appears only in that
            ' configuration.
            If parete.Orient > 0 And parete.Bint = 0 Then
                grpAree.Visible = True
                CaricaPar()
            Else
                If bSemplTerr = 1 Or Not (IndConf = -1 Or IndConf = -2) Then
                    pnlArea.Visible = True
                    txtArea.Text = parete.AreeOrient(0).ToString
                End If
            End If
            Dim bo As Byte = 0
            If parete.Orient > 0 Then bo = 1
            CaricaParProg(bo)
        End If
    End Sub


    Private Sub BtnInfo_Click(sender As Object, e As System.EventArgs) Handles BtnInfo.Click
        FrmInfo.ApriInfo("PnlElOpa")
    End Sub
    ''' <summary>
    ''' Items carry the 1-based position in zoneH, skipping the current zone IndZona; the last item
    ''' always carries index 0.
    ''' </summary>
    Private Sub CaricaCboZone()
        rbtDivInt.Tag = IndZona
        CboZone.Items.Clear()
        For I = 1 To Prog.edif.zoneH.Count
            If I <> IndZona Then
                Dim item As New ClsCboItem(Prog.edif.zoneH(I - 1).Descr, I)
                CboZone.Items.Add(item)
            End If
        Next
        Dim itemV As New ClsCboItem("Zona riscaldata da altro impianto", 0)
        CboZone.Items.Add(itemV)
    End Sub
    Private Sub FrmOpache_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub RbtDiv_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbtDivEst.CheckedChanged, rbtDivInt.CheckedChanged
        Dim rbt As RadioButton
        rbt = CType(sender, RadioButton)
        If rbt.Checked Then
            If CInt(rbt.Tag) = 0 Then
                CboZone.Visible = True
                ' Selecting the last item raises CboZone_SelectedIndexChanged, which sets IndDiv
                ' to 0.
                CboZone.SelectedIndex = CboZone.Items.Count - 1
            Else
                CboZone.Visible = False
                IndDiv = IndZona
            End If
            ' IndDiv may have changed, so the Chi label is recomputed.
            ScriviPar()
        End If
    End Sub

    Private Sub lblChi_Click(sender As System.Object, e As System.EventArgs) Handles lblChi.Click

    End Sub

    Private Sub GrdPareti_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdPareti.CellContentClick

    End Sub

    Private Sub grpDiv_Enter(sender As System.Object, e As System.EventArgs) Handles grpDiv.Enter

    End Sub

    Private Sub mnuCalcAng_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles mnuCalcAng.Opening

    End Sub

    Private Sub CboZone_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboZone.SelectedIndexChanged
        ' Clearing the items leaves no selection (index -1), which would make SelectedItem
        ' Nothing.
        If CboZone.SelectedIndex < 0 Then Exit Sub
        IndDiv = CByte(CType(CboZone.SelectedItem, ClsCboItem).indice)
    End Sub

    Private Sub MnuItemCalc_Click(sender As System.Object, e As System.EventArgs) Handles mnuItemCalc.Click
        ' FrmOmbre is filled with the stored L and H of the hovered angle and shown modally.
        With FrmOmbre
            .Btrasp = 0
            .IndAng = IndAng
            .L = parete.Ombre.L(IndAng, IndOrient)
            .H = parete.Ombre.H(IndAng, IndOrient)
            .ShowDialog()
            If .L > 0 Then 'l>0 => modifiche fatte
                parete.Ombre.L(IndAng, IndOrient) = .L
                parete.Ombre.H(IndAng, IndOrient) = .H
                ' The cell is refreshed from Ombre.Ang after the new L and H are stored.
                grdAree.Rows(IndOrient - 1).Cells(IndAng + 1).Value = parete.Ombre.Ang(IndAng, IndOrient).ToString("0.00")
                ScriviFsh(IndOrient)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Index is the orientation 1–8 and is shown on row Index-1. Columns 4–15 take Fsh(Index,
    ''' 1..12) and column 16 takes FshD, all with two decimals.
    ''' </summary>
    Private Sub ScriviFsh(Index As Integer)
        For i As Integer = 1 To 12
            grdAree.Rows(Index - 1).Cells(i + 3).Value = parete.Ombre.Fsh(Index, i).ToString("0.00")
        Next
        grdAree.Rows(Index - 1).Cells(16).Value = parete.Ombre.FshD(Index).ToString("0.00")
    End Sub
End Class
