Imports torvemex.base

Partial Public Class ClsProgLeto : Inherits ClsProg
    Public edif As New ClsEdificio
    Public Certificatore As New ClsCertificatore
    ''' <summary>
    ''' Three elements, indexes 0 to 2.
    ''' </summary>
    Public Uute(2) As Double

    Public Sub New()
        ' Going through the property rather than the field hooks ApriClima on the new climate from
        ' the start.
        Clima = New ClsClima()
    End Sub

    Public Overrides Sub ColForm(ByRef frm As Windows.Forms.Form)
        frm.BackColor = Color.White
        frm.Icon = My.Resources.Resources.leto
        ZenvozoForm.ColControlli(frm.Controls, ZenvozoGraf.colLeto)
    End Sub

    Private ReadOnly mPsiRifEst(,) As Double = {{0.39, 0.39, 0.32, 0.32, 0.29, 0.29},
                                                {0.1, 0.1, 0.09, 0.1, 0.1, 0.11},
                                                {0.07, 0.07, 0.07, 0.08, 0.08, 0.08},
                                                {0.12, 0.12, 0.12, 0.12, 0.12, 0.12},
                                                {0.28, 0.28, 0.25, 0.21, 0.22, 0.23}}
    Private ReadOnly mPsiRifInt(,) As Double = {{0.57, 0.57, 0.46, 0.44, 0.4, 0.39},
                                                {0.1, 0.1, 0.09, 0.1, 0.1, 0.11},
                                                {0.07, 0.07, 0.07, 0.08, 0.08, 0.08},
                                                {0.12, 0.12, 0.12, 0.12, 0.12, 0.12},
                                                {0.28, 0.28, 0.25, 0.21, 0.22, 0.23}}
    ''' <summary>
    ''' Index 0 is the external table and 1 the internal one; each is 5 rows by 6 columns.
    ''' </summary>
    Private ReadOnly mPsiRif()(,) As Double = {mPsiRifEst, mPsiRifInt}
    Public Overrides Function CreaDoc() As MigraDoc.DocumentObjectModel.Document
        Return New MigraDoc.DocumentObjectModel.Document()
    End Function
    Public Overrides Property Clima As ClsClima
        Get
            Return mClima
        End Get
        Set
            ' Assigning the same instance does nothing, so the handler is never added twice to one
            ' climate.
            If Value Is mClima Then Return

            ' At this point Clima still returns the old instance, so the handler comes off the
            ' object being replaced and it stops raising ApriClima here.
            If Not Clima Is Nothing Then RemoveHandler Clima.ApriClima, AddressOf ApriClima

            MyBase.Clima = Value
            If Not CondInt Is Nothing Then CondInt.Clima = Value

            If Not FrmClima Is Nothing AndAlso Not FrmClima.grdCli Is Nothing Then
                ' Clearing DataSource first makes the grid rebind to the new Mesi list; assigning
                ' a new source over the old one may leave stale columns.
                FrmClima.grdCli.DataSource = Nothing
                If Not Clima Is Nothing Then FrmClima.grdCli.DataSource = Clima.Mesi
            End If

            ' Value may be Nothing, so the handler is attached only to a real climate object.
            If Not Clima Is Nothing Then AddHandler Clima.ApriClima, AddressOf ApriClima
        End Set
    End Property
    Private Sub SalvaCertif(cnn As OleDb.OleDbConnection)
        ' The building certificate uses 0 and the other one -1, so units numbered from 1 cannot
        ' collide with either.
        edif.certEdif.Salva(cnn, 0)
        edif.certConv.Salva(cnn, -1)
        For i = 0 To edif.UnitImm.Count - 1
            edif.UnitImm(i).Salva(cnn, i + 1)
        Next
        Certificatore.Salva(cnn)
    End Sub
    Private Sub SalvaFp(cnn As OleDb.OleDbConnection)
        Dim i As Integer
        Dim cmd As New OleDb.OleDbCommand("", cnn)
        ' Eleven rows, indexes 0 to 10, so fPnr and fPr must hold at least 11 values.
        For i = 0 To 10
            cmd.CommandText = "INSERT INTO fp (indCombust,fpNren,fpRen) VALUES (" + CStr(i) + "," + VirgPunto(fPnr(i).ToString) + "," + VirgPunto(fPr(i).ToString) + ")"
            cmd.ExecuteNonQuery()
        Next
    End Sub
    Private Sub SalvaZone(cnn As OleDb.OleDbConnection)
        Dim i As Integer = 0
        For Each z In edif.zoneH
            i += 1
            z.Salva(cnn, i)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception
                'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
            End Try
            ' Lets the form repaint the progress bar and stay responsive during a long save.
            Application.DoEvents()
        Next
        ' i is not reset, so unheated zones continue after heated ones: with 3 heated and 2
        ' unheated, IDs run 1 to 5.
        For Each z In edif.zoneU
            i += 1
            z.Salva(cnn, i)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception
                'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
            End Try
            Application.DoEvents()
        Next
    End Sub
    Private Sub SalvaVent(cnn As OleDb.OleDbConnection)
        Dim i As Integer
        Dim j As Integer
        For Each z In edif.zoneH
            i += 1
            For Each s In z.vent.subZone
                ' j is never reset per zone, so subzone IDs stay unique across the whole building.
                j += 1
                s.Salva(cnn, i, j)
            Next
        Next

        ' Reset so ventilation rows reuse the zone IDs from SalvaZone; the last argument is 0 for
        ' heated and 1 for unheated zones.
        i = 0
        For Each z In edif.zoneH
            i += 1
            z.vent.Salva(cnn, i, 0)
        Next
        For Each z In edif.zoneU
            i += 1
            z.vent.Salva(cnn, i, 1)
        Next
        SalvaVentilatori(cnn)
    End Sub
    Private Sub SalvaVentilatori(cnn As OleDb.OleDbConnection)
        Dim i As Integer
        For Each ven In edif.ventilatori
            i += 1
            ven.Salva(cnn, i)
        Next
    End Sub
    Private Sub SalvaPareti(cnn As OleDb.OleDbConnection)
        Dim i As Integer
        Dim z As ClsZona
        Dim s As ClsStrutt

        i = 0
        For Each pa In edif.ParProg
            i += 1
            pa.Salva(cnn, "pareti", "paretiMat", 0, i)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception
                'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
            End Try
            Application.DoEvents()
        Next
        Dim cmd As New OleDb.OleDbCommand("", cnn)
        Dim p As Integer = 0
        i = 0
        ' IDstrutt codes: 0 outer envelope, 1 to U the structure facing unheated zone s1, U+1+p
        ' internal divider p, -1 struttTerr, -2 struttVesp.
        For z1 = 1 To edif.zoneH.Count
            z = edif.zoneH.Item(z1 - 1)
            s = z.struttEst
            For Each pa In s.pareti
                ' i is a running IDpar across every zone and structure, so each wall placement
                ' gets a unique ID for SalvaOrient.
                i += 1
                SalvaParProg(cnn, pa, z1, 0, i)
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception
                    'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
                End Try
                Application.DoEvents()
            Next
            For s1 = 1 To edif.zoneU.Count
                ' struttInt is indexed by unheated zone position and needs at least zoneU.Count
                ' entries.
                s = z.struttInt.Item(s1 - 1)
                For Each pa In s.pareti
                    i += 1
                    SalvaParProg(cnn, pa, z1, s1, i)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                        'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
                    End Try
                    Application.DoEvents()
                Next
            Next
            For p = 0 To z.divInt.Count - 1
                s = z.divInt.Item(p)
                For Each pa In s.pareti
                    i += 1
                    ' With 2 unheated zones, divInt(0) gets IDstrutt 3 and divInt(1) gets 4, so
                    ' they never clash with the unheated-zone codes.
                    SalvaParProg(cnn, pa, z1, edif.zoneU.Count + 1 + p, i)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                        'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
                    End Try
                    Application.DoEvents()
                Next
            Next
            If z.BsemplTerr = 1 Then
                s = z.struttTerr
                For Each pa In s.pareti
                    i += 1
                    SalvaParProg(cnn, pa, z1, -1, i)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                        'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
                    End Try
                    Application.DoEvents()
                Next
                s = z.struttVesp
                For Each pa In s.pareti
                    i += 1
                    SalvaParProg(cnn, pa, z1, -2, i)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                        'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
                    End Try
                    Application.DoEvents()
                Next
            End If
        Next

        For z1 = 1 To edif.zoneU.Count
            z = edif.zoneU.Item(z1 - 1)
            s = z.struttEst
            For Each pa In s.pareti
                i += 1
                ' Unheated zones are numbered after the heated ones, the same IDzona as in
                ' SalvaZone.
                SalvaParProg(cnn, pa, z1 + edif.zoneH.Count, 0, i)
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception
                    'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
                End Try

                Application.DoEvents()
            Next
            ' Among unheated zones, only HeatedGarage zones with BsemplTerr = 1 store ground and
            ' struttVesp walls; none store struttInt or divInt walls.
            If z.Tipo = enClasseAmb.HeatedGarage And z.BsemplTerr = 1 Then
                s = z.struttTerr
                For Each pa In s.pareti
                    i += 1
                    SalvaParProg(cnn, pa, z1 + edif.zoneH.Count, -1, i)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                        'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
                    End Try

                    Application.DoEvents()
                Next
                s = z.struttVesp
                For Each pa In s.pareti
                    i += 1
                    SalvaParProg(cnn, pa, z1 + edif.zoneH.Count, -2, i)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                        'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
                    End Try

                    Application.DoEvents()
                Next
            End If
        Next
    End Sub
    Private Sub SalvaParProg(cnn As OleDb.OleDbConnection, pa As ClsPareteLeto, IDzona As Integer, IDstrutt As Integer, IDpar As Integer)
        Dim cmd As OleDb.OleDbCommand = Nothing
        Dim i As Integer = 0
        ' IDprog is the 1-based position of the first catalog entry with the same Descr, matching
        ' the IDs given in the ParProg save loop above, so catalog order and descriptions must not
        ' change between the two loops.
        For Each par In edif.ParProg
            i += 1
            If par.Descr = pa.Descr Then Exit For
        Next
        cmd = New OleDb.OleDbCommand("INSERT INTO parProg (IDzona, IDstrutt, IDpar, IDprog) VALUES (" & CStr(IDzona) & "," & CStr(IDstrutt) & "," & CStr(IDpar) & "," & CStr(i) & ")", cnn)
        cmd.ExecuteNonQuery()
        pa.SalvaOrient(cnn, IDpar)
    End Sub
    Private Sub SalvaFinProg(cnn As OleDb.OleDbConnection, fi As ClsFinestra, IDzona As Integer, IDstrutt As Integer, IDfin As Integer)
        Dim cmd As OleDb.OleDbCommand = Nothing
        Dim i As Integer = 0
        For Each par In edif.FinProg
            i += 1
            If par.Descr = fi.Descr Then Exit For
        Next
        cmd = New OleDb.OleDbCommand("INSERT INTO finProg (IDzona,IDstrutt,IDfin,IDprog) VALUES (" & CStr(IDzona) & "," & CStr(IDstrutt) & "," & CStr(IDfin) & "," & CStr(i) & ")", cnn)
        cmd.ExecuteNonQuery()
        fi.SalvaOrient(cnn, IDfin)
    End Sub
    Private Sub SalvaPonProg(cnn As OleDb.OleDbConnection, po As ClsGiunto, IDzona As Integer, IDstrutt As Integer, IDpon As Integer)
        Dim i As Integer = 0
        For Each pon In edif.PonProg
            i += 1
            If pon.Descr = po.Descr Then Exit For
        Next
        Dim cmd As New OleDb.OleDbCommand("INSERT INTO ponProg (IDzona,IDstrutt,IDpon,IDprog) VALUES (" & CStr(IDzona) & "," & CStr(IDstrutt) & "," & CStr(IDpon) & "," & CStr(i) & ")", cnn)
        cmd.ExecuteNonQuery()
        Try
            ' IDpon is unique within one save, so this touches only the row inserted just above.
            cmd.CommandText = "UPDATE ponProg SET lungh=" & VirgPunto(po.LunghTot.ToString) & " WHERE IDpon=" & CStr(IDpon)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE ponProg ADD lungh Double Default 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ponProg SET lungh=" & VirgPunto(po.LunghTot.ToString) & " WHERE IDpon=" & CStr(IDpon)
            cmd.ExecuteNonQuery()
        End Try
        Try
            ' Nine orientation slots, 0 to 8; only those with a positive length get a PonOrient
            ' row.
            For i = 0 To 8
                If po.Lungh(i) > 0 Then
                    cmd.CommandText = "INSERT INTO PonOrient (ID, orient, lungh, perc) VALUES (" & IDpon & ", " & i & ", " & VirgPunto(po.Lungh(i).ToString) & ", " & VirgPunto(po.Perc(i).ToString) & ")"
                    cmd.ExecuteNonQuery()
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub SalvaFinestre(cnn As OleDb.OleDbConnection)
        Dim i As Integer
        Dim z As ClsZona
        Dim s As ClsStrutt
        'for per inserire tutte le finestre con ID anche se poi non è detto che tutte vengano utilizzate.
        i = 0
        For Each fi In edif.FinProg
            i += 1
            fi.Salva(cnn, i)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception
                'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
            End Try

            Application.DoEvents()
        Next
        Dim cmd As New OleDb.OleDbCommand("", cnn)
        Dim p As Integer

        'Immissione FinProg
        i = 0
        For z1 = 1 To edif.zoneH.Count
            z = edif.zoneH.Item(z1 - 1)
            s = z.struttEst
            For Each pa In s.finestre
                i += 1
                SalvaFinProg(cnn, pa, z1, 0, i)
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception
                    'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
                End Try
                Application.DoEvents()
            Next
            For s1 = 1 To edif.zoneU.Count
                s = z.struttInt.Item(s1 - 1)
                For Each pa In s.finestre
                    i += 1
                    SalvaFinProg(cnn, pa, z1, s1, i)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                        'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
                    End Try
                    Application.DoEvents()
                Next
            Next
            For p = 0 To z.divInt.Count - 1
                s = z.divInt.Item(p)
                For Each pa In s.finestre
                    i += 1
                    SalvaFinProg(cnn, pa, z1, edif.zoneU.Count + 1 + p, i)
                    Try
                        FrmMainLeto.prgSalva.Value += 1
                    Catch ex As Exception
                        'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
                    End Try
                    Application.DoEvents()
                Next
            Next
        Next

        ' Windows of unheated zones are saved only from the outer envelope.
        For z1 = 1 To edif.zoneU.Count
            z = edif.zoneU.Item(z1 - 1)
            s = z.struttEst
            For Each pa In s.finestre
                i += 1
                SalvaFinProg(cnn, pa, z1 + edif.zoneH.Count, 0, i)
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception
                    'Solo nel caso in cui si chiami il salvataggio senza usare il progress bar, non deve dare errore.
                End Try

                Application.DoEvents()
            Next
        Next
    End Sub
End Class
