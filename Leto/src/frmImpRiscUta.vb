' Edits and displays the air handling unit of one heating plant taken from prog.edif.impRisc. On
' each activation the form recalculates every zone and the plants, then CaricaUta copies the
' unit's values into the controls and AggUta fills the two monthly grids. Input handlers write
' each edited value back into risc.uta, recalculate where needed and call AggUta again. The
' bLoading flag keeps AggUta and the radio handler idle until Load has run, and bFveEdit stops
' AggUta from rewriting the Fve box while the user types in it.
Option Explicit On
Imports torvemex.base
Public Class FrmImpRiscUta
    ''' <summary>
    ''' True until the form's Load event; while it is set, AggUta and the battery radio handler
    ''' return at once, because risc is assigned only on activation.
    ''' </summary>
    Private bLoading As Boolean = True
    ''' <summary>
    ''' Set only while TxtFve_TextChanged runs AggUta, so the refresh leaves the user's partly typed
    ''' Fve text unformatted instead of turning "1" into "1.00" mid-entry.
    ''' </summary>
    Private bFveEdit As Boolean = False
    ''' <summary>
    ''' One-based plant number set by the caller; indImp 1 selects impRisc(0).
    ''' </summary>
    Public indImp As Integer
    Private risc As ClsImpianto
    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

        modCom.Inizializza(Me)
        ' AggUta expects thirteen rows in each grid: rows 0 to 11 for months 1 to 12 and row 12
        ' for totals.
        Call ZenvozoForm.MesiGrd(grdQrisc, 1)
        Call ZenvozoForm.MesiGrd(grdQhum, 1)
    End Sub

    Private Sub TxtUmid_KeyPress(sender As System.Object, e As KeyPressEventArgs)

        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)

    End Sub

    Private Sub RbtBatt_CheckedChanged(sender As Object, e As EventArgs) Handles rbtBattElettr.CheckedChanged, _
                                                               rbtBattAcqua.CheckedChanged
        If bLoading Then Exit Sub

        ' Switching buttons raises CheckedChanged on both; only the newly checked one stores its
        ' Tag as Belettr, which CaricaUta reads back as 1 for rbtBattElettr and any other value
        ' for rbtBattAcqua.
        With DirectCast(sender, RadioButton)
            If .Checked Then
                risc.uta.Belettr = .Tag
                Call risc.CalcFveUta()
                Call AggUta()
            End If
        End With
    End Sub

    Private Sub CaricaUta()

        With risc.uta

            If .Belettr = 1 Then
                rbtBattElettr.Checked = True
            Else
                rbtBattAcqua.Checked = True
            End If

            ' Assigning a different text raises TxtEtaRe_TextChanged, which stores the value back
            ' into rec.Eta and recalculates Qnd.
            txtEtaRe.Text = .rec.Eta.ToString("0.00")

            ' Read before the boxes are filled, because each box's TextChanged handler writes its
            ' own value back into uta.
            Dim Gh2o As Double = .Gh2o
            ' When Bumid is 0 the three humidity boxes keep whatever text they already had.
            If .Bumid = 0 Then
                chkUmid.Checked = False
            Else
                chkUmid.Checked = True
                txtGh2o.Text = Gh2o.ToString
                txtWdir.Text = .Wdir.ToString
                txtWind.Text = .Wind.ToString
            End If

        End With

        Call AggUta()

    End Sub

    Private Sub AggUta()
        If bLoading Then Exit Sub

        Dim c As Integer
        Dim Qtot As Double

        With risc.uta
            ' Writing a changed value raises TxtFve_TextChanged, which stores the two-decimal text
            ' back into Fve and enters AggUta once more; the second pass leaves the box as it is, so
            ' no further event follows.
            If Not bFveEdit Then txtFve.Text = .Fve.ToString("0.00")

            lblQve.Text = .QveImm.ToString

            With grdQrisc
                For n = 1 To 12
                    ' Monthly ventilation need is QveImm times 24 hours times the active days,
                    ' e.g. 1000 × 24 × 30 = 720000.0; these sum into Qtot for row 12, while the
                    ' other totals come from uta.
                    Dim Q As Double = risc.uta.QveImm * 24 * risc.uta.GiorniAtt(n)
                    Qtot += Q
                    .Rows(n - 1).Cells(0).Value = Q.ToString("0.0")
                    .Rows(n - 1).Cells(1).Value = risc.uta.ThetaExt(n).ToString("0.0")
                    .Rows(n - 1).Cells(2).Value = prog.Clima.Mesi(n).Te.ToString("0.0")
                    .Rows(n - 1).Cells(3).Value = risc.uta.ThetaOutRe(n).ToString("0.0")
                    .Rows(n - 1).Cells(4).Value = risc.uta.ThetaImm(n).ToString("0.0")
                    .Rows(n - 1).Cells(5).Value = risc.uta.Qnd(n).ToString("0.0")
                    .Rows(n - 1).Cells(6).Value = (risc.uta.QpRen(n) + risc.uta.QpNren(n)).ToString("0.0")
                Next
                .Rows(12).Cells(0).Value = Qtot.ToString("0.0")
                .Rows(12).Cells(5).Value = risc.uta.QndTot.ToString("0.0")
                .Rows(12).Cells(6).Value = (risc.uta.QpRenTot + risc.uta.QpNrenTot).ToString("0.0")
            End With
            With grdQhum
                For n = 1 To 12
                    .Rows(n - 1).Cells(0).Value = risc.uta.QhumEl(n).ToString("0.0")
                    .Rows(n - 1).Cells(1).Value = (risc.uta.QhumPren(n) + risc.uta.QhumPnRen(n)).ToString("0.0")
                    .Rows(n - 1).Cells(2).Value = risc.uta.Qaux(n).ToString("0.0")
                    .Rows(n - 1).Cells(3).Value = (risc.uta.QauxPren(n) + risc.uta.QauxPnRen(n)).ToString("0.0")
                Next
                .Rows(12).Cells(0).Value = risc.uta.QhumElTot.ToString("0.0")
                .Rows(12).Cells(1).Value = (risc.uta.QhumPrenTot + risc.uta.QhumPnRenTot).ToString("0.0")
                .Rows(12).Cells(2).Value = risc.uta.QauxTot.ToString("0.0")
                .Rows(12).Cells(3).Value = (risc.uta.QauxPrenTot + risc.uta.QauxPnRenTot).ToString("0.0")
            End With

        End With

    End Sub

    Private Sub TxtEtaRe_TextChanged(sender As Object, e As EventArgs) Handles txtEtaRe.TextChanged

        risc.uta.rec.Eta = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtEtaRe.Text))
        ' Only efficiency changes rerun CalcQnd; the humidity handlers just refresh Waux and the
        ' grids.
        Call risc.uta.CalcQnd()
        Call AggUta()

    End Sub

    Private Sub TxtGh2o_TextChanged(sender As Object, e As EventArgs) Handles txtGh2o.TextChanged

        risc.uta.Gh2o = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtGh2o.Text))
        lblWwvAux.Text = risc.uta.Waux.ToString
        Call AggUta()

    End Sub

    Private Sub TxtWdir_TextChanged(sender As Object, e As EventArgs) Handles txtWdir.TextChanged

        risc.uta.Wdir = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWdir.Text))
        lblWwvAux.Text = risc.uta.Waux.ToString
        Call AggUta()

    End Sub

    Private Sub TxtWind_TextChanged(sender As Object, e As EventArgs) Handles txtWind.TextChanged

        risc.uta.Wind = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtWind.Text))
        lblWwvAux.Text = risc.uta.Waux.ToString
        Call AggUta()

    End Sub

    Private Sub TxtUta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEtaRe.KeyPress, txtWind.KeyPress, txtWdir.KeyPress, txtGh2o.KeyPress

        e.KeyChar = ZenvozoUtil.Reali(e.KeyChar)

    End Sub

    Private Sub ChkUmid_CheckedChanged(sender As Object, e As EventArgs) Handles chkUmid.CheckedChanged

        ' Bumid is stored as 1 or 0, and the humidity group is shown only while the box is
        ' checked.
        If chkUmid.Checked Then
            risc.uta.Bumid = 1
            grpUmid.Visible = True
        Else
            risc.uta.Bumid = 0
            grpUmid.Visible = False
        End If

        Call AggUta()

    End Sub

    Private Sub FrmImpRiscUta_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

        ' Activated runs on every activation, including the return from frmRec, so the plant is
        ' fetched again and all zones and plants are recalculated before the controls are
        ' reloaded.
        risc = prog.edif.impRisc(indImp - 1)

        Dim n As Integer

        For n = 0 To prog.edif.zoneH.Count - 1
            prog.edif.CalcQzona(n)
        Next
        prog.edif.CalcQimpHacs()

        Call CaricaUta()

    End Sub

    Private Sub TxtFve_TextChanged(sender As Object, e As EventArgs) Handles txtFve.TextChanged

        ' Fve is stored straight from the text, then AggUta refreshes with bFveEdit set; Finally
        ' clears the flag even if AggUta throws.
        risc.uta.Fve = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(txtFve.Text))

        bFveEdit = True
        Try
            Call AggUta()
        Finally
            bFveEdit = False
        End Try

    End Sub


    Private Sub FrmImpRiscUta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bLoading = False
    End Sub

    Private Sub BtnRec_Click(sender As Object, e As EventArgs) Handles btnRec.Click

        frmRec.indImp = indImp
        frmRec.ShowDialog()
        ' Setting the returned efficiency raises TxtEtaRe_TextChanged if it changed, which
        ' recalculates Qnd and refreshes the grids.
        txtEtaRe.Text = risc.uta.rec.Eta.ToString("0.00")

    End Sub

    Private Sub LblQve_Click(sender As Object, e As EventArgs) Handles lblQve.Click

    End Sub

End Class
