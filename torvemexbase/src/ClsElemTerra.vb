' Stores one ground-partition element in the terraElem table and loads it back. Saving uses
' SQLite, and loading uses either OLE DB or SQLite. Salva deletes any matching row, creates the
' table if that delete fails, inserts the element, and sets P, Z and H in a second statement when
' tipoPar is above zero. Both connection-specific Apri overloads select by ID, IDterr and tipoPar,
' reset U, and pass the reader to the IDataReader overload, which fills the fields by column name.
Imports System.Data.OleDb
Imports System.Data.SQLite

Public Class ClsElemTerra
    Inherits ClsPareteLeto

    Public Sub New()
        Z = 1 'Z predefinito a 1
    End Sub

    ''' <summary>
    ''' U exposes _Ub, but the U column is written from and read into mU, not this property.
    ''' </summary>
    Public Property U As Double
        Get
            Return Me._Ub
        End Get
        Set(ByVal value As Double)
            Me._Ub = value
        End Set
    End Property

    ''' <summary>
    ''' Salva in tabella terraElem l'elemento della partizione terra
    ''' </summary>
    ''' <param name="cnn">Connesione al DB</param>
    ''' <param name="ID">ID muro</param>
    ''' <param name="IDterr">ID Partizione</param>
    ''' <param name="tipoPar">Tipo partizione</param>
    Public Sub Salva(ByVal cnn As SQLiteConnection, ByVal ID As Integer, ByVal IDterr As Integer, ByVal tipoPar As Integer)
        Dim dc As New SQLiteCommand("", cnn)
        dc.CommandText = "DELETE FROM terraElem WHERE ID=" & ID & " AND tipoPar=" & tipoPar
        ' When IDterr is zero or below, the delete ignores IDterr and removes every row with this
        ' ID and tipoPar, while the insert still stores the given IDterr.
        If IDterr > 0 Then
            dc.CommandText &= " AND IDterr=" & IDterr
        End If
        Try
            dc.ExecuteNonQuery()
        Catch
            CreaTabella(cnn)
        End Try
        ' Numbers go in as text converted by VirgPunto, and only descr is bound as a parameter.
        dc.CommandText = "INSERT INTO terraElem (ID,IDterr,tipoPar,descr,spess,chi,U,area,alpha) VALUES (" & ID & "," & IDterr & "," & tipoPar & ",@descr," & ZenvozoUtil.VirgPunto(mSpess.ToString) & "," & ZenvozoUtil.VirgPunto(mChiInt.ToString) & "," & ZenvozoUtil.VirgPunto(mU.ToString) & "," & ZenvozoUtil.VirgPunto(mArea.ToString) & "," & ZenvozoUtil.VirgPunto(Alpha.ToString) & ")"
        dc.Parameters.AddWithValue("@descr", If(Descr, ""))
        dc.ExecuteNonQuery()
        ' Clearing the parameters stops @descr from carrying over to the UPDATE.
        dc.Parameters.Clear()
        ' Rows with tipoPar zero keep the column defaults of 0 for P, Z and H.
        If tipoPar > 0 Then
            dc.CommandText = "UPDATE terraElem SET P=" & ZenvozoUtil.VirgPunto(P.ToString) & ",Z=" & ZenvozoUtil.VirgPunto(Z.ToString) & ",H=" & ZenvozoUtil.VirgPunto(H.ToString) & " WHERE ID=" & ID & " AND IDterr=" & IDterr & " AND tipoPar=" & tipoPar
            dc.ExecuteNonQuery()
        End If
    End Sub

    Public Overloads Sub Apri(ByVal cnn As OleDbConnection, ByVal ID As Integer, ByVal IDterr As Integer, ByVal tipoPar As Integer)
        Dim dc As New OleDbCommand(String.Format("SELECT * FROM terraElem WHERE ID={0} AND IDterr={1} AND tipoPar={2}", ID, IDterr, tipoPar), cnn)
        ' Resetting U first means a missing row or an error, both swallowed by the empty Catch,
        ' leaves U at 0.
        CType(Me, ClsPareteTermica).U = 0
        Try
            Using DR As OleDbDataReader = dc.ExecuteReader
                ' The result of Read is not checked, so with no row the column reads throw and the
                ' Catch skips the rest.
                DR.Read()
                Apri(DR)
                DR.Close()
            End Using
        Catch
        End Try
    End Sub

    Public Overloads Sub Apri(ByVal cnn As SQLiteConnection, ByVal ID As Integer, ByVal IDterr As Integer, ByVal tipoPar As Integer)
        Dim dc As New SQLiteCommand(String.Format("SELECT * FROM terraElem WHERE ID={0} AND IDterr={1} AND tipoPar={2}", ID, IDterr, tipoPar), cnn)
        CType(Me, ClsPareteTermica).U = 0
        Try
            Using DR As SQLiteDataReader = dc.ExecuteReader
                DR.Read()
                Apri(DR)
                DR.Close()
            End Using
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A null in any numeric column makes CDbl throw.
    ''' </summary>
    Public Overrides Sub Apri(DR As System.Data.IDataReader)
        Descr = DR("descr").ToString
        mSpess = CDbl(DR("spess"))
        mChiInt = CDbl(DR("chi"))
        mU = CDbl(DR("U"))
        mArea = CDbl(DR("area"))
        P = CDbl(DR("P"))
        Z = CDbl(DR("Z"))
        H = CDbl(DR("H"))
        Alpha = CDbl(DR("Alpha"))
    End Sub

    Public Overrides Sub CreaTabella(cnn As SQLiteConnection, Optional tabella As String = "")
        Dim st As String = "CREATE TABLE terraElem ("
        st &= "ID INTEGER DEFAULT 0,"
        st &= "IDterr INTEGER DEFAULT 0,"
        st &= "tipoPar INTEGER DEFAULT 0,"
        st &= "descr TEXT,"
        st &= "spess DOUBLE DEFAULT 0,"
        st &= "chi DOUBLE DEFAULT 0,"
        st &= "U DOUBLE DEFAULT 0,"
        st &= "area DOUBLE DEFAULT 0,"
        st &= "P DOUBLE DEFAULT 0,"
        st &= "Z DOUBLE DEFAULT 0,"
        st &= "H DOUBLE DEFAULT 0,"
        ' Alpha is 0.6 for rows inserted without a value for it.
        st &= "Alpha DOUBLE DEFAULT 0.6)"
        Dim dc As New SQLiteCommand(st, cnn)
        dc.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' The cast works only if CreaCopia returns a ClsElemTerra.
    ''' </summary>
    Public Shadows Function Clone() As ClsElemTerra
        Return CType(CreaCopia(), ClsElemTerra)
    End Function
End Class
