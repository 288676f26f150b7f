' Loads the stored settings of one generator from SQLite into a ClsPompaH, ClsPompaC or
' ClsBiomasse object. Each method builds SELECT text by joining the plant id (IDimp), the
' generator id and the service code that the target object already holds, so Bservizio (and
' TipoCalc for biomass) must be set before the call. One command object is reused inside each
' method, with its CommandText changed table by table and one reader variable reassigned each
' time. When a filtered query throws, most reads retry with a looser filter. Values that are
' missing or fail to convert mostly leave the object's earlier values in place.
#Region "Imports"


Imports System.Data.SQLite
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports ClosedXML.Excel
Imports System.Math
Imports Newtonsoft
Imports Newtonsoft.Json
Imports torvemex.base

#End Region

Partial Public Class ClsProgLeto
    Inherits ClsProg

#Region "Methods"



#Region "Metodi Privati"


    ''' <summary>
    ''' Fills a ClsPompaH from pompe and pompeThetaInOut and, unless Bservizio is 3, from
    ''' pompeThetaRif, pompeValRif, pompeCd and pompeFcop, in that order.
    ''' </summary>
    Private Sub ApriPompaH(cnn As SQLiteConnection, IDimp As Integer, IDgen As Integer, pdc As ClsPompaH)
        '-------------------------------------------------------------------------------------------------
        '|                                  Vettori caratteristici                                       |
        '-------------------------------------------------------------------------------------------------
        Dim cmd As New SQLiteCommand("Select * FROM pompe WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & pdc.Bservizio, cnn)
        Dim rdr As SQLiteDataReader = Nothing
        Try
            'Caratteristiche da mappa
            cmd.CommandText = "Select * FROM pompe WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & pdc.Bservizio
            ' If the query with the service filter throws, service 3 leaves the whole load at this
            ' point with pdc untouched. Any other service runs the query again without bServizio
            ' and takes whatever row that pump has.
            rdr = cmd.ExecuteReader
        Catch ex As Exception
            If pdc.Bservizio = 3 Then
                Exit Sub
            End If
            cmd.CommandText = "Select * FROM pompe WHERE IDimp=" & IDimp & " And ID = " & IDgen
            rdr = cmd.ExecuteReader
        End Try
        ' Only the first row is read. With no rows, every field set below keeps its earlier value,
        ' but the reader is still closed.
        If Not rdr Is Nothing Then
            If rdr.HasRows Then
                rdr.Read()
                pdc.Bmod = rdr("bMod")
                pdc.IndElemIn = rdr("sorgFd")
                ' Source code 10 is stored as source 1 with the indoor-air flag set. For example,
                ' sorgFd=10 gives IndElemIn=1 and BariaInt=1, while sorgFd=4 gives IndElemIn=4 and
                ' BariaInt=0.
                If pdc.IndElemIn = 10 Then
                    pdc.IndElemIn = 1
                    pdc.BariaInt = 1
                Else
                    pdc.BariaInt = 0
                End If
                pdc.IndElemOut = rdr("pozzoCd")
                pdc.DimFrif = CInt(rdr("dimFrif"))
                pdc.DimCrif = CInt(rdr("dimCrif"))
                pdc.ThetaCutOff = CDbl(rdr("thetaCutOff"))
                pdc.ThetaGen = CDbl(rdr("thetaGen"))
                'gestione compatibilita'
                Dim phiPn As Double = pdc.PhiPn
                pdc.IndPnF = CInt(rdr("indPnF"))
                pdc.IndPnC = CInt(rdr("indPnC"))
                'gestione compatibilita'
                pdc.PhiPn = phiPn
                'potenze ausiliarie
                pdc.Wint = CDbl(rdr("Wint"))
                pdc.Waux = CDbl(rdr("Waux"))
                ' Wsuppl is optional. A missing column or a failed conversion is ignored and the
                ' field keeps its earlier value.
                Try
                    pdc.Wsuppl = CDbl(rdr("Wsuppl"))
                Catch ex As Exception
                End Try
                'CR,CRmin
                Try
                    ' Both values share one Try, so if reading Ccr fails, CRmin is not read
                    ' either.
                    pdc.Ccr = CDbl(rdr("Ccr"))
                    pdc.CRmin = CDbl(rdr("CRmin"))
                Catch ex As Exception
                End Try
            End If
            rdr.Close()
        End If
        'definizione dei limiti in e out
        Try
            ' Rows whose tipo is "In" fill ThetaIn(1..12), and rows with any other tipo fill
            ' ThetaOut. Values are taken by column position i+3, so i=1 reads ordinal 4 and i=12
            ' reads ordinal 15, skipping the first four columns. A later row of the same tipo
            ' overwrites an earlier one.
            cmd.CommandText = "Select * FROM pompeThetaInOut WHERE IDimp=" & IDimp & " And IDgen = " & IDgen & " And bServizio=" & pdc.Bservizio
            rdr = cmd.ExecuteReader
            If rdr.HasRows Then
                ' BthetaDef is 0 when stored limits exist and 1 when the table has no rows for
                ' this pump. If the query throws, BthetaDef is not changed.
                pdc.BthetaDef = 0
                While rdr.Read()
                    If rdr("tipo").ToString = "In" Then
                        For i = 1 To 12
                            pdc.ThetaIn(i) = CDbl(rdr(i + 3))
                        Next
                    Else
                        For i = 1 To 12
                            pdc.ThetaOut(i) = CDbl(rdr(i + 3))
                        Next
                    End If
                End While
            Else
                pdc.BthetaDef = 1
            End If
            rdr.Close()
        Catch ex As Exception
            If rdr.IsClosed = False Then
                rdr.Close()
            End If
        End Try

        'valori di riferimento temp
        If pdc.Bservizio <> 3 Then
            ' Reference temperatures are read in nr order and used as array indices directly.
            cmd.CommandText = "Select * FROM pompeThetaRif WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & pdc.Bservizio & " ORDER BY nr"
            Try
                rdr = cmd.ExecuteReader
            Catch ex As Exception
                ' The fallback depends on the service. Service 1 keeps IDimp and drops the service
                ' filter, while the others drop the service filter and read the rows stored under
                ' IDimp 0.
                If pdc.Bservizio = 1 Then
                    cmd.CommandText = "Select * FROM pompeThetaRif WHERE IDimp=" & IDimp & " And ID = " & IDgen & " ORDER BY nr"
                Else
                    cmd.CommandText = "Select * FROM pompeThetaRif WHERE IDimp=" & 0 & " And ID = " & IDgen & " ORDER BY nr"
                End If
                rdr = cmd.ExecuteReader
            End Try

            If Not rdr Is Nothing Then
                While rdr.Read
                    ' Each array takes only rows within its own size. For example, with DimFrif=3
                    ' and DimCrif=5, a row with nr=4 sets ThetaCrif(4) only.
                    If CInt(rdr("nr")) <= pdc.DimFrif Then
                        pdc.ThetaFrif(CInt(rdr("nr"))) = CDbl(rdr("thetaFrif"))
                    End If
                    If CInt(rdr("nr")) <= pdc.DimCrif Then
                        pdc.ThetaCrif(CInt(rdr("nr"))) = CDbl(rdr("thetaCrif"))
                    End If
                End While
                rdr.Close()
            End If


            'valori di riferimento rendimento termico
            cmd.CommandText = "Select * FROM pompeValRif WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & pdc.Bservizio & " ORDER BY indF,indC"
            Try
                rdr = cmd.ExecuteReader
            Catch ex As Exception
                If pdc.Bservizio = 1 Then
                    cmd.CommandText = "Select * FROM pompeValRif WHERE IDimp=" & IDimp & " And ID = " & IDgen & " ORDER BY indF,indC"
                Else
                    cmd.CommandText = "Select * FROM pompeValRif WHERE IDimp=" & 0 & " And ID = " & IDgen & " ORDER BY indF,indC"
                End If
                rdr = cmd.ExecuteReader
            End Try
            If Not rdr Is Nothing Then

                While rdr.Read

                    ' indF and indC index the two reference matrices. A row that fails here is
                    ' skipped. If the Phi assignment fails, that row's COP is not stored.
                    Try
                        pdc.PhiRif(CInt(rdr("indF")), CInt(rdr("indC"))) = CDbl(rdr("Phi"))

                        pdc.COPrif(CInt(rdr("indF")), CInt(rdr("indC"))) = CDbl(rdr("COP"))
                    Catch ex As Exception
                    End Try
                End While
                rdr.Close()
            End If
            'recupero dei valori dei parametri per il calcolo del CD
            Try
                cmd.CommandText = "Select * FROM pompeCd WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & pdc.Bservizio & " ORDER BY CR"
                Try
                    rdr = cmd.ExecuteReader
                Catch ex As Exception
                    ' Unlike the two previous fallbacks, this one keeps IDimp for every service
                    ' and only drops the service filter.
                    cmd.CommandText = "Select * FROM pompeCd WHERE IDimp=" & IDimp & " And ID = " & IDgen & " ORDER BY CR"
                    rdr = cmd.ExecuteReader
                End Try

                If Not rdr Is Nothing Then
                    ' BcdUte is 0 when no CD values are stored. Otherwise CdGue is filled from
                    ' index 0 in ascending CR order, one value per row.
                    If rdr.HasRows = False Then
                        pdc.BcdUte = 0  'non c'è valore lo imposto a zero....
                    Else
                        pdc.BcdUte = 1
                        Dim indice As Integer = 0
                        While rdr.Read
                            pdc.CdGue(indice) = CDbl(rdr("CD"))
                            indice += 1
                        End While
                    End If
                    rdr.Close()
                End If
            Catch ex As Exception
            End Try
            'recupero fCop
            Try
                ' CrF and fCop are cleared only after the query succeeds and are then filled one
                ' pair per row in nr order, so CrF(k) matches fCop(k). A failure while reading
                ' leaves both lists partly filled.
                cmd.CommandText = "Select * FROM pompeFcop WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & pdc.Bservizio & " ORDER BY nr"
                rdr = cmd.ExecuteReader
                pdc.CrF.Clear()
                pdc.fCop.Clear()
                While rdr.Read
                    pdc.CrF.Add(CDbl(rdr("CR")))     'metto in CrF i valori del carico frigorifero percentuale per Fcop
                    pdc.fCop.Add(CDbl(rdr("Fcop")))
                End While
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fills a ClsPompaC from pompe, then pompeThetaInOut, then pompeEta. Unlike ApriPompaH, the
    ''' last two tables are read for every service, including 3.
    ''' </summary>
    Private Sub ApriPompaC(cnn As SQLiteConnection, IDimp As Integer, IDgen As Integer, pdc As ClsPompaC)
        '-------------------------------------------------------------------------------------------------
        '|                                  Vettori caratteristici                                       |
        '-------------------------------------------------------------------------------------------------
        With pdc
            Dim cmd As New SQLiteCommand("Select * FROM pompe WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & pdc.Bservizio, cnn)
            Dim rdr As SQLiteDataReader = Nothing
            'Caratteristiche da mappa
            Try
                cmd.CommandText = "Select * FROM pompe WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & pdc.Bservizio
                rdr = cmd.ExecuteReader
            Catch ex As Exception
                ' As in ApriPompaH, service 3 stops here if the filtered query throws, and other
                ' services retry without bServizio.
                If pdc.Bservizio = 3 Then
                    Exit Sub
                End If
                cmd.CommandText = "Select * FROM pompe WHERE IDimp=" & IDimp & " And ID = " & IDgen
                rdr = cmd.ExecuteReader
            End Try
            If Not rdr Is Nothing Then
                If rdr.HasRows Then
                    rdr.Read()
                    .Bmod = rdr("bMod")
                    .IndElemIn = rdr("sorgFd")
                    .IndElemOut = rdr("pozzoCd")
                    '----------------------------------------------------------------------
                    '|                     tipo di calcolo per i limiti                     |
                    '----------------------------------------------------------------------
                    Try
                        ' The BthetaDef read here survives only when the pompeThetaInOut query
                        ' below throws, because that block sets it to 0 or 1 whenever the query
                        ' succeeds.
                        .BthetaDef = rdr("BthetaDef")
                    Catch ex As Exception
                    End Try
                    'gestione compatibilita'
                    Dim phiPn As Double = .PhiPn
                    'gestione compatibilita'
                    .PhiPn = phiPn
                    'potenze ausiliarie
                    .Wint = CDbl(rdr("Wint"))
                    .Waux = CDbl(rdr("Waux"))

                    'addizioni per heliope
                    'valori per la determinazione del rendimento dell'evaporazione a seconda del tipo 
                    'di sorgente
                    Try
                        ' All five values share one Try, so a missing or bad column ends the
                        ' block, and the values after it keep their earlier contents.
                        .EERrif(1) = CDbl(rdr("EER1"))
                        .EERrif(2) = CDbl(rdr("EER2"))
                        .EERrif(3) = CDbl(rdr("EER3"))
                        .EERrif(4) = CDbl(rdr("EER4"))
                        .GUE = CDbl(rdr("GUE"))
                    Catch ex As Exception

                    End Try

                End If
                rdr.Close()
            End If
            'definizione dei limiti in e out
            Try
                cmd.CommandText = "Select * FROM pompeThetaInOut WHERE IDimp=" & IDimp & " And IDgen = " & IDgen & " And bServizio=" & pdc.Bservizio
                rdr = cmd.ExecuteReader
                If rdr.HasRows Then
                    .BthetaDef = 0
                    While rdr.Read()
                        If rdr("tipo").ToString = "In" Then
                            For i = 1 To 12
                                .ThetaIn(i) = CDbl(rdr(i + 3))
                            Next
                        Else
                            For i = 1 To 12
                                .ThetaOut(i) = CDbl(rdr(i + 3))
                            Next
                        End If
                    End While
                Else
                    .BthetaDef = 1
                End If
                rdr.Close()
            Catch ex As Exception
                If rdr.IsClosed = False Then
                    rdr.Close()
                End If
            End Try


            Try
                ' pompeEta is filtered by plant and generator only, not by service, and rows come
                ' in ID order.
                cmd.CommandText = "Select * FROM pompeEta WHERE IDimp=" & IDimp & " And IDgen=" & IDgen & " ORDER BY ID"

                rdr = cmd.ExecuteReader
                If Not rdr Is Nothing Then
                    While rdr.Read
                        ' IDs 8 and 9 fill single flags and ignore valEta. Every other ID indexes
                        ' BcorrEta and ValEta directly. A failing row ends the whole loop, with no
                        ' reader close.
                        Select Case CInt(rdr("ID"))
                            Case 8
                                .BsettIns = CByte(rdr("bCorrEta"))
                            Case 9
                                .Bvalv = CByte(rdr("bCorrEta"))
                            Case Else
                                .BcorrEta(CInt(rdr("ID"))) = CByte(rdr("bCorrEta"))
                                .ValEta(CInt(rdr("ID"))) = CDbl(rdr("valEta"))
                        End Select
                    End While
                    rdr.Close()
                End If
            Catch ex As Exception

            End Try

        End With

    End Sub


    ''' <summary>
    ''' Reads one biomasse row into bm. Which columns are read depends on bm.TipoCalc (1, 2 or 3);
    ''' any other value reads nothing, and the reader is still closed. If the service-filtered query
    ''' throws, it is retried without the service filter for every service. If the retry also
    ''' throws, the exception leaves the method.
    ''' </summary>
    Private Sub ApriBiomasse(cnn As SQLiteConnection, IDimp As Integer, IDgen As Integer, bm As ClsBiomasse)
        '----------------------------------------------------------------------------------------------------------
        '|                                                portate                                                 |
        '----------------------------------------------------------------------------------------------------------
        With bm
            Dim cmd As New SQLiteCommand("Select * FROM biomasse WHERE IDimp=" & IDimp & " And ID  = " & IDgen & " And bServizio=" & bm.Bservizio, cnn)
            Dim rdr As SQLiteDataReader
            Try
                rdr = cmd.ExecuteReader
            Catch ex As Exception
                cmd.CommandText = "Select * FROM biomasse WHERE IDimp=" & IDimp & " And ID  = " & IDgen
                rdr = cmd.ExecuteReader
            End Try

            If Not rdr Is Nothing Then
                If rdr.HasRows Then
                    rdr.Read()
                    'gester
                    Select Case .TipoCalc
                        Case 1
                            'portate
                            .F2 = rdr("F2")
                            .F3 = rdr("F3")
                            .F4 = rdr("F4")
                            .F5 = rdr("F5")
                            .F6 = rdr("F6")
                            .F7 = rdr("F7")
                            .Dt = rdr("DT")
                            '----------------------------------------------------------------------------------------------------------
                            '|                                                caratteristiche                                         |
                            '----------------------------------------------------------------------------------------------------------
                            .Bpo = rdr("bPo")
                            .BcalcPhiProg = rdr("bCalcPhiProg")
                            .PhiProg = rdr("PhiProg")
                            .EtaBase = rdr("etaBase")
                            .BaccInerz = rdr("bSerbInerz")
                            .PhiPint = rdr("PhiPint")
                            .WauxPn = rdr("WauxPn")
                            .WauxPint = rdr("WauxPint")
                            .WauxP0 = rdr("WauxP0")
                            'caldaie
                        Case 2
                            .PhiPint = CDbl(rdr("PhiPint"))
                            .EtaPn = CDbl(rdr("etaGnPn"))
                            .EtaPint = CDbl(rdr("etaGnPint"))
                            .PhiLP0 = CDbl(rdr("PhiGnLP0"))
                            .WauxPn = rdr("WauxPn")
                            .WauxPint = rdr("WauxPint")
                            .WauxP0 = rdr("WauxP0")
                            'caminetto
                        Case 3
                            .TipoAria = CByte(rdr("tipoAria"))
                            .TipoCam = CByte(rdr("tipoCam"))
                            .IndMgn = rdr("indMgn")
                            .BcircPerm = rdr("bCirc")
                            .IndIsol = rdr("indIsol")
                            .P1chOn = CDbl(rdr("P1chOn"))
                            .P1chOff = CDbl(rdr("P1chOff"))
                            .P1gnEnv = CDbl(rdr("P1gnEnv"))
                            .KgnEnv = CDbl(rdr("kGnEnv"))
                            ' For this type, the columns WauxPn and WauxPint feed Wbr and Waf.
                            ' WauxP0 feeds WbrMin, but only when Bmult is 1.
                            .Wbr = rdr("WauxPn")
                            .Waf = rdr("WauxPint")
                            .Bmult = CByte(rdr("bMult"))
                            ' Bmult=1 adds the minimum-load columns, and Bcond=1 adds the
                            ' condensation columns. DeltaWflMin and O2flDryMin are read only when
                            ' both are 1. For example, Bmult=0 with Bcond=1 reads HUMair through
                            ' O2flDry and nothing more.
                            If .Bmult = 1 Then
                                .Brisc = rdr("bRisc")
                                .PhiCnMin = rdr("PhiCnMin")
                                .P1chOnMin = rdr("P1chOnMin")
                                .WbrMin = rdr("WauxP0")
                            End If
                            .Bcond = CByte(rdr("bCond"))
                            If .Bcond = 1 Then
                                .HUMair = CDbl(rdr("HUMair"))
                                .HUMfl = CDbl(rdr("HUMfl"))
                                .DeltaThetaWfl = CDbl(rdr("DeltaWfl"))
                                .O2flDry = CDbl(rdr("O2flDry"))
                                If .Bmult = 1 Then
                                    .DeltaThetaWflmin = CDbl(rdr("DeltaWflMin"))
                                    .O2flDryMin = CDbl(rdr("O2flDryMin"))
                                End If
                            End If
                    End Select
                End If
                ' The reader is closed whether or not a row was found.
                rdr.Close()
            End If
        End With

    End Sub

#End Region

#End Region

End Class
