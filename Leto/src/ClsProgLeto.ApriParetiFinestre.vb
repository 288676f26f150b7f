' Loads the walls and windows of a saved project from its database into the building model edif.
' Each loader works in two passes. The first pass reads the catalogue table (pareti or finestre)
' into template objects in row order. The second pass reads the placement table (parProg or
' finProg), clones the template picked by the 1-based IDprog, and adds the copy to a structure of
' a zone. That structure is chosen from the IDzona and IDstrutt codes. The OleDb overload also
' matches per-orientation rows to walls by position and moves interior partition walls, so its
' passes must run in the order written.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports torvemex.base

''' <summary> classe che comprende tutti gli elementi da inserire nel file di salvataggio</summary>
Partial Public Class ClsProgLeto
    Inherits ClsProg

#Region "Elementi di salvataggio"
#End Region

#Region "Metodi"
    ''' <summary>
    ''' Walls go into edif.ParProg in pareti row order, so in the next pass IDprog n addresses
    ''' ParProg(n - 1).
    ''' </summary>
    Private Sub ApriPareti(cnn As OleDbConnection)

        Dim cmdPar As New OleDbCommand("SELECT * FROM pareti ORDER BY IDpar", cnn)
        Dim dtr As OleDbDataReader = cmdPar.ExecuteReader
        Dim ipar As Integer
        Dim par As ClsPareteLeto, Zona As ClsZona, Strutt As ClsStrutt

        If Not dtr Is Nothing Then
            While dtr.Read
                par = New ClsPareteLeto(Clima)
                ipar = dtr("IDpar")
                par.Apri(dtr)
                ' Each optional column has its own Try, so a missing or unconvertible column
                ' leaves that property at its current value without stopping the load.
                Try
                    par.SupEst.IndCol = dtr("indCol")
                Catch ex As Exception
                End Try
                Try
                    par.SupEst.Alpha = dtr("alpha")
                Catch ex As Exception
                End Try
                Try
                    par.SupEst.bIrr = dtr("bIrr")
                Catch ex As Exception
                    ' If the column cannot be assigned directly, it is read as a byte, where 1
                    ' means True and any other value means False.
                    Try : par.SupEst.bIrr = CByte(dtr("bIrr")) = 1 : Catch ex2 As Exception : End Try
                End Try
                Try
                    par.SupEst.Eps = dtr("eps")
                Catch ex As Exception
                End Try
                ' Thickness and surface mass are captured before the layers are read and
                ' recomputed. A positive stored value is put back afterwards, while zero keeps the
                ' computed one.
                Dim spess As Double = par.Spess
                Dim massaSup As Double = par.MassaSup
                par.ApriParMat(cnn, "paretiMat", 0, ipar)
                ''Fatto così per evitare una situazione in cui non ci sono verifiche
                If par.materiali.Any Then
                    par.CalcMassaSup()
                    par.CalcU()
                    par.CalcF()
                End If
                If spess > 0 Then par.Spess = spess
                If massaSup > 0 Then par.MassaSup = massaSup

                edif.ParProg.Add(par)
                ' The progress increment sits in a Try, so going past the bar's Maximum cannot
                ' abort the load.
                Try : FrmMainLeto.prgSalva.Value += 1 : Catch ex As Exception : End Try
                Application.DoEvents()
            End While
            dtr.Close()
        End If

        ' ======= ASSOCIO ALLE VARIE STRUTTURE LE PARETI RIFERITE
        FrmMainLeto.prgSalva.Value = 0
        cmdPar.CommandText = "SELECT * FROM parProg ORDER BY IDpar"
        ' If parProg cannot be queried, pareti is used instead, whose rows must then carry IDprog,
        ' IDzona and IDstrutt.
        Try
            dtr = cmdPar.ExecuteReader
        Catch ex As Exception
            cmdPar.CommandText = "SELECT * FROM pareti ORDER BY IDpar"
            dtr = cmdPar.ExecuteReader
        End Try

        Dim ParZone As New List(Of Integer())
        Dim iZona As Integer, iStrutt As Integer


        If Not dtr Is Nothing Then
            While dtr.Read
                ipar = dtr("IDpar")
                Try
                    ' Cloning gives each placement its own object. If IDprog is out of range or
                    ' unreadable, the wall is reread from pareti by its IDpar.
                    par = edif.ParProg(CInt(dtr("IDprog")) - 1).Clone
                Catch ex As Exception
                    par = New ClsPareteLeto(Clima)
                    par.Apri(cnn, "pareti", "paretiMat", 0, ipar, "")
                End Try
                par.Area = 0

                ' ParZone keeps the zone and structure of every placement in row order, because
                ' parOrient rows carry only IDpar.
                ParZone.Add(New Integer() {dtr("IDzona"), dtr("IDstrutt")})

                'Associazione della parete all'opportuna struttura
                If CInt(dtr("IDzona")) <= edif.zoneH.Count Then
                    Zona = edif.zoneH(CInt(dtr("IDzona")) - 1)
                Else
                    Zona = edif.zoneU(CInt(dtr("IDzona")) - edif.zoneH.Count - 1)
                End If

                ' The range case is tested before Case Else. With 2 unheated zones, IDstrutt 3
                ' gives divInt(0). Positive codes outside the range give struttInt(IDstrutt - 1).
                Select Case CInt(dtr("IDstrutt"))
                    Case 0
                        Strutt = Zona.struttEst
                    Case edif.zoneU.Count + 1 To edif.zoneU.Count + edif.zoneH.Count + 1
                        Strutt = Zona.divInt(CInt(dtr("IDstrutt")) - edif.zoneU.Count - 1)
                    Case -1
                        Strutt = Zona.struttTerr
                    Case -2
                        Strutt = Zona.struttVesp
                    Case Else
                        Strutt = Zona.struttInt(CInt(dtr("IDstrutt")) - 1)
                End Select

                Strutt.pareti.Add(par)
                Try : FrmMainLeto.prgSalva.Value += 1 : Catch ex As Exception : End Try
                Application.DoEvents()
            End While
            dtr.Close()
        End If

        ' =======================================================================================================
        cmdPar.CommandText = "SELECT * FROM parOrient ORDER BY IDpar, orient"
        dtr = cmdPar.ExecuteReader
        Dim nParOr As Integer = 0
        Dim invPar As Integer = 0
        ' nParOr grows by one each time IDpar exceeds it, so it stays aligned with ParZone only
        ' while IDpar runs 1, 2, 3 in parProg order.
        While dtr.Read
            If CInt(dtr("IDpar")) > nParOr Then
                nParOr += 1
                If nParOr > 1 Then
                    ' invPar is the wall's position inside its structure's list. It grows while
                    ' consecutive walls share zone and structure, and resets otherwise. For
                    ' example, placements (1,0), (1,0), (1,1) get positions 0, 1, 0. This requires
                    ' walls of the same structure to be contiguous.
                    If ParZone(nParOr - 1)(0) = ParZone(nParOr - 2)(0) And ParZone(nParOr - 1)(1) = ParZone(nParOr - 2)(1) Then
                        invPar += 1
                    Else
                        invPar = 0
                    End If
                End If
            End If
            iZona = ParZone(nParOr - 1)(0)
            iStrutt = ParZone(nParOr - 1)(1)
            If iZona <= edif.zoneH.Count Then
                Zona = edif.zoneH(iZona - 1)
            Else
                Zona = edif.zoneU(iZona - edif.zoneH.Count - 1)
            End If

            Select Case iStrutt
                Case 0
                    Strutt = Zona.struttEst
                Case edif.zoneU.Count + 1 To edif.zoneU.Count + edif.zoneH.Count + 1
                    Strutt = Zona.divInt(iStrutt - edif.zoneU.Count - 1)
                Case -1
                    Strutt = Zona.struttTerr
                Case -2
                    Strutt = Zona.struttVesp
                Case Else
                    Strutt = Zona.struttInt(iStrutt - 1)
            End Select
            ' A wall can receive several rows here, one per orientation.
            par = Strutt.pareti(invPar)
            par.ApriOrient(dtr)
        End While
        dtr.Close()

        ''Associo le pareti progetto interne agli involucri interni divisori
        '' N.B. nel caso di miglioramento  sostituzione la migliroa va riportata nel programma, non comporta differenze
        '' sulla sostituzione temp
        Try
            ' For each heated zone that has bInt walls, the walls placed in divInt(0) (IDstrutt =
            ' zoneU.Count + 1) are read again in order. The flagged ones move to divInt(i).
            Dim cmdSostDiv As OleDbCommand = New OleDbCommand("", cnn), dtrSostDiv As OleDbDataReader
            Dim nZona As Integer = edif.zoneH.Count
            For i As Integer = 1 To nZona
                ''La query va fatta per ogni zona!
                cmdPar.CommandText = "SELECT * FROM parProg WHERE IDzona=" & i & " AND bInt=1 ORDER BY IDpar"
                dtr = cmdPar.ExecuteReader
                If dtr.HasRows Then
                    cmdSostDiv.CommandText = "SELECT * FROM parProg WHERE IDzona=" & i & " AND IDstrutt=" & edif.zoneU.Count + 1 & " ORDER BY IDpar"
                    dtrSostDiv = cmdSostDiv.ExecuteReader
                    ' invPar advances only for walls kept in place, because RemoveAt shifts the
                    ' later walls down. For example, flags 1, 0, 1 take index 0, keep the next
                    ' wall at index 0, then take index 1.
                    invPar = 0
                    While dtrSostDiv.Read()
                        If CByte(dtrSostDiv("bInt")) = 1 Then
                            par = edif.zoneH(i - 1).divInt(0).pareti(invPar).Clone
                            edif.zoneH(i - 1).divInt(i).pareti.Add(par)
                            edif.zoneH(i - 1).divInt(0).pareti.RemoveAt(invPar)
                        Else
                            invPar += 1
                        End If
                    End While
                    dtrSostDiv.Close()
                End If
                dtr.Close()
            Next
        Catch ex As Exception
            'per ora ok
        End Try
        ' Any failure in the move loop ends it there, and walls already moved stay moved.
        cmdPar.Dispose()
    End Sub

    ''' <summary>
    ''' In the SQLite overload, orientation data is read for each placement through ApriOrient, so
    ''' no ParZone bookkeeping is needed.
    ''' </summary>
    Private Sub ApriPareti(ByVal cnn As SQLiteConnection)
        Dim cmdPar As New SQLiteCommand("SELECT * FROM pareti ORDER BY IDpar", cnn)
        Dim dtr As SQLiteDataReader = cmdPar.ExecuteReader
        ' parLette holds every pareti row in order for IDprog lookups. edif.ParProg gets only
        ' walls whose Descr is not already present.
        Dim parLette As New List(Of ClsPareteLeto)
        Dim ipar As Integer
        Dim par As ClsPareteLeto, Zona As ClsZona, Strutt As ClsStrutt
        If Not dtr Is Nothing Then
            While dtr.Read
                par = New ClsPareteLeto(Clima)
                ipar = dtr!IDpar
                par.Apri(cnn, "pareti", "paretiMat", 0, ipar, "")
                ' These columns are read without Try, so they must exist in the table.
                par.tipoInv = dtr("tipoInv")
                par.posIso = dtr("posIso")
                par.spessIso = dtr("spessIso")
                par.isolante = dtr("isolante").ToString
                par.UanteOp = dtr("UanteOp")
                Try : FrmMainLeto.prgSalva.Value += 1 : Catch ex As Exception : End Try
                Application.DoEvents()
                Dim bpres As Boolean = False
                For Each Parete In edif.ParProg
                    If Parete.Descr = par.Descr Then
                        bpres = True
                        Exit For
                    End If
                Next
                parLette.Add(par)
                If Not bpres Then edif.ParProg.Add(par)
            End While
            dtr.Close()
        End If
        ' ======= ASSOCIO ALLE VARIE STRUTTURE LE PARETI RIFERITE
        cmdPar.CommandText = "SELECT * FROM parProg ORDER BY IDpar"
        Try
            dtr = cmdPar.ExecuteReader
        Catch ex As Exception
            cmdPar.CommandText = "SELECT * FROM pareti ORDER BY IDpar"
            dtr = cmdPar.ExecuteReader
        End Try
        If Not dtr Is Nothing Then
            While dtr.Read
                ipar = dtr!IDpar
                Try
                    ' parLette is indexed instead of ParProg, because ParProg may have skipped
                    ' duplicates and its positions would no longer match IDprog.
                    par = parLette(CInt(dtr!IDprog) - 1).Clone
                Catch ex As Exception
                    par = New ClsPareteLeto(Clima)
                    par.Apri(cnn, "pareti", "paretiMat", 0, ipar, "")
                End Try
                par.ApriOrient(cnn, ipar)
                Try : FrmMainLeto.prgSalva.Value += 1 : Catch ex As Exception : End Try
                Application.DoEvents()
                If CInt(dtr!IDzona) <= edif.zoneH.Count Then
                    Zona = edif.zoneH(CInt(dtr!IDzona) - 1)
                Else
                    Zona = edif.zoneU(CInt(dtr!IDzona) - edif.zoneH.Count - 1)
                End If
                Select Case CInt(dtr!IDstrutt)
                    Case 0
                        Strutt = Zona.struttEst
                    Case edif.zoneU.Count + 1 To edif.zoneU.Count + edif.zoneH.Count + 1
                        Strutt = Zona.divInt(CInt(dtr!IDstrutt) - edif.zoneU.Count - 1)
                    Case -1
                        Strutt = Zona.struttTerr
                    Case -2
                        Strutt = Zona.struttVesp
                    Case Else
                        Strutt = Zona.struttInt(CInt(dtr!IDstrutt) - 1)
                End Select
                Strutt.pareti.Add(par)
            End While
            dtr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Windows follow the same two-pass pattern as walls. Duplicates by Descr are kept out of
    ''' edif.FinProg but stay reachable through finLette.
    ''' </summary>
    Private Sub ApriFinestre(cnn As SQLiteConnection)
        Dim fin As ClsFinestra = New ClsFinestra(Clima)
        Dim cmdFin As New SQLiteCommand("SELECT * FROM finestre ORDER BY IDfin", cnn)
        Dim dtrFin As SQLiteDataReader = cmdFin.ExecuteReader
        Dim finLette As New List(Of ClsFinestra)
        Dim ifin As Integer
        Dim bpres As Boolean
        Dim zona As ClsZona, strutt As ClsStrutt
        If Not dtrFin Is Nothing Then
            While dtrFin.Read
                fin = New ClsFinestra(Clima)
                ifin = dtrFin!IDfin
                fin.Apri(cnn, ifin)
                bpres = False
                For Each Finestra In edif.FinProg
                    If Finestra.Descr = fin.Descr Then
                        bpres = True
                        Exit For
                    End If
                Next
                finLette.Add(fin)
                If Not bpres Then edif.FinProg.Add(fin)
                Try : FrmMainLeto.prgSalva.Value += 1 : Catch ex As Exception : End Try
                Application.DoEvents()
            End While
            dtrFin.Close()
        End If
        ' ======= ASSOCIO ALLE VARIE STRUTTURE LE FINESTRE RIFERITE
        cmdFin.CommandText = "SELECT * FROM finProg ORDER BY IDfin"
        Try
            dtrFin = cmdFin.ExecuteReader
        Catch ex As Exception
            cmdFin.CommandText = "SELECT * FROM finestre ORDER BY IDfin"
            dtrFin = cmdFin.ExecuteReader
        End Try

        While dtrFin.Read
            ' Placement rows whose IDprog is 0 or less are skipped entirely.
            If CInt(dtrFin!IDprog) > 0 Then
                Try
                    ' A bad IDprog falls back to reopening the window using IDprog itself as the
                    ' window id.
                    fin = finLette(CInt(dtrFin!IDprog) - 1).Clone
                Catch ex As Exception
                    fin = New ClsFinestra(Clima)
                    fin.Apri(cnn, CInt(dtrFin!IDprog))
                End Try
                Try : FrmMainLeto.prgSalva.Value += 1 : Catch ex As Exception : End Try
                Application.DoEvents()
                ' Shading is read for the placement's own IDfin, not the template's id.
                fin.Ombre.Apri(cnn, CInt(dtrFin!IDfin))

                Dim cmdOrient As New SQLiteCommand("SELECT * FROM finOrient WHERE IDfin = @IDfin ORDER BY orient", cnn)
                cmdOrient.Parameters.AddWithValue("@IDfin", dtrFin!IDfin)
                Dim dtrOrient As SQLiteDataReader = cmdOrient.ExecuteReader

                ' Each finOrient row sets the window count for one orientation, with fin.Nr
                ' indexed by the orient value.
                While dtrOrient.Read
                    fin.Nr(CInt(dtrOrient!orient)) = dtrOrient!nr
                End While
                dtrOrient.Close()

                If CInt(dtrFin!IDzona) <= edif.zoneH.Count Then
                    zona = edif.zoneH(CInt(dtrFin!IDzona) - 1)
                Else
                    zona = edif.zoneU(CInt(dtrFin!IDzona) - edif.zoneH.Count - 1)
                End If
                ' Windows go only to the external structure or to struttInt(IDstrutt - 1). The
                ' ground, crawl-space and divider codes used for walls are not handled here.
                If CInt(dtrFin!IDstrutt) = 0 Then
                    strutt = zona.struttEst
                Else
                    strutt = zona.struttInt(CInt(dtrFin!IDstrutt) - 1)
                End If
                strutt.finestre.Add(fin)
            End If
        End While
        dtrFin.Close()
        cmdFin.Dispose()
    End Sub

#End Region

End Class
