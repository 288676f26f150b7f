' Computes the design heat load of one thermal zone and saves its inputs to a database. CalcCarico
' runs CalcPhiH (transmission to outside, to other zones, to unheated spaces and to ground),
' CalcPhiV (envelope, openings, mechanical supply and transfer flows) and CalcPhiHu (heat-up term
' from lookup tables), then sums them into mPhiHL less the recoverable gain. Results sit in
' private fields exposed by read-only properties. Many input setters recompute only part of that
' chain, so CalcCarico must run again before the totals reflect new inputs. The zone and its
' neighbours are read, and partly written, through the shared Prog.edif collections. Salva and
' Apri store the inputs through OleDb in the carichi and qvTransf tables.
Imports torvemex.base

''' <summary>
''' Dati del carico termico per una singola zona (immobile o UTA)
''' </summary>
''' <remarks></remarks>
Public Class ClsCarico
    ''' <summary>
    ''' Total load, recomputed as mPhiT + mPhiV + mPhiHU − mPhiGain both by CalcCarico and by the
    ''' PhiGain setter; it is stale whenever a component changes without one of those two running.
    ''' </summary>
    Private mPhiHL As Double
    ''' <summary>
    ''' Transmission load, set at the end of CalcPhiH from the six HT conductances times mDeltaT.
    ''' </summary>
    Private mPhiT As Double
    ''' <summary>
    ''' Ventilation load built by CalcPhiV; unlike mPhiVz it includes the mechanical supply term and
    ''' the transfer rows.
    ''' </summary>
    Private mPhiV As Double
    ''' <summary>
    ''' Heat-up load: mPhiSpecHu times zona.AreaN, set at the end of CalcPhiHu.
    ''' </summary>
    Private mPhiHU As Double
    ''' <summary>
    ''' Carichi termici sensibili recuperabili (es. illuminazione)
    ''' </summary>
    ''' <remarks></remarks>
    Private mPhiGain As Double
    ''' <summary>
    ''' Ventilazione corretta per vento: funzione di infiltrazione z(dz)
    ''' </summary>
    ''' <remarks></remarks>
    Private mPhiVz As Double

#Region "Elementi termostruttura"
    ''' <summary>
    ''' HT fields are conductances already multiplied by the temperature ratio or Btr of what lies
    ''' beyond: mHTie comes from zona.struttEst, mHTia from same-unit zones, mHTiaBE from other-unit
    ''' zones, mHTiaeA from divInt(0), mHTiaeU from zoneU entries and mHTig from ground elements.
    ''' </summary>
    Private mHTie As Double
    Private mHTia As Double
    Private mHTiaeU As Double
    Private mHTiaeA As Double
    Private mHTiaBE As Double
    Private mHTig As Double
    ''' <summary>
    ''' AU fields hold the same sums without any weighting, so each one pairs with the HT field of
    ''' the same suffix.
    ''' </summary>
    Private mAUie As Double
    Private mAUia As Double
    Private mAUiaeU As Double
    Private mAUiaeA As Double
    Private mAUiaBE As Double
    Private mAUig As Double
    ''' <summary>
    ''' BTR fields are HT divided by AU for the same group, and 1 when the AU sum is zero; for
    ''' example HT 6 over AU 10 gives 0.6.
    ''' </summary>
    Private mBTRie As Double
    Private mBTRia As Double
    Private mBTRiaeU As Double
    Private mBTRiaeA As Double
    Private mBTRiaBE As Double
    Private mBTRig As Double
#End Region
#Region "Carichi ventilazione"
    ''' <summary>
    ''' Set only by CalcPhiH as TintC − Tprog; the PhiTi* properties multiply by it, so they read 0
    ''' or an old difference until CalcPhiH has run.
    ''' </summary>
    Private mDeltaT As Double
    ''' <summary>
    ''' Load per unit of zona.AreaN picked from the tables in CalcPhiHu; 0 when no table entry
    ''' matches.
    ''' </summary>
    Private mPhiSpecHu As Double
    ''' <summary>
    ''' Envelope flow set by CalcQVenv only for zones with a nonzero IDcert; for other zones it
    ''' keeps its previous value, which is 0 on a new instance.
    ''' </summary>
    Private mqVenv As Double
    ''' <summary>
    ''' This zone's share of the unit's leakage flow, plus a share of the ATD flow when zona.Batd is
    ''' 1.
    ''' </summary>
    Private mqVleakATD As Double
    ''' <summary>
    ''' Mechanical flow: the larger of supply plus transfers and exhaust plus QvComb, or 0 when
    ''' TipoVent is 0.
    ''' </summary>
    Private mqVtechn As Double
    ''' <summary>
    ''' Opening flow: the larger of the two single-side sums and the cross flow, set by CalcQVopen.
    ''' </summary>
    Private mqVopen As Double
    ''' <summary>
    ''' Wind factor from CalcVfac: Kh scaled by a logarithmic height ratio.
    ''' </summary>
    Private mVfac As Double
    ''' <summary>
    ''' The th fields are stack parts and the w fields wind parts of each opening flow; the plain
    ''' Fac1, Fac2 and Fac12 fields combine each pair in quadrature.
    ''' </summary>
    Private mqVopenFac1th As Double
    Private mqVopenFac2th As Double
    Private mqVopenFac12th As Double
    Private mqVopenFac1w As Double
    Private mqVopenFac2w As Double
    Private mqVopenFac12w As Double
    Private mqVopenFac1 As Double
    Private mqVopenFac2 As Double
    Private mqVopenFac12 As Double
    ''' <summary>
    ''' Opening areas split into two sides by CalcA; mAeff combines them in series and is 0 when
    ''' either side is 0.
    ''' </summary>
    Private mAopenFac1 As Double
    Private mAopenFac2 As Double
    Private mAeff As Double
    ''' <summary>
    ''' Per-area rate multiplied by cert.Sup in CalcQVinfAddZ and CalcQVenv; 12 is what CalcQenv50
    ''' picks when neither BatTest nor Bat is 1, so the start value agrees with the default inputs.
    ''' </summary>
    Private mqenv50 As Double = 12
    ''' <summary>
    ''' The ...Z fields describe the whole unit, every zone in cert.indZone, rather than this zone;
    ''' CalcQVenvZ and CalcQVinfAddZ fill them and CalcQVenv shares them out.
    ''' </summary>
    Private mqvLeakZ As Double
    Private mqvATDz As Double
    Private maATDz As Double
    Private mqvEnvZ As Double
    Private mqvInfAddZ As Double
    Private mqvExhZ As Double
    Private mqvCombZ As Double
    Private mqvSupZ As Double
    Private mqvATD50z As Double
    ''' <summary>
    ''' Chosen by CalcFz: mfQVz scales infiltration, and mfFacZ sets how strongly an exhaust
    ''' imbalance reduces it in CalcQVinfAddZ.
    ''' </summary>
    Private mfQVz As Double
    Private mfFacZ As Double
    ''' <summary>
    ''' Product Cp0 × mi from CalcDCp, or 0.05 when zona.vent.Besp is 0; used under a square root in
    ''' the cross-flow wind term.
    ''' </summary>
    Private mDCp As Double

#End Region

    ''' <summary>
    ''' Sum of the first column of QvTransfer, rebuilt by CalcQVtechn on each call.
    ''' </summary>
    Private mqvTransferTot As Double

    ''' <summary>
    ''' Opening areas; every setter reruns CalcQVopen, and BespMult clears mAb, mAc and mAd when
    ''' Besp becomes 0.
    ''' </summary>
    Private mAa, mAb, mAc, mAd As Double
    ''' <summary>
    ''' mh1, mh2 and mh12 feed the three stack terms; mHgz feeds the wind profile in CalcVfac and
    ''' the branch above 50 in CalcFz.
    ''' </summary>
    Private mh1, mh2, mh12, mHgz As Double
    ''' <summary>
    ''' Portata aspirata da cucina ecc. [m3/h]
    ''' </summary>
    ''' <remarks></remarks>
    Public QvComb As Double
    ''' <summary>
    ''' Portate transferite in altre zone climatizzate (ad esempio l'atrio)
    ''' </summary>
    ''' <remarks></remarks>
    Public QvTransfer As New List(Of Double())

    ''' <summary>
    ''' Together these select mqenv50 in CalcQenv50; neither is written by Salva or copied by Clone.
    ''' </summary>
    Private mBatTest As Byte
    Private mBat As Byte

#Region "Carichi UTA"
    ''' <summary>
    ''' Selector used by CalcFz; values outside 0–3 leave mfQVz as it was.
    ''' </summary>
    Private mIndDHz As Byte
    ''' <summary>
    ''' 1 selects the simplified path in CalcPhiV, which uses QvMin alone.
    ''' </summary>
    Private mBventSempl As Byte = 0
    ''' <summary>
    ''' Set through IndTdu so that mTdu follows: 1→8, 2→14, 3→62, 4→168, anything else 0.
    ''' </summary>
    Private mIndTdu As Integer
    Private mTdu As Double
    ''' <summary>
    ''' temperatura del suolo rispetto a quella esterna
    ''' </summary>
    ''' <remarks></remarks>
    Public DeltaTsb As Double
    ''' <summary>
    ''' periodo di ripresa
    ''' </summary>
    ''' <remarks></remarks>
    Public Thu As Double
    ''' <summary>
    ''' numero di ricambi
    ''' </summary>
    ''' <remarks></remarks>
    Public Nsb As Double
    ''' <summary>
    ''' 0 or 1 depending on zona.C / zona.VolL against 32.5 in CalcPhiHu; it picks the table column.
    ''' </summary>
    Private mBcapH As Byte
    ''' <summary>
    ''' Tipo Calcolo Carico di punta (EN 16798-5-1)
    ''' </summary>
    Public TipoCalcPhiHu As Byte
#End Region

    ''' <summary>
    ''' zona termica corrente
    ''' </summary>
    ''' <remarks></remarks>
    Public zona As New ClsZona
    ''' <summary>
    ''' One-based zone number; the constructor reads zoneH(indZ − 1), and CalcHTia uses the number
    ''' as the divInt key.
    ''' </summary>
    Private mIndZona As Integer

    ''' <summary>
    ''' Cloncazione di un carico che riguarda una zona specifica 
    ''' </summary>
    ''' <param name="IndZo">Numero della zona (dell'immobile o UTA corrente)</param>
    ''' <returns>carico per una zona termica specifica</returns>
    ''' <remarks></remarks>
    Public Function Clone(ByVal IndZo As Integer) As ClsCarico
        ' The new load is bound to zone IndZo, not to this load's zone. Each assignment below goes
        ' through a property setter, so the copy runs CalcQVopen repeatedly against its own zone,
        ' and PhiGain recomputes mPhiHL from components that are still zero. Computed results stay
        ' unset until CalcCarico runs on the copy. QvTransfer, mBventSempl, mBat, mBatTest and
        ' mIndDHz are not carried over.
        Dim ClsCaricoN As New ClsCarico(IndZo)
        With ClsCaricoN
            .Aa = mAa
            .Ab = mAb
            .Ac = mAc
            .Ad = mAd
            .H1 = mh1
            .H2 = mh2
            .H12 = mh12
            .Hgz = mHgz
            .QvComb = QvComb
            .TipoCalcPhiHu = TipoCalcPhiHu
            .IndTdu = mIndTdu
            .DeltaTsb = DeltaTsb
            .Nsb = Nsb
            .Thu = Thu
            .PhiGain = mPhiGain
        End With
        Return ClsCaricoN
    End Function


#Region "Salvataggio e apertura"
    ''' <summary>
    ''' Salva il carico termico (ID dell'immobile o UTA corrente)
    ''' </summary>
    ''' <param name="cnn"></param>
    ''' <param name="ID"></param>
    ''' <remarks></remarks>
    Public Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        ' Deleting first leaves the coming INSERT as the only row for ID. If the DELETE throws,
        ' the catch creates both tables, and the same command goes on to the INSERT.
        Dim cmd As New OleDb.OleDbCommand("DELETE FROM carichi WHERE ID=" & ID, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            'è probabilmente perchè non esiste la tabella
            CreaTabella(cnn)
        End Try

        ' The INSERT must come before the UPDATEs, which find the row by ID and would change
        ' nothing without it. Numbers are passed through VirgPunto before being joined into the
        ' SQL text.
        cmd.CommandText = "INSERT INTO carichi (ID,Aa,Ab,Ac,Ad) VALUES (" & ID & "," & VirgPunto(mAa.ToString) & "," & VirgPunto(mAb.ToString) & "," & VirgPunto(mAc.ToString) & "," & VirgPunto(mAd.ToString) & ")"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE carichi SET bVentSempl=" & mBventSempl & " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE carichi SET h1=" & VirgPunto(mh1.ToString) & ", h2=" & VirgPunto(mh2.ToString) & ", h12=" & VirgPunto(mh12.ToString) & ", Hgz=" & VirgPunto(mHgz.ToString) & " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE carichi SET qvComb=" & VirgPunto(QvComb.ToString) & " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        ' tipoCalcPhiHu and indTdu are written as plain integers without VirgPunto; only the index
        ' is stored, and loading through the IndTdu setter rebuilds mTdu from it.
        cmd.CommandText = "UPDATE carichi SET tipoCalcPhiHu=" & TipoCalcPhiHu & ", indTdu=" & mIndTdu & ", DeltaTsb=" & VirgPunto(DeltaTsb.ToString) & ", Nsb=" & VirgPunto(Nsb.ToString) & ", Thu=" & VirgPunto(Thu.ToString) & " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        'Carichi sensibili recuperabili (illuminazione)
        cmd.CommandText = "UPDATE carichi SET PhiGain=" & VirgPunto(mPhiGain.ToString) & " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        'qvtransf mult
        SalvaQvTransf(cnn, ID)
    End Sub

    ''' <summary>
    ''' Rewrites the transfer rows for ID. If the DELETE fails, a message box shows the error and
    ''' nothing is inserted, so any earlier rows stay as they were.
    ''' </summary>
    Private Sub SalvaQvTransf(ByRef cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDb.OleDbCommand("DELETE FROM qvTransf WHERE ID=" & ID, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        ' nr numbers rows from 1 in list order, and ApriQvTransf sorts by nr, so the order
        ' survives a reload. Each array must hold at least two values: flow at index 0 and theta
        ' at index 1.
        Dim nqv As Integer = 0
        For Each riga As Double() In QvTransfer
            nqv += 1
            cmd.CommandText = "INSERT INTO qvTransf (ID,nr,qv,theta) VALUES (" & ID & "," & nqv & "," & VirgPunto(riga(0).ToString) & "," & VirgPunto(riga(1).ToString) & ")"
            cmd.ExecuteNonQuery()
        Next

    End Sub

    ''' <summary>
    ''' Loads the saved inputs for ID. If the query fails, for instance because the table does not
    ''' exist, the method returns and leaves every field unchanged, QvTransfer included.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal ID As Integer)

        Dim cmd As New OleDb.OleDbCommand("Select * FROM carichi WHERE ID=" & ID, cnn)
        Dim dr As OleDb.OleDbDataReader
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception
            'è probabilmente perchè non esiste la tabella
            Exit Sub
        End Try

        Try
            ' Only the first matching row is read. With no row the fields stay as they were, but
            ' the transfer rows are still loaded.
            If dr.HasRows Then
                dr.Read()
                Apri(dr)
            End If
        Finally
            ' Finally closes the reader even when a column is missing and Apri(dr) throws.
            dr.Close()
        End Try

        ApriQvTransf(cnn, ID)

    End Sub
    ''' <summary>
    ''' Reads from a reader already positioned on a row. bVentSempl and PhiGain sit inside Try
    ''' blocks, so rows from tables that lack those columns still load; a missing column anywhere
    ''' else sends the exception to the caller.
    ''' </summary>
    Public Sub Apri(ByRef dr As OleDb.OleDbDataReader)
        Try
            ' Set on the field rather than through BventSempl, whose setter would run CalcCarico
            ' partway through the load.
            mBventSempl = dr("bVentSempl")
        Catch ex As Exception
        End Try
        ' Fields are written directly, so CalcQVopen does not run during loading; totals need
        ' CalcCarico afterwards.
        mAa = dr("Aa")
        mAb = dr("Ab")
        mAc = dr("Ac")
        mAd = dr("Ad")
        mh1 = dr("h1")
        mh2 = dr("h2")
        mh12 = dr("h12")
        mHgz = dr("Hgz")
        QvComb = dr("qvComb")
        TipoCalcPhiHu = dr("tipoCalcPhiHu")
        ' Set through the property so that mTdu is derived from the loaded index.
        IndTdu = dr("indTdu")
        ' DeltaTsb is loaded as saved, but CalcPhiHu replaces it whenever TipoCalcPhiHu is not 2.
        DeltaTsb = dr("DeltaTsb")
        Nsb = dr("Nsb")
        Thu = dr("Thu")
        Try
            mPhiGain = dr("PhiGain")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' QvTransfer is cleared before the query, so a failed query leaves the list empty rather than
    ''' holding rows from an earlier load.
    ''' </summary>
    Public Sub ApriQvTransf(ByRef cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDb.OleDbCommand("Select * FROM qvTransf WHERE ID=" & ID & " ORDER BY nr", cnn)

        QvTransfer.Clear()
        Dim dr As OleDb.OleDbDataReader
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception
            'è probabilmente perchè non esiste la tabella
            Exit Sub
        End Try

        Do While dr.Read
            ' Each row becomes the two-element array {qv, theta}, the shape that CalcPhiV,
            ' CalcQVtechn and SalvaQvTransf index.
            QvTransfer.Add(New Double() {dr("qv"), dr("theta")})
        Loop

        dr.Close()

    End Sub

    ''' <summary>
    ''' Creates both tables with every column defaulting to 0. Each CREATE has its own empty Catch,
    ''' so an existing carichi table does not stop qvTransf from being created.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
        Dim sSql As String
        sSql = "CREATE TABLE carichi (
	    ID INTEGER DEFAULT 0,
        BventSempl BYTE DEFAULT 0,
        Aa DOUBLE DEFAULT 0,
        Ab DOUBLE DEFAULT 0,
        Ac DOUBLE DEFAULT 0,
        Ad DOUBLE DEFAULT 0,
        h1 DOUBLE DEFAULT 0,
        h2 DOUBLE DEFAULT 0,
        h12 DOUBLE DEFAULT 0,
        Hgz DOUBLE DEFAULT 0,
        qvComb DOUBLE DEFAULT 0,
        tipoCalcPhiHu BYTE DEFAULT 0,
        indTdu INTEGER DEFAULT 0,
        DeltaTsb DOUBLE DEFAULT 0,
        Nsb DOUBLE DEFAULT 0,
        Thu BYTE DEFAULT 0,
        PhiGain DOUBLE DEFAULT 0)"
        Dim cmd As New OleDb.OleDbCommand(sSql, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        sSql = "CREATE TABLE qvTransf (
	    ID INTEGER DEFAULT 0,
	    nr INTEGER DEFAULT 0,
        qv DOUBLE DEFAULT 0,
        theta DOUBLE DEFAULT 0)"
        cmd.CommandText = sSql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' costruttore della classe di carico all'interno del programma
    ''' </summary>
    ''' <param name="indZ">Numero della zona termica</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal indZ As Integer)
        ' The field's initial ClsZona is replaced by the shared zone from Prog.edif.zoneH, so
        ' setters such as QvSup, Perm, Scherm or TipoVent change that shared object. indZ is
        ' one-based and must lie within zoneH.
        mIndZona = indZ
        zona = Prog.edif.zoneH(indZ - 1)
    End Sub

    Public Property IndTdu As Integer
        Get
            Return mIndTdu
        End Get
        Set(value As Integer)
            mIndTdu = value
            ' mTdu is kept in step here, so any assignment to IndTdu also refreshes the value
            ' CalcPhiHu uses in its exponential term.
            Select Case mIndTdu
                Case 1
                    mTdu = 8
                Case 2
                    mTdu = 14
                Case 3
                    mTdu = 62
                Case 4
                    mTdu = 168
                Case Else
                    mTdu = 0
            End Select
        End Set
    End Property
    ''' <summary>
    ''' guadagni interni recuperabili (illuminazione)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PhiGain As Double
        Get
            Return mPhiGain
        End Get
        Set(value As Double)
            mPhiGain = value
            ' Recomputes the total from the stored components, so changing the gain after
            ' CalcCarico updates PhiHL without a full recalculation.
            mPhiHL = mPhiT + mPhiV + mPhiHU - mPhiGain
        End Set
    End Property
    Public ReadOnly Property PhiHU As Double
        Get
            Return mPhiHU
        End Get
    End Property
    ''' <summary>
    ''' Carico termico per la ventilazione
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property PhiV As Double
        Get
            Return mPhiV
        End Get
    End Property
    ''' <summary>
    ''' Carico termico per la ventilazione corretto per vento z(dz)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property PhiVz As Double
        Get
            Return mPhiVz
        End Get
    End Property
    ''' <summary>
    ''' PhiT trasmissione cessione per trasmissione (perdita - non sempre)
    ''' </summary>
    ''' <value></value>
    ''' <returns>potenza termica (W)</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property PhiT As Double
        Get
            Return mPhiT
        End Get
    End Property
    ''' <summary>
    ''' Potenza termica totale
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property PhiHL As Double
        Get
            Return mPhiHL
        End Get
    End Property
    ''' <summary>
    ''' Temperatura interna - esterna
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DeltaT As Double
        Get
            Return mDeltaT
        End Get
    End Property

#Region "Elementi termostruttura"
    Public ReadOnly Property AUie As Double
        Get
            Return mAUie
        End Get
    End Property
    Public ReadOnly Property AUia As Double
        Get
            Return mAUia
        End Get
    End Property
    Public ReadOnly Property AUiaeU As Double
        Get
            Return mAUiaeU
        End Get
    End Property
    Public ReadOnly Property AUiaeA As Double
        Get
            Return mAUiaeA
        End Get
    End Property
    Public ReadOnly Property AUiaBE As Double
        Get
            Return mAUiaBE
        End Get
    End Property
    Public ReadOnly Property AUig As Double
        Get
            Return mAUig
        End Get
    End Property

    Public ReadOnly Property BTRie As Double
        Get
            Return mBTRie
        End Get
    End Property
    Public ReadOnly Property BTRia As Double
        Get
            Return mBTRia
        End Get
    End Property
    Public ReadOnly Property BTRiaeU As Double
        Get
            Return mBTRiaeU
        End Get
    End Property
    Public ReadOnly Property BTRiaeA As Double
        Get
            Return mBTRiaeA
        End Get
    End Property
    Public ReadOnly Property BTRiaBE As Double
        Get
            Return mBTRiaBE
        End Get
    End Property
    Public ReadOnly Property BTRig As Double
        Get
            Return mBTRig
        End Get
    End Property
    Public ReadOnly Property HTie As Double
        Get
            Return mHTie
        End Get
    End Property
    ''' <summary>
    ''' The PhiTi* values are conductance times mDeltaT; for example HT 40 with mDeltaT 25 gives
    ''' 1000.
    ''' </summary>
    Public ReadOnly Property PhiTie As Double
        Get
            Return mHTie * mDeltaT
        End Get

    End Property
    ''' <summary>
    ''' Reads HtOpa from zona.struttEst as left by its last CalcHT, which CalcPhiH runs; PhiTieFin
    ''' and PhiTiePon below read HtFin and HtPon in the same way.
    ''' </summary>
    Public ReadOnly Property PhiTiePar As Double
        Get
            Return zona.struttEst.HtOpa * mDeltaT
        End Get

    End Property
    Public ReadOnly Property PhiTieFin As Double
        Get
            Return zona.struttEst.HtFin * mDeltaT
        End Get

    End Property
    Public ReadOnly Property PhiTiePon As Double
        Get
            Return zona.struttEst.HtPon * mDeltaT
        End Get

    End Property
    Public ReadOnly Property PhiTiaeU As Double 'Verso zone UTA
        Get
            Return mHTiaeU * mDeltaT
        End Get
    End Property
    Public ReadOnly Property PhiTiaeA As Double 'Verso altre UI
        Get
            Return mHTiaeA * mDeltaT
        End Get
    End Property
    Public ReadOnly Property PhiTiaBE As Double 'Verso zone immobile e UTA considerando BTR
        Get
            Return mHTiaBE * mDeltaT
        End Get
    End Property
    Public ReadOnly Property PhiTia As Double 'Verso Tutte le altre zone dell'immobile e UTA
        Get
            Return mHTia * mDeltaT
        End Get
    End Property
    Public ReadOnly Property HTig As Double
        Get
            Return mHTig
        End Get
    End Property
    Public ReadOnly Property PhiTig As Double
        Get
            Return mHTig * mDeltaT
        End Get
    End Property
    Public ReadOnly Property HV As Double
        Get
            ' Back-computes a conductance from mPhiV using the live temperatures rather than
            ' mDeltaT, and returns 0 when they are equal to avoid dividing by zero. Example: mPhiV
            ' 750 with TintC 20 and Tprog −5 gives 30.
            If zona.TintC - Prog.edif.Tprog = 0 Then
                Return 0
            Else
                Return mPhiV / (zona.TintC - Prog.edif.Tprog)
            End If
        End Get
    End Property
    Public ReadOnly Property HTia As Double
        Get
            Return mHTia
        End Get
    End Property
    Public ReadOnly Property HTiaBE As Double
        Get
            Return mHTiaBE
        End Get
    End Property
    Public ReadOnly Property HTiaeU As Double
        Get
            Return mHTiaeU
        End Get
    End Property
    Public ReadOnly Property HTiaeA As Double
        Get
            Return mHTiaeA
        End Get
    End Property

#End Region

    Public Sub CalcPhiH()

        ' CalcHT must run before Ht is read. External elements are taken unweighted, so mAUie
        ' equals mHTie and their ratio is 1.
        zona.struttEst.CalcHT()
        mHTie = zona.struttEst.Ht
        mAUie = mHTie
        mBTRie = 1


        ' CalcHTia refreshes Btr on every zone and then fills the ia, iaBE, iaeA and iaeU groups.
        CalcHTia()

        mHTig = 0
        mAUig = 0
        ' With zona.BsemplTerr 1, both HT and AU come from the struttTerr and struttVesp totals;
        ' otherwise each ClsTerra element adds its own terms.
        If zona.BsemplTerr = 1 Then
            mHTig += zona.struttTerr.Ht + zona.struttVesp.Ht
            mAUig = mHTig
        Else
            For Each elTerra As ClsTerra In zona.controterra
                With elTerra
                    ' Bvesp 1 counts floor U times area in both sums, so such an element
                    ' contributes a ratio of 1.
                    If .Bvesp = 1 Then
                        mHTig += .PavSosp.U * .Pavimento.Area
                        mAUig += .PavSosp.U * .Pavimento.Area
                    Else
                        ' Otherwise the loss adds 1.45 per unit of Ls. mAUig adds
                        ' floor U × area plus each wall's U × P × Z.
                        mHTig += 1.45 * elTerra.Ls
                        mAUig += elTerra.Pavimento.U * elTerra.Pavimento.Area
                        For Each muro As ClsElemTerra In elTerra.Muri
                            mAUig += muro.U * muro.P * muro.Z
                        Next
                    End If
                End With
            Next
        End If
        ' BTRig is HT over AU, and 1 when nothing was added. Example: two elements without Bvesp
        ' and Ls 10 each give HTig 29, and with AUig 40 the ratio is 0.725.
        If mAUig = 0 Then
            mBTRig = 1
        Else
            mBTRig = mHTig / mAUig
        End If

        ' mDeltaT is set only after the conductances are built, and mPhiT uses all six HT terms;
        ' for example a total HT of 120 with TintC 20 and Tprog −5 gives 3000.
        mDeltaT = zona.TintC - Prog.edif.Tprog
        'Trasmissione
        mPhiT = (mHTie + mHTia + mHTiaeU + mHTiaeA + mHTiaBE + mHTig) * mDeltaT

    End Sub
    ''' <summary>
    ''' Portata d'aria esterna [m3/h]
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvEnv As Double
        Get
            Return mqVenv
        End Get
    End Property
    ''' <summary>
    ''' Portata d'aria in ingresso (open) [m3/h]
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvOpen As Double
        Get
            Return mqVopen
        End Get
    End Property
    ''' <summary>
    ''' portata d'aria in ingresso per effetto camino a pian terreno
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvOpenFac1 As Double
        Get
            Return mqVopenFac1
        End Get
    End Property
    ''' <summary>
    ''' portata d'aria in uscita per effetto camino ai piani alti
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvOpenFac2 As Double
        Get
            Return mqVopenFac2
        End Get
    End Property
    ''' <summary>
    ''' portata d'aria equivalente per effetto vento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvOpenFac12 As Double
        Get
            Return mqVopenFac12
        End Get
    End Property
    ''' <summary>
    ''' componente di portata termica di ingresso a pian terreno
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvOpenFac1th As Double
        Get
            Return mqVopenFac1th
        End Get
    End Property
    ''' <summary>
    ''' componente di portata termica di uscita piani alti
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvOpenFac2th As Double
        Get
            Return mqVopenFac2th
        End Get
    End Property
    ''' <summary>
    ''' componente di portata termica effetto vento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvOpenFac12th As Double
        Get
            Return mqVopenFac12th
        End Get
    End Property
    ''' <summary>
    ''' componente di portata anemometrica di ingresso pian terreno
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvOpenFac1w As Double
        Get
            Return mqVopenFac1w
        End Get
    End Property
    ''' <summary>
    ''' componente di portata anemometrica di uscita piani alti
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvOpenFac2w As Double
        Get
            Return mqVopenFac2w
        End Get
    End Property
    ''' <summary>
    ''' componente di portata anemometrica effetto vento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvOpenFac12w As Double
        Get
            Return mqVopenFac12w
        End Get
    End Property
    ''' <summary>
    ''' portata di ventilazione meccanica di immissione
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property QvSup As Double
        Get
            ' zona.vent keeps QveSup per second, so the getter multiplies by 3600 and the setter
            ' divides; 360 m3/h is stored as 0.1. With TipoVent 0 the getter returns 0 whatever
            ' QveSup holds.
            If zona.vent.TipoVent = 0 Then
                Return 0
            Else
                Return zona.vent.QveSup * 3600
            End If
        End Get
        Set(value As Double)
            zona.vent.QveSup = value / 3600
        End Set
    End Property
    ''' <summary>
    ''' portata di ventilazione meccanica di estrazione
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property QvExh As Double
        Get
            ' Same conversion for exhaust: QveExt times 3600, or 0 when TipoVent is 0.
            If zona.vent.TipoVent = 0 Then
                Return 0
            Else
                Return zona.vent.QveExt * 3600
            End If
        End Get
        Set(value As Double)
            zona.vent.QveExt = value / 3600
        End Set
    End Property
    ''' <summary>
    ''' portata netta minima [m3/h]
    ''' </summary>
    ''' <value>m3/h.persona</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvMin As Double
        Get
            ' Product of zona.vent.Nnat and zona.VolN; for example 0.5 with 200 gives 100.
            Return zona.vent.Nnat * zona.VolN
        End Get
    End Property
    ''' <summary>
    ''' portata di ventilazione meccanica totale (ingresso ed uscita)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvTechn As Double
        Get
            Return mqVtechn
        End Get
    End Property
    ''' <summary>
    ''' portata d'aria indotta da altre zone immobile ATR
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property QvTransferTot As Double
        Get
            Return mqvTransferTot
        End Get
    End Property
    ''' <summary>
    ''' permeabilità all'aria 1-bassa, 2-media, 3-alta
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Perm As Byte
        Get
            Return zona.vent.Perm
        End Get
        Set(value As Byte)
            ' Writing Perm, Scherm or BespMult reruns only CalcQVopen; mPhiV and mPhiHL change at
            ' the next CalcPhiV or CalcCarico.
            zona.vent.Perm = value
            CalcQVopen()
        End Set
    End Property
    ''' <summary>
    ''' Grado di schermatura 0-5
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Scherm As Byte
        Get
            Return zona.vent.Scherm
        End Get
        Set(value As Byte)
            zona.vent.Scherm = value
            CalcQVopen()
        End Set
    End Property
    Public Property BespMult As Byte
        Get
            Return zona.vent.Besp
        End Get
        Set(value As Byte)
            zona.vent.Besp = value
            ' With Besp 0 only Aa remains, so CalcA puts all the area on one side, mAopenFac2
            ' becomes 0 and mAeff is 0.
            If zona.vent.Besp = 0 Then
                mAb = 0
                mAc = 0
                mAd = 0
            End If
            CalcQVopen()
        End Set
    End Property
    ''' <summary>
    ''' Tipo ventilazione (0-nessuno, 1-estr., 2-mecc.,...)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TipoVent As Byte
        Get
            Return zona.vent.TipoVent
        End Get
        Set(value As Byte)
            zona.vent.TipoVent = value
            ' Reruns CalcPhiV but not CalcCarico, so PhiV updates while PhiHL keeps its old total.
            CalcPhiV()
        End Set
    End Property

    ''' <summary>
    ''' Ventilazione semplificata
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BventSempl As Byte
        Get
            Return mBventSempl
        End Get
        Set(value As Byte)
            mBventSempl = value
            ' Switching the simplified mode triggers the full CalcCarico.
            CalcCarico()
        End Set
    End Property

    Private Sub CalcPhiV()

        'Ventilazione
        Dim CzCorr As Double = 1.0
        ' CzCorr halves the minimum flow in the wind-corrected value when the zone's unit lists
        ' more than one zone; zones with IDcert 0 keep 1.
        If zona.IDcert > 0 Then
            If Prog.edif.UnitImm(zona.IDcert - 1).indZone.Count > 1 Then
                CzCorr = 0.5
            End If
        End If

        ' Simplified path: PhiV uses QvMin alone and the method exits, so mechanical supply and
        ' transfer rows add nothing to it.
        If mBventSempl = 1 Then
            mPhiV = capAriaWh * QvMin * (zona.TintC - Prog.edif.Tprog)
            mPhiVz = CzCorr * mPhiV
            Exit Sub
        Else
            ' Envelope, mechanical and opening flows must be refreshed before the two formulas
            ' below read them.
            CalcQVenv()
            CalcQVtechn()
            CalcQVopen()
            ' The natural flow is compared with the part of the minimum flow not covered
            ' mechanically. Example: env 20, open 10, QvMin 100 and techn 50 give max(30, 50) =
            ' 50.
            mPhiV = capAriaWh * Math.Max(mqVenv + mqVopen, QvMin - mqVtechn) * (zona.TintC - Prog.edif.Tprog)
            ' PhiVz uses this zone's leakage share instead of mqVenv and applies CzCorr to QvMin;
            ' the mechanical supply and transfer terms below do not reach it.
            mPhiVz = capAriaWh * Math.Max(mqVleakATD + mqVopen, CzCorr * QvMin - mqVtechn) * (zona.TintC - Prog.edif.Tprog)
        End If

        If zona.vent.TipoVent > 0 Then

            Dim nuH As Double = 0
            ' nuH stays 0 when IDimpRisc is 0 or beyond impRisc.Count, and supply air is then
            ' counted at Tprog.
            If zona.vent.IDimpRisc > 0 And zona.vent.IDimpRisc <= Prog.edif.impRisc.Count Then
                nuH = Prog.edif.impRisc(zona.vent.IDimpRisc - 1).uta.rec.Eta
            End If

            ' Supply temperature blends outdoor and indoor by nuH. Example: Tprog −5, TintC 20 and
            ' nuH 0.7 give 12.5, so supply adds load over 7.5 K.
            Dim ThuRec As Double = Prog.edif.Tprog * (1 - nuH) + zona.TintC * nuH

            mPhiV += capAriaWh * QvSup * (zona.TintC - ThuRec)

        End If

        ' Each transfer row adds flow times (TintC − theta); a theta above TintC lowers the load.
        For Each riga As Double() In QvTransfer

            mPhiV += capAriaWh * riga(0) * (zona.TintC - riga(1))

        Next


    End Sub

    Private Sub CalcQVopen()

        ' mu is 0.61 for the three stack terms and the cross-flow wind term. CalcDCp and CalcA
        ' must run first because mDCp and the areas feed the formulas below.
        Dim mu As Double = 0.61
        CalcDCp()

        CalcA()

        ' When the zone is colder than outside, the stack terms are set to 0, which also keeps the
        ' square roots below away from negative arguments.
        If zona.TintC < Prog.edif.Tprog Then
            mqVopenFac1th = 0
            mqVopenFac2th = 0
            mqVopenFac12th = 0
        Else
            'portata d'aria in ingresso per effetto camino a pian terreno
            mqVopenFac1th = mu * mAopenFac1 * Math.Sqrt(g * mh1 * (zona.TintC - Prog.edif.Tprog) / (Prog.edif.Tprog + 273)) * 3600 / 3
            'portata d'aria in uscita per effetto camino ai piani alti
            mqVopenFac2th = mu * mAopenFac2 * Math.Sqrt(g * mh2 * (zona.TintC - Prog.edif.Tprog) / (Prog.edif.Tprog + 273)) * 3600 / 3
            'portata d'aria equivalente per effetto vento
            mqVopenFac12th = mu * mAeff * Math.Sqrt(2 * g * mh12 * (zona.TintC - Prog.edif.Tprog) / (Prog.edif.Tprog + 273)) * 3600
        End If
        ' CalcVfac refreshes mVfac before the wind terms. The single-side terms use the factor
        ' 0.05 and the cross-flow term uses the square root of mDCp.
        CalcVfac()
        mqVopenFac1w = 0.05 * mAopenFac1 * mVfac * 3600
        mqVopenFac2w = 0.05 * mAopenFac2 * mVfac * 3600
        mqVopenFac12w = mu * mAeff * Math.Sqrt(mDCp) * mVfac * 3600
        ' Stack and wind parts of each flow combine in quadrature; for example 30 and 40 give 50.
        mqVopenFac1 = Math.Sqrt(mqVopenFac1th ^ 2 + mqVopenFac1w ^ 2)
        mqVopenFac2 = Math.Sqrt(mqVopenFac2th ^ 2 + mqVopenFac2w ^ 2)
        mqVopenFac12 = Math.Sqrt(mqVopenFac12th ^ 2 + mqVopenFac12w ^ 2)
        ' The result is the larger of the two single-side flows added together and the cross flow;
        ' for example 50 + 20 against 60 gives 70.
        mqVopen = Math.Max(mqVopenFac1 + mqVopenFac2, mqVopenFac12)
    End Sub

    Private Sub CalcA()
        ' When Aa alone is smaller than the other three together, side 1 also takes the smallest
        ' of Ab, Ac and Ad, and side 2 gets the rest. Example: Aa 1, Ab 2, Ac 0.5 and Ad 1 give
        ' side 1 = 1.5 and side 2 = 3.
        If mAa < mAb + mAc + mAd Then
            mAopenFac1 = mAa + Math.Min(mAb, Math.Min(mAc, mAd))
        Else
            mAopenFac1 = mAa
        End If


        mAopenFac2 = mAa + mAb + mAc + mAd - mAopenFac1
        ' Either side 0 makes mAeff 0. Otherwise the sides combine as 1/√(1/A1² + 1/A2²), so 1.5
        ' and 3 give about 1.34.
        If mAopenFac1 * mAopenFac2 = 0 Then
            mAeff = 0
        Else
            mAeff = 1 / Math.Sqrt(1 / mAopenFac1 ^ 2 + 1 / mAopenFac2 ^ 2)
        End If
    End Sub

    Private Sub CalcVfac()
        Dim z0 As Double
        Dim Kh As Double = 3

        ' Above 80, z0 is 0.03 whatever the shielding; at or below 80, zona.vent.Scherm picks
        ' 0.03, 0.25 or 0.5.
        If mHgz > 80 Then
            z0 = 0.03
        Else
            Select Case zona.vent.Scherm
                Case vbNullString, 0, 1
                    z0 = 0.03
                Case 2
                    z0 = 0.25
                Case 3
                    z0 = 0.5
            End Select
        End If

        ' Hgz 0 returns Kh directly, since the logarithm of zero is undefined. Otherwise the
        ' factor scales with Log(Hgz/z0)/Log(80/z0), so Hgz 80 with z0 0.03 gives 1.36 × 3 = 4.08.
        If mHgz = 0 Then
            mVfac = Kh
        Else
            mVfac = 1.36 * Kh * Math.Log(mHgz / z0) / Math.Log(80.0R / z0)
        End If
    End Sub

    Private Sub CalcDCp()
        ' Besp 0 uses 0.05. Otherwise Scherm picks Cp0 and Perm picks mi; for example Scherm 2 and
        ' Perm 2 give 1 × 0.9 = 0.9.
        If zona.vent.Besp = 0 Then
            mDCp = 0.05
        Else
            Dim Cp0 As Double
            Dim mi As Double
            Select Case zona.vent.Scherm
                Case vbNullString, 0, 1
                    Cp0 = 1.5
                Case 2
                    Cp0 = 1
                Case 3
                    Cp0 = 0.5
            End Select

            Select Case zona.vent.Perm
                Case 1
                    mi = 0.75
                Case 2
                    mi = 0.9
                Case 3
                    mi = 1
            End Select

            mDCp = Cp0 * mi
        End If
    End Sub

    Private Sub CalcQVtechn()
        ' mqvTransferTot is rebuilt from QvTransfer on each call, so edits to the list count at
        ' the next calculation.
        mqvTransferTot = 0
        For Each riga As Double() In QvTransfer
            mqvTransferTot += riga(0)
        Next

        If zona.vent.TipoVent = 0 Then
            mqVtechn = 0
        Else
            ' Example: supply 300, transfers 50, exhaust 320 and QvComb 100 give max(350, 420) =
            ' 420.
            mqVtechn = Math.Max(QvSup + mqvTransferTot, QvExh + QvComb)
        End If
    End Sub
    ''' <summary>
    ''' portata esterna dovuta a permeabilità
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalcQVenv()
        Dim mux As Double
        Dim somaZtra As Double

        ' A nonzero IDcert converts to True. Zones with IDcert 0 skip the block, and mqVenv keeps
        ' its old value.
        If zona.IDcert Then
            Dim cert As ClsCertificato = Prog.edif.UnitImm(zona.IDcert - 1)
            ''ricalcola per essere sicuro
            cert.CalcTot()
            ' CalcQVenvZ fills the unit totals and, through CalcQVinfAddZ, also mqvInfAddZ,
            ' mqvATD50z and mqenv50, all of which are used below.
            CalcQVenvZ()
            If zona.vent.TipoVent = 0 Then
                ' With TipoVent 0 the whole unit flow is leakage, shared out by zona.Sup over
                ' cert.Sup; a cert.Sup of 0 gives 0.
                mqvLeakZ = mqvEnvZ
                If cert.Sup = 0 Then
                    mqVleakATD = 0
                Else
                    mqVleakATD = mqvLeakZ * zona.Sup / cert.Sup
                End If
            Else
                ' Otherwise maATDz splits the unit flow between leakage and the ATD path. Example:
                ' mqvATD50z about 1.63, mqenv50 12 and cert.Sup 100 give about 0.0014.
                maATDz = mqvATD50z / (mqvATD50z + mqenv50 * cert.Sup)
                mqvLeakZ = (1 - maATDz) * mqvEnvZ
                mqvATDz = maATDz * mqvEnvZ
                If cert.Sup = 0 Then
                    mqVleakATD = 0
                Else
                    mqVleakATD = mqvLeakZ * zona.Sup / cert.Sup
                End If
                ' Zones with Batd 1 also take a volume share of the ATD flow among the unit's Batd
                ' zones; somaZtra includes this zone when cert.indZone lists it.
                If zona.Batd = 1 Then
                    somaZtra = 0
                    For Each IndZ As Integer In cert.indZone
                        If Prog.edif.zoneH(IndZ - 1).Batd = 1 Then
                            somaZtra += Prog.edif.zoneH(IndZ - 1).VolN
                        End If
                    Next
                    mqVleakATD += mqvATDz * zona.VolN / somaZtra
                End If
            End If

            mux = 2

            If mqvEnvZ = 0 Then
                mqVenv = 0
            Else
                ' The mqvInfAddZ fraction of the unit flow is capped at mqvEnvZ or twice the zone
                ' leak, and the rest scales with the leak. Example: EnvZ 100, InfAddZ 40 and leak
                ' 30 give 0.4 × 60 + 30 × 0.6 = 42.
                mqVenv = mqvInfAddZ / mqvEnvZ * Math.Min(mqvEnvZ, mqVleakATD * mux) + mqVleakATD * (mqvEnvZ - mqvInfAddZ) / mqvEnvZ
            End If
        End If
    End Sub

    Private Sub CalcQVenvZ()
        Dim cert As ClsCertificato = Prog.edif.UnitImm(zona.IDcert - 1)
        mqvExhZ = 0
        mqvCombZ = 0
        mqvSupZ = 0

        ' Totals in m3/h over every zone in cert.indZone; the QvComb term adds this zone's value
        ' once per listed zone, so three zones with 50 give 150.
        For Each indz As Integer In cert.indZone
            mqvExhZ += Prog.edif.zoneH(indz - 1).vent.QveExt * 3600
            mqvCombZ += QvComb 'esageratamente cautelativo
            mqvSupZ += Prog.edif.zoneH(indz - 1).vent.QveSup * 3600
        Next
        ' Runs after the sums because Fscahz reads mqvExhZ, mqvCombZ and mqvSupZ.
        CalcQVinfAddZ(zona.IDcert - 1)

        If zona.vent.TipoVent = 0 Then
            mqvEnvZ = mqvInfAddZ
        Else
            ' An exhaust surplus adds to infiltration and is floored at 0, so surplus supply never
            ' subtracts. Example: exhaust 400, QvComb total 150 and supply 300 give 250 plus
            ' mqvInfAddZ.
            mqvEnvZ = Math.Max(mqvExhZ + mqvCombZ - mqvSupZ, 0) + mqvInfAddZ
        End If
    End Sub
    Private Sub CalcQVinfAddZ(ByVal IndUI As Integer)
        Dim cert As ClsCertificato = Prog.edif.UnitImm(IndUI)
        ' CalcQenv50 refreshes mqenv50 from Bat and BatTest before use. mqvATD50z is then fixed by
        ' mu, Ldis and n: 0.3 × 12.5^0.67, about 1.63.
        CalcQenv50()
        Dim mu As Double = 0.3
        Dim Ldis As Double = 4
        Dim n As Double = 0.67
        mqvATD50z = mu * (50 / Ldis) ^ n

        ' CalcFz must run first because both branches below use mfQVz.
        CalcFz()
        Dim Fscahz As Double = 1

        If zona.vent.TipoVent = 0 Then
            ' With TipoVent 0: mqenv50 × cert.Sup × mfQVz; for example 12 × 100 × 0.05 = 60.
            mqvInfAddZ = mqenv50 * cert.Sup * mfQVz
        Else
            ' Fscahz shrinks infiltration as the imbalance grows relative to the base flow, and
            ' stays 1 when the imbalance is zero. Example: base 1201.6, imbalance 120, mfFacZ 12
            ' and mfQVz 0.05 give 1/(1 + 240 × 0.00997) ≈ 0.29.
            Fscahz = 1 / (1 + (mfFacZ / mfQVz) * ((mqvExhZ + mqvCombZ - mqvSupZ) / (mqenv50 * cert.Sup + mqvATD50z)) ^ 2)
            mqvInfAddZ = (mqenv50 * cert.Sup + mqvATD50z) * mfQVz * Fscahz
        End If
    End Sub

    Private Sub CalcFz()
        ' Besp 1 uses mfFacZ 8. Above Hgz 50, mfQVz depends only on whether mIndDHz is 3; at or
        ' below 50 it depends on mIndDHz and, for 0 and 1, on Scherm.
        If zona.vent.Besp = 1 Then
            mfFacZ = 8
            If mHgz > 50 Then
                If mIndDHz = 3 Then
                    mfQVz = 0.11
                Else
                    mfQVz = 0.09
                End If
            Else
                Select Case mIndDHz
                    Case 0
                        Select Case zona.vent.Scherm
                            Case vbNullString, 0, 1
                                mfQVz = 0.07
                            Case 2
                                mfQVz = 0.05
                            Case 3
                                mfQVz = 0.03
                            ' Scherm values outside 0–3 leave mfQVz as it was.
                            Case Else

                        End Select
                    Case 1
                        If zona.vent.Scherm <= 1 Then
                            mfQVz = 0.07
                        Else
                            mfQVz = 0.05
                        End If
                    Case 2
                        mfQVz = 0.08
                    Case 3
                        mfQVz = 0.11
                    Case Else

                End Select
            End If

        Else
            'caso zona unica

            mfFacZ = 12
            ' Besp other than 1 uses mfFacZ 12 and mIndDHz alone; values outside 0–3 leave mfQVz
            ' unchanged.
            Select Case mIndDHz
                Case 0
                    mfQVz = 0.03
                Case 1
                    mfQVz = 0.05
                Case 2
                    mfQVz = 0.08
                Case 3
                    mfQVz = 0.11
                Case Else

            End Select
        End If
    End Sub
#Region "Proprietà da DB"
    Public Property Aa As Double
        Get
            ' These getters assign to the property name, which VB returns as the value. Every area
            ' and height setter below stores the value and reruns CalcQVopen.
            Aa = mAa
        End Get
        Set(ByVal value As Double)
            mAa = value
            CalcQVopen()
        End Set
    End Property

    Public Property Ab As Double
        Get
            Ab = mAb
        End Get
        Set(ByVal value As Double)
            mAb = value
            CalcQVopen()
        End Set
    End Property
    Public Property Ac As Double
        Get
            Ac = mAc
        End Get
        Set(ByVal value As Double)
            mAc = value
            CalcQVopen()
        End Set
    End Property
    Public Property Ad As Double
        Get
            Ad = mAd
        End Get
        Set(ByVal value As Double)
            mAd = value
            CalcQVopen()
        End Set
    End Property
    Public Property H1 As Double
        Get
            H1 = mh1
        End Get
        Set(ByVal value As Double)
            mh1 = value
            CalcQVopen()
        End Set
    End Property
    Public Property H2 As Double
        Get
            H2 = mh2
        End Get
        Set(ByVal value As Double)
            mh2 = value
            CalcQVopen()
        End Set
    End Property
    Public Property H12 As Double
        Get
            H12 = mh12
        End Get
        Set(ByVal value As Double)
            mh12 = value
            CalcQVopen()
        End Set
    End Property
    Public Property Hgz As Double
        Get
            Hgz = mHgz
        End Get
        Set(ByVal value As Double)
            ' Hgz feeds CalcFz and CalcVfac, so both rerun; CalcQVopen does not, so the opening
            ' flows keep the old wind factor until the next recalculation.
            mHgz = value
            CalcFz()
            CalcVfac()
        End Set
    End Property
    Public Property IndDHz As Byte
        Get
            IndDHz = mIndDHz
        End Get
        Set(ByVal value As Byte)
            ' Only CalcFz reruns; infiltration results change at the next CalcPhiV.
            mIndDHz = value
            CalcFz()
        End Set
    End Property
#End Region

    Private Sub CalcQenv50()
        ' Four outcomes: tested with Bat 2 gives 2, tested otherwise 3, untested with Bat 1 gives
        ' 6, and anything else 12.
        If mBatTest = 1 Then
            If mBat = 2 Then
                mqenv50 = 2
            Else
                mqenv50 = 3
            End If
        Else
            If mBat = 1 Then
                mqenv50 = 6
            Else
                mqenv50 = 12
            End If
        End If
    End Sub

    Public Property BatTest As Byte
        Get
            BatTest = mBatTest
        End Get
        Set(ByVal value As Byte)
            mBatTest = value
            ' Both setters refresh mqenv50 at once, and CalcQVinfAddZ refreshes it again on each
            ' run.
            CalcQenv50()
        End Set
    End Property
    Public Property Bat As Byte
        Get
            Bat = mBat
        End Get
        Set(ByVal value As Byte)
            mBat = value
            CalcQenv50()
        End Set
    End Property
    Private Sub CalcPhiHu()

        ' mBcapH is 0 below 32.5 and 1 at or above it; for example zona.C 6000 over VolL 150 gives
        ' 40, so 1.
        If zona.C / zona.VolL < 32.5 Then
            mBcapH = 0
        Else
            mBcapH = 1
        End If
        ' TipoCalcPhiHu 2 reads tables directly from DeltaTsb, Nsb and Thu. Any other value first
        ' derives DeltaTsb from the temperatures and mTdu, then reads tables keyed by mIndTdu.
        Select Case TipoCalcPhiHu
            Case 2
                'EN 16798-5-1,  Option A-basic method Tab B.47 zone single
                '∆Tsb ,
                'Nsb (design ventilation rate) for 
                'Brec,nom ≈ 0,5 0–0,3
                'Thu is the design heating up or cool - down period (h)
                '(10 for commercial and industrial buildings), Section 6.3.3.

                Select Case DeltaTsb '∆Tsb
                    ' Nsb is compared with 0.3, while DeltaTsb and Thu must match a case exactly,
                    ' so a Thu of 1.5 or a DeltaTsb of 2.5 falls to Case Else and gives 0.
                    ' Example: DeltaTsb 3, Nsb 0.5, mBcapH 1 and Thu 2 give 33.
                    Case 1
                        ' In this row, Nsb at or below 0.3 has a single column whatever mBcapH is;
                        ' the later rows split that case by mBcapH.
                        If Nsb <= 0.3 Then
                            Select Case Thu
                                Case 0.5
                                    mPhiSpecHu = 12
                                Case 1
                                    mPhiSpecHu = 8
                                Case 2
                                    mPhiSpecHu = 5
                                Case 3
                                    mPhiSpecHu = 3
                                Case 4
                                    mPhiSpecHu = 2
                                Case Else
                                    mPhiSpecHu = 0
                            End Select
                        Else
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 14
                                    Case 1
                                        mPhiSpecHu = 10
                                    Case 2
                                        mPhiSpecHu = 7
                                    Case 3
                                        mPhiSpecHu = 5
                                    Case 4
                                        mPhiSpecHu = 4
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 18
                                    Case 1
                                        mPhiSpecHu = 14
                                    Case 2
                                        mPhiSpecHu = 11
                                    Case 3
                                        mPhiSpecHu = 10
                                    Case 4
                                        mPhiSpecHu = 9
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If

                        End If
                    Case 2
                        If Nsb <= 0.3 Then
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 27
                                    Case 1
                                        mPhiSpecHu = 18
                                    Case 2
                                        mPhiSpecHu = 10
                                    Case 3
                                        mPhiSpecHu = 7
                                    Case 4
                                        mPhiSpecHu = 5
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 28
                                    Case 1
                                        mPhiSpecHu = 21
                                    Case 2
                                        mPhiSpecHu = 15
                                    Case 3
                                        mPhiSpecHu = 12
                                    Case 4
                                        mPhiSpecHu = 10
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        Else
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 29
                                    Case 1
                                        mPhiSpecHu = 21
                                    Case 2
                                        mPhiSpecHu = 13
                                    Case 3
                                        mPhiSpecHu = 10
                                    Case 4
                                        mPhiSpecHu = 8
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 35
                                    Case 1
                                        mPhiSpecHu = 28
                                    Case 2
                                        mPhiSpecHu = 22
                                    Case 3
                                        mPhiSpecHu = 19
                                    Case 4
                                        mPhiSpecHu = 17
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        End If
                    Case 3
                        If Nsb <= 0.3 Then
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 39
                                    Case 1
                                        mPhiSpecHu = 26
                                    Case 2
                                        mPhiSpecHu = 15
                                    Case 3
                                        mPhiSpecHu = 9
                                    Case 4
                                        mPhiSpecHu = 7
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 44
                                    Case 1
                                        mPhiSpecHu = 34
                                    Case 2
                                        mPhiSpecHu = 25
                                    Case 3
                                        mPhiSpecHu = 20
                                    Case 4
                                        mPhiSpecHu = 18
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        Else
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 44
                                    Case 1
                                        mPhiSpecHu = 32
                                    Case 2
                                        mPhiSpecHu = 21
                                    Case 3
                                        mPhiSpecHu = 15
                                    Case 4
                                        mPhiSpecHu = 13
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 53
                                    Case 1
                                        mPhiSpecHu = 43
                                    Case 2
                                        mPhiSpecHu = 33
                                    Case 3
                                        mPhiSpecHu = 27
                                    Case 4
                                        mPhiSpecHu = 25
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        End If
                    Case 4
                        If Nsb <= 0.3 Then
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 50
                                    Case 1
                                        mPhiSpecHu = 33
                                    Case 2
                                        mPhiSpecHu = 20
                                    Case 3
                                        mPhiSpecHu = 14
                                    Case 4
                                        mPhiSpecHu = 10
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 60
                                    Case 1
                                        mPhiSpecHu = 48
                                    Case 2
                                        mPhiSpecHu = 35
                                    Case 3
                                        mPhiSpecHu = 29
                                    Case 4
                                        mPhiSpecHu = 26
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        Else
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 58
                                    Case 1
                                        mPhiSpecHu = 41
                                    Case 2
                                        mPhiSpecHu = 28
                                    Case 3
                                        mPhiSpecHu = 21
                                    Case 4
                                        mPhiSpecHu = 17
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 69
                                    Case 1
                                        mPhiSpecHu = 56
                                    Case 2
                                        mPhiSpecHu = 43
                                    Case 3
                                        mPhiSpecHu = 37
                                    Case 4
                                        mPhiSpecHu = 34
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        End If
                    ' Row 5 lists only Thu 2, 3 and 4, so 0.5 and 1 give 0 here.
                    Case 5
                        If Nsb <= 0.3 Then
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 2
                                        mPhiSpecHu = 43
                                    Case 3
                                        mPhiSpecHu = 33
                                    Case 4
                                        mPhiSpecHu = 28
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 2
                                        mPhiSpecHu = 85
                                    Case 3
                                        mPhiSpecHu = 75
                                    Case 4
                                        mPhiSpecHu = 72
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        Else
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 2
                                        mPhiSpecHu = 47
                                    Case 3
                                        mPhiSpecHu = 37
                                    Case 4
                                        mPhiSpecHu = 31
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 2
                                        mPhiSpecHu = 94
                                    Case 3
                                        mPhiSpecHu = 84
                                    Case 4
                                        mPhiSpecHu = 76
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        End If
                    Case Else
                        mPhiSpecHu = 0
                End Select
            Case Else
                ' MODALITA' CON COEFFICIENTI MOLTIPLICATIVI  EN 16798-5.1 B.49

                If zona.Tau = 0 Then
                    ' DeltaTsb is overwritten, so the public field and the value Salva writes
                    ' reflect this result. zona.Tau 0 takes the full difference; otherwise it is
                    ' scaled by 1 − exp(−(mTdu − Thu)/Tau). Example: TintC 20, Tprog −5, mTdu 14,
                    ' Thu 2 and Tau 48 give 25 × 0.221 ≈ 5.5.
                    DeltaTsb = zona.TintC - Prog.edif.Tprog
                Else
                    DeltaTsb = (zona.TintC - Prog.edif.Tprog) * (1 - Math.Exp(-(mTdu - Thu) / zona.Tau))
                End If


                ' This lookup does not read the DeltaTsb just computed; it goes by mIndTdu, Nsb,
                ' mBcapH and Thu.
                Select Case mIndTdu
                    Case 1
                        If Nsb <= 0.3 Then
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 63
                                    Case 1
                                        mPhiSpecHu = 34
                                    Case 2
                                        mPhiSpecHu = 14
                                    Case 3
                                        mPhiSpecHu = 5
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 16
                                    Case 1
                                        mPhiSpecHu = 10
                                    Case 2
                                        mPhiSpecHu = 3
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        Else
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 74
                                    Case 1
                                        mPhiSpecHu = 43
                                    Case 2
                                        mPhiSpecHu = 21
                                    Case 3
                                        mPhiSpecHu = 10
                                    Case 4
                                        mPhiSpecHu = 3
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 26
                                    Case 1
                                        mPhiSpecHu = 16
                                    Case 2
                                        mPhiSpecHu = 8
                                    Case 3
                                        mPhiSpecHu = 2
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        End If

                    Case 2
                        If Nsb <= 0.3 Then
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 88
                                    Case 1
                                        mPhiSpecHu = 50
                                    Case 2
                                        mPhiSpecHu = 28
                                    Case 3
                                        mPhiSpecHu = 17
                                    Case 4
                                        mPhiSpecHu = 11
                                    Case 6
                                        mPhiSpecHu = 3
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 38
                                    Case 1
                                        mPhiSpecHu = 29
                                    Case 2
                                        mPhiSpecHu = 18
                                    Case 3
                                        mPhiSpecHu = 12
                                    Case 4
                                        mPhiSpecHu = 7
                                    Case 6
                                        mPhiSpecHu = 1
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        Else
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 91
                                    Case 1
                                        mPhiSpecHu = 50
                                    Case 2
                                        mPhiSpecHu = 28
                                    Case 3
                                        mPhiSpecHu = 18
                                    Case 4
                                        mPhiSpecHu = 12
                                    Case 6
                                        mPhiSpecHu = 5
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 56
                                    Case 1
                                        mPhiSpecHu = 43
                                    Case 2
                                        mPhiSpecHu = 29
                                    Case 3
                                        mPhiSpecHu = 21
                                    Case 4
                                        mPhiSpecHu = 15
                                    Case 6
                                        mPhiSpecHu = 5
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        End If

                    Case 3
                        If Nsb <= 0.3 Then
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 92
                                    Case 1
                                        mPhiSpecHu = 55
                                    Case 2
                                        mPhiSpecHu = 32
                                    Case 3
                                        mPhiSpecHu = 23
                                    Case 4
                                        mPhiSpecHu = 17
                                    Case 6
                                        mPhiSpecHu = 10
                                    Case 12
                                        mPhiSpecHu = 2
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 100
                                    Case 1
                                        mPhiSpecHu = 100
                                    Case 2
                                        mPhiSpecHu = 86
                                    Case 3
                                        mPhiSpecHu = 73
                                    Case 4
                                        mPhiSpecHu = 64
                                    Case 6
                                        mPhiSpecHu = 52
                                    Case 12
                                        mPhiSpecHu = 31
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        Else
                            If mBcapH = 0 Then
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 92
                                    Case 1
                                        mPhiSpecHu = 55
                                    Case 2
                                        mPhiSpecHu = 32
                                    Case 3
                                        mPhiSpecHu = 22
                                    Case 4
                                        mPhiSpecHu = 17
                                    Case 6
                                        mPhiSpecHu = 10
                                    Case 12
                                        mPhiSpecHu = 2
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            Else
                                Select Case Thu
                                    Case 0.5
                                        mPhiSpecHu = 100
                                    Case 1
                                        mPhiSpecHu = 100
                                    Case 2
                                        mPhiSpecHu = 100
                                    Case 3
                                        mPhiSpecHu = 94
                                    Case 4
                                        mPhiSpecHu = 84
                                    Case 6
                                        mPhiSpecHu = 70
                                    Case 12
                                        mPhiSpecHu = 45
                                    Case Else
                                        mPhiSpecHu = 0
                                End Select
                            End If
                        End If

                    ' Index 4 ignores Nsb and splits only by mBcapH.
                    Case 4
                        If mBcapH = 0 Then
                            Select Case Thu
                                Case 0.5
                                    mPhiSpecHu = 92
                                Case 1
                                    mPhiSpecHu = 55
                                Case 2
                                    mPhiSpecHu = 32
                                Case 3
                                    mPhiSpecHu = 23
                                Case 4
                                    mPhiSpecHu = 17
                                Case 6
                                    mPhiSpecHu = 10
                                Case 12
                                    mPhiSpecHu = 2
                                Case Else
                                    mPhiSpecHu = 0
                            End Select
                        Else
                            Select Case Thu
                                Case 0.5
                                    mPhiSpecHu = 100
                                Case 1
                                    mPhiSpecHu = 100
                                Case 2
                                    mPhiSpecHu = 100
                                Case 3
                                    mPhiSpecHu = 100
                                Case 4
                                    mPhiSpecHu = 95
                                Case 6
                                    mPhiSpecHu = 81
                                Case 12
                                    mPhiSpecHu = 57
                                Case Else
                                    mPhiSpecHu = 0
                            End Select
                        End If
                    ' An mIndTdu of 0 or outside 1–4 gives 0.
                    Case Else
                        mPhiSpecHu = 0
                End Select
        End Select

        ' The result scales with zona.AreaN; for example 28 with 80 gives 2240. A zero mPhiSpecHu
        ' removes the heat-up term.
        mPhiHU = mPhiSpecHu * zona.AreaN

    End Sub

    Public ReadOnly Property PhiSpecHu As Double
        Get
            Return mPhiSpecHu
        End Get
    End Property

    Public Sub CalcCarico()
        ' Runs the three parts in sequence and then combines them. CalcPhiH also refreshes Btr and
        ' Hiu on every zone, so running this for one zone changes shared zone data that CalcHTia
        ' reads for the others.
        CalcPhiH()
        CalcPhiV()
        CalcPhiHu()
        ' Example: mPhiT 3000, mPhiV 750, mPhiHU 2240 and mPhiGain 400 give 5590.
        mPhiHL = mPhiT + mPhiV + mPhiHU - mPhiGain
    End Sub
    Private Sub CalcBtrH(ByVal Index As Integer)
        ' Index is zero-based; an index at or beyond zoneH.Count does nothing.
        If Index < Prog.edif.zoneH.Count Then

            Dim zz As ClsZona = Prog.edif.zoneH(Index)

            ' Hiu is reset and rebuilt from partitions to zones of other units. A partition is
            ' stored on the lower-numbered zone and keyed by the higher zone's one-based number,
            ' so earlier zones are read through their divInt(Index + 1) and later ones through
            ' zz.divInt(i).
            zz.CalcHue()
            zz.Hiu = 0
            For i As Integer = 1 To Index
                If zz.IDcert <> Prog.edif.zoneH(i - 1).IDcert Then
                    Prog.edif.zoneH(i - 1).divInt(Index + 1).CalcHT()
                    zz.Hiu += Prog.edif.zoneH(i - 1).divInt(Index + 1).Ht
                End If
            Next

            For i As Integer = Index + 2 To Prog.edif.zoneH.Count
                If zz.IDcert <> Prog.edif.zoneH(i - 1).IDcert Then
                    zz.divInt(i).CalcHT()
                    zz.Hiu += zz.divInt(i).Ht
                End If
            Next

            ' Btr is Hue over Hiu + Hue, and 1 when both are 0; for example Hue 60 and Hiu 20 give
            ' 0.75.
            If zz.Hiu + zz.Hue = 0 Then
                zz.Btr = 1
            Else
                zz.Btr = zz.Hue / (zz.Hiu + zz.Hue)
            End If

        End If
    End Sub
    Private Sub CalcHTia()
        Dim temp0 As Double
        ' Btr must be current on every zone before the other-unit terms below multiply by it.
        For Index As Integer = 0 To Prog.edif.zoneH.Count - 1
            CalcBtrH(Index)
        Next


        mHTia = 0
        mHTiaBE = 0

        mAUia = 0
        mAUiaBE = 0
        temp0 = 1

        ' Earlier zones hold the partition under key mIndZona. Same-unit neighbours are weighted
        ' by (TintC − their TintC)/(TintC − Tprog); for example 20 against 18 with Tprog −5 and Ht
        ' 10 gives 0.8. Other-unit neighbours are weighted by their Btr.
        For i As Integer = 1 To mIndZona - 1
            If Prog.edif.zoneH(i - 1).IDcert = zona.IDcert Then
                mHTia += Prog.edif.zoneH(i - 1).divInt(mIndZona).Ht * (zona.TintC - Prog.edif.zoneH(i - 1).TintC) / (zona.TintC - Prog.edif.Tprog)
                mAUia += Prog.edif.zoneH(i - 1).divInt(mIndZona).Ht
            Else
                temp0 = Prog.edif.zoneH(i - 1).Btr
                mHTiaBE += Prog.edif.zoneH(i - 1).divInt(mIndZona).Ht * temp0
                mAUiaBE += Prog.edif.zoneH(i - 1).divInt(mIndZona).Ht
            End If
        Next


        ' Later zones are read through this zone's divInt(i), with the same two weightings.
        For i As Integer = mIndZona + 1 To Prog.edif.zoneH.Count
            If i <> mIndZona Then

                If Prog.edif.zoneH(i - 1).IDcert = zona.IDcert Then
                    mHTia += zona.divInt(i).Ht * (zona.TintC - Prog.edif.zoneH(i - 1).TintC) / (zona.TintC - Prog.edif.Tprog)
                    mAUia += zona.divInt(i).Ht
                Else
                    temp0 = Prog.edif.zoneH(i - 1).Btr
                    'la conduttanza tra zone della stessa unità può essere considerata alla temperatura interna
                    mHTiaBE += zona.divInt(i).Ht * temp0
                    mAUiaBE += zona.divInt(i).Ht
                End If
            End If
        Next


        ' Each ratio is HT over AU for its group, and 1 when the group added nothing.
        If mAUia = 0 Then
            mBTRia = 1
        Else
            mBTRia = mHTia / mAUia
        End If

        If mAUiaBE = 0 Then
            mBTRiaBE = 1
        Else
            mBTRiaBE = mHTiaBE / mAUiaBE
        End If


        'Temp2 = max(Te2 is temperature of non-conditioned space),
        'where a default value of 5°C is recommended.
        Dim Te2 As Double = Math.Max(Prog.Clima.Tme, 5)

        ' divInt(0) is weighted by (TintC − Te2)/(TintC − Tprog). Example: Tme 3 gives Te2 5,
        ' and with Tprog −5 and TintC 20 the factor is 15/25 = 0.6.
        mHTiaeA = zona.divInt(0).Ht * (zona.TintC - Te2) / (zona.TintC - Prog.edif.Tprog)
        mAUiaeA = zona.divInt(0).Ht
        ' mBTRiaeA is the weighting factor itself, so it keeps its value even when divInt(0).Ht is
        ' 0; with the figures above it is 0.6.
        mBTRiaeA = (zona.TintC - Te2) / (zona.TintC - Prog.edif.Tprog)

        mHTiaeU = 0
        mAUiaeU = 0
        ' Each zoneU entry pairs with zona.struttInt at the same index and is weighted by that
        ' entry's Btr; mBTRiaeU is the resulting weighted average, and 1 when the AU sum is 0.
        For idxU As Integer = 0 To Prog.edif.zoneU.Count - 1
            mHTiaeU += zona.struttInt(idxU).Ht * Prog.edif.zoneU(idxU).Btr
            mAUiaeU += zona.struttInt(idxU).Ht
        Next
        If mAUiaeU = 0 Then
            mBTRiaeU = 1
        Else
            mBTRiaeU = mHTiaeU / mAUiaeU
        End If

    End Sub


End Class
