' Keeps the report attachments and declarant fields of the form's datiRel in step with its
' controls, and starts report output. Each change handler writes the new control value into
' datiRel. When IDui is 0 it first copies that value to every unit in Prog.edif.UnitImm still
' holding the same value as datiRel, so units given their own value keep it. Two buttons either
' show the report for nrAll and IDui, or rerun the building calculation until its total settles
' and then hide the form.
Partial Public Class FrmDatiRelDM
    Inherits System.Windows.Forms.Form

    Private Sub NrProsp_ValueChanged(sender As Object, e As EventArgs) Handles nrProsp.ValueChanged
        ' Only units whose value still matches the current datiRel value follow the change.
        ' Example: datiRel.nrProsp is 2, unit A has 2 and unit B has 5; setting 3 makes A 3 and
        ' leaves B at 5.
        If IDui = 0 Then
            ' applica a tutte le UI
            For Each appCertif In Prog.edif.UnitImm
                If appCertif.datiRel.nrProsp = datiRel.nrProsp Then
                    appCertif.datiRel.nrProsp = nrProsp.Value
                End If
            Next
        End If
        ' This comes after the loop because the loop compares against the value being replaced.
        ' Assigning it first would make the loop match only units that already hold the new value.
        datiRel.nrProsp = nrProsp.Value
    End Sub

    Private Sub NrGraf_ValueChanged(sender As Object, e As EventArgs) Handles nrGraf.ValueChanged
        If IDui = 0 Then
            ' applica a tutte le UI
            For Each appCertif In Prog.edif.UnitImm
                If appCertif.datiRel.nrGraf = datiRel.nrGraf Then
                    appCertif.datiRel.nrGraf = nrGraf.Value
                End If
            Next
        End If
        datiRel.nrGraf = nrGraf.Value
    End Sub

    Private Sub NrSchemi_ValueChanged(sender As Object, e As EventArgs) Handles nrSchemi.ValueChanged
        If IDui = 0 Then
            ' applica a tutte le UI
            For Each appCertif In Prog.edif.UnitImm
                If appCertif.datiRel.nrSchemi = datiRel.nrSchemi Then
                    appCertif.datiRel.nrSchemi = nrSchemi.Value
                End If
            Next
        End If
        datiRel.nrSchemi = nrSchemi.Value
    End Sub

    Private Sub NrTabOpa_ValueChanged(sender As Object, e As EventArgs) Handles nrTabOpa.ValueChanged
        If IDui = 0 Then
            ' applica a tutte le UI
            For Each appCertif In Prog.edif.UnitImm
                If appCertif.datiRel.nrTabOpa = datiRel.nrTabOpa Then
                    appCertif.datiRel.nrTabOpa = nrTabOpa.Value
                End If
            Next
        End If
        datiRel.nrTabOpa = nrTabOpa.Value
    End Sub

    Private Sub NrTabFin_ValueChanged(sender As Object, e As EventArgs) Handles nrTabFin.ValueChanged
        If IDui = 0 Then
            ' applica a tutte le UI
            For Each appCertif In Prog.edif.UnitImm
                If appCertif.datiRel.nrTabFin = datiRel.nrTabFin Then
                    appCertif.datiRel.nrTabFin = nrTabFin.Value
                End If
            Next
        End If
        datiRel.nrTabFin = nrTabFin.Value
    End Sub

    Private Sub NrSchede_ValueChanged(sender As Object, e As EventArgs) Handles nrSchede.ValueChanged
        If IDui = 0 Then
            ' applica a tutte le UI
            For Each appCertif In Prog.edif.UnitImm
                If appCertif.datiRel.nrSchede = datiRel.nrSchede Then
                    appCertif.datiRel.nrSchede = nrSchede.Value
                End If
            Next
        End If
        datiRel.nrSchede = nrSchede.Value
    End Sub


    ''' <summary>
    ''' The text handlers follow the same rule with an exact string comparison, so a unit matches
    ''' only if its text is identical to datiRel's current text.
    ''' </summary>
    Private Sub TxtAltri_TextChanged(sender As Object, e As EventArgs) Handles txtAltriAll.TextChanged
        If IDui = 0 Then
            ' applica a tutte le UI
            For Each appCertif In Prog.edif.UnitImm
                If appCertif.datiRel.AltriAll = datiRel.AltriAll Then
                    appCertif.datiRel.AltriAll = txtAltriAll.Text
                End If
            Next
        End If
        datiRel.AltriAll = txtAltriAll.Text
    End Sub

    Private Sub TxbDichNome_TextChanged(sender As Object, e As EventArgs) Handles txbDichNome.TextChanged
        If IDui = 0 Then
            ' applica a tutte le UI
            For Each appCertif In Prog.edif.UnitImm
                If appCertif.datiRel.dichNome = datiRel.dichNome Then
                    appCertif.datiRel.dichNome = txbDichNome.Text
                End If
            Next
        End If
        datiRel.dichNome = txbDichNome.Text
    End Sub

    Private Sub TxbIscr_TextChanged(sender As Object, e As EventArgs) Handles txbDichIscr.TextChanged
        If IDui = 0 Then
            ' applica a tutte le UI
            For Each appCertif In Prog.edif.UnitImm
                If appCertif.datiRel.dichIscr = datiRel.dichIscr Then
                    appCertif.datiRel.dichIscr = txbDichIscr.Text
                End If
            Next
        End If
        datiRel.dichIscr = txbDichIscr.Text
    End Sub

    Private Sub BtnRel_Click(sender As Object, e As EventArgs) Handles btnRel.Click
        Dim f As New FrmRtfRep
        ' The report is built from the appendix choice and unit number set on this form, so it
        ' reflects them as they are when the button is pressed.
        f.Mostra(RelLegge10DM(nrAll, IDui))
        f.Show()
    End Sub

    Private Sub BtnRelEmilia_Click(sender As Object, e As EventArgs) Handles BtnRelEmilia.Click
        Dim EPold As Double
        Dim deltaEP As Double

        EPold = Prog.edif.EPtot
        ' Starting the difference at 1 makes the loop run Calcola at least once.
        deltaEP = 1

        ' Example: EPtot 100, then 100.5 (difference 0.5), then 100.50005 (difference 0.00005),
        ' and the loop stops after the second Calcola.
        Do While deltaEP > 0.0001
            Prog.edif.Calcola()
            deltaEP = Math.Abs(Prog.edif.EPtot - EPold)
            EPold = Prog.edif.EPtot
        Loop

        ' The form is hidden rather than closed, so it is kept and can be shown again.
        Me.Hide()
    End Sub

End Class
