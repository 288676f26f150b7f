' Loads the plant sections of a saved project into the building model edif: air handling units
' with their recuperators, storage tanks, distribution subsystems and distribution auxiliaries.
' SQLite and OleDb connections are handled by separate ApriDistr and ApriAuxDistr overloads. Each
' reader takes a 1-based plant number from the row, usually treating 0 as 1, and uses it as a
' 0-based index into impRisc, impAcs or impRaffr. The list is chosen by bServizio: 1 means hot
' water, 3 means cooling, and any other value means heating. Rows are attached to plant objects
' that must already exist, and many optional columns are read inside empty Try blocks so files
' without them still load.
Imports System.Data.SqlClient
Imports torvemex.base
Imports ClosedXML.Excel
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SQLite
Imports System.Math
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.RtfRendering
Imports MigraDoc.Rendering

Partial Public Class ClsProgLeto
    Inherits ClsProg

#Region "Impianti"

    ''' <summary>
    ''' Reads the uta rows into the heating plants' air handling units. Recuperator efficiencies are
    ''' held in etaRec and written only after ApriRecup has run rec.Apri, so the uta table's etaRe
    ''' is the value left on rec.Eta.
    ''' </summary>
    Private Sub ApriUta(cnn As SQLite.SQLiteConnection)
        ' Sized Count + 1 so that 1-based plant numbers index it directly; slot 0 is never read.
        Dim etaRec(edif.impRisc.Count) As Double
        Dim cmd As New SQLiteCommand("SELECT * FROM uta ORDER BY indImp", cnn)
        Dim rd As SQLiteDataReader
        ' If ordering by indImp fails, or any read in the loop throws, the Catch reruns the query
        ' ordered by ID and rereads every row, using ID as the plant number.
        Try
            rd = cmd.ExecuteReader
            While rd.Read
                Dim i As Integer = rd("indImp")
                ' A stored plant number of 0 is treated as plant 1, so both rows land on
                ' impRisc(0).
                If i = 0 Then i = 1
                Dim u As ClsUta = edif.impRisc(i - 1).uta
                u.Belettr = rd("bElettr")
                etaRec(i) = rd("etaRe")
                u.Gh2o = rd("Gh2o")
                u.Wdir = rd("Wdir")
                u.Wind = rd("Wind")
                u.Bumid = rd("bUmid")
            End While
        Catch ex As Exception
            If rd IsNot Nothing AndAlso Not rd.IsClosed Then rd.Close()
            cmd.CommandText = "SELECT * FROM uta ORDER BY ID"
            rd = cmd.ExecuteReader
            While rd.Read
                Dim i As Integer = rd("ID")
                If i = 0 Then i = 1
                Dim u As ClsUta = edif.impRisc(i - 1).uta
                u.Belettr = rd("bElettr")
                etaRec(i) = rd("etaRe")
                u.Gh2o = rd("Gh2o")
                u.Wdir = rd("Wdir")
                u.Wind = rd("Wind")
                u.Bumid = rd("bUmid")
            End While
        End Try
        rd.Close()
        ApriRecup(cnn)
        ' Applied after ApriRecup so the recuperator load cannot leave a different efficiency in
        ' place.
        For i = 1 To edif.impRisc.Count
            Me.edif.impRisc(i - 1).uta.rec.Eta = etaRec(i)
        Next
        ' Runs last, once all unit and recuperator values are set, and passes heated zone numbers
        ' 1-based.
        For i = 1 To edif.zoneH.Count
            edif.CalcThetaSupVent(i)
        Next

    End Sub

    ''' <summary>
    ''' Loads each recup row into the recuperator of the heating plant whose 1-based number is the
    ''' row's ID. Any exception is swallowed, so the remaining recuperators keep their defaults.
    ''' </summary>
    Private Sub ApriRecup(cnn As SQLiteConnection)
        Dim cmd As New SQLiteCommand("SELECT * FROM recup ORDER BY ID", cnn)
        Try
            Dim rd As SQLiteDataReader = cmd.ExecuteReader
            While rd.Read
                Dim i As Integer = rd("ID")
                ' Because rows come in ascending ID order, reading stops at the first out-of-range
                ' ID. For example, with 2 plants and IDs 1, 2, 3, only the first two load; an ID
                ' of 0 sorts first and stops everything.
                If i = 0 Or i > edif.impRisc.Count Then Exit While
                edif.impRisc(i - 1).uta.rec.Apri(cnn, i)
            End While
            rd.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Builds one storage tank per accum row and appends it to the storage of the plant selected by
    ''' IDimp and the tank's bServizio.
    ''' </summary>
    Private Sub ApriAccum(cnn As SQLiteConnection)
        Dim i As Integer
        Dim cmd As New SQLiteCommand("SELECT * FROM accum ORDER BY ID", cnn)
        Dim Rd As SQLiteDataReader = cmd.ExecuteReader
        If Rd Is Nothing Then Exit Sub
        While Rd.Read
            Dim s As New ClsSerbatoio(Rd("bServizio"))
            With s
                .descr = Rd("descr").ToString
                .BcalcKboll = Rd("bCalcKboll")
                ' Modes 0 and 3 read the loss coefficient directly, and mode 1 reads the data used to
                ' derive it.
                Select Case .BcalcKboll
                    Case 0, 3
                        .Kboll = Rd("Kboll")
                    Case 1
                        .Ss = Rd("Ss")
                        .Ds = Rd("ds")
                        .LambdaS = Rd("lambdaS")
                    ' Mode 2 reuses the Ss, ds and lambdaS columns to hold the test heat loss and
                    ' the two test temperatures.
                    Case 2
                        .Qtest = Rd("Ss")
                        .thetaTestS = Rd("ds")
                        .thetaTestA = Rd("lambdaS")
                End Select
                .thetaS = Rd("thetaS")
                .bUbic = Rd("bUbic")
                ' IDnonRisc is optional; if the column is missing the tank keeps its default.
                Try
                    s.IDnonRisc = Rd("IDnonRisc")
                Catch ex As Exception

                End Try

                With s
                    ' IDnonRisc is a 1-based unheated-zone number. A valid value copies that
                    ' zone's Btr after CalcBtr; anything else is reset to 0. For example, with 3
                    ' unheated zones an ID of 4 becomes 0 and bTr is left unchanged.
                    If .IDnonRisc > 0 And .IDnonRisc <= edif.zoneU.Count Then
                        edif.CalcBtr(.IDnonRisc - 1) ' in teoria dovrebbe essere già stato fatto grazie all'ordinamento in SQL, ma nell'edificio c'è un elenco zoneU con gli IDnonRisc 0-based
                        .bTr = edif.zoneU(.IDnonRisc - 1).Btr
                    Else
                        .IDnonRisc = 0
                    End If
                End With
                i = Rd("IDimp")
                If i = 0 Then i = 1
                ' A tank whose bServizio is not 0, 1 or 3 is read but added to no plant.
                Select Case s.bServizio
                    Case 0
                        edif.impRisc(i - 1).accumulo.serbatoi.Add(s)
                    Case 1 'acqua calda sanitaria
                        ' A hot water tank in mode 3 is stored as mode 0, and its Kboll is already
                        ' read. The hot water storage is also flagged with Bassente = 1.
                        If s.BcalcKboll = 3 Then
                            s.BcalcKboll = 0
                            edif.impAcs(i - 1).accumulo.Bassente = 1
                        End If
                        edif.impAcs(i - 1).accumulo.serbatoi.Add(s)
                    Case 3 'raffrescamento
                        edif.impRaffr(i - 1).accumulo.serbatoi.Add(s)
                End Select
            End With
        End While
        Rd.Close()

    End Sub
    ''' <summary>
    ''' OleDb variant. Each distrib row is passed to the matching ClsDistribuzione, then circuits
    ''' and auxiliaries are loaded. Finally the simplified-calculation settings are copied onto the
    ''' heating plants' water circuits.
    ''' </summary>
    Private Sub ApriDistr(cnn As OleDb.OleDbConnection)
        Dim cmd As New OleDb.OleDbCommand("SELECT * FROM distrib ORDER BY bServizio, IDimp, tipoDistr", cnn)
        Dim Rd As OleDb.OleDbDataReader
        Try
            ' If the query fails, the message is shown and nothing after it runs, including
            ' circuits and auxiliaries.
            Rd = cmd.ExecuteReader

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        ' If reading IDimp fails, i keeps the previous row's plant number, starting from 1.
        Dim i As Integer = 1
        If Not (Rd Is Nothing) Then
            Dim j As Byte
            Dim k As Byte
            While Rd.Read
                Try
                    i = Rd("IDimp")
                Catch ex As Exception
                End Try
                If i = 0 Then i = 1
                Dim imp As ClsImpianto
                Try
                    j = Rd("bServizio")
                Catch ex As Exception
                    j = 0
                End Try
                ' tipoDistr selects the subsystem: 1 distrUtenza, 2 distrComune, 3 distrPrim, 4
                ' distrGener, and any other value falls back to distrUtenza.
                k = Rd("tipoDistr")

                Select Case j
                    Case 1
                        If i <= edif.impAcs.Count Then
                            imp = edif.impAcs(i - 1)
                        Else
                            imp = Nothing
                        End If
                    Case 3
                        If i <= edif.impRaffr.Count Then
                            imp = edif.impRaffr(i - 1)
                        Else
                            imp = Nothing
                        End If
                    Case Else
                        If i <= edif.impRisc.Count Then
                            imp = edif.impRisc(i - 1)
                        Else
                            imp = Nothing
                        End If
                End Select
                ' A row pointing past the plant list ends the whole method, so ApriCircuiti,
                ' ApriAuxDistr and the circuit copy below are skipped as well.
                If imp Is Nothing Then
                    Rd.Close()
                    Exit Sub
                End If

                Dim distr As ClsDistribuzione
                Select Case k
                    Case 1
                        distr = imp.distrUtenza
                    Case 2
                        distr = imp.distrComune
                    Case 3
                        distr = imp.distrPrim
                    Case 4
                        distr = imp.distrGener
                    Case Else
                        distr = imp.distrUtenza
                End Select


                distr.Apri(Rd)

                Try

                    ' Setting Value beyond the progress bar's range throws, and that failure is
                    ' ignored.
                    FrmMainLeto.prgSalva.Value += 1

                Catch ex As Exception
                End Try
                ' Lets the form repaint and process input while rows are read.
                Application.DoEvents()


            End While
            Rd.Close()
        End If
        ApriCircuiti(cnn)
        ApriAuxDistr(cnn)
        ' Only heating plants are processed. The copy happens only when the user distribution uses
        ' simplified mode 1, has Posiz above 0 and has a non-empty Isol.
        For Each imp In edif.impRisc
            If imp.distrUtenza.BcalcSempl = 1 AndAlso imp.distrUtenza.Posiz > 0 And imp.distrUtenza.Isol <> "" Then
                For Each c In imp.distrUtenza.circAcqua
                    c.TipoImp = imp.distrUtenza.TipoImp
                    c.Piani = imp.distrUtenza.Piani
                    c.Posiz = imp.distrUtenza.Posiz
                    c.Isol = imp.distrUtenza.Isol
                Next
            End If
        Next

    End Sub
    ''' <summary>
    ''' OleDb variant. Each row builds a ClsAuxDistr that loads itself. Hot water rows always go to
    ''' auxW, while cooling and heating rows go to auxA when Baria is 1 and to auxW otherwise.
    ''' </summary>
    Private Sub ApriAuxDistr(cnn As OleDb.OleDbConnection)
        Dim cmd As New OleDb.OleDbCommand("Select * FROM auxDistr ORDER BY bServizio, IDimp, IDaux", cnn)
        Dim Rd As OleDb.OleDbDataReader = cmd.ExecuteReader
        While Rd.Read
            ' IDimp is used as stored, without the 0-to-1 mapping done by the other readers.
            Dim ip As Integer = Rd("IDimp")
            Dim bServ As Byte = Rd("bServizio")
            Dim bAria As Byte = Rd("bAria")
            Dim l As New ClsAuxDistr(bAria)
            l.Apri(Rd)
            Select Case bServ
                Case 1
                    ' Hot water and cooling adds are wrapped so that a bad plant number drops only
                    ' that row. The heating branch is not wrapped, so its index errors reach the
                    ' caller.
                    Try
                        edif.impAcs(ip - 1).distrGener.auxW.Add(l)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        With edif.impRaffr(ip - 1)
                            If l.Baria = 1 Then
                                .distrGener.auxA.Add(l)
                            Else
                                .distrGener.auxW.Add(l)
                            End If
                        End With
                    Catch ex As Exception
                    End Try
                Case Else
                    With edif.impRisc(ip - 1)

                        If l.Baria = 1 Then
                            .distrGener.auxA.Add(l)
                        Else
                            .distrGener.auxW.Add(l)
                        End If

                    End With
            End Select
            Try

                FrmMainLeto.prgSalva.Value += 1

            Catch ex As Exception
            End Try
            Application.DoEvents()

        End While
        Rd.Close()
    End Sub
    ''' <summary>
    ''' SQLite variant. Fields are set directly on the distribution instead of through distr.Apri,
    ''' and a failed ordered query is retried without ORDER BY.
    ''' </summary>
    Private Sub ApriDistr(cnn As SQLite.SQLiteConnection)
        Dim i As Integer
        Dim cmd As New SQLiteCommand("Select * FROM distrib ORDER BY IDimp", cnn)
        Dim Rd As SQLiteDataReader
        Try
            Rd = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "Select * FROM distrib"
            Rd = cmd.ExecuteReader
        End Try
        i = 1
        If Not (Rd Is Nothing) Then
            Dim j As Byte
            While Rd.Read
                Try
                    i = Rd("IDimp")
                Catch ex As Exception

                End Try
                ' As in the OleDb variant, a failed IDimp read reuses the previous row's plant
                ' number, and 0 becomes 1.
                If i = 0 Then i = 1
                Dim imp As ClsImpianto
                Try
                    j = Rd("bServizio")
                Catch ex As Exception
                    j = 0
                End Try

                Select Case j
                    Case 1
                        If i <= edif.impAcs.Count Then
                            imp = edif.impAcs(i - 1)
                        Else
                            imp = Nothing
                        End If
                    Case 3
                        If i <= edif.impRaffr.Count Then
                            imp = edif.impRaffr(i - 1)
                        Else
                            imp = Nothing
                        End If
                    Case Else
                        If i <= edif.impRisc.Count Then
                            imp = edif.impRisc(i - 1)
                        Else
                            imp = Nothing
                        End If
                End Select
                ' Unlike the OleDb variant, a missing plant only ends the row loop; the
                ' auxiliaries are still loaded below.
                If imp Is Nothing Then Exit While
                Dim j1 As Byte = Rd("tipoDistr")
                Dim distr As ClsDistribuzione
                Select Case j1
                    Case 1
                        distr = imp.distrUtenza
                    Case 2
                        distr = imp.distrComune
                    Case 3
                        distr = imp.distrPrim
                    Case 4
                        distr = imp.distrGener
                    Case Else
                        distr = imp.distrUtenza
                End Select
                With distr
                    Try
                        .BcalcSempl = Rd("bCalcSempl")
                    Catch ex As Exception
                    End Try

                    ' TipoImp and Piani are read only for simplified mode 1, and they must exist
                    ' in that case since the reads are not guarded.
                    If .BcalcSempl = 1 Then
                        .TipoImp = Rd("tipoImp")
                        .Piani = Rd("piani")
                    End If
                    Try
                        .PhiPn = Rd("PhiSc")
                    Catch ex As Exception
                    End Try

                End With

                ' Generation rows carry collection data. For a plant whose generazione has
                ' Bservizio 1, tipoColl is stored as distr.Bassente. Otherwise it sets TipoColl,
                ' Vdes and Ksc on generazione, and a missing column silently skips the remaining
                ' assignments.
                If CByte(Rd("tipoDistr")) = 4 Then 'Non cambiare momentaneamente!!!!!!!!!!!!!!!!!!!
                    With imp.generazione
                        Try
                            If .Bservizio = 1 Then
                                distr.Bassente = Rd("tipoColl")
                            Else
                                .TipoColl = Rd("tipoColl")
                                .Vdes = Rd("Vdes")
                                .Ksc = Rd("Ksc")
                            End If
                        Catch ex As Exception

                        End Try

                    End With
                End If
            End While
            Rd.Close()
        End If
        ApriAuxDistr(cnn)

    End Sub


    ''' <summary>
    ''' SQLite variant of the auxiliary loader. If the query fails, it returns quietly with no
    ''' auxiliaries.
    ''' </summary>
    Private Sub ApriAuxDistr(cnn As SQLite.SQLiteConnection)
        Dim cmd As New SQLiteCommand("Select * FROM auxDistr ORDER BY IDimp, IDaux", cnn)
        Dim Rd As SQLiteDataReader
        Try
            Rd = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try

        If Not (Rd Is Nothing) Then
            Dim numImp As Integer
            Dim bServ As Byte
            While Rd.Read
                Dim bAria As Byte
                Try
                    bAria = Rd("bAria")
                Catch ex As Exception
                    ' Files without bAria derive it from tipo minus 1. For example, tipo 2 gives
                    ' 1, which routes the device to auxA.
                    bAria = CInt(Rd("tipo")) - 1
                End Try
                Dim l As New ClsAuxDistr(bAria)
                With l
                    .descr = Rd("descr").ToString
                    .bFunz = Rd("bFunz")
                    Try
                        .bTipo = Rd("bTipo")
                    Catch ex As Exception
                    End Try
                    Try
                        .IndGen = Rd("indGen")
                    Catch ex As Exception

                    End Try
                    .V = Rd("V")
                    .H = Rd("H")
                    Try
                        .BcalcW = Rd("bCalcW")
                    Catch ex As Exception
                    End Try

                    .Btrifase = Rd("bTrifase")
                    .TV = Rd("TV")
                    .I = Rd("I")
                    .AngPhi = Rd("angPhi")
                    .Eta = Rd("eta")
                    Try
                        .Waux = Rd("Waux")
                    Catch ex As Exception
                    End Try
                    Try
                        .PhiSc = Rd("PhiSc")
                    Catch ex As Exception

                    End Try
                    Try
                        ' numImp is declared outside the loop, so a failed read keeps the previous
                        ' row's value. On the first row it stays 0 and is then mapped to 1.
                        numImp = Rd("IDimp")
                    Catch ex As Exception

                    End Try


                    If numImp = 0 Then numImp = 1
                    Try
                        bServ = Rd("bServizio")
                    Catch ex As Exception
                        bServ = 0
                    End Try
                    ' Routing matches the OleDb variant: hot water always goes to auxW, and
                    ' cooling and heating split on Baria. Only the heating branch lets an invalid
                    ' plant number throw.
                    Select Case bServ
                        Case 1
                            Try
                                edif.impAcs(numImp - 1).distrGener.auxW.Add(l)
                            Catch ex As Exception
                            End Try
                        Case 3
                            Try
                                With edif.impRaffr(numImp - 1)
                                    If l.Baria = 1 Then
                                        .distrGener.auxA.Add(l)
                                    Else
                                        .distrGener.auxW.Add(l)
                                    End If
                                End With
                            Catch ex As Exception
                            End Try
                        Case Else
                            With edif.impRisc(numImp - 1)

                                If l.Baria = 1 Then
                                    .distrGener.auxA.Add(l)
                                Else
                                    .distrGener.auxW.Add(l)
                                End If

                            End With
                    End Select
                End With

            End While
            Rd.Close()

        End If

    End Sub


#End Region

End Class
