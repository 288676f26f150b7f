' Models a boiler-type generator for a monthly energy balance. It loads and saves its inputs in an
' OleDb or SQLite table named caldaie or biomasse, fills default coefficients from the generator
' type, the fuel and the module settings, and computes monthly input, loss, auxiliary and residual
' energies by one of three methods chosen by mTipoCalc. Method 1 takes an efficiency from the
' etaGn table (CalcEta) or a casing-loss formula. Method 2 interpolates losses between full-load,
' intermediate-load and zero-load points (CalcQin2), and method 3 iterates load factor and loss
' percentages month by month (CalcQin3, CalcP, CalcR). Many setters store a value and at once
' rerun the defaults or the balance that depend on it, so the order of assignments changes the
' final state.
Imports torvemex.base

Public Class ClsCaldaia
    Inherits ClsGeneratore
    'parametri normativi
    'calcolo perdite secondo 11300
    Private mQbr(12) As Double 'perdite al bruciatore
    Private mQaf(12) As Double 'perdite termiche ambiente
    ''' <summary>
    ''' Fan-modulation and combustion-chamber selectors; SelTipo3 reads them to pick loss
    ''' percentages and burner coefficients, and the setter of each reruns it.
    ''' </summary>
    Protected mTipoAria As Byte 'solo tipocalc=3
    Protected mTipoCam As Byte 'solo tipocalc=3
    ''' <summary>
    ''' Number of fixed-point tries used by CalcQin3, summed from the load-factor loops and the
    ''' average-power loop; only CalcQin3 sets it.
    ''' </summary>
    Private mIterTot As Integer
    'calcolo non quotato
    Protected mPhiGnAvg As Double  'calcolo non quotato
    ''' <summary>
    ''' Design power; mF1 = mPhiPn / mPhiProg. When mBcalcPhiProg is 1 it is derived from the mean
    ''' seasonal power instead of being entered.
    ''' </summary>
    Protected mPhiProg As Double 'non quotato
    Protected mBcalcPhiProg As Byte 'Dimensionamento servizio solo inverno non quotato

    'Secondo UNI TS 11300
    '1- Dati necessari

    'caldaie standard
    Protected mF1 As Double
    ''' <summary>
    ''' Byte codes used only as filters on the etaGn table in CalcEta and saved as they are for
    ''' method 1; each setter reruns CalcEta.
    ''' </summary>
    Protected mF2 As Byte
    Protected mF3 As Byte
    Protected mF4 As Byte
    Protected mF5 As Byte
    Protected mF6 As Byte
    Protected mF7 As Byte
    ''' <summary>
    ''' Filter for generator type 8; while it is 0, CalcEta returns before any lookup and mEta keeps
    ''' its previous value.
    ''' </summary>
    Protected mdt As Byte
    ''' <summary>
    ''' When 1, CalcWaux gives a method-1 non-biomass unit an mWaf of (100 + 2 * mPhiPn) / 1000;
    ''' otherwise mWaf is 0.
    ''' </summary>
    Private mBpo As Byte
    ''' <summary>
    ''' Auxiliary-power coefficients from SelPar: full load uses mG + mH * mPhiPn ^ mNn, the
    ''' intermediate point uses mGint and mHint with the same exponent, and mG0 is the zero-load
    ''' value.
    ''' </summary>
    Private mG As Double
    Private mH As Double
    Private mNn As Double
    Private mG0 As Double
    Private mGint As Double
    Private mHint As Double
    ''' <summary>
    ''' Full-load and intermediate-load efficiencies in percent; CalcQin2 turns them into losses as
    ''' (100 - eta) * power * 1000 / eta.
    ''' </summary>
    Protected mEtaPn As Double
    Protected mEtaPint As Double
    ''' <summary>
    ''' Test temperatures for the efficiency corrections and the zero-load scaling; mThetaTestPint
    ''' is set only by SelPar for method 2, and mThetaTestAvg - mThetaTestA gives the divisor 50.
    ''' </summary>
    Private mThetaTestPn As Double = 70
    Private mThetaTestPint As Double
    Private mDeltaThetaTest As Double
    Private mThetaMin As Double
    Private mThetaTestAvg As Double = 70
    Private mThetaTestA As Double = 20
    ''' <summary>
    ''' Slopes that shift the efficiencies by the gap between test and water temperature; SelPar
    ''' sets them for method 2, and SelComb may replace mFcorrPn afterwards.
    ''' </summary>
    Private mFcorrPn As Double
    Private mFcorrPint As Double
    ''' <summary>
    ''' Intermediate-load power; for biomass units ModPhiPn derives it as 0.7 or 0.3 of mPhiPn.
    ''' </summary>
    Protected mPhiPint As Double
    ''' <summary>
    ''' Zero-load loss at test conditions; CalcQin2 rescales it each month into mPhiLP0corr.
    ''' </summary>
    Protected mPhiLP0 As Double
    Protected mWauxPn As Double
    Protected mWauxPint As Double
    Protected mWauxP0 As Double

    ''' <summary>
    ''' Per-month arrays are declared with upper bound 12, so they hold indices 0 to 12; every loop
    ''' here runs 1 to 12 and index 0 is not used.
    ''' </summary>
    Private mWauxPx(12) As Double
    Private mPhiPx(12) As Double
    Private mPhiLPn(12) As Double
    Private mPhiLPint(12) As Double
    Private mPhiLP0corr(12) As Double
    Private mPhiL(12) As Double
    Private mEtaPnCorr(12) As Double
    Private mEtaPintCorr(12) As Double
    ''' <summary>
    ''' Coefficients of CalcPnPintP0: efficiencies are mA + mB * log10(P) and mC + mD * log10(P),
    ''' and the zero-load loss uses mEe with exponent mF. SelPar sets them for method 2.
    ''' </summary>
    Private mA As Double
    Private mB As Double
    Private mC As Double
    Private mD As Double
    Private mEe As Double
    Private mF As Double
    ''' <summary>
    ''' Factor applied to the zero-load loss in the recoverable-loss step of CalcQin2; SelPar sets
    ''' 0.5 or 0.75 by type.
    ''' </summary>
    Private mPenv As Double
    ''' <summary>
    ''' Method-3 loss percentages (burner on, burner off, casing); CalcP scales them to each month's
    ''' load factor and water temperature.
    ''' </summary>
    Protected mP1chOn As Double
    Protected mP1chOff As Double
    Protected mP1gnEnv As Double
    Private mPchOn(12) As Double
    Private mPgnEnv(12) As Double
    Private mPchOff(12) As Double
    ''' <summary>
    ''' Selectors read by SelNMP to set the load exponents mN, mM and mP; the setters of both rerun
    ''' it.
    ''' </summary>
    Protected mIndMgn As Byte
    Protected mBcircPerm As Byte
    Protected mIndIsol As Byte
    ''' <summary>
    ''' Exponents on the load factor in CalcP; when mBcircPerm is 1, mM and mP are 0.
    ''' </summary>
    Private mN As Double
    Private mM As Double
    Private mP As Double
    ''' <summary>
    ''' Factor applied to P1gnEnv in CalcP; set by the Bubic setter and, for location 3, again by
    ''' SelTipo3.
    ''' </summary>
    Protected mKgnEnv As Double
    ''' <summary>
    ''' Coefficients of P1gnEnv = mC2 - mC3 * log10(mPhiPn), set by the IndIsol setter and also used
    ''' by ModPhiPn outside method 1.
    ''' </summary>
    Private mC2 As Double
    Private mC3 As Double
    ''' <summary>
    ''' Burner and fan auxiliary powers; CalcWaux derives them from mPhiPn, and Salva and Apri store
    ''' them in the WauxPn and WauxPint columns for method 3.
    ''' </summary>
    Protected mWbr As Double
    Protected mWaf As Double

    'bruciatore monostadio
    Private mC4br As Double
    ''' <summary>
    ''' Coefficients from SelTipo3: CalcWaux gives mWbr = (mC4br + mC5br * mPhiPn ^ mNbr) / 1000 and
    ''' mWaf the same way from the af set.
    ''' </summary>
    Private mC5br As Double
    Private mNbr As Double
    Private mC4af As Double
    Private mC5af As Double
    Private mNaf As Double

    'Caldaie multistadio
    Protected mBmult As Byte
    Protected mPhiCnMin As Double
    Protected mP1chOnMin As Double
    Protected mWbrMin As Double
    ''' <summary>
    ''' Monthly burner-on loss at the minimum stage, built by CalcP from P1chOnMin.
    ''' </summary>
    Private mPchOnMin(12) As Double
    Protected mBrisc As Byte
    ''' <summary>
    ''' Monthly average firing power found by the inner loop of CalcQin3; it starts from the minimum
    ''' stage.
    ''' </summary>
    Private mPhiCnAvg(12) As Double
    Protected mBcond As Byte
    ''' <summary>
    ''' Condensing inputs with their defaults; the BetaPn, BetaPmin and BmodGas setters overwrite
    ''' the temperature and oxygen values.
    ''' </summary>
    Protected mDeltaThetaWfl As Double = 20
    Protected mO2flDry As Double = 6
    Protected mHUMair As Double = 50
    Protected mHUMfl As Double = 100
    ''' <summary>
    ''' Fuel figures set by SelComb and read by CalcR and CalcRavg.
    ''' </summary>
    Private mVairStDry As Double
    Private mVflStDry As Double
    Private mHi As Double
    Private mMH2Ost As Double
    ''' <summary>
    ''' Monthly percentages from CalcR (mR, mRmin) and CalcRavg (mRavg); CalcP and CalcQin3 subtract
    ''' them from the burner-on loss.
    ''' </summary>
    Private mR(12) As Double
    Protected mBetaPn As Byte

    Protected mDeltaThetaWflMin As Double = 5
    Protected mO2flDryMin As Double = 6
    Private mRmin(12) As Double
    Private mRavg(12) As Double
    ''' <summary>
    ''' Selectors whose setters choose defaults for mO2flDryMin and mDeltaThetaWflMin.
    ''' </summary>
    Protected mBmodGas As Byte
    Protected mBetaPmin As Byte

    'Modulanti
    Protected mBmod As Byte
    ''' <summary>
    ''' Module count; with mPhiMaxMod and mPhiMinMod it fixes mPhiPn and mPhiCnMin through
    ''' CalcPhiMod.
    ''' </summary>
    Protected mNt As Integer
    Protected mTipoMod As Byte = 1 '#Power; 2 - Ntmin; 3 - Temporizzazione - solo con Bmod=1
    Protected mPhiMinMod As Double
    Protected mPhiMaxMod As Double
    ''' <summary>
    ''' Modules running each month: the Nt and TipoMod setters fill it with mNt, and CalcQin3
    ''' recomputes it from the load factor for TipoMod 2 and 3.
    ''' </summary>
    Private mNmod(12) As Integer

    ''' <summary>
    ''' Rewrites this generator's row: the base record first, then the row keyed by IDimp, ID and
    ''' bServizio is deleted, inserted with keys only, and filled by UPDATE statements for the
    ''' active method. Columns of the other methods keep their default 0. The table is biomasse when
    ''' bBiomasse is 1, otherwise caldaie.
    ''' </summary>
    Public Overloads Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer, ByVal IDgen As Integer, ByVal bBiomasse As Byte)
        MyBase.Salva(cnn, IDimp, IDgen)
        Dim sSql As String = "caldaie"
        If bBiomasse = 1 Then sSql = "biomasse"
        ' A failing DELETE is taken to mean the table is missing; CreaTabella builds it, and the
        ' INSERT below then runs without the DELETE being retried.
        Dim oCmd As New OleDb.OleDbCommand("DELETE FROM " & sSql & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio, cnn)
        Try
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
            Me.CreaTabella(cnn, bBiomasse)
        End Try
        ' Creating the row with keys only lets each later UPDATE target it by the same three keys;
        ' mBservizio is part of the key, so one generator can keep one row per service.
        oCmd.CommandText = "INSERT INTO " & sSql & " (IDimp,ID,bServizio) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & ")"
        oCmd.ExecuteNonQuery()
        ' Method 1 stores the F filters, the design-power settings and the casing loss; CalcEta
        ' and CalcWaux rebuild the rest when Apri runs.
        Select Case mTipoCalc
            Case 1
                oCmd.CommandText = "UPDATE " & sSql & " SET F2 = " & mF2 & ", F3 = " & mF3 & ", F4 = " & mF4 & ", F5 = " & mF5 & ", F6 = " & mF6 & ", F7 = " & mF7 & ", dt = " & mdt & ", bPo = " & mBpo & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
                ' Every Double passes through ZenvozoUtil.VirgPunto before going into the SQL text,
                ' while Bytes are written as they are. New Double columns need the same treatment.
                oCmd.CommandText = "UPDATE " & sSql & " SET bCalcPhiProg = " & mBcalcPhiProg & ", PhiProg = " & ZenvozoUtil.VirgPunto(mPhiProg.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "UPDATE " & sSql & " SET P1gnEnv = " & ZenvozoUtil.VirgPunto(mP1gnEnv.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
            Case 2
                ' Method 2 stores the three load points (efficiencies in percent, intermediate
                ' power, zero-load loss) and the three auxiliary powers.
                oCmd.CommandText = "UPDATE " & sSql & " SET PhiPint = " & ZenvozoUtil.VirgPunto(mPhiPint.ToString) & ", etaGnPn = " & ZenvozoUtil.VirgPunto(mEtaPn.ToString) & ", etaGnPint = " & ZenvozoUtil.VirgPunto(mEtaPint.ToString) & ", PhiGnLP0 = " & ZenvozoUtil.VirgPunto(mPhiLP0.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "UPDATE " & sSql & " SET WauxPn = " & ZenvozoUtil.VirgPunto(mWauxPn.ToString) & ", WauxPint = " & ZenvozoUtil.VirgPunto(mWauxPint.ToString) & ", WauxP0 = " & ZenvozoUtil.VirgPunto(mWauxP0.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
            Case 3
                ' Method 3 stores the selectors as well as the loss percentages, so SelTipo3 and
                ' SelNMP can rerun on the loaded values later.
                oCmd.CommandText = "UPDATE " & sSql & " SET tipoAria = " & mTipoAria & ",tipoCam = " & mTipoCam & ",indMgn = " & mIndMgn & ", bCirc = " & mBcircPerm & ", indIsol = " & mIndIsol & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "UPDATE " & sSql & " SET P1chOn = " & ZenvozoUtil.VirgPunto(mP1chOn.ToString) & ",P1chOff = " & ZenvozoUtil.VirgPunto(mP1chOff.ToString) & ",P1gnEnv = " & ZenvozoUtil.VirgPunto(mP1gnEnv.ToString) & ",kGnEnv = " & ZenvozoUtil.VirgPunto(mKgnEnv.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & Bservizio
                oCmd.ExecuteNonQuery()
                ' Under method 3 the WauxPn and WauxPint columns hold mWbr and mWaf; Apri reads
                ' them back into the same fields.
                oCmd.CommandText = "UPDATE " & sSql & " SET WauxPn = " & ZenvozoUtil.VirgPunto(mWbr.ToString) & ",WauxPint = " & ZenvozoUtil.VirgPunto(mWaf.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
                If mBmult = 1 Then
                    ' The multi-stage branch writes mWbrMin into WauxP0, the column method 2 uses
                    ' for its zero-load auxiliary power.
                    oCmd.CommandText = "UPDATE " & sSql & " SET bMult = 1,bRisc = " & mBrisc & ",PhiCnMin = " & ZenvozoUtil.VirgPunto(mPhiCnMin.ToString) & ",P1chOnMin = " & ZenvozoUtil.VirgPunto(mP1chOnMin.ToString) & ",WauxP0 = " & ZenvozoUtil.VirgPunto(mWbrMin.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                    oCmd.ExecuteNonQuery()
                End If
                If mBmod = 1 Then
                    ' Module data of a modulating unit. Tables without these columns (older files
                    ' and the template) get them, and then the row is written.
                    Dim cmdMod As New OleDb.OleDbCommand("UPDATE " & sSql & " SET bMod = 1,tipoMod = ?,Nt = ?,PhiMinMod = ?,PhiMaxMod = ? WHERE IDimp=? AND ID=? AND bServizio=?", cnn)
                    ' OleDb placeholders are positional, so these AddWithValue calls must stay in
                    ' the order of the question marks in the statement; the names given are not
                    ' used for matching.
                    cmdMod.Parameters.AddWithValue("tipoMod", mTipoMod)
                    cmdMod.Parameters.AddWithValue("Nt", mNt)
                    cmdMod.Parameters.AddWithValue("PhiMinMod", mPhiMinMod)
                    cmdMod.Parameters.AddWithValue("PhiMaxMod", mPhiMaxMod)
                    cmdMod.Parameters.AddWithValue("IDimp", IDimp)
                    cmdMod.Parameters.AddWithValue("ID", IDgen)
                    cmdMod.Parameters.AddWithValue("bServizio", mBservizio)
                    Try
                        cmdMod.ExecuteNonQuery()
                    Catch ex As Exception
                        ' This dialect accepts several columns in one ALTER TABLE ADD; the UPDATE
                        ' is then retried once, and a second failure propagates to the caller.
                        oCmd.CommandText = "ALTER TABLE " & sSql & " ADD bMod BYTE DEFAULT 0, tipoMod BYTE DEFAULT 1, Nt INTEGER DEFAULT 0, PhiMinMod DOUBLE DEFAULT 0, PhiMaxMod DOUBLE DEFAULT 0"
                        oCmd.ExecuteNonQuery()
                        cmdMod.ExecuteNonQuery()
                    End Try
                End If


                ' DeltaWflMin and O2flDryMin are written only for a unit that is both condensing
                ' and multi-stage, which is when Apri reads them.
                If mBcond = 1 Then
                    oCmd.CommandText = "UPDATE " & sSql & " SET bCond = 1,HUMair =  " & ZenvozoUtil.VirgPunto(mHUMair.ToString) & ",HUMfl =  " & ZenvozoUtil.VirgPunto(mHUMfl.ToString) & ",DeltaWfl =  " & ZenvozoUtil.VirgPunto(mDeltaThetaWfl.ToString) & ",O2flDry =  " & ZenvozoUtil.VirgPunto(mO2flDry.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                    oCmd.ExecuteNonQuery()
                    If mBmult = 1 Then
                        oCmd.CommandText = "UPDATE " & sSql & " SET DeltaWflMin = " & ZenvozoUtil.VirgPunto(mDeltaThetaWflMin.ToString) & ",O2flDryMin = " & ZenvozoUtil.VirgPunto(mO2flDryMin.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                        oCmd.ExecuteNonQuery()
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Loads the generator: base data, then defaults from SelPar and SelComb, then the stored row
    ''' of the active method overwrites fields directly, without their setters, and finally
    ''' CalcThetaA and CalcQin rebuild the monthly results. With no matching row the defaults stay.
    ''' </summary>
    Public Overloads Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer, ByVal IDgen As Integer, ByVal bBiomasse As Byte)

        MyBase.Apri(cnn, IDimp, IDgen)

        ' SelPar runs before SelComb, so for TipoGen above 2 the mFcorrPn from SelComb (0.2, or
        ' 0.1 for fuel 3) replaces the method-2 value from SelPar; both run before the row is
        ' read, so stored values win.
        Me.SelPar()
        Me.SelComb()

        Dim sSql As String = "caldaie"
        If bBiomasse = 1 Then sSql = "biomasse"

        ' The first query filters on bServizio; if it throws, the retry filters on a column named
        ' bServ, so tables with either name can be read.
        Dim oCmd As New OleDb.OleDbCommand("Select * FROM " & sSql & " WHERE IDimp=" & IDimp & " And ID  = " & IDgen & " And bServizio=" & mBservizio, cnn)

        Dim oRd As OleDb.OleDbDataReader

        Try
            oRd = oCmd.ExecuteReader()
        Catch ex As Exception
            oCmd.CommandText = "SELECT * FROM " & sSql & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio

            oRd = oCmd.ExecuteReader()
        End Try
        If oRd.HasRows Then
            oRd.Read()
            Select Case mTipoCalc
                Case 1
                    mF2 = CByte(oRd("F2"))
                    mF3 = CByte(oRd("F3"))
                    mF4 = CByte(oRd("F4"))
                    mF5 = CByte(oRd("F5"))
                    mF6 = CByte(oRd("F6"))
                    mF7 = CByte(oRd("F7"))
                    mdt = CByte(oRd("DT"))
                    mBpo = CByte(oRd("bPo"))
                    mBcalcPhiProg = CByte(oRd("bCalcPhiProg"))
                    mPhiProg = CDbl(oRd("PhiProg"))
                    mP1gnEnv = CDbl(oRd("P1gnEnv"))
                    ' With PhiProg 20 and PhiPn 30, F1 is 1.5; a PhiProg of 0 gives F1 = 1.
                    ' CalcEta computes F1 again the same way.
                    If mPhiProg > 0 Then
                        mF1 = mPhiPn / mPhiProg
                    Else
                        mF1 = 1
                    End If
                    ' CalcEta may replace mPhiProg from mQoutTot when bCalcPhiProg is 1; CalcWaux
                    ' then refreshes mWbr and mWaf from mBpo.
                    CalcEta()
                    Me.CalcWaux()
                Case 2
                    ' Method 2 restores the load points as saved; nothing is derived here, and
                    ' CalcQin at the end uses them.
                    mPhiPint = CDbl(oRd("PhiPint"))
                    mEtaPn = CDbl(oRd("etaGnPn"))
                    mEtaPint = CDbl(oRd("etaGnPint"))
                    mPhiLP0 = CDbl(oRd("PhiGnLP0"))
                    mWauxPn = CDbl(oRd("WauxPn"))
                    mWauxPint = CDbl(oRd("WauxPint"))
                    mWauxP0 = CDbl(oRd("WauxP0"))
                Case 3
                    mTipoAria = CByte(oRd("tipoAria"))
                    mTipoCam = CByte(oRd("tipoCam"))
                    mIndMgn = CByte(oRd("indMgn"))
                    mBcircPerm = CByte(oRd("bCirc"))
                    ' SelNMP needs both indMgn and bCirc, so it runs after both are read.
                    Me.SelNMP()
                    mIndIsol = CByte(oRd("indIsol"))
                    mP1chOn = CDbl(oRd("P1chOn"))
                    mP1chOff = CDbl(oRd("P1chOff"))
                    mP1gnEnv = CDbl(oRd("P1gnEnv"))
                    mKgnEnv = CDbl(oRd("kGnEnv"))
                    ' mWbr and mWaf come from the WauxPn and WauxPint columns that Salva uses for
                    ' method 3.
                    mWbr = CDbl(oRd("WauxPn"))
                    mWaf = CDbl(oRd("WauxPint"))
                    mBmult = CByte(oRd("bMult"))


                    ' The Min values need mBmult, which has already been read above.
                    mBcond = CByte(oRd("bCond"))
                    If mBcond = 1 Then
                        mHUMair = CDbl(oRd("HUMair"))
                        mHUMfl = CDbl(oRd("HUMfl"))
                        mDeltaThetaWfl = CDbl(oRd("DeltaWfl"))
                        mO2flDry = CDbl(oRd("O2flDry"))
                        If mBmult = 1 Then
                            mDeltaThetaWflMin = CDbl(oRd("DeltaWflMin"))
                            mO2flDryMin = CDbl(oRd("O2flDryMin"))
                        End If
                    End If


                    ' Direct assignment skips the PhiCnMin and Brisc setters, so mWbrMin stays as
                    ' saved instead of being derived from mPhiCnMin.
                    If mBmult = 1 Then
                        mBrisc = CByte(oRd("bRisc"))
                        mPhiCnMin = CDbl(oRd("PhiCnMin"))
                        mP1chOnMin = CDbl(oRd("P1chOnMin"))
                        mWbrMin = CDbl(oRd("WauxP0"))
                    End If
                    ' Runs last, so a missing module column, which ApriMod swallows, cannot stop
                    ' the reads above.
                    ApriMod(oRd)
            End Select


        End If
        ' The reader is closed before the calculations run.
        oRd.Close()

        ' CalcThetaA sets ambient temperatures and calls CalcQin itself, so the next call runs the
        ' balance a second time on the same inputs.
        Me.CalcThetaA()
        Me.CalcQin()

    End Sub

    ''' <summary>
    ''' Creates the caldaie or biomasse table with one column per stored field, each defaulting to
    ''' 0; the biomasse variant adds bSerbInerz and etaBase, which Salva here does not write. The
    ''' module columns are not listed; the Salva handlers add them for the first modulating unit.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection, ByVal bBiomasse As Byte)
        Dim sSql As String
        If bBiomasse = 1 Then
            sSql = "CREATE TABLE biomasse ("
        Else
            sSql = "CREATE TABLE caldaie ("
        End If
        sSql = sSql & "IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bServizio BYTE DEFAULT 0,

        F2 BYTE DEFAULT 0,
        F3 BYTE DEFAULT 0,
        F4 BYTE DEFAULT 0,
        F5 BYTE DEFAULT 0,
        F6 BYTE DEFAULT 0,
        F7 BYTE DEFAULT 0,
        dt BYTE DEFAULT 0,
        bPo BYTE DEFAULT 0,

        bCalcPhiProg INTEGER DEFAULT 0,
        PhiProg DOUBLE DEFAULT 0,

        PhiPint DOUBLE DEFAULT 0,

        etaGnPn DOUBLE DEFAULT 0,
        etaGnPint DOUBLE DEFAULT 0,
        PhiGnLP0 DOUBLE DEFAULT 0,

        WauxPn DOUBLE DEFAULT 0,
        WauxPint DOUBLE DEFAULT 0,
        WauxP0 DOUBLE DEFAULT 0,

        tipoAria BYTE DEFAULT 0,
        tipoCam BYTE DEFAULT 0,
        indMgn BYTE DEFAULT 0,
        bCirc BYTE DEFAULT 0,
        indIsol BYTE DEFAULT 0,

        P1chOn DOUBLE DEFAULT 0,
        P1chOff DOUBLE DEFAULT 0,
        P1gnEnv DOUBLE DEFAULT 0,
        kGnEnv DOUBLE DEFAULT 0,

        bMult BYTE DEFAULT 0,
        bCond BYTE DEFAULT 0,

        HUMair DOUBLE DEFAULT 0,
        HUMfl DOUBLE DEFAULT 0,
        DeltaWfl DOUBLE DEFAULT 0,
        O2flDry DOUBLE DEFAULT 0,
        DeltaWflMin DOUBLE DEFAULT 0,
        O2flDryMin DOUBLE DEFAULT 0,

        bRisc BYTE DEFAULT 0,
        PhiCnMin DOUBLE DEFAULT 0,"
        If bBiomasse = 0 Then
            sSql = sSql & "P1chOnMin DOUBLE DEFAULT 0)"
        Else
            sSql = sSql & "P1chOnMin DOUBLE DEFAULT 0,
            bSerbInerz BYTE DEFAULT 0,
            etaBase DOUBLE DEFAULT 0)"
        End If

        Dim oCmd As New OleDb.OleDbCommand(sSql, cnn)
        ' Errors are ignored, so calling this when the table already exists changes nothing.
        Try
            oCmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as the OleDb Salva, run against SQLite.
    ''' </summary>
    Public Overloads Sub Salva( _
        ByRef cnn As SQLite.SQLiteConnection, _
        ByVal IDimp As Integer, _
        ByVal IDgen As Integer, _
        ByVal bBiomasse As Byte)

        MyBase.Salva(cnn, IDimp, IDgen)

        Dim sSql As String = "caldaie"
        If bBiomasse = 1 Then sSql = "biomasse"

        Dim oCmd As New SQLite.SQLiteCommand _
        ("DELETE FROM " & sSql & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio, cnn)

        Try
            oCmd.ExecuteNonQuery()
        Catch ex As Exception
            Me.CreaTabella(cnn, bBiomasse)
        End Try

        oCmd.CommandText = _
        "INSERT INTO " & sSql & " (IDimp,ID,bServizio) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & ")"
        oCmd.ExecuteNonQuery()

        Select Case mTipoCalc
            Case 1
                oCmd.CommandText = "UPDATE " & sSql & " SET F2 = " & mF2 & ", F3 = " & mF3 & ", F4 = " & mF4 & ", F5 = " & mF5 & ", F6 = " & mF6 & ", F7 = " & mF7 & ", dt = " & mdt & ", bPo = " & mBpo & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "UPDATE " & sSql & " SET bCalcPhiProg = " & mBcalcPhiProg & ", PhiProg = " & ZenvozoUtil.VirgPunto(mPhiProg.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "UPDATE " & sSql & " SET P1gnEnv = " & ZenvozoUtil.VirgPunto(mP1gnEnv.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
            Case 2
                oCmd.CommandText = "UPDATE " & sSql & " SET PhiPint = " & ZenvozoUtil.VirgPunto(mPhiPint.ToString) & ", etaGnPn = " & ZenvozoUtil.VirgPunto(mEtaPn.ToString) & ", etaGnPint = " & ZenvozoUtil.VirgPunto(mEtaPint.ToString) & ", PhiGnLP0 = " & ZenvozoUtil.VirgPunto(mPhiLP0.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "UPDATE " & sSql & " SET WauxPn = " & ZenvozoUtil.VirgPunto(mWauxPn.ToString) & ", WauxPint = " & ZenvozoUtil.VirgPunto(mWauxPint.ToString) & ", WauxP0 = " & ZenvozoUtil.VirgPunto(mWauxP0.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
            Case 3
                oCmd.CommandText = "UPDATE " & sSql & " SET tipoAria = " & mTipoAria & ",tipoCam = " & mTipoCam & ",indMgn = " & mIndMgn & ", bCirc = " & mBcircPerm & ", indIsol = " & mIndIsol & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "UPDATE " & sSql & " SET P1chOn = " & ZenvozoUtil.VirgPunto(mP1chOn.ToString) & ",P1chOff = " & ZenvozoUtil.VirgPunto(mP1chOff.ToString) & ",P1gnEnv = " & ZenvozoUtil.VirgPunto(mP1gnEnv.ToString) & ",kGnEnv = " & ZenvozoUtil.VirgPunto(mKgnEnv.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & Bservizio
                oCmd.ExecuteNonQuery()
                oCmd.CommandText = "UPDATE " & sSql & " SET WauxPn = " & ZenvozoUtil.VirgPunto(mWbr.ToString) & ",WauxPint = " & ZenvozoUtil.VirgPunto(mWaf.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                oCmd.ExecuteNonQuery()
                If mBmult = 1 Then
                    oCmd.CommandText = "UPDATE " & sSql & " SET bMult = 1,bRisc = " & mBrisc & ",PhiCnMin = " & ZenvozoUtil.VirgPunto(mPhiCnMin.ToString) & ",P1chOnMin = " & ZenvozoUtil.VirgPunto(mP1chOnMin.ToString) & ",WauxP0 = " & ZenvozoUtil.VirgPunto(mWbrMin.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                    oCmd.ExecuteNonQuery()
                End If
                If mBmod = 1 Then
                    ' SQLite binds @ parameters by name, so their order here does not matter.
                    Dim cmdMod As New SQLite.SQLiteCommand("UPDATE " & sSql & " SET bMod = 1,tipoMod = @tipoMod,Nt = @Nt,PhiMinMod = @PhiMinMod,PhiMaxMod = @PhiMaxMod WHERE IDimp=@IDimp AND ID=@ID AND bServizio=@bServizio", cnn)
                    cmdMod.Parameters.AddWithValue("@tipoMod", mTipoMod)
                    cmdMod.Parameters.AddWithValue("@Nt", mNt)
                    cmdMod.Parameters.AddWithValue("@PhiMinMod", mPhiMinMod)
                    cmdMod.Parameters.AddWithValue("@PhiMaxMod", mPhiMaxMod)
                    cmdMod.Parameters.AddWithValue("@IDimp", IDimp)
                    cmdMod.Parameters.AddWithValue("@ID", IDgen)
                    cmdMod.Parameters.AddWithValue("@bServizio", mBservizio)
                    Try
                        cmdMod.ExecuteNonQuery()
                    Catch ex As Exception
                        ' SQLite's ALTER TABLE ADD takes one column per statement, hence one
                        ' command per column; all five are added before the UPDATE is retried.
                        For Each col As String In {"bMod BYTE DEFAULT 0", "tipoMod BYTE DEFAULT 1", "Nt INTEGER DEFAULT 0", "PhiMinMod DOUBLE DEFAULT 0", "PhiMaxMod DOUBLE DEFAULT 0"}
                            oCmd.CommandText = "ALTER TABLE " & sSql & " ADD " & col
                            oCmd.ExecuteNonQuery()
                        Next
                        cmdMod.ExecuteNonQuery()
                    End Try
                End If
                If mBcond = 1 Then
                    oCmd.CommandText = "UPDATE " & sSql & " SET bCond = 1,HUMair =  " & ZenvozoUtil.VirgPunto(mHUMair.ToString) & ",HUMfl =  " & ZenvozoUtil.VirgPunto(mHUMfl.ToString) & ",DeltaWfl =  " & ZenvozoUtil.VirgPunto(mDeltaThetaWfl.ToString) & ",O2flDry =  " & ZenvozoUtil.VirgPunto(mO2flDry.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                    oCmd.ExecuteNonQuery()
                    If mBmult = 1 Then
                        oCmd.CommandText = "UPDATE " & sSql & " SET DeltaWflMin = " & ZenvozoUtil.VirgPunto(mDeltaThetaWflMin.ToString) & ",O2flDryMin = " & ZenvozoUtil.VirgPunto(mO2flDryMin.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
                        oCmd.ExecuteNonQuery()
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Same loading sequence as the OleDb Apri, run against SQLite.
    ''' </summary>
    Public Overloads Sub Apri(ByRef cnn As SQLite.SQLiteConnection, ByVal IDimp As Integer, ByVal IDgen As Integer, ByVal bBiomasse As Byte)

        MyBase.Apri(cnn, IDimp, IDgen)

        Me.SelPar()
        Me.SelComb()

        Dim sSql As String = "caldaie"
        If bBiomasse = 1 Then sSql = "biomasse"

        Dim oCmd As New SQLite.SQLiteCommand("Select * FROM " & sSql & " WHERE IDimp=" & IDimp & " And ID  = " & IDgen & " And bServizio=" & mBservizio, cnn)

        Dim oRd As SQLite.SQLiteDataReader

        Try
            oRd = oCmd.ExecuteReader()
        Catch ex As Exception
            oCmd.CommandText = "SELECT * FROM " & sSql & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio

            oRd = oCmd.ExecuteReader()
        End Try
        If oRd.HasRows Then
            oRd.Read()
            Select Case mTipoCalc
                Case 1
                    mF2 = CByte(oRd("F2"))
                    mF3 = CByte(oRd("F3"))
                    mF4 = CByte(oRd("F4"))
                    mF5 = CByte(oRd("F5"))
                    mF6 = CByte(oRd("F6"))
                    mF7 = CByte(oRd("F7"))
                    mdt = CByte(oRd("DT"))
                    mBpo = CByte(oRd("bPo"))
                    mBcalcPhiProg = CByte(oRd("bCalcPhiProg"))
                    mPhiProg = CDbl(oRd("PhiProg"))
                    mP1gnEnv = CDbl(oRd("P1gnEnv"))
                    If mPhiProg > 0 Then
                        mF1 = mPhiPn / mPhiProg
                    Else
                        mF1 = 1
                    End If
                    CalcEta()
                    Me.CalcWaux()
                Case 2
                    mPhiPint = CDbl(oRd("PhiPint"))
                    mEtaPn = CDbl(oRd("etaGnPn"))
                    mEtaPint = CDbl(oRd("etaGnPint"))
                    mPhiLP0 = CDbl(oRd("PhiGnLP0"))
                    mWauxPn = CDbl(oRd("WauxPn"))
                    mWauxPint = CDbl(oRd("WauxPint"))
                    mWauxP0 = CDbl(oRd("WauxP0"))
                Case 3
                    mTipoAria = CByte(oRd("tipoAria"))
                    mTipoCam = CByte(oRd("tipoCam"))
                    mIndMgn = CByte(oRd("indMgn"))
                    mBcircPerm = CByte(oRd("bCirc"))
                    Me.SelNMP()
                    mIndIsol = CByte(oRd("indIsol"))
                    mP1chOn = CDbl(oRd("P1chOn"))
                    mP1chOff = CDbl(oRd("P1chOff"))
                    mP1gnEnv = CDbl(oRd("P1gnEnv"))
                    mKgnEnv = CDbl(oRd("kGnEnv"))
                    mWbr = CDbl(oRd("WauxPn"))
                    mWaf = CDbl(oRd("WauxPint"))
                    mBmult = CByte(oRd("bMult"))
                    mBcond = CByte(oRd("bCond"))
                    If mBcond = 1 Then
                        mHUMair = CDbl(oRd("HUMair"))
                        mHUMfl = CDbl(oRd("HUMfl"))
                        mDeltaThetaWfl = CDbl(oRd("DeltaWfl"))
                        mO2flDry = CDbl(oRd("O2flDry"))
                        If mBmult = 1 Then
                            mDeltaThetaWflMin = CDbl(oRd("DeltaWflMin"))
                            mO2flDryMin = CDbl(oRd("O2flDryMin"))
                        End If
                    End If


                    If mBmult = 1 Then
                        mBrisc = CByte(oRd("bRisc"))
                        mPhiCnMin = CDbl(oRd("PhiCnMin"))
                        mP1chOnMin = CDbl(oRd("P1chOnMin"))
                        mWbrMin = CDbl(oRd("WauxP0"))
                    End If
                    ApriMod(oRd)
            End Select
        End If
        oRd.Close()

        Me.CalcThetaA()
        Me.CalcQin()

    End Sub

    ''' <summary>
    ''' Module data of a modulating unit, for both Apri. Tables without the module columns leave the
    ''' unit non-modulating. Every month starts with Nt modules, as the Nt setter gives.
    ''' </summary>
    Private Sub ApriMod(oRd As IDataRecord)
        ' Any failing read jumps to the empty handler; fields assigned before the failing column
        ' keep their new values.
        Try
            mBmod = CByte(oRd("bMod"))
            If mBmod = 1 Then
                mTipoMod = CByte(oRd("tipoMod"))
                mNt = CInt(oRd("Nt"))
                mPhiMinMod = CDbl(oRd("PhiMinMod"))
                mPhiMaxMod = CDbl(oRd("PhiMaxMod"))
                ' CalcPhiMod is not run here, so mPhiPn and mPhiCnMin stay as loaded instead of
                ' being derived from the module powers.
                For i As Integer = 1 To 12
                    mNmod(i) = mNt
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' SQLite copy of the OleDb CreaTabella with the same columns; errors are ignored the same way.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As SQLite.SQLiteConnection, ByVal bBiomasse As Byte)
        Dim sSql As String
        If bBiomasse = 1 Then
            sSql = "CREATE TABLE biomasse ("
        Else
            sSql = "CREATE TABLE caldaie ("
        End If
        sSql = sSql & "IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bServizio BYTE DEFAULT 0,

        F2 BYTE DEFAULT 0,
        F3 BYTE DEFAULT 0,
        F4 BYTE DEFAULT 0,
        F5 BYTE DEFAULT 0,
        F6 BYTE DEFAULT 0,
        F7 BYTE DEFAULT 0,
        dt BYTE DEFAULT 0,
        bPo BYTE DEFAULT 0,

        bCalcPhiProg INTEGER DEFAULT 0,
        PhiProg DOUBLE DEFAULT 0,

        PhiPint DOUBLE DEFAULT 0,

        etaGnPn DOUBLE DEFAULT 0,
        etaGnPint DOUBLE DEFAULT 0,
        PhiGnLP0 DOUBLE DEFAULT 0,

        WauxPn DOUBLE DEFAULT 0,
        WauxPint DOUBLE DEFAULT 0,
        WauxP0 DOUBLE DEFAULT 0,

        tipoAria BYTE DEFAULT 0,
        tipoCam BYTE DEFAULT 0,
        indMgn BYTE DEFAULT 0,
        bCirc BYTE DEFAULT 0,
        indIsol BYTE DEFAULT 0,

        P1chOn DOUBLE DEFAULT 0,
        P1chOff DOUBLE DEFAULT 0,
        P1gnEnv DOUBLE DEFAULT 0,
        kGnEnv DOUBLE DEFAULT 0,

        bMult BYTE DEFAULT 0,
        bCond BYTE DEFAULT 0,

        HUMair DOUBLE DEFAULT 0,
        HUMfl DOUBLE DEFAULT 0,
        DeltaWfl DOUBLE DEFAULT 0,
        O2flDry DOUBLE DEFAULT 0,
        DeltaWflMin DOUBLE DEFAULT 0,
        O2flDryMin DOUBLE DEFAULT 0,

        bRisc BYTE DEFAULT 0,
        PhiCnMin DOUBLE DEFAULT 0,"
        If bBiomasse = 0 Then
            sSql = sSql & "P1chOnMin DOUBLE DEFAULT 0)"
        Else
            sSql = sSql & "P1chOnMin DOUBLE DEFAULT 0,
            bSerbInerz BYTE DEFAULT 0,
            etaBase DOUBLE DEFAULT 0)"
        End If

        Dim oCmd As New SQLite.SQLiteCommand(sSql, cnn)
        Try
            oCmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Setting the ACS service copies mThetaAcs into the monthly mean, return and flow water
    ''' temperatures of all twelve months; other services leave those arrays untouched.
    ''' </summary>
    Public Overrides Property Bservizio() As Byte
        Get
            Return mBservizio
        End Get
        Set(ByVal value As Byte)
            mBservizio = value
            If mBservizio = enumServ.acs Then
                For mese As Integer = 1 To 12
                    mThetaWavg(mese) = mThetaAcs
                    mThetaWr(mese) = mThetaAcs
                    mThetaWf(mese) = mThetaAcs
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Totals mQout, computes the mean seasonal power, dispatches to the active method's routine,
    ''' totals losses, input, residual and auxiliary energy, then gets primary energy from CalcQp
    ''' and the overall efficiency before CalcQHW.
    ''' </summary>
    Public Overrides Sub CalcQin()
        mQoutTot = 0
        For mese As Integer = 1 To 12
            mQoutTot += mQout(mese)
        Next

        ' Mean power over the season: 43200 over 180 days gives 43200 / 4320 = 10. A Drisc of 0
        ' yields Infinity or NaN, since the operands are Double.
        mPhiGnAvg = mQoutTot / (24 * Prog.Clima.Drisc)
        Select Case mTipoCalc
            Case 1
                Me.CalcQin1()
            Case 2
                Me.CalcQin2()
            Case 3
                CalcQin3()
        End Select

        ' Totals are rebuilt from the monthly arrays on every call, so repeated runs do not
        ' accumulate.
        mQlTot = 0
        mQinTot = 0
        mQresTot = 0
        mQauxTot = 0
        For mese As Integer = 1 To 12
            mQlTot += mQl(mese)
            mQinTot += mQin(mese)
            mQresTot += mQres(mese)
            mQauxTot += mQaux(mese)
        Next

        CalcQp()

        ' Methods 2 and 3, and method 1 for TipoGen 12, take the efficiency from the balance;
        ' other method-1 cases keep the table value from CalcEta. With no input mEta is left as it
        ' was.
        If mTipoCalc > 1 Or (mTipoCalc = 1 And mTipoGen = 12) Then
            If mQinTot > 0 Then
                mEta = (mQoutTot - mQresTot) / (mQpNrenTot + QpRenTot)
            End If
        End If

        CalcQHW()

    End Sub

    ''' <summary>
    ''' Builds a copy by assigning each value through its property, so every setter's side effects
    ''' run as values arrive, and later lines can override what an earlier setter derived: BetaPn
    ''' sets DeltaThetaWfl to 60 or 20 before the source's DeltaThetaWfl is copied, and BmodGas does
    ''' the same to O2flDryMin. Monthly results are not copied; only water temperatures and mQWout
    ''' are.
    ''' </summary>
    Public Function Clone() As ClsCaldaia

        ' The constructor sets method 3 for ACS; the TipoCalc assignment below then passes the
        ' source's method.
        Dim oNewGen As New ClsCaldaia(mBservizio)

        With oNewGen
            .descr = Me.descr
            .IndCombust = Me.mIndCombust
            .Bservizio = Me.mBservizio
            ' The PhiPn setter runs ModPhiPn, which resets mPhiCnMin, mWbrMin and mP1gnEnv; later
            ' lines copy P1gnEnv and, for multi-stage units, the minimum stage back.
            .PhiPn = Me.mPhiPn
            .PhiPnTot = Me.mPhiPnTot
            .Anno = Me.mAnno
            .catasto = Me.catasto
            .TipoCalc = Me.mTipoCalc
            .TipoGen = Me.mTipoGen

            .ThetaAcs = Me.mThetaAcs
            .BpriorAcs = Me.mBpriorAcs

            ' F2 to F7 and Dt each run CalcEta when set, so the efficiency is recomputed several
            ' times during the copy.
            .F2 = Me.F2
            .F3 = Me.F3
            .F4 = Me.F4
            .F5 = Me.F5
            .F6 = Me.F6
            .F7 = Me.F7
            .Dt = Me.Dt
            .Bpo = Me.Bpo

            .PhiProg = Me.PhiProg
            .BcalcPhiProg = Me.BcalcPhiProg

            .PhiPint = Me.PhiPint
            .EtaPn = Me.EtaPn
            .EtaPint = Me.EtaPint
            .PhiLP0 = Me.PhiLP0

            .WauxPn = Me.WauxPn
            .WauxPint = Me.WauxPint
            .WauxP0 = Me.WauxP0

            .TipoAria = Me.TipoAria
            .TipoCam = Me.TipoCam
            .Bubic = Me.Bubic
            .IndMgn = Me.IndMgn
            .BcircPerm = Me.BcircPerm
            .IndIsol = Me.IndIsol

            .P1chOn = Me.P1chOn
            .P1chOff = Me.P1chOff
            .P1gnEnv = Me.P1gnEnv
            .KgnEnv = Me.KgnEnv

            .Wbr = Me.Wbr
            .Waf = Me.Waf

            .Bmult = Me.Bmult
            .Bcond = Me.Bcond

            If .Bcond = 1 Then
                .HUMair = Me.HUMair
                .HUMfl = Me.mHUMfl
                .BetaPn = mBetaPn
                .DeltaThetaWfl = mDeltaThetaWfl
                .O2flDry = mO2flDry
                If .Bmult = 1 Then
                    .BmodGas = mBmodGas
                    .BetaPmin = Me.mBetaPmin
                    .DeltaThetaWflmin = mDeltaThetaWflMin
                    .O2flDryMin = mO2flDryMin
                End If
            End If

            ' The Bmod setter forces Bmult to 1, and each module assignment below reruns
            ' CalcPhiMod, so the copy's rated power ends up derived from the source's module data
            ' rather than the PhiPn copied at the top.
            .Bmod = Me.mBmod
            If .Bmod = 1 Then
                .TipoMod = Me.mTipoMod
                .Nt = Me.mNt
                .PhiMaxMod = Me.PhiMaxMod
                .PhiMinMod = Me.PhiMinMod
            End If

            ' Copied after the module block, so the source's minimum stage replaces the mPhiCnMin
            ' that CalcPhiMod derived.
            If .Bmult = 1 Then
                .Brisc = Me.mBrisc
                .PhiCnMin = Me.mPhiCnMin
                .P1chOnMin = Me.mP1chOnMin
                .WbrMin = Me.mWbrMin
            End If

            For mese As Integer = 1 To 12
                .ThetaWavg(mese) = Me.mThetaWavg(mese)
                .ThetaWr(mese) = Me.mThetaWr(mese)
                .Qwout(mese) = Me.mQWout(mese)
            Next

        End With

        Return oNewGen

    End Function

    ''' <summary>
    ''' Method-1 balance from a single efficiency: each month's load factor is output over
    ''' full-power energy, and losses follow from mEta or, for TipoGen 12, from the casing loss
    ''' scaled by the water-to-ambient difference. Load factors above 1 cap the input at full power
    ''' and book the rest in mQres.
    ''' </summary>
    Private Sub CalcQin1()

        ' mEta is refreshed first because the setters that call this method may have changed the F
        ' filters or mPhiProg.
        Call CalcEta()

        ' With no efficiency (type 12 does not use one) or no rated power, the month arrays are
        ' zeroed and no auxiliaries are computed.
        If (mEta = 0 And mTipoGen < 12) Or mPhiPn = 0 Then
            For mese As Integer = 1 To 12
                mFC(mese) = 0
                mQbr(mese) = 0
                mQaf(mese) = 0
                mQl(mese) = 0
                mQin(mese) = 0
            Next
            Exit Sub
        End If
        Dim dQ As Double

        For mese As Integer = 1 To 12

            ' Any non-zero service counts the whole calendar month, heating counts only heating
            ' days. With mPhiPn 20 and 30 days, dQ is 720 and an output of 7200 gives a load
            ' factor of 0.5.
            If mBservizio > 0 Then
                dQ = 24 * ZenvozoUtil.GiorniMese(mese)
                mFC(mese) = mQout(mese) / (mPhiPn * dQ) 'Fc

            Else
                If Prog.Clima.Risc(mese) > 0 Then
                    dQ = 24 * Prog.Clima.Risc(mese)
                    mFC(mese) = mQout(mese) / (mPhiPn * dQ) 'Fc
                Else
                    mFC(mese) = 0
                    dQ = 0
                End If
            End If

            If mFC(mese) <= 1 Then

                ' Loss = mPhiPn * 0.01 * mP1gnEnv * (water - ambient) * dQ / 50; for 100, 0.62, a
                ' 40-degree difference and 720 hours it is 357.12. Only the share 1 - mFrh is
                ' added to the input.
                If mTipoGen = 12 Then
                    'Teleriscaldamento

                    mQl(mese) = mPhiPn * 0.01 * mP1gnEnv * (mThetaWavg(mese) - mThetaA(mese)) * dQ / 50

                    mQin(mese) = mQout(mese) + (mQl(mese) * (1 - mFrh))
                Else

                    ' With mEta 0.9 and an output of 1000, the loss is 111.1 and the input 1111.1.
                    mQl(mese) = mQout(mese) * (1 - mEta) / mEta
                    mQin(mese) = mQout(mese) / mEta

                End If

                mQres(mese) = 0
            Else

                ' Over capacity the input is full-power energy: with mPhiPn 20, dQ 720, mEta 0.9
                ' and output 16000, input is 14400, loss 1440, and with mFrh 0 mQres is 16000 +
                ' 1440 - 14400 = 3040.
                If mTipoGen = 12 Then
                    'Teleriscaldamento
                    mQl(mese) = mPhiPn * 0.01 * mP1gnEnv * (mThetaWavg(mese) - mThetaA(mese)) * dQ / 50
                Else
                    mQl(mese) = mPhiPn * dQ * (1 - mEta)
                End If
                mQin(mese) = mPhiPn * dQ
                mQres(mese) = mQout(mese) + (mQl(mese) * (1 - mFrh)) - mQin(mese)

            End If

        Next mese
        ' CalcQaux rebuilds auxiliary energy from the new load factors.
        Me.CalcQaux()

    End Sub

    ''' <summary>
    ''' Method-1 efficiency lookup: derives F1 as rated over design power, picks the neighbouring
    ''' table steps for the generator family, reads etaGn for both and passes them to Interp with
    ''' F1. Other methods leave mEta untouched. The lookup uses modIO.connLeto, not the project
    ''' connection.
    ''' </summary>
    Protected Overrides Sub CalcEta()
        Dim dP As Double
        Dim dF1a As Double

        If mTipoCalc = 1 Then
            If mTipoGen = 0 Then
                ' With type 0 mEta is 0, and CalcQin1 then zeroes every month.
                mEta = 0
                Return
            End If


            'Determinazione F1
            If mBservizio = enumServ.acs Then
                ' ACS has no design power, so F1 becomes 1.
                mPhiProg = 0
            Else
                ' With mBcalcPhiProg 1 the design power is the mean seasonal power divided by
                ' Prog.Clima.FC; otherwise the stored mPhiProg is kept.
                mPhiGnAvg = mQoutTot / (24 * Prog.Clima.Drisc)
                If mBcalcPhiProg = 1 Then
                    mPhiProg = mPhiGnAvg / Prog.Clima.FC
                End If
            End If


            ' Both queries start identical; each case adds filters, and sSql2 differs from sSql
            ' only when F1 lies between two table steps.
            Dim sSql As String = "SELECT etaGn FROM etaGn WHERE tipo = " & mTipoGen
            Dim sSql2 As String = "SELECT etaGn FROM etaGn WHERE tipo = " & mTipoGen

            If mPhiProg > 0 Then
                mF1 = mPhiPn / mPhiProg
            Else
                mF1 = 1
            End If

            Dim oCmd As OleDb.OleDbCommand

            Dim dEta As Double
            Dim dEtaFAt As Double

            Select Case mTipoGen
                ' Types 1 to 4 step F1 at 1, 2 and 4: F1 1.6 reads rows 1 and 2, F1 3 reads 2 and
                ' 4, and F1 up to 1 or above 4 names the same row twice, so one lookup is enough.
                Case 1, 2, 3 'Caldaia standard ordinaria
                    Select Case mF1
                        Case Is <= 1
                            dP = 1
                            dF1a = 1
                        Case Is <= 2
                            dP = 1
                            dF1a = 2
                        Case Is <= 4
                            dP = 2
                            dF1a = 4
                        Case Else
                            dP = 4
                            dF1a = 4
                    End Select


                    ' These steps are whole numbers, which print without a decimal separator.
                    sSql = sSql & " AND F1 = " & dP & " AND F2 = " & mF2 & " AND F3 = " & mF3 & " AND F4 = " & mF4

                    sSql2 = sSql2 & " AND F1 = " & dF1a & " AND F2 = " & mF2 & " AND F3 = " & mF3 & " AND F4 = " & mF4

                Case 4 'Caldaia standard a bassa temperatura
                    Select Case mF1
                        Case Is <= 1
                            dP = 1
                            dF1a = 1
                        Case Is <= 2
                            dP = 1
                            dF1a = 2
                        Case Is <= 4
                            dP = 2
                            dF1a = 4
                        Case Else
                            dP = 4
                            dF1a = 4
                    End Select


                    ' Low-temperature boilers are filtered without F3.
                    sSql = sSql & " AND F1 = " & dP & " AND F2 = " & mF2 & " AND F4 = " & mF4

                    sSql2 = sSql2 & " AND F1 = " & dF1a & " AND F2 = " & mF2 & " AND F4 = " & mF4


                ' Condensing boilers step at 1, 1.25 and 1.5: F1 1.1 reads rows 1 and 1.25, and F1
                ' above 1.5 reads row 1.5 alone. The decimal steps pass through VirgPunto like
                ' every Double written to SQL here.
                Case 5, 6, 7 'Caldaia a condensazione
                    Select Case mF1
                        Case Is <= 1
                            dP = 1
                            dF1a = 1
                        Case Is <= 1.25
                            dP = 1
                            dF1a = 1.25
                        Case Is <= 1.5
                            dP = 1.25
                            dF1a = 1.5
                        Case Else
                            dP = 1.5
                            dF1a = 1.5
                    End Select

                    sSql = sSql & " AND F1 = " & ZenvozoUtil.VirgPunto(dP.ToString) & " AND F2 = " & mF2 & " AND F4 = " & mF4 & " AND F5 = " & mF5 & " AND F6 = " & mF6
                    sSql2 = sSql2 & " AND F1 = " & ZenvozoUtil.VirgPunto(dF1a.ToString) & " AND F2 = " & mF2 & " AND F4 = " & mF4 & " AND F5 = " & mF5 & " AND F6 = " & mF6

                Case 8 '"Caldaia a gas a temperatura scorrevole"

                    If mdt = 0 Then Exit Sub

                    sSql = sSql & " AND DT = " & mdt & " AND F2 = " & mF2 & " AND F5 = " & mF5 & " AND F7 = " & mF7
                    sSql2 = sSql

                ' Warm-air generators filter on F2 only and never interpolate.
                Case 9, 10, 11 'Generatore ad aria calda
                    sSql = sSql & " AND F2 = " & mF2
                    sSql2 = sSql

            End Select

            ' Types outside 1 to 11, such as 12, add no filter, so both strings stay equal and a
            ' single lookup by tipo alone is made.
            oCmd = New OleDb.OleDbCommand(sSql, modIO.connLeto)
            ' ExecuteScalar returns Nothing when no row matches, and CDbl turns that into 0.
            dEta = CDbl(oCmd.ExecuteScalar())
            If sSql2 = sSql Then
                mEta = dEta
                Exit Sub
            End If

            oCmd.CommandText = sSql2
            dEtaFAt = CDbl(oCmd.ExecuteScalar())

            ' Interp receives F1 with the two table points (dP, dEta) and (dF1a, dEtaFAt).
            mEta = ZenvozoUtil.Interp(mF1, dP, dF1a, dEta, dEtaFAt)
        End If

    End Sub

    ''' <summary>
    ''' Setting 1 recomputes mPhiGnAvg, mPhiProg and mF1 at once from the current mQoutTot; setting
    ''' 0 keeps the last mPhiProg. mEta is not refreshed here.
    ''' </summary>
    Public Property BcalcPhiProg() As Byte
        Get
            Return mBcalcPhiProg
        End Get
        Set(ByVal value As Byte)
            mBcalcPhiProg = value
            If mBcalcPhiProg = 1 Then
                mPhiGnAvg = mQoutTot / (24 * Prog.Clima.Drisc)
                mPhiProg = mPhiGnAvg / Prog.Clima.FC
                If mPhiProg > 0 Then
                    mF1 = mPhiPn / mPhiProg
                Else
                    mF1 = 1
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Last F1 computed by CalcEta, Apri or the BcalcPhiProg setter.
    ''' </summary>
    Public ReadOnly Property F1() As Double
        Get
            Return mF1
        End Get
    End Property

    ''' <summary>
    ''' Each filter setter stores the value and reruns CalcEta, which changes mEta only; the monthly
    ''' balance follows on the next CalcQin.
    ''' </summary>
    Public Property Dt() As Byte
        Get
            Return mdt
        End Get
        Set(ByVal value As Byte)
            mdt = value
            CalcEta()
        End Set
    End Property

    Public Overridable Property F2() As Byte
        Get
            Return mF2
        End Get
        Set(ByVal value As Byte)
            mF2 = value
            CalcEta()
        End Set
    End Property

    Public Overridable Property F3() As Byte
        Get
            Return mF3
        End Get
        Set(ByVal value As Byte)
            mF3 = value
            CalcEta()
        End Set
    End Property

    Public Overridable Property F4() As Byte
        Get
            Return mF4
        End Get
        Set(ByVal value As Byte)
            mF4 = value
            CalcEta()
        End Set
    End Property

    Public Overridable Property F5() As Byte
        Get
            Return mF5
        End Get
        Set(ByVal value As Byte)
            mF5 = value
            CalcEta()
        End Set
    End Property

    Public Overridable Property F6() As Byte
        Get
            Return mF6
        End Get
        Set(ByVal value As Byte)
            mF6 = value
            CalcEta()
        End Set
    End Property

    Public Overridable Property F7() As Byte
        Get
            Return mF7
        End Get
        Set(ByVal value As Byte)
            mF7 = value
            CalcEta()
        End Set
    End Property

    ''' <summary>
    ''' Sets the monthly ambient temperature and the recovered share mFrh from mBubic, then reruns
    ''' the balance: 1 uses the climate's Te with no recovery, 2 adds 5 degrees and recovers 0.7, 3
    ''' uses Tint in heating months or TintE and recovers everything. Other values leave both
    ''' unchanged.
    ''' </summary>
    Protected Overrides Sub CalcThetaA()
        Dim mese As Integer

        Select Case mBubic
            Case 1
                For mese = 1 To 12
                    mThetaA(mese) = Prog.Clima.Mesi(mese).Te
                Next
                mFrh = 0
            Case 2
                For mese = 1 To 12
                    mThetaA(mese) = Prog.Clima.Mesi(mese).Te + 5
                Next
                mFrh = 0.7
            Case 3
                For mese = 1 To 12
                    If Prog.Clima.Risc(mese) > 0 Then
                        mThetaA(mese) = Prog.Clima.Tint
                    Else
                        mThetaA(mese) = Prog.Clima.TintE
                    End If
                Next
                mFrh = 1
        End Select
        CalcQin()
    End Sub

    ''' <summary>
    ''' Default indexed property: obj(m) returns the month's load power from CalcQin2.
    ''' </summary>
    Default Public ReadOnly Property PhiPx(ByVal Index As Integer) As Double
        Get
            Return mPhiPx(Index)
        End Get
    End Property

    Public ReadOnly Property PhiL(ByVal Index As Integer) As Double
        Get
            Return mPhiL(Index)
        End Get
    End Property

    Public ReadOnly Property WauxPx(ByVal Index As Integer) As Double
        Get
            Return mWauxPx(Index)
        End Get
    End Property


    ''' <summary>
    ''' Method-2 balance: for each month it finds the average load power, corrects the full- and
    ''' intermediate-load efficiencies for water temperature, turns them into losses, scales the
    ''' zero-load loss, and interpolates the month's loss between the three points. A final step
    ''' removes the recoverable part of the losses and splits output beyond capacity into mQres.
    ''' </summary>
    Private Sub CalcQin2()
        ' Without a rated power the arrays keep their previous values.
        If mPhiPn = 0 Then
            Exit Sub
        End If
        Dim mese As Integer
        Dim dPhiU As Double

        ' Service 0 counts heating days, service 1 calendar days at the ACS temperature, and
        ' service 2 either splits each month between mQWout and mQHout (with mBpriorAcs 1) or uses
        ' the combined temperatures.
        Select Case mBservizio
            Case 0
                For mese = 1 To 12
                    If Prog.Clima.Risc(mese) = 0 Then
                        mPhiPx(mese) = 0
                    Else
                        ' Average load power: output spread over the heating hours, so 14400 over
                        ' 30 days gives 20.
                        mPhiPx(mese) = mQout(mese) / (24 * Prog.Clima.Risc(mese))
                    End If
                    mFC(mese) = mPhiPx(mese) / mPhiPn
                    ' Types above 2 correct with the return temperature, the others with the mean
                    ' water temperature; with mEtaPn 88, mFcorrPn 0.04, test 70 and return 40 the
                    ' result is 89.2.
                    If mTipoGen > 2 Then
                        mEtaPnCorr(mese) = mEtaPn + mFcorrPn * (mThetaTestPn - mThetaWr(mese))
                    Else
                        mEtaPnCorr(mese) = mEtaPn + mFcorrPn * (mThetaTestPn - mThetaWavg(mese))
                    End If

                    ' A corrected efficiency of 0 would divide by zero, so the loss falls back to
                    ' the rated power.
                    If mEtaPnCorr(mese) = 0 Then
                        mPhiLPn(mese) = mPhiPn
                    Else
                        ' For eta 90 and mPhiPn 24, (100 - 90) * 24 * 1000 / 90 = 2666.7.
                        mPhiLPn(mese) = (100 - mEtaPnCorr(mese)) * mPhiPn * 1000 / mEtaPnCorr(mese)
                    End If
                    If mTipoGen > 2 Then
                        mEtaPintCorr(mese) = mEtaPint + mFcorrPint * (mThetaTestPint - mThetaWr(mese))
                    Else
                        mEtaPintCorr(mese) = mEtaPint + mFcorrPint * (mThetaTestPint - mThetaWavg(mese))
                    End If
                    If mEtaPintCorr(mese) = 0 Then
                        mPhiLPint(mese) = mPhiPint
                    Else
                        mPhiLPint(mese) = (100 - mEtaPintCorr(mese)) * mPhiPint * 1000 / mEtaPintCorr(mese)
                    End If
                    ' Zero-load loss scaled by ((mean water - ambient) / 50) ^ 1.25: for 60 and 20
                    ' that is 0.8 ^ 1.25, about 0.757. A non-positive difference keeps the
                    ' unscaled value.
                    If (mThetaWavg(mese) - mThetaA(mese)) / (mThetaTestAvg - mThetaTestA) > 0 Then
                        mPhiLP0corr(mese) = mPhiLP0 * (((mThetaWavg(mese) - mThetaA(mese)) / (mThetaTestAvg - mThetaTestA))) ^ 1.25
                    Else
                        mPhiLP0corr(mese) = mPhiLP0
                    End If
                    ' Three zones: below mPhiPint between (0, zero-load loss) and (mPhiPint,
                    ' intermediate loss), up to mPhiPn between intermediate and full-load loss,
                    ' and above mPhiPn the full-load loss.
                    If mPhiPx(mese) < mPhiPint Then
                        mPhiL(mese) = ZenvozoUtil.Interp(mPhiPx(mese), 0, mPhiPint, mPhiLP0corr(mese), mPhiLPint(mese))
                    ElseIf mPhiPx(mese) <= mPhiPn Then
                        mPhiL(mese) = ZenvozoUtil.Interp(mPhiPx(mese), mPhiPint, mPhiPn, mPhiLPint(mese), mPhiLPn(mese))
                    Else
                        mPhiL(mese) = mPhiLPn(mese)
                    End If

                    ' 0.024 times days equals the heating hours divided by 1000.
                    mQl(mese) = mPhiL(mese) * 0.024 * Prog.Clima.Risc(mese)

                Next
            ' Service 1 uses calendar days and the fixed mThetaAcs for the corrections and the
            ' zero-load scaling.
            Case 1
                For mese = 1 To 12
                    mPhiPx(mese) = mQout(mese) / (24 * ZenvozoUtil.GiorniMese(mese))
                    mFC(mese) = mPhiPx(mese) / mPhiPn
                    mEtaPnCorr(mese) = mEtaPn + mFcorrPn * (mThetaTestPn - mThetaAcs)
                    If mEtaPnCorr(mese) = 0 Then
                        mPhiLPn(mese) = mPhiPn
                    Else
                        mPhiLPn(mese) = (100 - mEtaPnCorr(mese)) * mPhiPn * 1000 / mEtaPnCorr(mese)
                    End If
                    mEtaPintCorr(mese) = mEtaPint + mFcorrPint * (mThetaTestPint - mThetaAcs)
                    If mEtaPintCorr(mese) = 0 Then
                        mPhiLPint(mese) = mPhiPint
                    Else
                        mPhiLPint(mese) = (100 - mEtaPintCorr(mese)) * mPhiPint * 1000 / mEtaPintCorr(mese)
                    End If
                    If (mThetaAcs - mThetaA(mese)) / (mThetaTestAvg - mThetaTestA) > 0 Then
                        mPhiLP0corr(mese) = mPhiLP0 * ((mThetaAcs - mThetaA(mese)) / (mThetaTestAvg - mThetaTestA)) ^ 1.25
                    Else
                        mPhiLP0corr(mese) = mPhiLP0
                    End If
                    If mPhiPx(mese) < mPhiPint Then
                        mPhiL(mese) = ZenvozoUtil.Interp(mPhiPx(mese), 0, mPhiPint, mPhiLP0corr(mese), mPhiLPint(mese))
                    ElseIf mPhiPx(mese) <= mPhiPn Then
                        mPhiL(mese) = ZenvozoUtil.Interp(mPhiPx(mese), mPhiPint, mPhiPn, mPhiLPint(mese), mPhiLPn(mese))
                    Else
                        mPhiL(mese) = mPhiLPn(mese)
                    End If
                    mQl(mese) = mPhiL(mese) * 0.024 * ZenvozoUtil.GiorniMese(mese)
                    ' A month with no load gets no loss, even though the interpolation would give
                    ' the zero-load value.
                    If mFC(mese) = 0 Then
                        mQl(mese) = 0
                    End If
                Next

            Case 2 'Acs

                ' The water share runs at full-load loss for dPhiU hours, and the heating share is
                ' handled as in service 0 over the hours left.
                If mBpriorAcs = 1 Then

                    For mese = 1 To 12
                        ' Hours of rated power the water output needs: 480 over 24 gives 20.
                        dPhiU = mQWout(mese) / mPhiPn
                        mEtaPnCorr(mese) = mEtaPn + mFcorrPn * (mThetaTestPn - mThetaAcs)
                        If mEtaPnCorr(mese) = 0 Then
                            mPhiLPn(mese) = mPhiPn
                        Else
                            mPhiLPn(mese) = (100 - mEtaPnCorr(mese)) * mPhiPn * 1000 / mEtaPnCorr(mese)
                        End If
                        mPhiL(mese) = mPhiLPn(mese)
                        mQl(mese) = mPhiL(mese) * dPhiU / 1000
                        Dim dPhiMese As Double
                        ' Months partly in the heating season subtract half the water hours, full
                        ' heating months all of them; the result is kept at 0 or above.
                        If Prog.Clima.Risc(mese) < ZenvozoUtil.GiorniMese(mese) Then
                            dPhiMese = (24 * Prog.Clima.Risc(mese)) - dPhiU / 2
                        Else
                            dPhiMese = (24 * Prog.Clima.Risc(mese)) - dPhiU
                        End If
                        If dPhiMese < 0 Then
                            dPhiMese = 0
                        End If
                        If dPhiMese = 0 Then
                            mPhiPx(mese) = 0
                        Else
                            ' Heating load power over the hours left; with none left it is 0.
                            mPhiPx(mese) = mQHout(mese) / dPhiMese
                        End If

                        If mTipoGen > 2 Then
                            mEtaPnCorr(mese) = mEtaPn + mFcorrPn * (mThetaTestPn - mThetaWr(mese))
                        Else
                            mEtaPnCorr(mese) = mEtaPn + mFcorrPn * (mThetaTestPn - mThetaWavg(mese))
                        End If

                        If mEtaPnCorr(mese) = 0 Then
                            mPhiLPn(mese) = mPhiPn
                        Else
                            mPhiLPn(mese) = (100 - mEtaPnCorr(mese)) * mPhiPn * 1000 / mEtaPnCorr(mese)
                        End If

                        If mTipoGen > 2 Then
                            mEtaPintCorr(mese) = mEtaPint + mFcorrPint * (mThetaTestPint - mThetaWr(mese))
                        Else
                            mEtaPintCorr(mese) = mEtaPint + mFcorrPint * (mThetaTestPint - mThetaWavg(mese))
                        End If

                        If mEtaPintCorr(mese) = 0 Then
                            mPhiLPint(mese) = mPhiPint
                        Else
                            mPhiLPint(mese) = (100 - mEtaPintCorr(mese)) * mPhiPint * 1000 / mEtaPintCorr(mese)
                        End If

                        If (mThetaWavg(mese) - mThetaA(mese)) / (mThetaTestAvg - mThetaTestA) > 0 Then
                            mPhiLP0corr(mese) = mPhiLP0 * (((mThetaWavg(mese) - mThetaA(mese)) / (mThetaTestAvg - mThetaTestA))) ^ 1.25
                        Else
                            mPhiLP0corr(mese) = mPhiLP0
                        End If

                        If mPhiPx(mese) < mPhiPint Then
                            mPhiL(mese) = ZenvozoUtil.Interp(mPhiPx(mese), 0, mPhiPint, mPhiLP0corr(mese), mPhiLPint(mese))
                        ElseIf mPhiPx(mese) <= mPhiPn Then
                            mPhiL(mese) = ZenvozoUtil.Interp(mPhiPx(mese), mPhiPint, mPhiPn, mPhiLPint(mese), mPhiLPn(mese))
                        Else
                            mPhiL(mese) = mPhiLPn(mese)
                        End If

                        ' Adds the heating share to the water share computed above, both divided
                        ' by 1000.
                        mQl(mese) += mPhiL(mese) * dPhiMese / 1000

                        ' The load factor used below is total output over full-power energy across
                        ' the calendar month.
                        mFC(mese) = mQout(mese) / ((24 * ZenvozoUtil.GiorniMese(mese)) * mPhiPn)
                    Next
                Else
                    ' Without priority each month is handled like service 1 but with the combined
                    ' temperatures mThetaWrHacs and mThetaWavgHacs.
                    For mese = 1 To 12
                        mPhiPx(mese) = mQout(mese) / (24 * ZenvozoUtil.GiorniMese(mese))
                        mFC(mese) = mPhiPx(mese) / mPhiPn

                        If mTipoGen > 2 Then
                            mEtaPnCorr(mese) = mEtaPn + mFcorrPn * (mThetaTestPn - mThetaWrHacs(mese))
                        Else
                            mEtaPnCorr(mese) = mEtaPn + mFcorrPn * (mThetaTestPn - mThetaWavgHacs(mese))
                        End If
                        If mEtaPnCorr(mese) = 0 Then
                            mPhiLPn(mese) = mPhiPn
                        Else
                            mPhiLPn(mese) = (100 - mEtaPnCorr(mese)) * mPhiPn * 1000 / mEtaPnCorr(mese)
                        End If

                        If mTipoGen > 2 Then
                            mEtaPintCorr(mese) = mEtaPint + mFcorrPint * (mThetaTestPint - mThetaWrHacs(mese))
                        Else
                            mEtaPintCorr(mese) = mEtaPint + mFcorrPint * (mThetaTestPint - mThetaWavgHacs(mese))
                        End If
                        If mEtaPintCorr(mese) = 0 Then
                            mPhiLPint(mese) = mPhiPint
                        Else
                            mPhiLPint(mese) = (100 - mEtaPintCorr(mese)) * mPhiPint * 1000 / mEtaPintCorr(mese)
                        End If

                        If (mThetaWavgHacs(mese) - mThetaA(mese)) / (mThetaTestAvg - mThetaTestA) > 0 Then
                            mPhiLP0corr(mese) = mPhiLP0 * (((mThetaWavgHacs(mese) - mThetaA(mese)) / (mThetaTestAvg - mThetaTestA))) ^ 1.25
                        Else
                            mPhiLP0corr(mese) = mPhiLP0
                        End If
                        If mPhiPx(mese) < mPhiPint Then
                            mPhiL(mese) = ZenvozoUtil.Interp(mPhiPx(mese), 0, mPhiPint, mPhiLP0corr(mese), mPhiLPint(mese))
                        ElseIf mPhiPx(mese) <= mPhiPn Then
                            mPhiL(mese) = ZenvozoUtil.Interp(mPhiPx(mese), mPhiPint, mPhiPn, mPhiLPint(mese), mPhiLPn(mese))
                        Else
                            mPhiL(mese) = mPhiLPn(mese)
                        End If

                        mQl(mese) = mPhiL(mese) * 0.024 * ZenvozoUtil.GiorniMese(mese)

                        If mFC(mese) = 0 Then
                            mQl(mese) = 0
                        End If
                    Next
                End If
        End Select


        ' Auxiliary energy is needed first because a quarter of it counts as recoverable below.
        CalcQaux()

        'calcolo stagionale
        '   Qrh depurato delleQl delle ore in cui è riscaldato ambiente

        mQlRhTot = 0
        For mese = 1 To 12
            ' Recoverable loss: 0.25 * mQaux * mFrh plus the scaled zero-load loss times mFrh and
            ' mPenv over the month's hours, using the mPhiLP0corr computed above for that month.
            mQlRh(mese) = 0.25 * mQaux(mese) * mFrh
            If mBservizio = enumServ.risc Then
                mQlRh(mese) += mPhiLP0corr(mese) * mFrh * mPenv * 0.024 * Prog.Clima.Risc(mese)
            Else
                mQlRh(mese) += mPhiLP0corr(mese) * mFrh * mPenv * 0.024 * ZenvozoUtil.GiorniMese(mese)
            End If
            ' A recoverable part above the loss is set to the loss, or to 0 when the loss is
            ' negative.
            If mQlRh(mese) > mQl(mese) Then mQlRh(mese) = Math.Max(mQl(mese), 0)
            mQlRhTot += mQlRh(mese)


            ' Up to full load the input is output plus unrecovered loss; above it, with load
            ' factor 1.25 and output 1000, the generator covers 800 and mQres is 200.
            If mFC(mese) <= 1 Then
                mQin(mese) = mQout(mese) + mQl(mese) - mQlRh(mese)
                mQres(mese) = 0
            Else
                mQin(mese) = mQout(mese) / mFC(mese) + mQl(mese) - mQlRh(mese)
                mQres(mese) = mQout(mese) * (mFC(mese) - 1) / mFC(mese)
            End If

        Next mese

    End Sub

    ''' <summary>
    ''' Default method-2 load points from the rated power. For type 1 and a power of 24: mEtaPn = 84
    ''' + 2 * 1.380 = 86.76 and mEtaPint = 80 + 3 * 1.380 = 84.14.
    ''' </summary>
    Private Sub CalcPnPintP0()
        If mPhiPn = 0 Then
            ' With zero rated power only the efficiencies are cleared; the other points keep their
            ' values.
            mEtaPn = 0
            mEtaPint = 0
            Exit Sub
        End If
        ' Above 400 the formulas are evaluated at 400, and 4000 * mEe * 400 ^ mF equals the lower
        ' branch at 400, so the curve is continuous there. The auxiliary powers below are not
        ' capped.
        If mPhiPn > 400 Then
            mEtaPn = mA + mB * Math.Log10(400)
            mEtaPint = mC + mD * Math.Log10(400)
            mPhiLP0 = 4000 * mEe * (400 ^ mF)
        Else
            mEtaPn = mA + mB * Math.Log10(mPhiPn)
            mEtaPint = mC + mD * Math.Log10(mPhiPn)
            mPhiLP0 = ((1000 * mPhiPn) * 0.01) * mEe * (mPhiPn ^ mF)
        End If
        mWauxPn = mG + mH * (mPhiPn ^ mNn)
        mWauxPint = mGint + mHint * (mPhiPn ^ mNn)
        mWauxP0 = mG0

    End Sub

    ''' <summary>
    ''' Biomass units refresh only the auxiliary energy; others rerun CalcQin2 whatever method is
    ''' active.
    ''' </summary>
    Public Property PhiPint() As Double
        Get
            Return mPhiPint

        End Get
        Set(ByVal value As Double)
            mPhiPint = value
            If mCatGen = EnumCatGen.biomasse Then
                CalcQaux()
            Else
                CalcQin2()
            End If
        End Set
    End Property

    ''' <summary>
    ''' This setter and the next two rerun CalcQin2 directly, without the totals and efficiency that
    ''' CalcQin adds.
    ''' </summary>
    Public Property EtaPn() As Double
        Get
            Return mEtaPn
        End Get
        Set(ByVal value As Double)
            mEtaPn = value
            CalcQin2()
        End Set
    End Property

    Public Property EtaPint() As Double
        Get
            Return mEtaPint
        End Get
        Set(ByVal value As Double)
            mEtaPint = value
            CalcQin2()
        End Set
    End Property

    Public Property PhiLP0() As Double
        Get
            Return mPhiLP0
        End Get
        Set(ByVal value As Double)
            mPhiLP0 = value
            CalcQin2()
        End Set
    End Property

    ''' <summary>
    ''' This setter and the next two rerun CalcQin1 for method 1 and CalcQin2 for any other method.
    ''' </summary>
    Public Property WauxPn() As Double
        Get
            Return mWauxPn
        End Get
        Set(ByVal value As Double)
            mWauxPn = value
            If mTipoCalc = 1 Then
                Me.CalcQin1()
            Else
                CalcQin2()
            End If
        End Set
    End Property

    Public Property WauxPint() As Double
        Get
            Return mWauxPint
        End Get
        Set(ByVal value As Double)
            mWauxPint = value
            If mTipoCalc = 1 Then
                Me.CalcQin1()
            Else
                CalcQin2()
            End If

        End Set
    End Property

    Public Property WauxP0() As Double
        Get
            Return mWauxP0
        End Get
        Set(ByVal value As Double)
            mWauxP0 = value
            If mTipoCalc = 1 Then
                Me.CalcQin1()
            Else
                CalcQin2()
            End If

        End Set
    End Property

    ''' <summary>
    ''' P1chOn, P1chOff, Wbr, Waf and the other setters here that call nothing only store the value;
    ''' results change on the next CalcQin.
    ''' </summary>
    Public Property P1chOn() As Double
        Get
            Return mP1chOn
        End Get
        Set(ByVal value As Double)
            mP1chOn = value
        End Set
    End Property

    Public Property P1chOff() As Double
        Get
            Return mP1chOff
        End Get
        Set(ByVal value As Double)
            mP1chOff = value
        End Set
    End Property

    ''' <summary>
    ''' Only method 1 reruns at once, because CalcQin1 uses the casing loss for TipoGen 12; method 3
    ''' reads it in CalcP on the next run.
    ''' </summary>
    Public Property P1gnEnv() As Double
        Get
            Return mP1gnEnv
        End Get
        Set(ByVal value As Double)
            mP1gnEnv = value
            If mTipoCalc = 1 Then
                CalcQin1()
            End If
        End Set
    End Property

    Public Property Wbr() As Double
        Get
            Return mWbr
        End Get
        Set(ByVal value As Double)
            mWbr = value
        End Set
    End Property

    Public Property Waf() As Double
        Get
            Return mWaf
        End Get
        Set(ByVal Value As Double)
            mWaf = Value
        End Set
    End Property

    Public ReadOnly Property IterTot() As Integer
        Get
            Return mIterTot
        End Get
    End Property

    Public Property Bmult() As Byte
        Get
            Return mBmult
        End Get
        Set(ByVal value As Byte)
            mBmult = value
        End Set
    End Property

    Public Property P1chOnMin() As Double
        Get
            Return mP1chOnMin
        End Get
        Set(ByVal Value As Double)
            mP1chOnMin = Value
        End Set
    End Property


    Public Property WbrMin() As Double
        Get
            Return mWbrMin
        End Get
        Set(ByVal Value As Double)
            mWbrMin = Value
        End Set
    End Property

    Public ReadOnly Property Qaf(ByVal Index As Integer) As Double
        Get
            Return mQaf(Index)
        End Get
    End Property

    Public ReadOnly Property Qbr(ByVal Index As Integer) As Double
        Get
            Return mQbr(Index)
        End Get
    End Property

    ''' <summary>
    ''' Chooses the minimum-stage oxygen default, 15 when 1 and 6 otherwise; a later O2flDryMin
    ''' assignment overrides it.
    ''' </summary>
    Public Property BmodGas() As Byte
        Get
            Return mBmodGas
        End Get
        Set(ByVal Value As Byte)
            mBmodGas = Value
            If mBmodGas = 1 Then
                mO2flDryMin = 15
            Else
                mO2flDryMin = 6
            End If
        End Set
    End Property


    ''' <summary>
    ''' Maps classes 1 to 5 to mC2 and mC3 and, when a rated power exists, recomputes the casing
    ''' loss: class 2 with 100 gives 3.45 - 0.88 * 2 = 1.69. Other classes keep the previous
    ''' coefficients.
    ''' </summary>
    Property IndIsol() As Byte
        Get
            Return mIndIsol
        End Get
        Set(ByVal Value As Byte)
            mIndIsol = Value
            Select Case Value
                Case 1
                    '        IndIsol = Sehr gut (Def. LV 1)
                    mC2 = 1.72
                    mC3 = 0.44
                Case 2
                    '        IndIsol = gut (Def. LV 2)
                    mC2 = 3.45
                    mC3 = 0.88
                Case 3
                    '        IndIsol = Mittel (Def. LV 3)
                    mC2 = 6.9
                    mC3 = 1.76
                Case 4
                    '        IndIsol = Schlecht (Def. BauO)
                    mC2 = 8.36
                    mC3 = 2.2
                Case 5
                    '        IndIsol = Sehr schlecht
                    mC2 = 10.35
                    mC3 = 2.64
            End Select
            ' Goes through the P1gnEnv setter, so method 1 also reruns CalcQin1.
            If mPhiPn > 0 Then P1gnEnv = mC2 - mC3 * Math.Log(mPhiPn) / Math.Log(10)
        End Set
    End Property


    ''' <summary>
    ''' Reruns CalcWaux, so mWaf follows the flag at once.
    ''' </summary>
    Public Property Bpo() As Byte
        Get
            Return mBpo
        End Get
        Set(ByVal value As Byte)
            mBpo = value
            CalcWaux()
        End Set
    End Property

    ''' <summary>
    ''' Derives rated and minimum powers of a modulating unit. With Nt 3, PhiMaxMod 30 and PhiMinMod
    ''' 10: TipoMod 1 gives 90 and 30, TipoMod 2 gives 90 and 10, TipoMod 3 gives 30 and 10.
    ''' </summary>
    Private Sub CalcPhiMod()


        Select Case mTipoMod
            Case 1
                ' ModPhiPn derives the dependent defaults; the mPhiCnMin assigned after it
                ' replaces the one ModPhiPn set, while the mWbrMin it computed stays.
                mPhiPn = mNt * mPhiMaxMod
                'Prendiamo il default da tabelle
                Call ModPhiPn()
                mPhiCnMin = mNt * mPhiMinMod
            Case 2
                mPhiPn = mNt * mPhiMaxMod
                'Prendiamo il default da tabelle
                Call ModPhiPn()
                mPhiCnMin = mPhiMinMod
            Case 3
                mPhiPn = mNt * mPhiMinMod
                'Prendiamo il default da tabelle
                Call ModPhiPn()
                mPhiCnMin = mPhiMinMod
        End Select

    End Sub

    ''' <summary>
    ''' Each module setter reruns CalcPhiMod, so mPhiPn changes with every assignment.
    ''' </summary>
    Public Property PhiMinMod() As Double
        Get
            Return mPhiMinMod
        End Get
        Set(ByVal value As Double)
            mPhiMinMod = value
            CalcPhiMod()
        End Set
    End Property
    Public Property PhiMaxMod() As Double
        Get
            Return mPhiMaxMod
        End Get
        Set(ByVal Value As Double)
            mPhiMaxMod = Value
            CalcPhiMod()
        End Set
    End Property

    ''' <summary>
    ''' Resets every month's module count to the new total before the powers are recomputed.
    ''' </summary>
    Public Property Nt() As Integer
        Get
            Return mNt
        End Get
        Set(ByVal Value As Integer)
            mNt = Value
            For i As Integer = 1 To 12
                mNmod(i) = mNt
            Next
            Me.CalcPhiMod()
        End Set
    End Property

    ''' <summary>
    ''' Only type 1 resets the monthly counts to mNt; types 2 and 3 get theirs from CalcQin3.
    ''' </summary>
    Public Property TipoMod() As Byte
        Get
            Return mTipoMod
        End Get
        Set(ByVal Value As Byte)
            mTipoMod = Value
            If mTipoMod = 1 Then
                For i As Integer = 1 To 12
                    mNmod(i) = mNt
                Next
            End If
            Me.CalcPhiMod()
        End Set
    End Property

    ''' <summary>
    ''' Turning modulation on also makes the unit multi-stage, since CalcQin3 needs minimum-stage
    ''' data; turning it off leaves Bmult as it is.
    ''' </summary>
    Public Property Bmod() As Byte
        Get
            Return mBmod
        End Get
        Set(ByVal Value As Byte)
            mBmod = Value
            If mBmod = 1 Then
                Me.Bmult = 1
                Me.CalcPhiMod()
            End If

        End Set
    End Property

    ''' <summary>
    ''' Index is a month 1 to 12; CalcQin3 overwrites these values for TipoMod 2 and 3.
    ''' </summary>
    Public Property Nmod(ByVal Index As Integer) As Integer
        Get
            Return mNmod(Index)
        End Get
        Set(ByVal value As Integer)
            mNmod(Index) = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the minimum-stage burner-on default: 5 for condensing, otherwise 15 for types 1 and 2,
    ''' 12 for type 3, and 8 or 10 by fuel index for the rest.
    ''' </summary>
    Public Property Bcond() As Byte
        Get
            Return mBcond
        End Get
        Set(ByVal Value As Byte)
            mBcond = Value
            If mBcond = 1 Then
                Me.P1chOnMin = 5
            Else
                Select Case mTipoGen
                    Case 1, 2
                        Me.P1chOnMin = 15
                    Case 3
                        Me.P1chOnMin = 12
                    Case Else
                        If mIndCombust < 4 Then
                            Me.P1chOnMin = 8
                        Else
                            Me.P1chOnMin = 10
                        End If
                End Select

            End If
        End Set
    End Property


    ''' <summary>
    ''' Computes for one month the percentage mR that CalcP subtracts from the burner-on loss, and
    ''' for multi-stage units mRmin at the minimum stage: a vapour balance built from Msat, times an
    ''' enthalpy factor, over mHi. Months outside the heating season keep their earlier values.
    ''' </summary>
    Private Sub CalcR(ByVal Index As Integer)
        If Prog.Clima.Risc(Index) <= 0 Then Exit Sub
        Dim DeltaTFl As Double
        Dim maria As Double
        Dim mflstdry As Double
        Dim Dmh2o As Double
        Dim Hfl As Double
        Dim Qfl As Double

        ' The sum of the return water temperature and the flue temperature rise.
        DeltaTFl = mThetaWr(Index) + mDeltaThetaWfl

        ' For fuel 3 at 6, 10.49 * 20.94 / 14.94 is about 14.70, and the air volume grows by the
        ' same 4.21 to about 15.44.
        mflstdry = mVflStDry * 20.94 / (20.94 - mO2flDry)
        maria = mVairStDry + (mflstdry - mVflStDry)
        Dim qsatA As Double = Msat(mThetaA(Index))
        Dim qsatFl As Double = Msat(DeltaTFl)
        Dim m01 As Double = qsatA * maria * mHUMair / 100
        Dim m02 As Double = qsatFl * mflstdry * mHUMfl / 100
        ' mMH2Ost plus the air-side term minus the flue-side term; a non-positive balance gives no
        ' recovery.
        Dmh2o = mMH2Ost + m01 - m02
        If Dmh2o <= 0 Then
            mR(Index) = 0
        Else
            ' For 50 degrees the factor is 0.6947 - 0.0338 = 0.6609.
            Hfl = 0.6947 - DeltaTFl * 0.000676 'kWh/kgdryfl
            Qfl = Dmh2o * Hfl
            ' Fuels with mHi 0, such as fuel 5, get no recovery.
            If mHi > 0 Then
                mR(Index) = 100 * Qfl / mHi
            Else
                mR(Index) = 0
            End If
        End If

        ' Same calculation with the minimum-stage rise and oxygen; qsatA is reused because the air
        ' side does not change.
        If mBmult = 1 Then
            DeltaTFl = mThetaWr(Index) + mDeltaThetaWflMin
            mflstdry = mVflStDry * 20.94 / (20.94 - mO2flDryMin)
            maria = mVairStDry + (mflstdry - mVflStDry)
            Dim qsatFlMin As Double = Msat(DeltaTFl)

            m01 = qsatA * maria * mHUMair / 100
            m02 = qsatFlMin * mflstdry * mHUMfl / 100

            Dmh2o = mMH2Ost + m01 - m02
            If Dmh2o <= 0 Then
                mRmin(Index) = 0
            Else
                Hfl = 0.6947 - DeltaTFl * 676 / 1000000 'kWh/kgdryfl
                Qfl = Dmh2o * Hfl
                If mHi > 0 Then
                    mRmin(Index) = 100 * Qfl / mHi
                Else
                    mRmin(Index) = 0
                End If
            End If
        End If

    End Sub

    Public ReadOnly Property R(ByVal Index As Integer) As Double
        Get
            Return mR(Index)
        End Get
    End Property

    Public Property O2flDry() As Double
        Get
            Return mO2flDry
        End Get
        Set(ByVal Value As Double)
            mO2flDry = Value
        End Set
    End Property

    Public Property DeltaThetaWfl() As Double
        Get
            Return mDeltaThetaWfl
        End Get
        Set(ByVal Value As Double)
            mDeltaThetaWfl = Value
        End Set
    End Property

    Public Property HUMair() As Double
        Get
            Return mHUMair
        End Get
        Set(ByVal Value As Double)
            mHUMair = Value
        End Set
    End Property


    Public Property HUMfl() As Double
        Get
            Return mHUMfl
        End Get
        Set(ByVal Value As Double)
            mHUMfl = Value
        End Set
    End Property

    ''' <summary>
    ''' Chooses the full-load flue temperature rise: 60 when 1, otherwise 20.
    ''' </summary>
    Public Property BetaPn() As Byte
        Get
            Return mBetaPn
        End Get
        Set(ByVal Value As Byte)
            mBetaPn = Value
            If mBetaPn = 1 Then
                Me.DeltaThetaWfl = 60
            Else
                Me.DeltaThetaWfl = 20
            End If
        End Set
    End Property


    Public Property O2flDryMin() As Double
        Get
            Return mO2flDryMin
        End Get
        Set(ByVal Value As Double)
            mO2flDryMin = Value
        End Set
    End Property

    Public Property DeltaThetaWflmin() As Double
        Get
            Return mDeltaThetaWflMin
        End Get
        Set(ByVal Value As Double)
            mDeltaThetaWflMin = Value
        End Set
    End Property

    Public ReadOnly Property Ravg(ByVal Index As Integer) As Double
        Get
            Return mRavg(Index)
        End Get
    End Property

    Public ReadOnly Property Rmin(ByVal Index As Integer) As Double
        Get
            Return mRmin(Index)
        End Get
    End Property


    ''' <summary>
    ''' Minimum-stage rise: 20 when 1, otherwise 5.
    ''' </summary>
    Public Property BetaPmin() As Byte
        Get
            Return mBetaPmin
        End Get
        Set(ByVal Value As Byte)
            mBetaPmin = Value
            If mBetaPmin = 1 Then
                Me.DeltaThetaWflmin = 20
            Else
                Me.DeltaThetaWflmin = 5
            End If
        End Set
    End Property

    ''' <summary>
    ''' Recovery at the month's average firing power: rise and oxygen are interpolated between
    ''' minimum-stage and full-load values by where mPhiCnAvg lies between mPhiCnMin and mPhiPn,
    ''' then the CalcR steps run once. Outside the heating season, for non-condensing units, or when
    ''' mPhiPn does not exceed mPhiCnMin, it is 0.
    ''' </summary>
    Private Sub CalcRavg(ByVal Index As Integer)

        If Prog.Clima.Risc(Index) > 0 And mBcond = 1 And (mPhiPn - mPhiCnMin > 0) Then
            ' Halfway between, with rises 5 and 20, the rise is 12.5.
            Dim dThetaFl As Double = mDeltaThetaWflMin + (mDeltaThetaWfl - mDeltaThetaWflMin) * (mPhiCnAvg(Index) - mPhiCnMin) / (mPhiPn - mPhiCnMin)
            Dim dO2flDry As Double = mO2flDryMin + (mO2flDry - mO2flDryMin) * (mPhiCnAvg(Index) - mPhiCnMin) / (mPhiPn - mPhiCnMin)
            Dim dThetaWFl As Double = mThetaWr(Index) + dThetaFl
            Dim mflstdry As Double = mVflStDry * 20.94 / (20.94 - dO2flDry)
            Dim maria As Double = mVairStDry + (mflstdry - mVflStDry)

            Dim qsatA As Double = Msat(mThetaA(Index))
            Dim qsatFl As Double = Msat(dThetaWFl)
            Dim m01 As Double = qsatA * maria * mHUMair / 100
            Dim m02 As Double = qsatFl * mflstdry * mHUMfl / 100
            Dim Dmh2o As Double = mMH2Ost + m01 - m02
            If Dmh2o <= 0 Then
                mRavg(Index) = 0
            Else
                Dim Hfl As Double = 0.6947 - dThetaWFl * 676 / 1000000 'kWh/kgdryfl
                Dim Qfl As Double = Dmh2o * Hfl
                If mHi > 0 Then
                    mRavg(Index) = 100 * Qfl / mHi
                Else
                    mRavg(Index) = 0
                End If
            End If
        Else
            mRavg(Index) = 0
        End If

    End Sub

    ''' <summary>
    ''' Method-3 defaults by TipoGen 1, 2 or 3: loss percentages through the setters, burner
    ''' coefficients and, for location 3, the casing factor. Condensing forces P1chOnMin to 5, the
    ''' fan coefficients are fixed, and CalcWaux then derives mWbr and mWaf.
    ''' </summary>
    Private Sub SelTipo3()
        Select Case TipoGen
            Case 1
                'Bruciatore monostadio
                If mTipoCam = 1 Then
                    'camera di combustione in pressione
                    P1chOn = 12
                    P1chOff = 1.6
                    mC4br = 40
                    mC5br = 0.148
                    mNbr = 1
                    P1chOnMin = 15
                Else
                    'camera di combustione aperta
                    P1chOn = 12
                    P1chOff = 1.2
                    mC4br = 40
                    mC5br = 0.148
                    mNbr = 1
                    P1chOnMin = 15
                End If

                ' For location 3 SelTipo3 sets its own casing factor by burner type, replacing the
                ' one the Bubic setter chose.
                If mBubic = 3 Then
                    mKgnEnv = 0.2
                End If

            Case 2
                'Bruciatore bi- o plurimodulante
                P1chOn = 10
                P1chOff = 0.2
                mC4br = 0
                mC5br = 45
                mNbr = 0.48
                P1chOnMin = 12
                If mBubic = 3 Then
                    mKgnEnv = 0.1
                End If
            ' Type 3 depends on mTipoAria; any value other than 1 or 2 keeps the earlier
            ' percentages and coefficients.
            Case 3
                'Bruciatore modulante
                Select Case mTipoAria
                    Case 1
                        'Ventilatore con modulazione in aspirazione
                        P1chOn = 10
                        P1chOff = 0.2
                        mC4br = 0
                        mC5br = 45
                        mNbr = 0.48
                        If mIndCombust < 4 Then
                            P1chOnMin = 8
                        Else
                            P1chOnMin = 10
                        End If

                    Case 2
                        'Ventilatore con modulazione in mandata
                        P1chOn = 10
                        If mTipoCam = 1 Then
                            P1chOff = 1.2
                        Else
                            P1chOff = 1
                        End If
                        mC4br = 0
                        mC5br = 45
                        mNbr = 0.48
                        If mIndCombust < 4 Then
                            P1chOnMin = 8
                        Else
                            P1chOnMin = 10
                        End If
                End Select
                If mBubic = 3 Then
                    mKgnEnv = 0.1
                End If
        End Select

        If mBcond = 1 Then
            P1chOnMin = 5
        End If

        mC4af = 100
        mC5af = 2
        mNaf = 1

        CalcWaux()
    End Sub

    ''' <summary>
    ''' Method-3 balance, month by month: a fixed-point loop finds the load factor from needed and
    ''' delivered power percentages, a second loop repeats it for modulating units once the module
    ''' count is known, and multi-stage units above full load iterate an average firing power.
    ''' Input, burner and fan energy follow, and the loss closes the balance.
    ''' </summary>
    Private Sub CalcQin3()
        Dim TentativiFC As Integer
        Dim DeltaFC As Double
        Dim TentativiCnMed As Integer
        Dim tol As Double = 0.01
        Dim ModCnMin As Double
        Dim ModWbrMin As Double
        Dim PchI As Double
        Dim Fc_i As Double
        Dim PhiU As Double
        Dim PhiCn As Double
        Dim Wbr As Double
        Dim mese As Integer
        Dim IterMod As Integer
        Dim DeltaPhiCn As Double

        ' Single-stage units treat the rated power as their minimum stage.
        If mBmult = 1 Then
            ModCnMin = mPhiCnMin
            ModWbrMin = mWbrMin
        Else
            ModCnMin = mPhiPn
            ModWbrMin = mWbr
        End If

        ' With no minimum stage, or a minimum above the rated power, the month arrays are zeroed
        ' and the method returns.
        If ModCnMin = 0 Or mPhiPn < mPhiCnMin Then
            For mese = 1 To 12
                mFC(mese) = 0
                mQbr(mese) = 0
                mQaf(mese) = 0
                mQl(mese) = 0
                mQin(mese) = 0

            Next
            Exit Sub
        End If


        For mese = 1 To 12
            TentativiFC = 0
            mFC(mese) = 1

            ' Starting guess: full load, with fan heat over the heating days.
            mQaf(mese) = 0.8 * mWaf * mFC(mese) * 24 * Prog.Clima.Risc(mese)

            DeltaFC = 1
            ' Stops when the factor changes by 0.01 or less, after at most 1000 tries per month
            ' across both loops, since TentativiFC is not reset between them.
            Do While DeltaFC > tol And TentativiFC < 1000
                TentativiFC = TentativiFC + 1
                Call CalcP(mese)
                DeltaFC = 0
                Fc_i = mFC(mese)
                ' Percentage of rated power needed: output less mQaf over rated energy, plus off
                ' and casing losses. For 20 rated, 720 hours, 7200 net and losses of 1 and 0.5,
                ' PhiU = 50 + 1.5 = 51.5.
                If mBservizio > 0 Then
                    PhiU = 100 * (mQout(mese) - mQaf(mese)) / ((24 * ZenvozoUtil.GiorniMese(mese)) * mPhiPn) + mPchOff(mese) + mPgnEnv(mese)
                Else
                    If Prog.Clima.Risc(mese) > 0 Then
                        PhiU = 100 * (mQout(mese) - mQaf(mese)) / ((24 * Prog.Clima.Risc(mese)) * mPhiPn) + mPchOff(mese) + mPgnEnv(mese)
                    Else
                        PhiU = 0
                    End If
                End If

                ' Percentage delivered while firing: minimum stage plus 0.8 of its auxiliary
                ' power, less the burner-on loss, plus the off loss. Single-stage: 100 * (mPhiPn +
                ' 0.8 * mWbr) / mPhiPn - mPchOn + mPchOff.
                If mBmod = 1 Then
                    PhiCn = 100 * (mPhiPn + 0.8 * ModWbrMin) / mPhiPn - mPchOnMin(mese) + mPchOff(mese)
                Else
                    If Me.Bmult = 1 Then

                        'phicn = phipn + wbr / 0.8
                        PhiCn = 100 * (ModCnMin + 0.8 * ModWbrMin) / mPhiPn - ModCnMin * mPchOnMin(mese) / mPhiPn + mPchOff(mese)
                    Else
                        PhiCn = 100 * (ModCnMin + 0.8 * ModWbrMin) / mPhiPn - ModCnMin * mPchOn(mese) / mPhiPn + mPchOff(mese)
                    End If
                End If

                ' With 51.5 needed and 103 delivered the factor is 0.5; a non-positive PhiCn keeps
                ' the previous factor.
                If PhiCn > 0 Then
                    mFC(mese) = PhiU / PhiCn
                End If

                If Math.Abs(Fc_i - mFC(mese)) > DeltaFC Then DeltaFC = Math.Abs(Fc_i - mFC(mese))

                If mBservizio > 0 Then
                    mQaf(mese) = 0.8 * mWaf * mFC(mese) * 24 * ZenvozoUtil.GiorniMese(mese)
                Else
                    If Prog.Clima.Risc(mese) > 0 Then
                        mQaf(mese) = 0.8 * mWaf * mFC(mese) * 24 * Prog.Clima.Risc(mese)
                    Else
                        mQaf(mese) = 0
                    End If
                End If


            Loop

            ' TipoMod 2 runs Int(Nt * FC) modules and TipoMod 3 one more: Nt 4 and FC 0.6 give 2
            ' and 3. The count is clamped to 1..Nt, and months without service get 0.
            If mBmod = 1 Then
                If Bservizio > 0 Or Prog.Clima.Risc(mese) > 0 Then
                    If mTipoMod = 2 Then
                        mNmod(mese) = Int(mNt * mFC(mese))
                    End If

                    If mTipoMod = 3 Then
                        mNmod(mese) = Int((mNt * mFC(mese)) + 1)
                    End If

                    If mNmod(mese) > mNt Then
                        mNmod(mese) = mNt
                    End If
                    If mNmod(mese) < 1 Then
                        mNmod(mese) = 1
                    End If
                Else
                    mNmod(mese) = 0
                End If
            End If

            IterMod = 0
            ' Modulating units restart from full load and iterate again on the minimum-stage
            ' percentages.
            If mBmod = 1 Then
                DeltaFC = 1
                mFC(mese) = 1
                Do While DeltaFC > tol And TentativiFC < 1000
                    TentativiFC = TentativiFC + 1
                    Call CalcP(mese)
                    DeltaFC = 0
                    Fc_i = mFC(mese)
                    If mBservizio > 0 Then
                        PhiU = 100 * (mQout(mese) - mQaf(mese)) / ((24 * ZenvozoUtil.GiorniMese(mese)) * mPhiPn) + mPchOff(mese) + mPgnEnv(mese)
                    Else
                        If Prog.Clima.Risc(mese) > 0 Then
                            PhiU = 100 * (mQout(mese) - mQaf(mese)) / ((24 * Prog.Clima.Risc(mese)) * mPhiPn) + mPchOff(mese) + mPgnEnv(mese)
                        Else
                            PhiU = 0
                        End If
                    End If
                    PhiCn = 100 * (mPhiCnMin + 0.8 * mWbrMin) / mPhiPn - mPhiCnMin * mPchOnMin(mese) / mPhiPn + mPchOff(mese)
                    If PhiCn > 0 Then
                        mFC(mese) = PhiU / PhiCn
                    End If
                    If Math.Abs(Fc_i - mFC(mese)) > DeltaFC Then DeltaFC = Math.Abs(Fc_i - mFC(mese))
                    If mBservizio > 0 Then
                        mQaf(mese) = 0.8 * mWaf * mFC(mese) * 24 * ZenvozoUtil.GiorniMese(mese)
                    Else
                        If Prog.Clima.Risc(mese) > 0 Then
                            mQaf(mese) = 0.8 * mWaf * mFC(mese) * 24 * Prog.Clima.Risc(mese)
                        Else
                            mQaf(mese) = 0
                        End If
                    End If
                Loop
            End If

            ' Months in service start the average firing power from the minimum stage.
            If Prog.Clima.Risc(mese) > 0 Or mBservizio > 0 Then

                mPhiCnAvg(mese) = ModCnMin


            Else
                mPhiCnAvg(mese) = 0
            End If


            TentativiCnMed = 0
            ' Only multi-stage units above full load refine the average power; this loop has no
            ' try cap and stops once successive values differ by 0.01 or less.
            If Me.Bmult = 1 And mFC(mese) > 1 Then
                DeltaPhiCn = 1

                Do While DeltaPhiCn > tol
                    TentativiCnMed = TentativiCnMed + 1
                    Dim phiCn_i As Double = mPhiCnAvg(mese)

                    ' Recovery at the current average feeds the burner-on loss below.
                    Call CalcRavg(mese)
                    If mBmod = 1 Then
                        ' Burner-on loss and auxiliary power are interpolated between the minimum
                        ' stage and the maximum of the running modules, less the recovery; a span
                        ' of 0 uses the full-load values.
                        If mNmod(mese) * mPhiMaxMod - mPhiCnMin = 0 Then
                            PchI = mPchOn(mese)
                            Wbr = mWbr
                        Else
                            PchI = mPchOnMin(mese) + (mPchOn(mese) - mPchOnMin(mese)) * (mPhiCnAvg(mese) - mPhiCnMin) / (mNmod(mese) * mPhiMaxMod - mPhiCnMin) - mRavg(mese)
                            Wbr = mWbrMin + (mWbr - mWbrMin) * (mPhiCnAvg(mese) - mPhiCnMin) / (mNmod(mese) * mPhiMaxMod - mPhiCnMin)
                        End If

                        If mBservizio > 0 Then
                            PhiU = (mQout(mese) - mQaf(mese)) / (24 * ZenvozoUtil.GiorniMese(mese)) + 0.01 * mPgnEnv(mese) * mNmod(mese) * mPhiMaxMod - 0.8 * Wbr
                        Else
                            If Prog.Clima.Risc(mese) > 0 Then
                                PhiU = (mQout(mese) - mQaf(mese)) / (24 * Prog.Clima.Risc(mese)) + 0.01 * mPgnEnv(mese) * mNmod(mese) * mPhiMaxMod - 0.8 * Wbr
                            Else
                                PhiU = 0
                            End If
                        End If
                    Else
                        If mPhiPn = mPhiCnMin Then
                            PchI = mPchOn(mese)
                            Wbr = mWbr
                        Else
                            PchI = mPchOnMin(mese) + (mPchOn(mese) - mPchOnMin(mese)) * (mPhiCnAvg(mese) - mPhiCnMin) / (mPhiPn - mPhiCnMin) - mRavg(mese)
                            Wbr = mWbrMin + (mWbr - mWbrMin) * (mPhiCnAvg(mese) - mPhiCnMin) / (mPhiPn - mPhiCnMin)
                        End If
                        If mBservizio > 0 Then
                            PhiU = (mQout(mese) - mQaf(mese)) / (24 * ZenvozoUtil.GiorniMese(mese)) + 0.01 * mPgnEnv(mese) * mPhiPn - 0.8 * Wbr
                        Else
                            If Prog.Clima.Risc(mese) > 0 Then
                                PhiU = (mQout(mese) - mQaf(mese)) / (24 * Prog.Clima.Risc(mese)) + 0.01 * mPgnEnv(mese) * mPhiPn - 0.8 * Wbr
                            Else
                                PhiU = 0
                            End If
                        End If
                    End If

                    ' New average = needed power / (1 - PchI / 100): 30 needed with PchI 4 gives
                    ' 31.25.
                    Dim phicn_1 As Double = 1 - 0.01 * PchI
                    If phicn_1 > 0 Then
                        mPhiCnAvg(mese) = PhiU / phicn_1
                    End If


                    DeltaPhiCn = Math.Abs(mPhiCnAvg(mese) - phiCn_i)

                Loop

                ' Input is the average power over the hours, capped at rated power; above the cap
                ' mQres takes the share 1 - mPhiPn / average of the output.
                If mBservizio > 0 Then
                    If mPhiCnAvg(mese) <= mPhiPn Then
                        mQin(mese) = mPhiCnAvg(mese) * 24 * ZenvozoUtil.GiorniMese(mese)

                        mQres(mese) = 0
                    Else
                        mQin(mese) = mPhiPn * 24 * ZenvozoUtil.GiorniMese(mese)
                        mQres(mese) = mQout(mese) * (1 - mPhiPn / mPhiCnAvg(mese))
                    End If
                    mQbr(mese) = 0.8 * Wbr * 24 * ZenvozoUtil.GiorniMese(mese)
                ElseIf Prog.Clima.Risc(mese) > 0 Then

                    If mPhiCnAvg(mese) <= mPhiPn Then
                        mQin(mese) = mPhiCnAvg(mese) * 24 * Prog.Clima.Risc(mese)
                        mQres(mese) = 0
                    Else
                        mQin(mese) = mPhiPn * 24 * Prog.Clima.Risc(mese)
                        mQres(mese) = mQout(mese) * (1 - mPhiPn / mPhiCnAvg(mese))
                    End If

                    mQbr(mese) = 0.8 * Wbr * 24 * Prog.Clima.Risc(mese)
                Else
                    mQin(mese) = 0
                    mQbr(mese) = 0
                End If

            Else
                ' Single-stage, or multi-stage within capacity: input and burner energy scale with
                ' the load factor from the minimum stage; above 1 they run at rated power and
                ' mQres takes (FC - 1) / FC of the output.
                If mBservizio > 0 And mQout(mese) > 0 Then
                    If mFC(mese) <= 1 Then
                        mQin(mese) = mFC(mese) * ModCnMin * 24 * ZenvozoUtil.GiorniMese(mese)
                        mQbr(mese) = 0.8 * ModWbrMin * mFC(mese) * 24 * ZenvozoUtil.GiorniMese(mese)
                        mQres(mese) = 0
                    Else
                        mQin(mese) = mPhiPn * 24 * ZenvozoUtil.GiorniMese(mese)
                        mQbr(mese) = 0.8 * ModWbrMin * 24 * ZenvozoUtil.GiorniMese(mese)
                        mQres(mese) = mQout(mese) * (mFC(mese) - 1) / mFC(mese)
                    End If
                ElseIf Prog.Clima.Risc(mese) > 0 And mQout(mese) > 0 Then

                    If mFC(mese) <= 1 Then
                        mQin(mese) = mFC(mese) * ModCnMin * 24 * Prog.Clima.Risc(mese)
                        mQbr(mese) = 0.8 * ModWbrMin * mFC(mese) * 24 * Prog.Clima.Risc(mese)
                        mQres(mese) = 0
                    Else
                        mQin(mese) = mPhiPn * 24 * Prog.Clima.Risc(mese)
                        mQbr(mese) = 0.8 * ModWbrMin * 24 * Prog.Clima.Risc(mese)
                        mQres(mese) = mQout(mese) * (mFC(mese) - 1) / mFC(mese)
                    End If
                Else
                    mQbr(mese) = 0
                    mQaf(mese) = 0
                    mQl(mese) = 0
                    mQin(mese) = 0
                    mQres(mese) = 0
                End If

            End If

            ' IterMod is reset each month, so it holds the current month's inner-loop count.
            If TentativiCnMed > IterMod Then
                IterMod = TentativiCnMed
            End If

            ' Loss = input - output + burner and fan heat.
            mQl(mese) = mQin(mese) - mQout(mese) + mQbr(mese) + mQaf(mese)

        Next mese

        ' Computed after the loop, so it reflects the last month's counters.
        mIterTot = TentativiFC + IterMod

        For mese = 1 To 12
            ' Dividing by 0.8 undoes the factor applied when mQbr and mQaf were built.
            mQaux(mese) = (mQbr(mese) + mQaf(mese)) / 0.8
        Next

    End Sub


    Public ReadOnly Property PhiCnAvg(ByVal Index As Integer) As Double
        Get
            Return mPhiCnAvg(Index)
        End Get
    End Property

    ''' <summary>
    ''' For fuel 4 only, chooses the minimum-stage auxiliary power as 4 or 20 thousandths of
    ''' mPhiCnMin.
    ''' </summary>
    Public Property Brisc() As Byte
        Get
            Return mBrisc
        End Get
        Set(ByVal value As Byte)
            mBrisc = value
            If mIndCombust = 4 Then
                If mBrisc = 1 Then
                    mWbrMin = 4 * mPhiCnMin / 1000
                Else
                    mWbrMin = 20 * mPhiCnMin / 1000
                End If
            End If
        End Set
    End Property


    ''' <summary>
    ''' Also derives mWbrMin as 2, 4 or 20, or 3 thousandths of the minimum power by fuel; 30 with
    ''' fuel 3 gives 0.09.
    ''' </summary>
    Public Property PhiCnMin() As Double
        Get
            Return mPhiCnMin
        End Get
        Set(ByVal value As Double)
            mPhiCnMin = value

            Select Case mIndCombust
                Case 1, 2
                    'Bruciatore a combustibile liquido
                    mWbrMin = 2 * mPhiCnMin / 1000
                Case 4
                    If mBrisc = 1 Then
                        mWbrMin = 4 * mPhiCnMin / 1000
                    Else
                        mWbrMin = 20 * mPhiCnMin / 1000
                    End If

                Case Else
                    mWbrMin = 3 * mPhiCnMin / 1000

            End Select
        End Set
    End Property

    ''' <summary>
    ''' Reruns SelNMP, so the exponents follow the new class at once.
    ''' </summary>
    Public Property IndMgn() As Byte
        Get
            Return mIndMgn
        End Get
        Set(ByVal value As Byte)
            mIndMgn = value
            Me.SelNMP()
        End Set
    End Property
    ''' <summary>
    ''' Sets the load exponents for classes 1 to 4; other classes keep the old values.
    ''' </summary>
    Private Sub SelNMP()
        Select Case mIndMgn
            Case 1
                mN = 0.05
                mM = 0.15
                mP = 0.15
            Case 2
                mN = 0.1
                mM = 0.1
                mP = 0.1
            Case 3
                mN = 0.15
                mM = 0.1
                mP = 0.1
            Case 4
                mN = 0.15
                mM = 0.05
                mP = 0.05
        End Select
        ' With exponent 0, FC ^ 0 = 1, so off and casing losses in CalcP no longer vary with load.
        If mBcircPerm = 1 Then
            mM = 0
            mP = 0
        End If
    End Sub


    Public Property BcircPerm() As Byte
        Get
            Return mBcircPerm
        End Get
        Set(ByVal value As Byte)
            mBcircPerm = value
            Me.SelNMP()
        End Set
    End Property


    Public Property KgnEnv() As Double
        Get
            Return mKgnEnv
        End Get
        Set(ByVal value As Double)
            mKgnEnv = value
        End Set
    End Property

    ''' <summary>
    ''' Monthly method-3 loss percentages at the current load factor, each corrected for water
    ''' temperature and raised to its load exponent. Condensing units use the return temperature and
    ''' subtract the recovery; others use the mean temperature. With no load every percentage is 0.
    ''' </summary>
    Private Sub CalcP(ByVal Index As Integer)

        ' Recovery is refreshed first because mPchOn and mPchOnMin subtract it.
        If mBcond = 1 Then Call CalcR(Index)

        If mFC(Index) > 0 Then
            Dim dThetaWf As Double
            ' Service 2 uses the combined water temperatures.
            If mBservizio = 2 Then
                If mBcond = 1 Then
                    dThetaWf = mThetaWrHacs(Index)
                Else
                    dThetaWf = mThetaWavgHacs(Index)
                End If
            Else
                If mBcond = 1 Then
                    dThetaWf = mThetaWr(Index)
                Else
                    dThetaWf = mThetaWavg(Index)
                End If
            End If

            ' With P1chOn 10, no recovery, 50 degrees and full load: 10 + (50 - 70) * 0.045 = 9.1.
            mPchOn(Index) = (P1chOn - mR(Index) + (dThetaWf - 70) * 0.045) * (mFC(Index) ^ mN)
            ' Off and casing losses scale with (water - ambient) / 50; for 60 and 20 the factor is
            ' 0.8.
            mPgnEnv(Index) = P1gnEnv * mKgnEnv * (dThetaWf - mThetaA(Index)) / 50 * (mFC(Index) ^ mM)
            mPchOff(Index) = P1chOff * (dThetaWf - mThetaA(Index)) / 50 * (mFC(Index) ^ mP)

            mPchOnMin(Index) = (P1chOnMin - mRmin(Index) + (dThetaWf - 70) * 0.045) * (mFC(Index) ^ mN)
        Else
            mPchOn(Index) = 0
            mPgnEnv(Index) = 0
            mPchOff(Index) = 0
            mPchOnMin(Index) = 0
        End If

    End Sub

    Public ReadOnly Property PchOn(ByVal Index As Integer) As Double
        Get
            Return mPchOn(Index)
        End Get
    End Property

    Public ReadOnly Property PchOnMin(ByVal Index As Integer) As Double
        Get
            Return mPchOnMin(Index)
        End Get
    End Property

    Public ReadOnly Property PchOff(ByVal Index As Integer) As Double
        Get
            Return mPchOff(Index)
        End Get
    End Property

    Public ReadOnly Property PgnEnv(ByVal Index As Integer) As Double
        Get
            Return mPgnEnv(Index)
        End Get
    End Property


    Public ReadOnly Property PhiGnAvg() As Double
        Get
            Return mPhiGnAvg
        End Get
    End Property

    ''' <summary>
    ''' Stored only; F1 picks it up on the next CalcEta, which replaces it when BcalcPhiProg is 1.
    ''' </summary>
    Public Property PhiProg() As Double
        Get
            Return mPhiProg
        End Get
        Set(ByVal value As Double)
            mPhiProg = value

        End Set

    End Property

    ''' <summary>
    ''' Both selectors rerun SelTipo3, resetting the method-3 percentages and coefficients whichever
    ''' method is active.
    ''' </summary>
    Public Property TipoAria() As Byte
        Get
            Return mTipoAria
        End Get
        Set(ByVal value As Byte)
            mTipoAria = value
            Call SelTipo3()
        End Set
    End Property

    Public Property TipoCam() As Byte
        Get
            Return mTipoCam
        End Get
        Set(ByVal value As Byte)
            mTipoCam = value
            Call SelTipo3()
        End Set
    End Property

    ''' <summary>
    ''' Piecewise linear function of temperature in 10-degree steps from -20 to 60, read by CalcR
    ''' and CalcRavg; 25 gives 0.01912 + 0.01609 * 0.5 = 0.027165.
    ''' </summary>
    Private Function Msat(ByVal theta As Double) As Double

        ' A value on a boundary, such as 10, takes the first matching case; anything outside -20
        ' to 60 uses the last formula.
        Select Case theta
            Case -20 To 10
                Msat = 0.00493 + 0.00493 * theta / 10
            Case 10 To 20
                Msat = 0.00986 + 0.009260000000000001 * (theta - 10) / 10
            Case 20 To 30
                Msat = 0.01912 + 0.016089999999999997 * (theta - 20) / 10
            Case 30 To 40
                Msat = 0.03521 + 0.028100000000000007 * (theta - 30) / 10
            Case 40 To 50
                Msat = 0.06331 + 0.04788999999999999 * (theta - 40) / 10
            Case 50 To 60
                Msat = 0.1112 + 0.08630000000000002 * (theta - 50) / 10
            Case Else
                Msat = 0.1975 + 0.16209999999999997 * (theta - 60) / 10
        End Select

    End Function

    ''' <summary>
    ''' Rederives what depends on rated power: biomass intermediate power, method-2 load points,
    ''' casing loss, minimum stage with its auxiliary power, and mWbr and mWaf. For 100 under method
    ''' 1 the casing loss is 1.5 - 0.44 * 2 = 0.62.
    ''' </summary>
    Private Sub ModPhiPn()

        If mPhiPn > 0 Then

            ' Biomass types below 3 and type 5 get 0.7 of rated power, the others 0.3.
            If mCatGen = EnumCatGen.biomasse Then
                If mTipoGen < 3 Or mTipoGen = 5 Then
                    mPhiPint = 0.7 * mPhiPn
                Else
                    mPhiPint = 0.3 * mPhiPn
                End If
            End If

            Call CalcPnPintP0()
            If mTipoCalc = 1 Then
                mP1gnEnv = 1.5 - 0.44 * Math.Log(mPhiPn) / Math.Log(10)
            Else
                mP1gnEnv = mC2 - mC3 * Math.Log(mPhiPn) / Math.Log(10)
            End If
            ' Fuels below 4 get a minimum stage of 0.3 of rated power, the others 0.5.
            If mIndCombust < 4 Then
                mPhiCnMin = 0.3 * mPhiPn
            Else
                mPhiCnMin = 0.5 * mPhiPn
            End If

            Select Case mIndCombust
                Case 1, 2
                    'Bruciatore a combustibile liquido
                    mWbrMin = 2 * mPhiCnMin / 1000
                Case 4
                    If mBrisc = 1 Then
                        mWbrMin = 4 * mPhiCnMin / 1000
                    Else
                        mWbrMin = 20 * mPhiCnMin / 1000
                    End If

                Case Else
                    mWbrMin = 3 * mPhiCnMin / 1000

            End Select

            Call CalcWaux()

        Else
            mP1gnEnv = 0
            mPhiCnMin = 0
            mWbrMin = 0
            mWbr = 0
            mWaf = 0
        End If

    End Sub

    ''' <summary>
    ''' After the base selection, sets the fuel data for the recovery calculation, the default
    ''' minimum stage with its auxiliary power, and etaRif for ACS or heating. Types above 2 get
    ''' mFcorrPn 0.2, lowered to 0.1 for fuel 3.
    ''' </summary>
    Private Overloads Sub SelComb()
        MyBase.SelComb()

        If mTipoGen > 2 Then mFcorrPn = 0.2

        Select Case mIndCombust
            Case 1 'Combustibile Liquido Nafta
                mPhiCnMin = 0.3 * mPhiPn
                mWbrMin = 2 * mPhiCnMin / 1000
                mHi = 9.94
                mVairStDry = 9.52
                mVflStDry = 8.52
                mMH2Ost = 1.65
                If mBservizio = enumServ.acs Then
                    etaRif = 0.85
                Else
                    etaRif = 0.95
                End If
            Case 2 'Combustibile Liquido Gasolio
                mPhiCnMin = 0.3 * mPhiPn
                mWbrMin = 2 * mPhiCnMin / 1000
                mHi = 30.98
                mVairStDry = 25.62
                mVflStDry = 23.49
                mMH2Ost = 3.49
                If mBservizio = enumServ.acs Then
                    etaRif = 0.85
                Else
                    etaRif = 0.95
                End If
            Case 3 'Combustibile Gassoso Metano
                mPhiCnMin = 0.5 * mPhiPn
                mWbrMin = 3 * mPhiCnMin / 1000
                mHi = 11.87
                mVairStDry = 11.23
                mVflStDry = 10.49
                mMH2Ost = 1.18
                If mTipoGen > 2 Then mFcorrPn = 0.1
                If mBservizio = enumServ.acs Then
                    etaRif = 0.8
                Else
                    etaRif = 0.82
                End If
            Case 4 'Combustibile Gassoso Biogas
                mPhiCnMin = 0.5 * mPhiPn
                ' Fuel 4 reads mBrisc at call time; a later Brisc change recomputes mWbrMin.
                If mBrisc = 1 Then
                    mWbrMin = 4 * mPhiCnMin / 1000
                Else
                    mWbrMin = 20 * mPhiCnMin / 1000
                End If
                mHi = 11.87
                mVairStDry = 11.23
                mVflStDry = 10.49
                mMH2Ost = 1.18
                If mBservizio = enumServ.acs Then
                    etaRif = 0.8
                Else
                    etaRif = 0.82
                End If
            Case 5 'Combustibile biomassa Legno
                mPhiCnMin = 0.5 * mPhiPn
                mWbrMin = 3 * mPhiCnMin / 1000
                mHi = 0
                mVairStDry = 0
                mVflStDry = 0
                mMH2Ost = 0
                If mBservizio = enumServ.acs Then
                    etaRif = 0.7
                Else
                    etaRif = 0.72
                End If
            Case 6 'Combustibile biomassa Pellets
                mPhiCnMin = 0.5 * mPhiPn
                mWbrMin = 3 * mPhiCnMin / 1000
                mHi = 4.77
                mVairStDry = 2.5
                mVflStDry = 2.27
                mMH2Ost = 0.25
                If mBservizio = enumServ.acs Then
                    etaRif = 0.65
                Else
                    etaRif = 0.72
                End If
            Case 7 'Combustibile biomassa Cippato
                mPhiCnMin = 0.5 * mPhiPn
                mWbrMin = 3 * mPhiCnMin / 1000
                mHi = 4.77
                mVairStDry = 2.5
                mVflStDry = 2.27
                mMH2Ost = 0.25
                If mBservizio = enumServ.acs Then
                    etaRif = 0.75
                Else
                    etaRif = 0.82
                End If
        End Select

        ' Type 3 sets P1chOnMin last, 8 for fuel 1 and 10 otherwise, replacing what SelTipo3 or
        ' the Bcond setter set earlier.
        If mTipoGen = 3 Then
            If mIndCombust = 1 Then
                P1chOnMin = 8
            Else
                P1chOnMin = 10
            End If
        End If

    End Sub

    ''' <summary>
    ''' Changing fuel reruns SelComb, which resets the minimum stage from the current rated power.
    ''' </summary>
    Public Overrides Property IndCombust() As Integer
        Get
            Return mIndCombust
        End Get
        Set(ByVal value As Integer)
            mIndCombust = value
            Call SelComb()
        End Set
    End Property

    ''' <summary>
    ''' Auxiliary powers by method. Method 1: biomass units interpolate a monthly power at mPhiPn *
    ''' mFC, capped at mWauxPn; others use the mG, mH, mNn formula for the burner and mBpo for the
    ''' fan. Method 2 interpolates from mPhiPx, method 3 uses the SelTipo3 coefficients.
    ''' </summary>
    Private Sub CalcWaux()
        Dim i As Integer
        Select Case mTipoCalc
            Case 1
                If mCatGen = EnumCatGen.biomasse Then
                    For i = 1 To 12
                        If mPhiPn * mFC(i) < mPhiPint Then
                            mWauxPx(i) = ZenvozoUtil.Interp(mPhiPn * mFC(i), 0, mPhiPint, mWauxP0, mWauxPint)
                        Else
                            mWauxPx(i) = ZenvozoUtil.Interp(mPhiPn * mFC(i), mPhiPint, mPhiPn, mWauxPint, mWauxPn)
                        End If
                        If mWauxPx(i) > mWauxPn Then mWauxPx(i) = mWauxPn
                    Next
                Else
                    ' For 24 with types below 5: (40 + 0.148 * 24) / 1000 = 0.043552; mBpo 1 adds
                    ' (100 + 48) / 1000 = 0.148 for the fan.
                    mWbr = (mG + mH * (mPhiPn ^ mNn)) / 1000
                    If mBpo = 1 Then
                        mWaf = (100 + 2 * mPhiPn) / 1000
                    Else
                        mWaf = 0
                    End If
                    mWaux = mWbr + mWaf
                End If
            Case 2
                ' mPhiPx comes from the last CalcQin2 run.
                For i = 1 To 12
                    If mPhiPx(i) < mPhiPint Then
                        mWauxPx(i) = ZenvozoUtil.Interp(mPhiPx(i), 0, mPhiPint, mWauxP0, mWauxPint)
                    Else
                        mWauxPx(i) = ZenvozoUtil.Interp(mPhiPx(i), mPhiPint, mPhiPn, mWauxPint, mWauxPn)
                    End If
                Next
            Case 3
                mWbr = (mC4br + mC5br * (mPhiPn ^ mNbr)) / 1000
                mWaf = (mC4af + mC5af * (mPhiPn ^ mNaf)) / 1000
                mWaux = mWbr + mWaf

        End Select

    End Sub

    ''' <summary>
    ''' Stores the power in the base and here, then ModPhiPn rederives the dependent defaults,
    ''' replacing entered minimum-stage and casing values.
    ''' </summary>
    Public Overrides Property PhiPn() As Double
        Get
            Return mPhiPn
        End Get
        Set(ByVal value As Double)
            MyBase.PhiPn = value
            mPhiPn = value
            Call ModPhiPn()
        End Set
    End Property

    ''' <summary>
    ''' Changing the type reruns SelPar, which resets the coefficients for the active method.
    ''' </summary>
    Public Overrides Property TipoGen() As Byte
        Get
            Return mTipoGen
        End Get
        Set(ByVal value As Byte)
            mTipoGen = value
            Call SelPar()
        End Set
    End Property

    ''' <summary>
    ''' Loads nominal coefficients for the type under the active method and derives what depends on
    ''' them: CalcPnPintP0 for method-1 biomass and for method 2, CalcWaux for other method-1 units,
    ''' SelTipo3 for method 3.
    ''' </summary>
    Private Sub SelPar()

        'Selezione Parametri nominali

        Select Case mTipoCalc
            Case 1
                If mCatGen = EnumCatGen.biomasse Then
                    Select Case mTipoGen
                        Case 1
                            'FanCoil
                            mG = 40
                            mH = 0.35
                            mNn = 1
                            mGint = 20
                            mHint = 0.1
                            mG0 = 15

                        Case 2, 3, 4, 6 'Generatori ad arid ad alta temeratura e convettori e radiatori ventilati
                            mG = 0
                            mH = 45
                            mNn = 0.48
                            mGint = 0
                            mHint = 15
                            mG0 = 15

                        Case 5
                            'canale aria calda (es canale di gronda)
                            mG = 0
                            mH = 0
                            mNn = 0
                            mGint = 0
                            mHint = 0
                            mG0 = 0

                    End Select
                    Call CalcPnPintP0()

                Else
                    If mTipoGen < 5 Then
                        mG = 40
                        mH = 0.148
                        mNn = 1
                    Else
                        mG = 0
                        mH = 45
                        mNn = 0.48
                    End If
                    ' Type 12 gets no fuel index, and its emission and primary-energy factors are
                    ' set here.
                    If mTipoGen = 12 Then
                        'Teleriscaldamento
                        mIndCombust = 0
                        mKco2 = 616
                        mFpNren = fPnr(0)
                        mFpRen = fPr(0)
                    End If
                    Call CalcWaux()
                End If
            Case 2
                Select Case mTipoGen
                    Case 1 'Caldaia standard ordinaria
                        mFcorrPn = 0.04
                        mFcorrPint = 0.05
                        mThetaTestPint = 50
                        mA = 84
                        mB = 2
                        mC = 80
                        mD = 3
                        mEe = 8.5
                        mF = -0.4
                        mG = 40
                        mGint = 40
                        mG0 = 15
                        mH = 0.148
                        mHint = 0.148
                        mNn = 1
                        mPenv = 0.5

                    Case 2 'Caldaia standard a bassa temperatura
                        mFcorrPn = 0.04
                        mFcorrPint = 0.05
                        mThetaTestPint = 50
                        mA = 84
                        mB = 2
                        mC = 80
                        mD = 3
                        mEe = 8.5
                        mF = -0.4
                        mG = 0
                        mGint = 0
                        mG0 = 15
                        mH = 45
                        mHint = 15
                        mNn = 0.48
                        mPenv = 0.75

                    Case 3 'Generatore Convettori e radiatori
                        mFcorrPn = 0.04
                        mFcorrPint = 0.05
                        mThetaTestPint = 40
                        mA = 87.5
                        mB = 1.5
                        mC = 87.5
                        mD = 1.5
                        mEe = 6.5
                        mF = -0.35
                        mG = 40
                        mGint = 40
                        mG0 = 15
                        mH = 0.148
                        mHint = 0.148
                        mNn = 1
                        mPenv = 0.5

                    Case 4
                        mFcorrPn = 0.04
                        mFcorrPint = 0.05
                        mThetaTestPint = 40
                        mA = 87.5
                        mB = 1.5
                        mC = 87.5
                        mD = 1.5
                        mEe = 5
                        mF = -0.35
                        mG = 0
                        mGint = 0
                        mG0 = 15
                        mH = 45
                        mHint = 15
                        mNn = 0.48
                        mPenv = 0.75

                    ' Types above 4 use this set; fuel 3 takes the lower corrections and test
                    ' temperature 70.
                    Case Else
                        'Generatore ad aria calda
                        If mIndCombust = 3 Then
                            'gas a bassa intensità
                            mFcorrPn = 0.1
                            mFcorrPint = 0.1
                            mThetaTestPint = 70
                        Else
                            mFcorrPn = 0.2
                            mFcorrPint = 0.2
                            mThetaTestPint = 30
                        End If
                        mA = 91
                        mB = 1
                        mC = 97
                        mD = 1
                        mEe = 4.8
                        mF = -0.35
                        mG = 0
                        mGint = 0
                        mG0 = 15
                        mH = 45
                        mHint = 15
                        mNn = 0.48
                        mPenv = 0.75
                End Select
                Call CalcPnPintP0()
            Case 3
                Call SelTipo3()

        End Select

    End Sub

    ''' <summary>
    ''' Sets the casing factor from the location: 1, 0.7, or for location 3 either 0.2 (types below
    ''' 3) or 0.1. The base setter runs first, so mBubic already holds the new value; SelTipo3 may
    ''' replace the location-3 value.
    ''' </summary>
    Public Overrides Property Bubic() As Byte
        Get
            Return MyBase.Bubic
        End Get
        Set(ByVal value As Byte)
            MyBase.Bubic = value
            Select Case mBubic
                Case 1
                    'Locale non riscaldata
                    mKgnEnv = 1
                Case 2
                    'Esterno
                    mKgnEnv = 0.7
                Case 3
                    'Vano scala, sottotetto, etc.
                    If mTipoGen < 3 Then
                        'Caldaie ed ad aria calda
                        mKgnEnv = 0.2
                    Else
                        'radiatori e convettori
                        mKgnEnv = 0.1
                    End If
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Monthly auxiliary energy from the powers CalcWaux has just refreshed. Load factors above 1
    ''' count as 1; non-zero services use the calendar month, heating uses heating days. With no
    ''' rated power the arrays stay as they were.
    ''' </summary>
    Protected Overrides Sub CalcQaux()
        If mPhiPn = 0 Then
            Exit Sub
        End If
        Call CalcWaux()

        Dim fattore As Double
        Select Case mTipoCalc
            Case 1
                If mCatGen = EnumCatGen.biomasse Then
                    For i As Integer = 1 To 12
                        fattore = mFC(i)
                        ' With FC 0.4, 0.4 of the hours run at mWauxPx and 0.6 at mWauxP0.
                        If fattore > 1 Then fattore = 1
                        If mBservizio > 0 Then
                            mQaux(i) = (mWauxPx(i) * fattore + mWauxP0 * (1 - fattore)) * 0.024 * ZenvozoUtil.GiorniMese(i)
                        Else
                            mQaux(i) = (mWauxPx(i) * fattore + mWauxP0 * (1 - fattore)) * 0.024 * Prog.Clima.Risc(i)
                        End If
                    Next

                Else
                    For i As Integer = 1 To 12
                        fattore = mFC(i)
                        If fattore > 1 Then fattore = 1
                        If mBservizio > 0 Then
                            mQbr(i) = mWbr * fattore * 24 * ZenvozoUtil.GiorniMese(i)
                            mQaf(i) = mWaf * fattore * 24 * ZenvozoUtil.GiorniMese(i)
                        Else
                            mQbr(i) = mWbr * fattore * 24 * Prog.Clima.Risc(i)
                            mQaf(i) = mWaf * fattore * 24 * Prog.Clima.Risc(i)
                        End If
                        mQaux(i) = mQbr(i) + mQaf(i)
                    Next
                End If

            ' Method 2 applies the monthly power to all the hours, without the load-factor
            ' weighting.
            Case 2
                For i As Integer = 1 To 12

                    If mBservizio > 0 Then
                        mQaux(i) = mWauxPx(i) * 0.024 * ZenvozoUtil.GiorniMese(i)
                    Else
                        mQaux(i) = mWauxPx(i) * 0.024 * Prog.Clima.Risc(i) 'quota moltiplicata ore periodo riscaldamento
                    End If
                Next

            ' CalcQin3 does not call this method and sets mQaux itself; this branch serves the
            ' other callers.
            Case 3
                For i As Integer = 1 To 12
                    fattore = mFC(i)
                    If fattore > 1 Then fattore = 1
                    If mBservizio > 0 Then
                        mQbr(i) = mWbr * fattore * 24 * ZenvozoUtil.GiorniMese(i)
                        mQaf(i) = mWaf * fattore * 24 * ZenvozoUtil.GiorniMese(i)
                    Else
                        mQbr(i) = mWbr * fattore * 24 * Prog.Clima.Risc(i)
                        mQaf(i) = mWaf * fattore * 24 * Prog.Clima.Risc(i)
                    End If
                    mQaux(i) = mQbr(i) + mQaf(i)

                Next

        End Select

    End Sub

    ''' <summary>
    ''' ACS units get method 3 right after the base constructor; other services keep the base
    ''' method.
    ''' </summary>
    Public Sub New(ByVal bs As Byte)
        MyBase.New(bs)

        mCatGen = EnumCatGen.caldaia

        If mBservizio = enumServ.acs Then
            mTipoCalc = 3
        End If

    End Sub
End Class
