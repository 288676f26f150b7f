' Holds ten Double factors in cd(1) to cd(10) and edits them in a one-column grid. Activation
' reloads the grid from cd, each finished cell edit writes back into cd, and the default button
' refills both from a ClsPompaH built with the current bMod.
Imports torvemex.base

Public Class FrmCd

    ''' <summary>
    ''' Index 0 is never used, because grid rows 0 to 9 map to indices 1 to 10.
    ''' </summary>
    Public cd(10) As Double
    Public bCdUte As Byte
    Public bMod As Byte
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Prog.ColForm(Me)

        Dim i As Integer
        With grdCd
            .Rows.Add(10)
            For i = 1 To 10
                ' For example, i = 5 gives row 4 the header 0.5.
                .Rows(i - 1).HeaderCell.Value = (0.1 * i).ToString
            Next i
            .TopLeftHeaderCell.Value = "CR"
        End With

    End Sub

    Private Sub FrmCd_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Dim i As Integer
        With grdCd
            For i = 1 To 10
                .Rows(i - 1).Cells(0).Value = cd(i).ToString
            Next i
        End With
    End Sub

    Private Sub GrdCd_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdCd.CellEndEdit
        If (e.RowIndex < 0) Or (e.ColumnIndex < 0) Then Exit Sub
        Const minValue As Double = 0
        Const maxValue As Double = -1
        Dim value As Object = grdCd.Rows(e.RowIndex).Cells(0).Value

        ZenvozoForm.ValCella(value, 0, maxValue, minValue)
        grdCd.Rows(e.RowIndex).Cells(0).Value = value
        ' The row index is shifted by one, so an edit in row 2 sets cd(3).
        cd(e.RowIndex + 1) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdCd.Rows(e.RowIndex).Cells(0).Value.ToString))
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' The form is hidden rather than closed, so the instance stays alive and cd and bCdUte can
        ' still be read after OK.
        Hide()

    End Sub

    Private Sub BtnDefault_Click(sender As Object, e As EventArgs) Handles btnDefault.Click
        Dim i As Integer

        bCdUte = 0
        ' A pump of the same working mode (Bmod) with no user factors holds the default ones.
        Dim pdc As New ClsPompaH(0) With {.Bmod = bMod}

        For i = 1 To 10
            cd(i) = pdc.CdGue(i)
            grdCd.Rows(i - 1).Cells(0).Value = cd(i).ToString
        Next i

    End Sub

End Class
