Imports System.Data.OleDb

''' <summary>
''' Holds client details as public strings that default to empty. They are written to and read back
''' from the anagr table over either OLE DB or SQLite.
''' </summary>
Public Class ClsAnagr
    Public committente As String = ""
    Public indirizzo As String = ""
    Public telefono As STring = ""
    Public email As String = ""
    Public esecutore As String = ""
    Public commento As String = ""

    ''' <summary>
    ''' Always inserts a new row, so repeated saves add rows rather than update one. The insert runs
    ''' in its own transaction, which is committed right after it.
    ''' </summary>
    Sub Salva(cnn As OleDbConnection)
        Using trans As OleDbTransaction = cnn.BeginTransaction
        Dim myComm As OleDbCommand
        myComm = New OleDbCommand("", cnn, trans)
        myComm.CommandText = "INSERT INTO anagr (committente, indirizzo, telefono, email, esecutore, commento) VALUES (@committente, @indirizzo, @telefono, @email, @esecutore, @commento)"


        ' OleDb binds parameters by position, so the order of these calls must match the column
        ' list above.
        With myComm.Parameters
            .AddWithValue("@committente", committente)
            .AddWithValue("@indirizzo", indirizzo)
            .AddWithValue("@telefono", telefono)
            .AddWithValue("@email", email)
            .AddWithValue("@esecutore", esecutore)
            .AddWithValue("@commento", commento)
        End With

        myComm.ExecuteNonQuery()
        trans.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Loads only the first row of anagr. An empty table leaves the fields as they were, and any
    ''' exception is swallowed.
    ''' </summary>
    Sub Apri(cnn As OleDbConnection)
        Dim myComm As OleDbCommand
        myComm = New OleDbCommand("SELECT * FROM anagr", cnn)
        Dim myReader As OleDb.OleDbDataReader = Nothing

        Try
            myReader = myComm.ExecuteReader()

            If Not myReader.HasRows Then
                myReader.Close()
                Exit Sub
            Else
                myReader.Read()
            End If
            Apri(myReader)

            myReader.Close()
        Catch
            If myReader IsNot Nothing Then myReader.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Same as the OLE DB overload, but reads the first anagr row over SQLite.
    ''' </summary>
    Sub Apri(cnn As SQLite.SQLiteConnection)
        Dim myComm As SQLite.SQLiteCommand
        myComm = New SQLite.SQLiteCommand("SELECT * FROM anagr", cnn)
        Dim myReader As SQLite.SQLiteDataReader = Nothing

        Try
            myReader = myComm.ExecuteReader()

            If Not myReader.HasRows Then
                myReader.Close()
                Exit Sub
            Else
                myReader.Read()
            End If
            Apri(myReader)

            myReader.Close()
        Catch
            If myReader IsNot Nothing Then myReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' ToString turns a DBNull column into an empty string, so null fields load as "" instead of
    ''' failing.
    ''' </summary>
    Private Sub Apri(DR As IDataReader)
        committente = DR("committente").ToString
        indirizzo = DR("indirizzo").ToString
        telefono = DR("telefono").ToString
        email = DR("email").ToString
        esecutore = DR("esecutore").ToString()
        commento = DR("commento").ToString()
    End Sub
End Class
