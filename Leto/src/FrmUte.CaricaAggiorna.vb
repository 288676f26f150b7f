Imports torvemex.base
Partial Public Class FrmUte
    Inherits System.Windows.Forms.Form

    ' True while Carica fills the controls, so their handlers do not write back into the zone.
    Private bLoad As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, because Inizializza and MesiGrd both work on controls
    ''' that it creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Inizializza(Me)
        ' Rows 0 to 11 are the months, row 12 the year.
        ZenvozoForm.MesiGrd(grdQsens, 1)
    End Sub

    ''' <summary>
    ''' The order matters. Carica fills the controls and recomputes through Aggiorna. CaricaPhiHu
    ''' then loads the load settings. TxtApporti is written last, and that write fires
    ''' TxtApporti_TextChanged, which stores the shown PhiGain back into the same ClsCarico.
    ''' </summary>
    Private Sub FrmUte_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' indZona is 1-based; the zone is read again at every activation.
        zona = Prog.edif.zoneH(indZona - 1)
        Carica()
        CaricaPhiHu()
        TxtApporti.Text = Prog.edif.CarichiZo(indZona - 1).PhiGain.ToString
    End Sub

    ''' <summary>
    ''' Every control is set while bLoad is True, so its own Changed handler exits early. Aggiorna
    ''' then runs once at the end. Stored IDs are 1-based, so each combo gets ID - 1.
    ''' </summary>
    Private Sub Carica()
        bLoad = True
        With zona
            Text = "Dati generali e utenza - " & .Descr
            ' DestUso 1 selects index 0 and DestUso 13 selects index 12.
            ' CboDestUso_SelectedIndexChanged adds the 1 back.
            cboDestUso.SelectedIndex = CInt(.DestUso) - 1
            chkVolN.Checked = (.BcalcVn = 1)
            chkAreaN.Checked = (.BcalcAn = 1)
            pnlSupL.Visible = (Prog.edif.bMisInt = 1)
            txtVolL.Text = .VolL.ToString
            txtAreaL.Text = .AreaL.ToString
            txtSpess.Text = .SpessM.ToString
            txtSupL.Text = .SupL.ToString
            txtNrApp.Text = .NrApp.ToString
            txtAreaTot.Text = .AreaTot.ToString
            ' Simplified capacity and ground losses exist only for ratings A2 and A3.
            grpSempl.Visible = (Prog.edif.TipoValA > 1)
            ChkSemplC.Checked = (.BsemplCap = 1)
            ChkSemplTerr.Checked = (.BsemplTerr = 1)
            cboInt.SelectedIndex = .IDint - 1 : cboIso.SelectedIndex = .IDiso - 1 : cboParEst.SelectedIndex = .IDparEst - 1
            cboPav.SelectedIndex = .IDpav - 1 : cboPiani.SelectedIndex = .IDpiani - 1
            txtSupDivOrizz.Text = .SupDivOrizz.ToString
            ChkRiscAssente.Checked = (.BriscAssente = 1)
            ChkAcsAssente.Checked = (.BacsAssente = 1)
            TxtTintC.Text = .TintC.ToString
            ' Temperatures, gains and hot water volume are the standard ones unless the rating is A3.
            For Each t As TextBox In {TxtTintI, TxtTintE, TxtPhiInt, TxtGwv, TxtVw}
                t.ReadOnly = (Prog.edif.TipoValA <> 3)
            Next
            With .fabbAcs
                ' The recovery box is ticked when any of the three counts is positive. For
                ' example, NdRec 2 with NdNrec 0 and Nv 0 ticks it.
                ChkRecDocce.Checked = (.NdRec + .NdNrec + .Nv > 0)
                TxtEps.Text = .Eps.ToString : TxtNdRec.Text = .NdRec.ToString
                TxtNdNrec.Text = .NdNrec.ToString : TxtNv.Text = .Nv.ToString
                chkCalcNu.Checked = (.BcalcNu = 1)
                ' Mod 10 removes the +10 laundry offset. SubDest 12 gives 2, which is index 1, and
                ' the next line ticks chkHotelLavand. SubDest 0 gives -1, and Math.Max clamps that
                ' to index 0.
                cboStelle.SelectedIndex = Math.Max(0, (.SubDest Mod 10) - 1)
                chkHotelLavand.Checked = (.SubDest > 10)
                ' Each radio group is set from the same SubDest whatever the use. Only the group
                ' inside the visible panel matters, and SubDest_Changed reads just that one.
                rbtOspedNotte.Checked = (.SubDest <> 2) : rbtOspedDay.Checked = (.SubDest = 2)
                rbtScuole.Checked = (.SubDest <> 2) : rbtScuoleAsili.Checked = (.SubDest = 2)
                rbtCommNoServ.Checked = (.SubDest = 1) : rbtCommServ.Checked = (.SubDest = 2) : rbtCommBeness.Checked = (.SubDest = 3)
                ' All six boxes show the one shared Nu. Only one of their panels is visible for a
                ' given use.
                For Each t As TextBox In {txtNuHotel, txtNuOsped, txtNuRistor, txtNuPalestre, txtNuScuole, txtNuComm}
                    t.Text = .Nu.ToString
                Next
            End With
        End With
        ' bLoad is cleared before Aggiorna, which sets and clears it again around its own writes.
        bLoad = False
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Shows the values the zone derives from the inputs and recomputes its monthly needs.
    ''' </summary>
    Private Sub Aggiorna()
        ' Aggiorna writes computed values into text boxes, and bLoad stops those writes from
        ' coming back through TxtNum_TextChanged as user input.
        bLoad = True
        grpSupN.Visible = chkAreaN.Checked
        grpC.Visible = grpSempl.Visible And ChkSemplC.Checked
        GrpRecDocce.Visible = ChkRecDocce.Checked
        With zona
            Dim d As Byte = .DestUso
            ' Use codes 1-2, 3, 5, 10-11, 13, 14-16 and 17 each reveal their own panels. Any other
            ' code, such as DestUso 4, shows none of them.
            pnlResid.Visible = (d <= 2) : pnlNrApp.Visible = (d <= 2)
            pnlHotel.Visible = (d = 3) : pnlOsped.Visible = (d = 5) : pnlRistor.Visible = (d = 10 Or d = 11)
            pnlComm.Visible = (d = 13) : pnlCommBeness.Visible = (d = 13 And .fabbAcs.SubDest = 3)
            pnlPalestre.Visible = (d >= 14 And d <= 16) : pnlScuole.Visible = (d = 17)
            ' chkVolN decides which of volume and height is typed and which is computed. The
            ' computed one is read-only, and TxtNum_TextChanged ignores read-only senders.
            txtVolN.ReadOnly = chkVolN.Checked : txtAlt.ReadOnly = Not chkVolN.Checked
            txtAreaN.ReadOnly = chkAreaN.Checked
            ' "0.##" rounds for display only. For example, 123.456 shows as 123.46. The box being
            ' typed in gets its own text back afterwards, so the rounding does not reach the zone.
            txtVolN.Text = .VolN.ToString("0.##")
            txtAreaN.Text = .AreaN.ToString("0.##")
            txtAlt.Text = .Alt.ToString("0.##")
            TxtTintI.Text = .TintI.ToString : TxtTintE.Text = .TintE.ToString
            TxtPhiInt.Text = .PhiInt.ToString("0.##")
            TxtGwv.Text = .vent.Gwv.ToString("0.##")
            TxtVw.Text = .fabbAcs.Vw.ToString("0.##")
            lblC.Text = .Csup.ToString("0")
        End With
        bLoad = False
        ' Both monthly needs are recomputed for the zone before AggQint reads the zone's gain
        ' values.
        Try
            Prog.edif.CalcQHnd(indZona - 1, 0)
            Prog.edif.CalcQCnd(indZona - 1, 0)
        Catch ex As Exception
            ' Incomplete input (e.g. no area yet) leaves the previous results.
        End Try
        ' The gains grid is refreshed even when the calculation threw, showing whatever the zone
        ' last held.
        AggQint()
    End Sub

    ''' <summary>
    ''' Monthly internal gains: over the plant's active days (bMese = 0) or the whole month (1).
    ''' </summary>
    Private Sub AggQint()
        ' zona is set only in FrmUte_Activated. RbtVisualMesi_CheckedChanged can reach this method
        ' before that has happened.
        If zona Is Nothing Then Exit Sub
        With zona
            For m As Integer = 1 To 12
                ' Only columns 0 and 1 switch with bMese. Column 2 shows the same ventilation
                ' values in both modes. Row 12 holds the totals.
                grdQsens.Rows(m - 1).Cells(0).Value = If(bMese = 1, .QHintMese(m), .QHint(m)).ToString("0")
                grdQsens.Rows(m - 1).Cells(1).Value = If(bMese = 1, .QCintMese(m), .QCint(m)).ToString("0")
                grdQsens.Rows(m - 1).Cells(2).Value = .vent.QwvInt(m).ToString("0")
            Next
            grdQsens.Rows(12).Cells(0).Value = If(bMese = 1, .QHintMeseTot, .QHintTot).ToString("0")
            grdQsens.Rows(12).Cells(1).Value = If(bMese = 1, .QCintMeseTot, .QCintTot).ToString("0")
            grdQsens.Rows(12).Cells(2).Value = .vent.QwvIntTot.ToString("0")
        End With
    End Sub

    Private Sub CboDestUso_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDestUso.SelectedIndexChanged
        ' A cleared combo reports -1, and that would give DestUso 0.
        If bLoad Or cboDestUso.SelectedIndex < 0 Then Exit Sub
        zona.DestUso = CByte(cboDestUso.SelectedIndex + 1)
        ' TintC is read back after the use changes and shown without being written back. Aggiorna
        ' then clears bLoad at its end.
        bLoad = True
        TxtTintC.Text = zona.TintC.ToString
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Boxes that take decimals share this key filter. Whole-number boxes go through
    ''' TxtInt_KeyPress instead.
    ''' </summary>
    Private Sub TxtNum_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVolL.KeyPress, txtVolN.KeyPress, txtAreaN.KeyPress,
        txtAreaL.KeyPress, txtSpess.KeyPress, txtAlt.KeyPress, txtSupL.KeyPress, txtAreaTot.KeyPress, txtSupDivOrizz.KeyPress,
        TxtTintI.KeyPress, TxtTintE.KeyPress, TxtTintC.KeyPress, TxtPhiInt.KeyPress, TxtGwv.KeyPress, TxtVw.KeyPress, TxtEps.KeyPress,
        txtNuHotel.KeyPress, txtNuOsped.KeyPress, txtNuRistor.KeyPress, txtNuPalestre.KeyPress, txtNuScuole.KeyPress, txtNuComm.KeyPress, TxtApporti.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtInt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNrApp.KeyPress, TxtNdRec.KeyPress, TxtNdNrec.KeyPress, TxtNv.KeyPress
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub TxtNum_TextChanged(sender As Object, e As EventArgs) Handles txtVolL.TextChanged, txtVolN.TextChanged, txtAreaN.TextChanged,
        txtAreaL.TextChanged, txtSpess.TextChanged, txtAlt.TextChanged, txtSupL.TextChanged, txtNrApp.TextChanged, txtAreaTot.TextChanged,
        txtSupDivOrizz.TextChanged, TxtTintI.TextChanged, TxtTintE.TextChanged, TxtTintC.TextChanged, TxtPhiInt.TextChanged, TxtGwv.TextChanged,
        TxtVw.TextChanged, TxtEps.TextChanged, TxtNdRec.TextChanged, TxtNdNrec.TextChanged, TxtNv.TextChanged, txtNuHotel.TextChanged,
        txtNuOsped.TextChanged, txtNuRistor.TextChanged, txtNuPalestre.TextChanged, txtNuScuole.TextChanged, txtNuComm.TextChanged
        ' Read-only boxes hold computed values. Skipping them keeps those values from being stored
        ' as inputs.
        If bLoad OrElse zona Is Nothing OrElse CType(sender, TextBox).ReadOnly Then Exit Sub
        Dim v As Double = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(CType(sender, TextBox).Text))
        With zona
            Select Case True
                Case sender Is txtVolL : .VolL = v
                Case sender Is txtVolN : .VolN = v
                Case sender Is txtAreaN : .AreaN = v
                Case sender Is txtAreaL : .AreaL = v
                Case sender Is txtSpess : .SpessM = v
                Case sender Is txtAlt : .Alt = v
                Case sender Is txtSupL : .SupL = v
                ' The cap keeps CByte from overflowing. For example, 300 apartments are stored as
                ' 255.
                Case sender Is txtNrApp : .NrApp = CByte(Math.Min(v, 255))
                Case sender Is txtAreaTot : .AreaTot = v
                Case sender Is txtSupDivOrizz : .SupDivOrizz = v : .Csup = .Csup
                Case sender Is TxtTintI : .TintI = v
                Case sender Is TxtTintE : .TintE = v
                Case sender Is TxtTintC : .TintC = v
                Case sender Is TxtPhiInt : .PhiInt = v
                Case sender Is TxtGwv : .vent.Gwv = v
                Case sender Is TxtVw : .fabbAcs.Vw = v
                Case sender Is TxtEps : .fabbAcs.Eps = v
                ' CInt rounds half to even, so 2.5 is stored as 2.
                Case sender Is TxtNdRec : .fabbAcs.NdRec = CInt(v)
                Case sender Is TxtNdNrec : .fabbAcs.NdNrec = CInt(v)
                Case sender Is TxtNv : .fabbAcs.Nv = CInt(v)
                ' All six Nu boxes land here. The other five keep their old text until Carica runs
                ' again, because Aggiorna does not rewrite them.
                Case Else : .fabbAcs.Nu = v ' beds, covers, showers, pupils or guests
            End Select
        End With
        ' Aggiorna writes the zone's values back into the boxes: the one being typed in keeps its text and caret.
        Dim t As TextBox = CType(sender, TextBox), s As String = t.Text, i As Integer = t.SelectionStart
        Aggiorna()
        ' bLoad is raised while the text is put back, so this handler does not run again for its
        ' own restore.
        bLoad = True : t.Text = s : t.SelectionStart = i : bLoad = False
    End Sub

    Private Sub Chk_CheckedChanged(sender As Object, e As EventArgs) Handles chkVolN.CheckedChanged, chkAreaN.CheckedChanged, ChkSemplC.CheckedChanged,
        ChkSemplTerr.CheckedChanged, ChkRiscAssente.CheckedChanged, ChkAcsAssente.CheckedChanged, ChkRecDocce.CheckedChanged, chkCalcNu.CheckedChanged
        If bLoad OrElse zona Is Nothing Then Exit Sub
        ' Flags are stored as Byte 1 or 0, which is what Carica tests with = 1.
        Dim b As Byte = If(CType(sender, CheckBox).Checked, 1, 0)
        With zona
            Select Case True
                Case sender Is chkVolN : .BcalcVn = b
                Case sender Is chkAreaN : .BcalcAn = b
                ' Reassigning Csup refreshes it once the simplified-capacity flag changes.
                Case sender Is ChkSemplC : .BsemplCap = b : .Csup = .Csup
                Case sender Is ChkSemplTerr : .BsemplTerr = b
                Case sender Is ChkRiscAssente : .BriscAssente = b
                Case sender Is ChkAcsAssente : .BacsAssente = b
                Case sender Is chkCalcNu : .fabbAcs.BcalcNu = b
                Case sender Is ChkRecDocce
                    ' Without heat recovery from the showers no shower or bath is counted.
                    If b = 0 Then .fabbAcs.NdRec = 0 : .fabbAcs.NdNrec = 0 : .fabbAcs.Nv = 0
            End Select
        End With
        ' Aggiorna also shows or hides grpSupN, grpC and GrpRecDocce. That is why every box, even
        ' those that only set a flag, goes through it.
        Aggiorna()
    End Sub

    Private Sub CboC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboInt.SelectedIndexChanged, cboIso.SelectedIndexChanged,
        cboParEst.SelectedIndexChanged, cboPav.SelectedIndexChanged, cboPiani.SelectedIndexChanged
        If bLoad OrElse zona Is Nothing Then Exit Sub
        ' Combo indexes are 0-based and the zone IDs 1-based. For example, index 2 is stored as 3.
        Dim id As Integer = CType(sender, ComboBox).SelectedIndex + 1
        With zona
            Select Case True
                Case sender Is cboInt : .IDint = id
                Case sender Is cboIso : .IDiso = id
                Case sender Is cboParEst : .IDparEst = id
                Case sender Is cboPav : .IDpav = id
                Case sender Is cboPiani : .IDpiani = id
            End Select
            ' Assigning Csup again recomputes C from the new value.
            .Csup = .Csup
        End With
        Aggiorna()
    End Sub

    ''' <summary>
    ''' ClsFabbAcs.SubDest: hotel category 1-3 (+10 with laundry), hospital 1 night / 2 day,
    ''' school 1 / nursery 2, shop 1 without / 2 with public toilets / 3 wellness centre.
    ''' </summary>
    Private Sub SubDest_Changed(sender As Object, e As EventArgs) Handles cboStelle.SelectedIndexChanged, chkHotelLavand.CheckedChanged,
        rbtOspedNotte.CheckedChanged, rbtOspedDay.CheckedChanged, rbtScuole.CheckedChanged, rbtScuoleAsili.CheckedChanged,
        rbtCommNoServ.CheckedChanged, rbtCommServ.CheckedChanged, rbtCommBeness.CheckedChanged
        If bLoad OrElse zona Is Nothing Then Exit Sub
        ' Checking one radio button unchecks another, and both fire. Only the newly checked one
        ' carries the right Tag. The combo and the laundry box always pass.
        If TypeOf sender Is RadioButton AndAlso Not CType(sender, RadioButton).Checked Then Exit Sub
        With zona.fabbAcs
            Select Case zona.DestUso
                ' This is the hotel encoding that Carica decodes. Index 1 with laundry gives 2 +
                ' 10 = 12.
                Case 3 : .SubDest = CByte(cboStelle.SelectedIndex + 1 + If(chkHotelLavand.Checked, 10, 0))
                ' For hospitals, shops and schools the Tag of the checked button is the code. Any
                ' other use leaves SubDest unchanged.
                Case 5, 13, 17 : .SubDest = CByte(CType(sender, Control).Tag)
            End Select
        End With
        Aggiorna()
    End Sub

    Private Sub BtnGraf_Click(sender As Object, e As EventArgs) Handles BtnGraf.Click
        ' FrmGraf receives the 1-based zone number.
        FrmGraf.IDzona = indZona
        FrmGraf.Show()
    End Sub

    ''' <summary>
    ''' No bLoad guard applies here. Each radio or combo set below fires its handler, which writes
    ''' the same value back into cC and recalculates.
    ''' </summary>
    Private Sub CaricaPhiHu()
        Dim cC As ClsCarico
        ' indZona is 1-based and CarichiZo is 0-based, so zone 1 is element 0.
        cC = Prog.Edif.CarichiZo(indZona - 1)
        If cC.TipoCalcPhiHu = 2 Then
            RbtPhiHuDTsb.Checked = True
            ' DeltaTsb maps to SelectedIndex minus one, so 3 selects index 2.
            CboDTsb.SelectedIndex = CInt(cC.DeltaTsb) - 1
        Else
            RbtPhiHuTdu.Checked = True
            ' IndTdu is 1-based, so IndTdu 1 selects index 0.
            CboTdu.SelectedIndex = cC.IndTdu - 1
        End If
        ' Any Nsb other than 0.5 shows index 0, which CboNsb_SelectedIndexChanged stores back as
        ' 0.1.
        If cC.Nsb = 0.5 Then
            CboNsb.SelectedIndex = 1
        Else
            CboNsb.SelectedIndex = 0
        End If
        Select Case cC.Thu
            Case 0.5 : CboThu.SelectedIndex = 0
            ' Thu values between 1 and 4 are rounded by CInt to an index. Values matching no case
            ' leave the selection unchanged.
            Case 1 To 4 : CboThu.SelectedIndex = CInt(cC.Thu)
            Case 6 : CboThu.SelectedIndex = 4
            Case 12 : CboThu.SelectedIndex = 5
        End Select
        ' The final recalculation uses all the settings now loaded, whichever handlers happened to
        ' fire.
        cC.CalcCarico()
        LblPhiSpec.Text = cC.PhiSpecHu.ToString("0")
    End Sub

    ''' <summary>
    ''' Gestione del tipo di calcolo di Phi Hu
    ''' </summary>
    Private Sub RbtPhiHuTdu_CheckedChanged(sender As Object, e As EventArgs) Handles RbtPhiHuTdu.CheckedChanged, RbtPhiHuDTsb.CheckedChanged
        Dim rBtn As RadioButton
        rBtn = CType(sender, RadioButton)
        ' CheckedChanged fires on both the unchecked and the checked button; only the checked one
        ' applies.
        If rBtn.Checked AndAlso indZona <> 0 Then
            Dim cC As ClsCarico
            cC = Prog.Edif.CarichiZo(indZona - 1)
            ' A Tag of 2 selects the DeltaTsb method; any other value selects Tdu.
            cC.TipoCalcPhiHu = CByte(rBtn.Tag)
            ' All three controls are hidden first, so the If below decides which ones reappear.
            CboTdu.Visible = False : CboDTsb.Visible = False : PnlDTsb.Visible = False
            ' In a single-line If, the Else part runs both statements after the colon. PnlDTsb is
            ' therefore shown only with CboTdu, never with CboDTsb.
            If cC.TipoCalcPhiHu = 2 Then CboDTsb.Visible = True Else CboTdu.Visible = True : PnlDTsb.Visible = True
            ' Switching method recalculates at once, so LblPhiSpec always reflects the method now
            ' chosen.
            cC.CalcCarico()
            LblPhiSpec.Text = cC.PhiSpecHu.ToString("0")
        End If
    End Sub
    Private Sub CboTdu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTdu.SelectedIndexChanged
        If indZona <> 0 Then
            Dim cC As ClsCarico
            cC = Prog.Edif.CarichiZo(indZona - 1)
            cC.IndTdu = CboTdu.SelectedIndex + 1
            ' The label is refreshed after IndTdu is stored.
            LblDTsb.Text = cC.DeltaTsb.ToString("0.0")
            cC.CalcCarico()
            LblPhiSpec.Text = cC.PhiSpecHu.ToString("0")
        End If
    End Sub
    Private Sub CboDTsb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboDTsb.SelectedIndexChanged
        If indZona <> 0 Then
            Dim cC As ClsCarico
            cC = Prog.Edif.CarichiZo(indZona - 1)
            ' This is the reverse of CaricaPhiHu: index 2 stores DeltaTsb 3.
            cC.DeltaTsb = CboDTsb.SelectedIndex + 1
            cC.CalcCarico()
            LblPhiSpec.Text = cC.PhiSpecHu.ToString("0")
        End If
    End Sub
    Private Sub CboThu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboThu.SelectedIndexChanged
        ' A cleared combo has SelectedIndex -1 and no SelectedItem, so it is skipped.
        If CboThu.SelectedIndex >= 0 AndAlso indZona <> 0 Then
            Dim cC As ClsCarico
            cC = Prog.Edif.CarichiZo(indZona - 1)
            ' Thu comes from the item's text, not its index, so every item must read as a number.
            ' CaricaPhiHu maps 0.5, 1 to 4, 6 and 12 back onto indexes 0 to 5.
            cC.Thu = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(CboThu.SelectedItem.ToString))
            cC.CalcCarico()
            LblPhiSpec.Text = cC.PhiSpecHu.ToString("0")
        End If
    End Sub
    Private Sub CboNsb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboNsb.SelectedIndexChanged
        If CboNsb.SelectedIndex >= 0 AndAlso indZona <> 0 Then
            Dim cC As ClsCarico
            cC = Prog.Edif.CarichiZo(indZona - 1)
            ' Index 1 stores 0.5 and any other index stores 0.1, matching the two entries
            ' CaricaPhiHu distinguishes.
            cC.Nsb = If(CboNsb.SelectedIndex = 1, 0.5, 0.1)
            cC.CalcCarico()
            LblPhiSpec.Text = cC.PhiSpecHu.ToString("0")
        End If
    End Sub
    Private Sub TxtApporti_TextChanged(sender As Object, e As EventArgs) Handles TxtApporti.TextChanged
        ' PhiGain is stored without CalcCarico, so LblPhiSpec is not refreshed until another
        ' setting changes.
        If indZona <> 0 Then Prog.Edif.CarichiZo(indZona - 1).PhiGain = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(TxtApporti.Text))
    End Sub

    Private Sub TabCarico_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub LblPhiSpec_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ChkSemplTerr_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub txtVolN_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub txtVolN_KeyDown(sender As Object, e As KeyEventArgs)

    End Sub

    Private Sub grdQsens_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub RbtVisualMesi_CheckedChanged(sender As Object, e As EventArgs) Handles RbtVisualMesi.CheckedChanged, RbtVisualRisc.CheckedChanged
        Dim rBtn As RadioButton
        rBtn = CType(sender, RadioButton)
        If rBtn.Checked Then
            ' The Tag is 0 or 1, the bMese value AggQint tests. The grid is then redrawn without
            ' recalculating the zone.
            bMese = CByte(rBtn.Tag)
            AggQint()
        End If
    End Sub

End Class
