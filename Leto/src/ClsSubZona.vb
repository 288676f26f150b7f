' Computes two airflow values for a sub-zone, Qve0 and the scaled QveRif, from its area, its
' volume and two codes: a use code given to the constructor and a sub-use code. The constructor,
' each Apri and the setters of Area, Vol, DestUso and SubDest all call CalcQve, so the read-only
' results track the latest inputs. Rows live in a subZone table keyed by IDzona and ID and hold
' only subDest, area and vol. The use code is not stored, so a loaded object keeps the one it was
' constructed with. Saving uses OleDb, while loading accepts an OleDb reader, an OleDb connection
' or a SQLite connection.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports torvemex.base.ZenvozoUtil

Public Class ClsSubZona
    Private mArea As Double
    Private mVol As Double
    ''' <summary>
    ''' Coefficients chosen by CalcQve from the two codes. mNs multiplies area and mQvp together,
    ''' mQvs multiplies area alone, mNvol multiplies volume, and mFve scales Qve0 into QveRif.
    ''' </summary>
    Private mNs As Double
    Private mQvp As Double
    Private mQvs As Double
    Private mNvol As Double
    Private mFve As Double
    Private mDestUso As Byte
    Private mSubDest As Byte
    ''' <summary>
    ''' Results of CalcQve, exposed read-only as Qve0 and QveRif and never saved.
    ''' </summary>
    Private mQve0 As Double
    Private mQveRif As Double

    ''' <summary>
    ''' Replaces the row for the IDzona and ID pair. The DELETE keeps one row per pair, and a
    ''' failing DELETE is taken to mean the table is missing. Only the three inputs are written, and
    ''' the flows are rebuilt on load.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDbConnection, ByVal IDzo As Integer, ByVal ID As Integer)
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("DELETE FROM subZone WHERE IDzona=" & IDzo & " AND ID=" & ID, cnn)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' CreaTabella shows its own errors in a message box and returns, so the INSERT below
            ' still runs and raises if the table is still missing.
            CreaTabella(cnn)
        End Try

        cmd.CommandText = "INSERT INTO subZone (IDzona,ID,subDest,area,vol) VALUES (" _
        & IDzo & "," & ID & "," & mSubDest & "," & VirgPunto(mArea.ToString) & "," & VirgPunto(mVol.ToString) & ")"
        cmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' The caller must already have positioned the reader. The fields are set directly, so CalcQve
    ''' runs once at the end rather than once per setter.
    ''' </summary>
    Public Sub Apri(ByRef DR As OleDbDataReader)
        mSubDest = DR!subDest
        mArea = DR!area
        mVol = DR!vol
        CalcQve()
    End Sub
    ''' <summary>
    ''' The result of Read is not checked. With no matching row the first column read raises,
    ''' Finally closes the reader, and CalcQve is skipped, so the exception reaches the caller with
    ''' the old values in place.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDbConnection, ByVal IDzo As Integer, ByVal ID As Integer)
        Dim DR As OleDbDataReader
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("SELECT * FROM subZone WHERE IDzona=" & IDzo & " AND ID=" & ID, cnn)
        DR = cmd.ExecuteReader
        Try
            DR.Read()
            mSubDest = DR!subDest
            mArea = DR!area
            mVol = DR!vol
        Finally
            DR.Close()
        End Try
        CalcQve()
    End Sub
    ''' <summary>
    ''' Behaves like the OleDb overload, and also disposes the command in Finally.
    ''' </summary>
    Public Sub Apri(ByRef cnn As SQLiteConnection, ByVal IDzo As Integer, ByVal ID As Integer)
        Dim DR As SQLiteDataReader
        Dim cmd As SQLiteCommand
        cmd = New SQLiteCommand("SELECT * FROM subZone WHERE IDzona=" & IDzo & " AND ID=" & ID, cnn)
        DR = cmd.ExecuteReader
        Try
            DR.Read()
            mSubDest = DR!subDest
            mArea = DR!area
            mVol = DR!vol
        Finally
            DR.Close()
            cmd.Dispose()
        End Try
        CalcQve()
    End Sub
    ''' <summary>
    ''' Errors, including an already existing table, are shown in a message box instead of being
    ''' raised, so callers always continue after it.
    ''' </summary>
    Public Sub CreaTabella(ByRef cnn As OleDbConnection)
        Dim strSql As String
        Dim oleCommand As OleDbCommand

        strSql = "CREATE TABLE subZone (
        IDzona INTEGER Default 0,
        ID INTEGER Default 0,
        subDest BYTE Default 0,
        area DOUBLE Default 0,
        vol DOUBLE Default 0)"
        oleCommand = New OleDbCommand(strSql, cnn)

        Try
            oleCommand.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Passes the use code through the constructor and the three stored inputs through the setters.
    ''' Each With assignment reruns CalcQve, so the copy ends with the same Qve0 and QveRif as the
    ''' source.
    ''' </summary>
    Public Function Clone() As ClsSubZona
        Clone = New ClsSubZona(mDestUso) With {
         .SubDest = mSubDest,
         .Area = mArea,
         .Vol = mVol
        }
    End Function
    Public ReadOnly Property QveRif As Double
        Get
            QveRif = mQveRif
        End Get
    End Property
    Public ReadOnly Property Qve0 As Double
        Get
            Qve0 = mQve0
        End Get
    End Property
    Public Property Vol As Double
        Get
            Vol = mVol
        End Get
        Set(ByVal Value As Double)
            mVol = Value
            CalcQve()
        End Set
    End Property
    Public Property Area As Double
        Get
            Area = mArea
        End Get
        Set(ByVal Value As Double)
            mArea = Value
            CalcQve()
        End Set
    End Property
    ''' <summary>
    ''' Not written by Salva, so after loading this holds whatever the constructor or a later set
    ''' gave.
    ''' </summary>
    Public Property DestUso As Byte
        Get
            DestUso = mDestUso
        End Get
        Set(ByVal Value As Byte)
            mDestUso = Value
            CalcQve()
        End Set
    End Property
    Public Property SubDest As Byte
        Get
            SubDest = mSubDest
        End Get
        Set(ByVal Value As Byte)
            mSubDest = Value
            CalcQve()
        End Set
    End Property
    ''' <summary>
    ''' Computes at once, but a new object reports Qve0 = 0 and QveRif = 0 until Area or Vol is set,
    ''' since every term multiplies one of them.
    ''' </summary>
    Public Sub New(ByVal du As Byte)
        mDestUso = du
        CalcQve()
    End Sub

    ''' <summary>
    ''' Recomputes from scratch: every coefficient is reset first, with mFve starting at 1, so
    ''' nothing chosen for an earlier pair of codes survives. A pair matching no case keeps all
    ''' multipliers at 0 and gives Qve0 = QveRif = 0.
    ''' </summary>
    Private Sub CalcQve()

        mNs = 0
        mQvp = 0
        mQvs = 0
        mNvol = 0
        mFve = 1
        ' The outer Select picks the use code and the inner one the sub-use code. Use codes 1 and
        ' 18 ignore the sub-use code and set only a volume term.
        Select Case mDestUso
            Case 1 'Abitazioni residenziali e assimilabili
                ' E.g. Vol = 300 gives Qve0 = 0.5 × 300 / 3600 ≈ 0.0417 and QveRif = 0.0417 × 0.6
                ' = 0.025.
                mNvol = 0.5
                mFve = 0.6
            Case 2 'Ospedali case di cura ricoveri analoghi
                Select Case mSubDest
                    Case 1 'Degenza
                        mQvp = 9
                        mNs = 0.2
                        mFve = 1
                    Case 2 'Centri complessi
                        mQvp = 9
                        mNs = 0.6
                        mFve = 0.51
                    Case 3 'Servizi generali
                        mQvp = 11
                        mNs = 0.1
                        mFve = 1
                    Case 4 ' Corridoi, scale, uffici, sala di aspetto
                        mQvp = 11
                        mNs = 0.05
                        mFve = 1
                    Case 5 'Servizi igienici
                        ' Only the area term applies here because mQvp stays 0. With Area = 10,
                        ' Qve0 = 10 × 16.5 / 1000 = 0.165 and QveRif = 0.165 × 0.08 = 0.0132.
                        mQvs = 16.5
                        mFve = 0.08
                End Select
            Case 3 'Uffici open space, scuole
                Select Case mSubDest
                    Case 1 'Uffici open space, scuole
                        ' E.g. Area = 100 gives Qve0 = 0.2 × 100 × 11 / 1000 = 0.22, and with mFve
                        ' = 1, QveRif = 0.22.
                        mQvp = 11
                        mNs = 0.2
                        mFve = 1
                    Case 2 'sala riunioni fumatori
                        mQvp = 5.5
                        mNs = 0.6
                        mFve = 0.47
                    Case 3 'Sala riunioni non fumatori
                        mQvp = 10
                        mNs = 0.6
                        mFve = 0.34
                    Case 4 'Scale, corridoi
                        mQvp = 11
                        mNs = 0.05
                        mFve = 0.26
                End Select
            Case 4 'alberghi
                Select Case mSubDest
                    Case 1 'Camere clienti
                        mQvp = 11
                        mNs = 0.06
                        mFve = 0.59
                    Case 2 'Servizi igienici clienti
                        mQvp = 11
                        mNs = 0.12
                        mFve = 0.59
                    Case 3 'Sala riunioni
                        mQvp = 10
                        mNs = 0.6
                        mFve = 0.51
                    Case 4 'Camere di albergo 4-5 stelle
                        mQvp = 7
                        mNs = 0.08
                        mFve = 0.59
                End Select
            Case 5 'Biblioteche cinema teatri
                Select Case mSubDest
                    Case 1 'Stanze
                        mQvp = 11
                        mNs = 0.08
                        mFve = 1
                    Case 2 'Platea gradinate
                        mQvp = 11
                        mNs = 0.12
                        mFve = 1
                    Case 3 'Corridoio
                        mQvp = 11
                        mNs = 0.08
                        mFve = 1
                    Case 4 'Servizi generali
                        mNs = 0.08
                        mFve = 1
                    Case 5 'Foyer caffetteria
                        mQvp = 8.5
                        mNs = 0.05
                        mFve = 1
                    Case 6 'Fumatori foyer bar
                        mQvp = 8.5
                        mNs = 0.2
                        mFve = 0.68
                    Case 7 'Sala conferenze cinema
                        mQvp = 11
                        mNs = 0.2
                        mFve = 0.51
                    Case 8
                End Select
            Case 6 'saloni esposizione chiese
                Select Case mSubDest
                    Case 1 'Sale cinema chiese
                        mFve = 0.51
                    Case 2 'Esposizione museo chiesa
                        mQvp = 5.5
                        mNs = 1.5
                        mFve = 0.51
                    Case 3 'Mostre commerciali
                        mQvp = 12.5
                        mNs = 1.5
                        mFve = 0.51
                    Case 4 'Sale da ballo
                        ' mFve is not set here, so it keeps the reset value 1 and QveRif equals
                        ' Qve0.
                        mQvp = 10
                        mNs = 0.5
                    Case 5 'Negozi
                        mNs = 1
                        mFve = 0.51
                End Select
            Case 7 'Edifici commerciali negozi
                Select Case mSubDest
                    Case 1 'Negozi
                        mQvp = 6
                        mNs = 0.3
                        mFve = 1
                End Select
            Case 8 'ristoranti
                Select Case mSubDest
                    Case 1 'Ristorante (locale)
                        mQvp = 5.5
                        mNs = 0.3
                        mFve = 0.51
                    Case 2 'Cucina
                        ' An area-only term with mFve left at 1: Area = 20 gives Qve0 = QveRif =
                        ' 20 × 1.5 / 1000 = 0.03.
                        mQvs = 1.5
                End Select
            Case 9 'Bar
                Select Case mSubDest
                    Case 1 'bar salotto lettura
                        mQvp = 6
                        mNs = 0.8
                        mFve = 0.34
                End Select
            Case 10 'Sale conferenze
                Select Case mSubDest
                    Case 1 'Sale conferenze
                        mQvp = 11
                        mNs = 0.8
                        mFve = 0.55
                    Case 2 'Bar fumatori
                        mQvp = 6
                        mNs = 0.8
                        mFve = 0.47
                End Select
            Case 11 'Sport discoteche
                Select Case mSubDest
                    Case 1 'sale per sport
                        mQvp = 10
                        mNs = 0.6
                        mFve = 0.34
                    Case 2 'Servizi igienici
                        mQvs = 16.5
                End Select
            Case 12 'Palasport piscine
                Select Case mSubDest
                    Case 1 'Palestra piscina
                        mQvp = 16.5
                        mNs = 1
                        mFve = 0.43
                End Select
            Case 13 'Fabbriche locali industriali
                Select Case mSubDest
                    Case 1 'Officine e locali per lavorazioni meccaniche
                        mQvp = 9
                        mNs = 0.25
                        mFve = 0.47
                    Case 2 'Locali per lavorazioni non meccaniche
                        mQvp = 6.5
                        mNs = 0.25
                        mFve = 0.51
                    Case 3 'Chimiche farmaceutici alimentari cosmetici tessuti
                        mQvp = 14
                        mNs = 0.2
                        mFve = 0.51
                    Case 4 'Metalmeccanici
                        mQvp = 11.5
                        mNs = 0.1
                        mFve = 0.51
                    Case 5 'Cartiere
                        mQvp = 9
                        mNs = 0.2
                        mFve = 0.51
                    Case 6 'Fabbriche inpronta ecologica
                        mQvp = 10
                        mNs = 0.2
                        mFve = 0.55
                End Select
            Case 14 'Fonderie officine grandi
                Select Case mSubDest
                    Case 1 'Saldature fonderie officine grandi
                        ' mQvp stays 0 here, so only the mArea × mQvs term counts. Area = 200
                        ' gives Qve0 = 200 × 2.5 / 1000 = 0.5 and QveRif = 0.5 × 0.34 = 0.17.
                        mQvs = 2.5
                        mNs = 0.3
                        mFve = 0.34
                    Case 2 'Verniciature
                        mQvs = 2.5
                        mNs = 0.5
                        mFve = 0.34
                End Select
            Case 15 'Industria alimentare
                Select Case mSubDest
                    Case 1 'Palmentifici pastifici panifici aree cottura
                        mQvp = 6.5
                        mNs = 0.2
                        mFve = 0.18
                    Case 2 'Servizi igienici
                        mQvp = 10
                        mNs = 0.6
                        mFve = 0.18
                    Case 3 'Abbattitori
                        mQvp = 16.5
                        mNs = 0.2
                        mFve = 0.18
                    Case 4 'Macelli
                        mQvp = 6.5
                        mNs = 1.5
                        mFve = 0.18
                End Select
            Case 16 'Mattatoi mense industriali
                Select Case mSubDest
                    Case 1 'Mense industriali
                        ' A volume-only term: Vol = 360 gives Qve0 = 8 × 360 / 3600 = 0.8 and
                        ' QveRif = 0.8 × 0.43 = 0.344.
                        mNvol = 8
                        mFve = 0.43
                End Select
            Case 17 'Scuole
                Select Case mSubDest
                    Case 1 'Aule asili
                        mQvp = 4
                        mNs = 0.4
                        mFve = 0.47
                    Case 2 'Aule scuole materne
                        mQvp = 5
                        mNs = 0.45
                        mFve = 0.47
                    Case 3 'Aule scuole elementari
                        mQvp = 6
                        mNs = 0.45
                        mFve = 0.47
                    Case 4 'Aule medie e superiori
                        mQvp = 7
                        mNs = 0.45
                        mFve = 0.47
                    Case 5 'Aule ricreazione fumatori
                        mQvp = 7
                        mNs = 0.6
                        mFve = 0.51
                    Case 6 'Aule scuole guida in auto
                        mQvp = 6
                        mNs = 0.3
                        mFve = 0.43
                    Case 7 'Aule scuole guida in moto
                        mQvp = 7
                        mNs = 0.5
                        mFve = 0.43
                    Case 8 'Aule informatica elettronica lingue
                        mQvp = 7
                        mNs = 0.3
                        mFve = 0.43
                    Case 9 'Centri ed enti assistenza / beneficienza
                        mQvp = 6
                        mNs = 0.3
                        mFve = 0.47
                    Case 10 'Scale corridoi
                        mQvp = 11
                        mNs = 0.06
                        mFve = 0.59
                    Case 11 'Uffici scuole superiori
                        mQvp = 10
                        mNs = 0.6
                        mFve = 0.51
                End Select
            Case 18 'Cuoio, gomma, plastica
                ' As with use code 1, the sub-use code is ignored and only volume contributes.
                mNvol = 0.5
                mFve = 0.51
        End Select
        ' A second pass on the sub-use code alone, run for every use code. Codes 13 and 14
        ' override mNvol and pick mFve from the use code. No inner case matches 13 or 14, so for
        ' them mNs, mQvp and mQvs stay 0 and Qve0 depends on volume only. E.g. SubDest 13, DestUso
        ' 2 and Vol = 900 give Qve0 = 4 × 900 / 3600 = 1 and QveRif = 0.08.
        Select Case mSubDest
            Case 13 'Servizi igienici (GYMS IN ASS CINEM)
                mNvol = 4
                If mDestUso = 2 Then
                    'se ospedali
                    mFve = 0.08
                Else
                    mFve = 1
                End If
            Case 14 'Zona scale gironta
                mNvol = 8
                If mDestUso = 17 Then
                    'se scuole
                    mFve = 0.51
                Else
                    mFve = 1
                End If
        End Select
        'Qve
        mQve0 = (mNs * mArea * mQvp + mArea * mQvs) / 1000 + mNvol * mVol / 3600
        mQveRif = mQve0 * mFve

    End Sub

End Class
