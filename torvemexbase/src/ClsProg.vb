''' <summary>
''' ClsProg: classe generica per gestire un programma di calcolo in codice Zenvozo
''' </summary>
Public MustInherit Class ClsProg
    Private mDescr As String = ""
    Private mAnagr As New ClsAnagr
    ''' <summary>
    ''' Protected so derived classes can assign it without going through the property. Urif, Ulim,
    ''' Udetr, H1Tlim, PeriodoLim and the climate report sections all read Clima, so it has to be
    ''' assigned before any of them is called.
    ''' </summary>
    Protected mClima As ClsClima
    ''' <summary>
    ''' Defaults to code 0, which is the first entry of mTipoIntervDescr.
    ''' </summary>
    Private mTipoInterv As TipoIntervento
    ''' <summary>
    ''' Codes 0 to 5 of mTipoIntervDescr (FrmDatiEdif stores a Byte); only the two the code names.
    ''' </summary>
    Public Enum TipoIntervento As Byte
        Sostituzione = 2
        Esistente = 5
    End Enum
    ''' <summary>
    ''' Indexed by intervention code 0 to 5, so there are six entries. Entry 0 joins three
    ''' descriptions with vbCrLf, so it prints as three lines in one report cell.
    ''' </summary>
    Private ReadOnly mTipoIntervDescr() As String = {"Nuova costruzione" & vbCrLf & "Demolizione e ricostruzione" & vbCrLf & "Ampliamento con nuovo impianto", "Ampliamento con estensione di impianto", "Ristrutturazione importante di 1° livello", "Ristrutturazione importante di 2° livello", "Riqualificazione energetica", "Edificio esistente senza necessità di confronto con i limiti"}
    ''' <summary>
    ''' Printed by ScriviDatiEdif only when BUbonus is True.
    ''' </summary>
    Private mBdetr As Boolean
    ''' <summary>
    ''' Period index from 0 to 3. It selects one of the four labels in a PeriodoLimDescr row, and it
    ''' drives the period column chosen by Urif, Ulim and Udetr. The default of 3 selects the last
    ''' label.
    ''' </summary>
    Private mAnnoLim As Byte = 3
    ''' <summary>
    ''' 1 means private and 0 means public, as ScriviDatiEdif prints it. PeriodoLim also uses this
    ''' value directly as a row index, so only 0 and 1 pick a valid row outside LOMBARDIA.
    ''' </summary>
    Private mDestUsoIsPriv As Byte = 1
    ''' <summary>
    ''' Three rows of four period labels. PeriodoLim picks the row (0 for public, 1 for private, 2
    ''' for LOMBARDIA) and AnnoLim picks the column.
    ''' </summary>
    Public ReadOnly PeriodoLimDescr As New List(Of String()) From {
        New String() {"Dal 01/10/2015 al 31/12/2018", "Dal 01/01/2019 al 31/12/2020", "Dal 01/01/2021 al 02/06/2026", "Dal 03/06/2026"},
        New String() {"Dal 01/10/2015 al 05/10/2020", "Dal 06/10/2020 al 31/12/2020", "Dal 01/01/2021 al 02/06/2026", "Dal 03/06/2026"},
        New String() {"Dal 01/01/2016 al 31/12/2016", "Dal 01/01/2017 al 05/10/2020", "Dal 06/10/2020 al 02/06/2026", "Dal 03/06/2026"}}
    ''' <summary>
    ''' Rows are climate zones A to F, indexed by the zone letter minus "A". The two columns are the
    ''' period index iPer computed by the caller. The same layout holds for every 6x2 table below.
    ''' </summary>
    Private ReadOnly mUrifPar(,) As Double = {{0.45, 0.43}, {0.45, 0.43}, _
                                              {0.38, 0.34}, {0.34, 0.29}, _
                                              {0.3, 0.26}, {0.28, 0.24}}
    Private ReadOnly mUrifCop(,) As Double = {{0.38, 0.35}, {0.38, 0.35}, _
                                              {0.36, 0.33}, {0.3, 0.26}, _
                                              {0.25, 0.22}, {0.23, 0.2}}
    Private ReadOnly mUrifPav(,) As Double = {{0.46, 0.44}, {0.46, 0.44}, _
                                              {0.4, 0.38}, {0.32, 0.29}, _
                                              {0.3, 0.26}, {0.28, 0.24}}
    Private ReadOnly mUrifSer(,) As Double = {{3.2, 3}, {3.2, 3}, _
                                              {2.4, 2.2}, {2, 1.8}, _
                                              {1.8, 1.4}, {1.5, 1.1}}
    ''' <summary>
    ''' Lookup order by orientation index: 0 is Cop, 1 is Par, 2 is Pav, 3 is Ser. A negative
    ''' orientation is mapped to index 2 by the callers.
    ''' </summary>
    Private ReadOnly mUrif()(,) As Double = {mUrifCop, mUrifPar, mUrifPav, mUrifSer}

    Private ReadOnly mUlimPar(,) As Double = {{0.45, 0.4}, {0.45, 0.4}, _
                                              {0.4, 0.36}, {0.36, 0.32}, _
                                              {0.3, 0.28}, {0.28, 0.26}}
    Private ReadOnly mUlimCop(,) As Double = {{0.34, 0.32}, {0.34, 0.32}, _
                                              {0.34, 0.32}, {0.28, 0.26}, _
                                              {0.26, 0.24}, {0.24, 0.22}}
    Private ReadOnly mUlimPav(,) As Double = {{0.48, 0.42}, {0.48, 0.42}, _
                                              {0.42, 0.38}, {0.36, 0.32}, _
                                              {0.31, 0.29}, {0.3, 0.28}}
    Private ReadOnly mUlimSer(,) As Double = {{3.2, 3}, {3.2, 3}, _
                                              {2.4, 2}, {2.1, 1.8}, _
                                              {1.9, 1.4}, {1.7, 1}}
    ''' <summary>
    ''' Same orientation order as mUrif, so the same orient value selects the matching element in
    ''' both.
    ''' </summary>
    Private ReadOnly mUlim()(,) As Double = {mUlimCop, mUlimPar, mUlimPav, mUlimSer}

    Private ReadOnly mUdetrPar(,) As Double = {{0.54, 0.38}, {0.41, 0.38}, _
                                              {0.34, 0.3}, {0.29, 0.26}, _
                                              {0.27, 0.23}, {0.26, 0.22}}
    Private ReadOnly mUdetrCop(,) As Double = {{0.32, 0.27}, {0.32, 0.27}, _
                                              {0.32, 0.27}, {0.26, 0.22}, _
                                              {0.24, 0.2}, {0.23, 0.19}}
    Private ReadOnly mUdetrPav(,) As Double = {{0.6, 0.4}, {0.46, 0.4}, _
                                              {0.4, 0.3}, {0.34, 0.28}, _
                                              {0.3, 0.25}, {0.28, 0.23}}
    Private ReadOnly mUdetrSer(,) As Double = {{3.7, 2.6}, {2.4, 2.6}, _
                                              {2.1, 1.75}, {2, 1.67}, _
                                              {1.8, 1.3}, {1.6, 1}}
    ''' <summary>
    ''' Same orientation order as mUrif and mUlim.
    ''' </summary>
    Private ReadOnly mUdetr()(,) As Double = {mUdetrCop, mUdetrPar, mUdetrPav, mUdetrSer}

    ''' <summary>
    ''' Four rows and six zone columns. H1TlimNuovo picks row 0, 1 or 2 from the shape ratio sv, and
    ''' H1Tlim uses row 3 directly for code 3.
    ''' </summary>
    Private ReadOnly mH1T(,) As Double = {{0.8, 0.8, 0.8, 0.8, 0.75, 0.7}, _
                                          {0.63, 0.63, 0.6, 0.58, 0.55, 0.53}, _
                                          {0.58, 0.58, 0.55, 0.53, 0.5, 0.48}, _
                                          {0.73, 0.73, 0.7, 0.68, 0.65, 0.62}} 'CA, CB, C, D, E, F

    'dal bando: sup_vetrata/sup_lorda
    Private ReadOnly supVlim() As Double = {0.09, 0.14, 0.19, 0.24, 0.28, 0.33, 0.38, _
                                            0.43, 0.47, 0.52, 0.57, 0.62, 0.67, 0.71, _
                                            0.76, 0.81, 0.86, 0.9, 0.95, 1.0}

    'per zona A e B (fino a gradi giorno 1400)
    Private ReadOnly H1TlimAB() As Double = {0.72, 0.82, 0.92, 1.01, 1.1, 1.18, 1.26, 1.34, 1.41, 1.47, _
                                            1.53, 1.59, 1.64, 1.68, 1.72, 1.76, 1.79, 1.82, 1.84, 1.86} '20 valori per 20% di sup_vetrata
    'per zona C (da 1.400, fino a 2.100 gradi giorno)
    Private ReadOnly H1TlimC() As Double = {0.6, 0.64, 0.71, 0.78, 0.85, 0.91, 0.97, 1.03, 1.08, 1.14, _
                                           1.18, 1.23, 1.27, 1.31, 1.35, 1.38, 1.42, 1.44, 1.47, 1.49}
    'per zona D (da 2.100 fino a 3.000 gradi giorno)
    Private ReadOnly H1TlimD() As Double = {0.58, 0.58, 0.59, 0.65, 0.7, 0.75, 0.81, 0.86, 0.9, 0.95, _
                                           0.99, 1.03, 1.07, 1.11, 1.14, 1.18, 1.21, 1.24, 1.26, 1.29}
    'per zona E (da 3.000 fino a 4.000 gradi giorno)
    Private ReadOnly H1TlimE() As Double = {0.55, 0.55, 0.55, 0.55, 0.58, 0.62, 0.66, 0.7, 0.74, 0.78, _
                                           0.82, 0.85, 0.89, 0.92, 0.95, 0.99, 1.02, 1.04, 1.07, 1.1}
    'per zona F (da 4.000 gradi giorno in su)
    Private ReadOnly H1TlimF() As Double = {0.53, 0.53, 0.53, 0.53, 0.53, 0.53, 0.56, 0.6, 0.63, 0.66, _
                                           0.69, 0.72, 0.75, 0.79, 0.82, 0.85, 0.87, 0.9, 0.93, 0.96}

    ''' <summary>
    ''' Maps a zone index to its limit table, so zones A and B share H1TlimAB. Each table has 20
    ''' entries that line up by position with the 20 thresholds in supVlim.
    ''' </summary>
    Private ReadOnly H1TlimZC()() As Double = {H1TlimAB, H1TlimAB, H1TlimC, H1TlimD, H1TlimE, H1TlimF}

    ''' <summary>
    ''' mPsiLim0, mPsiLim1 and mPsiLim2 each hold 11 rows of 6 values. They are exposed together
    ''' only through PsiLim; nothing in this class indexes them.
    ''' </summary>
    Private ReadOnly mPsiLim0(,) As Double = {{0.05, 0.05, 0.04, 0.03, 0.02, 0.02}, {0.03, 0.03, 0.03, 0.02, 0.02, 0.01}, _
                                              {0.44, 0.44, 0.45, 0.46, 0.47, 0.48}, {-0.09, -0.09, -0.09, -0.08, -0.08, -0.07}, _
                                              {0, 0, 0, 0, 0, 0}, {0.21, 0.21, 0.23, 0.25, 0.28, 0.29}, _
                                              {0.06, 0.06, 0.05, 0.05, 0.04, 0.04}, {0.39, 0.39, 0.4, 0.42, 0.42, 0.43}, _
                                              {0.22, 0.22, 0.23, 0.24, 0.25, 0.26}, {0.35, 0.35, 0.36, 0.38, 0.39, 0.39}, _
                                              {0.99, 0.99, 1.0, 1.05, 1.06, 1.08}}
    Private ReadOnly mPsiLim1(,) As Double = {{0.1, 0.1, 0.08, 0.06, 0.05, 0.04}, {0.46, 0.46, 0.48, 0.49, 0.49, 0.49}, _
                                              {0.47, 0.47, 0.49, 0.51, 0.52, 0.53}, {-0.28, -0.28, -0.27, -0.25, -0.24, -0.23}, _
                                              {0.06, 0.06, 0.07, 0.07, 0.07, 0.08}, {-0.29, -0.29, -0.28, -0.25, -0.24, -0.23}, _
                                              {0.28, 0.28, 0.25, 0.23, 0.22, 0.2}, {0.32, 0.32, 0.32, 0.32, 0.32, 0.32}, _
                                              {0.09, 0.09, 0.09, 0.09, 0.09, 0.09}, {0.15, 0.15, 0.13, 0.15, 0.16, 0.14}, _
                                              {1.17, 1.17, 1.19, 1.21, 1.21, 1.22}}
    Private ReadOnly mPsiLim2(,) As Double = {{0.85, 0.85, 0.85, 0.85, 0.85, 0.85}, {0.58, 0.58, 0.58, 0.58, 0.58, 0.58}, _
                                              {0.53, 0.53, 0.53, 0.53, 0.53, 0.53}, {0.18, 0.18, 0.18, 0.18, 0.18, 0.18}, _
                                              {0, 0, 0, 0, 0, 0}, {-0.1, -0.1, -0.1, -0.1, -0.1, -0.1}, _
                                              {0.54, 0.54, 0.54, 0.54, 0.54, 0.54}, {0.43, 0.43, 0.44, 0.45, 0.45, 0.46}, _
                                              {0.19, 0.19, 0.2, 0.2, 0.21, 0.21}, {0.41, 0.41, 0.42, 0.42, 0.43, 0.43}, _
                                              {1.14, 1.14, 1.14, 1.13, 1.11, 1.11}}
    'Riferite a : 180 gradi giorno <= GG < 2601
    Public ReadOnly PsiLim()(,) As Double = {mPsiLim0, mPsiLim1, mPsiLim2}

    ''' <summary>
    ''' ScriviClimaInt reads its arrays with month indexes 1 to 12, so it must be assigned before
    ''' that method runs.
    ''' </summary>
    Public CondInt As ClsCondSup
    Public ApplCol As Color

    Public Property Descr() As String
        Get
            Return mDescr
        End Get
        Set(ByVal Value As String)
            mDescr = Value
        End Set
    End Property

    Public Property Anagr() As ClsAnagr
        Get
            Return mAnagr
        End Get
        Set(ByVal Value As ClsAnagr)
            mAnagr = Value
        End Set
    End Property

    ''' <summary>
    ''' Overridable so a derived class can react when the climate object is replaced.
    ''' </summary>
    Public Overridable Property Clima() As ClsClima
        Get
            Return mClima
        End Get
        Set(ByVal Value As ClsClima)
            mClima = Value
        End Set
    End Property

    ''' <summary>
    ''' Overridable so derived classes can hook the change of intervention code.
    ''' </summary>
    Public Overridable Property TipoInterv() As TipoIntervento
        Get
            Return mTipoInterv
        End Get
        Set(value As TipoIntervento)
            mTipoInterv = value
        End Set
    End Property

    Public Property Bdetr() As Boolean
        Get
            Return mBdetr
        End Get
        Set(value As Boolean)
            mBdetr = value
        End Set
    End Property

    ''' <summary>
    ''' Mod 10 keeps the last decimal digit of the code, which for codes 0 to 5 is the code itself.
    ''' The property is True for codes 0, 1 and 2 (for example Sostituzione), and False from 3
    ''' upward.
    ''' </summary>
    Public ReadOnly Property BUrif() As Boolean
        Get
            Return TipoInterv Mod 10 <= 2
        End Get
    End Property

    ''' <summary>
    ''' Code 3 is always True, while code 4 is True only while AnnoLim is 0, 1 or 2. For example,
    ''' code 4 with the default AnnoLim of 3 gives False.
    ''' </summary>
    Public Overridable ReadOnly Property BUlim() As Boolean
        Get
            Select Case TipoInterv Mod 10
                Case 3
                    Return True
                Case 4
                    Return AnnoLim < 3
                Case Else
                    Return False
            End Select
        End Get
    End Property

    ''' <summary>
    ''' True only for code 3 in the last period. This is exactly the case where H1Tlim returns 0
    ''' instead of the row-3 limit.
    ''' </summary>
    Public ReadOnly Property BUpt() As Boolean
        Get
            Return (TipoInterv Mod 10 = 3 AndAlso AnnoLim = 3)
        End Get
    End Property

    ''' <summary>
    ''' Requires a private use and a code from 2 to 4. ScriviDatiEdif prints the Bdetr row only when
    ''' this is True.
    ''' </summary>
    Public ReadOnly Property BUbonus() As Boolean
        Get
            Dim ultimaCifra As Integer = TipoInterv Mod 10
            Return (DestUsoIsPriv = 1 AndAlso ultimaCifra >= 2 AndAlso ultimaCifra <= 4)
        End Get
    End Property

    ''' <summary>
    ''' Must stay between 0 and 3, because ScriviDatiEdif uses it to index the four-label array
    ''' returned by PeriodoLim.
    ''' </summary>
    Public Overridable Property AnnoLim() As Byte
        Get
            Return mAnnoLim
        End Get
        Set(value As Byte)
            mAnnoLim = value
        End Set
    End Property

    ''' <summary>
    ''' Besides meaning public or private, this value is the row index PeriodoLim uses outside
    ''' LOMBARDIA.
    ''' </summary>
    Public Property DestUsoIsPriv() As Byte
        Get
            Return mDestUsoIsPriv
        End Get
        Set(value As Byte)
            mDestUsoIsPriv = value
        End Set
    End Property

    Public Function TipoIntervDescr(ByVal index As Integer) As String
        ' Any index outside 0 to 5 yields an empty description instead of an exception.
        If index < 0 OrElse index > mTipoIntervDescr.Count - 1 Then Return ""
        Return mTipoIntervDescr(index)
    End Function

    Public Function PeriodoLim() As String()
        ' LOMBARDIA always gets row 2 whatever the use. Any other region gets row 0 for public or
        ' row 1 for private use.
        Return PeriodoLimDescr.Item(If(Clima.Regione <> "LOMBARDIA", DestUsoIsPriv, 2))
    End Function

    ''' <summary>
    ''' Always reads the second period column, regardless of AnnoLim or region.
    ''' </summary>
    Public Overloads Function Uclass(ByVal orient As Integer) As Double
        Dim iOrient As Integer = If(orient < 0, 2, orient)
        ' Asc takes the first character of the zone letter. Math.Max clamps anything below "A" to
        ' 0, so for example zone "E" gives 4, and with orient 1 the result is mUrifPar(4, 1) =
        ' 0.26.
        Dim iZC As Integer = Math.Max(0, Asc(Clima.ZC) - Asc("A"))
        Return mUrif(iOrient)(iZC, 1)
    End Function

    Public Overloads Overridable Function Urif(ByVal orient As Integer) As Double
        Dim iOrient As Integer = If(orient < 0, 2, orient)
        Dim iZC As Integer = Math.Max(0, Asc(Clima.ZC) - Asc("A"))
        ' Column 1 is chosen for LOMBARDIA, for private use from AnnoLim 2, or for public use from
        ' AnnoLim 1. Example: zone D, orient 0, private, AnnoLim 2 gives mUrifCop(3, 1) = 0.26,
        ' while private with AnnoLim 1 falls back to column 0.
        Dim iPer As Integer = If(Clima.Regione = "LOMBARDIA" OrElse _
                                 (DestUsoIsPriv = 1 AndAlso AnnoLim > 1) OrElse _
                                 (DestUsoIsPriv = 0 AndAlso AnnoLim > 0), 1, 0) 'nel bando, per l'uso pubblico: 0=t<2017; 1=t>=2017
        Return mUrif(iOrient)(iZC, iPer)
    End Function

    Public Overloads Overridable Function Ulim(ByVal orient As Integer) As Double
        Dim iOrient As Integer = If(orient < 0, 2, orient)
        Dim iZC As Integer = Math.Max(0, Asc(Clima.ZC) - Asc("A"))
        ' The later column applies for LOMBARDIA or from AnnoLim 2 upward.
        Dim iPer As Integer = If(Clima.Regione = "LOMBARDIA" OrElse AnnoLim > 1, 1, 0)
        ' The overrides test orient itself rather than iOrient, so a negative orient never reaches
        ' them.
        If orient = 3 Then
            'regolamenti ulteriori
            If Clima.ZC = "F" AndAlso AnnoLim = 3 Then Return 1.1
            ' Applies to LOMBARDIA in zones E and F (iZC above 3) with AnnoLim 0. The first-period
            ' value is lowered by 0.1, so zone E gives 1.9 - 0.1 = 1.8.
            If Clima.Regione = "LOMBARDIA" AndAlso iZC > 3 AndAlso AnnoLim = 0 Then Return mUlim(iOrient)(iZC, 0) - 0.1
        End If
        Return mUlim(iOrient)(iZC, iPer)
    End Function

    Public Overloads Overridable Function Udetr(ByVal orient As Integer) As Double
        Dim iOrient As Integer = If(orient < 0, 2, orient)
        Dim iZC As Integer = Math.Max(0, Asc(Clima.ZC) - Asc("A"))
        ' LOMBARDIA switches to column 1 only from AnnoLim 2, and every other region from AnnoLim
        ' 1. Example: outside LOMBARDIA, zone C, orient 1, AnnoLim 1 gives mUdetrPar(2, 1) = 0.3.
        Dim iPer As Integer = If((Clima.Regione = "LOMBARDIA" AndAlso AnnoLim > 1) OrElse _
                                 (Clima.Regione <> "LOMBARDIA" AndAlso AnnoLim > 0), 1, 0)
        Return mUdetr(iOrient)(iZC, iPer)
    End Function

    Private Function H1TlimNuovo(ByVal sv As Double) As Double
        ' Unlike the other lookups, this index is not clamped with Math.Max.
        Dim iZC As Integer = Asc(Clima.ZC) - Asc("A") 'CA, CB, C, D, E, F
        ' Shape-ratio bands: below 0.4 is row 0, from 0.4 up to but not including 0.7 is row 1,
        ' and 0.7 or more is row 2. Example: sv 0.5 in zone E gives mH1T(1, 4) = 0.55.
        Dim iSV As Integer = If(sv < 0.4, 0, If(sv < 0.7, 1, 2))
        Return mH1T(iSV, iZC)
    End Function

    Public Function H1Tlim(ByVal sv As Double) As Double
        ' Codes 0 and 1 use the shape-ratio table with no zone check. Code 2 uses the
        ' glazing-ratio tables in the last period and the shape-ratio table otherwise. Code 3 uses
        ' row 3 except in the last period. Every other case falls through and returns 0.
        Select Case TipoInterv Mod 10
            Case 0, 1
                Return H1TlimNuovo(sv)
            Case Else
                Dim iZC As Integer = Asc(Clima.ZC) - Asc("A") 'A, B, C, D, E, F
                ' For codes 2 and up, a zone letter before "A" yields a limit of 0.
                If iZC < 0 Then Return 0
                Select Case TipoInterv Mod 10
                    Case 2
                        If AnnoLim = 3 Then
                            ' Finds the first supVlim threshold that is at least sv. When no
                            ' threshold qualifies, FindIndex returns -1 and Math.Max turns it into
                            ' index 0. Example: sv 0.25 first meets 0.28 at index 4, so zone D
                            ' gives H1TlimD(4) = 0.7.
                            Dim iSupV As Integer = Math.Max(0, Array.FindIndex(supVlim, Function(v) sv <= v))
                            Return H1TlimZC(iZC)(iSupV)
                        End If
                        Return H1TlimNuovo(sv)
                    Case 3
                        ' Code 3 in the last period is not handled here and ends at Return 0,
                        ' matching the case where BUpt is True.
                        If AnnoLim <> 3 Then Return mH1T(3, iZC)
                End Select
        End Select
        Return 0
    End Function

    Public Function AsolLim(ByVal destUso As Boolean) As Double
        ' A True argument gives 0.03 and a False argument gives 0.04.
        Return If(destUso, 0.03, 0.04)
    End Function

    Public Overridable Sub Apri(ByVal cnn As OleDb.OleDbConnection)
        ' Only the first row of the prog table is read, and it is passed to the IDataReader
        ' overload. Because that overload is Overridable, derived classes can add their own fields
        ' there.
        Using OLEDBcmd As New OleDb.OleDbCommand("SELECT * FROM prog", cnn)
            Using OLEDBdr As OleDb.OleDbDataReader = OLEDBcmd.ExecuteReader
                OLEDBdr.Read()
                Apri(OLEDBdr)
                OLEDBdr.Close()
            End Using
        End Using
    End Sub
    Public Overridable Sub Apri(ByVal DR As IDataReader)
        'controllo l'esistenza dei campi
        Dim names As HashSet(Of String) = Enumerable.Range(0, DR.FieldCount).Select(Function(i) DR.GetName(i)).ToHashSet(StringComparer.OrdinalIgnoreCase)
        If names.Contains("descr") Then Descr = DR("descr").ToString
        ' tipoProg and Bdetr are loaded only as a pair, so if either column is missing both
        ' properties keep their values.
        If names.Contains("tipoProg") AndAlso names.Contains("Bdetr") Then
            ' The Object from the reader is converted implicitly to the enum, and then to Byte for
            ' DestUsoIsPriv and AnnoLim below.
            TipoInterv = DR("tipoProg")
            ' Convert.ToBoolean accepts a stored Boolean or a numeric value, where any non-zero
            ' number becomes True.
            Bdetr = Convert.ToBoolean(DR("Bdetr"))
        End If
        ' destUso and annoLim are likewise loaded only together.
        If names.Contains("destUso") AndAlso names.Contains("annoLim") Then
            DestUsoIsPriv = DR("destUso")
            AnnoLim = DR("annoLim")
        End If
    End Sub

    ''' <summary>
    ''' Returns a new climate object without storing it in mClima, so the caller has to assign it.
    ''' Both branches set IndNorma to -1.
    ''' </summary>
    Public Overridable Function CreaClima(ByVal bOra As Boolean) As ClsClima
        Dim cli As ClsClima
        If bOra Then
            cli = New ClsClimaOra With {.IndNorma = -1} 'modifica: senza questo valore viene utilizzato quello del registro
        Else
            cli = New ClsClima With {.IndNorma = -1}
        End If
        Return cli
    End Function

    ''' <summary>
    ''' The base implementation does nothing; derived classes that load walls override it. The same
    ''' holds for ApriFinestre, ApriPonti and Salva.
    ''' </summary>
    Public Overridable Sub ApriPareti(ByVal cnn As OleDb.OleDbConnection)

    End Sub

    Public Overridable Sub ApriFinestre(ByVal cnn As OleDb.OleDbConnection)

    End Sub

    Public Overridable Sub ApriPonti(ByVal cnn As OleDb.OleDbConnection)

    End Sub

    ''' <summary>
    ''' Each derived class must supply its own form handling; the form is passed ByRef.
    ''' </summary>
    Public MustOverride Sub ColForm(ByRef frm As Form)

    Public Overridable Sub Salva(ByVal cnn As OleDb.OleDbConnection)

    End Sub

    ''' <summary>
    ''' Derived classes must provide loading from both an OleDb and an SQLite connection, each
    ''' returning the loaded ClsProg.
    ''' </summary>
    Public MustOverride Function ApriAsync(ByVal cnn As OleDb.OleDbConnection) As Task(Of ClsProg)

    Public MustOverride Function ApriAsync(ByVal cnn As SQLite.SQLiteConnection) As Task(Of ClsProg)

    Public MustOverride Function SalvaAsync(ByVal cnn As OleDb.OleDbConnection) As Task

    ''' <summary>
    ''' Each derived class builds its own report document. The Scrivi... methods below fill
    ''' individual sections of it.
    ''' </summary>
    Public MustOverride Function CreaDoc() As MigraDoc.DocumentObjectModel.Document


    Public Overridable Sub DefinisciStili(ByVal sec As MigraDoc.DocumentObjectModel.Section)
        sec.PageSetup.TopMargin = "2.5cm"
        sec.PageSetup.BottomMargin = "2cm"
        sec.PageSetup.RightMargin = "2cm"
        sec.PageSetup.LeftMargin = "2cm"
        ' Styles belong to the Document, not to the Section. Calling this for another section of
        ' the same document therefore overwrites the same styles rather than creating separate
        ' ones.
        Dim nor As MigraDoc.DocumentObjectModel.Style = sec.Document.Styles("Normal")
        nor.Font.Name = "Arial"
        nor.Font.Size = 10
        nor.Font.Color = MigraDoc.DocumentObjectModel.Colors.Black
        nor.ParagraphFormat.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Justify
        nor.Font.Subscript = False
        nor.ParagraphFormat.LineSpacingRule = MigraDoc.DocumentObjectModel.LineSpacingRule.Single

        'stile di I livello
        Dim stileHead1 As MigraDoc.DocumentObjectModel.Style = sec.Document.Styles("Heading1")
        stileHead1.Font.Size = 14
        stileHead1.Font.Bold = True
        stileHead1.ParagraphFormat.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        stileHead1.ParagraphFormat.SpaceAfter = 6
        stileHead1.ParagraphFormat.SpaceBefore = 6

        'stile di II livello
        Dim stileHead2 As MigraDoc.DocumentObjectModel.Style = sec.Document.Styles("Heading2")
        stileHead2.Font.Size = 13
        stileHead2.Font.Bold = True
        stileHead2.ParagraphFormat.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Justify

        'stile di III livello
        Dim stileHead3 As MigraDoc.DocumentObjectModel.Style = sec.Document.Styles("Heading3")
        stileHead3.Font.Size = 12
        stileHead3.Font.Bold = True
        stileHead3.ParagraphFormat.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Justify

        'stile di IV livello
        Dim stileHead4 As MigraDoc.DocumentObjectModel.Style = sec.Document.Styles("Heading4")
        stileHead4.Font.Name = "Arial"
        stileHead4.Font.Size = 11
        stileHead4.Font.Bold = True
        stileHead4.ParagraphFormat.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Justify

        'a ciascuna sezione aggiungo il piè di pagina
        sec.Document.Styles("Footer").ParagraphFormat.AddTabStop("8cm", MigraDoc.DocumentObjectModel.TabAlignment.Center)
    End Sub

    Public Overridable Sub DefinisciFooter(ByVal sec As MigraDoc.DocumentObjectModel.Section)
        'definizione del footer
        sec.Footers.Primary.AddParagraph(String.Format("Calcoli eseguiti con il software {0} {1}.{2}.{3}", UCase(My.Application.Info.ProductName), My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build))
    End Sub

    Public Overridable Sub ScriviDatiProg(ByVal sec As MigraDoc.DocumentObjectModel.Section)
        Dim tab As MigraDoc.DocumentObjectModel.Tables.Table

        sec.AddParagraph()
        sec.AddParagraph("DATI DI PROGETTO", "Heading2")
        ' The template is cloned so the shared Table2 is not modified. LastTable then returns the
        ' copy just added to the section.
        sec.Add(ZenvozoRtfRep.Table2.Clone) 'assegno la tabella a 2 colonne
        tab = sec.LastTable
        tab.Columns(1).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        'creo le 7 righe
        For i As Integer = 0 To 6
            tab.AddRow()
        Next i
        'riempio la prima colonna
        tab(0, 0).AddParagraph("Nome del progetto")
        tab(1, 0).AddParagraph("Committente")
        tab(2, 0).AddParagraph("Indirizzo")
        tab(3, 0).AddParagraph("Telefono")
        tab(4, 0).AddParagraph("E-mail")
        tab(5, 0).AddParagraph("Calcolo eseguito da")
        tab(6, 0).AddParagraph("Commento")
        'riempio la colonna 2
        tab(0, 1).AddParagraph(Descr)
        ' Anagr must not be Nothing here. It is created with the object, but the setter can
        ' replace it.
        tab(1, 1).AddParagraph(Anagr.committente)
        tab(2, 1).AddParagraph(Anagr.indirizzo)
        tab(3, 1).AddParagraph(Anagr.telefono)
        tab(4, 1).AddParagraph(Anagr.email)
        tab(5, 1).AddParagraph(Anagr.esecutore)
        tab(6, 1).AddParagraph(Anagr.commento)

        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub

    Public Overridable Sub ScriviLegenda(ByVal sec As MigraDoc.DocumentObjectModel.Section)
        Dim tLeg As DataTable = ZenvozoIO.dsZenvozo.Tables("legenda")
        Dim i As Integer

        sec.AddParagraph("ELENCO DEI SIMBOLI", "Heading2")

        'apro la tabella
        Dim tab As MigraDoc.DocumentObjectModel.Tables.Table = sec.AddTable

        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        ' Three columns: the quantity name with grey shading, then the centred symbol, then the
        ' centred unit.
        tab.AddColumn("10cm").Shading.Color = ZenvozoRtfRep.lightGray
        tab.AddColumn("3.5cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        tab.AddColumn("3.5cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        tab.AddRow()
        tab.Rows(0).Shading.Color = ZenvozoRtfRep.lightGray
        tab.Rows(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        ' The header takes its text from columns 1 to 3 of the legenda table, which skips column
        ' 0.
        For i = 0 To 2
            tab.Rows(0).Cells(i).AddParagraph(tLeg.Columns(i + 1).ColumnName)
        Next i
        ' i tracks the report row being filled; row 0 is the header, so the first data row is 1.
        i = 0
        ' Keeps the legend rows whose Software field contains the upper-cased product name,
        ' ordered by ID. The name is inserted directly into the LIKE filter text.
        For Each RD As DataRow In tLeg.Select(String.Format("Software LIKE '%{0}%'", My.Application.Info.ProductName.ToUpper), "ID ASC")
            tab.AddRow()
            i += 1 '1
            ' A row with an empty or null Grandezza becomes a spacer row with no borders and no
            ' shading, and its cells stay empty.
            If IsDBNull(RD("Grandezza")) OrElse String.IsNullOrWhiteSpace(RD("Grandezza").ToString) Then
                tab.Rows(i).Borders.Width = 0
                tab.Rows(i).Shading.Color = MigraDoc.DocumentObjectModel.Colors.Transparent
            Else
                ' Colore is parsed with the MigraDoc Color parser and applied to the symbol
                ' paragraph only.
                Dim col As MigraDoc.DocumentObjectModel.Color = MigraDoc.DocumentObjectModel.Color.Parse(RD("Colore").ToString)
                'nome della grandezza
                tab(i, 0).AddParagraph(RD("Grandezza").ToString)
                'simbolo della grandezza
                Dim par As MigraDoc.DocumentObjectModel.Paragraph = tab(i, 1).AddParagraph
                ZenvozoRtfRep.FT(par, RD("Simbolo").ToString, RD("Font").ToString)
                ' The Pedice text is appended to the same paragraph as the symbol, using the "ped"
                ' format key.
                ZenvozoRtfRep.FT(par, RD("Pedice").ToString, "ped")
                par.Format.Font.Color = col
                'unità di misura
                tab(i, 2).AddParagraph(RD("Unità di misura").ToString)
            End If
        Next RD

        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub

    Public Overridable Sub ScriviClima(ByVal sec As MigraDoc.DocumentObjectModel.Section)
        Dim tLeg As DataTable = ZenvozoIO.dsZenvozo.Tables("legenda")

        sec.AddParagraph("DATI CLIMATICI ESTERNI", "Heading2")

        'apro la tabella
        Dim tab As MigraDoc.DocumentObjectModel.Tables.Table = sec.AddTable

        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        tab.AddColumn("10cm").Shading.Color = ZenvozoRtfRep.lightGray
        tab.AddColumn("7cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center

        ' Clima must be assigned before this method runs; every row below reads its fields.
        With Clima

            'stampo la provincia
            Dim riga As MigraDoc.DocumentObjectModel.Tables.Row = tab.AddRow
            riga(0).AddParagraph("Provincia di appartenenza")
            riga(1).AddParagraph(.Sigla & " - " & StrConv(.Prov, VbStrConv.ProperCase))

            'stampo il comune
            riga = tab.AddRow
            riga(0).AddParagraph("Comune di")
            riga(1).AddParagraph(.Comune)

            'stampo la provincia di riferimento
            riga = tab.AddRow
            riga(0).AddParagraph("Provincia di riferimento per il calcolo dei dati climatici")
            riga(1).AddParagraph(.SiglaRif)

            'stampo latitudine
            riga = tab.AddRow
            riga(0).AddParagraph("Latitudine")
            riga(1).AddParagraph(.LatGr.ToString & "° " & .LatMin.ToString & "'")

            'stampo longitudine
            riga = tab.AddRow
            riga(0).AddParagraph("Longitudine")
            riga(1).AddParagraph(.LongGr.ToString & "° " & .LongMin.ToString & "'")

            'stampo l'altitudine s.l.m.
            riga = tab.AddRow
            riga(0).AddParagraph("Altitudine s.l.m. [m]")
            riga(1).AddParagraph(.Alt.ToString)

            'stampo la temperatura di progetto
            riga = tab.AddRow
            riga(0).AddParagraph("Temperatura di progetto [°C]")
            riga(1).AddParagraph(.Tprog.ToString("0.0"))

            'stampo la temperatura media annuale
            riga = tab.AddRow
            riga(0).AddParagraph("Temperatura media annuale [°C]")
            riga(1).AddParagraph(.Tme.ToString("0.0"))

            'stampo la temperatura media della stagione di riscaldamento
            riga = tab.AddRow
            riga(0).AddParagraph("Temperatura media stagione di riscaldamento [°C]")
            riga(1).AddParagraph(.TmeRisc.ToString("0.0"))

            'stampo la norma utilizzata
            riga = tab.AddRow
            riga(0).AddParagraph("Fonte dei dati climatici")
            ' IndNorma 1 selects the first label, and any other value selects the second.
            riga(1).AddParagraph(If(Clima.IndNorma = 1, "UNI 10349:2016", "UNI 10349:1994"))

            'stampo i gradi-giorno
            riga = tab.AddRow
            riga(0).AddParagraph("Gradi giorno")
            riga(1).AddParagraph(.GG.ToString("0"))
            'stampo la fonte dei gg
            If Clima.IndNorma = 1 Then
                riga = tab.AddRow
                riga(0).AddParagraph("Fonte dei gradi giorno")
                riga(1).AddParagraph(If(Clima.IndGG = 1, "UNI 10349:2016", "DPR 412/93"))
            End If
            'stampo la zona climatica
            riga = tab.AddRow
            riga(0).AddParagraph("Zona climatica")
            riga(1).AddParagraph(.ZC)

            'stampo la densità dell'aria
            riga = tab.AddRow
            riga(0).AddParagraph("Densità dell'aria [kg/m³]")
            riga(1).AddParagraph(.RhoA.ToString("0.000"))

            'stampo la durata della stagione di riscaldamento
            riga = tab.AddRow
            riga(0).AddParagraph("Durata della stagione di riscaldamento [giorni]")
            riga(1).AddParagraph(.Drisc.ToString)

            'stampo l'irradianza media del mese di massima insolazione
            riga = tab.AddRow
            riga(0).AddParagraph("Irradianza media del mese di massima insolazione [W/m²]")
            riga(1).AddParagraph(.Ims.ToString("0.0"))

            'stampo la velocità del vento media annuale
            riga = tab.AddRow
            riga(0).AddParagraph("Velocità del vento media annuale [m/s]")
            riga(1).AddParagraph(.VventM.ToString("0.0"))

        End With

    End Sub

    Public Overridable Sub ScriviClimaInt(ByVal sec As MigraDoc.DocumentObjectModel.Section)
        'calcolo i dati climatici interni
        Dim LegVD As DataView = ZenvozoIO.dsZenvozo.Tables("legenda").DefaultView
        ' IDs from 1 to 11 excluding 3 leave ten legend rows. They line up with the ten data
        ' columns created below.
        LegVD.RowFilter = "ID>0 AND ID<12 AND ID<>3"
        LegVD.Sort = "ID asc"

        Dim fattT80 As Boolean

        sec.AddParagraph("DATI CLIMATICI INTERNI", "Heading2")

        Dim tab As MigraDoc.DocumentObjectModel.Tables.Table = sec.AddTable

        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        tab.AddColumn("10cm").Shading.Color = ZenvozoRtfRep.lightGray
        tab.AddColumn("7cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center

        'riporto il mese critico e la resistenza minima

        Dim riga As MigraDoc.DocumentObjectModel.Tables.Row = tab.AddRow
        riga(0).AddParagraph("Mese critico per la condensa")
        ' ZenvozoUtil.Mese turns the critical-month index stored in CondInt into the text printed
        ' here.
        riga(1).AddParagraph(ZenvozoUtil.Mese(CondInt.IndMese100))

        riga = tab.AddRow
        riga(0).AddParagraph("Resistenza minima per evitare condensa [m²K/W]")
        ' The minimum resistance prints as "---" when it is negative or when no critical month is
        ' set (index 0). Otherwise it prints with three decimals.
        riga(1).AddParagraph(If(CondInt.ResMin100 < 0 Or CondInt.IndMese100 = 0, "---", CondInt.ResMin100.ToString("0.000")))

        riga = tab.AddRow
        riga(0).AddParagraph("Mese critico per il rischio muffa")
        riga(1).AddParagraph(ZenvozoUtil.Mese(CondInt.IndMese80))

        riga = tab.AddRow
        riga(0).AddParagraph("Resistenza minima per evitare rischio muffa [m²K/W]")
        riga(1).AddParagraph(If(CondInt.ResMin80 < 0 Or CondInt.IndMese80 = 0, "---", CondInt.ResMin80.ToString("0.000")))

        sec.AddParagraph()

        'creo una nuova tabella con le colonne che riportano le temperature e le umidità di ogni mese dell'anno
        tab = sec.AddTable

        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        tab.AddColumn("2cm").Shading.Color = ZenvozoRtfRep.lightGray
        ' One 2 cm month column is followed by ten 1.5 cm value columns, which match the ten
        ' filtered legend rows.
        For i As Integer = 1 To 10
            tab.AddColumn("1.5cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
        Next i

        'aggiungo la prima riga
        riga = tab.AddRow
        riga.Shading.Color = ZenvozoRtfRep.lightGray
        riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        For i As Integer = 1 To 10
            Dim par As MigraDoc.DocumentObjectModel.Paragraph = riga(i).AddParagraph
            ' Header cell i uses legend row i - 1, because the view is zero-based and column 0
            ' holds the month.
            ZenvozoRtfRep.FT(par, LegVD(i - 1)("Simbolo").ToString, LegVD(i - 1)("Font").ToString)
            ZenvozoRtfRep.FT(par, LegVD(i - 1)("Pedice").ToString, "ped")
            ZenvozoRtfRep.T(par, vbCrLf & "[" & LegVD(i - 1)("Unità di misura").ToString & "]")
        Next i

        'riempio le altre righe
        For i As Integer = 1 To 12
            riga = tab.AddRow
            riga(0).AddParagraph(ZenvozoUtil.Mese(i))
            riga(1).AddParagraph(Clima.Mesi(i).Te.ToString("0.0"))
            riga(2).AddParagraph(Clima.Mesi(i).Press.ToString("0"))
            riga(3).AddParagraph(CondInt.Ti(i).ToString("0.0"))
            riga(4).AddParagraph(CondInt.Urel(i).ToString("0"))
            ' URi is multiplied by 100 for display, so a value of 0.65 prints as 65.0.
            riga(5).AddParagraph((100 * CondInt.URi(i)).ToString("0.0"))
            riga(6).AddParagraph(CondInt.Psat80(i).ToString("0"))
            riga(7).AddParagraph(CondInt.TsupMin80(i).ToString("0.0"))
            riga(8).AddParagraph(CondInt.TsupMin100(i).ToString("0.0"))
            ' Only temperature factors strictly between -1000 and 1000 are printed; any other
            ' value shows as "-".
            If CondInt.FattTemp80(i) > -1000 And CondInt.FattTemp80(i) < 1000 Then
                Dim par As MigraDoc.DocumentObjectModel.Paragraph = riga(9).AddParagraph(CondInt.FattTemp80(i).ToString("0.000"))
                'verifico se vi sono problemi con l'umidità
                If CondInt.FattTemp80(i) >= 1 Then
                    ZenvozoRtfRep.T(par, "*")
                    fattT80 = True 'per riportare la nota
                End If
            Else
                riga(9).AddParagraph("-")
            End If
            If CondInt.FattTemp100(i) > -1000 And CondInt.FattTemp100(i) < 1000 Then
                Dim par As MigraDoc.DocumentObjectModel.Paragraph = riga(10).AddParagraph(CondInt.FattTemp100(i).ToString("0.000"))
                'verifico se vi sono problemi con l'umidità
                If CondInt.FattTemp100(i) >= 1 Then
                    ZenvozoRtfRep.T(par, "*")
                    ' The 100 column sets the same flag as the 80 column, so the note appears if
                    ' either column has a factor of 1 or more.
                    fattT80 = True 'per riportare la nota
                End If
            Else
                riga(10).AddParagraph("-")
            End If
        Next i

        'riporto la nota sotto la tabella
        If fattT80 Then
            sec.AddParagraph("*La combinazione dei valori di temperatura e umidità porta ad un fattore di temperatura maggiore di 1. Pertanto, non è possibile risolvere il problema del rischio di formazione di muffa attraverso il solo isolamento termico della stratigrafia, ma occorre agire sull'umidità degli ambienti interni attraverso una corretta progettazione dei ricambi d'aria.")
            sec.AddParagraph("In questo caso il calcolo è condotto con le condizioni climatiche del secondo mese più critico (con fattore di temperatura minore di 1). Consigliamo di porre attenzione alla ventilazione dei locali interni.")
        End If

        sec.AddParagraph()
        sec.AddPageBreak()
    End Sub

    Public Overridable Sub ScriviDatiEdif(ByVal sec As MigraDoc.DocumentObjectModel.Section)

        sec.AddParagraph()
        sec.AddParagraph("DATI DELL'EDIFICIO", "Heading2")
        sec.Add(ZenvozoRtfRep.Table2.Clone) 'assegno la tabella a 2 colonne
        Dim tab As MigraDoc.DocumentObjectModel.Tables.Table = sec.LastTable

        'prima riga - Applicazione
        Dim riga As MigraDoc.DocumentObjectModel.Tables.Row = tab.AddRow
        riga(0).AddParagraph("Ambito di applicazione")
        ' The description is chosen by the last digit of the code, so codes 0 to 5 each print
        ' their own text.
        riga(1).AddParagraph(TipoIntervDescr(TipoInterv Mod 10))

        'seconda riga - Detrazioni fiscali
        If BUbonus Then
            riga = tab.AddRow
            riga(0).AddParagraph("Detrazioni fiscali")
            riga(1).AddParagraph(If(Bdetr, "Sì", "No"))
        End If

        'terza riga - Destinazione d'uso - Varia in destinazione del fabbricato (privato - pubblico)
        riga = tab.AddRow
        riga(0).AddParagraph("Destinazione d'uso")
        riga(1).AddParagraph(If(DestUsoIsPriv = 1, "Privato", "Pubblico"))

        'quarta riga - Zona climatica
        riga = tab.AddRow
        riga(0).AddParagraph("Zona climatica")
        riga(1).AddParagraph(Clima.ZC)

        'quinta riga - Data di richiesta titolo abilitativo
        If TipoInterv <> TipoIntervento.Esistente Then
            riga = tab.AddRow
            riga(0).AddParagraph("Data di richiesta titolo abilitativo")
            riga(1).AddParagraph(PeriodoLim()(AnnoLim))
        End If

    End Sub

End Class
