''' <summary>
''' Lets the user browse, edit, save, open and delete material records held in the user SQLite
''' database, through a grid filtered by a category combo and a company combo. Load fills both
''' combos, and each selection updates the cat, azienda and provDato fields and reloads the grid
''' through ZenvozoForm.CaricaMateriali. Clicking a row loads that material into materiale and the
''' text boxes, whose handlers then keep materiale in step with what is typed. Save checks the
''' fields required for the category before writing materiale. The check column decides whether Open
''' and Delete are enabled, and the host uses the events to show extra data and to veto a save.
''' </summary>
Public Class UcArchMat
    ''' <summary>
    ''' The material being edited. Every text box handler writes into it, Save and Open persist or
    ''' reload it, and a row click replaces it.
    ''' </summary>
    Public materiale As New ClsMateriale
    ''' <summary>
    ''' The current grid filters, passed to every CaricaMateriali call. An empty string comes from
    ''' choosing the first entry of either combo.
    ''' </summary>
    Private azienda, cat As String
    ''' <summary>
    ''' Set to "ute" when the "Utente" company is chosen and to "azienda" otherwise. It stays
    ''' Nothing until a company is picked.
    ''' </summary>
    Private provDato As String

    Public Event VisualizzaIgro(ByVal lstmat As List(Of ClsMateriale))
    Public Event Visualizza()
    ''' <summary>
    ''' Raised once for each row read in the row click, with that row's nr, before the row is added
    ''' to the list.
    ''' </summary>
    Public Event ApriCarDina(ByVal mat As ClsMateriale, ByVal IDmat As Integer, ByVal nr As Integer)
    ''' <summary>
    ''' A handler sets cancel to True to stop the save. It is raised only for categories other than
    ''' MUR and SOL.
    ''' </summary>
    Public Event SetRigDin(ByRef cancel As Boolean)

    ''' <summary>
    ''' The row header holds the ID written by CellFormatting. Several records can share one ID and
    ''' are read in nr order, so the first of them becomes materiale.
    ''' </summary>
    Private Sub GrdMat_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdMat.CellClick
        If e.RowIndex >= 0 Then
            Dim IDmat As Integer = grdMat.Rows(e.RowIndex).HeaderCell.Value
            If IDmat >= 1 Then
                Dim lstmat As New List(Of ClsMateriale)
                Dim rs As SQLite.SQLiteDataReader = New SQLite.SQLiteCommand(String.Format("SELECT * FROM materiali WHERE ID={0} ORDER BY nr", IDmat), ZenvozoIO.connUte).ExecuteReader
                Do While rs.Read
                    Dim newmat As New ClsMateriale
                    newmat.Apri(rs)
                    RaiseEvent ApriCarDina(newmat, IDmat, rs.Item("nr"))
                    lstmat.Add(newmat)
                Loop
                rs.Close()
                ' If no record matches, materiale keeps its previous value and the boxes below
                ' show that value, while VisualizzaIgro still gets the empty list.
                If lstmat.Any = True Then
                    materiale = lstmat.First
                End If
                RaiseEvent VisualizzaIgro(lstmat)
                ' Each Text assignment raises that box's TextChanged handler, which writes the
                ' parsed value back into materiale. The spessore, massa and R handlers also
                ' recompute Rho and Lambda, so while the boxes are filled the handlers write into
                ' a temporary material and the loaded values are kept as read.
                Dim caricato As ClsMateriale = materiale
                materiale = New ClsMateriale
                With caricato
                    txtDescr.Text = .Descr
                    txtSpess.Text = .Spess.ToString("0.000")
                    txtMassaSup.Text = .MassaSup.ToString("0.0")
                    txtRho.Text = .Rho.ToString("0")
                    txtR.Text = .Res.ToString("0.000")
                    txtLambda.Text = .Lambda.ToString("0.000")
                    txtMu.Text = .Mu.ToString("0.0")
                    ' txtC shows C divided by CalToJ, and txtCJ shows C rounded to a whole number.
                    ' Setting Text does not raise their Validated handlers.
                    txtC.Text = (.C / CalToJ).ToString("0.000")
                    txtCJ.Text = .C.ToString("0")
                    ' Restored before Visualizza, so the host sees the material as read and not
                    ' the temporary one.
                    materiale = caricato
                    RaiseEvent Visualizza()
                End With
            End If
        End If
    End Sub
    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        materiale.Descr = Trim(txtDescr.Text)
    End Sub
    ''' <summary>
    ''' Writing the mass and R boxes raises their handlers, which recompute Rho and Lambda from the
    ''' new thickness. For example, Spess 0.2 with R 0.5 gives Lambda 0.4. R is shown here with up
    ''' to three decimals, not the fixed three used on load.
    ''' </summary>
    Private Sub TxtSpess_TextChanged(sender As Object, e As EventArgs) Handles txtSpess.TextChanged
        materiale.Spess = ZenvozoUtil.Val(txtSpess.Text)
        txtMassaSup.Text = materiale.MassaSup.ToString("0.0")
        txtR.Text = materiale.Res.ToString("0.###")
    End Sub
    ''' <summary>
    ''' Rho is derived only for a positive thickness, so a zero thickness leaves Rho as it was
    ''' instead of dividing by zero. For example, 250 / 0.25 gives Rho 1000.
    ''' </summary>
    Private Sub TxtMassaSup_TextChanged(sender As Object, e As EventArgs) Handles txtMassaSup.TextChanged
        Dim massa As Double = ZenvozoUtil.Val(txtMassaSup.Text)
        materiale.MassaSup = massa
        If materiale.Spess > 0 Then
            materiale.Rho = massa / materiale.Spess
        End If
    End Sub
    Private Sub TxtRho_TextChanged(sender As Object, e As EventArgs) Handles txtRho.TextChanged
        materiale.Rho = ZenvozoUtil.Val(txtRho.Text)
    End Sub
    ''' <summary>
    ''' A zero, negative or unparsable R leaves Lambda unchanged.
    ''' </summary>
    Private Sub TxtR_TextChanged(sender As Object, e As EventArgs) Handles txtR.TextChanged
        Dim R As Double = ZenvozoUtil.Val(txtR.Text)
        If R > 0 Then materiale.Lambda = materiale.Spess / R
    End Sub
    Private Sub TxtLambda_TextChanged(sender As Object, e As EventArgs) Handles txtLambda.TextChanged
        materiale.Lambda = ZenvozoUtil.Val(txtLambda.Text)
    End Sub
    Private Sub TxtMu_TextChanged(sender As Object, e As EventArgs) Handles txtMu.TextChanged
        materiale.Mu = ZenvozoUtil.Val(txtMu.Text)
    End Sub
    ''' <summary>
    ''' Runs when focus leaves the box. An empty box falls back to the joule value already in txtCJ.
    ''' Otherwise the entry times CalToJ becomes C, and txtCJ is refreshed from it.
    ''' </summary>
    Private Sub TxtC_Validated(sender As Object, e As EventArgs) Handles txtC.Validated
        If txtC.Text = "" Then
            materiale.C = ZenvozoUtil.Val(txtCJ.Text)
        Else
            materiale.C = ZenvozoUtil.Val(txtC.Text) * CalToJ
            txtCJ.Text = materiale.C.ToString("0")
        End If
    End Sub
    ''' <summary>
    ''' Mirror of TxtC_Validated. An empty box falls back to txtC times CalToJ, and otherwise txtC
    ''' is refreshed to C divided by CalToJ.
    ''' </summary>
    Private Sub TxtCJ_Validated(sender As Object, e As EventArgs) Handles txtCJ.Validated
        If txtCJ.Text = "" Then
            materiale.C = ZenvozoUtil.Val(txtC.Text) * CalToJ
        Else
            materiale.C = ZenvozoUtil.Val(txtCJ.Text)
            txtC.Text = (materiale.C / CalToJ).ToString("0.000")
        End If
    End Sub
    ''' <summary>
    ''' Checks the category, then the description, then the fields for the category, and finally Mu
    ''' and C. The first missing value shows a message, focuses its box and stops. A value of zero
    ''' counts as missing.
    ''' </summary>
    Private Sub BtnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        If String.IsNullOrEmpty(materiale.cat) Then
            MessageBox.Show("Seleziona il tipo di materiale", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cboCat.Focus()
            Exit Sub
        End If
        If String.IsNullOrEmpty(materiale.Descr) Then
            MessageBox.Show("Inserisci la descrizione del materiale", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtDescr.Focus()
            Exit Sub
        End If
        ' MUR and SOL are checked on mass, resistance and thickness, matching the R panel shown
        ' for them. Other categories are checked on density and conductivity.
        If materiale.cat = "MUR" Or materiale.cat = "SOL" Then
            If materiale.MassaSup = 0 Then
                MessageBox.Show("Inserisci la massa superficiale del materiale", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtMassaSup.Focus()
                Exit Sub
            End If
            If materiale.Res = 0 Then
                MessageBox.Show("Inserisci la resistenza del materiale", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtR.Focus()
                Exit Sub
            End If
            If materiale.Spess = 0 Then
                MessageBox.Show("Inserisci lo spessore del materiale", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtSpess.Focus()
                Exit Sub
            End If
        Else
            Dim cancel As Boolean = False
            RaiseEvent SetRigDin(cancel)
            If cancel = True Then Exit Sub

            If materiale.Rho = 0 Then
                MessageBox.Show("Inserisci la densità del materiale", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtRho.Focus()
                Exit Sub
            End If
            If materiale.Lambda = 0 Then
                MessageBox.Show("Inserisci la conduttività del materiale", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtLambda.Focus()
                Exit Sub
            End If
        End If
        If materiale.Mu = 0 Then
            MessageBox.Show("Inserisci il fattore di resistenza al vapore del materiale", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtMu.Focus()
            Exit Sub
        End If
        If materiale.C = 0 Then
            ' PCM changes only the wording of the message, because the required value is an
            ' average specific heat.
            If materiale.cat = "PCM" Then
                MessageBox.Show("Inserisci il calore specifico medio del materiale", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserisci il calore specifico del materiale", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            txtC.Focus()
            Exit Sub
        End If

        ' Marks the record as a user record. "UTE" is the value the "Utente" company entry maps
        ' to, so the record can then be listed under that entry.
        materiale.bUte = 1
        materiale.azienda = "UTE"
        materiale.Salva(ZenvozoIO.connUte, "materiali", ZenvozoIO.Salva.Nessuna)
        ' Reloads the grid with the current filters, which raises DataBindingComplete and disables
        ' Open and Delete.
        ZenvozoForm.CaricaMateriali(grdMat, cat, azienda, provDato, "", 0)
    End Sub
    ''' <summary>
    ''' Open is enabled only while exactly one row is checked, and this handler takes the first
    ''' checked row. It reloads the material from the database by ID and closes the host form with
    ''' OK, so the caller can read materiale.
    ''' </summary>
    Private Sub BtnApri_Click(sender As Object, e As EventArgs) Handles btnApri.Click
        Dim row = grdMat.Rows.Cast(Of DataGridViewRow)().First(Function(x) CBool(x.Cells("colChk").Value))
        Dim IDmat As Integer = row.HeaderCell.Value
        materiale.Apri(ZenvozoIO.connUte, "materiali", IDmat, 0, 0)
        Dim f = Me.FindForm
        If f IsNot Nothing Then
            f.DialogResult = DialogResult.OK
            f.Close()
        End If
    End Sub
    ''' <summary>
    ''' Deletes every checked row. With no category filter, the category comes from the row's first
    ''' cell. The ID is read from the bound DataRow, not from the header, and both values go in as
    ''' parameters.
    ''' </summary>
    Private Sub BtnElim_Click(sender As Object, e As EventArgs) Handles btnElim.Click
        If MessageBox.Show("Eliminare gli elementi selezionati?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Dim catElim As String = "", IDmat As Integer

        For Each row In grdMat.Rows.Cast(Of DataGridViewRow)().Where(Function(x) CBool(x.Cells("colChk").Value))
            If cat = "" Then
                catElim = row.Cells(0).Value.ToString
            Else
                catElim = cat
            End If
            IDmat = CInt(DirectCast(row.DataBoundItem, DataRowView).Row("ID"))
            Dim cmd As New SQLite.SQLiteCommand("", ZenvozoIO.connUte)
            cmd.CommandText = "DELETE FROM materiali WHERE cat=@cat AND ID=@id"
            cmd.Parameters.AddWithValue("@cat", catElim)
            cmd.Parameters.AddWithValue("@id", IDmat)
            cmd.ExecuteNonQuery()
        Next
        ZenvozoForm.CaricaMateriali(grdMat, cat, azienda, provDato, "", 0)
        ' Clears the select-all box after the reload, so it matches the new, unchecked rows.
        If chkSel.Checked Then chkSel.Checked = False
    End Sub
    ''' <summary>
    ''' Index 0, "Tutti", clears the filter. Any other item is "CAT - descr" as built in Load, so
    ''' its first three characters give the code. For example, an item starting "MUR - " gives
    ''' "MUR".
    ''' </summary>
    Private Sub CboCat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCat.SelectedIndexChanged

        If cboCat.SelectedIndex >= 0 Then
            If cboCat.SelectedIndex = 0 Then
                cat = ""
            Else
                cat = cboCat.Text.Substring(0, 3)
            End If
            materiale.cat = cat

            ' MUR and SOL show the R panel and hide the Lambda panel. All other categories show
            ' the Lambda panel, matching the fields that Save requires for each.
            Dim ParCalcMassa As Boolean = (cat = "MUR" Or cat = "SOL")
            pnlLambda.Visible = Not ParCalcMassa
            pnlR.Visible = ParCalcMassa
            RaiseEvent Visualizza()
            ZenvozoForm.CaricaMateriali(grdMat, cat, azienda, provDato, "", 0)
        End If
    End Sub
    Public Sub New()
        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ZenvozoUtil.BindMathLogic(Me)
    End Sub
    ''' <summary>
    ''' Returns early in the designer, or when the program or either connection is not ready. The
    ''' combos then stay empty. Categories are read over the OleDb connection, and materials over
    ''' the SQLite one.
    ''' </summary>
    Private Sub UcArchMat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime Then Exit Sub
        If ZenvozoIO.Prog Is Nothing Then Exit Sub
        If ZenvozoIO.connUte Is Nothing Then Exit Sub
        If ZenvozoIO.conn.State <> ConnectionState.Open Then Exit Sub
        Dim rs As IDataReader

        ZenvozoForm.ColControlli(Me.Controls, ZenvozoIO.Prog.ApplCol)

        With cboCat
            .Items.Clear()
            .Items.Add("Tutti")
            rs = New OleDb.OleDbCommand("SELECT * FROM catMat ORDER BY cat", ZenvozoIO.conn).ExecuteReader
            While rs.Read
                .Items.Add(rs.Item("cat").ToString() & " - " & rs.Item("descr").ToString())
            End While
            rs.Close()
        End With

        Try
            With cboAziende
                .Items.Clear()
                .Items.Add("Aziende ZENVOZO")
                ' Only records with nr of 0 or less are scanned. Blank and "UTE" companies are
                ' skipped because the first and last entries already cover them.
                rs = New SQLite.SQLiteCommand("SELECT DISTINCT azienda FROM materiali WHERE nr<=0 ORDER BY azienda", ZenvozoIO.connUte).ExecuteReader
                While rs.Read
                    If rs.Item("azienda").ToString = "" Or rs.Item("azienda").ToString = "UTE" Then
                        Continue While
                    End If
                    .Items.Add(rs.Item("azienda"))
                End While
                .Items.Add("Utente")
                If .Items.Count > 1 Then pnlAziende.Visible = True Else pnlAziende.Visible = False
            End With
        Catch ex As Exception
            pnlAziende.Visible = False
        Finally
            ' If the SQLite command throws before returning, rs still holds the category reader,
            ' which is already closed. The IsClosed test avoids closing it twice.
            If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        End Try

        ZenvozoForm.EnableDoubleBuffered(grdMat)
    End Sub
    ''' <summary>
    ''' Index 0 gives an empty company with provDato "azienda". "Utente" gives "UTE" with provDato
    ''' "ute". Any other entry is used as the company name.
    ''' </summary>
    Private Sub CboAziende_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAziende.SelectedIndexChanged
        If cboAziende.SelectedIndex >= 0 Then
            If cboAziende.SelectedIndex = 0 Then
                azienda = ""
            Else
                azienda = cboAziende.SelectedItem.ToString
            End If
            If azienda = "Utente" Then
                azienda = "UTE"
                provDato = "ute"
            Else
                provDato = "azienda"
            End If
            ZenvozoForm.CaricaMateriali(grdMat, cat, azienda, provDato, "", 0)
        End If
    End Sub
    Private Sub GrdMat_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles grdMat.ColumnWidthChanged
        ' Moves the select-all checkbox to follow column 0 whenever column widths change.
        ZenvozoForm.DisegnaChkSelInGrd(chkSel, grdMat, 0)
    End Sub
    ''' <summary>
    ''' Sets the check on every row. Delete needs at least one row, and Open needs exactly one row
    ''' in the grid.
    ''' </summary>
    Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles chkSel.CheckedChanged
        For Each row As DataGridViewRow In grdMat.Rows
            row.Cells("colChk").Value = chkSel.Checked
        Next
        grdMat.CurrentCell = Nothing
        Dim n As Integer = grdMat.Rows.Cast(Of DataGridViewRow)().Count
        btnElim.Enabled = chkSel.Checked AndAlso n > 0
        btnApri.Enabled = chkSel.Checked AndAlso n = 1
    End Sub
    Private Sub GrdMat_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdMat.CellFormatting
        If e.RowIndex < 0 Then Exit Sub
        Dim row As DataGridViewRow = grdMat.Rows(e.RowIndex)
        Dim rowView As DataRowView = TryCast(row.DataBoundItem, DataRowView)
        If rowView IsNot Nothing Then
            Dim idVal As String = rowView.Row("ID").ToString()
            ' The ID shown in the row header is what the click and open handlers read
            ' back. It is written only when it differs.
            If row.HeaderCell.Value Is Nothing OrElse row.HeaderCell.Value.ToString() <> idVal Then
                row.HeaderCell.Value = idVal
            End If
        End If
    End Sub
    ''' <summary>
    ''' Commits a check-column edit at once, so the count of checked rows includes the click just
    ''' made. Cells left of the check column are ignored.
    ''' </summary>
    Private Sub GrdMat_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles grdMat.CurrentCellDirtyStateChanged
        If grdMat.CurrentCell.RowIndex < 0 Then Exit Sub
        If grdMat.CurrentCell.ColumnIndex < grdMat.Columns.IndexOf(grdMat.Columns("colChk")) Then Exit Sub
        If grdMat.IsCurrentCellDirty AndAlso grdMat.CurrentCell.ColumnIndex = grdMat.Columns.IndexOf(grdMat.Columns("colChk")) Then
            grdMat.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Dim n As Integer = grdMat.Rows.Cast(Of DataGridViewRow)().Where(Function(x) Convert.ToBoolean(x.Cells("colChk").Value)).Count
            btnElim.Enabled = n > 0
            btnApri.Enabled = n = 1
        End If
    End Sub
    ''' <summary>
    ''' No row is checked after a reload, so both buttons start disabled.
    ''' </summary>
    Private Sub GrdMat_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles grdMat.DataBindingComplete
        btnApri.Enabled = False
        btnElim.Enabled = False
    End Sub
End Class
