''' <summary>
''' Adds a versione code to the inherited generator record, derives mEta from the TipoGen and
''' Versione codes, and derives etaRif from IndCombust. Salva and Apri each come in an OleDb and a
''' SQLite form. Each first passes the work to the base record, then keeps one scld row per IDimp
''' and ID, and Salva deletes and reinserts that row. Apri writes versione straight into the field,
''' which skips the setter, so it calls CalcEta and CalcEtaRif itself. CalcEta ends with CalcQin, so
''' any change to Versione or TipoGen also reruns CalcQin.
''' </summary>
Public Class ClsScaldaAcqua
    Inherits ClsGeneratore

    Private mVersione As Byte

    ''' <summary>
    ''' A DELETE failure is treated as a missing scld table, and the INSERT follows CreaTabella.
    ''' Because CreaTabella ignores its own errors, a failed creation shows up as an INSERT error.
    ''' </summary>
    Public Overrides Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        MyBase.Salva(cnn, IDimp, IDgen)

        Dim tabella As String = "scld"
        Dim sSQL As String

        Dim dbCMD As New OleDb.OleDbCommand("DELETE FROM " & tabella & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen, cnn)
        Try
            dbCMD.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try

        sSQL = "INSERT INTO " & tabella & " (IDimp,ID,versione) VALUES ("
        sSQL = sSQL & IDimp & "," & IDgen & "," & mVersione & ")"

        dbCMD.CommandText = sSQL
        dbCMD.ExecuteNonQuery()

    End Sub


    Public Overrides Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        MyBase.Apri(cnn, IDimp, IDgen)

        Dim dbCMD As New OleDb.OleDbCommand("Select * FROM scld WHERE IDimp=" & IDimp & " And ID = " & IDgen, cnn)
        Dim dr As OleDb.OleDbDataReader = dbCMD.ExecuteReader

        ' With no scld row, mVersione keeps its current value, which is 0 on a new instance. With
        ' 0, CalcEta gives 0 for TipoGen 1, 2 and 4.
        If dr.HasRows Then
            dr.Read()
            mVersione = dr.Item("versione")
        End If
        dr.Close()

        CalcEta()
        CalcEtaRif()

    End Sub

    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
        Dim sSQL As String

        sSQL = "CREATE TABLE scld (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        versione BYTE DEFAULT 0)"

        Dim dbCmd As New OleDb.OleDbCommand(sSQL, cnn)

        Try
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same steps as the OleDb overload, but on a SQLite connection.
    ''' </summary>
    Public Overrides Sub Salva(ByRef cnn As SQLite.SQLiteConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        MyBase.Salva(cnn, IDimp, IDgen)

        Dim tabella As String = "scld"
        Dim sSQL As String

        Dim dbCMD As New SQLite.SQLiteCommand("DELETE FROM " & tabella & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen, cnn)
        Try
            dbCMD.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try

        sSQL = "INSERT INTO " & tabella & " (IDimp,ID,versione) VALUES ("
        sSQL = sSQL & IDimp & "," & IDgen & "," & mVersione & ")"

        dbCMD.CommandText = sSQL
        dbCMD.ExecuteNonQuery()

    End Sub


    Public Overrides Sub Apri(ByRef cnn As SQLite.SQLiteConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        MyBase.Apri(cnn, IDimp, IDgen)

        Dim dbCMD As New SQLite.SQLiteCommand("Select * FROM scld WHERE IDimp=" & IDimp & " And ID = " & IDgen, cnn)
        Dim dr As SQLite.SQLiteDataReader = dbCMD.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            mVersione = dr.Item("versione")
        End If
        dr.Close()

        CalcEta()
        CalcEtaRif()

    End Sub

    Private Sub CreaTabella(ByRef cnn As SQLite.SQLiteConnection)
        Dim sSQL As String

        sSQL = "CREATE TABLE scld (
        IDimp INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
        versione BYTE DEFAULT 0)"

        Dim dbCmd As New SQLite.SQLiteCommand(sSQL, cnn)

        Try
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Values go through the setters, so the copy recomputes mEta and etaRif. TipoGen is set before
    ''' Versione and again at the end, and that last CalcEta sees the copied Versione.
    ''' </summary>
    Public Shadows Function Clone() As ClsScaldaAcqua

        Clone = New ClsScaldaAcqua
        Clone.descr = Me.descr
        Clone.PhiPn = Me.mPhiPn
        Clone.PhiPnTot = Me.mPhiPnTot
        Clone.TipoGen = Me.mTipoGen
        Clone.Versione = Me.mVersione
        Clone.IndCombust = Me.mIndCombust
        Clone.Anno = Me.mAnno
        Clone.catasto = Me.catasto
        Clone.TipoCalc = Me.mTipoCalc
        Clone.TipoGen = Me.mTipoGen

    End Function

    Public Overrides Property TipoGen As Byte
        Set(value As Byte)
            mTipoGen = value
            CalcEta()
        End Set
        Get
            TipoGen = mTipoGen
        End Get
    End Property

    Private Sub CalcEtaRif()

        ' An IndCombust outside 0 to 7 leaves etaRif at its previous value.
        Select Case IndCombust
            Case 0
                etaRif = 0.75
            Case 1, 2
                etaRif = 0.8
            Case 3, 4
                etaRif = 0.85
            Case 5
                etaRif = 0.7
            Case 6
                etaRif = 0.65
            Case 7
                etaRif = 0.75
        End Select

    End Sub

    Public Overrides Property IndCombust As Integer
        Set(value As Integer)
            ' The base setter runs first, so CalcEtaRif reads the new value through the getter.
            MyBase.IndCombust = value
            CalcEtaRif()
        End Set
        Get
            IndCombust = MyBase.IndCombust
        End Get
    End Property
    Public Property Versione As Byte
        Set(ByVal value As Byte)
            mVersione = value
            CalcEta()
        End Set
        Get
            Versione = mVersione
        End Get
    End Property

    Protected Overrides Sub CalcEta()

        ' The reset makes unlisted pairs yield 0. For example, TipoGen 2 with Versione 3 gives
        ' 0.75, and TipoGen 3 gives 0.75 whatever Versione is.
        mEta = 0.0

        Select Case mTipoGen

            Case 1

                Select Case mVersione
                    Case 1
                        mEta = 0.45
                    Case 2
                        mEta = 0.77
                    Case 3
                        mEta = 0.8
                End Select

            Case 2

                Select Case mVersione
                    Case 1
                        mEta = 0.4
                    Case 2
                        mEta = 0.72
                    Case 3
                        mEta = 0.75
                End Select

            Case 3

                mEta = 0.75

            Case 4

                Select Case mVersione
                    Case 1
                        mEta = 0.7
                    Case 2
                        mEta = 0.9
                End Select

        End Select

        CalcQin()

    End Sub

    Public Sub New()
        ' The category and mBservizio are set after the base constructor returns, so anything that
        ' constructor computes sees the earlier service value.
        MyBase.New(1)
        mCatGen = EnumCatGen.ScaldaAcqua
        mBservizio = enumServ.acs

    End Sub

End Class
