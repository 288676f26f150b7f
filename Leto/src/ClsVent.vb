' Models the ventilation of one zone: it keeps the zone's ventilation settings, loads them from
' and saves them to the vent and ventMese tables, and derives monthly airflows and the monthly
' quantities built on them. Most setters store a value and then run a recalculation chain. CalcN
' feeds CalcQve. CalcQve runs CalcQelRif, CalcQelClass and then CalcQveEff, which in turn runs
' CalcBve. CalcQveRif sums the subzones before calling CalcQve. Every monthly array is sized 0 to
' 12 and is read only at indices 1 to 12. Set DestUso before Area or Vol, because for DestUso 1 or
' 18 those setters write into subZone(0).
Option Explicit On
Imports torvemex.base

Public Class ClsVent
    ''' <summary>
    ''' Subzones of the zone. CalcQveRif sums their Qve0, QveRif and Area, and CalcFCve weights by
    ''' their share of the zone area. When DestUso is 1 or 18, the DestUso setter keeps exactly one
    ''' entry here and mirrors the zone's Area and Vol into it.
    ''' </summary>
    Public subZone As New List(Of ClsSubZona)
    Public IDimpRisc As Byte
    Private mArea, mVol, mAreaSub, mAreaTot As Double
    Private mDestUso, mTipoZona As Byte
    ''' <summary>
    ''' CalcQveRif fills mQve0 and mQveRif from the subzones and scales them by 0.8 * mC1 * mC2 /
    ''' mEps. The constructor values 1, 1 and 0.8 make that factor exactly 1.
    ''' </summary>
    Private mQve0, mQveRif, mC1, mC2, mEps As Double
    ''' <summary>
    ''' Monthly flows for months 1 to 12, written by CalcQveEff and read by CalcQhum.
    ''' </summary>
    Private mQve() As Double
    Private mQve0mn, mQ1vex, mQvex, mQvef, mQveNight, mQveSup, mQveExt, mQveDes As Double
    ''' <summary>
    ''' mThetaSupPreRisc holds the stored monthly temperatures. They are copied into mThetaSup,
    ''' which CalcBve reads, only while BpreRisc is 1. mBveMn is the GiorniMese-weighted mean of
    ''' mBve.
    ''' </summary>
    Private mBve(), mThetaSupPreRisc(), mThetaSup(), mBveMn As Double
    Private mTint, mTintE As Double
    ''' <summary>
    ''' The DestUso setter sets mBeta to 1 or 1/3. The constructor fixes mBetaNight at 0.33, and
    ''' CalcQveEff uses it only in free-cooling months.
    ''' </summary>
    Private mFCve, mBeta, mBetaNight As Double
    Private mTipoVent, mTipoSens, mBpreRisc, mBfreeCool, mBresMono, mScherm, mBesp, mPerm As Byte
    Private mN50, mEve, mFve, mNnat As Double
    Private mBrisc, mBraffr As Byte
    ''' <summary>
    ''' Monthly values for months 1 to 12, refilled by CalcQelRif on every CalcQve.
    ''' </summary>
    Public QelRif() As Double
    Public EveRif As Double
    Public QelClass() As Double
    Public EveClass As Double
    ''' <summary>
    ''' The constructor sets both to 0.5. CalcQhum multiplies them into the saturation pressures for
    ''' the heating and cooling indoor states.
    ''' </summary>
    Private mUR, mURest As Double
    ''' <summary>
    ''' mGwv is either set directly or derived. For DestUso 1 it is 250 scaled by Area/AreaTot. For
    ''' DestUso above 1 it is mGwv_Af * Area.
    ''' </summary>
    Private mGwv, mGwv_Af As Double
    ''' <summary>
    ''' The monthly arrays (indices 1 to 12) and their yearly totals are all rewritten together by
    ''' CalcQhum.
    ''' </summary>
    Private mQHhum(), mQChum(), mQwvInt(), mQHwvVe(), mQCwvVe(), mQHhumTot, mQChumTot, mQwvIntTot As Double
    Private mGiorniAtt() As Integer

    ''' <summary>
    ''' Writes this zone to the OleDb tables by delete-then-insert, so at most one vent row per
    ''' IDzona is left from this method. Bute 1 stores only nNat. Any other value stores the
    ''' remaining settings and the twelve ventMese rows.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal IDzo As Integer, ByVal Bute As Byte)
        ' If the table is missing, this DELETE throws. The catch below then treats that failure as
        ' the signal to create the tables.
        Dim cmd As New OleDb.OleDbCommand("DELETE FROM vent WHERE IDzona=" & CStr(IDzo), cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Any exception here leads to table creation. CreaTabella reports its own errors in a
            ' message box rather than throwing, so the INSERT below always runs.
            CreaTabella(cnn)
        End Try
        ' The row starts with only IDzona and tipoVent. Every other column keeps its table default
        ' (0 per CreaTabella) until the UPDATEs below fill it.
        cmd.CommandText = "INSERT INTO vent (IDzona,tipoVent) VALUES (" & CStr(IDzo) & "," & mTipoVent & ")"
        cmd.ExecuteNonQuery()

        ' For Bute 1, only nNat is written. The other columns stay at their defaults, and ventMese
        ' is left untouched.
        If Bute = 1 Then 'Se UTE
            cmd.CommandText = "UPDATE vent SET nNat=" & VirgPunto(mNnat.ToString) & " WHERE IDzona=" & CStr(IDzo)
            cmd.ExecuteNonQuery()
        Else
            cmd.CommandText = "UPDATE vent SET perm=" & CStr(mPerm) & ",bResMono=" & mBresMono & ",scherm=" & CStr(mScherm) & ",bEsp=" &
                CStr(mBesp) & " WHERE IDzona=" & CStr(IDzo)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE vent SET qVeRif=" & VirgPunto(mQveRif.ToString) & " WHERE IDzona=" & CStr(IDzo)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE vent SET qVeSup=" & VirgPunto(mQveSup.ToString) & ", qVeExt=" &
                VirgPunto(mQveExt.ToString) & ", bFreeCool=" & mBfreeCool & ", qVeNight=" & VirgPunto(mQveNight.ToString) & ", tipoSens=" &
                mTipoSens & " WHERE IDzona=" & CStr(IDzo)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE vent SET bPreRisc=" & mBpreRisc & " WHERE IDzona = " & CStr(IDzo)
            cmd.ExecuteNonQuery()

            cmd.CommandText = "UPDATE vent SET bRisc=" & mBrisc & " WHERE IDzona=" & CStr(IDzo)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE vent SET bRaffr=" & mBraffr & " WHERE IDzona=" & CStr(IDzo)
            cmd.ExecuteNonQuery()

            ' The zone's old monthly rows go first, as its vent row does above.
            cmd.CommandText = "DELETE FROM ventMese WHERE IDzona=?"
            ' The parameter applies only to this DELETE. It is cleared right after, so the INSERT
            ' strings below, which embed their values as text, carry no leftover parameter.
            cmd.Parameters.AddWithValue("@IDzona", IDzo)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' Stores mThetaSupPreRisc, not mThetaSup, as one row per month 1 to 12. The Apri
            ' overloads read these rows back through the ThetaSupPreRisc setter.
            For M = 1 To 12
                cmd.CommandText = "INSERT INTO ventMese (IDzona,mese,thetaSup) VALUES (" & CStr(IDzo) & "," & CStr(M) & "," &
                    VirgPunto(mThetaSupPreRisc(M).ToString) & ")"
                cmd.ExecuteNonQuery()
            Next

        End If

    End Sub

    ''' <summary>
    ''' Loads one zone from SQLite. bU 1 reads only nNat; otherwise it reads the settings, with
    ''' fallbacks for missing columns, plus the monthly temperatures. TipoSens and BpreRisc go
    ''' through their setters, so CalcFCve and CalcBve run while loading. Unlike the OleDb
    ''' connection overload, this one does not reload subZone. The CalcQveRif at the end therefore
    ''' sums whatever the list already holds.
    ''' </summary>
    Public Overloads Sub Apri(ByRef cnn As SQLite.SQLiteConnection, ByVal IDzo As Integer, ByVal bU As Byte)
        Dim bErr As Byte = 0
        Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM vent WHERE IDzona=" & CStr(IDzo), cnn)
        Dim dr As SQLite.SQLiteDataReader
        dr = cmd.ExecuteReader
        dr.Read()
        mTipoVent = dr("tipoVent")
        If bU = 1 Then 'Se UTE
            mNnat = dr("nNat")
        Else
            mPerm = dr("perm")
            mScherm = dr("scherm")
            mBresMono = dr("bResMono")
            mBesp = dr("bEsp")
            mQveSup = dr("qVeSup")
            mQveExt = dr("qVeExt")
            mBfreeCool = dr("bFreeCool")
            mQveNight = dr("qVeNight")
            Me.TipoSens = dr("tipoSens")
            Me.BpreRisc = dr("bPreRisc")

            ' bRisc and bRaffr are read only when mTipoVent > 0. If either column is absent, bErr
            ' marks it, and the values are taken from the ventP table below.
            If mTipoVent > 0 Then
                Try
                    mBrisc = dr("bRisc")
                    mBraffr = dr("bRaffr")
                Catch ex As Exception
                    bErr = 1
                End Try
            End If

            ' A missing qVeRif column keeps the previous mQveRif. CalcQveRif at the end of this
            ' method resets and re-sums mQveRif from the subzones anyway.
            Try
                mQveRif = dr("qVeRif")
            Catch ex As Exception
            End Try

        End If
        dr.Close()

        ' Errors while reading ventP are swallowed, leaving mBrisc and mBraffr at their earlier
        ' values.
        If bErr = 1 Then
            Try
                cmd.CommandText = "Select * FROM ventP WHERE IDzona=" & CStr(IDzo)
                dr = cmd.ExecuteReader
                dr.Read()
                mBrisc = dr("bRisc")
                mBraffr = dr("bRaffr")
                dr.Close()
            Catch ex As Exception
            End Try
        End If

        ' If ExecuteReader throws, dr still refers to the reader closed above. The IsClosed test
        ' then skips the loop, and the monthly temperatures keep their current values.
        If bU = 0 Then
            cmd.CommandText = "Select * FROM ventMese WHERE IDzona=" & CStr(IDzo) & " ORDER BY mese"
            Try
                dr = cmd.ExecuteReader
            Catch ex As Exception
            End Try
            If Not dr Is Nothing Then
                If Not dr.IsClosed Then
                    Do While dr.Read
                        ' The mese column indexes the 1-to-12 months. The setter also sets the
                        ' supply temperature when BpreRisc is 1.
                        Me.ThetaSupPreRisc(dr("mese")) = dr("thetaSup")
                    Loop
                    dr.Close()
                End If
            End If
        End If
        ' CalcN can replace an mNnat just read for UTE. For example, Perm 1 sets it to 0.5. It
        ' then runs CalcQve, and CalcQveRif re-sums the subzones.
        CalcN()
        CalcQveRif()
    End Sub

    ''' <summary>
    ''' Loads from a reader that the caller has already positioned on a vent row. This method
    ''' neither advances nor closes it. Fields are assigned directly, with no ventP fallback, no
    ''' monthly temperatures and no subzones. The three Calc calls at the end bring the derived
    ''' values in line.
    ''' </summary>
    Public Overloads Sub Apri(ByRef DR As OleDb.OleDbDataReader, ByVal bU As Byte)
        mTipoVent = DR("tipoVent")
        If bU = 1 Then 'Se UTE
            mNnat = DR("nNat")
        Else
            mPerm = DR("perm")
            mScherm = DR("scherm")
            mBresMono = DR("bResMono")
            mBesp = DR("bEsp")
            mQveSup = DR("qVeSup")
            mQveExt = DR("qVeExt")
            mBfreeCool = DR("bFreeCool")
            mQveNight = DR("qVeNight")
            mTipoSens = DR("tipoSens")
            mBpreRisc = DR("bPreRisc")

            ' A missing bRisc or bRaffr column is ignored here, leaving the earlier values,
            ' because this overload has no connection to query ventP.
            If mTipoVent > 0 Then
                Try
                    mBrisc = DR("bRisc")
                    mBraffr = DR("bRaffr")
                Catch ex As Exception
                End Try
            End If

            Try
                mQveRif = DR("qVeRif")
            Catch ex As Exception
            End Try

        End If
        CalcN()
        CalcFCve()
        CalcQveRif()
    End Sub

    ''' <summary>
    ''' Same load as the SQLite overload, but it also rebuilds subZone from the subZone table and
    ''' runs CalcFCve. mDestUso, mArea and mVol must already be set, because the new subzones and
    ''' the single default subzone take them.
    ''' </summary>
    Public Overloads Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal IDzo As Integer, ByVal bU As Byte)
        Dim bErr As Byte = 0
        Dim cmd As New OleDb.OleDbCommand("SELECT * FROM vent WHERE IDzona=" & CStr(IDzo), cnn)
        Dim dr As OleDb.OleDbDataReader
        dr = cmd.ExecuteReader
        dr.Read()
        mTipoVent = dr("tipoVent")
        If bU = 1 Then 'Se UTE
            mNnat = dr("nNat")
        Else
            mPerm = dr("perm")
            mScherm = dr("scherm")
            mBresMono = dr("bResMono")
            mBesp = dr("bEsp")
            mQveSup = dr("qVeSup")
            mQveExt = dr("qVeExt")
            mBfreeCool = dr("bFreeCool")
            mQveNight = dr("qVeNight")
            mTipoSens = dr("tipoSens")
            mBpreRisc = dr("bPreRisc")

            If mTipoVent > 0 Then
                Try
                    mBrisc = dr("bRisc")
                    mBraffr = dr("bRaffr")
                Catch ex As Exception
                    bErr = 1
                End Try
            End If

            Try
                mQveRif = dr("qVeRif")
            Catch ex As Exception
            End Try

        End If
        dr.Close()
        If bErr = 1 Then
            Try
                cmd.CommandText = "Select * FROM ventP WHERE IDzona=" & CStr(IDzo)
                dr = cmd.ExecuteReader
                dr.Read()
                mBrisc = dr("bRisc")
                mBraffr = dr("bRaffr")
                dr.Close()
            Catch ex As Exception
            End Try
        End If

        If bU = 0 Then
            cmd.CommandText = "Select * FROM ventMese WHERE IDzona=" & CStr(IDzo) & " ORDER BY mese"
            Try
                dr = cmd.ExecuteReader
            Catch ex As Exception
            End Try
            ' If the query threw, dr is the reader closed earlier, and the loop is skipped.
            If Not dr Is Nothing Then
                If Not dr.IsClosed Then
                    Do While dr.Read
                        Me.ThetaSupPreRisc(dr("mese")) = dr("thetaSup")
                    Loop
                    dr.Close()
                End If
            End If
        End If

        ' The list is cleared for every bU, but it is refilled only when bU is 0.
        subZone.Clear()
        If bU = 0 Then
            cmd.CommandText = "SELECT * FROM subZone WHERE IDzona=" & CStr(IDzo) & " ORDER BY ID"
            Dim ss As Integer
            Dim sub1 As ClsSubZona
            Try
                dr = cmd.ExecuteReader
            Catch ex As Exception
            End Try
            If Not dr Is Nothing AndAlso Not dr.IsClosed Then
                ' Each row's ID identifies a subzone. The subzone is built with the zone's current
                ' mDestUso and then loads its own data from the same connection.
                While dr.Read
                    ss = dr("ID")
                    sub1 = New ClsSubZona(mDestUso)
                    sub1.Apri(cnn, IDzo, ss)
                    subZone.Add(sub1)
                End While
                dr.Close()
            End If

            ' DestUso 1 and 18 need exactly one subzone, because the Area and Vol setters write
            ' into subZone(0). If none were stored, one is made from the zone's own area and
            ' volume.
            If mDestUso = 1 Or mDestUso = 18 Then
                If subZone.Count = 0 Then
                    sub1 = New ClsSubZona(mDestUso)
                    sub1.Area = mArea
                    sub1.Vol = mVol
                    subZone.Add(sub1)
                End If
            End If
        End If

        ' Each call ends in CalcQve or CalcQveEff, so the last one leaves mQve consistent with
        ' every input loaded above.
        CalcN()
        CalcFCve()
        CalcQveRif()

        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Creates the vent and ventMese tables with the columns that Salva writes, all defaulting to
    ''' 0. Each CREATE is tried on its own, and a failure only shows a message. That way ventMese is
    ''' still attempted when vent already exists.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
        Dim tStringa1 As String
        tStringa1 = "CREATE TABLE vent (
        IDzona INTEGER DEFAULT 0,
        tipoVent BYTE DEFAULT 0,
        bResMono BYTE DEFAULT 0,
        perm BYTE DEFAULT 0,
        scherm BYTE DEFAULT 0,
        bEsp BYTE DEFAULT 0,
        nNat DOUBLE DEFAULT 0,
        qVeRif DOUBLE DEFAULT 0,
        qVeSup DOUBLE DEFAULT 0,
        qVeExt DOUBLE DEFAULT 0,
        bFreeCool BYTE DEFAULT 0,
        qVeNight DOUBLE DEFAULT 0,
        tipoSens BYTE DEFAULT 0,
        bPreRisc INTEGER DEFAULT 0,
        bRisc BYTE DEFAULT 0,
        bRaffr BYTE DEFAULT 0)"

        Dim co As New OleDb.OleDbCommand(tStringa1, cnn)
        Try
            co.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        tStringa1 = "CREATE TABLE ventMese (
        IDzona INTEGER DEFAULT 0,
        mese INTEGER DEFAULT 0,
        thetaSup DOUBLE DEFAULT 0)"

        co.CommandText = tStringa1
        Try
            co.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub CalcQelRif()
        ' EveRif is picked by which flows are positive. Supply and extract both positive gives
        ' 0.35, or 0.5 when BpreRisc is 2. Supply only gives 0.3. Anything else gives 0.25.
        If mQveSup * mQveExt > 0 Then
            If mBpreRisc = 2 Then
                Me.EveRif = 0.5
            Else
                Me.EveRif = 0.35
            End If
        ElseIf mQveSup > 0 Then
            Me.EveRif = 0.3
        Else
            Me.EveRif = 0.25
        End If
        ' Runs inside CalcQve, so it uses the mQvex just computed but whatever mFCve is current.
        ' CalcFCve alone does not refresh these values. Example: supply 0.1, extract 0.1, FCve 1,
        ' Qvex 0 gives 3600 * 0.2 = 720, then * 0.35 = 252, then * 0.024 = 6.048, times
        ' GiorniMese(M).
        For M = 1 To 12
            QelRif(M) = 3600 * ((mQveSup + mQveExt) * mFCve + mQvex) * EveRif * 0.024 * GiorniMese(M)
        Next
    End Sub

    ''' <summary>
    ''' Same formula as CalcQelRif, but with EveClass fixed at 0.25 whatever the flows.
    ''' </summary>
    Private Sub CalcQelClass()
        Me.EveClass = 0.25
        For M = 1 To 12
            QelClass(M) = 3600 * ((mQveSup + mQveExt) * mFCve + mQvex) * EveClass * 0.024 * GiorniMese(M)
        Next
    End Sub

    ''' <summary>
    ''' Copies subzones through their own Clone, then sets the remaining values through the new
    ''' object's setters, so every recalculation chain runs. The order matters. DestUso first
    ''' normalises subZone and sets default temperatures and mGwv. Area and Vol then reach
    ''' subZone(0). BpreRisc comes before the monthly temperatures so they are copied into
    ''' mThetaSup. Gwv comes last so the copied value overrides the derived one. Values not listed,
    ''' such as mAreaTot, come from the constructor and those setters.
    ''' </summary>
    Public Function Clone() As ClsVent
        Dim vv As New ClsVent

        For Each ss As ClsSubZona In subZone
            vv.subZone.Add(ss.Clone())

        Next


        With vv
            .DestUso = mDestUso
            .Area = mArea
            .Vol = mVol
            .TipoZona = mTipoZona
            .TipoVent = mTipoVent
            .Perm = mPerm
            .Scherm = mScherm
            .BresMono = mBresMono
            .Besp = mBesp
            .Nnat = mNnat
            .QveSup = mQveSup
            .QveExt = mQveExt
            .BfreeCool = mBfreeCool
            .QveNight = mQveNight
            .TipoSens = mTipoSens
            .BpreRisc = mBpreRisc
            .QveRif = mQveRif
            For M = 1 To 12
                .ThetaSupPreRisc(M) = mThetaSupPreRisc(M)
            Next
            .Gwv = mGwv
            .Brisc = mBrisc
            .Braffr = mBraffr

        End With
        Return vv
    End Function

    Public ReadOnly Property UR() As Double
        Get
            Return mUR
        End Get
    End Property

    ''' <summary>
    ''' Default indexed property, so v(M) = x sets month M's stored temperature. It is mirrored into
    ''' mThetaSup only while BpreRisc is 1, and CalcBve then refreshes mBve and mBveMn. Set BpreRisc
    ''' before the months, because the BpreRisc setter copies nothing.
    ''' </summary>
    Default Public Property ThetaSupPreRisc(ByVal Index As Integer) As Double
        Get
            Return mThetaSupPreRisc(Index)
        End Get
        Set(ByVal Value As Double)
            mThetaSupPreRisc(Index) = Value
            If mBpreRisc = 1 Then
                mThetaSup(Index) = mThetaSupPreRisc(Index)
            End If
            CalcBve()
        End Set
    End Property

    Public Property Brisc() As Byte
        Get
            Return mBrisc
        End Get
        Set(ByVal Value As Byte)
            mBrisc = Value
        End Set
    End Property

    Public Property Braffr() As Byte
        Get
            Return mBraffr
        End Get
        Set(ByVal Value As Byte)
            mBraffr = Value
        End Set
    End Property

    ''' <summary>
    ''' Plain access to mGiorniAtt at indices 0 to 12. No calculation in this class reads it.
    ''' </summary>
    Public Property GiorniAtt(ByVal Index As Integer) As Integer
        Get
            Return mGiorniAtt(Index)
        End Get
        Set(ByVal Value As Integer)
            mGiorniAtt(Index) = Value
        End Set
    End Property

    Public Property Tint() As Double
        Get
            Return mTint
        End Get
        Set(ByVal Value As Double)
            ' Only CalcBve runs here. mQve and the humidity loads keep their old values until
            ' CalcQveEff or CalcQhum runs again through another setter.
            mTint = Value
            CalcBve()
        End Set
    End Property

    Public Property TintE() As Double
        Get
            Return mTintE
        End Get
        Set(ByVal Value As Double)
            mTintE = Value
            CalcBve()
        End Set
    End Property

    Public Function QveSupEff() As Double
        ' Example: QveSup 0.05, FCve 0.8 and Qvex 0.01 give 0.04 + 0.01 = 0.05, then * 3600 = 180.
        Return 3600 * (mQveSup * FCve + mQvex)
    End Function

    Public Function QveExtEff() As Double
        Return 3600 * (mQveExt * FCve + mQvex)
    End Function

    Public Property QveSup() As Double
        Get
            Return mQveSup
        End Get
        Set(ByVal Value As Double)
            mQveSup = Value
            CalcQve()
        End Set
    End Property

    Public Property Qve0() As Double
        Get
            Return mQve0
        End Get
        Set(ByVal Value As Double)
            mQve0 = Value
        End Set
    End Property

    Public Property QveRif() As Double
        Get
            Return mQveRif
        End Get
        Set(ByVal Value As Double)
            mQveRif = Value
            CalcQve()
        End Set
    End Property

    Public Property TipoZona() As Byte
        Get
            Return mTipoZona
        End Get
        Set(ByVal Value As Byte)
            mTipoZona = Value
        End Set
    End Property

    Public Property TipoVent() As Byte
        Get
            Return mTipoVent
        End Get
        Set(ByVal Value As Byte)
            ' Only zones with TipoZona > 0 get mNnat from the type. Types 1 to 5 give 0.1, 0.5, 1,
            ' 3 and 10, and any other value keeps mNnat. Any later CalcN can still overwrite it.
            mTipoVent = Value
            If mTipoZona > 0 Then
                Select Case mTipoVent
                    Case 1
                        mNnat = 0.1
                    Case 2
                        mNnat = 0.5
                    Case 3
                        mNnat = 1
                    Case 4
                        mNnat = 3
                    Case 5
                        mNnat = 10
                End Select
            End If
            CalcQve()
        End Set
    End Property

    Public Property Nnat() As Double
        Get
            Return mNnat
        End Get
        Set(ByVal Value As Double)
            mNnat = Value
            ' Only CalcQveEff runs. mQve0mn, which for TipoVent 2 depends on mNnat, is not
            ' refreshed until CalcQve runs.
            CalcQveEff()
        End Set
    End Property

    Public Property BfreeCool() As Byte
        Get
            Return mBfreeCool
        End Get
        Set(ByVal Value As Byte)
            mBfreeCool = Value
            CalcQveEff()
        End Set
    End Property

    Public Property QveNight() As Double
        Get
            Return mQveNight
        End Get
        Set(ByVal Value As Double)
            mQveNight = Value
            CalcQveEff()
        End Set
    End Property

    Public Property BpreRisc() As Byte
        Get
            Return mBpreRisc
        End Get
        Set(ByVal Value As Byte)
            ' Only the flag and mBve change here. The monthly temperatures are copied into
            ' mThetaSup only by later ThetaSupPreRisc assignments.
            mBpreRisc = Value
            CalcBve()
        End Set
    End Property

    Public Property ThetaSup(ByVal Index As Integer) As Double
        Get
            Return mThetaSup(Index)
        End Get
        Set(ByVal Value As Double)
            mThetaSup(Index) = Value
            CalcBve()
        End Set
    End Property

    Public Property QveExt() As Double
        Get
            Return mQveExt
        End Get
        Set(ByVal Value As Double)
            mQveExt = Value
            CalcQve()
        End Set
    End Property

    Public Property Vol() As Double
        Get
            Return mVol
        End Get
        Set(ByVal Value As Double)
            mVol = Value
            ' Requires subZone to have an entry, which the DestUso setter guarantees for these two
            ' uses. CalcQve runs below, but the subzone totals are re-summed only by CalcQveRif.
            If mDestUso = 1 Or mDestUso = 18 Then
                subZone(0).Vol = mVol
            End If
            CalcQve()
        End Set
    End Property

    Public Property Area() As Double
        Get
            Return mArea
        End Get
        Set(ByVal Value As Double)
            mArea = Value
            ' Example: DestUso 2 has mGwv_Af 6, so an area of 100 gives mGwv 600. CalcQhum is not
            ' called here, so the humidity loads keep the old mGwv until the Gwv, AreaTot or
            ' DestUso setter runs.
            If mDestUso > 1 Then
                mGwv = mGwv_Af * mArea
            End If
            If mDestUso = 1 Or mDestUso = 18 Then
                subZone(0).Area = mArea
            End If
            CalcQveRif()
        End Set
    End Property

    Public Property AreaTot() As Double
        Get
            Return mAreaTot
        End Get
        Set(ByVal Value As Double)
            mAreaTot = Value
            ' For DestUso 1, mGwv is 250 scaled by this zone's share of the total area. Example:
            ' Area 80 and AreaTot 200 give 100. An AreaTot of 0 falls back to the full 250 instead
            ' of dividing by zero.
            If mDestUso = 1 Then
                If mAreaTot = 0 Then
                    mGwv = 250
                Else
                    mGwv = 250 * mArea / mAreaTot
                End If
            End If
            CalcQhum()
        End Set
    End Property

    Public Property BresMono() As Byte
        Get
            Return (mBresMono)
        End Get
        Set(ByVal Value As Byte)
            mBresMono = Value
            CalcN()
        End Set
    End Property

    Public Property Perm() As Byte
        Get
            Return mPerm
        End Get
        Set(ByVal Value As Byte)
            mPerm = Value
            CalcN()
        End Set
    End Property

    Public Property Scherm() As Byte
        Get
            Return mScherm
        End Get
        Set(ByVal Value As Byte)
            mScherm = Value
            CalcN()
        End Set
    End Property

    Public Property Besp() As Byte
        Get
            Return mBesp
        End Get
        Set(ByVal Value As Byte)
            mBesp = Value
            CalcN()
        End Set
    End Property

    Public Property DestUso() As Byte
        Get
            Return mDestUso
        End Get
        Set(ByVal Value As Byte)
            mDestUso = Value
            ' Uses 1 to 3 and 5 take the full mBeta of 1. Every other use takes 1/3, which shrinks
            ' the mechanical share in CalcQveEff.
            If mDestUso <= 3 Or mDestUso = 5 Then
                mBeta = 1
            Else
                mBeta = 1 / 3
            End If
            ' Uses 1 and 18 keep exactly one subzone. One is created if the list is empty, extras
            ' are removed from the end, and the zone's area and volume are copied into it.
            If mDestUso = 1 Or mDestUso = 18 Then
                If subZone.Count = 0 Then
                    Dim sc As New ClsSubZona(mDestUso)
                    subZone.Add(sc)
                End If
                If subZone.Count > 1 Then
                    For N = subZone.Count - 1 To 1 Step -1
                        subZone.RemoveAt(N)
                    Next
                End If
                subZone(0).Area = mArea
                subZone(0).Vol = mVol
            End If
            For Each ss As ClsSubZona In subZone
                ss.DestUso = mDestUso
            Next
            ' mBresMono is zeroed without calling CalcN, so mN50, mNnat and mEve keep their
            ' earlier values until a Perm, Scherm, Besp or BresMono setter runs.
            If mDestUso <> 1 Then
                mBresMono = 0
            End If
            ' Cases 14 and 18 leave mGwv_Af unchanged. Values outside 1 to 18 also leave mTint and
            ' mTintE as they were.
            Select Case mDestUso
                Case 1
                    mTint = 20
                    mTintE = 26
                    If mAreaTot = 0 Then
                        mGwv = 250
                    Else
                        mGwv = 250 * mArea / mAreaTot
                    End If
                Case 2
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 6
                Case 3
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 5
                Case 4
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 6
                Case 5
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 14
                Case 6
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 27
                Case 7
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 16
                Case 8
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 12
                Case 9
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 16
                Case 10
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 31
                Case 11
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 26
                Case 12
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 31
                Case 13
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 9
                Case 14
                    mTint = 28
                    mTintE = 28
                Case 15
                    mTint = 18
                    mTintE = 24
                    mGwv_Af = 11
                Case 16
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 8
                Case 17
                    mTint = 20
                    mTintE = 26
                    mGwv_Af = 16
                Case 18
                    mTint = 18
                    mTintE = 26
            End Select
            If mDestUso > 1 Then
                mGwv = mGwv_Af * mArea
            End If
            ' CalcQhum runs before CalcQveRif, so it uses the mQve from before this change.
            CalcQhum()
            CalcFCve()
            CalcQveRif()
        End Set
    End Property

    Public Property TipoSens() As Byte
        Get
            Return mTipoSens
        End Get
        Set(ByVal Value As Byte)
            mTipoSens = Value
            CalcFCve()
        End Set
    End Property

    Public ReadOnly Property QHwvVe(ByVal Index As Integer) As Double
        Get
            Return mQHwvVe(Index)
        End Get
    End Property

    Public ReadOnly Property QCwvVe(ByVal Index As Integer) As Double
        Get
            Return mQCwvVe(Index)
        End Get
    End Property

    Public ReadOnly Property QwvInt(ByVal Index As Integer) As Double
        Get
            Return mQwvInt(Index)
        End Get
    End Property

    Public ReadOnly Property QHhum(ByVal Index As Integer) As Double
        Get
            Return mQHhum(Index)
        End Get
    End Property

    Public ReadOnly Property QChum(ByVal Index As Integer) As Double
        Get
            Return mQChum(Index)
        End Get
    End Property

    Public ReadOnly Property QwvIntTot() As Double
        Get
            Return mQwvIntTot
        End Get
    End Property

    Public ReadOnly Property QHhumTot() As Double
        Get
            Return mQHhumTot
        End Get
    End Property

    Public ReadOnly Property QChumTot() As Double
        Get
            Return mQChumTot
        End Get
    End Property

    Public ReadOnly Property BveMn() As Double
        Get
            Return mBveMn
        End Get
    End Property

    Public ReadOnly Property Bve(ByVal Index As Integer) As Double
        Get
            Return mBve(Index)
        End Get
    End Property

    Public ReadOnly Property FCve() As Double
        Get
            Return mFCve
        End Get
    End Property

    Public ReadOnly Property Qve0mn() As Double
        Get
            Return mQve0mn
        End Get
    End Property

    Public ReadOnly Property Q1vex() As Double
        Get
            Return mQ1vex
        End Get
    End Property

    Public ReadOnly Property Qvex() As Double
        Get
            Return mQvex
        End Get
    End Property

    Public ReadOnly Property Qvef() As Double
        Get
            Return mQvef
        End Get
    End Property

    Public ReadOnly Property Beta() As Double
        Get
            Return mBeta
        End Get
    End Property

    Public ReadOnly Property E() As Double
        Get
            Return mEve
        End Get
    End Property

    Public ReadOnly Property F() As Double
        Get
            Return mFve
        End Get
    End Property

    Public ReadOnly Property N50() As Double
        Get
            Return mN50
        End Get
    End Property

    Public ReadOnly Property AreaSub() As Double
        Get
            Return mAreaSub
        End Get
    End Property

    Public ReadOnly Property Qve(ByVal Index As Integer) As Double
        Get
            Return mQve(Index)
        End Get
    End Property

    Public Property Gwv() As Double
        Get
            Return mGwv
        End Get
        Set(ByVal Value As Double)
            mGwv = Value
            CalcQhum()
        End Set
    End Property

    ''' <summary>
    ''' Builds monthly humidity loads from the indoor states, set by mTint/mUR for heating and
    ''' mTintE/mURest for cooling, and each month's climate pressure. It uses the mQve that
    ''' CalcQveEff last produced, so run it after the flows are current.
    ''' </summary>
    Public Sub CalcQhum()
        Dim hwion, hwiest, hve As Double
        hwion = UmidAss(PressSat(mTint, 0) * mUR)
        hwiest = UmidAss(PressSat(mTintE, 0) * mURest)
        mQwvIntTot = 0
        mQHhumTot = 0
        mQChumTot = 0
        For M = 1 To 12
            hve = UmidAss(Prog.Clima.Mesi(M).Press)

            mQHwvVe(M) = 3062.976 * mQve(M) * (hwion - hve) * 0.024 * GiorniMese(M)
            mQCwvVe(M) = 3062.976 * mQve(M) * (hwiest - hve) * 0.024 * GiorniMese(M)

            mQwvInt(M) = hwv * mGwv * 0.024 * GiorniMese(M) / 3600
            ' The net heating load is the ventilation term minus the internal term, and the
            ' cooling load is the reverse. Each is floored at 0. Example: a ventilation term of 50
            ' and an internal term of 70 give a heating load of 0, not -20.
            mQHhum(M) = mQHwvVe(M) - mQwvInt(M)
            If mQHhum(M) < 0 Then mQHhum(M) = 0
            mQChum(M) = mQwvInt(M) - mQCwvVe(M)
            If mQChum(M) < 0 Then mQChum(M) = 0
            mQwvIntTot += mQwvInt(M)
            mQHhumTot += mQHhum(M)
            mQChumTot += mQChum(M)
        Next
    End Sub

    ''' <summary>
    ''' Looks up mN50 by Perm in one of two tables, chosen by BresMono: 2, 7, 14 when BresMono is 1,
    ''' and 1, 4, 8 otherwise. mNnat comes from Perm, Scherm and Besp. Any combination not listed
    ''' keeps the previous values. Example: BresMono 0, Perm 3, Scherm 2, Besp 1 give N50 8, Nnat
    ''' 0.9, Eve 0.07 and Fve 15.
    ''' </summary>
    Private Sub CalcN()
        If mBresMono = 1 Then
            Select Case mPerm
                Case 1
                    mN50 = 2
                    mNnat = 0.5
                Case 2
                    mN50 = 7
                    Select Case mScherm
                        Case 1
                            mNnat = 0.7
                        Case 2
                            mNnat = 0.6
                        Case 3
                            mNnat = 0.5
                    End Select
                Case 3
                    mN50 = 14
                    Select Case mScherm
                        Case 1
                            mNnat = 1.2
                        Case 2
                            mNnat = 0.9
                        Case 3
                            mNnat = 0.6
                    End Select
            End Select
        Else
            Select Case mPerm
                Case 1
                    mN50 = 1
                    mNnat = 0.5
                Case 2
                    mN50 = 4
                    Select Case mScherm
                        Case 1
                            If mBesp = 1 Then
                                mNnat = 0.7
                            Else
                                mNnat = 0.6
                            End If
                        Case 2
                            If mBesp = 1 Then
                                mNnat = 0.6
                            Else
                                mNnat = 0.5
                            End If
                        Case 3
                            mNnat = 0.5
                    End Select
                Case 3
                    mN50 = 8
                    Select Case mScherm
                        Case 1
                            If mBesp = 1 Then
                                mNnat = 1.2
                            Else
                                mNnat = 1
                            End If
                        Case 2
                            If mBesp = 1 Then
                                mNnat = 0.9
                            Else
                                mNnat = 0.7
                            End If
                        Case 3
                            If mBesp = 1 Then
                                mNnat = 0.6
                            Else
                                mNnat = 0.5
                            End If
                    End Select
            End Select
        End If

        ' mEve depends only on Besp and Scherm. A Scherm outside 1 to 3 keeps the previous mEve,
        ' while mFve is always reset to 15 or 20.
        If mBesp = 1 Then
            Select Case mScherm
                Case 1
                    mEve = 0.1
                Case 2
                    mEve = 0.07
                Case 3
                    mEve = 0.04
            End Select
            mFve = 15
        Else
            Select Case mScherm
                Case 1
                    mEve = 0.03
                Case 2
                    mEve = 0.02
                Case 3
                    mEve = 0.01
            End Select
            mFve = 20
        End If
        CalcQve()
    End Sub

    Private Sub CalcQve()
        ' Example: Vol 300, N50 4 and Eve 0.03 give 36 / 3600 = 0.01.
        mQ1vex = mVol * mN50 * mEve / 3600

        If mTipoVent = 2 Then
            mQve0mn = mVol * mNnat / 3600
        Else
            mQve0mn = 0
        End If

        mQveDes = Math.Max(mQveSup, mQveExt)
        mQvef = Math.Max(mQve0, mQveDes)

        ' Any zero among Eve, N50 and Vol would make the divisions below fail, so mQvex then
        ' equals mQ1vex. Example: Vol 300, N50 4, Eve 0.03, Fve 20, supply 0.1 and extract 0 give
        ' a ratio of 0.1 / 0.333 = 0.3. That ratio squared times 666.7 is 60, so mQvex = 0.01 / 61
        ' ≈ 0.000164. Equal supply and extract leave mQvex at mQ1vex.
        If mEve * mN50 * mVol = 0 Then
            mQvex = mQ1vex
        Else
            mQvex = mQ1vex / (1 + mFve / mEve * ((mQveSup - mQveExt) / (mVol * mN50 / 3600)) ^ 2)
        End If

        ' QelRif and QelClass must come after mQvex is set. CalcQveEff comes last, so mQve sees
        ' every value computed here.
        CalcQelRif()
        CalcQelClass()
        CalcQveEff()
    End Sub

    ''' <summary>
    ''' Starts at 1, which stays whenever DestUso or TipoSens has no entry. Uses 4 and 17 blend
    ''' per-sensor factors by each subzone's share of the zone area. Example: areas 60 and 40 of
    ''' 100, SubDest 1 and 2, TipoSens 1 give 0.68 * 0.6 + 0.8 * 0.4 = 0.728. Shares are divided by
    ''' mArea, so they add to 1 only when the subzone areas sum to it. An mArea of 0 gives a
    ''' non-finite Double.
    ''' </summary>
    Private Sub CalcFCve()
        mFCve = 1
        Select Case mDestUso
            Case 1, 2, 3
                Select Case mTipoSens
                    Case 1, 2, 3
                        mFCve = 0.8
                    Case 4, 5, 6, 7
                        mFCve = 0.7
                End Select
            Case 4
                Dim sfn, sfc, sff, sfi As Double
                Dim subz As ClsSubZona
                Dim SD As Byte

                For Each subz In subZone
                    SD = subz.SubDest
                    Select Case SD
                        Case 1
                            sfn += subz.Area / mArea
                        Case 2
                            sfc += subz.Area / mArea
                        Case 3
                            sff += subz.Area / mArea
                        Case Else
                            sfi += subz.Area / mArea
                    End Select
                Next
                Select Case mTipoSens
                    Case 1
                        mFCve = 0.68 * sfn + 0.8 * sfc + 0.55 * sff + sfi
                    Case 2
                        mFCve = 0.64 * sfn + 0.8 * sfc + 0.55 * sff + sfi
                    Case 3
                        mFCve = 0.64 * sfn + 0.8 * sfc + 0.6 * sff + sfi
                    Case 4
                        mFCve = 0.67 * sfn + 0.53 * sfc + 0.34 * sff + sfi
                    Case 5
                        mFCve = 0.7 * sfn + 0.59 * sfc + 0.43 * sff + sfi
                    Case 6
                        mFCve = 0.57 * sfn + 0.45 * sfc + 0.29 * sff + sfi
                    Case 7
                        mFCve = 0.61 * sfn + 0.5 * sfc + 0.37 * sff + sfi
                End Select
            Case 6 To 9, 13
                Select Case mTipoSens
                    Case 6
                        mFCve = 0.33
                    Case 7
                        mFCve = 0.4
                End Select
            Case 10 To 12
                Select Case mTipoSens
                    Case 1, 2, 3
                        mFCve = 0.8
                    Case 4
                        mFCve = 0.58
                    Case 5
                        mFCve = 0.63
                    Case 6
                        mFCve = 0.49
                    Case 7
                        mFCve = 0.53
                End Select
            Case 17
                Dim subz As ClsSubZona
                Dim SD As Byte
                Dim sfn As Double
                Dim sfc As Double
                Dim sfi As Double

                For Each subz In subZone
                    SD = subz.SubDest
                    Select Case SD
                        Case 1, 2, 3
                            sfn += subz.Area / mArea
                        Case 4, 5
                            sfc += subz.Area / mArea
                        Case Else
                            sfi += subz.Area / mArea
                    End Select
                Next

                Select Case mTipoSens
                    Case 1, 2
                        mFCve = 0.64 * sfn + 0.8 * sfc + sfi
                    Case 3
                        mFCve = 0.68 * sfn + 0.8 * sfc + sfi
                    Case 4
                        mFCve = 0.67 * sfn + 0.48 * sfc + sfi
                    Case 5
                        mFCve = 0.7 * sfn + 0.54 * sfc + sfi
                    Case 6
                        mFCve = 0.57 * sfn + 0.41 * sfc + sfi
                    Case 7
                        mFCve = 0.61 * sfn + 0.47 * sfc + sfi
                End Select
            Case Else
                mFCve = 1
        End Select
        CalcQveEff()
    End Sub

    ''' <summary>
    ''' Heating months, where Clima.Risc(M) &gt; 0, use mTint; the others use mTintE. Example: Tint
    ''' 20, ThetaSup 15 and Te 5 give 5 / 15 ≈ 0.333, and ThetaSup equal to Te gives 1. mBveMn
    ''' weights the months by GiorniMese and divides by 365.
    ''' </summary>
    Private Sub CalcBve()
        mBveMn = 0
        For M = 1 To 12
            If Prog.Clima.Risc(M) > 0 Then
                mBve(M) = (mTint - mThetaSup(M)) / (mTint - Prog.Clima.Mesi(M).Te)
            Else
                mBve(M) = (mTintE - mThetaSup(M)) / (mTintE - Prog.Clima.Mesi(M).Te)
            End If
            mBveMn += mBve(M) * GiorniMese(M)
        Next

        mBveMn /= 365
    End Sub

    ''' <summary>
    ''' Refreshes mBve first, because both mixed formulas scale by it.
    ''' </summary>
    Private Sub CalcQveEff()
        CalcBve()
        For M = 1 To 12
            If mTipoZona = 0 Then
                If mTipoVent = 0 Then
                    ' With no ventilation type, every month simply takes mQveRif.
                    mQve(M) = mQveRif
                Else
                    ' In non-heating free-cooling months, the mechanical weight is capped at 0.67
                    ' and the night share mBetaNight is split off. With mBeta 1 the cap gives
                    ' 0.67, and the base term's weight is 1 - 0.67 - 0.33 = 0.
                    If mBfreeCool = 1 And Prog.Clima.Risc(M) = 0 Then
                        Dim bb As Double = mBeta
                        If bb > 0.67 Then bb = 0.67
                        mQve(M) = (mQve0mn + mQ1vex) * (1 - bb - mBetaNight) + (mQveNight * 1.5 * mBve(M) + mQvex) * mBetaNight + (mQvef * mBve(M) * mFCve + mQvex) * bb
                    Else
                        ' Blends the base flow and the mechanical flow by mBeta. mBeta 1 uses only
                        ' the mechanical term; 1/3 keeps two thirds of the base.
                        mQve(M) = (mQve0mn + mQ1vex) * (1 - mBeta) + (mQvef * mBve(M) * mFCve + mQvex) * mBeta
                    End If
                End If
            Else
                ' For TipoZona > 0, both mQveRif and every month equal mNnat * mVol / 3600,
                ' overriding the subzone sum. Example: 0.5 * 300 / 3600 ≈ 0.0417.
                mQveRif = mNnat * mVol / 3600
                mQve(M) = mNnat * mVol / 3600
            End If
        Next
    End Sub

    ''' <summary>
    ''' Resets and re-sums all three totals over subZone, so an empty list gives 0. Example: subzone
    ''' Qve0 values of 0.05 and 0.03 give 0.08, and the default scale factor of 1 keeps it at 0.08.
    ''' Uses 1 and 18 skip the scaling.
    ''' </summary>
    Public Sub CalcQveRif()
        mQve0 = 0
        mQveRif = 0
        mAreaSub = 0
        For Each subz As ClsSubZona In subZone
            mQve0 += subz.Qve0
            mQveRif += subz.QveRif
            mAreaSub += subz.Area
        Next

        If Not (mDestUso = 1 Or mDestUso = 18) Then
            mQve0 *= 0.8 * mC1 * mC2 / mEps
            mQveRif *= 0.8 * mC1 * mC2 / mEps
        End If
        CalcQve()
    End Sub

    Private Function C2(ByVal alt As Double) As Double
        Dim res As Double
        ' Select Case takes the first range that matches, so alt 500 falls in the 0 to 500 band.
        ' Any alt that no band covers, including negatives, uses the 2500 to 3000 endpoints.
        Select Case alt
            Case 0 To 500
                res = Interp(alt, 0, 500, 1, 1.06)
            Case 500 To 1000
                res = Interp(alt, 500, 1000, 1.06, 1.12)
            Case 1000 To 1500
                res = Interp(alt, 1000, 1500, 1.12, 1.18)
            Case 1500 To 2000
                res = Interp(alt, 1500, 2000, 1.18, 1.25)
            Case 2000 To 2500
                res = Interp(alt, 2000, 2500, 1.25, 1.31)
            Case Else
                res = Interp(alt, 2500, 3000, 1.31, 1.38)
        End Select
        Return res
    End Function

    Public Sub New()
        Dim M As Integer
        mC1 = 1
        mC2 = 1
        mEps = 0.8
        ' Sized 0 to 12 so months index from 1. Index 0 stays 0.
        ReDim mQve(12), mBve(12), mThetaSupPreRisc(12), mThetaSup(12)

        mBveMn = 1
        mTint = 20
        mTintE = 26
        mFCve = 1
        mBeta = 1
        mBetaNight = 0.33
        mPerm = 2
        mNnat = 0.5
        ReDim QelRif(12), QelClass(12)
        mUR = 0.5
        mURest = 0.5
        ReDim mQHhum(12), mQChum(12), mQwvInt(12), mQHwvVe(12), mQCwvVe(12)
        ReDim mGiorniAtt(12)

        ' Starting each month's supply temperature at the climate's Te keeps mBve at 1, consistent
        ' with mBveMn = 1. It also needs Prog.Clima to be loaded before any ClsVent is built,
        ' which includes Clone.
        For M = 1 To 12
            mBve(M) = 1
            mThetaSup(M) = Prog.Clima.Mesi(M).Te
        Next

    End Sub
End Class
