' Lets the user pick a control type and emission settings, then apply them to chosen zone/plant
' pairs of the current building, for either cooling or heating as set by bServizio. Carica fills
' the grid with one row per zone and serving plant, and fills the two lookup combos. CaricaReg
' copies the working reg and emi objects into the controls, and the control handlers write edits
' back into those objects. BtnIns_Click then stores them into every ticked row's plant. A working
' copy comes from fresh defaults on show, or from a row's plant when its edit column is clicked.
Imports torvemex.base

Public Class FrmImpRegolazione
    ''' <summary>
    ''' The caller sets these before showing the form: indImp 0 means all plants, otherwise it is
    ''' the 1-based plant number.
    ''' </summary>
    Public bServizio As Byte, indImp As Integer
    Private IDcat As Integer
    ''' <summary>
    ''' These are the working copies the controls edit; they reach the plants only through
    ''' BtnIns_Click.
    ''' </summary>
    Private reg As ClsRegolazione
    Private emi As ClsEmissione

    Public Sub New()
        InitializeComponent()
        Inizializza(Me)
        ChkSel.BackColor = ZenvozoGraf.colLeto
    End Sub

    ''' <summary>
    ''' This runs each time the form is shown, not on every activation. It creates reg and emi for
    ''' the service and loads the grid and lists.
    ''' </summary>
    Private Sub FrmImpRegolazione_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        ' Both objects are built before CaricaReg and before any control event can fire, because
        ' every handler dereferences them; the editor therefore opens on defaults, not on a zone's
        ' values.
        reg = New ClsRegolazione(bServizio)
        emi = New ClsEmissione(bServizio)


        'carica griglia
        Carica()

        'carichiamo la regolazione
        CaricaReg()
    End Sub

    Private Sub Carica()

        Dim imp As ClsImpianto
        If indImp > 0 Then
            If bServizio = ClsGeneratore.enumServ.raffr Then
                imp = Prog.edif.impRaffr(indImp - 1)
            Else
                imp = Prog.edif.impRisc(indImp - 1)
            End If
        End If

        ' Clearing avoids duplicate rows when the form is shown again.
        Me.GrdZone.Rows.Clear()

        For i = 0 To Prog.edif.zoneH.Count - 1
            ' Slot 0 is a placeholder, and the row loop starts at 1; each further slot is a
            ' 1-based plant number that serves zone i.
            Dim aImp() As Integer = New Integer() {0}
            ' A cooling zone has one plant, IDimpRaffr, while a heating zone can draw on several
            ' plants through maxImpRisc, indexed by plant.
            If bServizio = ClsGeneratore.enumServ.raffr Then
                If indImp = 0 Then
                    'TUTTI GLI IMPIANTI
                    If Prog.edif.zoneH(i).IDimpRaffr > 0 Then
                        ReDim aImp(1)
                        aImp(1) = Prog.edif.zoneH(i).IDimpRaffr
                    End If
                Else
                    'SINGOLO IMPIANTO
                    If Prog.edif.zoneH(i).IDimpRaffr = indImp Then
                        ReDim aImp(1)
                        aImp(1) = indImp
                    End If
                End If
            Else
                If indImp = 0 Then
                    'TUTTI GLI IMPIANTI
                    For k = 0 To Prog.edif.impRisc.Count - 1
                        ' For example, if a zone has maxImpRisc(0) and maxImpRisc(2) above zero,
                        ' aImp becomes {0,1,3} and the zone gets two rows.
                        If Prog.edif.zoneH(i).maxImpRisc(k) > 0 Then
                            ReDim Preserve aImp(aImp.Length)
                            aImp(aImp.Length - 1) = k + 1
                        End If
                    Next
                Else
                    'SINGOLO IMPIANTO
                    If Prog.edif.zoneH(i).maxImpRisc(indImp - 1) > 0 Then
                        ReDim aImp(1)
                        aImp(1) = indImp
                    End If
                End If

            End If
            For j = 1 To aImp.Length - 1
                'carichiamo la griglia
                With Me.GrdZone
                    .Rows.Add()

                    With .Rows(.Rows.Count - 1)
                        ' The header holds the 1-based zone number, and Cells(5) holds the 1-based
                        ' plant number; CellClick and BtnIns_Click read both back and subtract 1
                        ' to index regol/emiss and the plant lists.
                        .HeaderCell.Value = (i + 1).ToString

                        .Cells(0).Value = Prog.edif.zoneH(i).Descr

                        If bServizio = ClsGeneratore.enumServ.raffr Then
                            imp = Prog.edif.impRaffr(aImp(j) - 1)
                        Else
                            imp = Prog.edif.impRisc(aImp(j) - 1)
                        End If

                        .Cells(0).Value = Prog.edif.zoneH(i).Descr
                        .Cells(5).Value = aImp(j)
                        'accodiamo il descrittivo dell'impianto se ce n'è più di uno
                        If aImp.Length > 2 Then .Cells(0).Value = Prog.edif.zoneH(i).Descr & " - " & imp.descr

                        .Cells(1).Value = imp.emiss(i).descr

                        ' Column 2 is the tick box that BtnIns_Click tests, and every load starts
                        ' it unticked.
                        .Cells(2).Value = False

                        Dim regolaz As ClsRegolazione = imp.regol(i)
                        .Cells(3).Value = StipoReg(regolaz.IDreg, regolaz.CarReg, bServizio)
                        .Cells(4).Value = "Modifica"
                    End With
                End With
            Next
        Next

        Me.GrdZone.ClearSelection()
        ZenvozoForm.DisegnaChkSelInGrd(Me.ChkSel, Me.GrdZone, 0)

        Dim comm As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Me.CboReg.Items.Clear()
        ' The rows come in ID order, filtered by service, so a combo position maps directly to an
        ' ID, which CaricaReg and CboReg_SelectedIndexChanged rely on.
        comm = New OleDb.OleDbCommand("SELECT * FROM regCat WHERE bServizio=? ORDER BY ID", modIO.connLeto)
        comm.Parameters.AddWithValue("@bServizio", CInt(bServizio))
        reader = comm.ExecuteReader
        While reader.Read
            Me.CboReg.Items.Add(reader("descr").ToString)
        End While
        reader.Close()

        Me.CboTipo.Items.Clear()
        ' The same command is reused, so the bServizio parameter added above still binds to this
        ' query.
        comm.CommandText = "SELECT * FROM regTipo WHERE bServizio=? ORDER BY ID"
        reader = comm.ExecuteReader
        While reader.Read
            Me.CboTipo.Items.Add(reader("descr").ToString)
        End While
        reader.Close()

        ' The accounting option is shown only for heating.
        If bServizio = ClsGeneratore.enumServ.raffr Then
            ChkContab.Visible = False
        Else
            ChkContab.Visible = True
        End If

    End Sub

    Private Sub GrdZone_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdZone.CellClick
        If e.RowIndex < 0 Then Return

        If e.ColumnIndex = 4 Then
            Dim indZona As Integer = Me.GrdZone.Rows(e.RowIndex).HeaderCell.Value
            Dim indImp As Integer = Me.GrdZone.Rows(e.RowIndex).Cells(5).Value()

            If bServizio = ClsGeneratore.enumServ.raffr Then
                ' The plant's objects are cloned, so edits in the controls leave the plant
                ' unchanged until BtnIns_Click stores them.
                reg = Prog.edif.impRaffr(indImp - 1).regol(indZona - 1).Clone
                emi = Prog.edif.impRaffr(indImp - 1).emiss(indZona - 1).Clone
            Else
                reg = Prog.edif.impRisc(indImp - 1).regol(indZona - 1).Clone
                emi = Prog.edif.impRisc(indImp - 1).emiss(indZona - 1).Clone
            End If

            CaricaReg()
        End If
    End Sub

    Private Sub CaricaReg()

        'carichiamo le informazioni sulla regolazione
        If bServizio = ClsGeneratore.enumServ.raffr Then
            ' Cooling IDs start at 1 while heating uses the index as the ID: IDreg 2 selects entry
            ' 1 for cooling but entry 2 for heating.
            Me.CboReg.SelectedIndex = reg.IDreg - 1
        Else
            Me.CboReg.SelectedIndex = reg.IDreg
        End If
        ' CarReg is 1-based against the regTipo list.
        Me.CboTipo.SelectedIndex = reg.CarReg - 1

        If emi.BvCost = 1 Then
            RbtVcost.Checked = True
        Else
            RbtVvar.Checked = True
        End If
        ' The design flow is always written, so the box matches the value that is saved.
        TxtVdesDistr.Text = emi.Vdes.ToString

        If emi.BtfCost = 1 Then
            RbtTfCost.Checked = True
        Else
            RbtTfVar.Checked = True
        End If

        If emi.BonOff = 1 Then
            ChkBonOff.Checked = True
        Else
            ChkBonOff.Checked = False
        End If

        If emi.Bvalv = 1 Then
            ChkBvalv.Checked = True
        Else
            ChkBvalv.Checked = False
        End If

        If reg.Bcontab = 1 Then
            ChkContab.Checked = True
        Else
            ChkContab.Checked = False
        End If
    End Sub

    Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSel.CheckedChanged

        For i = 0 To Me.GrdZone.Rows.Count - 1
            ' Only the tick column changes; rows are written back in BtnIns_Click.
            Me.GrdZone.Rows(i).Cells(2).Value = Me.ChkSel.Checked
        Next
    End Sub

    Private Sub GrdZone_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdZone.CellContentClick

    End Sub

    Private Sub CboReg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboReg.SelectedIndexChanged
        If Me.CboReg.SelectedIndex < 0 Then Exit Sub

        'cambiata la regolazione
        If bServizio = ClsGeneratore.enumServ.raffr Then
            reg.IDreg = Me.CboReg.SelectedIndex + 1
            Me.PnlReg.Visible = True
        Else
            ' For heating, IDreg 0 or 1 hides the detail panel.
            reg.IDreg = Me.CboReg.SelectedIndex
            If reg.IDreg <= 1 Then
                Me.PnlReg.Visible = False
            Else
                Me.PnlReg.Visible = True

            End If

        End If
    End Sub

    Private Sub CboTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTipo.SelectedIndexChanged
        If Me.CboTipo.SelectedIndex < 0 Then Exit Sub

        reg.CarReg = Me.CboTipo.SelectedIndex + 1
        ' Eta is read only after CarReg is set, so the label shows the value for the newly chosen
        ' type.
        Me.LblEtaRg.Text = reg.Eta.ToString("0.000")

    End Sub

    Private Sub RbtTf_CheckedChanged(sender As Object, e As EventArgs) Handles RbtTfVar.CheckedChanged, RbtTfCost.CheckedChanged
        Dim rbt As RadioButton = sender
        If Not rbt.Checked Then Exit Sub

        ' The button's Tag supplies the flag stored, so the designer-set Tags must match the 1 =
        ' constant convention that CaricaReg uses to pick the button.
        emi.BtfCost = rbt.Tag

        ' ChkBonOff appears only when both flow and temperature are variable, and ChkBvalv appears
        ' only when on/off is also off; the same rule is kept in RbtV_CheckedChanged and
        ' ChkBonOff_CheckedChanged.
        If emi.BtfCost = 1 Then
            Me.ChkBonOff.Visible = False
            Me.ChkBvalv.Visible = False
        Else
            If emi.BvCost = 1 Then
                Me.ChkBonOff.Visible = False
                Me.ChkBvalv.Visible = False
            Else
                Me.ChkBonOff.Visible = True
                If emi.BonOff = 1 Then
                    Me.ChkBvalv.Visible = False
                Else
                    Me.ChkBvalv.Visible = True
                End If
            End If
        End If
    End Sub

    Private Sub RbtV_CheckedChanged(sender As Object, e As EventArgs) Handles RbtVvar.CheckedChanged, RbtVcost.CheckedChanged
        Dim rbt As RadioButton = sender
        If Not rbt.Checked Then Exit Sub

        emi.BvCost = rbt.Tag

        If emi.BvCost = 1 Then
            ' The design-flow box is relevant only for constant flow.
            Me.PnlVdesDistr.Visible = True
            Me.ChkBonOff.Visible = False
            Me.ChkBvalv.Visible = False
        Else
            Me.PnlVdesDistr.Visible = False
            If emi.BtfCost = 1 Then
                Me.ChkBonOff.Visible = False
                Me.ChkBvalv.Visible = False
            Else
                Me.ChkBonOff.Visible = True
                If emi.BonOff = 1 Then
                    Me.ChkBvalv.Visible = False
                Else
                    Me.ChkBvalv.Visible = True
                End If
            End If
        End If
    End Sub

    Private Sub TxtVdesDistr_TextChanged(sender As Object, e As EventArgs) Handles TxtVdesDistr.TextChanged
        ' Every text change is converted by ZenvozoUtil.VirgPunto and ZenvozoUtil.Val and stored
        ' at once, so emi.Vdes always follows the box.
        emi.Vdes = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Me.TxtVdesDistr.Text))
    End Sub

    Private Sub TxtVdesDistr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtVdesDistr.KeyPress
        ' Each typed character is passed through ZenvozoUtil.Reali before it reaches the box.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub ChkBonOff_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBonOff.CheckedChanged

        If ChkBonOff.Checked Then
            emi.BonOff = 1
            ChkBvalv.Visible = False
        Else
            emi.BonOff = 0
            ' Unticking on/off restores ChkBvalv only if neither flow nor temperature is constant.
            ChkBvalv.Visible = Not (emi.BvCost = 1 OrElse emi.BtfCost = 1)

        End If
    End Sub

    Private Sub ChkBvalv_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBvalv.CheckedChanged
        If ChkBvalv.Checked Then
            emi.Bvalv = 1
        Else
            emi.Bvalv = 0
        End If
    End Sub

    Private Sub ChkContab_CheckedChanged(sender As Object, e As EventArgs) Handles ChkContab.CheckedChanged
        If ChkContab.Checked Then
            reg.Bcontab = 1
        Else
            reg.Bcontab = 0
        End If

    End Sub

    Private Sub BtnIns_Click(sender As Object, e As EventArgs) Handles BtnIns.Click
        With GrdZone
            For i = 0 To .Rows.Count - 1
                ' Only ticked rows are written; the same reg/emi pair goes to each of them.
                If .Rows(i).Cells(2).Value Then
                    'zona che deve essere modificata
                    Dim indZona As Integer = .Rows(i).HeaderCell.Value
                    Dim indImp As Integer = .Rows(i).Cells(5).Value
                    Dim imp As ClsImpianto
                    If bServizio = ClsGeneratore.enumServ.raffr Then
                        imp = Prog.edif.impRaffr(indImp - 1)
                    Else
                        imp = Prog.edif.impRisc(indImp - 1)
                    End If
                    'copiamo l'intera classe regolazione
                    imp.regol(indZona - 1) = reg.Clone()

                    ' The emission object is kept and only these five fields are copied, so any
                    ' other data on it is preserved.
                    With imp.emiss(indZona - 1)
                        .BvCost = emi.BvCost
                        .Vdes = emi.Vdes
                        .BtfCost = emi.BtfCost
                        .BonOff = emi.BonOff
                        .Bvalv = emi.Bvalv
                    End With

                    ' The row's type column is refreshed so the grid shows what was just stored.
                    .Rows(i).Cells(3).Value = StipoReg(reg.IDreg, reg.CarReg, bServizio)

                End If
            Next
        End With
    End Sub

    Private Sub FrmImpRegolazione_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub


    Private Sub GrdZone_CellFormatting(sender As Object, e As EventArgs) Handles GrdZone.CellFormatting
        Dim Grd As DataGridView = sender
        ' The select-all box is redrawn on every formatting pass of the grid, not only once after
        ' loading.
        ZenvozoForm.DisegnaChkSelInGrd(Me.ChkSel, Grd, 0)

    End Sub


End Class
