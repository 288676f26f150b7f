' Edits one heat generator of a heating plant and shows its monthly output, losses and input in a
' grid. On activation, the form fetches the generator picked by the 1-based indImp and indGen,
' keeps a clone of it, and fills the controls. Each edit writes into the generator and recomputes
' the grid. On deactivation, bSalva decides whether to keep the edits or put the clone back, and
' after a save the project tree is refreshed.
Option Explicit On

Imports torvemex.base

Public Class FrmEmissDir
    Dim ed As New ClsEmissDir
    ''' <summary>
    ''' Snapshot taken on activation; declining to save puts a fresh clone of it back into the
    ''' plant's generator slot.
    ''' </summary>
    Dim edV As New ClsEmissDir
    Public indImp As Integer, indGen As Integer
    ''' <summary>
    ''' 1 means unchanged, 0 means modified, and -1 (from a button Tag) means discard; Deactivate
    ''' reads this value.
    ''' </summary>
    Private bSalva As Integer = 1

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent().
        modCom.Inizializza(Me)
        ZenvozoForm.MesiGrd(grdQ, 1)

    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        ed.descr = txtDescr.Text
        bSalva = 0

    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click, btnAnn.Click
        Dim bt As Button = sender
        ' The clicked button's Tag sets the save mode, and only mode 1 requires a description
        ' before the form hides.
        bSalva = bt.Tag

        If bSalva = 1 Then
            If ed.descr = "" Then
                MessageBox.Show("Inserire la descrizione")
                Exit Sub
            End If
        End If

        Me.Hide()
        FrmImpRiscGen.indImp = indImp
        FrmImpRiscGen.Show()

    End Sub

    Private Sub FrmEmissDir_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Indices are 1-based, so indImp = 1 and indGen = 2 select generatori(1) of impRisc(0).
        ed = Prog.edif.impRisc(indImp - 1).generazione.generatori(indGen - 1)
        edV = ed.Clone
        Carica()
        ' Set after Carica because filling the controls fires TextChanged handlers that reset
        ' bSalva to 0.
        bSalva = 1
    End Sub

    Private Sub Carica()
        With ed
            txtDescr.Text = .descr
            txtPhiPn.Text = .PhiPn.ToString
            cboCombust.SelectedIndex = .IndCombust
            txtAnno.Text = .Anno.ToString
            txtCatasto.Text = .catasto
        End With
        Aggiorna()

    End Sub

    Private Sub Aggiorna()

        ed.CalcQin()
        With grdQ.Rows
            ' Rows 0 to 11 hold the months and row 12 holds the totals, with columns Qout, Ql and
            ' Qin at one decimal.
            For k = 1 To 12
                .Item(k - 1).Cells(0).Value = ed.Qout(k).ToString("0.0")
                .Item(k - 1).Cells(1).Value = ed.Ql(k).ToString("0.0")
                .Item(k - 1).Cells(2).Value = ed.Qin(k).ToString("0.0")
            Next
            .Item(12).Cells(0).Value = ed.QoutTot.ToString("0.0")
            .Item(12).Cells(1).Value = ed.QlTot.ToString("0.0")
            .Item(12).Cells(2).Value = ed.QinTot.ToString("0.0")
        End With

        ' Any recomputation counts as a modification for the save prompt.
        bSalva = 0
    End Sub

    Private Sub CboCombust_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCombust.SelectedIndexChanged
        If cboCombust.SelectedIndex >= 0 Then ed.IndCombust = cboCombust.SelectedIndex
        Aggiorna()
    End Sub

    Private Sub TxtPhiPn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhiPn.KeyPress
        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)
    End Sub

    Private Sub TxtPhiPn_TextChanged(sender As Object, e As EventArgs) Handles txtPhiPn.TextChanged
        ed.PhiPn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtPhiPn.Text))
        Aggiorna()
    End Sub

    Private Sub TxtAnno_TextChanged(sender As Object, e As EventArgs) Handles txtAnno.TextChanged
        If txtAnno.Text = "" Then
            ed.Anno = 0
        Else
            Dim anno As Integer
            ' Unparseable text keeps the previous Anno, but the grid is still recomputed.
            If Integer.TryParse(txtAnno.Text, anno) Then ed.Anno = anno
        End If
        Aggiorna()
    End Sub

    Private Sub TxtCatasto_TextChanged(sender As Object, e As EventArgs) Handles txtCatasto.TextChanged
        ed.catasto = txtCatasto.Text
        bSalva = 0
    End Sub

    Private Sub FrmEmissDir_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TxtAnno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAnno.KeyPress
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub FrmEmissDir_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        Dim r = DialogResult.Yes
        If bSalva = 0 Then
            r = MessageBox.Show("Salvare le modifiche al generatore?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If r = DialogResult.Cancel Then
                ' Cancel brings the form back so the user can keep editing.
                Me.Show()
                Exit Sub
            End If
        ElseIf bSalva = -1 Then
            r = DialogResult.No
        End If

        If r = DialogResult.No Then
            ' Restores the snapshot, then recomputes the generation totals so they match the
            ' restored generator.
            Prog.edif.impRisc(indImp - 1).generazione.generatori(indGen - 1) = edV.Clone
            Prog.edif.impRisc(indImp - 1).generazione.CalcQin()
            Exit Sub
        End If

        If ed.descr = "" Then
            ' A generator with an empty description still gets a second chance to be kept.
            r = MessageBox.Show("Elemento non valido, salvare comunque?", "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If r = DialogResult.No Then
                Prog.edif.impRisc(indImp - 1).generazione.generatori(indGen - 1) = edV.Clone
                Prog.edif.impRisc(indImp - 1).generazione.CalcQin()
                Exit Sub
            End If
        End If

        ' Runs only when saving, rebuilding the generation nodes for this plant and expanding
        ' them.
        FrmMainLeto.InitNodiRiscGen(indImp)
        FrmMainLeto.trvProg.Nodes(0).Nodes("ndImp").Nodes("ndRiscaldamento").Nodes(indImp).Nodes("ndRiscGenerazione").Expand()

    End Sub

End Class
