' Shows the ClsSerbatoio list of one heating system's accumulo and its monthly and total Qout, Ql
' and Qin. The system is chosen by the 1-based indImp into edif.impRisc. Each activation calls
' edif.CalcQzona for every zone, then edif.CalcQimpHacs, then refills both grids. Clicking a row
' stores its 1-based number in indAcc, which the edit, delete and duplicate buttons use. Add and
' edit hand the index to frmSerbRisc and hide this form, while delete and duplicate change the
' list here and have the main form rebuild its nodes.
Imports torvemex.base.ZenvozoForm

Public Class frmImpRiscAcc
    ''' <summary>
    ''' This is 1-based and must be set before the form is activated, because Activated reads
    ''' edif.impRisc(indImp - 1).
    ''' </summary>
    Public indImp As Integer
    Dim risc As ClsImpianto
    ''' <summary>
    ''' This is the 1-based row number read from the grdSerb header cell, and 0 means no tank is
    ''' selected.
    ''' </summary>
    Dim indAcc As Integer

    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        MdiParent = My.Forms.FrmMainLeto
        ColForm(Me, My.Resources.leto, applCol)


        ' aggAccum later writes rows 0 to 12 of grdQs, so the grid must hold at least 13 rows by
        ' then.
        MesiGrd(grdQs, 1)
    End Sub

    Private Sub btnAggSerb_Click(sender As System.Object, _
                                      e As System.EventArgs) Handles btnAggSerb.Click
        Dim serb As New ClsSerbatoio(0)
        ' The new tank starts with the accumulation's active days for each month, 1 to 12.
        For m As Integer = 1 To 12
            serb.giorniAtt(m) = risc.accumulo.GiorniAtt(m)
        Next

        risc.accumulo.serbatoi.Add(serb)
        ' After Add, Count is the new tank's 1-based position, so with 3 tanks frmSerbRisc gets 4.
        My.Forms.frmSerbRisc.indSerb = risc.accumulo.serbatoi.Count
        My.Forms.frmSerbRisc.indImp = indImp
        Me.Hide()
        My.Forms.frmSerbRisc.Show()
    End Sub

    Sub aggAccum()

        With risc.accumulo
            ' Qin is recomputed first so the values read below are current.
            .CalcQin()
            Dim r As Integer
            grdSerb.Rows.Clear()

            For Each serb As ClsSerbatoio In .serbatoi
                r += 1
                grdSerb.Rows.Add()

                ' The row header stores the 1-based number r, so row r - 1 matches serbatoi(r - 1)
                ' and CellClick reads it back into indAcc.
                grdSerb.Rows(r - 1).HeaderCell.Value = r.ToString
                grdSerb.Rows(r - 1).Cells(0).Value = serb.descr
                grdSerb.Rows(r - 1).Cells(1).Value = serb.QlTot.ToString("0.0")
            Next

            For m As Integer = 1 To 12
                grdQs.Rows(m - 1).Cells(0).Value = .Qout(m).ToString("0.0")
                grdQs.Rows(m - 1).Cells(1).Value = .Ql(m).ToString("0.0")
                grdQs.Rows(m - 1).Cells(2).Value = .Qin(m).ToString("0.0")
            Next

            ' Row 12 follows the twelve monthly rows and holds the totals.
            grdQs.Rows(12).Cells(0).Value = .QoutTot.ToString("0.0")
            grdQs.Rows(12).Cells(1).Value = .QlTot.ToString("0.0")
            grdQs.Rows(12).Cells(2).Value = .QinTot.ToString("0.0")
        End With

    End Sub


    Private Sub grdSerb_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSerb.CellClick
        ' A negative RowIndex comes from the column header row, so it is ignored.
        If e.RowIndex >= 0 Then
            indAcc = CInt(grdSerb.Rows(e.RowIndex).HeaderCell.Value)
            If indAcc = 0 Then
                btnModSerb.Enabled = False
                btnElimSerb.Enabled = False
                btnDuplSerb.Enabled = False
            Else
                btnModSerb.Enabled = True
                btnElimSerb.Enabled = True
                btnDuplSerb.Enabled = True
            End If
        End If

    End Sub

    Private Sub btnModSerb_Click(sender As System.Object, e As System.EventArgs) Handles btnModSerb.Click
        If indAcc = 0 Then
            MessageBox.Show("Selezionare l'accumulatore da modificare")
            Exit Sub
        End If

        My.Forms.frmSerbRisc.indSerb = indAcc
        My.Forms.frmSerbRisc.indImp = indImp
        Me.Hide()
        My.Forms.frmSerbRisc.Show()
    End Sub

    Private Sub btnElimSerb_Click(sender As System.Object, e As System.EventArgs) Handles btnElimSerb.Click

        If indAcc = 0 Then
            MessageBox.Show("Selezionare l'accumulatore da eliminare")
            Exit Sub
        End If

        With risc.accumulo
            ' indAcc - 1 turns the 1-based row number into a list index.
            Dim s As ClsSerbatoio = .serbatoi(indAcc - 1)

            Dim ris As DialogResult = MessageBox.Show("Eliminare l'accumulatore " & s.descr & "?", "Elimina", MessageBoxButtons.YesNo)

            If ris = System.Windows.Forms.DialogResult.Yes Then

                .serbatoi.Remove(s)

                ' This is cleared because aggAccum renumbers the remaining rows, so the old number
                ' may now name another tank or none.
                indAcc = 0
                aggAccum()
            End If
        End With

        My.Forms.FrmMainLeto.InitNodiRiscAcc(indImp)
    End Sub

    Private Sub btnDuplSerb_Click(sender As System.Object, e As System.EventArgs) Handles btnDuplSerb.Click
        If indAcc = 0 Then
            MessageBox.Show("Selezionare l'accumulatore da duplicare")
            Exit Sub
        End If

        With risc.accumulo
            ' The copy is appended at the end, and indAcc still points to the original tank.
            Dim s As ClsSerbatoio = .serbatoi(indAcc - 1).Clone

            .serbatoi.Add(s)

            aggAccum()

        End With

        My.Forms.FrmMainLeto.InitNodiRiscAcc(indImp)
    End Sub

    Private Sub frmImp_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        ' This runs again on return from frmSerbRisc, so the grids show changes made there.
        risc = edif.impRisc(indImp - 1)


        For i As Integer = 0 To edif.zoneH.Count - 1
            edif.CalcQzona(i)

        Next

        edif.CalcQimpHacs()

        aggAccum()

    End Sub

End Class
