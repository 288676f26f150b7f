Partial Public Class FrmSelRel
    Dim nrAll As Byte
    Dim IDui As Byte
    Dim idUnita As New List(Of Integer) ' the unit's number (IDui) of each CboUI entry, 0 the whole building

    Private Sub FrmSelRel_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If Prog.Clima.Regione = "LOMBARDIA" Then
            lblRel.Text = "RELAZIONE TECNICA DI CUI AL PUNTO 4.8 DELL'ALLEGATO 1 DEL DECRETO ATTUATIVO DELLA DGR 3868 DEL 17.7.2015"
        Else
            lblRel.Text = "RELAZIONE TECNICA DI CUI AL COMMA 1 DELL’ARTICOLO 8 DEL DECRETO LEGISLATIVO 19 AGOSTO 2005, N. 192, ATTESTANTE LA RISPONDENZA ALLE PRESCRIZIONI IN MATERIA DI CONTENIMENTO DEL CONSUMO ENERGETICO DEGLI EDIFICI"
        End If

        ' The list is rebuilt on each activation to pick up renamed units. Units without zones are
        ' left out, so idUnita keeps each entry's unit number.
        With CboUI.Items
            .Clear()
            .Add("Intero edificio")
            idUnita = New List(Of Integer) From {0}
            For i = 0 To Prog.edif.UnitImm.Count - 1
                If Prog.edif.UnitImm(i).indZone.Count > 0 Then
                    idUnita.Add(i + 1)
                    If Prog.edif.UnitImm(i).Descr = "" Then
                        .Add("Unità immobiliare " & (i + 1).ToString)
                    Else
                        .Add(Prog.edif.UnitImm(i).Descr)
                    End If
                End If
            Next
            ' This restores the earlier choice after the clear. IDui starts at 0, the whole
            ' building.
            CboUI.SelectedIndex = idUnita.IndexOf(IDui)
        End With
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere l'eventuale codice di inizializzazione dopo la chiamata InitializeComponent().
        Inizializza(Me)

    End Sub

    Private Sub RbtAll_CheckedChanged(sender As Object, e As EventArgs) Handles rbtAll1.CheckedChanged, rbtAll2.CheckedChanged, rbtAll3.CheckedChanged
        Dim rbt As RadioButton
        rbt = sender
        If rbt.Checked Then
            ' Tag holds "1", "2" or "3". nrAll stays 0 until a button is checked.
            nrAll = rbt.Tag
        End If
    End Sub

    Private Sub BtnAvanti_Click(sender As Object, e As EventArgs) Handles btnAvanti.Click
        Me.Close()
        FrmDatiRelDM.nrAll = nrAll
        FrmDatiRelDM.IDui = IDui
        FrmDatiRelDM.Show()

    End Sub

    Private Sub BtnInfoAll2_Click(sender As Object, e As EventArgs) Handles BtnInfoAll2.Click
        FrmInfo.ApriInfo("PnlAll2")
    End Sub

    Private Sub CboUI_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboUI.SelectedIndexChanged
        ' The guard ignores -1, so a cleared list does not overwrite the stored choice.
        If CboUI.SelectedIndex >= 0 Then IDui = idUnita(CboUI.SelectedIndex)
    End Sub

    Private Sub FrmSelRel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class
