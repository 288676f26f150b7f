''' <summary>
''' Shows climate tables in two grids: the constructor creates 24 hour rows and one Fshut row, and
''' each activation rewrites every cell from modLeto.clima.
''' </summary>
Public Class frmTora


    Private Sub frmTora_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        With grdTora
            Dim nL, nC As Integer
            For nL = 1 To 24
                For nC = 1 To 12
                    ' The source is indexed from 1 and the grid from 0, so hour 1, column 1 goes
                    ' to Rows(0).Cells(0).
                    .Rows(nL - 1).Cells(nC - 1).Value = modLeto.clima.TempOraCG(nL, nC).ToString("0.00")
                Next
            Next
        End With

        With grdFshut
            Dim nC As Integer
            For nC = 1 To 12
                .Rows(0).Cells(nC - 1).Value = modLeto.clima.Fshut(nC).ToString("0.00")
            Next
        End With
    End Sub

    Private Sub frmTora_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        torvemex.base.ZenvozoForm.ColForm(Me, My.Resources.leto, ModCom.applCol)

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        With grdTora
            ' Activated writes to rows 0 to 23, so these rows must exist first.
            .Rows.Add(24)
            Dim nL As Integer
            For nL = 1 To 24
                .Rows(nL - 1).HeaderCell.Value = nL.ToString
            Next
            .TopLeftHeaderCell.Value = "ora"
        End With

        ' This is the only row, which Activated fills with the 12 Fshut values.
        grdFshut.Rows.Add()
        grdFshut.Rows(0).HeaderCell.Value = "Fshut"
    End Sub

End Class
