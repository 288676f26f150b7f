' Each time the form is activated, it recomputes the external structure of one zone and shows four
' 12-value series in the grid. Set indZona and bU before showing it.
Imports torvemex.base

Public Class FrmPhiSol
    Public indZona As Integer
    Public bU As Byte

    Private Sub FrmPhiSol_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        Dim strutt As ClsStrutt
        ' When bU is 1 the U zone list is used, and any other value uses the H list; indZona is
        ' 1-based, so zone 1 reads element 0.
        If bU = 1 Then
            strutt = Prog.edif.zoneU(indZona - 1).struttEst
        Else
            strutt = Prog.edif.zoneH(indZona - 1).struttEst
        End If
        strutt.CalcPhiSol()
        strutt.CalcPhiSolRif(Prog.edif.bAnnoRif)
        With grdPhi
            ' Series index i (1 to 12) fills grid row i-1, and each value is shown with one
            ' decimal.
            For i As Integer = 1 To 12
                .Rows(i - 1).Cells(0).Value = strutt.PhiSolW(i).ToString("0.0")
                .Rows(i - 1).Cells(1).Value = strutt.PhiSolWrif(i).ToString("0.0")
                .Rows(i - 1).Cells(2).Value = strutt.PhiSolOp(i).ToString("0.0")
                .Rows(i - 1).Cells(3).Value = strutt.PhiSolOpRif(i).ToString("0.0")
            Next
        End With

    End Sub

    Public Sub New()

        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Prog.ColForm(Me)
        ZenvozoForm.MesiGrd(grdPhi, 0)
    End Sub
End Class
