Imports torvemex.base.ZenvozoUtil

Public Class FrmAuxDistrAcs
    ''' <summary>
    ''' Edited in place by every handler below, so whoever reads it after the form closes gets the
    ''' user's choices.
    ''' </summary>
    Public aux As New ClsAuxDistr(0)
    ''' <summary>
    ''' One-based index into Prog.edif.impAcs; every lookup subtracts one.
    ''' </summary>
    Public indImp As Integer

    Private Sub FrmAuxDistrAcs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboGen.Items.Clear()
        ' The generator list is filled before Carica runs, so the generator index that Carica
        ' selects already exists; a generator with no description is listed as "Generatore
        ' combinato".
        For Each gen As ClsGeneratore In Prog.edif.impAcs(indImp - 1).generazione.generatori
            If gen.descr Is Nothing Then
                Me.cboGen.Items.Add("Generatore combinato")
            Else
                Me.cboGen.Items.Add(gen.descr)
            End If
        Next
        Carica()
    End Sub

    ''' <summary>
    ''' Values are read from aux into locals first because setting each control below fires its
    ''' change handler, which writes back into aux.
    ''' </summary>
    Private Sub Carica()
        Dim w As Double
        Dim V As Double
        Dim H As Double
        Dim eta As Double

        With aux
            w = .Waux
            V = .V
            H = .H
            eta = .Eta
            Me.txtDescr.Text = .descr
            Dim b As Byte = .bFunz
            ' This fires CboTipoPo_SelectedIndexChanged, which overwrites bFunz; the value saved
            ' in b is restored when cboFv is set next.
            Me.cboTipoPo.SelectedIndex = .bTipo
            If .bTipo = 0 Then
                ' Inverse of the handler mapping: bFunz 0 selects item 0, and bFunz k selects item
                ' k-1, so bFunz 3 selects item 2.
                If b = 0 Then
                    Me.cboFv.SelectedIndex = b
                Else
                    Me.cboFv.SelectedIndex = b - 1
                End If
            Else
                ' IndGen is one-based; selecting it fires CboGen_SelectedIndexChanged, which
                ' copies that generator's Qout values.
                Me.cboGen.SelectedIndex = .IndGen - 1
            End If
            Me.txtVac.Text = V.ToString
            Me.txtHac.Text = H.ToString
            Me.lblEtaAc.Text = eta.ToString("0.000")
            ' Reinstates the power captured before the text handlers ran.
            .Waux = w
            Me.txtWaux.Text = .Waux.ToString("0.00")
            Me.txtPhiSc.Text = .PhiSc.ToString
        End With
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Prog.ColForm(Me)
    End Sub

    Public Sub CboFv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFv.SelectedIndexChanged

        If Me.cboFv.SelectedIndex >= 0 Then

            ' Item i maps to bFunz i+1, except item 0, which maps to 0, so bFunz is never left at
            ' 1. For example, item 2 gives 3.
            Me.aux.bFunz = Me.cboFv.SelectedIndex + 1
            If Me.aux.bFunz = 1 Then Me.aux.bFunz = 0
        End If
    End Sub

    Public Sub CboTipoPo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoPo.SelectedIndexChanged
        If Me.cboTipoPo.SelectedIndex >= 0 Then
            Me.pnlFunz.Visible = False
            Me.pnlGen.Visible = False
            Me.pnlPhiSc.Visible = False
            With Me.aux
                .bTipo = Me.cboTipoPo.SelectedIndex
                If .bTipo = 1 Then  'va calcolata come potenza assorbita dal generatore
                    Me.pnlGen.Visible = True
                    Me.pnlPhiSc.Visible = True
                    ' Generator-type loads always use function code 4. The other branch re-derives
                    ' the code from cboFv.
                    Me.aux.bFunz = 4
                Else
                    Me.pnlFunz.Visible = True
                    Me.aux.bFunz = Me.cboFv.SelectedIndex + 1
                    If Me.aux.bFunz = 1 Then Me.aux.bFunz = 0
                End If

            End With
        End If

    End Sub

    Private Sub TxtVac_TextChanged(sender As Object, e As EventArgs) Handles txtVac.TextChanged
        ' Val reads the leading number and yields 0 for text it cannot parse.
        aux.V = Val(VirgPunto(txtVac.Text))
        ' Derived values are shown again after aux takes the new voltage.
        lblPhiAc.Text = aux.Phi.ToString("0.00")
        lblEtaAc.Text = aux.Eta.ToString("0.000")
        txtWaux.Text = aux.Waux.ToString("0.00")
    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHac.KeyPress, txtVac.KeyPress, txtWaux.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub


    Private Sub TxtHac_TextChanged(sender As Object, e As EventArgs) Handles txtHac.TextChanged
        aux.H = Val(VirgPunto(txtHac.Text))
        lblPhiAc.Text = aux.Phi.ToString("0.00")
        lblEtaAc.Text = aux.Eta.ToString("0.000")
        txtWaux.Text = aux.Waux.ToString("0.00")
    End Sub

    Private Sub TxtDescr_TextChanged(sender As Object, e As EventArgs) Handles txtDescr.TextChanged
        aux.descr = txtDescr.Text
    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        ' OK never closes while the description is empty, so an empty descr after closing marks a
        ' cancel.
        aux.descr = ""
        Me.Close()
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The description is checked first, then a nonzero power.
        If Me.aux.descr = "" Then
            MessageBox.Show("Inserire la descrizione")
            txtDescr.Focus()
        ElseIf Me.aux.Waux = 0 Then
            MessageBox.Show("Inserire la potenza elettrica")
            txtWaux.Focus()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub TxtWaux_KeyUp(sender As Object, e As KeyEventArgs) Handles txtWaux.KeyUp
        ' KeyUp is used instead of TextChanged, so the programmatic txtWaux refreshes done by the
        ' voltage and height handlers do not write back into aux.Waux.
        Me.aux.Waux = Val(VirgPunto(Me.txtWaux.Text))
    End Sub

    Private Sub TxtPhiSc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhiSc.KeyPress
        e.KeyChar = Reali(e.KeyChar)
    End Sub

    Private Sub TxtPhiSc_TextChanged(sender As Object, e As EventArgs) Handles txtPhiSc.TextChanged
        Me.aux.PhiSc = Val(VirgPunto(Me.txtPhiSc.Text))
    End Sub

    Private Sub CboGen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGen.SelectedIndexChanged
        Me.aux.IndGen = Me.cboGen.SelectedIndex + 1
        ' Copies twelve entries, one-based, from the selected generator.
        For i As Integer = 1 To 12
            Me.aux.Qout(i) = Prog.edif.impAcs(indImp - 1).generazione.generatori(Me.aux.IndGen - 1).Qout(i)
        Next
    End Sub
End Class
