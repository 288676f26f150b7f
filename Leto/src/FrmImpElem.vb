' Manages two kinds of building-system elements, emission terminals and generators, each shown in
' two grids. One grid lists records from the user's SQLite archive (connUte), and the other lists
' the lists held in Prog.edif. The category combos are filled from the OleDb connection connLeto.
' Radio buttons set the service-code fields that every query and list choice reads, and then
' reload the combos and both grids. Terminal inputs flow into the shared Emiss object through the
' control change handlers, while generators are edited in separate modal forms through ModGen.
' Button columns 3, 4 and 5 of each grid load or edit, delete, and copy a row between the archive
' and the project.
Imports torvemex.base
Imports torvemex.base.ZenvozoUtil
Imports torvemex.base.ZenvozoIO
Imports torvemex.base.ZenvozoSQL

Public Class FrmImpElem
    ''' <summary>
    ''' Terminal being edited in the input controls. A new instance replaces it each time a terminal
    ''' service radio button turns on. The change handlers write into it, so one of those radio
    ''' buttons must have been checked before they run.
    ''' </summary>
    Dim Emiss As ClsEmissione
    ''' <summary>
    ''' Service code from the generator radio button Tags: 0 heating, 1 hot water, 3 cooling.
    ''' </summary>
    Dim bServizio As Byte = 0
    ''' <summary>
    ''' Service code from the terminal radio button Tags: 0 heating, 3 cooling.
    ''' </summary>
    Dim bServizioEmiss As Byte = 0
    ''' <summary>
    ''' Selected index of the archive terminal filter combo. Index 0 is the extra "Tutti i
    ''' terminali" entry and means no filter. Any other index k is used directly as IDcat=k in the
    ''' archive query.
    ''' </summary>
    Dim IDcatArch As Integer

    ''' <summary>
    ''' Inizializza runs after InitializeComponent, so the form it receives already has all its
    ''' designer controls.
    ''' </summary>
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
        Inizializza(Me)
    End Sub
    ''' <summary>
    ''' Reloads both sections every time the form is activated, including when a modal generator
    ''' editor closes. It then re-runs the column sizing for each grid, passing the grid as sender
    ''' because Grd_Resize reads nothing else.
    ''' </summary>
    Private Sub FrmImpElem_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Carica()
        Grd_Resize(GrdEmissArch, Nothing)
        Grd_Resize(GrdEmissProg, Nothing)
        Grd_Resize(GrdGenArch, Nothing)
        Grd_Resize(GrdGenProg, Nothing)
    End Sub
    Private Sub Carica()
        CaricaEmiss()
        CaricaGen()
    End Sub
#Region "Emissione"

    ''' <summary>
    ''' Fills both terminal category combos from emissCat for the current terminal service, in IDcat
    ''' order. Editor combo index i is the (i+1)-th category. The archive combo is shifted by one
    ''' because of its "all" entry at 0. The method then resets the archive filter and rebuilds the
    ''' project grid.
    ''' </summary>
    Private Sub CaricaEmiss()
        Dim reader As OleDb.OleDbDataReader
        Dim cmd As New OleDb.OleDbCommand

        CboEmiss.Items.Clear()
        CboArchEmiss.Items.Clear()
        CboArchEmiss.Items.Add("Tutti i terminali")
        cmd.CommandText = "SELECT * FROM emissCat WHERE bServizio=" & bServizioEmiss & " ORDER BY IDcat"
        cmd.Connection = connLeto
        reader = cmd.ExecuteReader

        While reader.Read
            CboEmiss.Items.Add(reader("cat").ToString & " - " & reader("descr").ToString)
            CboArchEmiss.Items.Add(reader("cat").ToString & " - " & reader("descr").ToString)
        End While

        reader.Close()


        ' The handler is also called directly, so the archive grid reloads for the new service
        ' whether or not the selection change raises the event.
        CboArchEmiss.SelectedIndex = 0
        CboArchEmiss_SelectedIndexChanged(Nothing, Nothing)

        AggEmissProg()
    End Sub
    ''' <summary>
    ''' Rebuilds the project terminal grid from the cooling list when the terminal service is 3, and
    ''' from the heating list otherwise. Each row header is the 1-based list position, which
    ''' GrdEmissProg_CellClick turns back into an index.
    ''' </summary>
    Private Sub AggEmissProg()
        GrdEmissProg.Rows.Clear()

        Dim elenco As List(Of ClsEmissione)

        If bServizioEmiss = 3 Then
            elenco = Prog.edif.EmissRaffr
        Else
            elenco = Prog.edif.EmissRisc
        End If

        For Each emi As ClsEmissione In elenco
            GrdEmissProg.Rows.Add()
            AggRigaEmiss(GrdEmissProg.Rows.Count - 1, emi)
        Next

        GrdEmissProg.ClearSelection()
    End Sub
    ''' <summary>
    ''' Category IDs are 1-based while the enum values are taken as 0-based, so IDcat 1 shows enum
    ''' value 0. The enum type follows the element's own service, not the form's.
    ''' </summary>
    Private Sub AggRigaEmiss(indRiga As Integer, ByRef em As ClsEmissione)
        With GrdEmissProg.Rows(indRiga)
            .HeaderCell.Value = (indRiga + 1).ToString

            If em.Bservizio = 3 Then
                .Cells(0).Value = CType(em.IDcat - 1, EmissCatRaffr)
            Else
                .Cells(0).Value = CType(em.IDcat - 1, EmissCatRisc)
            End If

            .Cells(1).Value = em.descr
            .Cells(2).Value = em.PhiPn.ToString("0.00")
        End With
    End Sub
    ''' <summary>
    ''' Gives column 1 whatever width remains after the row header, column 0, columns 2 to 5 and a
    ''' 20-pixel margin, with a floor of 120. Example: width 800, header 40, column 0 at 100 and
    ''' four columns of 80 give 800-40-100-20-320 = 320. A hidden column 0 still counts its Width.
    ''' Every handled grid needs at least six columns.
    ''' </summary>
    Private Sub Grd_Resize(sender As Object, e As System.EventArgs) Handles GrdEmissArch.Resize, GrdEmissProg.Resize, GrdGenArch.Resize, GrdGenProg.Resize
        Dim GrdEmiss As DataGridView = CType(sender, DataGridView)

        Dim lar As Integer = GrdEmiss.Width - GrdEmiss.RowHeadersWidth - _
            GrdEmiss.Columns(0).Width - 20

        For i = 2 To 5
            lar -= GrdEmiss.Columns(i).Width
        Next

        If lar < 120 Then lar = 120

        GrdEmiss.Columns(1).Width = lar
    End Sub

    ''' <summary>
    ''' A negative index, which occurs while the combo is cleared, is ignored so the grid is not
    ''' queried with a meaningless filter.
    ''' </summary>
    Private Sub CboArchEmiss_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboArchEmiss.SelectedIndexChanged
        If CboArchEmiss.SelectedIndex < 0 Then Exit Sub

        IDcatArch = CboArchEmiss.SelectedIndex
        CaricaEmissArch()
    End Sub
    ''' <summary>
    ''' Lists archive terminals from the SQLite table emiss for the current terminal service,
    ''' filtered by IDcatArch unless it is 0. The category column is shown only in the unfiltered
    ''' list, because a filter would make it constant. Row headers hold the archive ID that
    ''' GrdEmissArch_CellClick reads back.
    ''' </summary>
    Private Sub CaricaEmissArch()
        With GrdEmissArch

            .Rows.Clear()


            Dim cmd As New SQLite.SQLiteCommand(connUte)
            If IDcatArch = 0 Then
                cmd.CommandText = "SELECT * FROM emiss WHERE bServizio=" & bServizioEmiss & " ORDER BY ID"
                .Columns(0).Visible = True
            Else
                cmd.CommandText = "SELECT * FROM emiss WHERE bServizio=" & bServizioEmiss & " AND IDcat=" & IDcatArch & " ORDER BY ID"
                .Columns(0).Visible = False
            End If


            Dim Leggi As SQLite.SQLiteDataReader

            ' If the query throws, the method returns with the grid already cleared, so the user
            ' sees an empty list.
            Try
                Leggi = cmd.ExecuteReader
            Catch ex As Exception
                Exit Sub
            End Try


            Dim riga As DataGridViewRow

            While Leggi.Read
                .Rows.Add()
                riga = .Rows(.Rows.Count - 1)

                riga.HeaderCell.Value = Leggi("ID").ToString
                ' Each row's own stored bServizio picks the enum used to name its category, with
                ' the same 1-based to 0-based shift as AggRigaEmiss.
                If CByte(Leggi("bServizio")) = 3 Then
                    riga.Cells(0).Value = CType(CInt(Leggi("IDcat")) - 1, EmissCatRaffr)
                Else
                    riga.Cells(0).Value = CType(CInt(Leggi("IDcat")) - 1, EmissCatRisc)
                End If

                riga.Cells(1).Value = Leggi("descr").ToString
                riga.Cells(2).Value = CDbl(Leggi("phiEdes")).ToString("0.00")
            End While
            .ClearSelection()

            Leggi.Close()
        End With
    End Sub
    ''' <summary>
    ''' Sets the edited terminal's category and lists the emissTipo types of that category that are
    ''' usable for the current service. Cooling requires bRaffr=1, and heating accepts either
    ''' heating flag. The method then shows only the panels that apply: efficiency and the cooling
    ''' auxiliary combo for cooling. For heating it shows the reflective checkbox for category 1
    ''' with type below 3, the panel group for category 5, and the auxiliary combos for categories 2
    ''' and 7.
    ''' </summary>
    Private Sub CboEmiss_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboEmiss.SelectedIndexChanged
        If CboEmiss.SelectedIndex < 0 Then Exit Sub
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        ' Combo index 0 is the first emissCat row in IDcat order, stored as IDcat 1.
        Emiss.IDcat = CByte(CboEmiss.SelectedIndex + 1)
        cmd = New OleDb.OleDbCommand("SELECT * FROM emissTipo" & _
                                     " WHERE IDcat=" & Emiss.IDcat, connLeto)
        If bServizioEmiss = 3 Then
            cmd.CommandText &= " AND bRaffr=1"
        Else
            cmd.CommandText &= " AND (bRisc0=1 OR bRisc1=1)"
        End If
        cmd.CommandText &= " ORDER BY IDtipo"

        reader = cmd.ExecuteReader

        ' Items are replaced only when the query returns rows. With no rows the combo is simply
        ' hidden and keeps its previous items.
        If reader.HasRows Then
            CboTipo.Items.Clear()

            While reader.Read
                CboTipo.Items.Add(reader("descr").ToString)
            End While

            CboTipo.Visible = True
        Else
            CboTipo.Visible = False
        End If

        reader.Close()


        TxtN.Text = Emiss.N.ToString

        ' All optional panels are hidden first, and each branch below turns on only its own.
        ChkRifl.Visible = False
        PnlPannelli.Visible = False
        If bServizioEmiss = 3 Then
            PnlEtaE.Visible = True
            lblEtaE.Text = Emiss.Eta.ToString
        Else
            PnlEtaE.Visible = False
            If Emiss.IDcat = 1 And Emiss.Btipo < 3 Then
                ChkRifl.Visible = True
            End If
            If Emiss.IDcat = 5 Then
                PnlPannelli.Visible = True

                If Emiss.BpannDisacc = 1 Then
                    ChkPannDisacc.Checked = True
                Else
                    ChkPannDisacc.Checked = False
                End If
            End If
        End If

        pnlWvn.Visible = False

        cboGen.Visible = False
        cboVent.Visible = False
        CboVentRaffr.Visible = False

        ' Auxiliary power is zeroed before the auxiliary combo handler runs. TxtWauxE therefore
        ' shows the value Emiss reports after this reset and the new IndAux.
        Emiss.Waux = 0

        If bServizioEmiss = 3 Then
            pnlWvn.Visible = True
            CboVentRaffr.Visible = True
            ' Calling the combo handler directly copies that combo's current selection into
            ' Emiss.IndAux. If nothing is selected, the handler returns without changes.
            CboVent_SelectedIndexChanged(CboVentRaffr, Nothing)
        Else
            If Emiss.IDcat = 2 Then
                pnlWvn.Visible = True
                cboVent.Visible = True
                CboVent_SelectedIndexChanged(cboVent, Nothing)
            End If

            If Emiss.IDcat = 7 Then
                pnlWvn.Visible = True
                cboGen.Visible = True
                CboVent_SelectedIndexChanged(cboGen, Nothing)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Acts only on the button columns (3 and above) of data rows. The archive ID comes from the
    ''' row header. The terminal is created with service 3 when the stored bServizio is 3 and with 0
    ''' otherwise, then loaded with Apri. Column 3 copies it into the editor, column 4 deletes the
    ''' archive row after confirmation, and column 5 inserts it into the project.
    ''' </summary>
    Private Sub GrdEmissArch_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdEmissArch.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 3 Then Exit Sub

        Dim ID As Integer = CInt(GrdEmissArch.Rows(e.RowIndex).HeaderCell.Value)

        Dim cmd As SQLite.SQLiteCommand
        Dim em As ClsEmissione

        cmd = New SQLite.SQLiteCommand(connUte)
        cmd.CommandText = "SELECT bServizio FROM emiss WHERE ID = " & ID
        If CByte(cmd.ExecuteScalar) = 3 Then
            em = New ClsEmissione(3)
        Else
            em = New ClsEmissione(0)
        End If
        em.Apri(connUte, ID)

        Select Case e.ColumnIndex
            Case 3 'Carica emissione
                ' Any value CaricaTermEmiss puts into the passed controls reaches Emiss through
                ' this form's change handlers, just as typed input does.
                CaricaTermEmiss(em, TxtDescr, CboEmiss, CboTipo, TxtThetaFdes, TxtThetaRdes, TxtPhiEdes, TxtN, TxtB, ChkRifl)
                ' Panel fields apply only to category 5 and auxiliary fields only to categories 2
                ' and 7, matching the panels CboEmiss_SelectedIndexChanged makes visible.
                If em.IDcat = 5 Then
                    CaricaPannEmiss(em, ChkPannDisacc, ChkBdisp, TxtUint, TxtUest, TxtFemb)
                End If

                If em.IDcat = 2 Or em.IDcat = 7 Then
                    CaricaAuxEmiss(em, cboVent, cboGen, TxtWauxE, ChkFunzEmiss)
                End If

            Case 4 'Elimina emissione
                cmd.CommandText = "SELECT descr FROM emiss WHERE ID=" & ID
                ' The description is read only to name the terminal in the confirmation prompt.
                Dim descr As String = cmd.ExecuteScalar.ToString
                If MessageBox.Show(String.Format("Eliminare il terminale '{0}'?", descr), "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

                cmd.CommandText = "DELETE FROM emiss WHERE ID=" & ID
                cmd.ExecuteNonQuery()
                ' The grid is reloaded so the deleted row disappears, keeping the current category
                ' filter.
                CaricaEmissArch()

            Case 5 'Inserisci nel programma
                InsProg(em)
        End Select
    End Sub
    ''' <summary>
    ''' Adds a copy of the terminal to the project list for the current terminal service, matching
    ''' by description. On a match, Cancel stops and No asks for a new description and focuses the
    ''' box. Yes replaces the entry with a copy, asking first if VerEmissProg reports that the
    ''' project uses the terminal.
    ''' </summary>
    Private Sub InsProg(ByRef emi As ClsEmissione)
        Dim elenco As List(Of ClsEmissione)
        Dim ind As Integer = 0 'Indice di emi nella programma, 0 se non c'è. Attenzione, indici partono da 1!

        If bServizioEmiss = 3 Then
            elenco = Prog.edif.EmissRaffr
        Else
            elenco = Prog.edif.EmissRisc
        End If

        Dim descrEmi As String = emi.descr

        ' A match counts only when exactly one entry has the description. With none, or with two
        ' or more equal ones, ind stays 0 and the terminal is appended. Example: with descriptions
        ' A, B, C and emi.descr B, IndexOf gives 1, so ind is 2.
        If elenco.Where(Function(x) x.descr = descrEmi).Count = 1 Then ind = elenco.IndexOf(elenco.Where(Function(x) x.descr = descrEmi)(0)) + 1


        If ind = 0 Then
            ' A clone is stored, so later edits to Emiss (passed ByRef from BtnProg) do not alter
            ' the project entry. The new row is drawn from emi, which at this moment has the same
            ' values.
            elenco.Add(emi.Clone)
            GrdEmissProg.Rows.Add()

            AggRigaEmiss(GrdEmissProg.Rows.Count - 1, emi)
        Else
            Dim rit As DialogResult = MessageBox.Show("Elemento già presente, sovrascrivere?", "Modifica", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If rit = Windows.Forms.DialogResult.Cancel Then Exit Sub

            If rit = Windows.Forms.DialogResult.No Then
                MessageBox.Show("Modificare la descrizione")
                TxtDescr.Focus()
            Else
                Dim VerProg As Boolean
                ' The False call only asks whether the project uses the terminal. The True call
                ' below, made after the entry is replaced, updates the project.
                VerProg = Prog.edif.VerEmissProg(emi, False)
                If VerProg = True Then
                    rit = MessageBox.Show(String.Format("Nel progetto è utilizzato il terminale '{0}'. Il progetto verrà modificato, continuare?", emi.descr), "Modifica", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If rit = Windows.Forms.DialogResult.No Then Exit Sub
                End If

                ' ind is 1-based, so the entry at ind-1 is replaced.
                elenco(ind - 1) = emi.Clone

                If VerProg = True Then
                    ' The wait cursor covers the project update, which runs on the UI thread.
                    Application.UseWaitCursor = True
                    Prog.edif.VerEmissProg(emi, True)
                    Application.UseWaitCursor = False
                    MessageBox.Show("Progetto aggiornato")
                End If

                AggEmissProg()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The type is the combo index + 1. An index of -1, as after clearing, gives 0. The reflective
    ''' checkbox appears only for heating with category 1 and type 1 or 2.
    ''' </summary>
    Private Sub CboTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTipo.SelectedIndexChanged
        Emiss.Btipo = CByte(CboTipo.SelectedIndex + 1)

        ChkRifl.Visible = False
        If bServizioEmiss = 0 Then
            If Emiss.IDcat = 1 And Emiss.Btipo < 3 Then
                ChkRifl.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The row header is the 1-based position set by AggEmissProg, so header 1 is element 0. Column
    ''' 3 loads the project terminal into the editor. Column 4 removes it unless the project uses
    ''' it. Column 5 saves it to the archive.
    ''' </summary>
    Private Sub GrdEmissProg_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdEmissProg.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 3 Then Exit Sub

        Dim elenco As List(Of ClsEmissione)

        If bServizioEmiss = 3 Then
            elenco = Prog.edif.EmissRaffr
        Else
            elenco = Prog.edif.EmissRisc
        End If
        Dim IDemiss As Integer = CInt(GrdEmissProg.Rows(e.RowIndex).HeaderCell.Value)
        ' em is the list element itself, not a copy, and SalvaArch receives it ByRef.
        Dim em As ClsEmissione = elenco(IDemiss - 1)

        Select Case e.ColumnIndex
            Case 3 'Carica emissione
                CaricaTermEmiss(em, TxtDescr, CboEmiss, CboTipo, TxtThetaFdes, TxtThetaRdes, TxtPhiEdes, TxtN, TxtB, ChkRifl)
                If em.IDcat = 5 Then
                    CaricaPannEmiss(em, ChkPannDisacc, ChkBdisp, TxtUint, TxtUest, TxtFemb)
                End If

                If em.IDcat = 2 Or em.IDcat = 7 Then
                    CaricaAuxEmiss(em, cboVent, cboGen, TxtWauxE, ChkFunzEmiss)
                End If

            Case 4 'Elimina emissione
                If Prog.edif.VerEmissProg(em, False) = True Then
                    MessageBox.Show(String.Format("Nel progetto è utilizzato il terminale di emissione '{0}'. Impossibile eliminarlo.", em.descr), "Elimina", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If MessageBox.Show(String.Format("Eliminare il terminale '{0}?", em.descr), "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

                ' The grid is rebuilt after removal, so the row headers renumber and stay aligned
                ' with list positions.
                elenco.RemoveAt(IDemiss - 1)
                AggEmissProg()

            Case 5 'Salva emissione
                SalvaArch(em)
        End Select
    End Sub
    ''' <summary>
    ''' Writes the terminal to the archive table emiss, keyed by description. If a row with that
    ''' description exists, it is overwritten after confirmation and keeps its ID. Otherwise the new
    ''' ID is MAX(ID)+1. The lookup ignores bServizio, so a match of either service counts.
    ''' </summary>
    Private Sub SalvaArch(ByRef emi As ClsEmissione)

        Dim ID As Integer
        Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM emiss WHERE descr=@descr", connUte)
        cmd.Parameters.AddWithValue("@descr", emi.descr)
        Dim reader As SQLite.SQLiteDataReader

        Try
            reader = cmd.ExecuteReader
            If reader.HasRows = True Then
                If MessageBox.Show("Elemento già presente, sovrascrivere?", "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    reader.Close()
                    Exit Sub
                End If

                ' When several rows share the description, only the first row's ID is used.
                reader.Read()
                ID = CInt(reader("ID"))
                reader.Close()
            Else
                reader.Close()

                ' Example: IDs 1 to 7 present gives 8. On an empty table MAX(ID) is NULL, the
                ' integer conversion throws, and the fallback below gives ID 1.
                cmd.CommandText = "SELECT MAX(ID) FROM emiss"
                Try
                    ID = CInt(cmd.ExecuteScalar) + 1
                Catch ex As Exception
                    ID = 1
                End Try
            End If

        Catch ex As Exception
            ' Any failure of the description lookup also leaves ID 1 for Salva.
            ID = 1
        End Try

        emi.Salva(connUte, ID)
        CaricaEmissArch()
    End Sub
    ''' <summary>
    ''' Both terminal service radio buttons share this handler. It acts only for the button turning
    ''' on, because the one turning off also raises CheckedChanged. The Tag holds the service code.
    ''' A fresh Emiss for that service replaces the current one, discarding unsaved input, before
    ''' the lists reload.
    ''' </summary>
    Private Sub RbtBserv_CheckedChanged(sender As Object, e As EventArgs) Handles RbtBservRaffr.CheckedChanged, RbtBservRisc.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)

        If rb.Checked Then
            bServizioEmiss = CByte(rb.Tag)
            Emiss = New ClsEmissione(bServizioEmiss)
            CaricaEmiss()
        End If
    End Sub
    ''' <summary>
    ''' Shared by the three auxiliary combos. IndAux is the 1-based selection, plus 10 when the
    ''' combo's Tag is 1. So index 2 gives 13 in such a combo and 3 in the others. Writing TxtWauxE
    ''' raises its TextChanged handler, which stores the parsed text back into Waux.
    ''' </summary>
    Private Sub CboVent_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGen.SelectedIndexChanged, cboVent.SelectedIndexChanged, CboVentRaffr.SelectedIndexChanged
        Dim c As ComboBox = CType(sender, ComboBox)

        If c.SelectedIndex < 0 Then Exit Sub

        Emiss.IndAux = CByte(c.SelectedIndex + 1)
        If CByte(c.Tag) = 1 Then
            Emiss.IndAux += 10
        End If

        TxtWauxE.Text = Emiss.Waux.ToString
    End Sub
    ''' <summary>
    ''' InsProg stores a clone, so Emiss stays the editor's working object after insertion.
    ''' </summary>
    Private Sub BtnProg_Click(sender As Object, e As EventArgs) Handles BtnProg.Click
        InsProg(Emiss)
    End Sub
    Private Sub BtnSalva_Click(sender As Object, e As EventArgs) Handles BtnSalva.Click
        SalvaArch(Emiss)

        CaricaEmissArch()
    End Sub
    ''' <summary>
    ''' When checked, BcalcPhiPn is 1, the PnlB inputs are shown, and the power box becomes
    ''' read-only and displays Emiss.PhiPn. Setting that text raises TxtPhiEdes_TextChanged, so
    ''' PhiPn is written back at the two-decimal precision shown. When unchecked, the power is typed
    ''' by hand.
    ''' </summary>
    Private Sub ChkCalc_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCalc.CheckedChanged
        If ChkCalc.Checked = True Then
            Emiss.BcalcPhiPn = 1

            PnlB.Visible = True

            TxtPhiEdes.Text = Emiss.PhiPn.ToString("0.00")

            TxtPhiEdes.ReadOnly = True
        Else
            Emiss.BcalcPhiPn = 0

            PnlB.Visible = False
            TxtPhiEdes.ReadOnly = False
        End If
    End Sub
    ''' <summary>
    ''' The description is kept in sync on every keystroke, because InsProg and SalvaArch match
    ''' elements by it.
    ''' </summary>
    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles TxtDescr.TextChanged
        Emiss.descr = TxtDescr.Text
    End Sub
    ''' <summary>
    ''' Flags are stored as bytes 1 or 0 rather than as booleans.
    ''' </summary>
    Private Sub ChkRifl_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRifl.CheckedChanged
        If ChkRifl.Checked = True Then
            Emiss.Brifl = 1
        Else
            Emiss.Brifl = 0
        End If
    End Sub
    Private Sub ChkPannDisacc_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPannDisacc.CheckedChanged
        If ChkPannDisacc.Checked = True Then
            Emiss.BpannDisacc = 1
        Else
            Emiss.BpannDisacc = 0
        End If
    End Sub
    ''' <summary>
    ''' PnlU is shown only while this box is checked, together with the flag.
    ''' </summary>
    Private Sub ChkBdisp_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBdisp.CheckedChanged
        If ChkBdisp.Checked Then
            Emiss.BpannDisp = 1
            PnlU.Visible = True
        Else
            Emiss.BpannDisp = 0
            PnlU.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Val reads the leading number of the text after VirgPunto, giving 0 for empty or non-numeric
    ''' text. Femb is then redisplayed from Emiss with three decimals.
    ''' </summary>
    Private Sub TxtUint_TextChanged(sender As Object, e As EventArgs) Handles TxtUint.TextChanged
        Emiss.Uint = Val(VirgPunto(TxtUint.Text))
        TxtFemb.Text = Emiss.Femb.ToString("0.000")
    End Sub
    Private Sub TxtUest_TextChanged(sender As Object, e As EventArgs) Handles TxtUest.TextChanged
        Emiss.Uest = Val(VirgPunto(TxtUest.Text))
        TxtFemb.Text = Emiss.Femb.ToString("0.000")
    End Sub
    ''' <summary>
    ''' Val returns 0 for an empty box, so clearing the text zeroes the auxiliary power.
    ''' </summary>
    Private Sub TxtWauxE_TextChanged(sender As Object, e As EventArgs) Handles TxtWauxE.TextChanged
        Emiss.Waux = Val(VirgPunto(TxtWauxE.Text))
    End Sub
    Private Sub ChkFunzEmiss_CheckedChanged(sender As Object, e As EventArgs) Handles ChkFunzEmiss.CheckedChanged
        If ChkFunzEmiss.Checked Then
            Emiss.Bfunz = 1
        Else
            Emiss.Bfunz = 0
        End If
    End Sub
    ''' <summary>
    ''' Every temperature change redisplays PhiPn, and TxtPhiEdes_TextChanged then stores the
    ''' rounded text back into Emiss.
    ''' </summary>
    Private Sub TxtThetaFdes_TextChanged(sender As Object, e As EventArgs) Handles TxtThetaFdes.TextChanged
        Emiss.ThetaWFdes = Val(VirgPunto(TxtThetaFdes.Text))
        TxtPhiEdes.Text = Emiss.PhiPn.ToString("0.00")
    End Sub
    Private Sub TxtThetaRdes_TextChanged(sender As Object, e As EventArgs) Handles TxtThetaRdes.TextChanged
        Emiss.ThetaWRdes = Val(VirgPunto(TxtThetaRdes.Text))
        TxtPhiEdes.Text = Emiss.PhiPn.ToString("0.00")
    End Sub
    ''' <summary>
    ''' Femb is read on KeyUp, not TextChanged. The redisplay done by the TxtUint and TxtUest
    ''' handlers therefore does not write the formatted value back into Femb; only typing does.
    ''' </summary>
    Private Sub TxtFemb_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtFemb.KeyUp
        Emiss.Femb = Val(VirgPunto(TxtFemb.Text))
    End Sub
    ''' <summary>
    ''' This handler runs for both typed input and every programmatic redisplay of the power box.
    ''' </summary>
    Private Sub TxtPhiEdes_TextChanged(sender As Object, e As EventArgs) Handles TxtPhiEdes.TextChanged
        Emiss.PhiPn = Val(VirgPunto(TxtPhiEdes.Text))
    End Sub
    ''' <summary>
    ''' The power box is refreshed from N only while the calculated-power option is on. Otherwise
    ''' the typed power is left alone.
    ''' </summary>
    Private Sub TxtN_TextChanged(sender As Object, e As EventArgs) Handles TxtN.TextChanged
        Emiss.N = Val(VirgPunto(TxtN.Text))

        If Emiss.BcalcPhiPn = 1 Then
            TxtPhiEdes.Text = Emiss.PhiPn.ToString("0.00")
        End If
    End Sub
    ''' <summary>
    ''' Unlike TxtN, this box refreshes the power whether or not calculation is enabled.
    ''' </summary>
    Private Sub TxtB_TextChanged(sender As Object, e As EventArgs) Handles TxtB.TextChanged
        Emiss.B = Val(VirgPunto(TxtB.Text))
        TxtPhiEdes.Text = Emiss.PhiPn.ToString("0.00")
    End Sub
    ''' <summary>
    ''' Each character typed into the numeric boxes is replaced by what Reali returns for it.
    ''' </summary>
    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtB.KeyPress, TxtN.KeyPress, TxtPhiEdes.KeyPress, TxtThetaRdes.KeyPress, TxtThetaFdes.KeyPress, TxtFemb.KeyPress, TxtUest.KeyPress, TxtUint.KeyPress, TxtWauxE.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub
    Private Sub GrdEmissProg_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdEmissProg.CellContentClick

    End Sub
#End Region

#Region "Generatori"
    ''' <summary>
    ''' The three generator service radio buttons share this handler. It acts only for the button
    ''' being checked, whose Tag becomes the service code.
    ''' </summary>
    Private Sub RbtBgen_CheckedChanged(sender As Object, e As EventArgs) Handles RbtBgenAcs.CheckedChanged, RbtBgenRaffr.CheckedChanged, RbtBgenRisc.CheckedChanged
        Dim rb As RadioButton = CType(sender, RadioButton)

        If rb.Checked Then
            bServizio = CByte(rb.Tag)
            CaricaGen()
        End If
    End Sub
    ''' <summary>
    ''' Fills the archive filter combo and the project category combo from genCat. The filter combo
    ''' starts with an "all" item of index 0. Each ClsCboItem carries its IDcat, which serves both
    ''' as the archive filter and as the category of generator to create. The same item objects are
    ''' added to both combos.
    ''' </summary>
    Private Sub CaricaGen()
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim comboItem As ClsCboItem

        CboArchGen.Items.Clear()
        CboProgGen.Items.Clear()

        comboItem = New ClsCboItem("Tutti i generatori", 0)

        CboArchGen.Items.Add(comboItem)

        Dim Sql As String = "SELECT * FROM genCat WHERE bServizio=" & bServizio
        ' Below 3, rows with bServizio=2 are added. Example: service 1 gives "WHERE bServizio=1 OR
        ' bServizio=2 ORDER BY IDcat", while service 3 gives only its own rows.
        If bServizio < 3 Then Sql &= " OR bServizio=2"
        Sql &= " ORDER BY IDcat"
        cmd = New OleDb.OleDbCommand(Sql, connLeto)

        reader = cmd.ExecuteReader

        While reader.Read
            comboItem = New ClsCboItem(reader("descr").ToString, CInt(reader("IDcat")))
            CboArchGen.Items.Add(comboItem)
            CboProgGen.Items.Add(comboItem)
        End While

        reader.Close()

        CboArchGen.SelectedIndex = 0
        CboArchGen_SelectedIndexChanged(Nothing, Nothing)

        ' A sole category is preselected, which enables the add button through
        ' CboProgGen_SelectedIndexChanged. With several categories, the user must pick one.
        If CboProgGen.Items.Count = 1 Then CboProgGen.SelectedIndex = 0

        AggGenProg()
    End Sub
    ''' <summary>
    ''' Service 1 uses GenAcs, 3 uses GenRaffr, and any other code uses GenRisc. BtnAggGen_Click and
    ''' GrdGen_CellClick repeat this same mapping.
    ''' </summary>
    Private Sub AggGenProg()
        GrdGenProg.Rows.Clear()

        Dim elenco As List(Of ClsGeneratore)

        Select Case bServizio
            Case 1
                elenco = Prog.edif.GenAcs
            Case 3
                elenco = Prog.edif.GenRaffr
            Case Else
                elenco = Prog.edif.GenRisc
        End Select


        For Each gen In elenco
            GrdGenProg.Rows.Add()
            AggRigaGen(GrdGenProg.Rows.Count - 1, gen)
        Next

        GrdGenProg.ClearSelection()
    End Sub

    ''' <summary>
    ''' Lists archive generators for the exact current service, filtered by catGen unless IDcat is
    ''' 0. Unlike the category query, it does not include rows stored with code 2. Row headers hold
    ''' archive IDs, and columns 3 to 5 get their button captions here.
    ''' </summary>
    Private Sub AggGenArch(IDcat As Integer)
        With GrdGenArch

            .Rows.Clear()


            Dim cmd As New SQLite.SQLiteCommand(connUte)
            If IDcat = 0 Then
                cmd.CommandText = "SELECT * FROM generatori WHERE bServizio=" & bServizio & " ORDER BY ID"
                .Columns(0).Visible = True
            Else
                cmd.CommandText = "SELECT * FROM generatori WHERE bServizio=" & bServizio & " AND catGen=" & IDcat & " ORDER BY ID"
                .Columns(0).Visible = False
            End If


            Dim Leggi As SQLite.SQLiteDataReader

            ' If the query throws, the method returns with the grid already cleared.
            Try
                Leggi = cmd.ExecuteReader
            Catch ex As Exception
                Exit Sub
            End Try


            While Leggi.Read
                .Rows.Add()
                With .Rows(.Rows.Count - 1)
                    .HeaderCell.Value = Leggi("ID").ToString
                    .Cells(0).Value = SnomeGen(CInt(Leggi("catGen")))
                    .Cells(1).Value = Leggi("descr").ToString
                    .Cells(2).Value = CDbl(Leggi("phiPn")).ToString("0.00")
                    .Cells(3).Value = "Modifica"
                    .Cells(4).Value = "Elimina"
                    .Cells(5).Value = "Inserisci"
                End With

            End While

            Leggi.Close()

            .ClearSelection()
        End With
    End Sub
    ''' <summary>
    ''' The row header is the 1-based list position that GrdGen_CellClick converts back with id - 1.
    ''' </summary>
    Private Sub AggRigaGen(indRiga As Integer, ByRef gen As ClsGeneratore)
        With GrdGenProg.Rows(indRiga)
            .HeaderCell.Value = (indRiga + 1).ToString

            .Cells(0).Value = SnomeGen(gen.CatGen)
            .Cells(1).Value = gen.descr
            .Cells(2).Value = gen.PhiPn.ToString("0.00")
        End With
    End Sub
    ''' <summary>
    ''' indice is 0 for the "all" item and the category ID for the others.
    ''' </summary>
    Private Sub CboArchGen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboArchGen.SelectedIndexChanged
        If CboArchGen.SelectedIndex >= 0 Then
            AggGenArch(CType(CboArchGen.SelectedItem, ClsCboItem).indice)
        End If
    End Sub
    ''' <summary>
    ''' Creates a blank generator of the class for the selected category. Category 2 picks the
    ''' cooling or the heating heat pump class by service, and -1 picks the water heater. The method
    ''' opens the editor through ModGen and appends the result to the service's project list unless
    ''' the editor left the description empty.
    ''' </summary>
    Private Sub BtnAggGen_Click(sender As Object, e As EventArgs) Handles BtnAggGen.Click
        ' The button is enabled only while CboProgGen has a selection, so SelectedItem is cast
        ' directly.
        Dim IDcatGen As Integer = CType(CboProgGen.SelectedItem, ClsCboItem).indice
        Dim gen As ClsGeneratore

        If IDcatGen = 0 Then
            MessageBox.Show("Selezionare il tipo di generatore")
            Exit Sub
        End If

        Select Case IDcatGen
            Case 1
                gen = New ClsCaldaia(bServizio)

            Case 2
                If bServizio = ClsGeneratore.enumServ.raffr Then
                    gen = New ClsPompaC
                Else
                    gen = New ClsPompaH(bServizio)
                End If
            Case 3
                gen = New ClsBiomasse(bServizio)
            Case 4
                gen = New ClsCogeneratore(bServizio)
            Case 5
                gen = New ClsTelerisc(bServizio)
            Case 6
                gen = New ClsSolTerm(bServizio)
            Case 7
                gen = New ClsEmissDir
            Case -1
                gen = New ClsScaldaAcqua
            Case Else
                gen = Nothing
        End Select

        ' ModGen takes gen ByRef and replaces it with the edited copy. An empty description is how
        ' it reports that the editor produced no result.
        ModGen(gen)
        If gen.descr = "" Then Exit Sub


        Select Case bServizio
            Case 1
                Prog.edif.GenAcs.Add(gen)
            Case 3
                Prog.edif.GenRaffr.Add(gen)
            Case Else
                Prog.edif.GenRisc.Add(gen)
        End Select

        AggGenProg()
    End Sub
    ''' <summary>
    ''' Opens the modal editor matching the category and hands it a clone, so the caller's object is
    ''' untouched during editing. If the form's object comes back with an empty description,
    ''' gen.descr is cleared. Otherwise gen becomes a clone of the edited object and reaches the
    ''' caller through ByRef. Each editor is a default form instance, closed and disposed
    ''' afterwards.
    ''' </summary>
    Private Sub ModGen(ByRef gen As ClsGeneratore)
        Select Case gen.CatGen
            ' Boiler and biomass share one editor. The biomass case is cast and cloned as
            ' ClsBiomasse both ways, so the subclass survives the round trip.
            Case ClsGeneratore.EnumCatGen.caldaia, ClsGeneratore.EnumCatGen.biomasse 'Caldaia
                With FrmCaldProg
                    If gen.CatGen = ClsGeneratore.EnumCatGen.biomasse Then
                        .cald = CType(gen, ClsBiomasse).Clone
                    Else
                        .cald = CType(gen, ClsCaldaia).Clone
                    End If
                    .ShowDialog()
                    If .cald.descr = "" Then
                        gen.descr = ""
                    Else
                        If gen.CatGen = ClsGeneratore.EnumCatGen.biomasse Then
                            gen = (CType(.cald, ClsBiomasse).Clone)
                        Else
                            gen = .cald.Clone
                        End If
                    End If
                    .Close()
                    .Dispose()
                End With
            Case ClsGeneratore.EnumCatGen.PompaCalore 'PDC
                ' Heat pumps use different classes and editors for cooling and for heating or hot
                ' water.
                If bServizio = ClsGeneratore.enumServ.raffr Then
                    With FrmPompaCprog
                        .pdc = CType(gen, ClsPompaC).Clone
                        .ShowDialog()
                        If .pdc.descr = "" Then
                            gen.descr = ""
                        Else
                            gen = .pdc.Clone
                        End If
                        .Close()
                        .Dispose()
                    End With
                Else
                    With FrmPompaHprog
                        .pdc = CType(gen, ClsPompaH).Clone
                        .ShowDialog()
                        If .pdc.descr = "" Then
                            gen.descr = ""
                        Else
                            gen = .pdc.Clone
                        End If
                        .Close()
                        .Dispose()
                    End With
                End If

            Case ClsGeneratore.EnumCatGen.cogeneratore
                With FrmCogenProg
                    .cog = CType(gen, ClsCogeneratore).Clone
                    .ShowDialog()
                    If .cog.descr = "" Then
                        gen.descr = ""
                    Else
                        gen = .cog.Clone
                    End If
                    .Close()
                    .Dispose()
                End With

            Case ClsGeneratore.EnumCatGen.Telerisc 'TeleRisc
                With FrmTeleRiscProg
                    .tr = CType(gen, ClsTelerisc).Clone
                    .ShowDialog()
                    If .tr.descr = "" Then
                        gen.descr = ""
                    Else
                        gen = .tr.Clone
                    End If
                    .Close()
                    .Dispose()
                End With

            Case ClsGeneratore.EnumCatGen.SolTerm
                With FrmSolTermProg
                    .st = CType(gen, ClsSolTerm).Clone
                    .ShowDialog()
                    If .st.descr = "" Then
                        gen.descr = ""
                    Else
                        gen = .st.Clone
                    End If
                    .Close()
                    .Dispose()
                End With
            Case ClsGeneratore.EnumCatGen.EmissDir
                With FrmEmissDirProg
                    .ed = CType(gen, ClsEmissDir).Clone
                    .ShowDialog()
                    If .ed.descr = "" Then
                        gen.descr = ""
                    Else
                        gen = .ed.Clone
                    End If
                    .Close()
                    .Dispose()
                End With
            Case ClsGeneratore.EnumCatGen.ScaldaAcqua 'Scaldaacqua
                With FrmScaldaAcquaProg
                    .scld = CType(gen, ClsScaldaAcqua).Clone
                    .ShowDialog()
                    If .scld.descr = "" Then
                        gen.descr = ""
                    Else
                        gen = .scld.Clone
                    End If
                    .Close()
                    .Dispose()
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Disabling the button when there is no selection protects the direct SelectedItem cast in
    ''' BtnAggGen_Click.
    ''' </summary>
    Private Sub CboProgGen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboProgGen.SelectedIndexChanged
        If CboProgGen.SelectedIndex < 0 Then
            BtnAggGen.Enabled = False
        Else
            BtnAggGen.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Shared by both generator grids. The grid's Tag tells them apart: 0 is the project grid, any
    ''' other value the archive. Column 3 edits the generator and stores it back on the same side.
    ''' Column 4 deletes it. Column 5 copies it to the other side. Both grids are reloaded at the
    ''' end, including on paths where nothing changed.
    ''' </summary>
    Private Sub GrdGen_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdGenProg.CellClick, GrdGenArch.CellClick
        If e.RowIndex < 0 Or e.ColumnIndex < 3 Then Exit Sub

        Dim grd As DataGridView = CType(sender, DataGridView)
        Dim IsArch As Byte = CByte(grd.Tag)
        Dim elenco As New List(Of ClsGeneratore)

        Select Case bServizio
            Case 1
                elenco = Prog.edif.GenAcs
            Case 3
                elenco = Prog.edif.GenRaffr
            Case Else
                elenco = Prog.edif.GenRisc
        End Select

        Dim gen As ClsGeneratore
        ' In the project grid the header is a 1-based list position. In the archive grid it is an
        ' archive ID.
        Dim id As Integer = CInt(grd.Rows(e.RowIndex).HeaderCell.Value)

        If IsArch = 0 Then
            ' A clone is edited, so the project entry changes only when it is explicitly stored
            ' back.
            gen = elenco(id - 1).Clone
        Else
            Dim cmdR As New SQLite.SQLiteCommand("SELECT * FROM generatori WHERE ID=" & id, connUte)
            Dim reader As SQLite.SQLiteDataReader = cmdR.ExecuteReader
            reader.Read()

            ' The stored catGen chooses the class, and each Apri call loads the row for this ID.
            Select Case CInt(reader("catGen"))
                Case 1 'Caldaia
                    gen = New ClsCaldaia(bServizio)
                    ' Boiler and biomass pass a different trailing argument to Apri, 0 and 1, and
                    ' the Salva calls below use the same pair.
                    CType(gen, ClsCaldaia).Apri(connUte, 0, id, 0)
                Case 2 'PDC
                    If bServizio = ClsGeneratore.enumServ.raffr Then
                        gen = New ClsPompaC
                        CType(gen, ClsPompaC).Apri(connUte, 0, id)
                    Else
                        gen = New ClsPompaH(bServizio)
                        CType(gen, ClsPompaH).Apri(connUte, 0, id)
                    End If
                Case 3
                    gen = New ClsBiomasse(bServizio)
                    CType(gen, ClsBiomasse).Apri(connUte, 0, id, 1)
                Case 4 'Cogeneratore
                    gen = New ClsCogeneratore(bServizio)
                    CType(gen, ClsCogeneratore).Apri(connUte, 0, id)
                Case 5 'TeleRisc
                    gen = New ClsTelerisc(bServizio)
                    CType(gen, ClsTelerisc).Apri(connUte, 0, id)
                Case 6 'Solare termico
                    gen = New ClsSolTerm(bServizio)
                    CType(gen, ClsSolTerm).Apri(connUte, 0, id)
                Case 7
                    gen = New ClsEmissDir
                    CType(gen, ClsEmissDir).Apri(connUte, 0, id)
                Case -1
                    gen = New ClsScaldaAcqua
                    CType(gen, ClsScaldaAcqua).Apri(connUte, 0, id)
                Case Else
                    gen = New ClsGeneratore(bServizio)
            End Select
            reader.Close()
        End If

        Select Case e.ColumnIndex
            Case 3
                ModGen(gen)

                If gen.descr = "" Then Exit Sub

                ' From here id is reused. It becomes the 1-based match position in the project
                ' list, or the archive ID to write.
                id = 0

                If IsArch = 0 Then
                    For i = 0 To elenco.Count - 1
                        ' A project entry matches only when both the description and the category
                        ' are equal.
                        If elenco(i).descr = gen.descr And elenco(i).CatGen = gen.CatGen Then
                            id = i + 1
                            Exit For
                        End If
                    Next

                    If id = 0 Then 'Aggiunge nuovo
                        elenco.Add(gen.Clone)
                    Else 'L'elemento è già presente
                        ' Yes overwrites the entry and has VerGenProg update the project. No gives
                        ' the copy a name from NomeGen and appends it. Cancel leaves the list
                        ' unchanged.
                        Dim rit As DialogResult = MessageBox.Show("Generatore già presente, sovrascrivere?", "Modifica", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        If rit = Windows.Forms.DialogResult.Yes Then
                            elenco(id - 1) = gen.Clone
                            Prog.edif.VerGenProg(gen, True)
                        ElseIf rit = Windows.Forms.DialogResult.No Then
                            gen.descr = NomeGen(gen.descr, bServizio, IsArch)
                            elenco.Add(gen.Clone)
                        End If
                    End If
                Else 'Archvio
                    ' An archive duplicate is a row with the same description and catGen. The
                    ' service is not part of the match.
                    Dim cmdR As New SQLite.SQLiteCommand("SELECT * FROM generatori WHERE descr = @descr AND catGen=" & gen.CatGen, connUte)
                    cmdR.Parameters.AddWithValue("@descr", gen.descr)
                    Dim reader As SQLite.SQLiteDataReader = cmdR.ExecuteReader
                    If reader.HasRows = True Then
                        reader.Read()
                        id = CInt(reader("ID"))

                        Dim rit As DialogResult = MessageBox.Show("Generatore già presente, sovrascrivere?", "Modifica", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        If rit = Windows.Forms.DialogResult.Cancel Then
                            reader.Close()
                            Exit Sub
                        End If

                        ' Yes keeps the found ID, so Salva writes over that row. No renames the
                        ' generator and resets id, so a new row is created.
                        If rit = Windows.Forms.DialogResult.No Then
                            gen.descr = NomeGen(gen.descr, bServizio, IsArch)
                            id = 0
                        End If
                    End If
                    reader.Close()

                    If id = 0 Then
                        ' MAX(ID)+1 gives the next ID. On an empty table the NULL result throws,
                        ' and id becomes 1.
                        cmdR.CommandText = "SELECT MAX(ID) FROM generatori"
                        Try
                            id = CInt(cmdR.ExecuteScalar) + 1
                        Catch ex As Exception
                            id = 1
                        End Try
                    End If

                    ' Salva is dispatched on the concrete class, with the same extra arguments
                    ' Apri used when loading.
                    Select Case gen.CatGen
                        Case ClsGeneratore.EnumCatGen.caldaia 'Caldaia
                            CType(gen, ClsCaldaia).Salva(connUte, 0, id, 0)
                        Case ClsGeneratore.EnumCatGen.PompaCalore
                            If bServizio = ClsGeneratore.enumServ.raffr Then 'Pdc
                                CType(gen, ClsPompaC).Salva(connUte, 0, id)
                            Else
                                CType(gen, ClsPompaH).Salva(connUte, 0, id)
                            End If
                        Case ClsGeneratore.EnumCatGen.biomasse 'Biomasse
                            CType(gen, ClsBiomasse).Salva(connUte, 0, id, 1)
                        Case ClsGeneratore.EnumCatGen.cogeneratore
                            CType(gen, ClsCogeneratore).Salva(connUte, 0, id)
                        Case ClsGeneratore.EnumCatGen.Telerisc
                            CType(gen, ClsTelerisc).Salva(connUte, 0, id)
                        Case ClsGeneratore.EnumCatGen.SolTerm
                            CType(gen, ClsSolTerm).Salva(connUte, 0, id)
                        Case ClsGeneratore.EnumCatGen.EmissDir
                            CType(gen, ClsEmissDir).Salva(connUte, 0, id)
                        Case ClsGeneratore.EnumCatGen.ScaldaAcqua
                            CType(gen, ClsScaldaAcqua).Salva(connUte, 0, id)
                    End Select
                End If

            ' A project entry in use by the project cannot be deleted. An archive row only needs
            ' confirmation. Here id is still the row-header value.
            Case 4 'Elimina
                If IsArch = 0 Then
                    If Prog.edif.VerGenProg(gen, False) = True Then
                        MessageBox.Show(String.Format("Nel progetto è utilizzato il generatore '{0}'. Impossibile eliminarlo.", gen.descr), "Elimina", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
                If MessageBox.Show(String.Format("Eliminare il generatore '{0}'?", gen.descr), "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

                If IsArch = 0 Then
                    ' The later AggGenProg rebuild renumbers the headers after removal.
                    elenco.RemoveAt(id - 1)
                Else
                    Dim cmdR As New SQLite.SQLiteCommand("DELETE FROM generatori WHERE ID=" & id, connUte)
                    Try
                        ' A failed delete is ignored, and the archive reload at the end shows
                        ' whatever rows remain.
                        cmdR.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                End If

            ' A project row is saved to the archive, matched by description and category. An
            ' archive row is appended to the project list as a copy, with no duplicate check.
            Case 5 'Salva archvio
                If IsArch = 0 Then
                    ' Lookup by description and category, as in the edit path.
                    Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM generatori WHERE descr=@descr AND catGen=@catGen", connUte)
                    cmd.Parameters.AddWithValue("@descr", gen.descr)
                    cmd.Parameters.AddWithValue("@catGen", gen.CatGen)

                    Try
                        Dim reader As SQLite.SQLiteDataReader = cmd.ExecuteReader
                        If reader.HasRows = True Then
                            reader.Read()
                            id = CInt(reader("ID"))
                            reader.Close()

                            Dim rit As DialogResult = MessageBox.Show("Generatore già presente, sovrascrivere?", "Modifica", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            If rit = Windows.Forms.DialogResult.Cancel Then Exit Sub

                            If rit = Windows.Forms.DialogResult.No Then
                                ' NomeGen gets 1 here because the renamed copy goes to the
                                ' archive.
                                gen.descr = NomeGen(gen.descr, bServizio, 1)

                                cmd.CommandText = "SELECT MAX(ID) FROM generatori"
                                ' MAX(ID) cannot be NULL here, because a matching row was just
                                ' found.
                                id = CInt(cmd.ExecuteScalar) + 1
                            End If
                        Else
                            reader.Close()

                            cmd.CommandText = "SELECT MAX(ID) FROM generatori"
                            ' On an empty table the conversion throws, and the handler below sets
                            ' id to 1.
                            id = CInt(cmd.ExecuteScalar) + 1
                        End If
                    Catch ex As Exception
                        ' Any failure in the lookup or the ID query leaves id at 1 for Salva.
                        id = 1
                    End Try

                    Select Case gen.CatGen
                        Case ClsGeneratore.EnumCatGen.caldaia 'Caldaia
                            CType(gen, ClsCaldaia).Salva(connUte, 0, id, 0)
                        Case ClsGeneratore.EnumCatGen.PompaCalore
                            If bServizio = ClsGeneratore.enumServ.raffr Then 'Pdc
                                CType(gen, ClsPompaC).Salva(connUte, 0, id)
                            Else
                                CType(gen, ClsPompaH).Salva(connUte, 0, id)
                            End If
                        Case ClsGeneratore.EnumCatGen.biomasse 'Biomasse
                            CType(gen, ClsBiomasse).Salva(connUte, 0, id, 1)
                        Case ClsGeneratore.EnumCatGen.cogeneratore
                            CType(gen, ClsCogeneratore).Salva(connUte, 0, id)
                        Case ClsGeneratore.EnumCatGen.Telerisc
                            CType(gen, ClsTelerisc).Salva(connUte, 0, id)
                        Case ClsGeneratore.EnumCatGen.SolTerm
                            CType(gen, ClsSolTerm).Salva(connUte, 0, id)
                        Case ClsGeneratore.EnumCatGen.EmissDir
                            CType(gen, ClsEmissDir).Salva(connUte, 0, id)
                        Case ClsGeneratore.EnumCatGen.ScaldaAcqua
                            CType(gen, ClsScaldaAcqua).Salva(connUte, 0, id)
                    End Select


                Else
                    elenco.Add(gen.Clone)
                End If
        End Select

        AggGenProg()

        ' The archive grid is reloaded with the filter currently selected in CboArchGen, so the
        ' user's view is kept.
        Dim idGen As Integer = CType(CboArchGen.SelectedItem, ClsCboItem).indice
        AggGenArch(idGen)
    End Sub
    Private Sub GrdGenArch_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdGenArch.CellContentClick

    End Sub

    Private Sub GrdGenProg_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdGenProg.CellContentClick

    End Sub
#End Region

End Class
