' Models heat loss through the ground for one structure: a floor element Pavimento, a list of
' walls Muri and, when mBvesp is 1, a second floor element PavSosp combined in series with them.
' CalcLs turns the element geometry, the soil Lambda and the ventilation inputs into each
' element's D and Ub, then into Ls and C, and ends with CalcHg, which adds the ponti thermal
' bridges to give Hg. The Vvent, TipoTerr, Eps and Fw setters, CreaCopia and both three-argument
' Apri overloads call CalcLs, so the derived values follow those inputs. CalcLsRif and CalcLsClass
' repeat the combination with ZenvozoIO.Prog.Urif values, and they rely on the Ub values from the
' last CalcLs. Apri and Salva move the data through SQLite or OleDb, in the terra/terraElem
' tables, in an older one-table terra layout, or in the terreno table.
Imports System.Data.SQLite
Public Class ClsTerra
    Implements ICloneable, ClsInvolucro.IStruttura
    Public descr As String
    ''' <summary>
    ''' When this is 1, CalcLs, CalcLsRif, CalcLsClass and U use the series model with PavSosp and
    ''' mHV. Otherwise they sum the floor and buried-wall terms directly.
    ''' </summary>
    Protected mBvesp As Byte
    Public Pavimento As New ClsElemTerra
    ''' <summary>
    ''' The constructor and both three-argument Apri overloads leave at least one wall here, because
    ''' U, the old-layout Apri, Apri(cnn, ID) and Salva(SQLite) read Muri(0) directly.
    ''' </summary>
    Public Muri As New List(Of ClsElemTerra)
    Public PavSosp As New ClsElemTerra
    Protected mTerra As New ClsMateriale

    ''' <summary>
    ''' This holds the total wall perimeter from the last CalcLs. CalcHV and CalcLsRif/CalcLsClass
    ''' read it without recomputing it.
    ''' </summary>
    Protected mP As Double
    Protected mZ As Double
    Protected mH As Double
    ''' <summary>
    ''' The default 2 agrees with the constructor's Lambda of 2, which is what the TipoTerr setter
    ''' gives for type 2.
    ''' </summary>
    Protected mTipoTerr As Byte = 2
    Private mBg As Double
    ''' <summary>
    ''' This is 2 × floor area / perimeter. For example, 100 and 40 give 5. It is 0 when the
    ''' perimeter is 0.
    ''' </summary>
    Protected mB As Double
    Protected mLs As Double
    Private mC As Double
    Protected mHV As Double
    Protected mVvent As Double
    Protected mEps As Double
    Protected mTipoScherm As Byte
    Protected mFw As Double
    Public ponti As New List(Of ClsGiunto)
    ''' <summary>
    ''' This public field can be written from outside. CalcHg overwrites it with mLs + HtPon on
    ''' every CalcLs.
    ''' </summary>
    Public mHg As Double
    Private mHgRif As Double
    Private mHgClass As Double
    Public BB As Byte = 0
    Protected Overridable Function CreaCopia() As ClsTerra
        ' The constructor has already added a default wall, so the wall list is cleared before the
        ' copies are added.
        Dim c As New ClsTerra(mBvesp)
        With c
            .descr = Me.descr

            .Pavimento = Me.Pavimento.Clone
            .Muri.Clear()
            For Each mu As ClsElemTerra In Muri
                .Muri.Add(mu.Clone)
            Next

            .PavSosp = Me.PavSosp.Clone
            ' These steps run in order on purpose. TipoTerr writes a Lambda into the new object's
            ' own material, which .Terra then replaces with the cloned Lambda. TipoScherm resets
            ' Fw, so the copied Fw is set after it.
            .TipoTerr = Me.mTipoTerr
            .TipoScherm = Me.mTipoScherm
            .Fw = Me.mFw
            .Eps = Me.mEps
            .Vvent = Me.mVvent

            ' mBg is not copied, so the copy gets the constructor default for its mBvesp. mHgRif
            ' and mHgClass stay 0 until CalcLsRif or CalcLsClass runs on the copy.
            .Terra = Me.mTerra.Clone
            For Each p As ClsGiunto In ponti
                .ponti.Add(p.Clone)
            Next
            ' This recomputes Ls, C and Hg from the copied inputs, now that all of them are in
            ' place.
            .CalcLs()
        End With
        Return c
    End Function
    Public Function Clone() As ClsTerra
        ' Clone and ICloneable.Clone both go through the overridable CreaCopia, so a derived class
        ' changes both by overriding it.
        Return CreaCopia()
    End Function
    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        Return CreaCopia()
    End Function
    Overridable Property Terra As ClsMateriale
        Get
            Return mTerra
        End Get
        Set(ByVal value As ClsMateriale)
            mTerra = value
        End Set
    End Property
    Property Vvent As Double
        Get
            Return mVvent
        End Get
        Set(ByVal value As Double)
            mVvent = value
            CalcLs()
        End Set
    End Property
    Property TipoTerr As Byte
        Get
            Return mTipoTerr
        End Get
        Set(value As Byte)
            mTipoTerr = value
            ' Types 1, 2 and 3 set Lambda to 1.5, 2 and 3.5. Any other value leaves the current
            ' Lambda as it is, then CalcLs runs.
            Select Case mTipoTerr
                Case 1
                    mTerra.Lambda = 1.5
                Case 2
                    mTerra.Lambda = 2
                Case 3
                    mTerra.Lambda = 3.5
            End Select
            CalcLs()
        End Set
    End Property
    Property TipoScherm As Byte
        Get
            Return mTipoScherm
        End Get
        Set(value As Byte)
            mTipoScherm = value
            ' Types 0, 1 and 2 give Fw 0.02, 0.05 and 0.1, and other values keep mFw. Unlike the
            ' Fw setter, this one does not rerun CalcLs, so Ls keeps its old value until CalcLs
            ' runs.
            Select Case mTipoScherm
                Case 0
                    mFw = 0.02
                Case 1
                    mFw = 0.05
                Case 2
                    mFw = 0.1
                Case Else
            End Select
        End Set
    End Property
    ReadOnly Property Hv As Double
        Get
            Return mHV
        End Get
    End Property
    ReadOnly Property P As Double
        Get
            Return mP
        End Get
    End Property
    ReadOnly Property Z As Double
        Get
            Return mZ
        End Get
    End Property
    Property Eps As Double
        Get
            Return mEps
        End Get
        Set(ByVal value As Double)
            mEps = value
            CalcLs()
        End Set
    End Property
    Property Fw As Double
        Get
            Return mFw
        End Get
        Set(ByVal value As Double)
            mFw = value
            CalcLs()
        End Set
    End Property
    Public Sub CalcHV()
        ' The result is a plain product, so it is 0 if any factor is 0, for example when Vvent is
        ' 0. It uses mP as the last CalcLs left it.
        mHV = 725.0 * mVvent * mP * mEps * mFw
    End Sub
    Property Bvesp As Byte
        Get
            Return mBvesp
        End Get
        Set(ByVal value As Byte)
            mBvesp = value
        End Set
    End Property
    ReadOnly Property Ls As Double
        Get
            Return mLs
        End Get
    End Property
    ReadOnly Property C As Double
        Get
            Return mC
        End Get
    End Property
    Property Bg As Double
        Get
            Return mBg
        End Get
        Set(ByVal value As Double)
            mBg = value
        End Set
    End Property
    Overridable Sub CalcLs()
        If Pavimento.U = 0 Then
            Pavimento.U = 4.761904761904762
        End If
        mP = 0
        For i As Integer = 0 To Muri.Count - 1
            mP += Muri(i).P
        Next
        If mP = 0 Then
            mB = 0
        Else
            mB = 2 * Pavimento.Area / mP
        End If

        ' Depth, height and thickness are averaged with each wall's perimeter as its weight. With
        ' mP = 0 the sums are left undivided.
        mZ = 0
        mH = 0
        Dim pD As Double = 0
        For i As Integer = 0 To Muri.Count - 1
            pD += Muri(i).Spess * Muri(i).P
            mZ += Muri(i).Z * Muri(i).P
            mH += Muri(i).H * Muri(i).P
        Next
        If mP > 0 Then
            pD = pD / mP
            mZ = mZ / mP
            mH = mH / mP
        End If
        ' The floor's equivalent thickness is the mean wall thickness plus Lambda / U. For
        ' example, 0.3 + 2/0.5 gives 4.3.
        Pavimento.D = pD + mTerra.Lambda / Pavimento.U

        ' The formula depends on whether D + Z/2 is below B. For example, with B = 5, D = 4.3, Z =
        ' 0 and Lambda = 2, the log form gives 4·ln(π·5/4.3+1)/(π·5+4.3) ≈ 0.307.
        If Pavimento.D + 0.5 * mZ = 0 Then
            Pavimento.Ub = 0
        ElseIf Pavimento.D + 0.5 * mZ < mB Then
            Pavimento.Ub = 2 * mTerra.Lambda * Math.Log(Math.PI * mB / (Pavimento.D + 0.5 * mZ) + 1) / (Math.PI * B + Pavimento.D + 0.5 * mZ)
        Else
            ' For example, with B = 4 and D + Z/2 = 4.3, this gives 2/(0.457·4 + 4.3) ≈ 0.326.
            Pavimento.Ub = mTerra.Lambda / (0.457 * mB + Pavimento.D + 0.5 * mZ)
        End If

        For i As Integer = 0 To Muri.Count - 1
            ' The wall area is always rebuilt from P × (Z + H), so an area loaded from the
            ' database is replaced here.
            Muri(i).Area = Muri(i).P * (Muri(i).Z + Muri(i).H)

            If Muri(i).U = 0 Then
                Muri(i).D = 0
            Else
                Muri(i).D = mTerra.Lambda / Muri(i).U
            End If
            ' A zero depth or zero U gives Ub 0. This also avoids dividing by Z or by a zero D
            ' below.
            If Muri(i).Z = 0 Or Muri(i).U = 0 Then
                Muri(i).Ub = 0
            ElseIf Muri(i).D >= Pavimento.D Then
                Muri(i).Ub = 2 * mTerra.Lambda * (1 + 0.5 * Pavimento.D / (Pavimento.D + Muri(i).Z)) * Math.Log(Muri(i).Z / Muri(i).D + 1) / (Math.PI * Muri(i).Z)
            Else
                Muri(i).Ub = 2 * mTerra.Lambda * (1 + 0.5 * Muri(i).D / (Muri(i).D + Muri(i).Z)) * Math.Log(Muri(i).Z / Muri(i).D + 1) / (Math.PI * Muri(i).Z)
            End If
        Next

        ' The PavSosp conductance (sca) is combined in series with everything below it (scb): the
        ' floor, mHV, the buried walls and the wall height above ground. For example, 50 and 30
        ' give 50·30/80 = 18.75.
        If mBvesp = 1 Then
            CalcHV()
            Dim sca, scb As Double
            sca = PavSosp.Area * PavSosp.U
            scb = Pavimento.Area * Pavimento.Ub + mHV
            ' C starts from the floor area times PavSosp's ChiInt, not Pavimento's ChiInt.
            mC = Pavimento.Area * PavSosp.ChiInt
            For i As Integer = 0 To Muri.Count - 1
                scb += Muri(i).Z * Muri(i).P * Muri(i).Ub + Muri(i).H * Muri(i).P * Muri(i).U
                mC += Muri(i).H * Muri(i).P * Muri(i).ChiInt
            Next
            If sca + scb > 0 Then
                mLs = sca * scb / (sca + scb)
            Else
                mLs = 0
            End If
        Else
            ' Without the series model, Ls and C are the floor term plus each wall's buried band Z
            ' × P.
            mLs = Pavimento.Area * Pavimento.Ub
            mC = Pavimento.Area * Pavimento.ChiInt
            For i As Integer = 0 To Muri.Count - 1
                mLs += Muri(i).Z * Muri(i).P * Muri(i).Ub
                mC += Muri(i).Z * Muri(i).P * Muri(i).ChiInt
            Next
        End If
        ' This runs last so that Hg picks up the Ls just computed.
        CalcHg()
    End Sub
    Public Sub CalcLsRif()
        ' This uses Pavimento.Ub, the wall Ub and the wall U from the last CalcLs, so CalcLs must
        ' run first. The series branch also refreshes mHV through CalcHV.
        If mBvesp = 1 Then
            CalcHV()
            Dim sca, scb As Double
            sca = PavSosp.Area * ZenvozoIO.Prog.Urif(Enumerations.enumGeoRif.Plafone)
            scb = Pavimento.Area * Pavimento.Ub + mHV
            For i As Integer = 0 To Muri.Count - 1
                scb += Muri(i).Z * Muri(i).P * Muri(i).Ub + Muri(i).H * Muri(i).P * Muri(i).U
            Next
            If sca + scb > 0 Then
                mHgRif = sca * scb / (sca + scb)
            Else
                mHgRif = 0
            End If
            Return
        End If

        ' For example, floor area 100, mean depth 1 and perimeter 40 give 100·Urif(Plafone) +
        ' 40·Urif(Angolo). No bridge term is added, unlike Hg.
        mHgRif = Pavimento.Area * ZenvozoIO.Prog.Urif(Enumerations.enumGeoRif.Plafone) + Z * mP * ZenvozoIO.Prog.Urif(Enumerations.enumGeoRif.Angolo)
    End Sub

    Public Sub CalcLsClass()
        ' This is the same calculation as CalcLsRif, but the result goes into mHgClass.
        If mBvesp = 1 Then
            CalcHV()
            Dim sca, scb As Double
            sca = PavSosp.Area * ZenvozoIO.Prog.Urif(Enumerations.enumGeoRif.Plafone)
            scb = Pavimento.Area * Pavimento.Ub + mHV
            For i As Integer = 0 To Muri.Count - 1
                scb += Muri(i).Z * Muri(i).P * Muri(i).Ub + Muri(i).H * Muri(i).P * Muri(i).U
            Next
            If sca + scb > 0 Then
                mHgClass = sca * scb / (sca + scb)
            Else
                mHgClass = 0
            End If
            Return
        End If

        mHgClass = Pavimento.Area * ZenvozoIO.Prog.Urif(Enumerations.enumGeoRif.Plafone) + Z * mP * ZenvozoIO.Prog.Urif(Enumerations.enumGeoRif.Angolo)
    End Sub
    Public Sub CalcHg()
        ' For example, Ls 30 plus bridges totalling 5 gives Hg 35.
        mHg = mLs + HtPon
    End Sub
    ReadOnly Property Hg As Double
        Get
            Return mHg
        End Get
    End Property

    ReadOnly Property HgRif As Double
        Get
            Return mHgRif
        End Get
    End Property
    ReadOnly Property HgClass As Double
        Get
            Return mHgClass
        End Get
    End Property
    ReadOnly Property B As Double
        Get
            Return mB
        End Get
    End Property

    Default ReadOnly Property U(orient As Integer) As Double
        Get
            ' With the series model, this returns Ls per unit PavSosp area, for example 18.75/50 =
            ' 0.375. Otherwise a positive orient returns the first wall's Ub and any other orient
            ' returns the floor's Ub.
            If mBvesp = 1 Then
                If PavSosp.Area = 0 Then
                    Return 0
                End If
                Return mLs / PavSosp.Area
            End If
            If orient > 0 Then
                Return Muri(0).Ub
            End If
            Return Pavimento.Ub
        End Get
    End Property

    ReadOnly Property Ubf As Double
        Get
            Return Pavimento.Ub
        End Get
    End Property

    ReadOnly Property Ubw As Double
        Get
            ' Wall Ub values are averaged with each buried band Z × P as its weight. The result is
            ' 0 when no wall is buried.
            Dim sp As Double = 0
            Dim sa As Double = 0
            For i As Integer = 0 To Muri.Count - 1
                sp += Muri(i).Ub * Muri(i).Z * Muri(i).P
                sa += Muri(i).Z * Muri(i).P
            Next
            If sa = 0 Then
                Return 0
            End If
            Return sp / sa
        End Get
    End Property

    ReadOnly Property HtOpa As Double Implements ClsInvolucro.IStruttura.HtOpa
        Get
            Return Ls
        End Get
    End Property

    ReadOnly Property HtFin As Double Implements ClsInvolucro.IStruttura.HtFin
        Get
            Return 0
        End Get
    End Property
    ReadOnly Property HtPon As Double Implements ClsInvolucro.IStruttura.HtPon
        Get
            ' This is the sum of length × Psi over ponti, and 0 when the list is empty.
            Return ponti.Sum(Function(po) po.LunghTot * po.Psi)
        End Get
    End Property
    Sub New(ByVal bVsp As Byte)
        mBvesp = bVsp
        mTerra.cat = "TRN"
        mTerra.Descr = "Terreno"
        mTerra.Lambda = 2
        mTerra.Mu = 50
        mTerra.Colore = ZenvozoGraf.Colore("TRN")
        mLs = 0
        ' mBg is set here from the flag and changes only through the Bg property afterwards.
        mBg = If(mBvesp = 1, 0.8, 0.45)
        ' This wall guarantees that Muri(0) exists before any Apri or Salva reads it.
        Muri.Add(New ClsElemTerra)
    End Sub
    Overridable Sub Apri(ByVal cnn As SQLiteConnection, ByVal ID As Integer, ByVal IDterr As Integer)
        Dim cmd As New SQLiteCommand("", cnn)
        ' The query also filters on the current mBvesp, so only a row saved with the same flag is
        ' found.
        cmd.CommandText = String.Format("SELECT * FROM terra WHERE ID={0} AND bVesp={1} AND IDterr={2}", ID, mBvesp, IDterr)
        Dim tipoAgg As Byte = 0
        Dim dr As SQLiteDataReader
        Dim al, ll As Double
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception
            ' If the first query raises, the older layout is tried: one terra table keyed by tipo,
            ' with a row per element. If that also fails, the method returns with the object
            ' untouched, because Muri has not been cleared yet.
            tipoAgg = 1
            cmd.CommandText = String.Format("SELECT * FROM terra WHERE ID={0} AND tipo={1} ORDER BY tipoPar", ID, IDterr)
            Try
                dr = cmd.ExecuteReader
            Catch exx As Exception
                Exit Sub
            End Try
        End Try
        Muri.Clear()
        If tipoAgg = 0 Then
            If dr.HasRows Then
                dr.Read()
                descr = dr.Item("descr").ToString
                ' These fields are assigned directly, bypassing the setters, so nothing is
                ' recomputed until CalcLs at the end.
                mBvesp = dr.Item("bVesp")
                mTipoTerr = dr.Item("tipoTerr")
                mTerra.Lambda = dr.Item("lambda")
                If mBvesp = 1 Then
                    mTipoScherm = dr.Item("tipoScherm")
                    mFw = dr.Item("Fw")
                    mVvent = dr.Item("V")
                    mEps = dr.Item("eps")
                End If
                dr.Close()
                ' When IDterr is 0 or less, every terraElem row for the ID is read.
                If IDterr > 0 Then
                    cmd.CommandText = String.Format("SELECT * FROM terraElem WHERE ID={0} AND IDterr={1} ORDER BY tipoPar", ID, IDterr)
                Else
                    cmd.CommandText = String.Format("SELECT * FROM terraElem WHERE ID={0} ORDER BY tipoPar", ID)
                End If
                dr = cmd.ExecuteReader
                While dr.Read()
                    Dim el As New ClsElemTerra
                    ' In this layout, tipoPar -1 fills PavSosp and 0 fills Pavimento. Every other
                    ' value appends a new wall, in the order given by ORDER BY tipoPar.
                    Select Case CInt(dr.Item("tipoPar"))
                        Case -1
                            el = PavSosp
                        Case 0
                            el = Pavimento
                        Case Else
                            Muri.Add(el)
                    End Select
                    el.Apri(cnn, ID, IDterr, CInt(dr.Item("tipoPar")))
                End While
            End If
            dr.Close()
        Else
            Try
                ' Here tipoPar 1 is the floor, 2 a wall and 3 PavSosp. A row with any other value
                ' fills an element that is kept nowhere. An error anywhere in the loop is
                ' swallowed by the empty Catch, and the rows read so far stay applied.
                While dr.Read()
                    Dim el As New ClsElemTerra
                    Select Case CInt(dr.Item("tipoPar"))
                        Case 1
                            el = Pavimento
                        Case 2
                            Muri.Add(el)
                        Case 3
                            el = PavSosp
                    End Select
                    el.Descr = dr.Item("descr").ToString
                    el.Spess = dr.Item("spess")
                    el.ChiInt = dr.Item("chi")
                    el.U = dr.Item("U")
                    el.Area = dr.Item("area")
                    Try
                        el.P = dr.Item("P")
                        el.Z = dr.Item("Z")
                        el.H = dr.Item("H")
                    Catch
                        ' Without P/Z/H columns, the single lungh column is used instead. On the
                        ' floor row it becomes the first wall's perimeter, on a wall row that
                        ' wall's Z, and on the PavSosp row the first wall's H.
                        Select Case CInt(dr.Item("tipoPar"))
                            Case 1
                                ll = dr.Item("lungh")
                            Case 2
                                el.Z = dr.Item("lungh")
                            Case 3
                                al = dr.Item("lungh")
                        End Select
                    End Try
                    Try
                        el.Alpha = dr.Item("Alpha")
                    Catch
                        ' 0.6 matches the Alpha column default in CreaTabella.
                        el.Alpha = 0.6
                    End Try
                    If CInt(dr.Item("tipoPar")) = 1 Then
                        mTipoTerr = dr.Item("tipoTerr")
                        mTerra.Lambda = dr.Item("lambda")
                    End If
                    If CInt(dr.Item("tipoPar")) = 3 Then
                        ' The PavSosp row reuses the tipoTerr and lambda columns for the screen
                        ' type and Fw.
                        mTipoScherm = dr.Item("tipoTerr")
                        mFw = dr.Item("lambda")
                        Try
                            mVvent = dr.Item("V")
                        Catch
                        End Try
                        Try
                            mEps = dr.Item("eps")
                        Catch
                        End Try
                    End If
                    Try
                        ' The flag is taken from every row, so the last row read decides mBvesp.
                        mBvesp = dr.Item("bVesp")
                    Catch
                        mBvesp = dr.Item("tipo")
                    End Try
                End While
                dr.Close()
                ' These values are applied only after the loop, once a wall row may have added
                ' Muri(0).
                If ll > 0 Then
                    Muri(0).P = ll
                End If
                If al > 0 Then
                    Muri(0).H = al
                End If
            Catch
            Finally
                If Not dr.IsClosed Then dr.Close()
            End Try
        End If
        ' This restores the at-least-one-wall rule when nothing was loaded.
        If Muri.Any = False Then
            Muri.Add(New ClsElemTerra)
        End If
        CalcLs()
    End Sub
    Public Sub Apri(cnn As SQLiteConnection, ID As Integer)
        ' This reads only the soil data and the floor area and perimeter from terreno. Ls is not
        ' recomputed, so the caller must run CalcLs.
        Dim cmd As New SQLiteCommand(String.Format("SELECT * FROM terreno WHERE IDponte={0}", ID), cnn)
        Dim datareader As SQLiteDataReader = Nothing
        Try
            datareader = cmd.ExecuteReader()
            If Not datareader.HasRows Then Exit Sub
            datareader.Read()
            mTerra.ID = datareader("IDterr")
            Try
                Pavimento.Area = datareader("area")
                Muri(0).P = datareader("perimetro")
            Catch
                ' If the area/perimetro columns are missing, they are derived from largh and
                ' lungh. For example, 10 × 8 gives area 80 and perimeter 36.
                Dim lar As Double = datareader("largh")
                Dim lun As Double = datareader("lungh")
                Pavimento.Area = lun * lar
                Muri(0).P = (lun + lar) * 2
            End Try
            mTerra.cat = "TRN"
            mTerra.Descr = "Terreno"
            mTerra.Colore = ZenvozoGraf.Colore("TRN")
            mTerra.Lambda = datareader.Item("lambda")
            mTerra.Mu = datareader.Item("mu")
            datareader.Close()
        Catch
        Finally
            If datareader IsNot Nothing AndAlso Not datareader.IsClosed Then datareader.Close()
        End Try
    End Sub
    Overridable Sub Apri(cnn As OleDb.OleDbConnection, ID As Integer, IDterr As Integer)
        Dim cmd As New OleDb.OleDbCommand("", cnn)
        Dim tipoAgg As Byte = 0
        ' Unlike the SQLite overload, this query does not filter on bVesp, so the stored row's
        ' flag replaces mBvesp whatever flag the object was built with.
        cmd.CommandText = String.Format("SELECT * FROM terra WHERE ID={0} AND IDterr={1}", ID, IDterr)
        Dim dr As OleDb.OleDbDataReader
        Dim al, ll As Double
        Try
            dr = cmd.ExecuteReader
        Catch ex As Exception
            tipoAgg = 1
            cmd.CommandText = String.Format("SELECT * FROM terra WHERE ID={0} AND tipo={1} ORDER BY tipoPar", ID, IDterr)
            Try
                dr = cmd.ExecuteReader
            Catch exx As Exception
                Exit Sub
            End Try
        End Try
        Muri.Clear()
        If tipoAgg = 0 Then
            If dr.HasRows Then
                dr.Read()
                descr = dr.Item("descr").ToString
                mBvesp = dr.Item("bVesp")
                mTipoTerr = dr.Item("tipoTerr")
                mTerra.Lambda = dr.Item("lambda")
                If mBvesp = 1 Then
                    mTipoScherm = dr.Item("tipoScherm")
                    mFw = dr.Item("Fw")
                    mVvent = dr.Item("V")
                    mEps = dr.Item("eps")
                End If
                dr.Close()
                If IDterr > 0 Then
                    cmd.CommandText = String.Format("SELECT * FROM terraElem WHERE ID={0} AND IDterr={1} ORDER BY tipoPar", ID, IDterr)
                Else
                    cmd.CommandText = String.Format("SELECT * FROM terraElem WHERE ID={0} ORDER BY tipoPar", ID)
                End If
                dr = cmd.ExecuteReader
                While dr.Read()
                    Dim el As New ClsElemTerra
                    Select Case CInt(dr.Item("tipoPar"))
                        Case -1
                            el = PavSosp
                        Case 0
                            el = Pavimento
                        Case Else
                            Muri.Add(el)
                    End Select
                    el.Apri(cnn, ID, IDterr, CInt(dr.Item("tipoPar")))
                End While
            End If
            dr.Close()
        Else
            Try
                While dr.Read()
                    Dim el As New ClsElemTerra
                    Select Case CInt(dr.Item("tipoPar"))
                        Case 1
                            el = Pavimento
                        Case 2
                            Muri.Add(el)
                        Case 3
                            el = PavSosp
                    End Select
                    el.Descr = dr.Item("descr").ToString
                    el.Spess = dr.Item("spess")
                    el.ChiInt = dr.Item("chi")
                    el.U = dr.Item("U")
                    el.Area = dr.Item("area")
                    Try
                        el.P = dr.Item("P")
                        el.Z = dr.Item("Z")
                        el.H = dr.Item("H")
                    Catch
                        Select Case CInt(dr.Item("tipoPar"))
                            Case 1
                                ll = dr.Item("lungh")
                            Case 2
                                el.Z = dr.Item("lungh")
                            Case 3
                                al = dr.Item("lungh")
                        End Select
                    End Try
                    Try
                        el.Alpha = dr.Item("Alpha")
                    Catch
                        el.Alpha = 0.6
                    End Try
                    If CInt(dr.Item("tipoPar")) = 1 Then
                        mTipoTerr = dr.Item("tipoTerr")
                        mTerra.Lambda = dr.Item("lambda")
                    End If
                    If CInt(dr.Item("tipoPar")) = 3 Then
                        mTipoScherm = dr.Item("tipoTerr")
                        mFw = dr.Item("lambda")
                        Try
                            mVvent = dr.Item("V")
                        Catch
                        End Try
                        Try
                            mEps = dr.Item("eps")
                        Catch
                        End Try
                    End If
                    Try
                        mBvesp = dr.Item("bVesp")
                    Catch
                        mBvesp = dr.Item("tipo")
                    End Try
                End While
                dr.Close()
                If ll > 0 Then
                    Muri(0).P = ll
                End If
                If al > 0 Then
                    Muri(0).H = al
                End If
            Catch
            Finally
                If Not dr.IsClosed Then dr.Close()
            End Try
        End If
        If Muri.Any = False Then
            Muri.Add(New ClsElemTerra)
        End If
        CalcLs()
        ' The command is disposed only on this path.
        cmd.Dispose()
    End Sub
    Public Sub Salva(ByVal cnn As SQLiteConnection, ByVal ID As Integer)
        ' The numbers pass through ZenvozoUtil.VirgPunto before they are spliced into the SQL
        ' text.
        Dim cmd As New SQLiteCommand("INSERT INTO terreno (IDponte,IDterr,lambda,mu) VALUES (" & CStr(ID) & "," & CStr(mTerra.ID) & "," & ZenvozoUtil.VirgPunto(mTerra.Lambda.ToString) & "," & ZenvozoUtil.VirgPunto(mTerra.Mu.ToString) & ")", cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' When the table is missing, it is created and the insert is retried once. A second
            ' failure is ignored.
            If ex.Message Like "*no such table*" Then
                CreaTabellaGF(cnn)
                Try
                    cmd.ExecuteNonQuery()
                Catch
                End Try
            End If
        End Try

        Try
            cmd.CommandText = "UPDATE terreno SET area=" & ZenvozoUtil.VirgPunto(Pavimento.Area.ToString) & ", perimetro=" & ZenvozoUtil.VirgPunto(Muri(0).P.ToString) & " WHERE IDponte=" & CStr(ID)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed update is handled by adding both columns, zeroing them on every row and
            ' then rewriting this row. Errors on this path reach the caller.
            cmd.CommandText = "ALTER TABLE terreno ADD area DOUBLE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "ALTER TABLE terreno ADD perimetro DOUBLE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE terreno SET area=0, perimetro=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE terreno SET area=" & ZenvozoUtil.VirgPunto(Pavimento.Area.ToString) & ", perimetro=" & ZenvozoUtil.VirgPunto(Muri(0).P.ToString) & " WHERE IDponte=" & CStr(ID)
            cmd.ExecuteNonQuery()
        End Try
    End Sub
    ''' <summary>
    ''' A failed insert is passed on to the caller, so the updates below never run without the row.
    ''' </summary>
    Public Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer, Optional ByVal IDterr As Integer = 0)
        Dim cmd As New OleDb.OleDbCommand("", cnn)
        Try
            ' Only descr goes through the positional parameter, and Nothing is stored as an empty
            ' string.
            cmd.CommandText = "INSERT INTO terra (ID, IDterr, bVesp, descr, tipoTerr, lambda) VALUES (" & CStr(ID) & "," & CStr(IDterr) & "," & CStr(mBvesp) & ",?," & CStr(mTipoTerr) & "," & ZenvozoUtil.VirgPunto(mTerra.Lambda.ToString) & ")"
            cmd.Parameters.AddWithValue("@descr", If(descr, ""))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        End Try
        cmd.Parameters.Clear()
        ' The extra columns are written only under the series model. These are the columns that
        ' the new-layout Apri reads when bVesp is 1.
        If mBvesp = 1 Then
            cmd.CommandText = "UPDATE terra SET V=" & ZenvozoUtil.VirgPunto(mVvent.ToString) & ", eps=" & ZenvozoUtil.VirgPunto(mEps.ToString) & " WHERE ID=" & CStr(ID) & " AND IDterr=" & CStr(IDterr)
            cmd.ExecuteNonQuery()

            Try
                cmd.CommandText = "UPDATE terra SET tipoScherm=" & CStr(mTipoScherm) & ", Fw=" & ZenvozoUtil.VirgPunto(mFw.ToString) & " WHERE ID=" & CStr(ID) & " AND IDterr=" & CStr(IDterr)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' If the screen columns are missing, they are added with defaults, all rows are
                ' zeroed and this row is rewritten.
                cmd.CommandText = "ALTER TABLE terra ADD tipoScherm TINYINT DEFAULT 0"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "ALTER TABLE terra ADD Fw DOUBLE DEFAULT 0"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "UPDATE terra SET tipoScherm=0, Fw=0"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "UPDATE terra SET tipoScherm=" & CStr(mTipoScherm) & ", Fw=" & ZenvozoUtil.VirgPunto(mFw.ToString) & " WHERE ID=" & CStr(ID) & " AND IDterr=" & CStr(IDterr)
                cmd.ExecuteNonQuery()
            End Try
        End If

        ' Elements are saved with tipoPar 0 for the floor, 1 to Count for the walls in list order,
        ' and -1 for PavSosp. The new-layout Apri maps these codes back and keeps the wall order
        ' through ORDER BY tipoPar.
        Pavimento.Salva(cnn, ID, IDterr, 0)
        For i As Integer = 1 To Muri.Count
            Muri(i - 1).Salva(cnn, ID, IDterr, i)
        Next
        If mBvesp = 1 Then
            PavSosp.Salva(cnn, ID, IDterr, -1)
        End If
    End Sub
    Private Sub CreaTabellaGF(ByVal cnn As SQLiteConnection)
        ' A table created here already has area and perimetro, so Apri(cnn, ID) reads them
        ' directly and does not need the largh/lungh fallback.
        Dim strSQL As String = "CREATE TABLE terreno (
        IDponte INTEGER DEFAULT 0,
        IDterr TINYINT DEFAULT 0,
        area DOUBLE DEFAULT 0,
        perimetro DOUBLE DEFAULT 0,
        lambda DOUBLE DEFAULT 0,
        mu DOUBLE DEFAULT 0)"
        Dim cmd As New SQLiteCommand(strSQL, cnn)
        cmd.ExecuteNonQuery()
    End Sub

    Protected Sub CreaTabella(ByVal cnn As SQLiteConnection)
        Dim strSQL As String
        ' The columns match those read by the new-layout Apri, including bVesp, so its first query
        ' succeeds against these tables.
        strSQL = "CREATE TABLE terra (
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
        Dim cmd As New SQLiteCommand(strSQL, cnn)
        cmd.ExecuteNonQuery()

        strSQL = "CREATE TABLE terraElem (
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
        cmd.CommandText = strSQL
        cmd.ExecuteNonQuery()

    End Sub
End Class

Namespace Enumerations
    ''' <summary>
    ''' Reference-U tables of ClsProg.Urif for the ground: Plafone the floor slab (Pav), Angolo the
    ''' buried band along the perimeter (Par).
    ''' </summary>
    Public Enum enumGeoRif
        ''' <summary>
        ''' In both branches, Angolo multiplies Z × mP. Plafone multiplies the floor area, or
        ''' PavSosp.Area under the series model.
        ''' </summary>
        Angolo = 1
        Plafone = 2
    End Enum
End Namespace
