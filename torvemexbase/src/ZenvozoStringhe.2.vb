''' <summary>
''' Holds public lookup tables of Italian labels and reference values, and turns stored integer
''' codes into their descriptions. The code functions use different bases: SdestUso, SclassiVap and
''' TipoAmbNrisc start at 1, Sorient starts at 0, and SAmbConf accepts -1 to 2. SdestUso, Sorient,
''' SclassiVap and SAmbConf return an empty string for an unknown code. GetUniqueName builds a name
''' that does not clash with the descriptions of a collection's elements.
''' </summary>
Public Module ZenvozoStringhe

    ''' <summary>
    ''' SdestUso reads this array with a 1-based code, so position k holds code k+1. The bound 18
    ''' hard-coded in SdestUso is tied to the length of this array.
    ''' </summary>
    Public mSdestUso() As String = {"E.1 (1)-(2) Edifici residenziali",
                                    "E.1 (1) Collegi, luoghi di ricovero, case di pena, caserme, conventi",
                                    "E.1 (3) Alberghi, pensioni",
                                    "E.2 Uffici e assimilabili",
                                    "E.3 Ospedali, cliniche, case di cura e assimilabili",
                                    "E.4 (1) Cinema e teatri, sale di riunione per congressi",
                                    "E.4 (2) Mostre, musei",
                                    "E.4 (2) Biblioteche",
                                    "E.4 (2) Luoghi di culto",
                                    "E.4 (3) Bar",
                                    "E.4 (3) Ristoranti",
                                    "E.4 (3) Sale da ballo",
                                    "E.5 Edifici adibiti ad attività commerciali e assimilabili",
                                    "E.6 (1) Piscine, saune e assimilabili",
                                    "E.6 (2) Palestre e assimilabili",
                                    "E.6 (3) Servizi di supporto alle attività sportive",
                                    "E.7 Edifici adibiti ad attività scolastiche a tutti i livelli e assimilabili",
                                    "E.8 Edifici adibiti ad attività industriali ed artigianali e assimilabili"}

    ''' <summary>
    ''' Each value is a (start, end) pair whose start falls in one year and whose end falls in the
    ''' next, so any range check must span the year change. Only keys A to F exist, and indexing
    ''' with any other key throws KeyNotFoundException.
    ''' </summary>
    Public periodiRiscaldamento As New Dictionary(Of String, (DateTime, DateTime)) From {
            {"A", (New Date(2014, 12, 1), New Date(2015, 3, 15))},
            {"B", (New Date(2014, 12, 1), New Date(2015, 3, 31))},
            {"C", (New Date(2014, 11, 15), New Date(2015, 3, 31))},
            {"D", (New Date(2014, 11, 1), New Date(2015, 4, 15))},
            {"E", (New Date(2014, 10, 15), New Date(2015, 4, 15))},
            {"F", (New Date(2014, 10, 5), New Date(2015, 4, 22))}
        }

    ''' <summary>
    ''' Keys run without gaps from 0 to 10. Each value is an unnamed tuple of name, two numbers and
    ''' a unit string, so readers access its parts by position as Item1 to Item4.
    ''' </summary>
    Public combustibili As New Dictionary(Of Integer, (String, Double, Double, String)) From {
            {0, ("Elettricità", 460, 1, "kWh")},
            {1, ("Gas naturale", 210, 9.45, "Sm³")},
            {2, ("GPL", 240, 26.78, "Sm³")},
            {3, ("Gasolio", 280, 11.86, "kg")},
            {4, ("Olio combustibile", 290, 11.47, "kg")},
            {5, ("Carbone", 370, 7.92, "kg")},
            {6, ("Biomasse solide", 50, 4.88, "kg")},
            {7, ("Biomasse liquide-gassose", 110, 10.11, "kg")},
            {8, ("Rifiuti solidi urbani", 170, 4, "kg")},
            {9, ("Teleriscaldamento", 300, 1, "kWh")},
            {10, ("Teleraffrescamento", 100, 1, "kWh")}
        }

    ''' <summary>
    ''' The dictionary uses the default case-sensitive comparer, so "Bw" and "BW" are separate keys,
    ''' and they carry 11 and -11. Each value is an unnamed (description, integer) tuple.
    ''' </summary>
    Public categoriePonti As New Dictionary(Of String, (String, Integer)) From {
        {"A", ("Nodo a croce", 0)},
        {"Aa", ("Nodo a croce (sez. vert.)", 0)},
        {"Ab", ("Nodo a croce (sez. orizz.)", 0)},
        {"B", ("Balcone", 3)},
        {"Bw", ("Balcone con serramento", 11)},
        {"BW", ("Balcone con serramento", -11)},
        {"BW1", ("Balcone con serramento", -11)},
        {"BW2", ("Balcone con serramento", -11)},
        {"C", ("Angolo", -4)},
        {"Ca", ("Angolo convesso", 4)},
        {"Cb", ("Angolo concavo", 7)},
        {"GF", ("Pavimento controterra", 0)},
        {"GWa", ("Parete controterra (sez. vert.)", 0)},
        {"GWb", ("Parete controterra (sez. orizz.)", 0)},
        {"IF", ("Solaio interpiano", 2)},
        {"NF", ("Solaio sotto ambiente non riscaldato", -2)},
        {"SF", ("Solaio su ambiente non riscaldato", -2)},
        {"IW", ("Parete interna", -5)},
        {"IWa", ("Nodo parete interna/solaio", 0)},
        {"IWb", ("Nodo parete interna/parete esterna", 5)},
        {"P", ("Pilastro", 1)},
        {"PP", ("Piano pilotis", 0)},
        {"R", ("Copertura", 6)},
        {"S", ("Cambiamento di spessore o materiale", 0)},
        {"T", ("Terrazza", 0)},
        {"SN", ("Struttura non omogenea", 0)},
        {"SB", ("Cassonetto", 0)},
        {"SNr", ("Struttura non omogenea orizzontale", 0)},
        {"SNw", ("Struttura non omogenea verticale", 0)},
        {"W", ("Serramento", -8)},
        {"Wa", ("Serramento: davanzale", 8)},
        {"Wb", ("Serramento: spalla", 9)},
        {"Wc", ("Serramento: architrave", 10)},
        {"Wd", ("Serramento: cassonetto", 0)}
    }

    ''' <summary>
    ''' Groups codes under a parent key, and each list starts with its own key, so a parent also
    ''' belongs to its group. Some codes sit under a different parent, for example "SF" and "NF"
    ''' under "IF". ReadOnly fixes only the reference, so the dictionary and its lists can still be
    ''' changed.
    ''' </summary>
    Public ReadOnly mappaCat As New Dictionary(Of String, List(Of String)) From {
        {"A", New List(Of String) From {"A", "Aa", "Ab"}},
        {"B", New List(Of String) From {"B", "BW", "Bw", "BW1", "BW2"}},
        {"C", New List(Of String) From {"C", "Ca", "Cb"}},
        {"GF", New List(Of String) From {"GF", "Gwa", "GWa", "GWb"}},
        {"IF", New List(Of String) From {"IF", "SF", "NF"}},
        {"IW", New List(Of String) From {"IW", "IWa", "IWb"}},
        {"P", New List(Of String) From {"P"}},
        {"PP", New List(Of String) From {"PP"}},
        {"R", New List(Of String) From {"R"}},
        {"SB", New List(Of String) From {"SB"}},
        {"S", New List(Of String) From {"S"}},
        {"SN", New List(Of String) From {"SN", "SNr", "SNw"}},
        {"T", New List(Of String) From {"T"}},
        {"W", New List(Of String) From {"W", "Wa", "Wb", "Wc", "Wd"}}
    }

    Public Function SdestUso(ByVal Index As Integer) As String

        ' Valid codes are 1 to 18, which map to mSdestUso(0..17). For example, code 5 returns the
        ' entry at index 4, while 0, negatives and 19 or more return "".
        If Index <= 0 Or Index > 18 Then
            Return ""
        Else
            Return mSdestUso(Index - 1)
        End If

    End Function

    Public Function Sorient(ByVal Index As Integer, Optional ByVal bSigla As Byte = 0) As String

        ' Both arrays are rebuilt on every call. Index 0 is the horizontal case, 9 is the diffuse
        ' case, and the eight compass directions fill 1 to 8.
        Dim mS() As String = {
            "Orizzontale", "Sud", "Sud-Est", "Est",
            "Nord-Est", "Nord", "Nord-Ovest", "Ovest",
            "Sud-Ovest", "Diffusa"
       }
        ' Sig matches mS position by position, yet the bounds test checks only mS.Length, so the
        ' two arrays must keep the same order and length.
        Dim Sig() As String = {"h", "S", "SE", "E", "NE", "N", "NO", "O", "SO", "d"}

        If Index >= 0 AndAlso Index < mS.Length Then

            ' Only bSigla = 1 selects the abbreviation, and 0 or any other byte gives the full
            ' name. For example, Sorient(2, 1) returns "SE" and Sorient(2) returns "Sud-Est".
            If bSigla = 1 Then
                Return Sig(Index)
            Else
                Return mS(Index)
            End If
        Else
            Return ""

        End If
    End Function

    Public Function SclassiVap(ByVal Index As Integer) As String

        ' Codes 1 to 5 map to the five descriptions through Index - 1, so 3 returns the third
        ' entry. Zero, negatives and values above 5 return "".
        If Index <= 0 Or Index > 5 Then
            Return ""
        Else
            Dim mS() As String = {
            "Magazzini per stoccaggio di materiale secco, edifici non occupati",
            "Uffici, negozi, alloggi con ventilazione meccanica controllata",
            "Alloggi senza ventilazione meccanica controllata, edifici con indice di affollamento non noto",
            "Palestre, cucine, mense",
            "Edifici particolari, per esempio lavanderie, distillerie, piscine"
           }
            Return mS(Index - 1)
        End If
    End Function

    Public Function TipoAmbNrisc(ByVal Index As Integer) As String
        ' Code 0 means no selection and returns "". Codes 1 to 13 map to the thirteen descriptions
        ' through Index - 1, so 12 returns "Controterra".
        If Index = 0 Then
            Return ""
        Else
            Dim mS() As String = {"Sottotetto con tasso di ventilazione elevato senza rivestimento con feltro o assito",
                                  "Sottotetto con tetto non isolato",
                                  "Sottotetto con tetto isolato",
                                  "Ambiente con una parete esterna",
                                  "Ambiente senza serramenti esterni e con almeno due pareti esterne",
                                  "Ambiente con serramenti esterni e con almeno due pareti esterne (per esempio autorimesse)",
                                  "Ambiente con tre pareti esterne (per esempio vani scala esterni)",
                                  "Piano interrato o seminterrato senza finestre e serramenti esterni",
                                  "Piano interrato o seminterrato con finestre e serramenti esterni",
                                  "Aree interne di circolazione (senza muri esterni e con ricambio d'aria minore di 0,5 Vol/h",
                                  "Aree interne di ventilazione liberamente ventilate",
                                  "Controterra",
                                  "Vespaio aerato"}

            Return mS(Index - 1)
        End If
    End Function

    Public Function SAmbConf(ByVal Index As Integer) As String
        ' The dictionary is rebuilt on every call. Its keys -1, 0, 1 and 2 cover all valid codes.
        Dim cases As New Dictionary(Of Integer, String) From {
            {-1, "Controterra"},
            {0, "Esterno"},
            {1, "Zona non riscaldata"},
            {2, "Zona riscaldata"}
        }

        ' ContainsKey guards the indexer on the next line, which would otherwise throw for an
        ' unknown code such as 3.
        If Not cases.ContainsKey(Index) Then Return ""
        Return cases(Index)
    End Function

    ''' <summary>
    ''' restitusce un nome modificabile dell'elemento aggiungendo un suffisso numerico "(n)" incrementale
    ''' </summary>
    ''' <param name="collection"></param>
    ''' <param name="baseName"></param>
    ''' <returns></returns>
    Public Function GetUniqueName(collection As IEnumerable(Of Object), baseName As String) As String
        ' With no collection there is nothing to compare against, so baseName comes back
        ' unchanged.
        If collection Is Nothing Then Return baseName

        ' 1) prendo il prefisso base (togliendo eventuali numero finale in parentesi)
        Dim basePrefix = System.Text.RegularExpressions.Regex.Replace(baseName, "\s*\(\d+\)$", "").Trim()

        ' The candidate starts as the unchanged baseName, so if nothing matches it, it is returned
        ' with no suffix added.
        Dim candidate = baseName
        Dim counter = 0

        ' 2) lista dei nomi già presenti
        Dim existingNames As List(Of String) = collection _
                                .Where(Function(el) el IsNot Nothing) _
                                .Select(Function(el)
                                            ' Descr is read through late binding. If an element
                                            ' has no such property, or its value is Nothing so
                                            ' that ToString fails, the exception is caught and the
                                            ' element's own ToString is used instead.
                                            Try
                                                Return CallByName(el, "Descr", CallType.Get).ToString()
                                            Catch
                                                Return el.ToString()
                                            End Try
                                        End Function) _
                                .ToList()

        ' 3) se già esiste, cerco un suffisso libero
        While existingNames.Contains(candidate, StringComparer.OrdinalIgnoreCase)
            ' The counter always restarts at 1 and suffixes are written without a space. For
            ' example, with baseName "Muro (2)" and existing names "Muro (2)" and "Muro(1)", the
            ' tries are "Muro (2)", then "Muro(1)", then "Muro(2)". The last differs from "Muro
            ' (2)" by the space, so "Muro(2)" is returned.
            counter += 1
            candidate = $"{basePrefix}({counter})"
        End While

        Return candidate
    End Function


End Module
