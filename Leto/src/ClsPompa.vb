Public Class ClsPompa
    Inherits ClsGeneratore

    'modo di funzionamento
    'P=1
    'S=2
    Protected mBmod As Byte
    'bCdUt=0 se fattori di carico calcolati automaticamente
    'bCdUt=1 se fattori di carico definiti dall'utente
    Protected mbCdUte As Byte

    'integer che definisce quale elemento seleziona le temperature di mandata
    'se = 1 la selezione avviene considerando lo spazio a cui è associato il generatore
    'se = 2 la selezione avviene considerando il servizio  a cui è associato il generatore
    Protected mIndElemIn As Byte
    Protected mIndElemOut As Byte
    Protected mThetaOut(12) As Double
    Protected mThetaIn(12) As Double
    Protected mCOP(12) As Double
    Protected mCOPm As Double
    Protected mBthetaDef As Byte
    Protected mCdGue(10) As Double
    Protected mWint As Double
    Protected mQelettr(12) As Double
    Protected mQelettrTot As Double

    '= 1 la macchina è installata in un luogo interno
    '= 0 la macchina è installata in un luogo esterno
    Protected mBariaInt As Byte

    Public Sub New(bs As Byte)
        MyBase.New(bs)
    End Sub

    ''' <summary>
    ''' Each CREATE TABLE runs in its own Try with an empty Catch. Any failure, such as the table
    ''' already existing, is ignored and the next table is still attempted. This lets the method run
    ''' on a database that already has some of the tables.
    ''' </summary>
    Protected Overloads Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
        Dim sql As String
        Dim cmd As OleDb.OleDbCommand

        cmd = New OleDb.OleDbCommand
        cmd.Connection = cnn

        ' Crea una tabella
        'generali
        sql = "CREATE TABLE pompe (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bMod BYTE DEFAULT 0,
        sorgFd BYTE DEFAULT 0,
        pozzoCd BYTE DEFAULT 0,
        dimFrif INTEGER DEFAULT 0,
        dimCrif INTEGER DEFAULT 0,
        thetaCutOff DOUBLE DEFAULT 0,
        thetaGen DOUBLE DEFAULT 0,
        indPnF INTEGER DEFAULT 0,
        indPnC INTEGER DEFAULT 0,
        Wint DOUBLE DEFAULT 0,
        Waux DOUBLE DEFAULT 0,
        EER1 DOUBLE DEFAULT 0,
        EER2 DOUBLE DEFAULT 0,
        EER3 DOUBLE DEFAULT 0,
        EER4 DOUBLE DEFAULT 0,
        GUE DOUBLE DEFAULT 0,
        Ccr DOUBLE DEFAULT 0.9,
        CRmin DOUBLE DEFAULT 0.5,
        Wsuppl DOUBLE DEFAULT 0,
        bServizio BYTE DEFAULT 0)" 'chiusura della parentesi finale
        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'thetaInOut
        sql = "CREATE TABLE pompeThetaInOut (
        IDimp INTEGER DEFAULT 0,
        IDgen INTEGER DEFAULT 0,
        Bservizio BYTE DEFAULT 0,
        tipo TEXT,
        gennaio DOUBLE DEFAULT 0,
        febbraio DOUBLE DEFAULT 0,
        marzo DOUBLE DEFAULT 0,
        aprile DOUBLE DEFAULT 0,
        maggio DOUBLE DEFAULT 0,
        giugno DOUBLE DEFAULT 0,
        luglio DOUBLE DEFAULT 0,
        agosto DOUBLE DEFAULT 0,
        settembre DOUBLE DEFAULT 0,
        ottobre DOUBLE DEFAULT 0,
        novembre DOUBLE DEFAULT 0,
        dicembre DOUBLE DEFAULT 0)" 'chiusura della parentesi finale

        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'thetaRif
        sql = "CREATE TABLE pompeThetaRif (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        nr INTEGER DEFAULT 0,
        thetaFrif DOUBLE DEFAULT 0,
        thetaCrif DOUBLE DEFAULT 0,
        bServizio BYTE DEFAULT 0)" 'chiusura della parentesi finale

        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'valRifColDrst
        sql = "CREATE TABLE pompeValRif (
        IDimp Int DEFAULT 0,
        ID Int DEFAULT 0,
        indF Int DEFAULT 0,
        indC Int DEFAULT 0,
        Phi DOUBLE DEFAULT 0,
        COP DOUBLE DEFAULT 0,
        bServizio BYTE DEFAULT 0)" 'chiusura della parentesi finale

        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'fdcopvar
        sql = "CREATE TABLE pompeCd (
        CR DOUBLE DEFAULT 0,
        CD DOUBLE DEFAULT 0,
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bServizio BYTE DEFAULT 0)" 'chiusura della parentesi finale

        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'fdcopvar
        sql = "CREATE TABLE pompeFcop (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bServizio BYTE DEFAULT 0,
        nr INTEGER DEFAULT 0,
        CR DOUBLE DEFAULT 0,
        Fcop DOUBLE DEFAULT 0)" 'chiusura della parentesi finale

        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'eta
        sql = "CREATE TABLE pompeEta (
        IDimp INTEGER DEFAULT 0,
        IDgen INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bCorrEta BYTE DEFAULT 0,
        valEta DOUBLE DEFAULT 0,
        bServizio BYTE DEFAULT 0)" 'chiusura della parentesi finale

        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' The schema must stay identical to the OLE DB overload. Rows written through either
    ''' connection are expected to match the same column names and defaults.
    ''' </summary>
    Protected Overloads Sub CreaTabella(ByRef cnn As System.Data.SQLite.SQLiteConnection)
        Dim sql As String
        Dim cmd As System.Data.SQLite.SQLiteCommand

        ' Crea una tabella
        'generali
        sql = "CREATE TABLE pompe (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bMod BYTE DEFAULT 0,
        sorgFd BYTE DEFAULT 0,
        pozzoCd BYTE DEFAULT 0,
        dimFrif INTEGER DEFAULT 0,
        dimCrif INTEGER DEFAULT 0,
        thetaCutOff DOUBLE DEFAULT 0,
        thetaGen DOUBLE DEFAULT 0,
        indPnF INTEGER DEFAULT 0,
        indPnC INTEGER DEFAULT 0,
        Wint DOUBLE DEFAULT 0,
        Waux DOUBLE DEFAULT 0,
        EER1 DOUBLE DEFAULT 0,
        EER2 DOUBLE DEFAULT 0,
        EER3 DOUBLE DEFAULT 0,
        EER4 DOUBLE DEFAULT 0,
        GUE DOUBLE DEFAULT 0,
                Ccr DOUBLE DEFAULT 0.9,
        CRmin DOUBLE DEFAULT 0.5,
        Wsuppl DOUBLE DEFAULT 0,
        bServizio BYTE DEFAULT 0)" 'chiusura della parentesi finale
        ' The command is created once with the first statement and then reused by swapping
        ' CommandText. It must be built before the later assignments.
        cmd = New System.Data.SQLite.SQLiteCommand(sql, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        'thetaInOut
        sql = "CREATE TABLE pompeThetaInOut (
        IDimp INTEGER DEFAULT 0,
        IDgen INTEGER DEFAULT 0,
        Bservizio BYTE DEFAULT 0,
        tipo TEXT,
        gennaio DOUBLE DEFAULT 0,
        febbraio DOUBLE DEFAULT 0,
        marzo DOUBLE DEFAULT 0,
        aprile DOUBLE DEFAULT 0,
        maggio DOUBLE DEFAULT 0,
        giugno DOUBLE DEFAULT 0,
        luglio DOUBLE DEFAULT 0,
        agosto DOUBLE DEFAULT 0,
        settembre DOUBLE DEFAULT 0,
        ottobre DOUBLE DEFAULT 0,
        novembre DOUBLE DEFAULT 0,
        dicembre DOUBLE DEFAULT 0)" 'chiusura della parentesi finale

        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'thetaRif
        sql = "CREATE TABLE pompeThetaRif (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        nr INTEGER DEFAULT 0,
        thetaFrif DOUBLE DEFAULT 0,
        thetaCrif DOUBLE DEFAULT 0,
        bServizio BYTE DEFAULT 0)" 'chiusura della parentesi finale

        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'valRifColDrst
        sql = "CREATE TABLE pompeValRif (
        IDimp Int DEFAULT 0,
        ID Int DEFAULT 0,
        indF Int DEFAULT 0,
        indC Int DEFAULT 0,
        Phi DOUBLE DEFAULT 0,
        COP DOUBLE DEFAULT 0,
        bServizio BYTE DEFAULT 0)" 'chiusura della parentesi finale

        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'fdcopvar
        sql = "CREATE TABLE pompeCd (
        CR DOUBLE DEFAULT 0,
        CD DOUBLE DEFAULT 0,
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bServizio BYTE DEFAULT 0)" 'chiusura della parentesi finale

        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'fdcopvar
        sql = "CREATE TABLE pompeFcop (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bServizio BYTE DEFAULT 0,
        nr INTEGER DEFAULT 0,
        CR DOUBLE DEFAULT 0,
        Fcop DOUBLE DEFAULT 0)" 'chiusura della parentesi finale

        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        'eta
        sql = "CREATE TABLE pompeEta (
        IDimp INTEGER DEFAULT 0,
        IDgen INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        bCorrEta BYTE DEFAULT 0,
        valEta DOUBLE DEFAULT 0,
        bServizio BYTE DEFAULT 0)" 'chiusura della parentesi finale

        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Default property, so the object can be indexed directly. Indexes above 12 or below 0 throw,
    ''' because the array has 13 slots.
    ''' </summary>
    Default ReadOnly Property Qelettr(Index As Integer) As Double
        Get
            Return mQelettr(Index)
        End Get
    End Property

    ReadOnly Property QelettrTot() As Double
        Get
            Return mQelettrTot
        End Get
    End Property
    ReadOnly Property COP(index As Integer) As Double

        Get
            Return mCOP(index)
        End Get
    End Property
    ReadOnly Property COPm() As Double

        Get
            Return mCOPm
        End Get
    End Property

    Property Wint() As Double
        Get
            Return mWint
        End Get
        Set(ByVal Value As Double)
            mWint = Value
        End Set
    End Property

    ''' <summary>
    ''' Indexes 1 to 10 hold the factors. Anything above 10 throws.
    ''' </summary>
    Property CdGue(Index As Integer) As Double
        Get
            Return mCdGue(Index)
        End Get
        Set(value As Double)

            mCdGue(Index) = value

            ' Writing any single factor marks all of them as user-defined. After that, changing
            ' Bmod no longer recalculates them, so the user's values survive.
            mbCdUte = 1

        End Set
    End Property

    Property BthetaDef() As Byte
        Get
            Return mBthetaDef
        End Get
        Set(ByVal Value As Byte)
            mBthetaDef = Value
            ' Setting 1 recomputes ThetaIn and ThetaOut at once and discards values set through
            ' the ThetaIn/ThetaOut properties. Setting 0 triggers nothing here.
            If mBthetaDef = 1 Then
                SelThetaMese()
            End If
        End Set
    End Property

    Property ThetaIn(Index As Integer) As Double
        Get
            Return mThetaIn(Index)
        End Get
        Set(ByVal Value As Double)
            mThetaIn(Index) = Value
        End Set
    End Property

    Property ThetaOut(Index As Integer) As Double
        Get
            Return mThetaOut(Index)
        End Get
        Set(ByVal Value As Double)
            mThetaOut(Index) = Value
        End Set
    End Property

    Property BcdUte() As Byte
        Get
            Return mbCdUte
        End Get
        Set(ByVal Value As Byte)
            mbCdUte = Value

            ' Setting 0 immediately overwrites every factor, including ones the user entered, with
            ' the built-in table for the current Bmod.
            If mbCdUte = 0 Then
                CalcCd()
            End If

        End Set
    End Property

    Overridable Property Bmod() As Byte
        Get
            Return mBmod
        End Get
        Set(ByVal Value As Byte)

            mBmod = Value

            ' The factors depend on Bmod, so they are refreshed here, but only while they are not
            ' user-defined.
            If mbCdUte = 0 Then
                CalcCd()
            End If

        End Set
    End Property

    ''' <summary>
    ''' Fills the ten part-load correction factors from fixed tables that rise to 1.0.
    ''' </summary>
    Private Sub CalcCd()

        ' Only Bmod = 1 selects the first table. Any other value, including 0, selects the second
        ' one. Slots 1 to 10 are filled and slot 0 is left untouched.
        If mBmod = 1 Then

            mCdGue(1) = 0.72
            mCdGue(2) = 0.81
            mCdGue(3) = 0.88
            mCdGue(4) = 0.93
            mCdGue(5) = 0.97
            mCdGue(6) = 0.99
            mCdGue(7) = 1.0
            mCdGue(8) = 1.0
            mCdGue(9) = 1.0
            mCdGue(10) = 1.0

        Else

            mCdGue(1) = 0.68
            mCdGue(2) = 0.77
            mCdGue(3) = 0.84
            mCdGue(4) = 0.89
            mCdGue(5) = 0.92
            mCdGue(6) = 0.95
            mCdGue(7) = 0.97
            mCdGue(8) = 0.99
            mCdGue(9) = 1.0
            mCdGue(10) = 1.0

        End If

    End Sub

    ''' <summary>
    ''' Writes monthly ThetaIn/ThetaOut from the project climate data. It only runs where the values
    ''' are forced by BthetaDef = 1 or are still zero.
    ''' </summary>
    Protected Sub SelThetaMese()
        'calcola la temperarua di lavoro delle unità terminali nei mesi a seconda se la macchina è installata
        'in luogo esterno o interno
        'se  IndElemIn = 0
        'la macchina  è installata all'esterno e viene calcolata partendo dalla temperatura media giornaliera
        'se indElemIn = 1
        'la macchina  è installata all'interno e viene calcolata partendo dalla temperatura interna di progetto

        Dim I As Integer
        ' A zero in the July slot of mThetaIn is read as "never set", so with BthetaDef = 0 the
        ' temperatures are still derived. A value deliberately set to 0 for July is therefore
        ' overwritten. Index 0 of the monthly arrays is never used; months run from 1 to 12.
        If mBthetaDef = 1 Or (mBthetaDef = 0 And mThetaIn(7) = 0) Then
            If mIndElemIn = 1 Then
                ' Only service 1 with the machine in an indoor location follows the heating
                ' months. Months with Risc(I) > 0 get Tint and the rest get TintE. Every other
                ' case takes the monthly Te.
                If mBservizio = enumServ.acs And mBariaInt = 1 Then
                    For I = 1 To 12
                        If Prog.Clima.Risc(I) > 0 Then
                            mThetaIn(I) = Prog.Clima.Tint
                        Else
                            mThetaIn(I) = Prog.Clima.TintE
                        End If
                    Next I
                Else
                    For I = 1 To 12
                        mThetaIn(I) = Prog.Clima.Mesi(I).Te
                    Next I
                End If
            Else
                ' Each month uses the previous month's Te averaged with Tme. January wraps around
                ' to December: with Mesi(12).Te = 4 and Tme = 12, mThetaIn(1) = (4 + 12) / 2 = 8.
                For I = 2 To 12
                    mThetaIn(I) = (Prog.Clima.Mesi(I - 1).Te + Prog.Clima.Tme) / 2
                Next I
                mThetaIn(1) = (Prog.Clima.Mesi(12).Te + Prog.Clima.Tme) / 2
            End If
        End If

        ' As with ThetaIn, a zero in January of mThetaOut counts as "not set". With BthetaDef = 0
        ' the whole year is then recomputed, including months already filled in.
        If mBthetaDef = 1 Or (mBthetaDef = 0 And mThetaOut(1) = 0) Then

            'calcola la temperatura di lavoro delle unità sorgente nei mesi a seconda se la macchina è installata in un luogo interno o esterno
            'se  IndElemOut = 0
            'la macchina  è installata all'esterno è la temperatura di condensazione dipende dalla temperatura ambiente uguale per tutte le stazioni
            'se = 1
            'il condensatore è installato all'interno quindi la temperatura di scarico dipende dal modo di funzionamento
            'se = 2
            'è inserita nell'hub e la temperatura è quella della rete

            If mIndElemOut = 1 Then
                ' Service 3 takes TintE for every month. Every other service takes Tint for every
                ' month.
                If mBservizio = enumServ.raffr Then
                    For I = 1 To 12
                        mThetaOut(I) = Prog.Clima.TintE
                    Next
                Else
                    For I = 1 To 12
                        mThetaOut(I) = Prog.Clima.Tint
                    Next
                End If
            Else     'identifica il tipo di servizio
                For I = 1 To 12
                    ' For services 1 and 2, a value of mThetaWf at or below zero falls back to 45.
                    ' A NaN falls back to 45 for any service. Other services keep values at or
                    ' below zero as they are.
                    If (((mBservizio = 1) Or (mBservizio = 2)) And mThetaWf(I) <= 0) Or Double.IsNaN(mThetaWf(I)) Then
                        mThetaOut(I) = 45
                    Else
                        mThetaOut(I) = mThetaWf(I)
                    End If
                Next I
            End If

        End If

    End Sub


End Class
