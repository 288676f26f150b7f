' Edits the climate data held in Prog.Clima. The user either picks a province and municipality
' from the ConnCli archive, or a location from the user archive on ConnCliUte. Coordinates,
' altitude and time zone are typed into text boxes and written to Prog.Clima, and a grid shows the
' monthly list Prog.Clima.Mesi. Changes go from the combo and text handlers into Prog.Clima, and
' ScriviCoord and ScriviDatiStag then copy the resulting values back into the boxes and labels.
' Radio buttons in grpClima pick the mode by their Tag: in standard mode the grid is read-only, in
' user mode it can be edited. Activated rebuilds the whole selection each time the form gains
' focus.
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Linq
Imports torvemex.base
Imports torvemex.base.ClsUtil
Imports System.ComponentModel

Public Class FrmClima
    ''' <summary>
    ''' Starts True so the mode radio buttons do nothing while the form is being built. The first
    ''' Activated clears it before it sets those buttons, so their handlers do run there, and
    ''' nothing sets it back.
    ''' </summary>
    Private bLoading As Boolean = True

    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.

        ' Aggiungere le eventuali istruzioni del costruttore dopo la chiamata a InitializeComponent().
        InitializeComponent()
        Inizializza(Me)

        CaricaProv()
        CaricaLocalita()
        ' Left edge is the grid's left plus the row headers plus three widths of column 0. This
        ' lines the label up with column 3, the first Irr column, as long as Te, Press and Urel
        ' share one width.
        lblIrrOra.Left = grdCli.Left + grdCli.RowHeadersWidth + grdCli.Columns(0).Width * 3

        With CboFuso.Items
            .Clear()
            ' Index 0 to 24 holds offsets -12 to +12, so index = offset + 12. The format "+0;-0;0"
            ' shows 3 as "+3", -5 as "-5" and zero as "0".
            For n As Integer = -12 To 12
                .Add(n.ToString("+0;-0;0"))
            Next
        End With

        With grdCli
            ' Only the designer's columns are shown, and they are linked to properties by name
            ' below. Row 0 of the list is hidden later and rows 1 to 12 are the months.
            .AutoGenerateColumns = False

            .DataSource = Prog.Clima.Mesi

            .Columns(0).DataPropertyName = "Te"
            .Columns(1).DataPropertyName = "Press"
            .Columns(2).DataPropertyName = "Urel"
            ' Columns 3 to 11 take Irr0 to Irr8: for example n = 4 gives column 7 bound to "Irr4".
            For n As Integer = 0 To 8
                .Columns(3 + n).DataPropertyName = $"Irr{n}"
            Next
            .Columns(12).DataPropertyName = "IrrDiff"
            .Columns(13).DataPropertyName = "Tsky"
        End With

        ' Attached by hand only at the end of the constructor, so these two handlers are not
        ' active while the combos are first filled.
        AddHandler cboComune.SelectedIndexChanged, AddressOf CboComune_SelectedIndexChanged
        AddHandler cboLoc.SelectedIndexChanged, AddressOf CboLoc_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Each entry keeps the province ID and the text "sigla - prov". Other handlers read the
    ''' province code back as the first two characters of the entry's string.
    ''' </summary>
    Private Sub CaricaProv()
        cboProv.Items.Clear()

        Using cmdProv As New OleDb.OleDbCommand("SELECT ID, sigla, prov FROM prov ORDER BY prov", Prog.Clima.ConnCli)
            Using readerProv As OleDb.OleDbDataReader = cmdProv.ExecuteReader
                Do While readerProv.Read
                    Dim ck As ClsCboItem
                    ck.indice = readerProv("ID")
                    ck.testo = $"{readerProv("sigla")} - {readerProv("prov")}"

                    cboProv.Items.Add(ck)
                Loop
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Lists the user archive by name and then puts an extra entry at index 0.
    ''' CboLoc_SelectedIndexChanged skips that entry whenever its indice is negative.
    ''' </summary>
    Private Sub CaricaLocalita()
        cboLoc.Items.Clear()

        Using cmdLoc As New OleDb.OleDbCommand("SELECT IDloc, nome FROM localita ORDER BY nome", Prog.Clima.ConnCliUte)
            Using readerLoc As OleDb.OleDbDataReader = cmdLoc.ExecuteReader
                Do While readerLoc.Read
                    Dim ck As ClsCboItem
                    ck.indice = readerLoc("IDloc")
                    ck.testo = readerLoc("nome").ToString

                    cboLoc.Items.Add(ck)
                Loop
            End Using
        End Using

        Dim hasComune As Boolean = cboLoc.Items.Cast(Of ClsCboItem).Any(Function(x) x.testo = Prog.Clima.Comune)
        ' If Comune is already in the list, the extra entry is {-1, blank} so the name is not
        ' shown twice. If Comune is empty, the indice is -1. Otherwise the entry carries the
        ' current ID and name: Comune "Rovereto" with ID 57 not in the archive gives {57,
        ' "Rovereto"}.
        cboLoc.Items.Insert(0, New ClsCboItem() With {.indice = If(String.IsNullOrEmpty(Prog.Clima.Comune) Or hasComune, -1, Prog.Clima.ID), .testo = If(hasComune, "", Prog.Clima.Comune)})

    End Sub

    Private Sub FrmClima_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        bLoading = False

        With Prog.Clima
            ' Selecting items below fires handlers that set Sigla, ID and SiglaRif and rewrite the
            ' coordinate boxes. So altitude, coordinates, time zone, reference province and ID are
            ' saved first, and the saved values are written back afterwards.
            Dim alt As Double = .Alt, lGr As Double = .LatGr, lMin As Integer = .LatMin, lSec As Integer = .LatSec,
                oGr As Double = .LongGr, oMin As Integer = .LongMin, oSec As Integer = .LongSec, fu As Integer = .FusoOrario,
                sigla As String = .SiglaRif, id As Integer = .ID

            ' Unchecking every button first means the matching button always goes from False to
            ' True. Its CheckedChanged then fires even if it was already checked, and reapplies
            ' the panels and the grid's read-only state.
            grpClima.Controls.OfType(Of RadioButton)().ToList().ForEach(
                Sub(x)
                    x.Checked = False
                End Sub)
            grpClima.Controls.OfType(Of RadioButton)().ToList().ForEach(
                     Sub(x)
                         x.Checked = CInt(x.Tag) = .IndNorma
                     End Sub)

            ' A negative IndNorma restores the location combo by name. Any other value restores
            ' province, municipality and reference province.
            If .IndNorma < 0 Then
                cboLoc.SelectedIndex = -1
                cboLoc.SelectedItem = cboLoc.Items.OfType(Of ClsCboItem)().FirstOrDefault(Function(it) it.testo = .Comune)
            Else
                cboProv.SelectedIndex = -1
                ' Province entries are matched on their first two characters. If none matches,
                ' FirstOrDefault gives Nothing.
                Dim cbp = cboProv.Items.Cast(Of Object).FirstOrDefault(Function(it) it.ToString.Substring(0, 2) = .Sigla)
                cboProv.SelectedItem = cbp

                ' Looked up after the province change has refilled cboComune, using the ID saved
                ' before that change.
                Dim cbc = cboComune.Items.OfType(Of ClsCboItem).FirstOrDefault(Function(it) it.indice = id)
                cboComune.SelectedItem = cbc

                ' cboProv2 holds plain strings "XX - name". The match uses the saved reference
                ' code, not the one the province handler has just set.
                Dim cbp2 = cboProv2.Items.Cast(Of Object).FirstOrDefault(Function(it) it.ToString.Substring(0, 2) = sigla)
                cboProv2.SelectedItem = cbp2
            End If

            ' Alt is restored before ScriviDatiStag refreshes the seasonal labels, the same order
            ' TxtAlt_KeyUp uses.
            .Alt = alt
            ScriviDatiStag()
            .LatGr = lGr
            .LatMin = lMin
            .LatSec = lSec
            .LongGr = oGr
            .LongMin = oMin
            .LongSec = oSec
            .FusoOrario = fu

            txtAlt.Text = alt.ToString
            txtLatGr.Text = lGr.ToString
            txtLatPr.Text = lMin.ToString
            TxtLatSec.Text = lSec.ToString
            txtLongGr.Text = oGr.ToString
            txtLongPr.Text = oMin.ToString
            TxtLongSec.Text = oSec.ToString
            ' The saved offset must lie within -12..12, or setting SelectedIndex throws. For
            ' example, -1 gives index 11, shown as "-1".
            CboFuso.SelectedIndex = fu + 12
        End With


    End Sub

    Private Sub CboProv_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboProv.SelectedIndexChanged

        ' Clears the dependent combos. Their own handlers return early on a negative index.
        If cboProv.SelectedIndex < 0 Then
            cboComune.SelectedIndex = -1
            cboProv2.SelectedIndex = -1
            Exit Sub
        End If

        ' "MI - MILANO" gives "MI".
        Prog.Clima.Sigla = cboProv.SelectedItem.ToString.Substring(0, 2)

        ScriviCoord()
        cboComune.Items.Clear()
        cboProv2.Items.Clear()
        cboProv2.Text = ""
        lblIstat.Text = ""
        LblCodCat.Text = ""

        ' One command runs three queries in turn, and its parameters are cleared between them.
        ' OleDb binds parameters by position, so they are added in the order the placeholders
        ' appear.
        Using cmdComuni As New OleDb.OleDbCommand("", Prog.Clima.ConnCli)
            cmdComuni.CommandText = "SELECT ID, sigla, comune FROM comuni WHERE sigla=@sigla ORDER BY comune"
            cmdComuni.Parameters.AddWithValue("@sigla", Prog.Clima.Sigla)

            Using readerComuni As OleDb.OleDbDataReader = cmdComuni.ExecuteReader
                Do While readerComuni.Read
                    Dim ck As ClsCboItem
                    ck.indice = readerComuni("ID")
                    ck.testo = readerComuni("comune").ToString
                    cboComune.Items.Add(ck)
                Loop
            End Using

            Dim lp = New List(Of String)
            cmdComuni.Parameters.Clear()
            cmdComuni.CommandText = "SELECT siglaConf FROM confProv WHERE sigla=@sigla ORDER BY siglaConf"
            cmdComuni.Parameters.AddWithValue("@sigla", Prog.Clima.Sigla)
            Using readerComuni As OleDb.OleDbDataReader = cmdComuni.ExecuteReader
                Do While readerComuni.Read
                    lp.Add(readerComuni("siglaConf").ToString)
                Loop
            End Using

            ' The chosen province always goes first, so selecting index 0 below makes it the
            ' default reference province.
            cboProv2.Items.Add(cboProv.SelectedItem.ToString)
            ' The IN query is built only when confProv returned rows, since an empty IN list is
            ' not valid SQL.
            If lp.Any Then
                ' One placeholder per code: lp = {"BG", "CO"} gives "@s0,@s1", and the loop adds
                ' the values in that order.
                Dim s = String.Join(",", lp.Select(Function(v, k) $"@s{k}"))
                cmdComuni.Parameters.Clear()
                For k As Integer = 0 To lp.Count - 1
                    cmdComuni.Parameters.AddWithValue($"@s{k}", lp(k))
                Next
                cmdComuni.CommandText = $"SELECT sigla, prov FROM prov WHERE sigla IN ({s}) ORDER BY sigla"

                Using rdr As OleDb.OleDbDataReader = cmdComuni.ExecuteReader
                    Do While rdr.Read
                        cboProv2.Items.Add($"{rdr("sigla")} - {rdr("prov")}")
                    Loop
                End Using

            End If
            ' Fires CboProv2_SelectedIndexChanged, which sets SiglaRif to the chosen province and
            ' refreshes the seasonal labels.
            cboProv2.SelectedIndex = 0
        End Using

        'se regione = Lombardia mette a 1 l'anno riferimento per i gradi giorno
        If Prog.Clima.Regione = "LOMBARDIA" Then Prog.edif.bAnnoRif = 1

    End Sub

    ''' <summary>
    ''' Negative indexes come from Items.Clear in the province handler and are ignored.
    ''' </summary>
    Private Sub CboComune_SelectedIndexChanged(sender As Object, e As EventArgs)
        If cboComune.SelectedIndex < 0 Then Exit Sub
        Prog.Clima.ID = CType(cboComune.SelectedItem, ClsCboItem).indice
        ScriviCoord()
        ' Repaints the grid so it shows the values now in the bound months list.
        grdCli.Refresh()
    End Sub

    Private Sub CboLoc_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' A negative indice marks the extra entry added by CaricaLocalita, so that entry never
        ' becomes the ID.
        If cboLoc.SelectedIndex < 0 OrElse CType(cboLoc.SelectedItem, ClsCboItem).indice < 0 Then Exit Sub
        grdCli.ReadOnly = False
        ' An empty Sigla makes the ID setter read the location from the user archive; the location
        ' already loaded keeps the monthly data typed in the grid.
        If Prog.Clima.Sigla = "" AndAlso Prog.Clima.ID = CType(cboLoc.SelectedItem, ClsCboItem).indice Then Exit Sub
        Prog.Clima.Sigla = ""
        Prog.Clima.ID = CType(cboLoc.SelectedItem, ClsCboItem).indice
        ScriviCoord()
        grdCli.Refresh()
    End Sub

    Private Sub CboProv2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboProv2.SelectedIndexChanged
        If cboProv2.SelectedIndex < 0 Then Exit Sub
        Prog.Clima.SiglaRif = cboProv2.SelectedItem.ToString.Substring(0, 2)
        'cambiato la prov2 cambiano i valori dei dati stag
        ScriviDatiStag()
    End Sub

    Private Sub TxtAlt_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAlt.KeyPress
        ' Letters and punctuation are dropped, and setting KeyChar to Nothing discards the key.
        ' Since '.', ',' and '-' count as punctuation, only whole, unsigned altitudes can be
        ' typed.
        If Char.IsLetter(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Then
            e.KeyChar = Nothing
            Beep()
        End If
    End Sub

    Private Sub TxtAlt_TextChanged(sender As Object, e As System.EventArgs) Handles txtAlt.TextChanged
        grdCli.Refresh()
    End Sub

    Private Sub TxtAlt_KeyUp(sender As Object, e As System.EventArgs) Handles txtAlt.KeyUp
        ' Runs on KeyUp rather than TextChanged. When code sets txtAlt.Text, as in ScriviCoord,
        ' the grid repaints but Alt is not parsed again.
        Prog.Clima.Alt = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtAlt.Text))
        'cambiando alt aggiorna il gg
        ScriviDatiStag()
        grdCli.Refresh()
    End Sub

    Private Sub CboFuso_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CboFuso.SelectedIndexChanged
        ' Reverse of the index mapping: index 9 gives -3. It also runs when ScriviCoord sets the
        ' index, and then writes the same value back.
        Prog.Clima.FusoOrario = CboFuso.SelectedIndex - 12
    End Sub

    ''' <summary>
    ''' lblGG is the first link of a chain. A change in its text refreshes lblZona, and that change
    ''' refreshes lblDrisc and lblTmeR. TextChanged fires only when the text really changes, so an
    ''' unchanged value stops the chain.
    ''' </summary>
    Private Sub LblGG_TextChanged(sender As Object, e As System.EventArgs) Handles lblGG.TextChanged
        lblZona.Text = Prog.Clima.ZC
    End Sub

    Private Sub LblZona_TextChanged(sender As Object, e As System.EventArgs) Handles lblZona.TextChanged
        lblDrisc.Text = Prog.Clima.Drisc.ToString
        lblTmeR.Text = Prog.Clima.TmeRisc.ToString("0.0")
    End Sub

    ''' <summary>
    ''' Minutes and seconds boxes share one key filter, and the degree boxes use another in the next
    ''' handler.
    ''' </summary>
    Private Sub TxtCoordMin_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLongPr.KeyPress, txtLatPr.KeyPress, TxtLongSec.KeyPress, TxtLatSec.KeyPress
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub TxtCoordGr_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLongGr.KeyPress, txtLatGr.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtLatGr_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLatGr.KeyUp
        ' An empty box sets the degrees to zero but keeps minutes and seconds.
        If txtLatGr.Text = "" Then
            Prog.Clima.LatGr = 0
        Else
            ' Setting LatGr recomputes Lat, so the stored whole degrees are taken first: Fix drops the
            ' fraction, so 45°40' gives 45. When the typed degrees no longer match, minutes and
            ' seconds are reset to zero.
            Dim grPrima As Double = Fix(Prog.Clima.Lat)
            Prog.Clima.LatGr = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtLatGr.Text))
            ' Typing the same whole degrees again keeps the stored minutes and seconds.
            If grPrima <> Prog.Clima.LatGr Then
                Prog.Clima.LatMin = 0
                Prog.Clima.LatSec = 0
                txtLatPr.Text = ""
                TxtLatSec.Text = ""
            End If
        End If
    End Sub

    Private Sub TxtLatPr_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLatPr.KeyUp
        If txtLatPr.Text = "" Then
            Prog.Clima.LatMin = 0
        Else
            ' CInt reads the filtered text, so "07" gives 7.
            Prog.Clima.LatMin = CInt(txtLatPr.Text)
        End If
    End Sub

    Private Sub TxtLatSec_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtLatSec.KeyUp
        If TxtLatSec.Text = "" Then
            Prog.Clima.LatSec = 0
        Else
            Prog.Clima.LatSec = CInt(TxtLatSec.Text)
        End If
    End Sub

    Private Sub TxtLongGr_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLongGr.KeyUp
        If txtLongGr.Text = "" Then
            Prog.Clima.LongGr = 0
        Else
            ' Same check as for latitude, based on the stored Longitudine.
            Dim grPrima As Double = Fix(Prog.Clima.Longitudine)
            Prog.Clima.LongGr = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtLongGr.Text))
            If grPrima <> Prog.Clima.LongGr Then
                Prog.Clima.LongMin = 0
                Prog.Clima.LongSec = 0
                txtLongPr.Text = ""
                TxtLongSec.Text = ""
            End If
        End If
    End Sub

    Private Sub TxtLongPr_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLongPr.KeyUp
        If txtLongPr.Text = "" Then
            Prog.Clima.LongMin = 0
        Else
            Prog.Clima.LongMin = CInt(txtLongPr.Text)
        End If
    End Sub

    Private Sub TxtLongSec_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtLongSec.KeyUp
        If TxtLongSec.Text = "" Then
            Prog.Clima.LongSec = 0
        Else
            Prog.Clima.LongSec = CInt(TxtLongSec.Text)
        End If
    End Sub

#Region "Gestione dei dati climatici"
    ''' <summary>
    ''' Copies every coordinate field of Prog.Clima into the boxes. Setting CboFuso fires its
    ''' handler, which writes the same offset back. Setting txtAlt only repaints the grid, because
    ''' Alt is parsed on KeyUp.
    ''' </summary>
    Private Sub ScriviCoord()
        With Prog.Clima
            txtLatGr.Text = .LatGr.ToString
            txtLatPr.Text = .LatMin.ToString
            TxtLatSec.Text = .LatSec.ToString
            txtLongGr.Text = .LongGr.ToString
            txtLongPr.Text = .LongMin.ToString
            TxtLongSec.Text = .LongSec.ToString
            CboFuso.SelectedIndex = .FusoOrario + 12
            txtAlt.Text = .Alt.ToString
            ScriviDatiStag()
            lblIstat.Text = .Istat
            LblCodCat.Text = .CodCat
        End With
    End Sub

    ''' <summary>
    ''' Whole-number and one-decimal formats: 2404.6 shows as "2405" in lblGG, and 12.34 as "12.3"
    ''' elsewhere.
    ''' </summary>
    Private Sub ScriviDatiStag()
        With Prog.Clima
            lblGG.Text = .GG.ToString("0")
            lblTprog.Text = .Tprog.ToString("0.0")
            lblIms.Text = .Ims.ToString("0.0")
            lblTme.Text = .Tme.ToString("0.0")
            lblTmeR.Text = .TmeRisc.ToString("0.0")
            lblVento.Text = .VventM.ToString("0.0")
        End With
    End Sub

    ''' <summary>
    ''' Both buttons fire when the choice changes. Only the one that became checked goes on, and
    ''' nothing runs until the first activation.
    ''' </summary>
    Private Sub RbtNorma_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbtNorma16.CheckedChanged, rbtNorma94.CheckedChanged

        Dim r As RadioButton = sender
        If bLoading Then Exit Sub
        If Not r.Checked Then Exit Sub

        Prog.Clima.IndNorma = CByte(r.Tag)

        pnlProv.Visible = True
        PnlLoc.Visible = False

        ' Standard data cannot be typed over. GrdCli_ReadOnlyChanged repaints the cells white.
        grdCli.ReadOnly = True

        pnlNorma.Visible = True
        grpGG.Controls.OfType(Of RadioButton)().ToList().ForEach(
                    Sub(x)
                        x.Checked = False
                    End Sub)
        ' Clearing grpGG first makes the button checked here fire RbtGG_CheckedChanged, which
        ' writes IndGG and refreshes the labels. In any mode other than 1, rbtGGdpr is forced, so
        ' IndGG takes its tag.
        If Prog.Clima.IndNorma = 1 Then
            grpGG.Visible = True
            grpGG.Controls.OfType(Of RadioButton)().ToList().ForEach(
                    Sub(x)
                        x.Checked = CInt(x.Tag) = Prog.Clima.IndGG
                    End Sub)
        Else
            grpGG.Visible = False
            rbtGGdpr.Checked = True
        End If
        txtAlt.Text = Prog.Clima.Alt.ToString

    End Sub


    Private Sub RbtClimaUte_CheckedChanged(sender As Object, e As System.EventArgs) Handles RbtClimaUte.CheckedChanged
        If bLoading Then Exit Sub
        If Not RbtClimaUte.Checked Then Exit Sub

        Prog.Clima.IndNorma = CInt(RbtClimaUte.Tag)

        pnlProv.Visible = False
        PnlLoc.Visible = True


        grpGG.Visible = False
        pnlNorma.Visible = False

        Try
            cboLoc.SelectedIndex = -1
            ' LastOrDefault takes the last of several entries with the same name, such as one
            ' added by the Catch branch in an earlier call.
            cboLoc.SelectedItem = cboLoc.Items.OfType(Of ClsCboItem)().LastOrDefault(Function(it) it.testo = Prog.Clima.Comune)
        Catch ex As Exception
            ' Runs only when the selection by name throws. With a positive ID, it saves the
            ' imported data, adds the location as a new entry and selects it by ID.
            If Prog.Clima.ID > 0 Then
                ' Made only to be passed in: they are never added to the form, so no progress is
                ' shown.
                Dim p As New ProgressBar
                Dim l As New Label
                Prog.Clima.SalvaDatiImport(p, l)
                Dim ck As ClsCboItem
                ck.indice = Prog.Clima.ID
                ck.testo = Prog.Clima.Comune
                cboLoc.Items.Add(ck)

                cboLoc.SelectedItem = cboLoc.Items.OfType(Of ClsCboItem).FirstOrDefault(Function(it) it.indice = Prog.Clima.ID)
            End If
        End Try
        ScriviCoord()
    End Sub

    Private Sub RbtGG_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbtGGdpr.CheckedChanged, rbtGGnorma.CheckedChanged
        Dim r As RadioButton = sender

        ' Both buttons fire when the choice changes, and only the one that became checked acts.
        ' There is no bLoading check here.
        If Not r.Checked Then Exit Sub

        Prog.Clima.IndGG = CByte(r.Tag)
        lblGG.Text = Prog.Clima.GG.ToString("0")
        ScriviDatiStag()

    End Sub

    Private Sub BtnRad_Click(sender As System.Object, e As System.EventArgs) Handles BtnRad.Click
        ' The radiation form opens without blocking this one, while the other two windows open as
        ' dialogs.
        FrmClimaOraLeto.Show()
    End Sub

    Private Sub BtnBin_Click(sender As System.Object, e As System.EventArgs) Handles btnBin.Click
        FrmBin.ShowDialog()
    End Sub

    Private Sub BtnTora_Click(sender As Object, e As EventArgs) Handles btnTora.Click
        FrmTora.ShowDialog()
    End Sub


    Private Sub BtnExcel_Click(sender As Object, e As EventArgs) Handles BtnImporta.Click
        ' Opens the import menu where the cursor is, in the button's own coordinates.
        cmsImporta.Show(BtnImporta, BtnImporta.PointToClient(Cursor.Position))
    End Sub

    Private Sub ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnoToolStripMenuItem.Click, MeseToolStripMenuItem.Click
        Dim mese As Boolean = sender Is MeseToolStripMenuItem
        Prog.ApriClima(Not mese) ' annual data are hourly (ClsClimaOra)
        ' After a successful import, the location list is rebuilt and the new ID is selected.
        If Prog.Clima.Importa Then
            CaricaLocalita()
            cboLoc.SelectedItem = cboLoc.Items.OfType(Of ClsCboItem)().FirstOrDefault(Function(it) it.indice = Prog.Clima.ID)

        End If
    End Sub

    Private Sub CboLoc_Leave(sender As System.Object, e As System.EventArgs) Handles cboLoc.Leave
        ' The typed and trimmed text becomes Comune. A name with no archive entry then appears in
        ' the extra entry the next time CaricaLocalita runs.
        Prog.Clima.Comune = cboLoc.Text.Trim()
    End Sub

    Private Sub BtnDbUte_Click(sender As System.Object, e As System.EventArgs) Handles BtnDbUte.Click
        Dim fl As New FrmLocUte
        fl.ShowDialog()

        ' Rebuilding the list clears the current selection, since the archive may have changed in
        ' the dialog.
        CaricaLocalita()
    End Sub

    Private Sub GrdCli_ReadOnlyChanged(sender As Object, e As EventArgs) Handles grdCli.ReadOnlyChanged
        ' Read-only shows white and editable shows light yellow. Cell styles override the default
        ' style, so every cell is set as well.
        Dim cl As Color = If(grdCli.ReadOnly, Color.White, Color.LightYellow)
        With grdCli
            .DefaultCellStyle.BackColor = cl
            For Each r As DataGridViewRow In .Rows
                For Each dc As DataGridViewCell In r.Cells
                    dc.Style.BackColor = cl
                Next
            Next
        End With

    End Sub

    Private Sub GrdCli_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles grdCli.DataBindingComplete

        ' A row cannot be hidden while it is the current row, so the current cell is cleared first
        ' unless a cell is being edited.
        If Not grdCli.IsCurrentCellInEditMode Then
            grdCli.CurrentCell = Nothing
        End If

        Try
            grdCli.Rows(0).Visible = False
        Catch ex As Exception
            grdCli.CurrentCell = Nothing
            ' Mono leaves the currency manager on row 0 after that, so it is moved to January.
            grdCli.BindingContext(grdCli.DataSource).Position = 1
            grdCli.Rows(0).Visible = False
        End Try

        ' Rows 1 to 12 get month headers, so the bound list must hold at least 13 items, row 0
        ' being hidden.
        For n As Integer = 1 To 12
            grdCli.Rows(n).HeaderCell.Value = ZenvozoUtil.Mese(n)
        Next

    End Sub

    ''' <summary>
    ''' Only Double cells are handled. Other types, and text that fails both tries, go to the grid's
    ''' own parsing, which may raise DataError.
    ''' </summary>
    Private Sub GrdCli_CellParsing(sender As Object, e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles grdCli.CellParsing
        If e.RowIndex >= 0 Then
            If e.DesiredType.Name = "Double" Then
                Dim valore As Double
                ' Converto il valore inserito dall'utente dalla cultura corrente (es. It-IT) alla cultura invariante.
                If Double.TryParse(e.Value.ToString.Replace(",", "."), NumberStyles.Any, CultureInfo.InvariantCulture, valore) OrElse _
                    Double.TryParse(e.Value.ToString.Replace(".", ","), NumberStyles.Any, CultureInfo.InvariantCulture, valore) Then
                    ' Se il valore è un numero, segnalo che il parsing è stato applicato e gli passo il valore parsato.
                    e.ParsingApplied = True
                    ' Both tries use the invariant culture, first with commas turned into dots and
                    ' then the reverse. So "12,5" and "12.5" both give 12.5.
                    e.Value = valore
                Else
                    ' Se il valore non è riconosciuto come numerico, segnalo che il parsing non è stato applicato.
                    e.ParsingApplied = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Any conversion error shows the message, keeps the focus on the cell, puts zero in the cell
    ''' and throws away an edit that has not been committed.
    ''' </summary>
    Private Sub GrdCli_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdCli.DataError
        MessageBox.Show("Inserire un valore numerico")
        e.Cancel = True
        grdCli.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
        If grdCli.IsCurrentCellDirty Then
            grdCli.CancelEdit()
        End If
    End Sub


#End Region

    Private Sub txtLatGr_TextChanged(sender As Object, e As EventArgs) Handles txtLatGr.TextChanged

    End Sub

    Private Sub txtLatPr_TextChanged(sender As Object, e As EventArgs) Handles txtLatPr.TextChanged

    End Sub

    Private Sub FrmClima_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
