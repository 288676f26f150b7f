' Loads the ventilation data of the selected zone into this form's controls each time the window
' is activated. Activation uses the one-based index indZona to pick the zone, its ventilation
' object and its load record, then Carica fills the main fields and CaricaCarico fills the load
' and transfer grids. Flows on vent are kept per second and multiplied by 3600 for m³/h, while
' flows on carico are kept per hour and divided by 3600 for m³/s. Which of the two is shown
' depends on the rbtUMs/rbtUMh radio buttons.
#Region "Imports"

Imports torvemex.base

#End Region

Partial Public Class FrmVent
    Inherits System.Windows.Forms.Form

    ' Codes of ClsVent.TipoVent (0 natural), ClsVent.DestUso (1 and 18 keep one sub-zone),
    ' ClsVent.Perm/Scherm (radio tags 1-3) and ClsEdificio.TipoValA (3 = A3, values set by the user).
    Private Enum e_TipoVent As Byte
        FreeCooling = 0
    End Enum
    Private Enum e_DestUso As Byte
        Ufficio = 1
        Generica = 18
    End Enum
    Private Enum e_Livello As Byte
        alto = 1
        medio = 2
        minimo = 3
    End Enum
    Private Enum e_TipoValAer As Byte
        valoreimposto = 3
    End Enum


#Region "finestra"


    ''' <summary>
    ''' Runs on every activation, not only the first, so the fields reload from the shared Prog.edif
    ''' data whenever the form gets focus again. indZona 0 means no zone is selected, and the other
    ''' values are shifted by one to index zoneH and CarichiZo.
    ''' </summary>
    Private Sub FrmVent_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If indZona = 0 Then Return
        zona = Prog.edif.zoneH(indZona - 1)
        vent = zona.vent
        carico = Prog.edif.CarichiZo(indZona - 1)
        Carica()
        CaricaCarico()
    End Sub

#End Region

#Region "Funzioni"

    Private Sub CaricaCarico()
        If indZona = 0 Then Return
        ' Only natural ventilation offers the simplified option and hides GrdQv rows 3 to 5. Any
        ' other type clears BventSempl on the record, so that case always takes the CaricaV path
        ' below.
        If carico.TipoVent = e_TipoVent.FreeCooling Then
            ChkVentSempl.Visible = True
            ChkVentSempl.Checked = (carico.BventSempl = 1)
            For i As Integer = 3 To 5
                GrdQv.Rows(i).Visible = False
            Next
        Else
            ChkVentSempl.Checked = False
            ChkVentSempl.Visible = False
            carico.BventSempl = 0
            For i As Integer = 3 To 5
                GrdQv.Rows(i).Visible = True
            Next
        End If

        ' With the simplified option on, the area, height and transfer fields are not refreshed,
        ' and only GrdQv is rebuilt.
        If carico.BventSempl = 0 Then
            CaricaV()
        Else
            AggiornaGrdQv(GrdQv, carico, rbtUMs.Checked)
        End If


    End Sub

    ''' <summary>
    ''' Copies the geometry of the load record into the text boxes, then rebuilds the transfer and
    ''' opening grids through AggiornaQvTransf.
    ''' </summary>
    Private Sub CaricaV()
        With carico
            TxtAreaA.Text = .Aa.ToString()
            TxtAreaB.Text = .Ab.ToString()
            TxtAreaC.Text = .Ac.ToString()
            TxtAreaD.Text = .Ad.ToString()
            TxtH1.Text = .H1.ToString()
            TxtH2.Text = .H2.ToString()
            TxtH12.Text = .H12.ToString()
        End With

        TxtHg.Text = carico.Hgz.ToString()

        If (rbtUMs.Checked) Then
            ' QvComb is per hour, so 720 is shown as 0.2000 in m³/s and as 720 in m³/h.
            TxtQvComb.Text = (carico.QvComb / 3600).ToString("0.0000")
        Else
            TxtQvComb.Text = carico.QvComb.ToString()
        End If


        AggiornaQvTransf()
    End Sub

    ''' <summary>
    ''' Aggiornamento e visualizzazione della griglia delle portate scambio
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AggiornaQvTransf()
        With GrdQvTransf
            'aggiungo 1 riga totale
            Try
                ' Adds one row per transfer plus a total row, so the total is always at index
                ' QvTransfer.Count. With an empty list the only row is the total at index 0.
                .Rows.Clear()
                .Rows.Add(carico.QvTransfer.Count + 1)
            Catch
                'non faccio nulla
            End Try


            If rbtUMs.Checked Then
                For i As Integer = 0 To carico.QvTransfer.Count - 1
                    With .Rows(i)
                        .HeaderCell.Value = (i + 1).ToString()
                        ' Each transfer entry supplies two flows, indexed 0 and 1, for the first
                        ' two columns.
                        .Cells(0).Value = (carico.QvTransfer(i)(0) / 3600).ToString("0.0000")
                        .Cells(1).Value = (carico.QvTransfer(i)(1) / 3600).ToString("0.0000")
                    End With
                Next

                With .Rows(carico.QvTransfer.Count)

                    ' The total row shows only QvTransferTot in column 0, blanks column 2 and is
                    ' made read-only so it can't be edited like a data row.
                    .HeaderCell.Value = "Totale"
                    .Cells(0).Value = (carico.QvTransferTot / 3600).ToString("0.0000")
                    .DefaultCellStyle.BackColor = Color.White
                    .ReadOnly = True
                    .Cells(2).Value = ""
                End With
            Else
                For i As Integer = 0 To carico.QvTransfer.Count - 1
                    With .Rows(i)
                        .HeaderCell.Value = (i + 1).ToString()
                        .Cells(0).Value = carico.QvTransfer(i)(0).ToString("0.0")
                        .Cells(1).Value = carico.QvTransfer(i)(1).ToString("0.0")
                    End With
                Next

                With .Rows(carico.QvTransfer.Count)

                    .HeaderCell.Value = "Totale"
                    .Cells(0).Value = carico.QvTransferTot.ToString("0.0")
                    .DefaultCellStyle.BackColor = Color.White
                    .ReadOnly = True
                    .Cells(2).Value = ""
                End With
            End If

            .ClearSelection()
        End With


        ' The opening-flow grid is refreshed last in this chain.
        AggiornaQvOpen()
    End Sub

    ''' <summary>
    ''' Scrive le label in funzione del tipo di unità di misura Q (m³/s o m³/h)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ScriviLbl(ByRef ctrs As Control.ControlCollection)
        For Each ctr As Object In ctrs
            Select Case ctr.GetType.Name
                Case "Label"
                    If CType(ctr, Label).Text Like "m³/*" Then
                        If rbtUMs.Checked Then
                            CType(ctr, Label).Text = "m³/s"
                        Else
                            CType(ctr, Label).Text = "m³/h"
                        End If
                    End If
                Case "GroupBox"
                    ScriviLbl(CType(ctr, GroupBox).Controls)
                Case "Panel"
                    ScriviLbl(CType(ctr, Panel).Controls)
                Case "TabControl"
                    ScriviLbl(CType(ctr, TabControl).Controls)
                Case "TabPage"
                    ScriviLbl(CType(ctr, TabPage).Controls)
            End Select
        Next

        'griglie
        If rbtUMs.Checked Then
            ' The grid column headers carry the unit in their text and are rewritten here, because
            ' the label pass above does not reach grid headers.
            grdQ.Columns(0).HeaderCell.Value = "q_ve [m³/s]"

            GrdSubZone.Columns(2).HeaderCell.Value = "q_ve,0 [m³/s]"
            GrdSubZone.Columns(3).HeaderCell.Value = "q_ve,mn [m³/s]"

            GrdQv.Columns(0).HeaderCell.Value = "q_ve [m³/s]"
            GrdQvTransf.Columns(0).HeaderCell.Value = "q_ve [m³/s]"
            GrdQvOpen.TopLeftHeaderCell.Value = "Portate [m³/s]"
        Else
            grdQ.Columns(0).HeaderCell.Value = "q_ve [m³/h]"

            GrdSubZone.Columns(2).HeaderCell.Value = "q_ve,0 [m³/h]"
            GrdSubZone.Columns(3).HeaderCell.Value = "q_ve,mn [m³/h]"

            GrdQv.Columns(0).HeaderCell.Value = "q_ve [m³/h]"
            GrdQvTransf.Columns(0).HeaderCell.Value = "q_ve [m³/h]"
            GrdQvOpen.TopLeftHeaderCell.Value = "Portate [m³/h]"
        End If

    End Sub

    ''' <summary>
    ''' Carica la finestra
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Carica()
        ' Defaults to m³/h when neither unit is chosen, because every conversion below reads
        ' rbtUMs.
        If Not rbtUMh.Checked And Not rbtUMs.Checked Then rbtUMh.Checked = True

        ScriviLbl(Controls)
        ' The stored reference flow is saved before any recalculation. When the value is set by
        ' the user, it is written back unchanged.
        Dim qv0 As Double = vent.QveRif
        LblDestUso.Text = ZenvozoStringhe.SdestUso(vent.DestUso)
        ' Destination codes 1 and 18 hide the sub-zone panel, and only code 1 shows the
        ' single/multiple residence group.
        If vent.DestUso = e_DestUso.Ufficio Or vent.DestUso = e_DestUso.Generica Then
            pnlSubZ.Visible = False
            If vent.DestUso = e_DestUso.Ufficio Then
                grpResMono.Visible = True
            Else
                grpResMono.Visible = False
            End If
        Else
            pnlSubZ.Visible = True
            grpResMono.Visible = False
        End If

        LblBeta.Text = vent.Beta.ToString("0.00")
        ' Shows the complement of Beta, so a Beta of 0.25 gives 0.75.
        Lbl1beta.Text = (1 - vent.Beta).ToString("0.00")
        LblArea.Text = vent.Area.ToString()
        LblVol.Text = vent.Vol.ToString()

        ' TipoVent is used directly as the list index, so the order of the combo items must match
        ' the type codes.
        cboVent.SelectedIndex = vent.TipoVent

        ' A Perm or Scherm value outside 1 to 3 leaves all three radios in their previous state.
        Select Case vent.Perm
            Case e_Livello.alto : rbtPerm1.Checked = True
            Case e_Livello.medio : rbtPerm2.Checked = True
            Case e_Livello.minimo : rbtPerm3.Checked = True
        End Select

        Select Case vent.Scherm
            Case e_Livello.alto : rbtScherm1.Checked = True
            Case e_Livello.medio : rbtScherm2.Checked = True
            Case e_Livello.minimo : rbtScherm3.Checked = True
        End Select

        If vent.BresMono = 1 Then
            rbtResMono.Checked = True
        Else
            rbtResMult.Checked = True
        End If

        If vent.Besp = 1 Then
            rbtEspMult.Checked = True
        Else
            rbtEspUna.Checked = True
        End If

        If vent.BfreeCool = 1 Then
            chkFreeCool.Checked = True
        Else
            chkFreeCool.Checked = False
        End If

        If rbtUMs.Checked Then
            txtQveSup.Text = vent.QveSup.ToString("0.0000")
            txtQveExt.Text = vent.QveExt.ToString("0.0000")
            txtQveNight.Text = vent.QveNight.ToString("0.0000")
        Else
            ' The stored value is per second, so 0.05 becomes 180.0 in m³/h.
            txtQveSup.Text = (3600 * vent.QveSup).ToString("0.0")
            txtQveExt.Text = (3600 * vent.QveExt).ToString("0.0")
            txtQveNight.Text = (3600 * vent.QveNight).ToString("0.0")
        End If
        cboTipoSens.SelectedIndex = vent.TipoSens
        LblBve.Text = vent.BveMn.ToString("0.00")

        If vent.Brisc = 1 Then
            chkBrisc.Checked = True
        Else
            chkBrisc.Checked = False
        End If
        If vent.Braffr = 1 Then
            chkBraffr.Checked = True
        Else
            chkBraffr.Checked = False
        End If
        ' With TipoValA 3 the reference flow stays editable and keeps the saved value. Otherwise
        ' the field is read-only and CalcQveRif recomputes it.
        If Prog.edif.TipoValA = e_TipoValAer.valoreimposto Then
            TxtQveRif.ReadOnly = False
            TxtQveRif.BackColor = SystemColors.Window
            vent.QveRif = qv0
        Else
            TxtQveRif.ReadOnly = True
            TxtQveRif.BackColor = ZenvozoGraf.colLeto
            'impostare qui il calcolo della portata
            vent.CalcQveRif()
        End If

        If rbtUMs.Checked Then
            TxtQveRif.Text = vent.QveRif.ToString("0.0000")
        Else
            TxtQveRif.Text = (3600 * vent.QveRif).ToString("0.0")
        End If

        ' aggiornamento griglie
        Aggiorna()
    End Sub


#End Region


    ''' <summary>
    ''' Docks the form in the main MDI window, sizes and colours it, sets up the month grid, and
    ''' builds the fixed rows of the opening grid and of GrdQv once. Later reloads change only the
    ''' cell values.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
        MdiParent = FrmMainLeto
        Size = FrmMainLeto.MisuraInt()
        Prog.ColForm(Me)
        ZenvozoForm.MesiGrd(grdQ, 1)
        With GrdQvOpen
            ' Three fixed rows: flow through facade 1, flow through facade 2, and flow between the
            ' two facades. The m³/h header set here is replaced by ScriviLbl when m³/s is chosen.
            .Rows.Add(3)
            .Rows(0).HeaderCell.Value = "attraverso facciata 1"
            .Rows(1).HeaderCell.Value = "attraverso facciata 2"
            .Rows(2).HeaderCell.Value = "tra facciata 1 e facciata 2"
            .TopLeftHeaderCell.Value = "Portate [m³/h]"
            .ClearSelection()
        End With

        CaricaGrdQv(GrdQv)
    End Sub

End Class
