' Loads ponti, controterra and erog rows from a project database into the zones and plants held by
' edif, with separate overloads for OleDb and SQLite connections. ApriPonti first fills
' edif.PonProg with template ClsGiunto objects. It then clones one template per ponProg row and
' appends the clone to a zone list chosen by IDzona and IDstrutt. The OleDb variant then makes a
' ponOrient pass that finds each clone again by replaying that same placement order. Negative
' IDstrutt values go into z.controterra, so ApriControterra has to fill those lists first or such
' ponti are dropped. Zone numbers count zoneH first and then zoneU, and every loop updates
' FrmMainLeto.prgSalva and calls Application.DoEvents.
Imports System.Data.OleDb
Imports System.Data.SQLite

Partial Public Class ClsProgLeto
    Inherits torvemex.base.ClsProg

    ''' <summary>
    ''' Runs three sequential passes on one command object: templates from ponti, placed clones from
    ''' ponProg, then orientation data from ponOrient; each pass falls back to an alternate column
    ''' or table name when the first query throws.
    ''' </summary>
    Private Sub ApriPonti(ByVal cnn As OleDbConnection)
        Dim giunto As torvemex.base.ClsGiunto
        Dim cmd As New OleDbCommand("SELECT * FROM ponti ORDER BY ID", cnn)
        Dim reader As OleDbDataReader
        Dim z As ClsZona, idZ As Integer
        Try
            reader = cmd.ExecuteReader
        Catch ex As Exception
            ' Retries the query ordered by IDpon for files whose ponti table has no ID column; if
            ' this also fails, the exception leaves the method.
            cmd.CommandText = "SELECT * FROM ponti ORDER BY IDpon"
            reader = cmd.ExecuteReader
        End Try
        If Not reader Is Nothing Then
            Do While reader.Read
                giunto = New torvemex.base.ClsGiunto
                ' ClsGiunto.Apri reads its own fields from the current row.
                giunto.Apri(reader)
                ' Row order matters: the ponProg pass later fetches a template as PonProg(IDprog -
                ' 1), so IDprog 3 maps to the third row read here.
                edif.PonProg.Add(giunto)
                Try
                    ' The empty Catch absorbs the error raised when Value would exceed the bar's
                    ' Maximum, so loading continues.
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception
                End Try
                Application.DoEvents()
            Loop
            reader.Close()
        End If
        FrmMainLeto.prgSalva.Value = 0
        cmd.CommandText = "SELECT * FROM ponProg ORDER BY IDpon"
        Try
            reader = cmd.ExecuteReader
        Catch ex As Exception
            ' If this fallback table lacks IDpon or IDprog, the Try below replaces each clone with
            ' a blank ClsGiunto.
            cmd.CommandText = "SELECT * FROM ponti ORDER BY nr"
            reader = cmd.ExecuteReader
        End Try
        ' Keeps each placed row's (IDzona, IDstrutt) pair in read order, which is all the
        ' ponOrient pass has to relocate the clones.
        Dim prZone As New List(Of Integer())
        Do While reader.Read
            Try
                idZ = reader("IDpon")
                ' Clone gives each placement its own object, so resetting LunghTot or reading
                ' orientation data later does not alter the shared template.
                giunto = edif.PonProg(CInt(reader("IDprog")) - 1).Clone
            Catch ex As Exception
                giunto = New torvemex.base.ClsGiunto
            End Try
            giunto.LunghTot = 0
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try
            Application.DoEvents()
            Dim t() As Integer = {reader("IDzona"), reader("IDstrutt")}
            prZone.Add(t)
            ' Zone ids are 1-based across zoneH and then zoneU: with zoneH.Count = 3, IDzona 2
            ' gives zoneH(1) and IDzona 5 gives zoneU(1).
            If CInt(reader("IDzona")) <= edif.zoneH.Count Then
                z = edif.zoneH(CInt(reader("IDzona")) - 1)
            Else
                z = edif.zoneU(CInt(reader("IDzona")) - edif.zoneH.Count - 1)
            End If
            Dim idStr As Integer = reader("IDstrutt")
            ' Cases are tested in order. 0 is struttEst; zoneU.Count+1 through
            ' zoneU.Count+zoneH.Count+1 index divInt; negatives are ground lists; any other value
            ' indexes struttInt(idStr-1). With zoneU.Count = 2 and zoneH.Count = 3, ids 3 to 6
            ' give divInt(0) to divInt(3), and ids 1 and 2 give struttInt(0) and struttInt(1).
            Select Case idStr
                Case 0
                    z.struttEst.ponti.Add(giunto)
                Case edif.zoneU.Count + 1 To edif.zoneU.Count + edif.zoneH.Count + 1
                    z.divInt(idStr - edif.zoneU.Count - 1).ponti.Add(giunto)
                Case Is < 0
                    ' With BsemplTerr = 1, -2 selects struttVesp and any other negative selects
                    ' struttTerr. Otherwise -1 maps to controterra(0), -3 to controterra(2), an
                    ' out-of-range index falls back to controterra(0), and the giunto is silently
                    ' dropped if the zone has no controterra at all.
                    If z.BsemplTerr = 1 Then
                        If idStr = -2 Then
                            z.struttVesp.ponti.Add(giunto)
                        Else
                            z.struttTerr.ponti.Add(giunto)
                        End If
                    Else
                        Try
                            z.controterra(-idStr - 1).ponti.Add(giunto)
                        Catch ex As Exception
                            Try
                                z.controterra(0).ponti.Add(giunto)
                            Catch

                            End Try
                        End Try
                    End If
                Case Else
                    z.struttInt(idStr - 1).ponti.Add(giunto)
            End Select
        Loop
        reader.Close()
        Try
            ' Orientation rows are sorted by ponte id so that all rows of one placement arrive
            ' together, in the same order as the ponProg pass.
            cmd.CommandText = "SELECT * FROM ponOrient ORDER BY ID, orient"
            reader = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM ponOrient ORDER BY IDpon, orient"
            reader = cmd.ExecuteReader
        End Try
        Dim n As Integer, numP As Integer, c As Integer
        ' idZ is reused here as a 1-based counter of ponte ids met so far, which indexes prZone;
        ' c0 is the position of the current giunto inside its target ponti list.
        idZ = 0
        Dim c0 As Integer = 0
        Do While reader.Read
            Try
                n = reader("ID")
            Catch ex As Exception
                n = reader("IDpon")
            End Try
            ' The counter advances by one whenever the id rises, so ids must start at 1 and step
            ' in line with the ponProg rows for prZone(idZ - 1) to name the right placement.
            If n > idZ Then
                idZ += 1
                If idZ > 1 Then
                    ' c0 counts up while consecutive placements share zone and struttura and
                    ' restarts at 0 otherwise. It matches the list position only when each list's
                    ' ponti were read one after another; for example, pairs (1,0), (1,0), (2,0)
                    ' give c0 = 0, 1, 0.
                    If prZone(idZ - 1)(0) = prZone(idZ - 2)(0) And prZone(idZ - 1)(1) = prZone(idZ - 2)(1) Then
                        c0 += 1
                    Else
                        c0 = 0
                    End If
                End If
            End If
            numP = prZone(idZ - 1)(0)
            c = prZone(idZ - 1)(1)
            If numP <= edif.zoneH.Count Then
                z = edif.zoneH(numP - 1)
            Else
                z = edif.zoneU(numP - edif.zoneH.Count - 1)
            End If
            ' Mirrors the Select Case of the ponProg pass so that each (zone, IDstrutt) pair
            ' resolves to the same list it was added to.
            Select Case c
                Case 0
                    giunto = z.struttEst.ponti(c0)
                Case edif.zoneU.Count + 1 To edif.zoneU.Count + edif.zoneH.Count + 1
                    giunto = z.divInt(c - edif.zoneU.Count - 1).ponti(c0)
                Case Is < 0
                    If z.BsemplTerr = 1 Then
                        If c = -2 Then
                            giunto = z.struttVesp.ponti(c0)
                        Else
                            giunto = z.struttTerr.ponti(c0)
                        End If
                    Else
                        Try
                            giunto = z.controterra(-c - 1).ponti(c0)
                        Catch ex As Exception
                            Try
                                giunto = z.controterra(0).ponti(c0)
                            Catch
                                ' A throwaway giunto lets ApriOrient still consume the row when no
                                ' matching ground list exists.
                                giunto = New torvemex.base.ClsGiunto
                            End Try
                        End Try
                    End If
                Case Else
                    giunto = z.struttInt(c - 1).ponti(c0)
            End Select
            giunto.ApriOrient(reader)
        Loop
        reader.Close()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Templates here carry only descr and psi; lengths and percentages come from a per-placement
    ''' query on ponOrient rather than a separate pass.
    ''' </summary>
    Private Sub ApriPonti(ByVal cnn As SQLiteConnection)
        Dim giunto As torvemex.base.ClsGiunto
        Dim cmd As New SQLiteCommand("SELECT * FROM ponti ORDER BY IDpon", cnn)
        Dim reader As SQLiteDataReader
        Dim z As ClsZona, idZ As Integer
        Try
            reader = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM ponti ORDER BY nr"
            reader = cmd.ExecuteReader
        End Try
        If Not reader Is Nothing Then
            Do While reader.Read
                giunto = New torvemex.base.ClsGiunto
                giunto.descr = reader("descr").ToString
                giunto.Psi = reader("psi")
                edif.PonProg.Add(giunto)
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception
                End Try
                Application.DoEvents()
            Loop
            reader.Close()
        End If
        cmd.CommandText = "SELECT * FROM ponProg ORDER BY IDpon"
        Try
            reader = cmd.ExecuteReader
        Catch ex As Exception
            ' With this fallback, ponti rows carry no IDprog, so the Catch builds each giunto from
            ' the row's own descr and psi.
            cmd.CommandText = "SELECT * FROM ponti ORDER BY nr"
            reader = cmd.ExecuteReader
        End Try
        Dim cmdOr As New SQLiteCommand(cnn), r2 As SQLiteDataReader
        Do While reader.Read
            Try
                idZ = reader("IDpon")
                giunto = edif.PonProg(CInt(reader("IDprog")) - 1).Clone
            Catch ex As Exception
                Try
                    giunto = New torvemex.base.ClsGiunto
                    giunto.descr = reader("descr").ToString
                    giunto.Psi = reader("psi")
                Catch ex1 As Exception
                    giunto = New torvemex.base.ClsGiunto
                End Try
            End Try
            Try
                ' One query per placement, keyed by the IDpon read above; each row writes Lungh
                ' and Perc at the index given by orient.
                cmdOr.CommandText = "SELECT * FROM ponOrient WHERE IDpon=" & idZ & " ORDER BY orient"
                r2 = cmdOr.ExecuteReader
                Do While r2.Read
                    giunto.Lungh(r2("orient")) = r2("lungh")
                    giunto.Perc(r2("orient")) = r2("perc")
                Loop
                r2.Close()
            Catch ex As Exception
                ' Without a readable ponOrient table, a single length from the placement row goes
                ' into orientation 0, and anything missing is ignored.
                Try
                    giunto.Lungh(0) = reader("lungh")
                Catch

                End Try
            End Try
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try
            Application.DoEvents()
            ' Same zone and IDstrutt mapping as the OleDb overload, so both formats place ponti
            ' identically.
            If CInt(reader("IDzona")) <= edif.zoneH.Count Then
                z = edif.zoneH(CInt(reader("IDzona")) - 1)
            Else
                z = edif.zoneU(CInt(reader("IDzona")) - edif.zoneH.Count - 1)
            End If
            Dim idStr As Integer = reader("IDstrutt")
            Select Case idStr
                Case 0
                    z.struttEst.ponti.Add(giunto)
                Case edif.zoneU.Count + 1 To edif.zoneU.Count + edif.zoneH.Count + 1
                    z.divInt(idStr - edif.zoneU.Count - 1).ponti.Add(giunto)
                Case Is < 0
                    If z.BsemplTerr = 1 Then
                        If idStr = -2 Then
                            z.struttVesp.ponti.Add(giunto)
                        Else
                            z.struttTerr.ponti.Add(giunto)
                        End If
                    Else
                        Try
                            z.controterra(-idStr - 1).ponti.Add(giunto)
                        Catch ex As Exception
                            Try
                                z.controterra(0).ponti.Add(giunto)
                            Catch

                            End Try
                        End Try
                    End If
                Case Else
                    z.struttInt(idStr - 1).ponti.Add(giunto)
            End Select
        Loop
        reader.Close()
        cmdOr.Dispose()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Returns at once if the terra table cannot be queried, leaving every controterra list empty.
    ''' Rows are appended in ID, IDterr order, so a zone's list index follows its IDterr order,
    ''' which is the index ApriPonti derives as -IDstrutt - 1.
    ''' </summary>
    Private Sub ApriControterra(ByVal cnn As OleDbConnection)
        Dim controt As torvemex.base.ClsTerra, z As ClsZona
        Dim bVesp As Integer, idZ As Integer, idTerr As Integer
        Dim cmd As New OleDbCommand("SELECT * FROM terra ORDER BY ID,IDterr", cnn)
        Dim reader As OleDbDataReader
        Try
            reader = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        Do While reader.Read
            bVesp = reader("bVesp")
            idZ = reader("ID")
            idTerr = reader("IDterr")
            controt = New torvemex.base.ClsTerra(bVesp)
            ' ClsTerra.Apri is passed the connection and zone and terra ids, so it can read its
            ' own related data.
            controt.Apri(cnn, idZ, idTerr)
            If idZ <= edif.zoneH.Count Then
                z = edif.zoneH(idZ - 1)
            Else
                z = edif.zoneU(idZ - edif.zoneH.Count - 1)
            End If
            z.controterra.Add(controt)
        Loop
        reader.Close()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' When the plain terra query fails, the method rebuilds each zone's ground list by probing
    ''' terra ids 0 and 1 for every zone with BsemplTerr = 0.
    ''' </summary>
    Private Sub ApriControterra(ByVal cnn As SQLiteConnection)
        Dim controt As torvemex.base.ClsTerra, _
            z As ClsZona
        Dim bVesp As Integer, _
            idZ As Integer, _
            idTerr As Integer
        Dim bnoTipoPar As Byte = 0
        Dim cmd As New SQLiteCommand("SELECT * FROM terra ORDER BY ID,IDterr", cnn)
        Dim reader As SQLiteDataReader
        Try
            reader = cmd.ExecuteReader
        Catch ex As Exception
            bnoTipoPar = 1
            ' If this filtered query also fails, the exception leaves the method; the loops below
            ' do not read its rows.
            cmd.CommandText = "SELECT * FROM terra WHERE tipoPar=1 ORDER BY ID"
            reader = cmd.ExecuteReader
        End Try
        If bnoTipoPar = 0 Then
            Do While reader.Read
                bVesp = reader("bVesp")
                idZ = reader("ID")
                idTerr = reader("IDterr")
                controt = New torvemex.base.ClsTerra(bVesp)
                controt.Apri(cnn, idZ, idTerr)
                If idZ <= edif.zoneH.Count Then
                    z = edif.zoneH(idZ - 1)
                Else
                    z = edif.zoneU(idZ - edif.zoneH.Count - 1)
                End If
                z.controterra.Add(controt)
            Loop
        Else
            ' Any failure inside the probing stops it and keeps only the controterra entries
            ' already added.
            Try
                For idZ = 1 To edif.zoneH.Count
                    z = edif.zoneH(idZ - 1)
                    If z.BsemplTerr = 0 Then
                        controt = New torvemex.base.ClsTerra(0)
                        controt.Apri(cnn, idZ, 0)
                        ' A probe counts as present only when its Pavimento area is positive; its
                        ' descr is then copied from the Pavimento description.
                        If controt.Pavimento.Area > 0 Then
                            controt.descr = controt.Pavimento.Descr
                            z.controterra.Add(controt)
                        End If
                        controt = New torvemex.base.ClsTerra(1)
                        controt.Apri(cnn, idZ, 1)
                        If controt.Pavimento.Area > 0 Then
                            controt.descr = controt.Pavimento.Descr
                            z.controterra.Add(controt)
                        End If
                    End If
                Next
                For idZ = 1 To edif.zoneU.Count
                    z = edif.zoneU(idZ - 1)
                    If z.BsemplTerr = 0 Then
                        controt = New torvemex.base.ClsTerra(0)
                        ' zoneU zones are addressed after all zoneH zones, so zoneU(0) is zone
                        ' number zoneH.Count + 1.
                        controt.Apri(cnn, idZ + edif.zoneH.Count, 0)
                        If controt.Pavimento.Area > 0 Then
                            controt.descr = controt.Pavimento.Descr
                            z.controterra.Add(controt)
                        End If
                        controt = New torvemex.base.ClsTerra(1)
                        controt.Apri(cnn, idZ + edif.zoneH.Count, 1)
                        If controt.Pavimento.Area > 0 Then
                            controt.descr = controt.Pavimento.Descr
                            z.controterra.Add(controt)
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' For each erog row, finds the ClsEmissione and ClsRegolazione of one plant and zone and
    ''' copies the row's columns into them. bServizio = 0 targets impRisc and any other value
    ''' targets impRaffr. Missing columns fall back or are skipped one by one.
    ''' </summary>
    Private Sub ApriErog(ByVal cnn As SQLiteConnection)
        Dim bServiz As Byte
        Dim indImp As Byte, idZona As Byte
        Dim cmd As New SQLiteCommand("SELECT * FROM erog ORDER BY indImp,indZona", cnn)
        Dim reader As SQLiteDataReader
        Try
            reader = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM erog ORDER BY ID"
            reader = cmd.ExecuteReader
        End Try
        If Not reader Is Nothing Then
            Try
            Do While reader.Read
                Try
                    bServiz = reader("bServizio")
                Catch ex As Exception
                    bServiz = 0
                End Try
                Try
                    idZona = reader("indZona")
                Catch ex As Exception
                    ' indZona, indImp and bServizio are absent in older layouts, so zone and plant
                    ' are derived: ID is used as the zone, and the plant defaults to 1 for impRisc
                    ' or to the zone's IDimpRaffr otherwise.
                    idZona = reader("ID")
                End Try
                Try
                    indImp = reader("indImp")
                Catch ex As Exception
                    If bServiz = 0 Then
                        indImp = 1
                    Else
                        indImp = edif.zoneH(idZona - 1).IDimpRaffr
                    End If
                End Try
                Dim e As ClsEmissione
                If bServiz = 0 Then
                    e = edif.impRisc(indImp - 1).emiss(idZona - 1)
                Else
                    ' An indImp of 0 on the impRaffr side means use the zone's own IDimpRaffr. For
                    ' example, idZona 2 with zoneH(1).IDimpRaffr = 3 gives impRaffr(2).emiss(1);
                    ' an IDimpRaffr of 0 leaves e Nothing and skips the row's emission data.
                    If indImp = 0 Then
                        If edif.zoneH(idZona - 1).IDimpRaffr > 0 Then
                            e = edif.impRaffr(edif.zoneH(idZona - 1).IDimpRaffr - 1).emiss(idZona - 1)
                        Else
                            e = Nothing
                        End If
                    Else
                        e = edif.impRaffr(indImp - 1).emiss(idZona - 1)
                    End If
                End If
                If Not e Is Nothing Then
                    With e
                        Try
                            .IDcat = reader("IDemiss")
                        Catch ex As Exception

                        End Try
                        Try
                            .Brifl = reader("bRifl")
                        Catch ex As Exception

                        End Try
                        Try
                            .IndAux = reader("indAux")
                        Catch ex As Exception

                        End Try
                        ' These six columns have no Try, so a missing one ends the whole loop;
                        ' Finally still closes the reader, and the exception then leaves the
                        ' method before CalcQhr runs.
                        .Waux = reader("Waux")
                        .ThetaWFdes = reader("thetaFdes")
                        .ThetaWRdes = reader("thetaRdes")
                        .B = reader("B")
                        .N = reader("n")
                        .PhiPn = reader("PhiEdes")
                        Try
                            .BcalcPhiPn = reader("bCalcPhiPn")
                        Catch ex As Exception

                        End Try
                        Try
                            .Bfunz = reader("bFunz")
                        Catch ex As Exception

                        End Try
                        Try
                            .BpannDisp = reader("bDisp")
                            .Uint = reader("Uint")
                            .Uest = reader("Uest")
                        Catch ex As Exception

                        End Try
                        Try
                            .Femb = reader("fEmb")
                        Catch ex As Exception

                        End Try
                        Try
                            .BtfCost = reader("bTfCost")
                            .BvCost = reader("bVcost")
                            .Vdes = reader("Vdes")
                            .BonOff = reader("bOnOff")
                            .Bvalv = reader("bValv")
                        Catch ex As Exception

                        End Try
                    End With
                End If
                Dim rg As ClsRegolazione
                If bServiz = 0 Then
                    rg = edif.impRisc(indImp - 1).regol(idZona - 1)
                Else
                    If indImp = 0 Then
                        If edif.zoneH(idZona - 1).IDimpRaffr > 0 Then
                            rg = edif.impRaffr(edif.zoneH(idZona - 1).IDimpRaffr - 1).regol(idZona - 1)
                        Else
                            rg = Nothing
                        End If
                    Else
                        rg = edif.impRaffr(indImp - 1).regol(idZona - 1)
                    End If
                End If
                If Not rg Is Nothing Then
                    With rg
                        .IDreg = reader("reg")
                        .CarReg = reader("carReg")
                        Try
                            ' tipoEmiss values of 0 or 1 are not copied, so the object keeps the
                            ' TipoEmiss it already had.
                            If CByte(reader("tipoEmiss")) > 1 Then .TipoEmiss = reader("tipoEmiss")
                        Catch ex As Exception

                        End Try
                        Try
                            .Bcontab = reader("bContab")
                        Catch ex As Exception
                            ' A missing bContab column resets the flag to 0 instead of keeping its
                            ' earlier value.
                            .Bcontab = 0
                        End Try
                    End With
                End If
            Loop
            Finally
                reader.Close()
                cmd.Dispose()
            End Try
            ' CalcQhr runs once for each heating plant, numbered from 1, after every erog row has
            ' been applied.
            For i = 1 To edif.impRisc.Count
                edif.CalcQhr(i)
            Next
        End If
    End Sub
End Class
