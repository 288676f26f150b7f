' Drives an activation dialog. Each mode button stores its TabIndex as the activation type, hides
' all panels, shows the panel set for that mode and retitles the form. Typed credentials are
' copied into private fields on every change. The activate and deactivate buttons branch on the
' stored type to call the matching ZenvozoAttiv routine: a successful activation runs the caller's
' CallMain callback, and a successful deactivation ends the application. Load fills the serial box
' and places a press-to-reveal eye label inside the password box.
Option Strict On
Option Explicit On

Public Class FrmPW

    ''' <summary>
    ''' Set by the owner and run after a successful activation; ?. makes an unset callback do
    ''' nothing.
    ''' </summary>
    Public CallMain As System.Action
    ''' <summary>
    ''' user and pass are updated from txtUser and txtPsw by their TextChanged handlers, and the
    ''' activation checks compare them with an empty string.
    ''' </summary>
    Private user As String = ""
    Private pass As String = ""
    ''' <summary>
    ''' Stays 0 until a mode button is clicked, so pressing BtnAttiv before any choice takes Case
    ''' Else and calls CallMain directly.
    ''' </summary>
    Private TipoAtt As Integer = 0

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        ZenvozoIO.Prog.ColForm(Me)
        ' Stays blank until Btn_Click sets it.
        lblTitolo.Text = ""
        Me.Text = Application.ProductName
    End Sub

    Public Sub Btn_Click(sender As Object, e As EventArgs) Handles BtnAzienda.Click, BtnSocio.Click,
        BtnTEP.Click, BtnDemo.Click, BtnStudenti.Click
        Dim btn As Button = CType(sender, Button)
        ' The branch depends on each button's TabIndex, so changing tab order in the designer
        ' changes what each button does.
        TipoAtt = btn.TabIndex
        ' 0 Demo 1 Socio 2 Azienda 3 Studente 4 Sito
        For Each p As Panel In Me.Controls.OfType(Of Panel)
            p.Visible = False
            For Each ip As Panel In p.Controls.OfType(Of Panel)
                ip.Visible = False
            Next
        Next

        PnlLicenza.Visible = True
        ' Default position; the demo branch moves the panel to 25 pixels below the title label.
        PnlLicenza.Top = 355
        BtnDisatt.Visible = True
        BtnDisatt.Enabled = False
        BtnAttiv.Left = 111
        BtnAttiv.Text = "Attiva"
        Select Case TipoAtt
            Case 0   ' demo
                PnlLicenza.Top = Me.lblTitolo.Location.Y + 25
                BtnDisatt.Visible = False
                ' Centres the button in its parent: with a parent 301 wide and a button 100 wide,
                ' (301-100)/2 = 100.5, which CInt rounds to the even value 100.
                BtnAttiv.Left = CInt((BtnAttiv.Parent.Size.Width - BtnAttiv.Size.Width) / 2)
                BtnAttiv.Text = "Avvia"
                PnlTepLicenza.Visible = True

            Case 1   ' soci
                PnlPsw.Visible = True
                PnlZenvozoPsw1.Visible = True
                PnlZenvozoPsw2.Visible = True
                PnlZenvozoLicenza.Visible = True
                ' Deactivation is enabled only when the current type is above demo and at most
                ' accred_Sito; And evaluates both comparisons.
                If ZenvozoAttiv.bTipoAttiv > ZenvozoAttiv.TipoAttiv.demo _
                    And ZenvozoAttiv.bTipoAttiv <= ZenvozoAttiv.TipoAttiv.accred_Sito Then
                    BtnDisatt.Enabled = True
                End If
            Case 2 ' azienda
                PnlCod.Visible = True
                PnlAzienda.Visible = True
                PnlZenvozoLicenza.Visible = True
                BtnDisatt.Visible = False
                BtnAttiv.Left = CInt((BtnAttiv.Parent.Size.Width - BtnAttiv.Size.Width) / 2)
            Case 3 ' studenti
                PnlCod.Visible = True
                PnlStudenti.Visible = True
                PnlZenvozoLicenza.Visible = True
                BtnDisatt.Visible = False
                BtnAttiv.Left = CInt((BtnAttiv.Parent.Size.Width - BtnAttiv.Size.Width) / 2)
            ' Type 5 shows code entry with the partner panels, but BtnAttiv_Click has no case for
            ' it, so it falls to Case Else there.
            Case 5
                PnlCod.Visible = True
                PnlTepCod.Visible = True
                PnlTepLicenza.Visible = True
                BtnDisatt.Visible = False
                BtnAttiv.Left = CInt((BtnAttiv.Parent.Size.Width - BtnAttiv.Size.Width) / 2)
            Case 4 ' sito
                PnlPsw.Visible = True
                PnlTepPsw1.Visible = True
                PnlTepPsw2.Visible = True
                PnlTepLicenza.Visible = True
                If ZenvozoAttiv.bTipoAttiv = ZenvozoAttiv.TipoAttiv.tep_sito Then
                    BtnDisatt.Enabled = True
                End If
        End Select
        ' Multi-line captions are flattened, so "Socio" + CRLF + "Attivo" gives the title
        ' "Attivazione Socio Attivo".
        lblTitolo.Text = $"Attivazione {btn.Text.Replace(vbCrLf, " ")}"
    End Sub
    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles BtnAnnulla.Click
        Me.Close()

    End Sub

    Private Sub TxtUser_TextChanged(sender As Object, e As EventArgs) Handles txtUser.TextChanged
        user = txtUser.Text
    End Sub

    Private Sub TxtPass_TextChanged(sender As Object, e As EventArgs) Handles txtPsw.TextChanged
        pass = txtPsw.Text
    End Sub

    Private Sub TxtPW_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPW.KeyPress
        ' Each typed character, including Backspace, is replaced by the value ZenvozoUtil.Interi
        ' returns for it.
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Created along with the form but only placed inside txtPsw during Load.
    ''' </summary>
    Dim lblOcchio As New Label
    Private Sub FrmPW_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.txtSN.Text = ZenvozoAttiv.SN

        'gestione occhio della password
        lblOcchio.Text = ChrW(&HE890) ' &HE890 icona occhio chiuso, &HE8D4 occhio aperto
        lblOcchio.Font = New Font("Segoe MDL2 Assets", 10)
        lblOcchio.Cursor = Cursors.Hand
        ' Matching the box's client height and docking to the right puts the label inside the box,
        ' along its right edge.
        lblOcchio.Size = New Drawing.Size(25, txtPsw.ClientSize.Height)
        lblOcchio.Dock = DockStyle.Right
        lblOcchio.TextAlign = ContentAlignment.MiddleCenter
        lblOcchio.BackColor = txtPsw.BackColor
        txtPsw.Controls.Add(lblOcchio)

        ' Pressing shows the password, and releasing or leaving the label hides it, so it is
        ' visible only while the button is held.
        AddHandler lblOcchio.MouseDown, AddressOf MostraPassword ' Occhio premuto (mostra)
        AddHandler lblOcchio.MouseUp, AddressOf NascondiPassword ' Occhio rilasciato (nasconde)
        AddHandler lblOcchio.MouseLeave, AddressOf NascondiPassword ' Uscita dal mouse (nasconde)
    End Sub

    Private Sub MostraPassword(sender As Object, e As MouseEventArgs)
        txtPsw.UseSystemPasswordChar = False
        lblOcchio.Text = ChrW(&HE8D4) ' Cambia icona con occhio aperto
    End Sub

    Private Sub NascondiPassword(sender As Object, e As EventArgs)
        txtPsw.UseSystemPasswordChar = True
        lblOcchio.Text = ChrW(&HE890) ' Cambia icona con occhio chiuso
    End Sub

    Private Sub ChkAccetto_CheckedChanged(sender As Object, e As EventArgs) _
        Handles ChkAccetto1.CheckedChanged, ChkAccetto2.CheckedChanged
        Dim ch As CheckBox = CType(sender, CheckBox)
        ' Only checking a box restores black; unchecking leaves the colour unchanged.
        If ch.Checked Then ch.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Each link handler passes a fixed address to Process.Start, which opens it with the system's
    ''' default handler.
    ''' </summary>
    Private Sub LnkLicenza_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) _
        Handles LnkLicenzaZenvozo.LinkClicked
        Process.Start("http://www.association.example/software/LicenzaSoftware.pdf")
    End Sub

    Private Sub LnkAttivaz_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) _
        Handles lnkAttivaz.LinkClicked
        Process.Start("https://www.association.example/software-soci-download-e-attivazione/")
    End Sub
    Private Sub LnkMailSoftware_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) _
        Handles lnkMail1.LinkClicked
        Process.Start("mailto:software@association.example")
    End Sub

    Private Sub LnkMailCom_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkFAQ.LinkClicked
        Process.Start("https://www.association.example/software-istruzioni-per-luso/")
    End Sub

    Private Sub BtnAttiv_Click(sender As Object, e As EventArgs) Handles BtnAttiv.Click
        ' Nothing continues unless VerifLicenza accepts the two acceptance checkboxes.
        If Not ZenvozoAttiv.VerifLicenza(ChkAccetto1, ChkAccetto2) Then Exit Sub
        Select Case TipoAtt
            Case 1
                If user = "" OrElse pass = "" Then
                    MessageBox.Show("Inserisci email e password")
                    Exit Sub
                End If
                ' Success is the integer 1; any other result leaves the form open.
                If ZenvozoAttiv.VerifSocio(user, pass, "") = 1 Then
                    CallMain?.Invoke()
                End If
            Case 2, 3
                Try
                    ' Empty, non-numeric or out-of-range text throws and is caught, so "12a"
                    ' stores 0, while "12.5" is rounded to 12.
                    ZenvozoAttiv.PW = CInt(txtPW.Text)
                Catch
                    ZenvozoAttiv.PW = 0
                End Try
                If ZenvozoAttiv.MemCod() Then
                    CallMain?.Invoke()
                End If

            Case 4
                If user = "" OrElse pass = "" Then
                    MessageBox.Show("Inserisci email e password")
                    Exit Sub
                End If
                If ZenvozoAttiv.AttivaTEP(user, pass, ZenvozoAttiv.SN) Then
                    CallMain?.Invoke()
                End If

            ' Covers type 0, type 5 and the unset initial value, running CallMain with no further
            ' check.
            Case Else
                CallMain?.Invoke()
        End Select
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) _
        Handles LnkMailTep.LinkClicked
        Process.Start("mailto:software@partner.example")
    End Sub

    Private Sub LnkLicenzaTep_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) _
        Handles LnkLicenzaTep.LinkClicked
        Process.Start("http://software.partner.example/wp-content/uploads/2024/02/2024-02-21-Licenza-software.pdf")
    End Sub

    Private Sub BtnDisatt_Click(sender As Object, e As EventArgs) Handles BtnDisatt.Click
        ' Credentials are required for every type, but only types 1 and 4 do anything after this
        ' check.
        If user = "" OrElse pass = "" Then
            MessageBox.Show("Inserisci email e password")
            txtUser.Focus()
            Exit Sub
        End If
        Select Case TipoAtt
            Case 1
                ' The result is compared with the string "1". On success the whole application
                ' exits, not just this form.
                If ZenvozoAttiv.DisattivaSocio(user, pass, "") = "1" Then
                    Application.Exit()
                End If
            Case 4
                If ZenvozoAttiv.DisattivaTEP(user, pass, ZenvozoAttiv.SN) Then
                    Application.Exit()
                End If
        End Select

    End Sub

    Private Sub LnkTepInfo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkTepInfo.LinkClicked
        Process.Start("https://my.partner.example/userLicenza/visualizza")
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("https://www.association.example/educational/")
    End Sub
End Class
