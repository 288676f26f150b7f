' Holds the environmental-impact data of one matSost record set: 0/1 flags for 19 life-cycle
' modules and 13 indicators, and a 13×19 matrix of values indexed [indicator, module]. Indicatore
' scales one stored value according to TipoUnitDich, and IndicatoreTot sums that value over the
' enabled modules. Apri and Salva move the data to and from a matSost table through either an
' OleDb or a SQLite connection. The table has one row per declared indicator, keyed by ID, IDpar
' and nr. A module column holding -1 means the module is not declared; CreaTabella's defaults, the
' columns Salva skips and the flags Apri clears all depend on that value.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.Math


''' <summary>
''' Singola riga della tabella matSost
''' </summary>
Public Class ClsMatSost
    ''' <summary>
    ''' modulo/i dichiarati: 18 moduli della DB_S
    ''' </summary>
    Public Bmoduli(18) As Byte
    ''' <summary>
    ''' 13 indicatori di impatto ambientale
    ''' </summary>
    Public Bindicatori(12) As Byte
    ''' <summary>
    ''' valori[IdIndic,IdMod]
    ''' </summary>
    Public Valori(12, 18) As Double
    ''' <summary>
    ''' 1: parametro (di impatto) per unità di resistenza [1/(m2*K/kw*ora)]
    ''' 2: parametro (di impatto) per unità di spessore [1/(m2*m)]
    ''' 3: parametro (di impatto) per unità di superficie [1/m2]
    ''' </summary>
    Public TipoUnitDich As Byte = 0

    ''' <summary>
    ''' modifica sostanziale = parchi+superfici sostituiti: deve essere valutato il beneficio solo per le fasi infrasistemiche
    ''' </summary>
    Public Bagg As Boolean = False

    ''' <summary>
    ''' Maps each module index 0..18 to its code, phase and description. The code is also the table
    ''' column name. CreaTabella adds the columns in this order, so Apri reads module i from reader
    ''' column i+4. Entries 0 and 6 are the aggregates A1-3 and B1-7.
    ''' </summary>
    Public ReadOnly Moduli As New Dictionary(Of Integer, (idModulo As String, nomeModulo As String, descrModulo As String)) From {
        {0, ("A1-3", "PRODUZIONE", "")},
        {1, ("A1", "PRODUZIONE", "Approvvigionamento delle materie prime")},
        {2, ("A2", "PRODUZIONE", "Trasporto")},
        {3, ("A3", "PRODUZIONE", "Fabbricazione")},
        {4, ("A4", "COSTRUZIONE", "Trasporto")},
        {5, ("A5", "COSTRUZIONE", "Fase di costruzione-messa in opera")},
        {6, ("B1-7", "UTILIZZO", "")},
        {7, ("B1", "UTILIZZO", "Utilizzo")},
        {8, ("B2", "UTILIZZO", "Manutenzione")},
        {9, ("B3", "UTILIZZO", "Riparazione")},
        {10, ("B4", "UTILIZZO", "Sostituzione")},
        {11, ("B5", "UTILIZZO", "Ristrutturazione")},
        {12, ("B6", "UTILIZZO", "Consumo di energia durante l'utilizzo")},
        {13, ("B7", "UTILIZZO", "Consumo di acqua durante l'utilizzo")},
        {14, ("C1", "FINE VITA", "Decostruzione demolizione")},
        {15, ("C2", "FINE VITA", "Trasporto")},
        {16, ("C3", "FINE VITA", "Trattamento dei rifiuti")},
        {17, ("C4", "FINE VITA", "Smaltimento")},
        {18, ("D", "Benefici e carichi oltre i confini del sistema", "Potenziale di riutilizzo-recupero-riciclo")}
        }

    ''' <summary>
    ''' 13 indicatori della DB_S da prendere in considerazione: nome,descrizione,abbrev,unita
    ''' </summary>
    Public ReadOnly Indicatori As New Dictionary(Of Integer, (unit As String, Descr As String, Abbrev As String, UM As String)) From {
    {0, ("Cambiamento climatico - totale", "Potenziale di riscaldamento globale", "GWP-totale", "kg CO₂ eq.")},
    {1, ("Cambiamento climatico - fossile", "Potenziale di riscaldamento globale dei combustibili fossili", "GWP-fossile", "kg CO₂ eq.")},
    {2, ("Cambiamento climatico - biogenico", "Potenziale di riscaldamento globale biogenico", "GWP-biogenico", "kg CO₂ eq.")},
    {3, ("Cambiamento climatico - uso del suolo e variazione d'uso del suolo", "Potenziale di riscaldamento globale, uso del suolo e variazione d'uso del suolo", "GWP-luluc", "kg CO₂ eq.")},
    {4, ("Riduzione dello strato di ozono", "Potenziale di riduzione dello strato di ozono stratosferico", "ODP", "kg CFC 11 eq.")},
    {5, ("Acidificazione", "Potenziale di acidificazione, eccedenza accumulata", "AP", "mol H+ eq.")},
    {6, ("Eutrofizzazione dell'acqua dolce", "Potenziale di eutrofizzazione, frazione di nutrienti che raggiungono il compartimento finale dell'acqua dolce", "EP-acqua dolce", "kg P eq.")},
    {7, ("Eutrofizzazione dell'acqua marina", "Potenziale di eutrofizzazione, frazione di nutrienti che raggiungono il compartimento finale dell'acqua marina", "EP-marina", "kg N eq.")},
    {8, ("Eutrofizzazione terrestre", "Potenziale di eutrofizzazione terrestre, eccedenza accumulata", "EP-terrestre", "mol N eq.")},
    {9, ("Formazione di ozono fotochimico", "Potenziale di formazione di ozono troposferico", "POCP", "kg NMVOC eq.")},
    {10, ("Esaurimento delle risorse abiotiche - minerali e metalli", "Potenziale di esaurimento abiotico delle risorse non fossili", "ADP-minerali e metalli", "kg Sb eq.")},
    {11, ("Esaurimento delle risorse abiotiche - combustibili fossili", "Potenziale di esaurimento abiotico delle risorse fossili", "ADP-fossili", "MJ, potere calorifico netto")},
    {12, ("Consumo d'acqua", "Potenziale di deprivazione dell'acqua (utente), consumo idrico ponderato in base alla deprivazione", "WDP", "m³ world eq. deprived")}
    }
    ''' <summary>
    ''' IndInd must be 0..12 and IndMod 0..18. Type 1 multiplies the stored value by res and type 2
    ''' by spess, both then divided by ValUnitDich. Type 3 returns the value unchanged, and any
    ''' other type, including the default 0, gives 0. Example: type 2, value 5, spess 0.1,
    ''' ValUnitDich 0.05 gives 5*0.1/0.05 = 10. If ValUnitDich is 0, types 1 and 2 give Infinity or
    ''' NaN, because Double division does not throw.
    ''' </summary>
    Public Function Indicatore(IndInd As Integer, IndMod As Integer, res As Double, spess As Double) As Double
        Dim val As Double
        Dim ind As Double = Valori(IndInd, IndMod)

        Select Case TipoUnitDich
            Case 1
                val = ind * res / ValUnitDich
            Case 2
                val = ind * spess / ValUnitDich
            Case 3
                val = ind
            Case Else
                val = 0
        End Select
        Return val
    End Function
    ''' <summary>
    ''' Each term is multiplied by its module's Bmoduli flag, so a disabled module adds 0. After
    ''' New, modules 0 (A1-3) and 6 (B1-7) are off, while A1..A3 and B1..B7 are counted. After Apri,
    ''' every module is on unless its column held -1.
    ''' </summary>
    Public Function IndicatoreTot(IndInd As Integer, res As Double, spess As Double) As Double
        Dim val As Double = 0
        For i = 0 To 18
            val = val + Bmoduli(i) * Indicatore(IndInd, i, res, spess)
        Next

        Return val
    End Function
    ''' <summary>
    ''' indica il valore dell'impatto
    ''' </summary>
    Public ValUnitDich As Double


    ''' <summary>
    ''' Copies the arrays element by element, so later changes to the copy's flags or Valori do not
    ''' reach this instance. New runs first and sets default flags, and the loops then overwrite
    ''' them.
    ''' </summary>
    Public Function Clone() As ClsMatSost
        Dim i As Integer, j As Integer
        Dim copia As New ClsMatSost

        copia.TipoUnitDich = TipoUnitDich
        copia.ValUnitDich = ValUnitDich
        For i = 0 To 12
            For j = 0 To 18
                copia.Valori(i, j) = Valori(i, j)
            Next
        Next
        For i = 0 To 12
            copia.Bindicatori(i) = Bindicatori(i)
        Next
        For j = 0 To 18
            copia.Bmoduli(j) = Bmoduli(j)
        Next
        copia.Bagg = Bagg
        Return copia
    End Function

    ''' <summary>
    ''' If the query throws, the message is shown and the method returns with every field unchanged.
    ''' Otherwise it clears all indicator flags and enables all modules. Each returned row then
    ''' re-marks its indicator and may disable modules. With no matching rows, no indicator is
    ''' declared.
    ''' </summary>
    Sub Apri(ByVal cnn As SQLite.SQLiteConnection, ID As Integer, Optional IDpar As Integer = 0, Optional nr As Integer = 0)
        Dim sSQL As String = String.Format("SELECT * FROM matSost WHERE ID={0} AND IDpar={1} AND nr={2} ORDER BY IDind", ID, IDpar, nr)
        Dim oCmd As New SQLite.SQLiteCommand(sSQL, cnn)
        Dim oDR As SQLite.SQLiteDataReader

        Try
            oDR = oCmd.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        For i = 0 To 12
            Bindicatori(i) = 0
        Next
        For i = 0 To 18
            Bmoduli(i) = 1
        Next
        While oDR.Read
            Apri(oDR)
        End While
        oDR.Close()
        oCmd.Dispose()

    End Sub

    ''' <summary>
    ''' Performs the same steps as the SQLite overload, but through an OleDb connection.
    ''' </summary>
    Sub Apri(ByVal cnn As OleDb.OleDbConnection, ID As Integer, Optional IDpar As Integer = 0, Optional nr As Integer = 0)
        Dim sSQL As String = String.Format("SELECT * FROM matSost WHERE ID={0} AND IDpar={1} AND nr={2} ORDER BY IDind", ID, IDpar, nr)
        Dim oCmd As New OleDbCommand(sSQL, cnn)
        Dim oDR As OleDbDataReader

        Try
            oDR = oCmd.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        For i = 0 To 12
            Bindicatori(i) = 0
        Next
        For i = 0 To 18
            Bmoduli(i) = 1
        Next
        While oDR.Read
            Apri(oDR)
        End While
        oDR.Close()
        oCmd.Dispose()

    End Sub

    ''' <summary>
    ''' Marks the row's IDind as declared. For each module still enabled, it reads column i+4, which
    ''' comes after ID, IDpar, nr and IDind. A -1 there disables the module for all indicators; any
    ''' other value is stored in Valori. Example: a row with IDind 3 and -1 under A4 sets
    ''' Bindicatori(3)=1 and Bmoduli(4)=0.
    ''' </summary>
    Private Sub Apri(dr As Data.IDataReader)
        Dim i As Integer

        Bindicatori(CInt(dr("IDind"))) = 1
        For i = 0 To 18
            ' A module set to 0 by an earlier row is skipped here, so its values in later rows are
            ' not loaded.
            If Bmoduli(i) = 1 Then
                If CDbl(dr(i + 4)) = -1 Then
                    Bmoduli(i) = 0
                Else
                    Valori(CInt(dr("IDind")), i) = CDbl(dr(i + 4))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Deletes the rows for the key, then inserts one row per declared indicator and fills each
    ''' enabled module column with its own UPDATE. Columns of disabled modules keep their -1
    ''' default, and Apri reads that back as a disabled module. If the DELETE throws, CreaTabella is
    ''' called. An exception from CreaTabella or from the inserts reaches the caller.
    ''' </summary>
    Sub Salva(ByVal cnn As OleDb.OleDbConnection, ID As Integer, Optional IDpar As Integer = 0, Optional nr As Integer = 0)
        Dim i As Integer, j As Integer
        Dim sSQL As String
        Dim cmd As New OleDbCommand("", cnn)

        'ora cancello tutte le righe con la chiave corrispondente
        Try
            sSQL = String.Format("DELETE FROM matsost WHERE ID={0} AND IDpar={1} AND  nr={2}", ID, IDpar, nr)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try

        For i = 0 To 12
            If Bindicatori(i) = 1 Then
                ' The new row starts with every module column at -1.
                sSQL = String.Format("INSERT INTO matSost (ID, IDpar, nr, IDind) VALUES ({0}, {1}, {2}, {3})", ID, IDpar, nr, i)
                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()
                For j = 0 To 18
                    If Bmoduli(j) = 1 Then
                        ' Module codes such as A1-3 contain a hyphen, so the column name is
                        ' bracketed. The value text passes through ZenvozoUtil.VirgPunto before it
                        ' is placed in the SQL.
                        sSQL = String.Format("UPDATE matSost SET [{0}]={1} WHERE ID={2} AND IDpar={3} AND  nr={4} AND  IDind={5}", Moduli(j).idModulo, ZenvozoUtil.VirgPunto(Valori(i, j).ToString), ID, IDpar, nr, i)
                        cmd.CommandText = sSQL
                        cmd.ExecuteNonQuery()
                    End If
                Next
            End If

        Next

    End Sub

    Sub Salva(ByVal cnn As SQLite.SQLiteConnection, ID As Integer, Optional IDpar As Integer = 0, Optional nr As Integer = 0)
        Dim i As Integer, j As Integer
        Dim sSQL As String
        Dim cmd As New SQLite.SQLiteCommand("", cnn)

        'ora cancello tutte le righe con la chiave corrispondente
        Try
            sSQL = String.Format("DELETE FROM matsost WHERE ID={0} AND IDpar={1} AND  nr={2}", ID, IDpar, nr)
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try

        For i = 0 To 12
            If Bindicatori(i) = 1 Then
                sSQL = String.Format("INSERT INTO matSost (ID, IDpar, nr, IDind) VALUES ({0}, {1}, {2}, {3})", ID, IDpar, nr, i)
                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()
                For j = 0 To 18
                    If Bmoduli(j) = 1 Then
                        ' Here the column name is in single quotes, the same form CreaTabella uses
                        ' for SQLite.
                        sSQL = String.Format("UPDATE matSost SET '{0}'={1} WHERE ID={2} AND IDpar={3} AND  nr={4} AND  IDind={5}", Moduli(j).idModulo, ZenvozoUtil.VirgPunto(Valori(i, j).ToString), ID, IDpar, nr, i)
                        cmd.CommandText = sSQL
                        cmd.ExecuteNonQuery()
                    End If
                Next
            End If

        Next

    End Sub
    ''' <summary>
    ''' Adds the four key columns and then one DOUBLE column per module in Moduli order, each
    ''' defaulting to -1. The last column is added on its own so that the statement ends with a
    ''' closing parenthesis rather than a comma.
    ''' </summary>
    Private Sub CreaTabella(cnn As OleDb.OleDbConnection)
        Dim sSQL As String
        Dim cmd As OleDbCommand

        sSQL = "CREATE TABLE matSost (
        ID INT DEFAULT 0,
        IDpar INT DEFAULT 0,
        nr INT DEFAULT 0,
        IDind INT DEFAULT 0,"

        For j = 0 To 17
            sSQL = sSQL & String.Format("[{0}] DOUBLE DEFAULT -1,", Moduli(j).idModulo)
        Next
        sSQL = sSQL & String.Format("[{0}] DOUBLE DEFAULT -1)", Moduli(18).idModulo)

        cmd = New OleDbCommand(sSQL, cnn)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Keeps the same column order as the OleDb version, because Apri reads modules by position.
    ''' </summary>
    Private Sub CreaTabella(cnn As SQLite.SQLiteConnection)
        Dim sSQL As String
        Dim cmd As SQLiteCommand

        sSQL = "CREATE TABLE matSost (
        ID INT DEFAULT 0,
        IDpar INT DEFAULT 0,
        nr INT DEFAULT 0,
        IDind INT DEFAULT 0,"

        For j = 0 To 17
            sSQL = sSQL & String.Format("'{0}' DOUBLE DEFAULT -1,", Moduli(j).idModulo)
        Next
        sSQL = sSQL & String.Format("'{0}' DOUBLE DEFAULT -1)", Moduli(18).idModulo)

        cmd = New SQLiteCommand(sSQL, cnn)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Starts with all 13 indicators declared and every module enabled except A1-3 (0) and B1-7
    ''' (6). Apri replaces these defaults when it loads data.
    ''' </summary>
    Sub New()
        For i = 0 To 12
            Bindicatori(i) = 1
        Next
        For i = 0 To 18
            If (i = 0) Or (i = 6) Then
                Bmoduli(i) = 0
            Else
                Bmoduli(i) = 1
            End If
        Next
    End Sub
End Class
