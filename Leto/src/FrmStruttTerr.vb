' Shows and edits the opaque elements (pareti) and thermal bridges (ponti) of one zone's
' ground-contact structure, picking either struttTerr or struttVesp of that zone. The caller sets
' indZona, bU and bVesp before showing the form. On each activation the form resolves zona and
' strutt from those fields. Carica then refills both grids and Aggiorna recomputes and redraws the
' heat-transfer totals. Every add, edit, duplicate or delete changes strutt's lists in place and
' then calls Aggiorna, so the summary grid and the pie chart stay in step with the lists.
Imports torvemex.base

Class FrmStruttTerr
    ''' <summary>
    ''' One-based zone number: the zone lists are indexed with indZona - 1, so a value of 0 would
    ''' fail on the first activation.
    ''' </summary>
    Public indZona As Integer
    ''' <summary>
    ''' Value 1 selects Prog.edif.zoneU; any other value selects zoneH.
    ''' </summary>
    Public bU As Byte
    Public bVesp As Byte  'necessario per determinare la tipologia del ponte
    ''' <summary>
    ''' Both fields stay Nothing until the first Activated event; every handler below reads and
    ''' modifies the object strutt points to.
    ''' </summary>
    Dim zona As ClsZona
    Dim strutt As ClsStrutt
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        modCom.Inizializza(Me)

        ' Rows 0 and 1 get the same colours that ScriviRigaOpa and ScriviRigaPon use for their
        ' bars, so the summary rows match the bar colours.
        With GrdHD.Rows
            .Add(4)
            .Item(0).Cells(0).Style.BackColor = ZenvozoGraf.colPan
            .Item(1).Cells(0).Style.BackColor = ZenvozoGraf.colIris
            .Item(0).HeaderCell.Value = "Elementi opachi"
            .Item(1).HeaderCell.Value = "Ponti termici"
            .Item(2).HeaderCell.Value = "Totale"
            .Item(3).HeaderCell.Value = "Di riferimento"
        End With

    End Sub

    ''' <summary>
    ''' Activated fires again whenever focus returns, for example after a child dialog closes, so
    ''' the grids are rebuilt from strutt each time.
    ''' </summary>
    Private Sub FrmStruttTerr_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bU = 1 Then
            zona = Prog.edif.zoneU(indZona - 1)
        Else
            zona = Prog.edif.zoneH(indZona - 1)
        End If
        If bVesp = 1 Then
            strutt = zona.struttVesp
        Else
            strutt = zona.struttTerr
        End If

        ' The ChiInt column is shown only when the zone's BsemplCap is 0.
        GrdOpa.Columns(3).Visible = zona.BsemplCap = 0
        Carica()
    End Sub
    Private Sub Carica()
        CaricaOpa()
        CaricaPon()
        Aggiorna()
    End Sub
    ''' <summary>
    ''' CalcHT has to run before the Ht fields are read, and CalcHTrif fills HtRif using the
    ''' reference year flag. Shares are left blank when Ht is 0, so there is no division by zero;
    ''' for example, HtOpa 30 and HtPon 10 give Ht 40 and shares 0.75 and 0.25.
    ''' </summary>
    Private Sub Aggiorna()
        strutt.CalcHT()
        strutt.CalcHTrif(Prog.edif.bAnnoRif)
        With GrdHD
            .Rows(0).Cells(0).Value = strutt.HtOpa
            .Rows(1).Cells(0).Value = strutt.HtPon
            .Rows(2).Cells(0).Value = strutt.Ht
            .Rows(3).Cells(0).Value = strutt.HtRif
            If strutt.Ht = 0 Then
                .Rows(0).Cells(1).Value = ""
                .Rows(1).Cells(1).Value = ""
            Else
                .Rows(0).Cells(1).Value = strutt.HtOpa / strutt.Ht
                .Rows(1).Cells(1).Value = strutt.HtPon / strutt.Ht
            End If
            .ClearSelection()
        End With

        ZenvozoGraf.DisegnaHT(strutt, chrTorta)            'Disegno della torta che rappresenta il HT
    End Sub

#Region "Gestione Opache"
    Sub CaricaOpa()
        With GrdOpa.Rows
            .Clear()
            For Each par As ClsPareteLeto In strutt.pareti
                .Add() : ScriviRigaOpa(par, .Count - 1)
            Next
        End With
        GrdOpa.CurrentCell = Nothing
    End Sub
    Private Sub ScriviRigaOpa(ByVal par As ClsPareteLeto, ByVal rowIndex As Integer)
        With GrdOpa.Rows(rowIndex)
            ' The header stores the one-based list position, and the click handlers parse it back
            ' to find the list item.
            .HeaderCell.Value = (strutt.pareti.IndexOf(par) + 1).ToString
            .Cells(0).Value = par.Descr
            .Cells(1).Value = par.Area
            .Cells(2).Value = par.U
            .Cells(3).Value = par.ChiInt
            .Cells(4).Value = par.Yie
            ' The bar is sized from Area*U relative to strutt.Lmax; for example, 20 m² at U 0.5
            ' plots a value of 10.
            .Cells(5).Value = ZenvozoGraf.GrafH(par.Area * par.U, strutt.Lmax, ZenvozoGraf.colPan)
        End With
    End Sub
    Private Sub GrdOpa_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdOpa.CellClick

        If e.RowIndex < 0 Then Return       'Se il click è sull'intestazione della colonna, esci
        ' Columns 0-5 only display values; columns 6, 7 and 8 are the edit, duplicate and delete
        ' actions.
        If e.ColumnIndex < 6 Then Return     'Se click sulle grandezze calcolate, esci
        Dim iPar As Integer = CInt(GrdOpa.Rows(e.RowIndex).HeaderCell.Value) - 1
        Select Case e.ColumnIndex
            Case 6  'modifica opaca
                FrmOpache.parete = strutt.pareti(iPar)
                ' A zone with Tipo greater than 0 always forces the simplified setting to 1.
                FrmOpache.bSemplCap = If(zona.Tipo > 0, 1, zona.BsemplCap)
                FrmOpache.bSemplTerr = zona.BsemplTerr
                ' Gives -1 for the ground structure (bVesp 0) and -2 for the bVesp 1 structure.
                FrmOpache.IndConf = -1 - bVesp
                If FrmOpache.ShowDialog() = DialogResult.OK Then
                    strutt.pareti(iPar) = FrmOpache.parete
                    ScriviRigaOpa(strutt.pareti(iPar), e.RowIndex)
                    Aggiorna()
                End If
            Case 7 'duplica opaca
                ' The clone goes at the end of the list, so the new grid row at Count - 1 gets the
                ' matching number.
                strutt.pareti.Add(strutt.pareti(iPar).Clone)
                GrdOpa.Rows.Add() : ScriviRigaOpa(strutt.pareti.Last, GrdOpa.Rows.Count - 1)
                Aggiorna()
            Case 8 'cancella opaca
                If MsgBox(String.Format("Eliminare '{0}'?", strutt.pareti(iPar).Descr), MsgBoxStyle.YesNo, "Elimina") = MsgBoxResult.Yes Then
                    ' The whole grid is rebuilt because removing an item shifts the numbers of
                    ' every later row.
                    strutt.pareti.RemoveAt(iPar) : CaricaOpa() : Aggiorna()
                End If
        End Select
    End Sub
    Private Sub BtnAggOpa_Click(sender As Object, e As EventArgs) Handles btnAggOpa.Click
        FrmOpache.bSemplCap = If(zona.Tipo > 0, 1, zona.BsemplCap)
        FrmOpache.bSemplTerr = zona.BsemplTerr
        FrmOpache.IndConf = -1 - bVesp
        ' The new wall is added to the list only if the dialog returns OK.
        FrmOpache.parete = New ClsPareteLeto(Prog.Clima) With {.Orient = 1}
        If FrmOpache.ShowDialog() = DialogResult.OK Then
            strutt.pareti.Add(FrmOpache.parete)
            GrdOpa.Rows.Add() : ScriviRigaOpa(strutt.pareti.Last, GrdOpa.Rows.Count - 1)
            Aggiorna()
        End If
    End Sub

#End Region

#Region "Gestione Ponti termici"

    Sub CaricaPon()
        With GrdPon.Rows
            .Clear()
            For Each pon As ClsGiunto In strutt.ponti
                .Add() : ScriviRigaPon(pon, .Count - 1)
            Next
        End With
        GrdPon.CurrentCell = Nothing
    End Sub

    Private Sub ScriviRigaPon(ByVal pon As ClsGiunto, ByVal rowIndex As Integer)
        With GrdPon.Rows(rowIndex)
            .HeaderCell.Value = (strutt.ponti.IndexOf(pon) + 1).ToString
            .Cells(0).Value = pon.Descr
            ' Only the first element of Lungh and Perc is displayed, while the bar uses
            ' LunghTot*Psi.
            .Cells(1).Value = pon.Lungh(0)
            .Cells(2).Value = pon.Perc(0)
            .Cells(3).Value = pon.Psi
            .Cells(4).Value = ZenvozoGraf.GrafH(pon.LunghTot * pon.Psi, strutt.Lmax, ZenvozoGraf.colIris)
        End With
    End Sub

    Private Sub GrdPon_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdPon.CellClick
        If e.RowIndex < 0 Then Return       'Se il click è sull'intestazione della colonna, esci
        ' Columns 5, 6 and 7 are the edit, duplicate and delete actions for bridges.
        If e.ColumnIndex < 5 Then Return     'Se click sulle grandezze calcolate, esci
        Dim ipon As Integer = CInt(GrdPon.Rows(e.RowIndex).HeaderCell.Value) - 1
        Select Case e.ColumnIndex
            Case 5  'modifica ponte
                FrmPonti.ponte = strutt.ponti(ipon)
                FrmPonti.IndConf = -1 - bVesp
                If FrmPonti.ShowDialog() = DialogResult.OK Then
                    strutt.ponti(ipon) = FrmPonti.ponte
                    ScriviRigaPon(strutt.ponti(ipon), e.RowIndex)
                    Aggiorna()
                End If
            Case 6 'duplica ponte
                strutt.ponti.Add(strutt.ponti(ipon).Clone)
                GrdPon.Rows.Add() : ScriviRigaPon(strutt.ponti.Last, GrdPon.Rows.Count - 1)
                Aggiorna()
            Case 7 'cancella ponte
                If MsgBox(String.Format("Eliminare '{0}'?", strutt.ponti(ipon).Descr), MsgBoxStyle.YesNo, "Elimina") = MsgBoxResult.Yes Then
                    ' As with walls, a full reload renumbers the headers after removal.
                    strutt.ponti.RemoveAt(ipon) : CaricaPon() : Aggiorna()
                End If
        End Select
    End Sub
    Private Sub BtnAggPon_Click(sender As Object, e As EventArgs) Handles btnAggPon.Click
        FrmPonti.IndConf = -1 - bVesp
        ' A cancelled dialog leaves strutt.ponti unchanged.
        FrmPonti.ponte = New ClsGiunto
        If FrmPonti.ShowDialog() = DialogResult.OK Then
            strutt.ponti.Add(FrmPonti.ponte)
            GrdPon.Rows.Add() : ScriviRigaPon(strutt.ponti.Last, GrdPon.Rows.Count - 1)
            Aggiorna()
        End If
    End Sub
#End Region

    Private Sub GrdFin_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub grpFin_Enter(sender As Object, e As EventArgs)
    End Sub

    Private Sub FrmStruttTerr_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Both buttons raise the event when the selection changes, but only the newly checked one
    ''' runs, so the reload happens once. Tag holds the bVesp value. Before the first activation
    ''' zona is Nothing, so only bVesp is stored and Activated uses it later.
    ''' </summary>
    Private Sub RbtBvesp_CheckedChanged(sender As Object, e As EventArgs) Handles RbtBvesp1.CheckedChanged, RbtBvesp0.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)
        If rbt.Checked Then
            bVesp = rbt.Tag
            If zona IsNot Nothing Then
                If bVesp = 1 Then
                    strutt = zona.struttVesp
                Else
                    strutt = zona.struttTerr
                End If
                Carica()
            End If
        End If
    End Sub

    Private Sub BtnPhiSol_Click(sender As Object, e As EventArgs)
        FrmPhiSol.bU = bU
        FrmPhiSol.indZona = indZona
        FrmPhiSol.ShowDialog()
    End Sub

End Class
