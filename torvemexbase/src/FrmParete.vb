Public Class FrmParete
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        With grdRis
            ' Six result rows are added, one per quantity. AggiornaRisultati fills column 0 of
            ' each row by index, so the row order set here must match the indexes used there.
            .Rows.Add(6)
            .Rows(0).HeaderCell.Value = "s [m]"
            .Rows(1).HeaderCell.Value = "M_s [kg/m²]"
            .Rows(2).HeaderCell.Value = "M˟_s [kg/m²]"
            .Rows(3).HeaderCell.Value = "R [m²K/W]"
            .Rows(4).HeaderCell.Value = "U [W/m²K]"
            .Rows(5).HeaderCell.Value = "κ [kJ/m²K]"

            .Rows(0).HeaderCell.ToolTipText = "Spessore"
            .Rows(1).HeaderCell.ToolTipText = "Massa superficiale"
            .Rows(2).HeaderCell.ToolTipText = "Massa superficiale esclusi intonaci"
            .Rows(3).HeaderCell.ToolTipText = "Resistenza"
            .Rows(4).HeaderCell.ToolTipText = "Trasmittanza termica"
            .Rows(5).HeaderCell.ToolTipText = "Capacità termica"
        End With
    End Sub
    ''' <summary>
    ''' Setting the property also passes the same object to UcParete1, so the editor control and
    ''' this form share one instance. The Nothing check covers assignments made before the designer
    ''' has created the control.
    ''' </summary>
    Public Property Parete As ClsPareteTermica
        Set(value As ClsPareteTermica)
            _parete = value
            If UcParete1 IsNot Nothing Then UcParete1.parete = value
        End Set
        Get
            Return _parete
        End Get
    End Property
    Private _parete As ClsPareteTermica
    ''' <summary>
    ''' This factory supplies a fresh wall on Load when none was assigned and in BtnNuova, and it is
    ''' handed on to FrmApriPar. When the delegate is unset, the If expression yields Nothing.
    ''' </summary>
    Public CallNewParete As Func(Of ClsPareteTermica)
    ''' <summary>
    ''' This optional hook receives the form during Load. When it is unset, Load calls
    ''' ZenvozoIO.Prog.ColForm(Me) instead.
    ''' </summary>
    Public CallInizializza As Action(Of Form)

    Private Sub FrmParete_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load first makes sure a wall exists, then runs the initialization hook. After that it
        ' copies the description, orientation and boundary into the controls, and refreshes the
        ' editor last.
        If Parete Is Nothing Then
            Parete = If(CallNewParete?.Invoke(),
                Nothing)
        End If

        If CallInizializza Is Nothing Then
            ZenvozoIO.Prog.ColForm(Me)
        Else
            CallInizializza.Invoke(Me)
        End If
        TxtDescr.Text = Parete.Descr

        grpOrient.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(x) x.Checked = False)
        grpOrient.Controls.OfType(Of RadioButton).ToList.ForEach(
            Sub(x)
                ' Each button is checked when its Tag equals Orient, with an Orient of -2 matched
                ' as 0. For example, Orient = -2 checks the button tagged 0.
                x.Checked = CInt(x.Tag) = If(Parete.Orient = -2, 0, Parete.Orient)
            End Sub)
        ' Bint is used directly as a combo index, so it must fall within the item count left by
        ' the orientation handler.
        cboLim.SelectedIndex = Parete.Bint

        UcParete1.AggiornaDati()
    End Sub

    ''' <summary>
    ''' All three orientation buttons share this handler, which stores the sender's Tag as Orient.
    ''' It then reshapes cboLim's items: Soffitto keeps two, Parete three (adds "Controterra"),
    ''' Pavimento four (also "Su vespaio aerato"). Items are removed only from the end and every
    ''' step checks the count, so switching between any two orientations leaves no duplicates.
    ''' </summary>
    Private Sub RbtOr_CheckedChanged(sender As Object, e As EventArgs) Handles rbtOrPav.CheckedChanged, rbtOrPar.CheckedChanged, rbtOrSoff.CheckedChanged
        Parete.Orient = CInt(DirectCast(sender, RadioButton).Tag)

        lblUmAreaVent.Text = If(Parete.Orient = 1, "mm²/m", "mm²/m²")

        With cboLim.Items
            Select Case Parete.Orient
                Case ZenvozoConst.OrientTipo.Soffitto
                    ' Coming from four items, the first line removes index 3. The count is then 3,
                    ' so the second line removes index 2, leaving two items.
                    If .Count = 4 Then .RemoveAt(3)
                    If .Count = 3 Then .RemoveAt(2)
                Case ZenvozoConst.OrientTipo.Parete
                    ' From four items the last one is dropped, from two "Controterra" is added,
                    ' and at three nothing changes.
                    If .Count = 4 Then
                        .RemoveAt(3)
                    ElseIf .Count = 2 Then
                        .Add("Controterra")
                    End If
                Case ZenvozoConst.OrientTipo.Pavimento
                    ' From two items both additions run in turn, because the first one leaves the
                    ' count at 3.
                    If .Count = 2 Then .Add("Controterra")
                    If .Count = 3 Then .Add("Su vespaio aerato")
            End Select
        End With
        ' Removing the selected item leaves no selection, so the first item is chosen. This raises
        ' CboLim_SelectedIndexChanged, which stores it in Bint.
        If cboLim.SelectedIndex = -1 Then cboLim.SelectedIndex = 0
        For Each mat In Parete.materiali
            ' Materials of category "INA" hold their own orientation, which is kept equal to the
            ' wall's here.
            If mat.cat = "INA" Then mat.Orient = Parete.Orient
        Next

        UcParete1.AggiornaDati()
    End Sub

    Private Sub CboLim_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLim.SelectedIndexChanged
        ' An index of -1 appears when the selected item is removed. It is ignored, so Bint is only
        ' written from a valid index.
        If cboLim.SelectedIndex < 0 Then Exit Sub

        Parete.Bint = CByte(cboLim.SelectedIndex)

        UcParete1.AggiornaDati()
    End Sub

    Private Sub BtnNuova_Click(sender As Object, e As EventArgs) Handles btnNuova.Click
        ' The prompt appears only when the wall has materials. Cancel aborts, Yes saves first, and
        ' No discards the current wall.
        If Parete.materiali.Any Then
            Dim esito = MessageBox.Show("Salvare l'elemento corrente?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If esito = DialogResult.Cancel Then Exit Sub
            If esito = DialogResult.Yes Then
                Dim salva = ZenvozoIO.Salva.Nessuna

                Parete.Salva(ZenvozoIO.connUte, salva)

                ' A salva value of zero or less after Parete.Salva stops the action, so the
                ' current wall is not replaced.
                If salva <= 0 Then Exit Sub
                MessageBox.Show("Salvataggio completato")
            End If
        End If
        ' The boundary and orientation controls are reset before the new wall is assigned. Their
        ' handlers still write to the wall that is being replaced.
        cboLim.SelectedIndex = 0
        rbtOrPar.Checked = True
        Parete = If(CallNewParete?.Invoke(),
            Nothing)
        TxtDescr.Text = Parete.Descr
        UcParete1.AggiornaDati()
    End Sub

    Private Sub BtnApri_Click(sender As Object, e As EventArgs) Handles btnApri.Click
        If Parete.materiali.Any Then
            Dim esito = MessageBox.Show("Salvare l'elemento corrente?", "Salva", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If esito = DialogResult.Cancel Then Exit Sub
            If esito = DialogResult.Yes Then
                Dim salva = ZenvozoIO.Salva.Nessuna

                Parete.Salva(ZenvozoIO.connUte, salva)

                If salva <= 0 Then Exit Sub
                MessageBox.Show("Salvataggio completato")
            End If
        End If

        Using f = New FrmApriPar
            f.btnApri1.Visible = True
            f.CallNewParete = CallNewParete
            ' On OK, FrmApriPar returns the chosen wall in its Tag. The controls are then synced
            ' the same way as in Load.
            If f.ShowDialog = DialogResult.OK Then
                grpOrient.Controls.OfType(Of RadioButton).ToList.ForEach(Sub(x) x.Checked = False)
                Parete = CType(f.Tag, ClsPareteTermica)
                TxtDescr.Text = Parete.Descr

                grpOrient.Controls.OfType(Of RadioButton).ToList.ForEach(
                Sub(x)
                    x.Checked = CInt(x.Tag) = If(Parete.Orient = -2, 0, Parete.Orient)
                End Sub)
                cboLim.SelectedIndex = Parete.Bint

                UcParete1.AggiornaDati()
            End If
        End Using
    End Sub

    Private Sub BtnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        ' A description is required both here and in BtnOK_Click. Descr changes only in
        ' TxtDescr_Validated, so it reflects the last validated text.
        If Parete.Descr = "" Then
            MessageBox.Show("Inserisci la descrizione della struttura", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtDescr.Focus()
            Exit Sub
        End If

        Dim salva = ZenvozoIO.Salva.Nessuna

        Parete.Salva(ZenvozoIO.connUte, salva)

        If salva <= 0 Then Exit Sub
        MessageBox.Show("Salvataggio completato")
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Parete.Descr = "" Then
            MessageBox.Show("Inserisci la descrizione della struttura", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtDescr.Focus()
            Exit Sub
        End If

        Me.DialogResult = DialogResult.OK
        ' Close is called explicitly, so FrmParete_FormClosing finds a frame named Close on the
        ' call stack and keeps the OK result.
        Me.Close()
    End Sub

    Private Sub FrmParete_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' A close is treated as Cancel, and the form is disposed, when no frame on the current
        ' call stack belongs to a method named Close.
        Dim stackTrace = New StackTrace
        Dim frames = stackTrace.GetFrames
        If Not frames.Any(Function(x) x.GetMethod.Name.Equals("Close")) Then
            Me.DialogResult = DialogResult.Cancel
            MyBase.Dispose()
        End If
    End Sub

    Private Sub TxtDescr_Validated(sender As Object, e As EventArgs) Handles TxtDescr.Validated
        Parete.Descr = TxtDescr.Text
    End Sub

    ''' <summary>
    ''' UcParete1 raises this with the selected material, or Nothing. The emissivity group is shown
    ''' only for "INA" materials, and the vent area panel only when Vent = 1.
    ''' </summary>
    Private Sub Visualizza(mat As ClsMateriale) Handles UcParete1.Visualizza
        grpEps.Visible = False

        If mat IsNot Nothing AndAlso mat.cat = "INA" Then
            grpEps.Visible = True
            grpEps.Focus()

            txtEpsEst.Text = mat.EpsEst.ToString
            txtEpsInt.Text = mat.EpsInt.ToString

            If mat.Vent = 1 Then
                pnlAreaVent.Visible = True
                txtAreaVent.Text = mat.areaVent.ToString
            Else
                pnlAreaVent.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handles UcParete1.SetINA. Values are written into mat before they are checked, and
    ''' cancel = True reports a rejection. The accepted emissivity range is above 0 up to 1
    ''' inclusive: 0.9 passes, while 0 or 1.2 fail.
    ''' </summary>
    Private Sub AggiornaINA(ByRef mat As ClsMateriale, ByRef cancel As Boolean) Handles UcParete1.SetINA
        mat.EpsEst = ZenvozoUtil.Val(txtEpsEst.Text)
        mat.EpsInt = ZenvozoUtil.Val(txtEpsInt.Text)

        If mat.EpsEst <= 0 OrElse mat.EpsEst > 1 Then
            MessageBox.Show("L'emissività della superficie esterna deve essere maggiore di 0 e minore di 1", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtEpsEst.Focus()
            cancel = True
            Exit Sub
        End If
        If mat.EpsInt <= 0 OrElse mat.EpsInt > 1 Then
            MessageBox.Show("L'emissività della superficie interna deve essere maggiore di 0 e minore di 1", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtEpsInt.Focus()
            cancel = True
            Exit Sub
        End If

        If mat.Vent = 1 Then
            mat.areaVent = ZenvozoUtil.Val(txtAreaVent.Text)
            ' The area is accepted from 500 through 1500 inclusive, and it is read only for vented
            ' materials.
            If mat.areaVent < 500 OrElse mat.areaVent > 1500 Then
                MessageBox.Show("L'area delle aperture deve essere maggiore di 500 e minore di 1500", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtAreaVent.Focus()
                cancel = True
            End If
        End If
    End Sub

    Private Sub AggiornaRisultati() Handles UcParete1.AggiornaRisultati
        With grdRis
            .Rows(0).Cells(0).Value = Parete.Spess.ToString("0.000")
            .Rows(1).Cells(0).Value = Parete.MassaSup.ToString("0.0")
            .Rows(2).Cells(0).Value = Parete.MassaSupInt.ToString("0.0")
            ' R is shown as 1/U, or 0 when U is 0 to avoid dividing by zero. For example, U =
            ' 0.250 gives R = 4.00.
            .Rows(3).Cells(0).Value = If(Parete.U = 0, 0, 1 / Parete.U).ToString("0.00")
            .Rows(4).Cells(0).Value = Parete.U.ToString("0.000")
            .Rows(5).Cells(0).Value = Parete.Chi.ToString("0.0")
            ' Clearing the current cell leaves no result cell highlighted.
            .CurrentCell = Nothing
        End With
    End Sub
End Class
