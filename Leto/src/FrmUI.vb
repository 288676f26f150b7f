' Lets the user group the building's zones into property units, with one list per unit plus a list
' of zones not yet assigned. CreaLsv rebuilds the unit lists and their description boxes from
' Prog.edif.UnitImm, then DistribZone fills them and AggCtx rebuilds the context menus. A click on
' a list records its Tag in indSource, and a menu item's Tag gives the target, so Sposta can move
' the selected zones and update each zone's IDcert. The list Tag i, the zone IDcert i and the
' UnitImm index i-1 all refer to the same unit, and 0 means unassigned.
Imports torvemex.Base
Public Class FrmUI
    ''' <summary>
    ''' Tag of the list last clicked, kept so the context menu handler knows which list the selected
    ''' zones come from.
    ''' </summary>
    Dim indSource As Byte

    Private Sub Carica()
        ' The data is refreshed before the lists are built from it.
        Prog.edif.AggiornaCert()
        CreaLsv()
    End Sub

    Private Sub DistribZone()
        Dim indImm As Byte

        lsvZone.Items.Clear()
        For Each c In pnlCert.Controls
            ' Description boxes share the panel, so only ListView controls are cleared here.
            If c.GetType.Name = "ListView" Then
                DirectCast(c, ListView).Items.Clear()
            End If
        Next

        Dim lsv As New ListView

        For Each z In Prog.edif.zoneH
            ' The image index records the zone's DestUso. Sposta compares these indices to keep
            ' residential and non-residential zones in separate units.
            If z.DestUso = 1 Then
                indImm = 1
            Else
                indImm = 0
            End If

            If z.IDcert = 0 Then
                Dim iLV As New ListViewItem(z.descr, indImm)
                iLV.Tag = z
                lsvZone.Items.Add(iLV)
            Else
                For Each c In pnlCert.Controls
                    If c.GetType.Name = "ListView" Then

                        ' The list whose Tag equals the zone's IDcert is that zone's unit, so
                        ' IDcert 2 goes to the second list.
                        If CInt(DirectCast(c, ListView).Tag) = z.IDcert Then
                            lsv = (DirectCast(c, ListView))
                            Exit For
                        End If
                    End If
                Next

                Dim iLV As New ListViewItem(z.descr, indImm)
                iLV.Tag = z
                lsv.Items.Add(iLV)
            End If
        Next

        AggCtx()
    End Sub

    Private Sub Ctx_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ctxCertif.ItemClicked, ctxZone.ItemClicked
        ' The clicked item's Tag is the target: a unit number, or 0 for the unassigned list.
        Sposta(indSource, CByte(e.ClickedItem.Tag))
    End Sub
    Private Sub Sposta(ByVal indS As Integer, ByVal indT As Integer)

        Dim lsvs As New ListView
        Dim lsvt As New ListView

        For Each c In pnlCert.Controls
            If CType(c, Control).GetType.Name = "ListView" Then
                If CByte(CType(c, Control).Tag) = indS Then
                    lsvs = (DirectCast(c, ListView))
                End If

                If CByte(CType(c, Control).Tag) = indT Then
                    lsvt = (DirectCast(c, ListView))
                End If
            End If
        Next

        ' Tag 0 stands for the unassigned list, which sits outside the panel.
        If indS = 0 Then
            lsvs = lsvZone
        End If

        If indT = 0 Then
            lsvt = lsvZone
        End If

        Dim messaggio = "Impossibile creare un certificato con zone residenziali e non residenziali"
        Try
            ' Every selected item must share the first one's image index. With an empty selection
            ' this index throws, the Catch swallows it, and the move loop below then runs zero
            ' times.
            Dim indImm = lsvs.SelectedItems(0).ImageIndex
            For i As Integer = 1 To lsvs.SelectedItems.Count - 1
                If lsvs.SelectedItems(i).ImageIndex <> indImm Then
                    ctxCertif.Hide()
                    ctxZone.Hide()
                    MessageBox.Show(messaggio)
                    Exit Sub
                End If
            Next
            ' The unassigned list may mix both kinds. A unit list holds a single kind, so checking
            ' its first item is enough.
            If indT <> 0 Then
                If lsvt.Items.Count > 0 Then
                    If lsvt.Items(0).ImageIndex <> indImm Then
                        ctxCertif.Hide()
                        ctxZone.Hide()
                        MessageBox.Show(messaggio)
                        Exit Sub
                    End If
                End If
            End If

        Catch
        End Try

        Try
            ' Each pass moves SelectedItems(0). Removing that item shrinks the selection, so the
            ' next one moves to index 0.
            For j As Integer = 1 To lsvs.SelectedItems.Count
                Dim lvi = CType(lsvs.SelectedItems(0).Clone, ListViewItem)
                For Each z In Prog.edif.zoneH
                    ' Zones are matched by the zone object stored in the item Tag, so duplicate
                    ' descriptions are told apart.
                    If z Is lvi.Tag Then
                        ' The zone keeps the target's unit number, or 0, so DistribZone puts it
                        ' back in the same list after a rebuild.
                        z.IDcert = indT
                        Exit For
                    End If
                Next
                lsvt.Items.Add(lvi)
                lsvs.Items.Remove(lsvs.SelectedItems(0))
            Next
        Catch
        End Try
        Prog.edif.AggiornaCert()
    End Sub
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ZenvozoForm.ColForm(Me, My.Resources.leto, applCol)
        Me.MdiParent = FrmMainLeto
        Me.Size = FrmMainLeto.MisuraInt

    End Sub
    Private Sub CreaLsv()
        Dim nCert = Prog.edif.UnitImm.Count

        ' Removing controls while a For Each walks the collection can skip some of them, so the
        ' pass repeats until the panel is empty.
        While pnlCert.Controls.Count > 0
            For Each c In pnlCert.Controls
                pnlCert.Controls.Remove(DirectCast(c, Control))
                DirectCast(c, Control).Dispose()
            Next
        End While

        If nCert = 0 Then
            Exit Sub
        End If

        ' Splits the panel height among the lists, leaving 10-pixel gaps. A 400-pixel panel with 3
        ' units gives (400-40)/3 = 120 per list, while 10 units on 300 pixels would give 19, which
        ' is raised to 50.
        Dim hLV = CInt((pnlCert.Height - 10 * (nCert + 1)) / nCert)
        If hLV < 50 Then
            hLV = 50
        End If

        For i As Integer = 1 To nCert

            Dim lsv As New ListView
            lsv.Left = 100
            lsv.Height = hLV
            ' With height 120, list 2 starts at 10 + 130 = 140, and its text box lines up beside
            ' it.
            lsv.Top = 10 + (i - 1) * (lsv.Height + 10)
            lsv.Width = pnlCert.Width - 130
            lsv.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            lsv.Tag = i
            lsv.View = View.SmallIcon
            lsv.SmallImageList = imlDU

            ' The shared handler records this list's Tag as the move source and turns the menu on
            ' or off.
            AddHandler lsv.MouseClick, AddressOf LsvZone_MouseClick


            lsv.ContextMenuStrip = ctxCertif

            pnlCert.Controls.Add(lsv)

            Dim txt As New TextBox
            txt.Multiline = True
            txt.ScrollBars = ScrollBars.Vertical
            txt.Left = 5
            txt.Width = 90
            txt.Height = hLV
            txt.Top = 10 + (i - 1) * (txt.Height + 10)
            AddHandler txt.TextChanged, AddressOf Txt_TextChanged
            txt.Tag = i

            Try
                ' The box shows the unit's description. Its Tag tells Txt_TextChanged which unit
                ' to update.
                txt.Text = Prog.edif.UnitImm(i - 1).descr
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            pnlCert.Controls.Add(txt)
        Next

        DistribZone()
    End Sub
    Private Sub AggCtx()
        Dim nCert = Prog.edif.UnitImm.Count
        Dim testo As String

        With ctxZone
            .Items.Clear()
            ' Both menus offer every unit, with Tag i as the move target.
            For i = 1 To nCert
                testo = Prog.edif.UnitImm(i - 1).descr
                Dim tspi As New System.Windows.Forms.ToolStripMenuItem
                tspi.Text = "Sposta in UI " & testo
                tspi.Tag = i
                .Items.Add(tspi)
            Next
        End With

        With ctxCertif
            .Items.Clear()
            For i = 1 To nCert
                testo = Prog.edif.UnitImm(i - 1).descr
                Dim tspi As New System.Windows.Forms.ToolStripMenuItem
                tspi.Text = "Sposta in UI " & testo
                tspi.Tag = i
                .Items.Add(tspi)
            Next
            Dim itspi As New System.Windows.Forms.ToolStripMenuItem
            itspi.Text = "Elimina da UI "
            ' Tag 0 moves the selection back to the unassigned list. It is offered only from unit
            ' lists.
            itspi.Tag = 0
            .Items.Add(itspi)
        End With
    End Sub
    Private Sub LsvZone_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lsvZone.MouseClick
        Dim lsv = DirectCast(sender, ListView)
        indSource = CByte(lsv.Tag)
        If lsv.SelectedItems.Count = 0 Then
            ' With nothing selected, the menu is disabled so no empty move can be started.
            lsv.ContextMenuStrip.Enabled = False
        Else
            lsv.ContextMenuStrip.Enabled = True
        End If
    End Sub

    Private Sub FrmUI_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Resizing rebuilds every list and box to fit the new panel height, and also redistributes
        ' the zones.
        CreaLsv()
    End Sub

    Private Sub Txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim t = DirectCast(sender, TextBox)
        Prog.edif.UnitImm(CInt(t.Tag) - 1).descr = t.Text.Trim

        ' The menus are rebuilt so their labels show the edited unit name.
        AggCtx()
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs)
        Prog.edif.AggiornaCert()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub FrmUI_Load(sender As Object, e As EventArgs) Handles Me.Load
        Carica()
    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        ' Every zone goes back to unassigned before all units are removed.
        For Each z In Prog.edif.zoneH
            z.IDcert = 0
        Next
        Prog.edif.UnitImm.Clear()
        Prog.edif.AggiornaCert()
        CreaLsv()
    End Sub

    Private Sub BtnZonaCert_Click(sender As Object, e As EventArgs) Handles btnZonaCert.Click
        ' The unit count is matched to the zone count. With 3 units and 5 zones, 2 blank units are
        ' added.
        If Prog.edif.UnitImm.Count < Prog.edif.zoneH.Count Then
            For i As Integer = Prog.edif.UnitImm.Count + 1 To Prog.edif.zoneH.Count
                Prog.edif.UnitImm.Add(New ClsCertificato)
            Next
        End If

        If Prog.edif.UnitImm.Count > Prog.edif.zoneH.Count Then
            ' Extra units are removed from the end. With 6 units and 4 zones, indices 5 and then 4
            ' go.
            For i As Integer = Prog.edif.UnitImm.Count To Prog.edif.zoneH.Count + 1 Step -1
                Prog.edif.UnitImm.RemoveAt(i - 1)
            Next
        End If

        For i As Integer = 1 To Prog.edif.zoneH.Count
            ' Zone i is placed alone in unit i, and the unit takes the zone's description.
            Prog.edif.zoneH(i - 1).IDcert = i
            Prog.edif.UnitImm(i - 1).descr = Prog.edif.zoneH(i - 1).descr
        Next

        Prog.edif.AggiornaCert()
        CreaLsv()
    End Sub

    Private Sub BtnAggUI_Click(sender As Object, e As EventArgs) Handles BtnAggUI.Click
        Dim crt As New ClsCertificato
        ' The addition happens before the concatenation, so with 2 units the new one is named
        ' "Unità immobiliare 3".
        crt.descr = "Unità immobiliare " & Prog.edif.UnitImm.Count + 1
        Prog.edif.UnitImm.Add(crt)
        CreaLsv()
    End Sub

    Private Sub BtnElimCert_Click(sender As Object, e As EventArgs) Handles BtnElimCert.Click
        Prog.edif.PulisciCert()
        CreaLsv()
    End Sub

    Private Sub pnlCert_Paint(sender As Object, e As PaintEventArgs) Handles pnlCert.Paint

    End Sub
End Class
