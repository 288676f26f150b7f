' Fills a grid with one row per temperature bin from clima.BinMin to clima.BinMax and twelve
' columns, taken from clima.TbinH or clima.TbinW. The bServ field picks the table: the radio
' buttons set it from their Tag and redraw, and the grid is also rebuilt each time the form is
' activated.
Imports torvemex.base

Public Class frmBin
    ''' <summary>
    ''' Zero selects TbinH, and any other value selects TbinW.
    ''' </summary>
    Private bServ As Byte
    Private Sub frmBin_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        scriviBin()
    End Sub

    Private Sub frmBin_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ZenvozoForm.ColForm(Me, My.Resources.leto, applCol)
    End Sub
    Private Sub scriviBin()
        Dim i As Integer
        With grdBin
            ' Rows are removed from the last index down, so that each removal leaves the rows
            ' still to be removed at their indexes.
            For i = .Rows.Count - 1 To 0 Step -1
                .Rows.RemoveAt(i)
            Next
            For i = clima.BinMin To clima.BinMax
                Dim c As Integer
                .Rows.Add()
                .Rows(.Rows.Count - 1).HeaderCell.Value = i.ToString
                For c = 1 To 12
                    If bServ = 0 Then
                        ' The table's second index counts from BinMin, so bin BinMin+3 reads index
                        ' 3; c runs from 1 to 12 but the grid cell index starts at 0.
                        .Rows(.Rows.Count - 1).Cells(c - 1).Value = clima.TbinH(c, i - clima.BinMin).ToString("0.00")
                    Else
                        .Rows(.Rows.Count - 1).Cells(c - 1).Value = clima.TbinW(c, i - clima.BinMin).ToString("0.00")
                    End If
                Next
            Next
            .TopLeftHeaderCell.Value = "°C"
        End With
    End Sub


    Private Sub rbtBin_CheckedChanged(sender As Object, e As EventArgs) Handles rbtBinH.CheckedChanged, rbtBinW.CheckedChanged
        Dim rbt As RadioButton = DirectCast(sender, RadioButton)
        ' Both buttons fire on a switch, so only the newly checked one updates bServ and redraws.
        If rbt.Checked Then
            bServ = CByte(rbt.Tag)
            scriviBin()
        End If
    End Sub
End Class
