' Implements a WinForms form for editing certificate data. Each activation picks the `ClsDatiCert`
' held in `Prog.edif.certConv.datiCert` as `dc` and fills the controls from it and from
' `Prog.Certificatore`. From then on, `TextChanged`, `CheckedChanged` and `ValueChanged` handlers
' write every edit straight back into those objects, with no separate save step except for the
' certifier record. Cadastral entries are kept in the list `dc.Catasto`, and one entry at a time
' is shown in a shared set of text boxes. Which entry that is comes from `IDcat`, chosen through
' `CboCatasto`.
Imports System.ComponentModel
Imports torvemex.base

Public Class FrmDatiApeConv
    ''' <summary>
    ''' The certificate data being edited. It is assigned only in the Activated handler, so the edit
    ''' handlers expect that handler to have run first.
    ''' </summary>
    Dim dc As ClsDatiCert
    ''' <summary>
    ''' Index into `dc.Catasto` of the entry shown in the cadastral boxes. Every cadastral
    ''' `TextChanged` handler writes to this entry, so it must be set before those boxes are
    ''' refilled.
    ''' </summary>
    Dim IDcat As Integer
    ''' <summary>
    ''' Fills every section from `dc` and `Prog.Certificatore`. The filled controls fire their
    ''' change handlers, which write the same values back.
    ''' </summary>
    Private Sub Carica()
        CaricaInfoGen()
        CaricaSprl()
        CaricaCert()
        ' The emission picker's `ValueChanged` handler copies this value back into `dc.DataEmiss`.
        DtpEmiss.Value = dc.DataEmiss
    End Sub
    Private Sub CaricaSprl()
        ' Checking rbtSoprallSi copies the picker's date into dc, so the stored date is kept first.
        Dim data As Date = dc.dataSoprall
        If dc.bSoprall = 1 Then
            rbtSoprallSi.Checked = True
        Else
            rbtSoprallNo.Checked = True
        End If
        ' A `DateTimePicker` throws when given a date outside its `MinDate`/`MaxDate`. That error
        ' is swallowed here so loading continues with the picker's current value.
        Try
            dtpSopralluogo.Value = data
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CaricaCert()
        With Leto.Prog.Certificatore
            ' Any `tipo` other than 1, 2 or 3 leaves all three radio buttons as they were.
            Select Case .tipo
                Case 1
                    rbtTipoCertEnte.Checked = True
                Case 2
                    rbtTipoCertTecnico.Checked = True
                Case 3
                    rbtTipoCertSocieta.Checked = True
            End Select
            txtCertifNome.Text = .Nome
            TxtCertifCognome.Text = .Cognome
            TxtCertifDenomin.Text = .Denomin
            txtCertifIndir.Text = .Indir
            txtCertifEmail.Text = .Email
            txtCertifTel.Text = .Tel
            txtTitolo.Text = .titolo
            txtOrdine.Text = .ordine
            txtInfoCert.Text = .Info
        End With
    End Sub


    ''' <summary>
    ''' Refills the shared cadastral text boxes from entry `Index`. Each box is matched by the first
    ''' seven characters of its name, and the sub-field boxes use their `Tag` as the slot number.
    ''' For example, `txtSubA3` matches "txtSubA" and reads `subA(Tag)`. Names such as `txtSub1` and
    ''' `txtSub12` both cut to "txtSub1", which no case lists, so they fall to `Case Else` and read
    ''' `subalterni`. Setting `Text` fires the `TextChanged` handlers, which write into
    ''' `dc.Catasto(IDcat)`, so `IDcat` must already equal `Index`.
    ''' </summary>
    Private Sub CaricaCatasto(Index As Integer)
        For Each ctrl In TlpCatasto.Controls
            If ctrl.GetType.Name = "TextBox" Then
                Dim txtBox As TextBox = ctrl
                Dim Num As Integer = txtBox.Tag
                Select Case txtBox.Name.Substring(0, 7)
                    Case "TxtCodC"
                        txtBox.Text = dc.Catasto(Index).codice
                    Case "TxtComC"
                        txtBox.Text = dc.Catasto(Index).comune
                    Case "txtSezi"
                        txtBox.Text = dc.Catasto(Index).sezione
                    Case "txtFogl"
                        txtBox.Text = dc.Catasto(Index).foglio
                    Case "txtPart"
                        txtBox.Text = dc.Catasto(Index).particella
                    Case "txtSubD"
                        txtBox.Text = dc.Catasto(Index).subDa(Num)
                    Case "txtSubA"
                        txtBox.Text = dc.Catasto(Index).subA(Num)
                    Case Else
                        txtBox.Text = dc.Catasto(Index).subalterni(Num)
                End Select
            End If
        Next
        ' The same button adds an entry while the first entry is shown and deletes the shown entry
        ' otherwise.
        If Index = 0 Then : BtnElimCatasto.Text = "Aggiungi dati catastali"
        Else : BtnElimCatasto.Text = "Elimina dati catastali"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the selector with one item per entry, for example "Dati catastali 1" to "Dati
    ''' catastali 3" for three entries. The selector is hidden when there is a single entry.
    ''' </summary>
    Private Sub CaricaCatasto()
        CboCatasto.Items.Clear()
        Dim c As Integer = dc.Catasto.Count
        For i = 1 To c
            CboCatasto.Items.Add("Dati catastali " & i)
        Next
        If dc.Catasto.Count = 1 Then
            CboCatasto.Visible = False
        Else
            CboCatasto.Visible = True
            ' Setting the index fires `CboCatasto_SelectedIndexChanged`, which already loads entry
            ' 0. The explicit reset below also covers the case where the selector is hidden.
            CboCatasto.SelectedIndex = 0
        End If
        ' `IDcat` is reset before the reload so that the fired `TextChanged` handlers write into
        ' entry 0 rather than a stale index.
        IDcat = 0
        CaricaCatasto(0)
    End Sub

    Private Sub CaricaInfoGen()
        With dc
            LblComune.Text = Leto.Prog.Clima.Comune
            TxtCap.Text = .capEdif
            txtPiano.Text = .pianoEdif
            txtIndir.Text = .indirEdif
            txtInterno.Text = .internoEdif
            TxtNrUI.Text = .nrApp.ToString
            ' A missing or unreadable photo path is ignored, so the rest of the form still loads.
            Try
                picFoto.Load(.foto)
            Catch ex As Exception

            End Try
        End With
        CaricaCatasto()
    End Sub
    ''' <summary>
    ''' Keeps the current `tipoCert`. If `VerificaDati` rejects this data, the handler replaces it
    ''' with a clone of `certEdif`'s data and then restores `tipoCert` on the copy. The form then
    ''' rebinds `dc` and reloads on every activation.
    ''' </summary>
    Private Sub FrmDatiApeConv_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim t As Byte = Prog.edif.certConv.datiCert.tipoCert
        If Not VerificaDati(Prog.edif.certConv, 2, False) Then
            Prog.edif.certConv.datiCert = Prog.edif.certEdif.datiCert.Clone
        End If
        Prog.edif.certConv.datiCert.tipoCert = t
        dc = Prog.edif.certConv.datiCert
        Carica()
    End Sub
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' `btnAPE` is wired by hand here because `BtnCert_Click` has no `Handles` clause.
        Inizializza(Me)
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        AddHandler btnAPE.Click, AddressOf BtnCert_Click
    End Sub

    Private Sub TxtComCat_TextChanged(sender As Object, e As EventArgs) Handles TxtComCat.TextChanged
        dc.Catasto(IDcat).comune = TxtComCat.Text
    End Sub

    ''' <summary>
    ''' The `Tag` of each box gives the slot in `subDa`, so four boxes share one handler.
    ''' </summary>
    Private Sub TxtSubDa_TextChanged(sender As Object, e As EventArgs) Handles txtSubDa1.TextChanged, txtSubDa2.TextChanged, txtSubDa3.TextChanged, txtSubDa4.TextChanged
        Dim txtBox As TextBox = sender
        Dim Num As Integer = txtBox.Tag
        dc.Catasto(IDcat).subDa(Num) = txtBox.Text
    End Sub

    Private Sub TxtPiano_TextChanged(sender As Object, e As EventArgs) Handles txtPiano.TextChanged
        dc.pianoEdif = txtPiano.Text
    End Sub
    Private Sub TxtIndirEdif_TextChanged(sender As Object, e As EventArgs) Handles txtIndir.TextChanged
        ' After activation `dc` is this same object, so both assignments store the same value.
        Prog.edif.certConv.datiCert.indirEdif = txtIndir.Text
        dc.indirEdif = txtIndir.Text
    End Sub
    Private Sub TxtInterno_TextChanged(sender As Object, e As EventArgs) Handles txtInterno.TextChanged
        dc.internoEdif = txtInterno.Text
    End Sub

    Private Sub BtnSelFoto_Click(sender As Object, e As EventArgs) Handles btnFoto.Click
        Dim s As New OpenFileDialog With {
            .Filter = "File immagine (*.jpg;*.gif;*.png)|*.jpg;*.gif;*.png"}
        ' Only a non-cancel result stores the path; the photo is then loaded from that path.
        If s.ShowDialog(FrmMainLeto) <> DialogResult.Cancel Then
            dc.foto = s.FileName
            Try
                picFoto.Load(dc.foto)
            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub BtnElimFoto_Click(sender As Object, e As EventArgs) Handles btnElimFoto.Click
        dc.foto = ""
        picFoto.Image = Nothing
    End Sub
    ''' <summary>
    ''' Each radio button's `Tag` holds the type code that `CaricaCert` maps back to it (1, 2 or 3).
    ''' </summary>
    Private Sub RbtTipoCert_CheckedChanged(sender As Object, e As EventArgs) Handles rbtTipoCertEnte.CheckedChanged, rbtTipoCertTecnico.CheckedChanged, rbtTipoCertSocieta.CheckedChanged
        Dim rbt As RadioButton = sender
        ' `CheckedChanged` fires for the button being cleared as well, so only the newly checked
        ' one writes.
        If rbt.Checked Then Prog.Certificatore.tipo = rbt.Tag
    End Sub

    Private Sub TxtCertifNome_TextChanged(sender As Object, e As EventArgs) Handles txtCertifNome.TextChanged
        Prog.Certificatore.Nome = txtCertifNome.Text
    End Sub
    Private Sub TxtCertifCognome_TextChanged(sender As Object, e As EventArgs) Handles TxtCertifCognome.TextChanged
        Prog.Certificatore.Cognome = TxtCertifCognome.Text
    End Sub
    Private Sub TxtCertifDenomin_TextChanged(sender As Object, e As EventArgs) Handles TxtCertifDenomin.TextChanged
        Prog.Certificatore.Denomin = TxtCertifDenomin.Text
    End Sub

    Private Sub TxtCertifIndir_TextChanged(sender As Object, e As EventArgs) Handles txtCertifIndir.TextChanged
        Prog.Certificatore.Indir = txtCertifIndir.Text
    End Sub
    Private Sub TxtCertifEmail_TextChanged(sender As Object, e As EventArgs) Handles txtCertifEmail.TextChanged
        Prog.Certificatore.Email = txtCertifEmail.Text
    End Sub
    Private Sub TxtTitolo_TextChanged(sender As Object, e As EventArgs) Handles txtTitolo.TextChanged
        Prog.Certificatore.titolo = txtTitolo.Text
    End Sub
    Private Sub TxtOrdine_TextChanged(sender As Object, e As EventArgs) Handles txtOrdine.TextChanged
        Prog.Certificatore.ordine = txtOrdine.Text
    End Sub
    Private Sub TxtInfoCert_TextChanged(sender As Object, e As EventArgs) Handles txtInfoCert.TextChanged
        Prog.Certificatore.Info = txtInfoCert.Text
    End Sub
    Private Sub TxtSez_TextChanged(sender As Object, e As EventArgs) Handles txtSezione.TextChanged
        dc.Catasto(IDcat).sezione = txtSezione.Text
    End Sub
    Private Sub TxtFoglio_TextChanged(sender As Object, e As EventArgs) Handles txtFoglio.TextChanged
        dc.Catasto(IDcat).foglio = txtFoglio.Text
    End Sub
    Private Sub TxtPart_TextChanged(sender As Object, e As EventArgs) Handles txtPart.TextChanged
        dc.Catasto(IDcat).particella = txtPart.Text
    End Sub
    Private Sub TxtSubA_TextChanged(sender As Object, e As EventArgs) Handles txtSubA1.TextChanged, txtSubA2.TextChanged, txtSubA3.TextChanged, txtSubA4.TextChanged
        Dim txtBox As TextBox = sender
        Dim Num As Integer = txtBox.Tag
        dc.Catasto(IDcat).subA(Num) = txtBox.Text
    End Sub
    Private Sub TxtSub_TextChanged(sender As Object, e As EventArgs) Handles txtSub1.TextChanged, txtSub2.TextChanged, txtSub3.TextChanged, txtSub4.TextChanged, txtSub5.TextChanged, txtSub6.TextChanged, txtSub7.TextChanged, txtSub8.TextChanged, txtSub9.TextChanged, txtSub10.TextChanged, txtSub11.TextChanged, txtSub12.TextChanged, txtSub13.TextChanged, txtSub14.TextChanged, txtSub15.TextChanged, txtSub16.TextChanged, txtSub17.TextChanged, txtSub18.TextChanged, txtSub19.TextChanged, txtSub20.TextChanged
        Dim txtBox As TextBox = sender
        Dim Num As Integer = txtBox.Tag
        dc.Catasto(IDcat).subalterni(Num) = txtBox.Text
    End Sub
    ''' <summary>
    ''' `Tag` 1 means yes: it shows the date panel and stores the picker's current date. Any other
    ''' tag only hides the panel, and the stored date is left untouched.
    ''' </summary>
    Private Sub RbtSoprall_CheckedChanged(sender As Object, e As EventArgs) Handles rbtSoprallNo.CheckedChanged, rbtSoprallSi.CheckedChanged
        Dim rbt As RadioButton = sender
        If rbt.Checked Then
            dc.bSoprall = rbt.Tag
            If dc.bSoprall = 1 Then
                pnlDataSopr.Visible = True
                dc.dataSoprall = dtpSopralluogo.Value
            Else
                pnlDataSopr.Visible = False
            End If

        End If
    End Sub

    Private Sub TxtCertifTel_TextChanged(sender As Object, e As EventArgs) Handles txtCertifTel.TextChanged
        Prog.Certificatore.Tel = txtCertifTel.Text
    End Sub

    ''' <summary>
    ''' Passes the same selector value, 2, that the Activated handler gives `VerificaDati`.
    ''' </summary>
    Private Sub BtnXMLrid_Click(sender As Object, e As EventArgs) Handles btnXMLconv.Click
        XML(Prog.edif.certConv, 2)
    End Sub

    Private Sub BtnCert_Click(sender As Object, e As EventArgs)
        Dim f As New FrmRtfRep
        ' The result of `CreaAPE(-1)` is displayed in a new, non-modal report window.
        f.Mostra(CreaAPE(-1))
        f.Show()
    End Sub

    Private Sub DtpSopralluogo_ValueChanged(sender As Object, e As EventArgs) Handles dtpSopralluogo.ValueChanged
        dc.dataSoprall = dtpSopralluogo.Value
    End Sub

    Private Sub TxtCap_TextChanged(sender As Object, e As EventArgs) Handles TxtCap.TextChanged
        Dim txt As TextBox = sender
        Prog.edif.certConv.datiCert.capEdif = txt.Text
        dc.capEdif = txt.Text
    End Sub

    ''' <summary>
    ''' `Byte.TryParse` rejects empty text and values outside 0–255, such as "300". In those cases
    ''' `nrApp` keeps its last valid value.
    ''' </summary>
    Private Sub TxtNrUI_TextChanged(sender As Object, e As EventArgs) Handles TxtNrUI.TextChanged
        Dim n As Byte
        If Byte.TryParse(TxtNrUI.Text, n) Then
            Prog.edif.certConv.datiCert.nrApp = n
        End If
    End Sub
    Private Sub TxtNrUI_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtNrUI.KeyPress
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    Private Sub BtnCaricaCert_Click(sender As Object, e As EventArgs) Handles BtnCaricaCert.Click
        ' After loading the certifier through the connection, the fields are refilled so the form
        ' shows the loaded values.
        Prog.Certificatore.Apri(ZenvozoIO.connUte)
        CaricaCert()
    End Sub

    Private Sub BtnSalvaCertif_Click(sender As Object, e As EventArgs) Handles BtnSalvaCertif.Click
        Prog.Certificatore.Salva(ZenvozoIO.connUte)
        MessageBox.Show("Salvataggio completato")
    End Sub

    ''' <summary>
    ''' On the first entry this appends a new `ClsCatasto`, adds its item and selects it. With two
    ''' entries, for example, it selects index 1, which moves `IDcat` to the new entry. On any other
    ''' entry, after confirmation, it removes that entry and the last selector item; the item labels
    ''' stay numbered 1..n either way. It then returns to entry 0.
    ''' </summary>
    Private Sub BtnElimCatasto_Click(sender As Object, e As EventArgs) Handles BtnElimCatasto.Click
        If IDcat = 0 Then
            Dim c As New ClsCatasto
            dc.Catasto.Add(c)
            CboCatasto.Items.Add("Dati catastali " & dc.Catasto.Count)
            CboCatasto.Visible = True
            CboCatasto.SelectedIndex = dc.Catasto.Count - 1
        Else
            If MessageBox.Show("Eliminare i dati catastali " & IDcat + 1 & "?",
                               "Elimina",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question) = DialogResult.Yes Then
                dc.Catasto.RemoveAt(IDcat)
                CboCatasto.Items.RemoveAt(CboCatasto.Items.Count - 1)
                If dc.Catasto.Count = 1 Then CboCatasto.Visible = False
                CboCatasto.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub CboCatasto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCatasto.SelectedIndexChanged
        ' `IDcat` is updated before the refill so that the `TextChanged` writes land in the newly
        ' selected entry.
        IDcat = CboCatasto.SelectedIndex
        CaricaCatasto(IDcat)
    End Sub

    Private Sub TxtCodCat_TextChanged(sender As Object, e As EventArgs) Handles TxtCodCat.TextChanged
        dc.Catasto(IDcat).codice = TxtCodCat.Text
    End Sub

    ''' <summary>
    ''' The code must be one letter from A to M followed by three digits. For example, "B123"
    ''' passes, while "N123" and "B12" fail. A failing value is cleared, which through `TextChanged`
    ''' also clears `codice`, and focus returns to the box.
    ''' </summary>
    Private Sub TxtCodCat_Validating(sender As Object, e As CancelEventArgs) Handles TxtCodCat.Validating
        Dim txt As TextBox = sender
        If Not txt.Text Like "[A-M]###" Then
            MessageBox.Show("Inserire un formato valido 'A000'")
            txt.Text = ""
            txt.Focus()
        End If
    End Sub

    Private Sub DtpEmiss_ValueChanged(sender As Object, e As EventArgs) Handles DtpEmiss.ValueChanged
        dc.DataEmiss = DtpEmiss.Value
    End Sub
End Class
