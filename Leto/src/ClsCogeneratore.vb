' Models a cogeneration unit as a generator. It holds the nominal electric power and efficiencies,
' loads and saves them in a cogen table over OleDb or SQLite, and turns the monthly heat demand
' mQout into monthly thermal and electric output, fuel input and uncovered residual. CalcQin
' drives the calculation: CalcAlpha first sets the storage fraction for each month, then either
' the tabulated path (CalcXcg, CalcQcgIn1) or, when mTipoCalc is noCti, the hourly path
' (CalcQcgIn2 with CalcPhi and Curva) fills the monthly arrays. Self-produced electricity then
' offsets auxiliary consumption, fuel input is split between heat and electricity, and yearly
' totals, primary energy and efficiency are summed. TipoGen loads the part-load curves and the
' minimum load factor, and the efficiency and power setters keep the derived fuel and thermal
' powers in step, so all of these need to be set before CalcQin runs.
Imports System.Math
Imports torvemex.base
Imports System.Data.OleDb
Imports System.Data.SQLite

''' <summary>
''' Monthly arrays are declared with 12 as upper bound and the monthly loops use indexes 1 to 12,
''' leaving element 0 unused.
''' </summary>
Public Class ClsCogeneratore
    Inherits ClsGeneratore

    Dim mQsDes(12) As Double                            'calore desorbito [kWh]
    Dim mQs(12) As Double                               'calore accumulato [kWh]
    Dim mAlpha(12) As Double                            'frazione lavoro funz in acc [-]
    Dim mQel(12) As Double                              'energia elettrica mensile prodotta [kWh]
    Dim mQter(12) As Double                             'energia termica mensile prodotta [kWh]
    Dim mQcgIn(12) As Double                            'energia necessaria cogen
    Dim mQcgElIn(12) As Double                          'energia elettrica entrante nel cogen

    Dim mQelTot As Double                               'energia elettrica totale prodotta [kWh]
    Dim mQterTot As Double                              'energia termica totale prodotta [kWh]
    Dim mQcgInTot As Double                             'energia totale necessaria cogen
    Dim mQcgElInTot As Double                           'energia elettrica entrante nel cogen

    Dim mBetaHW(12) As Double                           'rapporto tra potenza ed il carico [-]
    Dim mXcg(12) As Double                              'potenza di pi + potenza part. load [-]

    Dim mThetaWmax As Double = 80                       'temperatura massima acqua [°C]
    Dim mVol As Double                                  'volume accumulo inerziale [l]

    ''' <summary>
    ''' Units are treated as equal: CalcPhi and Curva give each one a 1/mNrUnit share of the nominal
    ''' powers.
    ''' </summary>
    Dim mNrUnit As Integer = 1                          'numero Unità [-]
    ''' <summary>
    ''' Filled only by CalcQcgIn2; the tabulated path leaves these values as they were.
    ''' </summary>
    Dim mNrFunz(12) As Integer                          'numero Unità in funzione nel mese [-]
    ''' <summary>
    ''' CalcQcgIn2 compares this with 1 and CalcXcg compares it with 0 to choose the storage branch.
    ''' </summary>
    Dim mBaccInerz As Byte                              'cogeneratore con accumulo
    Dim mEtaEl, mEtaTer As Double                       'rendimenti elettrico e termico
    ''' <summary>
    ''' References that weigh mEtaEl and mEtaTer when CalcQin splits the fuel input between
    ''' electricity and heat.
    ''' </summary>
    Dim mEtaElRef As Double = 0.413, mEtaTerRef As Double = 0.9
    Public etaElRif As Double = 0.25                    'solo per fp rinnovabili e nr
    Public QelRif(12), QelRifTot As Double              'solo per fp rinnovabili e nr
    Private mFCmin As Double                                'valore minimo del fattore di carico

    ''' <summary>
    ''' Part-load curve points at load tenths 1 to 10, filled by DefGammaDelta. Curva reads index 0
    ''' as the zero-load end, and it is only written, as zero, by the Case Else branch, so otherwise
    ''' it keeps its initial zero.
    ''' </summary>
    Dim mDelta(10), mGamma(10) As Double                'parametri curva potenza parziale
    ''' <summary>
    ''' mPhiElNom is the nominal electric power; mPhiPnom is the nominal fuel power that the EtaEl
    ''' and PhiElNom setters derive from it.
    ''' </summary>
    Dim mPhiElNom, mPhiPnom As Double

    ''' <summary>
    ''' For Stirling units CalcPhi reads these as (current load tenth, previous hour's load tenth);
    ''' the constructor fills them row by row.
    ''' </summary>
    Dim fCorrTer(10, 10), fCorrEl(10, 10), fCorrP(10, 10) As Double ' fattori correttivi potenza parziale
#Region "costruttori e distruttori"
    Public Sub New(ByVal bs As Byte)
        MyBase.New(bs)
        mCatGen = enumCatGen.cogeneratore

        ' apre le curve di carico parziale (fattori correttivi per fc < 1)
        Dim cmd As New OleDbCommand("SELECT * FROM fCorrCogen WHERE tipo='ter' ORDER BY fc", modIO.connLeto)
        Dim rec As OleDbDataReader = cmd.ExecuteReader()
        Dim i, j As Integer
        i = 0
        Do While rec.Read
            For j = 0 To 10
                fCorrTer(i, j) = CDbl(rec.Item(j + 2))
            Next
            i += 1
        Loop
        rec.Close()
        ' The same command is reused with new text, and the previous reader is closed before the
        ' next ExecuteReader on the shared connection.
        cmd.CommandText = "SELECT * FROM fCorrCogen WHERE tipo='el' ORDER BY fc"
        rec = cmd.ExecuteReader
        i = 0
        Do While rec.Read
            For j = 0 To 10
                fCorrEl(i, j) = CDbl(rec.Item(j + 2))
            Next
            i += 1
        Loop
        rec.Close()
        cmd.CommandText = "SELECT * FROM fCorrCogen WHERE tipo='p' ORDER BY fc"
        rec = cmd.ExecuteReader
        i = 0
        Do While rec.Read
            For j = 0 To 10
                fCorrP(i, j) = CDbl(rec.Item(j + 2))
            Next
            i += 1
        Loop
        rec.Close()
        etaRif = 0.55
    End Sub

#End Region
#Region "subroutine di inout su access"
    ''' <summary>
    ''' Delete, then insert the key, then update the values, which leaves one row per plant,
    ''' generator and service. A failing delete is taken as a missing table, which is then created.
    ''' Numbers pass through ZenvozoUtil.VirgPunto before going into the SQL text.
    ''' </summary>
    Public Overrides Sub Salva(ByRef cnn As OleDb.OleDbConnection, IDimp As Integer, IDgen As Integer)
        Dim newcmd As OleDbCommand
        ' The base class saves its common fields first; only the cogenerator fields go into the
        ' cogen table.
        MyBase.Salva(cnn, IDimp, IDgen)
        ' elimina eventuali record preesistenti in tabella
        newcmd = New OleDbCommand("DELETE FROM cogen WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio, cnn)
        Try
            newcmd.ExecuteNonQuery()
        Catch ex As Exception
            ' After the table is created, execution falls through to the INSERT, so the first save
            ' on a new database still writes the row.
            CreaTabella(cnn)
        End Try
        ' scrive record nella tabella
        newcmd.CommandText = "INSERT INTO cogen (IDimp,ID,bServizio) VALUES (" _
                            & IDimp & "," _
                            & IDgen & "," _
                            & mBservizio & ")"
        newcmd.ExecuteNonQuery()
        ' The key row inserted just above is matched by the same three-part WHERE, so only that
        ' row receives the values.
        newcmd.CommandText = "UPDATE cogen SET " _
                            & "etaEl=" & ZenvozoUtil.VirgPunto(mEtaEl.ToString) & "," _
                            & "etaTer=" & ZenvozoUtil.VirgPunto(mEtaTer.ToString) & "," _
                            & "PhiEl=" & ZenvozoUtil.VirgPunto(mPhiElNom.ToString) & "," _
                            & "nrUnit=" & mNrUnit & "," _
                            & "bAccInerz=" & mBaccInerz & "," _
                            & "vol=" & ZenvozoUtil.VirgPunto(mVol.ToString) & "," _
                            & "thetaWmax=" & ZenvozoUtil.VirgPunto(mThetaWmax.ToString) & "," _
                            & "Waux=" & ZenvozoUtil.VirgPunto(mWaux.ToString) & "," _
                             & "FCmin=" & ZenvozoUtil.VirgPunto(mFCmin.ToString) _
                            & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        newcmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Reads the base fields first, then this generator's row from cogen. If the query on bServizio
    ''' fails, it is retried with a column named bServ. When no row matches, the fields keep their
    ''' current values. CalcQin runs at the end, so the monthly results always reflect what was
    ''' loaded.
    ''' </summary>
    Public Overrides Sub Apri(ByRef cnn As OleDb.OleDbConnection, IDimp As Integer, IDgen As Integer)
        Dim newcmd As OleDbCommand
        Dim rec As OleDbDataReader
        MyBase.Apri(cnn, IDimp, IDgen)
        ' apre record nella tabella
        newcmd = New OleDbCommand("Select * FROM cogen WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio = " & mBservizio, cnn)
        Try
            rec = newcmd.ExecuteReader
        Catch ex As Exception
            newcmd.CommandText = "SELECT * FROM cogen WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
            rec = newcmd.ExecuteReader
        End Try
        If rec.HasRows Then
            rec.Read()
            mEtaEl = rec("etaEl")
            mEtaTer = rec("etaTer")
            mPhiElNom = rec("PhiEl")
            mNrUnit = rec("nrUnit")
            mBaccInerz = rec("bAccInerz")
            mVol = rec("vol")
            mThetaWmax = rec("thetaWmax")
            mWaux = rec("Waux")
            mFCmin = rec("FCmin")
        End If
        rec.Close()
        CalcQin()
    End Sub
    ''' <summary>
    ''' Creates cogen with every column the Salva UPDATE writes; any error, such as the table
    ''' already existing, is swallowed.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDbConnection)

        Dim stringac As String = "CREATE TABLE cogen (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        etaEl DOUBLE DEFAULT 0,
        etaTer DOUBLE DEFAULT 0,
        PhiEl DOUBLE DEFAULT 0,
        nrUnit INTEGER DEFAULT 0,
        bAccInerz BYTE DEFAULT 0,
        vol DOUBLE DEFAULT 0,
        thetaWmax DOUBLE DEFAULT 0,
        Waux DOUBLE DEFAULT 0,
        FCmin DOUBLE DEFAULT 0,
        bServizio BYTE DEFAULT 0)"
        Dim cmd As New OleDbCommand(stringac, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' SQLite counterpart of the OleDb Salva, with the same delete, insert and update steps; a
    ''' failing delete likewise calls the SQLite CreaTabella before the insert.
    ''' </summary>
    Public Overrides Sub Salva(ByRef cnn As SQLiteConnection, IDimp As Integer, IDgen As Integer)
        Dim newcmd As SQLiteCommand
        MyBase.Salva(cnn, IDimp, IDgen)
        ' elimina eventuali record preesistenti in tabella
        newcmd = New SQLiteCommand("DELETE FROM cogen WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio, cnn)
        Try
            newcmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try
        ' scrive record nella tabella
        newcmd.CommandText = "INSERT INTO cogen (IDimp,ID,bServizio) VALUES (" _
                            & IDimp & "," _
                            & IDgen & "," _
                            & mBservizio & ")"
        newcmd.ExecuteNonQuery()
        newcmd.CommandText = "UPDATE cogen SET " _
                            & "etaEl=" & ZenvozoUtil.VirgPunto(mEtaEl.ToString) & "," _
                            & "etaTer=" & ZenvozoUtil.VirgPunto(mEtaTer.ToString) & "," _
                            & "PhiEl=" & ZenvozoUtil.VirgPunto(mPhiElNom.ToString) & "," _
                            & "nrUnit=" & mNrUnit & "," _
                            & "bAccInerz=" & mBaccInerz & "," _
                            & "vol=" & ZenvozoUtil.VirgPunto(mVol.ToString) & "," _
                            & "thetaWmax=" & ZenvozoUtil.VirgPunto(mThetaWmax.ToString) & "," _
                            & "Waux=" & ZenvozoUtil.VirgPunto(mWaux.ToString) & "," _
                            & "FCmin=" & ZenvozoUtil.VirgPunto(mFCmin.ToString) _
                            & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        newcmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' SQLite counterpart of Apri: the same query, bServ fallback, field reads and final CalcQin.
    ''' </summary>
    Public Overrides Sub Apri(ByRef cnn As SQLiteConnection, IDimp As Integer, IDgen As Integer)
        Dim newcmd As SQLiteCommand
        Dim rec As SQLiteDataReader
        MyBase.Apri(cnn, IDimp, IDgen)
        ' apre record nella tabella
        newcmd = New SQLiteCommand("Select * FROM cogen WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio = " & mBservizio, cnn)
        Try
            rec = newcmd.ExecuteReader
        Catch ex As Exception
            newcmd.CommandText = "SELECT * FROM cogen WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
            rec = newcmd.ExecuteReader
        End Try
        If rec.HasRows Then
            rec.Read()
            mEtaEl = rec("etaEl")
            mEtaTer = rec("etaTer")
            mPhiElNom = rec("PhiEl")
            mNrUnit = rec("nrUnit")
            mBaccInerz = rec("bAccInerz")
            mVol = rec("vol")
            mThetaWmax = rec("thetaWmax")
            mWaux = rec("Waux")
            mFCmin = rec("FCmin")
        End If
        rec.Close()
        CalcQin()
    End Sub
    ''' <summary>
    ''' Same schema as the OleDb CreaTabella, run on SQLite; errors are ignored.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As SQLiteConnection)

        Dim stringac As String = "CREATE TABLE cogen (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        etaEl DOUBLE DEFAULT 0,
        etaTer DOUBLE DEFAULT 0,
        PhiEl DOUBLE DEFAULT 0,
        nrUnit INTEGER DEFAULT 0,
        bAccInerz BYTE DEFAULT 0,
        vol DOUBLE DEFAULT 0,
        thetaWmax DOUBLE DEFAULT 0,
        Waux DOUBLE DEFAULT 0,
        FCmin DOUBLE DEFAULT 0,
        bServizio BYTE DEFAULT 0)"
        Dim cmd As New SQLiteCommand(stringac, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' After the base fills QinRif, the reference electric output is the input times etaElRif.
    ''' Example: QinRif 1000 kWh and etaElRif 0.25 give QelRif 250 kWh. QelRifTot is reset before
    ''' the yearly sum, so repeated calls do not accumulate.
    ''' </summary>
    Public Overrides Sub CalcQinRif()
        MyBase.CalcQinRif()
        QelRifTot = 0
        For i = 1 To 12
            QelRif(i) = QinRif(i) * etaElRif
            QelRifTot += QelRif(i)
        Next
    End Sub

#Region "proprietà"
    ''' <summary>
    ''' Copies the configuration through the public setters, so their side effects apply to the
    ''' copy. EtaEl and EtaTer are set while the copy's PhiElNom is still 0; PhiElNom then
    ''' recomputes mPhiPnom and mPhiPn from both. The second TipoGen assignment resets mFCmin, and
    ''' FCmin then restores it from the source. Computed monthly results are not copied; they come
    ''' from calling CalcQin on the clone.
    ''' </summary>
    Public Function Clone() As ClsCogeneratore
        Dim cog As New ClsCogeneratore(mBservizio)
        With cog
            .descr = descr
            .Anno = mAnno
            .catasto = catasto
            .TipoCalc = mTipoCalc
            .TipoGen = mTipoGen
            .ThetaAcs = mThetaAcs
            .TipoCalc = mTipoCalc
            .EtaEl = mEtaEl
            .EtaTer = mEtaTer
            .PhiElNom = mPhiElNom
            .NrUnit = mNrUnit
            .BaccInerz = mBaccInerz
            .Vol = mVol
            .ThetaWmax = mThetaWmax
            For i = 1 To 12
                .ThetaWr(i) = mThetaWr(i)
                .Qout(i) = mQout(i)
            Next
            .IndCombust = mIndCombust
            .Waux = mWaux
            .TipoGen = mTipoGen
            .FCmin = mFCmin
        End With
        Return cog
    End Function

    ''' <summary>
    ''' Electric share of the fuel input, valid once CalcQin has run; AlphaQ is its complement.
    ''' </summary>
    Public ReadOnly Property AlphaW As Double
        Get
            AlphaW = mAlphaW
        End Get
    End Property
    Public ReadOnly Property AlphaQ As Double
        Get
            AlphaQ = mAlphaQ
        End Get
    End Property
    ''' <summary>
    ''' Primary factors credited to exported electricity, as set at the end of CalcQin.
    ''' </summary>
    Public ReadOnly Property FpNrenExp As Double
        Get
            FpNrenExp = mFpNrenExp
        End Get
    End Property
    Public ReadOnly Property FpRenExp As Double
        Get
            FpRenExp = mFpRenExp
        End Get
    End Property
    ''' <summary>
    ''' The TipoGen setter also overwrites this value, so set it after TipoGen.
    ''' </summary>
    Public Property FCmin As Double
        Get
            FCmin = mFCmin
        End Get
        Set(value As Double)
            mFCmin = value
        End Set
    End Property

    Public ReadOnly Property QterTot As Double
        Get
            QterTot = mQterTot
        End Get
    End Property
    Public ReadOnly Property QelTot As Double
        Get
            QelTot = mQelTot
        End Get
    End Property

    Public Property NrUnit As Integer
        Get
            Return mNrUnit
        End Get
        Set(ByVal Value As Integer)
            mNrUnit = Value
        End Set
    End Property
    ''' <summary>
    ''' Default indexed property: obj(m) reads or writes the number of units running in month m,
    ''' which CalcQcgIn2 sets.
    ''' </summary>
    Default Public Property NrFunz(Index As Integer) As Integer
        Get
            Return mNrFunz(Index)
        End Get
        Set(ByVal Value As Integer)
            mNrFunz(Index) = Value
        End Set
    End Property

    Public Property BaccInerz As Byte
        Get
            Return mBaccInerz
        End Get
        Set(ByVal Value As Byte)
            mBaccInerz = Value
        End Set
    End Property
    ''' <summary>
    ''' This and the other monthly read-only properties return values from the last CalcQin, indexed
    ''' by month 1 to 12.
    ''' </summary>
    Public ReadOnly Property BetaHW(Index As Integer) As Double
        Get
            Return mBetaHW(Index)
        End Get
    End Property
    Public ReadOnly Property Alpha(Index As Integer) As Double
        Get
            Return mAlpha(Index)
        End Get
    End Property
    Public ReadOnly Property Xcg(Index As Integer) As Double
        Get
            Return mXcg(Index)
        End Get
    End Property
    Public ReadOnly Property Qter(Index As Integer) As Double
        Get
            Return mQter(Index)
        End Get
    End Property
    Public ReadOnly Property Qel(Index As Integer) As Double
        Get
            Return mQel(Index)
        End Get
    End Property
    Public ReadOnly Property QcgElIn(Index As Integer) As Double
        Get
            Return mQcgElIn(Index)
        End Get
    End Property
    Public ReadOnly Property QcgIn(Index As Integer) As Double
        Get
            Return mQcgIn(Index)
        End Get
    End Property
    Public ReadOnly Property QcgElInTot As Double
        Get
            Return mQcgElInTot
        End Get
    End Property
    Public ReadOnly Property QcgInTot As Double
        Get
            Return mQcgInTot
        End Get
    End Property

    Public Property Vol As Double
        Get
            Return mVol
        End Get
        Set(ByVal Value As Double)
            mVol = Value
        End Set
    End Property

    ''' <summary>
    ''' Nominal fuel power; only the EtaEl and PhiElNom setters derive it.
    ''' </summary>
    Public ReadOnly Property PhiPnom As Double
        Get
            Return mPhiPnom
        End Get
    End Property

    ''' <summary>
    ''' The electric power gives the fuel power as PhiElNom / EtaEl and the thermal power mPhiPn as
    ''' that times EtaTer. Example: 50 kW at EtaEl 0.3 gives 166.7 kW of fuel, and at EtaTer 0.6
    ''' gives 100 kW thermal. A zero EtaEl sets both to 0, which makes CalcQcgIn2 exit without
    ''' computing.
    ''' </summary>
    Public Property PhiElNom As Double
        Get
            Return mPhiElNom
        End Get
        Set(ByVal Value As Double)
            mPhiElNom = Value
            If mEtaEl = 0 Then
                mPhiPnom = 0
                mPhiPn = 0
            Else
                mPhiPnom = mPhiElNom / mEtaEl
                mPhiPn = mPhiPnom * mEtaTer
            End If

        End Set
    End Property

    'rendimento medio stagionale
    Public Property EtaEl As Double
        Get
            Return mEtaEl
        End Get
        Set(ByVal Value As Double)
            mEtaEl = Value
            If mEtaEl = 0 Then
                mPhiPnom = 0
                mPhiPn = 0
            Else
                mPhiPnom = mPhiElNom / mEtaEl
                mPhiPn = mPhiPnom * mEtaTer
            End If
        End Set
    End Property
    ''' <summary>
    ''' Only rescales mPhiPn from the current fuel power; a zero value needs no guard because it is
    ''' a multiplication.
    ''' </summary>
    Public Property EtaTer As Double
        Get
            Return mEtaTer
        End Get
        Set(ByVal Value As Double)
            mEtaTer = Value
            mPhiPn = mPhiPnom * mEtaTer
        End Set
    End Property


    ''' <summary>
    ''' The type fixes the minimum load factor (0.2 for engine units, 0.1 otherwise), reloads the
    ''' part-load curves, and forces a single unit for Stirling, overwriting any earlier FCmin or
    ''' NrUnit.
    ''' </summary>
    Public Overrides Property TipoGen As Byte
        Get
            Return mTipoGen
        End Get
        Set(ByVal Value As Byte)
            mTipoGen = Value
            If mTipoGen = enumGen.cogenMotore Then
                mFCmin = 0.2
            Else
                mFCmin = 0.1
            End If
            DefGammaDelta()
            'se stirling il numero di unità è 1
            If mTipoGen = enumGen.stirling Then mNrUnit = 1
        End Set
    End Property

    ''' <summary>
    ''' Loads the delta and gamma curves that Curva uses for the current type. Any other type gets
    ''' all zeros, so Curva's delta and gamma are 0 at every load.
    ''' </summary>
    Private Sub DefGammaDelta()
        Select Case mTipoGen
            Case enumGen.cogenFC, enumGen.stirling
                mDelta(1) = 0.317
                mDelta(2) = 0.486
                mDelta(3) = 0.592
                mDelta(4) = 0.664
                mDelta(5) = 0.716
                mDelta(6) = 0.774
                mDelta(7) = 0.832
                mDelta(8) = 0.881
                mDelta(9) = 0.929
                mDelta(10) = 1

                mGamma(1) = 0.981
                mGamma(2) = 0.983
                mGamma(3) = 0.986
                mGamma(4) = 0.988
                mGamma(5) = 0.991
                mGamma(6) = 0.991
                mGamma(7) = 0.992
                mGamma(8) = 1
                mGamma(9) = 1.011
                mGamma(10) = 1
            Case enumGen.cogenMotore
                ' Engine units are 0 at load 0.1 as well as at 0, so below that tenth the curve
                ' interpolates between two zeros.
                mDelta(1) = 0
                mDelta(2) = 0.694
                mDelta(3) = 0.789
                mDelta(4) = 0.83
                mDelta(5) = 0.843
                mDelta(6) = 0.86
                mDelta(7) = 0.876
                mDelta(8) = 0.881
                mDelta(9) = 0.929
                mDelta(10) = 1

                mGamma(1) = 0
                mGamma(2) = 0.831
                mGamma(3) = 0.881
                mGamma(4) = 0.931
                mGamma(5) = 0.981
                mGamma(6) = 0.983
                mGamma(7) = 0.986
                mGamma(8) = 0.988
                mGamma(9) = 0.991
                mGamma(10) = 1

            Case Else
                For i = 0 To 10
                    mDelta(i) = 0
                    mGamma(i) = 0
                Next
        End Select
    End Sub

#End Region
    ''' <summary>
    ''' Electric and thermal shares of the fuel input; CalcQin sets them so that they sum to 1.
    ''' </summary>
    Dim mAlphaW, mAlphaQ As Double
    ''' <summary>
    ''' Primary energy factors attributed to exported electricity, per unit of total fuel input.
    ''' </summary>
    Dim mFpRenExp, mFpNrenExp As Double
    ''' <summary>
    ''' Order matters here. CalcAlpha supplies mAlpha to both the tabulated and the hourly paths,
    ''' and CalcQaux must fill mQaux before self-consumption offsets it.
    ''' </summary>
    Public Overrides Sub CalcQin()
        ' calcola assorbimento mensile con CTI 14300
        CalcAlpha()
        If mTipoCalc = enumCalcGen.noCti Then
            CalcQcgIn2()
        Else
            CalcQcgIn1()
        End If
        ' calcolo Qaux
        CalcQaux()

        ' Share of the fuel input charged to electricity, weighing each efficiency against its
        ' reference (0.413 electric, 0.9 thermal). Example: etaEl 0.3 and etaTer 0.6 give 0.726 /
        ' (0.726 + 0.667) ≈ 0.521, so AlphaQ ≈ 0.479. With both efficiencies at 0 there is no fuel to share.
        mAlphaW = If(mEtaEl + mEtaTer = 0, 0, (mEtaEl / mEtaElRef) / (mEtaEl / mEtaElRef + mEtaTer / mEtaTerRef))
        mAlphaQ = 1 - mAlphaW

        For i = 1 To 12
            ' elettrica auto prodotta  usata per Qaux
            If mQel(i) - mQaux(i) > 0 Then
                mQel(i) -= mQaux(i)
                mQaux(i) = 0
            Else
                mQaux(i) -= mQel(i)
                mQel(i) = 0
            End If

            ' energia in ingresso alloggio e componenti dell'impianto
            mQin(i) = mQcgIn(i) * mAlphaQ
            mQcgElIn(i) = mQcgIn(i) * mAlphaW
        Next
        ' energia generatore
        ' ancora da valutare quando Qaux è esterno al generatore
        ' attualmente Qaux viene considerato sempre allïo
        ' l'energia elettrica prodotta è conteggiata nell'ingresso alloggio
        ' quella usata dallïo non produce perdite quindi il rendim alloggio è sempre 1
        ' E' taggato dalla frazione di energia elettrica interna
        mQoutTot = 0 : mQinTot = 0 : mQresTot = 0 : mQelTot = 0 : mQterTot = 0 : mQpRenTot = 0 : mQpNrenTot = 0 : mQauxTot = 0 : mQcgElInTot = 0 : mQcgInTot = 0
        For i = 1 To 12
            mQoutTot += mQout(i)
            mQinTot += mQin(i)
            mQresTot += mQres(i)
            mQelTot += mQel(i)
            mQterTot += mQter(i)
            mQauxTot += mQaux(i)
            mQcgElInTot += mQcgElIn(i)
            mQcgInTot += mQcgIn(i)
            ' Auxiliary electricity left after self-consumption is weighted by fPnr(0) and fPr(0),
            ' the factors at index 0.
            mQpNren(i) = mQin(i) * mFpNren + mQaux(i) * fPnr(0)
            mQpRen(i) = mQin(i) * mFpRen + mQaux(i) * fPr(0)
            mQpRenTot += mQpRen(i)
            mQpNrenTot += mQpNren(i)
        Next
        ' The export factors scale the electric share of each primary factor by the electricity
        ' produced per unit of fuel; with no fuel input they are 0. Example: QelTot 4000, AlphaW
        ' 0.5 and QcgInTot 10000 give 0.2 times mFpNren.
        If mQcgInTot = 0 Then
            mFpNrenExp = 0
            mFpRenExp = 0
        Else
            mFpNrenExp = mQelTot * mFpNren * mAlphaW / mQcgInTot
            mFpRenExp = mQelTot * mFpRen * mAlphaW / mQcgInTot
        End If
        ' rendimento cogeneratore
        If mQinTot = 0 Then
            mEta = 0
        Else
            mEta = (mQoutTot - mQresTot + (fPr(0) + fPnr(0)) * mQelTot) / (mQcgInTot + (fPr(0) + fPnr(0)) * mQauxTot)
        End If
        CalcQHW()
    End Sub
    ''' <summary>
    ''' Hourly method: each month's daily demand is spread over 24 hours in proportion to the hourly
    ''' temperature gaps from Prog.Clima.TempOraCG. Each hour goes through CalcPhi, and the hourly
    ''' thermal, electric and fuel powers are multiplied by the month's days. With storage, the
    ''' alpha share uses the monthly average load instead. The method exits when mPhiPn is 0,
    ''' leaving the arrays as they were.
    ''' </summary>
    Private Sub CalcQcgIn2()
        Dim DeltaTes, FC, FC1 As Double
        Dim deltaT(24) As Double
        Dim sumDelta As Double
        Dim phi(3) As Double
        Dim phiR As Double
        If mPhiPn = 0 Then Exit Sub
        For m = 1 To 12
            ' calcola deltaTes
            If mBservizio = enumServ.risc Then
                If Prog.Clima.Risc(m) > 0 Then
                    DeltaTes = mQout(m) / Prog.Clima.Risc(m)
                Else
                    DeltaTes = 0
                End If
            Else
                DeltaTes = mQout(m) / GiorniMese(m)
            End If
            ' inizializza valori ad ogni mese
            mQter(m) = 0 : mQel(m) = 0 : mQcgIn(m) = 0 : mQres(m) = 0
            'calcola fattore di carico medio mensile
            If mBservizio = enumServ.risc Then
                If Prog.Clima.Risc(m) = 0 Then
                    mFC(m) = 0
                Else
                    mFC(m) = mQout(m) / (mPhiPn * 24 * Prog.Clima.Risc(m))
                End If
            Else
                mFC(m) = mQout(m) / (mPhiPn * 24 * GiorniMese(m))
            End If
            ' Running units: CInt rounds FC times NrUnit, the result is capped one below NrUnit,
            ' and one more unit is added when the leftover load fraction exceeds FCmin. Example: 3
            ' units at FC 0.4 give CInt(1.2)=1 with a leftover of 0.2, above FCmin 0.1, so 2.
            mNrFunz(m) = CInt(mFC(m) * mNrUnit)
            If mNrFunz(m) >= mNrUnit Then mNrFunz(m) = mNrUnit - 1
            If (mNrUnit * mPhiPn * mFC(m) - mNrFunz(m) * mPhiPn) / mPhiPn > mFCmin Then
                mNrFunz(m) += 1
            End If
            ' caso senza accumulo inerziale: inverno e mezze stagioni
            sumDelta = 0
            ' deltaT is 17 minus the hourly temperature in heating months, or the hourly
            ' temperature minus 23 otherwise. Negatives are set to 0, so only hours with a
            ' positive gap receive load.
            For h = 1 To 24
                If Prog.Clima.Risc(m) > 0 Then
                    deltaT(h) = 17 - Prog.Clima.TempOraCG(h, m)
                Else
                    deltaT(h) = Prog.Clima.TempOraCG(h, m) - 23
                End If
                If deltaT(h) > 0 Then
                    sumDelta += deltaT(h)
                Else
                    deltaT(h) = 0
                End If
            Next h
            If mBaccInerz = 1 Then
                ' cogenerazione con accumulo inerziale
                phi = CalcPhi(mPhiPn * mFC(m), 1, 1)
                If mBservizio = enumServ.risc Then
                    mQter(m) = phi(0) * 24 * Prog.Clima.Risc(m)
                    mQel(m) = phi(1) * 24 * Prog.Clima.Risc(m)
                    mQcgIn(m) = phi(2) * 24 * Prog.Clima.Risc(m)
                Else
                    mQter(m) = phi(0) * 24 * GiorniMese(m)
                    mQel(m) = phi(1) * 24 * GiorniMese(m)
                    mQcgIn(m) = phi(2) * 24 * GiorniMese(m)
                End If

                ' A residual arises only when the average thermal output falls short of the
                ' average demand.
                If phi(0) < mPhiPn * mFC(m) Then
                    mQres(m) = mQout(m) - mQter(m)
                End If

                ' parte con funzionamento a potenza parziale (alpha<1)
                ' senza accumulo inerziale
                If mAlpha(m) < 1 Then
                    mQter(m) = mAlpha(m) * mQter(m)
                    mQel(m) = mAlpha(m) * mQel(m)
                    mQcgIn(m) = mAlpha(m) * mQcgIn(m)
                    mQres(m) = mAlpha(m) * mQres(m)
                    If sumDelta > 0 Then
                        ' FC1 carries the previous hour's unit load factor into CalcPhi for the
                        ' Stirling correction, starting at 1 for each day.
                        FC1 = 1
                        For h = 1 To 24
                            ' Hourly demand. Example: DeltaTes 240 kWh, sumDelta 120 and deltaT 5
                            ' give 10 kW for that hour; the 24 hourly values add up to DeltaTes.
                            FC = deltaT(h) * DeltaTes / sumDelta
                            phi = CalcPhi(FC, 0, FC1)
                            If mBservizio = enumServ.risc Then
                                mQter(m) += (1 - Alpha(m)) * phi(0) * Prog.Clima.Risc(m)
                                mQel(m) += (1 - Alpha(m)) * phi(1) * Prog.Clima.Risc(m)
                                mQcgIn(m) += (1 - Alpha(m)) * phi(2) * Prog.Clima.Risc(m)
                                ' Any part of the hourly demand above the delivered heat becomes
                                ' residual.
                                If phi(0) < FC Then
                                    mQres(m) += (1 - Alpha(m)) * (FC - phi(0)) * Prog.Clima.Risc(m)
                                End If
                            Else
                                mQter(m) += (1 - Alpha(m)) * phi(0) * GiorniMese(m)
                                mQel(m) += (1 - Alpha(m)) * phi(1) * GiorniMese(m)
                                mQcgIn(m) += (1 - Alpha(m)) * phi(2) * GiorniMese(m)
                                If phi(0) < FC Then
                                    mQres(m) += (1 - Alpha(m)) * (FC - phi(0)) * GiorniMese(m)
                                End If
                            End If
                            FC1 = phi(3)
                        Next
                    End If
                End If
            Else
                ' no sum delta ->no energia in uso
                If sumDelta = 0 Then
                    mQres(m) = mQout(m)
                    Continue For
                End If
                ' cogerazione senza accumulo inerziale
                FC1 = 1
                For h = 1 To 24
                    FC = deltaT(h) * DeltaTes / sumDelta
                    phi = CalcPhi(FC, 0, FC1)
                    If mBservizio = enumServ.risc Then
                        mQter(m) += phi(0) * Prog.Clima.Risc(m)
                        mQel(m) += phi(1) * Prog.Clima.Risc(m)
                        mQcgIn(m) += phi(2) * Prog.Clima.Risc(m)
                        If phi(0) < FC Then
                            mQres(m) += (FC - phi(0)) * Prog.Clima.Risc(m)
                        End If
                    Else
                        mQter(m) += phi(0) * GiorniMese(m)
                        mQel(m) += phi(1) * GiorniMese(m)
                        mQcgIn(m) += phi(2) * GiorniMese(m)
                        If phi(0) < FC Then
                            mQres(m) += (FC - phi(0)) * GiorniMese(m)
                        End If
                    End If
                    FC1 = phi(3)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Turns a requested thermal power into delivered thermal, electric and fuel power for mNrUnit
    ''' equal units. Whole units at full load come first, then the next unit's load factor FC
    ''' decides the rest. Returns {thermal, electric, fuel, FC}; callers feed FC back as FC0 for the
    ''' next hour.
    ''' </summary>
    Private Function CalcPhi(ByVal phiOut As Double, Optional alpha As Byte = 0, Optional FC0 As Double = 1) As Double()
        Dim Ter, El, P As Double
        Dim nUnit As Integer
        Dim FC As Double
        Dim phi As Double()
        If phiOut = 0 Then
            Ter = 0 : El = 0 : P = 0
        Else
            ' nUnit counts the units at full load, capped at NrUnit - 1 so the last unit always
            ' goes through the load factor. Example: PhiPn 100, 2 units and 70 kW give nUnit 1 and
            ' FC 2*(70-50)/100 = 0.4.
            nUnit = CInt(Fix(phiOut * mNrUnit / mPhiPn))
            If nUnit >= mNrUnit Then nUnit = mNrUnit - 1
            FC = mNrUnit * (phiOut - nUnit * mPhiPn / mNrUnit) / mPhiPn
            ' Below the minimum load there are two cases. With alpha 1 the demand is met in full,
            ' the electric and fuel parts are scaled from the curve at FCmin, and fuel is raised
            ' by dNrel. Otherwise the last unit stays off, FC is 0 and only the full units
            ' deliver.
            If FC < mFCmin Then
                If alpha = 1 Then
                    phi = Curva(FCmin)
                    Dim dNrel As Double = 0.005 * (phi(0) / (phiOut - nUnit * mPhiElNom / mNrUnit) - 1)
                    Ter = phiOut
                    El = nUnit * mPhiElNom / mNrUnit + (phiOut - nUnit * mPhiElNom / mNrUnit) * phi(1) / phi(0)
                    P = nUnit * mPhiPnom / mNrUnit + (phiOut - nUnit * mPhiElNom / mNrUnit) * (1 + dNrel) * phi(2) / phi(0)
                Else
                    FC = 0
                    Ter = nUnit * mPhiPn / mNrUnit
                    El = nUnit * mPhiElNom / mNrUnit
                    P = nUnit * mPhiPnom / mNrUnit
                End If
            ElseIf FC > 1 Then
                FC = 1
                nUnit = nUnit + 1
                Ter = nUnit * mPhiPn / mNrUnit
                El = nUnit * mPhiElNom / mNrUnit
                P = nUnit * mPhiPnom / mNrUnit
            Else
                ' Normal range: the full units plus the curve at FC. phi(0) is added to thermal
                ' and phi(1) to electric, following the order Curva returns.
                phi = Curva(FC)
                Ter = nUnit * mPhiPn / mNrUnit + phi(0)
                El = nUnit * mPhiElNom / mNrUnit + phi(1)
                P = nUnit * mPhiPnom / mNrUnit + phi(2)
                nUnit += 1
            End If
            ' For Stirling units a rising load is corrected with the tables read in the
            ' constructor. They are indexed by CInt of ten times the current and previous FC,
            ' capped at 10. Example: FC 0.43 after 1 gets no correction; FC 0.6 after 0.2 uses
            ' index (6, 2).
            If (mTipoGen = enumGen.stirling) Then
                If FC > FC0 Then
                    Dim i1 As Integer = CInt(FC * 10)
                    If i1 > 10 Then i1 = 10
                    Dim i2 As Integer = CInt(FC0 * 10)
                    If i2 > 10 Then i2 = 10
                    Ter = Ter * fCorrTer(i1, i2)
                    El = El * fCorrEl(i1, i2)
                    P = P * fCorrP(i1, i2)
                End If
            End If
        End If
        Return {Ter, El, P, FC}
    End Function

    ''' <summary>
    ''' Part-load curve for one unit at load FC. Delta and gamma are interpolated between the
    ''' tabulated tenths around FC. The first returned value is gamma*delta*(PhiElNom+PhiPn)/NrUnit
    ''' minus FC*PhiElNom/NrUnit, the second is FC*PhiElNom/NrUnit, and the third is
    ''' delta*PhiPnom/NrUnit. At FC 1 or more no tenth matches, so delta and gamma stay 0; with
    ''' EtaEl 0 the first and third values stay 0.
    ''' </summary>
    Private Function Curva(ByVal FC As Double) As Double()
        Dim Ter, El, P As Double
        Dim delta As Double
        Dim gamma As Double
        For i = 1 To 10
            ' The first tenth above FC picks the interval; for example, FC 0.45 uses points 4 and
            ' 5.
            If FC < i / 10 Then
                delta = Interp(FC, (i - 1) / 10, i / 10, mDelta(i - 1), mDelta(i))
                gamma = Interp(FC, (i - 1) / 10, i / 10, mGamma(i - 1), mGamma(i))
                Exit For
            End If
        Next
        Ter = FC * mPhiElNom / mNrUnit
        If mEtaEl > 0 Then
            P = delta * mPhiPnom / mNrUnit
            El = gamma * delta * (mPhiElNom + PhiPn) / mNrUnit - Ter
        End If
        Return {El, Ter, P}
    End Function
    ''' <summary>
    ''' Tabulated method: the covered share Xcg of the monthly demand is the thermal output, fuel
    ''' follows from EtaTer, electricity from EtaEl, and the rest is residual. Example: Qout 1000,
    ''' Xcg 0.855, EtaTer 0.6 and EtaEl 0.3 give Qter 855, QcgIn 1425, Qel 427.5 and Qres 145.
    ''' </summary>
    Private Sub CalcQcgIn1()
        'calcolo rendimento part load
        CalcXcg()
        'calcola energia
        For m = 1 To 12
            mQter(m) = mXcg(m) * mQout(m)
            If mEtaTer = 0 Then
                mQcgIn(m) = 0
            Else
                mQcgIn(m) = mQter(m) / mEtaTer
            End If
            mQel(m) = mQcgIn(m) * mEtaEl
            mQres(m) = mQout(m) * (1 - mXcg(m))
        Next
    End Sub

    ''' <summary>
    ''' For each month, compares the heat the storage can hold with the daily heat asked of it,
    ''' giving mAlpha, the share of operation through the storage. The mBservizio cases select a
    ''' demand based on heating days, on calendar days, or a mix of both, capped at 3 or 4 times
    ''' mPhiPn.
    ''' </summary>
    Private Sub CalcAlpha()
        'frazione di lavoro funzionamento in accumulo
        'calcola il calore richiesto al cogeneratore  
        ' modalità di calore richiesto al cogeneratore
        '25% del fabbisogno invernale per acs & riscaldamento
        '29% del fabbisogno estivo
        'non può superare 4 volte la potenza a pieno carico al mese né essere oltre metà Pn in 1 ora
        ' 11/08/2016 non può essere oltre metà Pn in 1 ora  : switch a 3 P n
        For m = 1 To 12
            Select Case mBservizio
                Case 0
                    If Prog.Clima.Risc(m) > 0 Then
                        mQsDes(m) = 0.25 * mQout(m) / Prog.Clima.Risc(m)
                    Else
                        mQsDes(m) = 0
                    End If
                    If mQsDes(m) > 3 * mPhiPn Then mQsDes(m) = 3 * mPhiPn
                Case 1
                    mQsDes(m) = 0.29 * (mQout(m) - mQHout(m)) / GiorniMese(m)
                    If mQsDes(m) > 4 * mPhiPn Then mQsDes(m) = 4 * mPhiPn
                Case 2
                    If Prog.Clima.Risc(m) > 0 Then
                        mQsDes(m) = 0.25 * mQHout(m) / Prog.Clima.Risc(m) + 0.29 * (mQout(m) - mQHout(m)) / GiorniMese(m)
                        If mQsDes(m) > 3 * mPhiPn Then mQsDes(m) = 3 * mPhiPn
                    Else
                        mQsDes(m) = 0.29 * (mQout(m) - mQHout(m)) / GiorniMese(m)
                        If mQsDes(m) > 4 * mPhiPn Then mQsDes(m) = 4 * mPhiPn
                    End If
            End Select

            'salto termico max TwMax-Tr
            mQs(m) = cw * mVol * (mThetaWmax - mThetaWr(m)) / 3600
            ' mQsDes può essere 0
            ' per non fare errore aggiungo if..else
            ' 05/12/2014
            If mQsDes(m) = 0 Then
                mAlpha(m) = 0
            Else
                ' frazione del giorno in cui funziona il cogeneratore con accumulo inerziale E<=1
                mAlpha(m) = mQs(m) / mQsDes(m)
            End If

        Next
    End Sub
    ''' <summary>
    ''' mBetaHW is the full-load thermal energy available in the period over the demand, and mFC is
    ''' its inverse. A beta up to 0.6 means the unit cannot cover the demand, so Xcg equals beta.
    ''' Above 1 the tables give PiFC, the share covered without storage by unit count, while with
    ''' storage the share is 1. Beyond 9, or below 0, both are 0.
    ''' </summary>
    Private Sub CalcXcg()
        ' NOTA: a meno di errori di stampa alcune tabelle hanno errori
        Dim PiFC As Double
        Dim XcgRet As Double
        For m = 1 To 12
            ' aggiunta 15/11/2016 : no funzionamento al minimo
            If mQout(m) = 0 Then
                mBetaHW(m) = 0
            Else
                If mBservizio = enumServ.risc Then
                    mBetaHW(m) = 24 * Prog.Clima.Risc(m) * mPhiPn / mQout(m)
                Else
                    mBetaHW(m) = 24 * GiorniMese(m) * mPhiPn / mQout(m)
                End If
            End If
            ' aggiunta 15/11/2016 : no funzionamento al minimo
            If mBetaHW(m) = 0 Then
                mFC(m) = 0
            Else
                mFC(m) = 1 / mBetaHW(m)
            End If
            ' Select Case takes the first matching range, so a boundary value such as exactly 1
            ' falls into the 0.95 To 1 range.
            Select Case mBetaHW(m)

                Case 0 To 0.6
                    PiFC = mBetaHW(m) : XcgRet = mBetaHW(m)
                Case 0.6 To 0.625
                    Select Case mNrUnit
                        Case 1 : PiFC = 0.6
                        Case 2 : PiFC = 0.6
                        Case Else : PiFC = mBetaHW(m)
                    End Select
                    XcgRet = mBetaHW(m)
                Case 0.625 To 0.65
                    Select Case mNrUnit
                        Case 1 : PiFC = 0.605
                        Case 2 : PiFC = 0.609
                        Case Else : PiFC = mBetaHW(m)
                    End Select
                    XcgRet = mBetaHW(m)
                Case 0.65 To 0.7
                    Select Case mNrUnit
                        Case 1 : PiFC = 0.61
                        Case 2 : PiFC = 0.615
                        Case Else : PiFC = mBetaHW(m)
                    End Select
                    XcgRet = mBetaHW(m)
                Case 0.7 To 0.75
                    Select Case mNrUnit
                        Case 1 : PiFC = 0.615
                        Case 2 : PiFC = 0.62
                        Case Else : PiFC = mBetaHW(m)
                    End Select
                    XcgRet = mBetaHW(m)
                Case 0.75 To 0.8
                    Select Case mNrUnit
                        Case 1 : PiFC = 0.62
                        Case 2 : PiFC = 0.625
                        Case Else : PiFC = mBetaHW(m)
                    End Select
                    XcgRet = mBetaHW(m)
                Case 0.8 To 0.9
                    Select Case mNrUnit
                        Case 1 : PiFC = 0.609
                        Case 2 : PiFC = 0.63
                        Case Else : PiFC = mBetaHW(m)
                    End Select
                    XcgRet = mBetaHW(m)
                Case 0.9 To 0.95
                    Select Case mNrUnit
                        Case 1 : PiFC = 0.597
                        Case 2 : PiFC = 0.64
                        Case Else : PiFC = mBetaHW(m)
                    End Select
                    XcgRet = mBetaHW(m)
                Case 0.95 To 1
                    Select Case mNrUnit
                        Case 1 : PiFC = 0.48
                        Case 2 : PiFC = 0.65
                        Case Else : PiFC = mBetaHW(m)
                    End Select
                    XcgRet = mBetaHW(m)
                Case 1 To 1.25
                    Select Case mNrUnit
                        Case 1 : PiFC = 0.285
                        Case 2 : PiFC = 0.7
                        Case Else : PiFC = 0.744
                    End Select
                    XcgRet = 1
                Case 1.25 To 1.5
                    Select Case mNrUnit
                        Case 1 : PiFC = 0.242
                        Case 2 : PiFC = 0.71
                        Case Else : PiFC = 0.751
                    End Select
                    XcgRet = 1
                Case 1.5 To 1.75
                    Select Case mNrUnit
                        Case 1 : PiFC = 0.198
                        Case 2 : PiFC = 0.72
                        Case Else : PiFC = 0.757
                    End Select
                    XcgRet = 1
                Case 1.75 To 2
                    Select Case mNrUnit
                        Case 1 : PiFC = 0.165
                        Case 2 : PiFC = 0.6
                        Case Else : PiFC = 0.764
                    End Select
                    XcgRet = 1
                Case 2 To 2.5
                    Select Case mNrUnit
                        Case 1 : PiFC = 0.09
                        Case 2 : PiFC = 0.5
                        Case Else : PiFC = 0.77
                    End Select
                    XcgRet = 1
                Case 2.5 To 3
                    Select Case mNrUnit
                        Case 1 : PiFC = 0
                        Case 2 : PiFC = 0.4
                        Case Else : PiFC = 0.731
                    End Select
                    XcgRet = 1
                Case 3 To 4
                    Select Case mNrUnit
                        Case 1 : PiFC = 0
                        Case 2 : PiFC = 0.3
                        Case Else : PiFC = 0.693
                    End Select
                    XcgRet = 1
                Case 4 To 5
                    Select Case mNrUnit
                        Case 1 : PiFC = 0
                        Case 2 : PiFC = 0.263
                        Case Else : PiFC = 0.654
                    End Select
                    XcgRet = 1
                Case 5 To 6
                    Select Case mNrUnit
                        Case 1 : PiFC = 0
                        Case 2 : PiFC = 0.227
                        Case Else : PiFC = 0.616
                    End Select
                    XcgRet = 1
                Case 6 To 7
                    Select Case mNrUnit
                        Case 1 : PiFC = 0
                        Case 2 : PiFC = 0.19
                        Case Else : PiFC = 0.557
                    End Select
                    XcgRet = 1
                Case 7 To 8
                    Select Case mNrUnit
                        Case 1 : PiFC = 0
                        Case 2 : PiFC = 0
                        Case Else : PiFC = 0.539
                    End Select
                    XcgRet = 1
                Case 8 To 9
                    Select Case mNrUnit
                        Case 1 : PiFC = 0
                        Case 2 : PiFC = 0
                        Case Else : PiFC = 0.5
                    End Select
                    XcgRet = 1
                Case Else
                    PiFC = 0
                    XcgRet = 0
            End Select
            ' se il cogen è senza accumulo inerziale Xcg = PiFC
            If mBaccInerz = 0 Then
                mXcg(m) = PiFC
            Else
                ' se il cogen è con accumulo inerziale e alpha >1 allora Xcg=Rit
                If mAlpha(m) >= 1 Then
                    mXcg(m) = XcgRet
                Else
                    ' se il cogen è con accumulo inerziale e alpha<1 allora 
                    ' interpola tra XcgRet e PiFC
                    mXcg(m) = (1 - mAlpha(m)) * PiFC + mAlpha(m) * XcgRet
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Upper water temperature that CalcAlpha uses for the storage content; it is saved and loaded
    ''' with the cogen row.
    ''' </summary>
    Public Property ThetaWmax As Double
        Get
            Return mThetaWmax
        End Get
        Set(ByVal Value As Double)
            mThetaWmax = Value
        End Set
    End Property
End Class
