' Dialog that collects a load factor CR and a correction factor Fcop into public fields, updated
' on every text change, and hides itself instead of closing, so the fields stay readable. OK
' checks both values first; Cancel sets Fcop to 0.
Option Strict On
Imports torvemex.base.ZenvozoUtil

Public Class FrmFcop

    Public CR As Double
    Public Fcop As Double

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent.
        Prog.ColForm(Me)

    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles BtnAnnulla.Click
        ' Zero is a value OK rejects, so it tells the caller no valid factor was entered.
        Fcop = 0

        Me.Hide()

    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        ' The bounds are inclusive: 0 and 1 pass, 1.2 fails.
        If (CR < 0 Or CR > 1) Then
            MessageBox.Show("Inserire un fattore di carico compreso tra 0 e 1.")
            TxtCR.Focus()

            Exit Sub

        End If

        If (Fcop <= 0) Then
            MessageBox.Show("Inserire un fattore di correzione maggiore di 0.")
            TxtFcop.Focus()

            Exit Sub

        End If

        Me.Hide()

    End Sub

    Private Sub TxtCR_TextChanged(sender As Object, e As EventArgs) Handles TxtCR.TextChanged
        ' Val reads only the leading number and gives 0 for empty or non-numeric text, so an empty
        ' TxtFcop fails the OK check.
        CR = Val(VirgPunto(TxtCR.Text))

    End Sub

    Private Sub TxtFcop_TextChanged(sender As Object, e As EventArgs) Handles TxtFcop.TextChanged
        Fcop = Val(VirgPunto(TxtFcop.Text))

    End Sub

    Private Sub Txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCR.KeyPress, TxtFcop.KeyPress
        e.KeyChar = Reali(e.KeyChar)

    End Sub

End Class
