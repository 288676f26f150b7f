' Provides one form that ticks which building zones a plant serves (hot water, cooling or
' heating), or which user circuits of a plant use a given common circuit, with tipoAss choosing
' the mode. Activated sets the layout and headers and calls Carica, which fills the grid from
' Prog.edif. Plant modes 0, 3 and 6 live in the main MDI window and write the ticks back on
' Deactivate. Circuit modes 1, 2, 4 and 5 are standalone windows that write back only on BtnOK.
' Each mode shares IDimp, IDcirc and the caricato flag.
Imports System.Drawing
Imports System.Windows.Forms
Imports torvemex.base.ZenvozoUtil
Imports torvemex.base.ZenvozoForm

Public Class FrmAssocZone
    ''' <summary>
    ''' Mode selector: 0 hot water, 3 cooling, 6 heating; 1 and 2 are water and air user circuits of
    ''' heating plant IDimp, 4 and 5 the same for cooling plant IDimp.
    ''' </summary>
    Public tipoAss As Byte
    ''' <summary>
    ''' One-based plant number, so every plant list is indexed with IDimp - 1; zones also store it
    ''' as-is, where 0 means no plant.
    ''' </summary>
    Public IDimp As Integer
    ''' <summary>
    ''' Common-circuit number written into a circuit's IDcom in circuit modes; an IDcom of 0 shows
    ''' as "-".
    ''' </summary>
    Public IDcirc As Integer
    ''' <summary>
    ''' True once the grid has been built for the current showing; cleared when the form is hidden.
    ''' </summary>
    Private caricato As Boolean

    Private Sub FrmAssocZone_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Plant modes are embedded maximized with no buttons because Deactivate saves them.
        ' Circuit modes get a fixed 640x550 window and must be confirmed with OK.
        If tipoAss = 0 Or tipoAss = 3 Or tipoAss = 6 Then
            Me.MdiParent = FrmMainLeto
            Me.Size = FrmMainLeto.MisuraInt()
            Me.WindowState = FormWindowState.Maximized
            btnOK.Visible = False
            btnAnnulla.Visible = False
        Else
            Me.MdiParent = Nothing
            Me.WindowState = FormWindowState.Normal
            Me.Width = 640
            Me.Height = 550
            btnOK.Visible = True
            btnAnnulla.Visible = True
        End If
        ' Grid columns: 0 tick, 1 heating share in percent (shown only in mode 6), 2 zone
        ' description, 3 zone energy (hidden for circuits), 4 current assignment.
        Select Case tipoAss
            Case 0
                Me.Text = "Associazione zone-impianti acs"
                lblDescr.Text = "Descrizione impianto"
                ' Setting the text also raises TxtDescr_TextChanged, which writes the same text
                ' back to the plant and its tree node.
                txtDescr.Text = Prog.edif.impAcs(IDimp - 1).descr
                With GrdAssocZone
                    .Columns(0).HeaderCell.Value = "Zone servite dall'impianto"
                    .Columns(4).HeaderCell.Value = "Impianto ACS"
                    .Columns(3).Visible = True
                    .Columns(3).HeaderCell.Value = "Qh,w [kWh]"
                    .Columns(1).Visible = False
                End With
            Case 3
                Me.Text = "Associazione zone-impianti raffrescamento"
                lblDescr.Text = "Descrizione impianto"
                txtDescr.Text = Prog.edif.impRaffr(IDimp - 1).descr
                With GrdAssocZone
                    .Columns(0).HeaderCell.Value = "Zone servite dall'impianto"
                    .Columns(4).HeaderCell.Value = "Impianto raffrescamento"
                    .Columns(3).Visible = True
                    .Columns(3).HeaderCell.Value = "Qc [kWh]"
                    .Columns(1).Visible = False
                End With
            Case 6
                Me.Text = "Associazione zone-impianti riscaldamento"
                lblDescr.Text = "Descrizione impianto"
                txtDescr.Text = Prog.edif.impRisc(IDimp - 1).descr
                With GrdAssocZone
                    .Columns(0).HeaderCell.Value = "Zone servite dall'impianto"
                    .Columns(4).HeaderCell.Value = "Impianto riscaldamento"
                    .Columns(3).Visible = True
                    .Columns(3).HeaderCell.Value = "Q'h [kWh]"
                    .Columns(1).Visible = True
                End With
            Case Else
                Me.Text = "Associazione circuiti utenza-circuiti comuni"
                lblDescr.Text = "Descrizione circuito"
                With GrdAssocZone
                    .Columns(0).HeaderCell.Value = "Zone servite dal circuito"
                    .Columns(4).HeaderCell.Value = "Circuito comune"
                    .Columns(3).Visible = False
                    .Columns(1).Visible = False
                End With
        End Select
        ' Carica rebuilds every row each time the form is activated in modes 0, 3 and 6. Circuit
        ' modes rebuild only once per showing, so pending ticks survive a switch of window.
        If tipoAss = 0 Or tipoAss = 3 Or tipoAss = 6 Or Not caricato Then
            Carica()
            caricato = True
        End If
    End Sub

    ''' <summary>
    ''' Pairs with the check in Activated: once hidden, the next showing of a circuit mode rebuilds
    ''' the grid instead of keeping stale ticks.
    ''' </summary>
    Private Sub FrmAssocZone_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then caricato = False
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the project data. In plant modes each zone gets one row at the same
    ''' index. In circuit modes only zones served by the plant get a row, and the header keeps the
    ''' zone number.
    ''' </summary>
    Private Sub Carica()
        ' The "not heating" flag exists only for cooling plants. Setting Checked raises
        ' ChkBnonRisc_CheckedChanged, which writes back the value just read.
        If tipoAss = 3 Then
            chkBnonRisc.Visible = True
            If Prog.edif.impRaffr(IDimp - 1).bNonRisc = 1 Then
                chkBnonRisc.Checked = True
            Else
                chkBnonRisc.Checked = False
            End If
        Else
            chkBnonRisc.Visible = False
        End If
        With GrdAssocZone
            .Rows.Clear()
            For j = 0 To Prog.edif.zoneH.Count - 1
                Dim Z As ClsZona = Prog.edif.zoneH(j)
                Select Case tipoAss
                    Case 0 'acs
                        .Rows.Add()
                        .Rows(j).HeaderCell.Value = (j + 1).ToString
                        .Rows(j).Cells(2).Value = Z.Descr
                        ' A zone on this plant is ticked. If it is on plant 2 while IDimp is 1, it
                        ' is unticked and column 4 shows "2".
                        If Z.IDimpAcs = IDimp Then
                            DirectCast(.Rows(j).Cells(0), DataGridViewCheckBoxCell).Value = True
                        Else
                            DirectCast(.Rows(j).Cells(0), DataGridViewCheckBoxCell).Value = False
                            ' An unticked zone flagged as having no hot water is locked. White
                            ' marks a locked cell and light yellow an editable one.
                            If Z.BacsAssente = 1 Then
                                .Rows(j).Cells(0).ReadOnly = True
                                .Rows(j).Cells(0).Style.BackColor = Color.White
                            Else
                                .Rows(j).Cells(0).ReadOnly = False
                                .Rows(j).Cells(0).Style.BackColor = Color.LightYellow
                            End If
                        End If
                        .Rows(j).Cells(3).Value = Z.QhwTot.ToString("0.0")
                        ' A plant number of 0 means unassigned and is shown as "-".
                        If Z.IDimpAcs = 0 Then
                            .Rows(j).Cells(4).Value = "-"
                        Else
                            .Rows(j).Cells(4).Value = Z.IDimpAcs.ToString
                        End If
                    Case 3 'raffrescamento
                        .Rows.Add()
                        .Rows(j).HeaderCell.Value = (j + 1).ToString
                        .Rows(j).Cells(2).Value = Z.Descr
                        If Z.IDimpRaffr = IDimp Then
                            DirectCast(.Rows(j).Cells(0), DataGridViewCheckBoxCell).Value = True
                        Else
                            DirectCast(.Rows(j).Cells(0), DataGridViewCheckBoxCell).Value = False
                        End If
                        .Rows(j).Cells(3).Value = Z.QCndImpTot.ToString("0.0")
                        If Z.IDimpRaffr = 0 Then
                            .Rows(j).Cells(4).Value = "-"
                        Else
                            .Rows(j).Cells(4).Value = Z.IDimpRaffr.ToString
                        End If

                    Case 6 'riscaldamento
                        .Rows.Add()
                        .Rows(j).HeaderCell.Value = (j + 1).ToString
                        ' A heating zone can split its load over several plants, so a positive
                        ' share for this plant means the zone is served by it.
                        If Z.maxImpRisc(IDimp - 1) > 0 Then
                            DirectCast(.Rows(j).Cells(0), DataGridViewCheckBoxCell).Value = True
                            ' Stored fraction shown as a whole percent: 0.755 shows as "76", and
                            ' Deactivate saves it back only if the text was changed.
                            .Rows(j).Cells(1).Value = (100 * Z.maxImpRisc(IDimp - 1)).ToString("0")
                        Else
                            DirectCast(.Rows(j).Cells(0), DataGridViewCheckBoxCell).Value = False
                            .Rows(j).Cells(1).Value = "-"
                            ' Only unserved zones flagged as having no heating are locked, both
                            ' the tick and the share cell.
                            If Z.BriscAssente = 1 Then
                                .Rows(j).Cells(0).ReadOnly = True
                                .Rows(j).Cells(1).ReadOnly = True
                                .Rows(j).Cells(0).Style.BackColor = Color.White
                                .Rows(j).Cells(1).Style.BackColor = Color.White
                            Else
                                .Rows(j).Cells(0).ReadOnly = False
                                .Rows(j).Cells(1).ReadOnly = False
                                .Rows(j).Cells(0).Style.BackColor = Color.LightYellow
                                .Rows(j).Cells(1).Style.BackColor = Color.LightYellow
                            End If
                        End If
                        .Rows(j).Cells(2).Value = Z.Descr
                        .Rows(j).Cells(3).Value = Z.QHnd1tot.ToString("0.0")
                        .Rows(j).Cells(4).Value = "-"
                        Dim id As String = ""
                        ' Column 4 lists every heating plant with a positive share. Shares on
                        ' plants 1 and 3 build "1,3," and the trailing comma is cut to give "1,3";
                        ' no share leaves the "-" set above.
                        For ir = 1 To Prog.edif.impRisc.Count
                            If Z.maxImpRisc(ir - 1) > 0 Then
                                id = id & ir & ","
                            End If
                        Next
                        If id.Length > 0 Then
                            id = id.Substring(0, id.Length - 1)
                            .Rows(j).Cells(4).Value = id
                        End If
                    Case Else
                        Dim c As ClsCircuito
                        Select Case tipoAss
                            Case 1 'acqua circuiti utenza ter
                                ' A row is added only when the zone is served, so the new row is
                                ' RowCount - 1, not j. The circuit lists are indexed by zone
                                ' number j, in parallel with zoneH.
                                If Z.maxImpRisc(IDimp - 1) > 0 Then
                                    .Rows.Add()
                                    .Rows(.RowCount - 1).HeaderCell.Value = (j + 1).ToString
                                    .Rows(.RowCount - 1).Cells(2).Value = Z.Descr
                                    c = Prog.edif.impRisc(IDimp - 1).distrUtenza.circAcqua(j)
                                Else
                                    c = Nothing
                                End If
                            Case 2 'aria circuiti utenza ter
                                If Z.maxImpRisc(IDimp - 1) > 0 Then
                                    .Rows.Add()
                                    .Rows(.RowCount - 1).HeaderCell.Value = (j + 1).ToString
                                    .Rows(.RowCount - 1).Cells(2).Value = Z.Descr
                                    c = Prog.edif.impRisc(IDimp - 1).distrUtenza.circAria(j)
                                Else
                                    c = Nothing
                                End If
                            Case 4 'acqua circuiti utenza frig
                                ' Cooling plants use the single-plant IDimpRaffr link rather than
                                ' a share.
                                If Z.IDimpRaffr = IDimp Then
                                    .Rows.Add()
                                    .Rows(.RowCount - 1).HeaderCell.Value = (j + 1).ToString
                                    .Rows(.RowCount - 1).Cells(2).Value = Z.Descr
                                    c = Prog.edif.impRaffr(IDimp - 1).distrUtenza.circAcqua(j)
                                Else
                                    c = Nothing
                                End If
                            Case 5 'aria circuiti utenza frig
                                If Z.IDimpRaffr = IDimp Then
                                    .Rows.Add()
                                    .Rows(.RowCount - 1).HeaderCell.Value = (j + 1).ToString
                                    .Rows(.RowCount - 1).Cells(2).Value = Z.Descr
                                    c = Prog.edif.impRaffr(IDimp - 1).distrUtenza.circAria(j)
                                Else
                                    c = Nothing
                                End If
                            Case Else
                                c = Nothing
                        End Select
                        ' c stays Nothing for an unserved zone, and no row was added for it, so
                        ' nothing is filled.
                        If c IsNot Nothing Then
                            If c.IDcom = IDcirc Then
                                DirectCast(.Rows(.RowCount - 1).Cells(0), DataGridViewCheckBoxCell).Value = True
                            Else
                                DirectCast(.Rows(.RowCount - 1).Cells(0), DataGridViewCheckBoxCell).Value = False
                            End If
                            If c.IDcom = 0 Then
                                .Rows(.RowCount - 1).Cells(4).Value = "-"
                            Else
                                .Rows(.RowCount - 1).Cells(4).Value = c.IDcom.ToString
                            End If
                        End If
                End Select
            Next
        End With
    End Sub

    Public Sub New()
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Prog.ColForm(Me)
        Me.GrdAssocZone.DefaultCellStyle.BackColor = Color.White
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The description is checked before any association is written.
        If txtDescr.Text = "" Then
            MessageBox.Show("Inserire la descrizione")
            txtDescr.Focus()
            Exit Sub
        End If
        For j = 0 To GrdAssocZone.RowCount - 1
            ' In circuit modes the header holds the zone number. Rows for zones 1 and 3 give row 1
            ' a header "3", and so id 2, the circuit list index.
            Dim id As Integer = CInt(GrdAssocZone.Rows(j).HeaderCell.Value) - 1
            Dim ch As DataGridViewCheckBoxCell = DirectCast(GrdAssocZone.Rows(j).Cells(0), DataGridViewCheckBoxCell)
            Select Case tipoAss
                Case 0 'acs
                    ' In plant modes row j is zone j, as built in Carica, so j is used instead of
                    ' id.
                    Dim Z As ClsZona = Prog.edif.zoneH(j)
                    If ch.Value Then
                        Z.IDimpAcs = IDimp
                    Else
                        ' Unticking frees the zone only if it belongs to this plant, so a zone
                        ' owned by another plant keeps its link.
                        If Z.IDimpAcs = IDimp Then Z.IDimpAcs = 0
                    End If
                Case 3
                    Dim Z As ClsZona = Prog.edif.zoneH(j)
                    If ch.Value Then
                        Z.IDimpRaffr = IDimp
                    Else
                        If Z.IDimpRaffr = IDimp Then Z.IDimpRaffr = 0
                    End If
                Case 6 'riscaldamento
                    Dim Z As ClsZona = Prog.edif.zoneH(j)
                    If ch.Value Then
                        ' The percent text becomes a fraction: "80" gives 0.8. Val reads a leading
                        ' number, so "-" gives 0.
                        Z.maxImpRisc(IDimp - 1) = 0.01 * Val(VirgPunto(GrdAssocZone.Rows(j).Cells(1).Value.ToString))
                    Else
                        Z.maxImpRisc(IDimp - 1) = 0
                    End If
                Case Else
                    Dim c As ClsCircuito
                    Select Case tipoAss
                        Case 1 'acqua circuiti utenza ter
                            c = Prog.edif.impRisc(IDimp - 1).distrUtenza.circAcqua(id)
                        Case 2 'aria circuiti utenza ter
                            c = Prog.edif.impRisc(IDimp - 1).distrUtenza.circAria(id)
                        Case 4 'acqua circuiti utenza frig
                            c = Prog.edif.impRaffr(IDimp - 1).distrUtenza.circAcqua(id)
                        Case 5 'aria circuiti utenza frig
                            c = Prog.edif.impRaffr(IDimp - 1).distrUtenza.circAria(id)
                        Case Else
                            c = Nothing
                    End Select
                    ' An unticked circuit is detached only from this common circuit; one pointing
                    ' to another common circuit is left alone.
                    If c IsNot Nothing Then
                        If ch.Value Then
                            c.IDcom = IDcirc
                        Else
                            If c.IDcom = IDcirc Then c.IDcom = 0
                        End If
                    End If
            End Select
        Next
        ' The form is hidden, not closed, so the instance and its fields are reused.
        ' VisibleChanged then clears caricato.
        Me.Hide()
    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        ' Clearing the description writes nothing in circuit modes, because TxtDescr_TextChanged
        ' exits for them and only BtnOK copies the grid back.
        txtDescr.Text = ""
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Leaving an embedded plant form saves its ticks at once, so every change in the main window
    ''' is kept without an OK button.
    ''' </summary>
    Private Sub FrmAssocZone_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Select Case tipoAss
            Case 0
                For j = 0 To GrdAssocZone.RowCount - 1
                    Dim id As Integer = CInt(GrdAssocZone.Rows(j).HeaderCell.Value) - 1
                    Dim ch As DataGridViewCheckBoxCell = DirectCast(GrdAssocZone.Rows(j).Cells(0), DataGridViewCheckBoxCell)
                    Dim Z As ClsZona = Prog.edif.zoneH(j)
                    If ch.Value Then
                        Z.IDimpAcs = IDimp
                    Else
                        If Z.IDimpAcs = IDimp Then Z.IDimpAcs = 0
                    End If
                Next
            Case 3
                For j = 0 To GrdAssocZone.RowCount - 1
                    Dim id As Integer = CInt(GrdAssocZone.Rows(j).HeaderCell.Value) - 1
                    Dim ch As DataGridViewCheckBoxCell = DirectCast(GrdAssocZone.Rows(j).Cells(0), DataGridViewCheckBoxCell)
                    Dim Z As ClsZona = Prog.edif.zoneH(j)
                    If ch.Value Then
                        Z.IDimpRaffr = IDimp
                    Else
                        If Z.IDimpRaffr = IDimp Then Z.IDimpRaffr = 0
                    End If
                Next
                ' Called after the loop so the main form sees the updated zone links for this
                ' plant.
                FrmMainLeto.InitNodiRaffrErog(IDimp)
            Case 6 'riscaldamento
                For j = 0 To GrdAssocZone.RowCount - 1
                    Dim id As Integer = CInt(GrdAssocZone.Rows(j).HeaderCell.Value) - 1
                    Dim ch As DataGridViewCheckBoxCell = DirectCast(GrdAssocZone.Rows(j).Cells(0), DataGridViewCheckBoxCell)
                    Dim Z As ClsZona = Prog.edif.zoneH(j)
                    If ch.Value Then
                        ' The share is saved only when its text differs from the stored fraction
                        ' as formatted by Carica. An untouched "76" for 0.755 keeps 0.755 instead
                        ' of becoming 0.76.
                        If GrdAssocZone.Rows(j).Cells(1).Value.ToString <> (100 * Z.maxImpRisc(IDimp - 1)).ToString("0") Then
                            Z.maxImpRisc(IDimp - 1) = 0.01 * Val(VirgPunto(GrdAssocZone.Rows(j).Cells(1).Value.ToString))
                        End If
                    Else
                        ' Unticking drops the zone's share of this plant to zero, which Carica
                        ' then reads as not served.
                        Z.maxImpRisc(IDimp - 1) = 0
                    End If
                Next
                FrmMainLeto.InitNodiRiscErog(IDimp)
            Case Else
                ' Circuit modes save nothing here; their changes wait for BtnOK.
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Each keystroke renames the plant in the project and in the main tree, at the node with index
    ''' IDimp under the plant's category.
    ''' </summary>
    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        Select Case tipoAss
            Case 0
                Prog.edif.impAcs(IDimp - 1).descr = txtDescr.Text
                ' If the tree node is not found, the error is ignored, so the description is still
                ' stored in the plant.
                Try
                    FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndAcquaCalda").Nodes(IDimp).Text = txtDescr.Text
                Catch ex As Exception

                End Try
            Case 3
                Prog.edif.impRaffr(IDimp - 1).descr = txtDescr.Text
                Try
                    FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndRaffrescamento").Nodes(IDimp).Text = txtDescr.Text
                Catch ex As Exception

                End Try
            Case 6
                Prog.edif.impRisc(IDimp - 1).descr = txtDescr.Text
                Try
                    FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndRiscaldamento").Nodes(IDimp).Text = txtDescr.Text
                Catch ex As Exception

                End Try
            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' The flag is stored as 1 or 0, not as a Boolean.
    ''' </summary>
    Private Sub ChkBnonRisc_CheckedChanged(sender As Object, e As EventArgs) Handles chkBnonRisc.CheckedChanged
        If chkBnonRisc.Checked Then
            Prog.edif.impRaffr(IDimp - 1).bNonRisc = 1
        Else
            Prog.edif.impRaffr(IDimp - 1).bNonRisc = 0
        End If
    End Sub

    Private Sub GrdAssocZone_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdAssocZone.CellClick
        If tipoAss = 6 Then
            ' Handles only clicks on the tick column of a data row in heating mode; a header click
            ' gives RowIndex -1.
            If e.ColumnIndex = 0 AndAlso e.RowIndex >= 0 Then
                Dim ch As DataGridViewCheckBoxCell = DirectCast(GrdAssocZone.Rows(e.RowIndex).Cells(0), DataGridViewCheckBoxCell)
                ValCella(GrdAssocZone.Rows(e.RowIndex).Cells(1).Value, 0, -1, 0)
                ' A locked zone keeps "-" as its share.
                If ch.ReadOnly Then
                    GrdAssocZone.Rows(e.RowIndex).Cells(1).Value = "-"
                Else
                    ' When the tick reads unticked and the share is empty or zero, the share is
                    ' preset to "100" so a newly served zone takes its whole load.
                    If Not CBool(ch.Value) Then
                        If Val(VirgPunto(GrdAssocZone.Rows(e.RowIndex).Cells(1).Value.ToString)) = 0 Then
                            GrdAssocZone.Rows(e.RowIndex).Cells(1).Value = "100"
                        End If
                    End If
                End If

            End If
        End If
    End Sub

    Private Sub FrmAssocZone_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub GrdAssocZone_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdAssocZone.CellContentClick

    End Sub

    Private Sub GrdAssocZone_CellContextMenuStripChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GrdAssocZone.CellContextMenuStripChanged

    End Sub

    Private Sub GrdAssocZone_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles GrdAssocZone.CurrentCellDirtyStateChanged
        ' Check-box edits otherwise stay pending until the cell loses focus. Committing at once
        ' lets the tick's Value reflect the click when the grid is read.
        If GrdAssocZone.IsCurrentCellDirty Then
            GrdAssocZone.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub
End Class
