' Loads the building's plant systems and transport equipment from a project database into the
' shared edif object. Each loader has one overload for SQLite connections and one for OleDb
' connections. ApriImpianti reads the plant rows and routes each one by its bServizio code into
' the heating, DHW or cooling lists, or into the single ventilation, lighting or transport slot.
' It then fills each zone's per-plant heating maximum matrix through ApriMaxImpRisc. ApriTrasporto
' loads lifts and escalators, flags the zones each one serves and recomputes its power. ApriCald
' fills one boiler from the caldaie table. Zones in edif.zoneH must be loaded first, because
' per-zone lists are sized from them.
Imports System.Data.SQLite
Imports torvemex.base.ZenvozoUtil

Partial Public Class ClsProgLeto
    Inherits torvemex.base.ClsProg

#Region "Apertura e salvataggio"

    Private Sub ApriCald(cnn As SQLiteConnection, IDimp As Integer,
                         IDgen As Integer,
                         cald As ClsCaldaia)
        ' The first query also filters on bServizio. If that column is absent, ExecuteReader
        ' throws and the query is retried with only IDimp and ID. If the retry also fails, the
        ' exception leaves the method.
        Dim comm As New SQLiteCommand("Select * FROM caldaie WHERE IDimp=" & IDimp & " And ID  = " & IDgen & " And bServizio=" & cald.Bservizio, cnn)
        Dim ds As SQLiteDataReader
        Try
            ds = comm.ExecuteReader
        Catch ex As Exception
            comm.CommandText = "Select * FROM caldaie WHERE IDimp=" & IDimp & " And ID  = " & IDgen
            ds = comm.ExecuteReader
        End Try
        With cald
            If ds IsNot Nothing Then
                If ds.HasRows Then
                    ' Only the first matching row is read; any further rows are ignored.
                    ds.Read()

                    ' TipoCalc chooses which group of columns is loaded. Any value other than 1, 2
                    ' or 3 leaves cald untouched.
                    Select Case .TipoCalc
                        Case 1
                            .F2 = ds("F2")
                            .F3 = ds("F3")
                            .F4 = ds("F4")
                            .F5 = ds("F5")
                            .F6 = ds("F6")
                            .F7 = ds("F7")
                            .Dt = ds("DT")
                            .Bpo = ds("bPo")
                            .BcalcPhiProg = ds("bCalcPhiProg")
                            .PhiProg = ds("PhiProg")
                            .P1gnEnv = ds("P1gnEnv")
                        Case 2
                            .PhiPint = ds("PhiPint")
                            .EtaPn = ds("etaGnPn")
                            .EtaPint = ds("etaGnPint")
                            .PhiLP0 = ds("PhiGnLP0")
                            .WauxPn = ds("WauxPn")
                            .WauxPint = ds("WauxPint")
                            .WauxP0 = ds("WauxP0")
                        Case 3
                            .TipoAria = ds("tipoAria")
                            .TipoCam = ds("tipoCam")
                            .IndMgn = ds("indMgn")
                            .BcircPerm = ds("bCirc")
                            .IndIsol = ds("indIsol")
                            .P1chOn = ds("P1chOn")
                            .P1chOff = ds("P1chOff")
                            .P1gnEnv = ds("P1gnEnv")
                            .KgnEnv = ds("kGnEnv")
                            .Wbr = ds("WauxPn")
                            .Waf = ds("WauxPint")
                            .Bmult = ds("bMult")
                            .Bcond = ds("bCond")
                            ' Condensing-flue columns are read only when Bcond is 1. The
                            ' minimum-load variants also need Bmult to be 1.
                            If .Bcond = 1 Then
                                .HUMair = ds("HUMair")
                                .HUMfl = ds("HUMfl")
                                .DeltaThetaWfl = ds("DeltaWfl")
                                .O2flDry = ds("O2flDry")
                                If .Bmult = 1 Then
                                    .DeltaThetaWflmin = ds("DeltaWflMin")
                                    .O2flDryMin = ds("O2flDryMin")
                                End If
                            End If
                            If .Bmult = 1 Then
                                .Brisc = ds("bRisc")
                                .PhiCnMin = ds("PhiCnMin")
                                .P1chOnMin = ds("P1chOnMin")
                                .WbrMin = ds("WauxP0")
                            End If
                    End Select
                End If
                ds.Close()
            End If

        End With
    End Sub

    ''' <summary>
    ''' Rows are ordered by bServizio, then IDimp. Plants of the same service therefore enter their
    ''' list in IDimp order, and the position in impRisc is what ApriMaxImpRisc indexes.
    ''' </summary>
    Private Sub ApriImpianti(cnn As OleDb.OleDbConnection)
        Dim comm As New OleDb.OleDbCommand("", cnn)
        comm.CommandText = "Select * FROM impianti ORDER BY bServizio, IDimp"
        Dim ds As OleDb.OleDbDataReader
        Try
            ds = comm.ExecuteReader
        Catch ex As Exception
            ' If the table cannot be read, the method returns with edif unchanged and the max
            ' matrix is not rebuilt.
            Exit Sub
        End Try

        Dim bserv As Byte
        While ds.Read()
            Try
                ' A missing or unreadable bServizio value falls back to 0, so the row is treated
                ' as a heating plant.
                bserv = ds("bServizio")
            Catch ex As Exception
                bserv = 0
            End Try
            Dim imp As New ClsImpianto(bserv)
            imp.Apri(ds)
            Select Case bserv
                ' Codes 0 and 2 both go to the heating list. Codes 4 to 6 fill single slots, so a
                ' later row overwrites an earlier one. Any other code builds a plant that is then
                ' discarded.
                Case 0, 2
                    edif.impRisc.Add(imp)
                Case 1
                    edif.impAcs.Add(imp)
                Case 3
                    edif.impRaffr.Add(imp)
                Case 4
                    edif.impVent = imp
                Case 5
                    edif.impIll = imp
                Case 6
                    edif.impTrasp = imp
            End Select
            Try
                ' Errors from the progress bar, such as going past its maximum, are ignored so
                ' loading continues.
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try
            Application.DoEvents()
        End While
        ds.Close()
        ' This call must follow the loop, because the matrix gets one entry per heating plant and
        ' needs the final impRisc count.
        ApriMaxImpRisc(cnn)

    End Sub

    Private Sub ApriImpianti(cnn As SQLiteConnection)
        Dim comm As New SQLiteCommand("", cnn)
        Dim ds As SQLiteDataReader
        ' versione records which table layout was found. The default of 4 means the impianti table
        ' exists.
        Dim versione As Byte = 4
        comm.CommandText = "Select * FROM impianti ORDER BY bServizio, IDimp"
        Try
            ds = comm.ExecuteReader

        Catch ex As Exception
            ' Fallback chain: impAcsRaffr marks layout 3, otherwise the acs table marks layout 2.
            ' If acs also fails, the exception propagates.
            Try
                'controllo prima che non sia il precedente 
                comm.CommandText = "Select * FROM impAcsRaffr ORDER BY bServizio, IDimp"
                ds = comm.ExecuteReader
                versione = 3
            Catch ex2 As Exception
                'si tratta di una versione 2 o 1 che non ha uso impAcsRaffr
                comm.CommandText = "Select * FROM acs ORDER BY IDimp"
                ds = comm.ExecuteReader
                versione = 2
            End Try

        End Try
        If ds IsNot Nothing Then
            Dim bserv As Byte
            While ds.Read()
                Try
                    bserv = ds("bServizio")
                Catch ex As Exception
                    bserv = 0
                End Try
                Dim imp As New ClsImpianto(bserv)
                ' descr is required. The following fields are optional, and each keeps its default
                ' when its column is missing.
                imp.descr = ds("descr").ToString
                Try
                    imp.generazione.Prior = ds("bPriorGener")
                Catch ex As Exception

                End Try
                Try
                    imp.Qve = ds("qVe")
                Catch ex As Exception

                End Try
                Try
                    imp.bNonRisc = ds("bNonRisc")
                Catch ex As Exception

                End Try
                Try
                    imp.IDimpFV = ds("IDimpFV")
                Catch ex As Exception

                End Try
                'crea i componenti per le zone: solo se impianto di riscaldam, raffr o acs
                If bserv < 4 Then
                    For i As Integer = 1 To edif.zoneH.Count
                        imp.distrUtenza.circAcqua.Add(New ClsCircuito(0))
                        'non c'è per impanti acs
                        'però imp.distrubuzione.circ1 deve esistere
                        If bserv <> 1 Then
                            imp.emiss.Add(New ClsEmissione(bserv))
                            imp.regol.Add(New ClsRegolazione(bserv))
                            imp.distrUtenza.circAria.Add(New ClsCircuito(1))
                        End If
                    Next
                End If
                Select Case bserv
                    Case 0, 2
                        edif.impRisc.Add(imp)
                    Case 1
                        edif.impAcs.Add(imp)
                    Case 3
                        edif.impRaffr.Add(imp)
                    Case 4
                        edif.impVent = imp
                    Case 5
                        edif.impIll = imp
                    Case 6
                        edif.impTrasp = imp
                End Select
            End While
            ds.Close()
            ' Older layouts without any heating plant get a default heating plant, with per-zone
            ' components built the same way as above.
            If versione < 4 And edif.impRisc.Count = 0 Then
                Dim imp As New ClsImpianto(0)
                imp.descr = "Impianto di riscaldamento"
                For i As Integer = 1 To edif.zoneH.Count
                    imp.emiss.Add(New ClsEmissione(0))
                    imp.regol.Add(New ClsRegolazione(0))
                    imp.distrUtenza.circAcqua.Add(New ClsCircuito(0))
                    imp.distrUtenza.circAria.Add(New ClsCircuito(1))
                Next
                edif.impRisc.Add(imp)
            End If
        End If
        ' For layouts before 4, each zone's matrix is reduced to a single entry of 1, giving the
        ' first heating plant the full share. Layout 4 reads the stored matrix instead.
        If versione < 4 Then
            For Each Zona As ClsZona In edif.zoneH
                'se è una versione 3 (o precedente) setta max a 1
                Zona.maxImpRisc.Clear()
                Zona.maxImpRisc.Add(1)
            Next
        Else
            ApriMaxImpRisc(cnn)
        End If
    End Sub

    ''' <summary>
    ''' The matrix is first zero-filled, one entry per heating plant in each zone. With 2 heating
    ''' plants, every zone starts as {0, 0}.
    ''' </summary>
    Private Sub ApriMaxImpRisc(cnn As SQLiteConnection)

        'scrive la matrice per ogni zona assegnando ad ogni impianto la potenza max = 0
        For Each zona As ClsZona In edif.zoneH
            zona.maxImpRisc.Clear()
            For Each imp As ClsImpianto In edif.impRisc
                zona.maxImpRisc.Add(0)
            Next
        Next
        'quindi la apre e sovrascrive: così indipendentemente che il db sia già aperto è la vera matrice
        Dim comm As New SQLiteCommand("Select * FROM maxImpRisc ORDER BY IDzona,IDimp", cnn)
        Dim ds As SQLiteDataReader = Nothing

        Try
            ds = comm.ExecuteReader
            If ds.HasRows Then
                ' Stored IDs are 1-based. A row with IDzona=2, IDimp=1 and maxRisc=1 sets
                ' zoneH(1).maxImpRisc(0) to 1.
                While ds.Read()
                    'zona sono 1...n imp sono 1...n
                    edif.zoneH(ds("IDzona") - 1).maxImpRisc(ds("IDimp") - 1) = ds("maxRisc")
                End While
            Else 'pre 4.1.3
                ' An empty table assigns the first heating plant to every zone whose BriscAssente
                ' is 0. If impRisc is empty, index 0 does not exist, and the resulting exception
                ' is absorbed below.
                For Each Zona As ClsZona In edif.zoneH
                    If Zona.BriscAssente = 0 Then
                        Zona.maxImpRisc(0) = 1
                    End If
                Next
            End If

        Catch ex As Exception

        Finally
            ' Any failure, such as a missing table or an out-of-range ID, is swallowed. This
            ' leaves the zero-filled or partly written matrix in place, and the reader is still
            ' closed.
            If ds IsNot Nothing Then ds.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same algorithm as the SQLite overload, applied to an OleDb connection, including the
    ''' zero-fill, the 1-based index conversion and the fallback for an empty table.
    ''' </summary>
    Private Sub ApriMaxImpRisc(cnn As OleDb.OleDbConnection)
        'scrive la matrice per ogni zona assegnando ad ogni impianto la potenza max = 0
        For Each zona As ClsZona In edif.zoneH
            zona.maxImpRisc.Clear()
            For Each imp As ClsImpianto In edif.impRisc
                zona.maxImpRisc.Add(0)
            Next
        Next
        'quindi la apre e sovrascrive: così indipendentemente che il db sia già aperto è la vera matrice
        Dim comm As New OleDb.OleDbCommand("Select * FROM maxImpRisc ORDER BY IDzona,IDimp", cnn)
        Dim ds As OleDb.OleDbDataReader = Nothing

        Try
            ds = comm.ExecuteReader
            If ds.HasRows Then
                While ds.Read()
                    'zona sono 1...n imp sono 1...n
                    edif.zoneH(ds("IDzona") - 1).maxImpRisc(ds("IDimp") - 1) = ds("maxRisc")
                End While
            Else 'pre 4.1.3
                For Each Zona As ClsZona In edif.zoneH
                    If Zona.BriscAssente = 0 Then
                        Zona.maxImpRisc(0) = 1
                    End If
                Next
            End If

        Catch ex As Exception

        Finally
            If ds IsNot Nothing Then ds.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lifts are read first and appended in ID order. A missing ascensori table simply skips them.
    ''' </summary>
    Private Sub ApriTrasporto(cnn As SQLiteConnection)
        Dim comm As New SQLiteCommand("Select * FROM ascensori ORDER BY ID", cnn)
        Dim ds As SQLiteDataReader
        Try
            ds = comm.ExecuteReader
        Catch ex As Exception
            ds = Nothing
        End Try
        If ds IsNot Nothing Then
            While ds.Read()
                Dim asc As New ClsTrasporto(ds("tipo").ToString)
                With asc
                    .descr = ds("descr").ToString
                    Try
                        ' anno is optional. The columns from indFreq through bManovraColl below
                        ' are required, and a missing one raises out of the method.
                        .Anno = ds("anno")
                    Catch ex As Exception

                    End Try

                    .IndFreq = ds("indFreq")
                    .Cd = ds("cd")
                    .NrFerm = ds("nrFerm")
                    .H = ds("h")
                    .P = ds("P")
                    .TipoImp = ds("tipoImp")
                    .TipoArg = ds("tipoArg")
                    .BmassaBil = ds("bMassaBil")
                    .K = ds("k")
                    .Espc = ds("Espc")
                    .IndQuadro = ds("indQuadro")
                    .Binverter = ds("bInverter") 'vers. 2.4.2
                    .TipoIll = ds("tipoIll") 'vers 2.4.2
                    .Bspegn = ds("bSpegn") 'vers 2.4.85
                    .NrImp = ds("nrImp") 'vers 2.4.85
                    .BmanovraColl = ds("bManovraColl") 'vers 2.4.85
                    Try
                        ' Eapp and Eill share one Try. If Eapp is missing, Eill is skipped too,
                        ' and both keep their defaults.
                        .Eapp = ds("Eapp") 'vers. 2.4.2
                        .Eill = ds("Eill")  'vers 2.4.2
                    Catch

                    End Try
                    .Ealtri = ds("Ealtri")
                    For i As Integer = 1 To 12
                        Try
                            ' Monthly values come from columns named "D" followed by the first
                            ' three characters of Mese(i), for months 1 to 12. A missing column
                            ' leaves that month unchanged.
                            .Dmese(i) = ds("D" & Mese(i).Substring(0, 3))
                        Catch

                        End Try
                    Next
                End With
                edif.trasporti.Add(asc)
            End While
            ds.Close()
        End If
        comm.CommandText = "Select * FROM scaleMob ORDER BY ID"
        Try
            ds = comm.ExecuteReader
        Catch ex As Exception
            ds = Nothing
        End Try
        If ds IsNot Nothing Then
            While ds.Read()
                Dim scal As New ClsTrasporto(ds("tipo").ToString)
                With scal
                    .descr = ds("descr").ToString
                    Try
                        .Anno = ds("anno")
                    Catch ex As Exception

                    End Try

                    .IndFreq = ds("indFreq")
                    .Cd = ds("cd")
                    .Tattesa = ds("tattesa")
                    .Tauto = ds("tauto")
                    .Tbv = ds("tbv")
                    .Tav = ds("tav")
                    .Binclin = ds("bInclin")
                    .H = ds("H")
                    .Alpha = ds("alpha")
                    .L = ds("L")
                    .Ealtri = ds("Ealtri")
                    For i As Integer = 1 To 12
                        Try
                            .Dmese(i) = ds("D" & Mese(i).Substring(0, 3))
                        Catch

                        End Try
                    Next
                End With
                ' Escalators are placed by ID across the combined list. With 2 lifts loaded, ID=1
                ' is inserted at index 0 and shifts the lifts down, while ID=5 is appended. An ID
                ' below 1 makes Insert throw.
                Dim ID As Integer = ds("ID")
                If ID <= edif.trasporti.Count Then
                    edif.trasporti.Insert(ID - 1, scal)
                Else
                    edif.trasporti.Add(scal)
                End If

            End While
            ds.Close()
        End If
        Try
            ' pZoneTrasp stores 1-based transport and zone indices, converted here to 0-based.
            ' Because the whole block shares one Try, a missing table or a bad index also skips
            ' every CalcPtrasp call.
            comm.CommandText = "Select * FROM pZoneTrasp ORDER BY indTrasp,indZonaH"
            ds = comm.ExecuteReader
            While ds.Read()
                edif.trasporti(ds("indTrasp") - 1).bZona(ds("indZonaH") - 1) = 1
            End While
            ds.Close()
            For i As Integer = 1 To edif.trasporti.Count
                ' CalcPtrasp receives the 1-based position. It runs only after all zone flags are
                ' set, so each transport's power uses its complete zone list.
                edif.CalcPtrasp(i)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each row is parsed by ClsTrasporto.Apri. Unlike the SQLite overload, escalators are always
    ''' appended after the lifts rather than positioned by ID.
    ''' </summary>
    Private Sub ApriTrasporto(cnn As OleDb.OleDbConnection)
        Dim comm As New OleDb.OleDbCommand("Select * FROM ascensori ORDER BY ID", cnn)
        Dim ds As OleDb.OleDbDataReader

        Try
            ds = comm.ExecuteReader
        Catch ex As Exception
            ds = Nothing
        End Try
        If Not ds Is Nothing Then
            While ds.Read()

                Dim asc As New ClsTrasporto(ds("tipo").ToString)
                asc.Apri(ds)
                edif.trasporti.Add(asc)
                Try
                    ' Progress bar errors are ignored, as in ApriImpianti, and DoEvents keeps the
                    ' form responsive during long loads.
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception

                End Try
                Application.DoEvents()
            End While
            ds.Close()
        End If
        comm.CommandText = "Select * FROM scaleMob ORDER BY ID"
        Try
            ds = comm.ExecuteReader
        Catch ex As Exception
            ds = Nothing
        End Try
        If Not ds Is Nothing Then
            While ds.Read()

                Dim scal As New ClsTrasporto(ds("tipo").ToString)
                scal.Apri(ds)
                edif.trasporti.Add(scal)
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception

                End Try
                Application.DoEvents()
            End While
            ds.Close()
        End If
        Try
            comm.CommandText = "Select * FROM pZoneTrasp ORDER BY indTrasp,indZonaH"
            ds = comm.ExecuteReader
            While ds.Read()
                ' Same zone flagging and power recomputation as the SQLite overload. Any error
                ' here silently skips the remaining steps.
                edif.trasporti(ds("indTrasp") - 1).bZona(ds("indZonaH") - 1) = 1
            End While
            ds.Close()
            For i As Integer = 1 To edif.trasporti.Count
                edif.CalcPtrasp(i)
            Next
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
