' Holds one record's values: three text fields, a colour, a Boolean flag and several numeric
' coefficients. It loads them from, and saves them to, a table row keyed by ID and IDpar, over
' either SQLite or OleDb. Each connection-specific Apri builds a SELECT and hands the reader to
' the shared Apri(IDataReader). Each Salva first runs an INSERT or UPDATE of the core columns. If
' that fails, it creates the table or adds missing columns and retries, then writes colour, text
' and the remaining columns one by one through ZenvozoIO.UpdateCampo.
Imports System.Data.SQLite
Public Class ClsSupEsterna
    ''' <summary>
    ''' The default of 2 matches the default mAlpha of 0.6, since the IndCol setter derives alpha as
    ''' 0.3 times the index.
    ''' </summary>
    Protected mIndCol As Byte = 2
    Protected mAlpha As Double = 0.6
    Protected mEps As Double = 0.9
    ''' <summary>
    ''' Selects which coefficient AlphaEq returns: 1 gives mAlpha1, 2 gives mAlpha2, and any other
    ''' value gives mAlpha.
    ''' </summary>
    Private mBpig As Byte = 0
    ''' <summary>
    ''' Starts at 0, and Salva writes alpha1 and alpha2 only while this is above 0.
    ''' </summary>
    Private mAlpha1 As Double
    Private mAlpha2 As Double
#Region "property"

    ''' <summary>
    ''' Saved as four separate A, R, G and B columns rather than one value.
    ''' </summary>
    Public Colore As Color = Color.Transparent
    Public bIrr As Boolean = True
    Public azienda As String
    Public nome As String
    Public codice As String
#End Region
    ''' <summary>
    ''' The initializer assigns in the listed order, so .Alpha is set after .IndCol and overwrites
    ''' the 0.3 × IndCol value that the IndCol setter just produced; the copy keeps the source's
    ''' alpha.
    ''' </summary>
    Public Function Clone() As ClsSupEsterna
        Return New ClsSupEsterna() With {
            .azienda = azienda, .nome = nome, .codice = codice,
                .IndCol = mIndCol, .Alpha = mAlpha, .Eps = mEps, .bIrr = bIrr,
                .Colore = Me.Colore, .Bpig = Me.mBpig, .Alpha1 = Me.mAlpha1,
                .Alpha2 = Me.mAlpha2
        }

    End Function
    Public Property Alpha As Double
        Set(value As Double)
            mAlpha = value
        End Set
        Get
            Return mAlpha
        End Get
    End Property
    Public Property Alpha1 As Double
        Set(value As Double)
            mAlpha1 = value
        End Set
        Get
            Return mAlpha1
        End Get
    End Property
    Public Property Alpha2 As Double
        Set(value As Double)
            mAlpha2 = value
        End Set
        Get
            Return mAlpha2
        End Get
    End Property

    Public Property Bpig As Byte
        Set(value As Byte)
            mBpig = value
        End Set
        Get
            Return mBpig
        End Get
    End Property
    ''' <summary>
    ''' With Bpig 2 this returns Alpha2, and with Bpig 0 or 3 it falls through to Alpha.
    ''' </summary>
    Public ReadOnly Property AlphaEq As Double
        Get
            Select Case mBpig
                Case 1 : Return mAlpha1
                Case 2 : Return mAlpha2
            End Select
            Return mAlpha
        End Get
    End Property

    Public Property Eps As Double
        Set(value As Double)
            mEps = value
        End Set
        Get
            Return mEps
        End Get
    End Property
    ''' <summary>
    ''' Setting the index also replaces alpha: IndCol = 3 gives Alpha of about 0.9. To keep a custom
    ''' alpha, set Alpha after IndCol.
    ''' </summary>
    Public Property IndCol As Byte
        Set(value As Byte)
            mIndCol = value
            mAlpha = 0.3 * mIndCol
        End Set
        Get
            Return mIndCol
        End Get
    End Property
    ''' <summary>
    ''' The ID filter is always applied, while IDpar is added only when positive, so IDpar 0 matches
    ''' the row by ID alone. If the query throws, the method returns and leaves every field as it
    ''' was.
    ''' </summary>
    Public Sub Apri(ByVal cnn As SQLiteConnection, ByVal tabella As String, ByVal ID As Integer, ByVal IDpar As Integer)
        Dim stm As String = String.Format("SELECT * FROM {0} WHERE ID={1}", tabella, ID)
        If IDpar > 0 Then stm &= String.Format(" AND IDpar={0}", IDpar)
        Dim Comm As New SQLiteCommand(stm, cnn)
        Dim DR As SQLiteDataReader
        Try
            DR = Comm.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try
        ' The result of Read is not checked. Apri(IDataReader) guards every column read with its
        ' own Try, so a failed read leaves that field unchanged.
        DR.Read()
        Apri(DR)
        DR.Close()
    End Sub
    ''' <summary>
    ''' Each column is read in its own Try, so a column absent from an older table, or a value that
    ''' fails conversion, skips only that field and the others still load.
    ''' </summary>
    Sub Apri(ByVal DR As Data.IDataReader)
        Try
            azienda = DR("azienda").ToString
        Catch
        End Try
        Try
            nome = DR("nome").ToString
        Catch
        End Try
        Try
            codice = DR("codice").ToString
        Catch
        End Try
        Try
            ' Assigned to the field directly, not through IndCol, so the stored alpha read next is
            ' not replaced by 0.3 × indCol.
            mIndCol = CByte(DR("indCol"))
        Catch
        End Try
        Try
            mAlpha = CDbl(DR("alpha"))
        Catch
        End Try
        Try
            bIrr = Convert.ToBoolean(DR("bIrr"))
        Catch
        End Try
        Try
            mEps = CDbl(DR("eps"))
        Catch
        End Try
        Try
            ' The four-value read is tried first. If it fails, for example because there is no A
            ' column, the three-value FromArgb gives an opaque colour from R, G and B.
            Colore = Color.FromArgb(CByte(DR("A")), CByte(DR("R")), CByte(DR("G")), CByte(DR("B")))
        Catch
            Try
                Colore = Color.FromArgb(CByte(DR("R")), CByte(DR("G")), CByte(DR("B")))
            Catch
            End Try
        End Try
        Try
            mBpig = CByte(DR("bPig"))
        Catch ex As Exception
        End Try

        Try
            mAlpha1 = CDbl(DR("alpha1"))
        Catch
        End Try
        Try
            mAlpha2 = CDbl(DR("alpha2"))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the SQLite overload, using an OleDb command and reader.
    ''' </summary>
    Public Sub Apri(ByVal cnn As OleDb.OleDbConnection, ByVal tabella As String, ByVal ID As Integer, ByVal IDpar As Integer)
        Dim stm As String = String.Format("SELECT * FROM {0} WHERE ID={1}", tabella, ID)
        If IDpar > 0 Then stm &= String.Format(" AND IDpar={0}", IDpar)
        Dim Comm As New OleDb.OleDbCommand(stm, cnn)
        Dim DR As OleDb.OleDbDataReader
        Try
            DR = Comm.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try
        DR.Read()
        Apri(DR)
        DR.Close()
    End Sub
    ''' <summary>
    ''' With bPar 0 the core columns are inserted as a new row; any other value updates the row
    ''' matching both ID and IDpar. Numbers go in as ToString text through VirgPunto, and bIrr is
    ''' formatted by String.Format.
    ''' </summary>
    Public Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal tabella As String, ByVal ID As Integer, ByVal IDpar As Integer, ByVal bPar As Byte)
        Dim stmUpd As String = String.Format("UPDATE {0} SET indCol={1}, alpha={2}, bIrr={3}, eps={4} WHERE ID={5} And IDpar={6}", tabella,
                                             mIndCol, ZenvozoUtil.VirgPunto(mAlpha.ToString), bIrr, ZenvozoUtil.VirgPunto(mEps.ToString), ID, IDpar)
        If bPar = 0 Then
            stmUpd = String.Format("INSERT INTO {0} (ID, IDpar, indCol, alpha, bIrr, eps) VALUES ({1},{2},{3}, {4},{5}, {6})", tabella, ID, IDpar,
                                   mIndCol, ZenvozoUtil.VirgPunto(mAlpha.ToString), bIrr, ZenvozoUtil.VirgPunto(mEps.ToString))
        End If

        Dim Comm As New OleDb.OleDbCommand(stmUpd, cnn)
        Try
            Comm.ExecuteNonQuery()
        Catch ex As Exception
            ' The branch is chosen from the error message text or the table list of the connection.
            If ex.Message Like "*no such table*" OrElse cnn.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, tabella, "TABLE"}).Rows.Count = 0 Then
                ' The new table gets a full INSERT that also carries the escaped text fields,
                ' instead of stmUpd.
                CreaTabella(cnn, tabella)
                Comm.CommandText = String.Format("INSERT INTO {0} (ID, IDpar, azienda, nome, codice, indCol, alpha, bIrr, eps) VALUES ({1},{2},'{3}','{4}','{5}',{6}, {7},{8}, {9})", tabella, ID, IDpar, ZenvozoUtil.Apo2(azienda), ZenvozoUtil.Apo2(nome), ZenvozoUtil.Apo2(codice), mIndCol, ZenvozoUtil.VirgPunto(mAlpha.ToString), bIrr, ZenvozoUtil.VirgPunto(mEps.ToString))
                Comm.ExecuteNonQuery()
            Else
                ' Each column is added in its own Try. When the column already exists, the ALTER
                ' fails and the UPDATE that resets every row to the default is skipped as well, so
                ' existing values survive.
                Try
                    Comm.CommandText = String.Format("ALTER TABLE {0} ADD indCol TINYINT DEFAULT 0", tabella)
                    Comm.ExecuteNonQuery()
                    Comm.CommandText = String.Format("UPDATE {0} SET indCol=0", tabella)
                    Comm.ExecuteNonQuery()
                Catch
                End Try
                Try
                    Comm.CommandText = String.Format("ALTER TABLE {0} ADD alpha DOUBLE DEFAULT 0.6", tabella)
                    Comm.ExecuteNonQuery()
                    Comm.CommandText = String.Format("UPDATE {0} SET alpha=0.6", tabella)
                    Comm.ExecuteNonQuery()
                Catch
                End Try
                Try
                    Comm.CommandText = String.Format("ALTER TABLE {0} ADD bIrr TINYINT DEFAULT 1", tabella)
                    Comm.ExecuteNonQuery()
                    Comm.CommandText = String.Format("UPDATE {0} SET bIrr=1", tabella)
                    Comm.ExecuteNonQuery()
                Catch
                End Try
                Try
                    Comm.CommandText = String.Format("ALTER TABLE {0} ADD eps DOUBLE DEFAULT 0.9", tabella)
                    Comm.ExecuteNonQuery()
                    Comm.CommandText = String.Format("UPDATE {0} SET eps=0.9", tabella)
                    Comm.ExecuteNonQuery()
                Catch
                End Try
                ' The retry uses the same INSERT or UPDATE form as the first attempt, following bPar.
                Comm.CommandText = stmUpd
                ' This retry is not guarded, so a second failure propagates to the caller.
                Comm.ExecuteNonQuery()
            End If
        End Try

        ' These calls run after the core statement succeeds. Each passes a column name, a type
        ' name, a default, the value and the ID and IDpar pair.
        ZenvozoIO.UpdateCampo(cnn, tabella, "A", "BYTE", 0, Colore.A, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "R", "BYTE", 0, Colore.R, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "G", "BYTE", 0, Colore.G, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "B", "BYTE", 0, Colore.B, ID, "IDpar", IDpar)

        ZenvozoIO.UpdateCampo(cnn, tabella, "azienda", "TEXT", "''", azienda, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "nome", "TEXT", "''", nome, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "codice", "TEXT", "''", codice, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "bPig", "INTEGER", 0, mBpig, ID, "IDpar", IDpar)

        ' When Alpha1 is 0, neither alpha1 nor alpha2 is written, even if Alpha2 changed: Alpha1 =
        ' 0 and Alpha2 = 0.5 stores nothing for either.
        If mAlpha1 > 0 Then
            ZenvozoIO.UpdateCampo(cnn, tabella, "alpha1", "DOUBLE", 0, mAlpha1, ID, "IDpar", IDpar)
            ZenvozoIO.UpdateCampo(cnn, tabella, "alpha2", "DOUBLE", 0, mAlpha2, ID, "IDpar", IDpar)
        End If
    End Sub
    ''' <summary>
    ''' Follows the OleDb overload, except the failure is classified only by message text and a
    ''' separate branch handles a missing IDpar column.
    ''' </summary>
    Public Sub Salva(ByVal cnn As SQLiteConnection, ByVal tabella As String, ByVal ID As Integer, ByVal IDpar As Integer, ByVal bPar As Byte)
        Dim stmUpd As String = String.Format("UPDATE {0} SET indCol={1}, alpha={2}, bIrr={3}, eps={4} WHERE ID={5} AND IDpar={6}", tabella,
                                             mIndCol, ZenvozoUtil.VirgPunto(mAlpha.ToString), bIrr, ZenvozoUtil.VirgPunto(mEps.ToString), ID, IDpar)
        If bPar = 0 Then
            stmUpd = String.Format("INSERT INTO {0} (ID, IDpar, indCol, alpha, bIrr, eps) VALUES ({1},{2},{3}, {4},{5}, {6})", tabella, ID, IDpar,
                                   mIndCol, ZenvozoUtil.VirgPunto(mAlpha.ToString), bIrr, ZenvozoUtil.VirgPunto(mEps.ToString))
        End If
        Dim Comm As New SQLiteCommand(stmUpd, cnn)
        Try
            Comm.ExecuteNonQuery()
        Catch ex As Exception
            ' After CreaTabella, the INSERT also fills the text columns; this path does not depend
            ' on bPar.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn, tabella)
                Comm.CommandText = String.Format("INSERT INTO {0} (ID, IDpar, azienda, nome, codice, indCol, alpha, bIrr, eps) VALUES ({1},{2},'{3}','{4}','{5}',{6}, {7},{8}, {9})", tabella, ID, IDpar, ZenvozoUtil.Apo2(azienda), ZenvozoUtil.Apo2(nome), ZenvozoUtil.Apo2(codice), mIndCol, ZenvozoUtil.VirgPunto(mAlpha.ToString), bIrr, ZenvozoUtil.VirgPunto(mEps.ToString))
                Comm.ExecuteNonQuery()
            ElseIf ex.Message Like "*IDpar*" Then
                Try
                    Comm.CommandText = String.Format("ALTER TABLE {0} ADD IDpar INTEGER DEFAULT 0", tabella)
                    Comm.ExecuteNonQuery()
                    Comm.CommandText = String.Format("UPDATE {0} SET IDpar=0", tabella)
                    Comm.ExecuteNonQuery()
                Catch
                End Try
                Comm.CommandText = stmUpd
                Comm.ExecuteNonQuery()

            Else
                ' Column additions follow the same one-Try-per-column pattern as the OleDb
                ' overload, with the same defaults.
                Try
                    Comm.CommandText = String.Format("ALTER TABLE {0} ADD indCol TINYINT DEFAULT 0", tabella)
                    Comm.ExecuteNonQuery()
                    Comm.CommandText = String.Format("UPDATE {0} SET indCol=0", tabella)
                    Comm.ExecuteNonQuery()
                Catch
                End Try
                Try
                    Comm.CommandText = String.Format("ALTER TABLE {0} ADD alpha DOUBLE DEFAULT 0.6", tabella)
                    Comm.ExecuteNonQuery()
                    Comm.CommandText = String.Format("UPDATE {0} SET alpha=0.6", tabella)
                    Comm.ExecuteNonQuery()
                Catch
                End Try
                Try
                    Comm.CommandText = String.Format("ALTER TABLE {0} ADD bIrr TINYINT DEFAULT 1", tabella)
                    Comm.ExecuteNonQuery()
                    Comm.CommandText = String.Format("UPDATE {0} SET bIrr=1", tabella)
                    Comm.ExecuteNonQuery()
                Catch
                End Try
                Try
                    Comm.CommandText = String.Format("ALTER TABLE {0} ADD eps DOUBLE DEFAULT 0.9", tabella)
                    Comm.ExecuteNonQuery()
                    Comm.CommandText = String.Format("UPDATE {0} SET eps=0.9", tabella)
                    Comm.ExecuteNonQuery()
                Catch
                End Try
                Comm.CommandText = stmUpd
                Comm.ExecuteNonQuery()
            End If

        End Try

        ZenvozoIO.UpdateCampo(cnn, tabella, "A", "BYTE", 0, Colore.A, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "R", "BYTE", 0, Colore.R, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "G", "BYTE", 0, Colore.G, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "B", "BYTE", 0, Colore.B, ID, "IDpar", IDpar)

        ZenvozoIO.UpdateCampo(cnn, tabella, "azienda", "TEXT", "''", azienda, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "nome", "TEXT", "''", nome, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "codice", "TEXT", "''", codice, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "bPig", "INTEGER", 0, mBpig, ID, "IDpar", IDpar)
        If mAlpha1 > 0 Then
            ZenvozoIO.UpdateCampo(cnn, tabella, "alpha1", "DOUBLE", 0, mAlpha1, ID, "IDpar", IDpar)
            ZenvozoIO.UpdateCampo(cnn, tabella, "alpha2", "DOUBLE", 0, mAlpha2, ID, "IDpar", IDpar)
        End If
        ' bPig is written with a direct statement as well as through UpdateCampo. If that fails,
        ' the column is added, every row is set to 0, and this row gets mBpig. None of these
        ' recovery statements is guarded.
        Try
            Comm.CommandText = String.Format("UPDATE {0} SET bPig={1} WHERE ID={2} AND IDpar={3}", tabella, mBpig, ID, IDpar)
            Comm.ExecuteNonQuery()
        Catch
            Comm.CommandText = String.Format("ALTER TABLE {0} ADD bPig INTEGER DEFAULT 0", tabella)
            Comm.ExecuteNonQuery()
            Comm.CommandText = String.Format("UPDATE {0} SET bPig=0", tabella)
            Comm.ExecuteNonQuery()

            Comm.CommandText = String.Format("UPDATE {0} SET bPig={1} WHERE ID={2} AND IDpar={3}", tabella, mBpig, ID, IDpar)
            Comm.ExecuteNonQuery()

        End Try

    End Sub
    ''' <summary>
    ''' The new table's defaults differ from the added-column defaults: alpha, eps and bIrr default
    ''' to 0 here, but to 0.6, 0.9 and 1 in Salva's ALTER statements. alpha1 and alpha2 are not
    ''' among the created columns.
    ''' </summary>
    Private Sub CreaTabella(ByVal cnn As SQLiteConnection, ByVal tabella As String)
        Dim stmIns As String = String.Format("CREATE TABLE {0}(
	    ID INTEGER DEFAULT 0,
        IDpar INTEGER DEFAULT 0,
	    azienda TEXT,
	    nome TEXT,
        codice TEXT,
        alpha DOUBLE DEFAULT 0,
        eps DOUBLE DEFAULT 0,
        indCol TINYINT DEFAULT 0,
        bIrr TINYINT DEFAULT 0,
        bPig INTEGER DEFAULT 0,
        A INTEGER DEFAULT 0,
	    R INTEGER DEFAULT 0,
	    G INTEGER DEFAULT 0,
	    B INTEGER DEFAULT 0)", tabella)
        Dim Comm As New SQLiteCommand(stmIns, cnn)
        ' A failure here propagates out through Salva's Catch block.
        Comm.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Creates the same columns as the SQLite overload, through an OleDb command.
    ''' </summary>
    Private Sub CreaTabella(ByVal cnn As OleDb.OleDbConnection, ByVal tabella As String)
        Dim stmIns As String = String.Format("CREATE TABLE {0}(
	    ID INTEGER DEFAULT 0,
        IDpar INTEGER DEFAULT 0,
	    azienda TEXT,
	    nome TEXT,
        codice TEXT,
        alpha DOUBLE DEFAULT 0,
        eps DOUBLE DEFAULT 0,
        indCol TINYINT DEFAULT 0,
        bIrr TINYINT DEFAULT 0,
        bPig INTEGER DEFAULT 0,
        A INTEGER DEFAULT 0,	    
        R INTEGER DEFAULT 0,
	    G INTEGER DEFAULT 0,
	    B INTEGER DEFAULT 0)", tabella)
        Dim Comm As New OleDb.OleDbCommand(stmIns, cnn)
        Comm.ExecuteNonQuery()
    End Sub

End Class
