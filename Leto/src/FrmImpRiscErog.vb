Imports torvemex.base

''' <summary>
''' Emission and regulation of zone indZona served by heating plant indImp (both 1-based); the
''' heating twin of FrmImpRaffrErog. Categories and types come from emissCat, emissTipo, regCat and
''' regTipo of connLeto.
''' </summary>
Public Class FrmImpRiscErog
    ''' <summary>
    ''' Set by the caller before the form is shown. The plant and zone lists are read at indImp - 1
    ''' and indZona - 1. CalcQhr and CalcThetaDistrUteH receive the 1-based values unchanged.
    ''' </summary>
    Public indImp As Integer
    Public indZona As Integer
    ''' <summary>
    ''' Taken again from impRisc(indImp - 1) on each activation. Every handler writes its value
    ''' straight into these objects, and AggErog reads the results back from them.
    ''' </summary>
    Dim reg As ClsRegolazione
    Dim emi As ClsEmissione
    ' True while the controls are loaded, so their handlers leave the plant alone.
    Dim bCarica As Boolean = True

    Public Sub New()
        InitializeComponent()
        modCom.Inizializza(Me)
        ' Prepares the monthly grids that AggErog fills. grdQe is also written at row 12 for the
        ' yearly totals.
        ZenvozoForm.MesiGrd(grdThetaWemiss, 0)
        ZenvozoForm.MesiGrd(grdQe, 1)
    End Sub

    ''' <summary>
    ''' Runs sql on connLeto and returns one string per row, ready for Items.AddRange. An empty
    ''' campo joins the cat and descr columns, e.g. "3 - descr text"; otherwise it returns the named
    ''' column. With no valori, the query is sent without parameters.
    ''' </summary>
    Private Shared Function Elenco(sql As String, campo As String, ParamArray valori() As Object) As Object()
        Dim l As New List(Of Object)
        Dim cmd As New OleDb.OleDbCommand(sql, modIO.connLeto)
        For Each v In valori
            ' OleDb binds parameters by position to the ? marks, so valori must follow the order
            ' of the marks; the @p names only need to differ.
            cmd.Parameters.AddWithValue("@p" & cmd.Parameters.Count, v)
        Next
        Using dr As OleDb.OleDbDataReader = cmd.ExecuteReader
            While dr.Read
                l.Add(If(campo = "", dr("cat").ToString & " - " & dr("descr").ToString, dr(campo).ToString))
            End While
        End Using
        Return l.ToArray
    End Function

    Private Sub FrmImpRiscErog_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        bCarica = True
        ' The three lists are filled together, so an empty CboEmiss stands for all of them. They
        ' are loaded once, with bServizio = 0, and kept across later activations.
        If CboEmiss.Items.Count = 0 Then
            CboEmiss.Items.AddRange(Elenco("SELECT * FROM emissCat WHERE bServizio=? ORDER BY IDcat", "", 0))
            CboReg.Items.AddRange(Elenco("SELECT * FROM regCat WHERE bServizio=? ORDER BY ID", "descr", 0))
            CboCar.Items.AddRange(Elenco("SELECT * FROM regTipo WHERE bServizio=? ORDER BY ID", "descr", 0))
        End If
        ' Zone and plant demand are recomputed before emi and reg are read, so the figures shown
        ' rest on current project data.
        Prog.edif.CalcQzona(indZona - 1)
        Prog.edif.CalcQimpHacs()
        reg = Prog.edif.impRisc(indImp - 1).regol(indZona - 1)
        emi = Prog.edif.impRisc(indImp - 1).emiss(indZona - 1)
        Text = "Emissione e regolazione - " & Prog.edif.zoneH(indZona - 1).Descr

        modLeto.CaricaTermEmiss(emi, TxtDescr, CboEmiss, CboTipo, TxtThetaFdes, TxtThetaRdes, TxtPhiEdes, TxtN, TxtB, ChkRifl)
        MostraPannelli()
        ' Panel and auxiliary data are loaded only for the categories whose panels MostraPannelli
        ' has just shown: 5 for panels, 2 and 7 for the fan or generator box.
        If emi.IDcat = 5 Then modLeto.CaricaPannEmiss(emi, ChkPannDisacc, ChkBdisp, TxtUint, TxtUest, TxtFemb)
        PnlU.Visible = (emi.BpannDisp = 1)
        If emi.IDcat = 2 Or emi.IDcat = 7 Then modLeto.CaricaAuxEmiss(emi, CboVent, CboGen, TxtWauxE, ChkFunzEmiss)
        ChkCalc.Checked = (emi.BcalcPhiPn = 1)
        PnlB.Visible = ChkCalc.Checked
        TxtPhiEdes.ReadOnly = ChkCalc.Checked

        ' IDreg is used as the list index as it stands, while CarReg is 1-based. For example,
        ' CarReg 3 selects index 2. A value past the list, or CarReg 0, leaves no selection (-1).
        CboReg.SelectedIndex = If(reg.IDreg < CboReg.Items.Count, reg.IDreg, -1)
        CboCar.SelectedIndex = If(reg.CarReg - 1 < CboCar.Items.Count, reg.CarReg - 1, -1)
        ' Checking these buttons raises Rbt_CheckedChanged, which exits because bCarica is still
        ' True.
        If emi.BvCost = 1 Then RbtVcost.Checked = True Else RbtVvar.Checked = True
        TxtVdesDistr.Text = emi.Vdes.ToString
        If emi.BtfCost = 1 Then RbtTfCost.Checked = True Else RbtTfVar.Checked = True
        ChkBonOff.Checked = (emi.BonOff = 1)
        ChkBvalv.Checked = (emi.Bvalv = 1)
        MostraCircuito()
        ' bCarica drops only after every control is set. AggErog, which exits while it is True,
        ' then runs once on the loaded values.
        bCarica = False
        AggErog()
    End Sub

    ''' <summary>
    ''' Panels that depend on the category: panels (5), fan coils (2) and air heaters (7).
    ''' </summary>
    Private Sub MostraPannelli()
        ' The reflective-wall box applies only to category 1 with Btipo below 3.
        ChkRifl.Visible = (emi.IDcat = 1 And emi.Btipo < 3)
        PnlPannelli.Visible = (emi.IDcat = 5)
        pnlWvn.Visible = (emi.IDcat = 2 Or emi.IDcat = 7)
        CboVent.Visible = (emi.IDcat = 2)
        CboGen.Visible = (emi.IDcat = 7)
    End Sub

    ''' <summary>
    ''' Same rules as FrmImpRaffrErog: on-off only with variable flow and supply temperature,
    ''' thermostatic valves only without on-off.
    ''' </summary>
    Private Sub MostraCircuito()
        ' Hidden boxes keep their stored values in emi. For example, with BvCost 0, BtfCost 0 and
        ' BonOff 1, ChkBonOff is shown and ChkBvalv is hidden.
        PnlVdesDistr.Visible = (emi.BvCost = 1)
        ChkBonOff.Visible = (emi.BvCost = 0 And emi.BtfCost = 0)
        ChkBvalv.Visible = ChkBonOff.Visible And emi.BonOff = 0
    End Sub

    Private Sub AggErog()
        If bCarica Then Exit Sub
        ' The plant is recalculated first and the distribution temperatures of this zone second;
        ' the grids are then copied from emi and reg.
        Prog.edif.CalcQhr(indImp)
        Prog.edif.CalcThetaDistrUteH(indImp, indZona)
        LblEtaE.Text = emi.Eta.ToString("0.000")
        lblEtaRg.Text = reg.Eta.ToString("0.000")
        ' Monthly arrays are read at 1 to 12, while grid rows run 0 to 11. For example, January,
        ' emi.Qout(1), goes to row 0.
        For i As Integer = 1 To 12
            With grdQe.Rows(i - 1)
                .Cells(0).Value = emi.GiorniAtt(i).ToString
                .Cells(1).Value = emi.Qout(i).ToString("0.0")
                .Cells(2).Value = emi.Ql(i).ToString("0.0")
                .Cells(3).Value = emi.Qaux(i).ToString("0.0")
                .Cells(4).Value = reg.Ql(i).ToString("0.0")
                .Cells(5).Value = reg.Qin(i).ToString("0.0")
            End With
            With grdThetaWemiss.Rows(i - 1)
                .Cells(0).Value = emi.PhiAvg(i).ToString("0.00")
                .Cells(1).Value = emi.ThetaWavg(i).ToString("0.00")
                .Cells(2).Value = emi.ThetaWf(i).ToString("0.00")
                .Cells(3).Value = emi.ThetaWr(i).ToString("0.00")
                .Cells(4).Value = emi.Vavg(i).ToString("0.00")
            End With
        Next
        ' Row 12 of grdQe holds the yearly totals under the twelve months.
        With grdQe.Rows(12)
            .Cells(0).Value = emi.GiorniAttTot.ToString
            .Cells(1).Value = emi.QoutTot.ToString("0.0")
            .Cells(2).Value = emi.QlTot.ToString("0.0")
            .Cells(3).Value = emi.QauxTot.ToString("0.0")
            .Cells(4).Value = reg.QlTot.ToString("0.0")
            .Cells(5).Value = reg.QinTot.ToString("0.0")
        End With
    End Sub

#Region "Terminali"
    Private Sub CboEmiss_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboEmiss.SelectedIndexChanged
        ' emi is Nothing until the first activation, so selection changes before then are ignored.
        If CboEmiss.SelectedIndex < 0 OrElse emi Is Nothing Then Exit Sub
        ' The category is the list index plus one, so index 4 is category 5 (panels). While
        ' loading, CboTipo is still refilled, but emi keeps its stored IDcat.
        If Not bCarica Then emi.IDcat = CByte(CboEmiss.SelectedIndex + 1)
        CboTipo.Items.Clear()
        ' Types are filtered by category and by bRisc0 or bRisc1. When none match, CboTipo is
        ' hidden.
        CboTipo.Items.AddRange(Elenco("SELECT * FROM emissTipo WHERE IDcat=? AND (bRisc0=1 OR bRisc1=1) ORDER BY IDtipo", "descr", CboEmiss.SelectedIndex + 1))
        CboTipo.Visible = CboTipo.Items.Count > 0
        If bCarica Then Exit Sub
        ' IDcat resets the exponent n; the fan or generator size sets Waux again.
        TxtN.Text = emi.N.ToString
        ' Calling the aux handler directly reapplies the current fan or generator size, so Waux is
        ' set again from IndAux. For the other categories Waux stays 0.
        emi.Waux = 0
        MostraPannelli()
        If CboVent.Visible Then CboAux_SelectedIndexChanged(CboVent, Nothing)
        If CboGen.Visible Then CboAux_SelectedIndexChanged(CboGen, Nothing)
        AggErog()
    End Sub

    Private Sub CboTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboTipo.SelectedIndexChanged
        If bCarica OrElse CboTipo.SelectedIndex < 0 Then Exit Sub
        ' Btipo is 1-based: list index 0 is type 1.
        emi.Btipo = CByte(CboTipo.SelectedIndex + 1)
        MostraPannelli()
        AggErog()
    End Sub

    Private Sub CboAux_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboVent.SelectedIndexChanged, CboGen.SelectedIndexChanged
        Dim c As ComboBox = CType(sender, ComboBox)
        If bCarica OrElse c.SelectedIndex < 0 Then Exit Sub
        ' Generator sizes (Tag 1) are IndAux 11 to 16, fan coil flows 1 to 3.
        emi.IndAux = CByte(c.SelectedIndex + 1 + 10 * CInt(c.Tag))
        ' Rewriting TxtWauxE raises TxtNum_TextChanged. That handler stores the same Waux back and
        ' calls AggErog.
        TxtWauxE.Text = emi.Waux.ToString
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles TxtDescr.TextChanged
        If Not bCarica Then emi.descr = TxtDescr.Text
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtWauxE.KeyPress, TxtThetaFdes.KeyPress, TxtThetaRdes.KeyPress,
        TxtPhiEdes.KeyPress, TxtN.KeyPress, TxtB.KeyPress, TxtVdesDistr.KeyPress, TxtUint.KeyPress, TxtUest.KeyPress, TxtFemb.KeyPress
        ' Every numeric box shares this key filter, ZenvozoUtil.Reali.
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Numeric boxes: the value goes to the emitter, and the design power is shown again when it
    ''' follows from the others.
    ''' </summary>
    Private Sub TxtNum_TextChanged(sender As Object, e As EventArgs) Handles TxtWauxE.TextChanged, TxtThetaFdes.TextChanged, TxtThetaRdes.TextChanged,
        TxtN.TextChanged, TxtB.TextChanged, TxtVdesDistr.TextChanged, TxtUint.TextChanged, TxtUest.TextChanged
        If bCarica Then Exit Sub
        Dim v As Double = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(CType(sender, TextBox).Text))
        ' Select Case True runs only the first case whose sender test holds, so each box updates
        ' its own field.
        Select Case True
            Case sender Is TxtWauxE : emi.Waux = v
            Case sender Is TxtThetaFdes : emi.ThetaWFdes = v
            Case sender Is TxtThetaRdes : emi.ThetaWRdes = v
            Case sender Is TxtN : emi.N = v
            Case sender Is TxtB : emi.B = v
            Case sender Is TxtVdesDistr : emi.Vdes = v
            Case sender Is TxtUint : emi.Uint = v
            Case sender Is TxtUest : emi.Uest = v
        End Select
        ' Changing Uint or Uest changes Femb, so the value is shown again. TxtFemb has no
        ' TextChanged handler, so this write is not read back.
        If sender Is TxtUint Or sender Is TxtUest Then TxtFemb.Text = emi.Femb.ToString("0.000")
        ' With PhiPn computed, every box except Waux and Vdes can change it, so the read-only box
        ' is refreshed.
        If emi.BcalcPhiPn = 1 And sender IsNot TxtWauxE And sender IsNot TxtVdesDistr Then TxtPhiEdes.Text = emi.PhiPn.ToString("0.00")
        AggErog()
    End Sub

    ' KeyUp, so values written by the code are not read back (as in FrmImpRaffrErog).
    Private Sub TxtPhiEdes_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPhiEdes.KeyUp
        ' There is no bCarica test here: loading the form raises no key events.
        emi.PhiPn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(TxtPhiEdes.Text))
        AggErog()
    End Sub

    Private Sub TxtFemb_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtFemb.KeyUp
        ' A typed Femb replaces the value derived from Uint and Uest until one of them is edited
        ' again.
        emi.Femb = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(TxtFemb.Text))
        AggErog()
    End Sub

    Private Sub Chk_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCalc.CheckedChanged, ChkRifl.CheckedChanged, ChkPannDisacc.CheckedChanged,
        ChkBdisp.CheckedChanged, ChkFunzEmiss.CheckedChanged, ChkBonOff.CheckedChanged, ChkBvalv.CheckedChanged
        If bCarica Then Exit Sub
        ' CheckBoxes map to the Byte flags in emi: checked 1, unchecked 0.
        Dim b As Byte = If(CType(sender, CheckBox).Checked, 1, 0)
        Select Case True
            Case sender Is ChkCalc
                emi.BcalcPhiPn = b
                PnlB.Visible = (b = 1)
                TxtPhiEdes.ReadOnly = (b = 1)
                ' Turning computation on shows the computed PhiPn. Turning it off leaves the last
                ' shown value, now editable.
                If b = 1 Then TxtPhiEdes.Text = emi.PhiPn.ToString("0.00")
            Case sender Is ChkRifl : emi.Brifl = b
            Case sender Is ChkPannDisacc : emi.BpannDisacc = b
            Case sender Is ChkBdisp : emi.BpannDisp = b : PnlU.Visible = (b = 1)
            Case sender Is ChkFunzEmiss : emi.Bfunz = b
            ' On-off decides whether ChkBvalv is shown, so the circuit panel is laid out again.
            Case sender Is ChkBonOff : emi.BonOff = b : MostraCircuito()
            Case sender Is ChkBvalv : emi.Bvalv = b
        End Select
        AggErog()
    End Sub

    Private Sub Rbt_CheckedChanged(sender As Object, e As EventArgs) Handles RbtVvar.CheckedChanged, RbtVcost.CheckedChanged, RbtTfVar.CheckedChanged, RbtTfCost.CheckedChanged
        Dim rbt As RadioButton = CType(sender, RadioButton)
        ' A radio change raises CheckedChanged for both the unchecked and the checked button; only
        ' the checked one is acted on.
        If bCarica OrElse Not rbt.Checked Then Exit Sub
        ' Tag "1" is constant, "0" variable.
        If rbt Is RbtVvar Or rbt Is RbtVcost Then emi.BvCost = CByte(rbt.Tag) Else emi.BtfCost = CByte(rbt.Tag)
        MostraCircuito()
        AggErog()
    End Sub
#End Region

#Region "Regolazione"
    Private Sub CboReg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboReg.SelectedIndexChanged
        ' Heating regulation IDs start at 0 (see FrmImpRegolazione).
        If bCarica OrElse CboReg.SelectedIndex < 0 Then Exit Sub
        ' The list index is stored as it stands, matching how Activated selects IDreg.
        reg.IDreg = CByte(CboReg.SelectedIndex)
        AggErog()
    End Sub

    Private Sub CboCar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCar.SelectedIndexChanged
        If bCarica OrElse CboCar.SelectedIndex < 0 Then Exit Sub
        ' CarReg is 1-based, as read back in Activated.
        reg.CarReg = CByte(CboCar.SelectedIndex + 1)
        AggErog()
    End Sub
#End Region

End Class
