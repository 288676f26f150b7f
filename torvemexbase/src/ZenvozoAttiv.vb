Imports System.Data.SQLite
Imports System.Management
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json

''' <summary>
''' Holds the licence state for the running application as shared fields. VerifAttiv must run first:
''' it fills SN, PW and bTipoAttiv and returns the days left. AvviaSoftware then uses them to decide
''' whether to start the program, and the activation methods read and change the same fields and the
''' local tc table.
''' </summary>
Public NotInheritable Class ZenvozoAttiv
    ''' <summary>
    ''' Validity spans in days. VerificaCod subtracts the time elapsed since the stored activation
    ''' date from these to get the remaining days, so changing one shifts every expiry it governs.
    ''' </summary>
    Public Shared giorniSuite As Integer = 365
    Public Shared giorniTep As Integer = 365
    Public Shared giorniDemo As Integer = 30
    ''' <summary>
    ''' Code under test, and the last code read from tc. Every caller passes this shared field ByRef
    ''' to VerificaCod, which overwrites it with the PW of the row it finds, or 0. A comparison
    ''' against PW therefore sees whatever the most recent VerificaCod call loaded.
    ''' </summary>
    Public Shared PW As Integer
    ''' <summary>
    ''' Decimal form of the volume serial of the drive the application runs from, set by VerifAttiv.
    ''' The codes, the tc queries and the web calls all depend on it, so nothing that uses SN works
    ''' before VerifAttiv has run.
    ''' </summary>
    Public Shared SN As String
    ''' <summary>
    ''' Numeric order matters: MemCod only raises the type when it is below infinito, and VerifAttiv
    ''' replaces the type only when a later check yields more days.
    ''' </summary>
    Public Enum TipoAttiv As Byte
        demo = 0
        suite_base = 1
        suite_base_annoPrec = 2
        socio_indiv = 3
        socio_piu = 4
        socio_piu_annoPrec = 5
        socio_azienda = 6
        socio_azienda_annoPrec = 7
        tep_sito = 8
        tep_codice = 9
        infinito = 10
        accred_Sito = socio_piu ' highest type the site sign-in sets (VerifSocio)
    End Enum
    ''' <summary>
    ''' Current activation type, decided by VerifAttiv and changed by MemCod, VerifSocio and
    ''' DisattivaSocio. AvviaSoftware reads it to choose between opening the dialog and starting the
    ''' program.
    ''' </summary>
    Public Shared bTipoAttiv As TipoAttiv
    ''' <summary>
    ''' Starts the program through CallMain, or shows FrmPW with CallMain passed to it. The form is
    ''' disposed at the end of the Using block in every branch.
    ''' </summary>
    Public Shared Sub AvviaSoftware(giorni As Integer, CallMain As Action)
        Using f As New FrmPW With {
                    .CallMain = CallMain
                }
            ' Demo always shows the dialog, with the demo button enabled only while days remain.
            ' Infinito starts at once. Any other type starts at once while giorni is positive and
            ' otherwise shows the dialog with the button disabled.
            Select Case bTipoAttiv
                Case TipoAttiv.demo
                    If giorni > 0 Then
                        f.lblTempo.Text = "Versione DEMO. Tempo rimanente: " & giorni & " giorni."
                        f.BtnDemo.Enabled = True
                    Else
                        f.lblTempo.Text = "Versione DEMO. Tempo scaduto."
                        f.BtnDemo.Enabled = False
                    End If
                    f.ShowDialog()
                Case TipoAttiv.infinito
                    CallMain?.Invoke()
                Case Else
                    If giorni <= 0 Then
                        f.lblTempo.Text = "Suite ZENVOZO. Tempo scaduto."
                        f.BtnDemo.Enabled = False
                        f.ShowDialog()
                    Else
                        CallMain?.Invoke()
                    End If
            End Select
        End Using
    End Sub
    ''' <summary>
    ''' Verifica se l'accordo di licenza sia stato accettato
    ''' </summary>
    ''' <param name="chk1">Checkbox accettazione condizioni generali</param>
    ''' <param name="chk2">Checkbox accettazione clausole vessatorie</param>
    ''' <returns></returns>
    Public Shared Function VerifLicenza(ByRef chk1 As CheckBox, ByRef chk2 As CheckBox) As Boolean
        ' The boxes are checked in order, so the second box is only examined after the first is
        ' ticked. On a failure the box turns red and takes focus, and the method returns False at
        ' once.
        If Not chk1.Checked Then
            MessageBox.Show("È necessario leggere e accettare le condizioni generali indicate nella licenza d'uso")
            chk1.ForeColor = Color.Red
            chk1.Focus()
            Return False
        End If
        If Not chk2.Checked Then
            MessageBox.Show("È necessario approvare le clausole 3, 5, 6, 8 e 10 della licenza d'uso")
            chk2.ForeColor = Color.Red
            chk2.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Verifica l'attivazione e restituisce i giorni rimanenti
    ''' </summary>
    Public Shared Function VerifAttiv(Optional bZenvozo As Boolean = True) As Integer
        ' Days left for whichever check ran last. Later checks may replace it, and negative values
        ' are clamped to 0 at the end.
        Dim lta As Integer
        '' Verifica attivazione ZENVOZO suite
        Dim unit As String = System.IO.Path.GetPathRoot(My.Application.Info.DirectoryPath).TrimEnd(New Char() {"\"c})
        Dim querystr As String = String.Format("SELECT VolumeSerialNumber FROM Win32_LogicalDisk WHERE DeviceID='{0}'", unit)

        Using query As ManagementObjectSearcher = New ManagementObjectSearcher(querystr)
            For Each moG As ManagementObject In query.Get()
                ' The volume serial comes back as hex and is turned into a decimal string: "1A2B"
                ' becomes "6699". Convert.ToInt32 reads 8 hex digits as a signed value, so a high
                ' first digit gives a negative number with a leading minus. Only the first result
                ' is used.
                SN = Convert.ToInt32(moG("VolumeSerialNumber").ToString(), 16).ToString()
                Exit For
            Next
        End Using

        ' Loads the row for this title and version. This sets PW to the stored code, or creates a
        ' demo row dated today when none exists, and gives the days left for that row.
        lta = VerificaCod(PW, SN, 0)
        '' Verifica attivazione TEP
        If PW = Password(SN, Now.Year) Or PW = Password(SN, Now.Year - 1) Then
            bTipoAttiv = TipoAttiv.tep_codice
        ElseIf PW = -1 Then
            bTipoAttiv = TipoAttiv.tep_sito
        ElseIf bZenvozo Then
            '' Verifica attivazione ZENVOZO Socio
            lta = VerificaCod(PW, SN, 3)
            If PW = PassSuite(SN, Now.Year, 0) Then
                bTipoAttiv = TipoAttiv.socio_azienda
            ElseIf PW = PassSuite(SN, Now.Year - 1, 0) Then
                bTipoAttiv = TipoAttiv.socio_azienda_annoPrec
            Else
                '' Verifica attivazione ZENVOZO Socio Individuale
                lta = VerificaCod(PW, SN, 1)
                If PW = PassSuite(SN, Now.Year, 2) Then
                    bTipoAttiv = TipoAttiv.suite_base
                ElseIf PW = PassSuite(SN, Now.Year - 1, 2) Then
                    bTipoAttiv = TipoAttiv.suite_base_annoPrec
                Else
                    '' Verifica attivazione ZENVOZO Utente
                    lta = VerificaCod(PW, SN, 0)
                    bTipoAttiv = TipoAttiv.demo
                End If
            End If
            ' For this one application title, a base suite activation grants no days.
            If My.Application.Info.Title.Equals("Icaro") AndAlso (bTipoAttiv = TipoAttiv.suite_base Or bTipoAttiv = TipoAttiv.suite_base_annoPrec) Then
                lta = 0
            End If
            ' Association rows can override the result, but only when they give more days than the
            ' path above. The PIÙ row is tried first, and the plain association row only when the
            ' PIÙ row gives nothing. The plain association is also ignored for the title singled
            ' out above.
            Dim lta1 As Integer = VerificaCod(PW, SN, 4)
            If lta1 > 0 Then
                If lta1 > lta Then
                    lta = lta1
                    bTipoAttiv = TipoAttiv.socio_piu
                End If
            Else
                lta1 = VerificaCod(PW, SN, 2)
                If lta1 > 0 Then
                    If lta1 > lta Then
                        If Not My.Application.Info.Title.Equals("Icaro") Then
                            lta = lta1
                            bTipoAttiv = TipoAttiv.socio_indiv
                        End If
                    End If
                End If
            End If
        End If
        ' Expired or missing activations come out negative in VerificaCod, so callers only ever
        ' see 0 or more.
        If lta < 0 Then lta = 0
        Return lta
    End Function
    ''' <summary>
    ''' Activates online. It posts the credentials, the application title and codMac as JSON. On
    ''' success it replaces the local row for this title and version with one whose PW is -1 and
    ''' whose dataAtt is the expiry date from the server. VerificaCod then counts days down to that
    ''' date.
    ''' </summary>
    Public Shared Function AttivaTEP(user As String, pass As String, codMac As String) As Boolean
        Dim pb As New PocoBody With {.email = user, .password = pass, .codice_software = My.Application.Info.Title, .codice_macchina = codMac}
        Dim request As WebRequest = WebRequest.Create(My.Settings.UrlServizi & "/api/v1/attivazione")
        request.Method = "POST"
        request.ContentType = "application/json; charset=utf-8"
        ' The body is written before the Try, so failures opening the request stream reach the
        ' caller instead of the message box below.
        InsertBody(request, pb)
        Dim pr As New PocoResponse
        Try
            Dim response As WebResponse = request.GetResponse()
            Dim reader As New IO.StreamReader(response.GetResponseStream())
            Dim responseFromServer As String = reader.ReadToEnd()
            reader.Close()
            pr = JsonConvert.DeserializeObject(Of PocoResponse)(responseFromServer)
            ' The DELETE runs before the INSERT, which keeps at most one online-activation row per
            ' serial, title and major.minor version.
            If pr.success Then
                Dim query As New SQLiteCommand($"DELETE FROM tc WHERE SN=@SN AND PW=-1 AND software='{My.Application.Info.Title}' AND versMa={My.Application.Info.Version.Major} AND versMi={My.Application.Info.Version.Minor}", ZenvozoIO.connUte)
                query.Parameters.AddWithValue("@SN", SN)
                query.ExecuteNonQuery()
                query.CommandText = $"INSERT INTO tc (SN, PW, software, versMa, versMi, dataAtt) VALUES (@SN,-1,'{My.Application.Info.Title}',{My.Application.Info.Version.Major},{My.Application.Info.Version.Minor},@data)"
                query.Parameters.AddWithValue("@data", $"{pr.data.data_scadenza}")
                query.ExecuteNonQuery()
            End If
        Catch ex As Exception
            pr.success = False
            pr.message = ex.Message
        End Try
        If pr.success Then
            MessageBox.Show($"Attivazione avvenuta con successo.{vbCrLf}Data di scadenza: {pr.data.data_scadenza}{vbCrLf}")
        Else
            MessageBox.Show(pr.message)
        End If
        Return pr.success
    End Function

    ''' <summary>
    ''' Serialises body to JSON and sends it as ASCII bytes. ContentLength is set from the byte
    ''' count before the stream is opened, as WebRequest requires.
    ''' </summary>
    Private Shared Sub InsertBody(request As WebRequest, body As PocoBody)
        Dim json As String = JsonConvert.SerializeObject(body)
        Dim encoding As New ASCIIEncoding()
        Dim byteArr() As Byte = encoding.GetBytes(json)
        request.ContentLength = byteArr.Length
        Dim writer As IO.Stream = request.GetRequestStream()
        writer.Write(byteArr, 0, byteArr.Length)
        writer.Close()
    End Sub
    ''' <summary>
    ''' Mirror of AttivaTEP against the deactivation endpoint. On success it only removes the local
    ''' online-activation row for this title and version.
    ''' </summary>
    Public Shared Function DisattivaTEP(user As String, pass As String, codMac As String) As Boolean
        Dim pb As New PocoBody With {.email = user, .password = pass, .codice_software = My.Application.Info.Title, .codice_macchina = codMac}
        Dim request As WebRequest = WebRequest.Create(My.Settings.UrlServizi & "/api/v1/disattivazione")
        request.Method = "POST"
        request.ContentType = "application/json; charset=utf-8"
        InsertBody(request, pb)
        Dim pr As New PocoResponse
        Try
            Dim response As WebResponse = request.GetResponse()
            Dim reader As New IO.StreamReader(response.GetResponseStream())
            Dim responseFromServer As String = reader.ReadToEnd()
            reader.Close()
            pr = JsonConvert.DeserializeObject(Of PocoResponse)(responseFromServer)
            If pr.success Then
                Dim query As New SQLiteCommand($"DELETE FROM tc WHERE SN=@SN AND PW=-1 AND software='{My.Application.Info.Title}' AND versMa={My.Application.Info.Version.Major} AND versMi={My.Application.Info.Version.Minor}", ZenvozoIO.connUte)
                query.Parameters.AddWithValue("@SN", SN)
                query.ExecuteNonQuery()
            End If
        Catch ex As Exception
            pr.success = False
            pr.message = ex.Message
        End Try
        If pr.success Then
            MessageBox.Show("Disattivazione avvenuta con successo")
        Else
            MessageBox.Show(pr.message)
        End If
        Return pr.success
    End Function
    ''' <summary>
    ''' Formats a date as year-month-day with the month and day padded to two digits, so month 3 and
    ''' day 7 give "-03-07" after the year. This is the dataAtt format the tc rows are written with.
    ''' </summary>
    Private Shared Function DataSql(dataVB As Date) As String
        Dim str As String = dataVB.Year & "-"
        If dataVB.Month < 10 Then str &= "0"
        str &= dataVB.Month & "-"
        If dataVB.Day < 10 Then str &= "0"
        str &= dataVB.Day
        Return str
    End Function
    '' Viene attivato l'ultimo codice inserito
    Public Shared Function MemCod() As Boolean
        Dim c As String = DataSql(Now)
        If PW = Password(SN, Now.Year) Then
            '' Il PW relativo all'anno corrente determina attivazione TEP anche per l'anno precedente
            Dim PW1 As Integer = PW
            ' AndAlso means VerificaCod, and the overwrite of PW, only happens when the type is
            ' already tep_codice.
            If bTipoAttiv = TipoAttiv.tep_codice AndAlso VerificaCod(PW, SN, 0) > 0 Then
                MsgBox("Software già attivato", , "Attivazione")
                Return True
            Else
                PW = PW1
                ' Updates the existing row for this title and version rather than inserting one.
                ' It relies on VerifAttiv having already created that row.
                Dim query As New SQLiteCommand($"UPDATE tc SET PW={PW}, dataAtt='{c}', anno={Now.Year} WHERE SN=@SN AND software='{My.Application.Info.Title}' AND versMa={My.Application.Info.Version.Major} AND versMi={My.Application.Info.Version.Minor}", ZenvozoIO.connUte)
                query.Parameters.AddWithValue("@SN", SN)
                query.ExecuteNonQuery()
                MsgBox("Codice memorizzato", , "Attivazione")
                bTipoAttiv = TipoAttiv.tep_codice
                Return True
            End If
        ElseIf PW = PassSuite(SN, Now.Year, 0) Then
            '' Attivazione Suite
            If bTipoAttiv = TipoAttiv.socio_azienda Then
                MsgBox($"Suite ZENVOZO {Now.Year} già attivata", , "Attivazione")
                ' Reports success only if a current-year Suite row already exists. This call also
                ' overwrites PW with that row's code.
                Return VerificaCod(PW, SN, 1) > 0
            Else
                Dim query As New SQLiteCommand($"INSERT INTO tc (software, anno, SN, PW, dataAtt) VALUES ('Azienda', {Now.Year}, @SN, {PW}, '{c}')", ZenvozoIO.connUte)
                query.Parameters.AddWithValue("@SN", SN)
                query.ExecuteNonQuery()
                MsgBox($"Attivata la Suite ZENVOZO {Now.Year}", , "Attivazione")
                ' An infinito type is never lowered to socio_azienda.
                If bTipoAttiv < TipoAttiv.infinito Then bTipoAttiv = TipoAttiv.socio_azienda
                Return True
            End If
        ElseIf PW = PassSuite(SN, Now.Year, 1) Then
            '' Attivazione Suite
            If bTipoAttiv = TipoAttiv.socio_indiv Then
                Dim query As New SQLiteCommand($"INSERT INTO tc (software, anno, SN, PW, dataAtt) VALUES ('AssociazionePiu', {Now.Year}, @SN, {PW}, '{c}')", ZenvozoIO.connUte)
                query.Parameters.AddWithValue("@SN", SN)
                query.ExecuteNonQuery()
                MsgBox($"Attivazione Socio {Now.Year} avvenuta", , "Attivazione")
                bTipoAttiv = TipoAttiv.socio_piu
                Return True
            Else
                MessageBox.Show("Attivare associazione individuale")
                Return False
            End If
        ElseIf PW = PassSuite(SN, Now.Year, 2) Then
            '' Attivazione Suite
            If bTipoAttiv = TipoAttiv.suite_base Then
                If My.Application.Info.Title.Equals("Icaro") Then
                    MsgBox($"Attivare Suite ZENVOZO PIÙ {Now.Year}", , "Attivazione")
                    Return False
                Else
                    MsgBox($"Suite ZENVOZO {Now.Year} già attivata", , "Attivazione")
                    Return True
                End If
            Else
                Dim query As New SQLiteCommand($"INSERT INTO tc (software, anno, SN, PW, dataAtt) VALUES ('Suite', {Now.Year}, @SN, {PW}, '{c}')", ZenvozoIO.connUte)
                query.Parameters.AddWithValue("@SN", SN)
                query.ExecuteNonQuery()
                MsgBox($"Attivata la Suite ZENVOZO {Now.Year}", , "Attivazione")
                bTipoAttiv = TipoAttiv.suite_base
                ' The Suite row is stored in every case, but for this one title the method still
                ' reports failure, matching the zero days VerifAttiv grants it.
                Return Not My.Application.Info.Title.Equals("Icaro")
            End If
        Else
            MsgBox("Codice errato", , "Attivazione")
            Return False
        End If
    End Function
    '' bTipo=0 --> Zenvozo
    '' bTipo=1 --> Suite
    '' bTipo=2 --> Associazione socio individuale
    '' bTipo=3 --> Associazione socio azienda
    '' bTipo=4 --> Associazione socio individuale PIÙ
    Public Shared Function VerificaCod(ByRef PW As Integer, SN As String, bTipo As Byte) As Integer
        Dim cmd As New SQLiteCommand("", ZenvozoIO.connUte)
        cmd.Parameters.AddWithValue("@SN", SN)
        Select Case bTipo
            Case 0
                cmd.CommandText = $"SELECT * FROM tc WHERE software='{My.Application.Info.Title}' AND versMa={My.Application.Info.Version.Major} AND versMi={My.Application.Info.Version.Minor} AND SN=@SN ORDER BY PW"
            Case 1
                cmd.CommandText = $"SELECT * FROM tc WHERE software='Suite' AND anno={Now.Year} AND SN=@SN"
            Case 2
                cmd.CommandText = "SELECT * FROM tc WHERE software='Associazione' AND SN=@SN"
            Case 3
                cmd.CommandText = $"SELECT * FROM tc WHERE software='Azienda' AND anno={Now.Year} AND SN=@SN"
            Case 4
                cmd.CommandText = "SELECT * FROM tc WHERE software='AssociazionePiu' AND SN=@SN"
        End Select
        ' Reset here so that a failed query returns 0 days and a PW of 0 rather than stale values.
        VerificaCod = 0
        PW = 0
        Dim dr As SQLiteDataReader
        Dim dataA As Date
        Try
            dr = cmd.ExecuteReader()
            If dr.HasRows Then
                ' Only the first row is used. For category 0 the ORDER BY makes that the row with
                ' the lowest PW.
                dr.Read()
                Try
                    ' When dataAtt cannot be converted, dataA keeps the default Date, which is far
                    ' in the past, so the day counts below come out negative.
                    dr("dataAtt").ToString()
                    dataA = CDate(dr("dataAtt"))
                Catch
                End Try
                PW = dr("PW")
                ' For a PIÙ row that carries a code, the date is taken from the plain association
                ' row instead. Rows written by VerifSocio carry no PW, which is 0 under the
                ' default CreaTabellaTc sets, so they keep their own date.
                If bTipo = 4 And PW <> 0 Then
                    dr.Close()
                    cmd.CommandText = "SELECT * FROM tc WHERE software='Associazione' AND SN=@SN"
                    dr = cmd.ExecuteReader()
                    If dr.HasRows Then
                        dr.Read()
                        Try
                            dr("dataAtt").ToString()
                            dataA = CDate(dr("dataAtt"))
                        Catch
                        End Try
                    End If
                End If
                dr.Close()
            Else
                dr.Close()
                Select Case bTipo
                    Case 0
                        ' With no row for this title and version, the demo starts today: a row
                        ' with the default PW is inserted, and PW stays 0.
                        dataA = Now
                        cmd.CommandText = $"INSERT INTO tc (software, versMa, versMi, SN, dataAtt) VALUES ('{My.Application.Info.Title}', {My.Application.Info.Version.Major}, {My.Application.Info.Version.Minor}, @SN, '{DataSql(dataA)}')"
                        cmd.ExecuteNonQuery()
                    Case 1
                        ' With no current-year row, the previous year's Suite row is used, so its
                        ' date and code still count until the span measured from that date runs
                        ' out.
                        cmd.CommandText = $"SELECT * FROM tc WHERE software='Suite' AND anno={Now.Year - 1} AND SN=@SN"
                        dr = cmd.ExecuteReader()
                        If dr.HasRows Then
                            dr.Read()
                            Try
                                dataA = CDate(dr("dataAtt"))
                            Catch
                            End Try
                            PW = dr("PW")
                            dr.Close()
                        End If
                    Case 2, 4
                        ' A date two days in the past makes the result -1, which VerifAttiv treats
                        ' as no association.
                        dataA = DateAdd(DateInterval.Day, -2, Now)
                    Case 3 'Socio individuale in azienda, ma azienda attivata anno prec.
                        cmd.CommandText = $"SELECT * FROM tc WHERE software='Azienda' AND anno={Now.Year - 1} AND SN=@SN"
                        dr = cmd.ExecuteReader()
                        If dr.HasRows Then
                            dr.Read()
                            Try
                                dataA = CDate(dr("dataAtt"))
                            Catch
                            End Try
                            PW = dr("PW")
                            dr.Close()
                        End If
                End Select
            End If
        Catch ex As Exception
            ' When the table does not exist, it is created and the demo row for this title is
            ' inserted, dated today.
            If ex.Message Like "*such table*" Then
                Try
                    CreaTabellaTc()
                    dataA = Now
                    cmd.CommandText = $"INSERT INTO tc (software, versMa, versMi, SN, dataAtt) VALUES ('{My.Application.Info.Title}', {My.Application.Info.Version.Major}, {My.Application.Info.Version.Minor}, @SN, '{DataSql(dataA)}')"
                    cmd.ExecuteNonQuery()
                Catch ex1 As Exception
                    MessageBox.Show(ex1.Message)
                End Try
            End If
            ' Adds columns that older tables may lack. Each ALTER fails harmlessly when the column
            ' already exists, and dataAtt is only backfilled with today when it was just added.
            Try
                cmd.CommandText = "ALTER TABLE tc ADD 'anno' INTEGER DEFAULT (0)"
                cmd.ExecuteNonQuery()
            Catch
            End Try
            Try
                cmd.CommandText = "ALTER TABLE tc ADD 'dataAtt' DATE"
                cmd.ExecuteNonQuery()
                Dim c As String = DataSql(Now)
                cmd.CommandText = $"UPDATE tc SET 'dataAtt'='{c}'"
                cmd.ExecuteNonQuery()
            Catch
            End Try
            If bTipo = 0 Then
                Try
                    cmd.CommandText = $"INSERT INTO tc (software, versMa, versMi, SN, dataAtt) VALUES ('{My.Application.Info.Title}', {My.Application.Info.Version.Major}, {My.Application.Info.Version.Minor}, @SN, '{DataSql(dataA)}')"
                    cmd.ExecuteNonQuery()
                Catch
                End Try
            End If
        End Try
        Try
            Select Case bTipo
                Case 0
                    If PW = Password(SN, Now.Year) OrElse PW = Password(SN, Now.Year - 1) Then
                        ' Example: with giorniDemo at 30 and a row dated 10 days ago at midnight,
                        ' Now minus dataA is about 10.5 days. 30 days minus that is 19.5, Days
                        ' gives 19, and the +1 makes 20.
                        VerificaCod = (TimeSpan.FromDays(giorniTep) - (Now - dataA)).Days + 1
                    ElseIf PW = -1 Then
                        ' Online activations store the expiry date itself, so the days left are
                        ' counted forward from now to that date.
                        VerificaCod = (dataA - Now).Days + 1
                    Else
                        VerificaCod = (TimeSpan.FromDays(giorniDemo) - (Now - dataA)).Days + 1
                    End If
                Case 1, 3
                    VerificaCod = (TimeSpan.FromDays(giorniSuite) - (Now - dataA)).Days + 1
                Case 2, 4
                    ' Association rows also store an expiry date rather than a start date.
                    VerificaCod = (dataA - Now).Days + 1
            End Select
        Catch
            VerificaCod = 0
        End Try
    End Function

    ''' <summary>
    ''' Builds a suite code from SN in two-character slices. Each slice's ZenvozoUtil.Val value is
    ''' multiplied by (anno minus the constant for that Bplus) raised to the slice's start offset,
    ''' and the products are summed. For SN "1234" and a base of d, the code is Val("12") +
    ''' Val("34")·d².
    ''' </summary>
    Public Shared Function PassSuite(SN As String, anno As Integer, Bplus As Byte) As Integer
        ' Under On Error Resume Next, a slice whose product overflows CInt is skipped rather than
        ' raising, so the sum keeps only the terms that fit.
        On Error Resume Next
        Select Case Bplus
            Case 0 ' socio aziende
                ' With an odd length the last character is never read, since the loop stops at Len
                ' - 2.
                For I = 0 To Len(SN) - 2 Step 2
                    PassSuite = PassSuite + CInt(ZenvozoUtil.Val(SN.Substring(I, 2)) * (anno - 2005) ^ I)
                Next
            Case 1 ' socio aziende opzione +
                For I = 0 To Len(SN) - 2 Step 2
                    PassSuite = PassSuite + CInt(ZenvozoUtil.Val(SN.Substring(I, 2)) * (anno - 2010) ^ I)
                Next
            Case 2 ' socio individuale
                For I = 0 To Len(SN) - 2 Step 2
                    PassSuite = PassSuite + CInt(ZenvozoUtil.Val(SN.Substring(I, 2)) * (anno - 2000) ^ I)
                Next
        End Select
    End Function

    ''' <summary>
    ''' Per-title code. Each SN character's ZenvozoUtil.Val value is weighted by a title-specific
    ''' base raised to its 1-based position minus one, and the results are summed. Some titles use a
    ''' base that depends on the major version, and others one that depends on anno.
    ''' </summary>
    Public Shared Function Password(SN As String, anno As Integer) As Integer
        On Error Resume Next
        Select Case My.Application.Info.Title
            Case "Pan"
                If My.Application.Info.Version.Major = 6 Then
                    For x = 1 To Len(SN)
                        Password = Password + CInt(ZenvozoUtil.Val(Mid(SN, x, 1)) * (18 ^ (x - 1)))
                    Next
                Else
                    For x = 1 To Len(SN)
                        Password = Password + CInt(ZenvozoUtil.Val(Mid(SN, x, 1)) * (24 ^ (x - 1)))
                    Next
                End If
            Case "Echo"
                For x = 1 To Len(SN)
                    Password = Password + CInt(ZenvozoUtil.Val(Mid(SN, x, 1)) * (15 ^ (x - 1)))
                Next
            Case "Leto"
                For x = 1 To Len(SN)
                    Password = Password + CInt(ZenvozoUtil.Val(Mid(SN, x, 1)) * (16 ^ (x - 1)))
                Next
            Case "Iris"
                If My.Application.Info.Version.Major = 3 Then
                    For x = 1 To Len(SN)
                        Password = Password + CInt(ZenvozoUtil.Val(Mid(SN, x, 1)) * (23 ^ (x - 1)))
                    Next
                Else
                    For x = 1 To Len(SN)
                        Password = Password + CInt(ZenvozoUtil.Val(Mid(SN, x, 1)) * (25 ^ (x - 1)))
                    Next
                End If
            Case "Gea"
                For x = 1 To Len(SN)
                    Password = Password + CInt(ZenvozoUtil.Val(Mid(SN, x, 1)) * ((anno - 2007) ^ (x - 1)))
                Next
            Case "Icaro"
                For x = 1 To Len(SN)
                    Password = Password + CInt(ZenvozoUtil.Val(Mid(SN, x, 1)) * ((anno - 2005) ^ (x - 1)))
                Next
            Case "Clio", "Erebo"
                For x = 1 To Len(SN)
                    Password = Password + CInt(ZenvozoUtil.Val(Mid(SN, x, 1)) * ((anno - 2009) ^ (x - 1)))
                Next
            Case Else
                ' Titles not listed always yield -1.
                Password = -1
        End Select
    End Function

    ''' <summary>
    ''' Creates tc with every column the other methods read or write. VerificaCod calls it only when
    ''' a query reports a missing table.
    ''' </summary>
    Private Shared Sub CreaTabellaTc()
        Dim sql As String = "CREATE TABLE tc ("
        sql &= "SN VARCHAR(255), "
        sql &= "PW BIGINT DEFAULT 0, "
        sql &= "minuti INT DEFAULT 0, "
        sql &= "software VARCHAR(255), "
        sql &= "versMa INT DEFAULT 0,"
        sql &= "versMi INT DEFAULT 0,"
        sql &= "anno INTEGER DEFAULT (0),"
        sql &= "dataAtt DATE)"
        Dim cmd As New SQLiteCommand(sql, ZenvozoIO.connUte)
        cmd.ExecuteNonQuery()
    End Sub


    ''' <summary>
    ''' Returns two strings. The first is the newer version listed for this title in the portal's
    ''' versioni.txt, or empty when there is none. The second is the download link from the title's
    ''' "lnk" line. Any failure leaves the version empty but keeps a link already read.
    ''' </summary>
    Public Shared Function VerificaAggiorn() As String()
        Dim Sv() As String = New String(1) {}
        Sv(0) = ""
        Sv(1) = ""
        Try
            Dim response As WebResponse = WebRequest.Create(My.Settings.UrlPortale & "/software/versioni.txt").GetResponse
            ' Nothing is read when the server sends no content length, in which case ContentLength
            ' is -1.
            If response.ContentLength > 0 Then
                Dim TheReader As New System.IO.StreamReader(response.GetResponseStream)
                Dim line As String
                Dim V0 As String = ""
                Do While Not TheReader.EndOfStream
                    line = TheReader.ReadLine
                    If line.StartsWith(My.Application.Info.Title) Then
                        ' Skips the title and one separator character, leaving major.minor.build
                        ' and an optional revision.
                        V0 = line.Substring(My.Application.Info.Title.Length + 1)
                        line = V0
                        ' Parts are compared one at a time, starting with the major number. A
                        ' higher part marks an update and a lower part clears it. Only equal parts
                        ' move on to the next position, where a missing revision counts as no
                        ' update.
                        Dim v As Integer = V0.Substring(0, V0.IndexOf("."))
                        If v > My.Application.Info.Version.Major Then
                            Sv(0) = line
                        ElseIf v < My.Application.Info.Version.Major Then
                            Sv(0) = ""
                        Else
                            V0 = V0.Substring(V0.IndexOf(".") + 1)
                            v = V0.Substring(0, V0.IndexOf("."))
                            If v > My.Application.Info.Version.Minor Then
                                Sv(0) = line
                            ElseIf v < My.Application.Info.Version.Minor Then
                                Sv(0) = ""
                            Else
                                V0 = V0.Substring(V0.IndexOf(".") + 1)
                                If V0.IndexOf(".") = -1 Then
                                    v = V0
                                Else
                                    v = V0.Substring(0, V0.IndexOf("."))
                                End If
                                If v > My.Application.Info.Version.Build Then
                                    Sv(0) = line
                                ElseIf v < My.Application.Info.Version.Build Then
                                    Sv(0) = ""
                                ElseIf V0.IndexOf(".") = -1 Then
                                    Sv(0) = ""
                                Else
                                    V0 = V0.Substring(V0.IndexOf(".") + 1)
                                    v = V0
                                    If v > My.Application.Info.Version.Revision Then
                                        Sv(0) = line
                                    Else
                                        Sv(0) = ""
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Reading stops at the link line, so version lines after it are never
                    ' examined.
                    If line.StartsWith("lnk" & My.Application.Info.Title) Then
                        Sv(1) = line.Substring(line.IndexOf(":") + 1)
                        Exit Do
                    End If
                Loop
            End If
            response.Close()
        Catch ex As Exception
            Sv(0) = ""
        End Try
        If Sv(0) <> "" Then
            If Sv(0).Substring(Sv(0).Length - 2) = ".0" Then Sv(0) = Sv(0).Substring(0, Sv(0).Length - 2)
        End If
        Return Sv
    End Function
    ''' <summary>
    ''' Disattiva l'associazione 
    ''' </summary>
    ''' <param name="user">Nome utente</param>
    ''' <param name="pass">Password</param>
    ''' <returns>1 disattivato, -1 errore di accesso</returns>
    Public Shared Function DisattivaSocio(user As String, pass As String, Optional codMac As String = "") As String
        Dim tkn As String = CreaToken(user, pass)
        If tkn = "" Then
            'Utente o pass non validi
            DisattivaSocio = "-1"
        Else
            ' Leggo num. installazioni
            Dim lr() As String = LeggiNrAtt(tkn, codMac)
            DisattivaSocio = lr(1)
            Try
                Dim lta As Integer = lr(0)
            Catch : End Try
            If DisattivaSocio = "1" Then
                If codMac = "" Then
                    Dim query As New SQLiteCommand("DELETE FROM tc WHERE software='Associazione' AND SN=@SN", ZenvozoIO.connUte)
                    query.Parameters.AddWithValue("@SN", SN)
                    query.ExecuteNonQuery()
                    query.CommandText = "DELETE FROM tc WHERE software='AssociazionePiu' AND SN=@SN"
                    query.ExecuteNonQuery()
                    bTipoAttiv = TipoAttiv.demo
                End If
                MessageBox.Show("Disattivazione avvenuta con successo")
            Else
                'tkn non valido, PW errata, utente non socio, nessuna installazione rimossa, raggiunto limite massimo
                MessageBox.Show(lr(2).ToString)
            End If
        End If
    End Function
    ''' <summary>
    ''' Verifica l'attivazione dell'associazione 
    ''' </summary>
    ''' <param name="user">Nome utente</param>
    ''' <param name="pass">Password</param>
    ''' <returns>Codice di errore</returns>
    Public Shared Function VerifSocio(user As String, pass As String, Optional codMac As String = "") As Integer
        Dim tkn As String = CreaToken(user, pass)
        If tkn = "" Then
            'Utente o pass non validi
            VerifSocio = -1
        Else
            'Lettura DATA SCADENZA
            Dim lda() As String = LeggiData(tkn, codMac)
            ' The status string is converted implicitly to Integer, so a non-numeric reply raises
            ' here and reaches the caller.
            VerifSocio = lda(1)
            Select Case VerifSocio
                Case 1
                    'Data di Attivazione in lda(0)
                    'Socio plus in lda(2)
                    Dim bPlus As Byte
                    Try
                        ' A missing or non-numeric PIÙ flag counts as 0.
                        bPlus = lda(2)
                    Catch
                        bPlus = 0
                    End Try
                    If codMac = "" Then
                        Dim query As New SQLiteCommand("DELETE FROM tc WHERE software='Associazione' AND SN=@SN", ZenvozoIO.connUte)
                        query.Parameters.AddWithValue("@SN", SN)
                        query.ExecuteNonQuery()
                        query.CommandText = "DELETE FROM tc WHERE software='AssociazionePiu' AND SN=@SN"
                        query.ExecuteNonQuery()
                        ' Reorders the portal's date string into dashed form from three slices:
                        ' the characters from index 8 onward, the two at index 4, and the first
                        ' two.
                        Dim dai As String = lda(0).Substring(8) & "-" & lda(0).Substring(4, 2) & "-" & lda(0).Substring(0, 2)
                        query.CommandText = $"INSERT INTO tc (software, anno, SN, dataATT) VALUES ('Associazione', {Now.Year}, @SN, @dai)"
                        query.Parameters.AddWithValue("@dai", dai)
                        query.ExecuteNonQuery()
                        bTipoAttiv = TipoAttiv.socio_indiv
                        If bPlus = 1 Then
                            query.CommandText = $"INSERT INTO tc (software, anno, SN, dataATT) VALUES ('AssociazionePiu', {Now.Year}, @SN, @dai)"
                            query.ExecuteNonQuery()
                            bTipoAttiv = TipoAttiv.socio_piu
                        End If
                    End If
                    If bPlus = 1 Then
                        MessageBox.Show("Attivazione SOCIO PIÙ avvenuta con successo")
                    Else
                        If My.Application.Info.Title = "Icaro" Then
                            MessageBox.Show("Software non incluso nella Suite ZENVOZO")
                        Else
                            MessageBox.Show("Attivazione SOCIO INDIVIDUALE avvenuta con successo")
                        End If
                    End If
                Case -2
                    MessageBox.Show($"Data di associazione scaduta.{vbCrLf}Verifica la tua qualifica effettuando l'accesso al sito www.portale.example.")
                Case -3
                    MessageBox.Show($"Hai superato il numero di attivazioni a tua disposizione.{vbCrLf}Verifica le installazioni già attive effettuando l'accesso al sito www.portale.example.")
                Case -4
                    MessageBox.Show($"L'utente non è SOCIO INDIVIDUALE ZENVOZO.{vbCrLf}Verifica la tua qualifica effettuando l'accesso al sito www.portale.example.")
                Case Else
                    MessageBox.Show("Errore sconosciuto")
            End Select
        End If
    End Function
    ''' <summary>
    ''' Returns {installations, status, error text}. The reply is sliced by text positions, not
    ''' parsed as JSON. The note field sends codMac, or SN when no code is given.
    ''' </summary>
    Private Shared Function LeggiNrAtt(tkn As String, Optional codMac As String = "") As String()
        Dim nr As String = "0"
        Dim se As String = "1"
        Dim es As String = ""
        Try
            Dim request As WebRequest = WebRequest.Create(My.Settings.UrlPortale & "/oauth/disableSwInstallation")
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Dim authorization As String = "Bearer " & tkn
            request.Headers.Add("Authorization", authorization)
            Dim postData As String
            If codMac = "" Then
                postData = "note=" & SN
            Else
                postData = "note=" & codMac
            End If
            request.ContentLength = postData.Length
            Dim writer As New IO.StreamWriter(request.GetRequestStream, System.Text.Encoding.ASCII)
            writer.Write(postData)
            writer.Close()
            Dim response As WebResponse = request.GetResponse()
            Dim reader As New IO.StreamReader(response.GetResponseStream())
            Dim responseFromServer As String = reader.ReadToEnd()
            ' Takes the text between "error" and "error_description". For
            ' {"error":1,"error_description":"x"} the slice starts 7 past "error" and has length
            ' 12 - 2 - 9 = 1, giving "1".
            se = responseFromServer.Substring(responseFromServer.IndexOf("error") + 7, responseFromServer.IndexOf("error_description") - responseFromServer.IndexOf("error") - 9)
            If se = "1" Then
                ' Only the single character after the first colon is kept as the installation
                ' count.
                nr = responseFromServer.Substring(responseFromServer.IndexOf(":") + 1, 1)
            Else
                ' Skips the 17-character key plus the quote, colon and quote that follow it, then
                ' drops the last two characters. For "error_description":"x"} this gives x.
                es = responseFromServer.Substring(responseFromServer.IndexOf("error_description") + 20)
                es = es.Substring(0, es.Length - 2)
            End If
            reader.Close()
            response.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return {nr, se, es}
    End Function
    ''' <summary>
    ''' Returns {date, status, PIÙ flag}, read from the portal's reply by walking its colons and
    ''' commas in order.
    ''' </summary>
    Private Shared Function LeggiData(tkn As String, Optional codMac As String = "") As String()
        Dim da As String = ""
        Dim se As String = "0"
        Dim bP As String = "0"
        Try
            Dim request As WebRequest = WebRequest.Create(My.Settings.UrlPortale & "/oauth/me")
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Dim authorization As String = "Bearer " & tkn
            request.Headers.Add("Authorization", authorization)
            Dim postData As String
            If codMac = "" Then
                postData = "note=" & SN
            Else
                postData = "note=" & codMac
            End If
            request.ContentLength = postData.Length
            Dim writer As New IO.StreamWriter(request.GetRequestStream, System.Text.Encoding.ASCII)
            writer.Write(postData)
            writer.Close()
            Dim response As WebResponse = request.GetResponse()
            Dim reader As New IO.StreamReader(response.GetResponseStream())
            Dim responseFromServer As String = reader.ReadToEnd()
            ' The first value starts two past the first colon, past the opening quote. Taking up
            ' to one before the next comma drops the closing quote.
            responseFromServer = responseFromServer.Substring(responseFromServer.IndexOf(":") + 2)
            da = responseFromServer.Substring(0, responseFromServer.IndexOf(",") - 1)
            responseFromServer = responseFromServer.Substring(responseFromServer.IndexOf(":") + 1)
            se = responseFromServer.Substring(0, responseFromServer.IndexOf(","))
            ' Two more colons are skipped to reach the third field, which runs up to the closing
            ' brace.
            responseFromServer = responseFromServer.Substring(responseFromServer.IndexOf(":") + 1)
            responseFromServer = responseFromServer.Substring(responseFromServer.IndexOf(":") + 1)
            bP = responseFromServer.Substring(0, responseFromServer.IndexOf("}"))

            reader.Close()
            response.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return {da, se, bP}
    End Function
    ''' <summary>
    ''' Keeps letters and digits as they are and turns every other character into % followed by its
    ''' two-digit hex code, so "a b!" becomes "a%20b%21".
    ''' </summary>
    Private Shared Function ToUnicod(StrIn As String) As String
        ToUnicod = ""
        For Each str As Char In StrIn
            If Char.IsLetter(str) OrElse Char.IsNumber(str) Then
                ToUnicod += str
            Else
                ToUnicod += "%" & Asc(str).ToString("X2")
            End If
        Next
    End Function
    ''' <summary>
    ''' Requests a password-grant token from the portal. Only '@' is escaped in the user name, while
    ''' the password is fully percent-encoded by ToUnicod. The returned token is empty on any
    ''' failure, which callers treat as invalid credentials.
    ''' </summary>
    Private Shared Function CreaToken(user As String, pass As String) As String
        Dim token As String = ""
        Try
            Dim request As WebRequest = WebRequest.Create(My.Settings.UrlPortale & "/oauth/token")
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Dim clientId As String = "YOUR_CLIENT_ID"
            Dim clientSecret As String = "YOUR_CLIENT_SECRET"
            user = Replace(user, "@", "%40")
            pass = ToUnicod(pass)
            Dim postData As String = $"client_id={clientId}&client_secret={clientSecret}&grant_type=password&username={user}&password={pass}"
            Dim writer As New IO.StreamWriter(request.GetRequestStream, System.Text.Encoding.ASCII)
            writer.Write(postData)
            writer.Close()
            Dim response As WebResponse = request.GetResponse()
            Dim reader As New IO.StreamReader(response.GetResponseStream())
            token = reader.ReadToEnd()
            ' Takes the first value in the reply, two past the first colon and up to one before
            ' the next comma, which strips the quotes around it.
            token = token.Substring(token.IndexOf(":") + 2)
            token = token.Substring(0, token.IndexOf(",") - 1)
            reader.Close()
            response.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return token
    End Function
End Class
