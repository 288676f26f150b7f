' Keeps three shading angles per orientation (nine orientations, indices 0 to 8) and turns them
' into monthly and seasonal shading factors by looking up the ClsClima tables with
' ZenvozoUtil.Interp. Angles come from a data row, from the SQLite orientation table, or from the
' L and H geometry setters, and every change runs CalcOmbre for the one type and orientation it
' touches. CalcOmbre needs a climate object; without one the factor arrays keep their starting
' value of 1. The Salva methods write the same values back, and the constructor also loads
' per-month weights from the climate database for CalcFshGl and CalcFshGlRif.
Imports System.Data.OleDb
Imports System.Data.SQLite

Public Class ClsOmbre
    ''' <summary>
    ''' Rows are orientations 0 to 8 and columns are months; every loop runs months from 1 to 12, so
    ''' column 0 is never used.
    ''' </summary>
    Dim mFhor(8, 12) As Double
    Dim mFov(8, 12) As Double
    Dim mFfin(8, 12) As Double
    Dim mFsh(8, 12) As Double
    ''' <summary>
    ''' Yearly mean of mFsh for each orientation, filled in by CalcOmbre.
    ''' </summary>
    Dim mFshAnno(8) As Double
    ''' <summary>
    ''' The D arrays hold one value per orientation, taken from the climate object's D tables rather
    ''' than its monthly ones.
    ''' </summary>
    Dim mFhorD(8) As Double
    Dim mFovD(8) As Double
    Dim mFfinD(8) As Double
    Dim mFshD(8) As Double
    ''' <summary>
    ''' Indexed by type then orientation: type 0 drives mFhor, type 1 drives mFov and type 2 drives
    ''' mFfin, as the Select in CalcOmbre shows.
    ''' </summary>
    Dim mAng(2, 8) As Double
    Dim mH(2, 8) As Double
    Dim mL(2, 8) As Double

    ''' <summary>
    ''' Per-month weights read from the fshwith table in the constructor, and the only input to
    ''' CalcFshGl and CalcFshGlRif.
    ''' </summary>
    Dim mFshWith(8, 12) As Double
    Dim mFshGl(8, 12) As Double
    Dim mFshGlRif(8, 12) As Double
    '  --  Gestione parametri ombreggiamento
    Dim mClima As ClsClima
    ''' <summary>
    ''' A value of 1 selects the finOrient table keyed by ID; any other value selects parOrient
    ''' keyed by IDpar.
    ''' </summary>
    Dim mBtrasp As Byte

    ''' <summary>
    ''' Loads one orientation from a row that is already positioned; each Ang setter runs CalcOmbre,
    ''' and the loop runs it once more for all three types.
    ''' </summary>
    Public Sub Apri(ByVal DR As IDataReader)
        Dim orIn As Integer

        orIn = CInt(DR("orient"))
        Ang(0, orIn) = CDbl(DR("angOstrEst"))
        Ang(1, orIn) = CDbl(DR("angAggOrizz"))
        Ang(2, orIn) = CDbl(DR("angAggVert"))

        For n = 0 To 2
            CalcOmbre(n, orIn)
        Next
    End Sub

    ''' <summary>
    ''' Reads every stored orientation row for one ID, then recalculates all 27 type and orientation
    ''' pairs at once, because the angles here go straight into mAng without the setters.
    ''' </summary>
    Public Sub Apri(ByVal cnn As SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLiteCommand
        Dim DR As SQLiteDataReader
        Dim strSQL$, nomeComp1$, nomeComp2$

        If mBtrasp = 1 Then
            nomeComp1 = "finOrient"
            nomeComp2 = "ID"
        Else
            nomeComp1 = "parOrient"
            nomeComp2 = "IDpar"
        End If

        strSQL = String.Format("SELECT * FROM {0} WHERE {1}={2} ORDER BY orient", nomeComp1, nomeComp2, ID)
        cmd.Connection = cnn
        cmd.CommandText = strSQL
        ' If the first query fails it is sent again with ID= replaced by IDfin=, which only
        ' changes the finOrient form, since IDpar= does not contain ID=.
        Try
            DR = cmd.ExecuteReader
        Catch
            cmd.CommandText = strSQL.Replace("ID=", "IDfin=")
            DR = cmd.ExecuteReader
        End Try

        Dim n As Integer, o As Integer

        Do While DR.Read
            n = DR("orient")
            ' A missing L or H column is ignored, and the values set earlier (1 and 0 from the
            ' constructor) stay in place.
            For m = 0 To 2
                Try
                    mL(m, n) = DR("L" & CStr(m))
                    mH(m, n) = DR("H" & CStr(m))
                Catch
                End Try
            Next

            mAng(0, n) = DR("angOstrEst")
            mAng(1, n) = DR("angAggOrizz")
            mAng(2, n) = DR("angAggVert")
        Loop
        DR.Close()
        For n = 0 To 2
            For o = 0 To 8
                CalcOmbre(n, o)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Inserts a single orientation row; the SQL text names the key, the orientation and the three
    ''' angles.
    ''' </summary>
    Public Sub Salva(ByVal cnn As OleDbConnection, ByVal ID As Integer, ByVal IDor As Integer)
        Dim cmd As New OleDbCommand("", cnn)
        Dim nomeComp1$, nomeComp2$
        Dim n As Integer

        If mBtrasp = 1 Then
            nomeComp1 = "finOrient"
            nomeComp2 = "ID"
        Else
            nomeComp1 = "parOrient"
            nomeComp2 = "IDpar"
        End If

        cmd.CommandText = String.Format("INSERT INTO {0} ({1}, orient, angOstrEst, angAggOrizz, angAggVert) ", nomeComp1, nomeComp2)
        cmd.CommandText = String.Format("{0}VALUES (@{1}, @orient, @angOstrEst, @angAggOrizz, @angAggVert) ", cmd.CommandText, nomeComp2)
        With cmd.Parameters
            .AddWithValue("@" & nomeComp2, ID)
            .AddWithValue("@orient", IDor)
            .AddWithValue("@angOstrEst", Ang(0, IDor))
            .AddWithValue("@angAggOrizz", Ang(1, IDor))
            .AddWithValue("@angAggVert", Ang(2, IDor))
            ' L and H parameters are also added after the five named in the SQL text.
            For n = 0 To 2
                .AddWithValue("@L" & CStr(n), L(n, IDor))
                .AddWithValue("@H" & CStr(n), H(n, IDor))
            Next
        End With

        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Replaces every row for this ID: the old rows are deleted, then all nine orientations are
    ''' inserted again.
    ''' </summary>
    Public Sub Salva(ByVal cnn As SQLiteConnection, ByVal ID As Integer)
        Dim cmd As SQLiteCommand
        Dim strSQL$, nomeComp1$, nomeComp2$

        If mBtrasp = 1 Then
            nomeComp1 = "finOrient"
            nomeComp2 = "ID"
        Else
            nomeComp1 = "parOrient"
            nomeComp2 = "IDpar"
        End If

        strSQL = String.Format("DELETE FROM {0} WHERE {1}={2}", nomeComp1, nomeComp2, ID)

        cmd = New SQLiteCommand(strSQL, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A missing table is created and the delete is skipped, because the new table is
            ' empty; any other error tries renaming an IDfin column to ID and then deletes again.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            Else
                Dim cmdAlt As New SQLiteCommand("", cnn)
                Try
                    cmdAlt.CommandText = String.Format("ALTER TABLE {0} RENAME COLUMN IDfin TO ID", nomeComp1)
                    cmdAlt.ExecuteNonQuery()
                Catch
                End Try
                ' This second attempt is not guarded, so if it fails too the exception leaves
                ' Salva.
                cmd.ExecuteNonQuery()
            End If
        End Try

        ' The row is first inserted with angles only, and L and H are set by a separate UPDATE.
        For orient = 0 To 8
            cmd.CommandText = String.Format("INSERT INTO {0} ({1},orient,angOstrEst,angAggOrizz,angAggVert) VALUES ({2},{3},{4},{5},{6})", _
                                                nomeComp1, nomeComp2, ID, orient, ZenvozoUtil.VirgPunto(mAng(0, orient).ToString), ZenvozoUtil.VirgPunto(mAng(1, orient).ToString), ZenvozoUtil.VirgPunto(mAng(2, orient).ToString))
            cmd.ExecuteNonQuery()

            ' If the UPDATE fails, for instance when the table has no L or H columns, the angle
            ' row inserted above is kept.
            Try
                cmd.CommandText = String.Format("UPDATE {0} SET ", nomeComp1)
                For m = 0 To 2
                    cmd.CommandText &= String.Format("L{0}={1}, H{2}={3}", m, ZenvozoUtil.VirgPunto(mL(m, orient).ToString), m, ZenvozoUtil.VirgPunto(mH(m, orient).ToString))
                    If m < 2 Then cmd.CommandText &= ", "
                Next
                cmd.CommandText &= String.Format(" WHERE {0}={1} AND orient={2}", nomeComp2, ID, orient)
                cmd.ExecuteNonQuery()
            Catch
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Both layouts share the orient, angle, L and H columns; finOrient adds ID and nr, parOrient
    ''' adds IDpar and area.
    ''' </summary>
    Private Sub CreaTabella(ByVal cnn As SQLiteConnection)
        Dim strSQL$

        If mBtrasp = 1 Then
            strSQL = "CREATE TABLE finOrient ("
            strSQL &= "ID INT DEFAULT 0,"
            strSQL &= "nr INTEGER DEFAULT 0,"
        Else
            strSQL = "CREATE TABLE parOrient ("
            strSQL &= "IDpar INT DEFAULT 0,"
            strSQL &= "area DOUBLE DEFAULT 0,"
        End If
        strSQL &= "orient INT DEFAULT 0,"
        strSQL &= "angOstrEst DOUBLE DEFAULT 0,"
        strSQL &= "angAggOrizz DOUBLE DEFAULT 0,"
        strSQL &= "angAggVert DOUBLE DEFAULT 0,"
        strSQL &= "L0 DOUBLE DEFAULT 0,"
        strSQL &= "L1 DOUBLE DEFAULT 0,"
        strSQL &= "L2 DOUBLE DEFAULT 0,"
        strSQL &= "H0 DOUBLE DEFAULT 0,"
        strSQL &= "H1 DOUBLE DEFAULT 0,"
        strSQL &= "H2 DOUBLE DEFAULT 0)"

        Call New SQLiteCommand(strSQL, cnn).ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Only L, H and the angles are copied, and the factors are rebuilt by CalcOmbre. The new
    ''' object reruns the constructor, so mFshWith is read from the database again and mFshGl and
    ''' mFshGlRif start back at 1.
    ''' </summary>
    Public Function Clone() As ClsOmbre
        Dim Ret As New ClsOmbre(mClima, mBtrasp)

        With Ret
            For n = 0 To 2
                For m = 0 To 8
                    .mL(n, m) = mL(n, m)
                    .mH(n, m) = mH(n, m)
                    .mAng(n, m) = mAng(n, m)
                    .CalcOmbre(n, m)
                Next
            Next
        End With

        Clone = Ret
    End Function

    ''' <summary>
    ''' Default indexer, so obj(k) returns the combined D factor for orientation k.
    ''' </summary>
    Default Public ReadOnly Property FshD(ByVal indOrient As Integer) As Double
        Get
            Return mFshD(indOrient)
        End Get
    End Property

    Property L(ByVal indTipo As Integer, ByVal indOrient As Integer) As Double
        Get
            Return mL(indTipo, indOrient)
        End Get
        Set(ByVal value As Double)
            mL(indTipo, indOrient) = value
            ' The angle is only derived while L is above zero; with L at 0 or below the new value
            ' is stored but the angle and factors stay as they were.
            If mL(indTipo, indOrient) > 0 Then
                ' Angle in degrees of H over L; for example H = 1 and L = 1 gives atan(1) = π/4,
                ' which is 45 degrees.
                mAng(indTipo, indOrient) = 180 * Math.Atan(mH(indTipo, indOrient) / mL(indTipo, indOrient)) / Math.PI
                CalcOmbre(indTipo, indOrient)
            End If
        End Set
    End Property

    Property H(ByVal indTipo As Integer, ByVal indOrient As Integer) As Double
        Get
            Return mH(indTipo, indOrient)
        End Get
        Set(ByVal value As Double)
            mH(indTipo, indOrient) = value
            If mL(indTipo, indOrient) > 0 Then
                mAng(indTipo, indOrient) = 180 * Math.Atan(mH(indTipo, indOrient) / mL(indTipo, indOrient)) / Math.PI
                CalcOmbre(indTipo, indOrient)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting the angle directly leaves L and H unchanged, so they can stop matching it.
    ''' </summary>
    Property Ang(ByVal indTipo As Integer, ByVal indOrient As Integer) As Double
        Get
            Return mAng(indTipo, indOrient)
        End Get
        Set(ByVal value As Double)
            mAng(indTipo, indOrient) = value
            CalcOmbre(indTipo, indOrient)
        End Set
    End Property

    '  -- gestione parametri ombreggiamento -------------------------------------------------------

    Public Sub CalcOmbre(ByVal indTipo As Integer, ByVal indOrient As Integer)
        ' Picks the two tabulated angles around the current angle, with ind as the upper table
        ' column, interpolates the factor for one type, and then rebuilds the combined values for
        ' that orientation.
        Dim AngM As Integer, AngX As Integer, ind As Integer
        Dim res As Double, angOmb As Double

        ' With no climate object, every factor keeps its current value.
        If mClima Is Nothing Then Exit Sub

        If indTipo = 0 Then
            angOmb = mAng(indTipo, indOrient)
            ' The ranges share their edges and are tested in order, so exactly 10 gives ind 1 and
            ' not 2. For example, 15 gives AngM 10, AngX 20 and ind 2, so the climate columns 1
            ' and 2 are used. Negative angles and angles above 30 both fall to AngM 30, AngX 40,
            ' ind 4.
            If (angOmb >= 0 And angOmb <= 10) Then
                AngM = 0
                AngX = 10
                ind = 1
            ElseIf (angOmb >= 10 And angOmb <= 20) Then
                AngM = 10
                AngX = 20
                ind = 2
            ElseIf (angOmb >= 20 And angOmb <= 30) Then
                AngM = 20
                AngX = 30
                ind = 3
            Else
                AngM = 30
                AngX = 40
                ind = 4
            End If
        Else
            angOmb = mAng(indTipo, indOrient)
            ' Types 1 and 2 use steps of 0 to 30, 30 to 45 and 45 to 60; negative angles and
            ' angles above 45 fall through to ind 3.
            If (angOmb >= 0 And angOmb <= 30) Then
                AngM = 0
                AngX = 30
                ind = 1
            ElseIf (angOmb >= 30 And angOmb <= 45) Then
                AngM = 30
                AngX = 45
                ind = 2
            Else
                AngM = 45
                AngX = 60
                ind = 3
            End If
        End If
        Select Case indTipo
            Case 0
                For n = 1 To 12
                    mFhor(indOrient, n) = ZenvozoUtil.Interp(mAng(indTipo, indOrient), AngM, AngX, mClima.Fhor(n, indOrient, ind - 1), _
                                                          mClima.Fhor(n, indOrient, ind))
                    ' Monthly results below zero are clamped to 0.
                    If mFhor(indOrient, n) < 0 Then mFhor(indOrient, n) = 0
                Next
                mFhorD(indOrient) = ZenvozoUtil.Interp(mAng(indTipo, indOrient), AngM, AngX, mClima.FhorD(ind - 1), mClima.FhorD(ind))
                ' A negative D result is set to 1 rather than 0, unlike the monthly values.
                If mFhorD(indOrient) < 0 Then mFhorD(indOrient) = 1
            Case 1
                For n = 1 To 12
                    mFov(indOrient, n) = ZenvozoUtil.Interp(mAng(indTipo, indOrient), AngM, AngX, mClima.Fov(n, indOrient, ind - 1), _
                                                         mClima.Fov(n, indOrient, ind))
                    If mFov(indOrient, n) < 0 Then mFov(indOrient, n) = 0
                Next
                mFovD(indOrient) = ZenvozoUtil.Interp(mAng(indTipo, indOrient), AngM, AngX, mClima.FovD(ind - 1), mClima.FovD(ind))
                If mFovD(indOrient) < 0 Then mFovD(indOrient) = 1
            Case 2
                For n = 1 To 12
                    mFfin(indOrient, n) = ZenvozoUtil.Interp(mAng(indTipo, indOrient), AngM, AngX, mClima.Ffin(n, indOrient, ind - 1), _
                                                          mClima.Ffin(n, indOrient, ind))
                    If mFfin(indOrient, n) < 0 Then mFfin(indOrient, n) = 0
                Next
                mFfinD(indOrient) = ZenvozoUtil.Interp(mAng(indTipo, indOrient), AngM, AngX, mClima.FfinD(ind - 1), mClima.FfinD(ind))
                If mFfinD(indOrient) < 0 Then mFfinD(indOrient) = 1
        End Select

        ' The combined values always use all three stored type arrays, so recalculating one type
        ' still refreshes mFsh and mFshD.
        mFshAnno(indOrient) = 0
        For n = 1 To 12
            ' Horizontal factor times the smaller of the other two; for example 0.9 × min(0.8,
            ' 0.7) gives 0.63.
            mFsh(indOrient, n) = mFhor(indOrient, n) * Math.Min(mFov(indOrient, n), mFfin(indOrient, n))
            mFshAnno(indOrient) += mFsh(indOrient, n) * ZenvozoUtil.GiorniMese(n)
        Next
        ' Each month is weighted by ZenvozoUtil.GiorniMese(n), and the sum is divided by 365.
        mFshAnno(indOrient) = mFshAnno(indOrient) / 365

        mFshD(indOrient) = mFhorD(indOrient) * Math.Min(mFovD(indOrient), mFfinD(indOrient))
    End Sub

    Public ReadOnly Property Fhor(ByVal indOrient As Integer, ByVal IndMese As Integer) As Double
        Get
            Return mFhor(indOrient, IndMese)
        End Get
    End Property

    Public ReadOnly Property Fov(ByVal indOrient As Integer, ByVal IndMese As Integer) As Double
        Get
            Return mFov(indOrient, IndMese)
        End Get
    End Property

    Public ReadOnly Property Ffin(ByVal indOrient As Integer, ByVal IndMese As Integer) As Double
        Get
            Return mFfin(indOrient, IndMese)
        End Get
    End Property

    Public ReadOnly Property Fsh(ByVal indOrient As Integer, ByVal IndMese As Integer) As Double
        Get
            Return mFsh(indOrient, IndMese)
        End Get
    End Property

    Public ReadOnly Property FshAnno(ByVal indOrient As Integer) As Double
        Get
            Return mFshAnno(indOrient)
        End Get
    End Property

    Public ReadOnly Property FshGl(ByVal indOrient As Integer, ByVal IndMese As Integer) As Double
        Get
            Return mFshGl(indOrient, IndMese)
        End Get
    End Property

    Public ReadOnly Property FshGlRif(ByVal indOrient As Integer, ByVal IndMese As Integer) As Double
        Get
            Return mFshGlRif(indOrient, IndMese)
        End Get
    End Property

    Public Sub CalcFshGlRif(ByVal rid As Double, ByVal indOr As Integer, ByVal indMese As Integer)
        ' The value is 1 − w + rid·w; for example w = 0.6 and rid = 0.5 gives 1 − 0.6 + 0.3 = 0.7.
        ' With rid = 1 the result is always 1.
        mFshGlRif(indOr, indMese) = 1 - mFshWith(indOr, indMese) + rid * mFshWith(indOr, indMese)
    End Sub
    '  --------------------------------------------------------------------------------------------

    Public ReadOnly Property Clima As ClsClima
        Get
            Return mClima
        End Get
    End Property

    '  -- costruttore ----------------------------------------------------------------------------
    Public Sub New(ByRef cli As ClsClima, ByVal bt As Byte)
        Dim cnn As OleDbConnection

        ' The climate object is kept by reference, so a Clone shares it with the original.
        Me.mClima = cli
        Me.mBtrasp = bt

        ' Every factor starts at 1, which is what callers read until CalcOmbre runs with a climate
        ' object.
        For n = 0 To 8
            For m = 1 To 12
                mFhor(n, m) = 1
                mFov(n, m) = 1
                mFshWith(n, m) = 1
                mFshGl(n, m) = 1
                mFshGlRif(n, m) = 1
                mFfin(n, m) = 1
                mFsh(n, m) = 1
            Next
            mFshAnno(n) = 1
            mFhorD(n) = 1
            mFovD(n) = 1
            mFfinD(n) = 1
            mFshD(n) = 1
        Next

        ' L = 1 and H = 0 make the L and H setters produce an angle of 0 until real geometry is
        ' set.
        For n = 0 To 2
            For m = 0 To 8
                mL(n, m) = 1
                mH(n, m) = 0
            Next
        Next

        cnn = New OleDbConnection
        cnn.ConnectionString = ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.OleDb, ZenvozoIO.percorsoAppl & "\DATI\datiClimatici.mdb", ZenvozoIO.psswd)
        Using cnn
            cnn.Open()
            ' Rows are taken in mese order, and the k-th row fills month k.
            Dim cmd As New OleDbCommand("SELECT * FROM fshwith ORDER BY mese", cnn)
            ' Any read error is swallowed, and the affected weights keep their value of 1.
            Try
                Using DR As OleDbDataReader = cmd.ExecuteReader
                    Dim ind As Integer = 0
                    Do While DR.Read
                        ind += 1
                        ' Reader columns 1 to 8 fill orientations 1 to 8; column 0 is skipped, so
                        ' orientation 0 keeps a weight of 1.
                        For n = 1 To 8
                            mFshWith(n, ind) = DR(n)
                        Next
                    Loop
                End Using
            Catch
            End Try

        End Using

    End Sub
    '  --------------------------------------------------------------------------------------------

    Public Sub CalcFshGl(ByVal rid As Double, ByVal indOr As Integer, ByVal indMese As Integer)

        ' Same formula as CalcFshGlRif, but the result goes to mFshGl.
        mFshGl(indOr, indMese) = 1 - mFshWith(indOr, indMese) + rid * mFshWith(indOr, indMese)

    End Sub

End Class
