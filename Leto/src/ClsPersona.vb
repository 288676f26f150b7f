''' <summary>
''' Holds one person's data for a certificate: Tipo, a title code, names, company, tax codes and an
''' IDRagioneSociale value. Apri fills the fields from the current row of a data reader. Salva
''' rewrites that person's row in datiCertERpersone, keyed by certificate ID and the tipoPers value.
''' Clone returns an independent copy of the eight data fields. Two dictionaries map integer codes
''' to display text.
''' </summary>
Public Class ClsPersona
    Public Tipo As Integer = 0
    Public IDtitolo As Integer = 0
    Public Nome As String = ""
    Public Cognome As String = ""
    Public Azienda As String = ""
    Public CodiceFiscale As String = ""
    Public PartitaIva As String = ""
    Public IDRagioneSociale As Integer

    ''' <summary>
    ''' Maps integer codes to title abbreviations. The keys have gaps (1, 8, 9, 10, 12…), so look
    ''' entries up by key and not by position.
    ''' </summary>
    Public TitoliStudio As New Dictionary(Of Integer, String) From {
                                                        {1, "Arch."},
                                                        {8, "Dott."},
                                                        {9, "Dott.ssa"},
                                                        {10, "Geom."},
                                                        {12, "Ing."},
                                                        {15, "Per.Ind."},
                                                        {16, "Prof."},
                                                        {17, "Prof.ssa"},
                                                        {21, "Sig."},
                                                        {22, "Sig.ra"},
                                                        {27, "Dott.Arch."},
                                                        {28, "Dott.Ing."},
                                                        {29, "Dott.Prof."},
                                                        {33, "Per.Ed."},
                                                        {34, "Per.Agr."},
                                                        {35, "Arch.Junior"},
                                                        {36, "Dott.Agr."},
                                                        {37, "Dott.Amb."},
                                                        {38, "Dott.For."},
                                                        {39, "Dott.Ing.Jr."},
                                                        {40, "Ing.Junior"},
                                                        {41, "Dott.Arch.Jr"},
                                                        {42, "Agr."},
                                                        {43, "Agr.Dott."},
                                                        {44, "Dott. Per. Ind."}
                                                    }

    ''' <summary>
    ''' Maps the codes 0, 1 and 2 to the labels Privato, Pubblico and Uso pubblico.
    ''' </summary>
    Public TipoPropr As New Dictionary(Of Integer, String) From {
                                                    {0, "Privato"},
                                                    {1, "Pubblico"},
                                                    {2, "Uso pubblico"}
                                                    }

    ''' <summary>
    ''' Reads columns by name from the reader's current row, so the caller must already have
    ''' advanced it with Read. The three Integer fields are converted implicitly from the column
    ''' values, and a DBNull in any of them cannot be converted. The text fields use ToString, so a
    ''' DBNull becomes an empty string.
    ''' </summary>
    Public Sub Apri(dr As IDataReader)
        Tipo = dr("Tipo")
        IDtitolo = dr("IDtitolo")
        Nome = dr("Nome").ToString
        Cognome = dr("Cognome").ToString
        Azienda = dr("Azienda").ToString
        CodiceFiscale = dr("CodiceFiscale").ToString
        PartitaIva = dr("PartitaIva").ToString
        IDRagioneSociale = dr("IDRagioneSociale")

    End Sub

    Public Sub Salva(ByRef cnn As OleDb.OleDbConnection, IDcert As Integer, tipoPers As Integer)
        ' Deleting first means the insert below starts from no row for this IDcert and tipoPers
        ' pair, so the table is replaced rather than appended to. ExecuteNonQuery requires cnn to
        ' be open.
        Dim cmd As New OleDb.OleDbCommand(String.Format("DELETE FROM datiCertERpersone WHERE IDcert={0} AND TipoPersona={1}", IDcert, tipoPers), cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        ' Creates the row with its keys and numeric fields only. The two updates that follow fill
        ' in the text and IDRagioneSociale.
        cmd.CommandText = String.Format("INSERT INTO datiCertERpersone (IDcert,TipoPersona,Tipo,IDtitolo) VALUES ({0},{1},{2},{3})", IDcert, tipoPers, Tipo, IDtitolo)
        cmd.ExecuteNonQuery()

        ' OleDb binds ? placeholders by position, so the parameter names are ignored. The Add
        ' order must match the placeholders: Nome, Cognome, Azienda, IDcert, TipoPersona. If(x,
        ' "") stores Nothing as an empty string.
        cmd.CommandText = "UPDATE datiCertERpersone SET Nome=?, Cognome=?, Azienda=? WHERE IDcert=? AND TipoPersona=?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@Nome", If(Nome, ""))
        cmd.Parameters.AddWithValue("@Cognome", If(Cognome, ""))
        cmd.Parameters.AddWithValue("@Azienda", If(Azienda, ""))
        cmd.Parameters.AddWithValue("@IDcert", IDcert)
        cmd.Parameters.AddWithValue("@TipoPersona", tipoPers)
        cmd.ExecuteNonQuery()

        ' The same positional binding applies here: CodiceFiscale, PartitaIva, IDRagioneSociale,
        ' then the two key values.
        cmd.CommandText = "UPDATE datiCertERpersone SET CodiceFiscale=?, PartitaIva=?, IDRagioneSociale=? WHERE IDcert=? AND TipoPersona=?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@CodiceFiscale", If(CodiceFiscale, ""))
        cmd.Parameters.AddWithValue("@PartitaIva", If(PartitaIva, ""))
        cmd.Parameters.AddWithValue("@IDRagioneSociale", IDRagioneSociale)
        cmd.Parameters.AddWithValue("@IDcert", IDcert)
        cmd.Parameters.AddWithValue("@TipoPersona", tipoPers)
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Copies every data field into a new instance. The copy gets its own dictionaries from the
    ''' field initializers.
    ''' </summary>
    Function Clone() As ClsPersona
        Clone = New ClsPersona With {
            .IDtitolo = IDtitolo,
            .Tipo = Tipo,
            .Nome = Nome,
            .Cognome = Cognome,
            .Azienda = Azienda,
            .CodiceFiscale = CodiceFiscale,
            .PartitaIva = PartitaIva,
            .IDRagioneSociale = IDRagioneSociale
        }
    End Function

End Class
