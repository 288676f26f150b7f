' Loads the building model edif from a project database: photovoltaic plants and panels,
' generation subsystems and generators, storage tanks, air handling units with heat recovery, and
' per-zone emission and regulation data. Most rows are attached by 1-based keys such as IDimp or
' IDzona used as list index minus one, so the plant lists impRisc, impRaffr and impAcs and the
' zones in zoneH must already be filled before these routines run. Each row loop bumps the shared
' progress bar FrmMainLeto.prgSalva and calls Application.DoEvents so the window stays responsive.
' When the database holds no building-level generator or emitter lists, they are rebuilt from the
' per-plant objects, skipping entries whose descr is already present.
Imports System.Data.OleDb
Imports System.Data.SQLite

Partial Public Class ClsProgLeto
    Inherits torvemex.base.ClsProg

#Region "CaricaDB"

#End Region

#Region "Apri_Fotovoltaico"
    ''' <summary>
    ''' OleDb loader: reads every fotovolt row into a new ClsFotovolt, then attaches each
    ''' fotovoltPann row to the plant at position ID - 1, and finally calls Calcola on every plant
    ''' once all its panels are in place.
    ''' </summary>
    Private Sub ApriFotovolt(cnn As OleDbConnection)
        Dim cmd As OleDbCommand
        Dim rec As OleDbDataReader
        Dim Nfv As Integer, nPann As Integer
        Dim impF As ClsFotovolt
        Dim pann As ClsPannelloFV

        ' ORDER BY ID keeps plant order equal to ID order, which the panel pass relies on when it
        ' indexes edif.Fotovolt with ID - 1.
        cmd = New OleDbCommand("Select * FROM fotovolt ORDER BY ID", cnn)
        ' A failing query, for example when the table is absent, leaves rec as Nothing and the
        ' plant pass is skipped instead of raising.
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception
            rec = Nothing
        End Try

        Nfv = 0
        If rec IsNot Nothing Then
            While rec.Read
                Nfv += 1
                impF = New ClsFotovolt
                impF.Apri(rec)
                edif.Fotovolt.Add(impF)
                ' Setting ProgressBar.Value above Maximum throws, so each increment is wrapped and
                ' an overflowing count is ignored.
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception
                End Try
                Application.DoEvents()
            End While
            ' The reader must be closed before cmd runs the panel query, because an OleDb
            ' connection allows only one open reader at a time.
            rec.Close()
        End If

        ' Sorting by ID, then nr, adds panels to each plant in nr order.
        cmd.CommandText = "Select * FROM fotovoltPann ORDER BY ID,nr"
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception
            rec = Nothing
        End Try

        If rec IsNot Nothing Then
            While rec.Read
                nPann = rec("ID")
                Nfv = rec("nr")
                pann = New ClsPannelloFV
                pann.Apri(rec)
                ' A panel row with ID 2 goes to edif.Fotovolt(1), the second plant read above.
                edif.Fotovolt(nPann - 1).pannelli.Add(pann)
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception
                End Try
                Application.DoEvents()
            End While
            rec.Close()
        End If
        ' Calcola runs only after both passes, so each plant sees its complete panel list.
        For Each fot As ClsFotovolt In edif.Fotovolt
            fot.Calcola()
        Next
    End Sub
    ''' <summary>
    ''' SQLite loader: the fotovolt query is used only to count rows, and the i-th plant (1-based)
    ''' is loaded by ClsFotovolt.Apri from the connection and its own index. This overload reads no
    ''' separate panel table here and does not call Calcola.
    ''' </summary>
    Private Sub ApriFotovolt(cnn As SQLiteConnection)
        Dim cmd As SQLiteCommand
        Dim rec As SQLiteDataReader
        Dim i As Integer
        Dim impF As ClsFotovolt

        cmd = New SQLiteCommand("Select * FROM fotovolt ORDER BY ID", cnn)
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception
            rec = Nothing
        End Try

        i = 0
        If rec IsNot Nothing Then
            While rec.Read
                i += 1
                impF = New ClsFotovolt
                impF.Apri(cnn, i)
                edif.Fotovolt.Add(impF)
            End While
            rec.Close()
        End If

    End Sub

    ''' <summary>
    ''' Returns a constant chosen first by bAnno and, for any bAnno other than 0 or 1, by bNuovo.
    ''' For example, bAnno = 2 with bNuovo = 1 gives 20, and bAnno = 2 with bNuovo = 0 gives 40.
    ''' </summary>
    Public Function Kfv(bAnno As Byte, bNuovo As Byte) As Double
        Select Case bAnno
            Case 0
                Return 65
            Case 1
                Return 50
            Case Else
                If bNuovo = 1 Then
                    Return 20
                Else
                    Return 40
                End If
        End Select
    End Function
#End Region

#Region "Apri_Generaz. Terminale"
    ''' <summary>
    ''' Reads the generaz settings for each plant's generation subsystem, then builds the generator
    ''' objects from generatori. Afterwards it fills any empty building-level generator list from
    ''' the plants' generators.
    ''' </summary>
    Private Sub ApriGener(cnn As OleDbConnection)
        Dim cmd As OleDbCommand
        Dim rec As OleDbDataReader

        Dim qGen As String
        Dim iImpianto As Integer
        Dim bServ As Byte
        Dim gen As ClsGenerazione
        Dim genAltri As List(Of ClsGeneratore)
        Dim cat As Integer, iGen As Integer

        cmd = New OleDbCommand("SELECT * FROM generaz ORDER BY bServizio,IDimp", cnn)
        ' Unlike the photovoltaic loader, there is no Try here, so a failing query propagates to
        ' the caller.
        rec = cmd.ExecuteReader

        While rec.Read
            bServ = rec("bServizio")
            iImpianto = rec("IDimp")

            ' bServizio 1 selects impAcs and 3 selects impRaffr. Any other value, such as 0 or 2,
            ' selects impRisc.
            Select Case bServ
                Case 1
                    gen = edif.impAcs(iImpianto - 1).generazione
                Case 3
                    gen = edif.impRaffr(iImpianto - 1).generazione
                Case Else
                    gen = edif.impRisc(iImpianto - 1).generazione
            End Select

            ' Prior gets its own Try, so a missing bPriorGener column does not block the following
            ' fields.
            Try
                gen.Prior = rec("bPriorGener")
            Catch ex As Exception
            End Try
            ' These three fields share one Try: if reading tipoColl fails, Vdes and Ksc keep their
            ' previous values.
            Try
                gen.TipoColl = rec("tipoColl")
                gen.Vdes = rec("Vdes")
                gen.Ksc = rec("Ksc")
            Catch ex As Exception
            End Try

            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception
            End Try
            Application.DoEvents()
        End While
        rec.Close()


        genAltri = New List(Of ClsGeneratore)

        qGen = "SELECT * FROM generatori ORDER BY IDimp,ID"
        cmd.CommandText = qGen
        rec = cmd.ExecuteReader
        If rec IsNot Nothing Then
            While rec.Read
                'Leggo Servizio
                bServ = rec("bServizio")

                'Leggo parametri Generatore
                iImpianto = rec("IDimp")
                ' IDimp = 0 marks a building-level generator that goes into edif.GenAcs, GenRaffr
                ' or GenRisc. Any other value points to the generators of plant IDimp - 1 of that
                ' service.
                Select Case bServ
                    Case 1
                        If iImpianto = 0 Then
                            genAltri = edif.GenAcs
                        Else
                            genAltri = edif.impAcs(iImpianto - 1).generazione.generatori
                        End If
                    Case 3
                        If iImpianto = 0 Then
                            genAltri = edif.GenRaffr
                        Else
                            genAltri = edif.impRaffr(iImpianto - 1).generazione.generatori
                        End If
                    Case Else
                        If iImpianto = 0 Then
                            genAltri = edif.GenRisc
                        Else
                            genAltri = edif.impRisc(iImpianto - 1).generazione.generatori
                        End If
                End Select

                cat = rec("catGen")
                iGen = rec("ID")
                ' catGen selects the generator class. Most classes load their own parameters from
                ' the connection using plant number and generator ID. A catGen value not listed
                ' here adds nothing, but the progress bar still advances.
                Select Case cat
                    Case 1
                        Dim caldaia As New ClsCaldaia(bServ)
                        caldaia.Apri(cnn, iImpianto, iGen, 0)
                        genAltri.Add(caldaia)

                    Case 2 'Pompe di calore
                        ' Cooling heat pumps (bServ 3) use ClsPompaC, and all other services use
                        ' ClsPompaH built with the service code.
                        If bServ = 3 Then
                            Dim GP As New ClsPompaC
                            GP.Apri(cnn, iImpianto, iGen)
                            genAltri.Add(GP)
                        Else
                            Dim GP As New ClsPompaH(bServ)
                            GP.Apri(cnn, iImpianto, iGen)
                            genAltri.Add(GP)
                        End If

                    Case 3
                        Dim biomasse As New ClsBiomasse(bServ)
                        biomasse.Apri(cnn, iImpianto, iGen)
                        genAltri.Add(biomasse)

                    Case 4
                        Dim cogen As New ClsCogeneratore(bServ)
                        cogen.Apri(cnn, iImpianto, iGen)
                        genAltri.Add(cogen)

                    Case 5
                        Dim telerisc As New ClsTelerisc(bServ)
                        telerisc.Apri(cnn, iImpianto, iGen)
                        genAltri.Add(telerisc)

                    Case 6
                        Dim solTerm As New ClsSolTerm(bServ)
                        solTerm.Apri(cnn, iImpianto, iGen)
                        genAltri.Add(solTerm)

                    Case 7
                        Dim sEmDir As New ClsEmissDir ' Emissione diretta
                        sEmDir.Apri(cnn, iImpianto, iGen)
                        genAltri.Add(sEmDir)

                    Case -1
                        Dim sAcs As New ClsScaldaAcqua
                        sAcs.Apri(cnn, iImpianto, iGen)
                        genAltri.Add(sAcs)

                    ' catGen 0 creates a plain ClsGeneratore from the row itself rather than
                    ' through Apri.
                    Case 0
                        Dim NCHsub As New ClsGeneratore(1)
                        NCHsub.TipoGen = rec("tipoGen")
                        NCHsub.TipoCalc = rec("tipoCalc")
                        ' If indImpH or indGenH cannot be read, both fall back to tipoCalc and
                        ' tipoGen. Note that IndImpH is assigned first, so it may already be set
                        ' when IndGenH fails.
                        Try
                            NCHsub.IndImpH = rec("indImpH")
                            NCHsub.IndGenH = rec("indGenH")
                        Catch ex As Exception
                            NCHsub.IndImpH = NCHsub.TipoCalc
                            NCHsub.IndGenH = NCHsub.TipoGen
                        End Try
                        NCHsub.IndCombust = -1
                        genAltri.Add(NCHsub)
                End Select
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception
                End Try
                Application.DoEvents()
            End While
            rec.Close()
        End If

        ' The three blocks below run only when the database gave no building-level list for that
        ' service. Each block copies clones of the plant generators, skipping one whose descr
        ' matches an entry already collected.
        Dim OkGen As Boolean = False
        If edif.GenRisc.Count = 0 Then
            For Each imp As ClsImpianto In edif.impRisc
                For Each g As ClsGeneratore In imp.generazione.generatori
                    OkGen = False
                    For Each genRc As ClsGeneratore In edif.GenRisc
                        If genRc.descr = g.descr Then
                            OkGen = True
                            Exit For
                        End If
                    Next
                    If Not OkGen Then edif.GenRisc.Add(g.Clone)
                Next
            Next
            ' After rebuilding the heating list, any generator with Bservizio 2 is set to 0.
            For Each g As ClsGeneratore In edif.GenRisc
                If g.Bservizio = 2 Then g.Bservizio = 0
            Next
        End If

        If edif.GenRaffr.Count = 0 Then
            For Each imp As ClsImpianto In edif.impRaffr
                For Each g As ClsGeneratore In imp.generazione.generatori
                    OkGen = False
                    For Each genRc As ClsGeneratore In edif.GenRaffr
                        If genRc.descr = g.descr Then
                            OkGen = True
                            Exit For
                        End If
                    Next
                    If Not OkGen Then edif.GenRaffr.Add(g.Clone)
                Next
            Next
        End If

        If edif.GenAcs.Count = 0 Then
            For Each imp As ClsImpianto In edif.impAcs
                For Each g As ClsGeneratore In imp.generazione.generatori
                    ' Generators with an empty descr are skipped here. An ACS generator is also
                    ' left out when a heating generator in edif.GenRisc has the same descr,
                    ' because the search runs over GenRisc and not over GenAcs.
                    If g.descr <> "" Then
                        OkGen = False
                        For Each genRc As ClsGeneratore In edif.GenRisc 'Generatori Riscaldamento
                            If genRc.descr = g.descr Then
                                OkGen = True
                                Exit For
                            End If
                        Next
                        If Not OkGen Then edif.GenAcs.Add(g.Clone)
                    End If
                Next
            Next
        End If
    End Sub
#End Region 'Apri_Generaz. Terminale

#Region "Apri_Accumulo"
    ''' <summary>
    ''' Builds one ClsSerbatoio per accum row and appends it to the storage of plant IDimp - 1 for
    ''' the row's service. A plant can receive several tanks because rows are sorted by ID within
    ''' each plant.
    ''' </summary>
    Private Sub ApriAccum(cnn As OleDbConnection)
        Dim cmdAcc As OleDbCommand
        Dim recAccumulo As OleDbDataReader
        Dim iImpianto As Integer
        Dim bServ As Byte
        Dim rSerb As ClsSerbatoio
        Dim rAcc As ClsAccumulo

        cmdAcc = New OleDbCommand("SELECT * FROM accum ORDER BY bServizio,IDimp, ID", cnn)
        recAccumulo = cmdAcc.ExecuteReader

        While recAccumulo.Read
            'Leggo parametri accumulo
            bServ = recAccumulo("bServizio")
            iImpianto = recAccumulo("IDimp")

            'Creo serbatoio
            rSerb = New ClsSerbatoio(bServ)
            rSerb.Apri(recAccumulo)

            Select Case bServ
                Case 1
                    rAcc = edif.impAcs(iImpianto - 1).accumulo
                Case 3
                    rAcc = edif.impRaffr(iImpianto - 1).accumulo
                Case Else
                    rAcc = edif.impRisc(iImpianto - 1).accumulo
            End Select

            ' A hot-water tank with BcalcKboll = 3 is stored with BcalcKboll 0, and its storage is
            ' flagged with Bassente = 1.
            If bServ = 1 AndAlso rSerb.BcalcKboll = 3 Then
                rSerb.BcalcKboll = 0
                rAcc.Bassente = 1
            End If

            rAcc.serbatoi.Add(rSerb)
            ' CalcQin runs after each tank is added, so the value left on a storage reflects all
            ' of its tanks once its last row is read.
            rAcc.CalcQin()
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception
            End Try
            Application.DoEvents()
        End While
        recAccumulo.Close()
    End Sub
#End Region 'Apri_Accumulo

#Region "Apri_UTA"
    ''' <summary>
    ''' Loads each heating plant's air handling unit from uta, then its heat recovery section from
    ''' recup. Supply temperatures are computed only after both tables are in.
    ''' </summary>
    Private Sub ApriUta(cnn As OleDbConnection)
        Dim cmd As OleDbCommand
        Dim rec As OleDbDataReader
        Dim impRisc As Integer

        cmd = New OleDbCommand("SELECT * FROM uta ORDER BY IDimp", cnn)
        rec = cmd.ExecuteReader

        While rec.Read
            'Leggo UTA
            impRisc = rec("IDimp")
            edif.impRisc(impRisc - 1).uta.Apri(rec)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception
            End Try
            Application.DoEvents()
        End While
        rec.Close()

        cmd.CommandText = "SELECT * FROM recup ORDER BY ID"
        rec = cmd.ExecuteReader
        While rec.Read
            'Leggo recupero
            impRisc = rec("ID")
            edif.impRisc(impRisc - 1).uta.rec.Apri(rec)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception
            End Try
            Application.DoEvents()
        End While
        rec.Close()

        ' CalcThetaSupVent takes a 1-based zone number, so the loop runs from 1 to the zone count.
        For i As Integer = 1 To edif.zoneH.Count
            edif.CalcThetaSupVent(i)
        Next
    End Sub
#End Region 'Apri_UTA

#Region "Apri_Emissione"
    ''' <summary>
    ''' Gives every heating and cooling plant one default emission and one regulation per zone, then
    ''' overwrites them from emiss and regol. Finally it loads or rebuilds the building-level
    ''' emitter lists.
    ''' </summary>
    Private Sub ApriErog(cnn As OleDbConnection)
        ' This prefill is what makes emiss(ipZ - 1) and regol(ipZ - 1) valid indexes below.
        ' Without it, the assignments would fall outside the lists.
        For Each z As ClsZona In edif.zoneH
            For Each Imp As ClsImpianto In edif.impRisc
                Imp.emiss.Add(New ClsEmissione(0)) ' Crea emissori impianti riscaldamento
                Imp.regol.Add(New ClsRegolazione(0)) ' Crea regolazioni impianti riscaldamento
            Next
            For Each Imp As ClsImpianto In edif.impRaffr
                Imp.emiss.Add(New ClsEmissione(3)) ' Crea emissori impianti raffrescamento
                Imp.regol.Add(New ClsRegolazione(3)) ' Crea regolazioni impianti raffrescamento
            Next
        Next
        '--------------------------------------------------------------
        'Leggo Emissori e Regolazioni
        '--------------------------------------------------------------
        Dim cmd As New OleDbCommand("", cnn)
        cmd.CommandText = "SELECT * FROM emiss ORDER BY bServizio, IDimp, IDzona"
        Dim rec As OleDbDataReader = cmd.ExecuteReader
        While rec.Read
            'Leggo parametri emissione
            Dim impr As Integer = rec("IDimp")
            Dim ipZ As Integer = rec("IDzona")
            Dim bServ As Byte = rec("bServizio")
            'Leggo parametri Emissori
            Dim emss As New ClsEmissione(bServ)
            emss.Apri(rec)
            ' Rows whose zone number exceeds the current zone count are read but discarded.
            If ipZ <= edif.zoneH.Count Then
                If bServ = 3 Then 'Raffrescamento
                    ' A bad plant index, for example IDimp 0 or beyond the plant count, shows the
                    ' exception message and moves on to the next row.
                    Try
                        ' A clone is stored, so the plant holds an object separate from the
                        ' temporary emss.
                        edif.impRaffr(impr - 1).emiss(ipZ - 1) = emss.Clone
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                Else 'Riscaldamento
                    Try
                        edif.impRisc(impr - 1).emiss(ipZ - 1) = emss.Clone
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            End If
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception
            End Try
            Application.DoEvents()
        End While
        rec.Close()


        cmd.CommandText = "SELECT * FROM regol ORDER BY bServizio, IDimp, IDzona"
        rec = cmd.ExecuteReader
        While rec.Read
            'Leggo parametri regolazione
            Dim impr As Integer = rec("IDimp")
            Dim ipZ As Integer = rec("IDzona")
            Dim bServ As Byte = rec("bServizio")
            Dim regl As New ClsRegolazione(bServ)
            regl.Apri(rec)

            If ipZ <= edif.zoneH.Count Then
                If bServ = 3 Then 'Raffrescamento
                    Try
                        edif.impRaffr(impr - 1).regol(ipZ - 1) = regl.Clone
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                Else 'Riscaldamento
                    Try
                        edif.impRisc(impr - 1).regol(ipZ - 1) = regl.Clone
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            End If
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception
            End Try
            Application.DoEvents()
        End While
        rec.Close()

        cmd.CommandText = "SELECT * FROM emissProg ORDER BY ID"
        ' If emissProg cannot be queried, rec still refers to the regol reader closed above. The
        ' IsClosed test below is what skips the loop in that case.
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception
        End Try
        If rec IsNot Nothing AndAlso Not rec.IsClosed Then
            While rec.Read
                Dim bServ As Byte = rec("bServizio")
                Dim emss As New ClsEmissione(bServ)
                emss.Apri(rec)
                If bServ = 3 Then 'Raffrescamento
                    edif.EmissRaffr.Add(emss)
                Else 'Riscaldamento
                    edif.EmissRisc.Add(emss)
                End If
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception
                End Try
                Application.DoEvents()
            End While
            rec.Close()
        End If

        ' With no emitter list from emissProg, the list is built from plant emitters that have
        ' IDcat > 0 and PhiPn > 0, one per distinct descr. These are added without Clone, unlike
        ' the generators above.
        If edif.EmissRisc.Count = 0 Then
            For Each imp As ClsImpianto In edif.impRisc
                For Each emss As ClsEmissione In imp.emiss.Where(Function(x) x.IDcat > 0 And x.PhiPn > 0)
                    Dim trovato As Boolean = False
                    For Each emssRisc As ClsEmissione In edif.EmissRisc
                        If emssRisc.descr = emss.descr Then
                            trovato = True
                            Exit For
                        End If
                    Next
                    If Not trovato Then edif.EmissRisc.Add(emss)
                Next
            Next
        End If

        If edif.EmissRaffr.Count = 0 Then
            For Each imp As ClsImpianto In edif.impRaffr
                For Each emssRaffr As ClsEmissione In imp.emiss.Where(Function(x) x.IDcat > 0 And x.PhiPn > 0)
                    Dim trovato As Boolean = False
                    For Each emss As ClsEmissione In edif.EmissRaffr
                        If emss.descr = emssRaffr.descr Then
                            trovato = True
                            Exit For
                        End If
                    Next
                    If Not trovato Then edif.EmissRaffr.Add(emssRaffr)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills EmissRisc or EmissRaffr from the emiss rows that carry an emitter, adding each one
    ''' whose descr is not already in the target list. Rows with bservizio 3 go to the cooling list,
    ''' and all others go to the heating list.
    ''' </summary>
    Private Sub ApriEmissProgV(cnn As OleDbConnection)
        Dim cmd As New OleDbCommand("", cnn)
        cmd.CommandText = "SELECT * FROM emiss WHERE IDemiss > 0 ORDER BY bServizio, IDimp, IDzona"

        Dim rec As OleDbDataReader
        ' If the IDemiss filter fails, the query is retried with IDcat > 0. If that also fails,
        ' the message is shown and the method returns without changing either list.
        Try
            rec = cmd.ExecuteReader
        Catch ex As Exception
            Try
                cmd.CommandText = "SELECT * FROM emiss WHERE IDcat > 0 ORDER BY bServizio, IDimp, IDzona"
                rec = cmd.ExecuteReader

            Catch ex1 As Exception
                MessageBox.Show(ex1.Message)
                Exit Sub
            End Try
        End Try

        While rec.Read
            'Leggo parametri emissione
            Dim bServ As Byte = rec("bservizio")
            Dim emss As New ClsEmissione(bServ)
            emss.Apri(rec)
            Dim GruppoEmiss As List(Of ClsEmissione)
            If bServ = 3 Then 'Raffrescamento
                GruppoEmiss = edif.EmissRaffr
            Else 'Riscaldamento
                GruppoEmiss = edif.EmissRisc
            End If
            ' A match on descr keeps the first emitter loaded, so duplicates across plants or
            ' zones appear once.
            Dim trovato As Boolean = False
            For Each Emss1 As ClsEmissione In GruppoEmiss
                If Emss1.descr = emss.descr Then
                    trovato = True
                    Exit For
                End If
            Next
            If Not trovato Then GruppoEmiss.Add(emss)

        End While
        rec.Close()
    End Sub
#End Region 'Apri_Emissione

End Class
