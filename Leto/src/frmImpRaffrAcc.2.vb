' Shows and edits the storage tanks of the cooling plant at position indImp, with their monthly
' quantities. Each time the form becomes active, carica recalculates every zone and the plant,
' then aggAccum fills both grids. Clicking a row of grdSerb stores that tank's 1-based number in
' indAcc, which the modify, delete and duplicate handlers read. Adding a tank or modifying one
' hands off to frmSerbRaffr through its indImp and indSerb fields.
Imports Leto.modLeto
Imports torvemex.base
Public Class frmImpRaffrAcc
    ''' <summary>
    ''' Must be set before the form is activated. It is 1-based, so edif.impRaffr is read at indImp
    ''' - 1.
    ''' </summary>
    Public indImp As Integer ' da passare alla form
    ''' <summary>
    ''' Replaced in carica by the plant taken from edif.impRaffr.
    ''' </summary>
    Dim raffr As New ClsImpianto(3) ' inizializzo come raffr
    Dim bAria As Byte 'se true aria, altrimenti acqua
    ''' <summary>
    ''' 1-based number of the selected tank, read from the row header. 0 means no tank is selected.
    ''' </summary>
    Dim indAcc As Integer ' indice dell'accumulo
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ColForm(Me, My.Resources.leto, applCol)
        Me.MdiParent = FrmMainLeto
        Me.Size = FrmMainLeto.MisuraInt
        ' aggAccum writes months 1-12 into rows 0-11 and the totals into row 12.
        MesiGrd(grdQs, 1)
    End Sub

    Private Sub btnAggSerb_Click(sender As System.Object, e As System.EventArgs) Handles btnAggSerb.Click
        Dim serb As New ClsSerbatoio(General.Fabbisogno.raffrescamento)
        ' The new tank starts with the same active days per month as the plant's storage.
        For i = 1 To 12
            serb.giorniAtt(i) = raffr.accumulo.GiorniAtt(i)
        Next
        edif.impRaffr(indImp - 1).accumulo.serbatoi.Add(serb)
        With frmSerbRaffr
            .indImp = indImp
            ' After Add, Count is the new tank's 1-based number. For example, with two tanks
            ' already present, indSerb becomes 3.
            .indSerb = edif.impRaffr(indImp - 1).accumulo.serbatoi.Count
            Me.Hide()
            .Show()
        End With
    End Sub

    Private Sub aggAccum()
        Dim acc As ClsAccumulo = raffr.accumulo
        ' Quantities are recalculated before they are read into the grids.
        acc.CalcQin()
        grdSerb.Rows.Clear()
        Dim i As Integer
        For Each serb As ClsSerbatoio In acc.serbatoi
            i += 1
            grdSerb.Rows.Add()
            ' This header number is what grdSerb_CellClick converts back into indAcc.
            grdSerb.Rows(i - 1).HeaderCell.Value = i.ToString
            grdSerb.Rows(i - 1).Cells(0).Value = serb.descr
            grdSerb.Rows(i - 1).Cells(1).Value = serb.QlTot.ToString("0.0")
        Next
        For i = 1 To 12
            grdQs.Rows(i - 1).Cells(0).Value = acc.Qout(i).ToString("0.0")
            grdQs.Rows(i - 1).Cells(1).Value = acc.Ql(i).ToString("0.0") 'qls
            grdQs.Rows(i - 1).Cells(2).Value = raffr.distrGener.Ql(i).ToString("0.0") 'qlgn
            grdQs.Rows(i - 1).Cells(3).Value = raffr.distrGener.Qin(i).ToString("0.0")
        Next
        'Totale
        grdQs.Rows(12).Cells(0).Value = acc.QoutTot.ToString("0.0") 'qdin
        ' Row 12 holds the yearly totals.
        grdQs.Rows(12).Cells(1).Value = acc.QlTot.ToString("0.0") 'qls
        grdQs.Rows(12).Cells(2).Value = raffr.distrGener.QlTot.ToString("0.0") 'qundg
        grdQs.Rows(12).Cells(3).Value = raffr.distrGener.QinTot.ToString("0.0") 'qein

        acc = Nothing
    End Sub

    Private Sub grdSerb_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdSerb.CellClick
        If e.RowIndex >= 0 Then
            ' CInt of a header with no value gives 0, and that case disables the three buttons.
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
        Else
            With frmSerbRaffr
                .indImp = Me.indImp
                .indSerb = indAcc
                .Show()
            End With
        End If
    End Sub

    Private Sub btnElimSerb_Click(sender As System.Object, e As System.EventArgs) Handles btnElimSerb.Click
        If indAcc = 0 Then
            MessageBox.Show("Selezionare l'accumulatore da eliminare")
        Else
            ' indAcc - 1 converts the row number into a list index.
            Dim serb As ClsSerbatoio = raffr.accumulo.serbatoi(indAcc - 1)
            If MessageBox.Show("Eliminare l'accumulatore " & serb.descr & "?", "Elimina", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                raffr.accumulo.serbatoi.Remove(serb)
                ' Rows are renumbered after the removal, so the selection is cleared. The handlers
                ' then ask the user to pick a tank again.
                indAcc = 0
                aggAccum()
            End If
        End If
    End Sub

    Private Sub btnDuplSerb_Click(sender As System.Object, e As System.EventArgs) Handles btnDuplSerb.Click
        If indAcc = 0 Then
            MessageBox.Show("Selezionare l'accumulatore da duplicare")
        Else
            ' The copy is appended at the end, and indAcc still points to the original.
            Dim serb As ClsSerbatoio = raffr.accumulo.serbatoi(indAcc - 1).Clone
            raffr.accumulo.serbatoi.Add(serb)

            aggAccum()
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever the form regains focus, so changes made in frmSerbRaffr appear on return.
    ''' </summary>
    Private Sub frmImpRaffrAcc_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        carica()
    End Sub
    Private Sub carica()
        For zona = 0 To edif.zoneH.Count - 1
            edif.CalcQzona(zona)
        Next
        raffr = edif.impRaffr(indImp - 1)
        ' Unlike the list access above, CalcQimpC takes the 1-based plant number.
        edif.CalcQimpC(indImp)
        ' A plant with zero total demand only triggers a warning. The grids are still refreshed.
        If raffr.QoutTot = 0 Then MessageBox.Show("Impianto con fabbisogno nullo.")
        aggAccum()
    End Sub
    Private Sub frmImpRaffrAcc_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub grdSerb_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdSerb.CellContentClick
    End Sub
End Class
