' Shows and edits eleven pairs of conversion factors, fPnr and fPr, in grdFp, with one row per
' entry of Scombust. Column 0 of the grid holds fPnr and column 1 holds fPr. The constructor adds
' the rows that Carica later fills, so rows must exist before Load runs. Editing a cell writes the
' parsed value back into the matching array. The standard button resets both arrays from FpStd and
' then recalculates prog.edif.
Imports torvemex.base

Public Class FrmFp
    Inherits System.Windows.Forms.Form

    Private Sub FrmFp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Carica()

    End Sub

    Private Sub Carica()
        'Prestazione del sistema edificio-impianto
        'fattori di conversione standard
        Dim i As Int32

        ' A zero sum in the first pair counts as unset, so both arrays are filled from FpStd.
        If fPr(0) + fPnr(0) = 0 Then
            For i = 0 To 10
                fPnr(i) = FpStd(i)(0)
                fPr(i) = FpStd(i)(1)
            Next
        End If
        With Me.grdFp.Rows()
            For i = 0 To 10
                .Item(i).Cells(0).Value = fPnr(i)
                .Item(i).Cells(1).Value = fPr(i)
            Next
        End With
    End Sub
    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        Me.InitializeComponent()

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
        Call modCom.Inizializza(Me)
        With Me.grdFp.Rows()
            ' The eleven rows match the indices 0 to 10 that every method here uses.
            .Add(11)
            For i As Int32 = 0 To 10
                .Item(i).HeaderCell.Value = Scombust(i)
            Next
        End With

    End Sub

#Region "Controlli"
    Private Sub btnStd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStd.Click
        'replica i fattori standard
        Dim i As Integer
        For i = 0 To 10
            fPnr(i) = FpStd(i)(0)
            fPr(i) = FpStd(i)(1)
        Next
        Call Carica()
        ' d starts at 1 so Calcola runs at least once. Recalculation repeats until EPtot moves by
        ' no more than 0.0001 between passes.
        Dim EPOld As Double = prog.edif.EPtot, d As Double = 1
        While d > 0.0001
            prog.edif.Calcola()
            d = Math.Abs(prog.edif.EPtot - EPOld)
            EPOld = prog.edif.EPtot
        End While

    End Sub

    Private Sub GrdFp_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdFp.CellEndEdit
        'controllo celle
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        With Me.grdFp.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Call ZenvozoForm.ValCella(.Value, 0, -1, 0)
            Dim v As Double = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(grdFp.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString()))
            ' The column decides the target array, matching the layout Carica writes.
            If e.ColumnIndex = 1 Then
                fPr(e.RowIndex) = v
            Else
                fPnr(e.RowIndex) = v
            End If
        End With
        Call VerGen(e.RowIndex)
    End Sub

#End Region

End Class
