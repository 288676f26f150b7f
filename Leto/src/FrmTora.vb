' Shows Prog.Clima.TempOraCG in a grid: the constructor adds 24 numbered rows, and each activation
' rewrites all 24 by 12 cells.
#Region "Imports"
Imports torvemex.base
#End Region

Public Class FrmTora
    Private Sub FrmTora_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        With grdTora
            For i As Integer = 1 To 24
                For j As Integer = 1 To 12
                    ' TempOraCG is read from index 1, so both indices shift down by one for the
                    ' zero-based grid.
                    .Rows(i - 1).Cells(j - 1).Value = Prog.Clima.TempOraCG(i, j)
                Next
            Next
            .CurrentCell = Nothing
        End With
    End Sub

    Public Sub New()
        Me.InitializeComponent()
        Prog.ColForm(Me)

        With grdTora
            .Rows.Add(24)

            For i As Integer = 1 To 24
                ' D2 pads headers to two digits, so 1 becomes "01".
                .Rows.Item(i - 1).HeaderCell.Value = i.ToString("D2")
            Next

            .TopLeftHeaderCell.Value = "Ora"
        End With
    End Sub

    Private Sub FrmTora_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
