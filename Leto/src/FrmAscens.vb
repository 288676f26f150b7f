Imports torvemex.base

''' <summary>
''' Lifts, stair lifts and goods lifts (transport types A, H, G) of Prog.edif.trasporti; the twin
''' of FrmScalaMob for escalators. IDtrasp is 1-based.
''' </summary>
Public Class FrmAscens
    ''' <summary>
    ''' Must be set before the form is activated, since 1 selects trasporti(0).
    ''' </summary>
    Public IDtrasp As Integer

    ''' <summary>
    ''' Taken again from the transport list on every activation, so the form follows whichever
    ''' transport IDtrasp points to at that moment.
    ''' </summary>
    Private trsp As ClsTrasporto
    ' True while the controls are loaded, so their handlers leave the transport alone.
    Private bCarica As Boolean = True

    Public Sub New()
        InitializeComponent()
        modCom.Inizializza(Me)
        ' Aggiorna writes rows 0 to 12, twelve months plus a total row, so the grid prepared here
        ' needs at least 13 rows.
        ZenvozoForm.MesiGrd(grdQ, 1)
    End Sub

    Private Sub FrmAscens_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Every control is reloaded each time the form gets focus, so values changed elsewhere
        ' while it was in the background show up.
        trsp = Prog.edif.trasporti(IDtrasp - 1)
        Text = "Fabbisogno energetico di un " & Strasp(trsp.Tipo)
        ' Set before any box is filled, because each assignment below would otherwise fire its
        ' change handler and write half-loaded values back.
        bCarica = True
        txtDescr.Text = trsp.descr
        txtAnno.Text = trsp.Anno.ToString
        Seleziona(cboTipoImp, trsp.TipoImp)
        Seleziona(cboTipoArg, trsp.TipoArg)
        chkMassaBil.Checked = trsp.BmassaBil = 1
        txtP.Text = trsp.P.ToString
        Seleziona(cboNrFerm, trsp.NrFerm - 1)
        txtH.Text = trsp.H.ToString
        txtNrImp.Text = trsp.NrImp.ToString
        chkManovraColl.Checked = trsp.BmanovraColl = 1
        ' Stair lifts (H) have four use categories and four lighting types, the others seven and five.
        cboFreq.Items.Clear()
        For i As Integer = 1 To If(trsp.Tipo = "H", 4, 7)
            cboFreq.Items.Add("Categoria d'uso " & i)
        Next
        Seleziona(cboFreq, trsp.IndFreq)
        txtNrPass.Text = trsp.Cd.ToString
        Seleziona(cboQuadro, trsp.IndQuadro)
        chkInverter.Checked = trsp.Binverter = 1
        ' The fifth lighting entry is removed or re-added only when the item count shows the list
        ' is in the wrong state, so repeated activations leave it at 4 or 5 items.
        If cboTipoIll.Items.Count = 5 And trsp.Tipo = "H" Then cboTipoIll.Items.RemoveAt(4)
        If cboTipoIll.Items.Count = 4 And trsp.Tipo <> "H" Then cboTipoIll.Items.Add("Tipo 5")
        Seleziona(cboTipoIll, trsp.TipoIll)
        chkSpegn.Checked = trsp.Bspegn = 1
        txtEaltri.Text = trsp.Ealtri.ToString
        ' Refreshes the building's net area before AggZone divides each zone's area by it.
        Prog.edif.CalcAreaTot()
        TxtMill.Text = trsp.Mill.ToString
        bCarica = False
        AggZone()
        Aggiorna()
    End Sub

    ' Combo index from a 1-based code; 0 or out of range leaves no selection.
    Private Shared Sub Seleziona(cbo As ComboBox, codice As Integer)
        ' For example, code 3 with five items selects index 2, and code 6 selects nothing.
        cbo.SelectedIndex = If(codice >= 1 And codice <= cbo.Items.Count, codice - 1, -1)
    End Sub

    Private Sub Aggiorna()
        lblEd.Text = trsp.Ed.ToString("0.000")
        For i = 1 To 12
            ' Months are 1-based in the transport and 0-based in the grid, so January is row 0.
            grdQ.Rows(i - 1).Cells(0).Value = trsp.Dmese(i).ToString("0")
            grdQ.Rows(i - 1).Cells(1).Value = trsp.Qel(i).ToString("0.0")
            grdQ.Rows(i - 1).Cells(2).Value = trsp.QpRen(i).ToString("0.0")
            grdQ.Rows(i - 1).Cells(3).Value = trsp.QpNren(i).ToString("0.0")
        Next
        grdQ.Rows(12).Cells(0).Value = trsp.Dtot.ToString("0")
        grdQ.Rows(12).Cells(1).Value = trsp.QelTot.ToString("0.0")
        grdQ.Rows(12).Cells(2).Value = trsp.QpRenTot.ToString("0.0")
        grdQ.Rows(12).Cells(3).Value = trsp.QpNrenTot.ToString("0.0")
    End Sub

    ''' <summary>
    ''' One row per heated zone, in the order of zoneH, bZona, pMill and pPiano (as FrmScalaMob).
    ''' </summary>
    Private Sub AggZone()
        Prog.edif.CalcPtrasp(IDtrasp)
        With grdZone.Rows
            .Clear()
            For i = 0 To Prog.edif.zoneH.Count - 1
                Dim z As ClsZona = Prog.edif.zoneH(i)
                ' The area share is left blank when the building's net area is 0, so nothing is
                ' divided by zero. pMill and pPiano are fractions shown as percentages: 0.25
                ' appears as "25.00".
                .Add(z.Descr, trsp.bZona(i) = 1, If(Prog.edif.AreaN > 0, (100 * z.AreaN / Prog.edif.AreaN).ToString("0.00"), ""),
                     z.mill.ToString, (100 * trsp.pMill(i)).ToString("0.00"), z.piano.ToString, (100 * trsp.pPiano(i)).ToString("0.00"))
                .Item(i).HeaderCell.Value = (i + 1).ToString
            Next
        End With
    End Sub

    Private Sub GrdZone_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles grdZone.CurrentCellDirtyStateChanged
        ' The check box is committed at once, so CellEndEdit sees its new value.
        If grdZone.CurrentCell IsNot Nothing AndAlso grdZone.CurrentCell.ColumnIndex = 1 Then grdZone.EndEdit()
    End Sub

    Private Sub GrdZone_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdZone.CellEndEdit
        ' Edits on the header row are ignored.
        If e.RowIndex < 0 Then Exit Sub
        With grdZone.Rows(e.RowIndex)
            ' The grid row index is used as the zone index, which holds because AggZone builds the
            ' rows in zoneH order.
            trsp.bZona(e.RowIndex) = If(CBool(.Cells(1).Value), 1, 0)
            ' Thousandths and floor belong to the zone, so every transport sees them.
            Prog.edif.zoneH(e.RowIndex).mill = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(.Cells(3).Value.ToString))
            Prog.edif.zoneH(e.RowIndex).piano = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(.Cells(5).Value.ToString))
        End With
        ' Deferred so the rows are cleared and rebuilt after the grid has finished its own edit.
        ' Clearing them inside CellEndEdit would be a reentrant change to the grid.
        BeginInvoke(New Action(AddressOf AggZone))
    End Sub

    Private Sub GrdQ_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdQ.CellEndEdit
        ' Only the days column is stored. Edits in other columns are overwritten by the next
        ' Aggiorna.
        If e.ColumnIndex <> 0 Then Exit Sub
        Dim v As Integer = CInt(ZenvozoUtil.Val(grdQ.Rows(e.RowIndex).Cells(0).Value.ToString))
        ' Row 12 is the year: its days are spread over the months.
        If e.RowIndex = 12 Then
            ' For example, 400 typed in the total row stores 365 and -5 stores 0.
            trsp.Dtot = Math.Max(0, Math.Min(365, v))
        Else
            trsp.Dmese(e.RowIndex + 1) = Math.Max(0, Math.Min(ZenvozoUtil.GiorniMese(e.RowIndex + 1), v))
        End If
        ' Rewrites the edited cell with the stored value, so a clamped entry shows up clamped.
        Aggiorna()
    End Sub

    Private Sub Cbo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoImp.SelectedIndexChanged, cboTipoArg.SelectedIndexChanged,
        cboNrFerm.SelectedIndexChanged, cboFreq.SelectedIndexChanged, cboQuadro.SelectedIndexChanged, cboTipoIll.SelectedIndexChanged
        Dim cbo As ComboBox = CType(sender, ComboBox)
        ' A cleared selection, as after cboFreq.Items.Clear, stores nothing.
        If bCarica OrElse cbo.SelectedIndex < 0 Then Exit Sub
        ' Codes are index + 1, the same 1-based scheme Seleziona reads back.
        Dim v As Byte = CByte(cbo.SelectedIndex + 1)
        Select Case True
            Case cbo Is cboTipoImp : trsp.TipoImp = v
            Case cbo Is cboTipoArg : trsp.TipoArg = v
            Case cbo Is cboNrFerm : trsp.NrFerm = v + 1
            Case cbo Is cboFreq
                ' The category sets the number of trips, shown (and editable) beside it.
                trsp.IndFreq = v
                ' This assignment fires Txt_TextChanged with bCarica False, which writes Cd back
                ' through CInt and runs Aggiorna once more.
                txtNrPass.Text = trsp.Cd.ToString
            Case cbo Is cboQuadro : trsp.IndQuadro = v
            Case cbo Is cboTipoIll : trsp.TipoIll = v
        End Select
        Aggiorna()
    End Sub

    Private Sub Chk_CheckedChanged(sender As Object, e As EventArgs) Handles chkMassaBil.CheckedChanged, chkManovraColl.CheckedChanged,
        chkInverter.CheckedChanged, chkSpegn.CheckedChanged
        If bCarica Then Exit Sub
        ' Flags are stored as 1 or 0, matching the = 1 tests used when loading.
        Dim b As Byte = If(CType(sender, CheckBox).Checked, 1, 0)
        Select Case True
            Case sender Is chkMassaBil : trsp.BmassaBil = b
            Case sender Is chkManovraColl : trsp.BmanovraColl = b
            Case sender Is chkInverter : trsp.Binverter = b
            Case sender Is chkSpegn : trsp.Bspegn = b
        End Select
        Aggiorna()
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtP.KeyPress, txtH.KeyPress, txtEaltri.KeyPress, TxtMill.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtInt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnno.KeyPress, txtNrImp.KeyPress, txtNrPass.KeyPress
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub Txt_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged, txtAnno.TextChanged, txtP.TextChanged, txtH.TextChanged,
        txtNrImp.TextChanged, txtNrPass.TextChanged, txtEaltri.TextChanged, TxtMill.TextChanged
        If bCarica Then Exit Sub
        Dim t As String = CType(sender, TextBox).Text
        ' Parsed for every box, including the description, where the number is ignored.
        Dim v As Double = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(t))
        Select Case True
            Case sender Is txtDescr : trsp.descr = t
            Case sender Is txtAnno : trsp.Anno = CInt(v)
            Case sender Is txtP : trsp.P = v
            Case sender Is txtH : trsp.H = v
            ' Capped so the trip count fits a Byte. For example, 300 stores 255.
            Case sender Is txtNrImp : trsp.NrImp = CByte(Math.Min(255, v))
            Case sender Is txtNrPass : trsp.Cd = CInt(v)
            Case sender Is txtEaltri : trsp.Ealtri = v
            Case sender Is TxtMill
                trsp.Mill = v
                ' The zone grid is rebuilt because its rows show this transport's pMill shares.
                AggZone()
        End Select
        Aggiorna()
    End Sub

End Class
