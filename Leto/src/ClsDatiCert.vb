' Holds the data of one certificate in memory and moves it to and from an OLE DB database, with
' every row keyed by IDcert. Salva deletes any existing datiCert row for the id, inserts a new one
' and fills its columns with a series of UPDATE statements. It then saves the racc array, raccTot
' and the Catasto list, and through SalvaER the datiCertER row and the persons. Apri reads the
' same tables back in the same order, and ApriER and ApriPersone fill the ER fields and the person
' objects. The row numbers handed to the child Salva calls are the keys Apri later uses to route
' each row back to the right object. Clone builds a copy by calling Clone on each child object.
Imports torvemex.base

Public Class ClsDatiCert
    Public logo As String = ""
    Public codAPE As String = ""
    Public validAPE As Date
    Public codAQE As String = ""
    Public validAQE As Date

    ''' <summary>
    ''' Set to the construction time. Clone copies it, but it is not one of the datiCert columns
    ''' that Salva writes and Apri reads.
    ''' </summary>
    Public DataEmiss As Date = Now
    Public tipoOgg As Byte
    Public tipoCert As Byte
    Public certAltro As String
    ''' <summary>
    ''' Defaults to 1, the same as the nrApp column default in CreaTabella.
    ''' </summary>
    Public nrApp As Byte = 1
    Public foto As String = ""
    ''' <summary>
    ''' A new object starts with one entry, added by the constructor. Apri clears the list and
    ''' refills it from the catasto rows.
    ''' </summary>
    Public Catasto As New List(Of ClsCatasto)
    Public indirEdif As String = ""
    Public capEdif As String = ""
    Public nrCivico As String = ""
    Public pianoEdif As String = ""
    Public internoEdif As String = ""
    ''' <summary>
    ''' Declares indexes 0 to 6. The constructor fills only 1 to 6, and index 0 stays Nothing
    ''' because raccTot plays the part of row 0 in the database.
    ''' </summary>
    Public racc(6) As ClsRaccom
    ''' <summary>
    ''' Saved and loaded as raccom row 0.
    ''' </summary>
    Public raccTot As New ClsRaccom
    Public info As String = ""

    Public bSoprall As Byte
    Public dataSoprall As Date
    Public IDcatast As String = ""
    ''' <summary>
    ''' Stored in the IDpropr column, both here and in Apri.
    ''' </summary>
    Public TipoPropr As Byte
    Public codEdifScol As String
    Public IDtipoEdil As Byte
    Public IDtipoCostr As Byte
    'tetto
    Public tipoCopertura As String = ""
    'struttura involucro opaco
    Public tipoStruttura As String = ""
    Public tipoTelaio As String = ""
    Public tipoVetro As String = ""
    Public tipoOmbre As String = ""
    ''' <summary>
    ''' Stored in the column named nota, not note.
    ''' </summary>
    Public note As String = ""
    ' campi certificazione
    Public IDtipoInterv As Byte
    Public Proprietario As String = ""
    Public OrigDati As String = ""
    Public SistElab As String = ""
    ''' <summary>
    ''' ProgArch, ProgElettr, ProgMecc and Direttore are saved with TipoPersona 1, 2, 3 and 4.
    ''' ApriPersone uses those numbers to send rows back to these same instances.
    ''' </summary>
    Public ProgArch As New ClsPersona
    Public ProgElettr As New ClsPersona
    Public ProgMecc As New ClsPersona
    Public Direttore As New ClsPersona
    ''' <summary>
    ''' Saved with TipoPersona 5 and up, in list order.
    ''' </summary>
    Public Proprietari As New List(Of ClsPersona)
    Public IDtitoloAbil As Integer
    Public NrTitoloAbil As String = ""
    Public DataTitoloAbil As Date
    Public CaratteristicheEdilizie As String = ""
    Public DotazioneBacs As String = ""
    Public AltriDispositiviEnergetici As String = ""
    Public CaratteristicheSistemaImpiantiInvernale As String = ""
    Public CaratteristicheSistemaImpiantiEstivo As String = ""
    Public CaratteristicheImpiantoAcs As String = ""
    Public FonteCaratteristicheSistemaImpiantiInvernale As String = ""
    Public FonteCaratteristicheSistemaImpiantiEstivo As String = ""
    Public FonteCaratteristicheImpiantoAcs As String = ""
    Public CaratteristicheImpiantoIlluminazione As String = ""
    Public IDtipoOrigDati As Integer
    Public IDtipoEdilER As Integer
    Public IDcarEdil As Integer
    Public IDchiusureVert As Integer
    Public IDchiusureCopert As Integer
    Public IDchiusureBasam As Integer
    Public IDchiusureTrasp As Integer
    Public AltroVert As String = ""
    Public AltroCopert As String = ""
    Public AltroBasam As String = ""
    Public AltroTrasp As String = ""
    Public Miglioramento As String = ""

    ''' <summary>
    ''' Rewrites the whole certificate for IDcert: the datiCert row first, then the child rows, then
    ''' the ER data. The row count for one id stays at one because the DELETE runs before the
    ''' INSERT.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDb.OleDbConnection, IDcert As Integer)
        Dim cmd As OleDb.OleDbCommand
        ' Any failure of this DELETE is taken to mean the table is missing, so CreaTabella is
        ' called. CreaTabella ignores its own errors; if the table still cannot be used, the
        ' INSERT below throws to the caller.
        cmd = New OleDb.OleDbCommand("DELETE FROM datiCert WHERE IDcert=" & IDcert, cnn)
        'Cancello eventuale precedente certificato
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try

        ' Only three columns are set here. Every later UPDATE finds this same row through the
        ' IDcert filter, so the INSERT must come first.
        cmd.CommandText = "INSERT INTO datiCert (IDcert,indirEdif,tipoCert) VALUES (" & IDcert & ",'" & ZenvozoUtil.Apo2(indirEdif) & "'," & tipoCert & ")"
        cmd.ExecuteNonQuery()

        ' nrCivico goes in as a parameter. OLE DB binds the ? placeholder by position, not by the
        ' @nrCivico name.
        cmd.CommandText = "UPDATE datiCert SET capEdif='" & ZenvozoUtil.Apo2(capEdif) & "', nrCivico=? WHERE IDcert=" & IDcert
        ' If nrCivico is Nothing, an empty string is sent instead.
        cmd.Parameters.AddWithValue("@nrCivico", If(nrCivico, ""))
        cmd.ExecuteNonQuery()
        ' Cleared so the later statements, which have no placeholder, run with no parameters.
        cmd.Parameters.Clear()
        cmd.CommandText = "UPDATE datiCert SET logo='" & ZenvozoUtil.Apo2(logo) & "' WHERE IDcert=" & IDcert
        cmd.ExecuteNonQuery()
        ' Dates are stored as text through ToShortDateString, which follows the current culture,
        ' and Apri reads them back with CDate under that culture. Reading a database written under
        ' a different date format can therefore swap day and month or fail.
        cmd.CommandText = "UPDATE datiCert SET codAPE='" & ZenvozoUtil.Apo2(codAPE) & "',validAPE='" & ZenvozoUtil.Apo2(validAPE.ToShortDateString) & "' WHERE IDcert=" & IDcert
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiCert SET codAQE='" & ZenvozoUtil.Apo2(codAQE) & "',validAQE='" & ZenvozoUtil.Apo2(validAQE.ToShortDateString) & "' WHERE IDcert=" & IDcert
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiCert SET bSoprall=" & bSoprall & ", dataSoprall='" & ZenvozoUtil.Apo2(dataSoprall.ToShortDateString) & "' WHERE IDcert=" & IDcert
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiCert SET tipoOgg=" & tipoOgg & ", certAltro='" & ZenvozoUtil.Apo2(certAltro) & "', pianoEdif='" & ZenvozoUtil.Apo2(pianoEdif) & "', internoEdif='" & ZenvozoUtil.Apo2(internoEdif) & "', bSoprall=" & bSoprall & " WHERE IDcert=" & IDcert
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiCert SET nota='" & ZenvozoUtil.Apo2(note) & "',nrApp=" & nrApp & ",foto='" & ZenvozoUtil.Apo2(foto) & "' WHERE IDcert=" & IDcert
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiCert SET info='" & ZenvozoUtil.Apo2(info) & "' WHERE IDcert=" & IDcert
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiCert SET IDcatast='" & ZenvozoUtil.Apo2(IDcatast) & "',IDpropr=" & TipoPropr & ",IDtipoEdil=" & IDtipoEdil & ",IDtipoCostr=" & IDtipoCostr & ",codEdifScol='" & ZenvozoUtil.Apo2(codEdifScol) & "' WHERE IDcert=" & IDcert
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE datiCert SET tipoCopertura='" & ZenvozoUtil.Apo2(tipoCopertura) & "', tipoStruttura='" & ZenvozoUtil.Apo2(tipoStruttura) & "', tipoTelaio='" & ZenvozoUtil.Apo2(tipoTelaio) & "', tipoVetro='" & ZenvozoUtil.Apo2(tipoVetro) & "', tipoOmbre='" & ZenvozoUtil.Apo2(tipoOmbre) & "' WHERE IDcert=" & IDcert
        cmd.ExecuteNonQuery()

        ' When IDcert is -1, the racc and raccTot rows are skipped, but the catasto rows and the
        ' ER data are still written under -1.
        If IDcert <> -1 Then
            For i = 1 To 6
                ' Rows are numbered 1 to 6 to match the array index, and raccTot uses 0. Apri
                ' routes each raccom row by that nr.
                racc(i).Salva(cnn, IDcert, i)
            Next
            raccTot.Salva(cnn, IDcert, 0)
        End If
        ' Catasto entries are numbered from 1 in list order, so a list of three is saved as 1, 2
        ' and 3. Apri reloads them ordered by IDcat.
        Dim k As Integer = 0
        For Each catast In Catasto
            k += 1
            catast.Salva(cnn, IDcert, k)
        Next

        ' Runs last, after all datiCert-based rows are written.
        SalvaER(cnn, IDcert)
    End Sub

    ''' <summary>
    ''' Writes the datiCertER row and all person rows for IDcert. Unlike Salva, it does not create a
    ''' missing table: if the DELETE fails, it shows the message and returns, so neither the ER
    ''' columns nor any person is saved.
    ''' </summary>
    Private Sub SalvaER(ByRef cnn As OleDb.OleDbConnection, IDcert As Integer)
        Dim q As String = $"DELETE FROM datiCertER WHERE IDcert={IDcert}"
        Dim cmd As New OleDb.OleDbCommand(q, cnn)
        'Cancello eventuale precedente certificato
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        ' The INSERT sets the first five columns. The UPDATEs below fill the rest of the same row.
        q = $"INSERT INTO datiCertER (IDcert,IDtipoInterv,Proprietario,OrigDati,SistElab) VALUES ({IDcert},{IDtipoInterv},'{ZenvozoUtil.Apo2(Proprietario)}','{ZenvozoUtil.Apo2(OrigDati)}','{ZenvozoUtil.Apo2(SistElab)}')"
        cmd.CommandText = q
        cmd.ExecuteNonQuery()

        ' DataTitoloAbil is stored as short-date text, following the same culture rule as the
        ' datiCert dates.
        cmd.CommandText = $"UPDATE datiCertER SET IDtitoloAbil={IDtitoloAbil},NrTitoloAbil='{ZenvozoUtil.Apo2(NrTitoloAbil)}',DataTitoloAbil='{DataTitoloAbil.ToShortDateString}'  WHERE IDcert={IDcert}"
        cmd.ExecuteNonQuery()
        cmd.CommandText = $"UPDATE datiCertER SET CaratteristicheEdilizie='{ZenvozoUtil.Apo2(CaratteristicheEdilizie)}', DotazioneBacs='{ZenvozoUtil.Apo2(DotazioneBacs)}', AltriDispositiviEnergetici='{ZenvozoUtil.Apo2(AltriDispositiviEnergetici)}' WHERE IDcert={IDcert}"
        cmd.ExecuteNonQuery()
        cmd.CommandText = $"UPDATE datiCertER SET CaratteristicheSistemaImpiantiInvernale ='{ZenvozoUtil.Apo2(CaratteristicheSistemaImpiantiInvernale)}', CaratteristicheSistemaImpiantiEstivo='{ZenvozoUtil.Apo2(CaratteristicheSistemaImpiantiEstivo)}', CaratteristicheImpiantoAcs ='{ZenvozoUtil.Apo2(CaratteristicheImpiantoAcs)}', CaratteristicheImpiantoIlluminazione='{ZenvozoUtil.Apo2(CaratteristicheImpiantoIlluminazione)}' WHERE IDcert={IDcert}"
        cmd.ExecuteNonQuery()
        cmd.CommandText = $"UPDATE datiCertER SET FonteCaratteristicheSistemaImpiantiInvernale ='{ZenvozoUtil.Apo2(FonteCaratteristicheSistemaImpiantiInvernale)}', FonteCaratteristicheSistemaImpiantiEstivo ='{ZenvozoUtil.Apo2(FonteCaratteristicheSistemaImpiantiEstivo)}', FonteCaratteristicheImpiantoAcs ='{ZenvozoUtil.Apo2(FonteCaratteristicheImpiantoAcs)}' WHERE IDcert={IDcert}"
        cmd.ExecuteNonQuery()
        cmd.CommandText = $"UPDATE datiCertER SET IDtipoOrigDati={IDtipoOrigDati}, IDtipoEdilER={IDtipoEdilER}, IDcarEdil={IDcarEdil} WHERE IDcert={IDcert}"
        cmd.ExecuteNonQuery()
        cmd.CommandText = $"UPDATE datiCertER SET IDchiusureVert={IDchiusureVert}, IDchiusureCopert={IDchiusureCopert}, IDchiusureBasam={IDchiusureBasam}, IDchiusureTrasp={IDchiusureTrasp} WHERE IDcert={IDcert}"
        cmd.ExecuteNonQuery()
        cmd.CommandText = $"UPDATE datiCertER SET  AltroVert ='{ZenvozoUtil.Apo2(AltroVert)}', AltroCopert='{ZenvozoUtil.Apo2(AltroCopert)}', AltroBasam='{ZenvozoUtil.Apo2(AltroBasam)}', AltroTrasp ='{ZenvozoUtil.Apo2(AltroTrasp)}' WHERE IDcert={IDcert}"
        cmd.ExecuteNonQuery()
        cmd.CommandText = $"UPDATE datiCertER SET  Miglioramento ='{ZenvozoUtil.Apo2(Miglioramento)}' WHERE IDcert={IDcert}"
        cmd.ExecuteNonQuery()

        ' The four named roles always get the fixed numbers 1 to 4.
        ProgArch.Salva(cnn, IDcert, 1)
        ProgElettr.Salva(cnn, IDcert, 2)
        ProgMecc.Salva(cnn, IDcert, 3)
        Direttore.Salva(cnn, IDcert, 4)
        ' k starts at 4, so the first owner is saved as 5. With two owners, they get 5 and 6, and
        ' ApriPersone puts every type above 4 back into Proprietari.
        Dim k As Integer = 4
        For Each prop In Proprietari
            k += 1
            prop.Salva(cnn, IDcert, k)
        Next
    End Sub

    ''' <summary>
    ''' Loads the certificate for IDcert into this object. Fields are read in groups, each inside
    ''' its own Try, so one bad or missing column stops the rest of its group only. Fields that are
    ''' not read keep their current values, which are the constructor defaults on a new object.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDb.OleDbConnection, IDcert As Integer)
        Dim ris As OleDb.OleDbDataReader
        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand("Select * FROM datiCert WHERE IDcert=" & IDcert, cnn)
        ris = cmd.ExecuteReader
        ' Only the first matching row is read. If there is none, every datiCert field is left
        ' unchanged, but the child tables are still read.
        If ris.HasRows Then
            ris.Read()
            Try
                logo = ris("logo").ToString
            Catch ex As Exception
            End Try

            Try
                codAPE = ris("codAPE").ToString
                ' If validAPE holds empty text, CDate throws, and codAQE and validAQE are then
                ' left unread.
                validAPE = CDate(ris("validAPE").ToString)
                codAQE = ris("codAQE").ToString
                validAQE = CDate(ris("validAQE"))
            Catch ex As Exception
            End Try

            Try
                tipoOgg = CByte(ris("tipoOgg"))
                tipoCert = CByte(ris("tipoCert"))
                certAltro = ris("certAltro").ToString
                ' nrApp is assigned from the raw column value by implicit conversion. A null there
                ' throws and leaves foto unread.
                nrApp = ris("nrApp")
                foto = ris("foto").ToString
            Catch ex As Exception
            End Try
            Try
                indirEdif = ris("indirEdif").ToString
                capEdif = ris("capEdif").ToString
                pianoEdif = ris("pianoEdif").ToString
                internoEdif = ris("internoEdif").ToString
                nrCivico = ris("nrCivico").ToString
                info = ris("info").ToString
            Catch ex As Exception
            End Try
            Try
                bSoprall = ris("bSoprall")
                dataSoprall = CDate(ris("dataSoprall"))
                note = ris("nota").ToString
            Catch ex As Exception
            End Try

            Try
                IDcatast = ris("IDcatast").ToString
                TipoPropr = ris("IDpropr")
                IDtipoEdil = ris("IDtipoEdil")
                IDtipoCostr = ris("IDtipoCostr")
                codEdifScol = ris("codEdifScol").ToString
            Catch ex As Exception
            End Try
            Try
                tipoCopertura = ris("tipoCopertura").ToString
                tipoStruttura = ris("tipoStruttura").ToString
                tipoTelaio = ris("tipoTelaio").ToString
                tipoVetro = ris("tipoVetro").ToString
                tipoOmbre = ris("tipoOmbre").ToString
            Catch ex As Exception
            End Try
        End If
        ' Each reader is closed before the same command runs the next query.
        ris.Close()
        cmd.CommandText = "Select * FROM raccom WHERE IDcert=" & IDcert & " ORDER BY nr"
        ris = cmd.ExecuteReader
        ' Each raccom row is routed by nr: 0 goes to raccTot and any other value indexes racc. A
        ' stored nr outside 0 to 6 would be outside the array. Each child loads its own data
        ' through its Apri, using the same id and number.
        Do While ris.Read
            Dim nr As Integer = CInt(ris("nr"))
            If nr = 0 Then
                raccTot.Apri(cnn, IDcert, 0)
            Else
                racc(nr).Apri(cnn, IDcert, nr)
            End If
        Loop
        ris.Close()
        ' Clearing replaces the default entry added by the constructor. If there are no catasto
        ' rows, the list ends up empty.
        Catasto.Clear()
        cmd.CommandText = "Select * FROM catasto WHERE IDcert=" & IDcert & " ORDER BY IDcat"
        ris = cmd.ExecuteReader
        Do While ris.Read
            Dim IDcat As Integer
            Try
                ' If IDcat cannot be read, the entry is loaded as number 1.
                IDcat = ris("IDcat")
            Catch ex As Exception
                IDcat = 1
            End Try

            Dim catast As New ClsCatasto
            catast.Apri(cnn, IDcert, IDcat)
            Catasto.Add(catast)
        Loop
        ris.Close()

        ' Loads the ER data last; it does not depend on the readers above.
        ApriER(cnn, IDcert)
    End Sub

    ''' <summary>
    ''' If datiCertER cannot be queried, for example when the table does not exist, it returns
    ''' without a message. The ER fields and the persons then keep their current values.
    ''' </summary>
    Private Sub ApriER(ByRef cnn As OleDb.OleDbConnection, IDcert As Integer)
        Dim q As String = $"SELECT * FROM datiCertER WHERE IDcert={IDcert}"
        Dim ris As OleDb.OleDbDataReader
        Dim cmd As New OleDb.OleDbCommand(q, cnn)
        Try
            ris = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        ' Persons are loaded only when an ER row exists for this id.
        If ris.HasRows Then
            ris.Read()
            ' All ER columns share one Try. The first one that fails shows its message, and every
            ' field after it keeps its previous value.
            Try
                IDtipoInterv = ris("IDtipoInterv")
                Proprietario = ris("Proprietario").ToString
                OrigDati = ris("OrigDati").ToString
                SistElab = ris("SistElab").ToString
                IDtitoloAbil = ris("IDtitoloAbil")
                NrTitoloAbil = ris("NrTitoloAbil").ToString
                DataTitoloAbil = CDate(ris("DataTitoloAbil"))
                CaratteristicheEdilizie = ris("CaratteristicheEdilizie").ToString
                DotazioneBacs = ris("DotazioneBacs").ToString
                AltriDispositiviEnergetici = ris("AltriDispositiviEnergetici").ToString
                CaratteristicheSistemaImpiantiInvernale = ris("CaratteristicheSistemaImpiantiInvernale").ToString
                CaratteristicheSistemaImpiantiEstivo = ris("CaratteristicheSistemaImpiantiEstivo").ToString
                CaratteristicheImpiantoAcs = ris("CaratteristicheImpiantoAcs").ToString
                FonteCaratteristicheSistemaImpiantiInvernale = ris("FonteCaratteristicheSistemaImpiantiInvernale").ToString
                FonteCaratteristicheSistemaImpiantiEstivo = ris("FonteCaratteristicheSistemaImpiantiEstivo").ToString
                FonteCaratteristicheImpiantoAcs = ris("FonteCaratteristicheImpiantoAcs").ToString
                CaratteristicheImpiantoIlluminazione = ris("CaratteristicheImpiantoIlluminazione").ToString
                IDtipoOrigDati = ris("IDtipoOrigDati")
                IDtipoEdilER = ris("IDtipoEdilER")
                IDcarEdil = ris("IDcarEdil")
                IDchiusureVert = ris("IDchiusureVert")
                IDchiusureCopert = ris("IDchiusureCopert")
                IDchiusureBasam = ris("IDchiusureBasam")
                IDchiusureTrasp = ris("IDchiusureTrasp")
                AltroVert = ris("AltroVert").ToString
                AltroCopert = ris("AltroCopert").ToString
                AltroBasam = ris("AltroBasam").ToString
                AltroTrasp = ris("AltroTrasp").ToString
                Miglioramento = ris("Miglioramento").ToString
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            ' Called while this reader is still open. ApriPersone runs a second command on the
            ' same connection.
            ApriPersone(cnn, IDcert)
        End If
        ris.Close()
    End Sub

    ''' <summary>
    ''' Fills the four named persons and the Proprietari list from datiCertERpersone. Rows come in
    ''' ascending TipoPersona order, so owners are added in the order they were numbered by SalvaER.
    ''' </summary>
    Private Sub ApriPersone(ByRef cnn As OleDb.OleDbConnection, IDcert As Integer)
        Dim q As String = $"SELECT * FROM datiCertERpersone WHERE IDcert={IDcert} ORDER BY TipoPersona"
        Dim ris As OleDb.OleDbDataReader
        Dim cmd As New OleDb.OleDbCommand(q, cnn)
        Try
            ris = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try

        ' Only Proprietari is reset. ProgArch, ProgElettr, ProgMecc and Direttore are reused and
        ' overwritten in place, so a role with no row keeps its earlier data.
        Proprietari.Clear()
        Do While ris.Read
            Dim tipo As Byte = ris("TipoPersona")
            Dim pers As ClsPersona
            ' Types 1 to 4 load into the existing role objects. Any other type gets a new
            ' ClsPersona.
            Select Case tipo
                Case 1 : pers = ProgArch
                Case 2 : pers = ProgElettr
                Case 3 : pers = ProgMecc
                Case 4 : pers = Direttore
                Case Else : pers = New ClsPersona
            End Select
            ' The person reads its fields from the current row of this reader; it does not run its
            ' own query.
            pers.Apri(ris)
            ' A row with type 0, or any type below 5 that is not 1 to 4, is read into a new object
            ' and then dropped.
            If tipo > 4 Then Proprietari.Add(pers)
        Loop
        ris.Close()
    End Sub

    ''' <summary>
    ''' Creates the datiCert table with the columns Salva writes; the dates are TEXT columns because
    ''' Salva stores them as strings. Any error, including the table already existing, is ignored.
    ''' No equivalent exists for datiCertER or the child tables.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
        Dim sql As String
        sql = "CREATE TABLE daticert (
        IDcert INTEGER DEFAULT 0,
	    logo TEXT,
	    codAPE TEXT,
	    validAPE TEXT,
	    codAQE TEXT,
	    validAQE TEXT,
        tipoOgg BYTE DEFAULT 0,
        tipoCert BYTE DEFAULT 0,
	    certAltro TEXT,
        nrApp INTEGER DEFAULT 1,
	    foto TEXT,
	    indirEdif TEXT,
	    capEdif TEXT,
        nrCivico TEXT,
        pianoEdif TEXT,
        internoEdif TEXT,
        info TEXT,
        bSoprall BYTE Default 0,
        dataSoprall TEXT,
        nota TEXT,
        IDcatast TEXT,
        IDpropr BYTE DEFAULT 0,
        IDtipoEdil BYTE DEFAULT 0,
        IDtipoCostr BYTE DEFAULT 0,
        codEdifScol TEXT,
        tipoCopertura TEXT,
        tipoStruttura TEXT,
        tipoTelaio TEXT,
        tipoVetro TEXT,
        tipoOmbre TEXT)"

        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand(sql, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns a new ClsDatiCert with every field copied. Catasto, racc, raccTot and the persons
    ''' are copied by calling their own Clone.
    ''' </summary>
    Public Function Clone() As ClsDatiCert
        Dim copia As New ClsDatiCert
        With copia
            .logo = logo
            .codAPE = codAPE
            .validAPE = validAPE
            .codAQE = codAQE
            .validAQE = validAQE
            .DataEmiss = DataEmiss
            .tipoOgg = tipoOgg
            .tipoCert = tipoCert
            .certAltro = certAltro
            .nrApp = nrApp
            .foto = foto
            ' The new object's constructor has already added one Catasto entry, so the list is
            ' cleared first to avoid an extra item.
            .Catasto.Clear()
            For Each catast In Catasto
                .Catasto.Add(catast.Clone)
            Next
            .indirEdif = indirEdif
            .capEdif = capEdif
            .nrCivico = nrCivico
            .pianoEdif = pianoEdif
            .internoEdif = internoEdif
            ' Only indexes 1 to 6 are cloned, matching what the constructor fills.
            For i = 1 To 6
                .racc(i) = racc(i).Clone
            Next
            .raccTot = raccTot.Clone
            .info = info
            .bSoprall = bSoprall
            .dataSoprall = dataSoprall
            .note = note
            .IDtipoEdil = IDtipoEdil
            .IDtipoCostr = IDtipoCostr

            .IDcatast = IDcatast
            .TipoPropr = TipoPropr
            .codEdifScol = codEdifScol
            .tipoCopertura = tipoCopertura
            .tipoStruttura = tipoStruttura
            .tipoTelaio = tipoTelaio
            .tipoVetro = tipoVetro
            .tipoOmbre = tipoOmbre
            .IDtipoInterv = IDtipoInterv
            .Proprietario = Proprietario
            .OrigDati = OrigDati
            .SistElab = SistElab
            .IDtitoloAbil = IDtitoloAbil
            .NrTitoloAbil = NrTitoloAbil
            .DataTitoloAbil = DataTitoloAbil
            .CaratteristicheEdilizie = CaratteristicheEdilizie
            .DotazioneBacs = DotazioneBacs
            .AltriDispositiviEnergetici = AltriDispositiviEnergetici
            .CaratteristicheSistemaImpiantiInvernale = CaratteristicheSistemaImpiantiInvernale
            .CaratteristicheSistemaImpiantiEstivo = CaratteristicheSistemaImpiantiEstivo
            .CaratteristicheImpiantoAcs = CaratteristicheImpiantoAcs
            .FonteCaratteristicheSistemaImpiantiInvernale = FonteCaratteristicheSistemaImpiantiInvernale
            .FonteCaratteristicheSistemaImpiantiEstivo = FonteCaratteristicheSistemaImpiantiEstivo
            .FonteCaratteristicheImpiantoAcs = FonteCaratteristicheImpiantoAcs
            .CaratteristicheImpiantoIlluminazione = CaratteristicheImpiantoIlluminazione
            .IDtipoOrigDati = IDtipoOrigDati
            .IDtipoEdilER = IDtipoEdilER
            .IDcarEdil = IDcarEdil
            .IDchiusureVert = IDchiusureVert
            .IDchiusureCopert = IDchiusureCopert
            .IDchiusureBasam = IDchiusureBasam
            .IDchiusureTrasp = IDchiusureTrasp
            .AltroVert = AltroVert
            .AltroCopert = AltroCopert
            .AltroBasam = AltroBasam
            .AltroTrasp = AltroTrasp
            .Miglioramento = Miglioramento
            .ProgArch = ProgArch.Clone
            .ProgElettr = ProgElettr.Clone
            .ProgMecc = ProgMecc.Clone
            .Direttore = Direttore.Clone
            ' Proprietari is empty on a new object, so the owner clones are simply appended.
            For Each prop In Proprietari
                .Proprietari.Add(prop.Clone)
            Next

        End With
        Return copia
    End Function

    ''' <summary>
    ''' Fills racc(1) to racc(6) so Salva, Apri and Clone can index them without checking for
    ''' Nothing. Adds one empty catasto entry so a new certificate has one to edit.
    ''' </summary>
    Public Sub New()
        Dim catast As ClsCatasto
        For i As Integer = 1 To 6
            racc(i) = New ClsRaccom
        Next

        catast = New ClsCatasto
        Catasto.Add(catast)

        ' Both validity dates default to ten years after construction, at the same time of day.
        validAPE = Now
        validAPE = validAPE.AddYears(10)
        validAQE = Now
        validAQE = validAQE.AddYears(10)


    End Sub

End Class
