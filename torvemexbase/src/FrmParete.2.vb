''' <summary>
''' Edits a thermal wall element (ClsPareteTermica) held in Parete and mirrored into UcParete1,
''' which raises events that this form answers. Visualizza shows emissivity and vent fields for
''' "INA" materials, AggiornaINA validates them back, and AggiornaRisultati fills the result grid.
''' Activated, Nuova and Apri each load an element into the controls in the same order: description,
''' orientation radios, boundary combo, then UcParete1.AggiornaDati. Orientation changes rebuild the
''' boundary list and copy the orientation onto the element's "INA" materials.
''' </summary>
Public Class FrmParete

    Public Property Parete As ClsPareteTermica
        Get
            Return _parete
        End Get
        Set(value As ClsPareteTermica)
            _parete = value
            ' The null check covers assignments made before the designer has created UcParete1.
            If UcParete1 IsNot Nothing Then UcParete1.parete = value
        End Set
    End Property
    Dim _parete As ClsPareteTermica

    ''' <summary>
    ''' Factory for a fresh element, used when none is assigned and by Nuova; if it is Nothing,
    ''' Parete becomes Nothing.
    ''' </summary>
    Public CallNewParete As Func(Of ClsPareteTermica)
    ''' <summary>
    ''' Optional form setup hook; without it Activated falls back to ZenvozoIO.Prog.ColForm.
    ''' </summary>
    Public CallInizializza As Action(Of Form)

    Private Sub Visualizza(ByVal mat As ClsMateriale) Handles UcParete1.Visualizza
        ' Hidden first, so a null or non-"INA" material leaves the group hidden.
        grpEps.Visible = False
        If mat IsNot Nothing Then
            If mat.cat = "INA" Then
                grpEps.Visible = True
                txtEpsEst.Text = mat.EpsEst.ToString
                txtEpsInt.Text = mat.EpsInt.ToString
                If mat.Vent = 1 Then
                    pnlAreaVent.Visible = True
                    txtAreaVent.Text = mat.areaVent.ToString
                Else
                    pnlAreaVent.Visible = False
                End If
            End If
        End If
    End Sub

    Private Sub AggiornaINA(ByRef mat As ClsMateriale, ByRef cancel As Boolean) Handles UcParete1.SetINA
        ' The values are written to mat before they are checked, so rejected values stay on mat
        ' while cancel tells UcParete1 to refuse them.
        mat.EpsEst = ZenvozoUtil.Val(txtEpsEst.Text)
        mat.EpsInt = ZenvozoUtil.Val(txtEpsInt.Text)
        ' Accepted range is above 0 up to and including 1: 0 is rejected, 1 passes.
        If mat.EpsEst <= 0 OrElse mat.EpsEst > 1 Then
            MessageBox.Show("L'emissività della superficie esterna deve essere maggiore di 0 e minore di 1", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtEpsEst.Focus()
            cancel = True
            Return
        End If
        If mat.EpsInt <= 0 OrElse mat.EpsInt > 1 Then
            MessageBox.Show("L'emissività della superficie interna deve essere maggiore di 0 e minore di 1", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtEpsInt.Focus()
            cancel = True
            Return
        End If
        If mat.Vent = 1 Then
            mat.areaVent = ZenvozoUtil.Val(txtAreaVent.Text)
            ' Both bounds are inclusive: 500 and 1500 pass, 499 fails.
            If mat.areaVent < 500 OrElse mat.areaVent > 1500 Then
                MessageBox.Show("L'area delle aperture deve essere maggiore di 500 e minore di 1500", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtAreaVent.Focus()
                cancel = True
            End If
        End If
    End Sub

    Private Sub AggiornaRisultati() Handles UcParete1.AggiornaRisultati
        With grdRis
            ' Row order matches the headers set in New.
            .Rows(0).Cells(0).Value = Parete.Spess.ToString("0.000")
            .Rows(1).Cells(0).Value = Parete.MassaSup.ToString("0.0")
            .Rows(2).Cells(0).Value = Parete.MassaSupInt.ToString("0.0")
            ' R is the reciprocal of U, e.g. U = 0.250 shows R "4.00"; a zero U shows "0.00"
            ' instead of dividing by zero.
            If Parete.U = 0 Then
                .Rows(3).Cells(0).Value = "0.00"
            Else
                .Rows(3).Cells(0).Value = (1 / Parete.U).ToString("0.00")
            End If
            .Rows(4).Cells(0).Value = Parete.U.ToString("0.000")
            .Rows(5).Cells(0).Value = Parete.Chi.ToString("0.0")
            ' Clears the selection so no result cell looks highlighted.
            .CurrentCell = Nothing
        End With
    End Sub

    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        With grdRis
            ' Six fixed rows, later filled by AggiornaRisultati through their indices.
            .Rows.Add(6)
            .Rows(0).HeaderCell.Value = "Spessore" & Chr(13) & Chr(10) & "s [m]"
            .Rows(1).HeaderCell.Value = "Massa superficiale" & Chr(13) & Chr(10) & "mₛ [kg/m²]"
            .Rows(2).HeaderCell.Value = "Massa superficiale esclusi intonaci" & Chr(13) & Chr(10) & "[kg/m²]"
            .Rows(3).HeaderCell.Value = "Resistenza" & Chr(13) & Chr(10) & "R [m²K/W]"
            .Rows(4).HeaderCell.Value = "Trasmittanza" & Chr(13) & Chr(10) & "U [W/m²K]"
            .Rows(5).HeaderCell.Value = "Capacità termica" & Chr(13) & Chr(10) & "κ [kJ/m²K]"
        End With
    End Sub

    Private Sub FrmParete_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Runs on every activation, so the controls are reloaded from Parete each time the form
        ' regains focus.
        If Parete Is Nothing Then Parete = CallNewParete?.Invoke()
        If CallInizializza Is Nothing Then
            ZenvozoIO.Prog.ColForm(Me)
        Else
            CallInizializza(Me)
        End If
        TxtDescr.Text = Parete.Descr
        ' Clearing every radio first guarantees the matching one changes to checked and raises
        ' RbtOr_CheckedChanged, which writes its Tag back into Parete.Orient, so an Orient of -2
        ' is stored as 0.
        grpOrient.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(x) x.Checked = False)
        grpOrient.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(x) x.Checked = CInt(x.Tag) = If(Parete.Orient = -2, 0, Parete.Orient))
        ' Set after the orientation handler has trimmed the list, so Bint must be below the item
        ' count it left.
        cboLim.SelectedIndex = Parete.Bint
        UcParete1.AggiornaDati()
    End Sub

    Private Sub RbtOr_CheckedChanged(sender As Object, e As EventArgs) Handles rbtOrSoff.CheckedChanged, rbtOrPav.CheckedChanged, rbtOrPar.CheckedChanged
        ' Each radio switch raises the event twice, once for the button being unchecked; only the
        ' newly checked one is handled.
        If Not DirectCast(sender, RadioButton).Checked Then Return
        Parete.Orient = CInt(DirectCast(sender, RadioButton).Tag)
        ' Orientation 1 gives the vent area per metre, the others per square metre.
        lblUmAreaVent.Text = If(Parete.Orient = 1, "mm²/m", "mm²/m²")
        With cboLim.Items
            ' The list grows or shrinks to 2 items for 0, 3 for 1 and 4 for -1; items are removed
            ' from the end, higher index first, so the lower indices stay valid.
            Select Case Parete.Orient
                Case 0
                    If .Count = 4 Then
                        .RemoveAt(3)
                        .RemoveAt(2)
                    ElseIf .Count = 3 Then
                        .RemoveAt(2)
                    End If
                Case 1
                    If .Count = 4 Then
                        .RemoveAt(3)
                    ElseIf .Count = 2 Then
                        .Add("Controterra")
                    End If
                Case -1
                    If .Count = 2 Then
                        .Add("Controterra")
                        .Add("Su vespaio aerato")
                    ElseIf .Count = 3 Then
                        .Add("Su vespaio aerato")
                    End If
            End Select
        End With
        ' With no selection (first shown, or the selected item removed), select the element's
        ' boundary if this orientation offers it, else the first item.
        If cboLim.SelectedIndex = -1 Then cboLim.SelectedIndex = If(Parete.Bint < cboLim.Items.Count, Parete.Bint, 0)
        For Each mat In Parete.materiali
            If mat.cat = "INA" Then mat.Orient = Parete.Orient
        Next

        UcParete1.AggiornaDati()
    End Sub

    Private Sub CboLim_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLim.SelectedIndexChanged
        ' Removing the selected item raises this with -1; that state is ignored so Bint is not
        ' overwritten.
        If cboLim.SelectedIndex < 0 Then Return
        Parete.Bint = CByte(cboLim.SelectedIndex)
        UcParete1.AggiornaDati()
    End Sub

    Private Sub BtnNuova_Click(sender As Object, e As EventArgs) Handles btnNuova.Click
        ' An empty element is replaced without asking.
        If Parete.materiali.Any Then
            Select Case MessageBox.Show("Salvare l'elemento corrente?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Cancel : Return
                Case DialogResult.Yes
                    Dim salva = ZenvozoIO.Salva.Nessuna
                    Parete.Salva(ZenvozoIO.connUte, salva)
                    ' A non-positive result from Salva means nothing was saved, so the current
                    ' element is kept.
                    If salva <= 0 Then Return
                    MessageBox.Show("Salvataggio completato")
            End Select
        End If
        ' These resets fire their handlers on the current element before it is replaced.
        cboLim.SelectedIndex = 0
        rbtOrPar.Checked = True 'Chiama rbtOr_CheckedChanged e resetta CboLim
        Parete = CallNewParete?.Invoke()
        TxtDescr.Text = Parete.Descr
        UcParete1.AggiornaDati()
    End Sub

    Private Sub BtnApri_Click(sender As Object, e As EventArgs) Handles btnApri.Click
        If Parete.materiali.Any Then
            Select Case MessageBox.Show("Salvare l'elemento corrente?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Cancel : Return
                Case DialogResult.Yes
                    Dim salva = ZenvozoIO.Salva.Nessuna
                    Parete.Salva(ZenvozoIO.connUte, salva)
                    If salva <= 0 Then Return
                    MessageBox.Show("Salvataggio completato")
            End Select
        End If
        Using fp As New FrmApriPar
            fp.btnApri1.Visible = True
            fp.CallNewParete = CallNewParete
            If fp.ShowDialog = DialogResult.OK Then
                ' FrmApriPar returns the chosen element through its Tag.
                Parete = CType(fp.Tag, ClsPareteTermica)
                TxtDescr.Text = Parete.Descr
                ' Same loading order as in Activated.
                grpOrient.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(x) x.Checked = False)
                grpOrient.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(x) x.Checked = CInt(x.Tag) = If(Parete.Orient = -2, 0, Parete.Orient))
                cboLim.SelectedIndex = Parete.Bint
                UcParete1.AggiornaDati()
            End If
        End Using

    End Sub

    Private Sub BtnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        ' Descr is updated only by TxtDescr_Validated, which normally runs when the text box loses
        ' focus to the button.
        If Parete.Descr = "" Then
            MessageBox.Show("Inserisci la descrizione della struttura", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtDescr.Focus()
            Return
        End If
        Dim salva = ZenvozoIO.Salva.Nessuna
        Parete.Salva(ZenvozoIO.connUte, salva)
        If salva > 0 Then MessageBox.Show("Salvataggio completato")
    End Sub


    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Parete.Descr = "" Then
            MessageBox.Show("Inserisci la descrizione della struttura", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtDescr.Focus()
            Return
        End If
        ' Setting DialogResult and calling Close lets FormClosing find the method named Close on
        ' the stack and keep OK.
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub FrmParete_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The frames are those of the call that raised FormClosing.
        Dim frames = New StackTrace().GetFrames
        ' Only a close that goes through a method named exactly Close, as from BtnOK_Click, or through
        ' the DialogResult setter (Mono raises FormClosing there for a dialog) keeps its DialogResult;
        ' any other close becomes Cancel and disposes the form.
        If Not frames.Any(Function(x) x.GetMethod.Name.Equals("Close") OrElse x.GetMethod.Name.Equals("set_DialogResult")) Then
            DialogResult = DialogResult.Cancel
            MyBase.Dispose()
        End If
    End Sub

    Private Sub TxtDescr_Validated(sender As Object, e As EventArgs) Handles TxtDescr.Validated
        ' The only place the typed description reaches the element.
        Parete.Descr = TxtDescr.Text
    End Sub
End Class
