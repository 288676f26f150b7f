' Keeps the climate data of one location and derives the values that thermal calculations read:
' altitude-corrected monthly temperatures, pressures, humidity and enthalpy, hourly profiles,
' temperature bins, shading and irradiation factors, and a GG value with its zone and heating
' days. Standard locations come from the reference database mConnCli. Setting Sigla, SiglaRif, ID
' or IndNorma runs SelSigla, SelSiglaRif and SelComune, which fill reference fields and then
' cascade through CalcT, while CalcLat reloads every latitude-dependent table. User locations
' (IndNorma negative) come from an Excel import or ApriUte and are written to the user database by
' SalvaUte. Monthly values live in Mesi, indexed 1 to 12, and every Te change there calls CalcGG
' back on this class, so the zone and heating days follow the temperatures.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Globalization
Imports torvemex.base.ZenvozoUtil
Imports torvemex.base.ZenvozoIO


''' <summary>
''' Monthly arrays and Mesi are used with indices 1 to 12; slot 0 of these arrays is left unused.
''' Hourly arrays run 0 to 24, and slot 0 is filled only where a method sets it.
''' </summary>
Public Class ClsClima
    ''' <summary>
    ''' Assigning through IndNorma reloads data. Apri and ApriUte write this field directly, so on
    ''' those paths nothing is reloaded and ApriClima is not raised.
    ''' </summary>
    Protected mIndNorma As Integer = 1 '0=UNI10349; 1=UNI10349_2016; -1=Utente 
    ''' <summary>
    ''' CalcGG uses mGGrif as its base when this is 0 and mGGrifN for any other value.
    ''' </summary>
    Protected mIndGG As Byte    'non conciso con uni10349; indica se sono stati utilizzati i gradi giorno
    Protected mID As Integer
    Protected mSigla As String = ""
    Protected mSiglaRif As String = ""
    Protected mComune As String = ""
    Protected mProv As String = ""
    Protected mRegione As String = ""
    ''' <summary>
    ''' Zone letter written by CalcGG. A single space means mGG was zero or below; a space is not a
    ''' key of zone, so no heating period is computed for it.
    ''' </summary>
    Protected mZC As String = " "
    ''' <summary>
    ''' CalcGG picks mZC from these keys by their position against its cut list, and uses
    ''' ContainsKey to decide whether heating days are set.
    ''' </summary>
    Private ReadOnly zone As New Dictionary(Of String, (Integer, Integer, Double(,), Double(,))) From {
        {"A", (601, 900, New Double(,) {{8.5, 12.8}, {36.0, 48.0}}, New Double(,) {{2.0, 3.6}, {8.2, 12.8}})},
        {"B", (601, 900, New Double(,) {{8.5, 12.8}, {36.0, 48.0}}, New Double(,) {{2.0, 3.6}, {8.2, 12.8}})},
        {"C", (901, 1400, New Double(,) {{12.8, 21.3}, {48.0, 68.0}}, New Double(,) {{3.6, 6.0}, {12.8, 17.3}})},
        {"D", (1401, 2100, New Double(,) {{21.3, 34.0}, {68.0, 88.0}}, New Double(,) {{6.0, 9.6}, {17.3, 22.5}})},
        {"E", (2101, 3000, New Double(,) {{34.0, 46.8}, {88.0, 116.0}}, New Double(,) {{9.6, 12.7}, {22.5, 31.0}})},
        {"F", (2101, 3000, New Double(,) {{34.0, 46.8}, {88.0, 116.0}}, New Double(,) {{9.6, 12.7}, {22.5, 31.0}})}
    }
    Protected mLatGr As Double
    Protected mLongGr As Double
    Protected mLat As Double
    Protected mLong As Double
    Protected mLatMin As Integer
    Protected mLongMin As Integer
    Protected mLatSec As Integer
    Protected mLongSec As Integer
    Protected mFusoOrario As Integer = 1
    Private mFC As Double 'fattore di capacità
    Private mAltRifProg As Double 'altitudine di riferimento provinciale per Tprog 
    Private mAltCom As Double 'altitudine comunale
    Protected mAlt As Double 'altitudine 
    Protected mAltRif As Double 'altitudine di riferimento 
    ''' <summary>
    ''' SelSigla and SelSiglaRif store 1 here when the table's delta is zero, so the reciprocal is
    ''' never taken of zero.
    ''' </summary>
    Protected mDelta As Double 'inverso di differenza di temperatura tra altit rif e alt m
    Private mRhoA As Double 'densita aria (Kg/m3)
    Private mIstat As String = ""
    Private mCodCat As String = ""
    Protected mIms As Double 'irradiazione media sul semestre invernale (orizz) espressa in kWh/m2
    ''' <summary>
    ''' Filled by the constructor from table fshwith. The first index is the column 1 to 8, the
    ''' second is the row order 1 to 12 (rows sorted by mese). It stays zero when the table cannot
    ''' be read.
    ''' </summary>
    Public mFshWith(8, 12) As Double
    ''' <summary>
    ''' Heating days per month. The constructor sets January, February and December to full months,
    ''' and CalcGG overwrites March, April, October and November; the other months stay 0.
    ''' </summary>
    Private ReadOnly mRisc(12) As Integer
    ''' <summary>
    ''' Total heating days from start to end date, both included, set by CalcGG. CalcTme divides by
    ''' it.
    ''' </summary>
    Private mDrisc As Integer
    Private mRiscGiornoIni As Integer
    Private mRiscGiornoFin As Integer
    Private mRiscMeseIni As Integer
    Private mRiscMeseFin As Integer
    Private mTprog As Double
    Private mTprogRif As Double
    Protected mTme As Double 'temp media esterna
    Protected mTmeRisc As Double 'temp media esterna semestre invernale
    Protected mTeRif As Double() = New Double(12) {}   'Temperatura di riferimento esterna
    Private ReadOnly mTeTerra(12) As Double
    Private ReadOnly mPressTerra() As Double = New Double(12) {}
    Private ReadOnly mHr() As Double = New Double(12) {}
    ''' <summary>
    ''' Indexed (hour 1 to 24, month 1 to 12) and filled by CalcTora.
    ''' </summary>
    Protected ReadOnly mTempOraCG(24, 12) As Double    'Temperatura oraria per calcolo del fabbisogno
    Private mTmaxRif As Double
    Protected mTmax As Double
    Protected mDeltaEst As Double
    ''' <summary>
    ''' Hourly fractions 0 to 24 of mDeltaEst that CalcTora subtracts from mTmax; filled in the
    ''' constructor.
    ''' </summary>
    Protected ReadOnly F(24) As Double
    Protected ReadOnly mTempOraEst(24) As Double   'Temp oraria per calc magg temp
    ''' <summary>
    ''' Hourly coefficients (hour, month) read from table ph when Sigla is set; CalcTora scales them
    ''' by mDeltaT.
    ''' </summary>
    Protected ReadOnly mPh(24, 12) As Double
    Protected ReadOnly mDeltaT(12) As Double
    ''' <summary>
    ''' Hourly irradiation indexed (hour, orientation 0 to 8), interpolated by latitude in
    ''' CalcIrrOra, with negative results clamped to 0.
    ''' </summary>
    Private ReadOnly mIrrOra(24, 8) As Double
    ''' <summary>
    ''' Hours per temperature bin, indexed (month, bin minus mBinMin) and resized on every CalcBin
    ''' run. The H array counts heating days, the W array whole months.
    ''' </summary>
    Private mTbinH As Double(,)
    Private mTbinW As Double(,)
    Private mBinMin As Integer
    Private mBinMax As Integer
    Private mZonaR As String = "A"  'Zona Ragionamento: CG norma UNI10349_2016 (A, B) o progettazione impianti (ABC, D, EF)
    Protected mAlbedo As Double = 0.2
    Protected mGG As Double
    Private mGGrif As Double
    Private mGGrifN As Double   'gradi giorno estivi senza traslazione altitudine
    Protected mVvent() As Double = New Double(12) {}    'velocita vento in m/s
    Protected mVventM As Double 'velocita vento media in m/s
    Protected mPressRif() As Double = New Double(12) {} 'Pressione di riferimento
    Private ReadOnly mH() As Double = New Double(12) {} 'Entalpia ao mese
    Private ReadOnly mDeltaSol(12) As Double
    Private ReadOnly mOmegaSol(12) As Double
    ''' <summary>
    ''' Shading factors indexed (month, orientation, angle). The constructor sets them all to 1, so
    ''' a read before CalcolaOmbre has run returns 1.
    ''' </summary>
    Private ReadOnly mFhor(12, 8, 4) As Double
    Private ReadOnly mFov(12, 8, 3) As Double
    Private ReadOnly mFfin(12, 8, 3) As Double
    Private ReadOnly mFhorD(4) As Double 'Fattore Fh per ombreggiatura degli elementi orizzontali (decretato)
    Private ReadOnly mFovD(3) As Double  'Fattore Fh per ombreggiatura degli elementi verticali (decretato)
    Private ReadOnly mFfinD(3) As Double

    ''' <summary>
    ''' Reference database, opened in the constructor and kept open. All the Sel, Leggi and Calc
    ''' lookups read from it.
    ''' </summary>
    Private mConnCli As OleDbConnection
    ''' <summary>
    ''' User database climaU.mdb under PercorsoDb. It can be closed if opening it failed in the
    ''' constructor.
    ''' </summary>
    Private mConnCliUte As OleDbConnection
    ''' <summary>
    ''' SalvaUte sets this to False on failure. SalvaDatiImport sets it to True before the call and
    ''' stops if it turns False.
    ''' </summary>
    Protected mSalvaUteOk As Boolean = True
    ''' <summary>
    ''' The argument is True when the instance is a ClsClimaOra.
    ''' </summary>
    Public Event ApriClima As Action(Of Boolean)
    'Variabili per il calcolo
    Private mLatGrProv1 As Integer
    Private mLatGrProv2 As Integer
    Private mLatMinProv1 As Integer
    Private mLatMinProv2 As Integer
    Private mLatSecProv1 As Integer
    Private mLatSecProv2 As Integer
    ''' <summary>
    ''' CalcIrr interpolates between province 1 (filled by SelSigla) and province 2 (filled by
    ''' SelSiglaRif). SelSigla makes the two latitudes equal until SelSiglaRif changes mLatProv2.
    ''' </summary>
    Private mLatProv1 As Double
    Private mLatProv2 As Double
    Private mImsProv1 As Double  'Irrad media semestre invernale provincia 1
    Private mImsProv2 As Double
    Private ReadOnly mIrrDiffProv1(12) As Double  'Irrad diffusa giornaliera provincia 1
    Private ReadOnly mIrrDiffProv2(12) As Double
    Private mIrrProv1 As Double()() = {New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}}   'Indice mese,N,E,S,O,N-E,S-E,S-O,N-O
    Private mIrrProv2 As Double()() = {New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}, New Double(8) {}}    'Indice mese,N,E,S,O,N-E,S-E,S-O,N-O

    Public ReadOnly Property ConnCli As OleDb.OleDbConnection
        Get
            Return mConnCli
        End Get
    End Property
    Public ReadOnly Property ConnCliUte As OleDb.OleDbConnection
        Get
            Return mConnCliUte
        End Get
    End Property
    ''' <summary>
    ''' Writes the current selection into a project file's clima table. OleDb binds parameters by
    ''' position, so the AddWithValue order must follow the VALUES list; the names are not matched.
    ''' </summary>
    Public Overridable Sub Salva(cnn As OleDb.OleDbConnection)
        Dim cmd As New OleDb.OleDbCommand("", cnn)
        cmd.CommandText = "INSERT INTO clima (sigla, siglaRif, IDcom, alt, indNorma, indGG) " +
                            "VALUES (@sigla, @siglaRif, @IDcom, @alt, @indNorma, @indGG)"
        With cmd.Parameters
            .AddWithValue("@sigla", Sigla)
            .AddWithValue("@siglaRif", SiglaRif)
            .AddWithValue("@IDcom", ID)
            .AddWithValue("@alt", Alt)
            .AddWithValue("@indNorma", IndNorma)
            .AddWithValue("@indGG", IndGG)
        End With
        cmd.ExecuteNonQuery()
        ' The coordinate columns are written in separate statements, each inside an empty Try. If
        ' one fails, for example because a column is missing, the row inserted above still stays.
        Try
            cmd.CommandText = "UPDATE clima SET latGr=@latGr, " +
                "latMin=@latMin, longGr=@longGr, longMin=@longMin"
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
            cmd.CommandText = "UPDATE clima SET latSec=@latSec, longSec=@longSec"
            With cmd.Parameters
                .Clear()
                .AddWithValue("@latSec", LatSec)
                .AddWithValue("@longSec", LongSec)
            End With
            cmd.ExecuteNonQuery()
        Catch
        End Try
        ' For a user location the data also go to localita and datiMensili of the same file,
        ' through SalvaUte and its own transaction on cnn.
        If IndNorma < 0 Then    'utente
            SalvaUte(cnn)
        End If
    End Sub
    ''' <summary>
    ''' Reads table clima by default. It switches to edificio or prog when that table has a sigla
    ''' column; if both have one, prog wins because it is checked last. Only the first row reaches
    ''' Apri(IDataReader).
    ''' </summary>
    Public Overridable Sub Apri(cnn As OleDb.OleDbConnection)
        Dim tableName As String = "clima"
        Dim obsoView = New String() {"edificio", "prog"}
        Dim schemaTable As Data.DataTable
        For Each v In obsoView
            schemaTable = cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, v, "sigla"})
            If schemaTable IsNot Nothing AndAlso schemaTable.Rows.Count > 0 Then
                tableName = v
            End If
        Next
        ' Se la vista vecchia non esiste... allora cerca la nuova "clima".

        Dim cmd As New OleDb.OleDbCommand(String.Format("SELECT * FROM {0}", tableName), cnn)
        Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
        dr.Read()
        Apri(dr)
        dr.Close()
    End Sub
    ''' <summary>
    ''' Same table choice as the OleDb overload. It uses the SQLite schema collection Columns, with
    ''' the table name as the third restriction and the column as the fourth.
    ''' </summary>
    Public Overridable Sub Apri(cnn As SQLiteConnection)
        Dim tableName As String = "clima"
        Dim obsoView = New String() {"edificio", "prog"}
        Dim _cmd As SQLiteCommand
        Dim _dr As SQLiteDataReader
        Dim schemaTable As Data.DataTable
        For Each v In obsoView
            schemaTable = cnn.GetSchema("Columns", New String() {Nothing, Nothing, v, "sigla"})
            If schemaTable IsNot Nothing AndAlso schemaTable.Rows.Count > 0 Then
                tableName = v
            End If
        Next
        ' Se la vista vecchia non esiste... allora cerca la nuova "clima".

        _cmd = New SQLiteCommand(String.Format("SELECT * FROM {0}", tableName), cnn)
        _dr = _cmd.ExecuteReader
        _dr.Read()
        Apri(_dr)
        _dr.Close()
    End Sub
    ''' <summary>
    ''' Restores a location from one project row. Field presence is tested by name without regard to
    ''' case, so rows lacking IDcom, indNorma or the coordinate columns still load.
    ''' </summary>
    Public Overridable Sub Apri(DR As IDataReader)
        With DR
            ' Disattiva le notifiche durante i calcoli... 
            For Each m In Enumerable.Range(1, 12).Select(Function(i) Mesi(i)).ToList
                m.SuspendNotify()
            Next

            Dim fls = Enumerable.Range(0, .FieldCount).Select(Function(i) .GetName(i)).ToHashSet(StringComparer.OrdinalIgnoreCase)
            ' Assigning Sigla and SiglaRif runs their setters. Those load province data with the
            ' mIndNorma held before this row was read.
            Sigla = .Item("sigla").ToString
            SiglaRif = .Item("siglaRif").ToString
            If fls.Contains("IDcom") Then
                mID = .Item("IDcom")
            ElseIf fls.Contains("IDcomune") Then
                mID = .Item("IDcomune")
            End If
            If fls.Contains("indNorma") Then
                mIndNorma = .Item("indNorma")
                mIndGG = .Item("indGG")
            End If

            ' For a standard index the three lookups are repeated, now that mIndNorma and mIndGG
            ' come from the file. The stored altitude and coordinates then replace the ones those
            ' lookups set, and the dependent values are recomputed. For a negative index only the
            ' fields above are restored here.
            If mIndNorma >= 0 Then
                SelSigla()
                SelSiglaRif()
                SelComune()
                mAlt = .Item("alt")
                If fls.Contains("latGr") Then
                    mLatGr = .Item("latGr")
                    mLatMin = .Item("latMin")
                    mLongGr = .Item("longGr")
                    mLongMin = .Item("longMin")
                    If fls.Contains("latSec") Then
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

            ' Resuming raises no PropertyChanged for the values changed while notifications were
            ' suspended.
            For Each m In Enumerable.Range(1, 12).Select(Function(i) Mesi(i)).ToList
                m.ResumeNotify()
            Next
        End With
    End Sub
    ''' <summary>
    ''' Creates datiMensili, with one row per location and month. SalvaDatiImport calls it when the
    ''' user database lacks that table.
    ''' </summary>
    Private Overloads Sub CreaTabella(cnn As OleDb.OleDbConnection)
        Dim strCmd As String = "CREATE TABLE datiMensili (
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
        vVent DOUBLE DEFAULT 0,
        tSky DOUBLE DEFAULT 0)"
        Dim cmd As New OleDbCommand(strCmd, cnn)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Returns False on cancel or an empty path. Otherwise it returns True whatever happens inside
    ''' FrmImportaExcel, which receives the path in Tag and this instance in Clima.
    ''' </summary>
    Public Overridable Function Importa() As Boolean
        With New OpenFileDialog
            .Filter = "File EXCEL|*.xlsx;*.xls;*.xlsm;*.xltx;*.xltm"
            If .ShowDialog = DialogResult.Cancel Then
                Return False
            End If
            Dim filePath As String = .FileName
            If String.IsNullOrEmpty(filePath) Then
                Return False
            End If
            With New FrmImportaExcel
                .Tag = filePath
                .Clima = Me
                .ShowDialog()
            End With
            Return True
        End With
    End Function
    ''' <summary>
    ''' Importa i dati climatici da Excel, particolare modo "a blocchi" per i vari mesi
    ''' </summary>
    ''' <param name="dt">Dati</param>
    ''' <param name="importIni">Indice di partenza dei dati (di solito = 1)</param>
    ''' <param name="dati">Array di tuple (bInclude, idxColonna)</param>
    ''' <param name="prg">Controllo ProgressBar</param>
    ''' <param name="lbl">Controllo Label</param>
    ''' <remarks>I dati sono considerati a blocchi di 12 righe per ogni grandezza tecnica</remarks>
    Public Overridable Sub Importa(dt As DataTable, importIni As Integer, dati As (bInclude As Boolean, idxColonna As Integer)(), ByRef prg As ProgressBar, ByRef lbl As Label)
        ' The position in distribActions gives each entry of dati its meaning: 0 Te, 1 IrrDir, 2
        ' IrrDiff, 3 to 11 Mesi slots 0 to 8, 12 Press, 13 Urel, 14 mVvent. dati must not be
        ' longer than this list. A humidity below 1 is read as a fraction, so 0.65 is stored as
        ' 65.
        Application.UseWaitCursor = True
        Dim distribActions As Action(Of Integer, Double)() = {
            Sub(i, v)
                ' The temperature goes to mTeRif as well as Mesi, so a later CalcT starts from the
                ' imported value.
                mTeRif(i) = v
                Mesi(i).Te = v
            End Sub,
            Sub(i, v) Mesi(i).IrrDir = v,
            Sub(i, v) Mesi(i).IrrDiff = v,
            Sub(i, v) Mesi(i)(0) = v,
            Sub(i, v) Mesi(i)(1) = v,
            Sub(i, v) Mesi(i)(2) = v,
            Sub(i, v) Mesi(i)(3) = v,
            Sub(i, v) Mesi(i)(4) = v,
            Sub(i, v) Mesi(i)(5) = v,
            Sub(i, v) Mesi(i)(6) = v,
            Sub(i, v) Mesi(i)(7) = v,
            Sub(i, v) Mesi(i)(8) = v,
            Sub(i, v)
                mPressRif(i) = v
                Mesi(i).Press = v
            End Sub,
            Sub(i, v) Mesi(i).Urel = If(v < 1, v * 100, v),
            Sub(i, v) mVvent(i) = v
            }
        'Prepara le azioni di import
        Dim _imp = dati _
            .Select(Function(d, idx) New With {.col = d.idxColonna, .act = distribActions(idx), .bSel = d.bInclude}) _
            .Where(Function(x) x.bSel) _
            .Select(Function(x) (x.col, x.act)).ToList
        ' Only selected entries remain, each with its 1-based column and target action. The row
        ' index importIni + k - 2 treats importIni as 1-based: importIni 1 reads row 0 for month 1
        ' and row 11 for month 12.
        Dim ic As Integer = 0
        prg.Value = 0
        prg.Maximum = 12 * _imp.Count
        For Each act In _imp
            For k = 1 To 12
                Dim vs As String = dt.Rows(importIni + k - 2)(act.Item1 - 1).ToString
                Dim v As Double = 0
                Dim s As NumberStyles = NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint
                ' Italian format is tried first, so "12,5" gives 12.5. "12.5" has no thousands
                ' separator to match there, so the invariant culture reads it as 12.5. A cell
                ' neither accepts becomes 0.
                If Not Double.TryParse(vs, s, New CultureInfo("it-IT"), v) Then
                    Double.TryParse(vs, s, CultureInfo.InvariantCulture, v)
                End If
                act.Item2(k, v)
                ic += 1
                ' The bar and label refresh every 100 values and at the last one. DoEvents lets
                ' the window repaint during the loop.
                If ic Mod 100 = 0 OrElse ic = prg.Maximum Then
                    prg.Value = ic
                    lbl.Text = String.Format("Importazione {0:0}%", 100 * ic / prg.Maximum)
                    Application.DoEvents()
                End If
            Next
        Next
        ' A calculation error ends the import without saving. Only on success does SalvaDatiImport
        ' write a new user location.
        Try
            CalcolaDatiImport(dati.Select(Function(x) x.bInclude).ToArray)
        Catch ex As Exception
            MessageBox.Show(String.Format("Errore nel calcolo dei dati: {0}", ex.Message), "!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.UseWaitCursor = False
            Exit Sub
        End Try
        SalvaDatiImport(prg, lbl)
        Application.UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' bDato needs at least 14 entries: 12 is pressure and 13 is humidity. If both were imported
    ''' nothing is derived. If only pressure was, Urel is derived from it. Otherwise pressure is
    ''' derived from whatever Urel currently holds.
    ''' </summary>
    Public Overridable Sub CalcolaDatiImport(bDato() As Boolean)
        CalcLat()
        CalcLong()
        If Not bDato(12) OrElse Not bDato(13) Then
            CalcPressUR(bDato(12))
        End If
    End Sub

    ''' <summary>
    ''' Links pressure and humidity through PressSat at the reference temperature, as Urel =
    ''' pressure × 100 / PressSat. With PressSat returning 12, a pressure of 9 gives Urel 75, and
    ''' Urel 50 gives a pressure of 6.
    ''' </summary>
    Public Overridable Sub CalcPressUR(bPressNota As Boolean)
        Dim calcUR As Action(Of Integer)
        If bPressNota Then
            calcUR = Sub(i)
                         Mesi(i).Urel = mPressRif(i) * 100 / PressSat(mTeRif(i), 0)
                     End Sub
        Else
            calcUR = Sub(i)
                         mPressRif(i) = Mesi(i).Urel / 100 * PressSat(mTeRif(i), 0)
                         Mesi(i).Press = mPressRif(i)
                     End Sub

        End If
        For i = 1 To 12
            calcUR(i)
        Next
    End Sub
    ''' <summary>Salva dati importati al modo "classico"</summary>
    ''' <param name="prg">Controllo ProgressBar</param>
    ''' <param name="lbl">Controllo Label</param>
    Public Overridable Sub SalvaDatiImport(ByRef prg As ProgressBar, ByRef lbl As Label)
        Dim dtSch As Data.DataTable = ConnCliUte.GetOleDbSchemaTable(OleDbSchemaGuid.Tables,
                        New Object() {Nothing, Nothing, "datiMensili", "TABLE"})
        If dtSch Is Nothing OrElse dtSch.Rows.Count = 0 Then
            CreaTabella(ConnCliUte)
        End If
        Try
            Dim altNomi As New List(Of Object)
            Dim cmd As New OleDbCommand("SELECT nome FROM localita", ConnCliUte)
            Using reader As OleDbDataReader = cmd.ExecuteReader
                While reader.Read
                    altNomi.Add(New With {.Descr = reader("nome").ToString})
                End While
            End Using
            ' Ok... ora verificare se il nome esiste già... e nel caso cercare un nome alternativo
            Dim nomeDaImportare As String = ZenvozoStringhe.GetUniqueName(altNomi, mComune)
            ' IIF turns the NULL maximum of an empty table into 0, so the first location gets ID
            ' 1. Otherwise the ID is the maximum plus 1, so 7 gives 8.
            cmd.CommandText = "SELECT IIF(MAX(IDloc) IS NULL, 0, MAX(IDloc)) FROM localita"
            mID = CInt(cmd.ExecuteScalar) + 1
            ' The chosen name replaces mComune before SalvaUte, which inserts mComune as nome.
            mComune = nomeDaImportare
            mSalvaUteOk = True
            SalvaUte(ConnCliUte)
            If Not mSalvaUteOk Then Exit Sub
            'Salvataggio
            prg.Value = 0
            prg.Maximum = 12
            For k = 0 To 12
                prg.Value = k
                lbl.Text = String.Format("Salvataggio {0:0}%", 100 * k / 12)
                Application.DoEvents()
            Next
            prg.Value = prg.Maximum
            MessageBox.Show("Importazione completata")
        Catch ex As Exception
            MessageBox.Show(String.Format("Errore nel salvataggio dati: {0}", ex.Message), "!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Runs in one transaction on cnn. On any exception the transaction is rolled back, mSalvaUteOk
    ''' becomes False and the error is shown instead of thrown.
    ''' </summary>
    Public Overridable Sub SalvaUte(cnn As OleDb.OleDbConnection)
        Dim trans As OleDbTransaction = cnn.BeginTransaction
        Try
        Dim cmd As New OleDbCommand("", cnn, trans)

        ' Verifica comunque se ci sono colonne ausiliarie
        Dim dtSch As Data.DataTable = cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, "localita", Nothing})
        ' Column names of localita are compared without regard to case. Any of latSec, longSec,
        ' fuso or zc that is missing is added before the insert below names it.
        Dim flsLoclit As HashSet(Of String) = dtSch.AsEnumerable.Select(Function(r) r.Field(Of String)("COLUMN_NAME")).ToHashSet(StringComparer.OrdinalIgnoreCase)
        Dim addFlds As New List(Of String) From {}
        If Not flsLoclit.Contains("latSec") Then
            addFlds.Add("latSec INTEGER DEFAULT 0")
        End If
        If Not flsLoclit.Contains("longSec") Then
            addFlds.Add("longSec INTEGER DEFAULT 0")
        End If
        If Not flsLoclit.Contains("fuso") Then
            addFlds.Add("fuso INTEGER DEFAULT 0")
        End If
        If Not flsLoclit.Contains("zc") Then
            addFlds.Add("zc CHAR(1) DEFAULT 'F'")
        End If
        If addFlds.Any Then
            For Each addFld In addFlds
                cmd.CommandText = String.Format("ALTER TABLE localita ADD COLUMN {0}", addFld)
                cmd.ExecuteNonQuery()
            Next
        End If

        ' Verifica Tsky
        dtSch = cnn.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, "datiMensili", "tSky"})
        If dtSch Is Nothing OrElse dtSch.Rows.Count = 0 Then
            cmd.CommandText = "ALTER TABLE datiMensili ADD COLUMN tSky DOUBLE DEFAULT 0"
            cmd.ExecuteNonQuery()
        End If

            cmd.CommandText = "INSERT INTO localita (IDloc, nome, latGr, latMin, latSec, longGr, longMin, longSec, alt, fuso, zc) " +
            "VALUES (@IDloc, @nome, @latGr, @latMin, @latSec, @longGr, @longMin, @longSec, @alt, @fuso, @zc)"
            ' OleDb binds these by position, so the AddRange order must match the column list; the
            ' names play no part in the match.
            cmd.Parameters.AddRange(New OleDbParameter() {
            New OleDbParameter("IDloc", mID),
            New OleDbParameter("nome", mComune),
            New OleDbParameter("latGr", mLatGr),
            New OleDbParameter("latMin", mLatMin),
            New OleDbParameter("latSec", mLatSec),
            New OleDbParameter("longGr", mLongGr),
            New OleDbParameter("longMin", mLongMin),
            New OleDbParameter("longSec", mLongSec),
            New OleDbParameter("alt", mAlt),
            New OleDbParameter("fuso", mFusoOrario),
            New OleDbParameter("zc", mZC)
            })
            cmd.ExecuteNonQuery()
            ' Writes one row per month 1 to 12 with the monthly totals: IrrDiff, IrrDir and slots
            ' 1 to 8, but not slot 0. cmd is reused with its parameters cleared each time.
            For k = 1 To 12
                cmd.CommandText = "INSERT INTO datiMensili (IDloc, mese, temp, radDif, radDir, rad1, rad2, rad3, rad4, " +
                      "rad5, rad6, rad7, rad8, press, uRel, vVent, tSky) " +
                      "VALUES (@IDloc, @mese, @temp, @radDif, @radDir, @rad1, @rad2, @rad3, @rad4, @rad5, @rad6, " +
                      "@rad7, @rad8, @press, @uRel, @vVent, @tSky)"
                With cmd.Parameters
                    .Clear()
                    .AddWithValue("@IDloc", ID)
                    .AddWithValue("@mese", k)
                    .AddWithValue("@temp", Mesi(k).Te)
                    .AddWithValue("@radDif", Mesi(k).IrrDiff)
                    .AddWithValue("@radDir", Mesi(k).IrrDir)
                    For h As Integer = 1 To 8
                        .AddWithValue(String.Format("@rad{0}", h), Mesi(k)(h))
                    Next
                    .AddWithValue("@press", Mesi(k).Press)
                    .AddWithValue("@uRel", Mesi(k).Urel)
                    .AddWithValue("@vVent", Vvent(k))
                    .AddWithValue("@tSky", Mesi(k).Tsky)
                End With
                cmd.ExecuteNonQuery()
            Next
            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            mSalvaUteOk = False
            MessageBox.Show(String.Format("Errore nel salvataggio dati: {0}", ex.Message), "!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a user location saved by SalvaUte: the monthly rows first, then the localita row. Each
    ''' monthly row says its own month in mese, so the row order does not decide where values land.
    ''' </summary>
    Public Overridable Sub ApriUte(cnn As OleDb.OleDbConnection, _ID As Integer)
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand(String.Format("SELECT * FROM datiMensili WHERE IDloc={0} ORDER BY mese", _ID), cnn)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        While reader.Read
            ' The field set is rebuilt for each row. tSky is read only when that column exists,
            ' and a NULL there becomes 0.
            Dim fls = Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader.GetName(i)).ToHashSet(StringComparer.OrdinalIgnoreCase)
            Dim m As Integer = reader("mese")
            mTeRif(m) = reader("temp")
            Mesi(m).Te = mTeRif(m)
            Mesi(m).IrrDiff = reader("radDif")
            Mesi(m).IrrDir = reader("radDir")
            For k = 1 To 8
                Mesi(m)(k) = reader("rad" & k)
            Next
            mPressRif(m) = reader("press")
            Mesi(m).Press = mPressRif(m)
            Mesi(m).Urel = reader("uRel")
            mVvent(m) = reader("vVent")
            If fls.Contains("tSky") Then
                Mesi(m).Tsky = If(IsDBNull(reader("tSky")), 0, reader("tSky"))
            End If
            ' Slot 0 is not stored in datiMensili. It is rebuilt as the sum of the diffuse and
            ' direct totals.
            Mesi(m)(0) = Mesi(m).IrrDiff + Mesi(m).IrrDir
        End While
        reader.Close()
        cmd.CommandText = String.Format("SELECT * FROM localita WHERE IDloc={0}", _ID)
        reader = cmd.ExecuteReader
        If reader.Read Then
            ' The field is set instead of IndNorma, so neither ApriClima nor the reload from the
            ' standard tables runs.
            mIndNorma = -1
            ' CalcGG runs with mIndNorma already -1, so mGG is the temperature sum and the heating
            ' days follow the computed zone. A stored zc, matched by exact case, then replaces
            ' mZC. Calling CalcGG after this assignment would overwrite the stored zone.
            If Enumerable.Range(0, reader.FieldCount).Any(Function(f) reader.GetName(f).Equals("zc")) Then
                CalcGG()
                mZC = reader("zc").ToString
            Else
                CalcGG()
            End If
            mID = _ID
            mComune = reader("nome").ToString
            mLatGr = CInt(reader("latGr"))
            mLatMin = reader("latMin")
            mLongGr = CInt(reader("longGr"))
            mLongMin = reader("longMin")
            mAlt = reader("alt")
            ' latSec, longSec and fuso may be absent. The empty Catch blocks keep the previous
            ' values.
            Try
                mLatSec = reader("latSec")
                mLongSec = reader("longSec")
            Catch
            End Try
            ' CalcLat reloads the omega, shading and hourly irradiation tables for the stored
            ' latitude.
            CalcLat()
            CalcLong()
            Try
                mFusoOrario = reader("fuso")
            Catch ex As Exception

            End Try
        End If
        reader.Close()
    End Sub
    ''' <summary>
    ''' Builds monthly irradiation for each orientation slot and the diffuse total. It passes Interp
    ''' mLat, the two province latitudes and the matching daily values, then multiplies the result
    ''' by the month's days.
    ''' </summary>
    Private Sub CalcIrr()
        Dim i As Integer
        Dim k As Integer
        mIms = Interp(mLat, mLatProv1, mLatProv2, mImsProv1, mImsProv2)
        For i = 1 To 12
            For k = 0 To 8
                Mesi(i)(k) = GiorniMese(i) * Interp(mLat, mLatProv1, mLatProv2,
                        mIrrProv1(i)(k), mIrrProv2(i)(k))
            Next
            Mesi(i).IrrDiff = GiorniMese(i) * Interp(mLat, mLatProv1, mLatProv2, mIrrDiffProv1(i), mIrrDiffProv2(i))
        Next
    End Sub
    ''' <summary>
    ''' Picks the pair of tabulated latitudes around mLat and interpolates hourly irradiation for
    ''' orientations 0 to 8. For example, 41.3 gives (40,42) and 39 gives (38,40); 45 matches no
    ''' entry of pos, so the last pair (44,46) is used.
    ''' </summary>
    Private Sub CalcIrrOra()
        Dim irr1(8) As Double
        Dim irr2(8) As Double
        Dim coppiaLat As (Integer, Integer)
        Dim lat1 As Integer
        Dim lat2 As Integer
        '0: latitudini più probabili e relative latitudine per la quale trovare l'irradiazione
        Dim pos() As Integer = {40, 42, 44}
        ' 1: coppia lat1 lat2 da ricercare
        Dim copLat() As (Integer, Integer) = {(38, 40),
                            (40, 42),
                            (42, 44),
                            (44, 46)}
        ' Trova la coppiaLat Per mLat
        Dim i As Integer = Array.FindIndex(pos, Function(l) mLat <= l)
        If i = -1 Then
            i = copLat.Length - 1
        End If
        coppiaLat = copLat(i)
        lat1 = coppiaLat.Item1
        lat2 = coppiaLat.Item2
        Dim cmd As New OleDb.OleDbCommand()
        cmd.Connection = mConnCli
        ' Rows are sorted by ora, then latit, so each hour yields the lat1 row followed by the
        ' lat2 row; the second Read inside the loop relies on that pairing. Orientation k is at
        ' ordinal k + 2.
        cmd.CommandText = String.Format("SELECT * FROM IrrOra WHERE latit={0} OR latit={1} ORDER BY ora,latit", lat1, lat2)
        Dim DR As OleDbDataReader = cmd.ExecuteReader
        While DR.Read
            For k = 0 To 8
                irr1(k) = DR(k + 2)
            Next
            DR.Read()
            For k = 0 To 8
                irr2(k) = DR(k + 2)
                mIrrOra(DR("ora"), k) = Interp(mLat, lat1, lat2, irr1(k), irr2(k))
                If mIrrOra(DR("ora"), k) < 0 Then
                    mIrrOra(DR("ora"), k) = 0
                End If
            Next
        End While
        DR.Close()
    End Sub
    ''' <summary>
    ''' A negative orientation returns 0 instead of indexing the array.
    ''' </summary>
    Public Default ReadOnly Property IrrOra(indOra As Integer, indOrient As Integer) As Double
        Get
            Return If(indOrient < 0, 0, mIrrOra(indOra, indOrient))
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
    ''' Spreads each month's hours over whole-degree temperature bins with a normal weight around
    ''' that month's Te. sigma grows with the month's daily horizontal irradiation (slot 0). January
    ''' adds Kb and February and December add half of it; Kb depends on January's distance from
    ''' mTprog.
    ''' </summary>
    Private Sub CalcBin()
        Dim sigma(12) As Double
        Dim Kbin As Double
        Dim Kb As Double = -0.502 - 0.15825 * (Mesi(1).Te - mTprog) + 0.06375 *
                                (Mesi(1).Te - mTprog) ^ 2 -
                                0.16 * Mesi(1).IrrGiorno(0) * 3.6
        For k = 1 To 12
            sigma(k) = 1.8 + Mesi(k).IrrGiorno(0) * 3.6 * 0.16
            If k = 1 Then
                sigma(k) += Kb
            ElseIf k = 2 Or k = 12 Then
                sigma(k) += 0.5 * Kb
            End If
        Next
        ' mBinMin starts at January's Te rounded by CInt and steps down while the weight stays
        ' above epsilon. When a step drops below epsilon, the step is undone and the loop ends.
        ' mBinMax does the same upward from July's Te.
        Dim epsilon As Double = 0.015
        mBinMin = CInt(Mesi(1).Te)
        Kbin = KbinMese(bin:=mBinMin, mese:=1,
                                 sigma:=sigma(1))
        Do While Kbin > epsilon
            mBinMin -= 1
            Kbin = KbinMese(bin:=mBinMin, mese:=1,
                                     sigma:=sigma(1))
            If Kbin < epsilon Then mBinMin += 1
        Loop
        mBinMax = CInt(Mesi(7).Te)
        Kbin = KbinMese(bin:=mBinMax, mese:=7,
                                 sigma:=sigma(7))
        Do While Kbin > epsilon
            mBinMax += 1
            Kbin = KbinMese(bin:=mBinMax, mese:=7,
                                     sigma:=sigma(7))
            If Kbin < epsilon Then mBinMax -= 1
        Loop

        ' One column per bin from mBinMin to mBinMax, so bin j sits at j - mBinMin. Bins -5 to 35
        ' give 41 columns.
        ReDim mTbinH(12, mBinMax - mBinMin)
        ReDim mTbinW(12, mBinMax - mBinMin)
        Dim sKbinH As Double
        ' Weights not above epsilon are skipped, and the rest are divided by their sum. So a
        ' month's W row totals 24 times its days (744 for 31 days), and its H row 24 times its
        ' heating days.
        For k = 1 To 12
            sKbinH = 0.0#
            For j = mBinMin To mBinMax
                Kbin = KbinMese(bin:=j, mese:=k,
                               sigma:=sigma(k))
                If Kbin > epsilon Then
                    sKbinH += Kbin
                    mTbinH(k, j - mBinMin) = Kbin * 24 * Risc(k)
                    mTbinW(k, j - mBinMin) = Kbin * 24 * GiorniMese(k)
                End If
            Next
            For j = mBinMin To mBinMax
                mTbinH(k, j - mBinMin) /= sKbinH
                mTbinW(k, j - mBinMin) /= sKbinH
            Next
        Next
    End Sub
    ''' <summary>
    ''' Normal density at bin, with mean Mesi(mese).Te and deviation sigma. With bin equal to Te and
    ''' sigma 2 it is 1/(2√(2π)) ≈ 0.199; one sigma away it is about 0.121.
    ''' </summary>
    Private Function KbinMese(bin As Integer, mese As Integer, sigma As Double) As Double
        Return Math.Exp(-0.5 * (bin - Mesi(mese).Te) ^ 2 / sigma ^ 2) / (sigma * Math.Sqrt(2 * Math.PI))
    End Function
    ''' <summary>
    ''' Interpolates tables Fhor, Fov and Ffin by latitude into mFhor, mFov and mFfin, then loads
    ''' the diffuse factors from Fdiff. mLat 41 selects (40,42); above 44 no entry of vLat matches,
    ''' so (42,44) is used.
    ''' </summary>
    Private Sub CalcolaOmbre()
        Dim latit1 As Integer
        Dim latit2 As Integer
        Dim displ0(12, 8, 4) As Double
        Dim displ1(12, 8, 4) As Double
        Dim CmdDati As New OleDb.OleDbCommand()
        Dim dr As OleDbDataReader
        Dim vLat() As Integer = {38, 40, 42, 44}
        Dim vIntLat() As (i1 As Integer, i2 As Integer) = {(36, 38), (38, 40), (40, 42), (42, 44)}
        Dim ix = Array.FindIndex(vLat, Function(l) mLat <= l)
        If ix = -1 Then
            ix = vIntLat.Length - 1
        End If
        latit1 = vIntLat(ix).i1
        latit2 = vIntLat(ix).i2
        ' Each tuple holds the member array itself. Arrays are reference types, so writing to arr
        ' fills mFhor, mFov or mFfin. mx is the highest angle index copied.
        Dim vS As Dictionary(Of String, (arr As Double(,,), mx As Integer)) =
            New Dictionary(Of String, (arr As Double(,,), mx As Integer)) From {
            {"Fhor", (mFhor, 4)},
            {"Fov", (mFov, 3)},
            {"Ffin", (mFfin, 3)}
            }
        For Each k In vS.Keys
            Dim mx = vS(k).mx
            Dim arr = vS(k).arr
            For Each l In {latit1, latit2}
                CmdDati.CommandText = String.Format("SELECT * FROM {0} WHERE lat={1} ORDER BY mese,angolo", k, l)
                CmdDati.Connection = mConnCli
                dr = CmdDati.ExecuteReader
                While dr.Read
                    Dim indMese As Integer = dr("mese")
                    Dim indAng As Integer = dr("angolo")
                    ' Orientations 1 to 8 start at ordinal 4. Rows of latit1 go to displ0 and rows
                    ' of latit2 to displ1; both buffers are reused across the three tables.
                    For j = 1 To 8
                        If l = latit1 Then
                            displ0(indMese, j,
                                           indAng) = dr(j + 3)
                        Else
                            displ1(indMese, j,
                                           indAng) = dr(j + 3)
                        End If
                    Next
                End While
                dr.Close()
            Next
            For m = 1 To 12
                For k2 = 1 To 8
                    For k1 = 0 To mx
                        arr(m, k2, k1) =
                                    Interp(mLat, latit1, latit2,
                                           displ0(m, k2, k1),
                                           displ1(m, k2, k1))
                    Next
                Next
            Next
        Next

        ' Valori OMBRE DIFFUSE
        Dim vInd As New Dictionary(Of Byte, Action(Of Integer, Double)) From {
            {0, Sub(ang, val)
                    mFhorD(ang) = val
                End Sub},
            {1, Sub(ang, val)
                    mFovD(ang) = val
                End Sub},
            {2, Sub(ang, val)
                    mFfinD(ang) = val
                End Sub}
            }
        ' Each Fdiff row sets one angle of the array chosen by tipo: 0 sets mFhorD, 1 mFovD and 2
        ' mFfinD. Other tipo values are skipped.
        CmdDati.CommandText = "SELECT * FROM Fdiff ORDER BY ID"
        dr = CmdDati.ExecuteReader
        While dr.Read
            Dim t As Byte = CByte(dr("tipo"))
            Dim ang As Integer = CInt(dr("angolo"))
            Dim f As Double = CDbl(dr("F"))
            If vInd.ContainsKey(t) Then
                vInd(t).Invoke(ang, f)
            End If
        End While
        dr.Close()
    End Sub
    Public Overloads ReadOnly Property Fov(indMese As Integer, indOrient As Integer, indTipo As Integer) As Double
        Get
            Return mFov(indMese, indOrient, indTipo)
        End Get
    End Property
    Public Overloads ReadOnly Property Fhor(indMese As Integer, indOrient As Integer, indTipo As Integer) As Double
        Get
            Return mFhor(indMese, indOrient, indTipo)
        End Get
    End Property
    Public Overloads ReadOnly Property Ffin(indMese As Integer, indOrient As Integer, indTipo As Integer) As Double
        Get
            Return mFfin(indMese, indOrient, indTipo)
        End Get
    End Property
    Public ReadOnly Property FovD(indTipo As Integer) As Double
        Get
            Return mFovD(indTipo)
        End Get
    End Property
    Public ReadOnly Property FhorD(indTipo As Integer) As Double
        Get
            Return mFhorD(indTipo)
        End Get
    End Property
    Public ReadOnly Property FfinD(indTipo As Integer) As Double
        Get
            Return mFfinD(indTipo)
        End Get
    End Property
    ''' <summary>
    ''' Maps mRegione to a two-digit code by exact match. TRENTINO is split by sigla, with BZ giving
    ''' 21 and any other sigla 22. A region not in the list gives an empty string.
    ''' </summary>
    Public Function CodRegione() As String
        Dim ret As String
        Dim vReg As New Dictionary(Of String, String) From {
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
        If mRegione = "TRENTINO" Then
            ret = If(mSigla = "BZ", "21", "22")
        Else
            ret = If(vReg.TryGetValue(mRegione, Nothing), vReg(mRegione), "")
        End If
        Return ret
    End Function
    Public Property IndNorma As Integer
        Get
            Return mIndNorma
        End Get
        Set(value As Integer)
            ' Assigning the current value does nothing. mIndNorma is stored before the reloads
            ' below because SelSigla, SelSiglaRif, LeggiTempPress and LeggiIrr choose their tables
            ' and columns from it.
            If mIndNorma <> value Then
                ' ApriClima fires only when crossing between user (negative) and standard values.
                If (mIndNorma < 0) <> (value < 0) Then
                    RaiseEvent ApriClima(TypeOf Me Is ClsClimaOra)
                End If
                mIndNorma = value
                ' Index 0 forces IndGG to 0, and that setter also runs CalcGG and CalcT.
                If value = 0 Then    'Uni10349:1994
                    IndGG = 0
                End If
                ' A standard index reloads the province and municipality data and recomputes the
                ' hourly, GG and temperature values. A negative index leaves the current values in
                ' place.
                If value >= 0 Then  'non utente
                    SelSigla()
                    SelSiglaRif()
                    SelComune()
                    CalcUrel(0)
                    CalcTora()
                    CalcGG()
                    CalcT()
                End If
            End If
        End Set
    End Property
    Public Property IndGG As Byte
        Get
            Return mIndGG
        End Get
        Set(value As Byte)
            ' Any nonzero value makes CalcGG use mGGrifN instead of mGGrif; the temperatures are
            ' then recomputed.
            mIndGG = value
            CalcGG()
            CalcT()
        End Set
    End Property
    Public Property ID As Integer
        Get
            Return mID
        End Get
        Set(value1 As Integer)
            mID = value1
            ' With no sigla, the ID names a user location, which ApriUte loads from the user
            ' database when the ID is positive. With a sigla, it names a municipality that
            ' SelComune reads.
            If String.IsNullOrEmpty(mSigla) Then
                If ID > 0 Then
                    ApriUte(ConnCliUte, mID)
                End If
            Else
                SelComune()
            End If
        End Set
    End Property
    Public Overridable Property Sigla As String
        Get
            Return mSigla
        End Get
        Set(value As String)
            ' An empty sigla only clears the field. Otherwise SiglaRif is reset to the same
            ' province without running SelSiglaRif, the province's latitude and reference altitude
            ' replace the current ones, and the derived values are rebuilt.
            mSigla = value
            If Sigla <> "" Then
                mSiglaRif = mSigla
                SelSigla()
                mLatGr = mLatGrProv1
                mLatMin = mLatMinProv1
                mLatSec = mLatSecProv1
                CalcLat()
                mAltCom = mAltRif
                mAlt = mAltRif
                CalcGG()
                CalcT()
                CalcRhoA()
                For k = 1 To 12
                    Mesi(k).Press = mPressRif(k)
                Next
                CalcUrel()
                If IndNorma = 0 Then
                    CalcIrr()
                End If
                ' Table ph must supply 24 rows sorted by ora. For mZonaR B the months shift: month
                ' k reads ordinal k + 1 for months 1 to 11, and December reads ordinal 1. Other
                ' zones read month k at ordinal k.
                Dim cmd As New OleDbCommand("SELECT * FROM ph ORDER BY ora", mConnCli)
                Dim drPh As OleDbDataReader = cmd.ExecuteReader
                For j = 1 To 24
                    drPh.Read()
                    If mZonaR = "B" Then
                        For k = 1 To 11
                            mPh(j, k) = CDbl(drPh(k + 1))
                        Next
                        mPh(j, 12) = CDbl(drPh(1))
                    Else
                        For k = 1 To 12
                            mPh(j, k) = CDbl(drPh(k))
                        Next
                    End If
                Next
                drPh.Close()
                CalcTora()
            End If
        End Set
    End Property
    ''' <summary>Irradiazione media a Roma (KW/mq) </summary>
    Public ReadOnly Property IrrMediaRoma As Double
        Get
            Return If(mIndNorma <> 0, 180.84, 184.05)
        End Get
    End Property
    Public ReadOnly Property Tint As Double
        Get
            Return 20
        End Get
    End Property
    Public ReadOnly Property TintE As Double
        Get
            Return 26
        End Get
    End Property
    Public ReadOnly Property Albedo As Double
        Get
            Return mAlbedo
        End Get
    End Property
    ''' <summary>
    ''' Minutes and seconds take the sign of the degrees, so 45°30'36" gives 45.51 and -45°30' gives
    ''' -45.5; with 0 degrees the sign is 0 and they drop out. Each call reloads three tables, so
    ''' setting LatGr, LatMin and LatSec one after another runs it three times.
    ''' </summary>
    Protected Sub CalcLat()
        mLat = mLatGr + Math.Sign(mLatGr) * mLatMin / 60 + Math.Sign(mLatGr) * mLatSec / 3600
        CalcOmega(mLat)
        CalcolaOmbre()
        CalcIrrOra()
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
        Set(value As String)
            ' Nothing is ignored. Shorter codes are left-padded with zeros to six characters, so
            ' 1234 becomes 001234. Errors, including a missing row, are swallowed and leave the
            ' earlier values.
            If value Is Nothing Then Exit Property
            Do While value.Length < 6
                value = "0" & value
            Loop
            ' The ? placeholder is positional; the parameter's name is not matched.
            Dim cmd As New OleDbCommand("SELECT ID,sigla FROM comuni WHERE istat=?", ConnCli)
            cmd.Parameters.AddWithValue("@istat", value)
            Try
                Using dr As OleDbDataReader = cmd.ExecuteReader
                    dr.Read()
                    mSigla = dr("sigla").ToString
                    SelSigla()
                    mID = dr("ID")
                    SelComune()
                End Using
            Catch
            End Try
        End Set
    End Property
    Public Property Comune As String
        Get
            Return mComune
        End Get
        Set(value As String)
            mComune = value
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
    ''' <summary>
    ''' Replaces CI and VS with SU, OT with SS and OG with NU before any prov lookup. Other codes
    ''' pass through unchanged.
    ''' </summary>
    Private Function VerSigla(ByVal si As String) As String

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
    ''' Loads province data for mSigla from prov: altitudes, delta, GG references, the province-1
    ''' latitude, the longitude, design and maximum temperatures, and wind. It then reads monthly
    ''' temperatures, pressures, irradiation and mDeltaT. An empty sigla does nothing.
    ''' </summary>
    Public Sub SelSigla()

        If Not String.IsNullOrEmpty(mSigla) Then
            mSigla = VerSigla(mSigla)
            Dim IDprov As Integer
            Dim cmd As New OleDbCommand With {
                .Connection = mConnCli,
                .CommandText = "SELECT * FROM prov WHERE sigla=?"
            }
            cmd.Parameters.AddWithValue("@sigla", mSigla)
            Using dr As OleDbDataReader = cmd.ExecuteReader
                With dr
                    .Read()
                    mProv = .Item("prov").ToString
                    mRegione = .Item("reg").ToString
                    IDprov = CInt(.Item("ID"))
                    mAltRifProg = CDbl(.Item("alt"))
                    ' The reference altitude comes from column alt for index 0 and from quota
                    ' otherwise. mAltRifProg always comes from alt and is the base CalcT uses for
                    ' mTprog and mTmax.
                    mAltRif = CDbl(.Item(If(mIndNorma = 0, "alt", "quota")))
                    If CDbl(.Item("delta")) = 0 Then
                        mDelta = 1.0
                    Else
                        mDelta = 1 / CDbl(.Item("delta"))
                    End If
                    mGGrif = CDbl(.Item("GG"))
                    mGGrifN = CDbl(.Item("GGn"))
                    mLatGrProv1 = CInt(.Item("latGr"))
                    mLatMinProv1 = CInt(.Item("latPr"))
                    mLatSecProv1 = CInt(.Item("latSec"))
                    mLatProv1 = mLatGrProv1 + mLatMinProv1 / 60 + mLatSecProv1 / 3600
                    ' Province 2 starts equal to province 1. SelSiglaRif changes it when it reads
                    ' a reference province under an index other than 1.
                    mLatProv2 = mLatProv1
                    mLongGr = CInt(.Item("longGr"))
                    mLongMin = CInt(.Item("longPr"))
                    mLongSec = CInt(.Item("longSec"))
                    CalcLong()
                    mTprogRif = CDbl(.Item("Tprog"))
                    mTprog = mTprogRif
                    If mIndNorma = 0 Then
                        mImsProv1 = CDbl(.Item("irradianza"))
                        mIms = CDbl(.Item("irradianza"))
                        mVventM = CDbl(.Item("vento"))
                    Else
                        mVventM = CDbl(.Item("ventoN"))
                    End If
                    mZonaR = .Item("ZR").ToString
                    mTmaxRif = CDbl(.Item("Tmax"))
                    mDeltaEst = CDbl(.Item("DeltaT"))
                End With
            End Using

            LeggiTempPress(IDprov)

            ' For index 0, irradiation goes into mIrrProv1 and the per-day diffuse values are kept
            ' for CalcIrr. Otherwise LeggiIrr fills a temporary array seeded with the current
            ' daily values, and the result is written back to Mesi as monthly totals.
            If mIndNorma = 0 Then
                LeggiIrr(IDprov, mIrrProv1)
                For m = 1 To 12
                    mIrrDiffProv1(m) = Mesi(m).IrrDiff / GiorniMese(m)
                Next m
            Else
                Dim Irr(12)() As Double
                For m = 1 To 12
                    Irr(m) = Enumerable.Range(0, 9).Select(Function(j) Mesi(m).IrrGiorno(j)).ToArray
                Next m
                LeggiIrr(IDprov, Irr)
                For m = 1 To 12
                    For k2 = 0 To 8
                        Mesi(m)(k2) = Irr(m)(k2) * GiorniMese(m)
                    Next k2
                Next m
            End If
            cmd.Parameters.Clear()
            ' The twelve months are read from ordinal 2 onward.
            cmd.CommandText = String.Format("SELECT * FROM deltaT WHERE ID={0}", IDprov)
            Using dr As OleDbDataReader = cmd.ExecuteReader
                dr.Read()
                For m = 1 To 12
                    mDeltaT(m) = CDbl(dr.Item(m + 1))
                Next m
            End Using

            CalcExtraFlusso()

        End If

    End Sub
    Public Overridable Property SiglaRif As String
        Get
            Return mSiglaRif
        End Get
        Set(value As String)
            ' Only a change runs SelSiglaRif.
            If mSiglaRif <> value Then
                mSiglaRif = value
                SelSiglaRif()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reads municipality mID from comuni. If a row is found, its GG references, altitude and
    ''' coordinates replace the province ones and the dependent values are recomputed. If not, istat
    ''' and catasto are cleared and the altitude falls back to mAltRif.
    ''' </summary>
    Public Sub SelComune()
        Dim dr As OleDbDataReader

        If Not String.IsNullOrEmpty(mSigla) Then
            dr = New OleDbCommand() With {.Connection = mConnCli, .CommandText = String.Format("SELECT * FROM comuni WHERE ID={0}", mID)}.ExecuteReader
            If Not dr Is Nothing Then
                If dr.HasRows Then
                    dr.Read()
                    mComune = dr("comune").ToString
                    mGGrif = dr("GG")
                    mGGrifN = dr("GGn")
                    mAltCom = dr("alt")
                    mAlt = mAltCom
                    ' The altitude and GG references must be in place before CalcRhoA, CalcGG and
                    ' CalcT run, because those three read them.
                    CalcRhoA()
                    CalcGG()
                    CalcT()
                    mLatGr = CInt(dr("latGr"))
                    mLatMin = dr("latPr")
                    mLatSec = dr("latSec")
                    CalcLat()
                    mLongGr = CInt(dr("longGr"))
                    mLongMin = dr("longPr")
                    mLongSec = dr("longSec")
                    ' Unlike CalcLong, this adds minutes and seconds without the sign of the
                    ' degrees.
                    mLong = mLongGr + mLongMin / 60 + mLongSec / 3600
                    mIstat = dr("istat").ToString
                    mCodCat = dr("catasto").ToString
                Else
                    mIstat = ""
                    mCodCat = ""
                    mAltCom = mAltRif
                    mAlt = mAltCom
                End If
                dr.Close()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reads the reference province mSiglaRif. Under index 1 it supplies reference altitude, delta,
    ''' design and maximum temperatures, wind, and monthly temperatures, pressures and irradiation,
    ''' after which CalcGG and CalcT run. Under any other index it supplies only province 2 for
    ''' CalcIrr. The guard tests mSigla, not mSiglaRif.
    ''' </summary>
    Public Sub SelSiglaRif()

        Dim dr As OleDbDataReader
        If Not String.IsNullOrEmpty(mSigla) Then
            mSiglaRif = VerSigla(mSiglaRif)
            Dim cmd As New OleDbCommand("SELECT * FROM prov WHERE sigla=?", mConnCli)
            cmd.Parameters.AddWithValue("@sigla", mSiglaRif)
            dr = cmd.ExecuteReader
            dr.Read()
            Dim IDprov As Integer = CInt(dr("ID"))
            If mIndNorma = 1 Then
                mAltRif = dr("quota")
                If CDbl(dr("delta")) = 0 Then
                    mDelta = 1
                Else
                    mDelta = 1 / CDbl(dr("delta"))
                End If
                mTprogRif = dr("Tprog")
                mTmaxRif = dr("Tmax")
                mDeltaEst = dr("DeltaT")
                mVventM = dr("ventoN")
                dr.Close()
                LeggiTempPress(IDprov)
                Dim Irr(12)() As Double
                For m = 1 To 12
                    Irr(m) = Enumerable.Range(0, 9).Select(Function(j) Mesi(m).IrrGiorno(j)).ToArray
                Next m
                LeggiIrr(IDprov, Irr)
                For m = 1 To 12
                    For k2 = 0 To 8
                        Mesi(m)(k2) = Irr(m)(k2) * GiorniMese(m)
                    Next k2
                Next m
                CalcGG()
                CalcT()
                dr.Close()
            Else
                mLatGrProv2 = dr("latGr")
                mLatMinProv2 = dr("latPr")
                mLatSecProv2 = dr("latSec")
                mLatProv2 = mLatGrProv2 + mLatMinProv2 / 60 + mLatSecProv2 / 3600
                mImsProv2 = dr("irradianza")
                dr.Close()
                LeggiIrr(IDprov, mIrrProv2)
                For m = 1 To 12
                    mIrrDiffProv2(m) = Mesi(m).IrrDiff / GiorniMese(m)
                Next m
                CalcIrr()
            End If
        End If
    End Sub
    Public ReadOnly Property Ims As Double
        Get
            Return mIms
        End Get
    End Property
    ''' <summary>
    ''' Interpolates the monthly omegaS values between the two whole latitudes around latit and
    ''' converts them to radians. 45.51 rounds to 46, which is above latit, so the pair is 45 and
    ''' 46. Pairs stay within 37 to 47: 36.2 uses 37 and 38, and 47.5 uses 46 and 47.
    ''' </summary>
    Private Sub CalcOmega(latit As Double)
        Dim latit1 As Integer
        Dim cmd As OleDbCommand

        latit1 = CInt(Math.Round(latit, 0))
        If latit < latit1 Then
            latit1 -= 1
        End If

        Dim latit2 As Integer = latit1 + 1

        If latit1 < 37 Then
            latit1 = 37
            latit2 = 38
        End If

        If latit2 > 47 Then
            latit2 = 47
            latit1 = 46
        End If

        cmd = New OleDbCommand(String.Format("SELECT * FROM omegaS WHERE lat={0}", latit1), mConnCli)
        Dim dr1 As OleDbDataReader = cmd.ExecuteReader
        Dim omega1 As Double
        Dim omega2 As Double

        dr1.Read()
        cmd = New OleDbCommand(String.Format("SELECT * FROM omegaS WHERE lat={0}", latit2), mConnCli)
        Dim dr2 As OleDbDataReader = cmd.ExecuteReader
        dr2.Read()
        For k = 1 To 12
            omega1 = dr1(k)
            omega2 = dr2(k)
            mOmegaSol(k) = Interp(latit, latit1, latit2, omega1, omega2) * Math.PI / 180
        Next
        dr1.Close() : dr2.Close()
    End Sub
    ''' <summary>
    ''' Calcola l'irradiazione del giorno medio mensile in kWh per mese
    ''' </summary>
    ''' <param name="beta">angolo del piano con l'asse verticale</param>
    ''' <param name="gamma">Angolo formato dallo zenith dalla retta orizzontale che giace sul piano inclinato</param>
    Public Function IrradiazioneGiorno(beta As Double, gamma As Double) As Double()
        ' beta and gamma go straight into Math.Sin and Math.Cos, so they are radians. Returns 13
        ' entries, months 1 to 12, built from the per-day direct and diffuse values of Mesi. Index
        ' 0 stays 0, and every entry is 0 until CalcOmega has filled mOmegaSol.
        Dim X As Double = mLat * Math.PI / 180
        Dim af As Double
        Dim af1 As Double = 0
        Dim af2 As Double = 0
        Dim m As Double
        Dim m1 As Double
        Dim m2 As Double
        Dim e As Double
        Dim g As Double
        Dim i As Double
        Dim p As Double
        Dim r As Double
        Dim t As Double
        Dim cte As Double
        Dim irr(12) As Double
        If mOmegaSol(1) = 0 Then Return irr
        Dim EnTemp As Double    'Irradiazione sulla superficie inclinata in Kw/g
        Dim es1 As Double
        Dim es2 As Double
        Dim afn As Double
        Dim afs As Double
        Dim q As Double
        Dim Fcosa As Double
        Dim IrrDir As Double
        Dim IrrDiff As Double
        Dim IrrDay As Double
        ' e, g and i depend only on latitude and the plane. With them, the plane's factor at hour
        ' angle h is m1 + m2·cos h + m·sin h, and the horizontal one is p + r·cos h.
        e = Math.Sin(X) * Math.Cos(beta) - Math.Cos(X) * Math.Sin(beta) * Math.Cos(gamma)
        g = Math.Cos(X) * Math.Cos(beta) + Math.Sin(X) * Math.Sin(beta) * Math.Cos(gamma)
        i = Math.Sin(beta) * Math.Sin(gamma)
        For k = 1 To 12
            p = Math.Sin(mDeltaSol(k)) * Math.Sin(X)
            r = Math.Cos(mDeltaSol(k)) * Math.Cos(X)
            ' cte is the integral of the horizontal factor over hour angles from -mOmegaSol to
            ' +mOmegaSol.
            cte = 2 * (p * mOmegaSol(k) + r * Math.Sin(mOmegaSol(k)))
            m1 = Math.Sin(mDeltaSol(k)) * e
            m2 = Math.Cos(mDeltaSol(k)) * g
            m = Math.Cos(mDeltaSol(k)) * i
            es1 = 0 : es2 = 0
            ' The substitution u = tan(h/2) turns the plane factor's roots into (m1 - m2)u² + 2m·u
            ' + (m1 + m2) = 0, whose discriminant term is af. Negative af means no root, so the
            ' factor keeps the sign of its noon value m1 + m2, and the plane is lit either all day
            ' or never.
            af = (m2 ^ 2 + m ^ 2 - m1 ^ 2)
            If af < 0 Then
                If m1 + m2 <= 0 Then
                    afn = 0 : afs = 0
                Else
                    afn = -mOmegaSol(k)
                    afs = mOmegaSol(k)
                End If
            Else
                ' With m1 = m2 the u² term vanishes, and the whole day from -mOmegaSol to
                ' +mOmegaSol is used.
                If m1 = m2 Then
                    afn = -mOmegaSol(k)
                    afs = mOmegaSol(k)
                Else
                    ' A root where the factor is rising (m·cos q > m2·sin q) marks the start of
                    ' sunlight on the plane and goes to af1. A falling root marks the end and goes
                    ' to af2.
                    q = 2 * Math.Atan((-m - Math.Sqrt(af)) / (m1 - m2))
                    If m * Math.Cos(q) > m2 * Math.Sin(q) Then
                        af1 = q
                    Else
                        af2 = q
                    End If
                    q = 2 * Math.Atan((-m + Math.Sqrt(af)) / (m1 - m2))
                    If m * Math.Cos(q) > m2 * Math.Sin(q) Then
                        af1 = q
                    Else
                        af2 = q
                    End If
                    es1 = 0
                    es2 = 0
                    ' The lit interval from af1 to af2 is clipped to ±mOmegaSol. When af1 > af2
                    ' the plane is lit outside the gap between them, which can split the day into
                    ' two intervals; the second one is kept in es1 to es2.
                    If af1 <= -mOmegaSol(k) Then
                        If af2 > mOmegaSol(k) Then
                            afn = -mOmegaSol(k)
                            afs = mOmegaSol(k)
                        Else
                            afn = -mOmegaSol(k)
                            afs = af2
                        End If
                    Else
                        If af2 > mOmegaSol(k) Then
                            afn = af1
                            afs = mOmegaSol(k)
                        Else
                            If af1 < af2 Then
                                afn = af1
                                afs = af2
                            Else
                                If af1 < mOmegaSol(k) Then
                                    If af2 > -mOmegaSol(k) Then
                                        afn = -mOmegaSol(k)
                                        afs = af2
                                        es1 = af1
                                        es2 = mOmegaSol(k)
                                    Else
                                        afn = af1
                                        afs = mOmegaSol(k)
                                    End If
                                Else
                                    If af2 > -mOmegaSol(k) Then
                                        afn = -mOmegaSol(k)
                                        afs = af2
                                    Else
                                        afn = 0 : afs = 0
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' t integrates the plane factor over afn to afs, plus es1 to es2 when present. Fcosa
            ' is its ratio to the horizontal integral cte.
            t = m1 * (afs - afn) + m2 * (Math.Sin(afs) - Math.Sin(afn)) -
            m * (Math.Cos(afs) - Math.Cos(afn))
            If es1 <> 0 Or es2 <> 0 Then _
            t += m1 * (es2 - es1) + m2 * (Math.Sin(es2) -
              Math.Sin(es1)) - m * (Math.Cos(es2) - Math.Cos(es1))
            Fcosa = t / cte
            IrrDir = Mesi(k).IrrDir / GiorniMese(k)
            IrrDiff = Mesi(k).IrrDiff / GiorniMese(k)
            IrrDay = IrrDir + IrrDiff
            EnTemp = (1 - IrrDiff / IrrDay) * Fcosa +
              (1 + Math.Cos(beta)) * IrrDiff / (2 * IrrDay) + mAlbedo * (1 - Math.Cos(beta)) / 2
            irr(k) = EnTemp * IrrDay   'Kw/g
            ' Adds the direct part scaled by Fcosa, the diffuse part weighted by (1 + cos beta) /
            ' 2 and the part reflected by mAlbedo weighted by (1 - cos beta) / 2 of the day total.
            irr(k) = IrrDir * Fcosa + (1 + Math.Cos(beta)) * IrrDiff / 2 +
              mAlbedo * (1 - Math.Cos(beta)) * IrrDay / 2   'Kw/g
        Next
        IrradiazioneGiorno = irr
    End Function
    ''' <summary>
    ''' The altitude factor equals 1 at mAlt 0, so RhoA then equals rhoAria, and it falls as mAlt
    ''' grows.
    ''' </summary>
    Private Sub CalcRhoA()
        mRhoA = rhoAria * Math.Exp(4.255 * Math.Log(1 - 0.00651 * mAlt / 288))
    End Sub
    ''' <summary>
    ''' Index 1 reads tables temperN and pressioniN, any other index temper and pressioni. In the
    ''' joined row, month k's temperature is at ordinal k and its pressure at 14 + k, so both table
    ''' layouts fix these positions. Without a row the previous values stay.
    ''' </summary>
    Private Sub LeggiTempPress(ByVal IDp As Integer)
        Dim ClTemp As String = "temper"
        Dim ClPress As String = "pressioni"
        If mIndNorma = 1 Then
            ClTemp += "N"
            ClPress += "N"
        End If
        Dim strSql As String = String.Format("SELECT t.*, p.* FROM {0} AS t INNER JOIN {1} AS p ON t.ID=p.ID WHERE t.ID={2}", ClTemp, ClPress, IDp)
        Using cmd As New OleDbCommand(strSql, mConnCli)
            Using dr As OleDbDataReader = cmd.ExecuteReader
                If Not dr.Read Then Exit Sub
                For k = 1 To 12
                    mTeRif(k) = dr(k)
                    Mesi(k).Te = mTeRif(k)
                    mPressRif(k) = CDbl(dr(14 + k))
                Next k
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Fills Irrad(month)(slot) from IrrMese or irrMeseN and sets the direct and diffuse totals in
    ''' Mesi. Irrad must hold arrays of at least nine slots for months 1 to 12.
    ''' </summary>
    Private Sub LeggiIrr(ByVal IDp As Integer, ByRef Irrad()() As Double)
        Dim cmd As New OleDbCommand("", mConnCli)
        If mIndNorma = 1 Then
            cmd.CommandText = String.Format("SELECT * FROM irrMeseN WHERE ID={0} ORDER BY orient", IDp)
        Else
            cmd.CommandText = String.Format("SELECT * FROM IrrMese WHERE ID={0} ORDER BY orient", IDp)
        End If
        Dim dr = cmd.ExecuteReader
        Dim i As Integer = 0
        Dim k As Integer
        Dim angI As Integer
        Dim IrR0 As Double = 0
        ' LG and LN rows are keyed by orient: 0 fills slot 0, 10 gives the diffuse total directly,
        ' and any other n fills slot 2n - 1, after even slots 2 to 8 are zeroed. Slot 0 times the
        ' days becomes the direct total.
        If mSigla = "LG" Or mSigla = "LN" Then
            For k = 1 To 12
                For i = 1 To 4
                    Irrad(k)(2 * i) = 0
                Next
            Next
            While dr.Read
                angI = dr("orient")
                Select Case angI
                    Case 0  'Solo valori medi mensili
                        For k = 1 To 12
                            Irrad(k)(0) =
                                        dr(k + 1)
                        Next
                    Case 10 'Solo diffuso 
                        For k = 1 To 12
                            Mesi(k).IrrDiff =
                                        dr(k + 1) * GiorniMese(k)
                        Next
                    Case Else
                        For k = 1 To 12
                            Irrad(k)(2 * angI - 1) =
                                        dr(k + 1)
                        Next
                End Select
            End While
            dr.Close()
            ' Passa i medi a grado
            For k = 1 To 12
                If mIndNorma = 1 AndAlso IrR0 < Irrad(k)(0) Then IrR0 = Irrad(k)(0)
                Mesi(k).IrrDir = Irrad(k)(0) * GiorniMese(k)
            Next
        Else
            ' Each row, in orient order, fills the next slot 0, 1, 2 and so on. Values are divided
            ' by 3.6 when mIndNorma is not 1.
            While dr.Read
                For k = 1 To 12
                    If mIndNorma = 1 Then
                        Irrad(k)(i) = dr(k + 1)
                    Else
                        Irrad(k)(i) = dr(k + 1) / 3.6
                    End If
                Next
                i += 1
            End While
            dr.Close()
            ' Slot 6 is taken as the per-day diffuse value, and direct is slot 0 minus slot 6; for
            ' index 0, slot 0 first has slot 6 added. Slots 6, 7 and 8 are then overwritten by
            ' slots 4, 3 and 2.
            For k = 1 To 12
                If mIndNorma = 1 Then
                    If IrR0 < Irrad(k)(0) Then IrR0 = Irrad(k)(0)
                Else
                    Irrad(k)(0) += Irrad(k)(6)  'Compatibilità con dati un pò diffusi
                End If
                Mesi(k).IrrDir = (Irrad(k)(0) - Irrad(k)(6)) * GiorniMese(k)
                Mesi(k).IrrDiff = Irrad(k)(6) * GiorniMese(k)
                For i = 6 To 8
                    Irrad(k)(i) = Irrad(k)(10 - i)
                Next
            Next
        End If
        ' mIms is the largest monthly slot-0 value times 1000 / 24, so a peak of 6 gives 250.
        If mIndNorma = 1 Then
            mIms = IrR0 * 1000 / 24
        End If
    End Sub
    Public ReadOnly Property Vvent(Index As Integer) As Double
        Get
            Return mVvent(Index)
        End Get
    End Property
    Public ReadOnly Property VventM() As Double
        Get
            Return mVventM
        End Get
    End Property
    ''' <summary>
    ''' Takes humidity from the reference pressure at the reference temperature, then recomputes
    ''' pressure at that humidity for the altitude-corrected Te. So Urel is kept and Press follows
    ''' Te. Index 0 handles every month; any other index handles only that month.
    ''' </summary>
    Protected Overridable Sub CalcUrel(Optional ByVal Index As Integer = 0)
        Dim pres As Double
        Dim pres0 As Double
        If Index = 0 Then
            For k = 1 To 12
                pres = PressSat(mTeRif(k), 0)
                Mesi(k).Urel = mPressRif(k) * 100 / pres 'in %
                pres0 = PressSat(Mesi(k).Te, 0)
                Mesi(k).Press = Mesi(k).Urel / 100 * pres0
            Next
        Else
            pres = PressSat(mTeRif(Index), 0)
            Mesi(Index).Urel = mPressRif(Index) * 100 / pres 'in %
            pres0 = PressSat(Mesi(Index).Te, 0)
            Mesi(Index).Press = Mesi(Index).Urel / 100 * pres0
        End If
        CalcEntalpia()
    End Sub
    ''' <summary>
    ''' Enthalpy per month from Te and ZenvozoUtil.UmidAss of Press. Te 10 with UmidAss returning 8
    ''' gives 10.04 + 8 × 2519 / 1000 ≈ 30.19.
    ''' </summary>
    Private Sub CalcEntalpia()
        Dim UmidAss As Double   'Umidita assoluta Kg/Kg
        For k = 1 To 12 'Pressione in mbar
            UmidAss = ZenvozoUtil.UmidAss(Mesi(k).Press) 'Kg/Kg
            mH(k) = 1.004 * Mesi(k).Te + UmidAss * (2500 + 1.9 * Mesi(k).Te) / 1000 'Kj/Kg
        Next k
    End Sub
    Public ReadOnly Property AltRif As Double
        Get
            Return mAltRif
        End Get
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
        Set(value As Double)
            ' The reference data stay; only the values derived from altitude are recomputed.
            mAlt = value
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
    ''' <summary>
    ''' Shifts reference values to mAlt by mDelta per metre. TeRif 5, mAlt 600, mAltRif 100 and
    ''' table delta 200 (mDelta 0.005) give Te 2.5. mTprog and mTmax use mAltRifProg instead. The
    ''' calls below run in dependency order: CalcTme needs Te and the heating days, CalcBin needs
    ''' mTprog, and CalcExtraFlusso and CalcEntalpia need the Press set by CalcUrel.
    ''' </summary>
    Protected Overridable Sub CalcT()
        Dim k As Integer
        mTprog = mTprogRif - (mAlt - mAltRifProg) * mDelta
        mTmax = mTmaxRif - (mAlt - mAltRifProg) * mDelta
        For k = 1 To 12
            ' Each Te assignment raises CalcGG, so mGG, mZC and the heating days are refreshed
            ' month by month and end on all twelve new values.
            Mesi(k).Te = mTeRif(k) - (mAlt - mAltRif) * mDelta
        Next k
        CalcTme()
        CalcTerra()
        CalcUrel()
        CalcBin()
        CalcTora()
        CalcExtraFlusso()
        CalcEntalpia()
    End Sub
    ''' <summary>
    ''' Month k takes the mean of the previous month's Te and the yearly mean, with January using
    ''' December. December 4 and Tme 14 give 9.
    ''' </summary>
    Private Sub CalcTerra()
        mTeTerra(1) = (Mesi(12).Te + mTme) / 2
        For k = 2 To 12
            mTeTerra(k) = (Mesi(k - 1).Te + mTme) / 2
        Next k
        For k = 1 To 12
            mPressTerra(k) = PressSat(mTeTerra(k), 0)
        Next k
    End Sub
    ''' <summary>
    ''' Tsky rises with Press and is 18 - 51.6 = -33.6 at Press 0. mHr is sigma times the difference
    ''' of the fourth powers of Te and Tsky, each plus 273.
    ''' </summary>
    Private Sub CalcExtraFlusso()
        For k = 1 To 12
            Mesi(k).Tsky = 18 - 51.6 * Math.Exp(-Mesi(k).Press / 1000)
            mHr(k) = sigma * ((Mesi(k).Te + 273) ^ 4 - (Mesi(k).Tsky + 273) ^ 4)
        Next k
    End Sub
    Public ReadOnly Property Hr(indMese As Integer) As Double
        Get
            Return mHr(indMese)
        End Get
    End Property
    Public ReadOnly Property TempOraEst(indOra As Integer) As Double
        Get
            Return mTempOraEst(indOra)
        End Get
    End Property
    Public ReadOnly Property TempOraCG(indOra As Integer, indMese As Integer) As Double
        Get
            Return mTempOraCG(indOra, indMese)
        End Get
    End Property
    Public ReadOnly Property H(indMese As Integer) As Double
        Get
            Return mH(indMese)
        End Get
    End Property
    Public ReadOnly Property PressRif(indMese As Integer) As Double
        Get
            Return mPressRif(indMese)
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
        Set(value As Double)
            mLatGr = value
            CalcLat()
        End Set
    End Property
    Public Property LatMin As Integer
        Get
            Return mLatMin
        End Get
        Set(value As Integer)
            mLatMin = value
            CalcLat()
        End Set
    End Property
    Public Property LatSec As Integer
        Get
            Return mLatSec
        End Get
        Set(value As Integer)
            mLatSec = value
            CalcLat()
        End Set
    End Property
    Public ReadOnly Property Lat() As Double
        Get
            Return mLat
        End Get
    End Property
    Public Property LongGr As Double
        Get
            Return mLongGr
        End Get
        Set(value As Double)
            mLongGr = value
            CalcLong()
        End Set
    End Property
    Public Property LongMin As Integer
        Get
            Return mLongMin
        End Get
        Set(value As Integer)
            mLongMin = value
            CalcLong()
        End Set
    End Property
    Public Property LongSec As Integer
        Get
            Return mLongSec
        End Get
        Set(value As Integer)
            mLongSec = value
            CalcLong()
        End Set
    End Property
    Protected Sub CalcLong()
        mLong = mLongGr + Math.Sign(mLongGr) * mLongMin / 60 + Math.Sign(mLongGr) * mLongSec / 3600
    End Sub
    Public ReadOnly Property Longitudine() As Double
        Get
            Return mLong
        End Get
    End Property
    Public Property FusoOrario As Integer
        Get
            Return mFusoOrario
        End Get
        Set(value As Integer)
            mFusoOrario = value
        End Set
    End Property
    Public ReadOnly Property TeRif(indMese As Integer) As Double
        Get
            Return mTeRif(indMese)
        End Get
    End Property
    Public ReadOnly Property TeTerra(indMese As Integer) As Double
        Get
            Return mTeTerra(indMese)
        End Get
    End Property
    Public ReadOnly Property PressTerra(indMese As Integer) As Double
        Get
            Return mPressTerra(indMese)
        End Get
    End Property
    ''' <summary>
    ''' mTmeRisc weights each Te by its heating days and divides by mDrisc; with no heating days it
    ''' is 0. CalcFC then reads it.
    ''' </summary>
    Private Sub CalcTme()
        mTme = Enumerable.Range(1, 12).Average(Function(i) Mesi(i).Te)
        mTmeRisc = Enumerable.Range(1, 12).Sum(Function(i) mRisc(i) * Mesi(i).Te)
        mTmeRisc = If(mDrisc > 0, mTmeRisc / mDrisc, 0)
        CalcFC()
    End Sub
    ''' <summary>
    ''' Index is an hour of the year starting at 1. The loop finds the month whose cumulative hours
    ''' reach Index, and d is the day within it. Months before June count heated days from the
    ''' month's start, later months count them up to its end. With mRisc(10) = 17, October days 15
    ''' to 31 return 1. Index 0 gives month 0 and returns 0.
    ''' </summary>
    Public Function Brisc(Index As Integer) As Byte
        Dim m As Integer
        Dim h As Integer
        Dim d As Integer
        While (h < Index)
            m += 1
            h += 24 * GiorniMese(m)
        End While
        If mRisc(m) = 0 Then
            Return 0
        ElseIf mRisc(m) = GiorniMese(m) Then
            Return 1
        End If
        d = (Index - (h - 24 * GiorniMese(m)) - 1) \ 24 + 1
        If m < 6 Then
            Return CByte(If(d <= mRisc(m), 1, 0))
        Else
            Return CByte(If(d > GiorniMese(m) - mRisc(m), 1, 0))
        End If
    End Function
    Public ReadOnly Property Tme As Double
        Get
            Return mTme
        End Get
    End Property
    ''' <summary>
    ''' A value set here lasts only until the next CalcGG run, and any Te change triggers one.
    ''' </summary>
    Public Property ZC As String
        Get
            Return mZC
        End Get
        Set(value As String)
            mZC = value
        End Set
    End Property
    Public ReadOnly Property Risc(indMese As Integer) As Integer
        Get
            Return mRisc(indMese)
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
    ''' <summary>
    ''' For a user location, mGG sums 20 minus Te, never below 0, times the days of months 1 to 4
    ''' and 10 to 12; Te 5 in a 31-day January adds 465. For standard data it is the reference value
    ''' plus 1.82 per metre above the municipality altitude.
    ''' </summary>
    Protected Sub CalcGG()
        'Gs=[20-(1)*Tsk]*n
        If mIndNorma < 0 Then
            mGG = Enumerable.Sum({1, 2, 3, 4, 10, 11, 12}, Function(i) Math.Max(20 - Mesi(i).Te, 0) * GiorniMese(i))
        Else
            mGG = 1.82 * (mAlt - mAltCom) + If(mIndGG = 0, mGGrif, mGGrifN)
        End If
        ' mZC is the key at the position of the first cut not below mGG. 2182 stops at 3000, the
        ' fifth key (E as listed). Above 3000 nothing matches and the last key is taken, and zero
        ' or less gives a space.
        Dim cutPos() As Integer = {600, 900, 1400, 2100, 3000}
        Dim keys() As String = zone.Keys.ToArray
        If mGG <= 0 Then
            mZC = " "
        Else
            Dim i As Integer = Array.FindIndex(cutPos, Function(x) mGG <= x)
            If i = -1 Then
                i = keys.Length - 1
            End If
            mZC = keys(i)
        End If
        ' LOMBARDIA overrides the result with E, or with F when mGG is above 3000.
        If mRegione = "LOMBARDIA" Then
            mZC = If(mGG > 3000, "F", "E")
        End If
        ' October and November count from the start date, March and April up to the end date.
        ' Start 15 October gives October 17 and November 30. End 15 April gives March 31 and April
        ' 15. A negative span is held at 0.
        If zone.ContainsKey(mZC) Then
            Dim gIni As Date = ZenvozoStringhe.periodiRiscaldamento(mZC).Item1
            Dim gFin As Date = ZenvozoStringhe.periodiRiscaldamento(mZC).Item2

            ' INIZIO PERIODO: OTTOBRE, NOVEMBRE
            For Each m In {10, 11}
                Dim dI As New Date(year:=gIni.Year, month:=m, day:=1)
                Dim dF As Date = dI.AddMonths(1).AddDays(-1)
                Dim x1 As Date = If(dI < gIni, gIni, dI)
                mRisc(m) = Math.Max(0, (dF - x1).Days + 1)
            Next

            ' FINE PERIODO: MARZO, APRILE
            For Each m In {3, 4}
                Dim dI As New Date(year:=gFin.Year, month:=m, day:=1)
                Dim dF As Date = dI.AddMonths(1).AddDays(-1)
                Dim x2 As Date = If(dF > gFin, gFin, dF)
                mRisc(m) = Math.Max(0, (x2 - dI).Days + 1)
            Next
            mRiscGiornoIni = gIni.Day
            mRiscMeseIni = gIni.Month
            mRiscGiornoFin = gFin.Day
            mRiscMeseFin = gFin.Month
            Dim m1 As Integer = zone(mZC).Item1
            Dim m2 As Integer = zone(mZC).Item2
            ' Both end dates are counted, so 15 October to 15 April spans 183 days when the dates
            ' fall in consecutive non-leap years.
            mDrisc = (gFin - gIni).Days + 1
        End If
    End Sub
    ''' <summary>
    ''' Hourly values are Te plus mPh times mDeltaT. The outdoor profile is mTmax minus F times
    ''' mDeltaEst: mTmax 32 and mDeltaEst 10 give 32 at hour 15 (F 0) and 22 at hour 5 (F 1). Hour 0
    ''' copies hour 24.
    ''' </summary>
    Protected Overridable Sub CalcTora()
        For k1 As Integer = 1 To 24
            For k2 As Integer = 1 To 12
                mTempOraCG(k1, k2) = Mesi(k2).Te + mPh(k1, k2) * mDeltaT(k2)
            Next k2
        Next k1

        For k = 1 To 24
            mTempOraEst(k) = mTmax - F(k) * mDeltaEst
        Next k
        mTempOraEst(0) = mTempOraEst(24)
    End Sub
    Public ReadOnly Property Drisc() As Integer
        Get
            Return mDrisc
        End Get
    End Property
    ''' <summary>
    ''' mTmeRisc 8 and mTprog -5 give 12 / 25 = 0.48. mTprog equal to 20 gives an infinite or NaN
    ''' result, since Double division does not throw.
    ''' </summary>
    Public Sub CalcFC()
        mFC = (20 - mTmeRisc) / (20 - mTprog)
    End Sub
    Public ReadOnly Property FC() As Double
        Get
            Return mFC
        End Get
    End Property
    Public ReadOnly Property TmeRisc() As Double
        Get
            Return mTmeRisc
        End Get
    End Property
    Public Property Tprog() As Double
        Get
            Return mTprog
        End Get
        Set(ByVal Value As Double)
            ' The value holds only until the next CalcT, which recomputes mTprog from mTprogRif.
            mTprog = Value
            CalcFC()
        End Set
    End Property
    ''' <summary>
    ''' Days up to 15 place the previous month's Te at minus half its length and this month's at
    ''' half this month's length. Later days place this month at half its length and the next at
    ''' this month's length plus half the next. Interp gets indGiorno as the position; December and
    ''' January wrap, and month 0 returns 0.
    ''' </summary>
    Public Function TeDay(ByVal indMese As Integer, ByVal indGiorno As Integer) As Double
        Dim tInt As Double

        If indMese = 0 Then Return 0
        ' Temperatura con interpolazione parziale tra mese corrente e mese immediatamente precedente nel caso di
        ' giorni inferiori a 15, o mese successivo, nel caso di giorni maggiori di 15: 

        tInt = Mesi(indMese).Te
        If indGiorno <= 15 Then
            If indMese = 1 Then
                Return Interp(indGiorno, (-GiorniMese(12)) / 2, GiorniMese(indMese) / 2,
                                          Mesi(12).Te, tInt)
            Else
                Return Interp(indGiorno, (-GiorniMese(indMese - 1)) / 2, GiorniMese(indMese) / 2,
                                          Mesi(indMese - 1).Te, tInt)
            End If
        Else
            If indMese = 12 Then
                Return Interp(indGiorno, GiorniMese(indMese) / 2, GiorniMese(indMese) + GiorniMese(1) / 2,
                                          tInt, Mesi(1).Te)
            Else
                Return Interp(indGiorno, GiorniMese(indMese) / 2, GiorniMese(indMese) + GiorniMese(indMese + 1) / 2,
                                          tInt, Mesi(indMese + 1).Te)
            End If
        End If
    End Function
    ''' <summary>
    ''' Uses the same positions as TeDay, applied to the per-day irradiation of orientation
    ''' indOrient.
    ''' </summary>
    Public Function IrrDay(ByVal indMese As Integer, ByVal indGiorno As Integer, ByVal indOrient As Integer) As Double

        If indMese = 0 Then Return 0
        ' Irradiazione con interpolazione parziale tra mese corrente e mese immediatamente precedente nel caso di
        ' giorni inferiori a 15, o mese successivo, nel caso di giorni maggiori di 15: 

        If indGiorno <= 15 Then
            If indMese = 1 Then
                Return Interp(indGiorno, (-GiorniMese(12)) / 2, GiorniMese(indMese) / 2,
                                          Mesi(12).IrrGiorno(indOrient), Mesi(indMese).IrrGiorno(indOrient))
            Else
                Return Interp(indGiorno, (-GiorniMese(indMese - 1)) / 2, GiorniMese(indMese) / 2,
                                          Mesi(indMese - 1).IrrGiorno(indOrient), Mesi(indMese).IrrGiorno(indOrient))
            End If
        Else
            If indMese = 12 Then
                Return Interp(indGiorno, GiorniMese(indMese) / 2, GiorniMese(indMese) + GiorniMese(1) / 2,
                                         Mesi(indMese).IrrGiorno(indOrient), Mesi(1).IrrGiorno(indOrient))
            Else
                Return Interp(indGiorno, GiorniMese(indMese) / 2, GiorniMese(indMese) + GiorniMese(indMese + 1) / 2,
                                          Mesi(indMese).IrrGiorno(indOrient), Mesi(indMese + 1).IrrGiorno(indOrient))
            End If
        End If
    End Function

    ''' <summary>
    ''' Index 0 holds Nothing, so months are 1 to 12; the constructor fills the list.
    ''' </summary>
    Public Property Mesi As BindingList(Of DatiMese)

    ''' <summary>
    ''' Opens the reference database and reads fshwith when it exists. It then copies a template
    ''' climaU.mdb into PercorsoDb if none is there, opens the user database, sets every shading
    ''' factor to 1, sets default heating days and builds the twelve DatiMese with their CalcGG
    ''' handlers.
    ''' </summary>
    Public Sub New()

        Dim cmdMesi As OleDbCommand
        Dim cn As String    'Stringa di connessione

        cn = StringaConn(TipoConn.OleDb, PercorsoAppl & "\DATI\datiClimatici.mdb", psswd)
        Dim strConnUte As String = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0}\climaU.mdb;Jet OLEDB:Database Password={1};", PercorsoDb, psswd)
        mConnCli = New OleDb.OleDbConnection With {.ConnectionString = cn}
        mConnCli.Open()

        cmdMesi = New OleDbCommand("SELECT * FROM fshwith ORDER BY mese", mConnCli)
        Try
            Using dr = cmdMesi.ExecuteReader
                Dim k As Integer = 0
                While dr.Read
                    k += 1
                    For k1 As Integer = 1 To 8
                        mFshWith(k1, k) = CDbl(dr(k1))
                    Next
                End While
            End Using
        Catch
            ' va in errore xchè la tabella non esiste.... cmq non è più riferita... 
        End Try

        ' A failed copy is ignored, and the open below then shows its error in a message box.
        If Not My.Computer.FileSystem.FileExists(PercorsoDb & "\climaU.mdb") Then
            Try
                My.Computer.FileSystem.CopyFile(PercorsoAppl & "\DATI\climaU.mdb", PercorsoDb & "\climaU.mdb")
            Catch ex As Exception

            End Try
        End If

        mConnCliUte = New OleDb.OleDbConnection(strConnUte)
        Try
            mConnCliUte.Open()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Months 0 to 12 and orientations 0 to 8 all start at 1. CalcolaOmbre later overwrites
        ' only months 1 to 12 and orientations 1 to 8.
        For k = 0 To 12
            For k2 = 0 To 8
                mFhor(k, k2, 0) = 1 : mFov(k, k2, 0) = 1 : mFfin(k, k2, 0) = 1
                mFhor(k, k2, 1) = 1 : mFov(k, k2, 1) = 1 : mFfin(k, k2, 1) = 1
                mFhor(k, k2, 2) = 1 : mFov(k, k2, 2) = 1 : mFfin(k, k2, 2) = 1
                mFhor(k, k2, 3) = 1 : mFov(k, k2, 3) = 1 : mFfin(k, k2, 3) = 1
            Next
        Next
        For k = 0 To 12
            For k2 = 0 To 8
                mFhor(k, k2, 4) = 1
            Next
        Next
        For k = 0 To 3
            mFhorD(k) = 1 : mFovD(k) = 1 : mFfinD(k) = 1
        Next
        mFhorD(4) = 1

        ' Until CalcGG runs, only January, February and December are heating months, each counted
        ' in full.
        For k = 1 To 12
            mRisc(k) = If(k < 3 OrElse k > 11, GiorniMese(k), 0)
        Next

        F = New Double() {0.0, 0.87, 0.92, 0.96, 0.99, 1.0, 0.98, 0.93, 0.84, 0.71, 0.56, 0.39, 0.23, 0.11, 0.03, 0.0,
                0.03, 0.1, 0.21, 0.34, 0.47, 0.58, 0.68, 0.76, 0.82}
        ' Monthly values in degrees, with index 0 unused, converted to radians for
        ' IrradiazioneGiorno.
        Dim DeltaSole() As Double = {0, -20.9, -12.61, -2.04, 9.48, 18.67, 23.04, 21.35, 13.99, 3.34, -8.22, -18.04, -22.84}
        For k = 1 To 12
            mDeltaSol(k) = DeltaSole(k) * Math.PI / 180
        Next

        Mesi = New BindingList(Of DatiMese) From {Nothing}
        For k = 1 To 12
            Mesi.Add(New DatiMese(k))
            ' From here on, every Te change in a month calls CalcGG on this class.
            AddHandler Mesi(k).CalcGG, AddressOf CalcGG
        Next
    End Sub
    ''' <summary>
    ''' Stores each month's irradiation per day and exposes totals by multiplying by the month's
    ''' days. Urel is stored as a fraction and shown as a percentage. Setters raise PropertyChanged
    ''' only on a real change and only while not suspended.
    ''' </summary>
    Public Class DatiMese
        Implements ComponentModel.INotifyPropertyChanged
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Private _suspendNotify As Boolean
        Public Event CalcGG()
        Private mGiorniMese As Integer
        Private mTe As Double
        Private mPress As Double
        Private mUrel As Double
        Private mIrrDir As Double 'KW/mese
        Private mIrrDiff As Double
        Private mTsky As Double
        Private mIrr() As Double = New Double(8) {}   'KW/mese
        Public Sub SuspendNotify()
            _suspendNotify = True
        End Sub
        Public Sub ResumeNotify()
            _suspendNotify = False
        End Sub
        Public Sub Notify(name As String)

            If Not _suspendNotify Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
            End If
        End Sub
        ''' <summary>
        ''' GiorniMese(i) fixes the day count used by every conversion below.
        ''' </summary>
        Public Sub New(i As Integer)
            mGiorniMese = GiorniMese(i)
            mIrr = New Double(8) {}
        End Sub
        Public Property Te As Double
            Get
                Return mTe
            End Get
            Set(value As Double)
                ' CalcGG fires on every change, even while notifications are suspended.
                If mTe <> value Then
                    mTe = value
                    Notify("Te")
                    RaiseEvent CalcGG()
                End If
            End Set
        End Property
        Public Property Press As Double
            Get
                Return mPress
            End Get
            Set(value As Double)
                If mPress <> value Then
                    mPress = value
                    Notify("Press")
                End If
            End Set
        End Property
        Public Property Urel As Double
            Get
                Return mUrel * 100
            End Get
            Set(value As Double)
                ' Setting 65 stores 0.65, and the getter reads back 65.
                If mUrel <> value / 100 Then
                    mUrel = value / 100
                    Notify("Urel")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Irr0 to Irr8 expose the indexer's slots as named properties. The indexer raises its
        ''' notices under those same names.
        ''' </summary>
        Public Property Irr0 As Double
            Get
                Return Me(0)
            End Get
            Set(value As Double)
                Me(0) = value
            End Set
        End Property
        Public Property Irr1 As Double
            Get
                Return Me(1)
            End Get
            Set(value As Double)
                Me(1) = value
            End Set
        End Property
        Public Property Irr2 As Double
            Get
                Return Me(2)
            End Get
            Set(value As Double)
                Me(2) = value
            End Set
        End Property
        Public Property Irr3 As Double
            Get
                Return Me(3)
            End Get
            Set(value As Double)
                Me(3) = value
            End Set
        End Property
        Public Property Irr4 As Double
            Get
                Return Me(4)
            End Get
            Set(value As Double)
                Me(4) = value
            End Set
        End Property
        Public Property Irr5 As Double
            Get
                Return Me(5)
            End Get
            Set(value As Double)
                Me(5) = value
            End Set
        End Property
        Public Property Irr6 As Double
            Get
                Return Me(6)
            End Get
            Set(value As Double)
                Me(6) = value
            End Set
        End Property
        Public Property Irr7 As Double
            Get
                Return Me(7)
            End Get
            Set(value As Double)
                Me(7) = value
            End Set
        End Property
        Public Property Irr8 As Double
            Get
                Return Me(8)
            End Get
            Set(value As Double)
                Me(8) = value
            End Set
        End Property
        ''' <summary>
        ''' Setting 310 in a 31-day month stores 10 per day, so IrrGiorno returns 10 and this getter
        ''' 310.
        ''' </summary>
        Public Default Property Irr(indOrient As Integer) As Double
            Get
                Return mIrr(indOrient) * mGiorniMese
            End Get
            Set(value As Double)
                If mIrr(indOrient) <> value / mGiorniMese Then
                    mIrr(indOrient) = value / mGiorniMese
                    Notify($"Irr{indOrient}")
                End If
            End Set
        End Property
        Public ReadOnly Property IrrGiorno(indOrient As Integer) As Double
            Get
                Return mIrr(indOrient)
            End Get
        End Property
        Public Property IrrDir As Double
            Get
                Return mIrrDir * mGiorniMese
            End Get
            Set(value As Double)
                If mIrrDir <> value / mGiorniMese Then
                    mIrrDir = value / mGiorniMese
                    Notify("IrrDir")
                End If
            End Set
        End Property
        Public Property IrrDiff As Double
            Get
                Return mIrrDiff * mGiorniMese
            End Get
            Set(value As Double)
                If mIrrDiff <> value / mGiorniMese Then
                    mIrrDiff = value / mGiorniMese
                    Notify("IrrDiff")
                End If
            End Set
        End Property
        Public Property Tsky As Double
            Get
                Return mTsky
            End Get
            Set(value As Double)
                If mTsky <> value Then
                    mTsky = value
                    Notify("Tsky")
                End If
            End Set
        End Property
    End Class
End Class
