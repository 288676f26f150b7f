' A dialog that takes a height H and a length L and shows the angle atan(H/L) in degrees. The
' caller sets IndAng, Btrasp, H and L, then shows the form. On activation the form picks its title
' and picture and fills both boxes. Each edit re-parses its value and redraws the angle. OK and
' Cancel only hide the form, so the caller reads H and L back afterwards.
Imports torvemex.base.ZenvozoUtil

Public Class FrmOmbre

    ''' <summary>
    ''' Only 0, 1 and 2 set a title and picture; any other value leaves the previous ones in place.
    ''' </summary>
    Public IndAng As Integer
    Public L, H As Double
    ''' <summary>
    ''' A value of 1 picks the transparent picture; any other value picks the opaque one.
    ''' </summary>
    Public Btrasp As Byte = 0
    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent()
        Prog.ColForm(Me)
    End Sub

    Private Sub BtnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnulla.Click
        ' Cancel leaves L at 0, which is the same value ScriviAng treats as having no angle.
        L = 0
        Me.Hide()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.Hide()
    End Sub

    Private Sub TxtH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtH.TextChanged
        ' Val gives 0 for empty or non-numeric text, so clearing the box sets H to 0.
        H = Val(VirgPunto(TxtH.Text))
        ScriviAng()
    End Sub

    Private Sub ScriviAng()
        ' When L is 0 the label is blanked instead of dividing by zero.
        If L = 0 Then
            LblAng.Text = ""
        Else
            ' For example, H=3 and L=3 gives Atan(1)=π/4, which shows as "45.00".
            LblAng.Text = (180 * Math.Atan(H / L) / Math.PI).ToString("0.00")
        End If
    End Sub

    Private Sub FrmOmbre_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Select Case IndAng
            Case 0
                Me.Text = "Ostruzioni esterne"
                If Btrasp = 1 Then
                    PicOmbre.Image = My.Resources.trasparente_alfa
                Else
                    PicOmbre.Image = My.Resources.opaco_alfa
                End If
            Case 1
                Me.Text = "Aggetti orizzontali"
                If Btrasp = 1 Then
                    PicOmbre.Image = My.Resources.trasparente_beta
                Else
                    PicOmbre.Image = My.Resources.opaco_beta
                End If
            Case 2
                Me.Text = "Aggetti verticali"
                If Btrasp = 1 Then
                    PicOmbre.Image = My.Resources.trasparente_gamma
                Else
                    PicOmbre.Image = My.Resources.opaco_gamma
                End If
        End Select
        ' Setting the text fires the TextChanged handlers, which re-parse H and L, but only when
        ' the text actually changes. The explicit ScriviAng call below therefore keeps the label
        ' current either way.
        TxtH.Text = H.ToString
        TxtL.Text = L.ToString
        ScriviAng()
    End Sub

    Private Sub TxtL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtL.TextChanged
        L = Val(VirgPunto(TxtL.Text))
        ScriviAng()
    End Sub

    Private Sub FrmOmbre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtH.KeyPress, TxtL.KeyPress
        ' Every key typed in either box is replaced by the result of Reali before it reaches the
        ' text.
        e.KeyChar = Reali(e.KeyChar)
    End Sub
End Class
