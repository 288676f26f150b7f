' Holds lookup tables and index-to-label functions, plus two sets of document helpers. One set
' generates unique names; the other builds MigraDoc report content. The report helpers take a
' paragraph or cell, add text, styling, images or bar shapes to it, and return the same object so
' calls can be nested, such as T(S(p, style), text). Images and charts are rendered to PNG in
' memory and embedded as base64 by one shared routine. V reuses ZenvozoRif's outcome triples and
' converts their colours to MigraDoc colours. Shared state is limited to the lazily built Table2
' template and the style-action map used by FT.
Imports System.Text.RegularExpressions
Imports MigraDoc.DocumentObjectModel

Public Module ZenvozoStringhe
    ''' <summary>
    ''' Each letter key maps to a (start, end) tuple. The field is public and not ReadOnly, so any
    ''' caller can replace or edit it.
    ''' </summary>
    Public periodiRiscaldamento As New Dictionary(Of String, (DateTime, DateTime)) From {
        {"A", (New DateTime(2014, 12, 1), New DateTime(2015, 3, 15))},
        {"B", (New DateTime(2014, 12, 1), New DateTime(2015, 3, 31))},
        {"C", (New DateTime(2014, 11, 15), New DateTime(2015, 3, 31))},
        {"D", (New DateTime(2014, 11, 1), New DateTime(2015, 4, 15))},
        {"E", (New DateTime(2014, 10, 15), New DateTime(2015, 4, 15))},
        {"F", (New DateTime(2014, 10, 5), New DateTime(2015, 4, 22))}
            }
    ''' <summary>
    ''' Each value holds, in order, a label, two numbers, a unit string and a two-element array.
    ''' Nothing in this module reads or interprets these items.
    ''' </summary>
    Public combustibili As New Dictionary(Of Integer, (String, Double, Double, String, Double())) From {
        {0, ("Elettricità", 460.0, 1.0, "kWh", {1.95, 0.47})},
        {1, ("Gas naturale", 210.0, 9.45, "Sm³", {1.05, 0.0})},
        {2, ("GPL", 240.0, 26.78, "Sm³", {1.05, 0.0})},
        {3, ("Gasolio", 280.0, 11.86, "kg", {1.07, 0.0})},
        {4, ("Olio combustibile", 290.0, 11.47, "kg", {1.07, 0.0})},
        {5, ("Carbone", 370.0, 7.92, "kg", {1.1, 0.0})},
        {6, ("Biomasse solide", 50.0, 4.88, "kg", {0.2, 0.8})},
        {7, ("Biomasse liquide-gassose", 110.0, 10.11, "kg", {0.4, 0.6})},
        {8, ("Rifiuti solidi urbani", 170.0, 4.0, "kg", {0.2, 0.2})},
        {9, ("Teleriscaldamento", 300.0, 1.0, "kWh", {1.5, 0.0})},
        {10, ("Teleraffrescamento", 100.0, 1.0, "kWh", {0.5, 0.0})}
            }
    ''' <summary>
    ''' Uses the default case-sensitive key comparison, so "Bw" and "BW" are separate entries, and
    ''' their integers have opposite signs (11 and -11).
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
    ''' Groups codes under a parent key. ReadOnly only fixes the dictionary reference, so the
    ''' dictionary and its lists can still be changed. Any lookup of a member in categoriePonti is
    ''' case-sensitive and finds it only if the casing matches a key exactly.
    ''' </summary>
    Public ReadOnly mappaCat As New Dictionary(Of String, List(Of String)) From {
        {"A", {"A", "Aa", "Ab"}.ToList()},
        {"B", {"B", "BW", "Bw", "BW1", "BW2"}.ToList()},
        {"C", {"C", "Ca", "Cb"}.ToList()},
        {"GF", {"GF", "Gwa", "GWa", "GWb"}.ToList()},
        {"IF", {"IF", "SF", "NF"}.ToList()},
        {"IW", {"IW", "IWa", "IWb"}.ToList()},
        {"P", {"P"}.ToList()},
        {"PP", {"PP"}.ToList()},
        {"R", {"R"}.ToList()},
        {"SB", {"SB"}.ToList()},
        {"S", {"S"}.ToList()},
        {"SN", {"SN", "SNr", "SNw"}.ToList()},
        {"T", {"T"}.ToList()},
        {"W", {"W", "Wa", "Wb", "Wc", "Wd"}.ToList()}
    }

    ''' <summary>
    ''' Maps 1 to 18 to a use-category label. Zero, negatives and values above 18 all return an
    ''' empty string.
    ''' </summary>
    Public Function SdestUso(Index As Integer) As String
        Select Case Index
            Case <= 0, > 18
                Return ""
            Case 1
                Return "E.1 (1)-(2) Edifici residenziali"
            Case 2
                Return "E.1 (1) Collegi, luoghi di ricovero, case di pena, caserme, conventi"
            Case 3
                Return "E.1 (3) Alberghi, pensioni"
            Case 4
                Return "E.2 Uffici e assimilabili"
            Case 5
                Return "E.3 Ospedali, cliniche, case di cura e assimilabili"
            Case 6
                Return "E.4 (1) Cinema e teatri, sale di riunione per congressi"
            Case 7
                Return "E.4 (2) Mostre, musei"
            Case 8
                Return "E.4 (2) Biblioteche"
            Case 9
                Return "E.4 (2) Luoghi di culto"
            Case 10
                Return "E.4 (3) Bar"
            Case 11
                Return "E.4 (3) Ristoranti"
            Case 12
                Return "E.4 (3) Sale da ballo"
            Case 13
                Return "E.5 Edifici adibiti ad attività commerciali e assimilabili"
            Case 14
                Return "E.6 (1) Piscine, saune e assimilabili"
            Case 15
                Return "E.6 (2) Palestre e assimilabili"
            Case 16
                Return "E.6 (3) Servizi di supporto alle attività sportive"
            Case 17
                Return "E.7 Edifici adibiti ad attività scolastiche a tutti i livelli e assimilabili"
            Case 18
                Return "E.8 Edifici adibiti ad attività industriali ed artigianali e assimilabili"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Returns a (full name, abbreviation) pair from two parallel arrays, so index 3 gives ("Est",
    ''' "E"). Any index outside 0 to 9 gives ("", "").
    ''' </summary>
    Public Function Sorient(Index As Integer) As (String, String)
        Dim val As String() = {"Orizzontale", "Sud", "Sud-Est", "Est", "Nord-Est", "Nord", "Nord-Ovest", "Ovest", "Sud-Ovest", "Diffusa"}
        Dim abbr As String() = {"h", "S", "SE", "E", "NE", "N", "NO", "O", "SO", "d"}
        ' Both arrays are read with the same index, so they must keep the same length and order.
        If Index >= 0 AndAlso Index < val.Length Then
            Return (val(Index), abbr(Index))
        End If
        Return ("", "")
    End Function

    ''' <summary>
    ''' Only 1 to 5 produce a label. Every other value returns an empty string.
    ''' </summary>
    Public Function SclassiVap(Index As Integer) As String
        Select Case Index
            Case <= 0, > 5
                Return ""
            Case 1
                Return "Magazzini per stoccaggio di materiale secco, edifici non occupati"
            Case 2
                Return "Uffici, negozi, alloggi con ventilazione meccanica controllata"
            Case 3
                Return "Alloggi senza ventilazione meccanica controllata, edifici con indice di affollamento non noto"
            Case 4
                Return "Palestre, cucine, mense"
            Case 5
                Return "Edifici particolari, per esempio lavanderie, distillerie, piscine"
        End Select
        Return ""
    End Function

    Public Function StipoAmbNrisc(Index As Integer) As String
        ' Index 0 returns an empty string. Indexes 1 to 13 select element Index - 1, so 1 gives
        ' the first entry. A negative index or one above 13 throws IndexOutOfRangeException.
        If Index = 0 Then Return ""
        Return {"Sottotetto con tasso di ventilazione elevato senza rivestimento con feltro o assito",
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
                "Vespaio aerato"}(Index - 1)
    End Function

    ''' <summary>
    ''' The index is shifted by one, so -1 gives "Controterra", 0 "Esterno", 1 "Zona non
    ''' climatizzata" and 2 "Zona climatizzata". Any other value throws IndexOutOfRangeException.
    ''' </summary>
    Public Function SAmbConf(Index As Integer) As String
        Return {"Controterra", "Esterno", "Zona non climatizzata", "Zona climatizzata"}(Index + 1)
    End Function

    ''' <summary>
    ''' Genera un nome univoco aggiungendo un numero tra parentesi finché non sia univoco.
    ''' </summary>
    ''' <param name="collection">La collezione di elementi esistenti (es. TipiMurature).</param>
    ''' <param name="baseName">Il nome base da verificare.</param>
    ''' <returns>Nome univoco.</returns>
    Public Function GetUniqueName(collection As IEnumerable(Of Object), baseName As String) As String
        ' A missing collection means there is nothing to clash with, so the name comes back
        ' unchanged.
        If collection Is Nothing Then Return baseName

        ' Strips a trailing "(n)" and the spaces before it, so "Muro (2)" becomes "Muro". Numbered
        ' candidates are then built from this root rather than stacking a second suffix.
        Dim root As String = Regex.Replace(baseName, "\s*\(\d+\)$", "").Trim()

        ' The first candidate is the requested name itself, so a name that is already free is
        ' returned as given.
        Dim uniqueName As String = baseName
        Dim counter As Integer = 0

        ' Controlla nomi esistenti nella collezione
        Dim existingNames = collection.
        Where(Function(el) el IsNot Nothing).
        Select(Function(el)
                   ' Reads each element's Descr property by late binding. If the element has no
                   ' such property, or the property is Nothing, the exception is caught and the
                   ' element's own ToString is used instead.
                   Try
                       Return CallByName(el, "Descr", CallType.Get).ToString()
                   Catch
                       Return el.ToString()
                   End Try
               End Function).
        ToList()

        ' Verifica unicità
        While existingNames.Contains(uniqueName, StringComparer.OrdinalIgnoreCase)
            counter += 1
            uniqueName = $"{root}({counter})"
        End While

        Return uniqueName
    End Function

End Module

''' <summary>
''' Report-building helpers. Most of them return the paragraph or cell they were given so calls can
''' be nested.
''' </summary>
Public Module ZenvozoRtfRep
    ''' <summary>
    ''' Used as the shading of Table2's first column.
    ''' </summary>
    Public lightGray As MigraDoc.DocumentObjectModel.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(242, 242, 242)

    ' Table is optimized to be used as a template to add new Tables
    ''' <summary>
    ''' Tabella Base Per le schede ACE
    ''' </summary>
    Private _table2 As Tables.Table
    ''' <summary>
    ''' Built on first read, after which the same instance is returned every time. Changes a caller
    ''' makes to it are seen by every later reader.
    ''' </summary>
    Public ReadOnly Property Table2 As Tables.Table
        Get
            If _table2 Is Nothing Then
                InitializeTable2()
            End If
            Return _table2
        End Get
    End Property

    ''' <summary>
    ''' Defines two columns, 5.5cm and 11.5cm, which give a total width of 17cm. That matches the
    ''' default image width used by P and C. The first column is grey and the second is centred.
    ''' </summary>
    Private Sub InitializeTable2()
        _table2 = New MigraDoc.DocumentObjectModel.Tables.Table()
        _table2.Borders.Width = 1
        _table2.Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        _table2.AddColumn("5.5cm").Shading.Color = lightGray
        _table2.AddColumn("11.5cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
    End Sub

    ''' <summary>
    ''' Applies a named document style and returns the same paragraph for chaining.
    ''' </summary>
    Public Function S(par As Paragraph, nomeStile As String) As Paragraph
        par.Style = nomeStile
        Return par
    End Function

    Public Function T(p As Paragraph, testo As String) As Paragraph
        p.AddText(testo)
        Return p
    End Function

    ''' <summary>
    ''' Looks tipo up case-insensitively in the styles map. Known keys apply a tweak, so "PED" or
    ''' "ped" makes the text subscript and "sym" switches it to the Symbol font. Any other value is
    ''' treated as the name of a document style.
    ''' </summary>
    Public Function FT(p As Paragraph, testo As String, tipo As String) As Paragraph
        Dim fText = p.AddFormattedText(testo)
        If styles.ContainsKey(tipo) Then
            styles(tipo).Invoke(fText)
        Else
            fText.Style = tipo
        End If
        Return p
    End Function

    ' Mappa stile → azione da applicare al FormattedText
    Private styles As Dictionary(Of String, Action(Of MigraDoc.DocumentObjectModel.FormattedText)) =
    New Dictionary(Of String, Action(Of MigraDoc.DocumentObjectModel.FormattedText))(System.StringComparer.OrdinalIgnoreCase) From {
        {"ped", Sub(ft) ft.Subscript = True},
        {"sym", Sub(ft) ft.Font.Name = "Symbol"},
        {"Symbol", Sub(ft) ft.Font.Name = "Symbol"},
        {"Arial", Sub(ft) ft.Font.Name = "Arial"},
        {"Segoe UI Symbol", Sub(ft) ft.Font.Name = "Segoe UI Symbol"},
        {"Wingdings", Sub(ft) ft.Font.Name = "Wingdings"}
            }

    ''' <summary>
    ''' Gets the outcome triple from SetComparisonResult, so an out-of-range verifica draws entry 0.
    ''' The System.Drawing colour is rebuilt from its R, G and B values, which drops alpha, and the
    ''' glyph is added in bold.
    ''' </summary>
    Public Function V(p As MigraDoc.DocumentObjectModel.Paragraph, verifica As Integer) As MigraDoc.DocumentObjectModel.Paragraph
        Dim parVal = ZenvozoRif.SetComparisonResult(verifica)
        Dim tt As String = parVal.Item1.ToString()
        Dim col As MigraDoc.DocumentObjectModel.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(parVal.Item2.R, parVal.Item2.G, parVal.Item2.B)
        ' Takes the font name as it was requested when the Font was created, rather than the name
        ' the system resolved it to.
        Dim font As String = parVal.Item3.OriginalFontName
        p.AddFormattedText(tt, New MigraDoc.DocumentObjectModel.Font(font) With {.Color = col}).Font.Bold = True
        Return p
    End Function

    ''' <summary>
    ''' Returns par untouched when either argument is Nothing. Otherwise it encodes the image as PNG
    ''' in memory and passes it to G. The width is in centimetres.
    ''' </summary>
    Function P(par As MigraDoc.DocumentObjectModel.Paragraph, img As System.Drawing.Image, Optional width As Double = 17) As MigraDoc.DocumentObjectModel.Paragraph
        If img Is Nothing OrElse par Is Nothing Then Return par
        Using ms As New System.IO.MemoryStream()
            img.Save(ms, Imaging.ImageFormat.Png)
            Return G(par, ms, width)
        End Using
    End Function

    ''' <summary>
    ''' Works the same way as P, but the chart renders itself to PNG through SaveImage.
    ''' </summary>
    Function C(par As MigraDoc.DocumentObjectModel.Paragraph, ch As System.Windows.Forms.DataVisualization.Charting.Chart, Optional width As Double = 17) As MigraDoc.DocumentObjectModel.Paragraph
        If ch Is Nothing OrElse par Is Nothing Then Return par
        Using ms As New System.IO.MemoryStream()
            ch.SaveImage(ms, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Png)
            Return G(par, ms, width)
        End Using
    End Function

    ''' <summary>
    ''' Must run inside the caller's Using block, because it reads the stream's bytes through
    ''' ToArray before the stream is disposed. The bytes are embedded through MigraDoc's "base64:"
    ''' source prefix, so no file is written.
    ''' </summary>
    Private Function G(par As MigraDoc.DocumentObjectModel.Paragraph, ms As IO.MemoryStream, width As Double) As MigraDoc.DocumentObjectModel.Paragraph
        par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Dim img As MigraDoc.DocumentObjectModel.Shapes.Image = par.AddImage("base64:" & Convert.ToBase64String(ms.ToArray()))
        ' With the aspect ratio locked, setting only the width scales the height in proportion. A
        ' width of 0 or less leaves the image at its own size.
        img.LockAspectRatio = True
        img.WrapFormat.Style = MigraDoc.DocumentObjectModel.Shapes.WrapStyle.None
        ' Uses the invariant culture so the size is written as "12.5cm" even under a locale that
        ' uses a decimal comma.
        If width > 0 Then img.Width = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}cm", width)
        img = Nothing
        Return par
    End Function

    ''' <summary>
    ''' Crea un blocco di testo in una cella con forma di barra grafica (barre di progresso,
    ''' confronti visivi, ecc...)
    ''' </summary>
    ''' <param name="cella"></param>
    ''' <param name="valore"></param>
    ''' <param name="valoreMax"></param>
    ''' <param name="colore"></param>
    ''' <returns></returns>
    Public Function TF(cella As Tables.Cell, valore As Double, valoreMax As Double, colore As System.Drawing.Color) As Tables.Cell
        ' Draws the coloured bar only when valore is positive. The bar's length is scaled so
        ' valoreMax fills 2.75cm; for example, valore 50 with valoreMax 200 gives 0.6875cm.
        If valore > 0 Then
            Dim txtFrame1 As Shapes.TextFrame = cella.Elements.AddTextFrame()
            txtFrame1.Width = String.Format("{0}cm", (valore / valoreMax * 2.75).ToString("0.0000", System.Globalization.CultureInfo.InvariantCulture))
            ' The 0.34cm bar, offset 0.025cm, sits inside the 0.40cm height of the label frame
            ' that is drawn over it.
            txtFrame1.Height = "0.34cm"
            txtFrame1.Top = "0.025cm"
            txtFrame1.WrapFormat.Style = Shapes.WrapStyle.Through
            txtFrame1.Left = Shapes.ShapePosition.Left
            txtFrame1.RelativeHorizontal = Shapes.RelativeHorizontal.Column
            txtFrame1.RelativeVertical = Shapes.RelativeVertical.Line
            txtFrame1.LineFormat.Width = "0.75pt"
            txtFrame1.FillFormat.Color = New MigraDoc.DocumentObjectModel.Color(colore.R, colore.G, colore.B)
            txtFrame1.LineFormat.Color = MigraDoc.DocumentObjectModel.Colors.Black
        End If
        ' Adds a transparent, borderless frame spanning the full 2.75cm, anchored to the same
        ' column edge as the bar. Its right-aligned value text is always drawn, even when no bar
        ' was drawn.
        Dim txtFrame2 As Shapes.TextFrame = cella.Elements.AddTextFrame()
        txtFrame2.Width = "2.75cm"
        txtFrame2.Height = "0.40cm"
        txtFrame2.WrapFormat.Style = Shapes.WrapStyle.Through
        txtFrame2.Left = Shapes.ShapePosition.Left
        txtFrame2.RelativeHorizontal = Shapes.RelativeHorizontal.Column
        txtFrame2.RelativeVertical = Shapes.RelativeVertical.Line
        txtFrame2.LineFormat.Visible = False
        txtFrame2.FillFormat.Visible = False
        ' The value is formatted with two decimals in the current culture, unlike the bar width,
        ' which uses the invariant culture.
        txtFrame2.AddParagraph(valore.ToString("0.00")).Format.Alignment = ParagraphAlignment.Right
        Return cella
    End Function
End Module
