' A form for assigning the project's generators to the building's plants for one service, and for
' removing them again. Carica fills three grids. The first lists plants, each with a selection
' checkbox. The second lists project generators, each with an "Inserisci" button. The third lists
' every current plant-generator pair, each with an "Elimina" button. Row header cells hold 1-based
' positions, and the click handlers parse them back into indices into impianti and generProg.
' After each insert or delete, ScriviGrdImpGen rebuilds the pair grid.
Imports System.Windows.Forms
Imports torvemex.base

Public Class FrmImpGenerazione
  ''' <summary>
  ''' Must be set before the form is activated. Any value other than ACS or RAFFR loads the heating
  ''' lists.
  ''' </summary>
  Public bServizio As Byte
  Private IDcat As Integer
  Private impianti As List(Of ClsImpianto)
  Private generProg As List(Of ClsGeneratore)

  Public Sub New()

    ' Chiamata richiesta da Progettazione Windows Form.
    InitializeComponent()

    ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    Inizializza(Me)

  End Sub

  ''' <summary>
  ''' Activated fires every time the form regains focus, so all grids are rebuilt and every plant
  ''' checkbox is reset to False.
  ''' </summary>
  Private Sub FrmImpGenerazione_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    Carica()
  End Sub

  Private Sub Carica()
    Select Case bServizio
      Case Is = Servizio.ACS
        impianti = Prog.edif.impAcs
      Case Is = Servizio.RAFFR
        impianti = Prog.edif.impRaffr
      Case Else
        impianti = Prog.edif.impRisc
    End Select

    'DataGridViewImpianti
    GrdImpianti.Rows.Clear()
    ' Rows.Add(count) throws for a count below 1, so an empty plant list skips the call.
    If impianti.Count > 0 Then
      GrdImpianti.Rows.Add(impianti.Count)
    End If

    Dim r As DataGridViewRow
    For i = 0 To impianti.Count - 1
      r = GrdImpianti.Rows(i)
      ' This 1-based header is read back as the plant index when a generator is inserted.
      r.HeaderCell.Value = (i + 1).ToString()
      r.Cells(0).Value = impianti(i).descr
      r.Cells(1).Value = impianti(i).QoutTot.ToString("0.0")
      r.Cells(2).Value = False
    Next
    GrdImpianti.ClearSelection()
    Call ZenvozoForm.DisegnaChkSelInGrd(ChkSel, GrdImpianti, 0)

    ScriviGrdImpGen()

    'DataGridViewGenPrg
    Select Case bServizio
      Case Is = Servizio.ACS
        generProg = Prog.edif.GenAcs
      Case Is = Servizio.RAFFR
        generProg = Prog.edif.GenRaffr
      Case Else
        generProg = Prog.edif.GenRisc
    End Select

    GrdGenProg.Rows.Clear()
    If generProg.Count > 0 Then
      GrdGenProg.Rows.Add(generProg.Count)
    End If

    For i = 0 To generProg.Count - 1
      r = GrdGenProg.Rows(i)
      r.HeaderCell.Value = (i + 1).ToString()
      r.Cells(0).Value = modLeto.SnomeGen(generProg(i).CatGen)
      r.Cells(1).Value = generProg(i).descr
      r.Cells(2).Value = generProg(i).PhiPn.ToString("0.0")
      r.Cells(3).Value = "Inserisci"
    Next
    GrdGenProg.ClearSelection()
  End Sub

  Private Sub ScriviGrdImpGen()
    Dim rIndex As Integer
    Dim impIndex As Integer
    Dim r As DataGridViewRow

    GrdImpGen.Rows.Clear()
    For Each Imp In impianti
      impIndex += 1
      rIndex = 0
      For Each gen In Imp.generazione.generatori
        rIndex += 1
        GrdImpGen.Rows.Add()
        r = GrdImpGen.Rows(GrdImpGen.Rows.Count - 1)
        ' The header encodes plant and generator positions. For example, "2-3" is the third
        ' generator of the second plant, which GrdImpGen_CellClick parses.
        r.HeaderCell.Value = impIndex.ToString & "-" & rIndex.ToString()
        r.Cells(0).Value = Imp.descr
        r.Cells(1).Value = gen.descr
        r.Cells(2).Value = gen.PhiPn.ToString("0.0")
        r.Cells(3).Value = "Elimina"
      Next
    Next
    GrdImpGen.ClearSelection()
  End Sub

  Private Sub GrdZone_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdImpianti.CellClick
  End Sub

  Private Sub GrdGenProg_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdGenProg.CellClick
    If e.RowIndex >= 0 Then
      If e.ColumnIndex = 3 Then
        ' The header string, such as "3", is converted implicitly to Integer and selects
        ' generProg(2).
        Dim mHeader As Integer = GrdGenProg.Rows(e.RowIndex).HeaderCell.Value
        Dim gen As ClsGeneratore
        Dim ImpIndex As Integer
        gen = generProg(mHeader - 1)
        'Inserisce il generatore negli impianti selezionati
        For i = 0 To GrdImpianti.Rows.Count - 1
          If GrdImpianti.Rows(i).Cells(2).Value Then
            ImpIndex = GrdImpianti.Rows(i).HeaderCell.Value
            ' Each ticked plant receives its own Clone of the generator rather than the same
            ' instance.
            impianti(ImpIndex - 1).generazione.generatori.Add(gen.Clone())
          End If
        Next

        ScriviGrdImpGen()
      End If
    End If
  End Sub
  Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSel.CheckedChanged
    Dim r As DataGridViewRow
    For i = 0 To GrdImpianti.Rows.Count - 1
      r = GrdImpianti.Rows(i)
      r.Cells(2).Value = ChkSel.Checked
    Next
  End Sub
  Private Sub GrdImpianti_CellFormatting(ByVal sender As Object, ByVal e As EventArgs) Handles GrdImpianti.CellFormatting
    Call ZenvozoForm.DisegnaChkSelInGrd(ChkSel, GrdImpianti, 0)
  End Sub

  Private Sub GrdImpGen_Resize(sender As Object, e As EventArgs) Handles GrdImpGen.Resize
    ' Example: a width of 800 with 40 of row headers leaves 720. Subtracting column widths of 80
    ' and 70 leaves 570, so columns 0 and 1 get 285 each. Neither goes below 100.
    Dim w = GrdImpGen.Width - GrdImpGen.RowHeadersWidth - 40

    For i = 2 To 3
      w -= GrdImpGen.Columns(i).Width
    Next
    w /= 2

    If w < 100 Then w = 100
    GrdImpGen.Columns(0).Width = w
    GrdImpGen.Columns(1).Width = w
  End Sub

  Private Sub GrdImpGen_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdImpGen.CellClick
    If e.RowIndex >= 0 Then
      If e.ColumnIndex = 3 Then
        Dim h = GrdImpGen.Rows(e.RowIndex).HeaderCell.Value.ToString
        ' With header "2-3", iImp is 2 and iGen is 3, so generatori(2) of impianti(1) is removed.
        Dim iImp As Integer = h.Substring(0, h.IndexOf("-"))
        Dim iGen As Integer = h.Substring(h.IndexOf("-") + 1)
        impianti(iImp - 1).generazione.generatori.RemoveAt(iGen - 1)
        ScriviGrdImpGen()
      End If
    End If
  End Sub

End Class
