' Edits the graphical model of one zone: its floor, its ceiling and its walls. Each is a
' ClsStruttGraf grid of N columns with widths W and M rows with heights H, holding elements. There
' is also a plan view and a thermal-bridge view. On activation the zone is looked up from IDzona
' and its structures are listed in GrdStrutt; the floor row is then selected, which sets the
' shared field stru, rebuilds the size grids and draws. The editing handlers work on stru, and
' most call AddStrutt first so that Undo and Redo can restore clones. Floor edits are mirrored
' onto graf.Soffitto so both keep one layout.
Imports System.ComponentModel
Imports torvemex.base

Public Class FrmGraf
  ''' <summary>
  ''' 1-based index across Prog.edif.zoneH followed by zoneU; 0 makes Activated do nothing.
  ''' </summary>
  Public IDzona As Integer
  Dim zona As ClsZona
  Dim graf As ClsZonaGraf
  ''' <summary>
  ''' Structure being edited and drawn; it is the same object held by graf (Pavimento, Soffitto, a
  ''' wall or Pianta), so edits land in the model directly.
  ''' </summary>
  Dim stru As ClsStruttGraf
  ''' <summary>
  ''' Undo history of clones of stru; StruttSoff holds a ceiling clone at the same index, and
  ''' AddStrutt keeps both lists the same length.
  ''' </summary>
  Dim Strutture As New List(Of ClsStruttGraf)
  ''' <summary>
  ''' Position in the history; when it equals Strutture.Count the current state has not been stored
  ''' yet, which Undo checks.
  ''' </summary>
  Dim IDvers As Integer
  Dim IDversMax As Integer = 10
  ''' <summary>
  ''' Zoom factor from 1 to 10, kept in that range by enabling and disabling the zoom buttons;
  ''' picture coordinates are divided by it to get image coordinates.
  ''' </summary>
  Dim Nzoom As Integer = 1
  Dim Nzoom0 As Integer = 1
  ''' <summary>
  ''' Size of the bitmap passed to ImpostaGraf, computed once in the constructor from the panel
  ''' size.
  ''' </summary>
  Dim Wimg As Integer
  Dim Himg As Integer
  ''' <summary>
  ''' 1-based index into the library list picked in GrdElem, taken from the row header; 0 means
  ''' nothing picked and blocks MnuIns_Click.
  ''' </summary>
  Dim indElem As Integer = 0
  ''' <summary>
  ''' Element kind from the checked radio button's Tag; CaricaElem lists windows for 1, ParProg
  ''' entries with Orient &gt; 0 for 0 and Orient &lt;= 0 for -1, and thermal bridges for 2.
  ''' </summary>
  Dim bTrasp As Integer
  ''' <summary>
  ''' Plan-view and bridge-view flags (0 or 1), kept exclusive by the check boxes; Disegna passes
  ''' bPonti + 2 * bPianta, so 0 is normal, 1 is bridges, 2 is plan.
  ''' </summary>
  Dim bPianta As Byte = 0
  Dim bPonti As Byte = 0
  Dim StruttSoff As New List(Of ClsStruttGraf)


  ''' <summary>
  ''' Stores a clone of stru (and of the ceiling) before an edit. Entries from IDvers on are dropped
  ''' first, since they were redo states, and the total is capped at IDversMax. Example: with 3
  ''' entries and IDvers 1, indices 2 and 1 go, the clone is added, and IDvers becomes 2.
  ''' </summary>
  Private Sub AddStrutt()

    Dim strutt As ClsStruttGraf = stru.Clone
    ' Walks backwards so each RemoveAt index stays valid while the list shrinks.
    For i As Integer = Strutture.Count - 1 To IDvers Step -1
      Strutture.RemoveAt(i)
      StruttSoff.RemoveAt(i)
    Next
    Strutture.Add(strutt)
    ' The ceiling is saved every time because floor edits also change it; Undo and Redo restore it
    ' together with the floor.
    StruttSoff.Add(graf.Soffitto.Clone)
    IDvers += 1
    ' With IDversMax 10, an 11th entry pushes IDvers to 11, so the oldest entry is dropped and
    ' IDvers goes back to 10.
    If IDvers > IDversMax Then
      IDvers -= 1
      Strutture.RemoveAt(0)
      StruttSoff.RemoveAt(0)
    End If
    BtnRedo.Enabled = False
    BtnUndo.Enabled = True

  End Sub

  Public Sub New()

    ' Chiamata richiesta da Progettazione Windows Form.
    InitializeComponent()
    ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent().
    modCom.Inizializza(Me)

    ' Nzoom0 is 1 here, so the bitmap matches the panel; later zooming only enlarges PicGraf.
    Wimg = PnlGraf.Width * Nzoom0
    Himg = PnlGraf.Height * Nzoom0

    For Each lbl As Label In GrpOrient.Controls.OfType(Of Label)
      lbl.BackColor = GrpOrient.BackColor
    Next
    ' Two rows for area and volume; ScriviAreaVol writes the L values in column 0 and the N values
    ' in column 1.
    GrdAV.Rows.Add(2)
    GrdAV.Rows(0).HeaderCell.Value = "Area [m²]"
    GrdAV.Rows(1).HeaderCell.Value = "Volume [m³]"

    ' Rows 0 and 1 are always floor and ceiling; CaricaStrutture appends one row per wall after
    ' them.
    GrdStrutt.Rows.Add(2)
    GrdStrutt.Rows(0).HeaderCell.Value = "Pavimento"
    GrdStrutt.Rows(1).HeaderCell.Value = "Soffitto"


  End Sub

  ''' <summary>
  ''' Runs every time the form is activated. It reloads the zone, resets the zoom to 1 and reselects
  ''' the floor, which also clears the undo history.
  ''' </summary>
  Private Sub FrmGraf_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    If IDzona = 0 Then
      Exit Sub
    End If

    ' Indices past zoneH continue into zoneU: with 3 zoneH entries, IDzona 5 picks zoneU(1).
    If IDzona <= Prog.edif.zoneH.Count Then
      zona = Prog.edif.zoneH(IDzona - 1)
    Else
      zona = Prog.edif.zoneU(IDzona - Prog.edif.zoneH.Count - 1)
    End If
    Me.Text = zona.Descr
    graf = zona.Graf

    graf.Inizializza(zona.AreaL, zona.VolL)


    Nzoom = 1
    BtnZoomMeno.Enabled = False
    BtnZoomPiu.Enabled = True


    ' Picture sized to the panel minus 4 pixels at zoom 1, with the same centring formula the zoom
    ' buttons use.
    PicGraf.Width = PnlGraf.Width - 4
    PicGraf.Height = PnlGraf.Height - 4
    Dim PntScroll As New Point((PicGraf.Width - PnlGraf.Width) / 2, (PicGraf.Height - PnlGraf.Height) / 2)
    PnlGraf.AutoScrollPosition = PntScroll
    PicGraf.Top = 0
    PicGraf.Left = 0

    ' Setting Text fires TxtAlt_TextChanged, which writes the value, rounded to two decimals, back
    ' into graf.H.
    TxtAlt.Text = graf.H.ToString("0.00")
    ' ScriviOrient also calls Disegna, which on the first activation exits because stru is still
    ' Nothing.
    ScriviOrient()
    CaricaStrutture()
    ' Acts as a click on row 0, so the floor becomes stru and the grids and picture are rebuilt
    ' for it.
    GrdStrutt_CellClick(Nothing, New DataGridViewCellEventArgs(0, 0))


  End Sub

  ''' <summary>
  ''' Rebuilds the width grid (one row: N width columns plus a total column at index N) and the
  ''' height grid (M height rows plus a total row at index M), then redraws. A column or row index
  ''' in these grids equals the index into W or H, which the CellEndEdit handlers rely on.
  ''' </summary>
  Private Sub VisualizzaStruttura()

    With GrdSpessOrizz
      .Rows.Clear()
      .Columns.Clear()

      For i As Integer = 1 To stru.N
        .Columns.Add("colOrizz" & i, i.ToString)
        .Columns(i - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        .Columns(i - 1).MinimumWidth = 60
      Next
      .Columns.Add("colOrizzTot", "Totale")
      .Columns(stru.N).Width = 60
      .Rows.Add()
      .Rows(0).HeaderCell.Value = "[m]"
      For i As Integer = 0 To stru.N - 1
        .Rows(0).Cells(i).Value = stru.W(i).ToString("0.###")
      Next
      .Rows(0).Cells(stru.N).ReadOnly = True
      .Rows(0).Cells(stru.N).Style.BackColor = Color.White
      .Rows(0).Cells(stru.N).Value = stru.Wtot.ToString("0.###")
      .ClearSelection()
    End With

    With GrdSpessVert
      .Rows.Clear()
      .Rows.Add(stru.M + 1)
      For i As Integer = 0 To stru.M - 1
        ' IDstrutt 0 is the ceiling, whose grids GrdStrutt_CellClick makes read-only; white marks
        ' that.
        If stru.IDstrutt = 0 Then
          .Rows(i).DefaultCellStyle.BackColor = Color.White
        End If
        .Rows(i).HeaderCell.Value = (i + 1).ToString
        .Rows(i).Cells(0).Value = stru.H(i).ToString("0.###")
        ' The height rows share the grid height left after the header and 25 pixels for the total
        ' row: height 300, header 25 and M 5 give 50 each.
        .Rows(i).Height = (.Height - .ColumnHeadersHeight - 25) / stru.M
      Next
      .Rows(stru.M).DefaultCellStyle.BackColor = Color.White
      .Rows(stru.M).HeaderCell.Value = "Totale"
      .Rows(stru.M).Cells(0).ReadOnly = True
      .Rows(stru.M).Cells(0).Value = stru.Htot.ToString("0.###")
      .Rows(stru.M).Height = 20
      .DefaultCellStyle.SelectionForeColor = Color.White
      .DefaultCellStyle.SelectionBackColor = Color.DarkGray
      .ClearSelection()
    End With

    Disegna()

  End Sub


  Private Sub CaricaStrutture()

    ' GrdStrutt has floor and ceiling plus one row per wall: rows are added or removed to match, and
    ' all are reloaded (the form may show another zone, the project other elements).
    Dim nRigheMuri As Integer = GrdStrutt.Rows.Count - 2
    ' Example of the removal branch: 6 rows (4 walls) with 2 walls now gives iP from 5 down to 4,
    ' leaving rows 0 to 3. With equal counts neither loop runs.
    If nRigheMuri < graf.Muri.Count Then
      For iP As Integer = nRigheMuri + 1 To graf.Muri.Count
        GrdStrutt.Rows.Add("Parete " & iP)
      Next
    Else
      For iP As Integer = nRigheMuri + 1 To graf.Muri.Count + 2 Step -1
        GrdStrutt.Rows.RemoveAt(iP)
      Next
    End If

    ' -1 is the floor, 0 the ceiling, and 1 to n the walls; CaricaStruttura writes to row Index +
    ' 1.
    For iP As Integer = -1 To graf.Muri.Count
      CaricaStruttura(iP)
    Next
    GrdStrutt.ClearSelection()

  End Sub

  ''' <summary>
  ''' Loads one GrdStrutt row: main-element choices and value, the adjacent-space column, the zone
  ''' list and the area and height. Floor and ceiling are offered ParProg entries with Orient &lt;=
  ''' 0, walls those with Orient &gt; 0, the same split CaricaElem uses.
  ''' </summary>
  Private Sub CaricaStruttura(Index As Integer)

    Dim str As ClsStruttGraf
    With GrdStrutt.Rows(Index + 1)
      Select Case Index
        Case -1
          str = graf.Pavimento
          .HeaderCell.Value = "Pavimento"
        Case 0
          str = graf.Soffitto
          .HeaderCell.Value = "Soffitto"
        Case Else
          str = graf.Muri(Index - 1)
          .HeaderCell.Value = "Parete " & Index
      End Select

      Dim cellaPrinc As DataGridViewComboBoxCell = CType(.Cells("ColElemPrinc"), DataGridViewComboBoxCell)
      ' The items are rebuilt each time so the list follows the project's current elements.
      cellaPrinc.Items.Clear()
      If Index <= 0 Then
        For Each par As ClsPareteLeto In Prog.edif.ParProg
          If par.Orient <= 0 Then
            cellaPrinc.Items.Add(par.Descr)
          End If

        Next
      Else
        For Each par As ClsPareteLeto In Prog.edif.ParProg
          If par.Orient > 0 Then
            cellaPrinc.Items.Add(par.Descr)
          End If
        Next
      End If

      .Cells("ColElemPrinc").Value = str.ElemPrinc.Descr

      .Cells("ColAmbConf").Value = ZenvozoStringhe.SAmbConf(str.BambConf)
      ' Row Index + 1 is the row being loaded, matching the With block.
      SetZonaConf(Index + 1, str.BambConf, str.IDzoConf)

      AggiornaStruttura(Index + 1, str)

    End With

  End Sub

  ''' <summary>
  ''' Recomputes the structure's area and shows it with its height in row IndRiga; Disegna passes
  ''' IDstrutt + 1, so the floor (-1) maps to row 0, the ceiling to row 1 and wall k to row k + 1.
  ''' </summary>
  Private Sub AggiornaStruttura(IndRiga As Integer, strutt As ClsStruttGraf)

    strutt.CalcArea()
    GrdStrutt.Rows(IndRiga).Cells("ColArea").Value = strutt.Area
    GrdStrutt.Rows(IndRiga).Cells("ColHt").Value = strutt.Ht

  End Sub

  ''' <summary>
  ''' Fills the zone combo for a row: BambConf 1 lists zoneU, 2 lists zoneH, any other value leaves
  ''' it empty and read-only. IDzoConf is 1-based into that list, so BambConf 2 with IDzoConf 3
  ''' shows zoneH(2); 0 leaves the cell value as it is.
  ''' </summary>
  Private Sub SetZonaConf(IndRiga As Integer, BambConf As Integer, IDzoConf As Integer)

    Dim cella As DataGridViewComboBoxCell = CType(GrdStrutt.Rows(IndRiga).Cells("ColZoConf"), DataGridViewComboBoxCell)
    cella.Items.Clear()
    cella.ReadOnly = False
    Select Case BambConf
      Case 1
        For Each zo As ClsZona In Prog.edif.zoneU
          cella.Items.Add(zo.Descr)
        Next
        If IDzoConf > 0 Then
          GrdStrutt.Rows(IndRiga).Cells("ColZoConf").Value = Prog.edif.zoneU(IDzoConf - 1).Descr
        End If
      Case 2
        For Each zo As ClsZona In Prog.edif.zoneH
          cella.Items.Add(zo.Descr)
        Next
        If IDzoConf > 0 Then
          GrdStrutt.Rows(IndRiga).Cells("ColZoConf").Value = Prog.edif.zoneH(IDzoConf - 1).Descr
        End If
      Case Else
        cella.ReadOnly = True
    End Select


  End Sub

  ''' <summary>
  ''' Draws stru into PicGraf. For a structure with IDstrutt -1 it first recomputes the edges with
  ''' graf.DefBordi and reloads GrdStrutt, since the wall count can change. In plan mode it also
  ''' rebuilds the internal divisions from graf.DivInt and switches stru to graf.Pianta, then
  ''' refreshes area and volume.
  ''' </summary>
  Private Sub Disegna()

    ' Resize and the orientation buttons can call this before any structure is selected.
    If stru Is Nothing Then
      Exit Sub
    End If
    stru.ImpostaGraf(Wimg, Himg, 40, 40)
    If stru.IDstrutt = -1 Then
      graf.DefBordi()
      CaricaStrutture()
      If bPianta = 1 Then
        graf.DefDivInt()

        stru = graf.Pianta
      End If
      ScriviAreaVol()
    End If
    ' ImpostaGraf is repeated because stru may have been replaced by graf.Pianta above.
    stru.ImpostaGraf(Wimg, Himg, 40, 40)
    stru.Disegna(bPonti + 2 * bPianta)
    PicGraf.Image = stru.img
    AggiornaStruttura(stru.IDstrutt + 1, stru)

  End Sub

  Private Sub ScriviAreaVol()

    graf.CalcAreaVol()
    With GrdAV
      .Rows(0).Cells(0).Value = graf.AreaL.ToString("0.00")
      .Rows(0).Cells(1).Value = graf.AreaN.ToString("0.00")
      .Rows(1).Cells(0).Value = graf.VolL.ToString("0.00")
      .Rows(1).Cells(1).Value = graf.VolN.ToString("0.00")
      .ClearSelection()

    End With

  End Sub

  ''' <summary>
  ''' Splits the row of the single selected cell. The floor's ceiling is split the same way so their
  ''' grids keep matching indices for the mirrored edits.
  ''' </summary>
  Private Sub MnuDivOrizz_Click(sender As Object, e As EventArgs) Handles MnuDivOrizz.Click

    If stru.SelMat.Count <> 1 Then
      Exit Sub
    End If

    AddStrutt()

    Dim ele As Integer() = stru.SelMat(0)
    stru.DivRiga(ele(1))
    If stru.IDstrutt = -1 Then
      graf.Soffitto.DivRiga(ele(1))
    End If

    ' The grids are rebuilt because M has changed.
    VisualizzaStruttura()

  End Sub

  ''' <summary>
  ''' Same as the horizontal split, but splits the selected cell's column, so N grows.
  ''' </summary>
  Private Sub MnuDivVert_Click(sender As Object, e As EventArgs) Handles MnuDivVert.Click

    If stru.SelMat.Count <> 1 Then
      Exit Sub
    End If

    AddStrutt()

    Dim ele As Integer() = stru.SelMat(0)
    stru.DivCol(ele(0))
    If stru.IDstrutt = -1 Then
      graf.Soffitto.DivCol(ele(0))
    End If

    VisualizzaStruttura()

  End Sub

  Private Sub GrdSpessOrizz_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdSpessOrizz.CellContentClick

  End Sub

  ''' <summary>
  ''' Updates the selection from a click. Left with Ctrl toggles the cell; left alone replaces the
  ''' selection. Right keeps the selection if the cell is already in it, otherwise replaces it, and
  ''' then opens the context menu. BaddMat decides whether a cell may be selected.
  ''' </summary>
  Private Sub PicGraf_MouseClick(sender As Object, e As MouseEventArgs) Handles PicGraf.MouseClick

    TipMat.SetToolTip(PicGraf, "")
    If stru Is Nothing Then
      Exit Sub
    End If
    ' Divides out the zoom to get image coordinates: at Nzoom 3 with Nzoom0 1, e.X 300 becomes
    ' 100.
    Dim uPuntoGraf As New Point(Nzoom0 * e.X / Nzoom, Nzoom0 * e.Y / Nzoom)
    ' The returned pair is {column, row}, 1-based for cells, as used in Elementi(row - 1)(column -
    ' 1); joints are looked up when in bridge or plan mode.
    Dim uw As Integer() = stru.PuntoToInd(stru.CoordGrafToFis(uPuntoGraf.X, uPuntoGraf.Y), bPonti = 1 Or bPianta = 1)

    If e.Button = MouseButtons.Left Then
      If My.Computer.Keyboard.CtrlKeyDown Then
        Dim trovato As Boolean = False
        ' Removes only the first matching entry and leaves the loop at once.
        For Each uw0 As Integer() In stru.SelMat.Where(Function(x) x(0) = uw(0) And x(1) = uw(1))
          trovato = True
          stru.SelMat.Remove(uw0)
          Exit For
        Next
        If Not trovato Then
          If stru.BaddMat(uw(0), uw(1), bPianta) Then
            stru.SelMat.Add(uw)
          End If
        End If
      Else

        stru.SelMat.Clear()
        If stru.BaddMat(uw(0), uw(1), bPianta) Then
          stru.SelMat.Add(uw)
        End If
      End If
    Else
      Dim trovato As Boolean = False
      For Each uw0 As Integer() In stru.SelMat.Where(Function(x) x(0) = uw(0) And x(1) = uw(1))
        trovato = True
        Exit For
      Next
      If Not trovato Then
        stru.SelMat.Clear()
        If stru.BaddMat(uw(0), uw(1), bPianta) Then
          stru.SelMat.Add(uw)
        End If
      End If
    End If

    ' Redraws before highlighting so previous highlights are cleared.
    stru.Disegna(bPonti + 2 * bPianta)

    If bPonti = 1 Or bPianta = 1 Then
      For Each uw0 As Integer() In stru.SelMat
        stru.EvidPon(uw0(0), uw0(1))
      Next

    Else
      ' In normal mode the matching width column and height row in the grids are selected too.
      EvidGrd()
      For Each uw0 As Integer() In stru.SelMat
        stru.EvidMat(uw0(0), uw0(1))
      Next
    End If

    PicGraf.Image = stru.img

    ' Menu items depend on the mode. In bridge or plan mode, Insert and Delete show, and Copy
    ' shows for one cell. Otherwise one cell outside the ceiling also allows splitting. The
    ' ceiling offers no Delete.
    If stru.SelMat.Any AndAlso e.Button = MouseButtons.Right Then
      If bPonti + bPianta = 1 Then
        MnuDivVert.Visible = False
        MnuDivOrizz.Visible = False
        MnuIns.Visible = True
        MnuElim.Visible = True
        If stru.SelMat.Count = 1 Then
          MnuCopia.Visible = True
        Else
          MnuCopia.Visible = False
        End If
      ElseIf stru.SelMat.Count = 1 And stru.IDstrutt <> 0 Then
        Dim ele As Integer() = stru.SelMat(0)
        ' Negative indices mean a joint rather than a cell; no menu is shown.
        If ele(0) < 0 Or ele(1) < 0 Then
          Exit Sub
        End If
        MnuIns.Visible = True
        MnuDivVert.Visible = True
        MnuDivOrizz.Visible = True

        MnuElim.Visible = True
        MnuCopia.Visible = True
      Else
        MnuIns.Visible = True
        MnuDivVert.Visible = False
        MnuDivOrizz.Visible = False

        If stru.IDstrutt = 0 Then
          If stru.SelMat.Count = 1 Then
            MnuCopia.Visible = True
          Else
            MnuCopia.Visible = False
          End If
          MnuElim.Visible = False
        Else
          MnuElim.Visible = True
          MnuCopia.Visible = True
        End If
      End If

      CtmPar.Show(PicGraf, e.X, e.Y)
    End If

  End Sub

  ''' <summary>
  ''' Clears the grid selections and, when exactly one cell is selected, selects its width column
  ''' uw(0) - 1 and height row uw(1) - 1 if they fall inside the grids.
  ''' </summary>
  Private Sub EvidGrd()

    With GrdSpessOrizz
      For i As Integer = 1 To .ColumnCount
        .Rows(0).Cells(i - 1).Selected = False
      Next
    End With

    With GrdSpessVert
      For i As Integer = 1 To .RowCount
        .Rows(i - 1).Cells(0).Selected = False
      Next
    End With


    If stru.SelMat.Count = 1 Then
      Dim uw As Integer() = stru.SelMat(0)
      With GrdSpessOrizz
        If uw(0) >= 1 And uw(0) < .ColumnCount + 1 Then
          .Rows(0).Cells(uw(0) - 1).Selected = True
        End If
      End With

      With GrdSpessVert
        For i As Integer = 1 To .RowCount
          .Rows(i - 1).Cells(0).Selected = False
        Next
        If uw(1) >= 1 And uw(1) < .RowCount + 1 Then
          .Rows(uw(1) - 1).Cells(0).Selected = True
        End If
      End With
    End If

  End Sub

  Private Sub LblOrientNO_Click(sender As Object, e As EventArgs) Handles LblOrientNO.Click

  End Sub

  Private Sub BtnRotOrario_Click(sender As Object, e As EventArgs) Handles BtnRotOrario.Click
    ' Clockwise lowers the azimuth by one of the eight compass steps shown in GrpOrient.
    graf.Azimut -= 1
    ScriviOrient()
  End Sub

  Private Sub BtnRotAntiOr_Click(sender As Object, e As EventArgs) Handles BtnRotAntiOr.Click
    graf.Azimut += 1
    ScriviOrient()
  End Sub

  ''' <summary>
  ''' Relabels the compass: each label's Tag is its position from 1 to 8, minus graf.Azimut, wrapped
  ''' once into 1..8. Example: Tag 2 with Azimut 3 gives -1, then 7. The label that comes out as 5
  ''' is red. The picture is then redrawn.
  ''' </summary>
  Private Sub ScriviOrient()

    Dim ang As Integer
    For Each lb As Label In GrpOrient.Controls.OfType(Of Label)
      ang = CInt(lb.Tag) - graf.Azimut
      If ang < 1 Then
        ang += 8
      End If
      If ang > 8 Then
        ang -= 8
      End If

      lb.Text = ZenvozoStringhe.Sorient(ang, 1)
      If ang = 5 Then
        lb.ForeColor = Color.Red
      Else
        lb.ForeColor = Color.Black
      End If
    Next

    Disegna()

  End Sub

  ''' <summary>
  ''' Stores a snapshot, then validates the edited width. The cell is parsed with
  ''' ZenvozoUtil.VirgPunto and Val and written to W at the column's index. For the floor the width
  ''' is copied to the ceiling and the total cell is refreshed from Wtot. For other structures the
  ''' shown total is written back into Wtot.
  ''' </summary>
  Private Sub GrdSpessOrizz_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdSpessOrizz.CellEndEdit

    AddStrutt()

    With GrdSpessOrizz.Rows(0).Cells(e.ColumnIndex)
      ZenvozoForm.ValCella(.Value, 0, -1, 0)
    End With
    stru.W(e.ColumnIndex) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(GrdSpessOrizz.Rows(0).Cells(e.ColumnIndex).Value.ToString))
    If stru.IDstrutt = -1 Then
      graf.Soffitto.W(e.ColumnIndex) = stru.W(e.ColumnIndex)
      GrdSpessOrizz.Rows(0).Cells(stru.N).Value = stru.Wtot.ToString("0.###")
    Else
      stru.Wtot = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(GrdSpessOrizz.Rows(0).Cells(stru.N).Value.ToString))
    End If

    ' Redrawn once the edit has ended: Mono's DataGridView reads its current cell after this event.
    BeginInvoke(New MethodInvoker(AddressOf VisualizzaStruttura))
  End Sub

  ''' <summary>
  ''' Fires for the button being unchecked as well; only the newly checked one reloads the element
  ''' list.
  ''' </summary>
  Private Sub RbtElem_CheckedChanged(sender As Object, e As EventArgs) Handles RbtElemOpaV.CheckedChanged, RbtElemOpaO.CheckedChanged, RbtElemTrasp.CheckedChanged, RbtElemPonti.CheckedChanged

    Dim rbt As RadioButton = sender
    If rbt.Checked Then
      bTrasp = rbt.Tag
      CaricaElem()
    End If

  End Sub

  ''' <summary>
  ''' Works like the width handler on H, with row e.RowIndex; the total row M is read-only, so only
  ''' height rows reach here.
  ''' </summary>
  Private Sub GrdSpessVert_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdSpessVert.CellEndEdit

    AddStrutt()

    With GrdSpessVert.Rows(e.RowIndex).Cells(0)
      ZenvozoForm.ValCella(.Value, 0, -1, 0)
    End With

    stru.H(e.RowIndex) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(GrdSpessVert.Rows(e.RowIndex).Cells(0).Value.ToString))

    If stru.IDstrutt = -1 Then
      graf.Soffitto.H(e.RowIndex) = stru.H(e.RowIndex)
      GrdSpessVert.Rows(stru.M).Cells(0).Value = stru.Htot.ToString("0.###")
    Else
      stru.Htot = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(GrdSpessVert.Rows(stru.M).Cells(0).Value.ToString))
    End If

    ' Redrawn once the edit has ended: Mono's DataGridView reads its current cell after this event.
    BeginInvoke(New MethodInvoker(AddressOf VisualizzaStruttura))

  End Sub

  ''' <summary>
  ''' Only redraws; Wimg and Himg stay as computed in the constructor.
  ''' </summary>
  Private Sub FrmGraf_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    Disegna()
  End Sub

  ''' <summary>
  ''' Applies the library element indElem to every selected cell or joint, according to the mode,
  ''' then clears the selection and redraws.
  ''' </summary>
  Private Sub MnuIns_Click(sender As Object, e As EventArgs) Handles MnuIns.Click

    If indElem = 0 Then
      MessageBox.Show("Selezionare la struttura da inserire")
      Exit Sub
    End If

    Dim perc As Double = 1
    If bPonti = 1 Then
      ' Answering 100 gives perc 1, 50 gives 0.5; an empty answer (or Cancel) aborts before any
      ' snapshot is taken.
      Dim sPerc As String = InputBox("Percentuale di pertinenza", "Ponte termico", "100")
      If sPerc = "" Then
        Exit Sub
      End If
      perc = sPerc / 100
    End If

    AddStrutt()

    If bPonti = 1 Then
      For Each uw As Integer() In stru.SelMat
        stru.InsPon(indElem, uw(0), uw(1), perc)
      Next
    ElseIf bPianta = 1 Then
      For i As Integer = 0 To stru.SelMat.Count - 1
        Dim uw As Integer() = stru.SelMat(i)
        stru.InsDiv(indElem, uw(0), uw(1))
        ' Records {element, column, row}, which MnuElim_Click searches by columns 1 and 2 and
        ' Disegna replays through graf.DefDivInt.
        graf.DivInt.Add({indElem, uw(0), uw(1)})
      Next
    ElseIf bTrasp = 1 Then
      ' Total height and width are saved around InsFin and restored, so inserting windows keeps
      ' the structure's overall size.
      Dim h As Double = stru.Htot
      Dim W As Double = stru.Wtot
      For Each uw As Integer() In stru.SelMat
        stru.InsFin(indElem, uw(0), uw(1))
      Next
      stru.Htot = h
      stru.Wtot = W
      VisualizzaStruttura()
    Else
      For Each uw As Integer() In stru.SelMat
        ' indElem is the library index from the GrdElem row header, not the row position, so it
        ' still addresses ParProg correctly when the list is filtered.
        stru.Elementi(uw(1) - 1)(uw(0) - 1) = New ClsElemGraf(Prog.edif.ParProg(indElem - 1))
        ' A floor cell is copied to the ceiling only where the ceiling cell has U = 0.
        If stru.IDstrutt = -1 AndAlso graf.Soffitto.Elementi(uw(1) - 1)(uw(0) - 1).U = 0 Then
          graf.Soffitto.Elementi(uw(1) - 1)(uw(0) - 1) = New ClsElemGraf(Prog.edif.ParProg(indElem - 1))
        End If
      Next
    End If

    stru.SelMat.Clear()
    Disegna()

  End Sub

  Private Sub PicGraf_Click(sender As Object, e As EventArgs) Handles PicGraf.Click


  End Sub

  Private Sub PnlGraf_Paint(sender As Object, e As PaintEventArgs) Handles PnlGraf.Paint

  End Sub

  ''' <summary>
  ''' Removes what is selected: bridges through ElimPon; in plan mode the first DivInt entry at each
  ''' selected position; otherwise the cell element, also cleared on the ceiling for the floor. The
  ''' grids are then rebuilt.
  ''' </summary>
  Private Sub MnuElim_Click(sender As Object, e As EventArgs) Handles MnuElim.Click

    AddStrutt()

    If bPonti = 1 Then
      For Each uw As Integer() In stru.SelMat
        stru.ElimPon(uw(0), uw(1), True)
      Next
    ElseIf bPianta = 1 Then
      For Each uw As Integer() In stru.SelMat
        For Each uw0 As Integer() In graf.DivInt.Where(Function(x) x(1) = uw(0) And x(2) = uw(1))
          graf.DivInt.Remove(uw0)
          Exit For
        Next
      Next
    Else
      For Each uw As Integer() In stru.SelMat
        stru.ElimElem(uw(0), uw(1), True)
        If stru.IDstrutt = -1 Then
          graf.Soffitto.ElimElem(uw(0), uw(1), False)
        End If
      Next
    End If

    stru.SelMat.Clear()
    VisualizzaStruttura()

  End Sub

  ''' <summary>
  ''' Refills GrdElem for the current bTrasp. Each row header holds the 1-based index into its
  ''' library list, which GrdElem_CellClick reads into indElem. Example: with 3 ParProg entries of
  ''' which only the second has Orient &lt;= 0, bTrasp -1 shows a single row headed 2.
  ''' </summary>
  Private Sub CaricaElem()

    GrdElem.Rows.Clear()
    GrdElem.Columns(1).HeaderText = "Trasmitt. termica [W/m²K]"
    GrdElem.Columns(2).Visible = True
    GrdElem.Columns(3).Visible = True
    Select Case bTrasp
      Case 1
        GrdElem.Columns(2).HeaderText = "Area [m²]"
        GrdElem.Columns(3).Visible = False
        If Prog.edif.FinProg.Count > 0 Then
          GrdElem.Rows.Add(Prog.edif.FinProg.Count)
          For i As Integer = 0 To Prog.edif.FinProg.Count - 1
            With GrdElem.Rows(i)
              .HeaderCell.Value = (i + 1).ToString
              .Cells(0).Value = Prog.edif.FinProg(i).Descr
              .Cells(1).Value = Prog.edif.FinProg(i).U
              .Cells(2).Value = Prog.edif.FinProg(i).Area
            End With
          Next
        End If
      Case 0, -1
        GrdElem.Columns(2).HeaderText = "Spessore [m]"
        GrdElem.Columns(3).Visible = True
        For i As Integer = 0 To Prog.edif.ParProg.Count - 1
          ' And binds tighter than Or, so this reads as (bTrasp 0 and Orient > 0) or (bTrasp -1
          ' and Orient <= 0).
          If bTrasp = 0 And Prog.edif.ParProg(i).Orient > 0 Or bTrasp = -1 And Prog.edif.ParProg(i).Orient <= 0 Then
            GrdElem.Rows.Add()
            With GrdElem.Rows(GrdElem.Rows.Count - 1)
              .HeaderCell.Value = (i + 1).ToString
              .Cells(0).Value = Prog.edif.ParProg(i).Descr
              .Cells(1).Value = Prog.edif.ParProg(i).U
              .Cells(2).Value = Prog.edif.ParProg(i).Spess
              .Cells(3).Value = "Cambia colore"
              .Cells(3).Style.BackColor = Prog.edif.ParProg(i).Colore

            End With
          End If
        Next
      Case 2

        ' Bridges show a linear transmittance and have no area or thickness, so column 2 is
        ' hidden.
        GrdElem.Columns(1).HeaderText = "Trasmitt. lineica [W/m K]"
        GrdElem.Columns(2).Visible = False

        If Prog.edif.PonProg.Count > 0 Then
          GrdElem.Rows.Add(Prog.edif.PonProg.Count)
          For i As Integer = 0 To Prog.edif.PonProg.Count - 1
            With GrdElem.Rows(i)
              .HeaderCell.Value = (i + 1).ToString
              .Cells(0).Value = Prog.edif.PonProg(i).Descr
              .Cells(1).Value = Prog.edif.PonProg(i).Psi
              .Cells(3).Value = "Cambia colore"
              .Cells(3).Style.BackColor = Prog.edif.PonProg(i).Colore
            End With
          Next
        End If
    End Select

    ' The list changed, so any earlier pick no longer applies.
    indElem = 0

  End Sub

  ''' <summary>
  ''' Picks the element for the next insert from the row header. A click in column 3 opens a colour
  ''' dialog and stores the colour both in the library entry and, through graf.CambiaColore matched
  ''' by description, in the drawn elements. Window rows hide column 3, so only walls and bridges
  ''' reach the colour branch.
  ''' </summary>
  Private Sub GrdElem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdElem.CellClick

    If e.RowIndex < 0 Then
      indElem = 0
      Exit Sub
    End If

    indElem = GrdElem.Rows(e.RowIndex).HeaderCell.Value
    If e.ColumnIndex = 3 Then
      Dim cd As New ColorDialog
      If cd.ShowDialog <> DialogResult.Cancel Then
        Dim col As Color = cd.Color
        Dim str As String
        If bPonti = 1 Then
          Prog.edif.PonProg(indElem - 1).Colore = col
          str = Prog.edif.PonProg(indElem - 1).Descr
        Else
          Prog.edif.ParProg(indElem - 1).Colore = col
          str = Prog.edif.ParProg(indElem - 1).Descr
        End If
        graf.CambiaColore(str, col, bPonti)
        GrdElem.Rows(e.RowIndex).Cells(3).Style.BackColor = col
        Disegna()
      End If
    End If

  End Sub

  ''' <summary>
  ''' Enlarges the picture to Nzoom panels minus 4 pixels and centres the scroll: a 500-pixel panel
  ''' at Nzoom 2 gives 996 and a scroll of 248. The button stops at 10.
  ''' </summary>
  Private Sub BtnZoomPiu_Click(sender As Object, e As EventArgs) Handles BtnZoomPiu.Click
    Nzoom += 1
    PicGraf.Width = Nzoom * PnlGraf.Width - 4
    PicGraf.Height = Nzoom * PnlGraf.Height - 4
    Dim PntScroll As New Point((PicGraf.Width - PnlGraf.Width) / 2, (PicGraf.Height - PnlGraf.Height) / 2)
    PnlGraf.AutoScrollPosition = PntScroll
    If Nzoom = 10 Then
      BtnZoomPiu.Enabled = False
    End If
    BtnZoomMeno.Enabled = True
  End Sub

  ''' <summary>
  ''' Mirror of the zoom-in handler; the button is disabled at 1.
  ''' </summary>
  Private Sub BtnZoomMeno_Click(sender As Object, e As EventArgs) Handles BtnZoomMeno.Click
    Nzoom -= 1
    PicGraf.Width = Nzoom * PnlGraf.Width - 4
    PicGraf.Height = Nzoom * PnlGraf.Height - 4
    Dim PntScroll As New Point((PicGraf.Width - PnlGraf.Width) / 2, (PicGraf.Height - PnlGraf.Height) / 2)
    PnlGraf.AutoScrollPosition = PntScroll
    If Nzoom = 1 Then
      BtnZoomMeno.Enabled = False
    End If
    BtnZoomPiu.Enabled = True
  End Sub

  ''' <summary>
  ''' Maps the combo's position to the 1-based IDzoConf; -1 (no selection) changes nothing.
  ''' </summary>
  Private Sub CboZone_SelectedIndexChanged(sender As Object, e As EventArgs)
    Dim cbo As ComboBox = sender
    If cbo.SelectedIndex >= 0 Then
      stru.IDzoConf = cbo.SelectedIndex + 1
    End If

  End Sub

  ''' <summary>
  ''' Runs on every keystroke; graf.H is also the default height GrdStrutt_CellClick gives an empty
  ''' wall.
  ''' </summary>
  Private Sub TxtAlt_TextChanged(sender As Object, e As EventArgs) Handles TxtAlt.TextChanged

    graf.H = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(TxtAlt.Text))

  End Sub

  Private Sub GrdElem_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdElem.CellContentClick

  End Sub

  Private Sub GrdStrutt_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdStrutt.CellContentClick

  End Sub

  ''' <summary>
  ''' Shows a tooltip for what is under the pointer: a joint's description, Psi and share in bridge
  ''' mode, otherwise the cell element's description and U when U &gt; 0.
  ''' </summary>
  Private Sub PicGraf_MouseMove(sender As Object, e As MouseEventArgs) Handles PicGraf.MouseMove


    If stru Is Nothing Then
      Exit Sub
    End If
    Dim uPuntoGraf As New Point(Nzoom0 * e.X / Nzoom, Nzoom0 * e.Y / Nzoom)
    Dim uw As Integer() = stru.PuntoToInd(stru.CoordGrafToFis(uPuntoGraf.X, uPuntoGraf.Y), bPonti = 1)

    Dim str As String = ""
    If bPonti = 1 Then
      Dim pon As New ClsGiunto
      ' A non-negative column index means a vertical joint; past the last column it reads the last
      ' cell's ponteV1. With N 3, uw(0) 4 uses column index 2.
      If uw(0) >= 0 Then
        If uw(0) > stru.N Then
          pon = stru.Elementi(Math.Abs(uw(1)) - 1)(stru.N - 1).ponteV1
        Else
          pon = stru.Elementi(Math.Abs(uw(1)) - 1)(uw(0) - 1).ponteV
        End If
      ElseIf uw(1) >= 0 Then
        ' Likewise for horizontal joints, using the last row's ponteH1 past row M.
        If uw(1) > stru.M Then
          pon = stru.Elementi(stru.M - 1)(Math.Abs(uw(0)) - 1).ponteH1
        Else
          pon = stru.Elementi(uw(1) - 1)(Math.Abs(uw(0)) - 1).ponteH
        End If
      Else
        TipMat.SetToolTip(PicGraf, "")
        Exit Sub
      End If
      str = pon.Descr & vbCrLf
      str &= "Psi: " & pon.Psi.ToString("0.000") & "W/m K" & vbCrLf
      str &= "Pertinenza " & (100 * pon.Perc(stru.Orient)).ToString & "%"

    Else
      If uw(0) >= 0 And uw(1) >= 0 Then
        Dim elem As ClsElemGraf = stru.Elementi(uw(1) - 1)(uw(0) - 1)
        If elem.U > 0 Then
          str = elem.Descr & vbCrLf
          str &= "Trasmittanza: " & elem.U.ToString("0.000") & "W/m²K"
        End If
      End If

    End If
    TipMat.SetToolTip(PicGraf, str)

  End Sub

  Private Sub PicGraf_MouseEnter(sender As Object, e As EventArgs) Handles PicGraf.MouseEnter

  End Sub

  ''' <summary>
  ''' Makes the clicked row's structure current. It resets plan and bridge mode and the grid styles,
  ''' and clears the undo history, since the history holds one structure only. Unchecking the boxes
  ''' runs their handlers only if they were checked, and those act on the previous stru before it is
  ''' replaced below.
  ''' </summary>
  Private Sub GrdStrutt_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdStrutt.CellClick

    If e.RowIndex < 0 Then
      Exit Sub
    End If
    With GrdSpessOrizz
      .ReadOnly = False
      .DefaultCellStyle.BackColor = Color.LightYellow
    End With
    With GrdSpessVert
      .ReadOnly = False
      .DefaultCellStyle.BackColor = Color.LightYellow

    End With
    ChkPianta.Visible = False
    ChkPianta.Checked = False
    bPianta = 0
    ChkPonti.Checked = False
    bPonti = 0

    Select Case e.RowIndex
      Case 0
        stru = graf.Pavimento
        ChkPianta.Visible = True
      ' The ceiling's sizes are not edited here; floor edits set them.
      Case 1
        stru = graf.Soffitto
        With GrdSpessOrizz
          .ReadOnly = True
          .DefaultCellStyle.BackColor = Color.White
        End With
        With GrdSpessVert
          .ReadOnly = True
          .DefaultCellStyle.BackColor = Color.White
        End With
      Case Else
        stru = graf.Muri(e.RowIndex - 2)
        ' A wall with a single cell of zero size starts as wide as the floor and as high as the
        ' zone.
        If stru.N * stru.M = 1 And stru.W(0) * stru.H(0) = 0 Then
          stru.W(0) = graf.Pavimento.Wtot
          stru.H(0) = graf.H
        End If
    End Select

    Strutture.Clear()
    StruttSoff.Clear()
    IDvers = 0
    BtnUndo.Enabled = False
    BtnRedo.Enabled = False

    VisualizzaStruttura()
  End Sub

  Private Sub GrdSpessVert_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdSpessVert.CellContentClick

  End Sub

  ''' <summary>
  ''' Makes the element under the single selected cell the current pick, by matching its description
  ''' in the bridge, window or wall library; the next Insert then uses it. With no match, indElem
  ''' keeps its previous value.
  ''' </summary>
  Private Sub MnuCopia_Click(sender As Object, e As EventArgs) Handles MnuCopia.Click

    If stru.SelMat.Count <> 1 Then
      Exit Sub
    End If
    Dim uw As Integer() = stru.SelMat(0)
    If bPonti = 1 Then
      Dim pon As ClsGiunto = stru.SelPon(uw(0), uw(1))
      For i As Integer = 1 To Prog.edif.PonProg.Count
        If Prog.edif.PonProg(i - 1).Descr = pon.Descr Then
          indElem = i
          Exit Sub
        End If
      Next
    Else
      Dim elem As ClsElemGraf = stru.Elementi(uw(1) - 1)(uw(0) - 1)
      bTrasp = elem.bTrasp
      If bTrasp = 1 Then
        For i As Integer = 1 To Prog.edif.FinProg.Count
          If Prog.edif.FinProg(i - 1).Descr = elem.Descr Then
            indElem = i
            Exit Sub
          End If
        Next

      Else
        For i As Integer = 1 To Prog.edif.ParProg.Count
          If Prog.edif.ParProg(i - 1).Descr = elem.Descr Then
            indElem = i
            Exit Sub
          End If
        Next
      End If
    End If
  End Sub

  ''' <summary>
  ''' Handles the three combo columns: main element, adjacent space and adjacent zone. The cast
  ''' assumes these columns hold combo cells, so other columns are filtered out first. These edits
  ''' take no undo snapshot.
  ''' </summary>
  Private Sub GrdStrutt_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdStrutt.CellEndEdit

    If e.RowIndex < 0 Or e.ColumnIndex < 0 Or e.ColumnIndex > 2 Then
      Exit Sub
    End If
    Dim cella As DataGridViewCell = GrdStrutt.Rows(e.RowIndex).Cells(e.ColumnIndex)

    Dim cellaCbo As DataGridViewComboBoxCell = CType(cella, DataGridViewComboBoxCell)

    Select Case GrdStrutt.Columns(e.ColumnIndex).Name
      Case "ColElemPrinc"

        Dim descr As String = cella.Value.ToString
        Dim descrPrec As String
        For i As Integer = 1 To Prog.edif.ParProg.Count
          If Prog.edif.ParProg(i - 1).Descr = descr Then
            indElem = i
            Exit For
          End If
        Next
        If indElem = 0 Then
          Exit Sub
        End If
        descrPrec = stru.ElemPrinc.Descr
        stru.ElemPrinc = New ClsElemGraf(Prog.edif.ParProg(indElem - 1))
        If stru.IDstrutt = -1 Then
          If graf.Soffitto.ElemPrinc.Descr = "" Then
            graf.Soffitto.ElemPrinc = New ClsElemGraf(Prog.edif.ParProg(indElem - 1))
          End If
        End If

        ' Only cells still holding the previous main element are replaced; cells with other
        ' elements stay as they are.
        For j As Integer = 0 To stru.M - 1
          For i As Integer = 0 To stru.N - 1
            If stru.Elementi(j)(i).Descr = descrPrec Then
              stru.Elementi(j)(i) = New ClsElemGraf(Prog.edif.ParProg(indElem - 1))
              If stru.IDstrutt = -1 AndAlso graf.Soffitto.Elementi(j)(i).Descr = descrPrec Then
                graf.Soffitto.Elementi(j)(i) = New ClsElemGraf(Prog.edif.ParProg(indElem - 1))
              End If
            End If
          Next
        Next


      Case "ColAmbConf"

        Dim bAmbPrec As Integer = stru.BambConf
        ' The item order maps to codes in reverse: item 0 gives 2, item 1 gives 1, item 2 gives 0.
        stru.BambConf = 2 - cellaCbo.Items.IndexOf(cella.Value)
        ' A different space type makes the stored zone index meaningless, so it is cleared.
        If stru.BambConf <> bAmbPrec Then
          stru.IDzoConf = 0
          GrdStrutt.Rows(e.RowIndex).Cells("ColZoConf").Value = Nothing
        End If
        SetZonaConf(e.RowIndex, stru.BambConf, stru.IDzoConf)

      Case "ColZoConf"
        Try

          ' A value missing from the list gives IndexOf -1 and so IDzoConf 0.
          stru.IDzoConf = cellaCbo.Items.IndexOf(cella.Value) + 1

        Catch ex As Exception

        End Try
    End Select

    ' The new element is drawn and the areas and volumes recomputed once the edit has ended.
    BeginInvoke(New MethodInvoker(AddressOf Disegna))
  End Sub

  Private Sub BtnTab_Click(sender As Object, e As EventArgs) Handles BtnTab.Click

    zona.GrafToTab(IDzona)

  End Sub

  Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click

    Undo()

  End Sub

  ''' <summary>
  ''' Reports grid errors, such as a value missing from a combo's items, instead of letting the grid
  ''' raise them.
  ''' </summary>
  Private Sub GrdStrutt_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles GrdStrutt.DataError

    MessageBox.Show(e.Exception.Message & " riga " & e.RowIndex & " colonna " & e.ColumnIndex)

  End Sub

  ''' <summary>
  ''' Steps back one version. If the current state is not stored yet, it is first snapshotted so
  ''' Redo can return to it. Example: history [s0, s1] with IDvers 2 becomes [s0, s1, current], then
  ''' IDvers drops to 1 and s1 is restored.
  ''' </summary>
  Private Sub Undo()

    If IDvers = Strutture.Count Then
      AddStrutt()
      IDvers -= 1
    End If
    IDvers -= 1
    ' A clone is restored so that later edits do not alter the history entry.
    stru = Strutture(IDvers).Clone
    Select Case stru.IDstrutt
      Case -1
        If bPianta = 1 Then
          graf.Pianta = stru
        Else
          graf.Pavimento = stru
          ' For the floor the ceiling snapshot from the same step is restored too, undoing the
          ' mirrored changes.
          graf.Soffitto = StruttSoff(IDvers).Clone
        End If
      Case 0
        graf.Soffitto = stru
      Case Else
        graf.Muri(stru.IDstrutt - 1) = stru

    End Select

    VisualizzaStruttura()
    If IDvers = 0 Then
      BtnUndo.Enabled = False
    End If
    BtnRedo.Enabled = True

  End Sub

  ''' <summary>
  ''' Moves forward one version and restores it the same way as Undo; stepping past the last entry
  ''' only disables the button.
  ''' </summary>
  Private Sub Redo()

    IDvers += 1
    If IDvers >= Strutture.Count Then
      BtnRedo.Enabled = False
      Exit Sub
    End If
    stru = Strutture(IDvers).Clone
    Select Case stru.IDstrutt
      Case -1
        If bPianta = 1 Then
          graf.Pianta = stru
        Else
          graf.Pavimento = stru
          graf.Soffitto = StruttSoff(IDvers).Clone
        End If
      Case 0
        graf.Soffitto = stru
      Case Else
        graf.Muri(stru.IDstrutt - 1) = stru

    End Select

    VisualizzaStruttura()
    BtnUndo.Enabled = True
    If IDvers = Strutture.Count - 1 Then
      BtnRedo.Enabled = False
    End If

  End Sub

  Private Sub GrdStrutt_CellContextMenuStripChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GrdStrutt.CellContextMenuStripChanged

  End Sub

  Private Sub CtmPar_Opening(sender As Object, e As CancelEventArgs) Handles CtmPar.Opening

  End Sub

  ''' <summary>
  ''' Switches between the floor and its plan view. Plan view makes the size grids read-only and
  ''' allows only the element kind of RbtElemOpaV; checking that button reloads the list. Turning
  ''' plan view off restores editing, with the total row kept white.
  ''' </summary>
  Private Sub ChkPianta_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPianta.CheckedChanged

    If ChkPianta.Checked Then
      bPianta = 1
      ChkPonti.Checked = False
      ChkPonti.Enabled = False
      stru = graf.Pianta
    Else
      bPianta = 0
      ChkPonti.Enabled = True
      stru = graf.Pavimento
    End If

    stru.SelMat.Clear()

    If bPianta = 1 Then
      GrdSpessOrizz.ReadOnly = True
      GrdSpessVert.ReadOnly = True
      GrdSpessOrizz.DefaultCellStyle.BackColor = Color.White
      GrdSpessVert.DefaultCellStyle.BackColor = Color.White
      For Each rig As DataGridViewRow In GrdSpessVert.Rows
        rig.Cells(0).Style.BackColor = Color.White
      Next
      RbtElemOpaV.Checked = True
      RbtElemOpaO.Enabled = False
      RbtElemTrasp.Enabled = False
    Else
      GrdSpessOrizz.ReadOnly = False
      GrdSpessVert.ReadOnly = False
      GrdSpessOrizz.DefaultCellStyle.BackColor = Color.LightYellow
      GrdSpessVert.DefaultCellStyle.BackColor = Color.LightYellow
      For Each rig As DataGridViewRow In GrdSpessVert.Rows
        rig.Cells(0).Style.BackColor = Color.LightYellow
      Next
      GrdSpessVert.Rows(GrdSpessVert.Rows.Count - 1).Cells(0).Style.BackColor = Color.White
      RbtElemOpaO.Enabled = True
      RbtElemTrasp.Enabled = True
    End If

    Disegna()

  End Sub

  Private Sub BtnRedo_Click(sender As Object, e As EventArgs) Handles BtnRedo.Click

    Redo()

  End Sub

  ''' <summary>
  ''' Bridge mode limits the element list to bridges by checking RbtElemPonti and disabling the
  ''' other kinds; leaving it clears the list and the pick, so no bridge is inserted as a wall
  ''' element.
  ''' </summary>
  Private Sub ChkPonti_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPonti.CheckedChanged

    If ChkPonti.Checked Then
      bPonti = 1
      ChkPianta.Checked = False
      ChkPianta.Enabled = False
    Else
      bPonti = 0
      ChkPianta.Enabled = True

    End If

    stru.SelMat.Clear()
    If bPonti = 1 Then
      RbtElemPonti.Checked = True
      RbtElemPonti.Enabled = True
      RbtElemOpaO.Enabled = False
      RbtElemOpaV.Enabled = False
      RbtElemTrasp.Enabled = False
    Else
      GrpDisp.Visible = True
      RbtElemPonti.Checked = False
      RbtElemPonti.Enabled = False
      RbtElemOpaO.Enabled = True
      RbtElemOpaV.Enabled = True
      RbtElemTrasp.Enabled = True
      GrdElem.Rows.Clear()
      indElem = 0
    End If
    Disegna()

  End Sub

  ''' <summary>
  ''' Asks each time the form loses activation whether to copy the graph into the zone's tables.
  ''' </summary>
  Private Sub FrmGraf_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate

    If MessageBox.Show("Aggiornare le tabelle?", "Grafico -> Tabelle", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
      zona.GrafToTab(IDzona)
    End If

  End Sub

  Private Sub TableLayoutPanel1_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanel1.Paint

  End Sub

  Private Sub ScriviPonte(IndPonte As Integer, IndRiga As Integer)

  End Sub
End Class
