' Loads a building's generators from a SQLite project file. ApriGener walks the generatori table
' in ID order and, for each row, builds the generator object matching its category and fills the
' fields common to all generators. It then calls a per-category routine that reads the
' type-specific table keyed on the same IDimp and ID, and for some tables bServizio as well. Each
' finished generator is appended to the generazione.generatori list of the heating, hot-water or
' cooling plant at index IDimp-1 in edif, with IDimp 0 treated as plant 1. Every routine runs on
' the caller's open connection.
Imports System.Data.SQLite
Imports torvemex.base
Imports enum_CatGen = Leto.ClsGeneratore.EnumCatGen
Imports enum_servGen = Leto.ClsGeneratore.enumServ

Partial Public Class ClsProgLeto
    Inherits ClsProg

    ''' <summary>
    ''' Reads every generatori row and attaches each generator to the edif plant lists, so
    ''' edif.impRisc, impAcs and impRaffr must already hold enough plants for the highest IDimp in
    ''' the table. A category code not handled below is skipped without error.
    ''' </summary>
    Private Sub ApriGener(cnn As SQLiteConnection)
        ' ORDER BY ID makes generators of the same plant land in their list in ascending ID order,
        ' so list position follows the stored ID.
        Dim cmd As SQLiteCommand = New SQLiteCommand("Select * FROM generatori ORDER BY ID", cnn)
        Dim rd As SQLiteDataReader
        Dim cod, critIns, IDimp As Integer
        Dim Ires As Byte
        Dim Cald As ClsCaldaia
        Dim B As ClsBiomasse
        Dim Caux As ClsCogeneratore
        Dim Taux As ClsTelerisc
        Dim Saux As ClsScaldaAcqua
        Dim st As ClsSolTerm
        Dim A As ClsEmissDir
        Dim gh As ClsGeneratore
        Dim gen As ClsGeneratore

        'apro l'intestazione (tabella generatori)
        rd = cmd.ExecuteReader
        If rd Is Nothing Then Exit Sub

        ' The Finally closes the reader and disposes the command even when a cast or a list index
        ' throws; the exception itself still propagates to the caller.
        Try
        Do While rd.Read
            cod = rd("catGen")
            ' critIns keeps the raw plant number, which is passed unchanged to the detail routines
            ' as part of their key. IDimp, computed further down, is only the adjusted value used
            ' to pick the plant list.
            critIns = CInt(rd("IDimp"))

            Select Case cod
                Case enum_CatGen.caldaia
                    Cald = New ClsCaldaia(0)
                    With Cald
                        .descr = rd("descr").ToString
                        .Bservizio = rd("bServizio")
                        .TipoCalc = rd("tipoCalc")
                        .TipoGen = rd("tipoGen")
                        .PhiPn = rd("PhiPn")
                        .IndCombust = CByte(rd("indCombust"))
                        ' The ubic column is optional; if reading or assigning it throws, Bubic
                        ' keeps whatever value the object already had.
                        Try
                            .Bubic = rd("ubic")
                        Catch ex As Exception
                        End Try
                        ' anno and catasto share one Try, so a failure on anno also leaves catasto
                        ' unread.
                        Try
                            .Anno = CInt(rd("anno"))
                            .catasto = rd("catasto").ToString
                        Catch ex As Exception
                        End Try
                        'nuovo v.4.0
                        Try
                            ' thetaAcs and bPriorAcs are read only for this category, each in its
                            ' own Try, so files without these columns still load.
                            .ThetaAcs = CDbl(rd("thetaAcs"))
                        Catch ex As Exception
                        End Try
                        Try
                            .BpriorAcs = CByte(rd("bPriorAcs"))
                        Catch ex As Exception
                        End Try
                    End With
                    ' Bservizio is assigned above before this call, so the detail routine receives
                    ' the service value already set on Cald.
                    ApriCald(cnn, critIns, rd("ID"), Cald)

                    IDimp = critIns
                    ' Plant 0 and plant 1 share the first list entry. For example, IDimp 0 gives
                    ' index 0, IDimp 1 gives index 0, and IDimp 3 gives index 2.
                    If IDimp = 0 Then IDimp = 1

                    ' Service codes 0 and 2 go to the heating plants and 1 goes to hot water. Any
                    ' other code leaves the generator out of every list, although its data was
                    ' read.
                    Select Case Cald.Bservizio
                        Case 0, 2
                            edif.impRisc(IDimp - 1).generazione.generatori.Add(Cald)
                        Case 1
                            edif.impAcs(IDimp - 1).generazione.generatori.Add(Cald)
                    End Select
                Case enum_CatGen.PompaCalore
                    ' The service byte chooses the class: the raffr value builds a ClsPompaC, and
                    ' every other value builds a ClsPompaH that receives the service in its
                    ' constructor.
                    Ires = CByte(rd("bServizio"))
                    If Ires = enum_servGen.raffr Then
                        gen = New ClsPompaC
                    Else
                        gen = New ClsPompaH(Ires)
                    End If
                    ' Bservizio is not assigned from the row in this block. The placement below
                    ' relies on the value gen holds after construction and after the detail
                    ' routine.
                    With gen
                        .descr = rd("descr").ToString
                        .PhiPn = rd("PhiPn")
                        .TipoCalc = rd("tipoCalc")
                        .TipoGen = rd("tipoGen")
                        .IndCombust = CByte(rd("indCombust"))
                        Try
                            .Bubic = rd("ubic")
                        Catch ex As Exception
                        End Try
                        Try
                            .Anno = CInt(rd("anno"))
                            .catasto = rd("catasto").ToString
                        Catch ex As Exception
                        End Try
                    End With
                    ' The same Ires test as above picks the detail routine, so each routine always
                    ' receives the class built for it.
                    If Ires = enum_servGen.raffr Then
                        ApriPompaC(cnn, critIns, rd("ID"), gen)
                    Else
                        ApriPompaH(cnn, critIns, rd("ID"), gen)
                    End If
                    IDimp = critIns
                    If IDimp = 0 Then IDimp = 1
                    ' Only heat pumps can reach the cooling list, through service code 3.
                    Select Case gen.Bservizio
                        Case 0, 2
                            edif.impRisc(IDimp - 1).generazione.generatori.Add(gen)
                        Case 1
                            edif.impAcs(IDimp - 1).generazione.generatori.Add(gen)
                        Case 3
                            edif.impRaffr(IDimp - 1).generazione.generatori.Add(gen)
                    End Select
                Case enum_CatGen.biomasse
                    B = New ClsBiomasse(0)
                    With B
                        .descr = rd("descr").ToString
                        .Bservizio = rd("bServizio")
                        .PhiPn = rd("PhiPn")
                        .TipoCalc = rd("tipoCalc")
                        .TipoGen = rd("tipoGen")
                        .IndCombust = CByte(rd("indCombust"))
                        Try
                            .Bubic = rd("ubic")
                        Catch ex As Exception
                        End Try
                        Try
                            .Anno = CInt(rd("anno"))
                            .catasto = rd("catasto").ToString
                        Catch ex As Exception
                        End Try
                    End With
                    ApriBiomasse(cnn, critIns, rd("ID"), B)

                    IDimp = critIns
                    If IDimp = 0 Then IDimp = 1

                    Select Case B.Bservizio
                        Case 0, 2
                            edif.impRisc(IDimp - 1).generazione.generatori.Add(B)
                        Case 1
                            edif.impAcs(IDimp - 1).generazione.generatori.Add(B)
                    End Select
                Case enum_CatGen.Cogeneratore
                    Caux = New ClsCogeneratore(0)
                    With Caux
                        .descr = rd("descr").ToString
                        .Bservizio = rd("bServizio")
                        .PhiPn = rd("PhiPn")
                        .TipoCalc = rd("tipoCalc")
                        .TipoGen = rd("tipoGen")
                        .IndCombust = CByte(rd("indCombust"))
                        Try
                            .Bubic = rd("ubic")
                        Catch ex As Exception
                        End Try
                        Try
                            .Anno = CInt(rd("anno"))
                            .catasto = rd("catasto").ToString
                        Catch ex As Exception
                        End Try
                    End With
                    ApriCogen(cnn, critIns, rd("ID"), Caux)

                    IDimp = critIns
                    If IDimp = 0 Then IDimp = 1

                    Select Case Caux.Bservizio
                        Case 0, 2
                            edif.impRisc(IDimp - 1).generazione.generatori.Add(Caux)
                        Case 1
                            edif.impAcs(IDimp - 1).generazione.generatori.Add(Caux)
                    End Select
                Case enum_CatGen.Telerisc
                    Taux = New ClsTelerisc(0)
                    With Taux
                        .descr = rd("descr").ToString
                        .Bservizio = rd("bServizio")
                        .PhiPn = rd("PhiPn")
                        .TipoCalc = rd("tipoCalc")
                        .TipoGen = rd("tipoGen")
                        .IndCombust = CByte(rd("indCombust"))
                        Try
                            .Bubic = rd("ubic")
                        Catch ex As Exception
                        End Try
                        Try
                            .Anno = CInt(rd("anno"))
                            .catasto = rd("catasto").ToString
                        Catch ex As Exception
                        End Try
                    End With
                    ApriTelerisc(cnn, critIns, rd("ID"), Taux)

                    IDimp = critIns
                    If IDimp = 0 Then IDimp = 1

                    Select Case Taux.Bservizio
                        Case 0, 2
                            edif.impRisc(IDimp - 1).generazione.generatori.Add(Taux)
                        Case 1
                            edif.impAcs(IDimp - 1).generazione.generatori.Add(Taux)
                    End Select
                Case enum_CatGen.SolTerm
                    st = New ClsSolTerm(0)
                    With st
                        .descr = rd("descr").ToString
                        .Bservizio = rd("bServizio")
                        .PhiPn = rd("PhiPn")
                        .TipoCalc = rd("tipoCalc")
                        .TipoGen = rd("tipoGen")
                        ' IndCombust is forced to -1 here instead of being read from the
                        ' indCombust column.
                        .IndCombust = -1

                        Try
                            .Bubic = rd("ubic")
                        Catch ex As Exception
                        End Try
                        Try
                            .Anno = CInt(rd("anno"))
                            .catasto = rd("catasto").ToString
                        Catch ex As Exception
                        End Try
                    End With
                    ' ApriSolTerm uses st.Bservizio in its query key, so the assignment of
                    ' Bservizio above must come before this call.
                    ApriSolTerm(cnn, critIns, rd("ID"), st)

                    IDimp = critIns
                    If IDimp = 0 Then IDimp = 1

                    Select Case st.Bservizio
                        Case 0, 2
                            edif.impRisc(IDimp - 1).generazione.generatori.Add(st)
                        Case 1
                            edif.impAcs(IDimp - 1).generazione.generatori.Add(st)
                    End Select
                Case enum_CatGen.EmissDir
                    ' For this category only descr, PhiPn, IndCombust, anno and catasto are read.
                    ' No detail routine is called.
                    A = New ClsEmissDir
                    With A
                        .descr = rd("descr").ToString
                        .PhiPn = rd("PhiPn")
                        .IndCombust = CByte(rd("indCombust"))
                        Try
                            .Anno = CInt(rd("anno"))
                            .catasto = rd("catasto").ToString
                        Catch ex As Exception
                        End Try
                    End With
                    'riferimenti per l'edificio: IDimp=0
                    IDimp = critIns
                    If IDimp = 0 Then IDimp = 1
                    ' This generator is always added to a heating plant, with no service check.
                    edif.impRisc(IDimp - 1).generazione.generatori.Add(A)
                Case enum_CatGen.ScaldaAcqua
                    Saux = New ClsScaldaAcqua
                    With Saux
                        .descr = rd("descr").ToString
                        .Bservizio = rd("bServizio")
                        .PhiPn = rd("PhiPn")
                        .TipoCalc = rd("tipoCalc")
                        .TipoGen = rd("tipoGen")
                        .IndCombust = CByte(rd("indCombust"))
                        Try
                            .Bubic = rd("ubic")
                        Catch ex As Exception
                        End Try
                        Try
                            .Anno = CInt(rd("anno"))
                            .catasto = rd("catasto").ToString
                        Catch ex As Exception
                        End Try
                    End With
                    ' CInt(rd("IDimp")) is the same value as critIns. The water heater always goes
                    ' to the hot-water list whatever its Bservizio.
                    ApriScaldaacqua(cnn, CInt(rd("IDimp")), rd("ID"), Saux)
                    edif.impAcs(If(critIns = 0, 1, critIns) - 1).generazione.generatori.Add(Saux)
                Case enum_CatGen.Generic
                    ' The generic generator is built with the acs service, gets no description and
                    ' has no detail table.
                    gh = New ClsGeneratore(enum_servGen.acs)
                    gh.TipoGen = rd("tipoGen")
                    gh.TipoCalc = rd("tipoCalc")
                    ' When indImpH or indGenH cannot be read, both fall back to TipoCalc and
                    ' TipoGen. Even if indImpH was read, the Catch overwrites it.
                    Try
                        gh.IndImpH = rd("indImpH")
                        gh.IndGenH = rd("indGenH")
                    Catch ex As Exception
                        'nuovo v.3.1
                        gh.IndImpH = gh.TipoCalc
                        gh.IndGenH = gh.TipoGen
                    End Try
                    ' As for solar thermal, IndCombust is set to -1 rather than read.
                    gh.IndCombust = -1
                    edif.impAcs(If(critIns = 0, 1, critIns) - 1).generazione.generatori.Add(gh)

            End Select

            'fine do while
        Loop
        Finally
            ' The reader is closed before its command is disposed.
            rd.Close()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the solar-thermal detail of st from the solTerm row that matches plant, generator ID
    ''' and service. If the query with bServizio throws, it runs again keyed on IDimp and ID only.
    ''' If no row matches, st is left unchanged.
    ''' </summary>
    Private Sub ApriSolTerm(cnn As SQLiteConnection, IDimp As Integer, IDgen As Integer, ByVal st As ClsSolTerm)
        Dim cmd As SQLiteCommand = New SQLiteCommand("Select * FROM solTerm WHERE IDimp=@IDimp And ID=@ID And bServizio=@bServizio", cnn)
        cmd.Parameters.AddWithValue("@IDimp", IDimp)
        cmd.Parameters.AddWithValue("@ID", IDgen)
        cmd.Parameters.AddWithValue("@bServizio", st.Bservizio)
        Dim rd As SQLiteDataReader
        'apro l'intestazione (tabella solTerm)
        'nuovo leto 3.0: aggiungo anche servizio nella chiave primaria
        Try
            rd = cmd.ExecuteReader
        Catch ex As Exception
            ' The retry keeps the parameters already bound and only drops the bServizio condition
            ' from the text.
            cmd.CommandText = "Select * FROM solTerm WHERE IDimp=@IDimp And ID=@ID"
            rd = cmd.ExecuteReader
        End Try
        If rd Is Nothing Then Exit Sub
        If rd.HasRows Then
            ' Only the first matching row is used; any further rows are ignored.
            rd.Read()
            'collettore solare
            st.TipoColl = CByte(rd("tipoColl"))
            st.A1 = CDbl(rd("a1"))
            st.A2 = CDbl(rd("a2"))
            st.Eta0 = CDbl(rd("eta0"))
            st.EtaLoop = CDbl(rd("etaLoop"))
            st.IAM = CDbl(rd("IAM"))
            st.Area = CDbl(rd("area"))
            'pannello
            With st
                .pannello.Beta = CDbl(rd("beta"))
                .pannello.Gamma = CDbl(rd("gamma"))
                .NrAcc = CByte(rd("nrAcc"))
                ' Column suffix 1 maps to sttSistH and suffix 2 maps to sttSistW, both for the
                ' nominal volumes here and for the bu volumes below.
                .sttSistH.Vnom = CDbl(rd("vol1"))
                .sttSistW.Vnom = CDbl(rd("vol2"))
                .Bbu = CByte(rd("bBu"))
                .sttSistH.Vbu = CDbl(rd("vol1bu"))
                .sttSistW.Vbu = CDbl(rd("vol2bu"))
                .BtubIso = CByte(rd("bTubIso"))
                .Baux = CByte(rd("bAux"))
                .BcalcAux = CByte(rd("bCalcAux"))
                .Waux = CDbl(rd("Waux"))
            End With
        End If
        rd.Close()
    End Sub

    ''' <summary>
    ''' Fills the district-heating detail of tr from the telerisc row for plant, generator and
    ''' service. It falls back to a query without bServizio if the first one throws and leaves tr
    ''' unchanged when no row matches.
    ''' </summary>
    Private Sub ApriTelerisc(cnn As SQLiteConnection, IDimp As Integer, IDgen As Integer, ByVal tr As ClsTelerisc)
        Dim cmd As SQLiteCommand = New SQLiteCommand("Select * FROM telerisc WHERE IDimp=@IDimp And ID = @ID And bServizio=@bServizio", cnn)
        cmd.Parameters.AddWithValue("@IDimp", IDimp)
        cmd.Parameters.AddWithValue("@ID", IDgen)
        cmd.Parameters.AddWithValue("@bServizio", tr.Bservizio)
        Dim rd As SQLiteDataReader
        'apro l'intestazione (tabella telerisc)
        'nuovo leto 3.0: aggiungo anche servizio nella chiave primaria
        Try
            rd = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "Select * FROM telerisc WHERE IDimp=@IDimp And ID = @ID"
            rd = cmd.ExecuteReader
        End Try
        If rd Is Nothing Then Exit Sub
        If rd.HasRows Then
            rd.Read()
            With tr
                ' These values are assigned without explicit conversion, so a type mismatch
                ' surfaces as an exception that escapes to ApriGener.
                .Bkss = rd("bKss")
                .Kss = rd("Kss")

                .FpNren = rd("fpNren")
                .FpRen = rd("fpRen")
                .Bsurr = rd("bSurr")
                .ThetaW = rd("thetaW")
                'varibili modello termico semplificato(Versione 3-3-1)
                Try
                    ' bCertifEP and protocollo are optional and share one Try, so a failure on
                    ' bCertifEP also skips protocollo.
                    .bCertifEP = rd("bCertifEP")
                    .protocollo = rd("protocollo").ToString
                Catch ex As Exception

                End Try
            End With

        End If
        rd.Close()
    End Sub

    ''' <summary>
    ''' Reads the water-heater version from the scld row keyed on plant and generator ID only. There
    ''' is no service key and no fallback query.
    ''' </summary>
    Private Sub ApriScaldaacqua(cnn As SQLiteConnection, IDimp As Integer, IDgen As Integer, ByVal sa As ClsScaldaAcqua)
        Dim cmd As SQLiteCommand = New SQLiteCommand("Select * FROM scld WHERE IDimp=@IDimp And ID = @ID", cnn)
        cmd.Parameters.AddWithValue("@IDimp", IDimp)
        cmd.Parameters.AddWithValue("@ID", IDgen)
        Dim rd As SQLiteDataReader
        'apro l'intestazione (tabella scld)
        rd = cmd.ExecuteReader
        If rd Is Nothing Then Exit Sub
        If rd.HasRows Then
            rd.Read()
            'versione scaldacqua (v.3.0)
            sa.Versione = rd("versione")
        End If
        rd.Close()
    End Sub

    ''' <summary>
    ''' Fills the cogeneration detail of cog from the cogen row for plant, generator and service,
    ''' retrying without bServizio when the first query throws. All nine fields come from a single
    ''' row and are left untouched when none matches.
    ''' </summary>
    Private Sub ApriCogen(cnn As SQLiteConnection, IDimp As Integer, IDgen As Integer, ByVal cog As ClsCogeneratore)
        Dim cmd As SQLiteCommand = New SQLiteCommand("Select * FROM cogen WHERE IDimp=@IDimp And ID = @ID And bServizio = @bServizio", cnn)
        cmd.Parameters.AddWithValue("@IDimp", IDimp)
        cmd.Parameters.AddWithValue("@ID", IDgen)
        cmd.Parameters.AddWithValue("@bServizio", cog.Bservizio)
        Dim rd As SQLiteDataReader
        'apro l'intestazione (tabella cogeneratori)
        'nuovo leto 3.0: aggiungo anche servizio nella chiave primaria
        Try
            rd = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "Select * FROM cogen WHERE IDimp=@IDimp And ID = @ID"
            rd = cmd.ExecuteReader
        End Try
        If rd Is Nothing Then Exit Sub
        If rd.HasRows Then
            rd.Read()
            cog.EtaEl = rd("etaEl")
            cog.EtaTer = rd("etaTer")
            ' The PhiEl column feeds PhiElNom.
            cog.PhiElNom = rd("PhiEl")
            cog.NrUnit = rd("nrUnit")
            cog.BaccInerz = rd("bAccInerz")
            cog.Vol = rd("vol")
            cog.ThetaWmax = rd("thetaWmax")
            cog.Waux = rd("Waux")
            cog.FCmin = rd("FCmin")
        End If
        rd.Close()
    End Sub


End Class
