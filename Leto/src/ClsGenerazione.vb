' Keeps the generators that serve one service of a plant and runs them as a set. It saves and
' loads that set through an OleDb connection, reorders it, and splits the plant's monthly
' delivered energy mQout among its members. In CalcQin each generator gets its share of demand,
' flow and water temperatures and computes its own input. The generators' inputs, auxiliaries,
' losses and primary energy are then summed back into the monthly arrays inherited from
' ClsSistema. CalcThetaW fills mVavg and adjusts the temperatures that CalcQin copies into every
' generator, so it has to run first for those values to be current. CalcQinRif and CalcQinClass
' repeat the split for the reference and classification figures.
Imports System.Data.OleDb
Imports torvemex.base

''' <summary>
''' Reads and fills the service code mBservizio and the monthly arrays (mQout, mQin, mQl, mQaux,
''' primary energy) of ClsSistema; every monthly array here is used at slots 1 to 12 and slot 0 is
''' left alone.
''' </summary>
Public Class ClsGenerazione
    Inherits ClsSistema
    ''' <summary>
    ''' Order matters: in cascade mode index 0 takes the whole demand first and each later member
    ''' covers what the one before it left. OrdinaGen rebuilds this list.
    ''' </summary>
    Public generatori As New List(Of ClsGeneratore)
    ''' <summary>
    ''' A value of 1 selects cascade in CalcQin and CalcQinRif, and service 1 uses cascade whatever
    ''' this holds. Any other value shares demand in proportion to nominal power.
    ''' </summary>
    Private mPrior As Byte = 1  'priorità di cascata
    ''' <summary>
    ''' In cascade mode this is only the last generator's QresTot, the demand still uncovered at the
    ''' end of the chain. In shared mode it is the sum over all generators, and with no generators
    ''' it equals the whole demand.
    ''' </summary>
    Private mQresTot As Double 'Somma delle energie rese dei generatori

    ''' <summary>
    ''' Return and flow water temperatures per month. CalcThetaW may shift them, and CalcQin copies
    ''' them unchanged into each generator.
    ''' </summary>
    Private mThetaWr(12) As Double
    Private mThetaWf(12) As Double
    Private mVdes As Double 'portata nominale impianto [m3/h]
    ''' <summary>
    ''' CalcThetaW sets every month to mVdes, and CalcQin hands each generator this value scaled by
    ''' its share.
    ''' </summary>
    Private mVavg(12) As Double 'portata media mensile impianto [m3/h]
    ''' <summary>
    ''' CalcThetaW does nothing when this is 0, and only the value 2 adds the exchanger shift.
    ''' </summary>
    Private mTipoColl As Byte 'tipo di collegamento 0=diretto; 1=indiretto; 2=semi-indiretto [-]
        'tipo=0 ciclo diretto (no scambiatore)
        'tipo=1 ciclo indiretto (scambiatore), bypas su secondario
        'tipo=2 ciclo indiretto (scambiatore), bypas su primario
    Private mKsc As Double 'fattore conduttivo scambiatore [W/K]
    Private mDeltaThetaDistr(12) As Double 'salto termico di distribuzione mediato sui circuiti [°C]
    ''' <summary>
    ''' Reset to zero at the start of CalcQin, then accumulates each heat pump's Qsuppl when the
    ''' service is not 3.
    ''' </summary>
    Private mQsuppl(12) As Double 'Per elettropompa

    ''' <summary>
    ''' Renewable and non-renewable factors for the classification figures, picked from FpStd by
    ''' service in the constructor and applied in CalcQpClass.
    ''' </summary>
    Public fprClass, fpnrClass As Double
    'Procedure di GENERAZIONE-------------------------------
    Public Overloads Sub Salva(ByRef cnn As OleDbConnection, ByVal IDimp As Integer)
        ' Deleting the existing row first means the insert below leaves one row per plant and
        ' service. Any failure of the delete is taken as a missing table.
        Dim cmd As New OleDbCommand("DELETE FROM generaz WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Any exception lands here, not only a missing table; CreaTabella ignores its own
            ' error when the table already exists.
            CreaTabella(cnn)
        End Try

        ' The insert writes only the key columns, and the two updates fill the rest, so the table
        ' defaults hold until they run.
        cmd.CommandText = "INSERT INTO generaz (IDimp,bServizio) VALUES (" & IDimp & "," & mBservizio & ")"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE generaz SET bPriorGener=" & mPrior & " WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()

        ' The Double values pass through ZenvozoUtil.VirgPunto before going into the SQL text,
        ' while the Byte tipoColl goes in as is.
        cmd.CommandText = "UPDATE generaz SET tipoColl=" & mTipoColl & _
            ", Vdes=" & ZenvozoUtil.VirgPunto(mVdes.ToString) & _
            ", Ksc=" & ZenvozoUtil.VirgPunto(mKsc.ToString) & _
            " WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()

        ' Gives the 1-based position passed to each generator's Salva. Apri passes the stored ID
        ' in the same argument slot and reads rows sorted by it.
        Dim ind As Integer = 0
        For Each gen2 In generatori
            ind = ind + 1 'numero progressivo del generatore
            ' Each member is cast to its concrete class so it saves its own fields. The heat pump
            ' category uses ClsPompaC only for service 3, marked fri, and ClsPompaH otherwise.
            Select Case gen2.CatGen
                Case ClsGeneratore.EnumCatGen.caldaia
                    DirectCast(gen2, ClsCaldaia).Salva(cnn, IDimp, ind, 0)
                Case ClsGeneratore.EnumCatGen.PompaCalore 'pompa
                    If mBservizio = 3 Then 'fri
                        DirectCast(gen2, ClsPompaC).Salva(cnn, IDimp, ind)
                    Else
                        DirectCast(gen2, ClsPompaH).Salva(cnn, IDimp, ind)
                    End If
                Case ClsGeneratore.EnumCatGen.biomasse 'caldaia a biomassa
                    DirectCast(gen2, ClsBiomasse).Salva(cnn, IDimp, ind)
                Case ClsGeneratore.EnumCatGen.cogeneratore 'cogeneratore
                    DirectCast(gen2, ClsCogeneratore).Salva(cnn, IDimp, ind)
                Case ClsGeneratore.EnumCatGen.Telerisc 'termocamino
                    DirectCast(gen2, ClsTelerisc).Salva(cnn, IDimp, ind)
                Case ClsGeneratore.EnumCatGen.SolTerm 'solare termico
                    DirectCast(gen2, ClsSolTerm).Salva(cnn, IDimp, ind)
                Case ClsGeneratore.EnumCatGen.EmissDir 'emissione diretta
                    DirectCast(gen2, ClsEmissDir).Salva(cnn, IDimp, ind)
                Case ClsGeneratore.EnumCatGen.ScaldaAcqua 'scaldaacqua
                    DirectCast(gen2, ClsScaldaAcqua).Salva(cnn, IDimp, ind)
                Case ClsGeneratore.EnumCatGen.Generic
                    gen2.Salva(cnn, IDimp, ind)
            End Select

        Next
    End Sub

    Public Overloads Sub Apri(ByRef cnn As OleDbConnection, ByVal IDimp As Integer)

        ' Each Try block lets a row lacking later columns keep the current values; a missing
        ' tipoColl also skips Vdes and Ksc, which share its block.
        Dim cmd As New OleDbCommand("SELECT * FROM generaz WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio, cnn)
        Dim rd As OleDbDataReader = cmd.ExecuteReader
        If rd.HasRows Then
            rd.Read()
            Try
                mPrior = rd("bPriorGener")
            Catch ex As Exception
            End Try
            Try
                mTipoColl = rd("tipoColl")
                mVdes = rd("Vdes")
                mKsc = rd("Ksc")
            Catch ex As Exception
            End Try
        End If
        rd.Close()

        ' Service 0 also loads generators stored with service 2. bServ takes each row's own value,
        ' so those keep service 2 for the Bservizio = 2 branches in CalcQin and CalcQp.
        If mBservizio = 0 Then
            cmd.CommandText = "SELECT * FROM generatori WHERE IDimp=" & IDimp & " AND (bServizio=0 OR bServizio=2) ORDER BY ID"
        Else
            cmd.CommandText = "SELECT * FROM generatori WHERE IDimp=" & IDimp & " AND bServizio=" & mBservizio & " ORDER BY ID"
        End If
        rd = cmd.ExecuteReader

        Dim bServ As Byte = mBservizio
        If Not (rd Is Nothing) Then
            Do While rd.Read()
                ' The stored category code picks the class to build, and a code not listed below
                ' matches no case, so that row is not added.
                Dim cat As Integer = rd("catGen")
                Dim ind As Integer = rd("ID")
                If mBservizio = 0 Then bServ = rd("bServizio")
                Select Case cat
                    Case 1 'caldaia
                        Dim gen As New ClsCaldaia(bServ)
                        gen.Apri(cnn, IDimp, ind, 0)
                        generatori.Add(gen)
                    Case 2 'pompa
                        If mBservizio = 3 Then
                            Dim gen As New ClsPompaC
                            gen.Apri(cnn, IDimp, ind)
                            generatori.Add(gen)
                        Else
                            Dim gen As New ClsPompaH(bServ)
                            gen.Apri(cnn, IDimp, ind)
                            generatori.Add(gen)
                        End If
                    Case 3 'caldaia a biomassa
                        Dim gen As New ClsBiomasse(bServ)
                        gen.Apri(cnn, IDimp, ind)
                        generatori.Add(gen)
                    Case 4 'cogeneratore
                        Dim gen As New ClsCogeneratore(bServ)
                        gen.Apri(cnn, IDimp, ind)
                        generatori.Add(gen)
                    Case 5 'termocamino
                        Dim gen As New ClsTelerisc(bServ)
                        gen.Apri(cnn, IDimp, ind)
                        generatori.Add(gen)
                    Case 6 'solare termico
                        Dim gen As New ClsSolTerm(bServ)
                        gen.Apri(cnn, IDimp, ind)
                        generatori.Add(gen)
                    Case 7 'emissione diretta
                        Dim gen As New ClsEmissDir
                        gen.Apri(cnn, IDimp, ind)
                        generatori.Add(gen)
                    Case -1 'scaldaacqua
                        Dim gen As New ClsScaldaAcqua
                        gen.Apri(cnn, IDimp, ind)
                        generatori.Add(gen)
                    Case 0 'altro
                        ' Code 0 builds a plain ClsGeneratore with service 1 whatever bServ is,
                        ' filled from this row instead of its own Apri. If indImpH or indGenH
                        ' cannot be read, TipoCalc and TipoGen take their place.
                        Dim gen As New ClsGeneratore(1)
                        gen.TipoGen = rd("tipoGen")
                        gen.TipoCalc = rd("tipoCalc")
                        Try
                            gen.IndImpH = rd("indImpH")
                            gen.IndGenH = rd("indGenH")
                        Catch ex As Exception
                            gen.IndImpH = gen.TipoCalc
                            gen.IndGenH = gen.TipoGen
                        End Try
                        gen.IndCombust = -1
                        generatori.Add(gen)
                End Select
            Loop
            rd.Close()
        End If
    End Sub
    ''' <summary>
    ''' Creates generaz with exactly the columns Salva writes; an error, such as the table already
    ''' existing, is ignored.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDbConnection)

        Dim comm As String = "CREATE TABLE generaz (" & vbCrLf &
            "        IDimp INTEGER DEFAULT 0," & vbCrLf &
            "        bServizio BYTE DEFAULT 0," & vbCrLf &
            "        bPriorGener BYTE DEFAULT 0," & vbCrLf &
            "        tipoColl BYTE DEFAULT 0," & vbCrLf &
            "        Vdes DOUBLE DEFAULT 0," & vbCrLf &
            "        Ksc DOUBLE DEFAULT 0)"

        Dim cmd As New OleDbCommand(comm, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    '------------------------------------------------------
    Public Function Clone() As ClsGenerazione
        ' The copy gets the service, priority and a clone of each generator. Coupling type, flows,
        ' Ksc and temperatures are not copied and stay at their initial values.
        Dim gen As New ClsGenerazione(mBservizio)
        With gen
            .Prior = mPrior
            For Each gen2 As ClsGeneratore In generatori
                Dim gen3 As ClsGeneratore = gen2.Clone
                .generatori.Add(gen3)
            Next
        End With
        Return gen
    End Function

    ''' <summary>
    ''' Rebuilds the monthly and total primary energy from the generators. Category 0 adds nothing,
    ''' and a generator with service 2 contributes its QH values in place of the plain ones.
    ''' </summary>
    Public Sub CalcQp(Optional ByVal fp As Double = 0, Optional ByVal fpn As Double = 0)
        For i As Integer = 1 To 12
            mQpRen(i) = 0
            mQpNren(i) = 0
        Next
        mQpRenTot = 0
        mQpNrenTot = 0

        For Each gen As ClsGeneratore In generatori
            If gen.CatGen <> 0 Then

                If gen.Bservizio = 2 Then
                    For i As Integer = 1 To 12
                        mQpRen(i) += gen.QHpRen(i)
                        mQpNren(i) += gen.QHpNren(i)
                    Next
                Else
                    For i As Integer = 1 To 12
                        mQpRen(i) += gen.QpRen(i)
                        mQpNren(i) += gen.QpNren(i)
                    Next
                End If

                If gen.Bservizio = 2 Then
                    mQpRenTot += gen.QHpRenTot
                    mQpNrenTot += gen.QHpNrenTot
                Else
                    mQpRenTot += gen.QpRenTot
                    mQpNrenTot += gen.QpNrenTot
                End If
            End If
        Next
    End Sub
    Public Sub OrdinaGen()
        Dim lst As List(Of ClsGeneratore) = New List(Of ClsGeneratore)

        ' The list is rebuilt from clones. Categories 1 to 6 come back first, then water heaters,
        ' direct emission and generic generators. Walking backwards reverses the order within a
        ' category: boilers A, B come back as B, A.
        For k As Integer = generatori.Count - 1 To 0 Step -1
            Select Case generatori(k).CatGen
                Case ClsGeneratore.EnumCatGen.caldaia
                    Dim cal As ClsCaldaia = DirectCast(generatori(k), ClsCaldaia).Clone
                    lst.Add(cal)
                Case ClsGeneratore.EnumCatGen.PompaCalore 'pompa
                    If mBservizio = 3 Then
                        Dim cal As ClsPompaC = DirectCast(generatori(k), ClsPompaC).Clone
                        lst.Add(cal)
                    Else
                        Dim cal As ClsPompaH = DirectCast(generatori(k), ClsPompaH).Clone
                        lst.Add(cal)
                    End If
                Case ClsGeneratore.EnumCatGen.biomasse
                    Dim cal As ClsBiomasse = DirectCast(generatori(k), ClsBiomasse).Clone
                    lst.Add(cal)
                Case ClsGeneratore.EnumCatGen.cogeneratore
                    Dim cal As ClsCogeneratore = DirectCast(generatori(k), ClsCogeneratore).Clone
                    lst.Add(cal)
                Case ClsGeneratore.EnumCatGen.Telerisc
                    Dim cal As ClsTelerisc = DirectCast(generatori(k), ClsTelerisc).Clone
                    lst.Add(cal)
                Case ClsGeneratore.EnumCatGen.SolTerm
                    Dim cal As ClsSolTerm = DirectCast(generatori(k), ClsSolTerm).Clone
                    lst.Add(cal)
                Case Else
                    lst.Add(generatori(k).Clone)
            End Select
            ' Removing at k while walking backwards keeps the lower indices valid and leaves the
            ' list empty before the rebuild.
            generatori.RemoveAt(k)
        Next

        'devono aggiungere prima 6 poi 5,4,3,2 e 1
        Dim index As Integer = 6
        ' Example: [boiler A, solar S, boiler B] gives lst [B, S, A]. Pass 6 adds S, passes 5 to 2
        ' add nothing and pass 1 adds B then A, so the result is [S, B, A].
        Do
            For Each gen2 As ClsGeneratore In lst
                If gen2.CatGen = index Then
                    generatori.Add(gen2)
                End If
            Next
            index -= 1
        Loop While index >= 1
        For Each gen2 As ClsGeneratore In lst
            ' Categories outside 1 to 6 are appended after all others, still in the reversed order
            ' they have in lst.
            If gen2.CatGen < 1 Or gen2.CatGen > 6 Then generatori.Add(gen2)
        Next

    End Sub

    Public Sub CalcThetaW()
        ' Runs only for an indirect coupling with a design flow; otherwise temperatures and mVavg
        ' stay as they are.
        If mTipoColl > 0 And mVdes > 0 Then

            Dim thetaWr0 As Double, thetaWf0 As Double, qa As Double, deltaThetaK As Double
            Dim i As Integer
            For i = 1 To 12
                mVavg(i) = mVdes
                If mBservizio = 0 Then
                    ' qa is monthly demand spread over the month: heating divides by the climate's
                    ' Risc day count times 0.024, and other services use calendar days. A month
                    ' with no Risc days gives qa 0. Example: 2400 over 30 days gives 2400 / 0.72,
                    ' about 3333.
                    If Prog.Clima.Risc(i) = 0 Then
                        qa = 0
                    Else
                        qa = mQout(i) / (Prog.Clima.Risc(i) * 0.024)
                    End If
                Else
                    qa = mQout(i) / (ZenvozoUtil.GiorniMese(i) * 0.024)
                End If
                thetaWr0 = mThetaWr(i)
                thetaWf0 = mThetaWf(i)
                ' The two checks force a gap of at least qa/(mVdes·calSpecAcqua) between flow and
                ' return. Return is lowered first, then flow raised if still needed. Example: gap
                ' 3 with flow 45 and return 43 lowers return to 42, and the second check then
                ' already holds.
                If mThetaWr(i) < mThetaWf(i) - qa / (mVdes * calSpecAcqua) Then
                    mThetaWr(i) = mThetaWf(i) - qa / (mVdes * calSpecAcqua)
                End If
                If mThetaWf(i) < mThetaWr(i) + qa / (mVdes * calSpecAcqua) Then
                    mThetaWf(i) = mThetaWr(i) + qa / (mVdes * calSpecAcqua)
                End If

                ' Coupling 2 raises both temperatures by deltaThetaK. When the gap is unchanged it
                ' is qa/mKsc; this branch avoids the 0/0 the exponential form would give.
                If mTipoColl = 2 And mKsc > 0 And qa > 0 Then
                    If mThetaWf(i) - mThetaWr(i) = thetaWf0 - thetaWr0 Then
                        deltaThetaK = qa / mKsc
                    Else
                        ' Exponential form built from the old and new gaps. As the two gaps
                        ' converge it tends to qa/mKsc, matching the other branch.
                        deltaThetaK = (thetaWf0 - thetaWr0 - (mThetaWf(i) - mThetaWr(i))) / (1 - Math.Exp((mThetaWf(i) - mThetaWr(i) - (thetaWf0 - thetaWr0)) * mKsc / qa))
                    End If
                    mThetaWf(i) += deltaThetaK
                    mThetaWr(i) += deltaThetaK
                End If
            Next
        End If

    End Sub
    Public Overrides Sub CalcQin()
        Dim gen As ClsGeneratore, index As Integer
        Dim q As Double
        Dim qunsat(12) As Double

        ' A biomass generator counts only its Quota fraction of PhiPn in the total that the shared
        ' split divides by.
        mPhiPn = 0
        For Each gen2 In generatori
            If gen2.CatGen = ClsGeneratore.EnumCatGen.biomasse And generatori.Count > 0 Then
                mPhiPn += DirectCast(gen2, ClsBiomasse).Quota * gen2.PhiPn
            Else
                mPhiPn += gen2.PhiPn
            End If
        Next
        For index = 1 To 12
            mQsuppl(index) = 0
        Next
        mQresTot = 0

        ' Cascade: the first generator gets the whole monthly demand. Each later one gets what the
        ' previous one left (Qres) plus any excess the previous biomass generator declined.
        If mPrior = 1 Or mBservizio = 1 Then
            Dim c As Integer = generatori.Count
            Dim i As Integer
            'priorità di cascata
            For i = 1 To c
                gen = generatori(i - 1)
                If gen.CatGen = ClsGeneratore.EnumCatGen.biomasse Then
                    q = DirectCast(gen, ClsBiomasse).Quota
                Else
                    q = 1
                End If

                For j As Integer = 1 To 12
                    If i = 1 Then
                        gen.Qout(j) = mQout(j)
                    Else
                        gen.Qout(j) = generatori(i - 2).Qres(j) + qunsat(j)
                        ' Cleared once used, so an excess reaches only the next generator.
                        qunsat(j) = 0
                    End If
                    ' A biomass generator that is not last is capped at Quota times the plant
                    ' demand, and the rest moves on in qunsat. Example: Quota 0.6, demand 100 and
                    ' 100 arriving: it keeps 60 and 40 goes to the next generator.
                    If gen.CatGen = ClsGeneratore.EnumCatGen.biomasse And i < generatori.Count Then
                        If gen.Qout(j) > q * mQout(j) Then
                            qunsat(j) = gen.Qout(j) - q * mQout(j)
                            gen.Qout(j) = q * mQout(j)
                        End If
                    End If
                    ' Flow is scaled by the same Quota, so a non-biomass generator gets the full
                    ' plant flow.
                    gen.Vavg(j) = q * mVavg(j)
                    gen.ThetaWr(j) = mThetaWr(j)
                    gen.ThetaWf(j) = mThetaWf(j)
                Next
                ' Combined generators are set up before their temperatures and input are computed
                ' in the two steps below.
                If gen.Bservizio = 2 Then 'H o C+H 
                    gen.ImpostaCombi()
                End If

                For j As Integer = 1 To 12
                    gen.CalcThetaW(j)
                Next

                ' The concrete CalcQin is reached by casting. A generic generator matches no case
                ' here and keeps whatever input it already holds.
                Select Case gen.CatGen
                    Case ClsGeneratore.EnumCatGen.caldaia
                        DirectCast(gen, ClsCaldaia).CalcQin()
                    Case ClsGeneratore.EnumCatGen.PompaCalore 'pompa
                        If mBservizio = 3 Then
                            DirectCast(gen, ClsPompaC).CalcQin()
                        Else
                            DirectCast(gen, ClsPompaH).CalcQin()
                            For j As Integer = 1 To 12
                                mQsuppl(j) += DirectCast(gen, ClsPompaH).Qsuppl(j)
                            Next
                        End If
                    Case ClsGeneratore.EnumCatGen.biomasse
                        DirectCast(gen, ClsBiomasse).CalcQin()
                    Case ClsGeneratore.EnumCatGen.cogeneratore
                        DirectCast(gen, ClsCogeneratore).CalcQin()
                    Case ClsGeneratore.EnumCatGen.Telerisc
                        DirectCast(gen, ClsTelerisc).CalcQin()
                    Case ClsGeneratore.EnumCatGen.SolTerm
                        DirectCast(gen, ClsSolTerm).CalcQin()
                    Case ClsGeneratore.EnumCatGen.EmissDir 'emissione diretta
                        DirectCast(gen, ClsEmissDir).CalcQin()
                    Case ClsGeneratore.EnumCatGen.ScaldaAcqua 'scaldaacqua
                        DirectCast(gen, ClsScaldaAcqua).CalcQin()
                End Select
            Next
            If generatori.Count = 0 Then
                mQoutTot = 0
                For j As Integer = 1 To 12
                    mQoutTot += mQout(j)
                Next
                mQresTot = mQoutTot
            Else
                mQresTot = generatori.Item(generatori.Count - 1).QresTot
            End If

        Else
            'suddivisione uguale (ma non in base alla quota dei pannelli FV)
            For Each gen2 In generatori
                ' With zero total nominal power the demand is split evenly. Otherwise each share
                ' is Quota·PhiPn/mPhiPn. Example: 20 and 30 kW give 0.4 and 0.6 of the demand.
                If mPhiPn = 0 Then
                    q = 1
                    For j As Integer = 1 To 12
                        gen2.Qout(j) = mQout(j) / generatori.Count
                    Next
                Else
                    If gen2.CatGen = ClsGeneratore.EnumCatGen.biomasse And generatori.Count > 0 Then
                        q = DirectCast(gen2, ClsBiomasse).Quota
                    Else
                        q = 1
                    End If
                    For j As Integer = 1 To 12
                        gen2.Qout(j) = q * mQout(j) * gen2.PhiPn / mPhiPn
                    Next
                End If
                For j As Integer = 1 To 12
                    ' Flow follows the same share as the demand, so flow and energy stay in
                    ' proportion for each generator.
                    If mPhiPn = 0 Then
                        gen2.Vavg(j) = q * mVavg(j)
                    Else
                        gen2.Vavg(j) = q * mVavg(j) * gen2.PhiPn / mPhiPn
                    End If
                    gen2.ThetaWr(j) = mThetaWr(j)
                    gen2.ThetaWf(j) = mThetaWf(j)
                Next
                If gen2.Bservizio = 2 Then 'H o C+H 
                    gen2.ImpostaCombi()
                End If
                For j As Integer = 1 To 12
                    gen2.CalcThetaW(j)
                Next
                Select Case gen2.CatGen
                    Case ClsGeneratore.EnumCatGen.caldaia
                        DirectCast(gen2, ClsCaldaia).CalcQin()
                    Case ClsGeneratore.EnumCatGen.PompaCalore 'pompa
                        If mBservizio = 3 Then
                            DirectCast(gen2, ClsPompaC).CalcQin()
                        Else
                            DirectCast(gen2, ClsPompaH).CalcQin()
                            For j As Integer = 1 To 12
                                mQsuppl(j) += DirectCast(gen2, ClsPompaH).Qsuppl(j)
                            Next
                        End If
                    Case ClsGeneratore.EnumCatGen.biomasse
                        DirectCast(gen2, ClsBiomasse).CalcQin()
                    Case ClsGeneratore.EnumCatGen.cogeneratore
                        DirectCast(gen2, ClsCogeneratore).CalcQin()
                    Case ClsGeneratore.EnumCatGen.Telerisc
                        DirectCast(gen2, ClsTelerisc).CalcQin()
                    Case ClsGeneratore.EnumCatGen.SolTerm
                        DirectCast(gen2, ClsSolTerm).CalcQin()
                    Case ClsGeneratore.EnumCatGen.EmissDir
                        DirectCast(gen2, ClsEmissDir).CalcQin()
                    Case ClsGeneratore.EnumCatGen.ScaldaAcqua 'scaldaacqua
                        DirectCast(gen2, ClsScaldaAcqua).CalcQin()
                End Select

            Next
            If generatori.Count = 0 Then
                mQoutTot = 0
                For j As Integer = 1 To 12
                    mQoutTot += mQout(j)
                Next
                mQresTot = mQoutTot
            Else
                mQresTot = 0
                For Each gen2 In generatori
                    mQresTot += gen2.QresTot
                Next
            End If
        End If

        ' With no generators the input equals the demand, with no losses or auxiliary energy.
        If generatori.Count = 0 Then
            For j As Integer = 1 To 12
                mQin(j) = mQout(j)
                mQl(j) = 0
                mQaux(j) = 0
            Next
        Else
            For j As Integer = 1 To 12
                mQin(j) = 0
                mQaux(j) = 0
                mQl(j) = 0
            Next
            For Each gen3 In generatori
                ' Category 0 adds nothing. A service 2 generator reports its QH values, and its
                ' loss is taken as QHin minus QHout.
                If gen3.CatGen <> 0 Then
                    If gen3.Bservizio = 2 Then
                        For j As Integer = 1 To 12
                            mQin(j) += gen3.QHin(j)
                            mQaux(j) += gen3.QHaux(j)
                            mQl(j) += gen3.QHin(j) - gen3.QHout(j)
                        Next
                    Else
                        For j As Integer = 1 To 12
                            mQin(j) += gen3.Qin(j)
                            mQaux(j) += gen3.Qaux(j)
                            mQl(j) += gen3.Ql(j)
                        Next
                    End If
                End If
            Next
        End If

        mQoutTot = 0
        mQauxTot = 0
        mQinTot = 0
        For j As Integer = 1 To 12
            mQoutTot += mQout(j)
            mQauxTot += mQaux(j)
            mQinTot += mQin(j)
        Next

        ' Runs last because it reads the primary energy the generators computed above.
        CalcQp()
    End Sub

    ''' <summary>
    ''' Sets the classification efficiency, primary factors and eta199 by service: 0 and 2 share
    ''' values, 1 also forces cascade, and 3 uses the first FpStd row. Any other service leaves them
    ''' unset.
    ''' </summary>
    Public Sub New(ByVal bs As Byte)
        MyBase.New(bs)
        Select Case bs
            Case 0, 2
                etaClass = 0.95
                fpnrClass = FpStd(1)(0)
                fprClass = FpStd(1)(1)
                eta199 = 1.54
            Case 1
                etaClass = 0.85
                fpnrClass = FpStd(1)(0)
                fprClass = FpStd(1)(1)
                mPrior = 1
                eta199 = 1.28
            Case 3
                etaClass = 2.5
                fpnrClass = FpStd(0)(0)
                fprClass = FpStd(0)(1)
                eta199 = 1.28
        End Select
    End Sub

    Public Property Vdes() As Double
        Get
            Return mVdes
        End Get
        Set(ByVal value As Double)
            mVdes = value
        End Set
    End Property

    ''' <summary>
    ''' As the default property, an instance indexed directly reads or sets the flow temperature of
    ''' that month.
    ''' </summary>
    Default Public Property ThetaWf(ByVal Index As Integer) As Double
        Get
            Return mThetaWf(Index)
        End Get
        Set(ByVal value As Double)
            mThetaWf(Index) = value
        End Set
    End Property

    Public Property ThetaWr(ByVal Index As Integer) As Double
        Get
            Return mThetaWr(Index)
        End Get
        Set(ByVal value As Double)
            mThetaWr(Index) = value
        End Set
    End Property

    Public Property Vavg(ByVal Index As Integer) As Double
        Get
            Return mVavg(Index)
        End Get
        Set(ByVal value As Double)
            mVavg(Index) = value
        End Set
    End Property

    Public Property Prior() As Byte
        Get
            Return mPrior
        End Get
        Set(ByVal value As Byte)
            mPrior = value
        End Set
    End Property

    Public Property TipoColl() As Byte
        Get
            Return mTipoColl
        End Get
        Set(ByVal value As Byte)
            mTipoColl = value
        End Set
    End Property

    Public Property Ksc() As Double
        Get
            Return mKsc
        End Get
        Set(ByVal value As Double)
            mKsc = value
        End Set
    End Property

    Public ReadOnly Property QresTot() As Double
        Get
            Return mQresTot
        End Get
    End Property

    Public ReadOnly Property Qsuppl(ByVal Index As Integer) As Double
        Get
            Return mQsuppl(Index)
        End Get
    End Property

    '------------------------------------------------------------
    '---------------------------------------   ANALISI ORARIA
    Public Sub CalcQinRif()
        ' Splits the reference demand QoutRif like CalcQin, without biomass capping, flows or
        ' temperatures. qunsat is never set here, so each later generator gets only the previous
        ' QresRif.
        Dim q As Double
        Dim qunsat(12) As Double
        mPhiPn = 0
        For Each gen2 As ClsGeneratore In generatori
            If gen2.CatGen = ClsGeneratore.EnumCatGen.biomasse And generatori.Count > 0 Then
                mPhiPn += DirectCast(gen2, ClsBiomasse).Quota * gen2.PhiPn
            Else
                mPhiPn += gen2.PhiPn
            End If
        Next
        mQresTot = 0
        If mPrior = 1 Or mBservizio = 1 Then
            Dim c As Integer = generatori.Count
            For i As Integer = 1 To c
                Dim gen As ClsGeneratore = generatori(i - 1)
                If gen.CatGen = ClsGeneratore.EnumCatGen.biomasse Then
                    q = DirectCast(gen, ClsBiomasse).Quota
                Else
                    q = 1
                End If
                For j As Integer = 1 To 12
                    If i = 1 Then
                        gen.QoutRif(j) = QoutRif(j)
                    Else
                        gen.QoutRif(j) = generatori(i - 2).QresRif(j) + qunsat(j)
                        qunsat(j) = 0
                    End If
                Next

                Select Case gen.CatGen
                    Case ClsGeneratore.EnumCatGen.SolTerm 'solare termico
                        DirectCast(gen, ClsSolTerm).CalcQinRif()
                    Case ClsGeneratore.EnumCatGen.Generic
                        ' A generic generator whose etaRif is exactly 0.3 is not recomputed and
                        ' keeps the QinRif it already holds.
                        If gen.etaRif <> 0.3 Then
                            gen.CalcQinRif()
                        End If
                    Case Else
                        gen.CalcQinRif()
                End Select
            Next
        Else
            For Each gen2 As ClsGeneratore In generatori
                If mPhiPn = 0 Then
                    For j As Integer = 1 To 12
                        gen2.QoutRif(j) = QoutRif(j) / generatori.Count
                    Next
                Else
                    If gen2.CatGen = ClsGeneratore.EnumCatGen.biomasse And generatori.Count > 0 Then
                        q = DirectCast(gen2, ClsBiomasse).Quota
                    Else
                        q = 1
                    End If
                    For j As Integer = 1 To 12
                        gen2.QoutRif(j) = q * QoutRif(j) * gen2.PhiPn / mPhiPn
                    Next
                End If

                Select Case gen2.CatGen
                    Case ClsGeneratore.EnumCatGen.SolTerm 'solare termico
                        DirectCast(gen2, ClsSolTerm).CalcQinRif()
                    Case ClsGeneratore.EnumCatGen.Generic
                        If gen2.etaRif <> 0.3 Then
                            gen2.CalcQinRif()
                        End If
                    Case Else
                        gen2.CalcQinRif()
                End Select

            Next
        End If

        ' With no generators the reference input equals the reference demand. Otherwise it is the
        ' sum of the generators' QinRif, then totalled over the year.
        If generatori.Count = 0 Then
            For j As Integer = 1 To 12
                QinRif(j) = QoutRif(j)
            Next
        Else
            For j As Integer = 1 To 12
                QinRif(j) = 0
            Next
            For Each gen2 As ClsGeneratore In generatori
                For j As Integer = 1 To 12
                    QinRif(j) += gen2.QinRif(j)
                Next
            Next
        End If
        QoutTotRif = 0
        QinTotRif = 0

        For j As Integer = 1 To 12
            QoutTotRif += QoutRif(j)
            QinTotRif += QinRif(j)
        Next

        ' Runs after the generators' reference inputs are in place, since it sums their reference
        ' primary energy.
        CalcQpRif(0, 0)
    End Sub

    ''' <summary>
    ''' Sums the generators' reference primary energy month by month, then adds the months into the
    ''' yearly totals.
    ''' </summary>
    Public Overloads Sub CalcQpRif(ByVal fp As Double, fpn As Double)
        For j As Integer = 1 To 12
            QpRenRif(j) = 0
            QpNrenRif(j) = 0
        Next
        For Each gen2 As ClsGeneratore In generatori
            For j As Integer = 1 To 12
                QpRenRif(j) += gen2.QpRenRif(j)
                QpNrenRif(j) += gen2.QpNrenRif(j)
            Next
        Next
        QpRenTotRif = 0
        QpNrenTotRif = 0
        For j As Integer = 1 To 12
            QpRenTotRif += QpRenRif(j)
            QpNrenTotRif += QpNrenRif(j)
        Next
    End Sub

    Public Sub CalcQinClass()
        QoutTotClass = 0
        QinTotClass = 0
        For j As Integer = 1 To 12
            ' The classification input is the demand divided by the service's fixed efficiency.
            ' Example: etaClass 0.95 and demand 95 give 100.
            QinClass(j) = QoutClass(j) / etaClass
            QoutTotClass += QoutClass(j)
            QinTotClass += QinClass(j)
        Next
        ' The yearly total demand divided by eta199 from the constructor.
        QpNrenTot199 = QoutTotClass / eta199
        CalcQpClass() 'fp: attenzione questo va messo solo su H
    End Sub
    Public Overloads Sub CalcQpClass(Optional ByVal fp As Double = 0, Optional ByVal fpn As Double = 0)
        For j As Integer = 1 To 12
            QpRenClass(j) = 0
            QpNrenClass(j) = 0
        Next
        For Each gen2 As ClsGeneratore In generatori
            For j As Integer = 1 To 12
                QpRenClass(j) += gen2.QpRenClass(j)
                QpNrenClass(j) += gen2.QpNrenClass(j)
            Next
        Next
        QpRenTotClass = 0
        QpNrenTotClass = 0
        ' Each month comes out as QinClass times fprClass and fpnrClass, then adds into the
        ' totals. CalcQinClass must fill QinClass before this runs.
        For j As Integer = 1 To 12
            QpRenClass(j) = QinClass(j) * fprClass
            QpNrenClass(j) = QinClass(j) * fpnrClass
            QpRenTotClass += QpRenClass(j)
            QpNrenTotClass += QpNrenClass(j)
        Next
    End Sub
End Class
