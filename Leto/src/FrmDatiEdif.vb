' Edits the building data of the shared current project Prog, writing each control change straight
' back into Prog or Prog.edif. On activation it picks one of two panels: a grid of user-entered
' transmittances, or the regulation controls, which show limit values and the period list. Carica
' then loads the remaining building options. Setting these controls raises their change handlers,
' which keep Prog in step. The codes stored come from each radio button's Tag or TabIndex. Picking
' a period or a reference year refreshes the limit grid through AggiornaU, and on deactivation the
' main form reloads the project.
Imports System.ComponentModel
Imports torvemex.base.ZenvozoUtil

Public Class FrmDatiEdif

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata InitializeComponent().
        Inizializza(Me)
        ' The first two rows get Tags that RbtTipoProg_CheckedChanged matches against the selected
        ' button's Tag to show or hide them. The third row stays hidden until ChkDetr is checked.
        With GrdUlim
            .Rows.Add(3)
            .Rows(0).HeaderCell.Value = "Trasmittanza dell'edificio di riferimento U_rif [W/m²K]"
            .Rows(1).HeaderCell.Value = "Trasmittanza massima requisiti minimi U_m [W/m²K]"
            .Rows(2).HeaderCell.Value = "Trasmittanza massima detrazioni fiscali U_bonus [W/m²K]"
            .Rows(2).Visible = False

            .Rows(0).Tag = "Urif"
            .Rows(1).Tag = "Um"
        End With
        ' One row whose three columns map to Prog.Uute(0) to Prog.Uute(2), both here and in
        ' GrdUlimUte_CellEndEdit.
        With GrdUlimUte
            .Rows.Add(1)
            .Rows(0).HeaderCell.Value = "Trasmittanza utente dell'edificio di riferimento U_ute [W/m²K]"
        End With
    End Sub


    Private Sub FrmDatiEdif_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' A negative IndNorma selects the user-value panel. Any other value shows the regulation
        ' panel.
        If Prog.Clima.IndNorma < 0 Then
            pnlUte.BringToFront
            With GrdUlimUte
                For c As Integer = 0 To 2
                    .Rows(0).Cells(c).Value = Prog.Uute(c).ToString("0.00")
                Next
                .CurrentCell = Nothing
            End With
        Else
            pnlNorma.BringToFront
            ' First throws if no button's TabIndex equals TipoInterv, so TipoInterv must be the
            ' TabIndex of a button in GrpTipoProg. Checking the button raises
            ' RbtTipoProg_CheckedChanged.
            Me.GrpTipoProg.Controls.OfType(Of RadioButton).Where(Function(rbt) CByte(rbt.TabIndex) = Prog.TipoInterv).First.Checked = True
            ChkDetr.Checked = Prog.Bdetr
            GrpDestUso.Controls.OfType(Of RadioButton).Where(Function(rbt) CByte(rbt.Tag) = Prog.DestUsoIsPriv).First.Checked = True
            ' DestUso is 1-based and the combo index is 0-based, so DestUso 3 selects index 2.
            ' CboDestUso_SelectedIndexChanged does the reverse.
            CboDestUso.SelectedIndex = Prog.edif.DestUso - 1
            ' AnnoLim is used directly as an index into the period list filled by
            ' RbtDest_CheckedChanged.
            cboPeriodo.SelectedIndex = Prog.AnnoLim
            lblZona.Text = Prog.Clima.ZC
        End If

        Carica()
    End Sub

    Private Sub Carica()
        ChkCalc11300.Checked = (Prog.edif.Bcalc11300 = 1)
        ChkCalcCarichi.Checked = (Prog.edif.BcalcCarichi = 1)
        ' GrpAnno and the year text are set only for types 2 and 3. For type 1 they are left to
        ' RbtA_CheckedChanged.
        Select Case Prog.edif.TipoValA
            Case 1
                RbtA1.Checked = True

            Case 2
                RbtA2.Checked = True
                GrpAnno.Visible = True
                TxtAnno.Text = Prog.edif.Anno.ToString
            Case 3
                RbtA3.Checked = True
                GrpAnno.Visible = True
                TxtAnno.Text = Prog.edif.Anno.ToString
        End Select
        ' A button ends up checked only if its Tag equals bAnnoRif, so an unmatched code leaves
        ' all of them unchecked.
        For Each rbt As RadioButton In GrpAnnoRif.Controls.OfType(Of RadioButton)
            rbt.Checked = (Prog.edif.bAnnoRif = CByte(rbt.Tag))

        Next
        ' In this region the 2015 reference option is cleared and disabled. Elsewhere it is
        ' enabled again.
        If Prog.Clima.Regione = "LOMBARDIA" Then
            RbtRif2015.Checked = False
            RbtRif2015.Enabled = False
        Else
            RbtRif2015.Enabled = True
        End If
        If Prog.edif.bMisInt = 1 Then
            RbtMisInt.Checked = True
        Else
            RbtMisEst.Checked = True
        End If
    End Sub

    Private Sub RbtTipoProg_CheckedChanged(sender As Object, e As EventArgs) Handles RbtTipoProg0.CheckedChanged, RbtTipoProg1.CheckedChanged, RbtTipoProg4.CheckedChanged, RbtTipoProg2.CheckedChanged, RbtTipoProg3.CheckedChanged, RbtTipoProg5.CheckedChanged
        Dim rbt As RadioButton = DirectCast(sender, RadioButton)
        If rbt.Checked Then
            Prog.TipoInterv = Convert.ToByte(rbt.TabIndex)
            ' The tax-deduction box is offered only for intervention codes below 5 and private use
            ' (DestUsoIsPriv = 1). Hiding it clears it through ChkDetr_VisibleChanged.
            ChkDetr.Visible = Prog.TipoInterv < 5 AndAlso Prog.DestUsoIsPriv = 1
            pnlUlim.Visible = True

            ' TabIndex 5 hides the limits panel, overriding the line above.
            If rbt.TabIndex = 5 Then
                pnlUlim.Visible = False
            Else
                pnlUlim.Visible = True
                ' A row is shown when the button's Tag text contains the row's Tag. For example, a
                ' Tag containing both "Urif" and "Um" shows both rows.
                For Each r As DataGridViewRow In {GrdUlim.Rows(0), GrdUlim.Rows(1)}
                    r.Visible = rbt.Tag.ToString.Contains(r.Tag.ToString)
                Next
            End If
        End If

    End Sub

    Private Sub ChkDetr_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDetr.CheckedChanged
        Prog.Bdetr = ChkDetr.Checked
        GrdUlim.Rows(2).Visible = ChkDetr.Checked
    End Sub

    Private Sub ChkDetr_VisibleChanged(sender As Object, e As EventArgs) Handles ChkDetr.VisibleChanged
        ' It clears only when the parent is visible, so hiding the whole panel or form keeps the
        ' saved Bdetr.
        If Not ChkDetr.Visible AndAlso ChkDetr.Parent IsNot Nothing AndAlso ChkDetr.Parent.Visible Then ChkDetr.Checked = False
    End Sub

    Private Sub RbtDest_CheckedChanged(sender As Object, e As EventArgs) Handles RbtDestPriv.CheckedChanged, RbtDestPubb.CheckedChanged
        Dim rbt As RadioButton = DirectCast(sender, RadioButton)
        If rbt.Checked Then
            Prog.DestUsoIsPriv = Convert.ToByte(rbt.Tag)
            ChkDetr.Visible = Convert.ToBoolean(Prog.TipoInterv < 5) And Convert.ToBoolean(Prog.DestUsoIsPriv)
            ' The period list depends on the intended use, so it is rebuilt from PeriodoLim.
            ' Re-selecting AnnoLim afterwards raises CboPeriodo_SelectedIndexChanged, which stores
            ' it and refreshes the grid. AnnoLim must be below the item count.
            cboPeriodo.Items.Clear()
            cboPeriodo.SelectedIndex = -1
            For Each s As String In Prog.PeriodoLim()
                cboPeriodo.Items.Add(s)
            Next
            cboPeriodo.SelectedIndex = Prog.AnnoLim
        End If
    End Sub

    Private Sub CboPeriodo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPeriodo.SelectedIndexChanged
        ' Skips the -1 index raised while the list is being cleared.
        If cboPeriodo.SelectedIndex >= 0 Then
            Prog.AnnoLim = Convert.ToByte(cboPeriodo.SelectedIndex)
            AggiornaU
        End If
    End Sub

    Private Sub AggiornaU()
        With GrdUlim
            ' The row count is read as a Boolean, so an empty grid skips the fill.
            If .Rows.Count Then

                ' Column i shows element i of Urif, Ulim and Udetr. Clearing the current cell and
                ' selection leaves no cell highlighted.
                For i As Integer = 0 To 2
                    .Rows(0).Cells(i).Value = Prog.Urif(i)
                    .Rows(1).Cells(i).Value = Prog.Ulim(i)
                    .Rows(2).Cells(i).Value = Prog.Udetr(i)
                Next
                .CurrentCell = Nothing
                .ClearSelection
            End If
        End With
    End Sub

    Private Sub BtnInfo_Click(sender As Object, e As EventArgs) Handles BtnInfo.Click
        Dim s As String = "In accordo con quanto specificato nel DM 26/06/15 – Requisiti minimi, l'ambito di applicazione è assimilabile a ""Edifici di nuova costruzione"" per gli interventi di ""Demolizione e ricostruzione"" e ""Ampliamenti di edifici esistenti"" (o recuperi di volume precedentemente non riscaldati) ≥ 15% del volume lordo climatizzato e ≥ 500 m³. " &
            "Nel caso di ampliamenti di volumi inferiori, l'intervento va ricondotto agli altri ambiti di applicazione sulla base degli interventi previsti (FAQ 2.11). Rientrano infine tra gli ampliamenti anche i cambi di destinazione d'uso, i cui requisiti da rispettare si applicano in base alla tipologia di interventi previsti (FAQ 2.8)."
        MessageBox.Show(s, "?", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub GrdUlimUte_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdUlimUte.CellEndEdit
        If e.RowIndex >= 0 Then
            ' Val reads the leading number after VirgPunto, so text "0.35" stores 0.35.
            Prog.Uute(e.ColumnIndex) = Val(VirgPunto(GrdUlimUte.Rows(0).Cells(e.ColumnIndex).Value.ToString))
        End If
    End Sub

    Private Sub ChkCalc11300_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCalc11300.CheckedChanged
        Prog.edif.Bcalc11300 = Convert.ToByte(ChkCalc11300.Checked)
        GrpValA.Visible = Prog.edif.Bcalc11300 = 1
        GrpAnnoRif.Visible = Prog.edif.Bcalc11300 = 1
        ' The year box appears only when the calculation is on and the valuation type is above 1.
        GrpAnno.Visible = (Prog.edif.Bcalc11300 = 1) And (Prog.edif.TipoValA > 1)
    End Sub

    Private Sub ChkCalcCarichi_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCalcCarichi.CheckedChanged
        Prog.edif.BcalcCarichi = Convert.ToByte(ChkCalcCarichi.Checked)
    End Sub

    Private Sub RbtA_CheckedChanged(sender As Object, e As EventArgs) Handles RbtA1.CheckedChanged, RbtA2.CheckedChanged, RbtA3.CheckedChanged
        Dim rbt As RadioButton = DirectCast(sender, RadioButton)
        If rbt.Checked Then
            ' Type 1 hides the year box and resets Anno to 0. Types 2 and 3 show the box so the
            ' year can be entered.
            Prog.edif.TipoValA = rbt.Tag
            If Prog.edif.TipoValA = 1 Then
                GrpAnno.Visible = False
                Prog.edif.Anno = 0
            Else
                GrpAnno.Visible = True
            End If
        End If
    End Sub

    Private Sub BtnInfoVal_Click(sender As Object, e As EventArgs) Handles BtnInfoVal.Click
        FrmInfo.ApriInfo("PnlTipoVal")
    End Sub

    Private Sub BtnInfoMis_Click(sender As Object, e As EventArgs) Handles BtnInfoMis.Click
        FrmInfo.ApriInfo("PnlMisure")
    End Sub

    Private Sub RbtMis_CheckedChanged(sender As Object, E As EventArgs) Handles RbtMisInt.CheckedChanged, RbtMisEst.CheckedChanged
        Dim rbt As RadioButton = DirectCast(sender, RadioButton)
        ' Carica treats bMisInt = 1 as internal measurement.
        Prog.edif.bMisInt = rbt.Tag
    End Sub

    Private Sub TxtAnno_Validated(sender As Object, e As EventArgs) Handles TxtAnno.Validated
        ' Empty text stores 0. Otherwise Val reads the leading digits, so "1975" stores 1975.
        If TxtAnno.Text = "" Then
            Prog.edif.Anno = 0
        Else
            Prog.edif.Anno = CInt(Val(TxtAnno.Text))
        End If
    End Sub

    Private Sub TxtAnno_Validating(sender As Object, e As CancelEventArgs) Handles TxtAnno.Validating
        ' Validating runs before Validated; setting Cancel keeps focus in the box, so Anno is not
        ' stored until the year passes both checks.
        ' A hidden box is no entry of the user's (Mono validates every child when the program closes).
        If Not TxtAnno.Visible Then Exit Sub
        ' Both checks run, so text such as "75" or anything non-numeric (Val gives 0) fails the
        ' first. A year later than the current one fails the second.
        If Val(TxtAnno.Text) < 100 Then
            MsgBox("Inserire l'anno con 4 cifre")
            e.Cancel = True
        End If
        If Val(TxtAnno.Text) > Year(Now) Then
            MsgBox("Inserire l'anno di costruzione")
            e.Cancel = True
        End If
    End Sub

    Private Sub TxtAnno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtAnno.KeyPress
        ' Letters and punctuation are replaced by a null character, which the box ignores. Digits
        ' and control keys such as backspace pass through.
        If Char.IsLetter(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Then
            e.KeyChar = ChrW(0)
            Beep()
        End If
    End Sub

    Private Sub RbtRif_CheckedChanged(sender As Object, e As EventArgs) Handles RbtRif2019.CheckedChanged, RbtRif2025.CheckedChanged, RbtRif2015.CheckedChanged
        Dim rbt As RadioButton = DirectCast(sender, RadioButton)
        If rbt.Checked Then
            ' Reference code 2 maps to period index 3. Other codes are copied as they are, so 1
            ' gives AnnoLim 1. The grid is then refreshed for the new period.
            Prog.edif.bAnnoRif = rbt.Tag
            If Prog.edif.bAnnoRif = 2 Then
                Prog.AnnoLim = 3
            Else
                Prog.AnnoLim = Prog.edif.bAnnoRif
            End If
            AggiornaU
        End If
    End Sub

    Private Sub FrmDatiEdif_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Reloads the project in the main form so it shows the values edited here.
        FrmMainLeto.CaricaProg
    End Sub

    Private Sub CboDestUso_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboDestUso.SelectedIndexChanged
        ' Stores the 1-based use code, the reverse of the mapping in FrmDatiEdif_Activated.
        Prog.edif.DestUso = CboDestUso.SelectedIndex + 1
    End Sub

    Private Sub FrmDatiEdif_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
