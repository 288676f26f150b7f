' Models one photovoltaic panel surface: it holds the module type, ventilation type, tilt and
' orientation angles, area and peak power, and derives twelve monthly electricity values plus
' their total. Every setter that changes an input calls CalcE, so the monthly array follows the
' current fields. The Apri overloads load a row from fotovoltPann keyed by ID and nr, call
' CalcIrr, map the type codes to the Kpv and Fpv coefficients, then call CalcE. The Salva
' overloads replace that row, and they store the angles in degrees while memory holds radians.
Imports torveMex.Base

Public Class ClsPannelloFV
    Inherits ClsSupIncl
    ''' <summary>
    ''' Indexed 1 to 12 by CalcE; element 0 is never written and stays zero.
    ''' </summary>
    Dim mEelPv(12) As Double
    Dim mEelPvTot As Double
    Dim mTipoMod As Byte
    Dim mTipoVent As Byte
    ''' <summary>
    ''' When it is 1, each CalcE recomputes Wpv from Kpv and Area; any other value keeps Wpv as
    ''' entered.
    ''' </summary>
    Dim mBcalcWpv As Byte
    Dim mArea As Double
    ''' <summary>
    ''' Power per unit area chosen from TipoMod, used by CalcE when BcalcWpv is 1.
    ''' </summary>
    Dim mKpv As Double
    ''' <summary>
    ''' Ventilation factor chosen from TipoVent; it scales every monthly value in CalcE.
    ''' </summary>
    Dim mFpv As Double
    Dim mWpv As Double

    Public Sub New()
        MyBase.New()


    End Sub

    ''' <summary>
    ''' Copies the inputs through the public setters, each of which reruns CalcE. Wpv is assigned
    ''' last, so its copied value survives when BcalcWpv is 0. With 1, that setter's CalcE replaces
    ''' it with Kpv times Area.
    ''' </summary>
    Public Function Clone() As ClsPannelloFV
        Dim tmp As New ClsPannelloFV
        tmp.TipoMod = mTipoMod
        tmp.TipoVent = mTipoVent
        tmp.Beta = Beta
        tmp.Gamma = Gamma
        tmp.Area = mArea
        tmp.BcalcWpv = mBcalcWpv
        tmp.Wpv = mWpv

        Return tmp
    End Function

    ''' <summary>
    ''' Replaces the row for this panel: the delete removes any earlier row with the same ID and nr,
    ''' so repeated saves do not duplicate it.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal IDfv As Integer, ByVal IDpann As Integer)
        Dim cmd As New OleDb.OleDbCommand("", cnn)
        Try
            cmd.CommandText = "DELETE FROM fotovoltPann WHERE ID=" & CStr(IDfv) & " AND nr=" & CStr(IDpann)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Any delete failure is treated as a missing table, so the table is created before the
            ' insert is tried.
            CreaTabella(cnn)
        End Try
        Try
            ' Beta and Gamma are held in radians and written in degrees, e.g. 0.5236 rad is stored
            ' as about 30, and Apri converts them back. Insert failures are rethrown to the
            ' caller.
            cmd.CommandText = "INSERT INTO fotovoltPann (ID,nr,tipoMod,tipoVent,beta,gamma,area,Wpv,bCalcWpv)" _
            & " VALUES (" _
            & CStr(IDfv) _
            & "," & CStr(IDpann) _
            & "," & CStr(mTipoMod) _
            & "," & CStr(mTipoVent) _
            & "," & VirgPunto((mBeta * 180 / Math.PI).ToString) _
            & "," & VirgPunto((mGamma * 180 / Math.PI).ToString) _
            & "," & VirgPunto((mArea).ToString) _
            & "," & VirgPunto((mWpv).ToString) _
            & "," & CStr(mBcalcWpv) _
            & ")"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Works like the OleDb overload, except the table is created only when the delete error
    ''' reports a missing table. Other delete errors are ignored, and the insert is still attempted.
    ''' </summary>
    Public Sub Salva(ByRef cnn As SQLite.SQLiteConnection, ByVal IDfv As Integer, ByVal IDpann As Integer)
        Dim cmd As New SQLite.SQLiteCommand(cnn)
        Try
            cmd.CommandText = "DELETE FROM fotovoltPann WHERE ID=" & CStr(IDfv) & " AND nr=" & CStr(IDpann)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' se non ha trovato la tabella la crea
            If ex.Message Like "*no such table*" Then CreaTabella(cnn)
        End Try
        Try
            cmd.CommandText = "INSERT INTO fotovoltPann (ID,nr,tipoMod,tipoVent,beta,gamma,area,Wpv,bCalcWpv)" _
            & " VALUES (" _
            & CStr(IDfv) _
            & "," & CStr(IDpann) _
            & "," & CStr(mTipoMod) _
            & "," & CStr(mTipoVent) _
            & "," & VirgPunto((mBeta * 180 / Math.PI).ToString) _
            & "," & VirgPunto((mGamma * 180 / Math.PI).ToString) _
            & "," & VirgPunto((mArea).ToString) _
            & "," & VirgPunto((mWpv).ToString) _
            & "," & CStr(mBcalcWpv) _
            & ")"
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Throw
        End Try

    End Sub
    '
    ' richiama dal database
    '
    Public Sub Apri(ByRef cnn As SQLite.SQLiteConnection, ByVal IDfv As Integer, ByVal IDpann As Integer)
        ' Loads the panel row, then recomputes the coefficients and energies. If the query fails,
        ' the method returns with all fields unchanged.
        Dim cmd As New SQLite.SQLiteCommand(cnn)
        cmd.CommandText = "SELECT * FROM fotovoltPann WHERE ID=" & CStr(IDfv) & " AND nr=" & CStr(IDpann)
        Dim dr As SQLite.SQLiteDataReader
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception

            Exit Sub
        End Try
        If dr IsNot Nothing Then
            ' Every matching row is read, and later rows overwrite earlier ones. A failing column
            ' skips only the rest of that row, so fields already assigned keep their new values.
            Do While dr.Read
                Try

                    mTipoMod = dr("tipoMod")
                    mTipoVent = dr("tipoVent")
                    mBeta = CDbl(dr("beta")) * Math.PI / 180
                    mGamma = CDbl(dr("gamma")) * Math.PI / 180
                    mBcalcWpv = dr("bCalcWpv")
                    mArea = dr("area")
                    mWpv = dr("Wpv")
                Catch ex As Exception

                End Try
            Loop
            dr.Close()

            ' CalcIrr runs before CalcE, which multiplies the inherited mQ monthly values.
            CalcIrr()

            ' Codes outside 1 to 6 leave mKpv at its previous value, which is zero on a new
            ' instance.
            Select Case mTipoMod
                Case 1
                    mKpv = 0.15
                Case 2
                    mKpv = 0.13
                Case 3
                    mKpv = 0.06
                Case 4
                    mKpv = 0.035
                Case 5
                    mKpv = 0.105
                Case 6
                    mKpv = 0.095
                Case Else
            End Select

            ' Codes outside 1 to 3 leave mFpv at its previous value. On a new instance that is
            ' zero, which makes every monthly value zero.
            Select Case mTipoVent
                Case 1
                    mFpv = 0.7
                Case 2
                    mFpv = 0.75
                Case 3
                    mFpv = 0.8
                Case Else


            End Select

            ' Example: TipoMod 1 and Area 10 with BcalcWpv 1 give Wpv 1.5. With TipoVent 2 and a
            ' month whose mQ is 100, that month yields 100 × 1.5 × 0.75 = 112.5.
            CalcE()

        End If
    End Sub
    ''' <summary>
    ''' Reads from a reader the caller has already positioned on a row; it neither advances nor
    ''' closes it. The recalculation always runs, even if reading stopped partway.
    ''' </summary>
    Public Sub Apri(ByRef dr As OleDb.OleDbDataReader)
        Try


            mTipoMod = dr("tipoMod")
            mTipoVent = dr("tipoVent")
            mBeta = CDbl(dr("beta")) * Math.PI / 180
            mGamma = CDbl(dr("gamma")) * Math.PI / 180
            mBcalcWpv = dr("bCalcWpv")
            mArea = dr("area")
            mWpv = dr("Wpv")
        Catch ex As Exception

        End Try


        CalcIrr()

        Select Case mTipoMod
            Case 1
                mKpv = 0.15
            Case 2
                mKpv = 0.13
            Case 3
                mKpv = 0.06
            Case 4
                mKpv = 0.035
            Case 5
                mKpv = 0.105
            Case 6
                mKpv = 0.095
            Case Else
        End Select

        Select Case mTipoVent
            Case 1
                mFpv = 0.7
            Case 2
                mFpv = 0.75
            Case 3
                mFpv = 0.8
            Case Else


        End Select

        CalcE()
    End Sub

    ''' <summary>
    ''' Reads only the first matching row; when none exists, no field or energy value changes.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal IDfv As Integer, ByVal IDpann As Integer)
        Dim cmd As New OleDb.OleDbCommand("", cnn)
        cmd.CommandText = "SELECT * FROM fotovoltPann WHERE ID=" & CStr(IDfv) & " AND nr=" & CStr(IDpann)
        Dim dr As OleDb.OleDbDataReader
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception

            Exit Sub
        End Try
        If dr.HasRows Then
            dr.Read()
            Try


                mTipoMod = dr("tipoMod")
                mTipoVent = dr("tipoVent")
                mBeta = CDbl(dr("beta")) * Math.PI / 180
                mGamma = CDbl(dr("gamma")) * Math.PI / 180
                mBcalcWpv = dr("bCalcWpv")
                mArea = dr("area")
                mWpv = dr("Wpv")
            Catch ex As Exception

            End Try
            dr.Close()

            CalcIrr()

            Select Case mTipoMod
                Case 1
                    mKpv = 0.15
                Case 2
                    mKpv = 0.13
                Case 3
                    mKpv = 0.06
                Case 4
                    mKpv = 0.035
                Case 5
                    mKpv = 0.105
                Case 6
                    mKpv = 0.095
                Case Else
            End Select

            Select Case mTipoVent
                Case 1
                    mFpv = 0.7
                Case 2
                    mFpv = 0.75
                Case 3
                    mFpv = 0.8
                Case Else


            End Select

            CalcE()

        End If
        ' Closes the reader on the path where no rows were found.
        dr.Close()
    End Sub

    ''' <summary>
    ''' Creates the table with a default on every column; any error from the statement is swallowed,
    ''' so Salva goes on to the insert.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
        Dim CreaStatement As String = "CREATE TABLE fotovoltpann (" _
        & vbCrLf _
        & "        ID INTEGER DEFAULT 0," _
        & vbCrLf _
        & "        nr INTEGER DEFAULT 0, " _
        & vbCrLf _
        & "        tipoMod BYTE DEFAULT 0," _
        & vbCrLf _
        & "        TipoVent BYTE DEFAULT 0," _
        & vbCrLf _
        & "        beta DOUBLE DEFAULT 0," _
        & vbCrLf _
        & "        gamma DOUBLE DEFAULT 0," _
        & vbCrLf _
        & "        area DOUBLE DEFAULT 0," _
        & vbCrLf _
        & "        Wpv DOUBLE DEFAULT 0," _
        & vbCrLf _
        & "        bCalcWpv DOUBLE DEFAULT 0)"
        Dim cmdCreateTable As New OleDb.OleDbCommand(CreaStatement, cnn)

        Try
            cmdCreateTable.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' SQLite form of the same schema, with TINYINT type codes and no defaults on the ID and nr
    ''' columns.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As SQLite.SQLiteConnection)
        Dim CreaStatement As String = "CREATE TABLE fotovoltpann (" _
        & vbCrLf _
        & "        ID Integer," _
        & vbCrLf _
        & "        nr Integer, " _
        & vbCrLf _
        & "        tipoMod TINYINT Default 0," _
        & vbCrLf _
        & "        TipoVent TINYINT Default 0," _
        & vbCrLf _
        & "        beta Double Default 0," _
        & vbCrLf _
        & "        gamma Double Default 0," _
        & vbCrLf _
        & "        area Double Default 0," _
        & vbCrLf _
        & "        Wpv Double Default 0," _
        & vbCrLf _
        & "        bCalcWpv Double Default 0)"
        Dim cmdCreateTable As New SQLite.SQLiteCommand(CreaStatement, cnn)

        Try
            cmdCreateTable.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Resets the total, derives Wpv as Kpv times Area when BcalcWpv is 1, then fills months 1 to
    ''' 12 with mQ times Wpv times Fpv and sums them. For example, Kpv 0.13 and Area 20 give Wpv
    ''' 2.6.
    ''' </summary>
    Private Sub CalcE()
        Dim i As Integer
        mEelPvTot = 0
        If mBcalcWpv = 1 Then mWpv = mKpv * mArea
        For i = 1 To 12
            mEelPv(i) = mQ(i) * mWpv * mFpv
            mEelPvTot += mEelPv(i)
        Next
    End Sub
    Public ReadOnly Property EelPvTot As Double
        Get
            Return mEelPvTot
        End Get
    End Property


    ''' <summary>
    ''' Default property, so a panel can be indexed directly by month. Valid indices are 0 to 12,
    ''' and index 0 always returns zero.
    ''' </summary>
    Default Public ReadOnly Property EelPv(Index As Integer) As Double
        Get
            Return mEelPv(Index)
        End Get
    End Property
    Public Property TipoVent As Byte
        Get
            Return mTipoVent
        End Get
        Set(value As Byte)
            mTipoVent = value
            ' Same 1 to 3 mapping as in Apri; the code is stored even when it is outside that
            ' range.
            Select Case mTipoVent
                Case 1
                    mFpv = 0.7
                Case 2
                    mFpv = 0.75
                Case 3
                    mFpv = 0.8
                Case Else


            End Select
            CalcE()
        End Set
    End Property
    Public Property TipoMod As Byte
        Get
            Return mTipoMod
        End Get
        Set(value As Byte)
            mTipoMod = value
            ' Same 1 to 6 table as in Apri. The following CalcE refreshes the energies and, with
            ' BcalcWpv 1, Wpv as well.
            Select Case mTipoMod
                Case 1
                    mKpv = 0.15
                Case 2
                    mKpv = 0.13
                Case 3
                    mKpv = 0.06
                Case 4
                    mKpv = 0.035
                Case 5
                    mKpv = 0.105
                Case 6
                    mKpv = 0.095
                Case Else
            End Select
            CalcE()
        End Set
    End Property

    Public Property Area As Double
        Get
            Return mArea
        End Get
        Set(value As Double)
            ' With BcalcWpv 1 a new area also changes Wpv; otherwise only the monthly values
            ' follow.
            mArea = value
            CalcE()
        End Set
    End Property
    Public Property Wpv As Double
        Get
            Return mWpv
        End Get
        Set(value As Double)
            ' With BcalcWpv 1, the CalcE right below replaces this value with Kpv times Area.
            mWpv = value
            CalcE()
        End Set
    End Property

    Public Property BcalcWpv As Byte
        Get
            Return mBcalcWpv

        End Get
        Set(value As Byte)
            mBcalcWpv = value
            ' Only a value of 1 triggers CalcE. Setting 0 keeps the current Wpv and energies until
            ' another input changes.
            If mBcalcWpv = 1 Then CalcE()
        End Set
    End Property
    Public ReadOnly Property Kpv As Double
        Get
            Return mKpv
        End Get
    End Property

    Public Overrides Property Beta As Double
        Get
            Return MyBase.Beta
        End Get
        Set(value As Double)
            ' The angle is in radians, as Apri converts from degrees on load; CalcE then refreshes
            ' the energies.
            MyBase.Beta = value
            CalcE()
        End Set
    End Property
    Public Overrides Property Gamma As Double
        Get
            Return MyBase.Gamma
        End Get
        Set(value As Double)
            ' Same as Beta: the base class stores the radian value, then the energies are
            ' recomputed.
            MyBase.Gamma = value
            CalcE()
        End Set
    End Property
End Class
