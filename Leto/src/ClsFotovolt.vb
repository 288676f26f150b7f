' Sums the panels in pannelli into monthly and annual electricity output for a photovoltaic plant,
' less a share set aside for other uses, and saves and loads the plant to a "fotovolt" table
' through either OleDb or SQLite. Its panels go to a child table. Calcola rebuilds area, peak and
' output totals from pannelli. Loading and setting QuotaAltriUsi run it, but adding panels
' afterwards needs another call. Saving deletes and re-inserts the row by ID, then writes each
' column with its own UPDATE. Loading reads the row, then creates one panel for each child row,
' numbered from 1 as Salva numbers them.
Imports torvemex.base

''' <summary>Una classe per computare gli scambi energetici mensili di un impianto Fotovoltaico (FV)
''' </summary>
''' <remarks>Richiede ClsPannelloFV.vb; ClsElettr.vb</remarks>
Public Class ClsFotovolt
    ''' <summary>
    ''' Calcola and CalcolaRif read this list. Salva writes it in list order with numbers starting
    ''' at 1, and Apri appends to it without clearing it first.
    ''' </summary>
    Public pannelli As New List(Of ClsPannelloFV)
    ''' <summary>
    ''' Calcola fills only indices 1 to 12, one per month, and leaves index 0 untouched.
    ''' </summary>
    Private mEelPv(12) As Double
    Private mEelPvTot As Double          'Energia elettrica prodotta annualmente dal generatore
    ''' <summary>
    ''' Used as the factor (1 - quota), so 0.25 keeps 75% of each panel's output. No range is
    ''' enforced.
    ''' </summary>
    Private mQuotaAltriUsi As Double = 0 'Quota della produzione destinata ad altri usi
    Private mArea As Double              'Area di tutti I pannelli (in m2)
    Private mWpv As Double               'Picco dell'impianto FV (somma di quelli dei pannelli)
    ''' <summary>
    ''' Indices 0 to 2 are filled only by the S setter, so they stay 0 until S is assigned through
    ''' the property.
    ''' </summary>
    Private mWpwLim(2) As Double         'Picco di potenza FV limite consentito
    Private mS As Double                 'Superficie edificio a cui si riferisce (serve per calcolare il Limite consentito)
    Private mAnno As Integer             'Anno di installazione
    Public catasto As String = ""        'Identificativo C.E.F. (codice elettrico fabbrica) dato da GSE, rilevato in fattura
    Public descr As String = ""
    Public Elettr As New ClsElettr 'Sistema elettrico con cui lavora (per calcoli efficienza, ecc..)
    ''' <summary>
    ''' Only CalcolaRif reads this.
    ''' </summary>
    Private etaRif As Double = 0.1       'Rendimento di riferimento per il kWh rinnovabile
    ''' <summary>
    ''' Filled for months 1 to 12 by CalcolaRif only, never by Calcola, Apri or Clone.
    ''' </summary>
    Public EelPvRif(12) As Double        'Produzione elett. di rif. corrispondente all'area attuale installata

    ''' <summary>
    ''' Panels are cloned one by one, and S and Anno go through their setters, so the peak limits
    ''' are recomputed and the year is normalised. QuotaAltriUsi is assigned last so that its setter
    ''' runs Calcola with the panels already in place. Elettr and EelPvRif are not copied.
    ''' </summary>
    Function Clone() As ClsFotovolt
        Dim fotovolt As New ClsFotovolt
        With fotovolt
            .descr = descr
            .S = mS
            .Anno = mAnno
            .catasto = catasto
            For Each pa As ClsPannelloFV In pannelli
                .pannelli.Add(pa.Clone)
            Next
            .QuotaAltriUsi = mQuotaAltriUsi
        End With
        Return fotovolt
    End Function
    ''' <summary>
    ''' Any error from the CREATE, such as the table already existing, is swallowed.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
        Dim SQL As String = "CREATE TABLE fotovolt (" & vbCrLf & _
        "        ID INT DEFAULT 0," & vbCrLf & _
        "        descr TEXT," & vbCrLf & _
        "        S DOUBLE DEFAULT 0," & vbCrLf & _
        "        QuotaAltriUsi DOUBLE DEFAULT 0," & vbCrLf & _
        "        anno TEXT," & vbCrLf & _
        "        catasto TEXT)"
        Dim cmd As New OleDb.OleDbCommand(SQL, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            'Non c'è, quindi non esegue
        End Try
    End Sub
    ''' <summary>
    ''' Same schema as the OleDb version; only the DEFAULT syntax differs.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As SQLite.SQLiteConnection)
        Dim SQL As String = "CREATE TABLE fotovolt (" & vbCrLf & _
        "        ID INT Default 0," & vbCrLf & _
        "        descr TEXT," & vbCrLf & _
        "        S DOUBLE Default (0)," & vbCrLf & _
        "        QuotaAltriUsi DOUBLE Default (0)," & vbCrLf & _
        "        anno TEXT," & vbCrLf & _
        "        catasto TEXT)"
        Dim cmd As New SQLite.SQLiteCommand(SQL, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            'Non c'è, quindi non esegue
        End Try
    End Sub
    ''' <summary>
    ''' Each step has its own Try, so a failing column does not stop the others. Unlike the SQLite
    ''' version, a failed UPDATE adds no column, so that value is simply not stored. A failed DELETE
    ''' for any reason leads to an attempt to create the table.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDb.OleDbCommand("", cnn)
        Try
            cmd.CommandText = "DELETE FROM fotovolt WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            'Non esiste la tabella
            CreaTabella(cnn)
        End Try
        Try
            ' The bare row is inserted first so that the UPDATEs below have a row to change.
            cmd.CommandText = "INSERT INTO fotovolt (ID) VALUES (" & ID & ")"
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' Text values pass through ZenvozoUtil.Apo2 before being placed between quotes, and
            ' numbers through ZenvozoUtil.VirgPunto after ToString.
            cmd.CommandText = "UPDATE fotovolt SET descr='" & ZenvozoUtil.Apo2(descr) & "' WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd.CommandText = "UPDATE fotovolt SET S=" & ZenvozoUtil.VirgPunto(mS.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            'Quota altri usi (default)
            cmd.CommandText = "UPDATE fotovolt SET QuotaAltriUsi=" & ZenvozoUtil.VirgPunto(mQuotaAltriUsi.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            'Anno
            cmd.CommandText = "UPDATE fotovolt SET anno='" & mAnno & "',catasto='" & ZenvozoUtil.Apo2(catasto) & "' WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        'Tabella figlia
        For i As Int32 = 1 To pannelli.Count
            pannelli(i - 1).Salva(cnn, ID, i)
        Next
    End Sub
    ''' <summary>
    ''' The table is created only when the DELETE error message matches "no such table". When an
    ''' UPDATE fails, the missing column is added with ALTER TABLE and the UPDATE is retried. Those
    ''' retries have no Try of their own, so a second failure propagates to the caller.
    ''' </summary>
    Public Sub Salva(ByRef cnn As SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand(cnn)
        Try
            cmd.CommandText = "DELETE FROM fotovolt WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            End If
        End Try
        Try
            cmd.CommandText = "INSERT INTO fotovolt (ID) VALUES (" & ID & ")"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmd.CommandText = "UPDATE fotovolt SET descr='" & ZenvozoUtil.Apo2(descr) & "' WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE fotovolt ADD descr TEXT"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE fotovolt SET descr='" & ZenvozoUtil.Apo2(descr) & "' WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try
        Try
            cmd.CommandText = "UPDATE fotovolt SET S=" & ZenvozoUtil.VirgPunto(mS.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE fotovolt ADD S DOUBLE DEFAULT 0"
            cmd.ExecuteNonQuery()
            ' Every existing row gets 0 before this row's own value is written.
            cmd.CommandText = "UPDATE fotovolt SET S=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE fotovolt SET S=" & ZenvozoUtil.VirgPunto(mS.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try
        Try
            'Quota altri usi (default)
            cmd.CommandText = "UPDATE fotovolt SET QuotaAltriUsi=" & ZenvozoUtil.VirgPunto(mQuotaAltriUsi.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            cmd.CommandText = "ALTER TABLE fotovolt ADD QuotaAltriUsi DOUBLE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE fotovolt SET QuotaAltriUsi=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE fotovolt SET QuotaAltriUsi=" & ZenvozoUtil.VirgPunto(mQuotaAltriUsi.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try
        Try
            'Anno
            cmd.CommandText = "UPDATE fotovolt SET anno='" & mAnno & "',catasto='" & ZenvozoUtil.Apo2(catasto) & "' WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            'Nel vecchio DB non c'era
            cmd.CommandText = "ALTER TABLE fotovolt ADD anno TEXT"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "ALTER TABLE fotovolt ADD catasto TEXT"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE fotovolt SET anno='" & mAnno & "',catasto='" & ZenvozoUtil.Apo2(catasto) & "' WHERE ID=" & ID
            cmd.ExecuteNonQuery()
        End Try

        'Tabella figlia (i pannelli)
        For i As Int32 = 1 To pannelli.Count
            pannelli(i - 1).Salva(cnn, ID, i)
        Next
    End Sub
    ''' <summary>
    ''' Reads the first row with this ID. A field that can't be read leaves the current value in
    ''' place. The panels then load themselves by ordinal, and Calcola runs at the end so the totals
    ''' reflect them.
    ''' </summary>
    Public Sub Apri(ByRef cnn As SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand("Select * FROM fotovolt WHERE ID=" & ID, cnn)
        Dim dr As SQLite.SQLiteDataReader
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception
            dr = Nothing
        End Try
        If Not dr Is Nothing Then
            If dr.HasRows Then
                dr.Read()
                Try
                    descr = dr("descr").ToString()
                Catch ex As Exception
                    ' Reached when the descr column can't be read. The ID is then also assigned to
                    ' every heating, cooling and hot-water plant of the building, and to its
                    ' ventilation, lighting and transport plants.
                    descr = "Impianto fotovoltaico " & ID
                    'Assegna l'ID anche agli impianti...
                    For Each imp As ClsImpianto In modLeto.Prog.edif.impRisc
                        imp.IDimpFV = ID
                    Next
                    For Each imp As ClsImpianto In modLeto.Prog.edif.impRaffr
                        imp.IDimpFV = ID
                    Next
                    For Each imp As ClsImpianto In modLeto.Prog.edif.impAcs
                        imp.IDimpFV = ID
                    Next
                    modLeto.Prog.edif.impVent.IDimpFV = ID
                    modLeto.Prog.edif.impIll.IDimpFV = ID
                    modLeto.Prog.edif.impTrasp.IDimpFV = ID
                End Try
                Try
                    ' Assigned to the field, bypassing the S setter, so mWpwLim is not recomputed
                    ' on load.
                    mS = dr("S")
                Catch ex As Exception
                End Try
                Try
                    mQuotaAltriUsi = dr("QuotaAltriUsi")
                Catch ex As Exception
                End Try
                Try
                    ' Assigned to the field, bypassing the Anno setter's normalisation. The value
                    ' from the TEXT column is converted implicitly.
                    mAnno = dr("anno")
                Catch ex As Exception
                End Try
                Try
                    catasto = dr("catasto").ToString()
                Catch ex As Exception
                End Try
            End If
            dr.Close()
        End If
        'Tabella figlia
        cmd.CommandText = "Select * FROM fotovoltPann WHERE ID=" & ID & " ORDER BY nr"
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception
            dr = Nothing
        End Try
        If Not dr Is Nothing Then
            Dim i% = 0
            ' The reader only counts the child rows. Each panel is loaded by ClsPannelloFV.Apri
            ' from ID and ordinal i, which matches the number Salva used.
            Do While dr.Read
                i += 1
                Dim pa As New ClsPannelloFV
                pa.Apri(cnn, ID, i)
                pannelli.Add(pa)
            Loop
            dr.Close()
        End If

        Calcola()
    End Sub
    ''' <summary>
    ''' Same flow as the SQLite overload, including assigning the ID to the building's plants when
    ''' descr can't be read.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDb.OleDbCommand("Select * FROM fotovolt WHERE ID=" & ID, cnn)
        Dim dr As OleDb.OleDbDataReader
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception
            dr = Nothing
        End Try
        If Not dr Is Nothing Then
            If dr.HasRows Then
                dr.Read()
                Try
                    descr = dr("descr").ToString()
                Catch ex As Exception
                    descr = "Impianto fotovoltaico " & ID

                    'Assegna l'ID anche agli impianti...
                    For Each imp As ClsImpianto In modLeto.Prog.edif.impRisc
                        imp.IDimpFV = ID
                    Next
                    For Each imp As ClsImpianto In modLeto.Prog.edif.impRaffr
                        imp.IDimpFV = ID
                    Next
                    For Each imp As ClsImpianto In modLeto.Prog.edif.impAcs
                        imp.IDimpFV = ID
                    Next
                    modLeto.Prog.edif.impVent.IDimpFV = ID
                    modLeto.Prog.edif.impIll.IDimpFV = ID
                    modLeto.Prog.edif.impTrasp.IDimpFV = ID

                End Try
                Try
                    mS = dr("S")
                Catch ex As Exception
                End Try
                Try
                    mQuotaAltriUsi = dr("QuotaAltriUsi")
                Catch ex As Exception
                End Try
                Try
                    mAnno = dr("anno")
                Catch ex As Exception
                End Try
                Try
                    catasto = dr("catasto").ToString()
                Catch ex As Exception
                End Try
            End If
            dr.Close()
        End If
        'Tabella figlia
        cmd.CommandText = "Select * FROM fotovoltPann WHERE ID=" & ID & " ORDER BY nr"
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception
            dr = Nothing
        End Try
        If Not dr Is Nothing Then
            Dim i% = 0
            Do While dr.Read
                i += 1
                Dim pa As New ClsPannelloFV
                pa.Apri(cnn, ID, i)
                pannelli.Add(pa)
            Loop
            dr.Close()
        End If
        Calcola()
    End Sub
    ''' <summary>
    ''' Reads from a reader the caller has already positioned on a row. It loads no panels, does not
    ''' call Calcola, and its default description carries no ID.
    ''' </summary>
    Public Sub Apri(ByRef dr As OleDb.OleDbDataReader)
        Try
            descr = dr("descr").ToString()
        Catch ex As Exception
            descr = "Impianto fotovoltaico"
        End Try
        Try
            mS = dr("S")
        Catch ex As Exception
        End Try
        Try
            mQuotaAltriUsi = dr("QuotaAltriUsi")
        Catch ex As Exception
        End Try
        Try
            mAnno = dr("anno")
        Catch ex As Exception
        End Try
        Try
            catasto = dr("catasto").ToString()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Resets and then sums over all panels. Area and peak are not scaled, but output is scaled by
    ''' (1 - quota). For example, panels giving 100 and 50 in month 1 with quota 0.2 make mEelPv(1)
    ''' = 150 × 0.8 = 120. Any values set earlier through the Wpv, EelPv or EelPvTot setters are
    ''' overwritten.
    ''' </summary>
    Public Sub Calcola()
        For i As Integer = 1 To 12
            mEelPv(i) = 0
        Next
        mEelPvTot = 0
        mArea = 0
        mWpv = 0
        For Each p As ClsPannelloFV In pannelli
            mArea += p.Area
            mWpv += p.Wpv
            For i As Integer = 1 To 12
                ' p(i) is the panel's default indexed property for month i.
                mEelPv(i) += p(i) * (1 - mQuotaAltriUsi)
            Next
            mEelPvTot += p.EelPvTot * (1 - mQuotaAltriUsi)
        Next
    End Sub
    Public Property QuotaAltriUsi As Double
        Get
            QuotaAltriUsi = mQuotaAltriUsi
        End Get
        Set(ByVal value As Double)
            mQuotaAltriUsi = value
            ' Recalculates at once, so the totals always match the current quota.
            Calcola()
        End Set
    End Property
    Public Property S As Double
        Get
            S = mS
        End Get
        Set(ByVal value As Double)
            mS = value
            For i As Byte = 0 To 2
                ' Each limit is S divided by the program's Kfv coefficient for index i and the
                ' building's TipoValA, so S = 100 with Kfv = 50 gives 2. Both modLeto.Prog and its
                ' edif must exist here. A zero coefficient yields Infinity, since this is Double
                ' division.
                mWpwLim(i) = mS / modLeto.Prog.Kfv(i, modLeto.Prog.edif.TipoValA)
            Next
        End Set
    End Property
    ''' <summary>
    ''' As the default property, obj(i) returns limit i. Only 0 to 2 are valid; other indexes throw
    ''' IndexOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property WpvLim(ByVal Index As Integer) As Double
        Get
            Return mWpwLim(Index)
        End Get
    End Property
    Public Property Wpv() As Double
        Get
            Wpv = mWpv
        End Get
        Set(ByVal value As Double)
            ' The next Calcola overwrites this value.
            mWpv = value
        End Set
    End Property
    Public ReadOnly Property Area() As Double
        Get
            Area = mArea
        End Get
    End Property
    ''' <summary>
    ''' The index is used as given, with months at 1 to 12 and 0 also accepted.
    ''' </summary>
    Public Property EelPv(ByVal Index As Integer) As Double
        Get
            Return mEelPv(Index)
        End Get
        Set(ByVal value As Double)
            ' Like the Wpv setter, a stored value lasts only until the next Calcola.
            mEelPv(Index) = value
        End Set
    End Property
    Public Property EelPvTot() As Double
        Get
            EelPvTot = mEelPvTot
        End Get
        Set(ByVal value As Double)
            mEelPvTot = value
        End Set
    End Property
    ''' <summary>
    ''' The setter normalises the year. 0 becomes the current year. Values below 100 become 2000 +
    ''' value, minus 100 if that is later than the current year, so 05 gives 2005, or 1905 when 2005
    ''' lies in the future. The result is then clamped to 1000–2100, so 500 becomes 1000 and -5
    ''' becomes 1995.
    ''' </summary>
    Public Property Anno As Integer
        Get
            Return mAnno
        End Get
        Set(value As Integer)
            mAnno = value
            If mAnno = 0 Then
                mAnno = Now.Year
            End If
            If mAnno < 100 Then
                mAnno += 2000
                If mAnno > Now.Year Then
                    mAnno -= 100
                End If
            End If
            If mAnno < 1000 Then mAnno = 1000
            If mAnno > 2100 Then mAnno = 2100
        End Set
    End Property
    ''' <summary>
    ''' For each month, sums p(i) × panel area × etaRif × (1 - quota). A panel of area 10 with p(1)
    ''' = 20 and quota 0 adds 20 × 10 × 0.1 = 20. Neither Calcola nor Apri calls this, so callers
    ''' must run it themselves.
    ''' </summary>
    Public Sub CalcolaRif()
        For i As Integer = 1 To 12
            EelPvRif(i) = 0
            For Each p As ClsPannelloFV In pannelli
                EelPvRif(i) += p(i) * p.Area * etaRif * (1 - mQuotaAltriUsi)
            Next
        Next
    End Sub
    ''' <summary>
    ''' The year comes from the current building when one exists, otherwise the current year. It is
    ''' assigned to the field directly, without the Anno setter's normalisation.
    ''' </summary>
    Public Sub New()
        If modLeto.Prog IsNot Nothing AndAlso modLeto.Prog.edif IsNot Nothing Then
            mAnno = modLeto.Prog.edif.Anno
        End If
        If mAnno = 0 Then
            mAnno = Now.Year
        End If
    End Sub

End Class
