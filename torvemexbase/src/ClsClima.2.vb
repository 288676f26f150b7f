' Keeps the climate data of one location and all values derived from it. A province code (Sigla),
' a municipality ID or an Istat code selects rows in the reference climate database, and the Sel*
' routines copy monthly temperatures, pressures, irradiation and reference constants into shared
' fields. The Calc* chain then corrects these for altitude and latitude and rebuilds hourly
' temperatures, temperature bins, heating-day counts and shading factors. Property setters start
' these chains themselves, so the order of assignments matters. Apri restores a saved selection;
' Importa, SalvaUte and ApriUte move user locations between a spreadsheet, the user database and
' this object.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.ComponentModel
Imports System.Globalization

Public Class ClsClima

    ''' <summary>
    ''' Selects the data set. 1 reads the tables with the "N" suffix and the "quota" column. 0 reads
    ''' the other tables and interpolates irradiation between two provinces. A negative value
    ''' (ApriUte sets -1) marks a user location, and Apri then skips every reference-table lookup.
    ''' </summary>
    Protected mIndNorma As Integer = 1
    ''' <summary>
    ''' CalcGG takes mGGrif when this is 0 and mGGrifN for any other value.
    ''' </summary>
    Protected mIndGG As Byte
    ''' <summary>
    ''' The IndNorma setter switches this to 184.05 when the value becomes 0 and to 180.84 for any
    ''' other non-negative value.
    ''' </summary>
    Private mIrrMediaRoma As Double = 180.84

    ''' <summary>
    ''' Holds the ID of a row in comuni for reference locations, and the IDloc of a row in localita
    ''' for user locations.
    ''' </summary>
    Protected mID As Integer
    Protected mSigla As String = ""
    Protected mSiglaRif As String = ""
    Protected mProv As String = ""
    Protected mComune As String = ""
    Protected mRegione As String = ""
    ''' <summary>
    ''' Neither the initial blank nor the "---" set by ApriUte is a key of zone, so with these
    ''' values CalcGG leaves the heating period and interpolation bounds untouched.
    ''' </summary>
    Protected mZC As String = " "

    ''' <summary>
    ''' Each entry holds a lower and upper mGG bound and two 2x2 tables. In CalcGG, row 0 and row 1
    ''' of the first table give FAmin and FAmax, and the rows of the second give FVmin and FVmax,
    ''' each interpolated over the bounds. CalcGG picks keys by position, so the order A to F must
    ''' stay.
    ''' </summary>
    Private ReadOnly zone As New Dictionary(Of String, (Integer, Integer, Double(,), Double(,))) From {
        {"A", (601, 900, New Double(,) {{8.5, 12.8}, {36, 48}}, New Double(,) {{2, 3.6}, {8.2, 12.8}})},
        {"B", (601, 900, New Double(,) {{8.5, 12.8}, {36, 48}}, New Double(,) {{2, 3.6}, {8.2, 12.8}})},
        {"C", (901, 1400, New Double(,) {{12.8, 21.3}, {48, 68}}, New Double(,) {{3.6, 6}, {12.8, 17.3}})},
        {"D", (1401, 2100, New Double(,) {{21.3, 34}, {68, 88}}, New Double(,) {{6, 9.6}, {17.3, 22.5}})},
        {"E", (2101, 3000, New Double(,) {{34, 46.8}, {88, 116}}, New Double(,) {{9.6, 12.7}, {22.5, 31}})},
        {"F", (2101, 3000, New Double(,) {{34, 46.8}, {88, 116}}, New Double(,) {{9.6, 12.7}, {22.5, 31}})}
    }

    Protected mLatGr As Double
    Protected mLongGr As Double
    ''' <summary>
    ''' Decimal-degree results of CalcLat and CalcLong, built from the degree, minute and second
    ''' fields around them.
    ''' </summary>
    Protected mLat As Double
    Protected mLong As Double
    Protected mLatMin As Integer
    Protected mLongMin As Integer
    Protected mLatSec As Integer
    Protected mLongSec As Integer
    ''' <summary>
    ''' FusoToString prefixes a '+' to positive values; SalvaUte stores this value in the "fuso"
    ''' column.
    ''' </summary>
    Protected mFusoOrario As Integer = 1

    ''' <summary>
    ''' mTprogRif is the province value; CalcT derives mTprog from it by altitude, and the Tprog
    ''' setter can replace mTprog directly.
    ''' </summary>
    Private mTprog, mTprogRif As Double
    Protected mTme As Double
    Protected mTmeRisc As Double ' temperatura media nella stagione di riscaldamento
    Private mFC As Double 'fattore di conto termico 2.0
    ''' <summary>
    ''' Altitude that CalcT uses as the base when it corrects mTprog and mTmax; it comes from the
    ''' "alt" column of prov.
    ''' </summary>
    Private mAltRifProg As Double
    ''' <summary>
    ''' Municipality altitude. CalcGG adds 1.82 per metre that mAlt lies above it.
    ''' </summary>
    Private mAltCom As Double
    Protected mAlt As Double
    ''' <summary>
    ''' Altitude that CalcT uses as the base when it corrects the monthly temperatures. Depending on
    ''' IndNorma it comes from the "quota" or the "alt" column of prov.
    ''' </summary>
    Protected mAltRif As Double
    ''' <summary>
    ''' Degrees per metre of altitude: the reciprocal of the province "delta" column, or 1 when that
    ''' column is 0.
    ''' </summary>
    Protected mDelta As Double
    Private mRhoA As Double
    Private mIstat As String = ""
    Private mCodCat As String = ""
    Protected mIms As Double
    ''' <summary>
    ''' Heating days per month. The constructor fills January, February and December with their full
    ''' length and leaves the rest 0; CalcGG then recounts March, April, October and November from
    ''' the zone's heating period.
    ''' </summary>
    Private ReadOnly mRisc(0 To 12) As Integer
    ''' <summary>
    ''' Length in days of the whole heating period. CalcTme divides the day-weighted temperature sum
    ''' by it.
    ''' </summary>
    Private mDrisc As Integer
    Private mRiscGiornoIni, mRiscGiornoFin As Integer
    Private mRiscMeseIni, mRiscMeseFin As Integer

    ''' <summary>
    ''' Monthly temperatures before altitude correction; CalcT writes the corrected values to
    ''' Mesi(m).Te.
    ''' </summary>
    Protected mTeRif(0 To 12) As Double
    Private ReadOnly mTeTerra(0 To 12) As Double
    Private ReadOnly mPressTerra(0 To 12) As Double
    Private ReadOnly mHr(0 To 12) As Double

    ''' <summary>
    ''' Indexed (hour 1-24, month 1-12). CalcTora fills it from Mesi.Te, mPh and mDeltaT.
    ''' </summary>
    Protected ReadOnly mTempOraCG(0 To 24, 0 To 12) As Double
    Protected ReadOnly mDeltaT(0 To 12) As Double
    ''' <summary>
    ''' Hourly profile per month read from table ph in the Sigla setter; its column layout depends
    ''' on mZonaR.
    ''' </summary>
    Protected ReadOnly mPh(0 To 24, 0 To 12) As Double

    ''' <summary>
    ''' Copied from the "ZR" column of prov. The value "B" shifts which ph columns feed each month.
    ''' </summary>
    Private mZonaR As String = "A"
    Private ReadOnly mTint As Double = 20
    Private ReadOnly mTintE As Double = 26
    ''' <summary>
    ''' Ground-reflection coefficient used in the albedo term of IrradiazioneGiorno.
    ''' </summary>
    Protected mAlbedo As Double = 0.2
    Protected mGG As Double
    Private mGGrif As Double
    Private mGGrifN As Double
    Private mFAmin, mFAmax As Double
    Private mFVmin, mFVmax As Double
    Protected mVvent(0 To 12) As Double
    Protected mVventM As Double
    Protected mPressRif(0 To 12) As Double
    Private ReadOnly mH(0 To 12) As Double
    ''' <summary>
    ''' Reference database connection and user database connection. Both are opened in the
    ''' constructor and stay open for the whole life of the object.
    ''' </summary>
    Private mConnCli As OleDbConnection
    Private mConnCliUte As OleDbConnection
    ''' <summary>
    ''' Per-month angles in radians, index 0 unused. The constructor fills mDeltaSol; CalcOmega
    ''' fills mOmegaSol from table omegaS for the current latitude.
    ''' </summary>
    Private ReadOnly mDeltaSol(0 To 12) As Double
    Private ReadOnly mOmegaSol(0 To 12) As Double

    ''' <summary>
    ''' Raised by the IndNorma setter when the value crosses between negative and non-negative. The
    ''' argument is True when this instance is a ClsClimaOra.
    ''' </summary>
    Public Event ApriClima As Action(Of Boolean)

    ''' <summary>
    ''' Province 1 fields are filled by SelSigla and province 2 fields by SelSiglaRif. With IndNorma
    ''' 0, CalcIrr interpolates between the two by latitude.
    ''' </summary>
    Private mLatGrProv1 As Integer
    Private mLatGrProv2 As Integer
    Private mLatMinProv1 As Integer
    Private mLatMinProv2 As Integer
    Private mLatSecProv1 As Integer
    Private mLatSecProv2 As Integer
    Private mLatProv1 As Double
    Private mLatProv2 As Double
    Private mImsProv1 As Double
    Private mImsProv2 As Double
    Private ReadOnly mIrrDiffProv1(0 To 12) As Double
    Private ReadOnly mIrrDiffProv2(0 To 12) As Double
    ''' <summary>
    ''' Jagged array of 13 months by 9 orientations holding daily values; LeggiIrr fills it for one
    ''' province.
    ''' </summary>
    Private mIrrProv1 As Double()() = Enumerable.Range(0, 13).Select(Function(_x) New Double(8) {}).ToArray
    Private mIrrProv2 As Double()() = Enumerable.Range(0, 13).Select(Function(_x) New Double(8) {}).ToArray
    Private mTmaxRif As Double
    ''' <summary>
    ''' mTmax is the altitude-corrected maximum and mDeltaEst the daily swing; CalcTora combines
    ''' them with the profile F.
    ''' </summary>
    Protected mTmax, mDeltaEst As Double
    Protected ReadOnly F(0 To 24) As Double
    Protected ReadOnly mTempOraEst(0 To 24) As Double
    ''' <summary>
    ''' Indexed (hour 0-24, orientation 0-8). CalcIrrOra fills it from table IrrOra, interpolated
    ''' for mLat.
    ''' </summary>
    Private ReadOnly mIrrOra(0 To 24, 0 To 8) As Double
    ''' <summary>
    ''' Indexed (month, bin - mBinMin). CalcBin re-sizes and refills these, so earlier references
    ''' become stale.
    ''' </summary>
    Private mTbinH(,) As Double
    Private mTbinW(,) As Double
    Private mBinMin, mBinMax As Integer
    ''' <summary>
    ''' Shading factors by (month, orientation, angle). Angles run 0 to 4 for Fhor and 0 to 3 for
    ''' Fov and Ffin; the D arrays hold one value per angle from table Fdiff.
    ''' </summary>
    Private ReadOnly mFhor(0 To 12, 0 To 8, 0 To 4) As Double
    Private ReadOnly mFov(0 To 12, 0 To 8, 0 To 3) As Double
    Private ReadOnly mFfin(0 To 12, 0 To 8, 0 To 3) As Double
    Private ReadOnly mFhorD(0 To 4) As Double
    Private ReadOnly mFovD(0 To 3) As Double
    Private ReadOnly mFfinD(0 To 3) As Double

    Public Sub New()
        ' The reference database sits in the DATI folder next to the application. The user
        ' database lives under ZenvozoIO.percorsoDb.
        Dim _ConDati As String = $"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={My.Application.Info.DirectoryPath}\DATI\datiClimatici.mdb;Jet OLEDB:Database Password={ZenvozoIO.psswd};"
        Dim _ConUte As String = $"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={ZenvozoIO.percorsoDb}\climaU.mdb;Jet OLEDB:Database Password={ZenvozoIO.psswd};"
        mConnCli = New OleDbConnection(_ConDati)
        ' This Open is not guarded, so a missing or unreadable reference database makes the
        ' constructor throw.
        mConnCli.Open()
        ' When the user database is missing, a template copy from the application's DATI folder is
        ' put in its place. A failed copy is ignored here and shows up as the message from the
        ' Open below.
        If Not My.Computer.FileSystem.FileExists($"{ZenvozoIO.percorsoDb}\climaU.mdb") Then
            Try
                My.Computer.FileSystem.CopyFile(
                    ZenvozoIO.percorsoAppl & "\DATI\climaU.mdb",
                    ZenvozoIO.percorsoDb & "\climaU.mdb")
            Catch ex As Exception

            End Try
        End If
        mConnCliUte = New OleDbConnection(_ConUte)
        Try
            mConnCliUte.Open()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Every shading factor starts at 1, so until CalcolaOmbre runs, callers multiplying by
        ' them see no reduction.
        For m = 0 To 12
            For o = 0 To 8
                For p = 0 To 3
                    mFhor(m, o, p) = 1
                    mFov(m, o, p) = 1
                    mFfin(m, o, p) = 1
                Next
            Next
        Next
        For m = 0 To 12
            For o = 0 To 8
                mFhor(m, o, 4) = 1
            Next
        Next
        For i = 0 To 3
            mFhorD(i) = 1
            mFovD(i) = 1
            mFfinD(i) = 1
        Next
        mFhorD(4) = 1
        ' January, February and December count as full heating months; every other month starts at
        ' 0 until CalcGG recounts March, April, October and November.
        For i = 1 To 12
            mRisc(i) = If(i < 3 Or i > 11, ZenvozoUtil.GiorniMese(i), 0)
        Next
        'ore 1 - 24
        F = {0.0, 0.87, 0.92, 0.96, 0.99, 1.0, 0.98, 0.93, 0.84, 0.71, 0.56, 0.39,
0.23, 0.11, 0.03, 0.0, 0.03, 0.1, 0.21, 0.34,
0.47, 0.58, 0.68, 0.76, 0.82}
        ' Twelve values in degrees for January to December, shifted to indices 1-12 and converted
        ' to radians below.
        Dim delta As Double() = {-20.9, -12.61, -2.04, 9.48, 18.67, 23.04, 21.35, 13.99, 3.34, -8.22, -18.04, -22.84}
        For m = 0 To 11
            mDeltaSol(m + 1) = delta(m) * Math.PI / 180
        Next
        ' A Nothing entry at index 0 lets Mesi(m) use month numbers 1 to 12 directly; every loop
        ' here skips index 0.
        Mesi = New BindingList(Of DatiMese) From {Nothing}
        For i = 1 To 12
            Mesi.Add(New DatiMese(i))
        Next
    End Sub

    Public ReadOnly Property ConnCli As OleDbConnection
        Get
            Return mConnCli
        End Get
    End Property

    Public ReadOnly Property ConnCliUte As OleDbConnection
        Get
            Return mConnCliUte
        End Get
    End Property

    ''' <summary>
    ''' Inserts one clima row with the selection keys first, so that row is saved even if the later
    ''' statements fail. The two UPDATEs run in their own Try blocks, so a table without the
    ''' coordinate or seconds columns keeps the basic row.
    ''' </summary>
    Public Overridable Sub Salva(cnn As OleDbConnection)

        Dim cmd As New OleDbCommand("", cnn)
        Dim scmd = "INSERT INTO clima (sigla, siglaRif, IDcom, alt, indNorma, indGG) " &
                    "VALUES (@sigla, @siglaRif, @IDcom, @alt, @indNorma, @indGG)"
        cmd.CommandText = scmd
        ' OleDb binds parameters by position, not by name, so AddWithValue calls must follow the
        ' order of the placeholders.
        With cmd.Parameters
            .AddWithValue("@sigla", Sigla)
            .AddWithValue("@siglaRif", SiglaRif)
            .AddWithValue("@IDcom", ID)
            .AddWithValue("@alt", Alt)
            .AddWithValue("@indNorma", IndNorma)
            .AddWithValue("@indGG", IndGG)
        End With
        cmd.ExecuteNonQuery()
        Try
            ' These UPDATE statements have no WHERE clause and therefore apply to all rows of
            ' clima.
            scmd = "UPDATE clima SET latGr=@latGr, latMin=@latMin, longGr=@longGr, longMin=@longMin"
            cmd.CommandText = scmd
            With cmd.Parameters
                .Clear()
                .AddWithValue("@latGr", LatGr)
                .AddWithValue("@latMin", LatMin)
                .AddWithValue("@longGr", LongGr)
                .AddWithValue("@longMin", LongMin)
            End With
            cmd.ExecuteNonQuery()
        Catch

        End Try
        Try
            scmd = "UPDATE clima SET latSec=@latSec, longSec=@longSec"
            cmd.CommandText = scmd
            With cmd.Parameters
                .Clear()
                .AddWithValue("@latSec", LatSec)
                .AddWithValue("@longSec", LongSec)
            End With
            cmd.ExecuteNonQuery()
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Reads the selection from the first row of a table. The default is clima; a table among
    ''' edificio and prog that has a sigla column replaces it, and prog wins when both have one. The
    ''' table must hold at least one row, since the reader is used without checking Read.
    ''' </summary>
    Public Overridable Sub Apri(cnn As OleDbConnection)
        Dim t As String = "clima"
        For Each tab In {"edificio", "prog"}
            Dim dt = cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, tab, "sigla"})
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                t = tab
            End If
        Next
        Dim cmd As New OleDbCommand($"SELECT * FROM {t}", cnn)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        dr.Read()
        Apri(dr)
        dr.Close()
        Return
    End Sub
    ''' <summary>
    ''' Same table choice as the OleDb overload, using the ADO.NET GetSchema restrictions (catalog,
    ''' schema, table, column) of the SQLite provider.
    ''' </summary>
    Public Overridable Sub Apri(cnn As SQLiteConnection)
        Dim t As String = "clima"
        For Each tab In {"edificio", "prog"}
            Dim dt = cnn.GetSchema("Columns", New String() {Nothing, Nothing, tab, "sigla"})
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                t = tab
            End If
        Next
        Dim cmd As New SQLiteCommand($"SELECT * FROM {t}", cnn)
        Dim dr As SQLiteDataReader = cmd.ExecuteReader()
        dr.Read()
        Apri(dr)
        dr.Close()
        Return
    End Sub
    ''' <summary>
    ''' Shared reader for both database kinds. Column names are checked case-insensitively, so rows
    ''' lacking optional columns (indNorma, latGr, latSec) keep the values already held.
    ''' </summary>
    Public Overridable Sub Apri(DR As IDataReader)
        With DR
            ' Notifications stay off while the whole chain of setters runs. ResumeNotify at the
            ' end raises nothing, so bound views are not told about changes made in between.
            For Each m As ClsClima.DatiMese In (From i In Enumerable.Range(1, 12) Select Me.Mesi(i)).ToList
                m.SuspendNotify()
            Next
            Dim hs As HashSet(Of String) = (From i In Enumerable.Range(0, .FieldCount) Select .GetName(i)).ToHashSet(StringComparer.OrdinalIgnoreCase)

            ' The Sigla setter already runs SelSigla, CalcGG, CalcT and the hourly tables;
            ' SiglaRif then reloads the reference province only if it differs.
            Sigla = .Item("sigla").ToString
            SiglaRif = .Item("siglaRif").ToString

            ' Assigned to the field rather than the ID property, so no SelComune or ApriUte runs
            ' until the explicit calls below.
            If hs.Contains("IDcom") Then
                mID = .Item("IDcom")
            ElseIf hs.Contains("IDcomune") Then
                mID = .Item("IDcomune")
            End If
            If hs.Contains("indNorma") Then
                mIndNorma = .Item("indNorma")
                mIndGG = .Item("indGG")
            End If
            ' Only reference locations are looked up again. For a negative IndNorma, the stored
            ' altitude and coordinates are not read.
            If mIndNorma >= 0 Then
                SelSigla() 'mSigla.Tostring.length = 2, perche' devo trovare la localita' nella provincia di mSigla)
                SelSiglaRif() 'la provincia della localita' potrebbe essere diversa dalla provincia di progetto
                SelComune()
                ' Stored altitude and coordinates are read after SelComune, so they override the
                ' municipality values it loaded; the Calc calls then rebuild everything from them.
                mAlt = .Item("alt")
                If hs.Contains("latGr") Then
                    mLatGr = .Item("latGr")
                    mLatMin = .Item("latMin")
                    mLongGr = .Item("longGr")
                    mLongMin = .Item("longMin")
                    If hs.Contains("latSec") Then
                        mLatSec = .Item("latSec")
                        mLongSec = .Item("longSec")
                    End If
                End If
                CalcLat()
                CalcLong()
                CalcGG()
                CalcT()
                CalcRhoA()
            End If
            For Each m As ClsClima.DatiMese In (From i In Enumerable.Range(1, 12) Select Me.Mesi(i)).ToList
                m.ResumeNotify()
            Next
        End With
    End Sub

    ''' <summary>
    ''' Creates the monthly table in the user database with the sixteen columns SalvaUte writes.
    ''' SalvaDatiImport calls it when the schema lookup finds no such table.
    ''' </summary>
    Private Sub CreaTabella(cnn As OleDbConnection)
        Dim scmd As String = "CREATE TABLE datiMensili (
        IDloc INT DEFAULT 0,
        mese INT DEFAULT 0,
        temp DOUBLE DEFAULT 0,
        radDif DOUBLE DEFAULT 0,
        radDir DOUBLE DEFAULT 0,
        rad1 DOUBLE DEFAULT 0,
        rad2 DOUBLE DEFAULT 0,
        rad3 DOUBLE DEFAULT 0,
        rad4 DOUBLE DEFAULT 0,
        rad5 DOUBLE DEFAULT 0,
        rad6 DOUBLE DEFAULT 0,
        rad7 DOUBLE DEFAULT 0,
        rad8 DOUBLE DEFAULT 0,
        press DOUBLE DEFAULT 0,
        uRel DOUBLE DEFAULT 0,
        vVent DOUBLE DEFAULT 0)"
        Dim cmd As New OleDbCommand(scmd, cnn)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Returns True as soon as a file is chosen, whatever happens in the import form. The path
    ''' reaches FrmImportaExcel only through its Tag.
    ''' </summary>
    Public Overridable Function Importa() As Boolean
        Dim fd As New OpenFileDialog With {
            .Filter = "File EXCEL|*.xlsx;*.xls;*.xlsm;*.xltx;*.xltm"
        }
        Dim dlgRes As DialogResult = fd.ShowDialog()
        If dlgRes = DialogResult.Cancel Then Return False
        Dim path = fd.FileName
        If String.IsNullOrEmpty(path) Then Return False
        Dim f As New FrmImportaExcel With {
            .Tag = path
        }
        f.ShowDialog()
        Return True
    End Function

    ''' <summary>
    ''' dati(i) pairs with act(i), so dati must list exactly fifteen entries in this order:
    ''' temperature, beam, diffuse, Irr 0 to 8, pressure, humidity, wind. Humidity below 1 is taken
    ''' as a fraction and multiplied by 100: 0.65 becomes 65, while 65 is kept.
    ''' </summary>
    Public Overridable Sub Importa(dt As DataTable, importIni As Integer, dati As (bSel As Boolean, col As Integer)(), ByRef prg As ProgressBar, ByRef lbl As Label)
        ' The wait cursor is reset on both exits below: after a calculation error and after
        ' saving.
        Application.UseWaitCursor = True
        Dim act As Action(Of Integer, Double)() = {
            Sub(k, v) mTeRif(k) = v,
            Sub(k, v) Mesi(k).IrrDir = v,
            Sub(k, v) Mesi(k).IrrDiff = v,
            Sub(k, v) Mesi(k)(0) = v,
            Sub(k, v) Mesi(k)(1) = v,
            Sub(k, v) Mesi(k)(2) = v,
            Sub(k, v) Mesi(k)(3) = v,
            Sub(k, v) Mesi(k)(4) = v,
            Sub(k, v) Mesi(k)(5) = v,
            Sub(k, v) Mesi(k)(6) = v,
            Sub(k, v) Mesi(k)(7) = v,
            Sub(k, v) Mesi(k)(8) = v,
            Sub(k, v) mPressRif(k) = v,
            Sub(k, v) Mesi(k).Urel = If(v < 1, v * 100, v),
            Sub(k, v) mVvent(k) = v
        }
        ' Pairs dati and act by index, then keeps only the selected entries with their 1-based
        ' column numbers.
        Dim act_col_bSel = dati.Select(Function(d, idx) New With {.col = d.col, .act = act(idx), .bSel = d.bSel})
        Dim q As List(Of (col As Integer, act As Action(Of Integer, Double))) = (From x In act_col_bSel Where x.bSel Select (x.col, x.act)).ToList
        Dim pos As Integer = 0
        prg.Value = 0
        ' Twelve steps per selected quantity; for example, three selected columns give a maximum
        ' of 36.
        prg.Maximum = 12 * q.Count
        For Each term In q
            For mese As Integer = 1 To 12
                ' importIni is the 1-based sheet row of January and col is 1-based. With importIni
                ' = 5, months 1 to 12 read zero-based rows 4 to 15, and col 3 reads zero-based
                ' column 2.
                Dim v = dt.Rows(importIni + mese - 2)(term.col - 1).ToString
                Dim dVal As Double = 0
                ' Thousands separators are not allowed. "12,5" parses as 12.5 under it-IT; "12.5"
                ' fails there and parses as 12.5 under the invariant culture.
                Dim nStyle As NumberStyles = NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint
                ' Italian format is tried first, then invariant for a decimal dot; a cell neither accepts is stored
                ' as 0.
                If Not Double.TryParse(v, nStyle, New Globalization.CultureInfo("it-IT"), dVal) Then
                    'fallback per separatore decimale='.'
                    Double.TryParse(v, nStyle, Globalization.CultureInfo.InvariantCulture, dVal)
                End If
                term.act.Invoke(mese, dVal)

                pos += 1
                ' The UI refreshes every 100 values and at the last one. DoEvents keeps the dialog
                ' responsive, so the form can receive input while the import runs.
                If pos Mod 100 = 0 OrElse pos = prg.Maximum Then
                    prg.Value = pos
                    lbl.Text = $"Importazione {100 * pos / prg.Maximum:0}%"
                    Application.DoEvents()
                End If
            Next
        Next
        Try
            ' The selection flags keep the order of dati, so index 12 is pressure and index 13
            ' humidity in CalcolaDatiImport.
            CalcolaDatiImport(dati.Select(Function(x) x.bSel).ToArray)
        Catch ex As Exception
            MessageBox.Show("Errore nel calcolo dei dati: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.UseWaitCursor = False
            Exit Sub
        End Try
        ' Reached only when CalcolaDatiImport did not throw, so nothing is saved after a
        ' calculation error.
        SalvaDatiImport(prg, lbl)
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Recomputes latitude and longitude from the fields currently held, which also reloads the
    ''' shading and hourly tables for that latitude.
    ''' </summary>
    Public Overridable Sub CalcolaDatiImport(bDato() As Boolean)
        CalcLat()
        CalcLong()
        ' When entry 12 or 13 was not imported, one of pressure and humidity is derived from the
        ' other; entry 12 chooses which.
        If Not bDato(12) OrElse Not bDato(13) Then
            ' When both are missing, pressure is derived from whatever humidity Mesi already
            ' holds.
            CalcPressUR(bDato(12))
        End If
    End Sub

    ''' <summary>
    ''' Uses the reference temperature mTeRif, not the altitude-corrected Te. Example: a saturation
    ''' pressure of 1000 and a pressure of 650 give Urel 65; in the other direction, Urel 65 gives a
    ''' pressure of 650.
    ''' </summary>
    Public Overridable Sub CalcPressUR(bPressNota As Boolean)

        Dim vAct As Action(Of Integer) = If(bPressNota,
            Sub(i As Integer) Mesi(i).Urel = mPressRif(i) * 100 / ZenvozoUtil.PressSat(mTeRif(i), 0),
            Sub(i As Integer) mPressRif(i) = Mesi(i).Urel / 100 * ZenvozoUtil.PressSat(mTeRif(i), 0)
        )
        For m = 1 To 12
            vAct(m)
        Next
    End Sub

    Public Overridable Sub SalvaDatiImport(ByRef prg As ProgressBar, ByRef lbl As Label)
        ' The schema lookup restricted to table name and type "TABLE" returns no rows when
        ' datiMensili does not exist.
        Dim dt As DataTable = ConnCliUte.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, "datiMensili", "TABLE"})
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then CreaTabella(ConnCliUte)
        'salva il nome della località importata
        Try
            ' Existing names are wrapped as objects with a Descr member for
            ' ZenvozoStringhe.GetUniqueName, which derives the name stored for the new location
            ' from mComune.
            Dim comuni As New List(Of Object)
            Dim cmd As New OleDbCommand("SELECT nome FROM localita", ConnCliUte)
            Using rd As OleDbDataReader = cmd.ExecuteReader()
                Do While rd.Read()
                    comuni.Add(New With {.Descr = rd("nome").ToString})
                Loop
            End Using
            Dim s As String = ZenvozoStringhe.GetUniqueName(comuni, mComune)
            ' The new ID is the largest IDloc plus 1, so the first location in an empty table gets
            ' 1.
            cmd.CommandText = "SELECT IIF(MAX(IDloc) IS NULL, 0, MAX(IDloc)) FROM localita"
            mID = CInt(cmd.ExecuteScalar()) + 1
            mComune = s
            ' SalvaUte catches its own errors, rolls back and shows a message. The count below is
            ' how this method learns whether the location row was written; if not, it returns
            ' quietly.
            SalvaUte(ConnCliUte)
            cmd.CommandText = "SELECT COUNT(*) FROM localita WHERE IDloc=@IDloc"
            cmd.Parameters.AddWithValue("@IDloc", mID)
            If CInt(cmd.ExecuteScalar()) = 0 Then Exit Sub
            prg.Value = 0
            prg.Maximum = 12
            ' Visual progress only: thirteen steps from 0 to 12, with nothing else done per step.
            For i = 0 To 12
                prg.Value = i
                lbl.Text = $"Salvataggio {100 * i / 12:0}%"
                Application.DoEvents()
            Next
            prg.Value = prg.Maximum
            MessageBox.Show("Importazione completata")
        Catch ex As Exception
            MessageBox.Show("Errore nel salvataggio dati: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    Public Overridable Sub SalvaUte(cnn As OleDbConnection)
        ' The schema change, the location row and all twelve monthly rows share one transaction,
        ' so either everything is committed or nothing is.
        Dim trans As OleDbTransaction = cnn.BeginTransaction()
        Dim cmd As New OleDbCommand("", cnn, trans)
        Try
        Dim dt As DataTable = ConnCliUte.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, "localita", "latSec"})
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            ' Adds the seconds columns when localita lacks latSec, so the INSERT below can always
            ' name them.
            cmd.CommandText = "ALTER TABLE localita ADD latSec INTEGER DEFAULT 0, longSec INTEGER DEFAULT 0"
            cmd.ExecuteNonQuery()
        End If
            cmd.CommandText = "INSERT INTO localita (IDloc, nome, latGr, latMin, latSec, longGr, longMin, longSec, alt, fuso) " &
                "VALUES (@IDloc, @nome, @latGr, @latMin, @latSec, @longGr, @longMin, @longSec, @alt, @fuso)"
            ' Parameter names carry no '@' here; this works because OleDb binds by position,
            ' following the placeholder order in the INSERT.
            cmd.Parameters.AddRange({
                New OleDbParameter("IDloc", mID),
                New OleDbParameter("nome", mComune),
                New OleDbParameter("latGr", mLatGr),
                New OleDbParameter("latMin", mLatMin),
                New OleDbParameter("latSec", mLatSec),
                New OleDbParameter("longGr", mLongGr),
                New OleDbParameter("longMin", mLongMin),
                New OleDbParameter("longSec", mLongSec),
                New OleDbParameter("alt", mAlt),
                New OleDbParameter("fuso", mFusoOrario)
            })
            cmd.ExecuteNonQuery()

            ' One row per month. Parameters are cleared each time because the location INSERT and
            ' the previous month left their own parameters in the collection.
            For m = 1 To 12
                cmd.CommandText =
                    "INSERT INTO datiMensili (IDloc, mese, temp, radDif, radDir, rad1, rad2, rad3, rad4, rad5, rad6, rad7, rad8, press, uRel, vVent) " &
                    "VALUES (@IDloc, @mese, @temp, @radDif, @radDir, @rad1, @rad2, @rad3, @rad4, @rad5, @rad6, @rad7, @rad8, @press, @uRel, @vVent)"
                With cmd.Parameters
                    .Clear()
                    .AddWithValue("@IDloc", mID)
                    .AddWithValue("@mese", m)
                    .AddWithValue("@temp", mTeRif(m))
                    .AddWithValue("@radDif", Mesi(m).IrrDiff)
                    .AddWithValue("@radDir", Mesi(m).IrrDir)
                    ' Saves orientations 1 to 8 as monthly totals. Orientation 0 is not saved;
                    ' ApriUte rebuilds it as diffuse plus beam.
                    For k = 1 To 8
                        .AddWithValue("@rad" & k, Mesi(m)(k))
                    Next
                    .AddWithValue("@press", mPressRif(m))
                    .AddWithValue("@uRel", Mesi(m).Urel)
                    .AddWithValue("@vVent", mVvent(m))
                End With
                cmd.ExecuteNonQuery()
            Next
            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            MessageBox.Show("Errore nel salvataggio dati: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a user location. mIndNorma is set on the field, so neither ApriClima nor any reference
    ''' lookup fires; mGG becomes 0 and mZC "---". When no localita row matches, the fields stay
    ''' unchanged.
    ''' </summary>
    Public Overridable Sub ApriUte(cnn As OleDbConnection, _ID As Integer)
        Dim sqlcmd = $"SELECT * FROM localita WHERE IDloc={_ID}"
        Dim cmd As New OleDbCommand(sqlcmd, cnn)
        Dim dr As OleDbDataReader

        dr = cmd.ExecuteReader()

        If dr.Read() Then
            mIndNorma = -1
            mZC = "---"
            mID = _ID
            mGG = 0
            mComune = dr.Item("nome").ToString
            mLatGr = CInt(dr.Item("latGr"))
            mLatMin = dr.Item("latMin")
            mLongGr = CInt(dr.Item("longGr"))
            mLongMin = dr.Item("longMin")
            mAlt = dr.Item("alt")
            ' In a localita table without the seconds columns the read throws, and the seconds
            ' keep their previous values.
            Try
                mLatSec = dr.Item("latSec")
                mLongSec = dr.Item("longSec")
            Catch

            End Try
            CalcLat()
            CalcLong()
            Try
                mFusoOrario = dr.Item("fuso")
            Catch ex As Exception
                'non devo fare niente, FusoOrario è per i moduli ZENVOZO
            End Try

        End If

        dr.Close()

        ' Uses ID, which equals _ID only if the location row was found above. Temperatures go to
        ' Mesi.Te without altitude correction, and the stored pressure goes straight to
        ' Mesi.Press.
        sqlcmd = $"SELECT * FROM datiMensili WHERE IDloc={ID} ORDER BY mese"
        cmd.CommandText = sqlcmd
        dr = cmd.ExecuteReader()
        Do While dr.Read()
            Dim m As Integer = dr("mese")
            mTeRif(m) = dr("temp")
            Mesi(m).Te = mTeRif(m)
            Mesi(m).IrrDiff = dr("radDif")
            Mesi(m).IrrDir = dr("radDir")
            For i = 1 To 8
                Mesi(m)(i) = dr("rad" & i)
            Next
            mPressRif(m) = dr("press")
            Mesi(m).Press = mPressRif(m)
            Mesi(m).Urel = dr("uRel")
            mVvent(m) = dr("vVent")
            ' Index 0 holds total horizontal irradiation (diffuse plus beam), the same convention
            ' LeggiIrr uses for reference data.
            Mesi(m)(0) = Mesi(m).IrrDiff + Mesi(m).IrrDir
        Loop
        dr.Close()
    End Sub

    ''' <summary>
    ''' Interpolates irradiation between provinces 1 and 2 by latitude and scales the daily value by
    ''' the days of the month; the diffuse part uses the daily values kept per province. Called
    ''' with a month, only that month and orientation are recomputed.
    ''' </summary>
    Private Sub CalcIrr(Optional indMese As Integer = 0, Optional indOrient As Integer = 0)
        ' All nine orientations and the diffuse part of each month are set through the DatiMese
        ' indexer, which divides by the days again. An interpolated daily value of 3.0 in January
        ' is assigned as 93, and IrrGiorno then returns 3.0.
        mIms = ZenvozoUtil.Interp(mLat, mLatProv1, mLatProv2, mImsProv1, mImsProv2)
        If indMese = 0 Then
            For im = 1 To 12
                For ior = 0 To 8
                    Mesi(im)(ior) = ZenvozoUtil.GiorniMese(im) * ZenvozoUtil.Interp(mLat, mLatProv1, mLatProv2, mIrrProv1(im)(ior), mIrrProv2(im)(ior))
                Next
                Mesi(im).IrrDiff = ZenvozoUtil.GiorniMese(im) * ZenvozoUtil.Interp(mLat, mLatProv1, mLatProv2, mIrrDiffProv1(im), mIrrDiffProv2(im))
            Next
        Else
            Mesi(indMese)(indOrient) = ZenvozoUtil.GiorniMese(indMese) * ZenvozoUtil.Interp(mLat, mLatProv1, mLatProv2, mIrrProv1(indMese)(indOrient), mIrrProv2(indMese)(indOrient))
        End If
    End Sub

    ''' <summary>
    ''' Fills mIrrOra with hourly values for nine orientations, interpolated between the two
    ''' tabulated latitudes that bracket mLat.
    ''' </summary>
    Private Sub CalcIrrOra()
        Dim latBasso, latAlto As Integer
        Dim iMese8(0 To 8) As Double
        Dim iMese9(0 To 8) As Double
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader

        'tavole A.32-A.40, Cdp 4.3
        Dim latit() As Integer = {40, 42, 44}
        Dim LatRange() As (Integer, Integer) = {(38, 40), (40, 42), (42, 44), (44, 46)}
        ' Picks the band from the first entry of latit that is not below mLat. mLat 39 gives
        ' 38-40, 41.5 gives 40-42, exactly 40 gives 38-40, and anything above 44 falls back to
        ' 44-46.
        Dim ariLat As Integer = Array.FindIndex(latit, Function(l) mLat <= l)
        If ariLat = -1 Then ariLat = LatRange.Length - 1
        latBasso = LatRange(ariLat).Item1
        latAlto = LatRange(ariLat).Item2

        cmd = New OleDbCommand With {.Connection = mConnCli}
        ' Sorting by hour and then latitude yields pairs of rows (lower latitude, then higher) for
        ' each hour. The loop reads them two at a time, so every hour needs both rows or the
        ' pairing shifts.
        cmd.CommandText = $"SELECT * FROM IrrOra WHERE latit={latBasso} OR latit={latAlto} ORDER BY ora,latit"


        dr = cmd.ExecuteReader()
        Do While dr.Read
            For ior = 0 To 8
                ' Columns 2 to 10 hold orientations 0 to 8.
                iMese8(ior) = dr(ior + 2)
            Next
            dr.Read()
            For ior = 0 To 8
                iMese9(ior) = dr(ior + 2)
                mIrrOra(dr("ora"), ior) = ZenvozoUtil.Interp(mLat, latBasso, latAlto, iMese8(ior), iMese9(ior))
                If mIrrOra(dr("ora"), ior) < 0 Then mIrrOra(dr("ora"), ior) = 0 'tavola A.32 lat=40, ora=5, ior=7
            Next
        Loop
        dr.Close()
    End Sub

    ''' <summary>
    ''' A negative orientation returns 0 instead of indexing the array.
    ''' </summary>
    Default Public ReadOnly Property IrrOra(indOra As Integer, indOrient As Integer) As Double
        Get
            If indOrient < 0 Then Return 0
            Return mIrrOra(indOra, indOrient)
        End Get
    End Property

    Public ReadOnly Property Tmax As Double
        Get
            Return mTmax
        End Get
    End Property

    Public ReadOnly Property BinMin As Integer
        Get
            Return mBinMin
        End Get
    End Property

    Public ReadOnly Property BinMax As Integer
        Get
            Return mBinMax
        End Get
    End Property

    Public ReadOnly Property TbinH(indMese As Integer, bin As Integer) As Double
        Get
            Return mTbinH(indMese, bin)
        End Get
    End Property

    Public ReadOnly Property TbinW(indMese As Integer, bin As Integer) As Double
        Get
            Return mTbinW(indMese, bin)
        End Get
    End Property

    ''' <summary>
    ''' Builds a temperature frequency table: each month's temperatures follow a normal distribution
    ''' around Mesi.Te. The hours in each integer bin are scaled to the heating days (mTbinH) and to
    ''' the whole month (mTbinW).
    ''' </summary>
    Private Sub CalcBin()
        Dim sigma(0 To 12) As Double
        ' Correction applied in full to January and at half weight to February and December. It
        ' depends on how far January's mean lies from mTprog and on January's daily horizontal
        ' irradiation.
        Dim c As Double = -0.502 - 0.15825 * (Mesi(1).Te - mTprog) +
            0.06375 * (Mesi(1).Te - mTprog) ^ 2 - 0.16 * Mesi(1).IrrGiorno(0) * 3.6
        For m = 1 To 12
            ' Spread grows with daily horizontal irradiation. A daily value of 2 gives 1.8 + 2 ×
            ' 3.6 × 0.16 = 2.952.
            sigma(m) = 1.8 + Mesi(m).IrrGiorno(0) * 3.6 * 0.16
            If m = 1 Then
                sigma(m) += c
            ElseIf m = 2 Or m = 12 Then
                sigma(m) += 0.5 * c
            End If
        Next

        'determino l'ampiezza con buona accuratezza
        Dim tol As Double = 0.015
        Dim m1 As Integer = 1
        Dim m2 As Integer = 7
        Dim mBin, MBin2 As Integer
        Dim occ0, occb As Double
        'parto da gennaio
        mBinMin = Mesi(m1).Te
        occ0 = KbinMese(mBinMin, 1, sigma(1))
        ' With sigma 2.952, the peak density is about 0.135 and drops below 0.015 about 6.2
        ' degrees from the mean, so the range reaches roughly six bins below January's mean.
        Do While occ0 > tol
            mBinMin -= 1
            occ0 = KbinMese(mBinMin, 1, sigma(1))
            If occ0 < tol Then
                mBinMin += 1
                Exit Do
            End If
        Loop
        ' July's mean and spread set the upper end in the same way, stepping upward.
        mBinMax = Mesi(m2).Te
        occ0 = KbinMese(mBinMax, m2, sigma(7))
        Do While occ0 > tol
            mBinMax += 1
            occ0 = KbinMese(mBinMax, m2, sigma(7))
            If occ0 < tol Then
                mBinMax -= 1
                Exit Do
            End If
        Loop
        ReDim mTbinH(0 To 12, 0 To mBinMax - mBinMin)
        ReDim mTbinW(0 To 12, 0 To mBinMax - mBinMin)
        For m = 1 To 12
            occb = 0
            For mBin = mBinMin To mBinMax
                occ0 = KbinMese(mBin, m, sigma(m))
                ' Bins whose density is at or below tol stay 0. Dividing by occb, the sum of the
                ' kept densities, makes each month's kept bins add up exactly to 24 × Risc(m) in
                ' mTbinH and 24 × days in mTbinW. For a 31-day month, the mTbinW row sums to 744.
                If occ0 > tol Then
                    occb += occ0
                    mTbinH(m, mBin - mBinMin) = occ0 * 24 * Risc(m)
                    mTbinW(m, mBin - mBinMin) = occ0 * 24 * ZenvozoUtil.GiorniMese(m)
                End If
            Next
            For MBin2 = mBinMin To mBinMax
                mTbinH(m, MBin2 - mBinMin) /= occb
                mTbinW(m, MBin2 - mBinMin) /= occb
            Next
        Next
    End Sub

    ''' <summary>
    ''' Normal probability density at the bin, with mean Mesi(mese).Te and standard deviation sigma.
    ''' At bin = Te it equals 1 / (sigma × sqrt(2π)).
    ''' </summary>
    Private Function KbinMese(bin As Integer, mese As Integer, sigma As Double) As Double
        KbinMese = Math.Exp(-0.5 * (bin - Mesi(mese).Te) ^ 2 / sigma ^ 2) / (sigma * Math.Sqrt(2 * Math.PI))
    End Function

    Private Sub CalcolaOmbre()
        'tavole A.28, A.39, A.40 del Cdp n.4
        Dim latBasso, latAlto As Integer
        Dim FhorBasso(0 To 12, 0 To 8, 0 To 4) As Double
        Dim FhorAlto(0 To 12, 0 To 8, 0 To 4) As Double
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim lats() As Integer = {38, 40, 42, 44}
        Dim LatRange() As (Integer, Integer) = {(36, 38), (38, 40), (40, 42), (42, 44)}
        ' Same band choice as CalcIrrOra, on a lower grid. mLat 39.2 gives 38-40, and anything
        ' above 44 keeps 42-44.
        Dim ariLat As Integer = Array.FindIndex(lats, Function(l) mLat <= l)
        If ariLat = -1 Then ariLat = LatRange.Length - 1
        latBasso = LatRange(ariLat).Item1
        latAlto = LatRange(ariLat).Item2
        ' The arrays are reference types, so writes through f3 land directly in mFhor, mFov and
        ' mFfin. nOrient is the highest angle index filled for each table.
        Dim _tabs As New Dictionary(Of String, (f As Double(,,), nOrient As Integer)) From {
            {"Fhor", (mFhor, 4)},
            {"Fov", (mFov, 3)},
            {"Ffin", (mFfin, 3)}
        }
        For Each ta In _tabs.Keys
            Dim nOrient As Integer = _tabs(ta).nOrient
            Dim f3 = _tabs(ta).f
            ' FhorBasso and FhorAlto are reused for all three tables. Fov and Ffin write only
            ' angles 0 to 3, and each table overwrites what it reads.
            For Each _lat In {latBasso, latAlto}
                cmd.CommandText = $"SELECT * FROM {ta} WHERE lat={_lat} ORDER BY mese,angolo"
                cmd.Connection = mConnCli
                dr = cmd.ExecuteReader
                Do While dr.Read
                    Dim mese As Integer = dr("mese")
                    Dim angolo As Integer = dr("angolo")
                    For ior As Integer = 1 To 8
                        If _lat = latBasso Then
                            ' Columns 4 to 11 hold orientations 1 to 8. Orientation 0 is never
                            ' read, so its factors keep the constructor's 1.
                            FhorBasso(mese, ior, angolo) = dr(ior + 3)
                        Else
                            FhorAlto(mese, ior, angolo) = dr(ior + 3)
                        End If
                    Next
                Loop
                dr.Close()
            Next
            For mese As Integer = 1 To 12
                For ior As Integer = 1 To 8
                    For angolo = 0 To nOrient
                        f3(mese, ior, angolo) = ZenvozoUtil.Interp(mLat, latBasso, latAlto, FhorBasso(mese, ior, angolo), FhorAlto(mese, ior, angolo))
                    Next
                Next
            Next
        Next 'per ogni tabella delle ombre
        ' Table Fdiff gives one factor per angle. tipo 0, 1 and 2 go to mFhorD, mFovD and mFfinD,
        ' and any other tipo is skipped.
        Dim _FD As New Dictionary(Of Byte, Action(Of Integer, Double)) From {
            {0, Sub(ang, val) mFhorD(ang) = val},
            {1, Sub(ang, val) mFovD(ang) = val},
            {2, Sub(ang, val) mFfinD(ang) = val}
        }
        ' The command still uses mConnCli, set inside the loop above.
        cmd.CommandText = "SELECT * FROM Fdiff ORDER BY ID"
        dr = cmd.ExecuteReader()
        Do While dr.Read()
            Dim tipo As Byte = dr("tipo")
            Dim angolo As Integer = dr("angolo")
            Dim F As Double = dr("F")
            If _FD.ContainsKey(tipo) Then _FD(tipo).Invoke(angolo, F)
        Loop
        dr.Close()
    End Sub

    ''' <summary>
    ''' Indexed (month, orientation, angle), the same layout CalcolaOmbre writes.
    ''' </summary>
    Public ReadOnly Property Fov(index1 As Integer, index2 As Integer, index3 As Integer) As Double
        Get
            Return mFov(index1, index2, index3)
        End Get
    End Property

    Public ReadOnly Property Fhor(index1 As Integer, index2 As Integer, index3 As Integer) As Double
        Get
            Return mFhor(index1, index2, index3)
        End Get
    End Property

    Public ReadOnly Property Ffin(index1 As Integer, index2 As Integer, index3 As Integer) As Double
        Get
            Return mFfin(index1, index2, index3)
        End Get
    End Property

    Public ReadOnly Property FovD(Index As Integer) As Double
        Get
            Return mFovD(Index)
        End Get
    End Property

    Public ReadOnly Property FhorD(Index As Integer) As Double
        Get
            Return mFhorD(Index)
        End Get
    End Property

    Public ReadOnly Property FfinD(Index As Integer) As Double
        Get
            Return mFfinD(Index)
        End Get
    End Property

    ''' <summary>
    ''' Keys must match mRegione exactly, with case-sensitive comparison. "LAZIO" gives "12", and an
    ''' unknown region gives an empty string.
    ''' </summary>
    Public Function CodRegione() As String
        Dim kr As New Dictionary(Of String, String) From {
            {"PIEMONTE", "01"},
            {"VAL D'AOSTA", "02"},
            {"LOMBARDIA", "03"},
            {"VENETO", "05"},
            {"FRIULI", "06"},
            {"LIGURIA", "07"},
            {"EMILIA", "08"},
            {"TOSCANA", "09"},
            {"UMBRIA", "10"},
            {"MARCHE", "11"},
            {"LAZIO", "12"},
            {"ABRUZZO", "13"},
            {"MOLISE", "14"},
            {"CAMPANIA", "15"},
            {"PUGLIA", "16"},
            {"BASILICATA", "17"},
            {"CALABRIA", "18"},
            {"SICILIA", "19"},
            {"SARDEGNA", "20"}
        }

        ' TRENTINO splits by province code: BZ gives "21" and any other gives "22".
        If mRegione = "TRENTINO" Then
            Return If(mSigla = "BZ", "21", "22")
        End If
        Return If(kr.TryGetValue(mRegione, Nothing), kr(mRegione), "")
    End Function

    Public Property IndNorma As Integer
        Get
            Return mIndNorma
        End Get
        Set(Value As Integer)
            ' Assigning the current value does nothing, so none of the reloads below run.
            If mIndNorma = Value Then Exit Property
            ' The event fires before the new value is stored, so handlers still read the old
            ' IndNorma.
            If (mIndNorma < 0) <> (Value < 0) Then
                RaiseEvent ApriClima(TypeOf Me Is ClsClimaOra)
            End If
            mIndNorma = Value
            ' Going to 0 also resets IndGG, whose setter runs CalcGG and CalcT.
            If Value = 0 Then IndGG = 0
            ' Any non-negative value reloads both provinces and the municipality from the
            ' reference tables chosen by the new mode, then rebuilds the derived values. A
            ' negative value is only stored.
            If Value >= 0 Then
                SelSigla() 'serve IndNorma per selezionare per le dati delle Irradianzw
                SelSiglaRif()
                SelComune()
                CalcUrel()
                CalcTora()
                CalcGG()
                CalcT()
                mIrrMediaRoma = If(Value = 0, 184.05, 180.84)
            End If
        End Set
    End Property

    Public Property ID As Integer
        Get
            Return mID
        End Get
        Set
            ' With no province code, the ID refers to a user location and ApriUte loads it from
            ' the user database. Otherwise SelComune reloads the municipality row.
            mID = Value
            If String.IsNullOrEmpty(mSigla) Then
                ApriUte(ConnCliUte, mID)
                Exit Property
            End If
            SelComune()
        End Set
    End Property

    Public Overridable Property Sigla As String
        Get
            Return mSigla
        End Get
        Set(Value As String)
            ' A new province also becomes the reference province. Latitude, altitude and every
            ' derived value are reset from the province row, so any municipality-specific values
            ' need SelComune or the ID setter afterwards.
            mSigla = Value
            mSiglaRif = mSigla
            SelSigla()
            mLatGr = mLatGrProv1
            mLatMin = mLatMinProv1
            mLatSec = mLatSecProv1
            CalcLat()
            mAltCom = mAltRif
            mAlt = mAltRif
            CalcGG()
            CalcT() 'serve per la componente orizzontale della radiazione diffusa, In ApriUte
            CalcRhoA()
            For i = 1 To 12
                Mesi(i).Press = mPressRif(i)
            Next
            CalcUrel() 'serve mPressRif
            ' Only mode 0 needs CalcIrr, because the other modes fill Mesi irradiation directly
            ' inside SelSigla.
            If IndNorma = 0 Then CalcIrr()
            ' Expects at least 24 rows sorted by hour. With ZR "B", months 1 to 11 take columns 2
            ' to 12 and December takes column 1; otherwise month k takes column k.
            Dim cmd As New OleDbCommand("SELECT * FROM ph ORDER BY ora", mConnCli)
            Dim dr As OleDbDataReader = cmd.ExecuteReader()
            For i = 1 To 24
                dr.Read()
                If mZonaR = "B" Then
                    For k = 1 To 11
                        mPh(i, k) = dr(k + 1)
                    Next
                    mPh(i, 12) = dr(1)
                Else
                    For k = 1 To 12
                        mPh(i, k) = dr(k)
                    Next
                End If
            Next
            dr.Close()
            CalcTora()
        End Set
    End Property

    ''' <summary>
    ''' Runs CalcGG and CalcT even when the value is unchanged.
    ''' </summary>
    Public Property IndGG As Byte
        Get
            Return mIndGG
        End Get
        Set(Value As Byte)
            mIndGG = Value
            CalcGG()
            CalcT()
        End Set
    End Property

    Public ReadOnly Property IrrMediaRoma As Double
        Get
            Return mIrrMediaRoma
        End Get
    End Property

    Public ReadOnly Property Tint As Double
        Get
            Return mTint
        End Get
    End Property

    Public ReadOnly Property TintE As Double
        Get
            Return mTintE
        End Get
    End Property

    ''' <summary>
    ''' Minutes and seconds take the sign of the degrees. 41°54'00" gives 41.9 and -12°30'00" gives
    ''' -12.5. Each call reloads mOmegaSol, the shading factors and the hourly irradiation for the
    ''' new latitude, which means several database queries per latitude setter.
    ''' </summary>
    Protected Sub CalcLat()
        mLat = mLatGr + Math.Sign(mLatGr) * mLatMin / 60 + Math.Sign(mLatGr) * mLatSec / 3600
        CalcOmega(mLat)
        CalcolaOmbre()
        CalcIrrOra()
    End Sub

    ''' <summary>
    ''' Loads the municipality with ID mID. Altitude, latitude and longitude from that row replace
    ''' the province values, and each change triggers its recalculation chain.
    ''' </summary>
    Public Sub SelComune()
        If String.IsNullOrEmpty(mSigla) Then Exit Sub
        'seleziona i dati del comune
        Dim q = $"SELECT * FROM comuni WHERE ID={mID}"
        Dim cmd As New OleDbCommand With {
            .Connection = mConnCli,
            .CommandText = q
        }
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        If dr Is Nothing Then Exit Sub
        If dr.HasRows Then
            dr.Read()
            mComune = dr.Item("comune").ToString
            mGGrif = dr.Item("GG")
            mGGrifN = dr.Item("GGn")
            mAltCom = dr.Item("alt")
            mAlt = mAltCom
            CalcRhoA()
            CalcGG()
            CalcT()
            mLatGr = CInt(dr.Item("latGr"))
            mLatMin = dr.Item("latPr")
            mLatSec = dr.Item("latSec")
            CalcLat()
            mLongGr = CInt(dr.Item("longGr"))
            mLongMin = dr.Item("longPr")
            mLongSec = dr.Item("longSec")
            mLong = mLongGr + mLongMin / 60 + mLongSec / 3600
            mIstat = dr.Item("istat").ToString
            mCodCat = dr.Item("catasto").ToString
        Else
            mIstat = ""
            mCodCat = ""
            mAltCom = mAltRif
            mAlt = mAltCom
        End If
        dr.Close()
    End Sub

    Public ReadOnly Property CodCat As String
        Get
            Return mCodCat
        End Get
    End Property

    Public Property Istat As String
        Get
            Return mIstat
        End Get
        Set(Value As String)
            ' Codes shorter than six characters are left-padded with zeros, so "1001" becomes
            ' "001001".
            If Value Is Nothing Then Exit Property
            Do While Value.Length < 6
                Value = "0" & Value
            Loop
            Dim CmdC As New OleDbCommand("SELECT ID,sigla FROM comuni WHERE istat=@istat", ConnCli)
            CmdC.Parameters.AddWithValue("@istat", Value)
            Dim drC As OleDbDataReader = Nothing
            ' mSigla and mID are assigned to fields, bypassing their setters. If no row matches,
            ' the first Item access throws before anything is changed, and the exception is
            ' swallowed.
            Try
                drC = CmdC.ExecuteReader
                drC.Read()
                mSigla = drC.Item("sigla").ToString
                SelSigla()
                mID = drC.Item("ID")
                SelComune()
            Catch
            Finally
                drC?.Close()
            End Try
        End Set
    End Property

    Public Property Comune As String
        Get
            Return mComune
        End Get
        Set(Value As String)
            ' Only renames; no lookup runs.
            mComune = Value
        End Set
    End Property

    Public ReadOnly Property Prov As String
        Get
            Return mProv
        End Get
    End Property

    Public ReadOnly Property Regione As String
        Get
            Return mRegione
        End Get
    End Property

    Public Overridable Property SiglaRif As String
        Get
            Return mSiglaRif
        End Get
        Set
            ' Only a different value reloads the reference province.
            If mSiglaRif <> Value Then
                mSiglaRif = Value
                SelSiglaRif()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reads the reference province. With IndNorma 1 it replaces altitude base, lapse rate, design
    ''' and maximum temperatures, daily swing and wind, then reloads temperatures, pressures and
    ''' irradiation from it. For any other mode it supplies province 2 for the latitude
    ''' interpolation in CalcIrr.
    ''' </summary>
    Public Sub SelSiglaRif()
        If String.IsNullOrEmpty(mSigla) Then Exit Sub
        mSiglaRif = VerSigla(mSiglaRif)
        Dim cmd As New OleDbCommand("SELECT * FROM prov WHERE sigla=@sigla", mConnCli)
        cmd.Parameters.AddWithValue("@sigla", mSiglaRif)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        dr.Read()
        Dim IDp As Integer = dr.Item("ID")
        If mIndNorma = 1 Then
            mAltRif = dr.Item("quota")
            If dr.Item("delta") = 0 Then
                mDelta = 1
            Else
                mDelta = 1 / dr.Item("delta")
            End If
            mTprogRif = dr.Item("Tprog")
            mTmaxRif = dr.Item("Tmax")
            mDeltaEst = dr.Item("DeltaT")
            mVventM = dr.Item("ventoN")
            dr.Close()
            LeggiTempPress(IDp)
            ' Current daily values seed the buffer, so orientations that LeggiIrr does not write
            ' keep their values. Writing back through the indexer, multiplied by the days of the
            ' month, stores the same daily figure.
            Dim irrad(0 To 12)() As Double
            For m = 1 To 12
                irrad(m) = (From j In Enumerable.Range(0, 9) Select Mesi(m).IrrGiorno(j)).ToArray
            Next
            LeggiIrr(IDp, irrad)
            For m = 1 To 12
                For ior = 0 To 8
                    Mesi(m)(ior) = irrad(m)(ior) * ZenvozoUtil.GiorniMese(m)
                Next
            Next
            CalcGG()
            CalcT()
            dr.Close()
        Else
            mLatGrProv2 = dr("latGr")
            mLatMinProv2 = dr("latPr")
            mLatSecProv2 = dr("latSec")
            ' Unlike CalcLat, no sign is applied to minutes and seconds here.
            mLatProv2 = mLatGrProv2 + mLatMinProv2 / 60 + mLatSecProv2 / 3600
            mImsProv2 = dr.Item("irradianza")
            dr.Close()

            LeggiIrr(IDp, mIrrProv2)
            For m = 1 To 12
                ' Must run after LeggiIrr, which is what writes the province's diffuse totals into
                ' Mesi.
                mIrrDiffProv2(m) = Mesi(m).IrrDiff / ZenvozoUtil.GiorniMese(m)
            Next
            CalcIrr()
        End If
    End Sub

    Public ReadOnly Property Ims As Double
        Get
            Return mIms
        End Get
    End Property

    ''' <summary>
    ''' Brackets the latitude with two whole degrees, kept between 37 and 47. 41.3 rounds to 41 and
    ''' gives 41-42; 41.7 rounds to 42, lies below it and also gives 41-42; 36.5 rounds to 36 (half
    ''' to even) and is clamped to 37-38; 48 becomes 46-47.
    ''' </summary>
    Private Sub CalcOmega(latit As Double)
        Dim latBasso, latAlto As Integer
        Dim _latit As Integer = Math.Round(latit, 0)
        If latit < _latit Then
            latBasso = _latit - 1
            latAlto = _latit
        Else
            latBasso = _latit
            latAlto = _latit + 1
        End If
        If latBasso < 37 Then
            latBasso = 37
            latAlto = 38
        End If
        If latAlto > 47 Then
            latAlto = 47
            latBasso = 46
        End If
        Dim cmd As New OleDbCommand($"SELECT * FROM omegaS WHERE lat={latBasso}", mConnCli)
        Dim drB As OleDbDataReader = cmd.ExecuteReader()
        drB.Read()

        Dim cmdA As New OleDbCommand($"SELECT * FROM omegaS WHERE lat={latAlto}", mConnCli)
        Dim drA As OleDbDataReader = cmdA.ExecuteReader()
        drA.Read()
        Dim omB, omA As Double
        For m = 1 To 12
            ' Columns 1 to 12 of omegaS hold the months in degrees; they are interpolated and
            ' converted to radians.
            omB = drB(m)
            omA = drA(m)
            mOmegaSol(m) = ZenvozoUtil.Interp(latit, latBasso, latAlto, omB, omA) * Math.PI / 180
        Next

        drB.Close()
        drA.Close()
    End Sub

    ''' <summary>
    ''' beta and gamma are in radians. Returns 13 values, index 0 unused, all zero when CalcOmega
    ''' has not filled mOmegaSol yet. For each month, the beam factor r is the integral of M1G +
    ''' M2G·cos x + M3G·sin x over the hour angles where that expression is positive and the sun is
    ''' up (within ±ω), divided by the horizontal integral N.
    ''' </summary>
    Public Function IrradiazioneGiorno(beta As Double, gamma As Double) As Double()
        Dim latit As Double = mLat * Math.PI / 180 'latitudine in radianti
        Dim M1 As Double = Math.Sin(latit) * Math.Cos(beta) - Math.Cos(latit) * Math.Sin(beta) * Math.Cos(gamma)
        Dim M2 As Double = Math.Cos(latit) * Math.Cos(beta) + Math.Sin(latit) * Math.Sin(beta) * Math.Cos(gamma)
        Dim M3 As Double = Math.Sin(beta) * Math.Sin(gamma)
        Dim k, M4, N, S, r, AngOmbra1, AngOmbra2, AngOmbra3 As Double
        Dim M1G, M2G, M3G As Double
        Dim X2, X1, X2a, X1a As Double
        Dim IrradGiorno(0 To 12) As Double
        If mOmegaSol(1) = 0 Then Return IrradGiorno
        For m = 1 To 12
            k = Math.Sin(mDeltaSol(m)) * Math.Sin(latit)
            M4 = Math.Cos(mDeltaSol(m)) * Math.Cos(latit)
            N = 2 * (k * mOmegaSol(m) + M4 * Math.Sin(mOmegaSol(m)))
            M1G = Math.Sin(mDeltaSol(m)) * M1
            M2G = Math.Cos(mDeltaSol(m)) * M2
            M3G = Math.Cos(mDeltaSol(m)) * M3
            ' With t = tan(x/2), the expression becomes (M1G−M2G)t² + 2·M3G·t + (M1G+M2G) = 0, and
            ' Delta is the discriminant divided by four. A negative Delta means no zero crossing,
            ' so the sign at x = 0, M1G + M2G, decides between the whole day and none of it.
            Dim Delta As Double = M2G * M2G + M3G * M3G - M1G * M1G
            If Delta < 0 Then '114
                If M1G + M2G <= 0 Then
                    X1 = 0
                    X2 = 0
                Else '115'
                    X1 = -mOmegaSol(m)
                    X2 = mOmegaSol(m)
                End If
            ElseIf M1G = M2G Then '119
                X1 = -mOmegaSol(m)
                X2 = mOmegaSol(m)
            Else '122
                ' Each root is tested by the slope of the expression there: a positive slope marks
                ' where the positive region starts (AngOmbra2), otherwise where it ends
                ' (AngOmbra3).
                AngOmbra1 = 2 * Math.Atan((-M3G - Math.Sqrt(Delta)) / (M1G - M2G))
                If M3G * Math.Cos(AngOmbra1) > M2G * Math.Sin(AngOmbra1) Then
                    AngOmbra2 = AngOmbra1
                Else
                    AngOmbra3 = AngOmbra1
                End If
                AngOmbra1 = 2 * Math.Atan((-M3G + Math.Sqrt(Delta)) / (M1G - M2G))
                If M3G * Math.Cos(AngOmbra1) > M2G * Math.Sin(AngOmbra1) Then
                    AngOmbra2 = AngOmbra1
                Else
                    AngOmbra3 = AngOmbra1
                End If
                X1a = 0 'ramo a
                X2a = 0
                '126
                If AngOmbra2 <= -mOmegaSol(m) Then '129
                    If AngOmbra3 > mOmegaSol(m) Then '133
                        X1 = -mOmegaSol(m)
                        X2 = mOmegaSol(m)
                    Else '131
                        X1 = -mOmegaSol(m)
                        X2 = AngOmbra3
                    End If
                Else '136'
                    If (AngOmbra3 > mOmegaSol(m)) Then '139
                        X1 = AngOmbra2
                        X2 = mOmegaSol(m)
                    Else '137
                        If AngOmbra2 < AngOmbra3 Then
                            X1 = AngOmbra2
                            X2 = AngOmbra3
                        Else '146
                            If AngOmbra2 < mOmegaSol(m) Then
                                If AngOmbra3 > -mOmegaSol(m) Then
                                    X1 = -mOmegaSol(m)
                                    X2 = AngOmbra3
                                    X1a = AngOmbra2
                                    X2a = mOmegaSol(m)
                                Else '153
                                    X1 = AngOmbra2
                                    X2 = mOmegaSol(m)
                                End If
                            Else '150
                                If AngOmbra3 > -mOmegaSol(m) Then
                                    X1 = -mOmegaSol(m)
                                    X2 = AngOmbra3
                                Else '158
                                    X1 = 0
                                    X2 = 0
                                End If
                            End If
                        End If '137'
                    End If '136'
                End If '126
            End If '114'
            ' Closed-form integral of M1G + M2G·cos x + M3G·sin x from X1 to X2. For a horizontal
            ' surface (beta 0) it equals N, giving r = 1.
            S = M1G * (X2 - X1) + M2G * (Math.Sin(X2) - Math.Sin(X1)) - M3G * (Math.Cos(X2) - Math.Cos(X1))
            If X1a <> 0 Or X2a <> 0 Then
                S += M1G * (X2a - X1a) + M2G * (Math.Sin(X2a) - Math.Sin(X1a)) - M3G * (Math.Cos(X2a) - Math.Cos(X1a))
            End If
            r = S / N
            ' Daily beam and diffuse come from the monthly totals divided by the days of the
            ' month.
            Dim IrrorM = Mesi(m).IrrDir / ZenvozoUtil.GiorniMese(m)
            Dim IrrdiffM = Mesi(m).IrrDiff / ZenvozoUtil.GiorniMese(m)
            Dim IrrM = IrrorM + IrrdiffM
            Dim IrrBeta As Double = (1 - IrrdiffM / IrrM) * r + (1 + Math.Cos(beta)) * IrrdiffM / (2 * IrrM) + mAlbedo * (1 - Math.Cos(beta)) / 2
            IrradGiorno(m) = IrrBeta * IrrM
            ' Beam scaled by r, plus diffuse weighted by (1+cos β)/2, plus ground reflection of
            ' the global value weighted by albedo·(1−cos β)/2. A horizontal surface gets beam +
            ' diffuse; a vertical one gets beam·r + diffuse/2 + 0.1·global with albedo 0.2.
            IrradGiorno(m) = IrrorM * r + (1 + Math.Cos(beta)) * IrrdiffM / 2 + mAlbedo * (1 - Math.Cos(beta)) * IrrM / 2
        Next
        Return IrradGiorno
    End Function

    Private Sub CalcRhoA()
        ' Density 1.204 × (1 − 0.00651·alt/288)^4.255, written with Exp and Log. At 0 m it is
        ' 1.204 and at 1000 m about 1.092.
        mRhoA = 1.204 * Math.Exp(4.255 * Math.Log(1 - 0.00651 * mAlt / 288))
    End Sub

    ''' <summary>
    ''' Applied before every prov lookup to both codes: CI and VS become SU, OT becomes SS, OG
    ''' becomes NU, and any other code is kept.
    ''' </summary>
    Private Function VerSigla(si As String) As String
        Select Case si
            Case "CI", "VS"
                Return "SU"
            Case "OT"
                Return "SS"
            Case "OG"
                Return "NU"
            Case Else
                Return si
        End Select
    End Function

    ''' <summary>
    ''' Loads province 1 from prov and writes mSigla back normalized. It also sets longitude,
    ''' reference temperatures and the hourly mDeltaT, but does not run CalcT; callers do that.
    ''' </summary>
    Public Sub SelSigla()
        If String.IsNullOrEmpty(mSigla) Then Exit Sub
        mSigla = VerSigla(mSigla)
        Dim cmd As New OleDbCommand With {
            .Connection = mConnCli,
            .CommandText = "SELECT * FROM prov WHERE sigla=@sigla"
        }
        cmd.Parameters.AddWithValue("@sigla", mSigla)
        Dim ID As Integer
        Using dr As OleDbDataReader = cmd.ExecuteReader()
            With dr
                .Read()
                mProv = .Item("prov").ToString
                mRegione = .Item("reg").ToString
                ID = CInt(.Item("ID"))
                mAltRifProg = .Item("alt")
                ' Mode 0 takes the temperature base altitude from "alt"; every other mode takes it
                ' from "quota".
                mAltRif = .Item(If(mIndNorma <> 0, "quota", "alt"))
                If .Item("delta") = 0 Then
                    mDelta = 1
                Else
                    mDelta = 1 / .Item("delta")
                End If
                mGGrif = .Item("GG")
                mGGrifN = .Item("GGn")
                mLatGrProv1 = .Item("latGr")
                mLatMinProv1 = .Item("latPr")
                mLatSecProv1 = .Item("latSec")
                mLatProv1 = mLatGrProv1 + mLatMinProv1 / 60 + mLatSecProv1 / 3600
                ' Province 2 starts at the same latitude until SelSiglaRif loads its own.
                mLatProv2 = mLatProv1
                mLongGr = CInt(.Item("longGr"))
                mLongMin = .Item("longPr")
                mLongSec = .Item("longSec")
                CalcLong()
                mTprogRif = .Item("Tprog")
                mTprog = mTprogRif
                ' Mode 0 keeps the province irradiance for interpolation and reads the "vento"
                ' column; other modes read "ventoN".
                If mIndNorma = 0 Then
                    mImsProv1 = .Item("irradianza")
                    mIms = .Item("irradianza")
                    mVventM = .Item("vento")
                Else
                    mVventM = .Item("ventoN")
                End If
                mZonaR = .Item("ZR").ToString
                mTmaxRif = .Item("Tmax")
                mDeltaEst = .Item("DeltaT")
            End With 'dr
        End Using
        LeggiTempPress(ID)
        ' Mode 0 stores daily irradiation in the province 1 buffer for CalcIrr. Other modes write
        ' it straight into Mesi, seeding the buffer first as SelSiglaRif does.
        If mIndNorma = 0 Then
            LeggiIrr(ID, mIrrProv1)
            For m = 1 To 12
                mIrrDiffProv1(m) = Mesi(m).IrrDiff / ZenvozoUtil.GiorniMese(m)
            Next
        Else
            Dim irrad(0 To 12)() As Double
            For m = 1 To 12
                irrad(m) = (From j In Enumerable.Range(0, 9) Select Mesi(m).IrrGiorno(j)).ToArray
            Next
            LeggiIrr(ID, irrad)
            For m = 1 To 12
                For ior = 0 To 8
                    Mesi(m)(ior) = irrad(m)(ior) * ZenvozoUtil.GiorniMese(m)
                Next
            Next
        End If
        ' The parameter from the prov query is cleared so it is not bound to the new statement.
        cmd.Parameters.Clear()
        cmd.CommandText = $"SELECT * FROM deltaT WHERE ID={ID}"
        Using dr = cmd.ExecuteReader()
            dr.Read()
            For i = 1 To 12
                ' Columns 2 to 13 of deltaT hold months 1 to 12.
                mDeltaT(i) = dr(i + 1)
            Next
        End Using
        CalcExtraFlusso()
    End Sub

    ''' <summary>
    ''' Mode 1 reads the "N" variants of both tables. When no row matches, every month keeps its
    ''' previous values.
    ''' </summary>
    Private Sub LeggiTempPress(IDp As Integer)
        Dim tn = "temper"
        Dim pn = "pressioni"
        If mIndNorma = 1 Then
            tn &= "N"
            pn &= "N"
        End If
        Dim sql = $"SELECT t.*, p.* FROM {tn} AS t INNER JOIN {pn} AS p ON t.ID=p.ID WHERE t.ID={IDp}"
        Using cmd As New OleDbCommand(sql, mConnCli)
            Using dr = cmd.ExecuteReader
                If Not dr.Read Then Exit Sub
                For m = 1 To 12
                    ' Mesi.Te briefly holds the uncorrected value here; CalcT later replaces it
                    ' with the altitude-corrected one.
                    mTeRif(m) = dr(m)
                    Mesi(m).Te = mTeRif(m)
                    ' Pressure for month m comes from column 14 + m of the joined row (January at
                    ' 15), so this offset depends on how many columns the temperature table
                    ' contributes.
                    mPressRif(m) = dr(15 + m - 1)
                Next
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Fills the daily irradiation buffer for one province by orientation and sets IrrDir and
    ''' IrrDiff in Mesi. In mode 1 it also sets mIms from the largest monthly horizontal value: 1000
    ''' × max / 24, so a maximum of 6 gives 250.
    ''' </summary>
    Private Sub LeggiIrr(IDp As Integer, ByRef Irrad()() As Double)
        Dim cmd As New OleDbCommand("", mConnCli)
        Dim ip As Integer
        Dim rifN As Double = 0
        If mIndNorma = 1 Then
            cmd.CommandText = $"SELECT * FROM irrMeseN WHERE ID={IDp} ORDER BY orient"
        Else
            cmd.CommandText = $"SELECT * FROM IrrMese WHERE ID={IDp} ORDER BY orient"
        End If
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        Dim ior As Integer = 0
        ' For these two codes, only the rows present are used. The even indices 2, 4, 6 and 8 are
        ' zeroed; orient 0 fills index 0, orient 10 gives diffuse monthly totals, and orient 1 to
        ' 4 fill indices 1, 3, 5 and 7 (orient 3 goes to index 5).
        If mSigla = "LG" Or mSigla = "LN" Then
            'mette a zero le componenti verticali
            For m = 1 To 12
                For ior = 1 To 4
                    Irrad(m)(2 * ior) = 0
                Next
            Next
            Do While dr.Read
                ip = dr("orient")
                Select Case ip
                    Case 0 'orizzontale
                        For m = 1 To 12
                            Irrad(m)(0) = dr(m + 1)
                        Next
                    Case 10   'orizzontale
                        For m = 1 To 12
                            Mesi(m).IrrDiff = dr(m + 1) * ZenvozoUtil.GiorniMese(m)
                        Next
                    Case Else
                        For m = 1 To 12
                            Irrad(m)(2 * ip - 1) = dr(m + 1)
                        Next
                End Select
            Loop
            dr.Close()
            For m = 1 To 12
                If mIndNorma = 1 AndAlso rifN < Irrad(m)(0) Then rifN = Irrad(m)(0)
                ' In this branch index 0 is treated as beam only.
                Mesi(m).IrrDir = Irrad(m)(0) * ZenvozoUtil.GiorniMese(m)
            Next
            If mIndNorma = 1 Then mIms = 1000 * rifN / 24
            Return
        End If
        ' Other codes fill indices 0, 1, 2 and so on in orient order. Mode 0 divides every value
        ' by 3.6, so 10.8 becomes 3.
        Do While dr.Read
            For m = 1 To 12
                If mIndNorma = 1 Then
                    Irrad(m)(ior) = dr(m + 1)
                Else
                    Irrad(m)(ior) = dr(m + 1) / 3.6
                End If
            Next
            ior += 1
        Loop
        dr.Close()
        For m = 1 To 12
            If mIndNorma = 1 Then
                If rifN < Irrad(m)(0) Then rifN = Irrad(m)(0)
            Else
                ' In mode 0, index 6 (diffuse) is added into index 0, making it a total. A
                ' horizontal 3 and a diffuse 1 give a total 4, a daily beam of 3 and a daily
                ' diffuse of 1.
                Irrad(m)(0) += Irrad(m)(6) 'riporto su un'unica variabile sia la componente
                'orizzontale diretta che quella diffusa
            End If
            Mesi(m).IrrDir = (Irrad(m)(0) - Irrad(m)(6)) * ZenvozoUtil.GiorniMese(m)
            Mesi(m).IrrDiff = Irrad(m)(6) * ZenvozoUtil.GiorniMese(m)
            ' Indices 6, 7 and 8 are rebuilt as mirrors of 4, 3 and 2, after index 6 has already
            ' served as the diffuse value.
            For ior = 6 To 8
                Irrad(m)(ior) = Irrad(m)(10 - ior)
            Next
        Next
        If mIndNorma = 1 Then mIms = 1000 * rifN / 24
    End Sub

    Public ReadOnly Property Vvent(Index As Integer) As Double
        Get
            Return mVvent(Index)
        End Get
    End Property

    Public ReadOnly Property VventM As Double
        Get
            Return mVventM
        End Get
    End Property

    ''' <summary>
    ''' Index 0 recomputes all months; otherwise only that month. Humidity comes from the reference
    ''' pressure at the reference temperature, and the pressure is then recomputed at the corrected
    ''' temperature with the same humidity. Saturation 1000 with pressure 700 gives 70%; at a
    ''' corrected saturation of 800 the pressure becomes 560.
    ''' </summary>
    Protected Overridable Sub CalcUrel(Optional Index As Integer = 0)

        If Index = 0 Then
            Dim Pv As Double
            For m = 1 To 12
                Pv = ZenvozoUtil.PressSat(mTeRif(m))
                Mesi(m).Urel = mPressRif(m) * 100 / Pv
                Pv = ZenvozoUtil.PressSat(Mesi(m).Te)
                Mesi(m).Press = Mesi(m).Urel / 100 * Pv
            Next
        Else
            Dim Pv As Double = ZenvozoUtil.PressSat(mTeRif(Index))
            Mesi(Index).Urel = mPressRif(Index) * 100 / Pv
            Pv = ZenvozoUtil.PressSat(Mesi(Index).Te)
            Mesi(Index).Press = Mesi(Index).Urel / 100 * Pv
        End If
        CalcEntalpia()
    End Sub

    Private Sub CalcEntalpia()
        Dim x As Double
        For m = 1 To 12
            x = ZenvozoUtil.UmidAss(Mesi(m).Press)
            ' With Te 10 and x 5, this gives 10.04 + 5 × 2519 / 1000 = 22.635. The division by
            ' 1000 fixes the scale expected from UmidAss.
            mH(m) = 1.004 * Mesi(m).Te + x * (2500 + 1.9 * Mesi(m).Te) / 1000
        Next
    End Sub

    Public Property AltRif As Double
        Get
            Return mAltRif
        End Get
        Set(Value As Double)
            ' Only stores the value; nothing is recomputed until the next CalcT.
            mAltRif = Value
        End Set
    End Property

    Public ReadOnly Property AltCom As Double
        Get
            Return mAltCom
        End Get
    End Property

    Public Overridable Property Alt As Double
        Get
            Return mAlt
        End Get
        Set(Value As Double)
            mAlt = Value
            CalcGG()
            CalcT()
            CalcRhoA()
        End Set
    End Property

    Public ReadOnly Property RhoA As Double
        Get
            Return mRhoA
        End Get
    End Property

    Protected Overridable Sub CalcT()
        ' With province delta 200 (mDelta 0.005), a site 400 m above the base is 2 degrees colder.
        ' Tprog and Tmax are measured from mAltRifProg, the monthly means from mAltRif.
        mTprog = mTprogRif - (mAlt - mAltRifProg) * mDelta
        mTmax = mTmaxRif - (mAlt - mAltRifProg) * mDelta
        For m = 1 To 12
            Mesi(m).Te = mTeRif(m) - (mAlt - mAltRif) * mDelta
        Next
        ' The order matters: CalcTme needs the corrected Te and CalcTerra needs mTme. CalcUrel
        ' feeds Press to CalcExtraFlusso, and CalcBin uses the new mTprog.
        CalcTme()
        CalcTerra()
        CalcUrel()
        CalcBin()
        CalcTora()
        CalcExtraFlusso()
        CalcEntalpia()
    End Sub

    Private Sub CalcTerra()
        ' Each month uses the previous month's Te averaged with the annual mean, with January
        ' taking December. December 4 and a mean of 13 give 8.5 for January.
        mTeTerra(1) = (Mesi(12).Te + mTme) / 2
        For m = 2 To 12
            mTeTerra(m) = (Mesi(m - 1).Te + mTme) / 2
        Next
        For m = 1 To 12
            mPressTerra(m) = ZenvozoUtil.PressSat(mTeTerra(m))
        Next
    End Sub


    Private Sub CalcExtraFlusso()
        Dim sigma As Double = 0.0000000567
        For i = 1 To 12
            ' Tsky = 18 − 51.6·exp(−Press/1000); a pressure of 1000 gives about −0.98. mHr applies
            ' the Stefan–Boltzmann constant to the difference of fourth powers in kelvin, using
            ' +273.
            Mesi(i).Tsky = 18 - 51.6 * Math.Exp(-Mesi(i).Press / 1000)
            mHr(i) = sigma * ((Mesi(i).Te + 273) ^ 4 - (Mesi(i).Tsky + 273) ^ 4)
        Next
    End Sub

    Public ReadOnly Property Hr(Index As Integer) As Double
        Get
            Return mHr(Index)
        End Get
    End Property

    Public ReadOnly Property TempOraEst(IndOra As Integer) As Double
        Get
            Return mTempOraEst(IndOra)
        End Get
    End Property

    Public ReadOnly Property TempOraCG(IndOra As Integer, IndMese As Integer) As Double
        Get
            Return mTempOraCG(IndOra, IndMese)
        End Get
    End Property

    Public ReadOnly Property H(Index As Integer) As Double
        Get
            Return mH(Index)
        End Get
    End Property

    Public ReadOnly Property PressRif(Index As Integer) As Double
        Get
            Return mPressRif(Index)
        End Get
    End Property

    Public ReadOnly Property RiscGiornoIni As Integer
        Get
            Return mRiscGiornoIni
        End Get
    End Property

    Public ReadOnly Property RiscGiornoFin As Integer
        Get
            Return mRiscGiornoFin
        End Get
    End Property

    Public ReadOnly Property RiscMeseIni As Integer
        Get
            Return mRiscMeseIni
        End Get
    End Property

    Public ReadOnly Property RiscMeseFin As Integer
        Get
            Return mRiscMeseFin
        End Get
    End Property

    Public Property LatGr As Double
        Get
            Return mLatGr
        End Get
        Set(Value As Double)
            mLatGr = Value
            CalcLat()
        End Set
    End Property

    Public Property LatMin As Integer
        Get
            Return mLatMin
        End Get
        Set(Value As Integer)
            mLatMin = Value
            CalcLat()
        End Set
    End Property

    Public Property LatSec As Integer
        Get
            Return mLatSec
        End Get
        Set(Value As Integer)
            mLatSec = Value
            CalcLat()
        End Set
    End Property

    Public ReadOnly Property Lat As Double
        Get
            Return mLat
        End Get
    End Property

    Public Property FusoOrario As Integer
        Get
            Return mFusoOrario
        End Get
        Set(Value As Integer)
            mFusoOrario = Value
        End Set
    End Property

    Public ReadOnly Property FusoToString As String
        Get
            ' 1 gives "+1"; 0 and negative values keep their plain form, such as "0" and "-3".
            If mFusoOrario > 0 Then Return $"+{mFusoOrario.ToString}"
            Return mFusoOrario.ToString
        End Get
    End Property

    Public Property LongGr As Double
        Get
            Return mLongGr
        End Get
        Set(Value As Double)
            mLongGr = Value
            CalcLong()
        End Set
    End Property

    Public Property LongMin As Integer
        Get
            Return mLongMin
        End Get
        Set(Value As Integer)
            mLongMin = Value
            CalcLong()
        End Set
    End Property

    Public Property LongSec As Integer
        Get
            Return mLongSec
        End Get
        Set(Value As Integer)
            mLongSec = Value
            CalcLong()
        End Set
    End Property

    Protected Sub CalcLong()
        ' Minutes and seconds take the sign of the degrees, as in CalcLat.
        mLong = mLongGr + Math.Sign(mLongGr) * mLongMin / 60 + Math.Sign(mLongGr) * mLongSec / 3600
    End Sub
    Public ReadOnly Property Longitudine As Double
        Get
            Return mLong
        End Get
    End Property

    Public ReadOnly Property TeRif(Index As Integer) As Double
        Get
            Return mTeRif(Index)
        End Get
    End Property

    Public ReadOnly Property TeTerra(Index As Integer) As Double
        Get
            Return mTeTerra(Index)
        End Get
    End Property

    Public ReadOnly Property PressTerra(Index As Integer) As Double
        Get
            Return mPressTerra(Index)
        End Get
    End Property

    Private Sub CalcTme()
        mTme = (From i In Enumerable.Range(1, 12) Select Mesi(i).Te).Average
        ' Heating-day-weighted mean of the monthly temperatures, or 0 when the heating period has
        ' no length.
        mTmeRisc = (From i In Enumerable.Range(1, 12) Select mRisc(i) * Mesi(i).Te).Sum
        mTmeRisc = If(mDrisc > 0, mTmeRisc / mDrisc, 0)
        CalcFC()
    End Sub

    ''' <summary>
    ''' Index is a 1-based hour of the year. The loop adds each month's hours until it reaches
    ''' Index, so 745 falls in February. Index 0 never enters the loop, and month 0 has no heating
    ''' days, so it returns 0.
    ''' </summary>
    Public Function Brisc(Index As Integer) As Byte
        Dim M As Integer
        Dim nh As Integer
        While nh < Index
            M += 1
            nh += 24 * ZenvozoUtil.GiorniMese(M)
        End While
        If mRisc(M) = 0 Then
            Return 0
        ElseIf mRisc(M) = ZenvozoUtil.GiorniMese(M) Then
            Return 1
        End If
        ' Day within the month, counted from 1: the first hour of a month gives (1 + 23) \ 24 = 1.
        Dim Gm As Integer = (Index - (nh - 24 * ZenvozoUtil.GiorniMese(M)) + 23) \ 24
        ' Before June, heating fills the start of the month; from June on it fills the end. For
        ' October with 31 days and 17 heating days, days 1 to 14 return 0 and days 15 to 31 return
        ' 1.
        If M < 6 Then
            Return Convert.ToByte(If(Gm > mRisc(M), 0, 1))
        End If
        Return Convert.ToByte(If(Gm <= ZenvozoUtil.GiorniMese(M) - mRisc(M), 0, 1))
    End Function

    Public ReadOnly Property Tme As Double
        Get
            Return mTme
        End Get
    End Property

    Public ReadOnly Property ZC As String
        Get
            Return mZC
        End Get
    End Property

    Public ReadOnly Property Risc(Index As Integer) As Integer
        Get
            Return mRisc(Index)
        End Get
    End Property

    Public ReadOnly Property GG As Double
        Get
            Return mGG
        End Get
    End Property

    Public ReadOnly Property TprogRif As Double
        Get
            Return mTprogRif
        End Get
    End Property

    Private Sub CalcGG()
        Dim la, lb As Integer
        Dim f1(0 To 1, 0 To 1) As Double
        Dim f2(0 To 1, 0 To 1) As Double

        ' Reference value plus 1.82 per metre above the municipality altitude. 100 m above with a
        ' reference of 2000 gives 2182.
        mGG = 1.82 * (mAlt - mAltCom) + If(mIndGG = 0, mGGrif, mGGrifN)
        Dim coefGG() As Integer = {600, 900, 1400, 2100, 3000}
        Dim keys() As String = zone.Keys.ToArray
        If mGG <= 0.0 Then
            mZC = " "
        Else
            ' The first bound not below mGG selects the key by position: 500 gives A, 800 gives B,
            ' 2182 gives E, and anything above 3000 gives F. A value of 0 or less gives a blank,
            ' which matches no zone.
            Dim i As Integer = Array.FindIndex(coefGG, Function(x) mGG <= x)
            If i = -1 Then i = keys.Length - 1
            mZC = keys(i)
        End If
        If mRegione = "LOMBARDIA" Then
            mZC = If(mGG > 3000, "F", "E")
        End If
        If zone.ContainsKey(mZC) Then
            Dim d1 = ZenvozoStringhe.periodiRiscaldamento(mZC).Item1
            Dim d2 = ZenvozoStringhe.periodiRiscaldamento(mZC).Item2
            ' October and November count from the later of the month start and the period start;
            ' March and April count up to the earlier of the month end and the period end. A
            ' period of 15 Oct to 15 Apr gives 17, 30, 31 and 15 days; a month outside the period
            ' gives 0.
            For Each _m In {10, 11}
                Dim primoGiornoMese = New DateTime(d1.Year, _m, 1)
                Dim ultimoGiornoMese = primoGiornoMese.AddMonths(1).AddDays(-1)
                Dim start As DateTime = If(primoGiornoMese < d1, d1, primoGiornoMese)
                mRisc(_m) = Math.Max(0, (ultimoGiornoMese - start).Days + 1)
            Next
            For Each _m In {3, 4}
                Dim primoGiornoMese = New DateTime(d2.Year, _m, 1)
                Dim ultimoGiornoMese = primoGiornoMese.AddMonths(1).AddDays(-1)
                Dim fine As DateTime = If(ultimoGiornoMese > d2, d2, ultimoGiornoMese)
                mRisc(_m) = Math.Max(0, (fine - primoGiornoMese).Days + 1)
            Next
            mRiscGiornoIni = d1.Day
            mRiscMeseIni = d1.Month
            mRiscGiornoFin = d2.Day
            mRiscMeseFin = d2.Month

            la = zone(mZC).Item1
            lb = zone(mZC).Item2
            For r = 0 To 1
                For c = 0 To 1
                    f1(r, c) = zone(mZC).Item3(r, c)
                    f2(r, c) = zone(mZC).Item4(r, c)
                Next
            Next
            ' Inclusive length of the whole period. 15 Oct to 15 Apr of the next year gives 183
            ' days with a 28-day February.
            mDrisc = (d2 - d1).Days + 1
        End If
        ' The zone's mGG bounds and table rows set these four coefficients.
        mFAmin = ZenvozoUtil.Interp(mGG, la, lb, f1(0, 0), f1(0, 1))
        mFAmax = ZenvozoUtil.Interp(mGG, la, lb, f1(1, 0), f1(1, 1))
        mFVmin = ZenvozoUtil.Interp(mGG, la, lb, f2(0, 0), f2(0, 1))
        mFVmax = ZenvozoUtil.Interp(mGG, la, lb, f2(1, 0), f2(1, 1))
    End Sub

    Protected Overridable Sub CalcTora()
        For ora = 1 To 24
            For mese = 1 To 12
                ' Hourly temperature for each month: the monthly mean plus the profile mPh scaled
                ' by that month's mDeltaT.
                mTempOraCG(ora, mese) = Mesi(mese).Te + mPh(ora, mese) * mDeltaT(mese)   'Tempera del mese interpolare
            Next
        Next
        For ora = 1 To 24
            ' The profile is subtracted from the maximum: at hour 5 (F = 1.0) the value is Tmax −
            ' DeltaEst, and at hour 15 (F = 0) it is Tmax.
            mTempOraEst(ora) = mTmax - F(ora) * mDeltaEst
        Next
        ' Hour 0 repeats hour 24, so a loop starting at 0 sees the end of the previous day.
        mTempOraEst(0) = mTempOraEst(24)
    End Sub

    Public ReadOnly Property Drisc As Integer
        Get
            Return mDrisc
        End Get
    End Property

    Public ReadOnly Property FAmin As Double
        Get
            Return mFAmin
        End Get
    End Property

    Public ReadOnly Property FAmax As Double
        Get
            Return mFAmax
        End Get
    End Property

    Public ReadOnly Property FVmin As Double
        Get
            Return mFVmin
        End Get
    End Property

    Public ReadOnly Property FVmax As Double
        Get
            Return mFVmax
        End Get
    End Property

    Sub CalcFC()
        ' With TmeRisc 8 and Tprog −5, this gives 12 / 25 = 0.48.
        mFC = (20 - mTmeRisc) / (20 - mTprog)
    End Sub

    Public ReadOnly Property FC As Double
        Get
            Return mFC
        End Get
    End Property

    Public ReadOnly Property TmeRisc As Double
        Get
            Return mTmeRisc
        End Get
    End Property

    Public Property Tprog As Double
        Get
            Return mTprog
        End Get
        Set(Value As Double)
            ' Only FC is recomputed; the next CalcT overwrites mTprog from the altitude again.
            mTprog = Value
            CalcFC()
        End Set
    End Property

    ''' <summary>
    ''' Places month midpoints at days/2, the previous month's at −days(prev)/2 and the next month's
    ''' at days + days(next)/2. Days up to 15 interpolate toward the previous month and later days
    ''' toward the next, wrapping between December and January. Month 0 returns 0.
    ''' </summary>
    Public Function TeDay(indMese As Integer, indGiorno As Integer) As Double
        If indMese = 0 Then Return 0
        Dim Tm = Mesi(indMese).Te
        If indGiorno <= 15 Then
            If indMese = 1 Then
                Return ZenvozoUtil.Interp(indGiorno, -ZenvozoUtil.GiorniMese(12) / 2, ZenvozoUtil.GiorniMese(indMese) / 2, Mesi(12).Te, Tm)
            Else
                Return ZenvozoUtil.Interp(indGiorno, -ZenvozoUtil.GiorniMese(indMese - 1) / 2, ZenvozoUtil.GiorniMese(indMese) / 2, Mesi(indMese - 1).Te, Tm)
            End If
        Else
            If indMese = 12 Then
                Return ZenvozoUtil.Interp(indGiorno, ZenvozoUtil.GiorniMese(indMese) / 2, ZenvozoUtil.GiorniMese(indMese) + ZenvozoUtil.GiorniMese(1) / 2, Tm, Mesi(1).Te)
            Else
                Return ZenvozoUtil.Interp(indGiorno, ZenvozoUtil.GiorniMese(indMese) / 2, ZenvozoUtil.GiorniMese(indMese) + ZenvozoUtil.GiorniMese(indMese + 1) / 2, Tm, Mesi(indMese + 1).Te)
            End If
        End If
    End Function

    ''' <summary>
    ''' Same midpoint scheme as TeDay, applied to the daily irradiation IrrGiorno of one
    ''' orientation.
    ''' </summary>
    Public Function IrrDay(indMese As Integer, indGiorno As Integer, indOrient As Integer) As Double
        If indMese = 0 Then Return 0
        If indGiorno <= 15 Then
            If indMese = 1 Then
                Return ZenvozoUtil.Interp(indGiorno, -ZenvozoUtil.GiorniMese(12) / 2, ZenvozoUtil.GiorniMese(indMese) / 2, Mesi(12).IrrGiorno(indOrient), Mesi(indMese).IrrGiorno(indOrient))
            Else
                Return ZenvozoUtil.Interp(indGiorno, -ZenvozoUtil.GiorniMese(indMese - 1) / 2, ZenvozoUtil.GiorniMese(indMese) / 2, Mesi(indMese - 1).IrrGiorno(indOrient), Mesi(indMese).IrrGiorno(indOrient))
            End If
        Else
            If indMese = 12 Then
                Return ZenvozoUtil.Interp(indGiorno, ZenvozoUtil.GiorniMese(indMese) / 2, ZenvozoUtil.GiorniMese(indMese) + ZenvozoUtil.GiorniMese(1) / 2, Mesi(indMese).IrrGiorno(indOrient), Mesi(1).IrrGiorno(indOrient))
            Else
                Return ZenvozoUtil.Interp(indGiorno, ZenvozoUtil.GiorniMese(indMese) / 2, ZenvozoUtil.GiorniMese(indMese) + ZenvozoUtil.GiorniMese(indMese + 1) / 2, Mesi(indMese).IrrGiorno(indOrient), Mesi(indMese + 1).IrrGiorno(indOrient))
            End If
        End If
    End Function

    ''' <summary>
    ''' Per-month values for binding. Irradiation is stored as a daily value and exposed as a
    ''' monthly total, and humidity is stored as a fraction and exposed as a percentage. The setters
    ''' notify only when a value actually changes.
    ''' </summary>
    Public Class DatiMese
        Implements INotifyPropertyChanged

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        'per una più efficiente gestione della notifica degli aggiornamenti
        Private _suspendNotify As Boolean
        Public Sub SuspendNotify()
            _suspendNotify = True
        End Sub

        Public Sub ResumeNotify()
            _suspendNotify = False
        End Sub

        ''' <summary>
        ''' While suspended, changes are dropped rather than queued, so nothing is raised later.
        ''' </summary>
        Private Sub Notify(name As String)
            If _suspendNotify Then Exit Sub
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
        End Sub

        Private _giorniMese As Integer
        Sub New(i As Integer)
            ' The days of the month are fixed at construction and scale every irradiation getter
            ' and setter.
            _giorniMese = ZenvozoUtil.GiorniMese(i)
            _Irr = New Double(0 To 8) {}
        End Sub
        Private _Te, _Press,
                _Urel,
                _IrrDir,
                _IrrDiff,
                _Tsky As Double

        Public Property Te As Double
            Get
                Return _Te
            End Get
            Set
                If _Te = Value Then Exit Property
                _Te = Value
                Notify("Te")
            End Set
        End Property

        Public Property Press As Double
            Get
                Return _Press
            End Get
            Set
                If _Press = Value Then Exit Property
                _Press = Value
                Notify("Press")
            End Set
        End Property

        ''' <summary>
        ''' Setting 65 stores 0.65 and reads back 65.
        ''' </summary>
        Public Property Urel As Double
            Get
                Return _Urel * 100
            End Get
            Set
                If _Urel = Value / 100 Then Exit Property
                _Urel = Value / 100
                Notify("Urel")
            End Set
        End Property
        Private _Irr(0 To 8) As Double

        Public Property Irr0 As Double
            Get
                Return Me(0)
            End Get
            Set
                Me(0) = Value
            End Set
        End Property

        Public Property Irr1 As Double
            Get
                Return Me(1)
            End Get
            Set
                Me(1) = Value
            End Set
        End Property
        Public Property Irr2 As Double
            Get
                Return Me(2)
            End Get
            Set
                Me(2) = Value
            End Set
        End Property
        Public Property Irr3 As Double
            Get
                Return Me(3)
            End Get
            Set
                Me(3) = Value
            End Set
        End Property
        Public Property Irr4 As Double
            Get
                Return Me(4)
            End Get
            Set
                Me(4) = Value
            End Set
        End Property
        Public Property Irr5 As Double
            Get
                Return Me(5)
            End Get
            Set
                Me(5) = Value
            End Set
        End Property
        Public Property Irr6 As Double
            Get
                Return Me(6)
            End Get
            Set
                Me(6) = Value
            End Set
        End Property

        Public Property Irr7 As Double
            Get
                Return Me(7)
            End Get
            Set
                Me(7) = Value
            End Set
        End Property
        Public Property Irr8 As Double
            Get
                Return Me(8)
            End Get
            Set
                Me(8) = Value
            End Set
        End Property
        ''' <summary>
        ''' Setting a monthly total of 93 for a 31-day month stores 3 per day. The notification
        ''' names Irr0 to Irr8, matching the wrapper properties, so bound columns refresh.
        ''' </summary>
        Default Public Property Irr(index As Integer) As Double
            Get
                Return _Irr(index) * _giorniMese
            End Get
            Set
                If _Irr(index) = Value / _giorniMese Then Exit Property
                _Irr(index) = Value / _giorniMese
                Notify($"Irr{index}")
            End Set
        End Property

        ''' <summary>
        ''' Raw daily value, without scaling by the days of the month.
        ''' </summary>
        Public ReadOnly Property IrrGiorno(index As Integer) As Double
            Get
                Return _Irr(index)
            End Get
        End Property

        ''' <summary>
        ''' Stored per day like the indexer; the getter returns the monthly total.
        ''' </summary>
        Public Property IrrDir As Double
            Get
                Return _IrrDir * _giorniMese
            End Get
            Set
                If _IrrDir = Value / _giorniMese Then Exit Property
                _IrrDir = Value / _giorniMese
                Notify("IrrDir")
            End Set
        End Property

        Public Property IrrDiff As Double
            Get
                Return _IrrDiff * _giorniMese
            End Get
            Set
                If _IrrDiff = Value / _giorniMese Then Exit Property
                _IrrDiff = Value / _giorniMese
                Notify("IrrDiff")
            End Set
        End Property

        Public Property Tsky As Double
            Get
                Return _Tsky
            End Get
            Set
                If _Tsky = Value Then Exit Property
                _Tsky = Value
                Notify("Tsky")
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Thirteen entries with Nothing at index 0, filled by the constructor.
    ''' </summary>
    Public Property Mesi As BindingList(Of DatiMese)

End Class
