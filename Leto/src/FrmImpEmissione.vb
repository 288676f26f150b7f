Imports torvemex.base
Public Class FrmImpEmissione
    Public bServizio As Byte
    Public indImp As Integer ' indice impianto di riscaldamento/raffrescamento per la funzione di inserimento veloce
    Dim IDcat As Integer

    Public Sub New()

        ' Chiamata richiesta da progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        modCom.Inizializza(Me)
        ChkSel.BackColor = ZenvozoGraf.colLeto
    End Sub

    ''' <summary>
    ''' Attua la selezione dell'elemento nella grid.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmImpEmissione_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Dim Impianto As ClsImpianto
        Dim i As Integer
        Dim k As Integer
        Dim indTmp As Integer    ' indice temporaneo
        Dim riga As DataGridViewRow
        Dim IsSelected() As Integer

        If Not Visible Then Exit Sub
        If indImp > 0 Then
            If bServizio = ClsGeneratore.enumServ.raffr Then ' raffrescamento
                Impianto = Prog.edif.impRaffr(indImp - 1)
            Else ' riscaldamento
                Impianto = Prog.edif.impRisc(indImp - 1)
            End If
        End If

        ' Both grids are rebuilt each time the form is shown; row ticks stay while it is shown.
        GrdZone.Rows.Clear()

        ' se estivo
        If bServizio = ClsGeneratore.enumServ.raffr Then
            ' Nascondo colonne inverno
            GrdZone.Columns(1).Visible = False
            GrdZone.Columns(3).Visible = False

        Else ' se inverno
            ' Mostro colonne inverno
            GrdZone.Columns(1).Visible = True
            GrdZone.Columns(3).Visible = True
        End If

        ' Prepara disegno checkbox selezione
        Call ZenvozoForm.DisegnaChkSelInGrd(ChkSel, GrdZone, 0)

        For i = 0 To Prog.edif.zoneH.Count - 1
            ' se impianto non specificato scrivo gli impianti
            ' se la zona non è servita non inserisco impianto
            indTmp = 0
            ' Slot 0 is never used, so a length of 1 means no system serves this zone and no row
            ' is added. Each later slot holds a 1-based system index.
            ReDim IsSelected(0)
            If bServizio = ClsGeneratore.enumServ.raffr Then ' raffrescamento
                If indImp = 0 Then      ' se impianto non specificato
                    If Prog.edif.zoneH(i).IDimpRaffr > 0 Then
                        ReDim IsSelected(1)
                        IsSelected(1) = Prog.edif.zoneH(i).IDimpRaffr
                    End If
                Else      ' se impianto specificato
                    If Prog.edif.zoneH(i).IDimpRaffr = indImp Then
                        ReDim IsSelected(1)
                        IsSelected(1) = indImp
                    End If
                End If
            Else ' riscaldamento
                If indImp = 0 Then      ' se impianto non specificato
                    ' inserisco impianto
                    For k = 0 To Prog.edif.impRisc.Count - 1
                        If Prog.edif.zoneH(i).maxImpRisc(k) > 0 Then
                            ' This grows the array by one. A zone served by several heating
                            ' systems gets one row per system, while cooling allows at most one
                            ' row because a zone has a single IDimpRaffr.
                            ReDim Preserve IsSelected(IsSelected.Length)
                            IsSelected(IsSelected.Length - 1) = k + 1
                        End If
                    Next
                Else      ' se impianto specificato
                    ' maxImpRisc is indexed by the 0-based system index, so indImp is shifted down
                    ' by one here.
                    If Prog.edif.zoneH(i).maxImpRisc(indImp - 1) > 0 Then
                        ReDim IsSelected(1)
                        IsSelected(1) = indImp
                    End If
                End If
            End If

            ' ciclo impianti selezionati
            For k = 1 To IsSelected.Length - 1
                GrdZone.Rows.Add()
                riga = GrdZone.Rows(GrdZone.Rows.Count - 1)
                ' The header holds the 1-based zone index. The CellClick handlers read it back
                ' with CInt and subtract 1, so it must stay numeric.
                riga.HeaderCell.Value = (i + 1).ToString

                ' descrizione zona
                riga.Cells(0).Value = Prog.edif.zoneH(i).Descr

                ' emettitore
                If bServizio = ClsGeneratore.enumServ.raffr Then
                    Impianto = Prog.edif.impRaffr(IsSelected(k) - 1)
                Else
                    Impianto = Prog.edif.impRisc(IsSelected(k) - 1)
                End If
                    riga.Cells(0).Value = Prog.edif.zoneH(i).Descr

                    ' The hidden column 8 keeps the 1-based system index for this row. The
                    ' CellClick handlers use it to find the system.
                    riga.Cells(8).Value = IsSelected(k)
                ' A length above 2 means at least two systems serve the zone, so the system
                ' description is appended to tell those rows apart.
                If IsSelected.Length > 2 Then
                    riga.Cells(0).Value = Prog.edif.zoneH(i).Descr & " - " & Impianto.descr
                End If

                ' calcolo il carico nella zona
                Prog.edif.CarichiZo(i).CalcCarico()

                ' potenza 
                riga.Cells(1).Value = (Prog.edif.CarichiZo(i).PhiHL / 1000).ToString("0.00")

                ' area calpestabile 
                riga.Cells(2).Value = Prog.edif.zoneH(i).AreaN.ToString("0.00")

                ' carico specifico
                If Prog.edif.zoneH(i).AreaN > 0 Then
                    ' PhiHL is in W, so W / m² needs no scaling. For example, 12000 W over 100 m²
                    ' shows "120.0". Column 1 divides by 1000 to show "12.00" kW.
                    riga.Cells(3).Value = (Prog.edif.CarichiZo(i).PhiHL / Prog.edif.zoneH(i).AreaN).ToString("0.0")
                End If

                riga.Cells(4).Value = False
                ' The system's emiss list is indexed by zone position, parallel to zoneH.
                riga.Cells(5).Value = Impianto.emiss(i).descr
                riga.Cells(6).Value = Impianto.emiss(i).PhiPn.ToString("0.00")
                riga.Cells(7).Value = "Modifica"

                riga = Nothing

            Next

        Next

        GrdZone.ClearSelection()


        ' gridTermianli
        ' gridTermianli
        GrdTerminali.Rows.Clear()

        Dim EmissList As List(Of ClsEmissione)
        If bServizio = ClsGeneratore.enumServ.raffr Then
            EmissList = Prog.edif.EmissRaffr
        Else
            EmissList = Prog.edif.EmissRisc
        End If

        For Each Emiss As ClsEmissione In EmissList
            GrdTerminali.Rows.Add()
            riga = GrdTerminali.Rows(GrdTerminali.Rows.Count - 1)
            ' The header holds the 1-based position in EmissList, which is read back later to pick
            ' the emitter.
            riga.HeaderCell.Value = GrdTerminali.Rows.Count.ToString
            ' IDcat is 1-based and the enum starts at 0. The heating enum is used for cooling
            ' emitters too.
            riga.Cells(0).Value = CType(Emiss.IDcat - 1, EmissCatRisc)
            riga.Cells(1).Value = Emiss.descr
            riga.Cells(2).Value = Emiss.PhiPn.ToString("0.00")
            riga.Cells(3).Value = Emiss.ThetaWFdes.ToString("0.0")
            riga.Cells(4).Value = Emiss.ThetaWRdes.ToString("0.0")
            riga.Cells(5).Value = "Inserisci"

        Next

        GrdTerminali.ClearSelection()

    End Sub

    ''' <summary>
    ''' Gestisce l'evento "modifica" della grid delle zone.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GrdZone_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdZone.CellClick
        Dim indZo As Integer
        ' This local variable hides the form's indImp field, so the field is left unchanged.
        Dim indImp As Integer

        ' Gestisco la modifica della grid delle zone servite dall'impianto
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 7 Then
            indZo = CInt(GrdZone.Rows(e.RowIndex).HeaderCell.Value)
            indImp = CInt(GrdZone.Rows(e.RowIndex).Cells(8).Value)
            If bServizio = ClsGeneratore.enumServ.raffr Then ' risorsa elettrica per il raffrescamento
                ' Apro form inserimento impianto di raffrescamento
                My.Forms.FrmImpRaffrErog.indImp = indImp
                My.Forms.FrmImpRaffrErog.indZona = indZo
                ' The form is hidden rather than closed, so its instance and fields stay in place
                ' for later use.
                Me.Hide()
                My.Forms.FrmImpRaffrErog.Show()
            Else ' emissione fonte termica
                ' Apro form risc/totale inverno
                My.Forms.FrmImpRiscErog.indImp = indImp
                My.Forms.FrmImpRiscErog.indZona = indZo
                Me.Hide()
                My.Forms.FrmImpRiscErog.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gestisce l'evento "modifica" della grid dei terminali nel proegetto.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GrdTerminali_CellClick(sender As Object, e As DataGridViewCellEventArgs) _
        Handles GrdTerminali.CellClick

        Dim Emissione As ClsEmissione
        Dim IndEmiss As Integer
        Dim ImpIndice As Integer
        Dim zonaIndice As Integer
        Dim Impianto As ClsImpianto

        ' Gestisco la modifica della grid terminali nel progetto
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 5 Then
            ' identifico il terminale
            If bServizio = ClsGeneratore.enumServ.raffr Then ' risorsa elettrica per il raffrescamento
                IndEmiss = CInt(GrdTerminali.Rows(e.RowIndex).HeaderCell.Value)
                Emissione = Prog.edif.EmissRaffr(IndEmiss - 1)
            Else ' ricerco terminale fonti termiche riscaldamento
                ' Identifico il terminale nella lista
                IndEmiss = CInt(GrdTerminali.Rows(e.RowIndex).HeaderCell.Value)
                Emissione = Prog.edif.EmissRisc(IndEmiss - 1)
            End If

            ' verifico se è selezionato quale zona è selezionata
            ' inserisco emissione nella zona
            For indZo As Integer = 0 To GrdZone.Rows.Count - 1
                ' Only ticked rows receive the emitter. A row for a zone with several systems
                ' changes only the system in its column 8.
                If CBool(GrdZone.Rows(indZo).Cells(4).Value) = True Then
                    zonaIndice = CInt(GrdZone.Rows(indZo).HeaderCell.Value)
                    ImpIndice = CInt(GrdZone.Rows(indZo).Cells(8).Value)
                    If bServizio = ClsGeneratore.enumServ.raffr Then ' risorsa elettrica per il raffrescamento
                        Impianto = Prog.edif.impRaffr(ImpIndice - 1)
                    Else ' ricerco terminale fonti termiche riscaldamento
                        ' Identifico il terminale nella lista
                        Impianto = Prog.edif.impRisc(ImpIndice - 1)
                    End If
                    ' The zone gets the result of Clone rather than the project-list object
                    ' itself.
                    Impianto.emiss(zonaIndice - 1) = Emissione.Clone
                    GrdZone.Rows(indZo).Cells(5).Value = Emissione.descr
                    GrdZone.Rows(indZo).Cells(6).Value = Emissione.PhiPn.ToString("0.00")
                End If
            Next


        End If

    End Sub

    ''' <summary>
    ''' Gestisce l'evento "change" del checkbox "seleziona tutte".
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSel.CheckedChanged
        Dim i As Integer

        For i = 0 To GrdZone.Rows.Count - 1
            ' These ticks on column 4 choose the rows that GrdTerminali_CellClick writes to.
            GrdZone.Rows(i).Cells(4).Value = ChkSel.Checked
        Next

    End Sub


    Private Sub GrdZone_CellFormatting(sender As Object, e As System.EventArgs) _
        Handles GrdZone.CellFormatting
        Call ZenvozoForm.DisegnaChkSelInGrd(ChkSel, DirectCast(sender, DataGridView), 0)
    End Sub

    Private Sub GrdZone_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdZone.CellContentClick

    End Sub

    Private Sub FrmImpEmissione_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
