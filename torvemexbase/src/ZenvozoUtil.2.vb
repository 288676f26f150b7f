''' <summary>
''' Groups the program's shared helpers: list replacement that puts a clone of a template into each
''' matching slot, hour and calendar conversions, XML and quote escaping, keystroke filters for
''' numeric fields, a least-squares fit solved by Cholesky factorization, linear interpolation,
''' saturation-pressure and humidity relations, and 2x2 complex arithmetic. Regr builds the normal
''' equations and passes them to the private Chol; both use 1-based indexing with fixed arrays of 32
''' slots. BindMathLogic walks a control tree and wires TextBox and DataGridView events so that text
''' starting with "=" goes through EvaluateFormula. EvaluateFormula handles max, min and sqrt itself
''' and sends other expressions to DataTable.Compute, while the module's Val reads numbers whether
''' they use a comma or a dot as the decimal separator.
''' </summary>
Public Module ZenvozoUtil
    ''' <summary>
    ''' Builds a new list and assigns it through ByRef, so the caller's variable then points to the
    ''' new list and any other reference still sees the old one. Each match gets its own clone, so
    ''' no two slots share the same instance. Nothing entries stay in place, and a Nothing argument
    ''' leaves the list untouched.
    ''' </summary>
    Public Sub ReplaceAll(Of T As ClsInvolucro)(ByRef lista As List(Of T), match As Predicate(Of T), newItem As T)
        If lista IsNot Nothing AndAlso match IsNot Nothing AndAlso newItem IsNot Nothing Then
            lista = lista.Select(Function(x) If(x IsNot Nothing AndAlso match.Invoke(x), CType(newItem.Clone(), T), x)).ToList()
        End If
    End Sub
    ''' <summary>
    ''' A matching element is replaced by a clone of newItem that keeps the old element's indexed
    ''' values 0 to 8, so only the other state comes from the template.
    ''' </summary>
    Public Sub ReplaceAll(ByRef lista As List(Of ClsPareteLeto), match As Predicate(Of ClsPareteLeto), newItem As ClsPareteLeto)
        If lista IsNot Nothing AndAlso match IsNot Nothing AndAlso newItem IsNot Nothing Then
            lista = lista.Select(Function(x As ClsPareteLeto) As ClsPareteLeto
                                     If x IsNot Nothing AndAlso match.Invoke(x) Then
                                         Dim n As ClsPareteLeto = newItem.Clone()
                                         For i = 0 To 8
                                             n(i) = x(i)
                                         Next
                                         Return n
                                     Else
                                         Return x
                                     End If
                                 End Function).ToList()
        End If
    End Sub
    ''' <summary>
    ''' Because lista is ByVal, the rebuilt list never reaches the caller. The visible effect comes
    ''' from FromPar updating each matching element in place, and the caller's list still holds
    ''' those same objects.
    ''' </summary>
    Public Sub ReplaceAll(lista As List(Of ClsElemTerra), match As Predicate(Of ClsPareteLeto), newItem As ClsPareteLeto)
        If lista IsNot Nothing AndAlso match IsNot Nothing AndAlso newItem IsNot Nothing Then
            lista = lista.Select(Function(x As ClsElemTerra) As ClsElemTerra
                                     If x IsNot Nothing AndAlso match.Invoke(x) Then
                                         ' Each match receives a separate clone, so the elements
                                         ' never share one template instance.
                                         x.FromPar(newItem.Clone())
                                         Return x
                                     Else
                                         Return x
                                     End If
                                 End Function).ToList()
        End If
    End Sub
    ''' <summary>
    ''' Works like the ClsPareteLeto overload: a clone of the template that keeps the replaced
    ''' window's nine indexed values.
    ''' </summary>
    Public Sub ReplaceAll(ByRef lista As List(Of ClsFinestra), match As Predicate(Of ClsFinestra), newItem As ClsFinestra)
        If lista IsNot Nothing AndAlso match IsNot Nothing AndAlso newItem IsNot Nothing Then
            lista = lista.Select(Function(x As ClsFinestra) As ClsFinestra
                                     If x IsNot Nothing AndAlso match.Invoke(x) Then
                                         Dim n As ClsFinestra = newItem.Clone()
                                         ' Copia esplicitamente tutti gli elementi del vettore Int Array
                                         For i = 0 To 8
                                             n(i) = x(i)
                                         Next
                                         Return n
                                     Else
                                         Return x
                                     End If
                                 End Function).ToList()
        End If
    End Sub

    ''' <summary>
    ''' Same clone-and-keep-indices scheme, applied to ClsGiunto lists.
    ''' </summary>
    Public Sub ReplaceAll(ByRef lista As List(Of ClsGiunto), match As Predicate(Of ClsGiunto), newItem As ClsGiunto)
        If lista IsNot Nothing AndAlso match IsNot Nothing AndAlso newItem IsNot Nothing Then
            lista = lista.Select(Function(x As ClsGiunto) As ClsGiunto
                                     If x IsNot Nothing AndAlso match.Invoke(x) Then
                                         Dim n As ClsGiunto = newItem.Clone()
                                         ' Copia esplicitamente tutti gli elementi del vettore Int Array
                                         For i = 0 To 8
                                             n(i) = x(i)
                                         Next
                                         Return n
                                     Else
                                         Return x
                                     End If
                                 End Function).ToList()
        End If
    End Sub

    ''' <summary>
    ''' Linear in Te; for example, Te = 20 gives 18.8 + 6.6 = 25.4.
    ''' </summary>
    Public Function Tcomfort(Te As Double) As Double
        Return 18.8 + 0.33 * Te
    End Function
    Public Function OraToData(ore As Integer) As Date
        ' The hour is wrapped by Nt and then shifted by one, so ore = 0 maps to 01:00 on 1 January
        ' 2015.
        ore = ore Mod Nt + 1
        Return New Date(2015, 1, 1).AddHours(ore)
    End Function

    Public Function DataToOra(dt As Date) As Integer
        ' Uses only the day of the year, so any time on 1 January gives 24 and the hour of day is
        ' ignored.
        Return dt.DayOfYear * 24
    End Function
    ''' <summary>
    ''' Counts whole days times 24 plus the leftover hours, dropping minutes. A span of 2 days 5 h
    ''' 30 min gives 53, and a span of -1 day -3 h gives -27.
    ''' </summary>
    Public Function DataToOra(dt As Date, DataIni As Date) As Integer
        Dim dd As TimeSpan = dt.Subtract(DataIni)
        Dim ore = (dt - DataIni).Hours
        Return dd.Days * 24 + dd.Hours
    End Function
    ''' <summary>
    ''' Index 0 returns 0 and anything above 12 is clamped to December. Because the year is fixed at
    ''' 2023, which is not a leap year, February always gives 28, and a negative index makes
    ''' DaysInMonth throw.
    ''' </summary>
    Public Function GiorniMese(index As Integer) As Integer
        If (index = 0) Then Return 0
        If index > 12 Then index = 12
        Return Date.DaysInMonth(2023, index)
    End Function
    ''' <summary>
    ''' Escapes only &amp;, &lt; and &gt;; quotes pass through unchanged, and Nothing becomes an
    ''' empty string.
    ''' </summary>
    Public Function EntitXml(str As String) As String
        If str Is Nothing Then Return ""
        ' & must go first, or the & of &lt; and &gt; would be escaped again.
        str = Replace(str, "&", "&amp;")
        str = Replace(str, "<", "&lt;")
        str = Replace(str, ">", "&gt;")
        Return str
    End Function
    Public Function DoppioSlash(str As String) As String
        str = Replace(str, "\", "/")
        ' Backslashes have already become slashes, so "\\srv" turns into "//srv" and then into "/
        ' / srv". Pairs are replaced left to right without overlap, so "///" becomes "/ / /".
        str = Replace(str, "//", "/ / ")
        ' Replace can hand back Nothing for a null or empty input, and this check turns that into
        ' an empty string.
        If str Is Nothing Then str = ""
        Return str
    End Function

    ''' <summary>
    ''' Extension that swaps each comma for a dot, so "3,5" becomes "3.5"; Nothing gives an empty
    ''' string.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function VirgPunto(str As String) As String
        If str Is Nothing Then Return ""
        Return Replace(str, ",", ".")
    End Function
    ''' <summary>
    ''' Keystroke filter: letters and punctuation, including "-", become the null char with a beep,
    ''' while digits, spaces and symbols such as "+" pass.
    ''' </summary>
    Public Function InteriPos(car As Char) As Char
        If Char.IsLetter(car) Or Char.IsPunctuation(car) Then
            car = Nothing
            Console.Beep()
        End If
        Return car
    End Function
    ''' <summary>
    ''' Same as InteriPos except that "-" is allowed through, so negative integers can be typed.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function Interi(car As Char) As Char
        If (Char.IsLetter(car) Or Char.IsPunctuation(car)) AndAlso car <> "-" Then
            car = Nothing
            Console.Beep()
        End If
        Return car
    End Function

    <System.Runtime.CompilerServices.Extension>
    Public Function Reali(car As Char) As Char
        If (Char.IsLetter(car)) Then
            car = Nothing
            Console.Beep()
        End If
        ' A letter has already become the null char, which is not punctuation, so it stays null.
        ' Any other punctuation except "-" becomes a dot, so typing "," enters ".".
        If (Char.IsPunctuation(car) AndAlso car <> "-") Then
            car = "."
        End If
        Return car
    End Function
    ''' <summary>
    ''' Doubles each apostrophe, the escape SQL string literals use: "l'anno" becomes "l''anno".
    ''' Nothing or empty gives "".
    ''' </summary>
    Public Function Apo2(str As String) As String
        Dim output As String = ""
        If Not String.IsNullOrEmpty(str) Then
            output = Replace(str, "'", "''")
        End If
        Return output
    End Function

    ''' <summary>
    ''' Least-squares fit: B = XᵀY and A = XᵀX are built from rows 1..n and columns 1..nb, index 0
    ''' is ignored, and nb can be at most 31.
    ''' </summary>
    Public Sub Regr(ByRef Y As Double(), ByRef X As Double(,), ByRef be As Double())
        ' With On Error Resume Next, a failing statement is skipped silently, so problems show up
        ' only as unchanged or non-finite values in be.
        On Error Resume Next
        Dim i, j, k As Integer
        Dim n As Integer
        Dim nb As Integer
        Dim B(31) As Double
        Dim A(31, 31) As Double

        n = UBound(Y)
        nb = UBound(be)
        For j = 1 To nb
            B(j) = 0
            For i = 1 To n
                B(j) += X(i, j) * Y(i)
            Next
            For k = 1 To nb
                A(j, k) = 0
                For i = 1 To n
                    A(j, k) += X(i, j) * X(i, k)
                Next
                ' Mirroring keeps A exactly symmetric, which Chol relies on.
                A(k, j) = A(j, k)
            Next
        Next
        ' Example: one column of ones with Y(1)=2 and Y(2)=4 gives A(1,1)=2 and B(1)=6, so
        ' be(1)=3, the mean. Chol takes its size from the fixed-length B.
        Chol(A, B, be)
    End Sub

    ''' <summary>
    ''' Index 0 is Sunday ("dom"); anything outside 0 to 6 returns "".
    ''' </summary>
    Public Function GiornoSett(Index As Integer) As String
        Dim days() As String = {"dom", "lun", "mar", "mer", "gio", "ven", "sab"}
        If Index < 0 OrElse Index >= days.Length Then Return ""
        Return days(Index)
    End Function

    ''' <summary>
    ''' Month name in the current culture, capitalized; outside 1 to 12 the result is "---".
    ''' </summary>
    Public Function Mese(Index As Integer) As String
        If Index >= 1 AndAlso Index <= 12 Then
            Return StrConv(MonthName(Index), VbStrConv.ProperCase)
        Else
            Return ("---")
        End If
    End Function


    'decomposizione di Cholevsky
    Private Sub Chol(ByRef A As Double(,), ByRef Y As Double(), ByRef X As Double())
        On Error Resume Next
        Dim n As Integer
        Dim i As Integer, j As Integer, k As Integer
        Dim R(31, 31) As Double, T As Double

        n = UBound(Y)

        ' Factors A = R·Rᵀ with R lower triangular, one column at a time. This needs A symmetric
        ' positive definite; a non-positive pivot makes Math.Sqrt return NaN, which then spreads
        ' through the result.
        For i = 1 To n
            T = 0
            For j = 1 To i - 1
                T += R(i, j) ^ 2
            Next
            R(i, i) = Math.Sqrt(A(i, i) - T)
            For j = i + 1 To n
                T = 0
                For k = 1 To i - 1
                    T += R(i, k) * R(j, k)
                Next
                R(j, i) = (A(j, i) - T) / R(i, i)
            Next
        Next
        ' Forward substitution solves R·z = Y and stores z in X.
        For i = 1 To n
            T = 0
            For k = 1 To i - 1
                T += R(i, k) * X(k)
            Next
            X(i) = (Y(i) - T) / R(i, i)
        Next
        ' Back substitution solves Rᵀ·x = z in place, reading R transposed through R(k, i).
        For i = n To 1 Step -1
            T = 0
            For k = i + 1 To n
                T += R(k, i) * X(k)
            Next
            X(i) = (X(i) - T) / R(i, i)
        Next

    End Sub

    ''' <summary>
    ''' Straight-line interpolation that also extrapolates outside [x1, x2]: x = 1.5 between (1, 10)
    ''' and (2, 20) gives 15. Equal x1 and x2 return y1 and avoid dividing by zero.
    ''' </summary>
    Public Function Interp(ByVal x As Double, ByVal x1 As Double, ByVal x2 As Double, _
        ByVal y1 As Double, ByVal y2 As Double) As Double
        If (x1 = x2) Then
            Return y1
        End If
        Return (y1 + (x - x1) * (y2 - y1) / (x2 - x1))
    End Function

    ''' <summary>
    ''' Adds separate linear steps along x and along y to the corner value z11, with no cross term.
    ''' With unit spacing, z11=0, z21=10, z12=20 and x=y=0.5, the result is 5 + 10 = 15.
    ''' </summary>
    Public Function Interp2(ByVal x As Double, ByVal y As Double, ByVal x1 As Double, _
    ByVal x2 As Double, ByVal y1 As Double, ByVal y2 As Double, ByVal z11 As Double, _
    ByVal z21 As Double, ByVal z12 As Double) As Double
        Dim z As Double
        z = z11
        If (x1 <> x2) Then
            z = z + (x - x1) * (z21 - z11) / (x2 - x1)
        End If
        If (y1 <> y2) Then
            z = z + (y - y1) * (z12 - z11) / (y2 - y1)
        End If
        Return z
    End Function

    ''' <summary>
    ''' Computes p0·exp(a·θ/(b+θ)). With bIcaro = 0 the coefficients change at θ = 0; otherwise one
    ''' set is used for every θ. At θ = 0 the result is p0: 610.5 or 611.2.
    ''' </summary>
    Public Function PressSat(ByVal theta As Double, Optional ByVal bIcaro As Byte = 0) As Double ' Pa; temperatura in gradi centigradi
        Dim p0, a, b, ps As Double
        If (bIcaro = 0) Then
            p0 = 610.5
            If (theta > 0) Then
                a = 17.269
                b = 237.3
            Else
                a = 21.875
                b = 265.5
            End If
        Else
            p0 = 611.2
            a = 17.62
            b = 243.12
        End If
        ps = p0 * Math.Exp(a * theta / (b + theta))
        Return ps
    End Function
    ''' <summary>
    ''' Diverges as press approaches Patm, because the denominator goes to zero.
    ''' </summary>
    Public Function UmidAss(ByVal press As Double) As Double 'kg/ kg; Pa
        Return (622.0 * press / (Patm - press))
    End Function

    ''' <summary>
    ''' Algebraic inverse of UmidAss: solving x = 622p/(Patm − p) for p gives Patm·x/(622 + x).
    ''' </summary>
    Public Function InvUmidAss(ByVal x As Double) As Double 'kg/ kg; Pa
        Return (Patm * x / (622.0 + x))
    End Function

    ''' <summary>
    ''' Inverts the bIcaro = 0 branch of PressSat, choosing the coefficient set by comparing with
    ''' p0, so press = 610.5 returns 0.
    ''' </summary>
    Public Function InvPressSat(ByVal press As Double) As Double ' Pa; temperatura in gradi centigradi
        Dim p0, a, b, lp As Double
        p0 = 610.5

        If (press < p0) Then
            a = 21.875
            b = 265.5
        Else
            a = 17.269
            b = 237.3
        End If

        ' As press falls toward 0, lp tends to −∞ and b·lp/(a − lp) tends to −b, so that limit is
        ' returned directly.
        If (press = 0.0) Then
            b = 265.5 'altrimenti andrebbe in infinito!!
            Return -b
        End If

        ' A negative press makes Math.Log return NaN, and that NaN is returned.
        lp = Math.Log(press / p0)
        Return (b * lp / (a - lp))
    End Function

    ''' <summary>
    ''' Euclidean length: (3, 4) gives 5.
    ''' </summary>
    Public Function Modulo(x As Double, y As Double) As Double 'modulo di un vettore di componenti x,y
        Return Math.Sqrt(x * x + y * y)
    End Function

    ''' <summary>
    ''' Enumerable.Average throws on an empty sequence, so Nothing or an empty list returns 0 first.
    ''' </summary>
    Public Function Media(lst As List(Of Double)) As Double
        If lst Is Nothing OrElse Not lst.Any() Then
            Return 0.0
        End If
        Return lst.Average()
    End Function
    Public Function SommaCompl(x As ClsCompl, y As ClsCompl) As ClsCompl
        Dim output As New ClsCompl(0, 0)
        output.Re = x.Re + y.Re
        output.Im = x.Im + y.Im
        Return output
    End Function

    ''' <summary>
    ''' (a+bi)(c+di) = (ac−bd) + (ad+bc)i; for example, (1+2i)(3+4i) = −5+10i.
    ''' </summary>
    Public Function ProdCompl(x As ClsCompl, y As ClsCompl) As ClsCompl
        Dim output As New ClsCompl(0, 0)
        output.Re = x.Re * y.Re - x.Im * y.Im
        output.Im = x.Re * y.Im + x.Im * y.Re
        Return output
    End Function

    ''' <summary>
    ''' Multiplies x by the conjugate of y and divides by y.Modulo squared. With y.Modulo squared
    ''' equal to 2, (1+2i)/(1+i) gives 1.5+0.5i.
    ''' </summary>
    Public Function DivCompl(x As ClsCompl, y As ClsCompl) As ClsCompl
        Dim output As New ClsCompl(0, 0)
        output.Re = (x.Re * y.Re + x.Im * y.Im) / y.Modulo ^ 2.0
        output.Im = (-x.Re * y.Im + x.Im * y.Re) / y.Modulo ^ 2.0
        Return output
    End Function

    ''' <summary>
    ''' Row-by-column 2x2 complex product. Each entry sums two complex products, and ProdCompl is
    ''' called separately for the real and imaginary parts.
    ''' </summary>
    Public Function ProdMat(A As ClsMatrCompl, B As ClsMatrCompl) As ClsMatrCompl
        Dim output As New ClsMatrCompl()
        output.Z11.Re = ProdCompl(A.Z11, B.Z11).Re + ProdCompl(A.Z12, B.Z21).Re
        output.Z11.Im = ProdCompl(A.Z11, B.Z11).Im + ProdCompl(A.Z12, B.Z21).Im
        output.Z12.Re = ProdCompl(A.Z11, B.Z12).Re + ProdCompl(A.Z12, B.Z22).Re
        output.Z12.Im = ProdCompl(A.Z11, B.Z12).Im + ProdCompl(A.Z12, B.Z22).Im
        output.Z21.Re = ProdCompl(A.Z21, B.Z11).Re + ProdCompl(A.Z22, B.Z21).Re
        output.Z21.Im = ProdCompl(A.Z21, B.Z11).Im + ProdCompl(A.Z22, B.Z21).Im
        output.Z22.Re = ProdCompl(A.Z21, B.Z12).Re + ProdCompl(A.Z22, B.Z22).Re
        output.Z22.Im = ProdCompl(A.Z21, B.Z12).Im + ProdCompl(A.Z22, B.Z22).Im
        Return output
    End Function


    ''' <summary>
    ''' Recurses through every nested container. Calling it twice on the same parent attaches the
    ''' handlers again, and each would then run twice per event.
    ''' </summary>
    Public Sub BindMathLogic(parent As Control)

        For Each ctrl As Control In parent.Controls
            ' Se il controllo è una TextBox, aggiungi l'evento KeyDown
            If TypeOf ctrl Is TextBox Then
                Dim txtBox As TextBox = CType(ctrl, TextBox)
                AddHandler txtBox.KeyDown, AddressOf OnTextBoxKeyDown
                AddHandler txtBox.TextChanged, AddressOf OnTextBoxTextChanged
                AddHandler txtBox.Enter, AddressOf OnTextBoxEnter
                AddHandler txtBox.Leave, AddressOf OnTextBoxLeave
            End If

            ' Se il controllo è una DataGridView, aggiungi l'evento CellParsing
            If TypeOf ctrl Is DataGridView Then
                Dim dataGrid As DataGridView = CType(ctrl, DataGridView)
                AddHandler dataGrid.CellParsing, AddressOf OnGridCellParsing
            End If

            ' Ricorsione per trovare controlli annidati
            If ctrl.HasChildren Then
                BindMathLogic(ctrl)
            End If
        Next
    End Sub

    Private Sub OnTextBoxKeyDown(sender As Object, e As KeyEventArgs)
        ' Controllo se il tasto premuto è INVIO (Enter)
        If e.KeyCode = Keys.Enter Then
            Dim textBox As TextBox = CType(sender, TextBox)

            ' Controllo se il testo inizia con "="
            If textBox.Text.StartsWith("=") Then
                ' The result is a Double on success, the original text when evaluation fails, or
                ' "" for a bare "=". So the box shows the number, the unchanged input, or nothing.
                Dim result = EvaluateFormula(textBox.Text)

                ' Aggiorna il testo della TextBox con il risultato computato
                textBox.Text = result.ToString()

                ' Posiziona il cursore alla fine della textbox
                textBox.SelectionStart = textBox.Text.Length

                ' Impedisce il comportamento predefinito del tasto INVIO
                e.SuppressKeyPress = True
            End If
        End If
    End Sub

    Private Sub OnTextBoxTextChanged(sender As Object, e As EventArgs)
        Dim textBox As TextBox = CType(sender, TextBox)

        If textBox.Text.StartsWith("=") Then
            ' Gives a visual cue that the text will be evaluated as a formula.
            textBox.ForeColor = Color.RoyalBlue ' Colore viola blu tipo Excel
        Else
            textBox.ForeColor = Color.Black ' Colore standard
        End If
    End Sub

    Private Sub OnTextBoxEnter(sender As Object, e As EventArgs)
        Dim textBox As TextBox = CType(sender, TextBox)
        ' BeginInvoke posts SelectAll to run after the current focus event, so it takes effect
        ' after the control finishes handling the click or tab that focused it.
        textBox.BeginInvoke(Sub() textBox.SelectAll())
    End Sub

    Private Sub OnTextBoxLeave(sender As Object, e As EventArgs)
        Dim textBox As TextBox = CType(sender, TextBox)
        ' Evaluates on focus loss too, so a formula never stays in the box. Text already evaluated
        ' by Enter no longer starts with "=" and is left alone.
        If textBox.Text.StartsWith("=") Then
            Dim result = EvaluateFormula(textBox.Text)
            textBox.Text = result.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Makes grid cells accept "=" formulas and decimals written with either a comma or a dot.
    ''' </summary>
    Private Sub OnGridCellParsing(sender As Object, e As DataGridViewCellParsingEventArgs)
        ' Verifica se il valore non è null prima di chiamare ToString()
        If e.Value IsNot Nothing Then
            Dim inputStr As String = e.Value.ToString().Trim()

            ' Se inizia con "=", valuta la formula
            If inputStr.StartsWith("=") Then
                Dim result As Object = EvaluateFormula(inputStr)

                ' Verifica se il risultato è numerico prima di convertirlo
                If IsNumeric(result) Then
                    e.Value = Convert.ToDouble(result)
                    e.ParsingApplied = True
                End If
            ElseIf e.DesiredType IsNot GetType(String) Then
                ' Parse come valore numerico
                Dim parsedValue As Double = Val(inputStr)
                ' Non-numeric text becomes 0 through Val instead of raising a parse error.
                e.Value = parsedValue
                e.ParsingApplied = True
            End If
        End If
    End Sub

    'semplice calcolatrice 
    Private Function EvaluateFormula(input As String) As Object
        ' Drops the leading "=", then trims and lowercases so function names match regardless of
        ' case.
        Dim formula As String = input.Substring(1).Trim().ToLower()

        If String.IsNullOrEmpty(formula) Then
            Return ""
        End If

        'Gestione della percentuale
        If formula.Contains("%") Then
            ' "50%" turns into "50/100", which the later branches evaluate as 0.5.
            formula = formula.Replace("%", "/100")
        End If

        'Normalizza i separatori in formula (deve funzionare con , e ;)
        Dim argomenti As String = formula
        ' argomenti keeps the original separators for the max/min split, while formula now uses
        ' commas only.
        formula = formula.Replace(";", ",")

        Try
            If formula.StartsWith("max(") OrElse formula.StartsWith("min(") Then
                ' When a semicolon is present it alone splits the arguments, so commas stay
                ' decimal: "=max(1,5;2)" gives 2. Only the first two parts are read;
                ' fewer than two throws and the Catch returns the input.
                Dim parts As String() = argomenti.Replace("max(", "").Replace("min(", "").Replace(")", "").Split(If(argomenti.Contains(";"), New Char() {";"c}, New Char() {","c}))
                Dim v1 As Double = Val(parts(0))
                Dim v2 As Double = Val(parts(1))
                Return If(formula.StartsWith("max"), Math.Max(v1, v2), Math.Min(v1, v2))

            ElseIf formula.StartsWith("sqrt(") Then
                ' Removes "sqrt(" and ")" and reads the rest with Val, so "sqrt(16)" gives 4 and a
                ' negative argument gives NaN.
                Dim value As Double = Val(formula.Replace("sqrt(", "").Replace(")", ""))
                Return Math.Sqrt(value)

            End If
        Catch
            Return input
        End Try

        ' Normalizza la formula per il DataTable.Compute()
        If Not formula.Contains("iif") Then formula = formula.Replace(",", ".")


        Try
            Using table As New DataTable()
                ' DataTable.Compute evaluates the text as a column expression. Commas were turned
                ' into dots beforehand, except when "iif" is present, where commas separate its
                ' arguments; so "2,5*2" gives 5. Any failure returns the input.
                Return Convert.ToDouble(table.Compute(formula, ""), Globalization.CultureInfo.InvariantCulture)
            End Using

        Catch
            Return input

        End Try
    End Function

    ''' <summary>
    ''' Blank text gives 0. Commas become dots and the text is parsed with the invariant culture
    ''' using NumberStyles.Float, which allows sign, exponent and surrounding spaces but no
    ''' thousands separators. So "3,5" gives 3.5, "1e3" gives 1000, and "12abc" fails and returns 0.
    ''' </summary>
    Public Function Val(testo As String) As Double
        If String.IsNullOrWhiteSpace(testo) Then Return 0

        'Normalizza la virgola come separatore decimale
        Dim temp = testo.Replace(",", ".")

        Dim risultato As Double = 0
        Double.TryParse(temp, Globalization.NumberStyles.Float,
                    Globalization.CultureInfo.InvariantCulture, risultato)

        Return risultato
    End Function


End Module
