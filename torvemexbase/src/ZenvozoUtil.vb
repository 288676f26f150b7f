' Shared helpers for the rest of the program. They replace matching items in lists with clones,
' convert between dates and hour indexes of a 8760-hour year, escape strings and filter
' keystrokes, and fit least-squares regressions. They also interpolate, compute psychrometric
' quantities and do complex and 2×2 complex-matrix arithmetic. Regr builds the normal equations
' and hands them to Chol, and both use 1-based arrays whose index 0 is ignored. PressSat and
' InvPressSat share the same constants, so changing one set means changing the other.
Imports System.Globalization


Public Module ZenvozoUtil

#Region "Manipolazione di collezioni di oggetti base"


    ''' <summary>
    ''' Each non-null item that satisfies match gets its own clone of newItem, so matches never
    ''' share an instance. A null list, predicate or item leaves the list untouched.
    ''' </summary>
    Public Sub ReplaceAll(Of T As ClsInvolucro)(ByRef lista As List(Of T), match As Predicate(Of T), newItem As T)
        If lista Is Nothing OrElse match Is Nothing OrElse newItem Is Nothing Then Return
        For i = 0 To lista.Count - 1
            Dim current = lista(i)
            If current IsNot Nothing AndAlso match(current) Then
                ' With the constant set, the clone takes over the Ombre of the item it replaces
                ' whenever both implement IOmbra.
                Const COPY_OMBRE = True
                Dim clone = CType(newItem.Clone(), T)
                If COPY_OMBRE Then
                    Dim newIOmb = TryCast(clone, ClsInvolucro.IOmbra)
                    Dim currIOmb = TryCast(current, ClsInvolucro.IOmbra)
                    If newIOmb IsNot Nothing AndAlso currIOmb IsNot Nothing Then
                        newIOmb.Ombre = currIOmb.Ombre
                    End If
                End If
                lista(i) = clone
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matching elements are not replaced in the list. The existing object is updated through
    ''' FromPar with a fresh clone, so the slot keeps the same instance. Every non-null element must
    ''' convert to ClsPareteLeto for the predicate call.
    ''' </summary>
    Public Sub ReplaceAll(ByRef lista As List(Of ClsElemTerra), match As Predicate(Of ClsPareteLeto), newItem As ClsPareteLeto)
        If lista Is Nothing OrElse match Is Nothing OrElse newItem Is Nothing Then Return
        For i = 0 To lista.Count - 1
            If lista(i) IsNot Nothing AndAlso match(CType(lista(i), ClsPareteLeto)) Then
                lista(i).FromPar(newItem.Clone())
            End If
        Next
    End Sub
#End Region

#Region "Funzioni di utilit generica"



    ''' <summary>
    ''' Linear in the outside temperature: Te = 20 gives 18.8 + 6.6 = 25.4.
    ''' </summary>
    Public Function Tcomfort(Te As Double) As Double
        Return 18.8 + 0.33 * Te
    End Function
#End Region


    ''' <summary>
    ''' The index wraps modulo 8760 and is shifted by one hour onto a fixed non-leap year. Both 0
    ''' and 8760 map to 01:00 on 1 January.
    ''' </summary>
    Function OraToData(ore As Integer) As Date
        ore = (ore Mod 8760) + 1

        Return New Date(2015, 1, 1).AddHours(ore)
    End Function

    Function DataToOra(dt As Date) As Integer
        ' The time of day is ignored and the result is the hour at the end of that day: 1 January
        ' gives 24.
        Return dt.DayOfYear * 24
    End Function
    ''' <summary>
    ''' Counts whole hours (days × 24 plus the hour part of the span). Minutes are truncated, and dt
    ''' earlier than DataIni gives a negative count.
    ''' </summary>
    Function DataToOra(dt As Date, DataIni As Date) As Integer
        Dim ts = (dt - DataIni)
        Dim A = (dt - DataIni).Hours

        Return 24 * ts.Days + ts.Hours
    End Function

    ''' <summary>
    ''' 0 yields 0 and values above 12 are clamped to December. A non-leap year fixes February at 28
    ''' days.
    ''' </summary>
    Public Function GiorniMese(index As Integer) As Integer

        If index = 0 Then Return 0
        If index > 12 Then index = 12
        Return Date.DaysInMonth(2023, index)

    End Function
    Public Function EntitXml(str As String) As String
        If str Is Nothing Then Return ""
        ' & must be escaped first, or the & of the entities added below would be escaped again.
        str = Replace(str, "&", "&amp;")
        str = Replace(str, "<", "&lt;")
        str = Replace(str, ">", "&gt;")
        Return str
    End Function

    ''' <summary>
    ''' Backslashes become slashes, and then each "//" is split to "/ / ". For example "a\\b"
    ''' becomes "a//b" and then "a/ / b". A null result comes back as an empty string.
    ''' </summary>
    Public Function DoppioSlash(str As String) As String
        str = Replace(str, "\", "/")
        str = Replace(str, "//", "/ / ")
        If str Is Nothing Then str = ""

        Return str
    End Function


    Public Function VirgPunto(str As String) As String
        Dim res = If(str Is Nothing, "", Replace(str, ",", "."))
        Return res

    End Function


    ''' <summary>
    ''' Keystroke filter: letters and punctuation become NullChar with a beep, and everything else
    ''' passes unchanged. Symbols such as '+' are not punctuation and pass.
    ''' </summary>
    Function InteriPos(car As Char) As Char
        If Char.IsLetter(car) Or Char.IsPunctuation(car) Then
            car = ControlChars.NullChar
            Console.Beep()
        End If

        Return car
    End Function
    ''' <summary>
    ''' Same as InteriPos, but '-' is let through for negative numbers.
    ''' </summary>
    Function Interi(car As Char) As Char
        If (Char.IsLetter(car) Or Char.IsPunctuation(car)) AndAlso car <> "-" Then
            car = ControlChars.NullChar
            Console.Beep()
        End If

        Return car
    End Function

    Function Reali(car As Char) As Char
        If Char.IsLetter(car) Then
            car = ControlChars.NullChar
            Console.Beep()
        End If
        ' Any remaining punctuation except '-' becomes '.', so a typed ',' turns into the decimal
        ' point. A NullChar from the letter check is not punctuation and stays null.
        If Char.IsPunctuation(car) AndAlso car <> "-" Then car = "."c

        Return car
    End Function


    ''' <summary>
    ''' Null or empty input gives "". Otherwise each quote is doubled: "l'aria" becomes "l''aria".
    ''' </summary>
    Public Function Apo2(str As String) As String
        Apo2 = ""
        If Not String.IsNullOrEmpty(str) Then Apo2 = Replace(str, "'", "''")
    End Function


    ' procedura per la regressione di Y su X ai minimi quadrati
    'Y  -  array delle osservazioni
    'X  -  matrice di variabili indipendenti
    'be - array dei coefficienti della regressione

    Sub Regr(ByRef Y() As Double, ByRef X(,) As Double, ByRef be() As Double)
        ' Runtime errors here are skipped silently, and the affected entries stay 0.
        On Error Resume Next

        ' Observations occupy Y(1..n) and X(1..n, 1..np), and index 0 is unused.
        Dim n As Integer = UBound(Y)
        Dim np As Integer = UBound(be)

        Dim vet(np) As Double
        Dim mat(np, np) As Double

        ' vet = Xᵀ·Y.
        For j = 1 To np
            vet(j) = 0
            For i = 1 To n
                vet(j) += X(i, j) * Y(i)
            Next i
        Next j
        ' mat = Xᵀ·X, computed on the lower triangle and mirrored, since the product is symmetric.
        For j = 1 To np
            For k = 1 To j
                mat(j, k) = 0
                For i = 1 To n
                    mat(j, k) += X(i, j) * X(i, k)
                Next i
                mat(k, j) = mat(j, k)
            Next k
        Next j
        ' Solves (XᵀX)·be = XᵀY. With np = 1 and a column of ones, mat(1,1) = n and vet(1) = ΣY,
        ' so be(1) is the mean of Y.
        Chol(mat, vet, be)
    End Sub

    Public Function GiornoSett(Index As Integer) As String
        ' Index 0 is Sunday, matching .NET DayOfWeek numbering. Out-of-range indexes give "".
        Dim Giorno() As String = {"dom", "lun", "mar", "mer", "gio", "ven", "sab"}
        If Index < 0 OrElse Index >= Giorno.Length Then Return ""
        Return Giorno(Index)
    End Function


    Public Function Mese(Index As Integer) As String

        ' Month name in the current culture, capitalised; indexes outside 1..12 give "---".
        Return If(Index >= 1 AndAlso Index <= 12, StrConv(MonthName(Index, False), VbStrConv.ProperCase), "---")
    End Function

    'procedura per la soluzione di sistemi lineari (metodo di Cholesky)
    'A = matrice dei coefficienti
    'Y = vettore di termini noti (rimane invariato)
    'X = Soluzione

    Private Sub Chol(ByRef A(,) As Double, ByRef Y() As Double, ByRef X() As Double)
        ' A non-positive-definite A makes Sqrt return NaN rather than throw, so the solution
        ' silently fills with NaN.
        On Error Resume Next

        Dim N As Integer = UBound(Y)
        Dim i As Integer
        Dim i1 As Integer
        Dim k As Integer
        Dim z(N, N) As Double
        Dim s As Double
        Dim l As Integer
        Dim k1 As Integer

        ' Factorises A = L·Lᵀ, keeping L in the lower triangle of z. Only the lower triangle of A
        ' is read.
        For k = 1 To N
            s = 0
            k1 = k - 1
            For i = 1 To k1
                s = s + z(k, i) ^ 2
            Next i
            z(k, k) = Math.Sqrt(A(k, k) - s)
            For i = k + 1 To N
                s = 0
                l = k - 1
                For i1 = 1 To l
                    s = s + z(k, i1) * z(i, i1)
                Next i1
                z(i, k) = (A(i, k) - s) / z(k, k)
            Next i
        Next k
        'Solve : (L*Lt)*x = y
        For k = 1 To N
            ' Forward substitution L·w = Y, with w stored in X so that Y stays untouched.
            s = 0
            l = k - 1
            For i = 1 To l
                s = s + z(k, i) * X(i)
            Next i
            X(k) = (Y(k) - s) / z(k, k)
        Next k
        ' Back substitution Lᵀ·x = w in place, reading z(i, k) as the transposed entry.
        For k = N To 1 Step -1
            s = 0
            l = k + 1
            For i = l To N
                s = s + z(i, k) * X(i)
            Next i
            X(k) = (X(k) - s) / z(k, k)
        Next k
    End Sub


    Public Function Interp(x As Double, x1 As Double, x2 As Double, y1 As Double, y2 As Double) As Double
        ' Coincident x1 and x2 return y1 to avoid dividing by zero. Values outside the range are
        ' extrapolated: x = 1.5 between (1, 10) and (2, 20) gives 15.
        Return If(x1 = x2, y1, y1 + ((x - x1) * (y2 - y1) / (x2 - x1)))
    End Function

    ''' <summary>
    ''' Planar, not bilinear: it uses z11 at (x1, y1), z21 at (x2, y1) and z12 at (x1, y2). Each
    ''' axis adds its own slope, and a degenerate axis is skipped.
    ''' </summary>
    Public Function Interp2(x As Double, y As Double, x1 As Double, x2 As Double, y1 As Double, y2 As Double, z11 As Double, z21 As Double, z12 As Double) As Double
        Dim res As Double = z11
        If x1 <> x2 Then
            res += (x - x1) * (z21 - z11) / (x2 - x1)
        End If
        If y1 <> y2 Then
            res += (y - y1) * (z12 - z11) / (y2 - y1)
        End If
        Return res
    End Function


    ''' <summary>
    ''' Magnus-type saturation pressure in Pa for θ in °C. The default mode switches to the colder
    ''' constant set when θ ≤ 0, while a nonzero bIcaro uses one set throughout. At θ = 0 the result
    ''' is b itself (610.5).
    ''' </summary>
    Public Function PressSat(theta As Double, Optional bIcaro As Byte = 0) As Double
        Dim b, c, d As Double
        If bIcaro = 0 Then
            b = 610.5
            If theta > 0 Then
                c = 17.269
                d = 237.3
            Else
                c = 21.875
                d = 265.5
            End If
        Else
            b = 611.2
            c = 17.62
            d = 243.12
        End If

        Return b * Math.Exp(c * theta / (d + theta))
    End Function


    Public Function UmidAss(press As Double) As Double
        ' Humidity ratio in g/kg at 101325 Pa total pressure. For example 1000 Pa gives 622000 /
        ' 100325 ≈ 6.20.
        Return 622 * press / (101325 - press)
    End Function
    Public Function InvUmidAss(x As Double) As Double
        ' Algebraic inverse of UmidAss, solving x·(101325 − p) = 622·p for p.
        Return 101325 * x / (622 + x)
    End Function


    ''' <summary>
    ''' Inverts the default PressSat. Comparing press with 610.5 picks the same constant set that
    ''' the sign of θ would, and 610.5 itself gives L = 0, so 0 °C.
    ''' </summary>
    Public Function InvPressSat(press As Double) As Double
        Dim b, c, d As Double
        b = 610.5
        If press < 610.5 Then
            c = 21.875
            d = 265.5
        Else
            c = 17.269
            d = 237.3
        End If

        ' Zero pressure returns −265.5, the limit of d·L/(c − L) as L tends to minus infinity.
        If press = 0 Then
            d = 265.5
            Return -d
        Else


            Dim L = Math.Log(press / b)
            Return d * L / (c - L)
        End If

    End Function

    Public Function Modulo(x As Double, y As Double) As Double
        Return Math.Sqrt(x * x + y * y)
    End Function
    Function Media(lst As List(Of Double)) As Double
        ' Null or empty lists average to 0 instead of throwing.
        If lst Is Nothing OrElse Not lst.Any Then Return 0

        Return lst.Average
    End Function

    ' Somma vettoriale
    Public Function SommaCompl(x As ClsCompl, y As ClsCompl) As ClsCompl
        Return New ClsCompl(0, 0) With {.Re = x.Re + y.Re, .Im = x.Im + y.Im}
    End Function

    ' prodotto complesso
    Public Function ProdCompl(x As ClsCompl, y As ClsCompl) As ClsCompl
        Return New ClsCompl(0, 0) With {.Re = x.Re * y.Re - x.Im * y.Im, .Im = x.Re * y.Im + x.Im * y.Re}
    End Function


    ' divisione complessa
    Public Function DivCompl(x As ClsCompl, y As ClsCompl) As ClsCompl
        ' Multiplies by the conjugate of y and divides by y.Modulo() squared, so a zero y gives
        ' NaN or infinite parts.
        Return New ClsCompl(0, 0) With {.Re = (x.Re * y.Re + x.Im * y.Im) / y.Modulo() ^ 2, .Im = (-x.Re * y.Im + x.Im * y.Re) / y.Modulo() ^ 2}
    End Function

    ''' <summary>
    ''' Each entry of the 2×2 product is a row of A times a column of B, summed from two complex
    ''' products.
    ''' </summary>
    Public Function ProdMat(A As ClsMatrCompl, B As ClsMatrCompl) As ClsMatrCompl
        Dim res As New ClsMatrCompl()
        res.Z11.Re = ProdCompl(A.Z11, B.Z11).Re + ProdCompl(A.Z12, B.Z21).Re
        res.Z11.Im = ProdCompl(A.Z11, B.Z11).Im + ProdCompl(A.Z12, B.Z21).Im
        res.Z12.Re = ProdCompl(A.Z11, B.Z12).Re + ProdCompl(A.Z12, B.Z22).Re
        res.Z12.Im = ProdCompl(A.Z11, B.Z12).Im + ProdCompl(A.Z12, B.Z22).Im
        res.Z21.Re = ProdCompl(A.Z21, B.Z11).Re + ProdCompl(A.Z22, B.Z21).Re
        res.Z21.Im = ProdCompl(A.Z21, B.Z11).Im + ProdCompl(A.Z22, B.Z21).Im
        res.Z22.Re = ProdCompl(A.Z21, B.Z12).Re + ProdCompl(A.Z22, B.Z22).Re
        res.Z22.Im = ProdCompl(A.Z21, B.Z12).Im + ProdCompl(A.Z22, B.Z22).Im
        Return res
    End Function

    ''' <summary>
    ''' Blank text gives 0. Commas are read as decimal points under the invariant culture, so "3,5"
    ''' gives 3.5. Thousands separators are not accepted: "1.234,5" fails to parse and yields 0.
    ''' </summary>
    Public Function Val(testo As String) As Double

        If String.IsNullOrWhiteSpace(testo) Then Return 0

        Dim t = testo.Replace(",", ".")
        Dim res As Double = 0
        Double.TryParse(t, NumberStyles.Float,
                        CultureInfo.InvariantCulture, res)

        Return res
    End Function


End Module
