' Loads a project's zones, factor tables and certificate data from either an OleDb or a SQLite
' database into the shared edif object and the fPnr/fPr arrays, with each loader written once per
' connection type. Certificates fill edif.UnitImm, and the zone loaders look units up by position,
' using IDcert - 1. A zone's link to its unit survives only if ApriCertif has already filled
' UnitImm; otherwise every IDcert is reset to 0. ApriZone then sizes each heated zone's per-zone
' structure lists and creates one load per heated zone. Each row read advances
' FrmMainLeto.prgSalva by one step.
Imports torvemex.base
Imports System.Data.OleDb
Imports System.Data.SQLite

Partial Public Class ClsProgLeto
    Inherits ClsProg

    ''' <summary>
    ''' Each zone row is loaded by ClsZona.Apri from the reader. Heated zones go to zoneH and all
    ''' other types go to zoneU. The counter i counts every row, heated or not, so the index stored
    ''' in indZone is the zone's 1-based position in the whole zoneHU table, not in zoneH. For
    ''' example, if the rows are unheated then heated, the heated zone is stored as 2 although it is
    ''' zoneH(0).
    ''' </summary>
    Private Sub ApriZone(ByVal cnn As OleDbConnection)
        Dim cmd = New OleDbCommand("SELECT * FROM zoneHU ORDER BY ID", cnn)
        Dim rs = cmd.ExecuteReader
        Dim i = 0
        If Not rs Is Nothing Then
            While rs.Read
                Dim ZonaTmp As New ClsZona
                i = i + 1
                ZonaTmp.Apri(rs)
                If ZonaTmp.Tipo = TipoZonaEn.riscaldata Then
                    edif.zoneH.Add(ZonaTmp)
                    If ZonaTmp.IDcert > 0 Then
                        ' IDcert is a 1-based position in UnitImm. With 3 units, IDcert 3 maps to
                        ' UnitImm(2), while IDcert 4 fails this check and is reset to 0, which
                        ' leaves the zone unlinked.
                        If Not edif.UnitImm.Count < ZonaTmp.IDcert Then
                            edif.UnitImm.Item(ZonaTmp.IDcert - 1).indZone.Add(i)
                        Else
                            ZonaTmp.IDcert = 0
                        End If
                    End If
                Else
                    edif.zoneU.Add(ZonaTmp)
                End If
                ' The bar moves one step per zone row, and DoEvents lets the form repaint during
                ' long loads.
                FrmMainLeto.prgSalva.Value += 1
                Application.DoEvents()
            End While
            rs.Close()
            cmd.Dispose()

        End If
        ' With no heated zone the method stops before building the per-zone lists, so CarichiZo
        ' gets no new entries.
        If edif.zoneH.Count = 0 Then
            MsgBox("Nessuna zona riscaldata. Impossibile proseguire", vbCritical)
            Application.UseWaitCursor = False
            Exit Sub
        End If
        Dim indZona = 0
        ' Each heated zone gets one struttInt entry per unheated zone and one divInt entry per
        ' heated zone, counting itself, so the lists act as a matrix indexed by zone position. For
        ' example, 2 heated and 3 unheated zones give each heated zone 3 struttInt and 2 divInt
        ' entries, and add loads numbered 1 and 2 to CarichiZo.
        For Each zona As Leto.ClsZona In edif.zoneH
            For I = 1 To edif.zoneU.Count
                Dim struttNewInt = New ClsStrutt()
                zona.struttInt.Add(struttNewInt)
            Next
            For I = 1 To edif.zoneH.Count
                Dim divNewInt = New ClsStrutt()
                zona.divInt.Add(divNewInt)
            Next
            indZona += 1
            Dim newCaricoZo = New ClsCarico(indZona)
            edif.CarichiZo.Add(newCaricoZo)
        Next
    End Sub
    ''' <summary>
    ''' The flow matches the OleDb version, except that ClsZona.Apri receives the connection and the
    ''' row position i rather than the reader. The query here only drives the loop and the row
    ''' count; its columns are not read.
    ''' </summary>
    Private Sub ApriZone(ByVal cnn As SQLiteConnection)
        Dim cmd = New SQLiteCommand("SELECT * FROM zoneHU ORDER BY ID", cnn)
        Dim rs = cmd.ExecuteReader
        Dim i = 0
        If Not rs Is Nothing Then
            While rs.Read
                Dim ZonaTmp As New ClsZona
                i = i + 1
                ZonaTmp.Apri(cnn, i)
                If ZonaTmp.Tipo = TipoZonaEn.riscaldata Then
                    edif.zoneH.Add(ZonaTmp)
                    If ZonaTmp.IDcert > 0 Then
                        If Not edif.UnitImm.Count < ZonaTmp.IDcert Then
                            edif.UnitImm.Item(ZonaTmp.IDcert - 1).indZone.Add(i)
                        Else
                            ZonaTmp.IDcert = 0
                        End If
                    End If
                Else
                    edif.zoneU.Add(ZonaTmp)
                End If
                FrmMainLeto.prgSalva.Value += 1
                Application.DoEvents()
            End While
            rs.Close()
        End If
        If edif.zoneH.Count = 0 Then
            MsgBox("Nessuna zona riscaldata. Impossibile proseguire", vbCritical)
            Application.UseWaitCursor = False
            Exit Sub
        End If
        Dim indZona = 0
        For Each zona As Leto.ClsZona In edif.zoneH
            For I = 1 To edif.zoneU.Count
                Dim struttNewInt = New ClsStrutt()
                zona.struttInt.Add(struttNewInt)
            Next
            For I = 1 To edif.zoneH.Count
                Dim divNewInt = New ClsStrutt()
                zona.divInt.Add(divNewInt)
            Next
            indZona += 1
            Dim newCaricoZo = New ClsCarico(indZona)
            edif.CarichiZo.Add(newCaricoZo)
        Next
    End Sub
    ''' <summary>
    ''' Rows in indCombust order fill consecutive slots starting at 0, since i starts at 0. Any
    ''' exception ends the read silently and keeps whatever slots were already filled.
    ''' </summary>
    Private Sub ApriFp(ByVal cnn As SQLiteConnection)
        Dim cmd = New SQLiteCommand("SELECT * FROM fp ORDER BY indCombust", cnn)
        Dim rs As SQLiteDataReader
        Dim i As Int32
        Try
            rs = cmd.ExecuteReader
            While rs.Read
                fPnr(i) = CDbl(rs("fpNren"))
                fPr(i) = CDbl(rs("fpRen"))
                i += 1
            End While
            rs.Close()
        Catch ex As Exception

        End Try
        ' Slots 0 to 10 whose two factors sum to zero take the standard pair from FpStd(i),
        ' non-renewable first, so an empty or unreadable fp table yields the standard values for
        ' all 11 slots.
        For i = 0 To 10
            If (fPnr(i) + fPr(i)) = 0 Then
                fPnr(i) = FpStd(i)(0)
                fPr(i) = FpStd(i)(1)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same loading and defaulting as the SQLite version.
    ''' </summary>
    Private Sub ApriFp(ByVal cnn As OleDbConnection)
        Dim cmd = New OleDbCommand("SELECT * FROM fp ORDER BY indCombust", cnn)
        Dim rs As OleDbDataReader
        Dim i As Int32
        Try
            rs = cmd.ExecuteReader
            While rs.Read
                fPnr(i) = CDbl(rs("fpNren"))
                fPr(i) = CDbl(rs("fpRen"))
                i += 1
            End While
            rs.Close()
        Catch ex As Exception

        End Try
        For i = 0 To 10
            If (fPnr(i) + fPr(i)) = 0 Then
                fPnr(i) = FpStd(i)(0)
                fPr(i) = FpStd(i)(1)
            End If
            ' VerGen runs for every slot from 0 to 10, after that slot's factors have been
            ' settled.
            VerGen(i)
        Next
    End Sub
    ''' <summary>
    ''' ID -1 goes to certConv and ID 0 to certEdif. Any other ID becomes a new ClsCertificato
    ''' appended to UnitImm in ID order. The zone loaders look units up by this position, not by the
    ''' ID value. Read errors are swallowed, and Certificatore.Apri runs either way.
    ''' </summary>
    Private Sub ApriCertif(cnn As OleDb.OleDbConnection)
        Dim cmd = New OleDbCommand("SELECT * FROM certificati ORDER BY ID", cnn)
        Try
            Dim rs As OleDbDataReader = cmd.ExecuteReader
            While rs.Read
                Dim nCert As Int32 = CInt(rs("ID"))
                Select Case nCert
                    Case Is = -1
                        edif.certConv.Apri(cnn, -1)
                    Case Is = 0
                        edif.certEdif.Apri(cnn, 0)
                    Case Else
                        Dim dati As ClsCertificato = New ClsCertificato
                        dati.Apri(cnn, nCert)
                        edif.UnitImm.Add(dati)
                End Select
                ' This has its own Try, so a bar value past its maximum does not end the
                ' certificate loop.
                Try
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception

                End Try
                Application.DoEvents()
            End While
            rs.Close()
        Catch ex As Exception

        End Try
        Certificatore.Apri(cnn)
    End Sub
    ''' <summary>
    ''' Every certificati row becomes a unit holding only its description and an emptied cadastral
    ''' list. datiCert, raccom and catasto rows are then attached to their certificates through
    ''' IDcert.
    ''' </summary>
    Private Sub ApriCertif(ByVal cnn As SQLiteConnection)
        Dim cmd = New SQLiteCommand("SELECT * FROM certificati ORDER BY ID", cnn)
        Dim rs As SQLiteDataReader
        Try
            rs = cmd.ExecuteReader
            While rs.Read
                Dim dati As ClsCertificato = New ClsCertificato
                dati.Descr = rs("descr").ToString
                dati.datiCert.Catasto.Clear()
                edif.UnitImm.Add(dati)
            End While
            rs.Close()
        Catch ex As Exception

        End Try
        ' These two certificates are cleared here because catasto rows are appended to them
        ' further down.
        edif.certEdif.datiCert.Catasto.Clear()
        edif.certConv.datiCert.Catasto.Clear()
        cmd.CommandText = "SELECT * FROM datiCert ORDER BY IDcert"
        Try
            rs = cmd.ExecuteReader
            While rs.Read
                Dim app As ClsDatiCert
                Dim nrCert As Int32 = CInt(rs("IDcert"))
                ' An IDcert over 100 that also exceeds the unit count is shifted down by 100. With
                ' 2 units, 102 becomes 2 and maps to UnitImm(1); with 150 units, 102 is kept as
                ' is.
                If nrCert > 100 And nrCert > edif.UnitImm.Count Then
                    nrCert -= 100
                End If
                Select Case nrCert
                    Case -1
                        app = edif.certConv.datiCert
                    Case 0
                        app = edif.certEdif.datiCert
                    Case Else
                        app = edif.UnitImm(nrCert - 1).datiCert
                End Select
                With app
                    ' Optional columns are read in small Try groups, so a missing column or bad
                    ' value skips only its group. Within a group, a failure leaves the later
                    ' fields of that group unset.
                    Try
                        .codAPE = rs("codAPE").ToString
                        .validAPE = CDate(rs("validAPE").ToString)
                    Catch ex As Exception

                    End Try
                    Try
                        .codAQE = rs("codAQE").ToString
                        .validAQE = CDate(rs("validAQE"))
                    Catch ex As Exception

                    End Try
                    Try
                        .logo = rs("logo").ToString
                    Catch ex As Exception

                    End Try
                    ' The fields read outside a Try (indirEdif, tipoCert, note, nrApp, foto, info)
                    ' must be present and convertible. An error on any of them ends the whole
                    ' datiCert loop through the outer Catch.
                    .indirEdif = rs("indirEdif").ToString
                    Try
                        .capEdif = rs("capEdif").ToString
                    Catch ex As Exception

                    End Try
                    .tipoCert = CByte(rs("tipoCert"))
                    .note = rs("note").ToString
                    .nrApp = CByte(rs("nrApp"))
                    .foto = rs("foto").ToString
                    .info = rs("info").ToString
                    Try
                        .tipoOgg = CByte(rs("tipoOgg"))
                        .certAltro = rs("certAltro").ToString
                        .pianoEdif = rs("pianoEdif").ToString
                        .internoEdif = rs("internoEdif").ToString
                        .bSoprall = CByte(rs("bSoprall"))
                    Catch ex As Exception

                    End Try
                    Try
                        .dataSoprall = CDate(rs("dataSoprall"))
                    Catch ex As Exception

                    End Try
                    Try
                        .IDcatast = rs("IDcatast").ToString
                        .TipoPropr = CByte(rs("IDpropr"))
                        .IDtipoEdil = CByte(rs("IDtipoEdil"))
                        .IDtipoCostr = CByte(rs("IDtipoCostr"))
                        .codEdifScol = rs("codEdifScol").ToString
                    Catch ex As Exception

                    End Try
                    Try
                        .tipoCopertura = rs("tipoCopertura").ToString
                        .tipoStruttura = rs("tipoStruttura").ToString
                        .tipoTelaio = rs("tipoTelaio").ToString
                        .tipoVetro = rs("tipoVetro").ToString
                        .tipoOmbre = rs("tipoOmbre").ToString
                    Catch ex As Exception

                    End Try
                End With
            End While
            rs.Close()
        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
        End Try
        ' A per-row Try skips a bad recommendation row and the loop carries on. IDcert -1 rows are
        ' ignored, nr 10 fills the summary raccTot, and any other nr indexes racc directly.
        cmd.CommandText = "SELECT * FROM raccom ORDER BY IDcert,nr"
        Try
            rs = cmd.ExecuteReader
            While rs.Read
                Try
                Dim app As ClsDatiCert
                Dim nrCert As Int32 = CInt(rs("IDcert"))
                If nrCert > -1 Then
                    If nrCert > 100 And nrCert > edif.UnitImm.Count Then
                        nrCert -= 100
                    End If
                    If nrCert = 0 Then
                        app = edif.certEdif.datiCert
                    Else
                        app = edif.UnitImm(nrCert - 1).datiCert
                    End If
                    If CInt(rs("nr")) = 10 Then
                        With app.raccTot
                            .intervento = rs("intervento").ToString
                            .EP = CDbl(rs("EP"))
                            .classe = rs("classe").ToString
                            .anni = CInt(rs("anni"))
                        End With
                    Else
                        With app.racc(CInt(rs("nr")))
                            .intervento = rs("intervento").ToString
                            .EP = CDbl(rs("EP"))
                            .classe = rs("classe").ToString
                            .anni = CInt(rs("anni"))
                            Try
                                .bRistrutt = CByte(rs("bRistrutt"))
                            Catch ex As Exception

                            End Try
                        End With
                    End If
                End If
                Catch ex As Exception

                End Try
            End While
            rs.Close()
        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
        End Try
        ' Each catasto row creates a new ClsCatasto, loaded from the same database by certificate
        ' and IDcat, and appends it to that certificate's list.
        Dim catAltro As ClsCatasto = New ClsCatasto
        cmd.CommandText = "SELECT * FROM catasto ORDER BY IDcert,IDcat"
        Try
            rs = cmd.ExecuteReader

            While rs.Read
                Dim app As ClsDatiCert
                Dim nrCert As Int32 = CInt(rs("IDcert"))
                If nrCert > 100 And nrCert > edif.UnitImm.Count Then
                    nrCert -= 100
                End If
                Select Case nrCert
                    Case -1
                        app = edif.certConv.datiCert
                    Case 0
                        app = edif.certEdif.datiCert
                    Case Else
                        app = edif.UnitImm(nrCert - 1).datiCert
                End Select
                Dim IDcat As Int32
                Try
                    IDcat = CInt(rs("IDcat"))
                Catch ex As Exception
                    ' A missing or unreadable IDcat falls back to 1.
                    IDcat = 1
                End Try
                catAltro = New ClsCatasto
                catAltro.Apri(cnn, nrCert, IDcat)
                app.Catasto.Add(catAltro)
            End While
            rs.Close()
        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
            cmd.CommandText = "SELECT * FROM datiCert ORDER BY IDcert"
            rs = cmd.ExecuteReader
            While rs.Read
                Dim app As ClsDatiCert
                Dim nrCert As Int32 = CInt(rs("IDcert"))
                If nrCert > 100 And nrCert > edif.UnitImm.Count Then
                    nrCert -= 100
                End If
                Select Case nrCert
                    Case -1
                        app = edif.certConv.datiCert
                    Case 0
                        app = edif.certEdif.datiCert
                    Case Else
                        app = edif.UnitImm(nrCert - 1).datiCert
                End Select
                ' An entry is created only when the list is empty; otherwise Catasto(0) is
                ' overwritten.
                If app.Catasto.Count = 0 Then
                    Dim cata As ClsCatasto = New ClsCatasto
                    app.Catasto.Add(cata)
                End If
                With app.Catasto(0)
                    Try
                        .comune = rs("catast").ToString
                        .sezione = rs("sezione").ToString
                        .foglio = rs("foglio").ToString
                        .particella = rs("particella").ToString
                    Catch ex1 As Exception
                    End Try
                End With
                ' Subalterni rows with nr below 5 fill the subDa/subA ranges at index nr. Rows
                ' with nr of 5 or more store "da" in subalterni at nr - 4, so nr 6 goes to
                ' subalterni(2).
                Dim cmd0 As SQLiteCommand = New SQLiteCommand("SELECT * FROM subalterni WHERE IDcert=@IDcert ORDER BY nr", cnn)
                cmd0.Parameters.AddWithValue("@IDcert", nrCert)
                Dim rs0 As SQLiteDataReader = Nothing
                Try
                    rs0 = cmd0.ExecuteReader
                    With app.Catasto(0)
                        While rs0.Read
                            If CInt(rs0("nr")) < 5 Then
                                .subDa(CInt(rs0("nr"))) = rs0("da").ToString
                                .subA(CInt(rs0("nr"))) = rs0("a").ToString
                            Else
                                .subalterni(CInt(rs0("nr")) - 4) = rs0("da").ToString
                            End If
                        End While
                    End With
                    rs0.Close()
                Catch ex1 As Exception
                    If rs0 IsNot Nothing Then rs0.Close()
                End Try
                ' A new command is created for each certificate row and disposed here after its
                ' reader closes.
                cmd0.Dispose()
            End While
            rs.Close()
        End Try
    End Sub
End Class
