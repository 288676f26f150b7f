' Stores the text fields codice, comune, sezione, foglio and particella, plus two arrays of
' sub-entries, and copies them to and from a catasto table and a subalterni table over either an
' OleDb or a SQLite connection. Salva deletes the rows for one IDcert/IDcat pair and writes them
' again, creating missing tables or adding missing comune and codice columns along the way. Apri
' reads the same rows back into the fields. Both paths use one layout: subalterni rows with nr 1
' to 4 hold the subDa/subA pairs, and rows with nr 5 to 24 hold the subalterni entries shifted by
' four. New and Apri take default codice and comune values from Prog.Clima when it is loaded.
Imports System.Data.OleDb
Imports System.Data.SQLite

Public Class ClsCatasto
    Public codice, comune, sezione, foglio, particella As String
    ''' <summary>
    ''' Declared with upper bound 4, so each array has five slots. New, Salva and Apri use only
    ''' indices 1 to 4, while Clone also copies slot 0.
    ''' </summary>
    Public subDa(4), subA(4) As String
    ''' <summary>
    ''' Has 21 slots, indices 0 to 20. New, Salva and Apri use only 1 to 20.
    ''' </summary>
    Public subalterni(20) As String


    Public Sub New()
        ' This code never survives New: the If below always replaces it, with Prog.Clima.CodCat or
        ' with an empty string.
        codice = "A000"
        comune = ""
        sezione = ""
        foglio = ""
        particella = ""
        For k As Integer = 1 To 4
            subDa(k) = ""
            subA(k) = ""
        Next
        For k As Integer = 1 To 20
            subalterni(k) = ""
        Next
        ' Prog and Prog.Clima must both exist; otherwise codice and comune end up empty.
        If Not Prog Is Nothing AndAlso Not Prog.Clima Is Nothing Then
            codice = Prog.Clima.CodCat
            comune = Prog.Clima.Comune
        Else
            codice = ""
            comune = ""
        End If
    End Sub

    ''' <summary>
    ''' New already fills codice and comune from Prog.Clima, so they are overwritten here with this
    ''' instance's values. The loops start at 0, so every slot is copied, including the unused index
    ''' 0.
    ''' </summary>
    Public Function Clone() As ClsCatasto
        Dim nc As New ClsCatasto
        With nc
            .codice = codice
            .comune = comune
            .sezione = sezione
            .foglio = foglio
            .particella = particella
            For k As Integer = 0 To 4
                .subDa(k) = subDa(k)
                .subA(k) = subA(k)
            Next
            For k As Integer = 0 To 20
                .subalterni(k) = subalterni(k)
            Next
        End With
        Return nc
    End Function


    ''' <summary>
    ''' Replaces the stored data for one IDcert/IDcat pair in this order: delete, insert the main
    ''' row, set comune and codice, then insert the 24 subalterni rows. Only an error in the main
    ''' insert reaches the caller; the other errors are repaired or ignored.
    ''' </summary>
    Public Sub Salva(ByRef cnn As SQLiteConnection, IDcert As Integer, IDcat As Integer)
        Dim Com As New SQLiteCommand("DELETE FROM catasto WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat, cnn)
        ' A failing delete is taken to mean the tables are missing, so CreaTabella creates both.
        ' If a table already exists, its CREATE fails and shows a message box.
        Try
            Com.ExecuteNonQuery()
            Com.CommandText = "DELETE FROM subalterni WHERE IDcert=@IDcert AND IDcat=@IDcat"
            Com.Parameters.AddWithValue("@IDcert", IDcert)
            Com.Parameters.AddWithValue("@IDcat", IDcat)
            Com.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try
        ' Insert errors reach the caller.
        Try
            Com.CommandText = "INSERT INTO catasto (IDcert,IDcat,sezione,foglio,particella) VALUES (" & IDcert & "," & IDcat & ",@sezione,@foglio,@particella)"
            Com.Parameters.Clear()
            Com.Parameters.AddWithValue("@sezione", If(sezione, ""))
            Com.Parameters.AddWithValue("@foglio", If(foglio, ""))
            Com.Parameters.AddWithValue("@particella", If(particella, ""))
            Com.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
        Try
            ' comune is written by its own UPDATE so that older catasto tables without that column
            ' get upgraded. The failing UPDATE leads to ALTER TABLE, then every existing row gets
            ' an empty comune, then the UPDATE runs again.
            Com.Parameters.Clear()
            Com.CommandText = "UPDATE catasto SET comune=@comune WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat
            Com.Parameters.AddWithValue("@comune", If(comune, ""))
            Com.ExecuteNonQuery()
        Catch ex As Exception
            Com.Parameters.Clear()
            Com.CommandText = "ALTER TABLE catasto ADD comune TEXT"
            Com.ExecuteNonQuery()
            Com.CommandText = "UPDATE catasto SET comune=''"
            Com.ExecuteNonQuery()
            Com.CommandText = "UPDATE catasto SET comune=@comune WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat
            Com.Parameters.AddWithValue("@comune", If(comune, ""))
            Com.ExecuteNonQuery()
        End Try
        ' The SQLite CreaTabella builds catasto without codice. On a freshly created table this
        ' UPDATE therefore fails the first time, and the catch adds the column.
        Try
            Com.Parameters.Clear()
            Com.CommandText = "UPDATE catasto SET codice=@codice WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat
            Com.Parameters.AddWithValue("@codice", If(codice, ""))
            Com.ExecuteNonQuery()
        Catch ex As Exception
            Com.Parameters.Clear()
            Com.CommandText = "ALTER TABLE catasto ADD codice TEXT"
            Com.ExecuteNonQuery()
            Com.CommandText = "UPDATE catasto SET codice=''"
            Com.ExecuteNonQuery()
            Com.CommandText = "UPDATE catasto SET codice=@codice WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat
            Com.Parameters.AddWithValue("@codice", If(codice, ""))
            Com.ExecuteNonQuery()
        End Try
        ' Rows with nr 1 to 4 hold the subDa/subA pairs. A failed insert is skipped silently and
        ' the loop goes on.
        For k As Integer = 1 To 4
            Try
                Com.Parameters.Clear()
                Com.CommandText = "INSERT INTO subalterni (IDcert,IDcat,nr,da,a) VALUES (" & IDcert & "," & IDcat & "," & k & ",@da,@a)"
                Com.Parameters.AddWithValue("@da", If(subDa(k), ""))
                Com.Parameters.AddWithValue("@a", If(subA(k), ""))
                Com.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        Next
        ' Entries are stored with nr shifted by four, so subalterni(1) becomes nr 5 and
        ' subalterni(20) becomes nr 24, with column a left empty. Apri reverses the shift.
        For k As Integer = 1 To 20
            Try
                Com.Parameters.Clear()
                Com.CommandText = "INSERT INTO subalterni (IDcert,IDcat,nr,da) VALUES (" & IDcert & "," & IDcat & "," & k + 4 & ",@da)"
                Com.Parameters.AddWithValue("@da", If(subalterni(k), ""))
                Com.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Runs the same steps as the SQLite overload. OleDb binds ? placeholders by position, so the
    ''' parameter names are ignored and the order of the AddWithValue calls must match the order of
    ''' the ? marks in each command text.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDbConnection, IDcert As Integer, IDcat As Integer)
        Dim Com As New OleDbCommand("DELETE FROM catasto WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat, cnn)
        Try
            Com.ExecuteNonQuery()
            ' The two parameters are added as IDcert, then IDcat, which matches the order of the ?
            ' marks.
            Com.CommandText = "DELETE FROM subalterni WHERE IDcert=? AND IDcat=?"
            Com.Parameters.AddWithValue("@IDcert", IDcert)
            Com.Parameters.AddWithValue("@IDcat", IDcat)
            Com.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try
        Try
            Com.CommandText = "INSERT INTO catasto (IDcert,IDcat,sezione,foglio,particella) VALUES (" & IDcert & "," & IDcat & ",?,?,?)"
            Com.Parameters.Clear()
            Com.Parameters.AddWithValue("@sezione", If(sezione, ""))
            Com.Parameters.AddWithValue("@foglio", If(foglio, ""))
            Com.Parameters.AddWithValue("@particella", If(particella, ""))
            Com.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
        Try
            Com.Parameters.Clear()
            Com.CommandText = "UPDATE catasto SET comune=? WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat
            Com.Parameters.AddWithValue("@comune", If(comune, ""))
            Com.ExecuteNonQuery()
        Catch ex As Exception
            Com.Parameters.Clear()
            Com.CommandText = "ALTER TABLE catasto ADD comune TEXT"
            Com.ExecuteNonQuery()
            Com.CommandText = "UPDATE catasto SET comune=''"
            Com.ExecuteNonQuery()
            Com.CommandText = "UPDATE catasto SET comune=? WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat
            Com.Parameters.AddWithValue("@comune", If(comune, ""))
            Com.ExecuteNonQuery()
        End Try
        Try
            Com.Parameters.Clear()
            Com.CommandText = "UPDATE catasto SET codice=? WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat
            Com.Parameters.AddWithValue("@codice", If(codice, ""))
            Com.ExecuteNonQuery()
        Catch ex As Exception
            Com.Parameters.Clear()
            Com.CommandText = "ALTER TABLE catasto ADD codice TEXT"
            Com.ExecuteNonQuery()
            Com.CommandText = "UPDATE catasto SET codice=''"
            Com.ExecuteNonQuery()
            Com.CommandText = "UPDATE catasto SET codice=? WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat
            Com.Parameters.AddWithValue("@codice", If(codice, ""))
            Com.ExecuteNonQuery()
        End Try
        For k As Integer = 1 To 4
            Try
                Com.Parameters.Clear()
                Com.CommandText = "INSERT INTO subalterni (IDcert,IDcat,nr,da,a) VALUES (" & IDcert & "," & IDcat & "," & k & ",?,?)"
                Com.Parameters.AddWithValue("@da", If(subDa(k), ""))
                Com.Parameters.AddWithValue("@a", If(subA(k), ""))
                Com.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        Next
        For k As Integer = 1 To 20
            Try
                Com.Parameters.Clear()
                Com.CommandText = "INSERT INTO subalterni (IDcert,IDcat,nr,da) VALUES (" & IDcert & "," & IDcat & "," & k + 4 & ",?)"
                Com.Parameters.AddWithValue("@da", If(subalterni(k), ""))
                Com.ExecuteNonQuery()
            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Loads this instance from the catasto row for IDcert and IDcat, then from its subalterni
    ''' rows. If there is no catasto row, the fields keep their current values. Other read errors
    ''' close the reader and show the message, and loading still goes on to the sub-entries.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDbConnection, IDcert As Integer, IDcat As Integer)
        Dim Com As New OleDbCommand("Select * FROM catasto WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat, cnn)
        Dim rec As OleDbDataReader = Nothing
        Try
            rec = Com.ExecuteReader
            If rec.HasRows Then
                rec.Read()
                comune = rec("comune").ToString
                ' Reading a column that the table lacks throws, so codice falls back to the code
                ' of the current Prog.Clima when one is loaded.
                Try
                    codice = rec("codice").ToString
                Catch ex As Exception
                    If Not Prog Is Nothing AndAlso Not Prog.Clima Is Nothing Then codice = Prog.Clima.CodCat
                End Try
                sezione = rec("sezione").ToString
                foglio = rec("foglio").ToString
                particella = rec("particella").ToString
            End If
            rec.Close()
        Catch ex As Exception
            If Not rec Is Nothing AndAlso Not rec.IsClosed Then rec.Close()
            MessageBox.Show(ex.Message)
        End Try
        ' ORDER BY nr only sets the order in which rows are visited; each row goes to the slot
        ' given by its own nr.
        Com.CommandText = "Select * FROM subalterni WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat & " ORDER BY nr"
        Try
            rec = Com.ExecuteReader
            While rec.Read
                ' An nr below 5 indexes subDa and subA directly; larger values map to
                ' subalterni(nr - 4), so nr 7 fills subalterni(3). An nr outside 0 to 24 throws on
                ' the array index, and control moves to the fallback query.
                If CInt(rec("nr")) < 5 Then
                    subDa(rec("nr")) = rec("da").ToString
                    subA(rec("nr")) = rec("a").ToString
                Else
                    subalterni(CInt(rec("nr")) - 4) = rec("da").ToString
                End If
            End While
            rec.Close()
        Catch ex As Exception
            ' This fallback runs when the first query or its loop fails. It filters by IDcert
            ' alone, so rows of other IDcat values for the same IDcert can also fill the arrays,
            ' with later rows of equal nr overwriting earlier ones. Errors here are ignored.
            Com.CommandText = "Select * FROM subalterni WHERE IDcert=" & IDcert & " ORDER BY nr"
            Try
                rec = Com.ExecuteReader
                While rec.Read
                    If CInt(rec("nr")) < 5 Then
                        subDa(rec("nr")) = rec("da").ToString
                        subA(rec("nr")) = rec("a").ToString
                    Else
                        subalterni(CInt(rec("nr")) - 4) = rec("da").ToString
                    End If
                End While
                rec.Close()
            Catch ex1 As Exception

            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same logic as the OleDb overload. On a catasto table still created without codice,
    ''' reading the codice column throws, and the Prog.Clima fallback applies.
    ''' </summary>
    Public Sub Apri(ByRef cnn As SQLiteConnection, IDcert As Integer, IDcat As Integer)
        Dim Com As New SQLiteCommand("Select * FROM catasto WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat, cnn)
        Dim rec As SQLiteDataReader = Nothing
        Try
            rec = Com.ExecuteReader
            If rec.HasRows Then
                rec.Read()
                comune = rec("comune").ToString
                Try
                    codice = rec("codice").ToString
                Catch ex As Exception
                    If Not Prog Is Nothing AndAlso Not Prog.Clima Is Nothing Then codice = Prog.Clima.CodCat
                End Try
                sezione = rec("sezione").ToString
                foglio = rec("foglio").ToString
                particella = rec("particella").ToString
            End If
            rec.Close()
        Catch ex As Exception
            If Not rec Is Nothing AndAlso Not rec.IsClosed Then rec.Close()
            MessageBox.Show(ex.Message)
        End Try
        Com.CommandText = "Select * FROM subalterni WHERE IDcert=" & IDcert & " AND IDcat=" & IDcat & " ORDER BY nr"
        Try
            rec = Com.ExecuteReader
            While rec.Read
                If CInt(rec("nr")) < 5 Then
                    subDa(rec("nr")) = rec("da").ToString
                    subA(rec("nr")) = rec("a").ToString
                Else
                    subalterni(CInt(rec("nr")) - 4) = rec("da").ToString
                End If
            End While
            rec.Close()
        Catch ex As Exception
            ' Same IDcert-only fallback as in the OleDb overload, with errors ignored.
            Com.CommandText = "Select * FROM subalterni WHERE IDcert=" & IDcert & " ORDER BY nr"
            Try
                rec = Com.ExecuteReader
                While rec.Read
                    If CInt(rec("nr")) < 5 Then
                        subDa(rec("nr")) = rec("da").ToString
                        subA(rec("nr")) = rec("a").ToString
                    Else
                        subalterni(CInt(rec("nr")) - 4) = rec("da").ToString
                    End If
                End While
                rec.Close()
            Catch ex1 As Exception

            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Creates catasto, including the codice and comune columns, and subalterni. Each CREATE runs
    ''' on its own, so if one fails, for example because the table exists, its message is shown and
    ''' the other still runs.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDbConnection)
        Dim SQL As String
        SQL = "CREATE TABLE catasto (
        IDcert	INTEGER DEFAULT 0,
        IDcat INTEGER DEFAULT 0,
        codice TEXT,
        comune TEXT,
        sezione TEXT,
        foglio TEXT,
        particella TEXT)"
        ' The same command object is reused for the second CREATE by changing its CommandText.
        Dim Com As New OleDbCommand(SQL, cnn)
        Try
            Com.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        SQL = "CREATE TABLE subalterni (
        IDcert INTEGER DEFAULT 0,
        IDcat INTEGER DEFAULT 0,
        nr TINYINT DEFAULT 0,
        da TEXT, 
        a TEXT)"
        Com.CommandText = SQL
        Try
            Com.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This SQLite layout has no codice column. Salva adds the column through ALTER TABLE the first
    ''' time its codice UPDATE fails.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As SQLiteConnection)
        Dim SQL As String
        SQL = "CREATE TABLE catasto ("
        SQL &= "IDcert	Integer Default 0,"
        SQL &= "IDcat Integer Default 0,"
        SQL &= "comune TEXT,"
        SQL &= "sezione TEXT,"
        SQL &= "foglio TEXT,"
        SQL &= "particella TEXT)"
        Dim Com As New SQLiteCommand(SQL, cnn)
        Try
            Com.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        SQL = "CREATE TABLE subalterni ("
        SQL &= "IDcert INTEGER DEFAULT 0,"
        SQL &= "IDcat INTEGER DEFAULT 0,"
        ' nr receives 1 to 24 from Salva: 1 to 4 for the subDa/subA pairs and 5 to 24 for the
        ' shifted subalterni entries.
        SQL &= "nr TINYINT DEFAULT 0,"
        SQL &= "da TEXT,"
        SQL &= "a TEXT)"
        Com.CommandText = SQL
        Try
            Com.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
