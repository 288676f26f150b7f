' Models a layered wall or slab for heat-transfer calculations. It extends ClsPareteBase with
' surface resistances, steady-state transmittance and dynamic parameters. Setting orientation or
' Bint runs CalcRs, which sets the surface resistances and then CalcU. CalcU walks the layers from
' the outer face inward, summing resistance and heat capacity and folding ventilated cavities in
' through CalcIntDebVent. CalcF then passes the resulting U values to the shared ParInerz to
' obtain Yie and the Chi values, and the same state fills the layer grid, the MigraDoc report and
' the database rows.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables

Public Class ClsPareteTermica
    Inherits ClsPareteBase

    ''' <summary>
    ''' Sum of layer surface masses leaving out the INT and VPT categories, rebuilt by CalcMassaSup
    ''' after the base total.
    ''' </summary>
    Protected mMassaSupInt As Double

    'Per il calcolo dello Yie (Parete Verso interno)
    Protected mU As Double
    ''' <summary>
    ''' Total resistance using the standard surface set, rebuilt by CalcU; the U setter also keeps
    ''' it equal to 1/U when U is positive.
    ''' </summary>
    Protected mRes As Double
    ''' <summary>
    ''' Areal heat capacity that CalcU sums as 0.001*C*Rho*Spess per layer; e.g. C 1000, Rho 1800
    ''' and Spess 0.25 add 450.
    ''' </summary>
    Protected mChi As Double
    Protected mYie As Double
    Protected mChiInt As Double
    Protected mChiEst As Double
    ''' <summary>
    ''' Transmittance and resistance built from the second set of surface and layer resistances (the
    ''' Est values); CalcF passes mUest to the Yie calculation.
    ''' </summary>
    Protected mUest As Double
    Protected mResEst As Double
    ''' <summary>
    ''' These defaults equal what CalcRs assigns to a vertical wall whose Bint is not 1, so a new
    ''' object matches that case before CalcRs first runs.
    ''' </summary>
    Protected mRsi As Double = 0.13
    Protected mRse As Double = 0.04
    Protected mRsiEst As Double = 0.125
    Protected mRseEst As Double = 0.074


    ''' <summary>
    ''' Adjacent-zone code documented on Bint; the value 1 makes CalcRs copy the inside surface
    ''' resistances onto the outside.
    ''' </summary>
    Protected mBint As Byte
    ''' <summary>
    ''' 1-based index of the ventilated-cavity layer at which CalcU restarts the resistance sum, or
    ''' 0 when there is none; layers before it show "-" in the grid and the report.
    ''' </summary>
    Protected mBvent As Byte
    ''' <summary>
    ''' Variabile che contiene lo spessore dei materiali esterni all'intercapedine
    ''' </summary>
    ''' <remarks></remarks>
    Protected mSpessFuoriInterc As Double
    'Parametri di inerzia
    Public ParInerz As New ClsParamInerz
    ''' <summary>
    ''' SupEst is created here because Alpha, CreaCopia, Apri and Salva all dereference it.
    ''' </summary>
    Sub New()
        MyBase.New
        SupEst = New ClsSupEsterna
    End Sub
    Private _SupEst As ClsSupEsterna
    Public Property SupEst As ClsSupEsterna
        Get
            Return _SupEst
        End Get
        Set(ByVal value As ClsSupEsterna)
            _SupEst = value
        End Set
    End Property

    ''' <summary>
    ''' Raised by the Area getter just before mArea is read, so a handler can update mArea
    ''' synchronously.
    ''' </summary>
    Public Event GetArea()

    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim c As ClsPareteTermica = MyBase.CreaCopia
        c.mBint = mBint
        ' CalcRs runs on this instance, not on the copy, and the unqualified materiali and CalcF
        ' inside the With block also act on this instance; its refreshed values are what get
        ' copied into c.
        CalcRs()
        With c
            If materiali.Any Then CalcF()
            .mU = mU
            .mRes = mRes
            .mYie = mYie
            .mChiInt = mChiInt
            .mRse = mRse
            .mRsi = mRsi
            .SupEst = SupEst.Clone
        End With
        Return c
    End Function
    ''' <summary>
    ''' Shadows the base Clone to return the derived type; note that CreaCopia also recomputes this
    ''' instance's resistances.
    ''' </summary>
    Public Shadows Function Clone() As ClsPareteTermica
        Return CreaCopia()
    End Function
    ''' <summary>
    ''' Valore dell'assorbimento
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property Alpha As Double
        Get
            ' Absorption is stored on the external-surface object, not on the wall.
            Alpha = SupEst.Alpha
        End Get
        Set(ByVal Value As Double)
            SupEst.Alpha = Value
        End Set
    End Property
    ReadOnly Property Bvent As Byte
        Get
            Bvent = mBvent
        End Get
    End Property
    ReadOnly Property MassaSupInt As Double
        Get
            MassaSupInt = mMassaSupInt
        End Get
    End Property
    ReadOnly Property SpessFuoriInterc As Double
        Get
            SpessFuoriInterc = mSpessFuoriInterc
        End Get
    End Property
    Property Yie As Double
        Get
            Yie = mYie
        End Get
        Set(ByVal value As Double)
            mYie = value
        End Set
    End Property
    Property ChiInt As Double
        Get
            ChiInt = mChiInt
        End Get
        Set(ByVal value As Double)
            mChiInt = value
        End Set
    End Property
    Property ChiEst As Double
        Get
            ChiEst = mChiEst
        End Get
        Set(ByVal value As Double)
            mChiEst = value
        End Set
    End Property
    Overridable Property Chi As Double
        Get
            Chi = mChi
        End Get
        Set(ByVal value As Double)
            mChi = value
        End Set
    End Property
    Overridable Property U As Double
        Get
            U = mU
        End Get
        Set(ByVal Value As Double)
            mU = Value
            ' For zero or negative U, Res keeps its previous value; e.g. U 0.5 gives Res 2, then U
            ' 0 leaves Res at 2.
            If mU > 0 Then mRes = 1 / mU
        End Set
    End Property
    ReadOnly Property Res As Double ' mRes
        Get
            Res = mRes
        End Get
    End Property
    Overridable Property Rsi As Double
        Get
            Rsi = mRsi
        End Get
        Set(ByVal Value As Double)
            ' Only U is recalculated here; Yie and the Chi values stay as they were until CalcF
            ' runs, unlike the Rse and RseEst setters, which call both.
            mRsi = Value
            CalcU()
        End Set
    End Property

    Overridable Property Rse As Double
        Get
            Rse = mRse
        End Get
        Set(ByVal Value As Double)
            mRse = Value
            CalcU()
            CalcF()
        End Set
    End Property
    Overridable Property RseEst As Double
        Get
            RseEst = mRseEst
        End Get
        Set(ByVal Value As Double)
            mRseEst = Value
            CalcU()
            CalcF()
        End Set
    End Property
    ReadOnly Property RsiEst As Double
        Get
            RsiEst = mRsiEst
        End Get
    End Property
    ReadOnly Property Uest As Double
        Get
            Uest = mUest
        End Get
    End Property

#Region "A"


    ''' <summary>
    ''' Indica se la parete è verso zona interna, esterna o attraverso un vano non climatizzato
    ''' </summary>
    ''' <value><c>0</c> Parete Verso zona passiva
    ''' <para><c>1</c> Parete verso zona interna</para> 
    ''' <para><c>2</c> Parete verso zona esterna</para>
    ''' </value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overridable Property Bint As Byte
        Get
            Bint = mBint
        End Get
        Set(ByVal Value As Byte)
            mBint = Value
            ' CalcRs resets Rsi, Rse and their Est values from orientation and this code, so
            ' values set earlier through the Rsi or Rse setters are overwritten.
            CalcRs()

        End Set
    End Property
    ''' <summary>
    ''' Orientazione della struttura: 
    ''' <para> -2 Solaio interno, -1 Solaio Verso Terreno, 0 Solaio di copertura, da 1 a 360 parete</para>
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides Property Orient As Int32
        Get
            Orient = MyBase.Orient
        End Get
        Set(ByVal Value As Int32)
            MyBase.Orient = Value
            ' As with Bint, the surface resistances follow the new orientation; CalcRs recomputes
            ' U when layers exist, but not Yie or Chi.
            CalcRs()
        End Set
    End Property

    ''' <summary>
    ''' Area dell'involucro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overrides Property Area As Double
        Get
            ' Lets subscribers recompute mArea before it is returned.
            RaiseEvent GetArea()
            Area = mArea
        End Get
        Set(ByVal Value As Double)
            mArea = Value
        End Set
    End Property
#End Region


#Region "Importazione ed Esportazione"
    ''' <summary>
    ''' Fills the import grid with every record of the pareti table, adding an orientation label and
    ''' an unchecked selection column, and leaves the connection in the grid's Tag for Importa.
    ''' </summary>
    Overrides Sub LoadDgv(ByVal cmd As IDbCommand, ByRef grdImp As DataGridView)
        Dim dt As New DataTable
        cmd.CommandText = "SELECT * FROM pareti ORDER BY IDpar"
        dt.Load(cmd.ExecuteReader)
        ' Moved to the first position because Importa reads the record id as row(0).
        If dt.Columns.Contains("IDpar") Then dt.Columns("IDpar").SetOrdinal(0)
        dt.Columns.Add("orientDescr", GetType(String))
        dt.Columns.Add(New DataColumn("chk", GetType(Boolean)) With {.DefaultValue = False})
        For Each row As DataRow In dt.Rows
            Dim tt As Integer = Convert.ToInt32(row("orient"))
            Dim orientDescr As String
            ' -2 and -1 have their own labels and any value from 1 up is a wall; 0 and any other
            ' value, including those below -2, get the roof label.
            Select Case tt
                Case -2 : orientDescr = "Solaio interno"
                Case -1 : orientDescr = "Solaio pavimento"
                Case Is >= 1 : orientDescr = "Parete verticale"
                Case Else : orientDescr = "Solaio copertura"
            End Select
            row("orientDescr") = orientDescr
        Next
        With grdImp
            Try
                ' Paired with the matching SendMessage call in Finally (False here, True there),
                ' so the grid state changed here is restored even if binding throws.
                ZenvozoForm.SendMessage(.Handle, 11, False, 0)
                .SuspendLayout()
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                .AutoGenerateColumns = False

                ' Columns are addressed by position, so the grid must already define at least four
                ' columns in this order: selection, description, orientation label, U.
                .Columns(0).DataPropertyName = "chk"
                .Columns(1).DataPropertyName = "descr"
                .Columns(2).DataPropertyName = "orientDescr"
                .Columns(3).DataPropertyName = "U"
                .Columns(2).Visible = True
                .Columns(3).Visible = True
                .Columns(3).HeaderCell.Value = "U" & vbCrLf & "[W/m²K]"
                .Columns(3).DefaultCellStyle.Format = "F3"
                .DataSource = dt
            Finally
                .ResumeLayout()
                ZenvozoForm.SendMessage(.Handle, 11, True, 0)
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
                If .Rows.Count > 0 Then .AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders) ' Mono throws on an empty grid

                .Refresh()
                .CurrentCell = Nothing
                .Tag = cmd.Connection
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Builds one wall per checked row, of the same runtime type as this instance, and loads each
    ''' from the connection that LoadDgv stored in the grid's Tag.
    ''' </summary>
    Overrides Function Importa(ByRef grdImp As DataGridView) As IEnumerable(Of ClsInvolucro)
        Dim lst As New ObjectModel.ObservableCollection(Of ClsInvolucro)
        Dim dt As DataTable = grdImp.DataSource
        For Each row As DataRow In dt.Rows
            If Convert.ToBoolean(row("chk")) Then
                Dim id As Integer = row(0)
                Dim tipo As Type = Me.GetType()
                ' The constructor taking ClsClima is used only when it exists and a project
                ' climate is set; otherwise Nothing arguments select the parameterless
                ' constructor.
                Dim hasNewCon = tipo.GetConstructor(New Type() {GetType(ClsClima)}) IsNot Nothing
                Dim v As ClsInvolucro = Activator.CreateInstance(tipo, If(ZenvozoIO.Prog.Clima IsNot Nothing AndAlso hasNewCon, New Object() {ZenvozoIO.Prog.Clima}, Nothing))
                ' Any Tag that is not an OleDb connection is cast to a SQLite connection; ID 0 and
                ' IDpar id select the record.
                If TypeOf (grdImp.Tag) Is OleDb.OleDbConnection Then
                    v.Apri(DirectCast(grdImp.Tag, OleDb.OleDbConnection), "pareti", "paretiMat", 0, id)
                Else
                    v.Apri(DirectCast(grdImp.Tag, SQLite.SQLiteConnection), "pareti", "paretiMat", 0, id)

                End If

                lst.Add(v)
            End If
        Next
        Return lst
    End Function
#End Region

#Region "Metodi riguardanti gli Strati"

    ''' <summary>
    ''' Lays out materials.Count + 2 rows: row 0 for the outer face, rows 1 to n for the layers
    ''' through ScriviRigaStrato, and a last row for the inner face. Any exception ends the fill
    ''' silently.
    ''' </summary>
    Public Overrides Sub CaricaStrati(ByRef grd As DataGridView)

        Try
            With grd
                .Rows.Clear()
                .Rows.Add(materiali.Count + 2)
                Dim p As Integer = 0
                ' Row 0 is labeled as an inside surface when Bint is 1; columns 8 and 9 hold the
                ' standard and Est resistances.
                .Rows(0).Cells(1).Value = If(Bint = 1, "Superficie interna", "Superficie esterna")
                ' With a ventilated cavity, CalcU drops Rse from the total, so the outer surface
                ' value is not shown.
                If Bvent > 0 Then
                    .Rows(0).Cells(8).Value = "-"
                    .Rows(0).Cells(9).Value = "-"
                Else
                    .Rows(0).Cells(8).Value = Rse.ToString("0.000")
                    .Rows(0).Cells(9).Value = RseEst.ToString("0.000")
                End If
                .Rows(0).Cells(2).Style.BackColor = System.Drawing.Color.White
                .Rows(0).Cells(2).ReadOnly = True
                For Each mat As ClsMateriale In materiali
                    p += 1
                    ScriviRigaStrato(grd, p)
                Next
                p += 1
                .Rows(p).Cells(1).Value = "Superficie interna"
                .Rows(p).Cells(8).Value = Rsi.ToString("0.000")
                .Rows(p).Cells(9).Value = RsiEst.ToString("0.000")
                .Rows(p).Cells(2).Style.BackColor = System.Drawing.Color.White
                .Rows(p).Cells(2).ReadOnly = True
                Try
                    .CurrentCell = Nothing
                Catch
                End Try
            End With
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Index is the grid row, so layer Index-1 of materiali is written there, because row 0 belongs
    ''' to the outer surface.
    ''' </summary>
    Overrides Sub ScriviRigaStrato(ByRef grdstrati As DataGridView, ByVal Index As Integer)
        Dim mat As ClsMateriale = materiali(Index - 1)
        With grdstrati
            Dim ColStrato As System.Drawing.Color = ZenvozoGraf.Colore(mat.cat)
            .Rows(Index).HeaderCell.Value = Index.ToString
            .Rows(Index).Cells(0).Style.BackColor = ColStrato
            .Rows(Index).Cells(0).Value = mat.cat
            .Rows(Index).Cells(1).Style.ForeColor = If(mat.bUte = 1, System.Drawing.Color.Blue, System.Drawing.Color.Black)
            .Rows(Index).Cells(1).Value = mat.Descr
            .Rows(Index).Cells(2).Value = mat.Spess
            .Rows(Index).Cells(3).Value = mat.Rho
            .Rows(Index).Cells(4).Value = mat.Lambda


            .Rows(Index).Cells(5).Value = mat.C
            If mat.Mu = -1 Then
                .Rows(Index).Cells(6).Value = "var"
            Else
                .Rows(Index).Cells(6).Value = mat.Mu.ToString("0")
            End If
            .Rows(Index).Cells(7).Value = mat.MassaSup
            ' Layers before the cavity index lie outside the ventilated cavity; CalcU excludes
            ' their resistance, so resistance and equivalent thickness are blanked.
            If Bvent > Index Then
                'se lo strato è all'interno dello spessore fuori intercapedine ventilata la resistenza non ha senso
                .Rows(Index).Cells(8).Value = "-"
                .Rows(Index).Cells(9).Value = "-"
            Else
                ' Only INA layers use cavity values: Vent 1 shows the values from CalcIntDebVent
                ' and Vent 2 shows Rsi in column 8; every other category shows mat.Res in both
                ' columns.
                If mat.cat = "INA" Then
                    If mat.Vent = 1 Then
                        .Rows(Index).Cells(8).Value = mat.resDebVent.ToString("0.000")
                        .Rows(Index).Cells(9).Value = mat.resDebVentEst.ToString("0.000")
                    ElseIf mat.Vent = 2 Then 'Tutto il materiale in intercapedine senza aperture
                        .Rows(Index).Cells(8).Value = Rsi.ToString("0.000")
                        .Rows(Index).Cells(9).Value = mat.ResEst.ToString("0.000")
                    Else
                        ' Non visto su parete verticale e poiche solo la superficie esterna ventilata
                        .Rows(Index).Cells(8).Value = mat.Res.ToString("0.000")
                        .Rows(Index).Cells(9).Value = mat.ResEst.ToString("0.000")
                    End If
                Else
                    .Rows(Index).Cells(8).Value = mat.Res.ToString("0.000")
                    .Rows(Index).Cells(9).Value = mat.Res.ToString("0.000")
                End If

                'Per tutti 
                .Rows(Index).Cells(10).Value = mat.SpEq
            End If
            ' Diffusivity is multiplied by one million for display; ScriviPar uses the same
            ' scaling.
            .Rows(Index).Cells(11).Value = 1000000 * mat.Diff
        End With
    End Sub
#End Region

#Region "Calcoli"
    ''' <summary>
    ''' Calcolo di tutti parametri riguardanti la parete (Attenuazione, Sfasamento, spessore equivalente, ....)
    ''' </summary>
    ''' <remarks></remarks>
    Overrides Sub Calcola()

        ' CalcTot must run first because it rebuilds mU and mUest, which CalcF reads.
        CalcTot()
        CalcF()


    End Sub

    ''' <summary>
    ''' Recomputes surface masses, then resistances and U.
    ''' </summary>
    Sub CalcTot()
        CalcMassaSup()

        CalcU()
    End Sub
    ''' <summary>
    ''' The base computes the overall mass; this adds the reduced total that ScriviPar prints as
    ''' mass without the INT and VPT layers.
    ''' </summary>
    Overrides Sub CalcMassaSup()
        MyBase.CalcMassaSup()
        mMassaSupInt = 0

        For c As Integer = 1 To materiali.Count
            Dim mat As ClsMateriale = materiali(c - 1)
            If Not (mat.cat = "INT" Or mat.cat = "VPT") Then mMassaSupInt += mat.MassaSup
        Next
    End Sub

    ''' <summary>
    ''' Calcolo parametri dinamici della parete
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub CalcF()
        ' ParInerz keeps only the results of its last call, so YieEst must be read before the
        ' second call with the standard set overwrites them; the Chi values then come from that
        ' second call.
        ParInerz.CalcF(materiali, mUest, mRsiEst, mRseEst, 1)
        mYie = ParInerz.YieEst
        ParInerz.CalcF(materiali, mU, mRsi, mRse, 0)
        mChiInt = ParInerz.ChiInt
        mChiEst = ParInerz.ChiEst
    End Sub
    ''' <summary>
    ''' Computes a surface resistance as 1/(radiative + convective coefficient) without touching any
    ''' field; only mOrient is read.
    ''' </summary>
    Function CalcRs(ByVal bInt As Byte, ByVal eps As Double, ByVal Tm As Double, Optional ByVal vv As Double = 0) As Double
        ' Tm is taken in degrees Celsius and converted to kelvin before cubing.
        Dim Rrad As Double = eps * 4 * sigma * ((Tm + 273.15) ^ 3)
        Dim Rconv As Double
        ' For bInt 0, the convective part grows with vv: vv 4 gives 4 + 16 = 20; otherwise the
        ' value depends on orientation.
        If bInt = 0 Then
            Rconv = 4 + 4 * vv
        Else
            Select Case mOrient
                Case -1 : Rconv = 0.7
                Case 0 : Rconv = 5
                Case Else : Rconv = 2.5
            End Select
        End If
        ' E.g. a radiative part of 5 with vv 4 gives 1/(5 + 20) = 0.04.
        Return 1 / (Rrad + Rconv)
    End Function

    ''' <summary>
    ''' Sets both surface-resistance sets from mOrient and mBint, then recomputes U when layers
    ''' exist. Orient 90 with Bint 2 gives Rsi 0.13, RsiEst 0.125, Rse 0.04, RseEst 0.074; orient 0
    ''' with Bint 1 gives Rsi and Rse 0.1, RsiEst and RseEst 0.161.
    ''' </summary>
    Protected Sub CalcRs()
        Select Case mOrient
            Case 0
                mRsi = 0.1
                mRsiEst = 0.161
            Case -1
                mRsi = 0.17
                mRsiEst = 0.095
            ' Orientation -2 sets the outer values here and skips the Bint block below, so Bint
            ' has no effect on it.
            Case -2
                mRsi = 0.1
                mRsiEst = 0.161
                mRse = 0.17
                mRseEst = 0.095
            Case Else
                mRsi = 0.13
                mRsiEst = 0.125

        End Select
        ' With Bint 1 both faces receive the inside values; otherwise the outside gets fixed
        ' values.
        If mOrient > -2 Then
            If mBint = 1 Then
                mRse = mRsi
                mRseEst = mRsiEst
            Else
                mRse = 0.04
                mRseEst = 0.074
            End If
        End If
        ' CalcF is not called, so Yie and Chi are not refreshed by this method.
        If materiali.Any Then CalcU()
    End Sub


    ''' <summary>
    ''' Walks the layers from the outermost (index 0) to the innermost, building both resistance
    ''' totals and the heat capacity, then derives U, Uest and the thickness outside the cavity.
    ''' </summary>
    Overridable Sub CalcU()
        Dim mat As ClsMateriale
        mBvent = 0
        ' These running sums start at the outer surface resistance and collect each layer's
        ' resistance up to the current one; CalcIntDebVent receives them as the resistance outside
        ' a cavity.
        Dim RseOld As Double = mRse
        Dim rseEstOld As Double = mRseEst
        mChi = 0
        ' The totals start from both surface resistances; a ventilated cavity can later replace
        ' everything accumulated so far.
        mRes = mRse + mRsi
        mResEst = mRseEst + mRsiEst
        For j As Integer = 1 To materiali.Count
            mat = materiali(j - 1)
            ' TRN layers are left out of the standard total but, falling into the Else branch,
            ' still add mat.Res to the Est total.
            If mat.cat <> "TRN" Then mRes += mat.Res
            mChi += 0.001 * mat.C * mat.Rho * mat.Spess
            If mat.cat = "INA" Or mat.cat = "LZR" Then
                If mat.Vent = 1 Then
                    ' Vent 1 is reclassified and the material itself is changed: area below 500
                    ' becomes unventilated (0), above 1500 becomes fully ventilated (2), and 500
                    ' to 1500 stays 1.
                    If mat.areaVent < 500 Then mat.Vent = 0
                    If mat.areaVent > 1500 Then mat.Vent = 2
                End If
                Select Case mat.Vent
                    Case 0
                        mResEst += mat.ResEst
                    Case 1
                        ' CalcIntDebVent returns True only when its first formula went negative;
                        ' that marks this layer as the restart point.
                        If CalcIntDebVent(RseOld, rseEstOld, mat) Then mBvent = j
                        If mBvent = j Then
                            ' Restart: the outer layers and Rse are discarded and the total
                            ' becomes Rsi plus the cavity value, which already includes the share
                            ' of outside resistance that CalcIntDebVent kept.
                            mRes = mRsi + mat.resDebVent
                            mResEst = mRsiEst + mat.resDebVentEst
                        ElseIf mBvent < j Then
                            ' Otherwise mat.Res, added above, is swapped for the cavity value; the
                            ' total then equals Rsi + resS + resDebVent, the same sum the restart
                            ' branch reaches.
                            mRes += mat.resDebVent - mat.Res
                            mResEst += mat.resDebVentEst - mat.ResEst
                        End If
                    Case 2
                        ' Full ventilation restarts at this layer. E.g. Rse 0.04, Rsi 0.13 and
                        ' layers 0.5, cavity 0.18, 2.0: 0.17 becomes 0.67, then 0.13 + 0.18 =
                        ' 0.31, then 2.31, so U is about 0.433.
                        mBvent = j
                        mRes = mRsi + mat.Res
                        mResEst = mRsiEst + mat.ResEst
                        RseOld = mat.Res
                        rseEstOld = mat.ResEst
                End Select
            Else
                mResEst += mat.Res
            End If
            ' Only the restart layer is skipped here; layers after it keep accumulating into the
            ' outside sums.
            If mBvent < j Then
                RseOld += mat.Res
                If mat.cat = "INA" Or mat.cat = "LZR" Then
                    rseEstOld += mat.ResEst
                Else
                    rseEstOld += mat.Res
                End If
            End If
        Next

        ' A zero total gives U 0 rather than a division by zero.
        mU = If(mRes = 0, 0, 1 / mRes)
        mUest = If(mResEst = 0, 0, 1 / mResEst)
        mSpessFuoriInterc = 0
        ' Adds layers 0 through mBvent-2, i.e. those before the cavity; mBvent 3 sums layers 0 and
        ' 1, while mBvent 0 or 1 leaves 0.
        For j As Integer = 0 To mBvent - 2 'intercapedine esclusa
            mSpessFuoriInterc += materiali(j).Spess
        Next

    End Sub
    ''' <summary>
    ''' Sets the cavity's resDebVent and resDebVentEst from its vent area and the resistance outside
    ''' it (resS, resSest). It returns True when the standard value needed the second formula.
    ''' </summary>
    Protected Function CalcIntDebVent(ByVal resS As Double, ByVal resSest As Double, ByRef mat As ClsMateriale) As Boolean
        Dim bRed As Boolean = False
        'calcolo res non ventilato 
        ' coe decresce da 1 a 0 quando 
        '                        1500-area
        'deltaAree = 1500 -----------------area > 500mm²
        '                        1000
        Dim ResIntercVent As Double
        Dim ResMinInt As Double = mat.ResInterc(10, mOrient, 0)
        Dim ResMinEst As Double = mat.ResInterc(10, mOrient, 2)

        ' With a = areaVent, k = (1500-a)/1000 and m = (a-500)/1000 sum to 1, so the two ResInterc
        ' values are blended linearly: a 500 gives k 1 and m 0, and a 1500 gives k 0 and m 1. The
        ' term resS*(k-1) takes back part of the outside resistance already in the running total.
        ResIntercVent = resS * ((1500 - mat.areaVent) / 1000 - 1) + ResMinInt * (1500 - mat.areaVent) / 1000 + ResMinEst * (mat.areaVent - 500) / 1000
        If ResIntercVent < 0 Then
            ' E.g. a 1000, resS 0.6, ResMinInt 0.18, ResMinEst 0.1: first -0.3 + 0.09 + 0.05 =
            ' -0.16, so this gives 0.3 + 0.09 + 0.05 = 0.44 and the caller restarts the total from
            ' this layer.
            ResIntercVent = resS * (1500 - mat.areaVent) / 1000 + ResMinInt * (1500 - mat.areaVent) / 1000 + ResMinEst * (mat.areaVent - 500) / 1000
            bRed = True
        End If
        mat.resDebVent = ResIntercVent
        ' The material's conductivity is overwritten to match the cavity resistance; e.g. Spess
        ' 0.04 and 0.44 give about 0.091.
        If mat.resDebVent > 0 Then mat.Lambda = mat.Spess / mat.resDebVent
        Dim orientEst As Integer = mOrient
        ' Walls keep their orientation; 0 maps to -1, -1 to 0 and -2 to 1 for the Est values.
        If orientEst < 1 Then orientEst = -1 - mOrient
        ResMinInt = mat.ResInterc(27, orientEst, 0)
        ResMinEst = mat.ResInterc(27, orientEst, 2)
        ResIntercVent = resSest * ((1500 - mat.areaVent) / 1000 - 1) + ResMinInt * (1500 - mat.areaVent) / 1000 + ResMinEst * (mat.areaVent - 500) / 1000
        If ResIntercVent < 0 Then
            ResIntercVent = resSest * (1500 - mat.areaVent) / 1000 + ResMinInt * (1500 - mat.areaVent) / 1000 + ResMinEst * (mat.areaVent - 500) / 1000
        End If
        mat.resDebVentEst = ResIntercVent
        Return bRed
    End Function

#End Region

    ''' <summary>
    ''' Writes three MigraDoc tables into the section: the section image beside a numbered layer
    ''' list, a layer property table framed by the two surface rows, and the steady-state totals.
    ''' </summary>
    Public Overrides Sub ScriviPar(ByRef sec As Section)
        Dim img As Image = Grafico()
        Dim t As Table
        Dim r As Row
        Dim drv As DataView = ZenvozoIO.dsZenvozo.Tables("legenda").DefaultView
        ' Nine legend rows (ID 13 to 21) supply symbol, font, subscript and unit for the nine
        ' property headers. The filter and sort stay on the table's shared DefaultView after this
        ' returns.
        drv.RowFilter = "ID>12 AND ID<22"
        drv.Sort = "ID asc"

        t = sec.AddTable
        t.Rows.VerticalAlignment = VerticalAlignment.Center
        t.AddColumn("4.6cm").Format.Alignment = ParagraphAlignment.Center
        t.AddColumn("1cm").Format.Alignment = ParagraphAlignment.Center
        t.AddColumn("1.5cm").Format.Alignment = ParagraphAlignment.Left
        t.AddColumn("9.9cm").Format.Alignment = ParagraphAlignment.Left

        r = t.AddRow
        ZenvozoRtfRep.AddImageToParagraph(img, r(0).AddParagraph, 4.6, ParagraphAlignment.Center)
        Dim h As Integer = 16
        ' Rows are added in steps of 16 until both 175 and (layers+1)*16 are reached; 3 layers end
        ' at 11 rows, while 15 layers end at 16.
        While h < 175 Or h < (materiali.Count + 1) * 16
            t.AddRow()
            h += 16
        End While
        ' Centers the header and layer block vertically: 11 rows and 3 layers give header row 3
        ' and layers 4 to 6.
        Dim i0 As Integer = Math.Floor(((t.Rows.Count - materiali.Count - 1) / 2))
        r = t.Rows(Math.Max(i0, 0))
        r.Shading.Color = ZenvozoRtfRep.lightGray
        r.Borders.Width = 1
        r(2).AddParagraph("Tipo")
        r(3).AddParagraph("Descrizione")
        Dim i2 As Integer = i0
        For Each mat As ClsMateriale In materiali
            r = t.Rows(Math.Max(i2 + 1, 1))
            r.Borders.Width = 1
            r(1).Shading.Color = ZenvozoRtfRep.lightGray
            r(1).AddParagraph((materiali.IndexOf(mat) + 1).ToString)
            r(2).AddParagraph(mat.cat)
            r(3).AddParagraph(mat.Descr)
            i2 += 1
        Next
        ' The image cell spans every row, so it must be merged after all rows exist.
        t(0, 0).MergeDown = t.Rows.Count - 1
        t(0, 0).Shading.Color = Colors.Transparent
        t(0, 0).Borders.Width = 0
        sec.AddParagraph()
        t = sec.AddTable
        t.Borders.Width = 1
        t.Rows.VerticalAlignment = VerticalAlignment.Center
        t.AddColumn("1.25cm").Shading.Color = ZenvozoRtfRep.lightGray
        t.Columns(0).Format.Alignment = ParagraphAlignment.Center
        For i As Integer = 1 To 9
            t.AddColumn("1.75cm").Format.Alignment = ParagraphAlignment.Right
        Next

        r = t.AddRow
        r.Shading.Color = ZenvozoRtfRep.lightGray
        r.Format.Alignment = ParagraphAlignment.Center
        For i As Integer = 1 To 9
            With r(i).AddParagraph
                ' Reads the legend view by position, so it must hold at least nine rows.
                .AddFormattedText(drv(i - 1)("Simbolo").ToString, New MigraDoc.DocumentObjectModel.Font(drv(i - 1)("Font").ToString))
                .AddFormattedText(drv(i - 1)("Pedice").ToString, "ped")
                .AddText(String.Format("{0}[{1}]", vbCrLf, drv(i - 1)("Unità di misura").ToString))
            End With
        Next

        r = t.AddRow
        ' The outer surface row shows Rse, or "-" when a ventilated cavity excludes it, as in
        ' CaricaStrati.
        r(7).AddParagraph(If(Bvent > 0, "-", Rse.ToString("0.00")))
        For i As Integer = 1 To materiali.Count
            Dim mat As ClsMateriale = materiali(i - 1)
            r = t.AddRow
            r(0).AddParagraph(i.ToString)
            r(1).AddParagraph(mat.Spess.ToString("0.000"))
            r(2).AddParagraph(mat.Rho.ToString("0"))
            r(3).AddParagraph(mat.Lambda.ToString("0.000"))
            r(4).AddParagraph(mat.C.ToString("0"))
            r(5).AddParagraph(If(mat.Mu = -1, "var", mat.Mu.ToString("0")))
            r(6).AddParagraph(mat.MassaSup.ToString("0.0"))
            If Bvent > i Then
                r(7).AddParagraph("-")
            Else
                ' Same choice as column 8 of ScriviRigaStrato: INA with Vent 1 shows resDebVent,
                ' with Vent 2 shows Rsi, and otherwise shows mat.Res.
                r(7).AddParagraph(If(mat.cat = "INA", If(mat.Vent = 1, mat.resDebVent.ToString("0.000"), If(mat.Vent = 2, Rsi.ToString("0.000"), mat.Res.ToString("0.000"))), mat.Res.ToString("0.000")))
                r(8).AddParagraph(mat.SpEq.ToString("0.00"))
            End If
            r(9).AddParagraph((1000000 * mat.Diff).ToString("0.000"))
        Next
        r = t.AddRow
        r(7).AddParagraph(Rsi.ToString("0.000"))

        sec.AddParagraph()
        sec.AddParagraph("Parametri stazionari").Format.Font.Italic = True
        t = sec.AddTable
        t.Borders.Width = 1
        t.Rows.VerticalAlignment = VerticalAlignment.Center
        t.AddColumn("7.5cm").Shading.Color = ZenvozoRtfRep.lightGray
        t.AddColumn("9.5cm").Format.Alignment = ParagraphAlignment.Center
        r = t.AddRow
        r(0).AddParagraph("Spessore totale [m]")
        r(1).AddParagraph(Spess.ToString("0.000"))
        r = t.AddRow
        r(0).AddParagraph("Massa superficiale [kg/m²]")
        r(1).AddParagraph(MassaSup.ToString("0.0"))
        r = t.AddRow
        r(0).AddParagraph("Massa superficiale esclusi intonaci [kg/m²]")
        r(1).AddParagraph(MassaSupInt.ToString("0.0"))
        r = t.AddRow
        r(0).AddParagraph("Resistenza [m²K/W]")
        ' Resistance is printed as 1/U, not from Res.
        r(1).AddParagraph((1 / U).ToString("0.00"))
        r = t.AddRow
        r(0).AddParagraph("Trasmittanza [W/m²K]")
        r(1).AddParagraph(U.ToString("0.000"))
        r = t.AddRow
        r(0).AddParagraph("Capacità termica totale [kJ/m²K]")
        r(1).AddParagraph(Chi.ToString("0.0"))
        sec.AddParagraph()

    End Sub


    ''' <summary>
    ''' After the base loads the record and its layers, U and the dynamic values are recomputed from
    ''' the layers when any exist, replacing the stored ones; then the external surface is loaded.
    ''' The SQLite overload below does the same.
    ''' </summary>
    Overrides Sub Apri(ByVal cnn As OleDb.OleDbConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer, Optional ByVal cat As String = "")
        MyBase.Apri(cnn, tabella, tabellaMat, ID, IDpar, cat)
        If materiali.Any Then
            CalcU()
            CalcF()
        End If
        SupEst.Apri(cnn, tabella, ID, IDpar)
    End Sub
    Overrides Sub Apri(ByVal cnn As SQLite.SQLiteConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer, Optional ByVal cat As String = "")
        MyBase.Apri(cnn, tabella, tabellaMat, ID, IDpar, cat)
        If materiali.Any Then
            CalcU()
            CalcF()
        End If
        SupEst.Apri(cnn, tabella, ID, IDpar)
    End Sub
    Overrides Sub Apri(ByVal DR As IDataReader)
        MyBase.Apri(DR)
        ' Columns are checked by name so older records lacking them still load; a missing U keeps
        ' the current value, while missing Yie, Chi or bInt become 0.
        Dim colNames As HashSet(Of String) = Enumerable.Range(0, DR.FieldCount).Select(Function(i) DR.GetName(i)).ToHashSet
        If colNames.Contains("U") Then mU = DR("U")
        If colNames.Contains("Yie") Then mYie = DR("Yie") Else mYie = 0
        If colNames.Contains("Chi") Then mChi = DR("Chi") Else mChi = 0
        If colNames.Contains("bInt") Then mBint = DR("bInt") Else mBint = 0
        If colNames.Contains("Rse") AndAlso colNames.Contains("Rsi") Then
            mRse = DR("Rse")
            mRsi = DR("Rsi")
        Else
            ' bInt is read first, so resistances rebuilt from orientation here already reflect the
            ' loaded Bint.
            CalcRs()
        End If
    End Sub
    Overrides Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer)
        MyBase.Salva(cnn, tabella, tabellaMat, ID, IDpar)
        Dim strSql As String = String.Format("UPDATE {0} SET U=@U, Yie=@Yie, chi=@chi, bInt=@bInt, Rse=@Rse, Rsi=@Rsi WHERE ID=@ID AND IDpar=@IDpar", tabella)
        ' OleDb binds parameters by position, so the AddWithValue order must match the placeholder
        ' order in the SQL.
        Using cmd As New OleDb.OleDbCommand(strSql, cnn)
            With cmd.Parameters
                .AddWithValue("@U", U)
                .AddWithValue("@Yie", Yie)
                .AddWithValue("@chi", Chi)
                .AddWithValue("@bInt", Bint)
                .AddWithValue("@Rse", Rse)
                .AddWithValue("@Rsi", Rsi)
                .AddWithValue("@ID", ID)
                .AddWithValue("@IDpar", IDpar)
            End With
            cmd.ExecuteNonQuery()
        End Using
        ' Both Salva overloads finish by saving the external surface to the same table and keys.
        SupEst.Salva(cnn, tabella, ID, IDpar, 1)
    End Sub
    Overrides Sub Salva(ByVal cnn As SQLite.SQLiteConnection, ByVal tabella As String, ByVal tabellaMat As String, ByVal ID As Integer, ByVal IDpar As Integer)
        MyBase.Salva(cnn, tabella, tabellaMat, ID, IDpar)
        ' The SQLite path writes each field through UpdateCampo rather than one UPDATE; the fields
        ' are the same six as in the OleDb overload.
        ZenvozoIO.UpdateCampo(cnn, tabella, "U", "DOUBLE", 0, U, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "Yie", "DOUBLE", 0, Yie, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "chi", "DOUBLE", 0, Chi, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "bInt", "BYTE", 0, Bint, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "Rse", "DOUBLE", 0, Rse, ID, "IDpar", IDpar)
        ZenvozoIO.UpdateCampo(cnn, tabella, "Rsi", "DOUBLE", 0, Rsi, ID, "IDpar", IDpar)
        SupEst.Salva(cnn, tabella, ID, IDpar, 1)
    End Sub

    ''' <summary>
    ''' Creates the wall table and a companion table named with a "Mat" suffix for the layers, keyed
    ''' by ID and IDpar; the columns match those read by Apri and written by Salva.
    ''' </summary>
    Overrides Sub CreaTabella(ByVal cnn As SQLite.SQLiteConnection, Optional ByVal tabella As String = "")
        Dim strSql = String.Format("CREATE TABLE {0} (
        ID INTEGER DEFAULT 0,
        IDpar INTEGER DEFAULT 0,
        descr TEXT,
        orient INT DEFAULT 0,
        spess DOUBLE DEFAULT 0,
        massaSup DOUBLE DEFAULT 0,
        U DOUBLE DEFAULT 0,
        Yie DOUBLE DEFAULT 0,
        Chi DOUBLE DEFAULT 0,
        Rse DOUBLE DEFAULT 0,
        Rsi DOUBLE DEFAULT 0,
        area DOUBLE DEFAULT 0,
        indCol TINYINT DEFAULT 0,
        alpha DOUBLE DEFAULT 0,
        eps DOUBLE DEFAULT 0,
        bIrr TINYINT DEFAULT 0,
        bInt INTEGER DEFAULT 0,
        R BYTE DEFAULT 0,
        G BYTE DEFAULT 0,
        B BYTE DEFAULT 0)", tabella)
        Using cmd As New SQLite.SQLiteCommand(strSql, cnn)
        cmd.ExecuteNonQuery()
        ' Holds one row per layer with its position nr, category and the properties the layer grid
        ' and the calculations read.
        cmd.CommandText = String.Format("CREATE TABLE {0}Mat (
        ID INTEGER DEFAULT 0,
        IDpar INTEGER DEFAULT 0,
        nr INTEGER DEFAULT 0,
        cat VARCHAR(3),
        descr TEXT,
        spess DOUBLE DEFAULT 0,
        lambda DOUBLE DEFAULT 0,
        rho DOUBLE DEFAULT 0,
        c DOUBLE DEFAULT 0,
        mu DOUBLE DEFAULT 0,
        epsInt DOUBLE DEFAULT 0,
        epsEst DOUBLE DEFAULT 0,
        vent TINYINT DEFAULT 0,
        bUte TINYINT DEFAULT 0)", tabella)
        cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class
