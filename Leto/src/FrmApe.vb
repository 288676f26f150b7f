''' <summary>
''' Shows the energy performance certificates of the building in Prog.edif: one GrdZone row per unit
''' that has zones, a final row for the conventional certificate (certConv), the efficiency class
''' tables, and the winter and summer indicators of the unit chosen in CboUI. Each activation
''' recalculates the building until its total settles, rebuilds the unit list, resets certConv to
''' every zone and all six services, and reloads the tables. The service check boxes, the ante/post
''' radio buttons and GrdZone's check column write into certConv.BservAnte and certConv.indZone,
''' then recompute and redraw. Unit rows copy certConv's service flags before each calculation, so
''' every row is computed on the same services.
''' </summary>
Public Class FrmApe
    Public Sub New()
        InitializeComponent()
        Inizializza(Me)
        ColGrdClassi(GrdClasse)
        ColGrdClassi(GrdClasseConv)
    End Sub

    ''' <summary>
    ''' Number of the unit whose certificate is shown, 0 for the whole building. It starts at 0,
    ''' survives re-activations, and BtnApe_Click passes it to FrmDatiAttDM.
    ''' </summary>
    Private IDcert As Integer
    Private idUI As New List(Of Integer) ' the unit's number (IDcert) of each CboUI entry, 0 the whole building
    ''' <summary>
    ''' Certificate shown in GrdClasse and in the winter/summer panel. CboUI_SelectedIndexChanged
    ''' points it at a unit in UnitImm or at certEdif, and CaricaPrestInvol reads it.
    ''' </summary>
    Private cert As ClsCertificato = New ClsCertificato

    ''' <summary>
    ''' Runs whenever the form is activated, including on return from the forms opened by BtnApe and
    ''' BtnApeConv, so the service flags and the conventional zone list below are reset each time.
    ''' </summary>
    Private Sub FrmApe_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' *** Calcolo iterativo
        Dim EpOld As Double = Prog.edif.EPtot
        ' Starting at 1 forces at least one Calcola. The loop repeats until two successive totals
        ' differ by no more than 0.0001, so 52.3 followed by 52.30005 stops it.
        Dim DeltaEP As Double = 1
        Dim Z As Integer

        Do While DeltaEP > 0.0001
            Prog.edif.Calcola()
            DeltaEP = Math.Abs(Prog.edif.EPtot - EpOld)
            EpOld = Prog.edif.EPtot
        Loop

        '  *** Popola la combo del tipo di certificato
        With CboUI.Items
            .Clear()
            .Add("Intero edificio")
            idUI = New List(Of Integer) From {0}

            For Z = 0 To Prog.edif.UnitImm.Count - 1
                If Prog.edif.UnitImm(Z).indZone.Count > 0 Then
                    ' Units without zones get no entry; idUI keeps the unit's number, its
                    ' position in UnitImm starting at 1, which the fallback label shows too.
                    idUI.Add(Z + 1)
                    If Prog.edif.UnitImm(Z).Descr = "" Then
                        .Add("Certificato " & (Z + 1).ToString)
                    Else
                        .Add(Prog.edif.UnitImm(Z).Descr)
                    End If
                End If
            Next
            ' Clear leaves SelectedIndex at -1, so setting it always raises SelectedIndexChanged,
            ' which recalculates the chosen certificate. If the stored unit is no longer listed,
            ' nothing is selected.
            If idUI.Contains(IDcert) Then
                CboUI.SelectedIndex = idUI.IndexOf(IDcert)
            End If
        End With
        ' *** Vettore per i servizi ANTE
        For Z = 0 To 5
            ' Indices 0 to 5 match the Tag values of the six service check boxes. A 1 includes a
            ' service in the calculation and a 0 leaves it out.
            Prog.edif.certConv.BservAnte(Z) = 1
        Next

        '  *** Elenco delle zone che compaiono il certificato convenzionale
        Prog.edif.certConv.indZone.Clear()
        ' Zones are numbered from 1 here, so the list becomes 1..zoneH.Count. The conventional
        ' row's check cell compares this list's count with zoneH.Count.
        For Z = 1 To Prog.edif.zoneH.Count
            Prog.edif.certConv.indZone.Add(Z)
        Next

        '  *** Carica le tabelle e i grafici
        Carica()

        ' *** Controllo di congruenza
        ErrAnom.SetIconAlignment(GrdClasse, ErrorIconAlignment.TopRight)
        ' Both grids start with the icon at the top right, and CaricaClasse moves it to the bottom
        ' right for the new-building warning.
        ErrAnom.SetIconAlignment(GrdClasseConv, ErrorIconAlignment.TopRight)
    End Sub
    ''' <summary>
    ''' Fills one GrdZone row. IndCert 0 recalculates certConv and writes the last row, ignoring
    ''' IndRiga; any other value is a unit's 1-based position in UnitImm and is written to row
    ''' IndRiga. Columns 2 and 3 are totals (per-area value times AreaN), column 4 is their ratio,
    ''' columns 5 to 7 hold area and per-area values, and column 8 holds the class colored by
    ''' ColClasse.
    ''' </summary>
    Private Sub CaricaCertificato(ByVal IndCert As Integer, ByVal IndRiga As Integer)
        Dim dgRow As DataGridViewRow
        Dim dValue As Double

        If IndCert = 0 Then
            Prog.edif.certConv.Calcola()

            dgRow = GrdZone.Rows(GrdZone.Rows.Count - 1)
            dgRow.DefaultCellStyle.BackColor = Color.LightGray
            ' Ticked only when every zone is included: 4 of 4 zones ticks it, while 3 of 4 leaves
            ' it unticked.
            dgRow.Cells(0).Value = Prog.edif.certConv.indZone.Count = Prog.edif.zoneH.Count
            dgRow.Cells(1).Style.Alignment = DataGridViewContentAlignment.BottomRight
            dgRow.Cells(1).Value = "APE convenzionale"
            dValue = Prog.edif.certConv.EPnren * Prog.edif.certConv.AreaN
            dgRow.Cells(2).Value = dValue.ToString("0.0")
            dValue = Prog.edif.certConv.EPnrenClass * Prog.edif.certConv.AreaN
            dgRow.Cells(3).Value = dValue.ToString("0.0")
            ' With a zero reference value the ratio column shows "-" instead of dividing.
            ' Otherwise EPnren 120 and EPnrenClass 80 give 1.50.
            If Prog.edif.certConv.EPnrenClass = 0 Then
                dgRow.Cells(4).Value = "-"
            Else
                dValue = Prog.edif.certConv.EPnren / Prog.edif.certConv.EPnrenClass
                dgRow.Cells(4).Value = dValue.ToString("0.00")
            End If
            dValue = Prog.edif.certConv.AreaN
            dgRow.Cells(5).Value = dValue.ToString("0.00")
            dValue = Prog.edif.certConv.EPnren
            dgRow.Cells(6).Value = dValue.ToString("0.00")
            dgRow.Cells(7).Value = Prog.edif.certConv.EPnrenClass.ToString("0.00")
            dgRow.Cells(8).Value = Prog.edif.certConv.classe
            dgRow.Cells(8).Style.BackColor = ColClasse(Prog.edif.certConv.classe)
            dgRow = Nothing

        Else
            '*** Legge l'oggetto cert in posizione IndCert
            dgRow = GrdZone.Rows(IndRiga)
            ' The header keeps the unit number, which GrdZone_CellMouseUp reads back to find the
            ' unit's zones.
            dgRow.HeaderCell.Value = IndCert.ToString

            ' This local shadows the form's cert field, so filling the grid leaves the certificate
            ' shown in GrdClasse unchanged.
            Dim cert As ClsCertificato = Prog.edif.UnitImm(IndCert - 1)

            If cert.indZone.Count > 0 Then
                ' Only the unit's first zone is tested. That matches the whole unit as long as its
                ' zones are added and removed together, as GrdZone_CellMouseUp does.
                dgRow.Cells(0).Value = Prog.edif.certConv.indZone.Contains(cert.indZone(0))
            End If

            dgRow.Cells(1).Value = cert.Descr

            '*** I servizi  ANTE  vengono allineati al certificato convenzionale in modo da valutare il risparmp
            For Z As Integer = 0 To 5
                cert.BservAnte(Z) = Prog.edif.certConv.BservAnte(Z)
            Next
            ' Calcola must follow the copy, or the unit's figures would reflect its previous
            ' service flags.
            cert.Calcola()

            dValue = cert.EPnren * cert.AreaN
            dgRow.Cells(2).Value = dValue.ToString("0.0")
            dValue = cert.EPnrenClass * cert.AreaN
            dgRow.Cells(3).Value = dValue.ToString("0.0")
            If cert.EPnrenClass = 0 Then
                dgRow.Cells(4).Value = "-"
            Else
                dValue = cert.EPnren / cert.EPnrenClass
                dgRow.Cells(4).Value = dValue.ToString("0.00")
            End If
            dValue = cert.AreaN
            dgRow.Cells(5).Value = dValue.ToString("0.00")
            dValue = cert.EPnren
            dgRow.Cells(6).Value = dValue.ToString("0.00")
            dgRow.Cells(7).Value = cert.EPnrenClass.ToString("0.00")
            dgRow.Cells(8).Value = cert.classe
            dgRow.Cells(8).Style.BackColor = ColClasse(cert.classe)
            dgRow = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds GrdZone from scratch: one row per unit with zones in UnitImm order, then the
    ''' conventional row, then the conventional class table. Every service or certificate-type
    ''' change calls it, so all rows are recalculated each time.
    ''' </summary>
    Private Sub CaricaCertificati()
        Dim Col As DataGridViewRowCollection
        Dim Z As Integer


        Col = GrdZone.Rows
        Col.Clear()
        ' Units without zones get no row, so GrdZone_CellMouseUp reads a unit row's UnitImm position
        ' from its header (IndCert) and takes the last row as the conventional one.
        For Z = 1 To Prog.edif.UnitImm.Count
            If Prog.edif.UnitImm(Z - 1).indZone.Count > 0 Then
                Col.Add()
                CaricaCertificato(Z, Col.Count - 1)
            End If
        Next

        ' Added last so it sits at Rows.Count - 1, where CaricaCertificato(0, ...) and
        ' GrdZone_CellMouseUp look for it.
        Col.Add()
        CaricaCertificato(0, Col.Count - 1)

        '*** Tabella con le classi d'efficienza
        CaricaClasse(Prog.edif.certConv, GrdClasseConv)
        Col = Nothing
    End Sub
    ''' <summary>
    ''' Fills the grid, then sets the radio buttons and service check boxes from certConv. Each
    ''' control whose state actually changes raises its CheckedChanged handler, which writes
    ''' BservAnte and calls CaricaCertificati again.
    ''' </summary>
    Private Sub Carica()
        '*** Inserisci gli elementi in GrdZone
        CaricaCertificati()

        ' *** Seleziona il tipo di certificato post/ante intervento
        If Prog.edif.certConv.datiCert.tipoCert = 11 Then
            ' Code 11 selects the post-intervention button; any other value selects the ante
            ' button.
            RbtTipoCertPost.Checked = True
        Else
            RbtTipoCertAnte.Checked = True
        End If
        ' *** Attiva i servizi
        If Prog.edif.certConv.EPH > 0 Then
            ' A service with positive energy use is ticked and enabled, and one at zero or below
            ' is unticked and disabled. The same rule repeats for each of the six services.
            ChkServH.Checked = True
            ChkServH.Enabled = True
        Else
            ChkServH.Checked = False
            ChkServH.Enabled = False
        End If
        If Prog.edif.certConv.EPC > 0 Then
            ChkServC.Checked = True
            ChkServC.Enabled = True
        Else
            ChkServC.Checked = False
            ChkServC.Enabled = False
        End If
        If Prog.edif.certConv.EPW > 0 Then
            ChkServW.Checked = True
            ChkServW.Enabled = True
        Else
            ChkServW.Checked = False
            ChkServW.Enabled = False
        End If
        If Prog.edif.certConv.EPV > 0 Then
            ChkServV.Checked = True
            ChkServV.Enabled = True
        Else
            ChkServV.Checked = False
            ChkServV.Enabled = False
        End If
        If Prog.edif.certConv.EPL > 0 Then
            ChkServL.Checked = True
            ChkServL.Enabled = True
        Else
            ChkServL.Checked = False
            ChkServL.Enabled = False
        End If
        If Prog.edif.certConv.EPT > 0 Then
            ChkServT.Checked = True
            ChkServT.Enabled = True
        Else
            ChkServT.Checked = False
            ChkServT.Enabled = False
        End If

    End Sub

    Private Sub GrdZone_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdZone.CellContentClick

    End Sub

    ''' <summary>
    ''' Each check box's Tag is used directly as its index into BservAnte, so it must hold 0 to 5.
    ''' The whole grid is then rebuilt so the unit rows pick up the new flags.
    ''' </summary>
    Private Sub ChkServ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkServH.CheckedChanged, ChkServC.CheckedChanged, ChkServL.CheckedChanged, ChkServV.CheckedChanged, ChkServW.CheckedChanged, ChkServT.CheckedChanged

        Dim ChkBox As CheckBox = CType(sender, CheckBox)
        If ChkBox.Checked Then
            Prog.edif.certConv.BservAnte(ChkBox.Tag) = 1
        Else
            Prog.edif.certConv.BservAnte(ChkBox.Tag) = 0
        End If
        CaricaCertificati()
    End Sub

    Private Sub BtnApeConv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnApeConv.Click
        ' The form is only hidden, so its state is kept, and FrmApe_Activated runs again when it
        ' is next activated.
        Me.Hide()
        FrmDatiApeConv.Show()
    End Sub

    ''' <summary>
    ''' Fires both for the button being cleared and for the one being set, and only the checked one
    ''' acts. Its Tag becomes tipoCert. Code 11 shows the services group and copies the check boxes
    ''' into BservAnte; any other code hides the group and includes all six services.
    ''' </summary>
    Private Sub RbtTipoCert_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtTipoCertAnte.CheckedChanged, RbtTipoCertPost.CheckedChanged
        Dim ChkBox As RadioButton = CType(sender, RadioButton)
        If ChkBox.Checked Then
            Prog.edif.certConv.datiCert.tipoCert = ChkBox.Tag
            If Prog.edif.certConv.datiCert.tipoCert = 11 Then
                GrpServ.Visible = True
                ' Every control in GrpServ must be a CheckBox, since the loop casts each one.
                For Each Ctrl As CheckBox In GrpServ.Controls
                    If Ctrl.Checked Then
                        Prog.edif.certConv.BservAnte(Ctrl.Tag) = 1
                    Else
                        Prog.edif.certConv.BservAnte(Ctrl.Tag) = 0
                    End If
                Next
            Else
                GrpServ.Visible = False
                For Z As Integer = 0 To 5
                    Prog.edif.certConv.BservAnte(Z) = 1
                Next
            End If
            CaricaCertificati()
        End If
    End Sub

    Private Sub GrdZone_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdZone.CellClick


    End Sub

    ''' <summary>
    ''' Handles clicks in the check column, reading the cell value as the state before the click:
    ''' unticked means add the unit's zones and ticked means remove them. Afterwards only certConv
    ''' is recalculated and redrawn; the unit rows' figures are left as they were.
    ''' </summary>
    Private Sub GrdZone_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrdZone.CellMouseUp

        Dim Z As Integer

        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 0 Then
            '*** Colonna con la check
            If e.RowIndex = GrdZone.Rows.Count - 1 Then
                ' ** Iserisce tutte le zone nel certificato convenzionale
                If CType(GrdZone.Rows(e.RowIndex).Cells(0).Value, Boolean) = False Then
                    ' Clicking the unticked conventional row adds every missing zone and ticks all
                    ' unit rows. Clicking it when it is ticked changes nothing, so the zone list
                    ' cannot be emptied from that row.
                    For Z = 1 To Prog.edif.zoneH.Count
                        If Prog.edif.certConv.indZone.Contains(Z) = False Then
                            Prog.edif.certConv.indZone.Add(Z)
                        End If
                    Next

                    ' Rows 0 to Count - 2 are the unit rows. The last row is left for
                    ' CaricaCertificato to set from the zone count.
                    For Z = 0 To GrdZone.Rows.Count - 2
                        GrdZone.Rows(Z).Cells(0).Value = True
                    Next
                End If

            ElseIf CType(GrdZone.Rows(e.RowIndex).Cells(0).Value, Boolean) = False Then
                '*** Inserisce zona
                For Each Z In Prog.edif.UnitImm(CInt(GrdZone.Rows(e.RowIndex).HeaderCell.Value) - 1).indZone
                    ' The Contains check keeps indZone free of duplicates, so the single Remove
                    ' below takes a zone out completely.
                    If Prog.edif.certConv.indZone.Contains(Z) = False Then
                        Prog.edif.certConv.indZone.Add(Z)
                    End If
                Next
            Else
                '*** Rimuove zona
                For Each Z In Prog.edif.UnitImm(CInt(GrdZone.Rows(e.RowIndex).HeaderCell.Value) - 1).indZone
                    If Prog.edif.certConv.indZone.Contains(Z) = True Then
                        Prog.edif.certConv.indZone.Remove(Z)
                    End If
                Next

            End If
            '*** Carica le tabelle e i grafici
            Prog.edif.certConv.Calcola()
            ' The conventional row's check cell is rewritten here from the new zone count.
            CaricaCertificato(0, GrdZone.Rows.Count - 1)
            CaricaClasse(Prog.edif.certConv, GrdClasseConv)
            GrdZone.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' Writes the ten class rows of grd. Row Z-1 shows the range classiLim(Z-1) to classiLim(Z),
    ''' with the last row open-ended, and EPnren appears only in the row matching the 1-based
    ''' indClasse (indClasse 3 fills row index 2). classiLim needs at least ten entries and grd
    ''' needs ten rows. The method then sets or clears the anomaly warning on grd.
    ''' </summary>
    Private Sub CaricaClasse(ByRef crt As ClsCertificato, ByRef grd As DataGridView)
        '*** Tabella con le classi d'efficienza
        For Z As Integer = 1 To 10

            If Z = 10 Then
                grd.Rows(Z - 1).Cells(0).Value = crt.classiLim(Z - 1).ToString("0.0") & " -     "
            Else
                grd.Rows(Z - 1).Cells(0).Value = crt.classiLim(Z - 1).ToString("0.0") & " - " & crt.classiLim(Z).ToString("0.0")
            End If
            If crt.indClasse = Z Then
                grd.Rows(Z - 1).Cells(1).Value = crt.EPnren.ToString("0.00")
            Else
                grd.Rows(Z - 1).Cells(1).Value = ""
            End If
        Next

        '*** Controllo di congruenza
        If Prog.edif.TipoValA = 1 And crt.indClasse > 7 Then
            ' The warning appears when TipoValA is 1 and the class index is above 7. The next
            ' branch warns when TipoValA is above 1, tipoCert is not 4 and the index is below 5.
            ' Any other case clears the error with an empty message.
            ErrAnom.SetError(grd, "La classe sembra anomala per un edificio nuovo. Controllare i dati inseriti.")

            ErrAnom.SetIconAlignment(grd, ErrorIconAlignment.BottomRight)

        ElseIf Prog.edif.TipoValA > 1 And crt.datiCert.tipoCert <> 4 And crt.indClasse < 5 Then

            ErrAnom.SetError(grd, "La classe sembra anomala per un edificio non ristrutturato. Controllare i dati inseriti.")

            ErrAnom.SetIconAlignment(grd, ErrorIconAlignment.TopRight)
        Else
            ErrAnom.SetError(grd, "")
        End If
    End Sub

    ''' <summary>
    ''' Shows the indicators of the cert field, so it must run after CboUI_SelectedIndexChanged has
    ''' set and recalculated it. Values 1 to 3 of indHnd and indCnd pick the high, medium or low
    ''' face; any other value leaves the previous image and text.
    ''' </summary>
    Private Sub CaricaPrestInvol()
        LblEpHnd.Text = cert.EPHnd.ToString("0.00")
        LblEPHndClass.Text = cert.EPHndClass.ToString("0.00")
        Select Case cert.indHnd
            Case 1
                LblPrest.Text = "EP H,nd <= EP H,nd,rif"
                PicFacciaH.Image = My.Resources.faccAlta
            Case 2
                LblPrest.Text = "EP H,nd,rif < EP H,nd <= 1.7 EP H,nd,rif"
                PicFacciaH.Image = My.Resources.faccMedia
            Case 3
                LblPrest.Text = "EP H,nd > 1.7 EP H,nd,rif"
                PicFacciaH.Image = My.Resources.faccBassa
        End Select

        LblYie.Text = cert.Yie.ToString("0.000")
        If cert.Yie <= 0.14 Then
            LblLimYie.Text = "<= 0.14"
        Else
            LblLimYie.Text = "> 0.14"
        End If

        ' Solar area per unit of floor area: AsolEst 6 over AreaN 100 gives 0.060, which is
        ' compared with the limit for the certificate's DestUso.
        Dim dValue As Double = cert.AsolEst / cert.AreaN

        LblRappA.Text = dValue.ToString("0.000")
        If dValue <= Prog.AsolLim(cert.DestUso) Then
            LblLimAsol.Text = "<= " & Prog.AsolLim(cert.DestUso)
        Else
            LblLimAsol.Text = "> " & Prog.AsolLim(cert.DestUso)
        End If

        Select Case cert.indCnd
            Case 1
                PicFacciaC.Image = My.Resources.faccAlta
            Case 2
                PicFacciaC.Image = My.Resources.faccMedia
            Case 3
                PicFacciaC.Image = My.Resources.faccBassa
        End Select

    End Sub

    Private Sub BtnApe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnApe.Click
        Me.Hide()
        ' Set before Show so the next form opens on the certificate chosen here.
        FrmDatiAttDM.IDcert = IDcert
        FrmDatiAttDM.Show()
    End Sub

    Private Sub CboUI_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboUI.SelectedIndexChanged
        ' SelectedIndex is -1 after the list is cleared or when the stored unit is no longer
        ' listed, and nothing is recalculated then.
        If CboUI.SelectedIndex >= 0 Then
            ' Index 0 is the whole building (certEdif); the others give the unit's number, and
            ' IDcert reads UnitImm(IDcert - 1). The value is kept so re-activation and BtnApe reuse it.
            IDcert = idUI(CboUI.SelectedIndex)
            If IDcert > 0 Then
                cert = Prog.edif.UnitImm(IDcert - 1)
            Else
                cert = Prog.edif.certEdif
            End If
            '*** Prestazione invernale dell'edificio    
            cert.Calcola()
            ' Calcola runs before both readers, so the class table and the indicator panel use
            ' fresh values.
            CaricaClasse(cert, GrdClasse)
            CaricaPrestInvol()

        End If
    End Sub

    Private Sub LblYie_Click(sender As Object, e As EventArgs) Handles LblYie.Click

    End Sub

    Private Sub GrdZone_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GrdZone.CellValueChanged

    End Sub

    Private Sub LblPrest_Click(sender As Object, e As EventArgs) Handles LblPrest.Click

    End Sub
End Class
