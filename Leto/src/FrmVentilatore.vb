' Edits one entry of Prog.edif.ventilatori, picked by the 1-based indVent, which must be set
' before the form is activated. On each activation the entry is fetched into vent and Carica
' copies its fields into the controls. After that, most control events write their value back into
' vent and call Aggiorna. Aggiorna re-reads the twelve monthly rows and the totals row of GrdQp
' from vent, so the grid shows what vent reports after each change.
Imports torvemex.base.ZenvozoUtil
Imports torvemex.base.ZenvozoForm

Public Class FrmVentilatore
    ''' <summary>
    ''' The index is 1-based: element indVent - 1 of ventilatori and tree node indVent - 1 belong to
    ''' it.
    ''' </summary>
    Public indVent As Integer
    ''' <summary>
    ''' This New instance is replaced on activation by the list entry, and every handler writes into
    ''' that entry.
    ''' </summary>
    Dim vent As New ClsVentilatore
    Dim indSub As Integer

    Private Sub FrmVentilatore_Activated(ByVal sender As Object,
                                 ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so returning to the form reloads all controls from the list
        ' entry.
        vent = Prog.edif.ventilatori(indVent - 1)
        Carica()
    End Sub

    Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiunge le eventuali istruzioni d'inizializzazione dopo la chiamata a InitializeComponent().
        Inizializza(Me)
        MesiGrd(GrdQp, 1)
    End Sub

    Private Sub Carica()
        With vent
            txtDescr.Text = .descr
            txtAnno.Text = .Anno.ToString()
            txtCatasto.Text = .catasto
            ' Setting the combos and radios below fires their handlers, which write vent.Press and
            ' vent.QexPm into txtPress and txtQex. The values read here are written to those boxes
            ' afterwards.
            Dim pr As Double = .Press
            Dim qe As Double = .QexPm
            ' The combo indexes are 0-based while TipoCond and ClTenuta start at 1; the change
            ' handlers add the 1 back.
            cboTipoCond.SelectedIndex = .TipoCond - 1
            cboClasse.SelectedIndex = .ClTenuta - 1
            ' Bpress 1 checks rbtPressMedia and any other value checks rbtPressBassa. Checking a
            ' radio fires RbtPress_CheckedChanged, which sets Bpress again from that radio's Tag.
            If .Bpress = 1 Then
                rbtPressMedia.Checked = True
            Else
                rbtPressBassa.Checked = True
            End If
            txtPress.Text = pr.ToString()
            txtQex.Text = qe.ToString("0.00000")
            txtS.Text = .SupInt.ToString
            LblQveN.Text = .QveN.ToString
            txtWelN.Text = .WelN.ToString
        End With
        With GrdQp
            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(3).Value = ""
            .Rows(0).Cells(4).Value = ""
        End With
        Aggiorna()
    End Sub

    Private Sub Aggiorna()
        With GrdQp
            ' Grid row i - 1 holds month i, so month 3 is row 2. Row 12 holds only the totals in
            ' columns 5 to 7.
            For i = 1 To 12
                .Rows(i - 1).Cells(0).Value = vent.Qve(i).ToString("0.0")
                .Rows(i - 1).Cells(1).Value = vent.Q1ve(i).ToString("0.0")
                .Rows(i - 1).Cells(2).Value = vent.FrazPortate(i).ToString("0.00")
                .Rows(i - 1).Cells(3).Value = vent.FrazPotenze(i).ToString("0.00")
                .Rows(i - 1).Cells(4).Value = vent.Wel(i).ToString("0.00")
                .Rows(i - 1).Cells(5).Value = vent.Qel(i).ToString("0.0")
                .Rows(i - 1).Cells(6).Value = vent.QpNren(i).ToString("0.0")
                .Rows(i - 1).Cells(7).Value = vent.QpRen(i).ToString("0.0")
            Next
            .Rows(12).Cells(5).Value = vent.QelTot.ToString("0.0")
            .Rows(12).Cells(6).Value = vent.QpNrenTot.ToString("0.0")
            .Rows(12).Cells(7).Value = vent.QpRenTot.ToString("0.0")
        End With
    End Sub

    Private Sub CboTipoCond_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoCond.SelectedIndexChanged
        If cboTipoCond.SelectedIndex < 0 Then Exit Sub
        vent.TipoCond = cboTipoCond.SelectedIndex + 1
        ' With the third type selected the fourth class item is removed; any other type adds it
        ' back if it is missing.
        If vent.TipoCond = 3 Then
            If cboClasse.Items.Count = 4 Then cboClasse.Items.RemoveAt(3)
        Else
            If cboClasse.Items.Count < 4 Then cboClasse.Items.Add("Classe D")
        End If
        ' QexPm is read back after the change so the box matches vent.
        txtQex.Text = vent.QexPm.ToString("0.00000")
        Aggiorna()
    End Sub

    Private Sub CboClasse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboClasse.SelectedIndexChanged
        If cboClasse.SelectedIndex < 0 Then Exit Sub
        vent.ClTenuta = cboClasse.SelectedIndex + 1
        txtQex.Text = vent.QexPm.ToString("0.00000")
        Aggiorna()
    End Sub

    Private Sub RbtPress_CheckedChanged(sender As Object, e As EventArgs) Handles rbtPressBassa.CheckedChanged, rbtPressMedia.CheckedChanged
        Dim rb = CType(sender, RadioButton)
        ' Both radios raise CheckedChanged when the choice moves; the one being unchecked exits
        ' here, so vent is updated once.
        If Not rb.Checked Then Exit Sub
        vent.Bpress = CByte(rb.Tag)
        txtPress.Text = vent.Press.ToString
        txtQex.Text = vent.QexPm.ToString("0.00000")
        Aggiorna()
    End Sub

    Private Sub TxtP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQex.KeyPress, txtS.KeyPress, txtPress.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtQex_KeyUp(sender As Object, e As KeyEventArgs) Handles txtQex.KeyUp
        ' Val reads the leading number of the text returned by VirgPunto; text with no leading
        ' number gives 0.
        vent.QexPm = Val(VirgPunto(txtQex.Text))
        Aggiorna()
    End Sub

    ''' <summary>
    ''' TextChanged rather than KeyUp, so this also runs when Carica fills txtS.
    ''' </summary>
    Private Sub TxtS_TextChanged(sender As Object, e As EventArgs) Handles txtS.TextChanged
        vent.SupInt = Val(VirgPunto(txtS.Text))
        Aggiorna()
    End Sub

    Private Sub TxtPress_KeyUp(sender As Object, e As KeyEventArgs) Handles txtPress.KeyUp
        vent.Press = Val(VirgPunto(txtPress.Text))
        txtQex.Text = vent.QexPm.ToString("0.00000")
        Aggiorna()
    End Sub

    Private Sub GrdQp_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GrdQp.CellEndEdit
        ' A row index below 0 is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim cella = GrdQp.Rows(e.RowIndex).Cells(e.ColumnIndex)
        ValCella(cella.Value, 0, -1, 0)
        ' Only columns 0, 3 and 4 are written back, to month RowIndex + 1. Edits in other columns
        ' are overwritten by the Aggiorna call below.
        Select Case e.ColumnIndex
            Case 0 : vent.Qve(e.RowIndex + 1) = Val(VirgPunto(GrdQp.Rows(e.RowIndex).Cells(0).Value.ToString))
            Case 3 : vent.FrazPotenze(e.RowIndex + 1) = Val(VirgPunto(GrdQp.Rows(e.RowIndex).Cells(3).Value.ToString))
            Case 4 : vent.Wel(e.RowIndex + 1) = Val(VirgPunto(GrdQp.Rows(e.RowIndex).Cells(4).Value.ToString))
        End Select
        Aggiorna()
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        vent.descr = txtDescr.Text.Trim
        ' Keeps the tree label of this entry in step with its description.
        FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndVentilazione").Nodes(indVent - 1).Text = vent.descr
    End Sub

    Private Sub TxtN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtWelN.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtWelN_KeyUp(sender As Object, e As KeyEventArgs) Handles txtWelN.KeyUp
        vent.WelN = Val(VirgPunto(txtWelN.Text))
        Aggiorna()
    End Sub

    Private Sub TxtAnno_TextChanged(sender As Object, e As EventArgs) Handles txtAnno.TextChanged
        Dim valAnno As Integer
        ' TryParse leaves 0 when the text is not an integer, so such text stores year 0.
        Integer.TryParse(txtAnno.Text, valAnno)
        vent.Anno = valAnno
    End Sub

    Private Sub TxtCatasto_TextChanged(sender As Object, e As EventArgs) Handles txtCatasto.TextChanged
        vent.catasto = txtCatasto.Text
    End Sub

    Private Sub TxtQve_TextChanged(sender As Object, e As EventArgs) Handles TxtQve.TextChanged
    End Sub

    Private Sub TxtVe_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtQve.KeyPress, TxtWel.KeyPress, TxtFrazW.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtWel_TextChanged(sender As Object, e As EventArgs) Handles TxtWel.TextChanged
    End Sub

    Private Sub TxtFrazW_TextChanged(sender As Object, e As EventArgs) Handles TxtFrazW.TextChanged
    End Sub

    Private Sub GrdQp_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdQp.CellContentClick

    End Sub

    Private Sub TxtFrazW_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtFrazW.KeyUp
        ' The one value in TxtFrazW is applied to all twelve months. Wel(1) is then read back from
        ' vent, because vent works out Wel after FrazPotenze changes.
        For i = 1 To 12
            vent.FrazPotenze(i) = Val(VirgPunto(TxtFrazW.Text))
        Next
        TxtWel.Text = vent.Wel(1).ToString("0.00")
        Aggiorna()
    End Sub

    Private Sub TxtWel_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtWel.KeyUp
        For i = 1 To 12
            ' Applies the same value to every month, overwriting any per-month edits made in the
            ' grid.
            vent.Wel(i) = Val(VirgPunto(TxtWel.Text))
        Next
        Aggiorna()
    End Sub

    Private Sub TxtQve_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQve.KeyUp
        For i = 1 To 12
            vent.Qve(i) = Val(VirgPunto(TxtQve.Text))
        Next
        Aggiorna()
    End Sub

    Private Sub FrmVentilatore_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
