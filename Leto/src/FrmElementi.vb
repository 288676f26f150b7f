' Shows and edits the project's three element lists (ParProg, FinProg, PonProg on Prog.edif) in
' three grids, one per tab. Each grid is bound through a BindingSource to a BindingList that holds
' the same item objects as the project collection. All edits go to the project collection. Its
' CollectionChanged event then calls AggiornaOpa, AggiornaFin or AggiornaPon, which rebuild the
' matching BindingList. Header sorting reorders only the BindingList. Row headers always show each
' item's position in the project collection, so moves and edits use project indices, not grid row
' indices.
Imports torvemex.base
Imports System.ComponentModel
Imports System.Data.OleDb

Public Class FrmElementi
    ' Binding lists (BindingList(Of T))
    Private blOpa As BindingList(Of ClsPareteLeto)
    ''' <summary>
    ''' blOpa is the grid's own list of ParProg items, and bsOpa sits between it and GrdOpa; after a
    ''' header sort its order can differ from ParProg, and it is rebuilt in ParProg order by
    ''' AggiornaOpa whenever ParProg changes.
    ''' </summary>
    Private bsOpa As New BindingSource()
    Private blFin As BindingList(Of ClsFinestra)
    Private bsFin As New BindingSource()
    Private blPon As BindingList(Of ClsGiunto)
    Private bsPon As New BindingSource()
    ''' <summary>
    ''' Sort direction per DataPropertyName, shared by all three grids; because the key is only the
    ''' property name, a "Descr" or "U" toggle made in one grid carries over to the next click on a
    ''' column of the same name in another grid.
    ''' </summary>
    Private _sortDirections As New Dictionary(Of String, Boolean)()


    ''' <summary>
    ''' Binds each grid to a copy of its project collection and subscribes to the collections, so
    ''' the grids follow every later change made here or elsewhere.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call Inizializza(Me)

        btnImportOpa.BackColor = ZenvozoGraf.colPan
        btnImportFin.BackColor = ZenvozoGraf.colApollo
        btnImportPon.BackColor = ZenvozoGraf.colIris
        btnImportOpa.ForeColor = Color.Black
        btnImportFin.ForeColor = Color.Black
        btnImportPon.ForeColor = Color.Black

        ' With auto-generation off, only the designer's columns appear, and each shows the
        ' property named below; the order of these assignments must match the designer column
        ' order.
        GrdOpa.AutoGenerateColumns = False
        ' set the datapropertyname of each column
        GrdOpa.Columns(0).DataPropertyName = "Descr"
        GrdOpa.Columns(1).DataPropertyName = "Tipo"
        GrdOpa.Columns(2).DataPropertyName = "U"
        GrdOpa.Columns(3).DataPropertyName = "Chi"
        GrdOpa.Columns(4).DataPropertyName = "Yie"
        GrdOpa.Columns(5).DataPropertyName = "ChiInt"
        GrdOpa.Columns(6).DataPropertyName = "Alpha"

        ' ToList takes a snapshot, so the BindingList holds the same ClsPareteLeto objects in a
        ' separate list; adding to or clearing blOpa never changes ParProg.
        blOpa = New BindingList(Of ClsPareteLeto)(Prog.edif.ParProg.ToList())
        bsOpa.DataSource = blOpa
        GrdOpa.DataSource = bsOpa


        GrdFin.AutoGenerateColumns = False
        ' set the datapropertyname of each column
        GrdFin.Columns(0).DataPropertyName = "Descr"
        GrdFin.Columns(1).DataPropertyName = "U"
        GrdFin.Columns(2).DataPropertyName = "Area"
        GrdFin.Columns(3).DataPropertyName = "Ushut"
        GrdFin.Columns(4).DataPropertyName = "Ggln"
        GrdFin.Columns(5).DataPropertyName = "Gglsh"

        blFin = New BindingList(Of ClsFinestra)(Prog.edif.FinProg.ToList())
        bsFin.DataSource = blFin
        GrdFin.DataSource = bsFin


        GrdPon.AutoGenerateColumns = False
        ' set the datapropertyname of each column
        GrdPon.Columns(0).DataPropertyName = "Descr"
        GrdPon.Columns(1).DataPropertyName = "Tipo"
        GrdPon.Columns(2).DataPropertyName = "Psi"

        blPon = New BindingList(Of ClsGiunto)(Prog.edif.PonProg.ToList())
        bsPon.DataSource = blPon
        GrdPon.DataSource = bsPon

        ' These subscriptions keep the BindingLists in step: every Add, Remove or indexed
        ' assignment on the collections below rebuilds the matching list.
        AddHandler Prog.edif.ParProg.CollectionChanged, AddressOf AggiornaOpa
        AddHandler Prog.edif.FinProg.CollectionChanged, AddressOf AggiornaFin
        AddHandler Prog.edif.PonProg.CollectionChanged, AddressOf AggiornaPon

    End Sub


#Region "PARETI"
    ''' <summary>
    ''' Opens the wall editor on a fresh ClsPareteLeto and appends it unless the dialog was
    ''' cancelled, so any other result, not only OK, adds the item.
    ''' </summary>
    Private Sub BtnAggOpa_Click(sender As System.Object, e As System.EventArgs) Handles btnAggOpa.Click

        FrmArchOpa.parete = New ClsPareteLeto()
        If FrmArchOpa.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            Prog.edif.ParProg.Add(FrmArchOpa.parete)
            ' The Add has already rebuilt blOpa in ParProg order through AggiornaOpa, so the new
            ' wall is in the last row and selecting it works even after an earlier header sort.
            GrdOpa.CurrentCell = GrdOpa.Rows(GrdOpa.Rows.Count - 1).Cells(0)
        End If

    End Sub

    ''' <summary>
    ''' Imports walls from a .pan archive, picking the SQLite or the OLE DB provider from the file's
    ''' content and not from its extension.
    ''' </summary>
    Private Sub ImportEO_Click(sender As Object, e As EventArgs) Handles btnImportOpa.Click

        Dim fdlg As OpenFileDialog = New OpenFileDialog()
        fdlg.Filter = "File PAN (*.pan)|*.pan"
        fdlg.FilterIndex = 1
        fdlg.RestoreDirectory = False

        If fdlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            Dim sr As IO.StreamReader = New IO.StreamReader(fdlg.FileName)
            ' SQLite database files begin with the text "SQLite", so the first line is enough to
            ' tell them from MDB files, which use OLE DB.
            Dim primaRiga As String = sr.ReadLine()
            sr.Close()
            If primaRiga.StartsWith("SQLite") Then

                ' versione tabelle associate file con SQLite
                Dim conn As New Data.SQLite.SQLiteConnection
                conn.ConnectionString = ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.SQLite, fdlg.FileName, "")
                conn.Open()

                ' FrmImporta gets a blank prototype item, a command with empty text bound to the
                ' open connection, and a callback that appends each chosen item to ParProg; those
                ' appends then refresh GrdOpa through AggiornaOpa.
                Using fimp As New FrmImporta()
                    fimp.item = New ClsPareteLeto()
                    fimp.cmd = New Data.SQLite.SQLiteCommand("", conn)
                    fimp.CallAddItem = Sub(item As ClsInvolucro) Prog.edif.ParProg.Add(DirectCast(item, ClsPareteLeto))
                    fimp.ShowDialog()
                End Using
                ' The connection stays open for the whole modal import dialog and is closed only
                ' after the dialog is disposed.
                conn.Close()

            Else
                ' versione tabelle associate file in formato MDB
                Dim conn As New OleDbConnection
                conn.ConnectionString = ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.OleDB, fdlg.FileName, "")
                conn.Open()
                Using fimp As New FrmImporta()
                    fimp.item = New ClsPareteLeto()
                    fimp.cmd = New OleDb.OleDbCommand("", conn)
                    fimp.CallAddItem = Sub(item As ClsInvolucro) Prog.edif.ParProg.Add(DirectCast(item, ClsPareteLeto))
                    fimp.ShowDialog()
                End Using
                conn.Close()

            End If

        End If

    End Sub

    Private Sub GrdOpa_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdOpa.CellClick

        ' Header row clicks (RowIndex -1) and clicks on data columns fall through; the action
        ' columns below are the edit, duplicate and delete buttons.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 6 Then

            Dim elem As ClsPareteLeto = DirectCast(GrdOpa.Rows(e.RowIndex).DataBoundItem, ClsPareteLeto)
            ' The project index is looked up by reference because the grid row index differs from
            ' it after a header sort.
            Dim nr As Integer = Prog.edif.ParProg.IndexOf(elem)

            Select Case e.ColumnIndex

                ' MODIFICA
                Case 7
                    With FrmArchOpa
                        ' The editor works on a clone, so cancelling leaves the stored wall
                        ' unchanged; on OK the edited copy replaces the original at the same
                        ' project index.
                        .parete = elem.Clone
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            Prog.edif.ParProg(nr) = .parete
                        End If
                    End With

                ' DUPLICA
                Case 8
                    ' The duplicate is appended at the end of ParProg, whatever the row clicked.
                    Prog.edif.ParProg.Add(elem.Clone)

                ' ELIMINA
                Case 9
                    ' Removes by reference; the CollectionChanged rebuild then drops the row and
                    ' renumbers the remaining row headers.
                    Prog.edif.ParProg.Remove(elem)

                Case Else

            End Select

        End If

    End Sub

    Private Sub BtnSuOpa_Click(sender As Object, e As EventArgs) Handles BtnSuOpa.Click
        SpostaOpa(-1)
    End Sub

    Private Sub BtnGiuOpa_Click(sender As Object, e As EventArgs) Handles BtnGiuOpa.Click
        SpostaOpa(1)
    End Sub

    ''' <summary>
    ''' Swaps the selected wall with its neighbour in ParProg; delta -1 moves up and +1 moves down.
    ''' </summary>
    Private Sub SpostaOpa(delta As Integer)
        If Not Prog.edif.ParProg.Any OrElse GrdOpa.CurrentCell Is Nothing Then Return
        Dim fromIdx As Integer = GrdOpa.CurrentCell.RowIndex
        ' From row 0 with delta -1, toIdx is -1 and nothing happens; likewise +1 on the last row
        ' gives toIdx = Rows.Count, which is rejected below.
        Dim toIdx As Integer = fromIdx + delta

        ' Controllo validità
        If toIdx < 0 OrElse toIdx >= GrdOpa.Rows.Count Then Return

        Dim item1 As ClsPareteLeto = DirectCast(GrdOpa.Rows(fromIdx).DataBoundItem, ClsPareteLeto)
        Dim item2 As ClsPareteLeto = DirectCast(GrdOpa.Rows(toIdx).DataBoundItem, ClsPareteLeto)

        ' The two neighbouring grid rows are swapped at their ParProg positions; after a sort
        ' these positions need not be adjacent, so the swap follows the grid's visible order.
        Dim realIdx1 As Integer = Prog.edif.ParProg.IndexOf(item1)
        Dim realIdx2 As Integer = Prog.edif.ParProg.IndexOf(item2)

        ' Disconnetti evento per evitare rientro grafico
        RemoveHandler Prog.edif.ParProg.CollectionChanged, AddressOf Prog.edif.ParProg_CollectionChanged
        ' Only the project's own handler is detached; this form's AggiornaOpa stays subscribed, so
        ' each assignment still rebuilds blOpa in ParProg order, and Finally reattaches the
        ' handler even if an assignment throws.
        Try
            Prog.edif.ParProg(realIdx1) = item2
            Prog.edif.ParProg(realIdx2) = item1
        Finally
            AddHandler Prog.edif.ParProg.CollectionChanged, AddressOf Prog.edif.ParProg_CollectionChanged
        End Try

        ' After the rebuild, item1 sits at a new row, found in blOpa, and selecting it lets
        ' repeated clicks keep moving the same wall.
        GrdOpa.CurrentCell = GrdOpa.Rows(blOpa.IndexOf(item1)).Cells(0)
    End Sub

    ''' <summary>
    ''' Sorts GrdOpa by the clicked column's property, alternating direction on each click, and
    ''' leaves ParProg's order untouched.
    ''' </summary>
    Private Sub GrdOpa_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrdOpa.ColumnHeaderMouseClick
        Dim col As DataGridViewColumn = GrdOpa.Columns(e.ColumnIndex)
        Dim prop As String = col.DataPropertyName
        If String.IsNullOrEmpty(prop) Then Return

        Dim asc As Boolean = True
        ' The first click on a property stores True (ascending); each later click flips it, so
        ' clicks on "U" go ascending, descending, ascending.
        If _sortDirections.ContainsKey(prop) Then
            asc = Not _sortDirections(prop)
            _sortDirections(prop) = asc
        Else
            _sortDirections(prop) = True
        End If

        ' Riordina la BindingList(Of T) runtime
        Dim ordinate As List(Of ClsPareteLeto)
        If asc Then
            ' The sort key is read by reflection from the runtime type of each item, so the
            ' property must exist on every item and its values must be mutually comparable.
            ordinate = blOpa.OrderBy(Function(x) x.GetType().GetProperty(prop).GetValue(x, Nothing)).ToList()
        Else
            ordinate = blOpa.OrderByDescending(Function(x) x.GetType().GetProperty(prop).GetValue(x, Nothing)).ToList()
        End If

        ' Applica senza toccare prog.itemProg
        blOpa.RaiseListChangedEvents = False
        ' Change events are muted while blOpa is refilled, so the grid does not redraw for each
        ' item; ResetBindings then refreshes it once.
        blOpa.Clear()
        ordinate.ForEach(Sub(x) blOpa.Add(x))
        blOpa.RaiseListChangedEvents = True
        blOpa.ResetBindings()

        ' Only the clicked column shows a sort arrow; every other column's arrow is cleared.
        col.HeaderCell.SortGlyphDirection = If(asc, SortOrder.Ascending, SortOrder.Descending)
        For Each c As DataGridViewColumn In GrdOpa.Columns
            If c IsNot col Then c.HeaderCell.SortGlyphDirection = SortOrder.None
        Next
    End Sub


    ''' <summary>
    ''' The number in each row header is the item's ParProg position plus one, not its row; after a
    ''' descending sort of three walls, the top row can read "3".
    ''' </summary>
    Private Sub GrdOpa_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles GrdOpa.DataBindingComplete
        ' Aggiorna i numeri di riga dopo il binding
        For i As Integer = 0 To GrdOpa.Rows.Count - 1
            ' The cast here and the project lookups below assume every grid row is bound to an
            ' item.
            Dim parete As ClsPareteLeto = CType(GrdOpa.Rows(i).DataBoundItem, ClsPareteLeto)
            Dim realIdx As Integer = Prog.edif.ParProg.IndexOf(parete)
            GrdOpa.Rows(i).HeaderCell.Value = (realIdx + 1).ToString()
        Next
        ' Rimuove selezione dopo il binding
        GrdOpa.CurrentCell = Nothing
    End Sub
#End Region


#Region "FINESTRE"

    ''' <summary>
    ''' Same flow as the wall add: a fresh ClsFinestra is appended to FinProg unless the editor was
    ''' cancelled, and the rebuilt grid puts it in the last row.
    ''' </summary>
    Private Sub BtnAggFin_Click(sender As Object, e As EventArgs) Handles btnAggFin.Click
        FrmArchFin.finestra = New ClsFinestra()
        If FrmArchFin.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Prog.edif.FinProg.Add(FrmArchFin.finestra)
            GrdFin.CurrentCell = GrdFin.Rows(GrdFin.Rows.Count - 1).Cells(0)
        End If
    End Sub

    ''' <summary>
    ''' Imports windows from an .apollo archive with the same first-line provider test and
    ''' FrmImporta setup as the wall import, adding to FinProg.
    ''' </summary>
    Private Sub ImportET_Click(sender As Object, e As EventArgs) Handles btnImportFin.Click
        Dim fdlg As OpenFileDialog = New OpenFileDialog()
        fdlg.Filter = "File APOLLO (*.apollo)|*.apollo"
        fdlg.FilterIndex = 1
        fdlg.RestoreDirectory = False

        If fdlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            Dim sr As IO.StreamReader = New IO.StreamReader(fdlg.FileName)
            Dim primaRiga As String = sr.ReadLine()
            sr.Close()
            If primaRiga.StartsWith("SQLite") Then

                ' versione tabelle associate file con SQLite
                Dim conn As New Data.SQLite.SQLiteConnection
                conn.ConnectionString = ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.SQLite, fdlg.FileName, "")
                conn.Open()

                Using fimp As New FrmImporta()
                    fimp.item = New ClsFinestra()
                    fimp.cmd = New Data.SQLite.SQLiteCommand("", conn)
                    ' Each item chosen in the import dialog is cast to ClsFinestra and appended to
                    ' FinProg, which triggers AggiornaFin.
                    fimp.CallAddItem = Sub(item As ClsInvolucro) Prog.edif.FinProg.Add(DirectCast(item, ClsFinestra))
                    fimp.ShowDialog()
                End Using
                conn.Close()

            Else
                ' versione tabelle associate file in formato MDB
                Dim conn As New OleDbConnection
                conn.ConnectionString = ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.OleDB, fdlg.FileName, "")
                conn.Open()
                Using fimp As New FrmImporta()
                    fimp.item = New ClsFinestra()
                    fimp.cmd = New OleDb.OleDbCommand("", conn)
                    fimp.CallAddItem = Sub(item As ClsInvolucro) Prog.edif.FinProg.Add(DirectCast(item, ClsFinestra))
                    fimp.ShowDialog()
                End Using
                ' The connection is closed only after the import dialog has been disposed.
                conn.Close()

            End If

        End If
    End Sub

    ''' <summary>
    ''' In GrdFin the action columns start at index 6: 6 edits a clone, 7 appends a duplicate and 8
    ''' removes the window.
    ''' </summary>
    Private Sub GrdFin_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdFin.CellClick

        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 6 Then

            Dim elem As ClsFinestra = DirectCast(GrdFin.Rows(e.RowIndex).DataBoundItem, ClsFinestra)
            ' Project index by reference, since a header sort makes grid rows differ from FinProg
            ' order.
            Dim nr As Integer = Prog.edif.FinProg.IndexOf(elem)

            Select Case e.ColumnIndex

                ' MODIFICA
                Case 6
                    With FrmArchFin
                        .finestra = elem.Clone
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' On OK the edited clone replaces the original at the same FinProg
                            ' index, and CollectionChanged refreshes the grid.
                            Prog.edif.FinProg(nr) = .finestra
                        End If
                    End With

                ' DUPLICA
                Case 7
                    Prog.edif.FinProg.Add(elem.Clone)

                ' ELIMINA
                Case 8
                    Prog.edif.FinProg.Remove(elem)

                Case Else

            End Select

        End If

    End Sub

    Private Sub BtnSuFin_Click(sender As Object, e As EventArgs) Handles BtnSuFin.Click
        SpostaFin(-1)
    End Sub

    Private Sub BtnGiuFin_Click(sender As Object, e As EventArgs) Handles BtnGiuFin.Click
        SpostaFin(1)
    End Sub

    ''' <summary>
    ''' Swaps the selected window with the row above or below, using their FinProg positions, under
    ''' the same bounds check as SpostaOpa.
    ''' </summary>
    Private Sub SpostaFin(delta As Integer)
        If Not Prog.edif.FinProg.Any OrElse GrdFin.CurrentCell Is Nothing Then Return
        Dim fromIdx As Integer = GrdFin.CurrentCell.RowIndex
        Dim toIdx As Integer = fromIdx + delta

        ' Controllo validità
        If toIdx < 0 OrElse toIdx >= GrdFin.Rows.Count Then Return

        Dim item1 As ClsFinestra = DirectCast(GrdFin.Rows(fromIdx).DataBoundItem, ClsFinestra)
        Dim item2 As ClsFinestra = DirectCast(GrdFin.Rows(toIdx).DataBoundItem, ClsFinestra)

        Dim realIdx1 As Integer = Prog.edif.FinProg.IndexOf(item1)
        Dim realIdx2 As Integer = Prog.edif.FinProg.IndexOf(item2)

        ' Disconnetti evento per evitare rientro grafico
        RemoveHandler Prog.edif.FinProg.CollectionChanged, AddressOf Prog.edif.FinProg_CollectionChanged
        ' While the project handler is detached, AggiornaFin still rebuilds blFin after each
        ' assignment, and Finally reattaches the handler.
        Try
            Prog.edif.FinProg(realIdx1) = item2
            Prog.edif.FinProg(realIdx2) = item1
        Finally
            AddHandler Prog.edif.FinProg.CollectionChanged, AddressOf Prog.edif.FinProg_CollectionChanged
        End Try

        ' item1 is looked up again because the rebuild has moved it to a new row.
        GrdFin.CurrentCell = GrdFin.Rows(blFin.IndexOf(item1)).Cells(0)
    End Sub


    ''' <summary>
    ''' Sorts only blFin by the clicked property, toggled through the direction dictionary that the
    ''' other grids also use.
    ''' </summary>
    Private Sub GrdFin_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrdFin.ColumnHeaderMouseClick
        Dim col As DataGridViewColumn = GrdFin.Columns(e.ColumnIndex)
        Dim prop As String = col.DataPropertyName
        If String.IsNullOrEmpty(prop) Then Return

        Dim asc As Boolean = True
        If _sortDirections.ContainsKey(prop) Then
            asc = Not _sortDirections(prop)
            _sortDirections(prop) = asc
        Else
            _sortDirections(prop) = True
        End If

        ' Riordina la BindingList(Of T) runtime
        Dim ordinate As List(Of ClsFinestra)
        If asc Then
            ordinate = blFin.OrderBy(Function(x) x.GetType().GetProperty(prop).GetValue(x, Nothing)).ToList()
        Else
            ordinate = blFin.OrderByDescending(Function(x) x.GetType().GetProperty(prop).GetValue(x, Nothing)).ToList()
        End If

        ' Applica senza toccare prog.itemProg
        blFin.RaiseListChangedEvents = False
        blFin.Clear()
        ordinate.ForEach(Sub(x) blFin.Add(x))
        blFin.RaiseListChangedEvents = True
        blFin.ResetBindings()

        col.HeaderCell.SortGlyphDirection = If(asc, SortOrder.Ascending, SortOrder.Descending)
        For Each c As DataGridViewColumn In GrdFin.Columns
            If c IsNot col Then c.HeaderCell.SortGlyphDirection = SortOrder.None
        Next
    End Sub

    ''' <summary>
    ''' Row headers show FinProg position plus one, so numbering survives sorting; clearing
    ''' CurrentCell leaves no row selected after each rebind.
    ''' </summary>
    Private Sub GrdFin_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles GrdFin.DataBindingComplete
        ' Aggiorna i numeri di riga dopo il binding
        For i As Integer = 0 To GrdFin.Rows.Count - 1
            Dim finestra As ClsFinestra = CType(GrdFin.Rows(i).DataBoundItem, ClsFinestra)
            Dim realIdx As Integer = Prog.edif.FinProg.IndexOf(finestra)
            GrdFin.Rows(i).HeaderCell.Value = (realIdx + 1).ToString()
        Next
        ' Rimuove selezione dopo il binding
        GrdFin.CurrentCell = Nothing
    End Sub

#End Region


#Region "PONTI TERMICI"

    ''' <summary>
    ''' Adds a fresh ClsGiunto to PonProg unless the editor was cancelled, then selects the last
    ''' row, which holds the new item after the rebuild.
    ''' </summary>
    Private Sub BtnAggPon_Click(sender As Object, e As EventArgs) Handles btnAggPon.Click
        FrmArchPon.ponte = New ClsGiunto()

        If FrmArchPon.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Prog.edif.PonProg.Add(FrmArchPon.ponte)
            GrdPon.CurrentCell = GrdPon.Rows(GrdPon.Rows.Count - 1).Cells(0)
        End If

    End Sub

    ''' <summary>
    ''' Imports thermal bridges from an .iris archive; apart from the extra grid Tag, the setup
    ''' matches the other two imports.
    ''' </summary>
    Private Sub ImportPT_Click(sender As Object, e As EventArgs) Handles btnImportPon.Click

        Dim fdlg As OpenFileDialog = New OpenFileDialog()
        fdlg.Filter = "File IRIS (*.iris)|*.iris"
        fdlg.FilterIndex = 1
        fdlg.RestoreDirectory = False

        If fdlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            Dim sr As IO.StreamReader = New IO.StreamReader(fdlg.FileName)
            Dim primaRiga As String = sr.ReadLine()
            sr.Close()
            If primaRiga.StartsWith("SQLite") Then

                ' versione tabelle associate file con SQLite
                Dim conn As New Data.SQLite.SQLiteConnection
                conn.ConnectionString = ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.SQLite, fdlg.FileName, "")
                conn.Open()

                Using fimp As New FrmImporta()
                    fimp.item = New ClsGiunto()
                    fimp.cmd = New Data.SQLite.SQLiteCommand("", conn)
                    fimp.CallAddItem = Sub(item As ClsInvolucro) Prog.edif.PonProg.Add(DirectCast(item, ClsGiunto))
                    ' The project's bMisInt value is passed to the import form through its grid's
                    ' Tag, for that form's own use.
                    fimp.GrdImp.Tag = Prog.edif.bMisInt
                    fimp.ShowDialog()
                End Using
                conn.Close()

            Else
                ' versione tabelle associate file in formato MDB
                Dim conn As New OleDbConnection
                conn.ConnectionString = ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.OleDB, fdlg.FileName, "")
                conn.Open()
                Using fimp As New FrmImporta()
                    fimp.item = New ClsGiunto()
                    fimp.cmd = New OleDb.OleDbCommand("", conn)
                    fimp.CallAddItem = Sub(item As ClsInvolucro) Prog.edif.PonProg.Add(DirectCast(item, ClsGiunto))
                    fimp.GrdImp.Tag = Prog.edif.bMisInt
                    fimp.ShowDialog()
                End Using
                conn.Close()

            End If

        End If

    End Sub

    ''' <summary>
    ''' GrdPon has fewer data columns, so its action columns start at 3: 3 edits, 4 duplicates and 5
    ''' deletes.
    ''' </summary>
    Private Sub GrdPon_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdPon.CellClick


        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 3 Then

            Dim elem As ClsGiunto = DirectCast(GrdPon.Rows(e.RowIndex).DataBoundItem, ClsGiunto)
            ' Project index by reference, since the grid row may differ from the PonProg position
            ' after a sort.
            Dim nr As Integer = Prog.edif.PonProg.IndexOf(elem)

            Select Case e.ColumnIndex

                ' MODIFICA
                Case 3
                    With FrmArchPon
                        .ponte = elem.Clone
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' Only an OK result stores the edited clone back at the same PonProg
                            ' index.
                            Prog.edif.PonProg(nr) = .ponte
                        End If
                    End With

                ' DUPLICA
                Case 4
                    Prog.edif.PonProg.Add(elem.Clone)

                ' ELIMINA
                Case 5
                    Prog.edif.PonProg.Remove(elem)

                Case Else

            End Select

        End If

    End Sub

    Private Sub BtnSuPon_Click(sender As Object, e As EventArgs) Handles BtnSuPon.Click
        SpostaPon(-1)
    End Sub

    Private Sub BtnGiuPon_Click(sender As Object, e As EventArgs) Handles BtnGiuPon.Click
        SpostaPon(1)
    End Sub

    ''' <summary>
    ''' Swaps the selected thermal bridge with its neighbour in PonProg; a move past either end of
    ''' the grid returns without change.
    ''' </summary>
    Private Sub SpostaPon(delta As Integer)
        If Not Prog.edif.PonProg.Any OrElse GrdPon.CurrentCell Is Nothing Then Return
        Dim fromIdx As Integer = GrdPon.CurrentCell.RowIndex
        Dim toIdx As Integer = fromIdx + delta

        ' Controllo validità
        If toIdx < 0 OrElse toIdx >= GrdPon.Rows.Count Then Return

        Dim item1 As ClsGiunto = DirectCast(GrdPon.Rows(fromIdx).DataBoundItem, ClsGiunto)
        Dim item2 As ClsGiunto = DirectCast(GrdPon.Rows(toIdx).DataBoundItem, ClsGiunto)

        Dim realIdx1 As Integer = Prog.edif.PonProg.IndexOf(item1)
        Dim realIdx2 As Integer = Prog.edif.PonProg.IndexOf(item2)

        ' Disconnetti evento per evitare rientro grafico
        RemoveHandler Prog.edif.PonProg.CollectionChanged, AddressOf Prog.edif.PonProg_CollectionChanged
        ' The project's PonProg handler is detached during the two assignments and reattached in
        ' Finally; AggiornaPon keeps running and rebuilds blPon.
        Try
            Prog.edif.PonProg(realIdx1) = item2
            Prog.edif.PonProg(realIdx2) = item1
        Finally
            AddHandler Prog.edif.PonProg.CollectionChanged, AddressOf Prog.edif.PonProg_CollectionChanged
        End Try

        ' Reselects the moved item at the row the rebuild gave it.
        GrdPon.CurrentCell = GrdPon.Rows(blPon.IndexOf(item1)).Cells(0)
    End Sub

    ''' <summary>
    ''' Header sort for GrdPon, reordering only blPon; on a second click the "Descr" and "Tipo"
    ''' directions toggle from whatever the other grids left.
    ''' </summary>
    Private Sub GrdPon_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrdPon.ColumnHeaderMouseClick
        Dim col As DataGridViewColumn = GrdPon.Columns(e.ColumnIndex)
        Dim prop As String = col.DataPropertyName
        If String.IsNullOrEmpty(prop) Then Return

        Dim asc As Boolean = True
        If _sortDirections.ContainsKey(prop) Then
            asc = Not _sortDirections(prop)
            _sortDirections(prop) = asc
        Else
            _sortDirections(prop) = True
        End If

        ' Riordina la BindingList(Of T) runtime
        Dim ordinate As List(Of ClsGiunto)
        If asc Then
            ordinate = blPon.OrderBy(Function(x) x.GetType().GetProperty(prop).GetValue(x, Nothing)).ToList()
        Else
            ordinate = blPon.OrderByDescending(Function(x) x.GetType().GetProperty(prop).GetValue(x, Nothing)).ToList()
        End If

        ' Applica senza toccare prog.itemProg
        blPon.RaiseListChangedEvents = False
        blPon.Clear()
        ordinate.ForEach(Sub(x) blPon.Add(x))
        blPon.RaiseListChangedEvents = True
        ' A single refresh after the muted refill redraws GrdPon once.
        blPon.ResetBindings()

        col.HeaderCell.SortGlyphDirection = If(asc, SortOrder.Ascending, SortOrder.Descending)
        For Each c As DataGridViewColumn In GrdPon.Columns
            If c IsNot col Then c.HeaderCell.SortGlyphDirection = SortOrder.None
        Next
    End Sub

    ''' <summary>
    ''' Row header numbers come from PonProg positions, not grid rows, and the selection is cleared
    ''' after each rebind.
    ''' </summary>
    Private Sub GrdPon_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles GrdPon.DataBindingComplete
        ' Aggiorna i numeri di riga dopo il binding
        For i As Integer = 0 To GrdPon.Rows.Count - 1
            Dim ponte As ClsGiunto = CType(GrdPon.Rows(i).DataBoundItem, ClsGiunto)
            Dim realIdx As Integer = Prog.edif.PonProg.IndexOf(ponte)
            GrdPon.Rows(i).HeaderCell.Value = (realIdx + 1).ToString()
        Next
        ' Rimuove selezione dopo il binding
        GrdPon.CurrentCell = Nothing
    End Sub

#End Region


    ''' <summary>
    ''' On a tab change, clears the current cell of the first grid on the newly shown tab, so it
    ''' opens with no row selected.
    ''' </summary>
    Private Sub TabElementi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabElementi.SelectedIndexChanged
        Dim selectedTab As TabPage = TabElementi.TabPages(TabElementi.SelectedIndex)

        ' Cerca la prima DataGridView nel tab selezionato
        Dim firstGrid As DataGridView = selectedTab.Controls.OfType(Of DataGridView)().First()

        ' Rimuove la selezione visiva
        firstGrid.CurrentCell = Nothing
    End Sub

    Private Sub GrdFin_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdFin.CellContentClick

    End Sub

    ' PARETI
    Private Sub AggiornaOpa()

        ' Refills blOpa in ParProg order with events muted and then refreshes GrdOpa once; any
        ' header sort order is dropped, but blOpa stays the same object, so bsOpa and the grid
        ' binding stay valid.
        blOpa.RaiseListChangedEvents = False
        blOpa.Clear()
        ' Aggiungi/Rimuovi senza distruggere la lista previa
        Prog.edif.ParProg.ToList().ForEach(Sub(x) blOpa.Add(x))
        blOpa.RaiseListChangedEvents = True
        blOpa.ResetBindings()

    End Sub

    ' FINESTRE
    Private Sub AggiornaFin()

        ' Rebuilds blFin from FinProg in project order after any change to the collection,
        ' dropping any header sort, and refreshes GrdFin once.
        blFin.RaiseListChangedEvents = False
        blFin.Clear()
        ' Aggiungi/Rimuovi senza distruggere la lista previa
        Prog.edif.FinProg.ToList().ForEach(Sub(x) blFin.Add(x))
        blFin.RaiseListChangedEvents = True
        blFin.ResetBindings()

    End Sub

    ' PONTI TERMICI
    Private Sub AggiornaPon()

        ' Rebuilds blPon from PonProg in project order, muted while it refills, then raises a
        ' single reset so GrdPon redraws and renumbers its rows.
        blPon.RaiseListChangedEvents = False
        blPon.Clear()
        ' Aggiungi/Rimuovi senza distruggere la lista previa
        Prog.edif.PonProg.ToList().ForEach(Sub(x) blPon.Add(x))
        blPon.RaiseListChangedEvents = True
        blPon.ResetBindings()

    End Sub

End Class
