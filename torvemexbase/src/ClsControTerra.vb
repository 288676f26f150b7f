''' <summary>
''' Holds the inputs for heat transfer through a floor in contact with the ground and its buried
''' walls, and keeps the derived values (Rg, ChiG, Hv, B, Dt, Dw, Ubf, Ubw, Ls) in step with them.
''' Setters such as Area, Z or LambdaG call CalcLs, and Vvent, P, Eps and Fw call CalcHV, which ends
''' by calling CalcLs, so a derived property read right after such a set reflects the new input. The
''' default indexer U returns the floor or wall value by orientation or, when Bvesp = 1, the
''' area-averaged Ls. Salva and Apri write and read one row per IDpar in table controterra through
''' either OleDb or SQLite, creating the table when a statement fails. Apri assigns fields directly
''' and then calls CalcHV to rebuild the derived values.
''' </summary>
Public Class ClsControTerra
    Private mBvesp As Byte '0 = single, 1 = followed by stratum to be set in Controparete
    Private mP As Double
    Private mZ As Double
    Private mH As Double
    Private mTipoTerr As Byte 'ground type    1,2,3
    Private mLambdaG As Double '[W/mK] thermal conduct of ground if terrarium is present
    Private mRhoG As Double '[kg/m3] density of ground if terrarium
    Private mCg As Double '[J/kgK] specific heat of ground if terrarium
    Private mRg As Double 'resistance = 0.5/mLambdaG
    Private mChiG As Double 'heat capacity if terrarium
    ''' <summary>
    ''' Characteristic dimension 2*Area/P set by CalcLs, 0 when P is 0; with Area 50 and P 20 it is
    ''' 5.
    ''' </summary>
    Private mB As Double
    ''' <summary>
    ''' Equivalent thickness of the floor from CalcLs: Spess plus LambdaG divided by Upav, or by
    ''' 0.21 when Upav is 0.
    ''' </summary>
    Private mDt As Double
    ''' <summary>
    ''' Equivalent thickness of the buried wall, LambdaG/Umuro, or 0 when Umuro is 0, which also
    ''' forces Ubw to 0.
    ''' </summary>
    Private mDw As Double
    ''' <summary>
    ''' Floor value from CalcLs, returned by U for orient &lt;= 0 when Bvesp is not 1.
    ''' </summary>
    Private mUbf As Double
    ''' <summary>
    ''' Buried-wall value from CalcLs, returned by U for orient &gt; 0 when Bvesp is not 1.
    ''' </summary>
    Private mUbw As Double
    ''' <summary>
    ''' Total coefficient from CalcLs, summed over floor and buried wall, or a series combination
    ''' when Bvesp is 1.
    ''' </summary>
    Private mLs As Double
    ''' <summary>
    ''' Product set by CalcHV; it enters Ls only in the Bvesp = 1 branch.
    ''' </summary>
    Private mHV As Double
    Private mVvent As Double 'mean wind speed in warm period
    Private mEps As Double 'emissivity [-]
    Private mTipoScherm As Byte 'ventilation of the screen 0,1,2
    Private mFw As Double 'shape factor for thermal radiation
    Private mUpav As Double 'thermal trans of pavement if terrarium is present, else 0
    Private mUpavSosp As Double 'thermal trans of suspended pavement, else 0
    Private mUmuro As Double 'thermal trans of wall delimiting terrarium, else 0
    Private mArea As Double 'area of terrarium if any [m2], else 0
    Private mSpess As Double 'thickness of pavement + subfoundation if terrarium

    ''' <summary>
    ''' The copy is built through the property setters, so its derived values are recomputed.
    ''' TipoTerr is set before LambdaG, so the type's default conductivity is overwritten by the
    ''' source's LambdaG, and Rg follows that value.
    ''' </summary>
    Public Function Clone() As ClsControTerra
        Return New ClsControTerra With {.P = mP, .Z = mZ, .H = mH, .Area = mArea, .Spess = mSpess, .Upav = mUpav,
                                        .TipoTerr = mTipoTerr, .LambdaG = mLambdaG, .RhoG = mRhoG, .Cg = mCg,
                                        .TipoScherm = mTipoScherm, .Fw = mFw, .Eps = mEps, .Vvent = mVvent}
    End Function

#Region "scalari terrario"
    Public Property Area() As Double
        Get
            Return mArea
        End Get
        Set(ByVal value As Double)
            mArea = value
            CalcLs()
        End Set
    End Property
    Public Property Spess() As Double
        Get
            Return mSpess
        End Get
        Set(ByVal value As Double)
            mSpess = value
            CalcLs()
        End Set
    End Property
    Public Property Upav() As Double
        Get
            Return mUpav
        End Get
        Set(ByVal value As Double)
            mUpav = value
            CalcLs()
        End Set
    End Property
    Public Property UpavSosp() As Double
        Get
            Return mUpavSosp
        End Get
        Set(ByVal value As Double)
            mUpavSosp = value
            CalcLs()
        End Set
    End Property
    Public Property Umuro() As Double
        Get
            Return mUmuro
        End Get
        Set(ByVal value As Double)
            mUmuro = value
            CalcLs()
        End Set
    End Property

    Public Property Vvent() As Double
        Get
            Return mVvent
        End Get
        Set(ByVal value As Double)
            mVvent = value
            CalcHV()
        End Set
    End Property
    Public Property TipoTerr() As Byte
        Get
            Return mTipoTerr
        End Get
        Set(ByVal value As Byte)
            mTipoTerr = value
            ' Types 1, 2 and 3 give LambdaG 1.5, 2.0 and 3.5; any other value leaves LambdaG and
            ' Rg as they were.
            Select Case mTipoTerr
                Case 1
                    mLambdaG = 1.5
                Case 2
                    mLambdaG = 2.0
                Case 3
                    mLambdaG = 3.5
            End Select
            ' The guard keeps Rg from dividing by zero; with LambdaG 2.0 Rg becomes 0.25.
            If mLambdaG > 0 Then mRg = (0.5 / mLambdaG)
            CalcLs()
        End Set
    End Property
    Public Property TipoScherm() As Byte
        Get
            Return mTipoScherm
        End Get
        Set(ByVal value As Byte)
            mTipoScherm = value
            ' Maps 0, 1 and 2 to Fw 0.02, 0.05 and 0.1; other values leave Fw unchanged. Only mFw
            ' is set here, so Hv is not recomputed by this setter.
            Select Case mTipoScherm
                Case 0 'poco ventilata
                    mFw = 0.02
                Case 1 'mediamente ventilata
                    mFw = 0.05
                Case 2 'molto ventilata
                    mFw = 0.1
            End Select
        End Set
    End Property
    Public Property LambdaG() As Double
        Get
            Return mLambdaG
        End Get
        Set(ByVal value As Double)
            mLambdaG = value
            ' A zero or negative LambdaG leaves Rg at its previous value.
            If mLambdaG > 0 Then mRg = (0.5 / mLambdaG)
            CalcLs()
        End Set
    End Property
    Public Property RhoG() As Double
        Get
            Return mRhoG
        End Get
        Set(ByVal value As Double)
            mRhoG = value
            ' ChiG is 0.5*RhoG*Cg, so it is 0 until both RhoG and Cg are set; for example, 2000
            ' and 1000 give 1,000,000.
            mChiG = 0.5 * mRhoG * mCg
        End Set
    End Property
    Public Property Cg() As Double
        Get
            Return mCg
        End Get
        Set(ByVal value As Double)
            mCg = value
            mChiG = 0.5 * mRhoG * mCg
        End Set
    End Property
    Public ReadOnly Property Rg() As Double
        Get
            Return mRg
        End Get
    End Property
    Public ReadOnly Property ChiG() As Double
        Get
            Return mChiG
        End Get
    End Property
    Public ReadOnly Property Hv() As Double
        Get
            Return mHV
        End Get
    End Property
    Public Property P() As Double
        Get
            Return mP
        End Get
        Set(ByVal value As Double)
            mP = value
            CalcHV()
        End Set
    End Property
    Public Property H() As Double
        Get
            Return mH
        End Get
        Set(ByVal value As Double)
            mH = value
        End Set
    End Property
    Public Property Z() As Double
        Get
            Return mZ
        End Get
        Set(ByVal value As Double)
            mZ = value
            CalcLs()
        End Set
    End Property
    Public Property Eps() As Double
        Get
            Return mEps
        End Get
        Set(ByVal value As Double)
            mEps = value
            CalcHV()
        End Set
    End Property
    Public Property Fw() As Double
        Get
            Return mFw
        End Get
        Set(ByVal value As Double)
            mFw = value
            CalcHV()
        End Set
    End Property

    Public Sub CalcHV()
        ' Hv grows linearly with wind speed, perimeter, emissivity and Fw; any of them at 0 gives
        ' 0. CalcLs runs afterwards so Ls picks up the new Hv.
        mHV = 725 * mVvent * mP * mEps * mFw
        CalcLs()
    End Sub
    Public ReadOnly Property Ls() As Double
        Get
            Return mLs
        End Get
    End Property
    Public ReadOnly Property Ubf() As Double
        Get
            Return mUbf
        End Get
    End Property
    Public ReadOnly Property Ubw() As Double
        Get
            Return mUbw
        End Get
    End Property

    Private Sub CalcLs()
        ' Without a pavement value the divisor 0.21 is used instead of Upav; for example, Spess
        ' 0.3 and LambdaG 2 give Dt = 0.3 + 9.52 = 9.82.
        If mUpav = 0 Then
            mDt = mSpess + mLambdaG / 0.21000000000000002
        Else
            mDt = mSpess + mLambdaG / mUpav
        End If

        If mP = 0 Then
            mB = 0
        Else
            mB = 2 * mArea / mP
        End If

        ' With Dt + Z/2 equal to 0 the formulas below would divide by zero or take log of
        ' infinity, so Ubf is set to 0.
        If (mDt + 0.5 * mZ) = 0 Then
            mUbf = 0
        ElseIf (mDt + 0.5 * Z) < mB Then
            mUbf = 2 * mLambdaG * Math.Log(Math.PI * mB / (mDt + 0.5 * mZ) + 1) / (Math.PI * B + mDt + 0.5 * mZ)
        Else
            mUbf = mLambdaG / (0.457 * mB + mDt + 0.5 * mZ)
        End If

        If mUmuro = 0 Then
            mDw = 0
        Else
            mDw = mLambdaG / mUmuro
        End If

        ' No buried depth or no wall transmittance gives Ubw 0 and avoids division by Z or Dw
        ' below.
        If Z = 0 Or mDw = 0 Then
            mUbw = 0
        ElseIf mDw >= mDt Then
            mUbw = 2 * mLambdaG * (1 + 0.5 * mDt / (mDt + Z)) * Math.Log(Z / mDw + 1) / (Math.PI * mZ)
        Else
            mUbw = 2 * mLambdaG * (1 + 0.5 * mDw / (mDw + Z)) * Math.Log(Z / mDw + 1) / (Math.PI * mZ)
        End If
        ' With Bvesp = 1, the suspended floor (Area*UpavSosp) and the path to outside below it
        ' (floor, buried wall, exposed wall H*P*Umuro and Hv) are combined in series as
        ' az*bz/(az+bz). For example, 100 and 100 give 50. If both are 0, Ls is 0, which avoids
        ' 0/0.
        If mBvesp = 1 Then
            Dim az As Double, bz As Double
            az = mArea * mUpavSosp
            bz = mArea * mUbf + mZ * mP * mUbw + mH * mP * mUmuro + mHV
            If az + bz > 0 Then
                mLs = az * bz / (az + bz)
            Else
                mLs = 0
            End If
        Else
            ' Otherwise Ls is the plain sum of the floor over Area and the buried wall over depth
            ' Z times perimeter P.
            mLs = mArea * mUbf + mZ * mP * mUbw
        End If
    End Sub

    Public ReadOnly Property B() As Double
        Get
            Return mB
        End Get
    End Property

    Public ReadOnly Property Dt() As Double
        Get
            Return mDt
        End Get
    End Property

    Public ReadOnly Property Dw() As Double
        Get
            Return mDw
        End Get
    End Property

    Public Property Bvesp() As Byte
        Get
            Return mBvesp
        End Get
        Set(ByVal value As Byte)
            mBvesp = value
            CalcLs()
        End Set
    End Property

    Default Public ReadOnly Property U(ByVal orient As Integer) As Double
        Get
            ' With Bvesp = 1 every orientation gets the same area-averaged value Ls/Area, or 0
            ' when Area is 0.
            If mBvesp = 1 Then
                If mArea = 0 Then
                    Return 0
                Else
                    Return mLs / mArea
                End If
            Else
                If orient > 0 Then
                    Return mUbw
                Else
                    Return mUbf
                End If
            End If
        End Get
    End Property
#End Region

    Public Sub New()
        mLs = 0
        ' Setting TipoTerr = 1 next replaces this value with 1.5, sets Rg to 1/3 and runs CalcLs,
        ' so a new instance starts with LambdaG 1.5.
        mLambdaG = 2
        TipoTerr = 1
    End Sub

    Public Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim Comm As New OleDb.OleDbCommand("", cnn)
        Dim Canc As New OleDb.OleDbCommand("DELETE FROM controterra WHERE IDpar=@IDpar", cnn)
        Canc.Parameters.AddWithValue("@IDpar", ID)

        ' Numeric values pass through ZenvozoUtil.VirgPunto before being formatted into the SQL
        ' text. Only the geometric columns go into the INSERT; the remaining ones are written by
        ' the UPDATE below on the same IDpar.
        Comm.CommandText = String.Format("INSERT INTO controterra (IDpar,bVesp,P,z,h,spess,area,Upav) " &
                                         "VALUES ({0},{1},{2},{3},{4},{5},{6},{7})", ID, mBvesp,
                                         ZenvozoUtil.VirgPunto(mP.ToString), ZenvozoUtil.VirgPunto(mZ.ToString),
                                         ZenvozoUtil.VirgPunto(mH.ToString), ZenvozoUtil.VirgPunto(mSpess.ToString),
                                         ZenvozoUtil.VirgPunto(mArea.ToString), ZenvozoUtil.VirgPunto(mUpav.ToString))
        ' The rows for this ID are removed first so the insert leaves one row per IDpar. A failed
        ' delete or insert is taken to mean the table is missing: the table is created and the
        ' insert run again.
        Try
            Canc.ExecuteNonQuery()
            Comm.ExecuteNonQuery()
        Catch
            CreaTabella(cnn)
            ' If table creation also failed, this second insert throws out of Salva.
            Comm.ExecuteNonQuery()
        End Try

        Comm.CommandText = String.Format("UPDATE controterra SET tipoTerr={0}, lambda={1}, " &
                        "tipoScherm={2}, fw={3}, eps={4}, Vvent={5} WHERE IDpar={6}", mTipoTerr,
                        ZenvozoUtil.VirgPunto(mLambdaG.ToString), mTipoScherm, ZenvozoUtil.VirgPunto(mFw.ToString), ZenvozoUtil.VirgPunto(mEps.ToString),
                        ZenvozoUtil.VirgPunto(mVvent.ToString), ID)
        ' This runs after the insert, so it finds the row just written for ID.
        Comm.ExecuteNonQuery()
    End Sub

    Public Sub Salva(ByVal cnn As System.Data.SQLite.SQLiteConnection, ByVal ID As Integer)
        ' A failed delete is taken to mean the table is missing; the table is created and the
        ' insert below then runs in either case.
        Dim Comm As New System.Data.SQLite.SQLiteCommand(String.Format("DELETE FROM controterra WHERE IDpar={0}", ID), cnn)
        Try
            Comm.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try
        Comm.CommandText = String.Format("INSERT INTO controterra (IDpar,bVesp,P,z,h,spess,area,Upav) " &
                                         "VALUES ({0},{1},{2},{3},{4},{5},{6},{7})", ID, mBvesp,
                                         ZenvozoUtil.VirgPunto(mP.ToString), ZenvozoUtil.VirgPunto(mZ.ToString),
                                         ZenvozoUtil.VirgPunto(mH.ToString), ZenvozoUtil.VirgPunto(mSpess.ToString),
                                         ZenvozoUtil.VirgPunto(mArea.ToString), ZenvozoUtil.VirgPunto(mUpav.ToString))
        Comm.ExecuteNonQuery()

        ' Fills the non-geometric columns of the row inserted above for ID.
        Comm.CommandText = String.Format("UPDATE controterra SET tipoTerr={0}, lambda={1}, " &
                        "tipoScherm={2}, fw={3}, eps={4}, Vvent={5} WHERE IDpar={6}", mTipoTerr,
                        ZenvozoUtil.VirgPunto(mLambdaG.ToString), mTipoScherm, ZenvozoUtil.VirgPunto(mFw.ToString), ZenvozoUtil.VirgPunto(mEps.ToString),
                        ZenvozoUtil.VirgPunto(mVvent.ToString), ID)
        Comm.ExecuteNonQuery()
    End Sub

    Public Sub Apri(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim Comm As New OleDb.OleDbCommand(String.Format("SELECT * FROM controterra WHERE IDpar={0}", ID), cnn)
        Dim mrd As OleDb.OleDbDataReader
        Try
            ' If the query fails, for example because the table does not exist, the instance is
            ' left unchanged.
            mrd = Comm.ExecuteReader
        Catch
            Exit Sub
        End Try

        ' Only the first row for the ID is read. Fields are assigned directly, then Rg, Hv, B, Dt,
        ' Dw, Ubf, Ubw and Ls are recomputed from the loaded values (ChiG is not: RhoG and Cg are
        ' not stored).
        If mrd.HasRows Then
            mrd.Read()
            Try
                ' A missing column or a failed conversion ends the assignments at that field.
                ' Earlier fields keep the loaded values, later ones keep their previous values,
                ' and the error is swallowed.
                mBvesp = mrd.Item("bVesp")
                mP = mrd.Item("P")
                mZ = mrd.Item("z")
                mH = mrd.Item("h")
                mSpess = mrd.Item("spess")
                mArea = mrd.Item("area")
                mUpav = mrd.Item("Upav")
                mTipoTerr = mrd.Item("tipoTerr")
                mLambdaG = mrd.Item("lambda")
                mTipoScherm = mrd.Item("tipoScherm")
                mFw = mrd.Item("fw")
                mEps = mrd.Item("eps")
                mVvent = mrd.Item("Vvent")
            Catch
            End Try
            If mLambdaG > 0 Then mRg = (0.5 / mLambdaG)
            ' CalcHV recomputes Hv and then, through CalcLs, B, Dt, Dw, Ubf, Ubw and Ls from the
            ' loaded fields.
            CalcHV()
        End If
        mrd.Close()
    End Sub

    Public Sub Apri(ByVal cnn As System.Data.SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim Comm As New System.Data.SQLite.SQLiteCommand(String.Format("SELECT * FROM controterra WHERE IDpar={0}", ID), cnn)
        Dim mrd As System.Data.SQLite.SQLiteDataReader
        Try
            mrd = Comm.ExecuteReader
        Catch
            Exit Sub
        End Try

        ' Only the first row for the ID is read. Fields are assigned directly, then the derived
        ' values are recomputed from them.
        If mrd.HasRows Then
            mrd.Read()
            Try
                ' As in the OleDb version, an error here stops the remaining assignments without
                ' raising.
                mBvesp = mrd.Item("bVesp")
                mP = mrd.Item("P")
                mZ = mrd.Item("z")
                mH = mrd.Item("h")
                mSpess = mrd.Item("spess")
                mArea = mrd.Item("area")
                mUpav = mrd.Item("Upav")
                mTipoTerr = mrd.Item("tipoTerr")
                mLambdaG = mrd.Item("lambda")
                mTipoScherm = mrd.Item("tipoScherm")
                mFw = mrd.Item("fw")
                mEps = mrd.Item("eps")
                mVvent = mrd.Item("Vvent")
            Catch
            End Try
            ' Rg is refreshed only for a positive LambdaG, matching the LambdaG setter.
            If mLambdaG > 0 Then mRg = (0.5 / mLambdaG)
            CalcHV()
        End If
        mrd.Close()
    End Sub

    Private Sub CreaTabella(ByVal cnn As OleDb.OleDbConnection)
        ' Every column defaults to 0. A row inserted by Salva before its UPDATE therefore reads
        ' back 0 for tipoTerr, lambda, tipoScherm, fw, eps and Vvent.
        Dim sqlStr As String = "CREATE TABLE controterra ("
        sqlStr &= "IDpar Integer DEFAULT (0),"
        sqlStr &= "bVesp TINYINT DEFAULT (0),"
        sqlStr &= "P Double DEFAULT (0),"
        sqlStr &= "z Double DEFAULT (0),"
        sqlStr &= "h Double DEFAULT (0),"
        sqlStr &= "spess Double DEFAULT (0),"
        sqlStr &= "area Double DEFAULT (0),"
        sqlStr &= "Upav Double DEFAULT (0),"
        sqlStr &= "tipoTerr TINYINT DEFAULT (0),"
        sqlStr &= "lambda Double DEFAULT (0),"
        sqlStr &= "tipoScherm TINYINT DEFAULT (0),"
        sqlStr &= "fw Double DEFAULT (0),"
        sqlStr &= "eps Double DEFAULT (0),"
        sqlStr &= "Vvent Double DEFAULT (0))"
        Dim cmd As New OleDb.OleDbCommand(sqlStr, cnn)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A creation error is shown to the user instead of being thrown, so the caller
            ' continues and its next statement runs against the existing database.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub CreaTabella(ByVal cnn As System.Data.SQLite.SQLiteConnection)
        ' Same schema as the OleDb version, so rows written by either Salva overload are read by
        ' either Apri.
        Dim sqlStr As String = "CREATE TABLE controterra ("
        sqlStr &= "IDpar Integer DEFAULT (0),"
        sqlStr &= "bVesp TINYINT DEFAULT (0),"
        sqlStr &= "P Double DEFAULT (0),"
        sqlStr &= "z Double DEFAULT (0),"
        sqlStr &= "h Double DEFAULT (0),"
        sqlStr &= "spess Double DEFAULT (0),"
        sqlStr &= "area Double DEFAULT (0),"
        sqlStr &= "Upav Double DEFAULT (0),"
        sqlStr &= "tipoTerr TINYINT DEFAULT (0),"
        sqlStr &= "lambda Double DEFAULT (0),"
        sqlStr &= "tipoScherm TINYINT DEFAULT (0),"
        sqlStr &= "fw Double DEFAULT (0),"
        sqlStr &= "eps Double DEFAULT (0),"
        sqlStr &= "Vvent Double DEFAULT (0))"
        Dim cmd As New System.Data.SQLite.SQLiteCommand(sqlStr, cnn)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' As in the OleDb version, the error is displayed and not rethrown. Salva then goes on
            ' to its INSERT.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
