' Models one linear junction entry with its Ψ value, category, insulation position, colour and
' lengths, and moves it between a picker grid, OleDb databases and SQLite databases. LoadDgv fills
' a grid from the ponti table, and Importa turns its checked rows into new instances. The Apri
' overloads read a single row and then delegate to Apri(IDataReader), while ApriOrient fills
' per-orientation lengths and shares. The Salva overloads and SalvaOrient write the same state
' back, adding missing columns or tables on failure. Psi and LunghTot raise events so that
' handlers outside the class can supply or react to values.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SQLite

Public Class ClsGiunto
    Inherits ClsInvolucro


    ''' <summary>
    ''' Raised at the start of every LunghTot read, before the weighted sum of mLungh and mPerc is
    ''' taken.
    ''' </summary>
    Public Event GetLunghTot()
    ''' <summary>
    ''' Raised when Psi is read while the stored value is 0. A handler can assign Psi before the
    ''' getter returns mPsi.
    ''' </summary>
    Public Event GetPsi()
    ''' <summary>
    ''' Raised whenever the Psi or LunghTot setters actually change the stored value.
    ''' </summary>
    Public Event SetUcalc()


    ''' <summary>
    ''' Every orientation share starts at 1, so each length counts in full until a share is loaded
    ''' or set.
    ''' </summary>
    Sub New()
        For i As Integer = 0 To 8
            mPerc(i) = 1
        Next
    End Sub

    ''' <summary>
    ''' Builds a new instance field by field. Cat and BposIso go through their setters, while Psi,
    ''' lengths, shares, total and colour are copied into the backing fields so that no events are
    ''' raised.
    ''' </summary>
    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim obj As New ClsGiunto
        With obj
            .Descr = Me.mDescr
            .mBMiglio = Me.mBMiglio
            .Cat = Me.Cat
            .BposIso = Me.BposIso
            .mPsi = Me.mPsi
            For i As Integer = 0 To 8
                .mLungh(i) = Me.mLungh(i)
                .mPerc(i) = Me.mPerc(i)
            Next
            .mLunghTot = Me.mLunghTot
            .mColore = Me.mColore
        End With
        Return obj
    End Function
    ''' <summary>
    ''' Typed wrapper over CreaCopia that returns a ClsGiunto instead of the base type.
    ''' </summary>
    Overloads Function Clone() As ClsGiunto
        Return CreaCopia()
    End Function

    ''' <summary>
    ''' Loads every ponti row and adds three helper columns: category description, category Psi type
    ''' and an unchecked "chk" flag. Grid columns 0 to 4 must already exist, because they are bound
    ''' by index.
    ''' </summary>
    Public Overrides Sub LoadDgv(cmd As IDbCommand, ByRef grdImp As DataGridView)
        Dim dt As New DataTable

        cmd.CommandText = "SELECT * FROM ponti ORDER BY 1"
        dt.Load(cmd.ExecuteReader)
        dt.Columns.Add("catDescr", GetType(String))
        dt.Columns.Add("catTipoPsi", GetType(Double))
        dt.Columns.Add(New DataColumn("chk", GetType(Boolean)) With {.DefaultValue = False})

        ' Each row's "cat" value must be a key of categoriePonti, since both the description and
        ' the Psi type are looked up by it.
        For Each r As DataRow In dt.Rows
            Dim sCat As String = r("cat").ToString
            r("catDescr") = categoriePonti(sCat).Item1
            r("catTipoPsi") = categoriePonti(sCat).Item2
        Next

        Try
            ' Paired with the identical call in Finally that passes 1 instead of 0, so the binding
            ' work sits between the two calls.
            ZenvozoForm.SendMessage(grdImp.Handle, 11, 0&, 0&)
            grdImp.SuspendLayout()
            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            grdImp.AutoGenerateColumns = False
            grdImp.Columns(0).DataPropertyName = "chk"
            grdImp.Columns(1).DataPropertyName = "descr"
            grdImp.Columns(2).DataPropertyName = "catDescr"
            grdImp.Columns(3).DataPropertyName = "PsiInt"
            grdImp.Columns(4).DataPropertyName = "PsiEst"
            grdImp.Columns(2).Visible = True
            grdImp.Columns(3).Visible = True
            grdImp.Columns(4).Visible = True
            grdImp.Columns(3).HeaderCell.Value = "Ψi" & vbCrLf & "[W/mK]"
            grdImp.Columns(4).HeaderCell.Value = "Ψe" & vbCrLf & "[W/mK]"
            grdImp.Columns(3).DefaultCellStyle.Format = "F3"
            grdImp.Columns(4).DefaultCellStyle.Format = "F3"

            'nasconde le tipologie non valide
            If My.Application.Info.ProductName = "Pan" Then
                dt.DefaultView.RowFilter = "catTipoPsi<>0"
            End If

            grdImp.DataSource = dt

        Finally
            grdImp.ResumeLayout()
            ZenvozoForm.SendMessage(grdImp.Handle, 11, 1&, 0&)
            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            If grdImp.Rows.Count > 0 Then grdImp.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders) ' Mono throws on an empty grid
            grdImp.Refresh()
            grdImp.CurrentCell = Nothing
        End Try


    End Sub

    ''' <summary>
    ''' Walks dt.Rows and not the filtered view, so rows hidden in LoadDgv are also seen. They are
    ''' only imported if their chk value is True.
    ''' </summary>
    Public Overrides Function Importa(ByRef grdImp As DataGridView) As IEnumerable(Of ClsInvolucro)
        Dim lst As New ObservableCollection(Of ClsInvolucro)
        Dim dt As DataTable = grdImp.DataSource

        For Each row As DataRow In dt.Rows
            If Convert.ToBoolean(row("chk")) Then
                ' The grid's Tag chooses the Ψ column: Tag 1 takes PsiInt and any other value
                ' takes PsiEst. Setting Psi here raises SetUcalc on the new object.
                Dim g As New ClsGiunto With {.Descr = row("descr").ToString,
                                             .Cat = row("cat").ToString,
                                             .Psi = If(CByte(grdImp.Tag) = 1,
                                                       CDbl(row("PsiInt")),
                                                       CDbl(row("PsiEst")))
                                             }
                If dt.Columns.Contains("bPosIso") Then
                    g.BposIso = CInt(row("bPosIso"))
                    ' A stored 255 is mapped to -1, the "no position" value that BposIsoDescr
                    ' shows as empty and that makes PsiLim return Nothing.
                    If g.BposIso = 255 Then g.BposIso = -1
                End If

                lst.Add(g)
            End If
        Next
        Return lst

    End Function


#Region "Proprietà"

    ''' <summary>
    ''' Shows "key - description" for the current category. A category whose Psi type is negative is
    ''' first replaced by the key whose type is the positive counterpart, so reading Tipo can change
    ''' Cat and raise a PsiLim change.
    ''' </summary>
    Public Property Tipo() As String
        Get
            If String.IsNullOrEmpty(Cat) Then
                Return ""
            Else
                ' Example: if Cat has type -3, Cat becomes the first key with type 3. First throws
                ' when no such key exists.
                If categoriePonti(Cat).Item2 < 0 Then _
                    Cat = (categoriePonti.ToList.Where(
                        Function(x) x.Value.Item2 = -categoriePonti(Cat).Item2)).First.Key

                Return String.Format("{0} - {1}",
                                     Cat,
                                     categoriePonti(Cat).Item1)
            End If
        End Get
        Set(ByVal value As String)
            ' Keeps only the text before the first "-", trimmed, so "C1 - anything" sets Cat to
            ' "C1". Text without a dash is used whole.
            Cat = value.Split("-")(0).Trim
        End Set
    End Property

    Public Property Cat() As String
        Get
            Return mCat
        End Get
        Set(ByVal Value As String)
            ' The early exit means PsiLim change notifications fire only for real changes, and the
            ' same holds for BposIso.
            If mCat = Value Then Exit Property
            mCat = Value
            OnPropertyChanged("PsiLim")
        End Set
    End Property
    Private mCat As String = ""

    ''' <summary>
    ''' Maps BposIso to one of three labels. An unknown label in the setter makes IndexOf return -1,
    ''' which the getter shows as an empty string.
    ''' </summary>
    Public Property BposIsoDescr() As String
        Get
            If BposIso = -1 Then
                Return ""
            Else
                Return mBposIsoDescr(BposIso)
            End If
        End Get
        Set(ByVal Value As String)
            BposIso = mBposIsoDescr.IndexOf(Value)
        End Set
    End Property

    Public Property BposIso() As Integer
        Get
            Return mBposIso
        End Get
        Set(ByVal Value As Integer)
            If mBposIso = Value Then Exit Property
            mBposIso = Value
            OnPropertyChanged("PsiLim")
        End Set
    End Property
    Private mBposIso As Integer = -1

    ''' <summary>
    ''' Order matters: positions 0, 1 and 2 are the BposIso values and also pick the table in
    ''' Prog.PsiLim.
    ''' </summary>
    Private ReadOnly mBposIsoDescr As New List(Of String) _
        From {"sul lato esterno",
              "sul lato interno",
              "in intercapedine"}

    ''' <summary>
    ''' Returns Nothing when the category is empty, has Psi type 0, or no insulation position is
    ''' set. Otherwise it indexes Prog.PsiLim(BposIso) by category row and climate-zone column.
    ''' </summary>
    Public ReadOnly Property PsiLim() As Double?
        Get
            If String.IsNullOrEmpty(Cat) OrElse
                categoriePonti(Cat).Item2 = 0 OrElse
                BposIso < 0 Then _
            Return Nothing
            ' The climate zone letter becomes a column through its character code minus 65 ('A'),
            ' so "A" gives 0 and "C" gives 2. Anything below 'A' gives a limit of 0.
            If (Asc(Prog.Clima.ZC) - 65) < 0 Then Return 0
            ' The row is |type| - 1, so types 2 and -2 both read row 1.
            Return Prog.PsiLim(BposIso)(Math.Abs(categoriePonti(Cat).Item2) - 1, Asc(Prog.Clima.ZC) - 65)
        End Get
    End Property

    Public Property Colore As Color
        Get
            ' A nonzero Ψ with a stored black colour is reported as red. Reading Psi here can
            ' raise GetPsi.
            If Psi <> 0 AndAlso (mColore.R = 0 And mColore.G = 0 And mColore.B = 0) Then
                Return Color.Red
            Else
                Return mColore
            End If
        End Get
        Set(ByVal value As Color)
            mColore = value
        End Set
    End Property
    Private mColore As Color = Color.Black

    ''' <summary>
    ''' Nine slots, index 0 to 8, filled from the orient column of ponOrient. Slot 0 also maps to
    ''' the lungh and perc columns of the main table.
    ''' </summary>
    Private mLungh(8) As Double
    Private mPerc(8) As Double

    ''' <summary>
    ''' Default indexed property, so g(i) reads or writes the length of orientation i. Indexes
    ''' outside 0 to 8 throw.
    ''' </summary>
    Default Public Property Lungh(ByVal Index As Integer) As Double
        Get
            Return mLungh(Index)
        End Get
        Set(ByVal Value As Double)
            mLungh(Index) = Value
        End Set
    End Property

    Public Property Perc(ByVal Index As Integer) As Double
        Get
            Return mPerc(Index)
        End Get
        Set(ByVal Value As Double)
            mPerc(Index) = Value
        End Set
    End Property

    Public Property Lungh0() As Double
        Get
            Return mLungh(0)
        End Get
        Set(ByVal Value As Double)
            mLungh(0) = Value
        End Set
    End Property

    ''' <summary>
    ''' Shown as a percentage but stored as a fraction: setting 75 stores 0.75, and a stored 1 reads
    ''' back as 100.
    ''' </summary>
    Public Property Perc0() As Double
        Get
            Return mPerc(0) * 100
        End Get
        Set(ByVal Value As Double)
            mPerc(0) = Value / 100
        End Set
    End Property

    ''' <summary>
    ''' A stored 0 means "not yet known", so a read asks handlers via GetPsi first. An intended Ψ of
    ''' exactly 0 triggers the event on every read.
    ''' </summary>
    Public Property Psi() As Double
        Get
            If mPsi = 0 Then RaiseEvent GetPsi()
            Return mPsi
        End Get
        Set(ByVal Value As Double)
            If mPsi = Value Then Exit Property
            mPsi = Value
            'calcola la trasm
            RaiseEvent SetUcalc()
        End Set
    End Property
    Private mPsi As Double = 0

    ''' <summary>
    ''' After the event, s is the sum of length × share over all nine orientations. Convert.ToByte
    ''' gives 1 when s &gt; 0, so the result is s; otherwise it is the stored mLunghTot. Example:
    ''' lengths 4 and 2 with shares 0.5 and 1 give 4, whatever mLunghTot holds.
    ''' </summary>
    Public Property LunghTot() As Double
        Get
            Dim s As Double
            RaiseEvent GetLunghTot()
            s = Enumerable.Range(0, 9).Sum(Function(i) mLungh(i) * mPerc(i))
            Return mLunghTot - 1 * Convert.ToByte(s > 0) * (mLunghTot - s)
        End Get
        Set(ByVal Value As Double)
            If mLunghTot = Value Then Exit Property
            mLunghTot = Value
            RaiseEvent SetUcalc()
        End Set
    End Property
    Private mLunghTot As Double

    ''' <summary>
    ''' Changing this flag resets Psi to 0. That raises SetUcalc if Ψ was nonzero and makes the next
    ''' Psi read raise GetPsi.
    ''' </summary>
    Public Property BMiglio() As Byte
        Get
            Return mBMiglio
        End Get
        Set(ByVal Value As Byte)
            If mBMiglio = Value Then Exit Property
            mBMiglio = Value
            Psi = 0
        End Set
    End Property
    Private mBMiglio As Byte
#End Region

#Region "Apri/salva"

    ''' <summary>
    ''' Reads one row by ID, optionally narrowed by tipo and IDpar. If the query throws, it is
    ''' retried with the key column IDpon when ti is 0, or IDfin otherwise. Only the first matching
    ''' row is loaded.
    ''' </summary>
    Public Overloads Sub Apri(cnn As OleDbConnection, ID As Integer, ti As Byte, sTab As String, Optional IDpar As Integer = 0)
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader

        Dim cmdText As String = String.Format("SELECT * FROM {0} WHERE ID={1}", sTab, ID)
        If ti > 0 Then cmdText &= String.Format(" AND tipo={0}", ti)
        If IDpar > 0 Then cmdText &= String.Format(" AND IDpar={0}", IDpar)
        cmd.Connection = cnn

        cmd.CommandText = cmdText
        Try
            dr = cmd.ExecuteReader
        Catch
            If ti = 0 Then
                cmd.CommandText = cmdText.Replace("WHERE ID=", "WHERE IDpon=")
            Else
                cmd.CommandText = cmdText.Replace("WHERE ID=", "WHERE IDfin=")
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

    ''' <summary>
    ''' SQLite counterpart without IDpar. The retry replaces every "ID" in the statement text with
    ''' IDpon or IDfin, depending on ti.
    ''' </summary>
    Public Overloads Sub Apri(cnn As SQLiteConnection, ID As Integer, ti As Byte, sTab As String)
        Dim cmd As New SQLiteCommand
        Dim dr As SQLiteDataReader

        Dim cmdText As String = String.Format("SELECT * FROM {0} WHERE ID={1}", sTab, ID)
        If ti > 0 Then cmdText &= String.Format(" AND tipo={0}", ti)
        cmd.Connection = cnn

        cmd.CommandText = cmdText
        Try
            dr = cmd.ExecuteReader
        Catch
            If ti = 0 Then
                cmd.CommandText = cmdText.Replace("ID", "IDpon")
            Else
                cmd.CommandText = cmdText.Replace("ID", "IDfin")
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

    ''' <summary>
    ''' Reads only the columns present in the row, which are found by name, except psi, which must
    ''' exist. bMiglio goes straight to the field, so Psi is not reset. Only orientation 0 is read;
    ''' the other slots come from ApriOrient.
    ''' </summary>
    Public Overrides Sub Apri(DR As IDataReader)

        Dim col = Enumerable.Range(0, DR.FieldCount).Select(Function(i) DR.GetName(i)).ToHashSet

        If col.Contains("bMiglio") Then
            mBMiglio = DR("bMiglio")
        End If

        If col.Contains("descr") Then Descr = DR("descr").ToString
        If col.Contains("cat") Then Cat = DR("cat").ToString
        If col.Contains("bPosIso") Then BposIso = DR("bPosIso")
        mPsi = DR("psi")
        If col.Contains("lungh") Then mLungh(0) = DR("lungh")

        If col.Contains("perc") Then
            mPerc(0) = DR("perc")
        Else
            ' When no perc column exists, orientation 0 counts in full.
            mPerc(0) = 1.0
        End If

        If col.Contains("R") AndAlso
            col.Contains("G") AndAlso
            col.Contains("B") Then
            mColore = Color.FromArgb(CByte(DR("R")), CByte(DR("G")), CByte(DR("B")))
        Else
            ' Without stored RGB columns, the colour is derived from Ψ just as the Colore getter
            ' does.
            mColore = If(mPsi = 0, Color.Black, Color.Red)
        End If

    End Sub

    ''' <summary>
    ''' Applies each ponOrient row of this ID in orient order. If the query throws, it is retried
    ''' with IDpon as the key column.
    ''' </summary>
    Public Overrides Sub ApriOrient(cnn As OleDbConnection, ID As Integer)
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Dim sql = String.Format("SELECT * FROM ponOrient WHERE ID={0} ORDER BY orient", ID)

        cmd.Connection = cnn
        cmd.CommandText = sql
        Try
            dr = cmd.ExecuteReader
        Catch
            cmd.CommandText = sql.Replace("ID", "IDpon")
            dr = cmd.ExecuteReader
        End Try
        While dr.Read
            ApriOrient(dr)
        End While
        dr.Close()

    End Sub

    ''' <summary>
    ''' The orient value picks the array slot. Any failure, such as a value outside 0 to 8 or a null
    ''' field, is swallowed and leaves that slot unchanged.
    ''' </summary>
    Public Overrides Sub ApriOrient(DR As IDataReader)
        Try
            Dim orient As Integer = DR("orient")
            mLungh(orient) = DR("lungh")
            mPerc(orient) = DR("perc")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the key row into grafPonti and ignores a failing insert, such as a row that already
    ''' exists. It then always updates Ψ, share and colour on that key.
    ''' </summary>
    Public Overloads Sub Salva(cnn As OleDbConnection, IDzona As Integer, IDstrutt As Integer, i As Integer, j As Integer, ti As Byte)
        Dim cmd As New OleDbCommand("", cnn)
        Dim perc As Double

        cmd.CommandText = String.Format("INSERT INTO grafPonti (IDzona, IDstrutt, i, j, bTipo, cat, descr) VALUES ({0},{1},{2},{3},{4},@cat,@descr)",
                                        IDzona, IDstrutt, i, j, ti)
        cmd.Parameters.AddWithValue("@cat", If(Cat, ""))
        cmd.Parameters.AddWithValue("@descr", If(Descr, ""))
        Try
            cmd.ExecuteNonQuery()
        Catch
        End Try
        cmd.Parameters.Clear()

        ' Only one share is stored: the first orientation share below 1, otherwise 1. Example:
        ' shares {1, 1, 0.6, 0.4, ...} store 0.6.
        perc = 1
        For n = 0 To 8
            If mPerc(n) < 1.0 Then
                perc = mPerc(n)
                Exit For
            End If
        Next

        cmd.CommandText = String.Format("UPDATE grafPonti SET psi={0}, perc={1} WHERE IDzona={2} AND IDstrutt={3} AND i={4} AND j={5} AND bTipo={6}",
                                        ZenvozoUtil.VirgPunto(Psi.ToString), ZenvozoUtil.VirgPunto(perc.ToString), IDzona, IDstrutt, i, j, ti)
        cmd.ExecuteNonQuery()

        cmd.CommandText = String.Format("UPDATE grafPonti SET R={0}, G={1}, B={2} WHERE IDzona={3} AND IDstrutt={4} AND i={5} AND j={6} AND bTipo={7}",
                                        Colore.R, Colore.G, Colore.B, IDzona, IDstrutt, i, j, ti)
        cmd.ExecuteNonQuery()


    End Sub

    ''' <summary>
    ''' Stores LunghTot, so the saved length is the weighted orientation sum whenever that sum is
    ''' positive.
    ''' </summary>
    Public Overrides Sub Salva(cnn As OleDbConnection, IDzona As Integer, IDstrutt As Integer, IDpon As Integer, IDprog As Integer)
        Dim cmd As New OleDbCommand("INSERT INTO ponProg (IDzona, IDstrutt, IDpon, IDprog, lungh) VALUES (@IDzona, @IDstrutt, @IDpon, @IDprog, @lungh)", cnn)
        With cmd.Parameters
            .AddWithValue("@IDzona", IDzona)
            .AddWithValue("@IDstrutt", IDstrutt)
            .AddWithValue("@IDpon", IDpon)
            .AddWithValue("@IDprog", IDprog)
            .AddWithValue("@lungh", LunghTot)
        End With
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' A failing insert is ignored. The remaining fields are written only when ti is 0, each by an
    ''' update that adds the missing column and retries once if the first attempt throws. Ψ and
    ''' length come from the raw fields mPsi and mLungh(0), so no events are raised.
    ''' </summary>
    Public Overloads Sub Salva(cnn As OleDbConnection, ID As Integer, ti As Byte, sTab As String, Optional IDpar As Integer = 0)
        Dim cmd, cmd1 As New OleDbCommand("", cnn)

        If IDpar = 0 Then
            cmd.CommandText = String.Format("INSERT INTO {0} (ID, tipo, psi, lungh, bMiglio) VALUES ({1},{2},{3},{4},{5})",
                                        sTab, ID, ti, ZenvozoUtil.VirgPunto(mPsi.ToString), ZenvozoUtil.VirgPunto(mLungh(0).ToString), mBMiglio)
        Else
            cmd.CommandText = String.Format("INSERT INTO {0} (ID, IDpar, tipo, psi, lungh, bMiglio) VALUES ({1},{2},{3},{4},{5},{6})",
                                        sTab, ID, IDpar, ti, ZenvozoUtil.VirgPunto(mPsi.ToString), ZenvozoUtil.VirgPunto(mLungh(0).ToString), mBMiglio)
        End If

        Try
            cmd.ExecuteNonQuery()
        Catch
        End Try

        ' Every update below uses the same WHERE clause, which also matches IDpar when IDpar is
        ' positive.
        If ti = 0 Then
            cmd.CommandText = String.Format("UPDATE {0} SET descr='{1}' WHERE ID={2} AND tipo=0",
                                            sTab, ZenvozoUtil.Apo2(Descr), ID)
            If IDpar > 0 Then
                cmd.CommandText &= String.Format(" AND IDpar={0}", IDpar)
            End If
            cmd.ExecuteNonQuery()

            Try
                cmd.CommandText = String.Format("UPDATE {0} SET cat=@cat WHERE ID={1} AND tipo=0",
                                                sTab, ID)
                If IDpar > 0 Then
                    cmd.CommandText &= String.Format(" AND IDpar={0}", IDpar)
                End If
                cmd.Parameters.AddWithValue("@cat", If(Cat, ""))
                cmd.ExecuteNonQuery()

            Catch
                cmd1.CommandText = String.Format("ALTER TABLE {0} ADD cat TEXT",
                                                 sTab)
                cmd1.ExecuteNonQuery()

                cmd.ExecuteNonQuery()
            End Try
            ' The @cat parameter is cleared here so that later statements, which embed their
            ' values directly, carry no leftover parameter.
            cmd.Parameters.Clear()

            Try
                cmd.CommandText = String.Format("UPDATE {0} SET perc={1} WHERE ID={2} AND tipo=0",
                              sTab, ZenvozoUtil.VirgPunto(mPerc(0).ToString), ID)
                If IDpar > 0 Then
                    cmd.CommandText &= String.Format(" AND IDpar={0}", IDpar)
                End If
                cmd.ExecuteNonQuery()

            Catch
                ' The new perc column defaults to 1, matching the value Apri uses when the column
                ' is absent.
                cmd1.CommandText = String.Format("ALTER TABLE {0} ADD perc DOUBLE DEFAULT 1",
                                              sTab)
                cmd1.ExecuteNonQuery()

                cmd.ExecuteNonQuery()
            End Try

            Try
                cmd.CommandText = String.Format("UPDATE {0} SET bPosIso='{1}' WHERE ID={2} AND tipo=0",
                              sTab, BposIso, ID)
                If IDpar > 0 Then
                    cmd.CommandText &= String.Format(" AND IDpar={0}", IDpar)
                End If

                cmd.ExecuteNonQuery()

            Catch
                cmd1.CommandText = String.Format("ALTER TABLE {0} ADD bPosIso INTEGER DEFAULT 0",
                                                 sTab)
                cmd1.ExecuteNonQuery()

                cmd.ExecuteNonQuery()
            End Try

            Try
                cmd.CommandText = String.Format("UPDATE {0} SET R={1}, G={2}, B={3} WHERE ID={4} AND tipo=0",
                                                sTab, Colore.R, Colore.G, Colore.B, ID)
                If IDpar > 0 Then
                    cmd.CommandText &= String.Format(" AND IDpar={0}", IDpar)
                End If

                cmd.ExecuteNonQuery()

            Catch
                ' All three colour columns are added together, so this path assumes none of R, G
                ' or B exists yet.
                cmd1.CommandText = String.Format("ALTER TABLE {0} ADD R BYTE DEFAULT 0",
                                                 sTab)
                cmd1.ExecuteNonQuery()
                cmd1.CommandText = String.Format("ALTER TABLE {0} ADD G BYTE DEFAULT 0",
                                                 sTab)
                cmd1.ExecuteNonQuery()
                cmd1.CommandText = String.Format("ALTER TABLE {0} ADD B BYTE DEFAULT 0",
                                                 sTab)
                cmd1.ExecuteNonQuery()

                cmd.ExecuteNonQuery()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Unlike the OleDb overload, it saves the Psi and LunghTot getters, which may raise GetPsi and
    ''' GetLunghTot. It writes no perc or colour, leaving those at the table defaults.
    ''' </summary>
    Public Overloads Sub Salva(cnn As SQLiteConnection, ID As Integer, ti As Byte, sTab As String)
        Dim cmd, cmd0 As New SQLiteCommand("", cnn)

        cmd.CommandText = String.Format("INSERT INTO {0} (ID,tipo,psi,lungh,bMiglio) VALUES ({1},{2},{3},{4},{5})",
                                            sTab, ID, ti, ZenvozoUtil.VirgPunto(Psi.ToString), ZenvozoUtil.VirgPunto(LunghTot.ToString), BMiglio)
        Dim sql As String
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' The error text decides the recovery: a missing table is created and the insert
            ' repeated. Any other error tries renaming the IDpon or IDfin column to ID and repeats
            ' the insert, swallowing a second failure.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn, sTab)
                cmd.ExecuteNonQuery()
            Else
                Try
                    If ti = 0 Then
                        sql = String.Format("ALTER TABLE {0} RENAME COLUMN IDpon TO ID", sTab)
                    Else
                        sql = String.Format("ALTER TABLE {0} RENAME COLUMN IDfin TO ID", sTab)
                    End If
                    cmd0.CommandText = sql
                    cmd0.ExecuteNonQuery()

                    cmd.ExecuteNonQuery()
                Catch
                End Try
            End If

        End Try

        If ti = 0 Then
            cmd.CommandText = String.Format("UPDATE {0} SET descr='{1}' WHERE ID={2} AND tipo=0",
                                                sTab, ZenvozoUtil.Apo2(Descr), ID)
            cmd.ExecuteNonQuery()


            Try
                cmd.CommandText = String.Format("UPDATE {0} SET cat=@cat WHERE ID={1} AND tipo=0",
                                                    sTab, ID)
                cmd.Parameters.AddWithValue("@cat", Cat)
                cmd.ExecuteNonQuery()

            Catch
                cmd0.CommandText = String.Format("ALTER TABLE {0} ADD cat TEXT",
                                                     sTab)
                cmd0.ExecuteNonQuery()

                ' The retry reuses the @cat parameter still attached to cmd, since parameters are
                ' cleared only after this block.
                cmd.CommandText = String.Format("UPDATE {0} SET cat=@cat WHERE ID={1} AND tipo=0",
                                                    sTab, ID)
                cmd.ExecuteNonQuery()
            End Try
            cmd.Parameters.Clear()

            Try
                cmd.CommandText = String.Format("UPDATE {0} SET bPosIso='{1}' WHERE ID={2} AND tipo=0",
                                                    sTab, BposIso, ID)
                cmd.ExecuteNonQuery()

            Catch
                cmd.CommandText = String.Format("ALTER TABLE {0} ADD bPosIso INTEGER DEFAULT 0",
                                                     sTab)
                cmd.ExecuteNonQuery()
                cmd.CommandText = String.Format("UPDATE {0} SET bPosIso='{1}' WHERE ID={2} AND tipo=0",
                                                    sTab, BposIso, ID)
                cmd.ExecuteNonQuery()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Writes one ponOrient row per orientation with a positive length. Zero-length slots are not
    ''' stored, so ApriOrient leaves them at their current values when reloading.
    ''' </summary>
    Public Overrides Sub SalvaOrient(cnn As OleDbConnection, ID As Integer)
        Dim cmd As OleDbCommand
        For i = 0 To 8
            If mLungh(i) > 0 Then
                cmd = New OleDbCommand("", cnn)
                cmd.CommandText = "INSERT INTO ponOrient (ID, orient, lungh, perc)" &
                    "VALUES (@ID, @orient, @lungh, @perc)"
                With cmd.Parameters
                    .AddWithValue("@ID", ID)
                    .AddWithValue("@orient", i)
                    .AddWithValue("@lungh", mLungh(i))
                    .AddWithValue("@perc", mPerc(i))
                End With
                cmd.ExecuteNonQuery()
            End If
        Next

    End Sub

#End Region

#Region "Metodi"

    ''' <summary>
    ''' With ti 0 it deletes every ponti row with this ID. Otherwise it deletes finGiunti rows
    ''' matching both ID and tipo.
    ''' </summary>
    Public Overloads Sub Elimina(cnn As SQLiteConnection, ID As Integer, ti As Byte)
        Dim sql As String
        Dim tab As String
        If ti = 0 Then
            tab = "ponti"
            sql = String.Format("DELETE FROM {0} WHERE ID={1}", tab, ID)
        Else
            tab = "finGiunti"
            sql = String.Format("DELETE FROM {0} WHERE ID={1} AND tipo={2}", tab, ID, ti)
        End If
        Dim cmd As New SQLiteCommand(sql, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A missing table is created empty, so nothing is deleted. Any other error tries
            ' renaming the IDpon or IDfin column to ID and retries the delete, swallowing a second
            ' failure.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn, tab)
            Else
                Try
                    If ti = 0 Then
                        sql = String.Format("ALTER TABLE {0} RENAME COLUMN IDpon TO ID", tab)
                    Else
                        sql = String.Format("ALTER TABLE {0} RENAME COLUMN IDfin TO ID", tab)
                    End If
                    Dim cmd0 As New SQLiteCommand(sql, cnn)
                    cmd0.ExecuteNonQuery()

                    cmd.ExecuteNonQuery()
                Catch
                End Try
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Only the ponti table gets a descr column. The defaults (perc 1, bPosIso 0, colour 0) are
    ''' what a row gets for any field an insert leaves out.
    ''' </summary>
    Public Overrides Sub CreaTabella(ByVal cnn As SQLiteConnection, Optional ByVal tabella As String = "")
        Dim sql = String.Format("CREATE TABLE {0} (ID INTEGER DEFAULT 0,", tabella)
        If tabella = "ponti" Then sql &= "descr TEXT,"
        sql &= "tipo BYTE DEFAULT 0,
        cat TEXT,
        bPosIso INTEGER DEFAULT 0,
        psi DOUBLE DEFAULT 0,
        lungh DOUBLE DEFAULT 0,
        perc DOUBLE DEFAULT 1,
        bMiglio BYTE DEFAULT 0,
        R byte DEFAULT 0,
        G byte DEFAULT 0,
        B byte DEFAULT 0)"
        Dim cmd = New SQLiteCommand(sql, cnn)
        cmd.ExecuteNonQuery()
    End Sub
#End Region


End Class
