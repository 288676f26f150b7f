' Stores and restores one ground element's data in the terraElem table, through either an OleDb or
' a SQLite connection. Both Salva overloads insert a row keyed by ID, IDterr and tipoPar. When
' tipoPar is above 0 they then set P, Z and H on that row with a second statement. Both Apri
' overloads select the same key and pass the reader to Apri(IDataReader), which fills the fields.
' CreaCopia and FromPar fill an element from another object.
Imports System.Data.OleDb
Imports System.Data.SQLite
''' <summary>
''' Classe che gestisce un elemento generico determinato da un colloquio verticale e un materiale/fine spessore
''' </summary>
''' <remarks></remarks>
Public Class ClsElemTerra
    Inherits ClsPareteLeto

    Public Perim As Double
    ''' <summary>
    ''' Perimetro dell'elemento
    ''' </summary>
    ''' <remarks></remarks>
    Public P As Double
    ''' <summary>
    ''' Altezza dell'elemento 
    ''' </summary>
    ''' <remarks></remarks>
    Public H As Double
    ''' <summary>
    ''' Quota del baricentro dell'elemento
    ''' </summary>
    ''' <remarks></remarks>
    Public Z As Double
    ''' <summary>
    ''' Profondità dell'elemento
    ''' </summary>
    ''' <remarks></remarks>
    Public D As Double
    ''' <summary>
    ''' FCorr Trasm
    ''' </summary>
    ''' <remarks></remarks>
    Public Ub As Double
    ''' <summary>
    ''' Resistenza di strato Ra + Rb
    ''' </summary>
    ''' <remarks></remarks>
    Public Rc As Double
    ''' <summary>
    ''' Resistenza lungo il piano d'interfaccia
    ''' </summary>
    ''' <remarks></remarks>
    Public Rg As Double
    Public ChiG As Double

    ''' <summary>
    ''' Salva i dati del'elemento di terra nel database
    ''' </summary>
    ''' <param name="cnn">DB connection</param>
    ''' <param name="ID">ID della parete</param>
    ''' <param name="tipoPar">0=the parete; 1=Componente ponte termico</param>
    ''' <remarks></remarks>
    Public Overloads Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer, ByVal IDterr As Integer, ByVal tipoPar As Integer)
        Dim cmd As New OleDbCommand("")
        Dim tr As OleDbTransaction

        ' The insert and the optional update share one transaction. Any exception rolls both back
        ' and is rethrown, so a failing UPDATE leaves no inserted row.
        tr = cnn.BeginTransaction()
        Try
        cmd.Connection = cnn
        cmd.Transaction = tr
        cmd.CommandText = "INSERT INTO terraElem (ID, IDterr, tipoPar, descr, spess, chi, U, area, alpha) VALUES (@ID, @IDterr, @tipoPar, @descr, @spess, @chi, @U, @area, @alpha)"
        ' OleDb binds parameters by position, not by name, so these calls must stay in the same
        ' order as the VALUES list.
        With cmd.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@IDterr", IDterr)
            .AddWithValue("@tipoPar", tipoPar)
            .AddWithValue("@descr", mDescr)
            .AddWithValue("@spess", Spess)
            .AddWithValue("@chi", ChiInt)
            .AddWithValue("@U", U)
            .AddWithValue("@area", Area)
            .AddWithValue("@alpha", Alpha)
        End With
        cmd.ExecuteNonQuery()
        ' The UPDATE reuses the key of the insert, so it reaches the row just written. No row is
        ' deleted first here, so an earlier row with the same key is updated too.
        If tipoPar > 0 Then
            cmd.CommandText = String.Format("UPDATE terraElem SET P=@P, Z=@Z, H=@H WHERE ID={0} AND IDterr={1} AND tipoPar={2}", ID, IDterr, tipoPar)
            With cmd.Parameters
                ' Clear drops the nine insert parameters, which would otherwise still be bound
                ' ahead of P, Z and H.
                .Clear()
                .AddWithValue("@P", P)
                .AddWithValue("@Z", Z)
                .AddWithValue("@H", H)
            End With
            cmd.ExecuteNonQuery()
        End If
        tr.Commit()
        Catch
            tr.Rollback()
            Throw
        End Try
    End Sub
    Public Overloads Sub Salva(ByVal cnn As SQLiteConnection, ByVal ID As Integer, ByVal IDterr As Integer, ByVal tipoPar As Integer)
        Dim cmd As New SQLiteCommand("")

        cmd.Connection = cnn
        ' Old rows for ID and tipoPar are removed before inserting. The IDterr condition is added
        ' only when IDterr is above 0, so with IDterr 0 every row of that ID and tipoPar is
        ' removed.
        cmd.CommandText = "DELETE FROM terraElem WHERE ID=" & ID & " AND tipoPar=" & tipoPar
        If IDterr > 0 Then cmd.CommandText &= " AND IDterr=" & IDterr
        ' Any failure of the DELETE is treated as a missing table: CreaTabella creates terraElem
        ' and the insert follows.
        Try
            cmd.ExecuteNonQuery()
        Catch
            CreaTabella(cnn)
        End Try

        ' Values are written into the SQL text. There is no transaction here, so if the following
        ' UPDATE fails the inserted row stays.
        cmd.CommandText = "INSERT INTO terraElem (ID,IDterr,tipoPar,descr,spess,chi,U,area,alpha) VALUES (" & ID & "," & IDterr & "," & tipoPar & ",'" & ZenvozoUtil.Apo2(Descr) & "'" & "," & ZenvozoUtil.VirgPunto(mSpess.ToString) & "," & ZenvozoUtil.VirgPunto(mChiInt.ToString) & "," & ZenvozoUtil.VirgPunto(mU.ToString) & "," & ZenvozoUtil.VirgPunto(mArea.ToString) & "," & ZenvozoUtil.VirgPunto(Alpha.ToString) & ")"
        cmd.ExecuteNonQuery()
        If tipoPar > 0 Then
            cmd.CommandText = "UPDATE terraElem SET P=" & ZenvozoUtil.VirgPunto(P.ToString) & ",Z=" & ZenvozoUtil.VirgPunto(Z.ToString) & ",H=" & ZenvozoUtil.VirgPunto(H.ToString) & " WHERE ID=" & ID & " AND IDterr=" & IDterr & " AND tipoPar=" & tipoPar
            cmd.ExecuteNonQuery()
        End If
    End Sub

    Public Overloads Sub Apri(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer, ByVal IDterr As Integer, ByVal tipoPar As Integer)
        Dim cmd As New OleDbCommand(String.Format("SELECT * FROM terraElem WHERE ID={0} AND IDterr={1} AND tipoPar={2}", ID, IDterr, tipoPar), cnn)
        Dim DR As OleDbDataReader = Nothing

        ' U is reset first because the Catch discards every exception. With no matching row, Read
        ' returns False and the first column access in Apri(IDataReader) throws, so U is left at 0
        ' and the other fields are unchanged.
        U = 0
        Try
            DR = cmd.ExecuteReader()
            DR.Read()
            Apri(DR)
        Catch

        Finally
            If DR IsNot Nothing Then DR.Close()
        End Try
    End Sub
    Public Overloads Sub Apri(ByVal cnn As SQLiteConnection, ByVal ID As Integer, ByVal IDterr As Integer, ByVal tipoPar As Integer)
        Dim cmd As New SQLiteCommand(String.Format("SELECT * FROM terraElem WHERE ID={0} AND IDterr={1} AND tipoPar={2}", ID, IDterr, tipoPar), cnn)
        Dim DR As SQLiteDataReader = Nothing

        U = 0
        Try
            DR = cmd.ExecuteReader()
            DR.Read()
            Apri(DR)
        Catch

        Finally
            If DR IsNot Nothing Then DR.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fields are set in this order with implicit conversions. A value that cannot convert, such as
    ''' DBNull, throws and leaves the earlier fields assigned and the later ones untouched.
    ''' </summary>
    Public Overrides Sub Apri(ByVal DR As IDataReader)
        Descr = DR("descr").ToString
        mSpess = DR("spess")
        mChiInt = DR("chi")
        mU = DR("U")
        mArea = DR("area")
        P = DR("P")
        Z = DR("Z")
        H = DR("H")
        Alpha = DR("Alpha")
    End Sub
    ''' <summary>
    ''' The tabella argument is ignored, and without IF NOT EXISTS this throws when terraElem
    ''' already exists. Alpha defaults to 0.6 and every other number to 0.
    ''' </summary>
    Public Overrides Sub CreaTabella(cnn As SQLiteConnection, Optional tabella As String = "")
        Dim cmd As New SQLiteCommand("", cnn)
        Dim ct As String
        ct = "CREATE TABLE terraElem ("
        ct &= "ID INTEGER DEFAULT 0,"
        ct &= "IDterr INTEGER DEFAULT 0,"
        ct &= "tipoPar INTEGER DEFAULT 0,"
        ct &= "descr TEXT,"
        ct &= "spess DOUBLE DEFAULT 0,"
        ct &= "chi DOUBLE DEFAULT 0,"
        ct &= "U DOUBLE DEFAULT 0,"
        ct &= "area DOUBLE DEFAULT 0,"
        ct &= "P DOUBLE DEFAULT 0,"
        ct &= "Z DOUBLE DEFAULT 0,"
        ct &= "H DOUBLE DEFAULT 0,"
        ct &= "Alpha DOUBLE DEFAULT 0.6)"
        cmd.CommandText = ct
        cmd.ExecuteNonQuery()
    End Sub
    Sub New()
        ' The ?. passes Nothing when ZenvozoIO.Prog is Nothing instead of throwing; Z starts at
        ' 1.
        MyBase.New(ZenvozoIO.Prog?.Clima)
        Z = 1
    End Sub

    ''' <summary>
    ''' The copy is built with New, so it takes the Clima of ZenvozoIO.Prog at copy time. It
    ''' receives nine values, while D, Perim, Ub, Rc, Rg and ChiG keep their defaults.
    ''' </summary>
    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim par As New ClsElemTerra
        par.Descr = Descr
        par.U = U
        par.Area = Area
        par.Spess = Spess
        par.P = P
        par.Z = Z
        par.H = H
        par.ChiInt = ChiInt
        par.Alpha = Alpha
        Return par
    End Function

    Public Overloads Function Clone() As ClsElemTerra
        Return CreaCopia()
    End Function
    ''' <summary>
    ''' Alpha comes from the outer surface (SupEst) of par. Area, P, Z and H are left as they are.
    ''' </summary>
    Public Sub FromPar(ByVal par As ClsPareteTermica)
        Descr = par.Descr
        mU = par.U
        mSpess = par.Spess
        mChiInt = par.ChiInt
        Alpha = par.SupEst.Alpha
    End Sub
End Class
