' Stores the design data of a heat emission subsystem, saves it to an OleDb table (emiss, or
' emissProg when the zone is 0) or to a SQLite emiss table, and derives its efficiency and monthly
' water temperatures and flows. Most property setters start a recalculation. Category, type, mAlt,
' reflectivity, panel and U settings call CalcEta, which reads the etaE table through connLeto and
' interpolates by mAlt. Design temperatures, B, n and ThetaA call CalcPhiE, which sets the design
' temperature difference, can recompute the nominal power, and runs CalcThetaAv and then
' CalcThetaV for months 1 to 12. Saving deletes the row, inserts it again and then updates column
' groups, adding columns that older tables lack. Loading tolerates absent columns and then runs
' both recalculations.
Imports Leto.modLeto
Imports Leto.modIO
Imports torvemex.base.ZenvozoUtil
Imports System.Math

Public Class ClsEmissione
    Inherits ClsSistema

    '######## Dichiarazioni variabili
    Private mIDcat As Byte
    ''' <summary>
    ''' Subtype within the category; what each value means depends on mIDcat, as the mappings in
    ''' IDemiss and CalcIDcat show.
    ''' </summary>
    Private mBtipo As Byte
    ''' <summary>
    ''' CalcEta adds 0.01 to the efficiency when this is 1, but only for category 1 with mBtipo
    ''' below 3.
    ''' </summary>
    Private mBrifl As Byte                  'bRifl=0 non riflettente, bRifl vale 1 per riflettente
    ''' <summary>
    ''' The IndAux setter turns this code into mWaux; code 10 and codes above 16 give 0.
    ''' </summary>
    Private mIndAux As Byte                 'Indice per il calcolo automatico della potenza degli ausiliari nella schermata singola emissione
    ''' <summary>
    ''' The mean of this and mThetaWRdes, minus mThetaA, gives mDeltaThetaEdes in CalcPhiE.
    ''' </summary>
    Private mThetaWFdes As Double
    Private mThetaWRdes As Double
    ''' <summary>
    ''' Used as the monthly flow when mBVcost = 1, and as the flow in the variable-flow branch when
    ''' supply and return come out equal.
    ''' </summary>
    Private mVdes As Double
    ''' <summary>
    ''' Coefficient and exponent of the power law in CalcPhiE; mN is also the exponent that maps
    ''' partial load to mean water temperature.
    ''' </summary>
    Private mB, mN As Double
    ''' <summary>
    ''' When mBpannDisp = 1 and the sum is positive, mFemb becomes mUint / (mUint + mUest).
    ''' </summary>
    Private mUint, mUest As Double
    Private mBpannDisp As Byte              'bPannDisp vale 1 per pannelli radianti a “disposizione perimetrale”, bPannDisp vale 2 per pannelli radianti a “disposizione a pavimento”
    ''' <summary>
    ''' Only saved, loaded and cloned here; no calculation in this class reads it.
    ''' </summary>
    Public BpannDisacc As Byte
    ''' <summary>
    ''' When 1, CalcPhiE overwrites mPhiPn with the power-law result.
    ''' </summary>
    Private mbCalcPhiPn As Byte             'Calcolo automatico potenza specifica nominale
    ''' <summary>
    ''' A value of 1 keeps the flow or the supply temperature fixed at the design value in
    ''' CalcThetaV.
    ''' </summary>
    Private mBVcost, mBTfCost As Byte
    ''' <summary>
    ''' Checked only when neither flag above is 1; the supply then sits a full mDeltaTheta from the
    ''' mean instead of half.
    ''' </summary>
    Private mBonOff As Byte
    ''' <summary>
    ''' Selects a 20 K spread instead of 10 K in the variable-flow branch of CalcThetaV.
    ''' </summary>
    Private mBvalv As Byte
    ''' <summary>
    ''' Work value kept between calls; in the constant-flow branch with mVdes = 0 it is not
    ''' reassigned, so the previous month's value is used.
    ''' </summary>
    Private mDeltaTheta As Double
    ''' <summary>
    ''' Chooses the etaE band in CalcEta and decides the row code of category 4 in IDemiss.
    ''' </summary>
    Private mAlt As Double
    ''' <summary>
    ''' Written through the PhiVolH setter, which also classifies it into mIndPhi.
    ''' </summary>
    Private mPhiVolH As Double
    ''' <summary>
    ''' CalcEta reads etaE column mIndPhi + 2. Because Case 0 To 4 is tested first, exactly 4 gives
    ''' 1, and negative values fall to 3.
    ''' </summary>
    Private mIndPhi As Byte                 ' 1 se PhiVolH<=4, 2 se 4<PhiVolH<=10, 3 se PhiVolH>10
    ''' <summary>
    ''' Written only by CalcPhiE; CalcThetaAv scales it by the partial load.
    ''' </summary>
    Private mDeltaThetaEdes As Double
    ''' <summary>
    ''' Reference temperature; CalcPhiE subtracts it from the mean design water temperature.
    ''' </summary>
    Private mThetaA As Double

    ''' <summary>
    ''' Multiplies mEta for category 5 with panel layout 1; starts at 1 so that it has no effect.
    ''' </summary>
    Private mFemb As Double

    ''' <summary>
    ''' Arrays hold 13 slots; only 1 to 12 are used. Writing through the default PhiAvg property
    ''' recomputes that month.
    ''' </summary>
    Private mPhiAvg(12) As Double     ' Potenza media giornaliera
    Private mThetaWavg(12) As Double  ' Temperatura media acqua
    Private mVavg(12) As Double       ' Portate medie giornaliere
    ''' <summary>
    ''' Monthly supply and return water temperatures, written only by CalcThetaV.
    ''' </summary>
    Private mThetaWf(12) As Double
    Private mThetaWr(12) As Double

    ''' <summary>
    ''' IDzo = 0 selects emissProg keyed by ID, otherwise emiss keyed by IDimp. A row is identified
    ''' by key, IDzona and mBservizio.
    ''' </summary>
    Overloads Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal ID As Integer, ByVal IDzo As Integer)

        ' ID coincide con ID (impianto) 
        Dim strTabella As String = "emiss"
        Dim strID As String = "IDimp"
        If IDzo = 0 Then
            strTabella = "emissProg"
            strID = "ID"
        End If

        ' A failing DELETE is taken to mean the table does not exist, so it is created and the
        ' insert below proceeds on the new table.
        Dim cmd As New OleDb.OleDbCommand("DELETE FROM " & strTabella & " WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn, strTabella, strID)
        End Try

        ' Only the base columns are inserted; the rest are written by separate updates so that
        ' each group can add its own columns on older tables.
        cmd.CommandText = "INSERT INTO " & strTabella & " (" & strID & ", IDzona, bServizio, bRifl, indAux, Waux) VALUES (" _
    & ID & ", " & IDzo & ", " & mBservizio & ", " & mBrifl & ",  " & mIndAux & ", " & VirgPunto(mWaux.ToString) & ")"

        cmd.ExecuteNonQuery()

        ' If the update throws, the two columns are added with default 0, every row is zeroed, and
        ' the update is retried; an error in this path propagates.
        Try
            cmd.CommandText = "UPDATE " & strTabella & " SET IDcat=" & mIDcat & ", bTipo=" & mBtipo & " WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE " & strTabella & " ADD IDcat BYTE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "ALTER TABLE " & strTabella & " ADD bTipo BYTE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE " & strTabella & " SET IDcat=0, bTipo=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE " & strTabella & " SET IDcat=" & mIDcat & ", bTipo=" & mBtipo & " WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
            cmd.ExecuteNonQuery()
        End Try

        ' The nested empty Catch lets the save continue without a description when the column can
        ' neither be written nor added.
        Try
            cmd.CommandText = "UPDATE " & strTabella & " SET descr='" & Apo2(descr) & "' WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Try
                cmd.CommandText = "ALTER TABLE " & strTabella & " ADD descr TEXT"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "UPDATE " & strTabella & " SET descr='" & Apo2(descr) & "' WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
                cmd.ExecuteNonQuery()
            Catch
            End Try
        End Try

        ' These columns have no fallback, so a failure here propagates to the caller with the row
        ' already inserted.
        cmd.CommandText = "UPDATE " & strTabella & " SET thetaFdes=" & VirgPunto(mThetaWFdes.ToString) & _
                          ",thetaRdes=" & VirgPunto(mThetaWRdes.ToString) & _
                          ",B=" & VirgPunto(mB.ToString) & _
                          ",n=" & VirgPunto(mN.ToString) & _
                          ",PhiEdes=" & VirgPunto(mPhiPn.ToString) & _
                          " WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE " & strTabella & " SET bFunz=" & mBfunz & " WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()

        ' Same add-column-then-retry pattern as IDcat/bTipo: add with default 0, zero all rows,
        ' and write this row again.
        Try
            cmd.CommandText = "UPDATE " & strTabella & " SET bPannDisacc=" & BpannDisacc & " WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE " & strTabella & " ADD bPannDisacc BYTE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE " & strTabella & " SET bPannDisacc=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE " & strTabella & " SET bPannDisacc=" & BpannDisacc & " WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = "UPDATE " & strTabella & " SET bPannDisp=" & mBpannDisp & " WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE " & strTabella & " ADD bPannDisp BYTE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE " & strTabella & " SET bPannDisp=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE " & strTabella & " SET bPannDisp=" & mBpannDisp & " WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
            cmd.ExecuteNonQuery()
        End Try

        ' mUint and mUest are written as entered; mFemb is written next as its own value, which
        ' may have been derived from them.
        cmd.CommandText = "UPDATE " & strTabella & " SET Uint=" & VirgPunto(mUint.ToString) & ", Uest=" & VirgPunto(mUest.ToString) & " WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE " & strTabella & " SET fEmb=" & VirgPunto(mFemb.ToString) & " WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()

        ' Flow and temperature-control flags that CalcThetaV reads; Apri restores them as one
        ' group.
        cmd.CommandText = "UPDATE " & strTabella & " SET bTfCost=" & mBTfCost & ", bVcost=" & mBVcost & ", Vdes=" & VirgPunto(mVdes.ToString) & ", bOnOff=" & mBonOff & ", bValv=" & mBvalv & _
                          "  WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' The SQLite variant runs the same sequence keyed only by ID; the DELETE removes every row
    ''' with that ID, whatever its bServizio.
    ''' </summary>
    Overloads Sub Salva(ByRef cnn As SQLite.SQLiteConnection, ByVal ID As Integer)

        Dim cmd As New SQLite.SQLiteCommand("DELETE FROM emiss WHERE ID=" & ID, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' The SQLite CreaTabella builds every column, so the ALTER fallbacks below run only on
            ' tables made before those columns existed.
            CreaTabella(cnn)
        End Try

        cmd.CommandText = "INSERT INTO emiss (ID, bServizio, bRifl, indAux, Waux) VALUES (" _
    & ID & ", " & mBservizio & ", " & mBrifl & ",  " & mIndAux & ", " & VirgPunto(mWaux.ToString) & ")"
        cmd.ExecuteNonQuery()

        ' When the columns are absent they are added, zeroed for all rows, and the update is
        ' retried.
        Try
            cmd.CommandText = "UPDATE emiss SET IDcat=" & mIDcat & ", bTipo=" & mBtipo & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE emiss ADD IDcat BYTE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "ALTER TABLE emiss ADD bTipo BYTE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE emiss SET IDcat=0, bTipo=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE emiss SET IDcat=" & mIDcat & ", bTipo=" & mBtipo & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = "UPDATE emiss SET descr='" & Apo2(descr) & "' WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Try
                cmd.CommandText = "ALTER TABLE emiss ADD descr TEXT"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "UPDATE emiss SET descr='" & Apo2(descr) & "' WHERE ID=" & ID
                cmd.ExecuteNonQuery()
            Catch
            End Try
        End Try

        cmd.CommandText = "UPDATE emiss SET thetaFdes=" & VirgPunto(mThetaWFdes.ToString) & _
                          ",thetaRdes=" & VirgPunto(mThetaWRdes.ToString) & _
                          ",B=" & VirgPunto(mB.ToString) & _
                          ",n=" & VirgPunto(mN.ToString) & _
                          ",PhiEdes=" & VirgPunto(mPhiPn.ToString) & _
                          " WHERE ID=" & ID
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE emiss SET bFunz=" & mBfunz & " WHERE ID=" & ID
        cmd.ExecuteNonQuery()
        ' The bPannDisacc and bPannDisp blocks follow the same add, zero and retry pattern.
        Try
            cmd.CommandText = "UPDATE emiss SET bPannDisacc=" & BpannDisacc & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE emiss ADD bPannDisacc BYTE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE emiss SET bPannDisacc=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE emiss SET bPannDisacc=" & BpannDisacc & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try

        Try
            cmd.CommandText = "UPDATE emiss SET bPannDisp=" & mBpannDisp & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE emiss ADD bPannDisp BYTE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE emiss SET bPannDisp=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE emiss SET bPannDisp=" & mBpannDisp & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try

        cmd.CommandText = "UPDATE emiss SET Uint=" & VirgPunto(mUint.ToString) & ", Uest=" & VirgPunto(mUest.ToString) & " WHERE ID=" & ID
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE emiss SET fEmb=" & VirgPunto(mFemb.ToString) & " WHERE ID=" & ID
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE emiss SET bTfCost=" & mBTfCost & ", bVcost=" & mBVcost & ", Vdes=" & VirgPunto(mVdes.ToString) & ", bOnOff=" & mBonOff & ", bValv=" & mBvalv & _
                          "  WHERE ID=" & ID
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Expects a reader already positioned on a row. Optional columns are read in their own Try
    ''' blocks, so an absent column leaves the current field value unchanged.
    ''' </summary>
    Overloads Sub Apri(ByVal DR As IDataReader)

        ' Tables without IDcat/bTipo carry the combined IDemiss code. CalcIDcat splits it using
        ' mBservizio and mAlt, which must be set before this call.
        Try
            mIDcat = DR.Item("IDcat")
            mBtipo = DR.Item("bTipo")
        Catch
            Dim IDem As Byte
            IDem = DR.Item("IDemiss")
            CalcIDcat(IDem)
        End Try

        Try
            descr = DR.Item("descr").ToString
        Catch ex As Exception
        End Try

        Try
            mBrifl = DR.Item("bRifl")
        Catch
        End Try

        Try
            mIndAux = DR.Item("indAux")
        Catch
        End Try

        ' These six columns are required; there is no Try, so an absent column raises.
        mWaux = DR.Item("Waux")
        mThetaWFdes = DR.Item("thetaFdes")
        mThetaWRdes = DR.Item("thetaRdes")
        mB = DR.Item("B")
        mN = DR.Item("n")
        mPhiPn = DR.Item("PhiEdes")
        Try
            mbCalcPhiPn = DR.Item("bCalcPhiPn")
        Catch
        End Try

        ' Empty descriptions are generated from the category name and the nominal power formatted
        ' with ToString; for example 12.5 becomes the name followed by " 12.5 kW", written in the
        ' current culture.
        If descr = "" Then
            If mBservizio = 3 Then
                descr = SnomeEmiss(mIDcat, 1)
            Else
                descr = SnomeEmiss(mIDcat, 0)
            End If
            descr &= " " & mPhiPn.ToString & " kW"
        End If

        Try
            mBfunz = DR.Item("bFunz")
        Catch
        End Try
        Try
            BpannDisacc = DR.Item("BpannDisacc")
        Catch
        End Try
        ' Tries the column BpannDisp first and falls back to bDisp.
        Try
            mBpannDisp = DR.Item("BpannDisp")
        Catch
            Try
                mBpannDisp = DR.Item("bDisp")
            Catch
            End Try

        End Try
        Try
            mUint = DR.Item("Uint")
            mUest = DR.Item("Uest")
        Catch
        End Try
        Try
            mFemb = DR.Item("fEmb")
        Catch
        End Try
        Try
            mBTfCost = DR.Item("bTfCost")
            mBVcost = DR.Item("bVcost")
            mVdes = DR.Item("Vdes")
            mBonOff = DR.Item("bOnOff")
            mBvalv = DR.Item("bValv")
        Catch
        End Try

        ' With panel layout 1 the factor is recomputed from the U values and overrides the stored
        ' fEmb; for example Uint 2 and Uest 0.5 give 0.8.
        If mUint + mUest > 0 And mBpannDisp = 1 Then
            mFemb = mUint / (mUint + mUest)
        End If

        ' Fields are set directly rather than through the setters, so both recalculations run
        ' here; CalcPhiE also refreshes every monthly temperature and flow.
        Call CalcEta(IDemiss)
        Call CalcPhiE()

    End Sub
    ''' <summary>
    ''' The reader is closed in Finally even when Apri(DR) throws.
    ''' </summary>
    Overloads Sub Apri(ByRef cnn As SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM emiss WHERE ID=" & ID, cnn)
        Dim DR As SQLite.SQLiteDataReader

        DR = cmd.ExecuteReader
        Try
            DR.Read()
            Apri(DR)
        Finally
            DR.Close()
        End Try

    End Sub

    ''' <summary>
    ''' mBservizio must already hold the service value, because it is part of the WHERE clause.
    ''' </summary>
    Overloads Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal ID As Integer, ByVal IDzo As Integer)

        ' ID coincide con "IDimp" (impianto) 
        Dim strTabella As String = "emiss"
        Dim strID As String = "IDimp"
        If IDzo = 0 Then
            strTabella = "emissProg"
            strID = "ID"
        End If
        Dim cmd As New OleDb.OleDbCommand("SELECT * FROM " & strTabella & " WHERE " & strID & "=" & ID & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio, cnn)
        Dim DR As OleDb.OleDbDataReader

        DR = cmd.ExecuteReader
        Try
            DR.Read()
            Apri(DR)
        Finally
            DR.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Errors are shown in a message box and not rethrown. fEmb defaults to 1, which matches the
    ''' constructor.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As SQLite.SQLiteConnection)

        Dim strCmd As String = "CREATE TABLE emiss (
        ID INTEGER DEFAULT 0,
        bServizio TINYINT DEFAULT 0,
        
        descr TEXT,
        IDcat INTEGER DEFAULT 0,
        bTipo INTEGER DEFAULT 0,
        bRifl BYTE DEFAULT 0,
        indAux BYTE DEFAULT 0,
        Waux DOUBLE DEFAULT 0,

        thetaFdes DOUBLE DEFAULT 0,
        thetaRdes DOUBLE DEFAULT 0,
        B DOUBLE DEFAULT 0,
        n DOUBLE DEFAULT 0,
        PhiEdes DOUBLE DEFAULT 0,

        bCalcPhiPn INTEGER DEFAULT 0,
        bFunz INTEGER DEFAULT 0,
        bPannDisacc INTEGER DEFAULT 0,        
        bPannDisp INTEGER DEFAULT 0,
        Uint DOUBLE DEFAULT 0,
        Uest DOUBLE DEFAULT 0,
        fEmb DOUBLE DEFAULT 1,

        bTfCost INTEGER DEFAULT 0,
        bVcost INTEGER DEFAULT 0,
        Vdes DOUBLE DEFAULT 0,
        bOnOff INTEGER DEFAULT 0,
        bValv INTEGER DEFAULT 0)"

        Dim cmd As New SQLite.SQLiteCommand(strCmd, cnn)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' OleDb version of the table layout; the key column name is strID, and IDzona is added.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection, ByVal strTabella As String, ByVal strID As String)

        Dim strCmd As String = "CREATE TABLE " & strTabella & " (
        " & strID & " INTEGER DEFAULT 0,
        IDzona INTEGER DEFAULT 0,
        bServizio TINYINT DEFAULT 0,
        
        descr TEXT,
        IDcat INTEGER DEFAULT 0,
        bTipo INTEGER DEFAULT 0,
        bRifl BYTE DEFAULT 0,
        indAux BYTE DEFAULT 0,
        Waux DOUBLE DEFAULT 0,

        thetaFdes DOUBLE DEFAULT 0,
        thetaRdes DOUBLE DEFAULT 0,
        B DOUBLE DEFAULT 0,
        n DOUBLE DEFAULT 0,
        PhiEdes DOUBLE DEFAULT 0,

        bCalcPhiPn INTEGER DEFAULT 0,
        bFunz INTEGER DEFAULT 0,
        bPannDisacc INTEGER DEFAULT 0,        
        bPannDisp INTEGER DEFAULT 0,
        Uint DOUBLE DEFAULT 0,
        Uest DOUBLE DEFAULT 0,
        fEmb DOUBLE DEFAULT 1,

        bTfCost INTEGER DEFAULT 0,
        bVcost INTEGER DEFAULT 0,
        Vdes DOUBLE DEFAULT 0,
        bOnOff INTEGER DEFAULT 0,
        bValv INTEGER DEFAULT 0)"

        Dim cmd As New OleDb.OleDbCommand(strCmd, cnn)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#Region "        PROPRIETà"
    ''' <summary>
    ''' Setting 1 recomputes the power at once; setting 0 leaves mPhiPn at its current value.
    ''' </summary>
    Public Property BcalcPhiPn() As Byte
        Get
            Return mbCalcPhiPn
        End Get
        Set(ByVal value As Byte)
            mbCalcPhiPn = value
            If mbCalcPhiPn = 1 Then
                CalcPhiE()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter recomputes only the month written, through CalcThetaAv and CalcThetaV. Index must
    ''' be between 0 and 12.
    ''' </summary>
    Default Public Shadows Property PhiAvg(ByVal Index As Integer) As Double
        Get
            Return mPhiAvg(Index)
        End Get
        Set(ByVal Value As Double)
            mPhiAvg(Index) = Value
            CalcThetaAv(Index)
        End Set
    End Property
    ''' <summary>
    ''' The setter resets mN to the category default, replacing any value already set; this is why
    ''' Clone assigns N after IDcat. For example, a service other than 3 with category 3 gives 1.4,
    ''' and category 2 gives 1. Only CalcEta runs, not CalcPhiE.
    ''' </summary>
    Public Property IDcat() As Byte
        Get
            Return mIDcat
        End Get
        Set(ByVal Value As Byte)

            mIDcat = Value
            mN = 1
            If mBservizio = 3 Then
                If mIDcat > 4 Then
                    mN = 1.1
                End If
            Else
                Select Case IDcat
                    Case 1
                        mN = 1.3
                    Case 3
                        mN = 1.4
                    Case 5
                        mN = 1.1
                End Select
            End If
            CalcEta(IDemiss)

        End Set
    End Property
    ''' <summary>
    ''' Changes the IDemiss code, so the efficiency is looked up again.
    ''' </summary>
    Public Property Btipo() As Byte
        Get
            Return mBtipo
        End Get
        Set(ByVal Value As Byte)

            mBtipo = Value
            CalcEta(IDemiss)

        End Set
    End Property
    ''' <summary>
    ''' Maps category and type to the etaE row code. For example, category 5 with type 2 gives 8,
    ''' type 4 gives 12 and type 5 gives 11; category 7 with type 1 gives 6. For service 3, category
    ''' 5 with type 2 gives 6. Any other category, including 10, returns 0.
    ''' </summary>
    Public Function IDemiss() As Byte

        If mBservizio = 3 Then
            If mIDcat = 5 And mBtipo = 2 Then
                Return 6
            Else
                Return mIDcat
            End If
        End If

        Select Case mIDcat
            Case 1 : Return mBtipo
            Case 2 : Return 4
            Case 3 : Return 5
            Case 4
                If mAlt <= 4 Then
                    Return 6
                Else
                    Return 5
                End If
            Case 5
                If mBtipo < 4 Then
                    Return 6 + mBtipo
                ElseIf mBtipo = 4 Then
                    Return 12
                Else
                    Return 11
                End If
            Case 6 : Return 10
            Case 7
                Return 2 * (2 + mBtipo)
            Case 8 : Return 7
            Case 9 : Return 9
            Case Else : Return 0
        End Select

    End Function

    Public Property Brifl() As Byte
        Get
            Return mBrifl
        End Get
        Set(ByVal Value As Byte)
            mBrifl = Value
            CalcEta(IDemiss)
        End Set
    End Property


    ''' <summary>
    ''' Changing the layout does not recompute mFemb; only the Uint/Uest setters and Apri do that.
    ''' </summary>
    Public Property BpannDisp() As Byte
        Get
            Return mBpannDisp
        End Get
        Set(ByVal Value As Byte)
            mBpannDisp = Value
            CalcEta(IDemiss)
        End Set
    End Property

    ''' <summary>
    ''' Overwrites mWaux from the code table. Clone sets IndAux before Waux, so the copied Waux is
    ''' the one kept.
    ''' </summary>
    Public Property IndAux() As Byte
        Get
            Return mIndAux
        End Get
        Set(ByVal value As Byte)
            mIndAux = value
            Select Case mIndAux
                Case 1 : mWaux = 40
                Case 2 : mWaux = 50
                Case 3 : mWaux = 60
                Case 4 : mWaux = 180
                Case 5 : mWaux = 340
                Case 6 : mWaux = 500
                Case 7 : mWaux = 700
                Case 8 : mWaux = 1400
                Case 9 : mWaux = 1800
                Case 11 : mWaux = 90
                Case 12 : mWaux = 170
                Case 13 : mWaux = 250
                Case 14 : mWaux = 350
                Case 15 : mWaux = 700
                Case 16 : mWaux = 900
                Case Else : mWaux = 0
            End Select

        End Set
    End Property

    ''' <summary>
    ''' Example with layout 1: Uint 3 and Uest 1 set mFemb to 0.75 before the efficiency is
    ''' recomputed.
    ''' </summary>
    Public Property Uint() As Double
        Get
            Return mUint
        End Get
        Set(ByVal Value As Double)
            mUint = Value
            If mUint + mUest > 0 And mBpannDisp = 1 Then
                mFemb = mUint / (mUint + mUest)
            End If
            CalcEta(IDemiss)
        End Set
    End Property

    Public Property Uest() As Double
        Get
            Return mUest
        End Get
        Set(ByVal Value As Double)
            mUest = Value
            If mUint + mUest > 0 And mBpannDisp = 1 Then
                mFemb = mUint / (mUint + mUest)
            End If
            CalcEta(IDemiss)

        End Set
    End Property

    ''' <summary>
    ''' Only CalcPhiE runs, because the efficiency does not depend on mThetaA.
    ''' </summary>
    Public Property ThetaA() As Double
        Get
            Return mThetaA
        End Get
        Set(ByVal Value As Double)

            mThetaA = Value
            CalcPhiE()

        End Set
    End Property

    ''' <summary>
    ''' Runs both recalculations, because the category 1 efficiency is interpolated on the design
    ''' supply temperature.
    ''' </summary>
    Public Property ThetaWFdes() As Double

        Get
            Return mThetaWFdes
        End Get
        Set(ByVal Value As Double)

            mThetaWFdes = Value
            CalcEta(IDemiss)
            CalcPhiE()

        End Set

    End Property
    Public Property ThetaWRdes() As Double
        Get
            Return mThetaWRdes
        End Get
        Set(ByVal Value As Double)

            mThetaWRdes = Value
            CalcPhiE()

        End Set
    End Property
    Public Property N() As Double

        Get
            Return mN
        End Get
        Set(ByVal Value As Double)

            mN = Value
            CalcPhiE()

        End Set
    End Property

    Public Property B() As Double
        Get
            Return mB
        End Get
        Set(ByVal value As Double)

            mB = value
            CalcPhiE()

        End Set

    End Property
    ''' <summary>
    ''' Besides choosing the etaE band, mAlt can change the IDemiss code of category 4, which is 6
    ''' up to 4 and 5 above it.
    ''' </summary>
    Public Property Alt() As Double
        Get
            Return mAlt
        End Get
        Set(ByVal value As Double)
            mAlt = value
            CalcEta(IDemiss)

        End Set
    End Property

    ''' <summary>
    ''' Same banding as mAlt in CalcEta: 4 maps to band 1, and values above 4 up to 10 map to band
    ''' 2.
    ''' </summary>
    Public Property PhiVolH() As Double
        Get
            Return mPhiVolH
        End Get

        Set(ByVal value As Double)

            mPhiVolH = value
            Select Case mPhiVolH
                Case 0 To 4 : mIndPhi = 1
                Case 4 To 10 : mIndPhi = 2
                Case Else : mIndPhi = 3
            End Select
            CalcEta(IDemiss)

        End Set

    End Property

    ''' <summary>
    ''' Recomputes the monthly mean temperatures with the new power, but not mFC or mDeltaThetaEdes,
    ''' which keep the values from the last CalcPhiE.
    ''' </summary>
    Public Overrides Property PhiPn() As Double
        Get
            Return MyBase.PhiPn
        End Get
        Set(ByVal Value As Double)

            MyBase.PhiPn = Value
            For i As Integer = 1 To 12
                Call CalcThetaAv(i)
            Next

        End Set
    End Property

    ''' <summary>
    ''' Only CalcThetaV runs, reusing the mean temperatures already stored for each month; the four
    ''' flag setters below do the same.
    ''' </summary>
    Public Property Vdes() As Double
        Get
            Return mVdes
        End Get
        Set(ByVal Value As Double)
            mVdes = Value
            For i As Integer = 1 To 12
                Call CalcThetaV(i)
            Next
        End Set
    End Property
    Public Property BvCost() As Byte
        Get
            Return mBVcost
        End Get
        Set(ByVal Value As Byte)
            mBVcost = Value
            For i As Integer = 1 To 12
                Call CalcThetaV(i)
            Next
        End Set
    End Property
    Public Property BtfCost() As Byte
        Get
            Return mBTfCost
        End Get
        Set(ByVal Value As Byte)
            mBTfCost = Value
            For i As Integer = 1 To 12
                Call CalcThetaV(i)
            Next
        End Set
    End Property
    Public Property BonOff() As Byte
        Get
            Return mBonOff
        End Get
        Set(ByVal Value As Byte)
            mBonOff = Value
            For i As Integer = 1 To 12
                Call CalcThetaV(i)
            Next
        End Set
    End Property
    Public Property Bvalv() As Byte
        Get
            Return mBvalv
        End Get
        Set(ByVal Value As Byte)
            mBvalv = Value
            For i As Integer = 1 To 12
                Call CalcThetaV(i)
            Next
        End Set
    End Property
    ''' <summary>
    ''' The value set here is replaced on the next Uint or Uest assignment when mBpannDisp = 1.
    ''' </summary>
    Public Property Femb() As Double
        Get
            Return mFemb
        End Get
        Set(ByVal Value As Double)

            mFemb = Value
            CalcEta(IDemiss)

        End Set
    End Property

    ''' <summary>
    ''' Indexed by month, 1 to 12; the values are only as current as the last CalcThetaV for that
    ''' month.
    ''' </summary>
    Public ReadOnly Property ThetaWavg(ByVal Index As Integer) As Double
        Get
            Return mThetaWavg(Index)
        End Get
    End Property
    Public ReadOnly Property ThetaWf(ByVal Index As Integer) As Double
        Get
            Return mThetaWf(Index)
        End Get
    End Property
    Public ReadOnly Property ThetaWr(ByVal Index As Integer) As Double
        Get
            Return mThetaWr(Index)
        End Get
    End Property
    Public ReadOnly Property Vavg(ByVal Index As Integer) As Double
        Get
            Return mVavg(Index)
        End Get
    End Property
    ''' <summary>
    ''' Mean power (kW) the emitters take in month Index over their active days: Qin / (24 giorni).
    ''' </summary>
    Public ReadOnly Property Qih(ByVal Index As Integer) As Double
        Get
            ' Months with no active days return 0, so there is no division by zero.
            Return If(mGiorniAtt(Index) > 0, mQin(Index) / (24 * mGiorniAtt(Index)), 0)
        End Get
    End Property
    Public ReadOnly Property DeltaThetaEdes() As Double

        Get
            Return mDeltaThetaEdes
        End Get

    End Property

#End Region

#Region "        METODI"
    '####################################################################################################




    Public Function Clone() As ClsEmissione

        ' The copy goes through the setters, so order matters. IDcat resets n before N is copied.
        ' BcalcPhiPn = 1 recomputes the power before PhiPn overwrites it. IndAux sets Waux before
        ' Waux is copied. ThetaA, Alt, PhiVolH and the monthly arrays are not copied, and Femb is
        ' reproduced only through Uint/Uest with layout 1.
        Dim Emiss As New ClsEmissione(mBservizio)

        Emiss.IDcat = mIDcat
        Emiss.Btipo = mBtipo
        Emiss.descr = Me.descr
        Emiss.Brifl = mBrifl
        Emiss.IndAux = mIndAux
        Emiss.Waux = mWaux
        Emiss.ThetaWFdes = mThetaWFdes
        Emiss.ThetaWRdes = mThetaWRdes
        Emiss.B = mB
        Emiss.N = mN
        Emiss.BcalcPhiPn = mbCalcPhiPn
        Emiss.Bfunz = mBfunz
        Emiss.PhiPn = mPhiPn
        Emiss.BpannDisacc = Me.BpannDisacc
        Emiss.BpannDisp = mBpannDisp
        Emiss.Uint = mUint
        Emiss.Uest = mUest
        Emiss.BvCost = mBVcost
        Emiss.Vdes = mVdes
        Emiss.BtfCost = mBTfCost
        Emiss.BonOff = mBonOff
        Emiss.Bvalv = mBvalv


        Return Emiss


    End Function


    ''' <summary>
    ''' Reverse of IDemiss for stored codes. With mAlt at or below 4, code 8 gives category 5 with
    ''' type 2, and IDemiss maps that pair back to 8. Codes that no Case matches leave both fields
    ''' unchanged.
    ''' </summary>
    Public Sub CalcIDcat(ByVal IDem As Byte)

        If mBservizio = 3 Then
            mIDcat = IDem
            mBtipo = 1
            ' Both statements after Then belong to the single-line If, so code 6 alone becomes
            ' category 5 with type 2.
            If mIDcat = 6 Then mIDcat = 5 : mBtipo = 2
        Else
            If mAlt > 4 Then
                Select Case IDem
                    Case 1 To 3
                        mIDcat = 1
                        mBtipo = IDem
                    Case 4
                        mIDcat = 2
                    Case 5
                        mIDcat = 4
                    Case 6, 8
                        mIDcat = 7
                        If IDem = 8 Then mBtipo = 2 Else mBtipo = 1
                    Case 7
                        mIDcat = 8
                    Case 9
                        mIDcat = 9
                    Case 10
                        mIDcat = 6
                    Case 11, 12
                        mIDcat = 5
                        mBtipo = IDem - 10
                End Select
            Else
                Select Case IDem
                    Case 1 To 3
                        mIDcat = 1
                        mBtipo = IDem
                    Case 4 To 6
                        mIDcat = IDem - 2
                    Case 7 To 9
                        mIDcat = 5
                        mBtipo = IDem - 6
                    Case 10
                        mIDcat = 10
                End Select
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Example: supply 45, return 35 and mThetaA 20 give a difference of 20. With B 60 and n 1.3,
    ''' the power is 0.001 × 60 × 20^1.3 ≈ 2.95. Abs keeps the power positive when the mean water
    ''' temperature is below mThetaA.
    ''' </summary>
    Public Sub CalcPhiE()

        ' Poteza specifica di emissione. Valida per le varie tipologie di impianto
        ' Se varia  una delle variabili su cui si basa il calcolo PHIe va ricalcolata

        mDeltaThetaEdes = (mThetaWFdes + mThetaWRdes) / 2 - mThetaA

        If mbCalcPhiPn = 1 Then
            mPhiPn = 0.001 * mB * Abs(mDeltaThetaEdes) ^ mN

        End If

        ' The load factor is the month's output over the maximum deliverable output. For example,
        ' Qout 720, power 2 and 30 days give 720 / 1440 = 0.5; a month with no days, or a power of
        ' 0, gives 0.
        For Index As Integer = 1 To 12
            If mGiorniAtt(Index) > 0 And mPhiPn > 0 Then
                mFC(Index) = mQout(Index) / (mPhiPn * 24 * mGiorniAtt(Index))
            Else
                mFC(Index) = 0
            End If
            CalcThetaAv(Index)
        Next

    End Sub
    ''' <summary>
    ''' Mean water temperature rises above mThetaA by the design difference scaled by (partial
    ''' load)^(1/n). For example, mThetaA 20, difference 20, load 0.5 and n 1.3 give about 20 + 20 ×
    ''' 0.587 ≈ 31.7. If any input is not positive the result is 0, and CalcThetaV then zeroes the
    ''' whole month.
    ''' </summary>
    Private Sub CalcThetaAv(ByVal Index As Integer)

        'Calcolo della temperatura media dell'acqua nel giorno Index

        If mPhiAvg(Index) > 0 And mPhiPn > 0 And mN > 0 Then
            mThetaWavg(Index) = mThetaA + mDeltaThetaEdes * (mPhiAvg(Index) / mPhiPn) ^ (1 / mN)
        Else
            mThetaWavg(Index) = 0
        End If
        CalcThetaV(Index)

    End Sub

    ''' <summary>
    ''' Derives supply, return and flow for one month from the mean temperature; j = -1 for service
    ''' 3 reverses the side of the mean on which supply and return lie.
    ''' </summary>
    Private Sub CalcThetaV(ByVal Index As Integer)

        Dim j As Integer = 1
        If mBservizio = 3 Then j = -1

        ' Constant flow with constant supply: return = supply - j × Phi × 1000 / (Vdes × 1.16).
        ' For example, Phi 1.16 and Vdes 100 give a drop of 10, so supply 45 gives return 35.
        If mBVcost = 1 Then
            mVavg(Index) = mVdes
            If mBTfCost = 1 Then
                mThetaWf(Index) = mThetaWFdes
                If mVdes = 0 Then
                    mThetaWr(Index) = mThetaWRdes
                Else
                    mThetaWr(Index) = mThetaWFdes - j * mPhiAvg(Index) * 1000 / (mVdes * 1.16)
                End If
            Else
                ' Constant flow with varying supply: the spread comes from the flow and is split
                ' evenly around the mean.
                If mVdes > 0 Then
                    mDeltaTheta = 1000 * mPhiAvg(Index) / (mVdes * 1.16)
                End If
                mThetaWf(Index) = mThetaWavg(Index) + j * mDeltaTheta / 2
                mThetaWr(Index) = mThetaWavg(Index) - j * mDeltaTheta / 2
            End If
        Else
            ' Varying flow: the spread is fixed and the flow is derived from it. With a constant
            ' supply, the return is still the mean minus half the spread, not the supply minus the
            ' spread.
            If mBTfCost = 1 Then
                mThetaWf(Index) = mThetaWFdes
                mDeltaTheta = 10
            Else
                If mBonOff = 1 Then
                    mDeltaTheta = 10
                    ' On/off control puts the supply a full 10 above the mean and the return 5
                    ' below it, a spread of 15.
                    mThetaWf(Index) = mThetaWavg(Index) + j * mDeltaTheta
                Else
                    If mBvalv = 1 Then
                        mDeltaTheta = 20
                    Else
                        mDeltaTheta = 10
                    End If
                    mThetaWf(Index) = mThetaWavg(Index) + j * mDeltaTheta / 2
                End If
            End If
            mThetaWr(Index) = mThetaWavg(Index) - j * mDeltaTheta / 2
            If mThetaWf(Index) - mThetaWr(Index) = 0 Then
                mVavg(Index) = mVdes

            Else
                ' Example: mean 40 with the 10 K spread gives supply 45 and return 35; Phi 1.16
                ' then gives 1160 / 11.6 = 100.
                mVavg(Index) = j * 1000 * mPhiAvg(Index) / (1.16 * (mThetaWf(Index) - mThetaWr(Index)))

            End If
        End If

        ' A zero mean temperature, meaning no load or no nominal power, overrides every branch and
        ' clears all three values, including a constant supply.
        If mThetaWavg(Index) = 0 Then
            mThetaWf(Index) = 0
            mThetaWr(Index) = 0
            mVavg(Index) = 0
        End If

    End Sub

    ''' <summary>
    ''' Service 3 uses fixed values, and codes outside 1 to 6 leave mEta unchanged. Otherwise etaE
    ''' rows are chosen by IDem + 100 × band, and connLeto must be open.
    ''' </summary>
    Protected Overloads Sub CalcEta(ByVal IDem As Byte)

        If mBservizio = 3 Then
            Select Case IDem
                Case 1, 6
                    mEta = 0.98
                Case 2 To 5
                    mEta = 0.97
            End Select

            Exit Sub
        End If

        Dim IndPhiH1, IndPhiH2, Alt1, Alt2 As Integer
        Dim Interv1, Interv2, Eta1, Eta2 As Double
        Dim DR As OleDb.OleDbDataReader

        ' The first Case that matches wins: 0 to 4 uses band 0 only, values above 4 up to 10 use
        ' bands 1 and 2 between 6 and 10, and everything else uses bands 2 and 3 between 10 and
        ' 14.
        Select Case mAlt
            Case 0 To 4
                IndPhiH1 = 0 : IndPhiH2 = 0
            Case 4 To 10
                IndPhiH1 = 1 : IndPhiH2 = 2
                Interv1 = 6 : Interv2 = 10
            Case Else
                IndPhiH1 = 2 : IndPhiH2 = 3
                Interv1 = 10 : Interv2 = 14
        End Select

        Alt1 = IDem + 100 * IndPhiH1
        Alt2 = IDem + 100 * IndPhiH2

        ' For example, IDem 8 with mAlt 8 reads rows 108 and 208, sorted by alt so that the first
        ' read is the lower band, then calls Interp(8, 6, 10, η1, η2). With no rows, mEta keeps
        ' its previous value.
        Dim cmd As New OleDb.OleDbCommand("SELECT * FROM etaE WHERE ID=" & Alt1 & " OR ID=" & Alt2 & " ORDER BY alt", connLeto)
        DR = cmd.ExecuteReader
        If DR.HasRows Then
            DR.Read()

            If IndPhiH2 = IndPhiH1 Then
                mEta = DR(mIndPhi + 2)
            Else
                Eta1 = DR(mIndPhi + 2)
                DR.Read()
                Eta2 = DR(mIndPhi + 2)
                mEta = Interp(mAlt, Interv1, Interv2, Eta1, Eta2)
            End If
        End If
        DR.Close()

        ' For category 1 types 1 and 2, the efficiency after any reflectivity bonus is
        ' interpolated on the design supply temperature, between its value at 55 and 0.02 less at
        ' 85.
        If mIDcat = 1 And mBtipo < 3 Then
            'emissione idronica a pavimento non riflettente
            If mBrifl = 1 Then mEta += 0.01 ' Coeff. rifless.
            Eta1 = mEta
            Eta2 = mEta - 0.02
            mEta = Interp(mThetaWFdes, 55, 85, Eta1, Eta2)
        End If

        ' With panel layout 1 the efficiency is scaled by mFemb; for example, 0.95 × 0.8 = 0.76.
        If mIDcat = 5 Then
            If mBpannDisp = 1 Then mEta *= mFemb
        End If

    End Sub

#End Region


    ''' <summary>
    ''' mN = 1 and mFemb = 1 keep the power law and the efficiency scaling neutral until real values
    ''' are set. The mKaux default depends on the service.
    ''' </summary>
    Public Sub New(ByVal bs As Byte)

        MyBase.new(bs)

        ' Inizializzazione delle variabili per renderle visibili
        mN = 1
        mFemb = 1

        If mBservizio = 3 Or mBservizio = 1 Then
            mKaux = 0
        Else
            mKaux = 1
        End If

    End Sub

End Class
