''' <summary>
''' Models a structure in contact with the ground as a suspended floor, a floor and a list of walls,
''' each a ClsElemTerra, together with a soil material and a list of thermal bridges. Pareti exposes
''' the elements together for the base class, HtOpa reports mLs, HtPon sums the bridges and Ht adds
''' the two. The Vvent, Eps, Fw and TipoTerr setters re-run CalcLs after they change state, and
''' loading ends with CalcLs too. The Apri overloads load from SQLite or OleDb. They first try a
''' header row in terra plus element rows in terraElem, and fall back to an older single-table
''' layout whose tipoPar codes differ. Salva writes back through OleDb using the codes that the
''' newer layout reads.
''' </summary>
Public Class ClsTerra
    Inherits ClsStrutturaBase(Of ClsElemTerra, ClsFinestra, ClsGiunto)
    Implements ICloneable

    ''' <summary>
    ''' Order is always suspended floor, floor, then walls in list order. A new list is built on
    ''' each call, so adding to the result does not change the structure.
    ''' </summary>
    Public Overrides ReadOnly Property Pareti As List(Of ClsElemTerra)
        Get
            Return {PavSosp, Pavimento}.Concat(Muri).ToList
        End Get
    End Property

    Public Overrides ReadOnly Property Finestre As List(Of ClsFinestra)
        Get
            ' A fresh empty list on every call, consistent with HtFin returning 0.
            Return New List(Of ClsFinestra)
        End Get
    End Property

    Public Overrides ReadOnly Property Ponti As List(Of ClsGiunto)
        Get
            ' Returns the live list, which is how CreaCopia adds cloned bridges into the copy.
            Return mPonti
        End Get
    End Property

    ''' <summary>
    ''' Builds a deep copy: elements, soil material and bridges are cloned through their own Clone,
    ''' and scalar settings are copied. It finishes with CalcLs, so the copy's derived value is
    ''' computed from its own data.
    ''' </summary>
    Protected Overridable Function CreaCopia() As ClsTerra
        Dim result As New ClsTerra(mBvesp) With {
            .descr = descr,
            .Pavimento = Pavimento.Clone
        }
        ' The constructor has already added one default wall, which must go or the copy would have
        ' one wall too many.
        result.Muri.Clear()
        For Each p As ClsElemTerra In Muri
            result.Muri.Add(p.Clone)
        Next
        result.PavSosp = PavSosp.Clone
        result.mFw = mFw
        result.mEps = mEps
        result.mVvent = mVvent
        result.mTipoScherm = mTipoScherm
        ' Going through the property runs the Lambda mapping on the copy's material. The next line
        ' then replaces mTerra with a clone of the source material, so the source's Lambda is what
        ' survives.
        result.TipoTerr = mTipoTerr
        result.Terra = mTerra.Clone
        For Each p As ClsGiunto In Ponti
            result.Ponti.Add(p.Clone)
        Next
        result.CalcLs()
        Return result
    End Function

    ''' <summary>
    ''' Typed clone; both this and the ICloneable version route through the overridable CreaCopia,
    ''' so a subclass override serves both.
    ''' </summary>
    Function Clone() As ClsTerra
        Return CreaCopia()
    End Function

    Protected Function CloneIA() As Object Implements ICloneable.Clone
        Return CreaCopia()
    End Function

    Public PavSosp As New ClsElemTerra, Pavimento As New ClsElemTerra
    Public Muri As New List(Of ClsElemTerra)
    ''' <summary>
    ''' Given its fixed category, description, Lambda 2.0 and Mu 50 in the constructor.
    ''' </summary>
    Protected mTerra As New ClsMateriale ' Materiale terreno
    Protected mVvent As Double
    ''' <summary>
    ''' Replacing the material does not call CalcLs.
    ''' </summary>
    Public Overridable Property Terra As ClsMateriale
        Get
            Return mTerra
        End Get
        Set(value As ClsMateriale)
            mTerra = value
        End Set
    End Property

    Public Property Vvent() As Double
        Get
            Return mVvent
        End Get
        Set(ByVal value As Double)
            mVvent = value
            CalcLs()
        End Set
    End Property

    ''' <summary>
    ''' The default 2 matches the constructor's Lambda of 2.0, which is what case 2 assigns.
    ''' </summary>
    Protected mTipoTerr As Byte = 2
    Public Property TipoTerr() As Byte
        Get
            Return mTipoTerr
        End Get
        Set(ByVal value As Byte)
            mTipoTerr = value
            ' For example, TipoTerr = 3 sets Lambda to 3.5. Any value outside 1 to 3 is still
            ' stored and CalcLs still runs, but Lambda is left unchanged.
            Select Case mTipoTerr
                Case 1 : mTerra.Lambda = 1.5
                Case 2 : mTerra.Lambda = 2.0
                Case 3 : mTerra.Lambda = 3.5
            End Select
            CalcLs()
        End Set
    End Property

    Protected mPonti As New List(Of ClsGiunto)
    Protected BB As Integer = 0

    Protected mTipoScherm As Byte
    Public Property TipoScherm() As Byte
        Get
            Return mTipoScherm
        End Get
        Set(ByVal value As Byte)
            mTipoScherm = value
            ' Maps 0, 1 and 2 to Fw 0.02, 0.05 and 0.1, and other values leave mFw as it was. This
            ' writes mFw directly, so unlike the Fw setter it does not run CalcLs.
            Select Case mTipoScherm
                Case 0
                    mFw = 0.02
                Case 1
                    mFw = 0.05
                Case 2
                    mFw = 0.1
            End Select
        End Set
    End Property

    Protected mHV As Double
    Public ReadOnly Property Hv As Double
        Get
            Return mHV
        End Get
    End Property

    Protected mP As Double
    Public ReadOnly Property P As Double
        Get
            Return mP
        End Get
    End Property

    Protected mZ As Double
    Public ReadOnly Property Z As Double
        Get
            Return mZ
        End Get
    End Property

    Protected mEps As Double
    Public Property Eps() As Double
        Get
            Return mEps
        End Get
        Set(ByVal value As Double)
            mEps = value
            CalcLs()
        End Set
    End Property

    Protected mFw As Double
    Public Property Fw() As Double
        Get
            Return mFw
        End Get
        Set(ByVal value As Double)
            mFw = value
            CalcLs()
        End Set
    End Property

    ''' <summary>
    ''' mHV is only set here, so Hv stays stale until this is called again after Vvent, P, Eps or Fw
    ''' change. For example, Vvent 1, P 10, Eps 0.003 and Fw 0.05 give 725 × 1 × 10 × 0.003 × 0.05 =
    ''' 1.0875.
    ''' </summary>
    Public Sub CalcHV()
        mHV = 725 * mVvent * mP * mEps * mFw
    End Sub

    Protected mBvesp As Byte
    ''' <summary>
    ''' The setter does not touch mBg, which is derived from Bvesp only in the constructor.
    ''' </summary>
    Public Property Bvesp() As Byte
        Get
            Return mBvesp
        End Get
        Set(ByVal value As Byte)
            mBvesp = value
        End Set
    End Property

    Protected mC As Double
    Public ReadOnly Property C As Double
        Get
            Return mC
        End Get
    End Property

    Protected mBg As Double
    Public Property Bg() As Double
        Get
            Return mBg
        End Get
        Set(ByVal value As Double)
            mBg = value
        End Set
    End Property

    Protected mHgRif As Double
    Public ReadOnly Property HgRif As Double
        Get
            Return mHgRif
        End Get
    End Property

    Protected mHgClass As Double
    Public ReadOnly Property HgClass As Double
        Get
            Return mHgClass
        End Get
    End Property

    Protected mB As Double
    Public ReadOnly Property B As Double
        Get
            Return mB
        End Get
    End Property

    Public ReadOnly Property Ubf As Double
        Get
            Return Pavimento.U
        End Get
    End Property

    ''' <summary>
    ''' Average of wall U values weighted by Z × P. For example, walls (U 0.5, Z 1, P 10) and (U 1,
    ''' Z 2, P 5) give PU = 5 + 10 = 15 and a weight of 10 + 10 = 20, so the result is 0.75. With no
    ''' walls or zero total weight it returns 0 instead of dividing by zero.
    ''' </summary>
    Public ReadOnly Property Ubw As Double
        Get
            Dim temp, PU As Double
            For i As Integer = 0 To Muri.Count - 1
                PU += Muri(i).U * Muri(i).Z * Muri(i).P
                temp += Muri(i).Z * Muri(i).P
            Next
            If temp = 0 Then
                Ubw = 0
            Else
                Ubw = PU / temp
            End If
        End Get
    End Property

    Public Overrides ReadOnly Property HtOpa As Double
        Get
            Return mLs
        End Get
    End Property

    Public Overrides ReadOnly Property HtFin As Double
        Get
            Return 0
        End Get
    End Property

    Public Overrides ReadOnly Property HtPon As Double
        Get
            ' Sum over the bridges, which is 0 when there are none.
            Return Ponti.Sum(Function(po) po.Ht)
        End Get
    End Property

    Public Overrides ReadOnly Property Ht As Double
        Get
            Return HtOpa + HtPon
        End Get
    End Property

    ''' <summary>
    ''' Largest Ht among the elements and among the bridges. DefaultIfEmpty makes an empty bridge
    ''' list contribute 0 rather than throwing.
    ''' </summary>
    Public Overrides ReadOnly Property Htmax As Double
        Get
            Dim l(1) As Double
            l(0) = Pareti.Select(Function(par) par.Ht).DefaultIfEmpty(0).Max
            l(1) = Ponti.Select(Function(pon) pon.Ht).DefaultIfEmpty(0).Max
            Return l.Max
        End Get
    End Property

    ''' <summary>
    ''' Bg defaults to 0.8 when bVsp is 1 and to 0.45 otherwise. The single default wall means
    ''' Muri(0) exists before any Apri call writes to it.
    ''' </summary>
    Public Sub New(bVsp As Byte)
        mBvesp = bVsp
        Tipo = ClsStrutturaBase(Of ClsElemTerra, ClsFinestra, ClsGiunto).TipoUbicazione.Controterra
        mTerra.cat = "TRN"
        mTerra.Descr = "Terreno"
        mTerra.Lambda = 2.0
        mTerra.Mu = 50.0
        mTerra.Colore = ZenvozoGraf.Colore("TRN")
        mLs = 0
        mBg = If(mBvesp = 1, 0.8, 0.45)
        Muri.Add(New ClsElemTerra)
    End Sub

    ''' <summary>
    ''' Appends a reference row to the table the base method wrote last. It then merges column 2 of
    ''' the first row down across every other row, including the new one. For example, with 4 rows
    ''' MergeDown becomes 3.
    ''' </summary>
    Public Overrides Sub ScriviHT(ByVal sec As MigraDoc.DocumentObjectModel.Section)
        MyBase.ScriviHT(sec)
        With sec.LastTable
            With .AddRow
                .Cells(0).AddParagraph("Di riferimento")
                .Cells(1).AddParagraph(HgRif.ToString("0.00"))
            End With
            .Rows(0).Cells(2).MergeDown = .Rows.Count - 1
        End With
    End Sub

    ''' <summary>
    ''' The first query also filters by bVesp. If it throws, Vecc = 1 switches to the older layout,
    ''' selected by the tipo column. If that fails too the method returns before Muri is cleared, so
    ''' the current state is kept.
    ''' </summary>
    Public Overridable Overloads Sub Apri(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer, ByVal IDterr As Integer)
        Dim sqlc As New SQLite.SQLiteCommand("", cnn), rst As SQLite.SQLiteDataReader
        sqlc.CommandText = String.Format("SELECT * FROM terra WHERE ID={0} AND bVesp={1} AND IDterr={2}", ID, mBvesp, IDterr)
        Dim Vecc As Byte = 0
        Try
            rst = sqlc.ExecuteReader
        Catch ex As Exception
            Vecc = 1
            sqlc.CommandText = String.Format("SELECT * FROM terra WHERE ID={0} AND tipo={1} ORDER BY tipoPar", ID, IDterr)
            Try
                rst = sqlc.ExecuteReader
            Catch
                Exit Sub
            End Try
        End Try
        Dim H2, hr As Double
        Muri.Clear()
        If Vecc = 0 Then
            ' The newer layout keeps one header row. The screening values are read only when the
            ' stored bVesp is 1, otherwise the current values remain.
            If rst.HasRows Then
                rst.Read()
                descr = rst("descr").ToString
                mBvesp = rst("bVesp")
                mTipoTerr = rst("tipoTerr")
                mTerra.Lambda = rst("lambda")
                If mBvesp = 1 Then
                    mTipoScherm = rst("tipoScherm")
                    mFw = rst("Fw")
                    mVvent = rst("V")
                    mEps = rst("eps")
                End If
                rst.Close()

                ' With IDterr of 0 or less, every element row for the ID is loaded.
                If IDterr > 0 Then
                    sqlc.CommandText = String.Format("SELECT * FROM terraElem WHERE ID={0} AND IDterr={1} ORDER BY tipoPar", ID, IDterr)
                Else
                    sqlc.CommandText = String.Format("SELECT * FROM terraElem WHERE ID={0} ORDER BY tipoPar", ID)
                End If
                rst = sqlc.ExecuteReader
                While rst.Read
                    Dim elT As New ClsElemTerra
                    ' Code -1 fills PavSosp, 0 fills Pavimento and any other code appends a new
                    ' wall. Ordering by tipoPar keeps walls in the 1..n order Salva writes, and
                    ' each element then loads its own data through its Apri.
                    Select Case CInt(rst("tipoPar"))
                        Case -1 : elT = PavSosp
                        Case 0 : elT = Pavimento
                        Case Else : Muri.Add(elT)
                    End Select
                    elT.Apri(cnn, ID, IDterr, CInt(rst("tipoPar")))
                End While
            End If
            ' Also closes the reader when the header query returned no rows.
            rst.Close()
        Else
            Try
                While rst.Read
                    Dim elT As New ClsElemTerra
                    ' Older codes are 1 for floor, 2 for wall and 3 for suspended floor. A row
                    ' with any other code fills a throwaway element.
                    Select Case CInt(rst("tipoPar"))
                        Case 1 : elT = Pavimento
                        Case 2 : Muri.Add(elT)
                        Case 3 : elT = PavSosp
                    End Select
                    elT.Descr = rst("descr").ToString
                    elT.Spess = rst("spess")
                    elT.ChiInt = rst("chi")
                    elT.U = rst("U")
                    elT.Area = rst("area")
                    ' When the P, Z and H columns are missing, lungh is used instead. The floor's
                    ' value is held in hr, a wall's becomes its Z, and the suspended floor's is
                    ' held in H2.
                    Try
                        elT.P = rst("P") : elT.Z = rst("Z") : elT.H = rst("H")
                    Catch
                        Select Case CInt(rst("tipoPar"))
                            Case 1 : hr = rst("lungh")
                            Case 2 : elT.Z = rst("lungh")
                            Case 3
                                H2 = rst("lungh")
                        End Select
                    End Try
                    Try
                        elT.Alpha = rst("Alpha")
                    Catch
                        ' Alpha falls back to 0.6, the same default the SQLite terraElem table
                        ' declares.
                        elT.Alpha = 0.6
                    End Try
                    ' In the older layout the floor row carries the soil type and Lambda.
                    If CInt(rst("tipoPar")) = 1 Then
                        mTipoTerr = rst("tipoTerr")
                        mTerra.Lambda = rst("lambda")
                    End If
                    ' The suspended-floor row reuses the tipoTerr and lambda columns for the
                    ' screening type and Fw.
                    If CInt(rst("tipoPar")) = 3 Then
                        mTipoScherm = rst("tipoTerr")
                        mFw = rst("lambda")
                        Try
                            mVvent = rst("V")
                        Catch
                        End Try
                        Try
                            mEps = rst("eps")
                        Catch
                        End Try
                    End If
                    Try
                        ' Falls back to the tipo column when bVesp is absent; the value is taken
                        ' from the last row read.
                        mBvesp = rst("bVesp")
                    Catch
                        mBvesp = rst("tipo")
                    End Try
                End While
                rst.Close()

                ' The held floor and suspended-floor lengths go onto the first wall's P and H,
                ' only when positive.
                If hr > 0 Then
                    Muri(0).P = hr
                End If
                If H2 > 0 Then
                    Muri(0).H = H2
                End If
            Catch
            Finally
                ' Any error during reading ends the loop while keeping what was loaded so far, and
                ' the reader is still closed.
                If Not rst.IsClosed Then rst.Close()
            End Try
        End If

        ' Ensures at least one wall so that code indexing Muri(0) finds an element.
        If (Not Muri.Any) Then Muri.Add(New ClsElemTerra)
        CalcLs()
        sqlc.Dispose()
    End Sub

    ''' <summary>
    ''' Reads one row from terreno keyed by IDponte. When the area and perimetro columns are
    ''' missing, it treats largh and lungh as a rectangle: 4 by 5 gives area 20 and perimeter 18. It
    ''' writes to Muri(0) without adding one and does not call CalcLs. Errors are swallowed, leaving
    ''' any values already assigned.
    ''' </summary>
    Public Overloads Sub Apri(ByVal cnn As SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim sqlc As New SQLite.SQLiteCommand(String.Format("SELECT * FROM terreno WHERE IDponte={0}", ID), cnn), rst As SQLite.SQLiteDataReader
        Try
            rst = sqlc.ExecuteReader
            If Not rst.HasRows Then rst.Close() : Exit Sub
            rst.Read()
            mTerra.ID = rst("IDterr")
            Try
                Pavimento.Area = rst("area")
                Muri(0).P = rst("perimetro")
            Catch
                Dim l As Double = rst("largh"), h As Double = rst("lungh")
                Pavimento.Area = h * l
                Muri(0).P = 2 * (h + l)
            End Try
            mTerra.cat = "TRN"
            mTerra.Descr = "Terreno"
            mTerra.Colore = ZenvozoGraf.Colore("TRN")
            mTerra.Lambda = rst("lambda")
            mTerra.Mu = rst("mu")
            rst.Close()
        Catch
        Finally
            If rst IsNot Nothing AndAlso Not rst.IsClosed Then rst.Close()
            sqlc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the SQLite overload, except that the first query does not filter by bVesp and
    ''' the no-rows case closes the reader inside its own branch.
    ''' </summary>
    Public Overridable Overloads Sub Apri(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer, ByVal IDterr As Integer)
        Dim sqlc As New OleDb.OleDbCommand("", cnn), rst As OleDb.OleDbDataReader
        sqlc.CommandText = String.Format("SELECT * FROM terra WHERE ID={0} AND IDterr={1}", ID, IDterr)
        Dim Vecc As Byte = 0
        Try
            rst = sqlc.ExecuteReader
        Catch ex As Exception
            Vecc = 1
            sqlc.CommandText = String.Format("SELECT * FROM terra WHERE ID={0} AND tipo={1} ORDER BY tipoPar", ID, IDterr)
            Try
                rst = sqlc.ExecuteReader
            Catch
                Exit Sub
            End Try
        End Try
        Dim H2, hr As Double
        Muri.Clear()
        If Vecc = 0 Then
            If rst.HasRows Then
                rst.Read()
                descr = rst("descr").ToString
                mBvesp = rst("bVesp")
                mTipoTerr = rst("tipoTerr")
                mTerra.Lambda = rst("lambda")
                If mBvesp = 1 Then
                    mTipoScherm = rst("tipoScherm")
                    mFw = rst("Fw")
                    mVvent = rst("V")
                    mEps = rst("eps")
                End If
                rst.Close()

                If IDterr > 0 Then
                    sqlc.CommandText = String.Format("SELECT * FROM terraElem WHERE ID={0} AND IDterr={1} ORDER BY tipoPar", ID, IDterr)
                Else
                    sqlc.CommandText = String.Format("SELECT * FROM terraElem WHERE ID={0} ORDER BY tipoPar", ID)
                End If
                rst = sqlc.ExecuteReader
                While rst.Read
                    Dim elT As New ClsElemTerra
                    Select Case CInt(rst("tipoPar"))
                        Case -1 : elT = PavSosp
                        Case 0 : elT = Pavimento
                        Case Else : Muri.Add(elT)
                    End Select
                    elT.Apri(cnn, ID, IDterr, CInt(rst("tipoPar")))
                End While
                rst.Close()
            Else
                rst.Close()
            End If
        Else
            Try
                While rst.Read
                    Dim elT As New ClsElemTerra
                    Select Case CInt(rst("tipoPar"))
                        Case 1 : elT = Pavimento
                        Case 2 : Muri.Add(elT)
                        Case 3 : elT = PavSosp
                    End Select
                    elT.Descr = rst("descr").ToString
                    elT.Spess = rst("spess")
                    elT.ChiInt = rst("chi")
                    elT.U = rst("U")
                    elT.Area = rst("area")
                    Try
                        elT.P = rst("P") : elT.Z = rst("Z") : elT.H = rst("H")
                    Catch
                        Select Case CInt(rst("tipoPar"))
                            Case 1 : hr = rst("lungh")
                            Case 2 : elT.Z = rst("lungh")
                            Case 3
                                H2 = rst("lungh")
                        End Select
                    End Try
                    Try
                        elT.Alpha = rst("Alpha")
                    Catch
                        elT.Alpha = 0.6
                    End Try
                    If CInt(rst("tipoPar")) = 1 Then
                        mTipoTerr = rst("tipoTerr")
                        mTerra.Lambda = rst("lambda")
                    End If
                    If CInt(rst("tipoPar")) = 3 Then
                        mTipoScherm = rst("tipoTerr")
                        mFw = rst("lambda")
                        Try
                            mVvent = rst("V")
                        Catch
                        End Try
                        Try
                            mEps = rst("eps")
                        Catch
                        End Try
                    End If
                    Try
                        mBvesp = rst("bVesp")
                    Catch
                        mBvesp = rst("tipo")
                    End Try
                End While
                rst.Close()

                If hr > 0 Then
                    Muri(0).P = hr
                End If
                If H2 > 0 Then
                    Muri(0).H = H2
                End If
            Catch
            Finally
                If Not rst.IsClosed Then rst.Close()
            End Try
        End If

        If (Not Muri.Any) Then Muri.Add(New ClsElemTerra)
        CalcLs()
        sqlc.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the header row, then saves the floor as code 0, walls as 1..n and the suspended floor
    ''' as -1 only when bVesp is 1. These match the codes the newer Apri reads. Existing rows are
    ''' not removed here.
    ''' </summary>
    Public Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer, Optional ByVal IDterr As Integer = 0)
        Dim sqlc As New OleDb.OleDbCommand("", cnn)
        Try
            sqlc.CommandText = "INSERT INTO terra (ID, IDterr, bVesp, descr, tipoTerr, lambda) VALUES (" & _
                                ID & "," & IDterr & "," & _
                                mBvesp & ",?," & _
                                mTipoTerr & "," & ZenvozoUtil.VirgPunto(mTerra.Lambda.ToString) & ")"
            ' descr is bound to the ? placeholder; a null descr becomes an empty string.
            sqlc.Parameters.AddWithValue("descr", If(descr, ""))
            sqlc.ExecuteNonQuery()
        Catch ex As Exception
            ' An insert failure is rethrown, so none of the elements get saved.
            Throw
        End Try
        ' Drops the descr parameter so the later UPDATE commands, which have no placeholder, run
        ' with none.
        sqlc.Parameters.Clear()
        If mBvesp = 1 Then
            sqlc.CommandText = "UPDATE terra SET V=" & ZenvozoUtil.VirgPunto(mVvent.ToString) & ", eps=" & ZenvozoUtil.VirgPunto(mEps.ToString) &
                    " WHERE ID=" & ID & " AND IDterr=" & IDterr
            sqlc.ExecuteNonQuery()
            Try
                ' If this update fails, tipoScherm and Fw are added as columns, set to 0 in every
                ' row, and the update is retried. A failure in that path propagates.
                sqlc.CommandText = "UPDATE terra SET tipoScherm=" & mTipoScherm & ", Fw=" & ZenvozoUtil.VirgPunto(mFw.ToString) &
                " WHERE ID=" & ID & " AND IDterr=" & IDterr
                sqlc.ExecuteNonQuery()
            Catch ex As Exception
                sqlc.CommandText = "ALTER TABLE terra ADD tipoScherm TINYINT DEFAULT 0"
                sqlc.ExecuteNonQuery()
                sqlc.CommandText = "ALTER TABLE terra ADD Fw DOUBLE DEFAULT 0"
                sqlc.ExecuteNonQuery()
                sqlc.CommandText = "UPDATE terra SET tipoScherm=0, Fw=0"
                sqlc.ExecuteNonQuery()
                sqlc.CommandText = "UPDATE terra SET tipoScherm=" & mTipoScherm & ", Fw=" & ZenvozoUtil.VirgPunto(mFw.ToString) &
                " WHERE ID=" & ID & " AND IDterr=" & IDterr
                sqlc.ExecuteNonQuery()
            End Try
        End If

        Pavimento.Salva(cnn, ID, IDterr, 0)
        For i = 1 To Muri.Count
            Muri(i - 1).Salva(cnn, ID, IDterr, i)
        Next
        If mBvesp = 1 Then
            PavSosp.Salva(cnn, ID, IDterr, -1)
        End If

    End Sub

    ''' <summary>
    ''' Creates the terreno table read by the single-ID Apri overload.
    ''' </summary>
    Private Sub CreaTabellaGF(cnn As SQLite.SQLiteConnection)
        Dim sqlc As SQLite.SQLiteCommand, str As String
        str = "CREATE TABLE terreno (
        IDponte INTEGER DEFAULT 0,
        IDterr TINYINT DEFAULT 0,
        area DOUBLE DEFAULT 0,
        perimetro DOUBLE DEFAULT 0,
        lambda DOUBLE DEFAULT 0,
        mu DOUBLE DEFAULT 0)"
        sqlc = New SQLite.SQLiteCommand(str, cnn)
        sqlc.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Creates terra and terraElem with the columns the SQLite Apri reads in the newer layout.
    ''' Alpha defaults to 0.6 to match the load fallback.
    ''' </summary>
    Protected Sub CreaTabella(ByVal cnn As SQLite.SQLiteConnection)
        Dim sqlc As SQLite.SQLiteCommand, str As String
        'CREATE TABELLA TERRA
        str = "CREATE TABLE terra (
        ID INTEGER DEFAULT 0,
        IDterr INTEGER DEFAULT 0,
        bVesp TINYINT DEFAULT 0,
        descr TEXT,
        tipoTerr TINYINT DEFAULT 0,
        lambda DOUBLE DEFAULT 0,
        V DOUBLE DEFAULT 0,
        eps DOUBLE DEFAULT 0,
        tipoScherm TINYINT DEFAULT 0,
        Fw DOUBLE DEFAULT 0)"
        sqlc = New SQLite.SQLiteCommand(str, cnn)
        sqlc.ExecuteNonQuery()

        'CREATE TABELLA TERRAELEM
        str = "CREATE TABLE terraElem (
        ID INTEGER DEFAULT 0,
        IDterr INTEGER DEFAULT 0,
        tipoPar INTEGER DEFAULT 0,
        descr TEXT,
        spess DOUBLE DEFAULT 0,
        chi DOUBLE DEFAULT 0,
        U DOUBLE DEFAULT 0,
        area DOUBLE DEFAULT 0,
        P DOUBLE DEFAULT 0,
        Z DOUBLE DEFAULT 0,
        H DOUBLE DEFAULT 0,
        Alpha DOUBLE DEFAULT 0.6)"
        sqlc.CommandText = str
        sqlc.ExecuteNonQuery()
    End Sub
End Class
