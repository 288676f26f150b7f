' Keeps three grids (GrdZoneH, GrdZoneU, GrdUI) in step with the zoneH, zoneU and UnitImm lists of
' Prog.edif, and keeps the project tree in FrmMainLeto matching them. Each edit changes the model
' first through a Prog.edif method, then rewrites the affected grid rows from the model with
' ScriviRigaZo or ScriviRigaUI, then patches or rebuilds the tree nodes. Grid row index always
' equals list index, and each row header holds the 1-based position that the move buttons read
' back. A zoneH entry is linked to a UnitImm entry through IDcert, which is a 1-based position in
' UnitImm, with 0 meaning no link. Every activation of the form reloads all three grids from the
' model.
Imports torvemex.base

Public Class FrmZone
    ''' <summary>
    ''' Inizializza receives the form only after InitializeComponent, so the controls it is given
    ''' already exist.
    ''' </summary>
    Public Sub New()

        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Inizializza(Me)
    End Sub

    Private Sub BtnAddH_Click(sender As System.Object, e As System.EventArgs) Handles BtnAddH.Click
        AggiungiZona(0)
    End Sub

    ''' <summary>
    ''' bTipo 0 targets zoneH and GrdZoneH, and any other value targets zoneU and GrdZoneU. The new
    ''' row is filled from the list entry whose index is the grid's last row, so the grid and the
    ''' list must be the same length before the call. The tree node is added last, after the model
    ''' and the grid are updated.
    ''' </summary>
    Private Sub AggiungiZona(ByRef bTipo As Byte)
        If bTipo = 0 Then
            Prog.edif.AddZonaH()
            With GrdZoneH

                .Rows.Add()
                ScriviRigaZo(.Rows.Count - 1, 0)
                .ClearSelection()
            End With
        Else
            Prog.edif.AddZonaU()
            With GrdZoneU
                .Rows.Add()
                ScriviRigaZo(.Rows.Count - 1, 1)
                .ClearSelection()
            End With
        End If
        FrmMainLeto.NuovaZonaInTrv(bTipo)
    End Sub

    ''' <summary>
    ''' Builds a row purely from the model. The header shows Index+1. Column 0 shows the
    ''' description. Column 1 shows the StipoZona text of Tipo for zoneU rows, or, for zoneH rows,
    ''' the linked UnitImm description. For example, IDcert 2 shows UnitImm(1).Descr, and IDcert 0
    ''' shows "-".
    ''' </summary>
    Private Sub ScriviRigaZo(Index As Integer, bTipo As Byte)
        Dim g As DataGridView : Dim z As ClsZona
        If bTipo = 1 Then
            g = GrdZoneU : z = Prog.edif.zoneU(Index)
        Else
            g = GrdZoneH : z = Prog.edif.zoneH(Index)
        End If
        With g
            .Rows(Index).HeaderCell.Value = (Index + 1).ToString
            .Rows(Index).Cells(0).Value = z.Descr
            If bTipo = 1 Then
                .Rows(Index).Cells(1).Value = StipoZona(z.Tipo)
            Else
                If z.IDcert = 0 Then
                    .Rows(Index).Cells(1).Value = "-"
                Else
                    .Rows(Index).Cells(1).Value = Prog.edif.UnitImm(z.IDcert - 1).Descr
                End If
            End If
        End With


    End Sub


    ''' <summary>
    ''' Row -1 is the header row and is ignored. Column 3 duplicates the zone and column 4 deletes
    ''' it.
    ''' </summary>
    Private Sub GrdZoneH_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdZoneH.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 3
                Prog.edif.DuplZonaH(e.RowIndex)
                With GrdZoneH
                    ' The duplicate's row is appended and filled from the last zoneH entry.
                    .Rows.Add()
                    ScriviRigaZo(.Rows.Count - 1, 0)
                End With

                FrmMainLeto.NuovaZonaInTrv(0)
            Case 4
                If MsgBox("Eliminare '" & Prog.edif.zoneH(e.RowIndex).Descr & "?", MsgBoxStyle.YesNo, "Elimina zona") = MsgBoxResult.Yes Then
                    Prog.edif.RemoveZonaH(e.RowIndex)
                    GrdZoneH.Rows.RemoveAt(e.RowIndex)
                    ' Rows after the deleted one move up, so their headers are renumbered. For
                    ' example, deleting row 2 of 4 leaves headers 1, 2, 3.
                    For i As Integer = 1 To Prog.edif.zoneH.Count
                        GrdZoneH.Rows(i - 1).HeaderCell.Value = i.ToString
                    Next
                    ' GrdUI lists zones by number, so it must be rebuilt after the zone numbers
                    ' shift.
                    CaricaUI()
                    FrmMainLeto.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneH").Nodes.RemoveAt(e.RowIndex)
                    ' With BcalcCarichi = 1, each zone's ndZonaHH0 lists every other zone but not
                    ' itself. A zone before the deleted index r therefore holds it at child r-1,
                    ' and a zone after r holds it at child r. Because the zone's own node was
                    ' already removed, the later zones are reached at i-1. For example, with 4
                    ' zones and r=1, zone 0 drops child 0, and the nodes now at 1 and 2 drop child
                    ' 1.
                    If Prog.edif.BcalcCarichi = 1 Then
                        For i As Integer = 0 To e.RowIndex - 1
                            FrmMainLeto.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneH").Nodes(i).Nodes("ndDispH").Nodes("ndZonaHH0").Nodes.RemoveAt(e.RowIndex - 1)

                        Next
                        For i As Integer = e.RowIndex + 1 To Prog.edif.zoneH.Count
                            FrmMainLeto.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneH").Nodes(i - 1).Nodes("ndDispH").Nodes("ndZonaHH0").Nodes.RemoveAt(e.RowIndex)
                        Next
                    End If
                    ' The plants' emission nodes list the zones they serve by number.
                    FrmMainLeto.InitNodiRisc() : FrmMainLeto.InitNodiRaffr()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Shared by both zone grids. A Tag of 1 marks GrdZoneU, and any other Tag value marks
    ''' GrdZoneH. Rows beyond the list, such as a new-row placeholder, are ignored.
    ''' </summary>
    Private Sub GrdZone_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdZoneH.CellEndEdit, GrdZoneU.CellEndEdit
        Dim g As DataGridView = CType(sender, DataGridView)
        Dim li As List(Of ClsZona)
        If CInt(g.Tag) = 1 Then li = Prog.edif.zoneU Else li = Prog.edif.zoneH
        If e.RowIndex >= 0 AndAlso e.RowIndex < li.Count Then
            ' A description must be unique across both lists together. Each loop skips only the
            ' edited entry itself, which is the same row index in the same list.
            If e.ColumnIndex = 0 Then
                Dim exist As Boolean = False
                Dim val As String = g.Rows(e.RowIndex).Cells(0).Value.ToString
                For i As Integer = 0 To Prog.edif.zoneH.Count - 1
                    If Prog.edif.zoneH(i).Descr = val AndAlso Not (CInt(g.Tag) <> 1 AndAlso i = e.RowIndex) Then
                        MessageBox.Show("Descrizione già presente")
                        exist = True
                        Exit For
                    End If
                Next
                For i As Integer = 0 To Prog.edif.zoneU.Count - 1
                    If Prog.edif.zoneU(i).Descr = val AndAlso Not (CInt(g.Tag) = 1 AndAlso i = e.RowIndex) Then
                        MessageBox.Show("Descrizione già presente")
                        exist = True
                        Exit For
                    End If
                Next

                Dim z As ClsZona = li(e.RowIndex)
                ' When the name is a duplicate, the cell reverts to the stored description and the
                ' model is left unchanged.
                If exist Then
                    g.Rows(e.RowIndex).Cells(0).Value = z.Descr
                Else
                    z.Descr = g.Rows(e.RowIndex).Cells(0).Value.ToString
                    If CInt(g.Tag) = 1 Then
                        ' Every zoneH node carries an ndZonaHU0 list holding all zoneU entries in
                        ' list order, so the child at the same row index is renamed in each of
                        ' them.
                        FrmMainLeto.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneU").Nodes(e.RowIndex).Text = z.Descr

                        'AGGIORNAMENTO ZONE RISCALDATE
                        For j As Integer = 0 To Prog.edif.zoneH.Count - 1
                            FrmMainLeto.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneH").Nodes(j).Nodes("ndDispH").Nodes("ndZonaHU0").Nodes(e.RowIndex).Text = z.Descr
                        Next
                    Else
                        FrmMainLeto.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneH").Nodes(e.RowIndex).Text = z.Descr
                        ' Uses the same self-skipping child index as the deletion in
                        ' GrdZoneH_CellClick: child r-1 under the zones before r, and child r
                        ' under the zones after r.
                        If Prog.edif.BcalcCarichi = 1 Then
                            For i As Integer = 0 To e.RowIndex - 1
                                FrmMainLeto.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneH").Nodes(i).Nodes("ndDispH").Nodes("ndZonaHH0").Nodes(e.RowIndex - 1).Text = z.Descr
                            Next
                            For i As Integer = e.RowIndex + 1 To Prog.edif.zoneH.Count - 1
                                FrmMainLeto.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneH").Nodes(i).Nodes("ndDispH").Nodes("ndZonaHH0").Nodes(e.RowIndex).Text = z.Descr

                            Next



                        End If
                    End If
                End If

            End If
        End If
    End Sub



    ''' <summary>
    ''' Column 2 duplicates the zone and column 3 deletes it, mirroring the zoneH grid but with
    ''' different column numbers.
    ''' </summary>
    Private Sub GrdZoneU_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdZoneU.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Select Case e.ColumnIndex
            Case 2 'DUPLICA
                Prog.edif.DuplZonaU(e.RowIndex)
                With GrdZoneU
                    .Rows.Add()
                    ScriviRigaZo(.Rows.Count - 1, 1)
                End With

                FrmMainLeto.NuovaZonaInTrv(1)
            Case 3 'CANCELLA
                If MsgBox("Eliminare '" & Prog.edif.zoneU(e.RowIndex).Descr & "?", MsgBoxStyle.YesNo, "Elimina zona") = MsgBoxResult.Yes Then
                    Prog.edif.RemoveZonaU(e.RowIndex)
                    GrdZoneU.Rows.RemoveAt(e.RowIndex)
                    For i As Integer = 1 To Prog.edif.zoneU.Count
                        GrdZoneU.Rows(i - 1).HeaderCell.Value = i.ToString
                    Next

                    FrmMainLeto.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneU").Nodes.RemoveAt(e.RowIndex)

                    'for sistemi
                    For i As Integer = 0 To Prog.edif.zoneH.Count - 1
                        FrmMainLeto.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneH").Nodes(i).Nodes("ndDispH").Nodes("ndZonaHU0").Nodes.RemoveAt(e.RowIndex)
                    Next
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Acts only on column 1 of existing rows and turns the chosen text back into a Tipo code. For
    ''' example, "Sottotetto" gives 4. Any unlisted text gives 3.
    ''' </summary>
    Private Sub GrdZoneU_CellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdZoneU.CellValidated
        If e.RowIndex < 0 OrElse e.RowIndex >= Prog.edif.zoneU.Count OrElse e.ColumnIndex <> 1 Then Exit Sub
        Dim z As ClsZona = Prog.edif.zoneU(e.RowIndex)
        Dim val As String
        Try
            ' ToString on an empty cell's Nothing value throws, and the Catch turns that case into
            ' "", which then maps to Tipo 3.
            val = GrdZoneU.Rows(e.RowIndex).Cells(1).Value.ToString
        Catch
            val = ""
        End Try


        Select Case val
            Case "Piano interrato o seminterrato"
                z.Tipo = 1
            Case "Serra solare"
                z.Tipo = 2
            Case "Sottotetto"
                z.Tipo = 4
            Case "Area interna di circolazione"
                z.Tipo = 5
            Case Else
                z.Tipo = 3
        End Select
    End Sub


    Private Sub FrmZone_Deactivate(sender As Object, e As System.EventArgs) Handles MyBase.Deactivate
    End Sub

    ''' <summary>
    ''' n is the selected zone's 0-based position, read from its row header. The first row (n=0)
    ''' cannot move up.
    ''' </summary>
    Private Sub BtnSuH_Click(sender As System.Object, e As System.EventArgs) Handles BtnSuH.Click
        If GrdZoneH.CurrentCell Is Nothing Then Exit Sub
        Dim n As Integer = CInt(GrdZoneH.Rows(GrdZoneH.CurrentCell.RowIndex).HeaderCell.Value) - 1
        If n < 1 Then Exit Sub
        Prog.edif.SpostaZonaH(n, -1)
        ' After the swap in the model, both affected rows are rewritten, and the selection moves
        ' with the zone to n-1.
        ScriviRigaZo(n - 1, 0) : ScriviRigaZo(n, 0)
        GrdZoneH.CurrentCell = GrdZoneH.Rows(n - 1).Cells(0)
        GrdZoneH.CurrentRow.Selected = True
        ' The zone numbers listed in GrdUI change with the new order, so GrdUI is rebuilt.
        CaricaUI()
        FrmMainLeto.CaricaProg() ' the zone nodes follow the new order
    End Sub

    Private Sub BtnGiuH_Click(sender As System.Object, e As System.EventArgs) Handles BtnGiuH.Click
        If GrdZoneH.CurrentCell Is Nothing Then Exit Sub
        Dim n As Integer = CInt(GrdZoneH.Rows(GrdZoneH.CurrentCell.RowIndex).HeaderCell.Value) - 1
        ' The last row (n = Count-1) cannot move down.
        If n >= Prog.edif.zoneH.Count - 1 Then Exit Sub
        Prog.edif.SpostaZonaH(n, 1)
        ScriviRigaZo(n, 0) : ScriviRigaZo(n + 1, 0)
        GrdZoneH.CurrentCell = GrdZoneH.Rows(n + 1).Cells(0)
        GrdZoneH.CurrentRow.Selected = True
        CaricaUI()
        FrmMainLeto.CaricaProg() ' the zone nodes follow the new order
    End Sub

    Private Sub BtnSuU_Click(sender As Object, e As System.EventArgs) Handles BtnSuU.Click
        If GrdZoneU.CurrentCell Is Nothing Then Exit Sub
        Dim n As Integer = CInt(GrdZoneU.Rows(GrdZoneU.CurrentCell.RowIndex).HeaderCell.Value) - 1
        If n < 1 Then Exit Sub
        Prog.edif.SpostaZonaU(n, -1)
        ScriviRigaZo(n - 1, 1) : ScriviRigaZo(n, 1)
        GrdZoneU.CurrentCell = GrdZoneU.Rows(n - 1).Cells(0)
        GrdZoneU.CurrentRow.Selected = True

        ' CaricaUI is not called here because ScriviRigaUI lists only zoneH positions, which a
        ' zoneU move does not change.
        FrmMainLeto.CaricaProg() ' the zone nodes follow the new order
    End Sub

    Private Sub BtnGiuU_Click(sender As System.Object, e As System.EventArgs) Handles BtnGiuU.Click
        If GrdZoneU.CurrentCell Is Nothing Then Exit Sub
        Dim n As Integer = CInt(GrdZoneU.Rows(GrdZoneU.CurrentCell.RowIndex).HeaderCell.Value) - 1
        If n >= Prog.edif.zoneU.Count - 1 Then Exit Sub
        Prog.edif.SpostaZonaU(n, 1)
        ScriviRigaZo(n, 1) : ScriviRigaZo(n + 1, 1)
        GrdZoneU.CurrentCell = GrdZoneU.Rows(n + 1).Cells(0)
        GrdZoneU.CurrentRow.Selected = True

        FrmMainLeto.CaricaProg() ' the zone nodes follow the new order
    End Sub

    Private Sub BtnAddU_Click(sender As System.Object, e As System.EventArgs) Handles BtnAddU.Click
        AggiungiZona(1)
    End Sub


    Private Sub FrmZone_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Reloading on every activation shows changes made to the model from other forms.
    ''' </summary>
    Private Sub FrmZone_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Carica()
    End Sub

    ''' <summary>
    ''' CaricaUI runs first because its AggiornaZone calls may change the zone lists that the two
    ''' zone loaders then read.
    ''' </summary>
    Private Sub Carica()
        CaricaUI()
        CaricaZoneH()
        CaricaZoneU()
    End Sub

    Private Sub CaricaUI()
        GrdUI.Rows.Clear()

        'Elimino le zone non riscaldate associate a unità immobiliari non richieste
        For i As Integer = 0 To Prog.edif.UnitImm.Count - 1
            Prog.edif.AggiornaZone(i)
            GrdUI.Rows.Add()
            ScriviRigaUI(i)
        Next
        ' Leaving no current cell makes the GrdUI move buttons do nothing until a row is picked.
        GrdUI.CurrentCell = Nothing
    End Sub

    Private Sub CaricaZoneH()

        With GrdZoneH.Rows
            .Clear()

            ' Rows.Add(count) raises an error for a count below 1, so an empty list adds no rows.
            If Prog.edif.zoneH.Count > 0 Then
                .Add(Prog.edif.zoneH.Count)
                For i As Integer = 0 To Prog.edif.zoneH.Count - 1
                    ScriviRigaZo(i, 0)
                Next
            End If
        End With
        GrdZoneH.ClearSelection()
    End Sub
    Private Sub CaricaZoneU()

        With GrdZoneU.Rows
            .Clear()

            If Prog.edif.zoneU.Count > 0 Then
                .Add(Prog.edif.zoneU.Count)
                For i As Integer = 0 To Prog.edif.zoneU.Count - 1
                    ScriviRigaZo(i, 1)
                Next
            End If
        End With
        GrdZoneU.ClearSelection()


    End Sub

    Private Sub GrdZoneH_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles GrdZoneH.CellFormatting
        ZenvozoForm.DisegnaChkSelInGrd(ChkSel, GrdZoneH, 0)

    End Sub

    ''' <summary>
    ''' The default name uses the new unit's 1-based position. BtnZonaCert later treats that same
    ''' pattern as a replaceable default.
    ''' </summary>
    Private Sub BtnAddUI_Click(sender As Object, e As EventArgs) Handles BtnAddUI.Click
        Dim c As New ClsCertificato()
        c.Descr = String.Format("Unità immobiliare {0}", Prog.edif.UnitImm.Count + 1)
        Prog.edif.UnitImm.Add(c)
        With GrdUI
            .Rows.Add()
            ScriviRigaUI(.Rows.Count - 1)
            .ClearSelection()
        End With
    End Sub

    ''' <summary>
    ''' Same position logic as the zone move buttons. n comes from the header, and the first row
    ''' cannot move up.
    ''' </summary>
    Private Sub BtnSuUI_Click(sender As Object, e As EventArgs) Handles BtnSuUI.Click
        If GrdUI.CurrentCell Is Nothing Then Exit Sub
        Dim n As Integer = CInt(GrdUI.Rows(GrdUI.CurrentCell.RowIndex).HeaderCell.Value) - 1
        If n < 1 Then Exit Sub
        Prog.edif.SpostaUI(n, -1)
        ScriviRigaUI(n - 1) : ScriviRigaUI(n)
        GrdUI.CurrentCell = GrdUI.Rows(n - 1).Cells(0)
        GrdUI.CurrentRow.Selected = True
    End Sub

    Private Sub BtnGiuUI_Click(sender As Object, e As EventArgs) Handles BtnGiuUI.Click
        If GrdUI.CurrentCell Is Nothing Then Exit Sub
        Dim n As Integer = CInt(GrdUI.Rows(GrdUI.CurrentCell.RowIndex).HeaderCell.Value) - 1
        If n >= Prog.edif.UnitImm.Count - 1 Then Exit Sub
        Prog.edif.SpostaUI(n, 1)
        ScriviRigaUI(n) : ScriviRigaUI(n + 1)
        GrdUI.CurrentCell = GrdUI.Rows(n + 1).Cells(0)
        GrdUI.CurrentRow.Selected = True
    End Sub

    ''' <summary>
    ''' Column 1 lists, comma-separated, the 1-based positions of the zoneH entries whose IDcert
    ''' equals Index+1. For example, zones 1 and 3 linked to unit 0 give "1, 3", and a unit with no
    ''' linked zones gives "-".
    ''' </summary>
    Private Sub ScriviRigaUI(Index As Integer)
        Dim c As ClsCertificato = Prog.edif.UnitImm(Index)
        Dim ris As String = "-"
        With GrdUI
            .Rows(Index).HeaderCell.Value = (Index + 1).ToString
            .Rows(Index).Cells(0).Value = c.Descr
            For i As Integer = 1 To Prog.edif.zoneH.Count
                If Prog.edif.zoneH(i - 1).IDcert = Index + 1 Then
                    If ris = "-" Then ris = i.ToString Else ris &= ", " & i.ToString
                End If
            Next
            .Rows(Index).Cells(1).Value = ris
        End With

    End Sub

    Private Sub GrdUI_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdUI.CellEndEdit
        If e.RowIndex >= 0 AndAlso e.RowIndex < Prog.edif.UnitImm.Count AndAlso e.ColumnIndex = 0 Then
            Dim val As String = GrdUI.Rows(e.RowIndex).Cells(0).Value.ToString
            ' The typed name is checked against every other unit, excluding the edited one. The
            ' result from GetUniqueName is stored, and it is written back to the cell only when it
            ' differs from what was typed.
            Dim nuovoVal As String = ZenvozoStringhe.GetUniqueName(Prog.edif.UnitImm.Where(Function(u) u IsNot Prog.edif.UnitImm(e.RowIndex)), val)
            Prog.edif.UnitImm(e.RowIndex).Descr = nuovoVal
            If val <> nuovoVal Then
                GrdUI.Rows(e.RowIndex).Cells(0).Value = nuovoVal
            End If
            GrdUI.ClearSelection()
        End If
    End Sub

    Private Sub GrdUI_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdUI.CellClick
        ' Columns 0 and 1 are ordinary cells. Only columns 2 and 3 act as buttons.
        If e.RowIndex < 0 Or e.ColumnIndex < 2 Then Exit Sub
        Select Case e.ColumnIndex
            Case 2
                'aggiunta zona associata
                For i As Integer = 0 To GrdZoneH.Rows.Count - 1
                    ' Column 2 of GrdZoneH holds the selection checkboxes. Each checked zone is
                    ' linked to this unit as IDcert = row+1, replacing any earlier link.
                    If CBool(GrdZoneH.Rows(i).Cells(2).Value) Then
                        Prog.edif.zoneH(i).IDcert = e.RowIndex + 1
                    End If
                Next
                CaricaUI()
                CaricaZoneH()
                ' Clearing ChkSel, through ChkSel_CheckedChanged, unticks every zone row when it
                ' was ticked.
                ChkSel.Checked = False
            Case 3
                If MsgBox("Eliminare l'unità immobiliare '" & Prog.edif.UnitImm(e.RowIndex).Descr & "?", MsgBoxStyle.YesNo, "Elimina") = MsgBoxResult.Yes Then
                    Prog.edif.RemoveUI(e.RowIndex)
                    GrdUI.Rows.RemoveAt(e.RowIndex)
                    For i As Integer = 1 To Prog.edif.UnitImm.Count
                        GrdUI.Rows(i - 1).HeaderCell.Value = i.ToString
                    Next
                    ' GrdZoneH column 1 shows unit descriptions looked up by IDcert, so it is
                    ' rebuilt after the removal.
                    CaricaZoneH()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Ticks or unticks the selection column of every zoneH row to match ChkSel.
    ''' </summary>
    Private Sub ChkSel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSel.CheckedChanged
        For Each riga As DataGridViewRow In GrdZoneH.Rows
            riga.Cells(2).Value = ChkSel.Checked
        Next
    End Sub

    ''' <summary>
    ''' Pairs zone i with unit i one to one, first making the two lists the same length.
    ''' </summary>
    Private Sub BtnZonaCert_Click(sender As System.Object, e As System.EventArgs) Handles BtnZonaCert.Click
        Dim nuova As ClsCertificato

        ' Missing units are added blank. Then each unit whose name is empty or still the default
        ' "Unità immobiliare i" takes the name of zone i.
        If Prog.edif.UnitImm.Count < Prog.edif.zoneH.Count Then
            'aggiungo certificati
            For i As Integer = Prog.edif.UnitImm.Count + 1 To Prog.edif.zoneH.Count
                nuova = New ClsCertificato
                Prog.edif.UnitImm.Add(nuova)
            Next
            For i As Integer = 1 To Prog.edif.zoneH.Count
                If Prog.edif.UnitImm(i - 1).Descr = "" OrElse Prog.edif.UnitImm(i - 1).Descr = "Unità immobiliare " & i Then
                    Prog.edif.UnitImm(i - 1).Descr = Prog.edif.zoneH(i - 1).Descr
                End If
            Next
        End If

        ' Missing zones are added through AggiungiZona, so their grid rows and tree nodes are
        ' created too. Then zones with an empty or default name take the name of unit i, and their
        ' tree node text is updated. For example, with 2 zones and 3 units, one zone is added and
        ' named after unit 3.
        If Prog.edif.UnitImm.Count > Prog.edif.zoneH.Count Then
            For i As Integer = Prog.edif.zoneH.Count + 1 To Prog.edif.UnitImm.Count
                AggiungiZona(0)
            Next
            For i As Integer = 1 To Prog.edif.zoneH.Count
                If Prog.edif.zoneH(i - 1).Descr = "" OrElse Prog.edif.zoneH(i - 1).Descr = "Zona riscaldata " & i Then
                    Prog.edif.zoneH(i - 1).Descr = Prog.edif.UnitImm(i - 1).Descr
                    FrmMainLeto.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneH").Nodes(i - 1).Text = Prog.edif.zoneH(i - 1).Descr
                End If
            Next

        End If


        ' After balancing the lists, zone i gets IDcert i, giving a 1:1 link.
        For i As Integer = 1 To Prog.edif.zoneH.Count
            Prog.edif.zoneH(i - 1).IDcert = i
        Next
        CaricaUI()
        CaricaZoneH()
    End Sub

    ''' <summary>
    ''' Removes every zone-to-unit link by setting IDcert to 0. The units themselves are kept.
    ''' </summary>
    Private Sub BtnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles BtnAnnulla.Click
        For Each z As ClsZona In Prog.edif.zoneH
            z.IDcert = 0
        Next
        CaricaUI()
        CaricaZoneH()
    End Sub

    Private Sub BtnElimCert_Click(sender As System.Object, e As System.EventArgs) Handles BtnElimCert.Click
        'elimina tutte le unità immobiliari vuote
        Dim trovato As Boolean
        ' Goes from the last unit backwards, so that RemoveUI(i-1) shifts only units that have
        ' already been checked. A unit is removed when no zoneH entry has an IDcert equal to its
        ' 1-based position.
        For i As Integer = Prog.edif.UnitImm.Count To 1 Step -1
            trovato = False
            For Each z As ClsZona In Prog.edif.zoneH
                If z.IDcert = i Then
                    trovato = True
                    Exit For
                End If
            Next
            If Not trovato Then Prog.edif.RemoveUI(i - 1)
        Next
        CaricaUI()
        CaricaZoneH()
    End Sub

    Private Sub GrdUI_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) _
        Handles GrdUI.CellContentClick

    End Sub
End Class
