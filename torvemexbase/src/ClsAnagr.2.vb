' Keeps one set of contact details for the project (client, address, phone, email, executor, note)
' in public string fields and moves them to and from the anagr table. Salva inserts the current
' fields as a new row. The two Apri overloads, one for OleDb and one for SQLite, read that table
' and copy its first row into the same fields through the private reader-based Apri.
Imports System.Data.OleDb
Imports System.Data.SQLite
Public Class ClsAnagr
    Public committente As String = ""
    Public indirizzo As String = ""
    Public telefono As String = ""
    Public email As String = ""
    Public esecutore As String = ""
    Public commento As String = ""

    ''' <summary>
    ''' Inserts the fields as one new row and never updates an existing one. The insert runs in its
    ''' own transaction; any failure rolls it back and is rethrown to the caller.
    ''' </summary>
    Public Sub Salva(cnn As OleDbConnection)
        Dim tr = cnn.BeginTransaction
        ' The command is given the transaction, because OleDb refuses to run a command on a
        ' connection that has a pending transaction unless the command is bound to it.
        Dim cmd As New OleDbCommand("", cnn, tr) With {
            .CommandText = "INSERT INTO anagr (committente, indirizzo, telefono, email, esecutore, commento) VALUES " &
            "(@committente, @indirizzo, @telefono, @email, @esecutore, @commento)"}
        With cmd.Parameters
            .AddWithValue("@committente", committente)
            .AddWithValue("@indirizzo", indirizzo)
            .AddWithValue("@telefono", telefono)
            .AddWithValue("@email", email)
            .AddWithValue("@esecutore", esecutore)
            .AddWithValue("@commento", commento)
        End With

        Try
            cmd.ExecuteNonQuery()
            tr.Commit()
        Catch
            tr.Rollback()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Only the first row returned is read. If the table is empty or the query fails, the error is
    ''' swallowed and every field keeps its previous value.
    ''' </summary>
    Public Sub Apri(cnn As OleDbConnection)
        Dim cmd As New OleDbCommand("SELECT * FROM anagr", cnn)
        Try

            Using dr = cmd.ExecuteReader
                If dr.HasRows Then
                    dr.Read()
                    Apri(dr)
                    dr.Close()
                End If
            End Using
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Same behaviour as the OleDb overload: first row only, and on an empty table or any error the
    ''' fields stay as they were.
    ''' </summary>
    Public Sub Apri(cnn As SQLiteConnection)
        Dim cmd As New SQLiteCommand("SELECT * FROM anagr", cnn)
        Try

            Using dr = cmd.ExecuteReader
                If dr.HasRows Then
                    dr.Read()
                    Apri(dr)
                    dr.Close()
                End If
            End Using
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Calling ToString on each column turns a database null into an empty string, so no field is
    ''' ever left Nothing.
    ''' </summary>
    Private Sub Apri(DR As IDataReader)
        committente = DR("committente").ToString
        indirizzo = DR("indirizzo").ToString
        telefono = DR("telefono").ToString
        email = DR("email").ToString
        esecutore = DR("esecutore").ToString
        commento = DR("commento").ToString
    End Sub

End Class
