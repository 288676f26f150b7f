' Models building-envelope elements and their shading. ClsInvolucro is a base type: it raises
' change notifications and records each notified property's value, clones itself through
' reflection, turns checked grid rows into opened instances and draws a small bar image, while its
' load, save and report hooks are empty Overridable members for subclasses. ClsNodo keeps a
' two-dimensional grid of ClsMateriale whose last five rows and five columns stay attached to the
' end whenever M or N changes. ClsOmbra loads and saves one orientation row for an element and
' combines three obstacles into monthly and yearly shading factors. It takes its angle tables from
' the shared ZenvozoIO.Prog.Clima.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.Windows.Forms.DataVisualization.Charting
Imports MigraDoc.RtfRendering
Imports PdfSharp.Pdf
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering
Imports System.Collections.ObjectModel

''' <summary>
''' Subclasses need a public parameterless constructor, because CreaCopia and Importa build new
''' instances with Activator.CreateInstance on the runtime type.
''' </summary>
Public Class ClsInvolucro
    Implements INotifyPropertyChanged
    Implements ICloneable

    Protected mDescr As String = ""

    ' Dictionary to store previous values
    Private _previousValues As New Dictionary(Of String, Object)

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' GrafH draws a bar only for instances that implement this interface; Ht gives the bar's value
    ''' and ColoreZENVOZO its fill colour.
    ''' </summary>
    Public Interface IGrafico
        ReadOnly Property Ht As Double
        ReadOnly Property ColoreZENVOZO As Color
    End Interface
    Public Interface IPon
        Inherits IGrafico
        ReadOnly Property L As Double
    End Interface

    Public Interface IFin
        Inherits IGrafico
        ReadOnly Property Uw As Double
        ReadOnly Property Aw As Double
    End Interface

    Public Overridable Property Descr() As String
        Get
            Return mDescr
        End Get
        Set(ByVal value As String)
            ' String.Equals compares ordinally, so the event fires only on a real change, and
            ' Nothing and an empty string count as different values.
            If Not String.Equals(mDescr, value) Then
                mDescr = value
                NotifyPropertyChanged("Descr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The copy is made with the runtime type, so a subclass gets an object of its own type, but
    ''' only Descr is copied here; subclasses must override this to copy their own state. Setting
    ''' Descr on the copy also raises its notification and records the value in the copy's
    ''' dictionary.
    ''' </summary>
    Protected Overridable Function CreaCopia() As ClsInvolucro
        Dim dispositivo = DirectCast(Activator.CreateInstance(Me.GetType()), ClsInvolucro)
        dispositivo.Descr = Descr
        Return dispositivo
    End Function

    ''' <summary>
    ''' Both Clone and ICloneable.Clone go through CreaCopia, so overriding CreaCopia changes both.
    ''' </summary>
    Public Function Clone() As ClsInvolucro
        Return CreaCopia
    End Function

    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        Return CreaCopia
    End Function

    Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    ''' <summary>
    ''' The event is raised before the value is stored, so handlers calling GetPreviousValue see the
    ''' value recorded at the previous notification, while later callers see the current one.
    ''' propertyName must name a public property of the runtime type, or GetProperty returns Nothing
    ''' and GetValue fails.
    ''' </summary>
    Public Overridable Sub NotifyPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        SetPreviousValue(propertyName, Me.GetType().GetProperty(propertyName).GetValue(Me))
    End Sub

    ''' <summary>
    ''' Returns Nothing for a property that has never been notified.
    ''' </summary>
    Public Function GetPreviousValue(ByVal propertyName As String)
        If _previousValues.ContainsKey(propertyName) Then
            Return _previousValues(propertyName)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Inserts or overwrites, so each property keeps exactly one entry.
    ''' </summary>
    Public Sub SetPreviousValue(ByVal propertyName As String, ByVal value As Object)
        If _previousValues.ContainsKey(propertyName) Then
            _previousValues(propertyName) = value
        Else
            _previousValues.Add(propertyName, value)
        End If
    End Sub

    ''' <summary>
    ''' The base versions of this and the following hooks do nothing; only subclasses that override
    ''' them load, save, delete or report.
    ''' </summary>
    Public Overridable Sub LoadDgv(ByVal cmd As IDbCommand, ByVal grdImp As DataGridView)
    End Sub

    ''' <summary>
    ''' The grid must be bound to a DataTable with a boolean "chk" column and the record ID in
    ''' column 0, and its Tag must hold the source connection. For example, a checked row whose
    ''' first cell is 7 becomes a new instance of the same type, opened through the subclass's Apri
    ''' override with ID 7.
    ''' </summary>
    Public Overridable Function Importa(ByVal grdImp As DataGridView) As IEnumerable(Of ClsInvolucro)
        Dim obs = New ObservableCollection(Of ClsInvolucro)
        Dim tb As DataTable = grdImp.DataSource
        For Each d As DataRow In tb.Rows
            If Convert.ToBoolean(d.Item("chk")) Then
                Dim ID As Integer = d.Item(0)
                Dim N As ClsInvolucro = Activator.CreateInstance(Me.GetType)
                ' Any Tag that is not an OleDbConnection is cast to SQLiteConnection, so the Tag
                ' must be one of the two.
                If TypeOf grdImp.Tag Is OleDbConnection Then
                    N.Apri(DirectCast(grdImp.Tag, OleDbConnection), ID)
                Else
                    N.Apri(DirectCast(grdImp.Tag, SQLiteConnection), ID)
                End If
                obs.Add(N)
            End If
        Next
        Return obs
    End Function

    Public Overridable Function CreaDoc() As Document
        Return New Document
    End Function

    Public Overridable Sub ScriviRiga(ByVal grd As DataGridView, ByVal rowIndex As Integer, ByVal elIndex As Integer, ByVal Hmax As Double)
    End Sub

    Public Overridable Sub ScriviRiga(ByVal grd As DataGridView, ByVal rowIndex As Integer)

    End Sub

    Public Overridable Sub Apri(ByVal cnn As OleDbConnection, ByVal ID As Integer)
    End Sub
    Public Overridable Sub Apri(ByVal cnn As SQLiteConnection, ByVal ID As Integer)
    End Sub
    Public Overridable Sub Apri(ByVal DR As IDataReader)

    End Sub
    Public Overridable Sub Apri(ByVal cnn As OleDbConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer, Optional ByVal ct As String = "")
    End Sub
    Public Overridable Sub Apri(ByVal cnn As SQLiteConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer, Optional ByVal ct As String = "")
    End Sub

    Public Overridable Sub Salva(ByVal cnn As SQLiteConnection, ByRef bSalva As ZenvozoIO.Salva)
    End Sub

    Public Overridable Sub Salva(ByVal cnn As OleDbConnection, ByVal ID As Integer)
    End Sub
    Public Overridable Sub Salva(ByVal cnn As SQLiteConnection, ByVal ID As Integer)
    End Sub
    Public Overridable Sub Salva(ByVal cnn As OleDbConnection, ByVal IDzona As Integer, ByVal IDstrutt As Integer, ByVal ID As Integer, ByVal IDprog As Integer)
    End Sub
    Public Overridable Sub Salva(ByVal cnn As OleDbConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer)
    End Sub
    Public Overridable Sub Salva(ByVal cnn As SQLiteConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer)
    End Sub

    Public Overridable Sub Elimina(ByVal cnn As SQLiteConnection, ByVal ID As Integer)

    End Sub

    Public Overridable Sub CreaTabella(ByVal cnn As SQLiteConnection, Optional ByVal tabella As String = "")

    End Sub

    ''' <summary>
    ''' Returns a new 100×20 bitmap that the caller owns, or Nothing when the instance does not
    ''' implement IGrafico.
    ''' </summary>
    Public Function GrafH(ByVal Htot As Double) As Image
        If Not TypeOf Me Is IGrafico Then Return Nothing
        Dim gr = DirectCast(Me, IGrafico)
        Dim bmp As Bitmap = New Bitmap(100, 20, Imaging.PixelFormat.Format24bppRgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            Using bH As SolidBrush = New SolidBrush(gr.ColoreZENVOZO)
                Using br0 As SolidBrush = New SolidBrush(Color.Black)
                    Using f As Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
                        Using sf As New StringFormat
                            g.Clear(Color.White)
                            g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                            g.SmoothingMode = Drawing2D.SmoothingMode.None
                            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.None

                            ' The bar width scales Ht against Htot over 96 pixels: Ht 0.25 and
                            ' Htot 1.0 give 96 × 0.25 / 1.0 = 24 pixels. When Htot is zero or
                            ' negative, only the number is drawn.
                            If Htot > 0 Then
                                Dim rect As Rectangle = New Rectangle(0, 2, 96 * gr.Ht / Htot, 16)
                                g.FillRectangle(bH, rect)
                                g.DrawRectangle(Pens.Black, rect)
                            End If
                            sf.Alignment = StringAlignment.Far
                            sf.LineAlignment = StringAlignment.Center
                            ' The value is right-aligned in a 98-pixel box, so it sits at the
                            ' right edge even when it overlaps the bar.
                            g.DrawString(gr.Ht.ToString("0.00"), f, br0, New Rectangle(0, 0, 98, 20), sf)
                        End Using
                    End Using
                End Using
            End Using
        End Using
        Return bmp
    End Function
End Class


''' <summary>
''' The grid has upper bounds M+4 and N+4. Rows 0..M-1 and columns 0..N-1 form the body, and the
''' five trailing rows and columns are carried to the new end on every resize.
''' </summary>
Public Class ClsNodo
    Public mat(,) As ClsMateriale
    Private mM As Integer
    Private mN As Integer

    ''' <summary>
    ''' Setting M first leaves mN at zero, so no grid is made; setting N then allocates a fresh grid
    ''' of new materials. N.mat stays Nothing only when M×N is not positive; otherwise each cell is
    ''' overwritten with a clone.
    ''' </summary>
    Public Function Clone() As ClsNodo
        Dim N As ClsNodo = New ClsNodo
        N.M = mM
        N.N = mN
        If N.mat Is Nothing Then Return N
        For i = 0 To mM + 4
            For j = 0 To mN + 4
                N.mat(i, j) = mat(i, j).Clone
            Next
        Next
        Return N
    End Function
    Public Property M() As Integer
        Get
            M = mM
        End Get
        Set(value As Integer)
            Dim oldM As Integer
            oldM = mM
            mM = value
            ' A zero product leaves mat untouched, so M or N can pass through zero and the grid is
            ' reconciled on the next assignment that makes both positive.
            If mM * mN > 0 Then
                'la dimensione deve essere scorrevole a destra in basso se si portano a 0 i parametri mM e mN
                If mat Is Nothing Then
                    ReDim mat(mM + 4, mN + 4)
                    For i = 0 To mM + 4
                        For j = 0 To mN + 4
                            mat(i, j) = New ClsMateriale
                        Next
                    Next
                Else
                    ' The old row count is read from the array rather than from the field, because
                    ' an earlier assignment made while the product was zero may have changed the
                    ' field without resizing.
                    oldM = mat.GetUpperBound(0) - 4
                    ' If the columns are out of step, the fields are set back to the array's real
                    ' sizes and the N setter resizes the columns first. In that nested call the
                    ' row bound already equals mM+4, so it does not call back here.
                    If mat.GetUpperBound(1) <> mN + 4 Then
                        Dim newN As Integer = mN, newM As Integer = mM
                        mN = mat.GetUpperBound(1) - 4 : mM = oldM
                        Me.N = newN
                        mM = newM
                    End If
                    'cambia il numero di colonne
                    'N.B. nei cambiamenti di aree vetrate qualunque colonna (dimensione della vetrata) si cancella, non è detto che sia l'ultima (coincidente con l'area del gruppo di dispositivi)
                    Dim webo As ClsMateriale(,) = New ClsMateriale(oldM + 4, mN + 4) {}
                    For i = 0 To oldM + 4
                        For j = 0 To mN + 4
                            webo(i, j) = mat(i, j).Clone
                        Next
                    Next

                    ReDim mat(mM + 4, mN + 4)

                    For i = 0 To Math.Min(oldM, mM) - 1
                        For j = 0 To mN + 4
                            mat(i, j) = webo(i, j).Clone
                        Next
                    Next

                    ' Growing from 3 to 5 rows, for example: rows 0–2 are copied, rows 3–4 get new
                    ' materials, and the tail rows 5–9 come from old rows 3–7. Shrinking from 5 to
                    ' 3 copies rows 0–2 and takes rows 3–7 from old rows 5–9.
                    If mM > oldM Then
                        For i = oldM To mM - 1
                            For j = 0 To mN + 4
                                mat(i, j) = New ClsMateriale
                            Next
                        Next
                        For i = mM To mM + 4
                            For j = 0 To mN + 4
                                mat(i, j) = webo(i - (mM - oldM), j).Clone
                            Next
                        Next
                    Else
                        For i = mM To mM + 4
                            For j = 0 To mN + 4
                                mat(i, j) = webo(i + (oldM - mM), j).Clone
                            Next
                        Next
                    End If
                End If
            End If
        End Set
    End Property
    Public Property N() As Integer
        Get
            N = mN
        End Get
        Set(value As Integer)
            Dim oldN As Integer
            oldN = mN
            mN = value
            If mM * mN > 0 Then
                If mat Is Nothing Then
                    ReDim mat(mM + 4, mN + 4)
                    For i = 0 To mM + 4
                        For j = 0 To mN + 4
                            mat(i, j) = New ClsMateriale
                        Next
                    Next
                Else
                    oldN = mat.GetUpperBound(1) - 4
                    ' ReDim Preserve can change only the last dimension, so the row count is
                    ' brought to mM+4 through the M setter before resizing columns. Inside that
                    ' call the column bound already matches, so the recursion stops there.
                    If mat.GetUpperBound(0) <> mM + 4 Then
                        Dim newM As Integer = mM, newN As Integer = mN
                        mM = mat.GetUpperBound(0) - 4 : mN = oldN
                        Me.M = newM
                        mN = newN
                    End If
                    Dim webo As ClsMateriale(,) = New ClsMateriale(mM + 4, oldN + 4) {}
                    For i = 0 To mM + 4
                        For j = 0 To oldN + 4
                            webo(i, j) = mat(i, j).Clone
                        Next
                    Next

                    ' Columns 0 up to the smaller of the old and new N keep their existing objects
                    ' without cloning, unlike the M setter, which clones every kept cell.
                    ReDim Preserve mat(mM + 4, mN + 4)

                    For i = 0 To mM + 4
                        ' Columns shift the same way rows do: growing from 2 to 4 adds new
                        ' materials in columns 2–3 and moves old columns 2–6 to 4–8.
                        If mN > oldN Then
                            For j = oldN To mN - 1
                                mat(i, j) = New ClsMateriale
                            Next
                            For j = mN To mN + 4
                                mat(i, j) = webo(i, j - (mN - oldN)).Clone
                            Next
                        Else
                            For j = mN To mN + 4
                                mat(i, j) = webo(i, j + (oldN - mN)).Clone
                            Next
                        End If
                    Next
                End If
            End If
        End Set
    End Property
End Class

''' <summary>
''' mTipo selects the element kind: 0 uses parOrient with an area, 1 uses finOrient with a count,
''' and 2 uses ponOrient with a length and a percentage. Obstacle 0 is read from Fhor tables,
''' obstacle 1 from Fov tables and obstacle 2 from Ffin tables.
''' </summary>
Public Class ClsOmbra
    Implements ICloneable

    ''' <summary>
    ''' Also used as an index into the Clima tables, so it must fall inside their orientation range
    ''' whenever Calcola runs.
    ''' </summary>
    Protected mIndOrient As Integer 'indice orientamento (1-8, 1=Nord)
    Protected mTipo As Byte
    Protected mQta As Double
    Public Ostacoli(2) As ClsOstacolo
    Private mFsh(12) As Double 'fattore di riduzione di ombreggiatura per ostacoli esterni, per ciascun mese
    Private mFshAnno As Double 'fattore di riduzione annuo
    Private mFshD As Double 'fattore di trasmittanza diretta durante la stagione di raffrescamento
    Private mFshWith(12) As Double 'frazione del pezzo con ombra
    ''' <summary>
    ''' Filled by CalcFshGl; the monthly arrays are sized 13 so that months 1–12 can be indexed
    ''' directly, and slot 0 stays unused.
    ''' </summary>
    Private mFshGl(12) As Double
    Private mFshGlRif(12) As Double
    Private mPerc As Double = 1

    ''' <summary>
    ''' The lengths and heights are read only when both L0 and H0 exist, and the loop then expects
    ''' L1, H1, L2 and H2 as well.
    ''' </summary>
    Public Sub Apri(ByVal DR As IDataReader)

        Dim colNames As HashSet(Of String) = Enumerable.Range(0, DR.FieldCount).Select(Function(i) DR.GetName(i)).ToHashSet()
        If colNames.Contains("L0") AndAlso colNames.Contains("H0") Then
            For i = 0 To 2
                Ostacoli(i).L = DR.Item($"L{i}")
                Ostacoli(i).H = DR.Item($"H{i}")
            Next
        End If
        ' An exception on any angle column is swallowed, and the assignments after it are skipped;
        ' a missing angOstrEst therefore leaves all three angles unchanged.
        Try
            Ostacoli(0).Ang = DR!angOstrEst
            Ostacoli(1).Ang = DR!angAggOrizz
            Ostacoli(2).Ang = DR!angAggVert
        Catch ex As Exception

        End Try
        Dim NomeCampoQta = ""
        Select Case mTipo
            Case 0
                NomeCampoQta = "area"
            Case 1
                NomeCampoQta = "nr"
            Case 2
                NomeCampoQta = "lungh"
                mPerc = DR!perc
            Case Else

        End Select
        ' The quantity column follows mTipo, and only type 2 also reads perc.
        Qta = DR(NomeCampoQta)
    End Sub

    ''' <summary>
    ''' Reads at most the first row matching the element ID and the orientation. ID is an Integer,
    ''' so putting it straight into the SQL text adds no quoting.
    ''' </summary>
    Public Overridable Sub Apri(ByVal cnn As SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLiteCommand
        Dim DR As SQLiteDataReader
        Dim tabella As String
        Dim nomeCampoFK As String
        Select Case mTipo
            Case 0
                tabella = "parOrient"
                nomeCampoFK = "IDpar"
            Case 1
                tabella = "finOrient"
                nomeCampoFK = "ID"
            Case Else
                tabella = "ponOrient"
                nomeCampoFK = "ID"
        End Select
        Dim sql = $"SELECT * FROM {tabella} WHERE {nomeCampoFK}={ID} AND orient={mIndOrient}"
        cmd.Connection = cnn
        cmd.CommandText = sql
        Try
            DR = cmd.ExecuteReader
        Catch
            ' On a failed query, every "ID" in the SQL text is replaced with "IDpon" for type 2 or
            ' "IDfin" otherwise, and the query is run once more; a second failure propagates.
            If mTipo = 2 Then
                cmd.CommandText = sql.Replace("ID", "IDpon")
            Else
                cmd.CommandText = sql.Replace("ID", "IDfin")
            End If
            DR = cmd.ExecuteReader
        End Try

        Try
            If DR.HasRows Then
                DR.Read()
                Apri(DR)
            End If
        Finally
            DR.Close()
            cmd.Dispose()
        End Try

    End Sub
    Public Overridable Sub Apri(ByVal cnn As OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDbCommand
        Dim DR As OleDbDataReader
        Dim tabella As String
        Dim nomeCampoFK As String
        Select Case mTipo
            Case 0
                tabella = "parOrient"
                nomeCampoFK = "IDpar"
            Case 1
                tabella = "finOrient"
                nomeCampoFK = "ID"
            Case Else
                tabella = "ponOrient"
                nomeCampoFK = "ID"
        End Select
        Dim sql = $"SELECT * FROM {tabella} WHERE {nomeCampoFK}={ID} AND orient={mIndOrient}"
        cmd.Connection = cnn
        cmd.CommandText = sql
        Try
            DR = cmd.ExecuteReader()
        Catch
            ' Only the exact text "ID=" is replaced, so a key written as IDpar= is left as it is.
            cmd.CommandText = sql.Replace("ID=", "IDfin=")
            DR = cmd.ExecuteReader()
        End Try

        Try
            If DR.HasRows Then
                DR.Read()
                Apri(DR)
            End If
        Finally
            DR.Close()
            cmd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Only inserts a new row, so the caller must remove any existing row for this ID and
    ''' orientation first if duplicates are unwanted. Here any mTipo other than 1 or 2 maps to
    ''' parOrient.
    ''' </summary>
    Public Overridable Sub Salva(ByVal cnn As OleDbConnection, ByVal ID As Integer)
        Dim tabella As String
        Dim nomeCampoFK As String
        Dim nomeCampoQta As String
        Select Case mTipo
            Case 1
                tabella = "finOrient"
                nomeCampoFK = "ID"
                nomeCampoQta = "nr"
            Case 2
                tabella = "ponOrient"
                nomeCampoFK = "ID"
                nomeCampoQta = "lungh"
            Case Else
                tabella = "parOrient"
                nomeCampoFK = "IDpar"
                nomeCampoQta = "area"
        End Select
        If mTipo = 2 Then
            Dim cmd As OleDbCommand = New OleDbCommand("", cnn)
            cmd.CommandText = $"INSERT INTO {tabella} ({nomeCampoFK}, orient, {nomeCampoQta}, perc) " +
                $"VALUES (@ID, @orient, @qta, @perc)"
            ' OleDb binds parameters by position, not by name, so the AddWithValue order must
            ' match the order of the placeholders in VALUES.
            With cmd.Parameters
                .Clear()
                .AddWithValue("@ID", ID)
                .AddWithValue("@orient", mIndOrient)
                .AddWithValue("@qta", Qta)
                .AddWithValue("@perc", mPerc)
            End With
            cmd.ExecuteNonQuery()
        Else
            Dim cmd As OleDbCommand = New OleDbCommand("", cnn)
            cmd.CommandText = $"INSERT INTO {tabella} ({nomeCampoFK}, orient, {nomeCampoQta}, angOstrEst, angAggOrizz, angAggVert) " +
                $"VALUES (@ID, @orient, @qta, @angOstrEst, @angAggOrizz, @angAggVert)"
            With cmd.Parameters
                .Clear()
                .AddWithValue("@ID", ID)
                .AddWithValue("@orient", mIndOrient)
                .AddWithValue("@qta", Qta)
                .AddWithValue("@angOstrEst", Ostacoli(0).Ang)
                .AddWithValue("@angAggOrizz", Ostacoli(1).Ang)
                .AddWithValue("@angAggVert", Ostacoli(2).Ang)
            End With
            cmd.ExecuteNonQuery()
        End If

    End Sub

    ''' <summary>
    ''' Overridable, so a subclass can supply another climate; Calcola does nothing while this
    ''' returns Nothing.
    ''' </summary>
    Public Overridable ReadOnly Property Clima() As ClsClima
        Get
            Return ZenvozoIO.Prog.Clima
        End Get
    End Property

    Public Sub New(ByVal indOrient As Integer, ByVal bt As Byte)
        mIndOrient = indOrient
        mTipo = bt
        For o = 0 To 2
            Ostacoli(o) = New ClsOstacolo(bt, o)
            ' Raising ValueChanged on any obstacle runs Calcola for this instance.
            AddHandler Ostacoli(o).ValueChanged, AddressOf Calcola
        Next

        ' Factors start at 1, meaning no shading, until Calcola runs.
        For i = 1 To 12
            mFsh(i) = 1
            mFshWith(i) = 1
            mFshGl(i) = 1
            mFshGlRif(i) = 1
        Next
        mFshAnno = 1
        mFshD = 1

        ' Shaded fractions come from the climate only for orientations 1-8, which requires
        ' ZenvozoIO.Prog.Clima to be set; other orientations keep 1.
        If indOrient >= 1 AndAlso indOrient <= 8 Then
            For i = 1 To 12
                ' The shaded fraction for each month comes from the climate's table indexed by
                ' orientation and month.
                mFshWith(i) = ZenvozoIO.Prog.Clima.mFshWith(indOrient, i)
            Next
        End If

    End Sub

    ''' <summary>
    ''' The constructor creates fresh obstacles with handlers attached. Each one is detached,
    ''' replaced with a clone of this instance's obstacle, and reattached, so the discarded obstacle
    ''' no longer calls into the copy.
    ''' </summary>
    Protected Overridable Function CreaCopia() As ClsOmbra
        Dim ombra = New ClsOmbra(Me.mIndOrient, mTipo)
        With ombra
            .Qta = mQta
            .Perc = mPerc
            For i = 0 To 2
                RemoveHandler ombra.Ostacoli(i).ValueChanged, AddressOf ombra.Calcola
                .Ostacoli(i) = Me.Ostacoli(i).Clone
                AddHandler ombra.Ostacoli(i).ValueChanged, AddressOf ombra.Calcola
                ' Until the last pass, the later obstacles are still the constructor's fresh ones,
                ' so the combined factors are final only after Calcola(2).
                .Calcola(i)
            Next
        End With
        Return ombra
    End Function

    Public Function Clone() As ClsOmbra
        Return CreaCopia()
    End Function

    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        Return CreaCopia()
    End Function

    Public Property Qta() As Double
        Get
            Return mQta
        End Get
        Set(ByVal value As Double)
            mQta = value
        End Set
    End Property
    Public Property Perc() As Double
        Get
            Return mPerc
        End Get
        Set(ByVal value As Double)
            mPerc = value
        End Set
    End Property

    Public ReadOnly Property FshD() As Double
        Get
            Return mFshD
        End Get
    End Property
    Public ReadOnly Property FshAnno() As Double
        Get
            Return mFshAnno
        End Get
    End Property
    ''' <summary>
    ''' Month index 1–12; index 0 exists but is never set.
    ''' </summary>
    Default Public ReadOnly Property Fsh(ByVal indMese As Integer) As Double
        Get
            Return mFsh(indMese)
        End Get
    End Property

    Public ReadOnly Property FshGl(ByVal indMese As Integer) As Double
        Get
            Return mFshGl(indMese)
        End Get
    End Property
    Public ReadOnly Property FshGlRif(ByVal indMese As Integer) As Double
        Get
            Return mFshGlRif(indMese)
        End Get
    End Property
    Public Sub CalcFshGlRif(ByVal rid As Double, ByVal indMese As Integer)
        ' Same blend as CalcFshGl: the unshaded share passes unchanged and the shaded share is
        ' scaled by rid. With mFshWith 0.4 and rid 0.5, the result is 0.6 + 0.2 = 0.8.
        mFshGlRif(indMese) = 1 - mFshWith(indMese) + rid * mFshWith(indMese)
    End Sub
    Public Sub CalcFshGl(ByVal rid As Double, ByVal indMese As Integer)
        mFshGl(indMese) = 1 - mFshWith(indMese) + rid * mFshWith(indMese)
    End Sub
    ''' <summary>
    ''' Recomputes only the obstacle at indTipo from the climate tables, then rebuilds the totals
    ''' from the stored factors of all three obstacles.
    ''' </summary>
    Public Sub Calcola(ByVal indTipo As Integer)

        If Clima Is Nothing Then Exit Sub

        Dim ang0, ang1, indAng As Integer
        Dim e As ClsOstacolo
        Dim Ang As Double

        e = Ostacoli(indTipo)
        If indTipo = 0 Then  'ostacolo esterno
            Ang = e.Ang
            ' Boundary angles fall into the lower bracket: 10° uses 0–10 with indAng 1. Angles
            ' above 30° and negative angles both use the 30–40 bracket.
            If Ang >= 0 AndAlso Ang <= 10 Then
                ang0 = 0
                ang1 = 10
                indAng = 1
            ElseIf Ang >= 10 AndAlso Ang <= 20 Then
                ang0 = 10
                ang1 = 20
                indAng = 2
            ElseIf Ang >= 20 AndAlso Ang <= 30 Then
                ang0 = 20
                ang1 = 30
                indAng = 3
            Else
                ang0 = 30
                ang1 = 40
                indAng = 4
            End If
        Else                 'aggetto esterno
            Ang = e.Ang
            ' For the other two obstacles, angles above 45° and negative angles use the 45–60
            ' bracket.
            If Ang >= 0 AndAlso Ang <= 30 Then
                ang0 = 0
                ang1 = 30
                indAng = 1
            ElseIf Ang >= 30 AndAlso Ang <= 45 Then
                ang0 = 30
                ang1 = 45
                indAng = 2
            Else
                ang0 = 45
                ang1 = 60
                indAng = 3
            End If

        End If

        Select Case indTipo
            Case 0
                For i = 1 To 12
                    ' Interp gets the angle, the bracket ends and the table values at columns
                    ' indAng-1 and indAng. Monthly results are floored at 0, while a negative
                    ' seasonal FD is replaced by 1.
                    e.F(i) = Math.Max(0, Interp(e.Ang, ang0, ang1, Clima.Fhor(i, mIndOrient, indAng - 1), Clima.Fhor(i, mIndOrient, indAng)))
                Next
                e.FD = Interp(e.Ang, ang0, ang1, Clima.FhorD(indAng - 1), Clima.FhorD(indAng))
                If e.FD < 0 Then e.FD = 1
            Case 1
                For i = 1 To 12
                    e.F(i) = Math.Max(0, Interp(e.Ang, ang0, ang1, Clima.Fov(i, mIndOrient, indAng - 1), Clima.Fov(i, mIndOrient, indAng)))
                Next
                e.FD = Interp(e.Ang, ang0, ang1, Clima.FovD(indAng - 1), Clima.FovD(indAng))
                If e.FD < 0 Then e.FD = 1
            Case 2
                For i = 1 To 12
                    e.F(i) = Math.Max(0, Interp(e.Ang, ang0, ang1, Clima.Ffin(i, mIndOrient, indAng - 1), Clima.Ffin(i, mIndOrient, indAng)))
                Next

                e.FD = Interp(e.Ang, ang0, ang1, Clima.FfinD(indAng - 1), Clima.FfinD(indAng))
                If e.FD < 0 Then e.FD = 1
        End Select

        mFshAnno = 0
        For i = 1 To 12
            ' Obstacle 0 multiplies the smaller of the other two: 0.9 × Min(0.8, 0.7) = 0.63.
            mFsh(i) = Ostacoli(0).F(i) * Math.Min(Ostacoli(1).F(i), Ostacoli(2).F(i))
            mFshAnno += mFsh(i) * GiorniMese(i)
        Next
        ' The yearly factor is the day-weighted mean of the twelve monthly factors, using
        ' GiorniMese and a 365-day year.
        mFshAnno /= 365
        mFshD = Ostacoli(0).FD * Math.Min(Ostacoli(1).FD, Ostacoli(2).FD)
    End Sub

End Class
