' Copies stored values from dc, plus one flag from certif, into the form's text boxes, combo
' boxes, date picker and panels. Carica runs the section loaders in a fixed sequence. The combo
' boxes use two index mappings: a plain offset of one for the intervention type, and SelCombo's
' scheme for the origin and envelope lists.
Partial Public Class FrmDatiAttDM
    Inherits System.Windows.Forms.Form

#Region "Fondamentali"


    Private Sub Carica()


        CaricaIntest()
        CaricaInfoGen()
        CaricaRacc()
        CaricaNote()
        CaricaCert()
        CaricaDatiExtra()
        CaricaDatiDett()
        CaricaER()


    End Sub
    Private Sub CaricaDatiDett()


        With dc
            txtCopertura.Text = .tipoCopertura
            txtStruttura.Text = .tipoStruttura
            txtTelaio.Text = .tipoTelaio
            txtVetro.Text = .tipoVetro
            txtOmbre.Text = .tipoOmbre

        End With


    End Sub
    Private Sub CaricaDatiExtra()

        ' The school-building panel is shown only when DestUso equals exactly 17 and is hidden for
        ' every other value.
        If certif.DestUso = 17 Then
            pnlEdifScol.Visible = True
        Else
            pnlEdifScol.Visible = False
        End If

        With dc
            txtIDcatast.Text = .IDcatast
            cboPropr.SelectedIndex = .TipoPropr
            cboTipoEdil.SelectedIndex = .IDtipoEdil
            cboTipoCostr.SelectedIndex = .IDtipoCostr
            txtCodEdifScol.Text = .codEdifScol
        End With


    End Sub
    Private Sub CaricaER()

        ' IDtipoInterv is one-based, so a value of 3 selects item 2. A value of 0 gives -1, which
        ' clears the selection.
        CboTipoInterv.SelectedIndex = dc.IDtipoInterv - 1
        TxtProprietario.Text = dc.Proprietario
        TxtOrigDati.Text = dc.OrigDati
        TxtSistElab.Text = dc.SistElab

        PulisciProf()
        ScriviProprietari()

        CboTitoloAbil.SelectedIndex = dc.IDtitoloAbil
        TxtTitoloAbil.Text = dc.NrTitoloAbil

        ' Any exception from setting the date is swallowed, and the picker keeps the value it had
        ' before. For example, a date outside the picker's MinDate and MaxDate raises such an
        ' exception.
        Try
            DtpTitoloAbil.Value = dc.DataTitoloAbil
        Catch ex As Exception
        End Try

        TxtCarEdil.Text = dc.CaratteristicheEdilizie
        TxtBacs.Text = dc.DotazioneBacs
        TxtAltriDispEnerg.Text = dc.AltriDispositiviEnergetici
        TxtCarImpRisc.Text = dc.CaratteristicheSistemaImpiantiInvernale
        TxtCarImpRaffr.Text = dc.CaratteristicheSistemaImpiantiEstivo
        TxtCarImpAcs.Text = dc.CaratteristicheImpiantoAcs
        TxtFonteImpRisc.Text = dc.FonteCaratteristicheSistemaImpiantiInvernale
        TxtFonteImpRaffr.Text = dc.FonteCaratteristicheSistemaImpiantiEstivo
        TxtFonteImpAcs.Text = dc.FonteCaratteristicheImpiantoAcs
        TxtCarImpIllum.Text = dc.CaratteristicheImpiantoIlluminazione

        SelCombo(CboTipoOrig, dc.IDtipoOrigDati)
        SelCombo(CboTipoEdilER, dc.IDtipoEdilER)
        SelCombo(CboCarEdil, dc.IDcarEdil)
        SelCombo(CboChiusureVert, dc.IDchiusureVert)
        SelCombo(CboChiusureCopert, dc.IDchiusureCopert)
        SelCombo(CboChiusureBasam, dc.IDchiusureBasam)
        SelCombo(CboChiusureTrasp, dc.IDchiusureTrasp)
        TxtAltroVert.Text = dc.AltroVert
        TxtAltroCopert.Text = dc.AltroCopert
        TxtAltroBasam.Text = dc.AltroBasam
        TxtAltroTrasp.Text = dc.AltroTrasp
        TxtMiglior.Text = dc.Miglioramento


    End Sub
    ''' <summary>
    ''' Index 0 leaves the current selection unchanged. Index 1 selects the last item, and any
    ''' larger Index n selects item n-2. With five items, Index 1 selects 4 and Index 3 selects 1.
    ''' An index past the end throws.
    ''' </summary>
    Private Sub SelCombo(ByRef cbo As ComboBox, Index As Integer)

        If Index <> 0 Then
            If Index = 1 Then
                cbo.SelectedIndex = cbo.Items.Count - 1
            Else
                cbo.SelectedIndex = Index - 2
            End If
        End If

    End Sub


#End Region


End Class
