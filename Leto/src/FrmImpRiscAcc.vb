' Shows the storage tanks of one heating system's accumulation, with a monthly Qout, Ql and Qin
' table and a totals row. Each time the form is activated, it fetches the system by indImp,
' recalculates zone and system loads, and refreshes both grids through AggAccum. Add and edit pass
' indices to FrmSerbRisc and hide this form. Clone and delete change the tank list in place, then
' refresh the grids and call FrmMainLeto.InitNodiRiscAcc.
Imports torvemex.base

Public Class FrmImpRiscAcc
    ''' <summary>
    ''' indImp is 1-based, because Activated reads impRisc(indImp - 1), so callers must set it
    ''' before the form is activated.
    ''' </summary>
    Public indImp As Integer
    Private risc As ClsImpianto

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = FrmMainLeto
        Prog.ColForm(Me)
        ZenvozoForm.MesiGrd(grdQs, 1)
    End Sub

    Private Sub BtnAggSerb_Click(sender As Object, e As EventArgs) Handles btnAggSerb.Click
        Dim serb As New ClsSerbatoio(0)
        ' The tank form edits Ss, Ds and LambdaS, so Kboll is computed from them (mode 1).
        serb.BcalcKboll = 1
        For mm = 1 To 12
            ' The new tank inherits the accumulation's monthly active days.
            serb.giorniAtt(mm) = risc.accumulo.GiorniAtt(mm)
        Next

        risc.accumulo.serbatoi.Add(serb)

        ' Count after Add is the new tank's 1-based position, e.g. 3 when two tanks existed.
        FrmSerbRisc.indSerb = risc.accumulo.serbatoi.Count
        FrmSerbRisc.indImp = indImp
        Me.Hide()
        FrmSerbRisc.Show()
    End Sub

    Public Sub AggAccum()
        With risc.accumulo

            ' Qin is recomputed first so the table reflects the current tanks.
            .CalcQin()

            grdSerb.Rows.Clear()
            Dim ind As Integer
            For Each serb In .serbatoi
                ind += 1
                grdSerb.Rows.Add()
                ' The header holds the 1-based tank number that CellClick converts back to a list
                ' index, e.g. "3" becomes serbatoi(2).
                grdSerb.Rows(ind - 1).HeaderCell.Value = ind.ToString
                grdSerb.Rows(ind - 1).Cells(0).Value = serb.descr
                grdSerb.Rows(ind - 1).Cells(1).Value = serb.QlTot.ToString("0.0")
            Next

            For mm = 1 To 12
                grdQs.Rows(mm - 1).Cells(0).Value = .Qout(mm).ToString("0.0")
                grdQs.Rows(mm - 1).Cells(1).Value = .Ql(mm).ToString("0.0")
                grdQs.Rows(mm - 1).Cells(2).Value = .Qin(mm).ToString("0.0")
            Next

            ' Row 12 is the row after the twelve months and holds the yearly totals.
            grdQs.Rows(12).Cells(0).Value = .QoutTot.ToString("0.0")
            grdQs.Rows(12).Cells(1).Value = .QlTot.ToString("0.0")
            grdQs.Rows(12).Cells(2).Value = .QinTot.ToString("0.0")

        End With

        grdSerb.ClearSelection()
        grdQs.ClearSelection()
    End Sub

    Private Sub GrdSerb_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdSerb.CellClick
        ' Only columns 2 (edit), 3 (clone) and 4 (delete) act.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 2 Then Exit Sub

        Dim iSerb As Integer = grdSerb.Rows(e.RowIndex).HeaderCell.Value
        Select Case e.ColumnIndex
            Case 2
                FrmSerbRisc.indImp = indImp
                FrmSerbRisc.indSerb = iSerb
                Me.Hide()
                FrmSerbRisc.Show()
            Case 3
                Dim serbClone As ClsSerbatoio = risc.accumulo.serbatoi(iSerb - 1).Clone
                risc.accumulo.serbatoi.Add(serbClone)
            Case 4
                Dim serb As ClsSerbatoio = risc.accumulo.serbatoi(iSerb - 1)
                ' Declining exits before any refresh.
                If MessageBox.Show("Eliminare l'accumulatore " & serb.descr & "?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
                risc.accumulo.serbatoi.Remove(serb)
                iSerb = 0
        End Select

        ' Editing leaves for FrmSerbRisc, so only clone and delete refresh here.
        If e.ColumnIndex > 2 Then
            AggAccum()
            FrmMainLeto.InitNodiRiscAcc(indImp)
        End If

    End Sub

    Private Sub FrmImpRiscAcc_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The system is re-fetched on every activation, so edits made in FrmSerbRisc appear when
        ' the user returns.
        risc = Prog.edif.impRisc(indImp - 1)

        For i = 0 To Prog.edif.zoneH.Count - 1
            Prog.edif.CalcQzona(i)
        Next

        Prog.edif.CalcQimpHacs()

        AggAccum()
    End Sub


    Private Sub grdSerb_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdSerb.CellContentClick

    End Sub

End Class
