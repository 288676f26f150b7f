' Stand-in for the web services the program calls, served on 127.0.0.1 at the port given on the command line
' (usage: mono servizi.exe <port> [<program.exe>]):
' - the ENEA "edifici simili" service: POST /api/edificisimili/request (EneaBody JSON) answers the mean
'   EPgl,nren of the similar buildings in edificisimili.csv, laid out as ModAPE.EPglNrenENEA reads it;
' - the licence server: POST /api/v1/attivazione and /api/v1/disattivazione always refuse (PocoResponse);
' - the sign-in server: /oauth/token, /oauth/me, /oauth/disableSwInstallation always refuse;
'   GET /software/versioni.txt answers the version of the program named on the command line.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module Servizi
    ' Similar buildings: same zone, class and type; surface, volume and S/V within this fraction of the request.
    Const Banda As Double = 0.5
    Const MinimoEdifici As Integer = 3
    Private ReadOnly inv As CultureInfo = CultureInfo.InvariantCulture
    Private edifici As String()()
    Private programma As String

    Sub Main(args As String())
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: servizi.exe <port> [<program.exe>]")
            Environment.Exit(2)
        End If
        If args.Length > 1 Then programma = Path.GetFullPath(args(1))
        edifici = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "edificisimili.csv")).
            Skip(1).Where(Function(l) l.Trim() <> "").Select(Function(l) l.Split(","c)).ToArray()
        Dim listener As New HttpListener
        listener.Prefixes.Add($"http://127.0.0.1:{args(0)}/")
        listener.Start()
        Console.WriteLine($"servizi: http://127.0.0.1:{args(0)}/ ({edifici.Length} buildings)")
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Rispondi(ctx)
            Catch ex As Exception
                Scrivi(ctx.Response, 400, "text/plain", ex.Message)
            End Try
        Loop
    End Sub

    Private Sub Rispondi(ctx As HttpListenerContext)
        Dim corpo As String
        Using r As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
            corpo = r.ReadToEnd()
        End Using
        Dim post As Boolean = ctx.Request.HttpMethod = "POST"
        Select Case ctx.Request.Url.AbsolutePath
            Case "/api/edificisimili/request"
                If post Then Scrivi(ctx.Response, 200, "application/json", EdificiSimili(JObject.Parse(corpo))) : Return
            Case "/api/v1/attivazione", "/api/v1/disattivazione"
                If post Then
                    Dim email As String = CStr(JObject.Parse(corpo)("email"))
                    Dim cosa As String = If(ctx.Request.Url.AbsolutePath.EndsWith("/attivazione"), "Attivazione", "Disattivazione")
                    Dim pr As New JObject From {{"success", False}, {"message", $"{cosa} rifiutata: nessuna licenza registrata per {email}."}, {"data", JValue.CreateNull()}}
                    Scrivi(ctx.Response, 200, "application/json", pr.ToString(Formatting.None))
                    Return
                End If
            Case "/oauth/token"
                Scrivi(ctx.Response, 400, "application/json", "{""error"":""invalid_grant"",""error_description"":""Credenziali non valide.""}")
                Return
            Case "/oauth/me", "/oauth/disableSwInstallation"
                ' No token is ever issued, so every token is refused.
                ctx.Response.AddHeader("WWW-Authenticate", "Bearer error=""invalid_token""")
                Scrivi(ctx.Response, 401, "application/json", "{""error"":""invalid_token"",""error_description"":""Token non valido o scaduto.""}")
                Return
            Case "/software/versioni.txt"
                If Not post AndAlso programma IsNot Nothing Then Scrivi(ctx.Response, 200, "text/plain", Versione() & vbCrLf) : Return
        End Select
        Scrivi(ctx.Response, 404, "text/plain", "Not found")
    End Sub

    ' "<title> <major.minor.build.revision>", title as My.Application.Info.Title gives it (AssemblyTitle, else the name).
    Private Function Versione() As String
        Dim nome As AssemblyName = AssemblyName.GetAssemblyName(programma)
        Dim titolo As String = nome.Name
        For Each a As CustomAttributeData In Assembly.ReflectionOnlyLoadFrom(programma).GetCustomAttributesData()
            If a.AttributeType.FullName = GetType(AssemblyTitleAttribute).FullName AndAlso CStr(a.ConstructorArguments(0).Value) <> "" Then titolo = CStr(a.ConstructorArguments(0).Value)
        Next
        Return $"{titolo} {nome.Version}"
    End Function

    Private Function EdificiSimili(body As JObject) As String
        Dim sup As Double = Double.Parse(CStr(body("superficie_riscaldata")), inv)
        Dim vol As Double = Double.Parse(CStr(body("volume_riscaldato")), inv)
        Dim sv As Double = Double.Parse(CStr(body("rapporto_sv")), inv)
        Dim simili = edifici.Where(Function(e) e(0) = CStr(body("zona_climatica")) AndAlso e(1) = CStr(body("classificazione_dpr412")) AndAlso
                                       e(2) = CStr(body("tipologia_costruttiva")) AndAlso Vicino(e(3), sup) AndAlso Vicino(e(4), vol) AndAlso Vicino(e(5), sv)).
                             Select(Function(e) Double.Parse(e(6), inv)).ToList()
        Dim media As Double = If(simili.Count < MinimoEdifici, 0, Math.Round(simili.Average(), 2))
        ' The client reads 7 characters from the value's first one, so the value is written 7 characters wide.
        Dim valore As String = media.ToString("0.000000", inv).Substring(0, 7)
        Return $"{{""statusCode"": 200, ""datainfo"": {{""edifici"": {simili.Count}, ""epglnren"": ""{valore}""}}}}"
    End Function

    Private Function Vicino(dato As String, richiesto As Double) As Boolean
        Dim v As Double = Double.Parse(dato, inv)
        Return v >= richiesto * (1 - Banda) AndAlso v <= richiesto * (1 + Banda)
    End Function

    Private Sub Scrivi(risposta As HttpListenerResponse, stato As Integer, tipo As String, testo As String)
        Dim dati As Byte() = Encoding.UTF8.GetBytes(testo)
        risposta.StatusCode = stato
        risposta.ContentType = tipo & "; charset=utf-8"
        risposta.ContentLength64 = dati.Length
        risposta.OutputStream.Write(dati, 0, dati.Length)
        risposta.Close()
    End Sub
End Module
