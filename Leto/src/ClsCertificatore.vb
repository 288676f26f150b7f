' Holds one certifier's details and reads and writes them in a one-row table named certificatore,
' in either an Access database through OleDb or a SQLite database. Salva empties the table,
' creating it if the delete fails, and inserts a row with the three name fields. It then fills the
' other columns with UPDATE statements that have no WHERE clause, so they all land on that single
' row. Apri reads the first row back, and the SQLite version falls back to a datiCert table when
' certificatore cannot be read. DichIndip turns the declarant fields into Italian declaration
' text, and Clone copies every field into a new instance.
Imports torvemex.base
Imports System.Data.OleDb
Public Class ClsCertificatore
  Public tipo As Byte
  Public Nome, Cognome, Denomin, Indir, Email, Tel, titolo, ordine As String
  Public dichGenere, dichNome As String
  Public Info As String

  ''' <summary>
  ''' Every string starts empty rather than Nothing, and dichGenere starts as "M", so DichIndip
  ''' gives the masculine wording until a stored value replaces it.
  ''' </summary>
  Public Sub New()
    Nome = ""
    Cognome = ""
    Denomin = ""
    Indir = ""
    Email = ""
    Tel = ""
    titolo = ""
    ordine = ""
    dichGenere = "M"
    dichNome = ""
    Info = ""
  End Sub

  ''' <summary>
  ''' Only an exact "F" selects the feminine opening; "", "M" or any other value gives the masculine
  ''' one. The design-and-construction clause is added only when Prog.edif.TipoValA equals 1.
  ''' </summary>
  Function DichIndip() As String
    Dim RitVal As String = ""
    If dichGenere = "F" Then
      RitVal = "La sottoscritta "
    Else
      RitVal = "Il sottoscritto "
    End If
    RitVal &= dichNome
    RitVal &= " dichiara il non coinvolgimento diretto o indiretto "
    If Prog.edif.TipoValA = 1 Then
      RitVal &= "nel processo di progettazione e realizzazione dell'edificio o "
    End If
    RitVal &= "con i produttori dei materiali e dei componenti in esso incorporati, nonché rispetto ai vantaggi che possano derivarne al richiedente, "
    RitVal &= "che non è né il coniuge né un parente fino al quarto grado."
    Return RitVal
  End Function

  ''' <summary>
  ''' Copies all twelve fields one by one. Strings are immutable, so changing the clone's fields
  ''' leaves the original untouched.
  ''' </summary>
  Public Function Clone() As ClsCertificatore
    Dim MyClone As New ClsCertificatore
    With MyClone
      .tipo = tipo
      .Nome = Nome
      .Cognome = Cognome
      .Denomin = Denomin
      .Indir = Indir
      .Tel = Tel
      .Email = Email
      .titolo = titolo
      .ordine = ordine
      .dichGenere = dichGenere
      .dichNome = dichNome
      .Info = Info
    End With
    Return MyClone
  End Function

#Region "Access"
  ''' <summary>
  ''' Reads only the first row. On an empty table every field keeps its current value, and the
  ''' Finally closes the reader even when a column read throws.
  ''' </summary>
  Public Sub Apri(ByRef cnn As OleDbConnection)
    Dim Cmd As New OleDbCommand("SELECT * FROM certificatore", cnn)
    Dim Reader As OleDbDataReader
    Reader = Cmd.ExecuteReader
    Try
    If Reader.HasRows Then
      Reader.Read()
      tipo = Reader.Item("tipo")
      ' A failure here is swallowed, and the fields not yet read keep their old values. For
      ' example, if cognome is missing, Nome is set but Cognome and Denomin are not, and reading
      ' continues with indir.
      Try
        Nome = Reader.Item("nome").ToString
        Cognome = Reader.Item("cognome").ToString
        Denomin = Reader.Item("denomin").ToString
      Catch ex As Exception

      End Try
      Indir = Reader.Item("indir").ToString
      Tel = Reader.Item("tel").ToString
      Email = Reader.Item("email").ToString
      Info = Reader.Item("info").ToString
      titolo = Reader.Item("titolo").ToString
      ordine = Reader.Item("ordine").ToString
      dichGenere = Reader.Item("dichGenere").ToString
      dichNome = Reader.Item("dichNome").ToString
    End If
    Finally
      Reader.Close()
    End Try
  End Sub

  ''' <summary>
  ''' A failing DELETE is taken to mean the table is missing, so the table is created and the insert
  ''' goes ahead. After the delete the INSERT is the only row, so each later UPDATE without WHERE
  ''' changes just that row.
  ''' </summary>
  Public Sub Salva(ByRef cnn As OleDbConnection)
    Dim Cmd As New OleDbCommand("DELETE FROM certificatore", cnn)
    Try
      Cmd.ExecuteNonQuery()
    Catch ex As Exception
      CreaTabella(cnn)
    End Try
    Cmd.CommandText = "INSERT INTO certificatore (nome, cognome,denomin) VALUES ('" & Apo2(Nome) & "', '" & Apo2(Cognome) & "', '" & Apo2(Denomin) & "')"
    Cmd.ExecuteNonQuery()
    Cmd.CommandText = "UPDATE certificatore SET tipo=" & tipo & ",indir='" & Apo2(Indir) & "',tel='" & Apo2(Tel) & "',email='" & Apo2(Email) & "',titolo='" & Apo2(titolo) & "',ordine='" & Apo2(ordine) & "'"
    Cmd.ExecuteNonQuery()
    ' dichGenere has its apostrophes doubled directly with Replace, while the other values go
    ' through Apo2.
    Cmd.CommandText = "UPDATE certificatore SET dichGenere='" & Replace(dichGenere, "'", "''") & "',dichNome='" & Apo2(dichNome) & "'"
    Cmd.ExecuteNonQuery()
    ' If setting info fails, the column is added with ALTER TABLE and the update is run again.
    ' This lets a table made without info gain the column on its first save.
    Try
      Cmd.CommandText = "UPDATE certificatore SET info='" & Apo2(Info) & "'"
      Cmd.ExecuteNonQuery()
    Catch ex As Exception
      Cmd.CommandText = "ALTER TABLE certificatore ADD info TEXT"
      Cmd.ExecuteNonQuery()
      Cmd.CommandText = "UPDATE certificatore SET info='" & Apo2(Info) & "'"
      Cmd.ExecuteNonQuery()
    End Try
  End Sub

  ''' <summary>
  ''' Errors are shown in a message box instead of being raised, so Salva carries on to its INSERT
  ''' either way.
  ''' </summary>
  Private Sub CreaTabella(ByRef cnn As OleDbConnection)
    Dim Sql As String
    Sql = "CREATE TABLE certificatore (
        tipo TINYINT DEFAULT 0,
        nome TEXT,
        cognome TEXT,
        denomin TEXT,
        indir TEXT,
        tel TEXT,
        email TEXT,
        titolo TEXT,
        ordine TEXT,
        dichGenere TEXT,
        dichNome TEXT,
        info TEXT)"
    Dim Cmd As New OleDbCommand(Sql, cnn)
    Try
      Cmd.ExecuteNonQuery()
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub
#End Region

#Region "Sqlite"
  ''' <summary>
  ''' Any exception while reading certificatore, such as a missing table or column, switches to the
  ''' datiCert row where IDcert=0. That table uses certif-prefixed column names. If that query also
  ''' fails, the method returns and keeps whatever fields were already set.
  ''' </summary>
  Public Sub Apri(ByRef cnn As SQLite.SQLiteConnection)
    Dim Cmd As New SQLite.SQLiteCommand("SELECT * FROM certificatore", cnn)
    Dim Reader As SQLite.SQLiteDataReader
    Try
      Reader = Cmd.ExecuteReader
      Reader.Read()
      tipo = Reader.Item("tipo")
      Try
        Nome = Reader.Item("nome").ToString
        Cognome = Reader.Item("cognome").ToString
        Denomin = Reader.Item("denomin").ToString
      Catch ex As Exception

      End Try
      Indir = Reader.Item("indir").ToString
      Tel = Reader.Item("tel").ToString
      Email = Reader.Item("email").ToString
      Info = Reader.Item("info").ToString
    Catch ex As Exception
      If Reader IsNot Nothing Then Reader.Close()
      ' The same command object is reused with new SQL after the first reader is closed.
      Cmd.CommandText = "SELECT * FROM datiCert WHERE IDcert=0"
      Try
        Reader = Cmd.ExecuteReader
      Catch ex2 As Exception
        Exit Sub
      End Try
      Reader.Read()
      tipo = Reader.Item("tipoCertificatore")
      Try
        Nome = Reader.Item("certifNome").ToString
        Cognome = Reader.Item("certifCognome").ToString
        Denomin = Reader.Item("certifDenomin").ToString
      Catch ex2 As Exception
        ' When the split name columns are absent, the single certificatore column is put into
        ' Nome, and Cognome and Denomin keep their old values.
        Nome = Reader.Item("certificatore").ToString
      End Try
      Indir = Reader.Item("certifIndir").ToString
      Tel = Reader.Item("certifTel").ToString
      Email = Reader.Item("certifEmail").ToString
      Try
        Info = Reader.Item("certifInfo").ToString
      Catch ex3 As Exception
        Info = Reader.Item("info").ToString
      End Try
    End Try

    ' Runs after whichever reader is open, certificatore or datiCert, so these four fields come
    ' from that source. The Finally closes it.
    Try
      titolo = Reader.Item("titolo").ToString
      ordine = Reader.Item("ordine").ToString
      dichGenere = Reader.Item("dichGenere").ToString
      dichNome = Reader.Item("dichNome").ToString
    Finally
      Reader.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Same sequence as the Access Salva: delete or create, insert the name row, then update the
  ''' remaining columns on it.
  ''' </summary>
  Public Sub Salva(ByRef cnn As SQLite.SQLiteConnection)
    Dim Cmd As New SQLite.SQLiteCommand("DELETE FROM certificatore", cnn)
    Try
      Cmd.ExecuteNonQuery()
    Catch ex As Exception
      CreaTabella(cnn)
    End Try
    Cmd.CommandText = "INSERT INTO certificatore (nome, cognome,denomin) VALUES ('" & Apo2(Nome) & "', '" & Apo2(Cognome) & "', '" & Apo2(Denomin) & "')"
    Cmd.ExecuteNonQuery()
    Cmd.CommandText = "UPDATE certificatore SET tipo=" & tipo & ",indir='" & Apo2(Indir) & "',tel='" & Apo2(Tel) & "',email='" & Apo2(Email) & "',titolo='" & Apo2(titolo) & "',ordine='" & Apo2(ordine) & "'"
    Cmd.ExecuteNonQuery()
    Cmd.CommandText = "UPDATE certificatore SET dichGenere='" & Replace(dichGenere, "'", "''") & "',dichNome='" & Apo2(dichNome) & "'"
    Cmd.ExecuteNonQuery()
    Try
      Cmd.CommandText = "UPDATE certificatore SET info='" & Apo2(Info) & "'"
      Cmd.ExecuteNonQuery()
    Catch ex As Exception
      Cmd.CommandText = "ALTER TABLE certificatore ADD info TEXT"
      Cmd.ExecuteNonQuery()
      Cmd.CommandText = "UPDATE certificatore SET info='" & Apo2(Info) & "'"
      Cmd.ExecuteNonQuery()
    End Try
  End Sub

  ''' <summary>
  ''' Column names are written in single quotes, and dichGenere is declared VARCHAR(1). SQLite does
  ''' not enforce that length.
  ''' </summary>
  Private Sub CreaTabella(ByRef cnn As SQLite.SQLiteConnection)
    Dim Sql As String
    Sql = "CREATE TABLE 'certificatore' ("
    Sql &= "'tipo' TINYINT DEFAULT (0),"
    Sql &= "'nome' TEXT,"
    Sql &= "'cognome' TEXT,"
    Sql &= "'denomin' TEXT,"
    Sql &= "'indir' TEXT,"
    Sql &= "'tel' TEXT,"
    Sql &= "'email' TEXT,"
    Sql &= "'titolo' TEXT,"
    Sql &= "'ordine' TEXT,"
    Sql &= "'dichGenere' VARCHAR(1),"
    Sql &= "'dichNome' TEXT,"
    Sql &= "'info' TEXT)"
    Dim Cmd As New SQLite.SQLiteCommand(Sql, cnn)
    Try
      Cmd.ExecuteNonQuery()
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub
#End Region

End Class
