' Edits one transport entry of the building held in Prog.edif: the ClsTrasporto selected by
' IDtrasp, or a new one built with "S" when IDtrasp is not positive. On each activation ImpostaGrd
' lays out the grids, Carica pushes the stored values into the controls, and Aggiorna shows the
' results the object computes. After that the form is driven by change events: each handler writes
' its control's value straight into trsp and calls Aggiorna, or AggZone for the zone grid. Because
' Carica assigns to controls whose change handlers also write back, loading runs those handlers
' too.
Imports torvemex.base.ZenvozoUtil
Imports torvemex.base.ZenvozoForm
Imports torvemex.base.ZenvozoGraf
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel

Public Class FrmScalaMob
    ''' <summary>
    ''' 1-based position of the edited entry in Prog.edif.trasporti, so IDtrasp = 3 selects
    ''' trasporti(2); zero or less makes the form work on a new transport. It is also passed to
    ''' CalcPtrasp when zone shares are recomputed.
    ''' </summary>
    Public IDtrasp As Integer


    ''' <summary>
    ''' The object every handler reads and writes; it is kept across activations when no positive
    ''' index is given.
    ''' </summary>
    Private trsp As ClsTrasporto

    ''' <summary>
    ''' Runs on every activation, not only the first, so grids and controls are refilled from trsp
    ''' each time the form regains focus. A positive index always reloads from the list; the
    ''' existing trsp is reused only when IDtrasp is not positive.
    ''' </summary>
    Private Sub FrmScalaMob_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If IDtrasp > 0 Then
            trsp = Prog.edif.trasporti(IDtrasp - 1)
        ElseIf trsp Is Nothing Then
            ' è un nuovo trasporto
            trsp = New ClsTrasporto("S")
        End If


        Me.Text = "Fabbisogno energetico di un " & Strasp(trsp.Tipo)
        ' ImpostaGrd must come before Carica, which ends in Aggiorna and writes into the seven
        ' grdE rows that ImpostaGrd creates.
        ImpostaGrd()
        Carica()

    End Sub

    Private Sub ImpostaGrd()

        With Me.grdE

            ' Rows are added only once, so repeated activations don't stack duplicates; the
            ' headers below are reset every time because the last one, and grdQ's column title,
            ' depend on trsp.Tipo.
            If .Rows.Count = 0 Then
                .Rows.Add(7)
                .Rows(0).Cells(0).Value = "consumo di energia nella condizione di attesa"
                .Rows(1).Cells(0).Value = "consumo di energia in condizione di avviamento automatico"
                .Rows(2).Cells(0).Value = "consumo di energia in condizione operativa di moto a bassa velocità"
                .Rows(3).Cells(0).Value = "consumo di energia in condizione operativa senza carico"
                .Rows(4).Cells(0).Value = "consumo di energia in condizione operativa con carico"
                .Rows(5).Cells(0).Value = "consumo energetico giornaliero dei servizi accessori"
                .Rows(6).Cells(0).Value = "fabbisogno energetico totale giornaliero"

            End If
            .Rows(0).HeaderCell.Value = "E_attesa,d [mWh]"
            .Rows(1).HeaderCell.Value = "E_auto,d [kWh]"
            .Rows(2).HeaderCell.Value = "E_bv,d [kWh]"
            .Rows(3).HeaderCell.Value = "E_csc,d [kWh]"
            .Rows(4).HeaderCell.Value = "E_ccc,d [kWh]"
            .Rows(5).HeaderCell.Value = "E_altri,d [kWh]"
            .Rows(6).HeaderCell.Value = "E_" & trsp.Tipo & ",d [kWh]"
            ' Rows 0–4 and 6 are locked and left white, so row 5 (ancillary services) is the only
            ' editable value here, handled in GrdE_CellEndEdit.
            For i = 0 To 4
                .Rows(i).Cells(1).ReadOnly = True
                .Rows(i).Cells(1).Style.BackColor = Color.White
            Next
            .Rows(6).Cells(1).ReadOnly = True
            .Rows(6).Cells(1).Style.BackColor = Color.White
        End With
        ''''''''''''''''''''''''''''''''

        With grdQ

            .Columns(1).HeaderCell.Value = "E_" & trsp.Tipo & " [kWh]"

        End With
    End Sub

    Private Sub Carica()


        With trsp

            '''''''''''''''''''''
            txtDescr.Text = .Descr
            txtAnno.Text = .Anno.ToString
            '''''''''''''''''''''''''''''''''''''''''''''
            '''''''''''''''''''''''
            '    pannello Caratteristiche dimensionali
            '''''''''''''''''''''''
            Dim i As Integer

            ' Cd is saved before the radio buttons are set and restored after: checking a button
            ' runs RbtIndFreq_CheckedChanged, which sets IndFreq and rewrites txtNrPass, whose
            ' TextChanged writes Cd back, so whatever that chain leaves in Cd is replaced by the
            ' stored value.
            i = .Cd
            For Each ctr In grpCd.Controls
                If ctr.GetType.Name = "RadioButton" Then
                    ' Each button's Tag holds an IndFreq code; the button whose Tag equals IndFreq
                    ' is checked and the rest cleared.
                    If .IndFreq = CByte(DirectCast(ctr, RadioButton).Tag) Then
                        DirectCast(ctr, RadioButton).Checked = True
                    Else
                        DirectCast(ctr, RadioButton).Checked = False
                    End If
                End If
            Next

            .Cd = i
            txtNrPass.Text = .Cd.ToString

            ''''''''''''''''''''''''''''''''''
            '   pannello tempi
            ''''''''''''''''''''''''''''''''''

            txtTattesa.Text = .Tattesa.ToString
            txtTauto.Text = .Tauto.ToString
            txtTbv.Text = .Tbv.ToString
            txtTav.Text = .Tav.ToString

            ''''''''''''''''''''''''''''''''
            '   pannello "inclinazione"
            ''''''''''''''''''''''''''''''''

            If .Tipo = "S" Then  ' attreuzzatura semoventi
                ' For type "S" the level option is unchecked and hidden, leaving only the other
                ' two inclinations selectable.
                Me.rbtInclPiano.Checked = False
                Me.rbtInclPiano.Visible = False
            Else
                Me.rbtInclPiano.Visible = True
            End If

            For Each ctr In grpIncl.Controls
                If ctr.GetType.Name = "RadioButton" Then
                    ' Same Tag matching against Binclin; checking a button runs
                    ' RbtIncl_CheckedChanged, which sets the slope panel's visibility and whether
                    ' txtL can be typed in.
                    If .Binclin = CInt(DirectCast(ctr, RadioButton).Tag) Then
                        DirectCast(ctr, RadioButton).Checked = True
                    Else
                        DirectCast(ctr, RadioButton).Checked = False
                    End If
                End If
            Next

            ' Only the inputs for the active mode are filled: with Binclin 0 the length is entered
            ' directly, otherwise it follows from H and Alpha, whose TextChanged handlers
            ' recompute and show L.
            If .Binclin = 0 Then   ' è un marcaipiede
                txtL.Text = .L.ToString
            Else
                txtH.Text = .H.ToString
                txtAlpha.Text = .Alpha.ToString
            End If


            ''''''''''''''''''''''''''''''''''
            ' pannello zone riscaldate
            '''''''''''''''''''''''''''''''''''
        End With

        ' Total area is recomputed first because AggZone divides each zone's AreaN by edif.AreaN.
        ' Assigning TxtMill also fires TxtMill_TextChanged, which rebuilds the zone grid once
        ' before the explicit AggZone call does it again.
        Prog.edif.CalcAreaTot()
        TxtMill.Text = trsp.Mill.ToString
        AggZone()

        Aggiorna()


    End Sub



    ''' <summary>
    ''' Rebuilds grdZone from scratch, one row per heated zone with its 1-based number as header.
    ''' Column 2 is the zone's share of total area, so 40 of 160 shows "25.00"; columns 4 and 6 show
    ''' the fractions pMill and pPiano as percentages (0.125 shows "12.50"). When edif.AreaN is not
    ''' positive the area cell is left empty rather than dividing by zero.
    ''' </summary>
    Private Sub AggZone()

        With grdZone
            With .Rows
                .Clear()

                If Prog.edif.zoneH.Count > 0 Then
                    .Add(Prog.edif.zoneH.Count)

                    For i = 1 To Prog.edif.zoneH.Count
                        .Item(i - 1).HeaderCell.Value = i.ToString

                        .Item(i - 1).Cells(0).Value = Prog.edif.zoneH(i - 1).Descr

                        ' bZona stores 1 for a linked zone; any other value shows as unchecked.
                        If trsp.bZona(i - 1) = 1 Then
                            .Item(i - 1).Cells(1).Value = True
                        Else : .Item(i - 1).Cells(1).Value = False
                        End If
                        ' area
                        If Prog.edif.AreaN > 0 Then
                            .Item(i - 1).Cells(2).Value = (100 * Prog.edif.zoneH(i - 1).AreaN / Prog.edif.AreaN).ToString("0.00")
                        End If

                        .Item(i - 1).Cells(3).Value = Prog.edif.zoneH(i - 1).mill.ToString

                        .Item(i - 1).Cells(4).Value = (100 * trsp.pMill(i - 1)).ToString("0.00")

                        .Item(i - 1).Cells(5).Value = Prog.edif.zoneH(i - 1).piano.ToString
                        .Item(i - 1).Cells(6).Value = (100 * trsp.pPiano(i - 1)).ToString("0.00")
                    Next
                End If
            End With
        End With
    End Sub
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Inizializza(Me)

        ' Row 12 of grdQ holds the yearly totals written by Aggiorna; its days cell is tinted to
        ' set it apart from the twelve month rows.
        MesiGrd(Me.grdQ, 1)

        Me.grdQ.Rows(12).Cells(0).Style.BackColor = Color.LightYellow


    End Sub

    ''' <summary>
    ''' Only displays values; all calculation lives in trsp's members, which are read here after
    ''' every input change.
    ''' </summary>
    Private Sub Aggiorna()

        With grdE

            .Rows(0).Cells(1).Value = trsp.Eattesa.ToString("0.00")
            .Rows(1).Cells(1).Value = trsp.Eauto.ToString("0.00")
            .Rows(2).Cells(1).Value = trsp.Ebv.ToString("0.00")
            .Rows(3).Cells(1).Value = trsp.Ecsc.ToString
            .Rows(4).Cells(1).Value = trsp.Eccc.ToString("0.00")
            .Rows(5).Cells(1).Value = trsp.Ealtri.ToString("0.00")

            .Rows(6).Cells(1).Value = trsp.Ed.ToString("0.00")

        End With

        With grdQ
            For i = 1 To 12
                ' trsp's monthly arrays are indexed 1 to 12 while grid rows run 0 to 11, hence the
                ' i - 1 offset; row 12 then receives the totals.
                .Rows(i - 1).Cells(0).Value = trsp.Dmese(i).ToString("0")
                .Rows(i - 1).Cells(1).Value = trsp.Qel(i).ToString("0.0")
                .Rows(i - 1).Cells(2).Value = trsp.QpRen(i).ToString("0.0")
                .Rows(i - 1).Cells(3).Value = trsp.QpNren(i).ToString("0.0")
            Next
            .Rows(12).Cells(0).Value = trsp.Dtot.ToString("0")
            .Rows(12).Cells(1).Value = trsp.QelTot.ToString("0.0")
            .Rows(12).Cells(2).Value = trsp.QpRenTot.ToString("0.0")
            .Rows(12).Cells(3).Value = trsp.QpNrenTot.ToString("0.0")

        End With


    End Sub


#Region "griglie "


    Private Sub TxtCd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNrPass.KeyPress
        ' The character returned by Interi replaces the typed key, so the box receives only what
        ' that filter lets through.
        e.KeyChar = Interi(e.KeyChar)
    End Sub


    Private Sub TxtCd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNrPass.TextChanged
        ' Val yields 0 for empty or non-numeric text, so clearing the box sets Cd to 0 instead of
        ' raising an error.
        trsp.Cd = CInt(Val(txtNrPass.Text))
        Aggiorna()
    End Sub


    Private Sub GrdQ_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdQ.CellEndEdit
        ' Only the days column is taken as input; anything typed in other columns is overwritten
        ' when Aggiorna rewrites them from trsp.
        If e.ColumnIndex = 0 Then

            ' Row 12 is the yearly total, bounded 1 to 365 and stored in Dtot. Month rows are
            ' bounded by that month's day count and stored at Dmese(row + 1), so row 1 goes to
            ' Dmese(2) with upper bound GiorniMese(2).
            If e.RowIndex = 12 Then
                With grdQ.Rows(e.RowIndex).Cells(e.ColumnIndex)
                    ValCella(.Value, 1, 365, 0)

                    trsp.Dtot = grdQ.Rows(e.RowIndex).Cells(0).Value

                End With

            Else
                With grdQ.Rows(e.RowIndex).Cells(e.ColumnIndex)

                    ValCella(.Value, 1, GiorniMese(e.RowIndex + 1), 0)

                    trsp.Dmese(e.RowIndex + 1) = grdQ.Rows(e.RowIndex).Cells(0).Value

                End With
            End If
        End If
        Aggiorna()
    End Sub

#End Region

    Private Sub GrdE_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdE.CellEndEdit


        ' Column 1 of the edited row is passed to ValCella with bounds 0 and -1 before its value
        ' is read below.
        With grdE.Rows(e.RowIndex).Cells(1)

            ValCella(.Value, 0, -1, 0)

        End With

        ' ImpostaGrd leaves only row 5 editable, so that is the case reached through normal
        ' editing; the cell text goes through VirgPunto, then Val, which reads a period as the
        ' decimal separator.
        Select Case e.RowIndex


            Case 1
                trsp.Eapp = Val(VirgPunto(Me.grdE.Rows(1).Cells(1).Value.ToString))
            Case 2
                trsp.Eill = Val(VirgPunto(Me.grdE.Rows(2).Cells(1).Value.ToString))
            Case 3
                trsp.Ealtri = Val(VirgPunto(Me.grdE.Rows(3).Cells(1).Value.ToString))
            Case 5
                trsp.Ealtri = Val(VirgPunto(Me.grdE.Rows(5).Cells(1).Value.ToString))
        End Select

        Aggiorna()

    End Sub

    Private Sub TxtDescr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescr.TextChanged
        trsp.Descr = txtDescr.Text
    End Sub

    Private Sub RbtIndFreq_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtIndFreq1.CheckedChanged, rbtIndFreq2.CheckedChanged, rbtIndFreq3.CheckedChanged, rbtIndFreq4.CheckedChanged
        Dim rbt As RadioButton

        rbt = DirectCast(sender, RadioButton)
        ' CheckedChanged fires both for the button being cleared and for the one being set, so
        ' only the newly checked button updates IndFreq. Copying Cd into txtNrPass afterwards runs
        ' TxtCd_TextChanged, keeping the shown pass count and trsp.Cd in step.
        If rbt.Checked Then
            trsp.IndFreq = rbt.Tag
            txtNrPass.Text = trsp.Cd.ToString
            Aggiorna()
        End If


    End Sub

    Private Sub TxtT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTattesa.KeyPress, txtTauto.KeyPress, txtTav.KeyPress, txtTbv.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtTattesa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTattesa.TextChanged
        trsp.Tattesa = Val(VirgPunto(txtTattesa.Text))
        Aggiorna()
    End Sub


    Private Sub TxtTauto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTauto.TextChanged
        trsp.Tauto = Val(VirgPunto(txtTauto.Text))
        Aggiorna()
    End Sub

    Private Sub TxtTbv_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTbv.TextChanged
        trsp.Tbv = Val(VirgPunto(txtTbv.Text))
        Aggiorna()
    End Sub

    Private Sub TxtTav_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTav.TextChanged
        trsp.Tav = Val(VirgPunto(txtTav.Text))
        Aggiorna()
    End Sub

    Private Sub RbtIncl_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtInclDisc.CheckedChanged, rbtInclSalita.CheckedChanged, rbtInclPiano.CheckedChanged
        Dim rbt As RadioButton

        rbt = DirectCast(sender, RadioButton)
        ' Tag 0 means the length is given directly: the slope panel is hidden and txtL is
        ' editable. Any other value shows the H/Alpha panel and locks txtL in colLeto, since L is
        ' then derived; Aggiorna sits outside the If and so also runs for the cleared button.
        If rbt.Checked Then
            trsp.Binclin = rbt.Tag
            If trsp.Binclin = 0 Then
                pnlIncl.Visible = False
                txtL.ReadOnly = False
                txtL.BackColor = SystemColors.Window
            Else
                pnlIncl.Visible = True
                txtL.ReadOnly = True
                txtL.BackColor = colLeto
            End If
            lblWcsc.Text = trsp.Wcsc.ToString("0.00")

        End If
        Aggiorna()

    End Sub

    Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtL.KeyPress, txtH.KeyPress, txtAlpha.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtH_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtH.TextChanged
        trsp.H = Val(VirgPunto(txtH.Text))
        ' txtL shows the recomputed L; its only write-back is on KeyUp, which this assignment
        ' doesn't raise, so trsp.L isn't overwritten from the box.
        txtL.Text = trsp.L.ToString("0.00")
        lblWcsc.Text = trsp.Wcsc.ToString("0.00")
        Aggiorna()
    End Sub

    Private Sub TxtAlpha_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlpha.TextChanged
        trsp.Alpha = Val(VirgPunto(txtAlpha.Text))
        txtL.Text = trsp.L.ToString("0.00")
        lblWcsc.Text = trsp.Wcsc.ToString("0.00")
        Aggiorna()
    End Sub

    ''' <summary>
    ''' KeyUp rather than TextChanged means only typing updates trsp.L; values put into txtL by
    ''' Carica or the H and Alpha handlers remain display only.
    ''' </summary>
    Private Sub TxtL_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtL.KeyUp
        trsp.L = Val(VirgPunto(txtL.Text))
        lblWcsc.Text = trsp.Wcsc.ToString("0.00")
        Aggiorna()
    End Sub

    Private Sub GrdZone_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdZone.CellClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 1 Then   ' clicck sui  check dell' associazione alle zone

                With grdZone

                    ' On CellClick the checkbox cell still holds its state from before the click,
                    ' so a checked value means the user is unchecking it.
                    If CBool(CType(.Rows(e.RowIndex).Cells(1), DataGridViewCheckBoxCell).Value) Then   ' è stato selezionato, lo deselezono
                        trsp.bZona(e.RowIndex) = 0
                    Else ' si aggiunge
                        trsp.bZona(e.RowIndex) = 1
                    End If
                End With


                ' CalcPtrasp recomputes the shares; only columns 2, 4 and 6 are then refreshed, so
                ' the grid is not rebuilt and the click's checkbox edit stays in progress.
                Prog.edif.CalcPtrasp(Me.IDtrasp)

                With grdZone
                    Dim P As Integer
                    P = Prog.edif.zoneH.Count

                    For i = 1 To P
                        ' area
                        If Prog.edif.AreaN > 0 Then
                            .Rows(i - 1).Cells(2).Value = (100 * Prog.edif.zoneH(i - 1).AreaN / Prog.edif.AreaN).ToString("0.00")
                        End If

                        .Rows(i - 1).Cells(4).Value = (100 * trsp.pMill(i - 1)).ToString("0.00")
                        .Rows(i - 1).Cells(6).Value = (100 * trsp.pPiano(i - 1)).ToString("0.00")
                    Next


                End With

            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs when an edit is committed. For column 1 it sets bZona from the committed checkbox
    ''' value, agreeing with what GrdZone_CellClick already stored.
    ''' </summary>
    Private Sub GrdZone_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdZone.CellEndEdit

        If e.ColumnIndex = 1 Or e.ColumnIndex = 3 Or e.ColumnIndex = 5 Then ' ha fatto click su zona

            If e.ColumnIndex = 1 Then
                With grdZone
                    If CBool(CType(.Rows(e.RowIndex).Cells(1), DataGridViewCheckBoxCell).Value) Then
                        trsp.bZona(e.RowIndex) = 1
                    Else
                        trsp.bZona(e.RowIndex) = 0
                    End If
                End With
            End If
            ' Both cells are written whichever of the three columns was edited, and they go onto
            ' the zone objects in Prog.edif, not into trsp, using VB's implicit conversion from
            ' the cell values.
            Prog.edif.zoneH(e.RowIndex).Mill = grdZone.Rows(e.RowIndex).Cells(3).Value
            Prog.edif.zoneH(e.RowIndex).piano = grdZone.Rows(e.RowIndex).Cells(5).Value

            Prog.edif.CalcPtrasp(Me.IDtrasp)

            With grdZone
                Dim P As Integer
                P = Prog.edif.zoneH.Count

                For i = 1 To P
                    ' area
                    If Prog.edif.AreaN > 0 Then
                        .Rows(i - 1).Cells(2).Value = (100 * Prog.edif.zoneH(i - 1).AreaN / Prog.edif.AreaN).ToString("0.00")
                    End If

                    .Rows(i - 1).Cells(4).Value = (100 * trsp.pMill(i - 1)).ToString("0.00")
                    .Rows(i - 1).Cells(6).Value = (100 * trsp.pPiano(i - 1)).ToString("0.00")
                Next


            End With

        End If

    End Sub

    Private Sub TxtAnno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnno.TextChanged
        trsp.Anno = CInt(Val(txtAnno.Text))
    End Sub

    Private Sub TxtAnno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = Interi(e.KeyChar)
    End Sub

    Private Sub FrmScalaMob_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' A new Mill value rebuilds the whole zone grid, re-reading pMill and pPiano from trsp.
    ''' </summary>
    Private Sub TxtMill_TextChanged(sender As Object, e As EventArgs) Handles TxtMill.TextChanged
        trsp.Mill = Val(VirgPunto(TxtMill.Text))
        AggZone()
    End Sub

    Private Sub TxtMill_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMill.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub
End Class
