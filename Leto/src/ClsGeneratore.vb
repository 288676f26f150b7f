' Models a heat generator that persists its common settings to a "generatori" table through either
' OleDb or SQLite, and splits its monthly energy balance into heating and hot-water shares.
' Monthly arrays are declared with bound 12 and loops use indices 1 to 12, so slot 0 is never
' filled. Several setters start recalculation chains. IndCombust runs SelComb, which loads the
' fuel factors and then runs CalcQp and CalcQHW, and CalcQHW ends in CalcCO2. Bubic runs
' CalcThetaA, which ends in CalcQin. Vavg, ThetaWr and ThetaAcs rerun CalcThetaW. Clone hands off
' to the subclass that matches mCatGen.
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.SQLite
Imports torvemex.base

''' <summary>
''' Derives from ClsSistema. CalcQin, the PhiPn setter and the constructor all chain to the base
''' class before doing their own work.
''' </summary>
Public Class ClsGeneratore
    Inherits ClsSistema
    Protected mCatGen As Integer 'campo a bassissima intensità
    Protected mTipoGen As Byte 'campo a bassissima intensità
    Protected mTipoCalc As Byte 'campo a bassissima intensità (0-Prestazioni nominali;1-rendimento fisso;2-curve;3-generatore ideale)
    Protected mIndImpH As Byte 'campo solo per testi e operazioni legate a singolo impianto
    Protected mIndGenH As Byte 'campo solo per testi e operazioni legate a singolo impianto

    ''' <summary>
    ''' Each monthly array holds 13 slots, but only 1 to 12 are read or written here. The heating
    ''' and hot-water pairs are filled by CalcQHW from the totals mQin, mQpRen, mQpNren and mQaux.
    ''' </summary>
    Protected mQHout(12) As Double 'kWh fornito in riscaldamento
    Protected mQHin(12) As Double 'kWh richiesti come input nel mese per la sola quota riscaldamento
    Protected mQHpRen(12) As Double 'kWh di PE rinnovabile nel mese per la quota riscaldamento
    Protected mQHpNren(12) As Double 'kWh di PE non rinnovabile
    Protected mQHaux(12) As Double 'consumi ausiliari del mese per il riscaldamento
    Protected mQWout(12) As Double 'kWh fornito in ACS
    Protected mQWin(12) As Double 'kWh richiesti come input nel mese per la sola quota A.C.S.
    Protected mQWpRen(12) As Double 'kWh di PE rinnovabile nel mese per la quota ACS
    Protected mQWpNren(12) As Double 'kWh di PE non rinnovabile
    Protected mQWaux(12) As Double 'consumi ausiliari del mese per l'ACS
    ''' <summary>
    ''' Each ...Tot field is reset and re-summed over months 1 to 12 in CalcQHW, so it is only
    ''' current after that method has run.
    ''' </summary>
    Protected mQHoutTot As Double 'kWh fornito in riscaldamento
    Protected mQHinTot As Double 'kWh richiesti come input nel mese per la sola quota riscaldamento
    Protected mQHpRenTot As Double 'kWh di PE rinnovabile nel mese per la quota riscaldamento
    Protected mQHpNrenTot As Double 'kWh di PE non rinnovabile
    Protected mQHauxTot As Double 'consumi ausiliari del mese per il riscaldamento
    Protected mQWoutTot As Double 'kWh fornito in ACS
    Protected mQWinTot As Double 'kWh richiesti come input nel mese per la sola quota A.C.S.
    Protected mQWpRenTot As Double 'kWh di PE rinnovabile nel mese per la quota ACS
    Protected mQWpNrenTot As Double 'kWh di PE non rinnovabile
    Protected mQWauxTot As Double 'consumi ausiliari del mese per l'ACS
    Protected mQres(12) As Double 'kWh termici dispersi nell('eventuale) bollitore, utili ai fini di Solare Attivo
    Protected mQresTot As Double 'kWh termici dispersi nell('eventuale) bollitore, utili ai fini di Solare Attivo
    Protected mIndCombust As Integer 'Indice del tipo di combustibile utilizzato
    Protected mKco2 As Double 'fattore di emissione di CO2
    Protected mPotCal As Double 'potere calorifico del combustibile, se applicabile
    Protected mUsoCombust As Double 'uso del combustibile espresso in kWh o metri steri o Kg o altro
    Protected mBubic As Byte 'Ubicazione del generatore: 0-Esterno; 1-non isolato al terreno; 2- isolato al terreno; 3-riscaldato
    Protected mThetaWavg(12) As Double 'temperatura media di emissione dell'impianto (per singolo generatore)
    Protected mThetaWr(12) As Double 'temp. di ritorno dell'acqua di scambio termico
    Protected mThetaWf(12) As Double ' Temp di mandata
    Protected mThetaA(12) As Double 'temp media mensile di deriva per generatori in centrale termica
    ''' <summary>
    ''' Stays private and is reached only through Vavg. A value of 0 makes CalcThetaW set supply
    ''' temperature equal to return temperature.
    ''' </summary>
    Private mVavg(12) As Double 'portata media mensile di fluido termovettore
    ''' <summary>
    ''' The initial value of 70 matches the ThetaAcs column default in both CreaTabella methods.
    ''' </summary>
    Protected mThetaAcs As Double = 70 'Temperatura di ACS
    Protected mThetaWrHacs(12) As Double 'temp. media di ritorno all'impianto (considerando anche la temp. A.C.S.)
    Protected mThetaWfHacs(12) As Double 'temp. media di mandata all'impianto (considerando anche la temp. A.C.S.)
    Protected mThetaWavgHacs(12) As Double 'temp. media fluido vettore (considerando anche la temp. A.C.S.)

    Protected mBpriorAcs As Byte 'Priorità dell'acqua calda sanitaria 0- nessuna priorità; 1- decide il servizio invernale; 2- decide il servizio ACS; 3- produzione in abbinamento
    ''' <summary>
    ''' The Anno setter normalises and clamps this value, but the constructor and both Apri methods
    ''' assign it directly and skip that logic.
    ''' </summary>
    Protected mAnno As Integer
    ''' <summary>
    ''' Both Salva methods bind this through a parameter, so Nothing is stored as an empty string.
    ''' </summary>
    Public catasto As String = ""
    ''' <summary>CatGen, the subclass Clone builds.</summary>
    Public Enum EnumCatGen
        ScaldaAcqua = -1
        Generic = 0
        caldaia = 1
        PompaCalore = 2
        biomasse = 3
        cogeneratore = 4
        Telerisc = 5
        SolTerm = 6
        EmissDir = 7
    End Enum
    ''' <summary>Bservizio: 0 heating, 1 hot water, 3 cooling.</summary>
    Public Enum enumServ
        risc = 0
        acs = 1
        raffr = 3
    End Enum
    ''' <summary>
    ''' ACS and termico share the value 1, so a Select Case on this enum cannot tell them apart. The
    ''' combined service 2 has no member here and is matched by the literal 2 in CalcQHW.
    ''' </summary>
    Public Enum TipoServizio
        riscaldamento = 0
        ACS = 1
        termico = 1
    End Enum
    ''' <summary>TipoGen of a cogenerator (FrmCogen.cboTipo + 1).</summary>
    Public Enum enumGen
        cogenMotore = 1
        cogenFC = 2
        stirling = 3
    End Enum
    ''' <summary>TipoCalc of a cogenerator: 2 is the monthly load-profile method.</summary>
    Public Enum enumCalcGen
        noCti = 2
    End Enum
    ''' <summary>Heat-pump TipoGen, IndElemIn and IndElemOut: list position + 1, 0 not chosen.</summary>
    Public Enum TipoPompaH
        daDefinire = 0
    End Enum
    Public Enum SorgenteFredda
        DaDefinire = 0
        Aria = 1
        Acqua = 2
        Terreno = 3
    End Enum
    Public Enum PozzoCaldo
        DaDefinire = 0
    End Enum


    ''' <summary>
    ''' Total capacity, kept at or above PhiPn by the two setters below. A value of 0 is treated as
    ''' unset.
    ''' </summary>
    Protected mPhiPnTot As Double 'Potenza della sorgente nelle condizioni tipiche di progetto

    ''' <summary>
    ''' The setter pulls PhiPn down to the new total when PhiPn is 0 or larger than it. For example,
    ''' PhiPn 25 with PhiPnTot set to 20 gives PhiPn 20, and PhiPn 0 also becomes 20.
    ''' </summary>
    Public Property PhiPnTot As Double
        Get
            Return mPhiPnTot
        End Get
        Set(value As Double)
            mPhiPnTot = value
            If mPhiPn = 0 Or mPhiPn > mPhiPnTot Then mPhiPn = mPhiPnTot
        End Set
    End Property
    ''' <summary>
    ''' The value goes through the base setter first, and the stored mPhiPn is read afterwards. The
    ''' total is then raised if it is 0 or smaller: PhiPnTot 20 with PhiPn set to 30 gives PhiPnTot
    ''' 30.
    ''' </summary>
    Public Overrides Property PhiPn As Double
        Get
            Return mPhiPn
        End Get
        Set(value As Double)
            MyBase.PhiPn = value
            If mPhiPnTot = 0 Or mPhiPnTot < mPhiPn Then mPhiPnTot = mPhiPn
        End Set
    End Property

    Public Property BpriorAcs As Byte
        Get
            Return mBpriorAcs
        End Get
        Set(value As Byte)
            mBpriorAcs = value
        End Set
    End Property
    ''' <summary>
    ''' Writes the row keyed by IDimp, ID and bServizio, so one generator ID can hold separate rows
    ''' per service. The old row is deleted, then the core columns are inserted, then each remaining
    ''' column is set by its own UPDATE. The updates must follow the insert because they target the
    ''' row it creates. Numbers are spliced into the SQL text; only descr and catasto are passed as
    ''' parameters.
    ''' </summary>
    Public Overridable Sub Salva(ByRef cnn As OleDbConnection, IDimp As Integer, IDgen As Integer)
        Dim sqlCmd As OleDbCommand
        sqlCmd = New OleDbCommand("DELETE FROM generatori WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio, cnn)
        Try
            sqlCmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed delete is taken to mean the table is missing. CreaTabella swallows its own
            ' errors, so any other cause surfaces at the INSERT that follows.
            CreaTabella(cnn)
        End Try
        sqlCmd.CommandText = "INSERT INTO generatori (IDimp,ID,bServizio,catGen,tipoGen,tipoCalc,descr,indCombust,PhiPn,ubic) " &
        "VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & mCatGen & "," & mTipoGen & "," & mTipoCalc &
        ",?" & "," & mIndCombust & "," & ZenvozoUtil.VirgPunto(mPhiPn.ToString) & "," & mBubic & ")"
        ' OleDb binds the ? placeholder by position, not by name. A Nothing descr is stored as an
        ' empty string.
        sqlCmd.Parameters.AddWithValue("@descr", If(descr, ""))
        sqlCmd.ExecuteNonQuery()
        ' The command object is reused. Without this Clear, the ? in the catasto update would bind
        ' to this descr value, because OleDb takes parameters in order.
        sqlCmd.Parameters.Clear()

        Try
            ' Doubles pass through ZenvozoUtil.VirgPunto before being spliced into the statement.
            ' If this UPDATE throws, the column is taken to be missing.
            sqlCmd.CommandText = "UPDATE generatori SET PhiPnTot=" & ZenvozoUtil.VirgPunto(mPhiPnTot.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
            sqlCmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Adds the column to an older table, then zeroes every existing row. Apri later
            ' replaces a 0 with PhiPn, so those rows read back with total equal to nominal power.
            sqlCmd.CommandText = "ALTER TABLE generatori ADD PhiPnTot DOUBLE DEFAULT 0"
            sqlCmd.ExecuteNonQuery()
            sqlCmd.CommandText = "UPDATE generatori SET PhiPnTot=0"
            sqlCmd.ExecuteNonQuery()
            sqlCmd.CommandText = "UPDATE generatori SET PhiPnTot=" & ZenvozoUtil.VirgPunto(mPhiPnTot.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
            sqlCmd.ExecuteNonQuery()
        End Try

        sqlCmd.CommandText = "UPDATE generatori SET indImpH=" & mIndImpH & ", indGenH=" & mIndGenH & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        sqlCmd.ExecuteNonQuery()
        ' anno is written as a quoted literal to match the TEXT column type, while catasto goes
        ' through a positional parameter.
        sqlCmd.CommandText = "UPDATE generatori SET anno='" & mAnno & "', catasto=? WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        sqlCmd.Parameters.AddWithValue("@catasto", If(catasto, ""))
        sqlCmd.ExecuteNonQuery()
        sqlCmd.Parameters.Clear()

        sqlCmd.CommandText = "UPDATE generatori SET bPriorAcs=" & mBpriorAcs & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        sqlCmd.ExecuteNonQuery()
        sqlCmd.CommandText = "UPDATE generatori SET thetaAcs=" & ZenvozoUtil.VirgPunto(mThetaAcs.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        sqlCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Loads the single row that matches IDimp, ID and this instance's current mBservizio, so the
    ''' service must be set before calling. If no row matches, Read returns False and the first
    ''' field access throws. Values are stored straight into fields, skipping the setters, and the
    ''' fuel-dependent values are recomputed once at the end through SelComb. catGen, indImpH and
    ''' indGenH are not read back here.
    ''' </summary>
    Public Overridable Sub Apri(ByRef cnn As OleDbConnection, IDimp As Integer, IDgen As Integer)
        Dim sqlCmd As OleDbCommand
        sqlCmd = New OleDbCommand("SELECT * FROM generatori WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio, cnn)
        Dim SQLdr = sqlCmd.ExecuteReader
        SQLdr.Read()
        descr = SQLdr("descr").ToString
        mTipoCalc = SQLdr("tipoCalc")
        mTipoGen = SQLdr("tipoGen")
        mPhiPn = SQLdr("PhiPn")
        ' The PhiPnTot column can be absent in older tables. The exception is swallowed and
        ' mPhiPnTot keeps whatever value it had before.
        Try
            mPhiPnTot = SQLdr("PhiPnTot")
        Catch ex As Exception

        End Try
        ' Zero means no total was stored. For example, PhiPn 24 with a stored total of 0 gives
        ' PhiPnTot 24.
        If mPhiPnTot = 0 Then mPhiPnTot = mPhiPn
        mIndCombust = SQLdr("indCombust")
        mBubic = SQLdr("ubic")
        mAnno = SQLdr("anno")
        catasto = SQLdr("catasto").ToString
        mThetaAcs = SQLdr("thetaAcs")
        mBpriorAcs = SQLdr("bPriorAcs")
        SQLdr.Close()
        ' Needed because mIndCombust was assigned directly. It sets mKco2, mPotCal, Um and the
        ' primary-energy factors, then reruns CalcQp and CalcQHW.
        SelComb()
    End Sub
    ''' <summary>
    ''' Creates the table with every column that Salva writes. Any error, such as the table already
    ''' existing, is swallowed.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDbConnection)
        Dim strSql As String
        strSql = "CREATE TABLE generatori (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bServizio BYTE DEFAULT 0,
        catGen INTEGER DEFAULT 0,
        tipoGen BYTE DEFAULT 0,
        tipoCalc BYTE DEFAULT 0,
        descr TEXT,
        indCombust INTEGER DEFAULT 0,
        PhiPn DOUBLE DEFAULT 0,
        PhiPnTot DOUBLE DEFAULT 0,
        ubic INTEGER DEFAULT 0,
        anno TEXT,
        catasto TEXT,
        ThetaAcs DOUBLE DEFAULT 70,
        indImpH BYTE DEFAULT 0,
        IndGenH BYTE DEFAULT 0,
        bPriorAcs BYTE DEFAULT 0)"
        Dim sqlCmd As New OleDbCommand(strSql, cnn)
        Try
            sqlCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Salva su tabella sqlite con campi scritti Mixed
    ''' </summary>
    ''' <param name="cnn">connessione db</param>
    ''' <param name="IDimp">indice impianto</param>
    ''' <param name="IDGen">indice generatore</param>
    Public Overridable Sub Salva(ByRef cnn As SQLite.SQLiteConnection, IDimp As Integer, IDgen As Integer)
        ' Follows the OleDb overload statement for statement: delete, create the table on failure,
        ' insert, then per-column updates. The difference is that SQLite binds the named @descr
        ' and @catasto parameters by name.
        Dim sqlCmd As SQLiteCommand
        sqlCmd = New SQLiteCommand("DELETE FROM generatori WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio, cnn)
        Try
            sqlCmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try
        sqlCmd.CommandText = "INSERT INTO generatori (IDimp,ID,bServizio,catGen,tipoGen,tipoCalc,descr,indCombust,PhiPn,ubic) " &
        "VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & mCatGen & "," & mTipoGen & "," & mTipoCalc &
        ",@descr" & "," & mIndCombust & "," & ZenvozoUtil.VirgPunto(mPhiPn.ToString) & "," & mBubic & ")"
        sqlCmd.Parameters.AddWithValue("@descr", If(descr, ""))
        sqlCmd.ExecuteNonQuery()
        ' Cleared before the command text is reused, so the later @catasto update carries only its
        ' own parameter.
        sqlCmd.Parameters.Clear()
        Try
            sqlCmd.CommandText = "UPDATE generatori SET PhiPnTot=" & ZenvozoUtil.VirgPunto(mPhiPnTot.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
            sqlCmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Handles an older SQLite table that lacks PhiPnTot, in the same way as the OleDb
            ' overload, with every existing row set to 0 before this row is updated.
            sqlCmd.CommandText = "ALTER TABLE generatori ADD PhiPnTot DOUBLE DEFAULT 0"
            sqlCmd.ExecuteNonQuery()
            sqlCmd.CommandText = "UPDATE generatori SET PhiPnTot=0"
            sqlCmd.ExecuteNonQuery()
            sqlCmd.CommandText = "UPDATE generatori SET PhiPnTot=" & ZenvozoUtil.VirgPunto(mPhiPnTot.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
            sqlCmd.ExecuteNonQuery()
        End Try

        sqlCmd.CommandText = "UPDATE generatori SET indImpH=" & mIndImpH & ", indGenH=" & mIndGenH & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        sqlCmd.ExecuteNonQuery()
        sqlCmd.CommandText = "UPDATE generatori SET anno='" & mAnno & "', catasto=@catasto WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        sqlCmd.Parameters.AddWithValue("@catasto", If(catasto, ""))
        sqlCmd.ExecuteNonQuery()
        sqlCmd.Parameters.Clear()

        sqlCmd.CommandText = "UPDATE generatori SET bPriorAcs=" & mBpriorAcs & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        sqlCmd.ExecuteNonQuery()
        sqlCmd.CommandText = "UPDATE generatori SET thetaAcs=" & ZenvozoUtil.VirgPunto(mThetaAcs.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        sqlCmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Same loading sequence as the OleDb Apri: the row is selected by IDimp, ID and the current
    ''' mBservizio, fields are assigned directly, 0 totals fall back to PhiPn, and SelComb runs
    ''' last.
    ''' </summary>
    Public Overridable Sub Apri(ByRef cnn As SQLite.SQLiteConnection, IDimp As Integer, IDgen As Integer)
        Dim sqlCmd As SQLiteCommand
        sqlCmd = New SQLiteCommand("SELECT * FROM generatori WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio, cnn)
        Dim SQLdr As SQLiteDataReader
        SQLdr = sqlCmd.ExecuteReader()

        SQLdr.Read()

        descr = SQLdr("descr").ToString
        mTipoCalc = SQLdr("tipoCalc")
        mTipoGen = SQLdr("tipoGen")
        mPhiPn = SQLdr("PhiPn")
        ' A missing PhiPnTot column raises an exception here. It is ignored, and the fallback on
        ' the next line covers it.
        Try
            mPhiPnTot = SQLdr("PhiPnTot")
        Catch ex As Exception
        End Try
        If mPhiPnTot = 0 Then mPhiPnTot = mPhiPn
        mIndCombust = SQLdr("indCombust")
        mBubic = SQLdr("ubic")
        mAnno = SQLdr("anno")
        catasto = SQLdr("catasto").ToString

        mThetaAcs = SQLdr("thetaAcs")
        mBpriorAcs = SQLdr("bPriorAcs")

        SQLdr.Close()
        SelComb()
    End Sub
    ''' <summary>
    ''' SQLite accepts type names such as BYTE and DOUBLE as declared types, so this is the same
    ''' column list as the OleDb table. Creation errors are swallowed.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As SQLite.SQLiteConnection)
        Dim strSql As String
        strSql = "CREATE TABLE generatori (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bServizio BYTE DEFAULT 0,
        catGen INTEGER DEFAULT 0,
        tipoGen BYTE DEFAULT 0,
        tipoCalc BYTE DEFAULT 0,
        descr TEXT,
        indCombust INTEGER DEFAULT 0,
        PhiPn DOUBLE DEFAULT 0,
        PhiPnTot DOUBLE DEFAULT 0,
        ubic INTEGER DEFAULT 0,
        anno TEXT,
        catasto TEXT,
        ThetaAcs DOUBLE DEFAULT 70,
        indImpH BYTE DEFAULT 0,
        IndGenH BYTE DEFAULT 0,
        bPriorAcs BYTE DEFAULT 0)"
        Dim sqlCmd As New SQLiteCommand(strSql, cnn)
        Try
            sqlCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Chooses the subclass by mCatGen and delegates to that subclass's own Clone through
    ''' DirectCast. The instance created in each case is replaced by the Clone result. DirectCast
    ''' throws if the runtime type does not match the category. For heat pumps, the cooling service
    ''' selects ClsPompaC and every other service selects ClsPompaH. The fallback copies only
    ''' Bservizio, IndImpH and IndGenH, not the monthly data.
    ''' </summary>
    Public Function Clone() As ClsGeneratore
        Dim mGen As ClsGeneratore
        Select Case mCatGen
            Case EnumCatGen.caldaia
                mGen = New ClsCaldaia(mBservizio)
                mGen = DirectCast(Me, ClsCaldaia).Clone
            Case EnumCatGen.PompaCalore
                If mBservizio = enumServ.raffr Then
                    mGen = New ClsPompaC
                    mGen = DirectCast(Me, ClsPompaC).Clone
                Else
                    mGen = New ClsPompaH(mBservizio)
                    mGen = DirectCast(Me, ClsPompaH).Clone
                End If
            Case EnumCatGen.biomasse
                mGen = New ClsBiomasse(mBservizio)
                mGen = DirectCast(Me, ClsBiomasse).Clone
            Case EnumCatGen.cogeneratore
                mGen = New ClsCogeneratore(mBservizio)
                mGen = DirectCast(Me, ClsCogeneratore).Clone
            Case EnumCatGen.Telerisc
                mGen = New ClsTelerisc(mBservizio)
                mGen = DirectCast(Me, ClsTelerisc).Clone
            Case EnumCatGen.SolTerm
                mGen = New ClsSolTerm(mBservizio)
                mGen = DirectCast(Me, ClsSolTerm).Clone
            Case EnumCatGen.ScaldaAcqua
                mGen = New ClsScaldaAcqua
                mGen = DirectCast(Me, ClsScaldaAcqua).Clone
            Case EnumCatGen.EmissDir
                mGen = New ClsEmissDir
                mGen = DirectCast(Me, ClsEmissDir).Clone
            Case Else
                mGen = New ClsGeneratore(mBservizio)
                mGen.IndImpH = mIndImpH
                mGen.IndGenH = mIndGenH
        End Select
        Return mGen
    End Function

    ''' <summary>
    ''' Expects mQout to hold heating output only. That value is kept as mQHout, then hot-water
    ''' output is added so mQout becomes the combined total. For example, Qout 100 and QWout 30 give
    ''' QHout 100 and Qout 130. Running it again would give QHout 130 and Qout 160, so it must run
    ''' once per fresh mQout.
    ''' </summary>
    Public Sub ImpostaCombi()
        Dim i As Integer

        For i = 1 To 12
            mQHout(i) = mQout(i)
            mQout(i) += mQWout(i)
        Next
    End Sub
    ''' <summary>
    ''' Recomputes one month's supply, return and mean temperatures from the flow rate. CalcFC runs
    ''' first so mFC is current for the nominal-power branch.
    ''' </summary>
    Public Sub CalcThetaW(Index As Integer)
        CalcFC(Index)
        If mVavg(Index) = 0 Then
            mThetaWf(Index) = mThetaWr(Index)
        Else
            ' Without nominal power, the temperature rise comes from monthly output spread over 24
            ' hours times the active days. Months with no active days keep supply equal to return,
            ' which avoids dividing by zero.
            If mPhiPn = 0 Then
                If mGiorniAtt(Index) > 0 Then
                    mThetaWf(Index) = mThetaWr(Index) + 1000 * mQout(Index) / (mVavg(Index) * calSpecAcqua * 24 * mGiorniAtt(Index))
                Else
                    mThetaWf(Index) = mThetaWr(Index)
                End If
            Else
                ' With nominal power, the rise is 1000 times PhiPn times the load factor, divided
                ' by flow times specific heat. If Vavg times calSpecAcqua is 2000, PhiPn is 20 and
                ' FC is 0.5, the rise is 1000*20*0.5/2000 = 5.
                mThetaWf(Index) = mThetaWr(Index) + 1000 * mPhiPn * mFC(Index) / (mVavg(Index) * calSpecAcqua)
            End If
        End If
        mThetaWavg(Index) = (mThetaWf(Index) + mThetaWr(Index)) / 2
        ' A hot-water-only generator never runs below the hot-water temperature. A mean of 45
        ' against ThetaAcs 70 sets supply, return and mean all to 70.
        If mBservizio = enumServ.acs Then
            If mThetaWavg(Index) < mThetaAcs Then
                mThetaWavg(Index) = mThetaAcs
                mThetaWf(Index) = mThetaAcs
                mThetaWr(Index) = mThetaAcs
            End If
        End If
        ' For the combined service, each temperature is weighted by heating output against
        ' hot-water output. With QHout 60, QWout 40, Qout 100, return 40 and ThetaAcs 70, the
        ' return is (2400 + 2800) / 100 = 52. A zero mQout leaves the previous values in place.
        If mBservizio = 2 Then
            If mQout(Index) <> 0 Then
                mThetaWrHacs(Index) = (mQHout(Index) * mThetaWr(Index) + mQWout(Index) * mThetaAcs) / mQout(Index)
                mThetaWfHacs(Index) = (mQHout(Index) * mThetaWf(Index) + mQWout(Index) * mThetaAcs) / mQout(Index)
                mThetaWavgHacs(Index) = (mQHout(Index) * mThetaWavg(Index) + mQWout(Index) * mThetaAcs) / mQout(Index)
            End If
        End If

    End Sub
    ''' <summary>
    ''' The order matters: the base computes mQin and mQaux, CalcQp turns them into primary energy,
    ''' and CalcQHW splits all of them by service.
    ''' </summary>
    Public Overrides Sub CalcQin()
        MyBase.CalcQin()
        CalcQp()
        CalcQHW()
    End Sub

    ''' <summary>
    ''' The combined service counts only the heating share, mQHin and mQHaux. Every other service
    ''' uses the full input. The fuel's mKco2 applies to input energy and modLeto.kCO2el applies to
    ''' auxiliary energy, and the sum is divided by 1000.
    ''' </summary>
    Protected Sub CalcCO2()
        Dim i As Integer

        mCO2tot = 0
        For i = 1 To 12
            If mBservizio = 2 Then
                mCO2(i) = (mQHin(i) * mKco2 + mQHaux(i) * modLeto.kCO2el) / 1000
            Else
                mCO2(i) = (mQin(i) * mKco2 + mQaux(i) * modLeto.kCO2el) / 1000
            End If
            mCO2tot += mCO2(i)
        Next
    End Sub
    ''' <summary>
    ''' Converts total input energy into fuel quantity in the unit named by Um. For example, QinTot
    ''' 10000 with PotCal 10 gives 1000. When the fuel lookup fails, SelComb sets mPotCal to 1, so
    ''' the result equals QinTot.
    ''' </summary>
    Public Sub CalcUsoCombust()
        mUsoCombust = 0
        mUsoCombust = mQinTot / mPotCal
    End Sub
    Public ReadOnly Property UsoCombust As Double
        Get
            Return mUsoCombust
        End Get
    End Property
    ''' <summary>
    ''' Primary energy is input times the fuel factor plus auxiliaries times the factor at index 0
    ''' of modLeto.fPnr and modLeto.fPr. If fPnr(0) were 2, Qin 1000 with FpNren 1.1 and Qaux 50
    ''' would give 1100 + 100 = 1200.
    ''' </summary>
    Protected Overridable Sub CalcQp()
        Dim mese As Integer

        mQpNrenTot = 0
        mQpRenTot = 0

        For mese = 1 To 12
            mQpNren(mese) = mQin(mese) * mFpNren + mQaux(mese) * modLeto.fPnr(0)
            mQpRen(mese) = mQin(mese) * mFpRen + mQaux(mese) * modLeto.fPr(0)
            mQpNrenTot += mQpNren(mese)
            mQpRenTot += mQpRen(mese)
        Next
    End Sub

    ''' <summary>
    ''' Sets the monthly surrounding temperature and mFrh from the location, then reruns CalcQin so
    ''' losses follow. Location 0 has no case, so mThetaA and mFrh keep their earlier values. For
    ''' location 3, months with heating demand use Tint and the others use TintE.
    ''' </summary>
    Protected Overridable Sub CalcThetaA()
        Select Case mBubic
            Case 1 'non isolato al terreno
                For i = 1 To 12
                    mThetaA(i) = Prog.Clima.Mesi(i).Te
                Next
                mFrh = 0
            Case 2 'isolato al terreno
                For i = 1 To 12
                    mThetaA(i) = Prog.Clima.Mesi(i).Te + 5
                Next
                mFrh = 0.7
            Case 3 'riscaldato
                For i = 1 To 12
                    If Prog.Clima.Risc(i) > 0 Then
                        mThetaA(i) = Prog.Clima.Tint
                    Else
                        mThetaA(i) = Prog.Clima.TintE
                    End If
                Next
                mFrh = 1
        End Select
        CalcQin()
    End Sub
    ''' <summary>
    ''' Splits total input, primary energy and auxiliaries into heating and hot-water parts, re-sums
    ''' the totals and then updates CO2. Heating and hot-water services assign everything to one
    ''' side.
    ''' </summary>
    Protected Sub CalcQHW()
        mQHoutTot = 0
        mQHinTot = 0
        mQHpRenTot = 0
        mQHpNrenTot = 0
        mQHauxTot = 0

        mQWoutTot = 0
        mQWinTot = 0
        mQWpRenTot = 0
        mQWpNrenTot = 0
        mQWauxTot = 0

        For mese As Integer = 1 To 12
            Select Case Bservizio
                Case TipoServizio.riscaldamento
                    mQHin(mese) = mQin(mese)
                    mQWin(mese) = 0
                    mQHpRen(mese) = mQpRen(mese)
                    mQWpRen(mese) = 0
                    mQHpNren(mese) = mQpNren(mese)
                    mQWpNren(mese) = 0
                    mQHaux(mese) = mQaux(mese)
                    mQWaux(mese) = 0
                Case TipoServizio.ACS
                    mQHin(mese) = 0
                    mQWin(mese) = mQin(mese)
                    mQHpRen(mese) = 0
                    mQWpRen(mese) = mQpRen(mese)
                    mQHpNren(mese) = 0
                    mQWpNren(mese) = mQpNren(mese)
                    mQHaux(mese) = 0
                    mQWaux(mese) = mQaux(mese)
                ' The combined service shares values by heating output over total output. With Qin
                ' 200, QHout 60 and Qout 100, QHin is 120 and the remainder, 80, goes to hot
                ' water. When Qout is not positive, everything goes to the hot-water side.
                Case 2 'combinato
                    If mQout(mese) > 0 Then 'aggiunta condizione
                        ' When all output is heating, the values are copied directly, so the
                        ' heating share equals the total exactly with no rounding from the
                        ' division.
                        If mQHout(mese) = mQout(mese) Then
                            mQHin(mese) = mQin(mese)
                            mQHpRen(mese) = mQpRen(mese)
                            mQHpNren(mese) = mQpNren(mese)
                            mQHaux(mese) = mQaux(mese)
                        Else
                            mQHin(mese) = mQin(mese) * mQHout(mese) / mQout(mese)
                            mQHpRen(mese) = mQpRen(mese) * mQHout(mese) / mQout(mese)
                            mQHpNren(mese) = mQpNren(mese) * mQHout(mese) / mQout(mese)
                            mQHaux(mese) = mQaux(mese) * mQHout(mese) / mQout(mese)
                        End If
                    Else
                        mQHin(mese) = 0
                        mQHpRen(mese) = 0
                        mQHpNren(mese) = 0
                        mQHaux(mese) = 0
                    End If
                    ' The hot-water part is computed as total minus heating, so the two parts
                    ' always add back to the totals.
                    mQWin(mese) = mQin(mese) - mQHin(mese)
                    mQWpRen(mese) = mQpRen(mese) - mQHpRen(mese)
                    mQWpNren(mese) = mQpNren(mese) - mQHpNren(mese)
                    mQWaux(mese) = mQaux(mese) - mQHaux(mese)
            End Select
            ' Output totals are summed from mQHout and mQWout for every service, whatever the
            ' split above.
            mQHoutTot += mQHout(mese) 'kWh fornito in riscaldamento
            mQHinTot += mQHin(mese) 'kWh richiesti come input nel mese per la sola quota riscaldamento
            mQHpRenTot += mQHpRen(mese) 'kWh di PE rinnovabile nel mese per la quota riscaldamento
            mQHpNrenTot += mQHpNren(mese) 'kWh di PE non rinnovabile
            mQHauxTot += mQHaux(mese) 'consumi ausiliari del mese per il riscaldamento

            mQWoutTot += mQWout(mese) 'kWh fornito in acs
            mQWinTot += mQWin(mese) 'kWh richiesti come input nel mese per la sola quota riscaldamento
            mQWpRenTot += mQWpRen(mese) 'kWh di PE rinnovabile nel mese per la quota riscaldamento
            mQWpNrenTot += mQWpNren(mese) 'kWh di PE non rinnovabile
            mQWauxTot += mQWaux(mese) 'consumi ausiliari del mese per il riscaldamento


        Next
        CalcCO2()

    End Sub
    Public ReadOnly Property PotCal As Double
        Get

            Return mPotCal
        End Get
    End Property
    ''' <summary>
    ''' Unit label for UsoCombust, taken from the fuel table by SelComb.
    ''' </summary>
    Public Um As String
    ''' <summary>
    ''' Reads CO2 factor, calorific value and unit from the ZenvozoStringhe.combustibili entry at
    ''' mIndCombust. Any failure falls back to 0, 1 and an empty unit. An index of 255 becomes -1.
    ''' Then the primary-energy factors change only for indices 0 or higher, and keep their previous
    ''' values otherwise. The recalculation at the end keeps primary energy, the service split and
    ''' CO2 consistent with the fuel.
    ''' </summary>
    Protected Sub SelComb()

        Try
            mKco2 = ZenvozoStringhe.combustibili(mIndCombust).Item2
            mPotCal = ZenvozoStringhe.combustibili(mIndCombust).Item3
            Um = ZenvozoStringhe.combustibili(mIndCombust).Item4
        Catch ex As Exception
            mKco2 = 0
            mPotCal = 1
            Um = ""
        End Try
        If mIndCombust = 255 Then mIndCombust = -1
        If mIndCombust >= 0 Then
            mFpNren = fPnr(mIndCombust)
            mFpRen = fPr(mIndCombust)
        End If
        CalcQp()
        CalcQHW()
    End Sub

    ''' <summary>
    ''' 0 becomes the current year. Two-digit years are placed in the 2000s, or in the 1900s if that
    ''' would be in the future: 15 gives 2015, and 98 gives 1998 while the current year is before
    ''' 2098. The result is finally clamped to 1000 to 2100, so 500 becomes 1000.
    ''' </summary>
    Public Property Anno As Integer
        Get
            Return mAnno
        End Get
        Set(value As Integer)
            mAnno = value
            If mAnno = 0 Then mAnno = Now.Year
            If mAnno < 100 Then
                mAnno += 2000
                If mAnno > Now.Year Then mAnno -= 100
            End If
            If mAnno < 1000 Then mAnno = 1000
            If mAnno > 2100 Then mAnno = 2100
        End Set
    End Property
    ''' <summary>
    ''' Reference storage-loss share per month, filled by CalcQinRif and used by CalcQpRif.
    ''' </summary>
    Public QresRif(12) As Double

    ''' <summary>
    ''' The year comes from the building. An Integer compared with Nothing tests for 0, which falls
    ''' back to the current year. Load factors start at 1 for every month. Hot-water generators
    ''' start with all temperatures at mThetaAcs, whose 70 initialiser has already run by this
    ''' point.
    ''' </summary>
    Public Sub New(bs As Byte)
        MyBase.New(bs)
        mAnno = Prog.edif.Anno
        If mAnno = Nothing Then
            mAnno = Now.Year
        End If
        For i = 1 To 12
            mFC(i) = 1
        Next
        If mBservizio = enumServ.acs Then
            For i = 1 To 12
                mThetaWavg(i) = mThetaAcs
                mThetaWf(i) = mThetaAcs
                mThetaWr(i) = mThetaAcs
            Next
        End If
    End Sub

    ''' <summary>
    ''' As the default property, an index on the object itself, gen(i), reads or writes hot-water
    ''' output. Shadows hides any base member with this name. Setting it triggers no recalculation.
    ''' </summary>
    Default Public Shadows Property QWout(Index As Integer) As Double
        Get
            Return mQWout(Index)
        End Get
        Set(value As Double)
            mQWout(Index) = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the flow recomputes temperatures for that month only.
    ''' </summary>
    Public Property Vavg(Index As Integer) As Double
        Get
            Return mVavg(Index)
        End Get
        Set(value As Double)
            mVavg(Index) = value
            CalcThetaW(Index)
        End Set
    End Property

    ''' <summary>
    ''' A new hot-water temperature recomputes all 12 months, because it feeds the hot-water floor
    ''' and the combined weighting.
    ''' </summary>
    Public Property ThetaAcs As Double
        Get
            Return mThetaAcs
        End Get
        Set(value As Double)
            mThetaAcs = value
            For i = 1 To 12
                CalcThetaW(i)
            Next
        End Set
    End Property
    Public ReadOnly Property ThetaWrHacs(Index As Integer) As Double
        Get
            Return mThetaWrHacs(Index)
        End Get
    End Property

    Public ReadOnly Property ThetaWavgHacs(Index As Integer) As Double
        Get
            Return mThetaWavgHacs(Index)
        End Get
    End Property
    ''' <summary>
    ''' A value set here stands only until the next CalcThetaW for that month overwrites it.
    ''' </summary>
    Public Property ThetaWavg(Index As Integer) As Double
        Get
            Return mThetaWavg(Index)
        End Get
        Set(value As Double)
            mThetaWavg(Index) = value
        End Set
    End Property
    ''' <summary>
    ''' Changing the return temperature recomputes supply and mean temperatures for that month.
    ''' </summary>
    Public Property ThetaWr(Index As Integer) As Double
        Get
            Return mThetaWr(Index)
        End Get
        Set(value As Double)
            mThetaWr(Index) = value
            CalcThetaW(Index)
        End Set
    End Property

    Public Property TipoCalc As Byte
        Get
            Return mTipoCalc
        End Get
        Set(value As Byte)
            mTipoCalc = value
        End Set
    End Property
    Public Property QHout(Index As Integer) As Double
        Get
            Return mQHout(Index)
        End Get
        Set(value As Double)
            mQHout(Index) = value
        End Set
    End Property
    ''' <summary>
    ''' Like ThetaWavg, setting this triggers no recalculation and is overwritten by CalcThetaW.
    ''' </summary>
    Public Overridable Property ThetaWf(Index As Integer) As Double
        Get
            Return mThetaWf(Index)
        End Get
        Set(value As Double)
            mThetaWf(Index) = value
        End Set
    End Property
    Public Overridable Property TipoGen As Byte
        Get
            Return mTipoGen
        End Get
        Set(value As Byte)
            mTipoGen = value
        End Set
    End Property
    Public Property IndImpH As Byte
        Get
            Return mIndImpH
        End Get
        Set(value As Byte)
            mIndImpH = value
        End Set
    End Property
    Public Property IndGenH As Byte
        Get
            Return mIndGenH
        End Get
        Set(value As Byte)
            mIndGenH = value
        End Set
    End Property
    ''' <summary>
    ''' Changing the location reruns CalcThetaA and then CalcQin, so all monthly inputs are
    ''' recomputed.
    ''' </summary>
    Public Overridable Property Bubic As Byte
        Get
            Return mBubic
        End Get
        Set(value As Byte)
            mBubic = value
            CalcThetaA()
        End Set
    End Property

    ''' <summary>
    ''' Changing the fuel reloads its factors and recomputes primary energy, the service split and
    ''' CO2 through SelComb.
    ''' </summary>
    Public Overridable Property IndCombust As Integer
        Get
            Return mIndCombust
        End Get
        Set(value As Integer)
            mIndCombust = value
            SelComb()
        End Set
    End Property

    Public ReadOnly Property QWin(Index As Integer) As Double
        Get
            Return mQWin(Index)
        End Get
    End Property
    Public ReadOnly Property QWpNren(Index As Integer) As Double
        Get
            Return mQWpNren(Index)
        End Get
    End Property
    Public ReadOnly Property QWpRen(Index As Integer) As Double
        Get
            Return mQWpRen(Index)
        End Get
    End Property
    Public ReadOnly Property ThetaA(Index As Integer) As Double
        Get
            Return mThetaA(Index)
        End Get
    End Property
    Public Property CO2(Index As Integer) As Double
        Get
            Return mCO2(Index)
        End Get
        Set(value As Double)
            mCO2(Index) = value
        End Set
    End Property
    Public ReadOnly Property CO2tot As Double
        Get
            Return mCO2tot
        End Get
    End Property
    Public ReadOnly Property Qres(Index As Integer) As Double
        Get
            Return mQres(Index)
        End Get
    End Property
    Public ReadOnly Property QresTot As Double
        Get
            Return mQresTot
        End Get
    End Property
    Public ReadOnly Property QHin(Index As Integer) As Double
        Get
            Return mQHin(Index)
        End Get
    End Property
    Public ReadOnly Property QHoutTot As Double
        Get
            Return mQHoutTot
        End Get
    End Property
    Public ReadOnly Property QHinTot As Double
        Get
            Return mQHinTot
        End Get
    End Property
    Public ReadOnly Property QHpRen(Index As Integer) As Double
        Get
            Return mQHpRen(Index)
        End Get
    End Property

    Public ReadOnly Property QHpRenTot As Double
        Get
            Return mQHpRenTot
        End Get
    End Property
    Public ReadOnly Property QHpNren(Index As Integer) As Double
        Get
            Return mQHpNren(Index)
        End Get
    End Property

    Public ReadOnly Property QHpNrenTot As Double
        Get
            Return mQHpNrenTot
        End Get
    End Property
    Public ReadOnly Property QHaux(Index As Integer) As Double
        Get
            Return mQHaux(Index)
        End Get
    End Property

    Public ReadOnly Property QHauxTot As Double
        Get
            Return mQHauxTot
        End Get
    End Property
    Public ReadOnly Property QWaux(Index As Integer) As Double
        Get
            Return mQWaux(Index)
        End Get
    End Property

    Public ReadOnly Property QWauxTot As Double
        Get
            Return mQWauxTot
        End Get
    End Property
    Public ReadOnly Property QWoutTot As Double
        Get
            Return mQWoutTot
        End Get
    End Property
    Public ReadOnly Property QWinTot As Double
        Get
            Return mQWinTot
        End Get
    End Property
    Public ReadOnly Property QWpRenTot As Double
        Get
            Return mQWpRenTot
        End Get
    End Property
    Public ReadOnly Property QWpNrenTot As Double
        Get
            Return mQWpNrenTot
        End Get
    End Property

    Public ReadOnly Property CatGen As Integer
        Get
            Return mCatGen
        End Get
    End Property

    Public Property FpNren As Double
        Get
            Return mFpNren
        End Get
        Set(value As Double)
            mFpNren = value
        End Set
    End Property

    Public Property FpRen As Double
        Get
            Return mFpRen
        End Get
        Set(value As Double)
            mFpRen = value
        End Set
    End Property

    Public ReadOnly Property Kco2 As Double
        Get
            Return mKco2
        End Get
    End Property

    ''' <summary>
    ''' Reference input for the reference efficiency etaRif, with the storage-loss share of the
    ''' reference output excluded. With QoutRif 100, Qout 200, Qres 20 and etaRif 0.9, QinRif is
    ''' 100*180/(0.9*200) = 100 and QresRif is 100*20/200 = 10. Months with zero output get no
    ''' storage share.
    ''' </summary>
    Public Overridable Sub CalcQinRif()
        For i = 1 To 12
            If mQout(i) = 0 Then
                QinRif(i) = QoutRif(i) / etaRif
                QresRif(i) = 0
            Else
                QinRif(i) = QoutRif(i) * (mQout(i) - mQres(i)) / (etaRif * mQout(i))
                QresRif(i) = QoutRif(i) * mQres(i) / mQout(i)
            End If

        Next
        CalcQpRif()
    End Sub

    ''' <summary>
    ''' For category 0 with etaRif above 1, a renewable share 1 - 1/etaRif is credited on the
    ''' reference output net of storage, but only when etaRif exceeds 1.15 times FpNren. For
    ''' example, etaRif 3 with FpNren 1.95 passes, since 3 &gt; 2.2425, giving a share of about
    ''' 0.667. A net output of 90 then adds 60, plus QinRif times FpRen. Negative results are raised
    ''' to 0. Every other case uses plain factor products.
    ''' </summary>
    Protected Overridable Sub CalcQpRif()
        Dim mese As Integer
        Dim phiTmp As Double
        If mCatGen = 0 And etaRif > 1 Then
            For mese = 1 To 12

                QpNrenRif(mese) = QinRif(mese) * mFpNren
                If etaRif > 1.15 * mFpNren Then
                    phiTmp = 1 - 1 / etaRif
                Else
                    phiTmp = 0
                End If
                QpRenRif(mese) = (QoutRif(mese) - QresRif(mese)) * phiTmp + QinRif(mese) * mFpRen

                If QpRenRif(mese) < 0 Then QpRenRif(mese) = 0
            Next
        Else
            For mese = 1 To 12
                QpNrenRif(mese) = QinRif(mese) * mFpNren
                QpRenRif(mese) = QinRif(mese) * mFpRen
            Next
        End If
    End Sub

End Class
