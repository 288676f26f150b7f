''' <summary>
''' Fills the grid with one row per temperature bin from Prog.Clima, with twelve value columns,
''' showing either the heating table or the hot-water table. Form activation and a radio-button
''' change both call ScriviBin, which clears and rebuilds the whole grid. bServizio holds the chosen
''' table and is set from the checked button's Tag.
''' </summary>
Public Class FrmBin
    Private bServizio As Byte   '0=riscaldamento - 1=acqua calda
    Private Enum RS_AC As Byte
        Riscaldamento = 0
        AcquaCalda = 1
    End Enum
    Private Sub FrmBin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ScriviBin()
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Prog.ColForm(Me)

    End Sub
    Private Sub ScriviBin()
        With Me.grdBin
            ' Removing from the last row down keeps the remaining indices valid.
            For iRowIndex As Int32 = .Rows.Count - 1 To 0 Step -1
                .Rows.RemoveAt(iRowIndex)
            Next
            For i As Integer = Prog.Clima.BinMin To Prog.Clima.BinMax
                .Rows.Add()
                .Rows(.Rows.Count - 1).HeaderCell.Value = i.ToString
                For j As Integer = 1 To 12
                    If bServizio = RS_AC.Riscaldamento Then
                        ' The bin index is shifted by BinMin, so with BinMin -10 bin -10 reads
                        ' index 0.
                        .Rows(.Rows.Count - 1).Cells(j - 1).Value = Prog.Clima.TbinH(j, i - Prog.Clima.BinMin)
                    Else
                        .Rows(.Rows.Count - 1).Cells(j - 1).Value = Prog.Clima.TbinW(j, i - Prog.Clima.BinMin)
                    End If
                Next
            Next
            .TopLeftHeaderCell.Value = "°C"
            .CurrentCell = Nothing
        End With
    End Sub
    Private Sub RbtBin_CheckedChanged(sender As Object, e As EventArgs) _
  Handles rbtBinH.CheckedChanged, rbtBinW.CheckedChanged
        Dim rBottone As System.Windows.Forms.RadioButton = sender

        ' Both buttons raise CheckedChanged on a switch, so filtering on Checked rebuilds the grid
        ' once.
        If rBottone.Checked Then
            bServizio = CByte(rBottone.Tag)
            ScriviBin()
        End If
    End Sub
End Class
