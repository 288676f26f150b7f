' Models one pipe or duct of a heating, hot-water or air system. It derives the pipe's linear heat
' loss coefficient (Psi), the monthly temperatures of its surroundings (ThetaA) and the inlet or
' outlet temperature of the carried air, and saves itself to and loads itself from three database
' tables. Most property setters recompute immediately. Location, Btr, Ui, Ue and the solar inputs
' rerun CalcTK. Geometry and insulation inputs rerun CalcPsi. The rectangle sides rerun CalcDrett,
' which calls CalcPsi. CalcPsi reads mThetaArisc, which only CalcTK sets, so CalcTK must have run
' first.
Imports System.Math
Imports System.Data.OleDb
Imports torvemex.base

Public Class ClsTubo

    Public descr As String

    ''' <summary>
    ''' Service code fixed by the constructor; when it equals Servizio.frigo, CalcTK uses
    ''' Prog.Clima.TintE instead of Tint as the room temperature.
    ''' </summary>
    Private mBservizio As Byte
    ''' <summary>
    ''' Insulation layers ordered from the pipe wall outward; SommaIsol walks them in this order and
    ''' Salva numbers them 1..n in the same order.
    ''' </summary>
    Public isolanti As New List(Of ClsMateriale)
    Private mL As Double         'Lunghezza del tubo in m
    ''' <summary>
    ''' Equivalent length from fittings, set by CalcLeq; it is 0 for water pipes whose Bisol is 0.
    ''' </summary>
    Private mLeq As Double
    ''' <summary>
    ''' Setting this to 1 through BcalcPsi triggers CalcPsi; it is saved and loaded but never read
    ''' by the calculations.
    ''' </summary>
    Private mBcalcPsi As Byte
    ''' <summary>
    ''' When 1, CalcPsi uses the formula that depends only on diameter and mNgg; Apri sets it for
    ''' hot-water recirculation water pipes.
    ''' </summary>
    Private mTipoCalcPsi As Byte
    Private mNgg As Byte = 3        'Numero dei giorni di funzionamento dell'impianto per il calcolo di qve
    Private mBisol As Byte
    ''' <summary>
    ''' When 1, the buried-pipe formulas add the term for a second pipe at spacing mEe.
    ''' </summary>
    Private mBcoppia As Byte
    Private mD As Double            'Diametro esterno in m
    Private mThetaW As Double = 70  'Temperatura del fluido in C
    ''' <summary>
    ''' Indexed 1..12 by month; element 0 is unused. CalcTK overwrites all twelve whenever the
    ''' location or its inputs change.
    ''' </summary>
    Private mThetaA(12) As Double   'Temperatura dell'aria nei vari mesi in C
    ''' <summary>
    ''' Mean of ThetaA over the heating months, weighted by Prog.Clima.Risc; CalcPsi uses it for
    ''' uninsulated pipes that are not buried.
    ''' </summary>
    Private mThetaArisc As Double   'Temperatura aria esterna riscaldamento
    Private mZ As Double = 0.1      'Profondità del tubo in m
    Private mLambdaG As Double = 0.7 'Conduttività termica del terreno in W/mK
    Private mEe As Double            'Interasse in m
    ''' <summary>
    ''' Codes 1, 2 and 3 set mLambdaG through the TipoTerr setter; any other code leaves mLambdaG as
    ''' it is.
    ''' </summary>
    Private mTipoTerr As Byte
    Private mLambdaIso As Double    'Conduttività termica del materiale isolante in W/mK
    Private mSpessIso As Double     'Spessore dell'isolante in m
    ''' <summary>
    ''' Location code, one of the Ubicazione values; it selects both the ThetaA rule in CalcTK and
    ''' the formula in CalcPsi.
    ''' </summary>
    Private mBubic As Byte
    ''' <summary>
    ''' 1-based index into Prog.edif.zoneU; 0 means no zone, and the IDnonRisc setter then resets
    ''' mBtr to 1.
    ''' </summary>
    Private mIDnonRisc As Integer
    Private mBtr As Double = 1      'Fattore di temperatura
    Private mKrh As Double         'Fattore di utilizzo degli apporti gratuiti
    ''' <summary>
    ''' Mui and mUe only enter CalcTK, for the cavedio location, as Krh = Ui / (Ue + Ui).
    ''' </summary>
    Private mUi As Double
    Private mUe As Double
    Private mPsi As Double              'Trasmittanza lineare del tubo isolato in W/mK
    ''' <summary>
    ''' CalcPsi resets this to 1 for water pipes whose Bisol is 0; otherwise it keeps the loaded or
    ''' assigned value.
    ''' </summary>
    Public fStaff As Double = 1
    Private mNrPompe As Integer
    Private mNrValv As Integer
    Private mNrBocch As Integer
    ''' <summary>
    ''' Psi of the same pipe without insulation. CalcPsi fills it in the buried and open-air cases;
    ''' a negative result is replaced by mPsi.
    ''' </summary>
    Private mPsiNiso As Double
    Private mBaria As Byte  '0 se acqua, 1 se aria
    Private mBestraz As Byte    'Riscaldamento radiante in estrazione sopra terra
    ''' <summary>
    ''' Divisor in the air temperature exponent of CalcThetaIn and CalcThetaOut, and the flow in
    ''' CalcDint; 0 makes the outlet equal the inlet.
    ''' </summary>
    Private mQve As Double          'Potenza estratta/immessa in W/m inserita dall'utente o calcolata
    Private mV As Double            'Velocità dell'aria in m/s
    ''' <summary>
    ''' Inlet and outlet air temperatures per month (1..12); each setter recomputes the other for
    ''' the same month.
    ''' </summary>
    Private mThetaIn(12) As Double
    Private mThetaOut(12) As Double
    Private mDint As Double         'Diametro interno in m
    ''' <summary>
    ''' Sides of a rectangular duct; any change reruns CalcDrett, which turns them into equivalent
    ''' inner and outer diameters.
    ''' </summary>
    Private mA, mB As Double
    Private mBcalcD As Byte         'Indica se il tubo è stato impostato attraverso il menù rettangolare solo nel caso di canali rettangolari
    Public bThetaProg As Byte       'Indica che la temp. dell'aria è definita in modo generico da programma per ogni ora
    ''' <summary>
    ''' Saved and loaded with the air pipe data; no calculation here reads IDcircTheta or
    ''' IDtuboTheta.
    ''' </summary>
    Public IDcircTheta As Integer
    Public IDtuboTheta As Integer
    Private mBsol As Byte     'Indica se considerare solo l'effetto delle ore solari assorbite
    Private mAlpha As Double = 0.6  'Fattore di assorbimento della muratura all'esterno
    Private mBetaE As Double = 10   'Fattore di scambio termico superficiale esterno in W/mq
    Public PhiL(12) As Double
    ''' <summary>Bubic: the 1-based entries of the location list in frmUtubiAcqua.</summary>
    Public Enum Ubicazione
        Non_riscaldato = 1                              'corrente all'esterno
        non_risc_regione_sup = 2                        'in centrale termica
        serra = 3                                       'in ambiente climatizzato
        soffitta_orizz_ventilata = 4                    'incassata, dentro l'isolamento
        muro_soffitto_verso_locale_non_riscaldato = 5   'incassata, fuori dall'isolamento
        cavedio = 6                                     'incassata in struttura non isolata
        soffitta_orizz_non_ventilata = 7                'incassata in struttura interna
        senza_medianera = 8                             'interrata
        muratura_verso_locale_non_risc = 9              'in ambiente non climatizzato
        muro_controterra = 10                           'incassata verso ambiente non riscaldato
    End Enum
    ''' <summary>bDistr of hot-water pipes: 1 is the recirculation loop.</summary>
    Public Enum Distribuzione
        circolazione = 1
    End Enum

    ''' <summary>
    ''' Writes the pipe under the key (IDimp, IDcirc, bServizio, bDistr, bAria, IDtubo). It deletes
    ''' the old row, inserts the key with U, L, fStaff and UnIso, then fills the other columns with
    ''' separate UPDATEs. Air pipes get their extra columns. Water pipes get their insulation layers
    ''' rewritten. A tubiThetaA row with the twelve monthly temperatures is inserted last. Numbers
    ''' pass through VirgPunto before they go into the SQL text.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDbConnection, IDimp As Integer, bServizio As Byte, bDistr As Byte, IDcirc As Integer, IDtubo As Integer)
        Dim cmd As New OleDbCommand("DELETE FROM tubi WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND bAria =" & mBaria & " AND IDtubo=" & IDtubo, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed DELETE is taken to mean the tables don't exist yet, so all three are
            ' created; the INSERT below then runs on the new table.
            CreaTabella(cnn)
        End Try
        cmd.CommandText = "INSERT INTO tubi (IDimp,IDcirc,bServizio,bDistr,bAria,IDtubo,U,L,fStaff,UnIso) VALUES (" & IDimp & "," & IDcirc & "," & bServizio & "," & bDistr & "," & mBaria & "," & IDtubo & "," & mPsi.ToString.VirgPunto & "," & mL.ToString.VirgPunto & "," & fStaff.ToString.VirgPunto & "," & mPsiNiso.ToString.VirgPunto & ")"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE tubi SET descr=?, krh=" & mKrh.ToString.VirgPunto & " WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND IDtubo=" & IDtubo & " AND bAria=" & mBaria
        ' OleDb binds parameters by position to the ? placeholders, so only the order matters, not
        ' the name @descr; a Nothing description is stored as "".
        cmd.Parameters.AddWithValue("@descr", If(descr, ""))
        cmd.ExecuteNonQuery()
        ' Clearing the parameters ensures the later statements, which have no placeholder, carry
        ' no leftover parameter.
        cmd.Parameters.Clear()
        cmd.CommandText = "UPDATE tubi SET nrBocch=" & mNrBocch & ", nrPompe=" & mNrPompe & ", nrValv=" & mNrValv & " WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND IDtubo=" & IDtubo & " AND bAria=" & mBaria
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE tubi SET bUbic=" & mBubic & ", bCalcPsi=" & mBcalcPsi & ", bIsol=" & mBisol & ", tipoTerr=" & mTipoTerr & ", bCoppia=" & mBcoppia & " WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND IDtubo=" & IDtubo & " AND bAria=" & mBaria
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE tubi SET IDnonRisc=" & mIDnonRisc & " WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND IDtubo=" & IDtubo & " AND bAria=" & mBaria
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE tubi SET d=" & mD.ToString.VirgPunto & ",z=" & mZ.ToString.VirgPunto & ",lambdaG=" & mLambdaG.ToString.VirgPunto & ",Ue=" & mUe.ToString.VirgPunto & ",Ui=" & mUi.ToString.VirgPunto & ",e=" & mEe.ToString.VirgPunto & ",lambdaIso=" & mLambdaIso.ToString.VirgPunto & " WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND IDtubo=" & IDtubo & " AND bAria=" & mBaria
        cmd.ExecuteNonQuery()
        If mBaria = 1 Then
            ' For air pipes the column e is overwritten with the inner diameter, so e holds the
            ' pipe spacing for water pipes but Dint for air pipes; Apri reads E into both fields.
            cmd.CommandText = "UPDATE tubi SET e=" & mDint.ToString.VirgPunto & " WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND IDtubo=" & IDtubo & " AND bAria=" & mBaria
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE tubi SET qVe=" & mQve.ToString.VirgPunto & ", bThetaProg=" & bThetaProg & ", IDcircTheta=" & IDcircTheta & ", IDtuboTheta=" & IDtuboTheta & " WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND IDtubo=" & IDtubo & " AND bAria=" & mBaria
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE tubi SET bEstraz=" & mBestraz & " WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND IDtubo=" & IDtubo & " AND bAria=" & mBaria
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE tubi SET bSol=" & mBsol & ", alpha=" & mAlpha.ToString.VirgPunto & ", betaE=" & mBetaE.ToString.VirgPunto & " WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND IDtubo=" & IDtubo & " AND bAria=" & mBaria
            cmd.ExecuteNonQuery()
        Else
            ' Layers are replaced as a whole: every stored layer of this pipe is deleted and the
            ' current list is inserted with nr counting from 1.
            cmd.CommandText = "DELETE FROM tubiIsol WHERE IDimp=" & IDimp & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND IDcirc=" & IDcirc & " AND IDtubo=" & IDtubo
            cmd.ExecuteNonQuery()
            Dim nr As Integer = 0
            For Each isol As ClsMateriale In isolanti
                nr += 1
                cmd.CommandText = "INSERT INTO tubiIsol (IDimp,bServizio,bDistr,IDcirc,IDtubo,nr,lambda,spess) VALUES (" & IDimp & "," & bServizio & "," & bDistr & "," & IDcirc & "," & IDtubo & "," & nr & "," & isol.Lambda.ToString.VirgPunto & "," & isol.Spess.ToString.VirgPunto & ")"
                cmd.ExecuteNonQuery()
            Next
        End If
        cmd.CommandText = "INSERT INTO tubiThetaA (IDimp, IDcirc, IDtubo,bServizio, bDistr,bAria) VALUES (" & IDimp & ", " & IDcirc & ", " & IDtubo & "," & bServizio & ", " & bDistr & "," & mBaria & ")"
        cmd.ExecuteNonQuery()
        For i As Integer = 1 To 12
            ' The column name is thetaA plus the first three characters of Mese(i), so these must
            ' match the thetaAgen…thetaAdic columns that CreaTabella creates.
            cmd.CommandText = "UPDATE tubiThetaA SET thetaA" & Mese(i).Substring(0, 3) & "=" & mThetaA(i).ToString.VirgPunto & "  WHERE IDimp=" & IDimp & " AND IDcirc=" & IDcirc & " AND IDtubo=" & IDtubo & " AND bServizio=" & bServizio & " AND bDistr=" & bDistr & " AND bAria=" & mBaria
            cmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Loads the scalar fields from the current row of an open reader. Each optional column sits in
    ''' its own Try, so a table that lacks it keeps the field's default. L, fStaff and UnIso are
    ''' read with no Try and throw if missing. This overload reads no insulation layers, no monthly
    ''' temperatures and no U, and doesn't call CalcPsi.
    ''' </summary>
    Public Sub Apri(ByRef DR As OleDb.OleDbDataReader)
        Try
            descr = DR.Item("descr").ToString
        Catch ex As Exception

        End Try
        Try
            ' Assigning through the Bubic property runs CalcTK at once, with the Btr, Ui and Ue
            ' values the object had before this load; a krh read later replaces the Krh set here.
            Bubic = DR.Item("bUbic")
        Catch ex As Exception

        End Try
        Try
            mIDnonRisc = DR.Item("IDnonRisc")
        Catch ex As Exception

        End Try
        ' IDnonRisc is 1-based and 0 means no zone. Ids above zoneU.Count are reset to 0 and
        ' Btr keeps its current value. Btr is recalculated for the zone before it is copied.
        If mIDnonRisc > 0 Then
            If mIDnonRisc <= Prog.edif.zoneU.Count Then
                Prog.edif.CalcBtr(mIDnonRisc - 1)
                mBtr = Prog.edif.zoneU(mIDnonRisc - 1).Btr
            Else
                mIDnonRisc = 0
            End If
        End If
        ' Unlike the optional columns, a missing or null L, fStaff or UnIso raises to the caller.
        mL = DR.Item("L")
        fStaff = DR.Item("fStaff")
        Try
            mNrBocch = DR.Item("nrBocch")
            mNrPompe = DR.Item("nrPompe")
            mNrValv = DR.Item("nrValv")
        Catch ex As Exception

        End Try
        mPsiNiso = DR.Item("UnIso")
        Try
            mBcalcPsi = DR.Item("bCalcPsi")
            mD = DR.Item("d")
            mBisol = DR.Item("bIsol")
            mZ = DR.Item("z")
            mTipoTerr = DR.Item("tipoTerr")
            mLambdaG = DR.Item("lambdaG")
            mUe = DR.Item("Ue")
            mUi = DR.Item("Ui")
            mBcoppia = DR.Item("bCoppia")
            ' The same column fills both the spacing and the inner diameter, because Salva stores
            ' Dint in e for air pipes.
            mEe = DR.Item("E")
            mDint = DR.Item("E")
            mLambdaIso = DR.Item("lambdaIso")
        Catch ex As Exception

        End Try
        Try
            mKrh = DR.Item("krh")
        Catch ex As Exception

        End Try
        Try
            mBestraz = DR.Item("bEstraz")
        Catch ex As Exception

        End Try
        Try
            mQve = DR.Item("qVe")
            bThetaProg = DR.Item("bThetaProg")
            IDcircTheta = DR.Item("IDcircTheta")
            IDtuboTheta = DR.Item("IDtuboTheta")
        Catch ex As Exception

        End Try
        Try
            mBsol = DR.Item("bSol")
            mAlpha = DR.Item("alpha")
            mBetaE = DR.Item("betaE")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads one pipe by key, using the constructor's bAria. It reads the same scalar columns as
    ''' the reader overload, then the insulation layers for water pipes, then the monthly
    ''' temperatures. Last it runs CalcPsi and restores the stored U. A matching row is expected:
    ''' the reads of L, fStaff and UnIso lie outside any Try and throw if none was found.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDbConnection, IDimp As Integer, bServizio As Byte, bDistr As Byte, IDcirc As Integer, IDtubo As Integer)
        Dim DR As OleDbCommand = New OleDbCommand("Select * FROM tubi WHERE IDimp=" & IDimp & " And IDcirc = " & IDcirc & " And bDistr=" & bDistr & " And bAria=" & mBaria & " And bServizio=" & bServizio & " AND IDtubo=" & IDtubo, cnn)
        Dim rec As OleDb.OleDbDataReader = DR.ExecuteReader()
        rec.Read()
        Try
            descr = rec.Item("descr").ToString
        Catch ex As Exception

        End Try
        Try
            Bubic = rec.Item("bUbic")
        Catch ex As Exception

        End Try
        Try
            mIDnonRisc = rec.Item("IDnonRisc")
        Catch ex As Exception

        End Try
        If mIDnonRisc > 0 Then
            If mIDnonRisc <= Prog.edif.zoneU.Count Then
                Prog.edif.CalcBtr(mIDnonRisc - 1)
                mBtr = Prog.edif.zoneU(mIDnonRisc - 1).Btr
            Else
                mIDnonRisc = 0
            End If
        End If
        mL = rec.Item("L")
        fStaff = rec.Item("fStaff")
        Try
            mNrBocch = rec.Item("nrBocch")
            mNrPompe = rec.Item("nrPompe")
            mNrValv = rec.Item("nrValv")
        Catch ex As Exception

        End Try
        mPsiNiso = rec.Item("UnIso")
        Try
            mBcalcPsi = rec.Item("bCalcPsi")
            mD = rec.Item("d")
            mBisol = rec.Item("bIsol")
            mZ = rec.Item("z")
            mTipoTerr = rec.Item("tipoTerr")
            mLambdaG = rec.Item("lambdaG")
            mUe = rec.Item("Ue")
            mUi = rec.Item("Ui")
            mBcoppia = rec.Item("bCoppia")
            mEe = rec.Item("E")
            mDint = rec.Item("E")
            mLambdaIso = rec.Item("lambdaIso")
        Catch ex As Exception

        End Try
        Try
            mKrh = rec.Item("krh")
        Catch ex As Exception

        End Try
        Try
            mBestraz = rec.Item("bEstraz")
        Catch ex As Exception

        End Try
        Try
            mQve = rec.Item("qVe")
            bThetaProg = rec.Item("bThetaProg")
            IDcircTheta = rec.Item("IDcircTheta")
            IDtuboTheta = rec.Item("IDtuboTheta")
        Catch ex As Exception

        End Try
        Try
            mBsol = rec.Item("bSol")
            mAlpha = rec.Item("alpha")
            mBetaE = rec.Item("betaE")
        Catch ex As Exception

        End Try
        If mBaria = 0 Then
            Dim cmd As New OleDbCommand("", cnn)
            Dim rec2 As OleDbDataReader
            Try
                ' First tries the query filtered by bServizio; if it fails, for example because
                ' tubiIsol has no such column, the query is repeated without that filter.
                cmd.CommandText = "Select * FROM tubiIsol WHERE IDimp=" & IDimp & " And bServizio=" & bServizio & " And bDistr=" & bDistr & " And IDcirc = " & IDcirc & " And IDtubo=" & CInt(rec.Item("IDtubo")) & " ORDER BY nr"
                rec2 = cmd.ExecuteReader()
            Catch ex As Exception
                cmd.CommandText = "Select * FROM tubiIsol WHERE IDimp=" & IDimp & " And bDistr=" & bDistr & " And IDcirc = " & IDcirc & " And IDtubo=" & CInt(rec.Item("IDtubo")) & " ORDER BY nr"
                rec2 = cmd.ExecuteReader()
            End Try
            Try
                Do While rec2.Read
                    Dim mat As New ClsMateriale
                    mat.Lambda = rec2.Item("lambda")
                    mat.Spess = rec2.Item("spess")
                    isolanti.Add(mat)
                Loop
            Catch ex As Exception

            End Try
            rec2.Close()
        End If
        ' Recirculation loops of hot-water water pipes get the diameter-only Psi formula; the
        ' field is set directly, so CalcPsi runs only once, below.
        If bServizio = Servizio.acs And mBaria = 0 And bDistr = Distribuzione.circolazione Then mTipoCalcPsi = 1
        Dim rec4 As OleDbDataReader = Nothing
        Try
            Dim cmd4 As New OleDbCommand("Select * FROM tubiThetaA WHERE IDimp=" & IDimp & " And bDistr=" & bDistr & " And IDcirc = " & IDcirc & " And IDtubo=" & CInt(rec.Item("IDtubo")) & " And bServizio=" & bServizio & " And bAria=" & mBaria, cnn)
            rec4 = cmd4.ExecuteReader()
            rec4.Read()
            For i As Integer = 1 To 12
                ' Columns are read by position: CreaTabella puts six key columns (0–5) before the
                ' months, so i = 1 reads column 6, thetaAgen.
                mThetaA(i) = rec4.Item(i + 5)
            Next
            rec4.Close()
        Catch ex As Exception

        End Try
        If rec4 IsNot Nothing Then rec4.Close()
        ' CalcPsi also refreshes PsiNiso, Leq and, for water pipes with Bisol 0, resets fStaff to
        ' 1. The stored U then overwrites mPsi, so the saved Psi wins over the recomputed one.
        CalcPsi()
        mPsi = rec.Item("U")
        rec.Close()
    End Sub

    ''' <summary>
    ''' Creates the tubi, tubiIsol and tubiThetaA tables. Each CREATE has its own Try and shows the
    ''' error in a message box, so one that fails, for example because the table exists, doesn't
    ''' stop the others. The alpha and betaE defaults equal the field initializers.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDbConnection)
        Dim q As String
        q = "CREATE TABLE tubi (
        IDimp INTEGER DEFAULT 0,
        bDistr TINYINT DEFAULT 0,
        IDcirc INTEGER DEFAULT 0,
        bServizio TINYINT DEFAULT 0,
        IDtubo INTEGER DEFAULT 0,
        bUbic INTEGER DEFAULT 0,
        U DOUBLE DEFAULT 0,
        L DOUBLE DEFAULT 0,
        fStaff DOUBLE DEFAULT 0,
        UnIso DOUBLE DEFAULT 0,
        nrBocch INTEGER DEFAULT 0,
        nrPompe INTEGER DEFAULT 0,
        nrValv INTEGER DEFAULT 0,
        bCalcPsi INTEGER DEFAULT 0,
        d DOUBLE DEFAULT 0,
        bIsol INTEGER DEFAULT 0,
        z DOUBLE DEFAULT 0,
        tipoTerr INTEGER DEFAULT 0,
        lambdaG DOUBLE DEFAULT 0,
        Ue DOUBLE DEFAULT 0,
        Ui DOUBLE DEFAULT 0,
        bCoppia INTEGER DEFAULT 0,
        e DOUBLE DEFAULT 0,
        lambdaIso DOUBLE DEFAULT 0,
        bAria INTEGER DEFAULT 0,
        qVe DOUBLE DEFAULT 0,
        bThetaProg INTEGER DEFAULT 0,
        IDcircTheta INTEGER DEFAULT 0,
        IDtuboTheta INTEGER DEFAULT 0,
        IDnonRisc INTEGER DEFAULT 0,
        descr TEXT,
        krh DOUBLE DEFAULT 0,
        bSol TINYINT DEFAULT 0,
        alpha DOUBLE DEFAULT 0.6,
        betaE DOUBLE DEFAULT 10,
        bEstraz TINYINT DEFAULT 0)"
        Dim cmd As New OleDbCommand(q, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        q = "CREATE TABLE tubiIsol (
        IDimp INTEGER DEFAULT 0,
        bServizio INTEGER DEFAULT 0,
        bDistr TINYINT DEFAULT 0,
        IDcirc INTEGER DEFAULT 0,
        IDtubo INTEGER DEFAULT 0,
        nr INTEGER DEFAULT 0,
        lambda DOUBLE DEFAULT 0,
        spess DOUBLE DEFAULT 0)"
        cmd.CommandText = q
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        q = "CREATE TABLE tubiThetaA (
        bServizio TINYINT DEFAULT 0,
        IDimp INTEGER DEFAULT 0,
        bDistr TINYINT DEFAULT 0,
        IDcirc INTEGER DEFAULT 0,
        bAria TINYINT DEFAULT 0,
        IDtubo INTEGER DEFAULT 0,
        thetaAgen DOUBLE DEFAULT 0,
        thetaAfeb DOUBLE DEFAULT 0,
        thetaAmar DOUBLE DEFAULT 0,
        thetaAapr DOUBLE DEFAULT 0,
        thetaAmag DOUBLE DEFAULT 0,
        thetaAgiu DOUBLE DEFAULT 0,
        thetaAlug DOUBLE DEFAULT 0,
        thetaAago DOUBLE DEFAULT 0,
        thetaAset DOUBLE DEFAULT 0,
        thetaAott DOUBLE DEFAULT 0,
        thetaAnov DOUBLE DEFAULT 0,
        thetaAdic DOUBLE DEFAULT 0)"
        cmd.CommandText = q
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a copy with the same bAria and service, assigning mostly through properties whose
    ''' setters rerun CalcTK, CalcPsi or CalcSpessIso. Psi, PsiNiso and ThetaA are assigned last,
    ''' after every recomputing setter, so the copy ends with this object's values and not
    ''' recomputed ones. Insulation layers are copied through ClsMateriale.Clone, so the two lists
    ''' don't share entries.
    ''' </summary>
    Public Function Clone() As ClsTubo
        Dim tubo As New ClsTubo(mBaria, mBservizio)
        tubo.descr = descr
        tubo.Bubic = mBubic
        tubo.Btr = mBtr
        tubo.IDnonRisc = mIDnonRisc
        tubo.Krh = mKrh
        tubo.TipoCalcPsi = mTipoCalcPsi
        tubo.BcalcPsi = mBcalcPsi
        tubo.D = mD
        tubo.Dint = mDint
        tubo.Bisol = mBisol
        tubo.LambdaIso = mLambdaIso
        tubo.Z = mZ
        tubo.TipoTerr = mTipoTerr
        tubo.LambdaG = mLambdaG
        tubo.Bcoppia = mBcoppia
        tubo.E = mEe
        tubo.Ui = mUi
        tubo.Ue = mUe
        tubo.Qve = mQve
        tubo.Bestraz = mBestraz
        tubo.bThetaProg = bThetaProg
        tubo.IDcircTheta = IDcircTheta
        tubo.IDtuboTheta = IDtuboTheta
        tubo.Bsol = mBsol
        tubo.Alpha = mAlpha
        tubo.BetaE = mBetaE
        tubo.L = mL
        tubo.fStaff = fStaff
        tubo.NrBocch = mNrBocch
        tubo.NrPompe = mNrPompe
        tubo.NrValv = mNrValv
        For Each isol As ClsMateriale In isolanti
            Dim mat As ClsMateriale = isol.Clone
            tubo.isolanti.Add(mat)
        Next
        tubo.Psi = mPsi
        tubo.PsiNiso = mPsiNiso
        For i As Integer = 1 To 12
            tubo.ThetaA(i) = mThetaA(i)
        Next
        Return tubo
    End Function

    ''' <summary>
    ''' Sets the twelve monthly surrounding temperatures and Krh from the location code and
    ''' Prog.Clima. Outdoor types take Te, or Te + 5. Conditioned types take the room temperature.
    ''' Zone-facing types interpolate with Btr: Tint 20, Te 5 and Btr 0.6 give 20 − 0.6 × 15 = 11. A
    ''' code outside 1..10 leaves ThetaA and Krh unchanged, but ThetaArisc is still recomputed. Psi
    ''' isn't refreshed here.
    ''' </summary>
    Private Sub CalcTK()
        Select Case mBubic
            Case Ubicazione.Non_riscaldato, Ubicazione.senza_medianera
                For mese As Integer = 1 To 12
                    mThetaA(mese) = Prog.Clima.Mesi(mese).Te
                Next
                mKrh = 0
            Case Ubicazione.non_risc_regione_sup
                For mese As Integer = 1 To 12
                    mThetaA(mese) = Prog.Clima.Mesi(mese).Te + 5
                Next
                mKrh = 0
            Case Ubicazione.serra
                For mese As Integer = 1 To 12
                    If mBservizio = Servizio.frigo Then
                        mThetaA(mese) = Prog.Clima.TintE
                    Else
                        mThetaA(mese) = Prog.Clima.Tint
                    End If
                Next
                mKrh = 1
            Case Ubicazione.soffitta_orizz_ventilata
                For mese As Integer = 1 To 12
                    If mBservizio = Servizio.frigo Then
                        mThetaA(mese) = Prog.Clima.TintE
                    Else
                        mThetaA(mese) = Prog.Clima.Tint
                    End If
                Next
                mKrh = 0.95
            Case Ubicazione.muro_soffitto_verso_locale_non_riscaldato
                For mese As Integer = 1 To 12
                    If mBservizio = Servizio.frigo Then
                        mThetaA(mese) = Prog.Clima.TintE - mBtr * (Prog.Clima.TintE - Prog.Clima.Mesi(mese).Te)
                    Else
                        mThetaA(mese) = Prog.Clima.Tint - mBtr * (Prog.Clima.Tint - Prog.Clima.Mesi(mese).Te)
                    End If
                Next
                mKrh = 0.05
            Case Ubicazione.cavedio
                For mese As Integer = 1 To 12
                    If mBservizio = Servizio.frigo Then
                        mThetaA(mese) = Prog.Clima.TintE - mBtr * (Prog.Clima.TintE - Prog.Clima.Mesi(mese).Te)
                    Else
                        mThetaA(mese) = Prog.Clima.Tint - mBtr * (Prog.Clima.Tint - Prog.Clima.Mesi(mese).Te)
                    End If
                Next
                ' Example: Ui 2 and Ue 0.5 give Krh = 2 / 2.5 = 0.8; when both are 0, the guard
                ' avoids 0/0 and Krh becomes 0.
                If mUe + mUi > 0 Then
                    mKrh = mUi / (mUe + mUi)
                Else
                    mKrh = 0
                End If
            Case Ubicazione.soffitta_orizz_non_ventilata
                For mese As Integer = 1 To 12
                    If mBservizio = Servizio.frigo Then
                        mThetaA(mese) = Prog.Clima.TintE
                    Else
                        mThetaA(mese) = Prog.Clima.Tint
                    End If
                Next
                mKrh = 0.95
            Case Ubicazione.muratura_verso_locale_non_risc, Ubicazione.muro_controterra
                For mese As Integer = 1 To 12
                    If mBservizio = Servizio.frigo Then
                        mThetaA(mese) = Prog.Clima.TintE - mBtr * (Prog.Clima.TintE - Prog.Clima.Mesi(mese).Te)
                    Else
                        mThetaA(mese) = Prog.Clima.Tint - mBtr * (Prog.Clima.Tint - Prog.Clima.Mesi(mese).Te)
                    End If
                Next
                mKrh = 0
        End Select
        ' Solar correction for outdoor air ducts only. With the defaults alpha 0.6 and betaE 10,
        ' each month rises by 0.6 / 0.24 = 2.5 times that month's IrrGiorno(0).
        If mBaria = 1 And mBubic = 1 And mBsol = 1 Then
            For mese As Integer = 1 To 12
                mThetaA(mese) += mAlpha * Prog.Clima.Mesi(mese).IrrGiorno(0) / (0.024 * mBetaE)
            Next
        End If
        ' Weighted mean over the months with weights Risc(i), divided by Drisc; if Drisc is 0 the
        ' Double division gives Infinity or NaN.
        mThetaArisc = Enumerable.Range(1, 12).Sum(Function(i As Integer) mThetaA(i) * Prog.Clima.Risc(i)) / Prog.Clima.Drisc
    End Sub

    ''' <summary>
    ''' Computes Psi by branch. Air ducts use one cylindrical insulation layer plus a surface term.
    ''' Water pipes use, in order: the diameter-only formula when TipoCalcPsi is 1; a linear rule in
    ''' the diameter in mm when Bisol is 1; the buried-pipe formula with the layer list for
    ''' locations 4–8 and 10; otherwise the open-air bare or layered formulas. The water branches
    ''' other than TipoCalcPsi 1 also set PsiNiso, Leq and possibly fStaff.
    ''' </summary>
    Public Sub CalcPsi()
        If mBaria = 1 Then
            Dim Ur As Double
            If mBubic = Ubicazione.Non_riscaldato Then Ur = 10 Else Ur = 4
            ' Zero diameter, inner diameter or lambda skips the update and leaves Psi as it was.
            ' Example: D 0.3, Dint 0.25, lambda 0.04 and Ur 4 give 12.5 × ln 1.2 + 1/1.2 ≈ 3.11,
            ' so Psi ≈ 1.01.
            If mD * mDint * mLambdaIso > 0 Then mPsi = PI / (1 / (2 * mLambdaIso) * Log(mD / mDint) + 1 / (Ur * mD))
        Else
            If mTipoCalcPsi = 1 Then
                ' Depends only on D² and mNgg (3 by default); insulation and location are ignored.
                mPsi = 0.25 * mD * mD * PI * 1000 * 4.184 * mNgg / 86.4
            Else
                If mBisol = 1 Then
                    Select Case mBubic
                        Case Ubicazione.serra, Ubicazione.soffitta_orizz_non_ventilata
                            ' D is in metres, so D × 1000 is millimetres. Example, Case Else with
                            ' D 0.05: 0.143 + 0.0018 × 50 = 0.233.
                            mPsi = 0.225 + 0.00532 * mD * 1000
                        Case Ubicazione.soffitta_orizz_ventilata
                            mPsi = 0.19 + 0.0034 * mD * 1000
                        Case Else
                            mPsi = 0.143 + 0.0018 * mD * 1000
                    End Select
                    ' Only mSpessIso changes here; Psi keeps the linear value above.
                    CalcSpessIso()
                Else
                    Select Case mBubic
                        ' The layer resistance adds to the ground term ln(4z / outer diameter) /
                        ' (2 λG). Example with no layers: D 0.05, z 0.1, λG 0.7 give ln 8 / 1.4 ≈
                        ' 1.485 and Psi ≈ 2.12. With Bcoppia 1 and e 0.2, the extra ln √2 / 1.4 ≈
                        ' 0.248 lowers Psi to ≈ 1.81.
                        Case Ubicazione.soffitta_orizz_ventilata To Ubicazione.senza_medianera, Ubicazione.muro_controterra
                            Dim r() As Double = SommaIsol()
                            Dim Ni As Double = r(0) + Log(4 * mZ / r(1)) / (2 * mLambdaG)
                            If mBcoppia = 1 Then Ni += Log(Sqrt(1 + 4 * mZ * mZ / (mEe * mEe))) / (2 * mLambdaG)
                            mPsi = PI / Ni
                            ' PsiNiso repeats the buried formula with the bare pipe diameter D and
                            ' no layer resistance.
                            Ni = Log(4 * mZ / mD) / (2 * mLambdaG)
                            If mBcoppia = 1 Then Ni += Log(Sqrt(1 + 4 * mZ * mZ / (mEe * mEe))) / (2 * mLambdaG)
                            mPsiNiso = PI / Ni
                        Case Else
                            If mBisol = 0 Then
                                If mBubic = Ubicazione.Non_riscaldato Then
                                    mPsi = 51.83627878423159 * mD
                                Else
                                    ' If ThetaArisc exceeds ThetaW, the negative base raised to
                                    ' 0.3 gives NaN for Double.
                                    mPsi = 10.17876019763093 * mD * (mThetaW - mThetaArisc) ^ 0.3
                                End If
                                mPsiNiso = mPsi
                            Else
                                Dim Ur As Double
                                If mBubic = Ubicazione.Non_riscaldato Then Ur = 4 Else Ur = 10
                                Dim r() As Double = SommaIsol()
                                mPsi = PI / (r(0) + 1 / (Ur * r(1)))
                                If mBubic = Ubicazione.Non_riscaldato Then
                                    mPsiNiso = 51.83627878423159 * mD
                                Else
                                    mPsiNiso = 10.17876019763093 * mD * (mThetaW - mThetaArisc) ^ 0.3
                                End If
                            End If
                    End Select
                End If
                If mPsiNiso < 0 Then mPsiNiso = mPsi
                ' In a single-line If, both statements after Else belong to the Else, so
                ' uninsulated pipes get Leq 0 and fStaff 1 together.
                If mBisol >= 1 Then CalcLeq() Else mLeq = 0 : fStaff = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Example: 2 pumps, 3 valves and 4 outlets give 0.6 + 1.8 + 0.4 = 2.8.
    ''' </summary>
    Private Sub CalcLeq()
        mLeq = 0.3 * mNrPompe + 0.6 * mNrValv + 0.1 * mNrBocch
    End Sub

    ''' <summary>
    ''' Inverts CalcThetaOut for month Index: inlet = (outlet − ThetaA × (1 − E)) / E, with the same
    ''' factor E.
    ''' </summary>
    Public Sub CalcThetaIn(Index As Integer)
        Dim E As Double
        If mQve = 0 Then E = 1 Else E = Exp(-mPsi * mL / (capAriaWh * mQve))
        mThetaIn(Index) = (mThetaOut(Index) - mThetaA(Index) * (1 - E)) / E
    End Sub

    ''' <summary>
    ''' Exponential approach of the air to ThetaA along length L. Example: Psi 1, L 10 and capAriaWh
    ''' × Qve 100 give E = e^−0.1 ≈ 0.905; inlet 20 with ThetaA 5 gives outlet ≈ 18.57. With Qve 0,
    ''' E is 1 and the outlet equals the inlet.
    ''' </summary>
    Public Sub CalcThetaOut(Index As Integer)
        Dim E As Double
        If mQve = 0 Then E = 1 Else E = Exp(-mPsi * mL / (capAriaWh * mQve))
        mThetaOut(Index) = mThetaIn(Index) * E + mThetaA(Index) * (1 - E)
    End Sub

    ''' <summary>
    ''' Returns {sum of the layer resistances ln(d2/d1)/(2λ), outer diameter}, working on diameters,
    ''' which give the same ratios as radii. Example: D 0.05 and one layer 0.02 thick with λ 0.04
    ''' give 0.09 and ln 1.8 / 0.08 ≈ 7.35. An empty list returns {0, D}.
    ''' </summary>
    Private Function SommaIsol() As Double()
        Dim r As Double = mD
        Dim r2, M As Double
        For Each isol As ClsMateriale In isolanti
            r2 = r + 2 * isol.Spess
            M += Log(r2 / r) / (2 * isol.Lambda)   'r al posto di r1 nella non isolata
            r = r2
        Next
        Dim par(1) As Double
        par(0) = M
        par(1) = r
        Return par
    End Function

    ''' <summary>
    ''' Finds the 0.002-wide lambda band around LambdaIso and the diameter column, reads those two
    ''' rows of isolTubi through connLeto ordered by lambda, and interpolates the value at
    ''' LambdaIso. The result is scaled by 0.3 or 0.5 for some locations. connLeto must be open and
    ''' both band rows must exist.
    ''' </summary>
    Private Sub CalcSpessIso()
        Dim lmin, lmax, lcmin, lcmax As Double
        Dim Col As Integer
        Dim rs As Double
        ' Select Case takes the first matching range, so a boundary value such as 0.032 falls into
        ' the lower band; anything above 0.048 uses the last band.
        Select Case mLambdaIso
            Case 0 To 0.032
                lmin = 0.03 : lmax = 0.032
            Case 0.032 To 0.034
                lmin = 0.032 : lmax = 0.034
            Case 0.034 To 0.036
                lmin = 0.034 : lmax = 0.036
            Case 0.036 To 0.038
                lmin = 0.036 : lmax = 0.038
            Case 0.038 To 0.04
                lmin = 0.038 : lmax = 0.04
            Case 0.04 To 0.042
                lmin = 0.04 : lmax = 0.042
            Case 0.042 To 0.044
                lmin = 0.042 : lmax = 0.044
            Case 0.044 To 0.046
                lmin = 0.044 : lmax = 0.046
            Case 0.046 To 0.048
                lmin = 0.046 : lmax = 0.048
            Case Else
                lmin = 0.048 : lmax = 0.05
        End Select
        Select Case mD
            Case 0 To 0.02
                Col = 1
            Case 0.02 To 0.03999
                Col = 2
            Case 0.04 To 0.05999
                Col = 3
            Case 0.06 To 0.07999
                Col = 4
            Case 0.08 To 0.09999
                Col = 5
            Case Else
                Col = 6
        End Select
        Dim cmd As New OleDb.OleDbCommand("SELECT * FROM isolTubi WHERE lambda=" & lmin.ToString.VirgPunto & " OR lambda=" & lmax.ToString.VirgPunto & " ORDER BY lambda", connLeto)
        Dim DR As OleDb.OleDbDataReader = cmd.ExecuteReader()
        DR.Read()
        ' Column Col + 1 of the row: Col 1..6 reads columns 2..7.
        lcmin = DR.Item(Col + 1)
        DR.Read()
        lcmax = DR.Item(Col + 1)
        DR.Close()
        rs = Interp(mLambdaIso, lmin, lmax, lcmin, lcmax)
        Select Case mBubic
            Case Ubicazione.serra, Ubicazione.soffitta_orizz_non_ventilata
                mSpessIso = rs * 0.3
            Case Ubicazione.soffitta_orizz_ventilata
                mSpessIso = rs * 0.5
            Case Else
                mSpessIso = rs
        End Select
    End Sub

    ''' <summary>
    ''' Converts the rectangle sides into equivalent diameters. Example: A 0.4 and B 0.2 give 1.3 ×
    ''' 0.08^0.625 / 0.6^0.25 ≈ 0.305 for Dint. The outer size adds twice SpessIso to each side
    ''' before the same formula. If either side is 0, D is set to 0 and Dint is left as it was.
    ''' </summary>
    Private Sub CalcDrett()
        If mA * mB = 0 Then
            mD = 0
        Else
            mDint = 1.3 * (mA * mB) ^ (5 / 8) / (mA + mB) ^ (1 / 4) '7.625 UNI TS 11300-1:2008
            Dim A2 As Double = mA + 2 * mSpessIso
            Dim B2 As Double = mB + 2 * mSpessIso
            mD = 1.3 * (A2 * B2) ^ (5 / 8) / (A2 + B2) ^ (1 / 4)
        End If
        CalcPsi()
    End Sub

    Private Sub CalcDint()
        ' Diameter of a circle whose area is Qve / (3600 V). Example: Qve 360 and V 2 give √(1440
        ' / 22619) ≈ 0.252.
        If mV = 0 Then mDint = 0 Else mDint = Sqrt(4 * mQve / (PI * 3600 * mV))
        CalcPsi()
    End Sub

#Region "Proprieta"
#Region "Proprieta_esterno"
    ''' <summary>
    ''' Bsol, Alpha and BetaE each rerun CalcTK, so the solar correction is reapplied and any ThetaA
    ''' values set by hand are overwritten.
    ''' </summary>
    Public Property Bsol As Byte
        Get
            Return mBsol
        End Get
        Set(value As Byte)
            mBsol = value
            CalcTK()
        End Set
    End Property

    Public Property Alpha() As Double
        Get
            Return mAlpha
        End Get
        Set(ByVal Value As Double)
            mAlpha = Value
            CalcTK()
        End Set
    End Property

    Public Property BetaE() As Double
        Get
            Return mBetaE
        End Get
        Set(ByVal Value As Double)
            mBetaE = Value
            CalcTK()
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Setting the inlet recomputes only the outlet of the same month. CalcThetaOut writes the
    ''' field directly, so the two setters don't call each other.
    ''' </summary>
    Default Public Property ThetaIn(Index As Integer) As Double
        Get
            Return mThetaIn(Index)
        End Get
        Set(ByVal Value As Double)
            mThetaIn(Index) = Value
            CalcThetaOut(Index)
        End Set
    End Property

    Public Property ThetaOut(Index As Integer) As Double
        Get
            Return mThetaOut(Index)
        End Get
        Set(ByVal Value As Double)
            mThetaOut(Index) = Value
            CalcThetaIn(Index)
        End Set
    End Property

    Public ReadOnly Property Baria As Byte
        Get
            Return mBaria
        End Get
    End Property

    ''' <summary>
    ''' Only the value 1 triggers the diameter recalculation; setting it back to 0 leaves D and Dint
    ''' as they are.
    ''' </summary>
    Public Property BcalcD As Byte
        Get
            Return mBcalcD
        End Get
        Set(value As Byte)
            mBcalcD = value
            If mBcalcD = 1 Then CalcDrett()
        End Set
    End Property

    ''' <summary>
    ''' A and B run CalcDrett on every change, whatever BcalcD is.
    ''' </summary>
    Public Property A As Double
        Get
            Return mA
        End Get
        Set(value As Double)
            mA = value
            CalcDrett()
        End Set
    End Property

    Public Property B As Double
        Get
            Return mB
        End Get
        Set(value As Double)
            mB = value
            CalcDrett()
        End Set
    End Property

    ''' <summary>
    ''' NrValv, NrPompe and NrBocch refresh Leq only; Psi and fStaff are untouched.
    ''' </summary>
    Public Property NrValv As Integer
        Get
            Return mNrValv
        End Get
        Set(ByVal Value As Integer)
            mNrValv = Value
            CalcLeq()
        End Set
    End Property

    Public Property NrPompe As Integer
        Get
            Return mNrPompe
        End Get
        Set(ByVal Value As Integer)
            mNrPompe = Value
            CalcLeq()
        End Set
    End Property

    Public Property NrBocch As Integer
        Get
            Return mNrBocch
        End Get
        Set(ByVal Value As Integer)
            mNrBocch = Value
            CalcLeq()
        End Set
    End Property

    Public Property LambdaIso As Double
        Get
            Return mLambdaIso
        End Get
        Set(ByVal Value As Double)
            mLambdaIso = Value
            ' Air ducts recompute Psi; water pipes recompute only the insulation thickness,
            ' because no water formula reads LambdaIso.
            If mBaria = 1 Then CalcPsi() Else CalcSpessIso()
        End Set
    End Property

    Public Property TipoTerr As Byte
        Get
            Return mTipoTerr
        End Get
        Set(ByVal Value As Byte)
            mTipoTerr = Value
            ' Only lambdaG changes, and Psi isn't recomputed here, unlike the LambdaG setter.
            Select Case mTipoTerr
                Case 1
                    mLambdaG = 1.5
                Case 2
                    mLambdaG = 2
                Case 3
                    mLambdaG = 3.5
            End Select
        End Set
    End Property

    Public Property Ui As Double
        Get
            Return mUi
        End Get
        Set(ByVal Value As Double)
            ' Ui and Ue rerun CalcTK because Krh depends on them only for the cavedio location.
            mUi = Value
            CalcTK()
        End Set
    End Property

    Public Property Ue As Double
        Get
            Return mUe
        End Get
        Set(ByVal Value As Double)
            mUe = Value
            CalcTK()
        End Set
    End Property

    Public Property Btr As Double
        Get
            Return mBtr
        End Get
        Set(ByVal Value As Double)
            mBtr = Value
            CalcTK()
        End Set
    End Property

    Public Property TipoCalcPsi As Byte
        Get
            Return mTipoCalcPsi
        End Get
        Set(ByVal Value As Byte)
            mTipoCalcPsi = Value
            CalcPsi()
        End Set
    End Property

    Public Property Bubic As Byte
        Get
            Return mBubic
        End Get
        Set(ByVal Value As Byte)
            mBubic = Value
            CalcTK()
        End Set
    End Property

    Public Property IDnonRisc As Integer
        Get
            Return mIDnonRisc
        End Get
        Set(value As Integer)
            ' A non-zero id keeps the current Btr; Apri copies Btr from the zone before this
            ' setter would matter.
            mIDnonRisc = value
            If mIDnonRisc = 0 Then mBtr = 1
            CalcTK()
        End Set
    End Property

    Public Property Bisol As Byte
        Get
            Return mBisol
        End Get
        Set(ByVal Value As Byte)
            mBisol = Value
            CalcPsi()
        End Set
    End Property

    Public Property Bcoppia As Byte
        Get
            Return mBcoppia
        End Get
        Set(ByVal Value As Byte)
            mBcoppia = Value
            CalcPsi()
        End Set
    End Property

    Public Property Z As Double
        Get
            Return mZ
        End Get
        Set(ByVal Value As Double)
            mZ = Value
            CalcPsi()
        End Set
    End Property

    Public Property LambdaG As Double
        Get
            Return mLambdaG
        End Get
        Set(ByVal Value As Double)
            mLambdaG = Value
            CalcPsi()
        End Set
    End Property

    Public Property E As Double
        Get
            Return mEe
        End Get
        Set(ByVal Value As Double)
            mEe = Value
            CalcPsi()
        End Set
    End Property

    Public Property D As Double
        Get
            Return mD
        End Get
        Set(ByVal Value As Double)
            mD = Value
            CalcPsi()
        End Set
    End Property

    Public Property Dint As Double
        Get
            Return mDint
        End Get
        Set(ByVal Value As Double)
            mDint = Value
            CalcPsi()
        End Set
    End Property

    Public Property ThetaW As Double
        Get
            Return mThetaW
        End Get
        Set(ByVal Value As Double)
            mThetaW = Value
            CalcPsi()
        End Set
    End Property

    ''' <summary>
    ''' L, Psi, Qve, PsiNiso and Krh store without recalculation; CalcThetaIn and CalcThetaOut read
    ''' L and Qve only when next called.
    ''' </summary>
    Public Property L As Double
        Get
            Return mL
        End Get
        Set(ByVal Value As Double)
            mL = Value
        End Set
    End Property

    Public Property BcalcPsi As Byte
        Get
            Return mBcalcPsi
        End Get
        Set(ByVal Value As Byte)
            mBcalcPsi = Value
            If mBcalcPsi = 1 Then CalcPsi()
        End Set
    End Property

    Public Property Psi As Double
        Get
            Return mPsi
        End Get
        Set(ByVal Value As Double)
            ' Overwritten by the next CalcPsi, which any geometry or insulation setter triggers.
            mPsi = Value
        End Set
    End Property

    Public Property Qve As Double
        Get
            Return mQve
        End Get
        Set(ByVal Value As Double)
            mQve = Value
        End Set
    End Property

    Public Property PsiNiso As Double
        Get
            Return mPsiNiso
        End Get
        Set(ByVal Value As Double)
            mPsiNiso = Value
        End Set
    End Property

    Public Property Krh As Double
        Get
            Return mKrh
        End Get
        Set(ByVal Value As Double)
            mKrh = Value
        End Set
    End Property

    Public Property SpessIso As Double
        Get
            Return mSpessIso
        End Get
        Set(ByVal Value As Double)
            ' Reruns CalcDrett, so the outer equivalent diameter and Psi follow the new thickness.
            mSpessIso = Value
            CalcDrett()
        End Set
    End Property

    Public Property Bestraz As Byte
        Get
            Return mBestraz
        End Get
        Set(ByVal Value As Byte)
            mBestraz = Value
        End Set
    End Property

    Public Property ThetaA(Index As Integer) As Double
        Get
            Return mThetaA(Index)
        End Get
        Set(ByVal Value As Double)
            ' Stored as given; the next CalcTK, run by any location or climate setter, replaces
            ' all twelve months.
            mThetaA(Index) = Value
        End Set
    End Property

    Public ReadOnly Property Leq As Double
        Get
            Return mLeq
        End Get
    End Property

    ''' <summary>
    ''' bAr is fixed for the object's life. It selects the air or water branches and is part of
    ''' every database key.
    ''' </summary>
    Sub New(bAr As Byte, bs As Byte)
        mBaria = bAr
        mBservizio = bs
    End Sub
#End Region
End Class
