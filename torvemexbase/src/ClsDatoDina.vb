' Holds two sampled curves as parallel arrays, X with Vx and Y with Vy, and reads values from them
' by looking up the segment between neighbouring samples and using the end segments outside the
' sampled range. Salva writes one curve to the datiDina table as one row per sample, numbered n
' from 1, after deleting the rows with the same IDpar, ID, nr and tipo; tipo 6 selects the Y curve
' and any other value selects the X curve. Apri reads those rows back in n order and rebuilds the
' arrays row by row through Apri(IDataReader). Each storage path exists for both OLE DB and
' SQLite, and the SQLite versions also handle a table that lacks the nr column.
Imports System.Data.OleDb
Imports System.Data.SQLite
Public Class ClsDatoDina
    Public X() As Double
    Public Y() As Double
    Public Vx() As Double
    Public Vy() As Double
    ''' <summary>
    ''' Abscissa at which VxRif samples the X curve; the two-argument V subtracts that value, so the
    ''' X part adds nothing when xx equals xRif.
    ''' </summary>
    Public xRif As Double = 10
    Public Function VxRif() As Double
        VxRif = V(xRif)
    End Function
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arrays are reference types, so the clone shares the same four arrays with this instance:
    ''' writing an element through either one is seen by both, while a ReDim on one gives it a new
    ''' array. xRif is not copied and stays at 10 in the clone.
    ''' </summary>
    Public Function Clone() As ClsDatoDina
        Dim rit As New ClsDatoDina
        rit.X = X
        rit.Y = Y
        rit.Vx = Vx
        rit.Vy = Vy
        Return rit
    End Function
    ''' <summary>
    ''' Runs when a save cannot delete; any error, for instance from a table that already exists, is
    ''' shown in a message box and not rethrown.
    ''' </summary>
    Private Sub CreaTabella(cnn As OleDbConnection)
        Dim SQL As String
        SQL = "CREATE TABLE datiDina (
	    IDpar INTEGER DEFAULT 0,
        ID INTEGER DEFAULT 0,
	    nr INTEGER DEFAULT 0,
        tipo BYTE DEFAULT 0,
        n INTEGER DEFAULT 0,
        X DOUBLE DEFAULT 0,
        V DOUBLE DEFAULT 0)"
        Dim ris As OleDbCommand = New OleDbCommand(SQL, cnn)
        Try
            ris.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CreaTabella(cnn As SQLiteConnection)
        Dim SQL As String
        SQL = "CREATE TABLE datiDina (
        IDpar INTEGER DEFAULT 0,
	    ID INTEGER DEFAULT 0,
	    nr INTEGER DEFAULT 0,
        tipo BYTE DEFAULT 0,
        n INTEGER DEFAULT 0,
        X DOUBLE DEFAULT 0,
        V DOUBLE DEFAULT 0)"
        Dim ris As SQLiteCommand = New SQLiteCommand(SQL, cnn)
        Try
            ris.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deleting before inserting makes a save replace earlier rows for the same key instead of
    ''' adding duplicates.
    ''' </summary>
    Public Sub Salva(cnn As SQLiteConnection, ID As Integer, IDpar As Integer,
                     nr As Integer, tipo As Byte)
        Dim cmd As New SQLiteCommand("DELETE FROM datiDina WHERE IDpar=" & IDpar & " AND ID=" &
                                ID & " AND nr=" & nr & " AND tipo=" & tipo, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' An error naming nr is taken as a table made without that column: the column is
            ' added, all existing rows get nr 0, and the delete is repeated with nr 0 instead of
            ' the passed nr. The inserts below still use the passed nr.
            If ex.Message Like "*nr*" Then
                cmd.CommandText = "ALTER TABLE datiDina ADD nr INTEGER DEFAULT 0"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "UPDATE datiDina SET nr=0"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "DELETE FROM datiDina WHERE IDpar=" & IDpar & " AND ID=" &
                                ID & " AND nr=0 AND tipo=" & tipo
                cmd.ExecuteNonQuery()
            Else
                ' Any other delete error leads to creating the table, so the first save on a new
                ' database can insert afterwards.
                CreaTabella(cnn)
            End If
        End Try
        ' For tipo 6 only the Y curve is written and the method returns; n is j, one-based, so
        ' Y(0) is stored with n=1. Each numeric value passes through ZenvozoUtil.VirgPunto before
        ' it goes into the SQL text.
        If tipo = 6 And Y IsNot Nothing Then
            For j = 1 To Y.Length
                cmd.CommandText = "INSERT INTO datiDina (IDpar,ID,nr,tipo,n,X,V) VALUES (" &
                    IDpar & "," & ID & "," & nr & "," & tipo & "," & j & "," &
                    ZenvozoUtil.VirgPunto(Y(j - 1).ToString) & "," & ZenvozoUtil.VirgPunto(Vy(j - 1).ToString) & ")"
                cmd.ExecuteNonQuery()
            Next
            Exit Sub
        End If
        ' Every other tipo writes X with Vx; Vx must be at least as long as X.
        If X IsNot Nothing Then
            For j = 1 To X.Length
                cmd.CommandText = "INSERT INTO datiDina (IDpar,ID,nr,tipo,n,X,V) VALUES (" &
                    IDpar & "," & ID & "," & nr & "," & tipo & "," & j & "," &
                    ZenvozoUtil.VirgPunto(X(j - 1).ToString) & "," & ZenvozoUtil.VirgPunto(Vx(j - 1).ToString) & ")"
                cmd.ExecuteNonQuery()
            Next
        End If
    End Sub
    Public Sub Salva(cnn As OleDbConnection, ID As Integer, IDpar As Integer,
                     nr As Integer, tipo As Byte)
        ' Unlike the SQLite version, any delete failure leads straight to creating the table.
        Dim cmd As New OleDbCommand("DELETE FROM datiDina WHERE IDpar=" & IDpar & " AND ID=" &
                                ID & " AND nr=" & nr & " AND tipo=" & tipo, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try
        If tipo = 6 And Y IsNot Nothing Then
            For j = 1 To Y.Length
                cmd.CommandText = "INSERT INTO datiDina (IDpar,ID,nr,tipo,n,X,V) VALUES (" &
                    IDpar & "," & ID & "," & nr & "," & tipo & "," & j & "," &
                    ZenvozoUtil.VirgPunto(Y(j - 1).ToString) & "," & ZenvozoUtil.VirgPunto(Vy(j - 1).ToString) & ")"
                cmd.ExecuteNonQuery()
            Next
            Exit Sub
        End If
        If X IsNot Nothing Then
            For j = 1 To X.Length
                cmd.CommandText = "INSERT INTO datiDina (IDpar,ID,nr,tipo,n,X,V) VALUES (" &
                    IDpar & "," & ID & "," & nr & "," & tipo & "," & j & "," &
                    ZenvozoUtil.VirgPunto(X(j - 1).ToString) & "," & ZenvozoUtil.VirgPunto(Vx(j - 1).ToString) & ")"
                cmd.ExecuteNonQuery()
            Next
        End If
    End Sub
    ''' <summary>
    ''' A failing query, such as one on a missing table, leaves the arrays as they were.
    ''' </summary>
    Public Sub Apri(cnn As OleDbConnection, ID As Integer, IDpar As Integer, nr As Integer, tipo As Byte)
        Dim cmd As New OleDbCommand("SELECT * FROM datiDina WHERE IDpar=" & IDpar & " AND ID=" &
                                ID & " AND nr=" & nr & " AND tipo=" & tipo & " ORDER BY n", cnn)
        Dim dr As OleDbDataReader
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        Do While dr.Read
            Apri(dr)
        Loop
        dr.Close()
    End Sub
    Public Sub Apri(cnn As SQLiteConnection, ID As Integer, IDpar As Integer, nr As Integer, tipo As Byte)
        Dim cmd As New SQLiteCommand("SELECT * FROM datiDina WHERE IDpar=" & IDpar & " AND ID=" &
                                ID & " AND nr=" & nr & " AND tipo=" & tipo & " ORDER BY n", cnn)
        Dim dr As SQLiteDataReader
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception
            ' An error naming nr retries without the nr filter, so rows from a table without that
            ' column load for any requested nr.
            If ex.Message Like "*nr*" Then
                cmd.CommandText = "SELECT * FROM datiDina WHERE IDpar=" & IDpar & " AND ID=" &
                                ID & " AND tipo=" & tipo & " ORDER BY n"
                dr = cmd.ExecuteReader
            Else
                ' Only for tipo 10, when the datiDina query fails for another reason, the X curve
                ' is read from table sdvar instead. Each row appends one element in ur order: ur
                ' divided by 100 becomes X, so ur 250 gives 2.5, and sd becomes Vx. Errors here
                ' are ignored.
                If tipo = 10 Then
                    Dim i As Integer
                    Try
                        cmd.CommandText = "SELECT * FROM sdvar WHERE IDmat=" & ID & " ORDER BY ur"
                        dr = cmd.ExecuteReader
                        Do While dr.Read
                            i += 1
                            ReDim Preserve X(i - 1), Vx(i - 1)
                            X(i - 1) = CDbl(dr("ur")) / 100
                            Vx(i - 1) = dr("sd")
                        Loop
                        dr.Close()
                    Catch
                    End Try
                End If
                Exit Sub
            End If
        End Try
        Do While dr.Read
            Apri(dr)
        Loop
        dr.Close()
    End Sub
    ''' <summary>
    ''' Places one row by its n column: n=3 resizes the arrays to length 3 and writes index 2. Rows
    ''' arrive ordered by n, so the arrays grow one element at a time. Existing elements are kept,
    ''' and an array longer than n is cut to n.
    ''' </summary>
    Public Sub Apri(dr As IDataReader)
        Dim n As Integer = dr("n")
        If CByte(dr("tipo")) = 6 Then
            ReDim Preserve Y(n - 1), Vy(n - 1)
            Y(n - 1) = dr("X")
            Vy(n - 1) = dr("V")
        Else
            ReDim Preserve X(n - 1), Vx(n - 1)
            X(n - 1) = dr("X")
            Vx(n - 1) = dr("V")
        End If
    End Sub
    ''' <summary>
    ''' With X = {0, 10, 20}, xx = 15 falls in [10, 20) and ZenvozoUtil.Interp gets points 1 and 2;
    ''' xx = -5 uses the first two points and xx = 25 the last two. With no samples the result is 0,
    ''' and with a single sample it is Vx(0) for any xx. The segment search expects X in ascending
    ''' order; an xx that matches no segment, such as NaN, leaves V at 0.
    ''' </summary>
    Public Function V(xx As Double) As Double
        Dim i As Integer
        If X Is Nothing OrElse X.Length = 0 Then
            V = 0
        ElseIf X.Length = 1 Then
            V = Vx(0)
        Else
            If xx < X(0) Then
                V = ZenvozoUtil.Interp(xx, X(0), X(1), Vx(0), Vx(1))
            ElseIf xx >= X.Last Then
                V = ZenvozoUtil.Interp(xx, X(X.Length - 2), X(X.Length - 1),
                           Vx(X.Length - 2), Vx(X.Length - 1))
            Else
                For i = 1 To X.Length - 1
                    If xx >= X(i - 1) And xx < X(i) Then
                        V = ZenvozoUtil.Interp(xx, X(i - 1), X(i), Vx(i - 1), Vx(i))
                        Exit For
                    End If
                Next
            End If
        End If
    End Function
    ''' <summary>
    ''' Slope of the segment that V uses for the same xx: X = {0, 10} with Vx = {1, 3} gives (3 - 1)
    ''' / (10 - 0) = 0.2 for any xx. A segment with equal endpoints gives 0 instead of dividing by
    ''' zero, and so does a curve with fewer than two samples.
    ''' </summary>
    Public Function DV(xx As Double) As Double
        Dim i As Integer
        If X.Length <= 1 Then
            DV = 0
        Else
            If xx < X(0) Then
                If X(0) = X(1) Then
                    DV = 0
                Else
                    DV = (Vx(1) - Vx(0)) / (X(1) - X(0))
                End If
            ElseIf xx >= X.Last Then
                If X(X.Length - 1) = X(X.Length - 2) Then
                    DV = 0
                Else
                    DV = (Vx(X.Length - 1) - Vx(X.Length - 2)) / (X(X.Length - 1) - X(X.Length - 2))
                End If
            Else
                For i = 1 To X.Length - 1
                    If xx >= X(i - 1) And xx < X(i) Then
                        If X(i) = X(i - 1) Then
                            DV = 0
                        Else
                            DV = (Vx(i) - Vx(i - 1)) / (X(i) - X(i - 1))
                        End If
                        Exit For
                    End If
                Next
            End If
        End If
    End Function
    ''' <summary>
    ''' Sum of the Y curve at yy and the X curve at xx, minus the X curve at xRif. With no Y curve
    ''' the result is 0 and the X curve is not read. The Y part follows the same segment rules as
    ''' V(xx).
    ''' </summary>
    Public Function V(xx As Double, yy As Double) As Double
        Dim i As Integer
        V = 0
        If Y Is Nothing Then
            V = 0
        Else
            If Y.Length = 1 Then
                V = Vy(0)
            ElseIf yy < Y(0) Then
                V = ZenvozoUtil.Interp(yy, Y(0), Y(1), Vy(0), Vy(1))
            ElseIf yy >= Y.Last Then
                V = ZenvozoUtil.Interp(yy, Y(Y.Length - 2), Y(Y.Length - 1),
                           Vy(Y.Length - 2), Vy(Y.Length - 1))
            Else
                For i = 1 To Y.Length - 1
                    If yy >= Y(i - 1) And yy < Y(i) Then
                        V = ZenvozoUtil.Interp(yy, Y(i - 1), Y(i), Vy(i - 1), Vy(i))
                        Exit For
                    End If
                Next

            End If
            ' The X part uses the end segments when xx lies outside the samples, as V(xx) does,
            ' and needs at least two X samples.
            If xx < X(0) Then
                V += ZenvozoUtil.Interp(xx, X(0), X(1), Vx(0), Vx(1)) - VxRif()
            ElseIf xx >= X.Last Then
                V += ZenvozoUtil.Interp(xx, X(X.Length - 2), X(X.Length - 1),
                             Vx(X.Length - 2), Vx(X.Length - 1)) - VxRif()
            Else
                For i = 1 To X.Length - 1
                    If xx >= X(i - 1) And xx < X(i) Then
                        V += ZenvozoUtil.Interp(xx, X(i - 1), X(i), Vx(i - 1), Vx(i)) - VxRif()
                        Exit For
                    End If
                Next
            End If
        End If
    End Function
End Class
