Imports System.Data.SQLite
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports ClosedXML.Excel

''' <summary>
''' Represents one thermal bridge: its linear loss Psi, its length split over nine shading entries,
''' its category and its insulation position, from which it derives an effective length, a loss Ht
''' and a limit Psi. Psi and length are read lazily, since the getters raise GetPsi or GetLunghTot
''' so a host can fill them, and setters raise SetUcalc when a value really changes. LoadDgv binds
''' the library table to a grid and Importa turns its checked rows into new instances. Apri reads
''' from whatever columns a reader offers, and the Salva overloads write rows, adding any missing
''' column and then repeating the write.
''' </summary>
Public Class ClsGiunto : Inherits ClsInvolucro : Implements ClsInvolucro.IPon, ClsInvolucro.IOmbra
    Private mCat As String = ""
    ''' <summary>
    ''' Minus one means no insulation position, and the BposIsoDescr getter then returns an empty
    ''' string.
    ''' </summary>
    Private mBposIso As Integer = -1
    ''' <summary>
    ''' The order here fixes what each BposIso value means, and BposIso is also the first index into
    ''' Prog.PsiLim.
    ''' </summary>
    Private ReadOnly mBposIsoDescr As New List(Of String) From {"sul lato esterno", "sul lato interno", "in intercapedine"}
    ''' <summary>
    ''' Selects the table for Apri: 0 reads ponti keyed by IDpar, any other value reads finGiunti
    ''' keyed by ID, and both filter on this value as tipo.
    ''' </summary>
    Public mTipo As Byte
    Private mLunghTot As Double
    Private mPsi As Double
    Private mBMiglio As Boolean
    Private mColore As Color = Color.Black
    Public Event GetLunghTot()
    Public Event GetPsi()
    Public Event SetUcalc()
    ''' <summary>
    ''' Nine shading entries, indices 0 to 8; entry 0 holds the base length and percentage exposed
    ''' by Lungh0 and Perc0.
    ''' </summary>
    Private mOmbre(8) As ClsOmbra

    Public Overridable Property Ombre As ClsOmbra() Implements ClsInvolucro.IOmbra.Ombre
        Get
            Return mOmbre
        End Get
        Set(value As ClsOmbra())
            mOmbre = value
        End Set
    End Property

    ''' <summary>
    ''' Shading entries are built only when a project with a climate is loaded; otherwise the nine
    ''' slots stay Nothing.
    ''' </summary>
    Public Sub New()
        If ZenvozoIO.Prog Is Nothing OrElse ZenvozoIO.Prog.Clima Is Nothing Then Exit Sub
        Ombre = (From j In Enumerable.Range(0, 9) Select New ClsOmbra(j, 2)).ToArray
    End Sub
    Protected Overrides Function CreaCopia() As ClsInvolucro
        ' Cat and BposIso go through their setters so PsiLim is notified, while Psi and length are
        ' copied into the fields so SetUcalc is not raised on the copy.
        Dim gi As New ClsGiunto With {.Descr = mDescr, .mBMiglio = mBMiglio, .Cat = Cat, .BposIso = BposIso, .mPsi = mPsi}
        ' Replaces the shading entries the new instance built in its constructor with clones, so
        ' the copy shares no ClsOmbra with the source.
        For jj = 0 To 8 : gi.Ombre(jj) = Ombre(jj).Clone : Next
        gi.mLunghTot = mLunghTot
        gi.mColore = mColore
        Return gi
    End Function

    Public Function Clone() As ClsGiunto
        Return CType(CreaCopia(), ClsGiunto)
    End Function

    Public Overrides Sub LoadDgv(cmd As IDbCommand, grdImp As System.Windows.Forms.DataGridView)
        Dim tb As New DataTable
        cmd.CommandText = "SELECT * FROM ponti ORDER BY 1"
        tb.Load(cmd.ExecuteReader)
        ' catDescr and catTipoPsi are filled per row from categoriePonti, and chk defaults to
        ' False so Importa only sees rows the user ticked.
        tb.Columns.Add("catDescr", GetType(String))
        tb.Columns.Add("catTipoPsi", GetType(Double))
        Dim dcChk As New DataColumn("chk", GetType(Boolean))
        dcChk.DefaultValue = False
        tb.Columns.Add(dcChk)
        For Each rw As DataRow In tb.Rows
            Dim Cat As String = rw("cat").ToString
            rw("catDescr") = ZenvozoStringhe.categoriePonti(Cat).Item1
            rw("catTipoPsi") = ZenvozoStringhe.categoriePonti(Cat).Item2
        Next
        Try
            ' The False call here is paired with the True call in Finally, so the grid is restored
            ' even if binding throws.
            ZenvozoForm.SendMessage(grdImp.Handle, 11, False, 0)
            grdImp.SuspendLayout()
            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            ' The first five grid columns must already exist, since they are bound by position: 0
            ' checkbox, 1 description, 2 category, 3 and 4 the two Psi values.
            grdImp.AutoGenerateColumns = False
            grdImp.Columns.Item(0).DataPropertyName = "chk"
            grdImp.Columns.Item(1).DataPropertyName = "descr"
            grdImp.Columns.Item(2).DataPropertyName = "catDescr"
            grdImp.Columns.Item(3).DataPropertyName = "PsiInt"
            grdImp.Columns.Item(4).DataPropertyName = "PsiEst"
            grdImp.Columns.Item(2).Visible = True
            grdImp.Columns.Item(3).Visible = True
            grdImp.Columns.Item(4).Visible = True
            grdImp.Columns(3).HeaderCell.Value = $"Ψ_i{vbCrLf}[W/mK]"
            grdImp.Columns(4).HeaderCell.Value = $"Ψ_e{vbCrLf}[W/mK]"
            grdImp.Columns(3).DefaultCellStyle.Format = "F3"
            grdImp.Columns(4).DefaultCellStyle.Format = "F3"
            ' For one product name, rows whose category has a catTipoPsi of 0 are hidden through
            ' the view, which leaves the underlying table intact.
            If My.Application.Info.ProductName = "Pan" Then tb.DefaultView.RowFilter = "catTipoPsi<>0"
            grdImp.DataSource = tb
        Finally
            grdImp.ResumeLayout()
            ZenvozoForm.SendMessage(grdImp.Handle, 11, True, 0)
            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            grdImp.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
            grdImp.Refresh()
            grdImp.CurrentCell = Nothing
        End Try
    End Sub

    Public Overrides Function Importa(grdImp As DataGridView) As IEnumerable(Of ClsInvolucro)
        Dim lst = New ObjectModel.ObservableCollection(Of ClsInvolucro)
        Dim tb = DirectCast(grdImp.DataSource, DataTable)
        For Each rw As DataRow In tb.Rows
            If Convert.ToBoolean(rw("chk")) Then
                ' The grid Tag picks the source value: Tag 1 takes PsiInt, anything else takes
                ' PsiEst.
                Dim gi As New ClsGiunto With {.Descr = rw("descr").ToString, .Cat = rw("cat").ToString, .Psi = If(CByte(grdImp.Tag) = 1, CDbl(rw("PsiInt")), CDbl(rw("PsiEst")))}
                If tb.Columns.Contains("bPosIso") Then
                    gi.BposIso = CInt(rw("bPosIso"))
                    ' A stored 255 is turned into -1, the no-position value, so it cannot be used
                    ' as an index into the description list.
                    If gi.BposIso = 255 Then gi.BposIso = -1
                End If
                lst.Add(gi)
            End If
        Next
        Return lst
    End Function

    Public Property Tipo As String
        Get
            If String.IsNullOrEmpty(Cat) Then Return ""
            ' A negative category code is swapped for the category whose code is its positive
            ' counterpart; for example -3 becomes the key with code 3. This getter therefore
            ' rewrites Cat, and First throws if no such key exists.
            If ZenvozoStringhe.categoriePonti(Cat).Item2 < 0 Then
                Cat = (From x In ZenvozoStringhe.categoriePonti.ToList Where x.Value.Item2 = -ZenvozoStringhe.categoriePonti(Cat).Item2).First.Key
            End If
            Return $"{Cat} - {ZenvozoStringhe.categoriePonti(Cat).Item1}"
        End Get
        Set(value As String)
            ' Keeps only the text before the first hyphen, so "X - description" sets Cat to "X"; a
            ' value with no hyphen is used whole.
            Cat = value.Split("-"c)(0).Trim
        End Set
    End Property

    Public Property Cat As String
        Get
            Return mCat
        End Get
        Set(value As String)
            ' The equality check stops PsiLim notifications when the value is unchanged, which
            ' also covers the reassignment made inside the Tipo getter.
            If mCat = value Then Exit Property
            mCat = value
            OnPropertyChanged("PsiLim")
        End Set
    End Property

    Public Property BposIsoDescr As String
        Get
            ' Returns empty both for no position and for categories whose code is 0, the same case
            ' in which PsiLim is Nothing.
            If BposIso = -1 OrElse ZenvozoStringhe.categoriePonti(Cat).Item2 = 0 Then Return ""
            Return mBposIsoDescr(BposIso)
        End Get
        Set(value As String)
            ' Text not in the list gives IndexOf -1, which clears the position.
            BposIso = mBposIsoDescr.IndexOf(value)
        End Set
    End Property

    Public Property BposIso As Integer
        Get
            Return mBposIso
        End Get
        Set(value As Integer)
            If mBposIso = value Then Exit Property
            mBposIso = value
            OnPropertyChanged("PsiLim")
        End Set
    End Property

    Public ReadOnly Property PsiLim As Double?
        Get
            If String.IsNullOrEmpty(Cat) OrElse ZenvozoStringhe.categoriePonti(Cat).Item2 = 0 OrElse BposIso < 0 Then Return Nothing
            ' The row is the absolute category code minus one, and the column is the climate-zone
            ' letter minus "A"; for example, code -2 in zone "C" reads row 1, column 2. A zone
            ' letter below "A" returns 0 without reading the table.
            Return If(Asc(ZenvozoIO.Prog.Clima.ZC) - 65 < 0, 0, ZenvozoIO.Prog.PsiLim(BposIso)(Math.Abs(ZenvozoStringhe.categoriePonti(Cat).Item2) - 1, Asc(ZenvozoIO.Prog.Clima.ZC) - 65))
        End Get
    End Property

    Public Property Colore() As Color
        Get
            ' A colour left at black is shown as red once Psi is non-zero; reading Psi here can
            ' raise GetPsi.
            If Psi <> 0 AndAlso (mColore.R = 0 And mColore.G = 0 And mColore.B = 0) Then Return Color.Red
            Return mColore
        End Get
        Set(value As Color)
            mColore = value
        End Set
    End Property

    Public Property Lungh0 As Double
        Get
            Return (Ombre(0).Qta)
        End Get
        Set(value As Double)
            Ombre(0).Qta = value
        End Set
    End Property

    Public Property Perc0 As Double
        Get
            ' Shown as a percentage and stored as a fraction, so entering 80 stores 0.8.
            Return Ombre(0).Perc * 100
        End Get
        Set(value As Double)
            Ombre(0).Perc = value / 100
        End Set
    End Property
    Public Overloads Property Psi() As Double Implements ClsInvolucro.IPon.Psi
        Get
            ' A zero Psi counts as not yet known, so each read raises GetPsi to let a handler set
            ' it through the setter.
            If mPsi = 0 Then RaiseEvent GetPsi()
            Return mPsi
        End Get
        Set(value As Double)
            If mPsi = value Then Exit Property
            mPsi = value
            RaiseEvent SetUcalc()
        End Set
    End Property

    Public Overloads Property L() As Double
        Get
            RaiseEvent GetLunghTot()
            ' Effective length is the sum over the nine entries of length times fraction.
            Dim Lcorr As Double = Enumerable.Range(0, 9).Sum(Function(j) Ombre(j).Qta * Ombre(j).Perc)
            ' The Boolean test becomes 1 or 0, so a positive shading sum replaces the total; for
            ' example Qta 10 with Perc 0.8 gives L = 8, and when all products are 0 the total from
            ' GetLunghTot is returned unchanged.
            Return mLunghTot - 1 * Convert.ToByte(Lcorr > 0) * (mLunghTot - Lcorr)
        End Get
        Set(value As Double)
            If mLunghTot = value Then Exit Property
            mLunghTot = value
            RaiseEvent SetUcalc()
        End Set
    End Property

    Public Overloads ReadOnly Property Ht() As Double Implements ClsInvolucro.IPon.Ht
        Get
            ' For example Psi 0.2 W/mK over L = 8 m gives Ht = 1.6 W/K; both reads can raise their
            ' events.
            Return Psi * L
        End Get
    End Property

    Public ReadOnly Property ColoreZENVOZO() As Color Implements ClsInvolucro.IPon.ColoreZENVOZO
        Get
            Return ZenvozoGraf.colIris
        End Get
    End Property

    Public Property BMiglio() As Boolean Implements ClsInvolucro.IPon.BMiglio
        Get
            Return mBMiglio
        End Get
        Set(value As Boolean)
            If mBMiglio = value Then Exit Property
            mBMiglio = value
            ' Zeroing Psi raises SetUcalc when Psi was set, and makes the next Psi read raise
            ' GetPsi so the value is recomputed for the new state.
            Psi = 0
        End Set
    End Property

    Public Overrides Sub ScriviRiga(grd As DataGridView, rowIndex As Integer, elIndex As Integer, Hmax As Double)
        With grd.Rows(rowIndex)
            .HeaderCell.Value = (elIndex + 1).ToString
            .Cells(0).Value = Descr
            For jj = 0 To 8
                ' Each shading cell shows length times fraction; a zero or negative product is
                ' written as DBNull so the cell stays blank.
                .Cells(1 + jj).Value = If(Ombre(jj).Qta * Ombre(jj).Perc > 0, Ombre(jj).Qta * Ombre(jj).Perc, DBNull.Value)
            Next
            .Cells(10).Value = L
            .Cells(11).Value = Psi
            .Cells(12).Value = GrafH(Hmax)
            grd.CurrentCell = .Cells(0)
        End With
    End Sub

    Public Overrides Sub Apri(cnn As OleDbConnection, ID As Integer)
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader, Tabella As String, chIndice As String
        If mTipo = 0 Then
            Tabella = "ponti"
            chIndice = "IDpar"
        Else
            Tabella = "finGiunti"
            chIndice = "ID"
        End If
        ' ID and mTipo are integers written straight into the SQL text.
        Dim str As String = $"SELECT * FROM {Tabella} WHERE {chIndice}={ID} AND tipo={mTipo}"
        cmd.Connection = cnn
        cmd.CommandText = str
        Try
            ' If the first query fails, it is retried against tables whose key column is named
            ' IDpon or IDfin; a second failure propagates.
            dr = cmd.ExecuteReader
        Catch
            If mTipo = 0 Then
                cmd.CommandText = str.Replace(chIndice, "IDpon")
            Else
                cmd.CommandText = str.Replace("ID", "IDfin")
            End If
            dr = cmd.ExecuteReader
        End Try
        ' With no matching row the object keeps its current values.
        Try
            If dr.HasRows Then
                dr.Read()
                Apri(dr)
            End If
        Finally
            dr.Close()
        End Try
    End Sub

    Public Overrides Sub Apri(cnn As SQLiteConnection, ID As Integer)
        Dim cmd As New SQLiteCommand
        Dim dr As SQLiteDataReader, Tabella As String, chIndice As String
        If mTipo = 0 Then
            Tabella = "ponti"
            chIndice = "IDpar"
        Else
            Tabella = "finGiunti"
            chIndice = "ID"
        End If
        Dim str As String = $"SELECT * FROM {Tabella} WHERE {chIndice}={ID} AND tipo={mTipo}"
        cmd.Connection = cnn
        cmd.CommandText = str
        Try
            dr = cmd.ExecuteReader
        Catch
            If mTipo = 0 Then
                cmd.CommandText = str.Replace(chIndice, "IDpon")
            Else
                cmd.CommandText = str.Replace("ID", "IDfin")
            End If
            dr = cmd.ExecuteReader
        End Try
        Try
            If dr.HasRows Then
                dr.Read()
                Apri(dr)
            End If
        Finally
            dr.Close()
        End Try
    End Sub

    Public Overrides Sub Apri(DR As IDataReader)
        ' Field names are collected first so each column can be treated as optional; only psi must
        ' be present.
        Dim fieldNames As HashSet(Of String) = (From i As Integer In Enumerable.Range(0, DR.FieldCount)
                                                Select DR.GetName(i)).ToHashSet()
        ' The field is set directly because the BMiglio setter would reset Psi.
        If fieldNames.Contains("bMiglio") Then mBMiglio = Convert.ToBoolean(DR("bMiglio"))
        If fieldNames.Contains("descr") Then Descr = DR("descr").ToString
        If fieldNames.Contains("cat") Then Cat = DR("cat").ToString
        If fieldNames.Contains("bPosIso") Then BposIso = CInt(DR("bPosIso"))
        mPsi = CDbl(DR("psi"))
        If fieldNames.Contains("lungh") Then Ombre(0).Qta = CDbl(DR("lungh"))
        If fieldNames.Contains("perc") Then
            Ombre(0).Perc = CDbl(DR("perc"))
        Else
            ' Without a perc column the base length is counted in full.
            Ombre(0).Perc = 1
        End If
        If fieldNames.Contains("R") AndAlso fieldNames.Contains("G") AndAlso fieldNames.Contains("B") Then
            mColore = Color.FromArgb(CByte(DR("R")), CByte(DR("G")), CByte(DR("B")))
        Else
            ' Without stored colour components the colour falls back to black for a zero Psi and
            ' red otherwise, matching the Colore getter.
            mColore = If(mPsi = 0, Color.Black, Color.Red)
        End If
    End Sub

    Public Overloads Sub Salva(cnn As OleDbConnection, IDzona As Integer, IDstrutt As Integer, i As Integer, j As Integer, ti As Byte)
        Dim cmdTmp As New OleDbCommand("", cnn)
        ' cat and descr go through positional parameters, so the order of AddWithValue must match
        ' the order of the two question marks.
        cmdTmp.CommandText = $"INSERT INTO grafPonti (IDzona, IDstrutt, i, j, bTipo, cat, descr) VALUES ({IDzona},{IDstrutt},{i},{j},{ti},?,?)"
        cmdTmp.Parameters.AddWithValue("@cat", If(Cat, ""))
        cmdTmp.Parameters.AddWithValue("@descr", If(Descr, ""))
        With cmdTmp
            Try
                .ExecuteNonQuery()
            Catch
                'commento l'errore per gestire le traslazioni n cui si hanno elementi multipli
                'e comando di inserimento non (ri)eseguirebbe (-> solo il primo elemento traslato sarebbe inserito)
            End Try
            .Parameters.Clear()
            'poi update dei campi
            Dim Perc As Double = 1
            ' The stored perc is the first shading fraction below 1, or 1 if none is; for example
            ' fractions 1, 0.7, 0.5 store 0.7.
            For Jx = 0 To 8
                If Ombre(Jx).Perc < 1 Then
                    Perc = Ombre(Jx).Perc
                    Exit For
                End If
            Next
            .CommandText = $"UPDATE grafPonti SET psi={ZenvozoUtil.VirgPunto(Psi.ToString)}, perc={ZenvozoUtil.VirgPunto(Perc.ToString)} WHERE IDzona={IDzona} AND IDstrutt={IDstrutt} AND i={i} AND j={j} AND bTipo={ti}"
            .ExecuteNonQuery()
            ' Colore may return red instead of the stored black, so the saved colour is the one
            ' that is displayed.
            .CommandText = $"UPDATE grafPonti SET R={Colore.R}, G={Colore.G}, B={Colore.B} WHERE IDzona={IDzona} AND IDstrutt={IDstrutt} AND i={i} AND j={j} AND bTipo={ti}"
            .ExecuteNonQuery()
        End With

    End Sub

    Public Overrides Sub Salva(cnn As OleDb.OleDbConnection, IDzona As Integer, IDstrutt As Integer, IDpon As Integer, IDprog As Integer)
        ' Adds the link row first, then each of the nine shading entries saves itself under the
        ' same IDpon.
        Dim cmd As New OleDbCommand("INSERT INTO ponProg (IDzona, IDstrutt, IDpon, IDprog) VALUES (@IDzona, @IDstrutt, @IDpon, @IDprog)", cnn)
        With cmd.Parameters
            .AddWithValue("@IDzona", IDzona)
            .AddWithValue("@IDstrutt", IDstrutt)
            .AddWithValue("@IDpon", IDpon)
            .AddWithValue("@IDprog", IDprog)
        End With
        cmd.ExecuteNonQuery()
        For jj = 0 To 8
            Ombre(jj).Salva(cnn, IDpon)
        Next
    End Sub

    Public Overloads Sub Salva(cnn As OleDbConnection, ID As Integer, ti As Byte, sTab As String, Optional IDpar As Integer = 0)
        Dim cmdTmp As New OleDbCommand("", cnn)
        With cmdTmp
            If IDpar = 0 Then
                ' The insert writes only the base fields from mPsi and Ombre(0).Qta; the other
                ' columns are set by the updates below so that each can be added to the table when
                ' it is missing.
                .CommandText = $"INSERT INTO {sTab} (ID, tipo, psi, lungh, bMiglio) VALUES ({ID},{ti},{ZenvozoUtil.VirgPunto(mPsi.ToString)},{ZenvozoUtil.VirgPunto(Ombre(0).Qta.ToString)},{mBMiglio})"
            Else
                .CommandText = $"INSERT INTO {sTab} (ID, IDpar, tipo, psi, lungh, bMiglio) VALUES ({ID},{IDpar},{ti},{ZenvozoUtil.VirgPunto(mPsi.ToString)},{ZenvozoUtil.VirgPunto(Ombre(0).Qta.ToString)},{mBMiglio})"
            End If
            Try
                .ExecuteNonQuery()
            Catch
                'commento l'errore per gestire le traslazioni n cui si hanno elementi multipli
                'e comando di inserimento non (ri)eseguirebbe (-> solo il primo elemento traslato sarebbe inserito)
            End Try

            ' For tipo other than 0 only the inserted fields are saved.
            If ti <> 0 Then Exit Sub
            ' A separate command runs ALTER TABLE so that the main command keeps its text and
            ' parameters for the repeated update.
            Dim cmdUpd As New OleDbCommand("", cnn)

            .CommandText = $"UPDATE {sTab} SET descr=? WHERE ID={ID} AND tipo=0"
            If IDpar > 0 Then .CommandText &= $" AND IDpar={IDpar}"
            .Parameters.AddWithValue("@descr", If(Descr, ""))
            .ExecuteNonQuery()
            .Parameters.Clear()

            Try
                .CommandText = $"UPDATE {sTab} SET cat=? WHERE ID={ID} AND tipo=0"
                If IDpar > 0 Then .CommandText &= $" AND IDpar={IDpar}"
                .Parameters.AddWithValue("@cat", If(Cat, ""))
                .ExecuteNonQuery()
            Catch
                ' On failure the column is assumed missing: it is added and the same update runs
                ' again, and an error at this point propagates.
                cmdUpd.CommandText = $"ALTER TABLE {sTab} ADD cat TEXT"
                cmdUpd.ExecuteNonQuery()
                .ExecuteNonQuery()
            End Try
            .Parameters.Clear()
            Try
                .CommandText = $"UPDATE {sTab} SET perc={ZenvozoUtil.VirgPunto(Ombre(0).Perc.ToString)} WHERE ID={ID} AND tipo=0"
                If IDpar > 0 Then .CommandText &= $" AND IDpar={IDpar}"
                .ExecuteNonQuery()
            Catch
                cmdUpd.CommandText = $"ALTER TABLE {sTab} ADD perc DOUBLE DEFAULT 1"
                cmdUpd.ExecuteNonQuery()
                .ExecuteNonQuery()
            End Try
            Try
                .CommandText = $"UPDATE {sTab} SET bPosIso='{BposIso}' WHERE ID={ID} AND tipo=0"
                If IDpar > 0 Then .CommandText &= $" AND IDpar={IDpar}"
                .ExecuteNonQuery()
            Catch
                cmdUpd.CommandText = $"ALTER TABLE {sTab} ADD bPosIso INTEGER DEFAULT 0"
                cmdUpd.ExecuteNonQuery()
                .ExecuteNonQuery()
            End Try
            Try
                .CommandText = $"UPDATE {sTab} SET R={Colore.R}, G={Colore.G}, B={Colore.B} WHERE ID={ID} AND tipo=0"
                If IDpar > 0 Then .CommandText &= $" AND IDpar={IDpar}"
                .ExecuteNonQuery()
            Catch
                ' The three colour columns are added together, because a single update sets all
                ' three.
                cmdUpd.CommandText = $"ALTER TABLE {sTab} ADD R BYTE DEFAULT 0"
                cmdUpd.ExecuteNonQuery()
                cmdUpd.CommandText = $"ALTER TABLE {sTab} ADD G BYTE DEFAULT 0"
                cmdUpd.ExecuteNonQuery()
                cmdUpd.CommandText = $"ALTER TABLE {sTab} ADD B BYTE DEFAULT 0"
                cmdUpd.ExecuteNonQuery()
                .ExecuteNonQuery()
            End Try

        End With
    End Sub

    Public Overloads Sub Salva(cnn As SQLiteConnection, ID As Integer, ti As Byte, sTab As String)
        Dim cmdTmp As New SQLiteCommand("", cnn), strField As String
        ' Unlike the OleDb overload, this writes the Psi and L properties, so the values may come
        ' from the events and L already includes shading.
        cmdTmp.CommandText = $"INSERT INTO {sTab} (ID,tipo,psi,lungh,bMiglio) VALUES ({ID},{ti},{ZenvozoUtil.VirgPunto(Psi.ToString)},{ZenvozoUtil.VirgPunto(L.ToString)},{BMiglio})"
        With cmdTmp
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
                ' The failure is matched by its message text: a missing table is created, while
                ' any other error triggers an attempt to rename IDpon or IDfin to ID and repeat
                ' the insert, ignoring a further failure.
                If ex.Message Like "*no such table*" Then
                    CreaTabella(cnn, sTab)
                    .ExecuteNonQuery()
                Else
                    Try
                        If ti = 0 Then
                            strField = $"ALTER TABLE {sTab} RENAME COLUMN IDpon TO ID"
                        Else
                            strField = $"ALTER TABLE {sTab} RENAME COLUMN IDfin TO ID"
                        End If
                        Call New SQLiteCommand(strField, cnn).ExecuteNonQuery()
                        .ExecuteNonQuery()
                    Catch
                    End Try
                End If
            End Try
            ' As in the OleDb overload, only tipo 0 rows get the descriptive fields.
            If ti <> 0 Then Exit Sub
            .CommandText = $"UPDATE {sTab} SET descr=@descr WHERE ID={ID} AND tipo=0"
            .Parameters.AddWithValue("@descr", If(Descr, ""))
            .ExecuteNonQuery()
            .Parameters.Clear()
            Try
                .CommandText = $"UPDATE {sTab} SET cat=@cat WHERE ID={ID} AND tipo=0"
                .Parameters.AddWithValue("@cat", If(Cat, ""))
                .ExecuteNonQuery()
            Catch
                ' Parameters are cleared before the ALTER, which takes none, and then added again
                ' for the repeated update.
                .Parameters.Clear()
                .CommandText = $"ALTER TABLE {sTab} ADD cat TEXT"
                .ExecuteNonQuery()
                .CommandText = $"UPDATE {sTab} SET cat=@cat WHERE ID={ID} AND tipo=0"
                .Parameters.AddWithValue("@cat", If(Cat, ""))
                .ExecuteNonQuery()
            End Try
            .Parameters.Clear()
            Try
                .CommandText = $"UPDATE {sTab} SET bPosIso='{BposIso}' WHERE ID={ID} AND tipo=0"
                .ExecuteNonQuery()
            Catch
                .CommandText = $"ALTER TABLE {sTab} ADD bPosIso INTEGER DEFAULT 0"
                .ExecuteNonQuery()
                .CommandText = $"UPDATE {sTab} SET bPosIso='{BposIso}' WHERE ID={ID} AND tipo=0"
                .ExecuteNonQuery()
            End Try
        End With
    End Sub

    Public Sub Elimina(cnn As SQLiteConnection, ID As Integer, ti As Byte)
        Dim strCmd As String, strField As String, Tabella As String
        If ti = 0 Then
            Tabella = "ponti"
            ' For tipo 0 every row with this ID is deleted whatever its tipo; other tipo values
            ' delete only matching rows.
            strCmd = $"DELETE FROM {Tabella} WHERE ID={ID}"
        Else
            Tabella = "finGiunti"
            strCmd = $"DELETE FROM {Tabella} WHERE ID={ID} AND tipo={ti}"
        End If
        Dim cmd As New SQLiteCommand(strCmd, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Uses the same recovery as Salva: a missing table is created, and for other errors
            ' the key column is renamed and the delete repeated.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn, Tabella)
            Else
                Try
                    If ti = 0 Then
                        strField = $"ALTER TABLE {Tabella} RENAME COLUMN IDpon TO ID"
                    Else
                        strField = $"ALTER TABLE {Tabella} RENAME COLUMN IDfin TO ID"
                    End If
                    Call New SQLiteCommand(strField, cnn).ExecuteNonQuery()
                    cmd.ExecuteNonQuery()
                Catch
                End Try
            End If
        End Try
    End Sub

    Public Overrides Sub CreaTabella(cnn As SQLiteConnection, Optional tabella As String = "")
        Dim str As String = $"CREATE TABLE {tabella} (ID INTEGER DEFAULT 0,"
        ' Only ponti gets a descr column; every other column has a default, so partial inserts
        ' leave no nulls apart from descr and cat.
        If tabella = "ponti" Then str &= "descr TEXT,"
        str &= $"tipo BYTE DEFAULT 0,
        cat TEXT,
        bPosIso INTEGER DEFAULT 0,
        psi DOUBLE DEFAULT 0,
        lungh DOUBLE DEFAULT 0,
        perc DOUBLE DEFAULT 1,
        bMiglio BYTE DEFAULT 0,
        R byte DEFAULT 0,
        G byte DEFAULT 0,
        B byte DEFAULT 0)"
        Call New SQLiteCommand(str, cnn).ExecuteNonQuery()
    End Sub
End Class
