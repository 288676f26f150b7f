' Edits one hot water generator stored at prog.edif.impAcs(indImp -
' 1).generazione.generatori(indGen - 1). On activation scld is bound to that stored object and a
' clone is kept in scldV. Carica then copies its fields into the controls. Each control handler
' writes straight back into scld, and the type and version handlers call Aggiorna to redraw the
' monthly grid. OK keeps the edits and returns to FrmImpAcsGen, while Annulla puts the clone back
' in place of the edited object.
Imports torvemex.base
Public Class FrmScaldaAcqua
    ''' <summary>
    ''' The stored generator under edit, changed in place by the handlers, so edits reach the
    ''' program data at once, not only on OK.
    ''' </summary>
    Private scld As New ClsScaldaAcqua
    ' The generator as it was when loaded, put back by Annulla; Nothing once OK or Annulla ends the edit.
    Private scldV As ClsScaldaAcqua
    Public indImp, indGen As Integer
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Inizializza(Me)
        ZenvozoForm.MesiGrd(grdQ, 1)
    End Sub

    Public Sub CboGenerAut_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGenerAut.SelectedIndexChanged
        If cboGenerAut.SelectedIndex < 0 Then Exit Sub
        ' The list position is one less than the type number: index 2 gives TipoGen 3.
        scld.TipoGen = cboGenerAut.SelectedIndex + 1
        ' Everything is hidden first so only the panels of the new type reappear.
        pnlVers.Visible = False : cboVers0.Visible = False : cboVers1.Visible = False
        pnlCombust.Visible = False
        Select Case scld.TipoGen
            Case 1, 2
                pnlVers.Visible = True : cboVers0.Visible = True
                ' Reapplies the version already chosen in cboVers0, since types 1 and 2 read it
                ' there and type 4 reads it from cboVers1.
                CboVers0_SelectedIndexChanged(sender, e)
                pnlCombust.Visible = True
            Case 3
                ' Type 3 has no fuel choice. A fuel index of 0 later makes Carica set cboCombust
                ' to index -1.
                scld.IndCombust = 0
            Case 4
                pnlVers.Visible = True : cboVers1.Visible = True
                CboVers1_SelectedIndexChanged(sender, e)
                pnlCombust.Visible = True
        End Select
        lblEtaGn.Text = scld.Eta.ToString
        Aggiorna()
    End Sub

    Public Sub CboVers1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboVers1.SelectedIndexChanged
        If cboVers1.SelectedIndex < 0 Then Exit Sub
        scld.Versione = cboVers1.SelectedIndex + 1
        lblEtaGn.Text = scld.Eta.ToString
        Aggiorna()
    End Sub

    Public Sub CboVers0_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboVers0.SelectedIndexChanged
        If cboVers0.SelectedIndex < 0 Then Exit Sub
        scld.Versione = cboVers0.SelectedIndex + 1
        lblEtaGn.Text = scld.Eta.ToString
        Aggiorna()
    End Sub

    Private Sub txtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        scld.descr = txtDescr.Text
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If scld.descr = "" Then
            MessageBox.Show("Inserire la descrizione", "Scaldaacqua")
            Exit Sub
        End If
        ' Dropping the copy makes the edits final and lets the next activation take a fresh copy.
        scldV = Nothing
        Hide()
        FrmImpAcsGen.indImp = indImp
        FrmImpAcsGen.Show()
    End Sub

    Private Sub FrmScaldaAcqua_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' indImp and indGen are 1-based and must be set before showing; the generator is fetched
        ' again on every activation. Its copy is taken only when a generator starts being edited.
        If scldV Is Nothing OrElse scld IsNot prog.edif.impAcs(indImp - 1).generazione.generatori(indGen - 1) Then scldV = prog.edif.impAcs(indImp - 1).generazione.generatori(indGen - 1).Clone
        scld = prog.edif.impAcs(indImp - 1).generazione.generatori(indGen - 1)
        Carica()
    End Sub

    Private Sub Carica()
        Dim e = scld
        txtDescr.Text = e.descr : txtPhiPn.Text = e.PhiPn.ToString
        txtAnno.Text = e.Anno.ToString : txtCatasto.Text = e.catasto
        ' Versions are set before the type, so the type handler's call to a version handler finds
        ' the stored version already selected.
        cboVers0.SelectedIndex = e.Versione - 1
        ' Only versions 1 and 2 are placed in cboVers1, and for any other version it keeps its
        ' previous selection.
        If e.Versione < 3 Then cboVers1.SelectedIndex = e.Versione - 1
        cboGenerAut.SelectedIndex = e.TipoGen - 1
        ' A fuel index of 0 gives SelectedIndex -1, which the fuel handler ignores. An index of 7
        ' or more leaves the list as it was.
        If e.IndCombust < 7 Then cboCombust.SelectedIndex = e.IndCombust - 1
        e = Nothing
        Aggiorna()
    End Sub

    Private Sub Aggiorna()
        With grdQ.Rows
            For i = 1 To 12
                ' Months are 1-based in scld and rows are 0-based: month 1 goes to row 0 and month
                ' 12 to row 11. Row 12 takes the totals, so grdQ needs at least 13 rows.
                .Item(i - 1).Cells(0).Value = scld.Qout(i).ToString("0.0")
                .Item(i - 1).Cells(1).Value = scld.Ql(i).ToString("0.0")
                .Item(i - 1).Cells(2).Value = scld.Qin(i).ToString("0.0")
            Next
            '  le totalizzazioni dei consumi
            .Item(12).Cells(0).Value = scld.QoutTot.ToString("0.0")
            .Item(12).Cells(1).Value = scld.QlTot.ToString("0.0")
            .Item(12).Cells(2).Value = scld.QinTot.ToString("0.0")
        End With

    End Sub

    Private Sub cboCombust_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCombust.SelectedIndexChanged
        If cboCombust.SelectedIndex < 0 Then Exit Sub
        ' No Aggiorna call here, so a fuel change shows in the grid only after the next type or
        ' version change or load.
        scld.IndCombust = CByte(cboCombust.SelectedIndex + 1)
    End Sub

    Private Sub BtnAnn_Click(sender As Object, e As EventArgs) Handles btnAnn.Click
        ' The stored generator goes back to its copy from before the edit.
        prog.edif.impAcs(indImp - 1).generazione.generatori(indGen - 1) = scldV
        scldV = Nothing
        Hide()
    End Sub

    Private Sub txtPhiPn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhiPn.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub txtPhiPn_TextChanged(sender As Object, e As EventArgs) Handles txtPhiPn.TextChanged
        scld.PhiPn = ZenvozoUtil.Val(VirgPunto(txtPhiPn.Text))
    End Sub

    Private Sub txtAnno_TextChanged(sender As Object, e As EventArgs) Handles txtAnno.TextChanged
        ' Empty text, or text that is no whole number, means year 0.
        Dim iAnno As Integer
        Integer.TryParse(txtAnno.Text, iAnno)
        scld.Anno = iAnno
    End Sub

    Private Sub txtCatasto_TextChanged(sender As Object, e As EventArgs) Handles txtCatasto.TextChanged
        scld.catasto = txtCatasto.Text
    End Sub

    Private Sub FrmScaldaAcqua_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtAnno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = Interi(e.KeyChar)
    End Sub
End Class
