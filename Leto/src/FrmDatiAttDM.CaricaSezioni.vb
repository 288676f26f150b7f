' Loads the certificate data of either the whole building or one unit into this form's controls,
' and writes edits back. On each activation the form picks its certificate from IDcert (0 for the
' building, otherwise unit IDcert-1), takes dc from it, seeds the first cadastral record and calls
' Carica. The Carica* routines copy dc, the certifier and the owners into grids, radio buttons and
' text boxes, and apply the Valle d'Aosta restrictions as they go. The change handlers write back
' into dc; when the building is open, they also push the new value to each unit that still holds
' the building's old value.
Imports torvemex.base

Partial Public Class FrmDatiAttDM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dc and certif are replaced on every activation, so these initial instances only hold until
    ''' the first Activated event.
    ''' </summary>
    Dim dc As New ClsDatiCert, certif As New ClsCertificato
    Dim prof As New ClsPersona

    Private Sub ScriviProprietari()
        GrdProprietari.Rows.Clear()
        ' DataGridView Rows.Add(count) throws when count is below 1, so rows are only added when
        ' there is at least one owner.
        If dc.Proprietari.Count > 0 Then
            ' All rows are created in one call and then filled by index, so row i always matches
            ' owner i.
            GrdProprietari.Rows.Add(dc.Proprietari.Count)
        End If
        For i As Integer = 0 To dc.Proprietari.Count - 1
            Dim prop As ClsPersona = dc.Proprietari(i)
            With GrdProprietari.Rows(i)
                .HeaderCell.Value = (i + 1).ToString
                .Cells(0).Value = prop.TipoPropr(prop.Tipo)
                .Cells(1).Value = prop.Nome
                .Cells(2).Value = prop.Cognome
                .Cells(3).Value = prop.CodiceFiscale
                .Cells(4).Value = prop.Azienda
                .Cells(5).Value = prop.PartitaIva

                ' IDRagioneSociale is 1-based against the combo's item list: ID 2 selects
                ' Items(1). Zero or a negative ID leaves the cell empty.
                If prop.IDRagioneSociale > 0 Then
                    CType(.Cells(6), DataGridViewComboBoxCell).Value = CType(.Cells(6), DataGridViewComboBoxCell).Items(prop.IDRagioneSociale - 1)
                End If

                .Cells(7).Value = "Elimina"
            End With
        Next
        GrdProprietari.ClearSelection()
    End Sub

    ''' <summary>
    ''' Only direct children of GrpProf are reset. The match is on the exact type name, so controls
    ''' of any other type keep their values.
    ''' </summary>
    Private Sub PulisciProf()
        For Each contr In GrpProf.Controls
            Select Case contr.GetType().Name
                Case "RadioButton"
                    CType(contr, RadioButton).Checked = False
                Case "ComboBox"
                    CType(contr, ComboBox).SelectedIndex = -1
                Case "TextBox"
                    CType(contr, TextBox).Text = ""
            End Select
        Next
    End Sub

    Private Sub CaricaIntest()
        ' If no logo is stored, a Valle d'Aosta project falls back to the bundled regional logo
        ' under the application path.
        If dc.logo = "" And Prog.Clima.Regione = "VAL D'AOSTA" Then
            dc.logo = ZenvozoIO.percorsoAppl & "\Resources\logoVda.png"
        End If
        Try
            ' A missing or unreadable image file is ignored, and the picture box keeps whatever it
            ' showed before.
            picLogo.Load(dc.logo)
        Catch ex As Exception

        End Try

        ' Assigning a DateTimePicker value outside its Min/Max range throws. In that case, and for
        ' any other failure, the validity defaults to today plus ten years.
        Try
            dtpValidApe.Value = dc.validAPE
        Catch ex As Exception
            Dim data As Date = Now.Date.AddYears(10)
            dtpValidApe.Value = data
        End Try
        txtCodAPE.Text = dc.codAPE
        Try
            dtpValidAqe.Value = dc.validAQE
        Catch ex As Exception
            Dim data2 As Date = Now.Date.AddYears(10)
            dtpValidAqe.Value = data2
        End Try
        txtCodAQE.Text = dc.codAQE
    End Sub

    Private Sub CaricaNote()
        If dc.note <> "" Then
            txtNote.Text = dc.note
        End If

        If dc.info <> "" Then
            ' The text is cut to its first 255 characters, and dc.info itself is shortened, so the
            ' truncation also stays in the data.
            If dc.info.Length > 255 Then
                dc.info = dc.info.Substring(0, 255)
            End If
            txtInfo.Text = dc.info
        End If
        ' Only a value of exactly 1 means an inspection took place; every other value selects
        ' "No".
        If dc.bSoprall = 1 Then
            rbtSoprallSi.Checked = True
        Else
            rbtSoprallNo.Checked = True
        End If

        Try
            dtpSopralluogo.Value = dc.dataSoprall
        Catch ex As Exception
            dtpSopralluogo.Value = Now
        End Try
        DtpEmiss.Value = dc.DataEmiss
    End Sub

    Private Sub CaricaCert()
        Dim cert As ClsCertificatore = Prog.Certificatore

        ' If the certifier has no first name, surname or company name, it is loaded from the user
        ' connection before the fields are read.
        If cert.Nome = "" And cert.Cognome = "" And cert.Denomin = "" Then Prog.Certificatore.Apri(ZenvozoIO.connUte)

        ' A tipo outside 1 to 3 leaves all three radio buttons as they were.
        Select Case cert.tipo
            Case 1
                rbtTipoCertEnte.Checked = True
            Case 2
                rbtTipoCertTecnico.Checked = True
            Case 3
                rbtTipoCertSocieta.Checked = True
        End Select
        ' In Valle d'Aosta only the technician type is allowed, so the stored type is forced to 2.
        ' The technician radio button is checked to match.
        If Prog.Clima.Regione = "VAL D'AOSTA" Then
            rbtTipoCertEnte.Enabled = False
            rbtTipoCertSocieta.Enabled = False
            cert.tipo = 2
            rbtTipoCertTecnico.Checked = True
        Else
            rbtTipoCertEnte.Enabled = True
            rbtTipoCertSocieta.Enabled = True
        End If
        txtCertifNome.Text = cert.Nome
        TxtCertifCognome.Text = cert.Cognome
        TxtCertifDenomin.Text = cert.Denomin
        txtCertifIndir.Text = cert.Indir
        txtCertifEmail.Text = cert.Email
        txtCertifTel.Text = cert.Tel
        txtTitolo.Text = cert.titolo
        txtOrdine.Text = cert.ordine

        ' Both labels are hidden first, so exactly one is visible afterwards: the "new" label for
        ' TipoValA 1, otherwise the "existing" one.
        lblDichNuovo.Visible = False
        lblDichEsist.Visible = False
        If Prog.edif.TipoValA = 1 Then
            lblDichNuovo.Visible = True
        Else
            lblDichEsist.Visible = True
        End If

        ' "M" maps to the first combo entry and "F" to the second. Any other value clears the
        ' selection.
        If cert.dichGenere = "F" Then
            cboDichGenere.SelectedIndex = 1
        ElseIf cert.dichGenere = "M" Then
            cboDichGenere.SelectedIndex = 0
        Else
            cboDichGenere.SelectedIndex = -1
        End If
        txtDichNome.Text = cert.dichNome
        ' As with the notes, the certifier's Info is truncated in place to 255 characters.
        If cert.Info.Length > 255 Then
            cert.Info = cert.Info.Substring(0, 255)
        End If
        txtInfoCert.Text = cert.Info
    End Sub

    Private Sub CaricaRacc()
        ' Recommendations are 1-based in dc.racc, while grid rows are 0-based, so racc(1) fills
        ' row 0 (REN1) and racc(6) fills row 5 (REN6).
        For i = 1 To 6
            ' An empty intervento counts as no recommendation, and the whole row is blanked,
            ' including the checkbox column.
            If dc.racc(i).intervento = "" Then
                grdRacc.Rows(i - 1).Cells(0).Value = ""
                grdRacc.Rows(i - 1).Cells(1).Value = False
                For r = 2 To 4
                    grdRacc.Rows(i - 1).Cells(r).Value = ""
                Next
            Else
                grdRacc.Rows(i - 1).Cells(0).Value = dc.racc(i).intervento
                If dc.racc(i).bRistrutt = 1 Then
                    grdRacc.Rows(i - 1).Cells(1).Value = True
                Else
                    grdRacc.Rows(i - 1).Cells(1).Value = False
                End If
                grdRacc.Rows(i - 1).Cells(2).Value = dc.racc(i).anni
                grdRacc.Rows(i - 1).Cells(3).Value = dc.racc(i).EP.ToString
                grdRacc.Rows(i - 1).Cells(4).Value = dc.racc(i).classe
            End If
        Next
        grdRacc.ClearSelection()

        txtEpTot.Text = dc.raccTot.EP.ToString
        ' The class maps to the combo index from best to worst: "A4" is 0 and "G" is 9. An
        ' unrecognised class leaves the current selection unchanged.
        Select Case dc.raccTot.classe
            Case "A4"
                cboClasse.SelectedIndex = 0
            Case "A3"
                cboClasse.SelectedIndex = 1
            Case "A2"
                cboClasse.SelectedIndex = 2
            Case "A1"
                cboClasse.SelectedIndex = 3
            Case "B"
                cboClasse.SelectedIndex = 4
            Case "C"
                cboClasse.SelectedIndex = 5
            Case "D"
                cboClasse.SelectedIndex = 6
            Case "E"
                cboClasse.SelectedIndex = 7
            Case "F"
                cboClasse.SelectedIndex = 8
            Case "G"
                cboClasse.SelectedIndex = 9
        End Select
    End Sub

    Private Sub CaricaInfoGen()
        With dc
            If Prog.Clima.Regione = "VAL D'AOSTA" Then
                rbtOggGruppo.Enabled = False
                ' Groups of units are not allowed here, so a stored tipoOgg of 3 is changed to 1
                ' in the data, not only in the display.
                If .tipoOgg = 3 Then .tipoOgg = 1
                ' A whole-building certificate with, for example, nrApp 3 flags txtNrUI. Setting
                ' an empty message clears any earlier error.
                If .tipoOgg = 1 And .nrApp > 1 Then
                    ErrDatiGen.SetError(txtNrUI, "Se l'APE viene redatto per un intero edificio, il numero delle unità immobiliari di cui è composto l'edificio deve essere pari ad 1.")
                Else
                    ErrDatiGen.SetError(txtNrUI, "")
                End If
            Else
                rbtOggGruppo.Enabled = True
                ErrDatiGen.SetError(txtNrUI, "")
            End If
            Select Case .tipoOgg
                Case 1
                    rbtOggEdif.Checked = True
                Case 2
                    rbtOggUnit.Checked = True
                Case 3
                    rbtOggGruppo.Checked = True
            End Select

            txtNrUI.Text = .nrApp.ToString

            Select Case .tipoCert
                Case 1
                    rbtCertNuovo.Checked = True
                Case 2
                    rbtCertPropr.Checked = True
                Case 3
                    rbtCertLoc.Checked = True
                Case 4
                    rbtCertRistrutt.Checked = True
                Case 5
                    rbtCertRiqual.Checked = True
                Case 6
                    rbtCertAltro.Checked = True
                    txtCertAltro.Text = .certAltro
            End Select

            CaricaCatasto()
            LblComune.Text = Prog.Clima.Comune
            TxtCap.Text = .capEdif
            txtPiano.Text = .pianoEdif
            txtIndir.Text = .indirEdif
            txtInterno.Text = .internoEdif

            Try
                picFoto.Load(.foto)
            Catch ex As Exception

            End Try
            Try
                picLogo.Load(.logo)
            Catch ex As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' One combo entry is added per cadastral record, numbered from 1. With a single record the
    ''' selector is hidden, since there is nothing to choose.
    ''' </summary>
    Private Sub CaricaCatasto()
        CboCatasto.Items.Clear()
        Dim nr As Integer = dc.Catasto.Count
        For i = 1 To nr
            CboCatasto.Items.Add("Dati catastali " & i)
        Next
        If dc.Catasto.Count = 1 Then
            CboCatasto.Visible = False
        Else
            CboCatasto.Visible = True
            CboCatasto.SelectedIndex = 0
        End If

        ' IDcat is reset before loading record 0, so the TextChanged handlers fired by the reload
        ' write into record 0.
        IDcat = 0
        CaricaCatasto(0)
    End Sub

    Private Sub CaricaCatasto(ByVal Index As Integer)
        For Each Contr In TlpCatasto.Controls
            If Contr.GetType().Name = "TextBox" Then
                Dim txt As TextBox = Contr
                ' The Tag holds the slot index used by the subalterno arrays; the other fields
                ' ignore it.
                Dim i As Integer = txt.Tag
                ' Text boxes are told apart by the first seven characters of their name: TxtComCat
                ' matches "TxtComC". Names matching no case fill from subalterni.
                Select Case txt.Name.Substring(0, 7)
                    Case "TxtCodC"
                        txt.Text = dc.Catasto(Index).codice
                    Case "TxtComC"
                        txt.Text = dc.Catasto(Index).comune
                    Case "txtSezi"
                        txt.Text = dc.Catasto(Index).sezione
                    Case "txtFogl"
                        txt.Text = dc.Catasto(Index).foglio
                    Case "txtPart"
                        txt.Text = dc.Catasto(Index).particella
                    Case "txtSubD"
                        txt.Text = dc.Catasto(Index).subDa(i)
                    Case "txtSubA"
                        txt.Text = dc.Catasto(Index).subA(i)
                    Case Else
                        txt.Text = dc.Catasto(Index).subalterni(i)
                End Select

            End If
        Next
        ' The first record cannot be removed, so on index 0 the button offers to add a record
        ' instead.
        If Index = 0 Then
            BtnElimCatasto.Text = "Aggiungi dati catastali"
        Else
            BtnElimCatasto.Text = "Elimina dati catastali"
        End If
    End Sub

    Private Sub FrmDatiAttDM_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' IDcert 0 selects the building certificate; otherwise IDcert is 1-based into UnitImm, so
        ' IDcert 2 loads UnitImm(1).
        If IDcert = 0 Then
            certif = Prog.edif.certEdif
        Else
            certif = Prog.edif.UnitImm(IDcert - 1)
        End If
        dc = certif.datiCert
        ' The first cadastral code is overwritten with the climate data's code on every
        ' activation. The comune is only filled in when it is empty, so a typed value is kept.
        dc.Catasto(0).codice = Prog.Clima.CodCat
        If dc.Catasto(0).comune = "" Then dc.Catasto(0).comune = Prog.Clima.Comune
        Carica()
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        Prog.ColForm(Me)
        MdiParent = FrmMainLeto
        Size = FrmMainLeto.MisuraInt

        With grdRacc
            ' The six fixed rows match the six recommendation slots read by CaricaRacc.
            .Rows.Add(6)
            .Rows(0).HeaderCell.Value = "REN1 - Fabbricato - Involucro opaco"
            .Rows(1).HeaderCell.Value = "REN2 - Fabbricato - Involucro trasparente"
            .Rows(2).HeaderCell.Value = "REN3 - Impianto climatizzazione - Inverno"
            .Rows(3).HeaderCell.Value = "REN4 - Impianto climatizzazione - Estate"
            .Rows(4).HeaderCell.Value = "REN5 - Altri impianti"
            .Rows(5).HeaderCell.Value = "REN6 - Fonti rinnovabili"

        End With

        ' Each study title is added as an item built from its value and key.
        For Each t In prof.TitoliStudio
            CboTitolo.Items.Add(New ClsCboItem(t.Value, t.Key))
        Next
    End Sub

    Private Sub TxtComCat_TextChanged(sender As Object, e As EventArgs) Handles TxtComCat.TextChanged
        Dim txt As TextBox = sender
        ' The edit goes to the cadastral record selected by IDcat, not always to the first one.
        dc.Catasto(IDcat).comune = txt.Text
    End Sub

    Private Sub TxtSubDa_TextChanged(sender As Object, e As EventArgs) Handles txtSubDa1.TextChanged, txtSubDa4.TextChanged, txtSubDa3.TextChanged, txtSubDa2.TextChanged
        Dim txt As TextBox = sender
        ' The Tag picks which subDa slot this box edits, so four boxes share one handler.
        Dim i As Integer = txt.Tag
        dc.Catasto(IDcat).subDa(i) = txt.Text
    End Sub

    Private Sub RbtCert_CheckedChanged(sender As Object, e As EventArgs) Handles rbtCertPropr.CheckedChanged, rbtCertNuovo.CheckedChanged, rbtCertRiqual.CheckedChanged, rbtCertAltro.CheckedChanged, rbtCertRistrutt.CheckedChanged, rbtCertLoc.CheckedChanged
        Dim rbt As RadioButton = sender
        ' CheckedChanged also fires on the button being unchecked. Only the newly checked button
        ' acts.
        If rbt.Checked Then
            If IDcert = 0 Then
                ' Each unit whose tipoCert still equals the building's current value follows the
                ' change, while units set to a different type keep theirs. The loop must run
                ' before dc.tipoCert is overwritten, because it compares against the old value.
                For Each X In Prog.edif.UnitImm
                    If X.datiCert.tipoCert = dc.tipoCert Then X.datiCert.tipoCert = rbt.Tag
                Next
            End If
            dc.tipoCert = rbt.Tag
            ' Type 6 is the free-text option, so only then is the extra text box shown and its
            ' text stored. Leaving type 6 clears certAltro in dc and in the units that matched it.
            If dc.tipoCert = 6 Then
                txtCertAltro.Visible = True
                If IDcert = 0 Then
                    For Each X In Prog.edif.UnitImm
                        If X.datiCert.certAltro = dc.certAltro Then X.datiCert.certAltro = txtCertAltro.Text
                    Next
                End If
                dc.certAltro = txtCertAltro.Text
            Else
                txtCertAltro.Visible = False
                If IDcert = 0 Then
                    For Each X In Prog.edif.UnitImm
                        If X.datiCert.certAltro = dc.certAltro Then X.datiCert.certAltro = ""
                    Next
                End If
                dc.certAltro = ""
            End If
        End If
    End Sub

    Private Sub TxtPiano_TextChanged(sender As Object, e As EventArgs) Handles txtPiano.TextChanged
        Dim txt As TextBox = sender
        If IDcert = 0 Then
            For Each X In Prog.edif.UnitImm
                ' For example, if the building floor is "2" and units hold "2" and "3", typing "4"
                ' moves the first unit to "4" and leaves the other at "3".
                If X.datiCert.pianoEdif = dc.pianoEdif Then X.datiCert.pianoEdif = txt.Text
            Next
        End If
        dc.pianoEdif = txt.Text

    End Sub

    Private Sub TxtIndirEdif_TextChanged(sender As Object, e As EventArgs) Handles txtIndir.TextChanged
        Dim txt As TextBox = sender
        ' The previous address is saved before any write, so the unit comparison below still uses
        ' the old value even if the building write also changes dc.
        Dim indirPrec As String = dc.indirEdif
        ' The building address is written only when the building itself is being edited (IDcert = 0).
        If IDcert = 0 Then Prog.edif.certEdif.datiCert.indirEdif = txt.Text
        If IDcert = 0 Then
            For Each X In Prog.edif.UnitImm
                If X.datiCert.indirEdif = indirPrec Then X.datiCert.indirEdif = txt.Text
            Next
        End If
        dc.indirEdif = txt.Text
    End Sub

    Private Sub TxtInterno_TextChanged(sender As Object, e As EventArgs) Handles txtInterno.TextChanged
        Dim txt As TextBox = sender
        If IDcert = 0 Then
            For Each X In Prog.edif.UnitImm
                If X.datiCert.internoEdif = dc.internoEdif Then X.datiCert.internoEdif = txt.Text
            Next
        End If
        ' Same follow-the-building rule as the floor: units are compared with dc's value before it
        ' is replaced.
        dc.internoEdif = txt.Text
    End Sub

End Class
