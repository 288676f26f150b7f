Public Class ClsPareteTermica : Inherits ClsPareteBase : Implements ClsInvolucro.IOpa
    ''' <summary>
    ''' Surface mass of every layer whose category is neither INT nor VPT. CalcMassaSup recomputes
    ''' it.
    ''' </summary>
    Protected mMassaSupInt As Double
    ''' <summary>
    ''' Transmittance and total resistance, with both surface resistances included. CalcU sets mU to
    ''' 1/mRes, or to 0 when mRes is 0, so the two stay reciprocal.
    ''' </summary>
    Protected mU As Double, mRes As Double
    ''' <summary>
    ''' mChi is the summed areal heat capacity in kJ/m²K and comes from CalcU. mYie comes from the
    ''' first, external-condition pass of CalcF.
    ''' </summary>
    Protected mChi As Double, mYie As Double
    Protected mChiInt As Double, mChiEst As Double
    ''' <summary>
    ''' Counterparts of mU and mRes built from the Est surface and layer resistances. CalcF passes
    ''' mUest to the external-condition inertia pass.
    ''' </summary>
    Protected mUest As Double, mResEst As Double
    ''' <summary>
    ''' These defaults equal what CalcRs assigns for an orientation other than 0, -1 or -2 when Bint
    ''' is not 1.
    ''' </summary>
    Protected mRsi As Double = 0.13, mRse As Double = 0.04
    ''' <summary>
    ''' Surface resistances used only for the Est sums in CalcU. CalcRs replaces them according to
    ''' orientation.
    ''' </summary>
    Protected mRsiEst As Double = 0.125, mRseEst As Double = 0.074
    ''' <summary>
    ''' When Bint is 1, CalcRs gives the outer side the inner surface values, and the layer grid
    ''' labels its first row as an internal surface.
    ''' </summary>
    Protected mBint As Byte
    ''' <summary>
    ''' One-based index of the layer where CalcU last restarted its resistance sums because of
    ''' ventilation, or 0 when there is none. Layers with a lower index are dashed in the grid and
    ''' in the report.
    ''' </summary>
    Protected mBvent As Byte
    ''' <summary>
    ''' Total thickness of the layers before the cavity layer, index mBvent - 1. For example,
    ''' mBvent = 2 adds layer 0.
    ''' </summary>
    Protected mSpessFuoriInterc As Double
    ''' <summary>
    ''' Holds the results of the most recent ParInerz.CalcF call. CalcF reads YieEst after its first
    ''' pass and ChiInt/ChiEst after its second.
    ''' </summary>
    Public ParInerz As New ClsParamInerz
    ''' <summary>
    ''' Builds on the base copy and lets the copy recompute its surface resistances, U and inertia.
    ''' It then overwrites the computed values with the source's stored ones, so the copy reports
    ''' the source's numbers even when those were loaded rather than computed.
    ''' </summary>
    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim copia As ClsPareteTermica = CType(MyBase.CreaCopia, ClsPareteTermica)
        With copia
            .mBint = Me.mBint
            ' CalcRs derives mRse/mRsi from orientation and mBint, so mBint must be copied first.
            ' When the copy has layers, CalcRs also runs CalcU, which fills mBvent, mUest and
            ' mSpessFuoriInterc; those are not copied below.
            .CalcRs()
            If materiali.Any Then .CalcF()
            .mU = Me.mU : .mRes = Me.mRes : .mYie = Me.mYie : .mChiInt = Me.mChiInt : .mChiEst = Me.mChiEst : .mChi = Me.mChi : .mRse = Me.mRse : .mRsi = Me.mRsi
            ' Cloning SupEst keeps the copy from sharing the source's surface object, so setting
            ' Alpha on one leaves the other unchanged.
            .SupEst = Me.SupEst.Clone
        End With
        Return copia
    End Function
    ''' <summary>
    ''' Typed wrapper over CreaCopia, so callers get a ClsPareteTermica without casting.
    ''' </summary>
    Public Shadows Function Clone() As ClsPareteTermica
        Return CType(Me.CreaCopia, ClsPareteTermica)
    End Function
    Public Property SupEst As New ClsSupEsterna
    ''' <summary>
    ''' Alpha lives in SupEst, so replacing SupEst changes what Alpha returns.
    ''' </summary>
    Public Property Alpha As Double Implements ClsInvolucro.IOpa.Alpha
        Get
            Return SupEst.Alpha
        End Get
        Set(ByVal value As Double)
            SupEst.Alpha = value
        End Set
    End Property
    Public ReadOnly Property Bvent As Byte
        Get
            Return mBvent
        End Get
    End Property
    Public ReadOnly Property MassaSupInt As Double
        Get
            Return mMassaSupInt
        End Get
    End Property
    Public ReadOnly Property SpessFuoriInterc As Double
        Get
            Return mSpessFuoriInterc
        End Get
    End Property
    Property Yie As Double
        Get
            Return mYie
        End Get
        Set(ByVal value As Double)
            Me.mYie = value
        End Set
    End Property
    Public Property ChiInt As Double
        Get
            Return mChiInt
        End Get
        Set(ByVal value As Double)
            Me.mChiInt = value
        End Set
    End Property
    Public Property ChiEst As Double
        Get
            Return mChiEst
        End Get
        Set(ByVal value As Double)
            Me.mChiEst = value
        End Set
    End Property
    Public Overridable Property Chi As Double
        Get
            Return mChi
        End Get
        Set(ByVal value As Double)
            mChi = value
        End Set
    End Property
    Public Overridable Property U() As Double Implements ClsInvolucro.IOpa.U
        Get
            Return mU
        End Get
        Set(ByVal value As Double)
            ' Keeps mRes as the reciprocal: setting 0.5 gives mRes = 2. A zero or negative value
            ' leaves mRes unchanged.
            mU = value : If mU > 0 Then mRes = 1 / mU
        End Set
    End Property
    Public ReadOnly Property Res As Double
        Get
            Return mRes
        End Get
    End Property
    Public Overridable Property Rsi As Double
        Get
            Return mRsi
        End Get
        Set(ByVal value As Double)
            Me.mRsi = value
            ' Only U is recomputed here. The Rse and RseEst setters also rerun CalcF for the
            ' inertia values.
            Me.CalcU()
        End Set
    End Property
    Public Overridable Property Rse As Double
        Get
            Return Me.mRse
        End Get
        Set(ByVal value As Double)
            Me.mRse = value
            Me.CalcU()
            Me.CalcF()
        End Set
    End Property
    Public Overridable Property RseEst As Double
        Get
            Return mRseEst
        End Get
        Set(ByVal value As Double)
            mRseEst = value
            CalcU()
            CalcF()
        End Set
    End Property

    Public ReadOnly Property RsiEst As Double
        Get
            Return mRsiEst
        End Get
    End Property
    Public ReadOnly Property Uest As Double
        Get
            Return mUest
        End Get
    End Property
    Public Overridable Property Bint As Byte
        Get
            Return mBint
        End Get
        Set(ByVal value As Byte)
            ' CalcRs resets all four surface resistances, so any Rse or Rsi set by hand earlier is
            ' overwritten.
            mBint = value : Me.CalcRs()
        End Set
    End Property
    Public Overrides Property Orient As Integer
        Get
            Return MyBase.Orient
        End Get
        Set(value As Integer)
            ' Orientation selects the surface resistances, so they are recomputed as soon as it
            ' changes.
            MyBase.Orient = value : CalcRs()
        End Set
    End Property
    Public Shadows Event GetArea()
    Public Overrides Property Area As Double
        Get
            ' Raising the event before reading lets a subscriber refresh mArea so the getter
            ' returns the updated value.
            RaiseEvent GetArea()
            Return mArea
        End Get
        Set(ByVal value As Double)
            mArea = value
        End Set
    End Property
    Public ReadOnly Property ColoreZENVOZO As System.Drawing.Color
        Get
            Return ZenvozoGraf.colPan
        End Get
    End Property
    ''' <summary>
    ''' Loads every row of pareti into a table bound to the import grid. It adds a readable
    ''' orientation column and a chk column, defaulting to False, that Importa later reads to find
    ''' the selected walls.
    ''' </summary>
    Public Overrides Sub LoadDgv(cmd As IDbCommand, grdImp As DataGridView)
        Dim dt As New DataTable
        cmd.CommandText = "SELECT * FROM pareti ORDER BY IDpar" : dt.Load(cmd.ExecuteReader)
        ' Moving IDpar to the first position is what lets Importa read each wall's id as dr(0).
        If dt.Columns.Contains("IDpar") Then dt.Columns("IDpar").SetOrdinal(0)
        dt.Columns.Add("orientDescr", GetType(String))
        Dim dc As DataColumn
        dc = dt.Columns.Add("chk", GetType(Boolean))
        dc.DefaultValue = False
        For Each dr As DataRow In dt.Rows
            Dim Orient As Integer = Convert.ToInt32(dr("orient"))
            Dim descrOrient As String
            ' Only -2, -1 and 1 or above have their own labels. Orientation 0, or any other code,
            ' is described as a roof slab.
            Select Case Orient
                Case -2 : descrOrient = "Solaio interno"
                Case -1 : descrOrient = "Solaio pavimento"
                Case Is >= 1 : descrOrient = "Parete verticale"
                Case Else : descrOrient = "Solaio copertura"
            End Select
            dr("orientDescr") = descrOrient
            dr("chk") = False
        Next
        Try
            ' The message with False stops redrawing while the binding is rebuilt. The Finally
            ' block sends True so drawing resumes even if binding throws.
            ZenvozoForm.SendMessage(grdImp.Handle, 11, False, 0)
            grdImp.SuspendLayout()
            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            ' With automatic generation off, only the four designer columns 0 to 3 are bound, so
            ' the grid must already have them in this order.
            grdImp.AutoGenerateColumns = False
            grdImp.Columns(0).DataPropertyName = "chk"
            grdImp.Columns(1).DataPropertyName = "descr"
            grdImp.Columns(2).DataPropertyName = "orientDescr"
            grdImp.Columns(3).DataPropertyName = "U"
            grdImp.Columns(2).Visible = True : grdImp.Columns(3).Visible = True
            grdImp.Columns(3).HeaderCell.Value = String.Format("U{0}[W/m²K]", vbCrLf)
            grdImp.Columns(3).DefaultCellStyle.Format = "F3"
            grdImp.DataSource = dt
        Finally
            grdImp.ResumeLayout()
            ZenvozoForm.SendMessage(grdImp.Handle, 11, True, 0)
            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            grdImp.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
            grdImp.Refresh()
            grdImp.CurrentCell = Nothing
            ' The open connection is kept in Tag because Importa chooses its loading overload by
            ' the connection's type.
            grdImp.Tag = cmd.Connection
        End Try
    End Sub
    ''' <summary>
    ''' For each checked row, creates an instance of the runtime type, so a derived class imports as
    ''' itself. It then opens that instance from pareti/paretiMat with ID 0 and the row's IDpar.
    ''' </summary>
    Public Overrides Function Importa(grdImp As DataGridView) As IEnumerable(Of ClsInvolucro)
        Dim NewList As New Collections.ObjectModel.ObservableCollection(Of ClsInvolucro)
        Dim dt As DataTable = grdImp.DataSource
        For Each dr As DataRow In dt.Rows
            If Convert.ToBoolean(dr("chk")) Then
                Dim id As Integer = dr(0)
                Dim obj As ClsInvolucro
                obj = Activator.CreateInstance(Me.GetType)
                ' Any Tag that is not an OleDb connection is cast to a SQLite connection.
                If TypeOf grdImp.Tag Is OleDb.OleDbConnection Then
                    obj.Apri(CType(grdImp.Tag, OleDb.OleDbConnection), "pareti", "paretiMat", 0, id, "")
                Else
                    obj.Apri(CType(grdImp.Tag, SQLite.SQLiteConnection), "pareti", "paretiMat", 0, id, "")
                End If
                NewList.Add(obj)
            End If
        Next
        Return NewList
    End Function
    ''' <summary>
    ''' Fills Count + 2 rows: row 0 for the outer surface, rows 1 to Count for the layers in list
    ''' order, and the last row for the inner surface. Column 8 holds the standard resistances and
    ''' column 9 the Est ones.
    ''' </summary>
    Public Overrides Sub CaricaStrati(grd As DataGridView)
        Try
            With grd
                .Rows.Clear()
                .Rows.Add(materiali.Count + 2)
                Dim dr As DataGridViewRow
                Dim i As Integer = 0
                dr = .Rows(0)
                dr.Cells(1).Value = If(Me.Bint = 1, "Superficie interna", "Superficie esterna")
                ' When a ventilated layer restarts the sums, the outer surface resistance is no
                ' longer part of U, so dashes are shown instead.
                If Bvent > 0 Then
                    dr.Cells(8).Value = "-" : dr.Cells(9).Value = "-"
                Else
                    dr.Cells(8).Value = Rse.ToString("0.000") : dr.Cells(9).Value = RseEst.ToString("0.000")
                End If
                dr.Cells(2).Style.BackColor = Color.White : dr.Cells(2).ReadOnly = True
                For Each e In materiali
                    i += 1 : ScriviRigaStrato(grd, i)
                Next
                i += 1 : dr = .Rows(i)
                dr.Cells(1).Value = "Superficie interna"
                dr.Cells(8).Value = Rsi.ToString("0.000") : dr.Cells(9).Value = RsiEst.ToString("0.000")
                dr.Cells(2).Style.BackColor = Color.White : dr.Cells(2).ReadOnly = True
                .CurrentCell = Nothing
            End With
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Index is the grid row, one more than the position in materiali, which matches the numbering
    ''' of mBvent.
    ''' </summary>
    Public Overrides Sub ScriviRigaStrato(grdstrati As DataGridView, Index As Integer)
        Dim c As ClsMateriale = materiali(Index - 1)
        With grdstrati
            Dim col As Color = ZenvozoGraf.Colore(c.cat)
            .Rows(Index).HeaderCell.Value = Index.ToString
            .Rows(Index).Cells(0).Style.BackColor = col : .Rows(Index).Cells(0).Value = c.cat
            .Rows(Index).Cells(1).Style.ForeColor = If(c.bUte = 1, Color.Blue, Color.Black) : .Rows(Index).Cells(1).Value = c.Descr
            .Rows(Index).Cells(2).Value = c.Spess
            ' A thickness of zero or less is flagged in salmon, in both normal and selected state.
            If c.Spess <= 0 Then
                .Rows(Index).Cells(2).Style.BackColor = Color.Salmon : .Rows(Index).Cells(2).Style.SelectionBackColor = Color.Salmon
            Else
                .Rows(Index).Cells(2).Style.BackColor = Color.LightYellow : .Rows(Index).Cells(2).Style.SelectionBackColor = Color.DarkGray
            End If
            .Rows(Index).Cells(3).Value = c.Rho
            .Rows(Index).Cells(4).Value = c.Lambda
            .Rows(Index).Cells(5).Value = c.C
            If c.Mu = -1 Then
                .Rows(Index).Cells(6).Value = "var"
            Else
                .Rows(Index).Cells(6).Value = c.Mu.ToString("0")
            End If
            .Rows(Index).Cells(7).Value = c.MassaSup
            ' Rows strictly before Bvent lie outside the ventilated layer and get dashes; the row
            ' equal to Bvent shows its values. For example, Bvent = 3 dashes rows 1 and 2.
            If Bvent > Index Then
                .Rows(Index).Cells(8).Value = "-" : .Rows(Index).Cells(9).Value = "-"
            Else
                ' INA layers show the same resistances CalcU uses: the resDebVent pair for Vent 1,
                ' Rsi for Vent 2, and their own Res/ResEst otherwise. Other categories show Res in
                ' both columns.
                If c.cat = "INA" Then
                    If c.Vent = 1 Then
                        .Rows(Index).Cells(8).Value = c.resDebVent.ToString("0.000")
                        .Rows(Index).Cells(9).Value = c.resDebVentEst.ToString("0.000")
                    ElseIf c.Vent = 2 Then
                        .Rows(Index).Cells(8).Value = Me.Rsi.ToString("0.000")
                        .Rows(Index).Cells(9).Value = c.ResEst.ToString("0.000")
                    Else
                        .Rows(Index).Cells(8).Value = c.Res.ToString("0.000")
                        .Rows(Index).Cells(9).Value = c.ResEst.ToString("0.000")
                    End If
                Else
                    .Rows(Index).Cells(8).Value = c.Res.ToString("0.000")
                    .Rows(Index).Cells(9).Value = c.Res.ToString("0.000")
                End If
                .Rows(Index).Cells(10).Value = c.SpEq
            End If
            ' Diff is multiplied by 1,000,000 for display; the report's last column uses the same
            ' scale.
            .Rows(Index).Cells(11).Value = 1000000 * c.Diff
        End With
    End Sub
    Public Overrides Sub Calcola()
        ' The order matters: CalcU fills mU and mUest, which CalcF passes into its two inertia
        ' passes.
        CalcTot() : CalcF()
    End Sub
    Public Sub CalcTot()
        Me.CalcMassaSup()
        CalcU()
    End Sub

    ''' <summary>
    ''' Example: layers INT at 20 kg/m², a core layer at 250 kg/m² and INT at 20 kg/m² give
    ''' MassaSupInt = 250, while the base total includes all three.
    ''' </summary>
    Public Overrides Sub CalcMassaSup()
        MyBase.CalcMassaSup()
        mMassaSupInt = 0
        For Each c As ClsMateriale In materiali
            If c.cat <> "INT" AndAlso c.cat <> "VPT" Then mMassaSupInt += c.MassaSup
        Next
    End Sub
    ''' <summary>
    ''' Uses the same ParInerz object twice. The first pass uses the Est resistances with flag 1 and
    ''' yields Yie, which is read before the second pass. The second pass uses the standard
    ''' resistances with flag 0 and yields ChiInt/ChiEst.
    ''' </summary>
    Public Overridable Sub CalcF()
        With ParInerz
            .CalcF(materiali, mUest, mRsiEst, mRseEst, 1)
        End With
        Me.mYie = ParInerz.YieEst
        With ParInerz
            .CalcF(materiali, mU, mRsi, mRse, 0)
        End With
        Me.mChiInt = ParInerz.ChiInt : Me.mChiEst = ParInerz.ChiEst
    End Sub
    ''' <summary>
    ''' Returns 1/(hr + hc), where hr = 4·eps·σ·T³ with T the mean temperature in kelvin. Example:
    ''' eps 0.9, Tm 10, bInt 0, vv 4 gives hr ≈ 4.63 and hc = 20, so the result is ≈ 0.041.
    ''' </summary>
    Public Overloads Function CalcRs(ByVal bInt As Byte, ByVal eps As Double, ByVal Tm As Double, Optional ByVal vv As Double = 0) As Double
        Dim hr As Double, hc As Double
        hr = eps * 4 * 5.67E-08 * (Tm - (-273.15)) ^ 3
        ' With bInt 0, hc grows with the speed vv. Otherwise hc depends only on mOrient: -1, 0 and
        ' all other codes each get a fixed value.
        If bInt = 0 Then
            hc = 4 + 4 * vv
        Else
            Select Case Me.mOrient
                Case -1
                    hc = 0.7
                Case 0
                    hc = 5
                Case Else
                    hc = 2.5
            End Select
        End If
        Return 1 / (hr + hc)
    End Function
    ''' <summary>
    ''' Orientation -2 sets both sides here. For codes above -2, Bint 1 copies the inner values onto
    ''' the outer side; otherwise the outer side gets the exterior defaults.
    ''' </summary>
    Protected Overloads Sub CalcRs()
        Select Case Me.mOrient
            Case 0
                mRsi = 0.1 : mRsiEst = 0.161
            Case -1
                mRsi = 0.17 : mRsiEst = 0.095
            Case -2
                mRsi = 0.1 : mRsiEst = 0.161
                mRse = 0.17 : mRseEst = 0.095
            Case Else
                mRsi = 0.13 : mRsiEst = 0.125
        End Select
        If mOrient > -2 Then
            If Me.mBint = 1 Then
                mRse = mRsi : mRseEst = mRsiEst
            Else
                mRse = 0.04 : mRseEst = 0.074
            End If
        End If
        ' U is recomputed only when layers exist, so a wall with no layers keeps its previous mU.
        If materiali.Any Then CalcU()
    End Sub
    ''' <summary>
    ''' Sums resistances from the outer surface inward. Example: Rse 0.04 + Rsi 0.13 + one layer
    ''' with Res 2.0 gives mRes = 2.17 and U ≈ 0.461. A ventilated layer can restart the sums so
    ''' that the layers outside it drop out.
    ''' </summary>
    Public Overridable Sub CalcU()
        ' Rses and rsies accumulate the outer surface resistance plus every layer before the
        ' current one since the last restart. They are CalcIntDebVent's outer-side inputs.
        Dim Rses As Double = mRse, rsies As Double = mRseEst, c As ClsMateriale, j As Integer
        mBvent = 0 : mChi = 0 : mRes = Me.mRse + mRsi : mResEst = mRseEst + mRsiEst
        For j = 1 To materiali.Count
            c = materiali(j - 1)
            ' TRN layers are left out of mRes only. They still add heat capacity and, through the
            ' branch below, add Res to mResEst.
            If c.cat <> "TRN" Then mRes += c.Res
            ' Example: C 1000, Rho 1800, Spess 0.2 gives 0.001·1000·1800·0.2 = 360 kJ/m²K.
            mChi += 0.001 * c.C * c.Rho * c.Spess
            If c.cat = "INA" Or c.cat = "LZR" Then
                ' Vent 1 layers are reclassified in place by areaVent: below 500 they become 0,
                ' above 1500 they become 2. This change persists on the material.
                If c.Vent = 1 Then
                    If c.areaVent < 500 Then c.Vent = 0
                    If c.areaVent > 1500 Then c.Vent = 2
                End If

                Select Case c.Vent
                    Case 0
                        mResEst += c.ResEst
                    Case 1
                        ' If CalcIntDebVent reports a negative first estimate, this layer becomes
                        ' the restart point and the sums start again from the inner surface
                        ' resistance plus its resDebVent pair.
                        ' Otherwise the layer's Res, already added above, is swapped for
                        ' resDebVent.
                        If CalcIntDebVent(Rses, rsies, c) Then mBvent = j
                        If mBvent = j Then
                            mRes = mRsi + c.resDebVent : mResEst = mRsiEst + c.resDebVentEst
                        ElseIf mBvent < j Then
                            mRes += c.resDebVent - c.Res : mResEst += c.resDebVentEst - c.ResEst
                        End If
                    Case 2
                        ' A fully ventilated layer restarts the sums with the inner surface
                        ' resistance plus the layer's own resistance, and restarts Rses/rsies at
                        ' the layer for the layers that follow.
                        mBvent = j : mRes = mRsi + c.Res : mResEst = mRsiEst + c.ResEst : Rses = c.Res : rsies = c.ResEst
                End Select
            Else
                mResEst += c.Res
            End If
            ' Layers at or before the restart point are not added to the outer-side accumulators.
            If mBvent < j Then
                Rses += c.Res
                If c.cat = "INA" OrElse c.cat = "LZR" Then
                    rsies += c.ResEst
                Else
                    rsies += c.Res
                End If
            End If
        Next
        ' A zero resistance yields U = 0 rather than a division by zero.
        mU = If(mRes = 0, 0, 1 / mRes) : mUest = If(mResEst = 0, 0, 1 / mResEst)
        mSpessFuoriInterc = 0
        For j = 0 To mBvent - 2
            mSpessFuoriInterc += materiali(j).Spess
        Next
    End Sub
    ''' <summary>
    ''' Interpolates on areaVent between lookup modes 0 and 2, with weights (1500−a)/1000 and
    ''' (a−500)/1000, which sum to 1 for a between 500 and 1500. Example: a = 1000 gives 0.5 and
    ''' 0.5, with resS weighted −0.5. The result is stored on mat for the standard and Est
    ''' conditions.
    ''' </summary>
    Protected Function CalcIntDebVent(resS As Double, resSest As Double, ByRef mat As ClsMateriale) As Boolean
        Dim resIntDebVent As Double, resComplessivo As Double, resModo0 As Double
        Dim bSchermo As Boolean = False
        resModo0 = mat.ResInterc(10, mOrient, 0)
        resComplessivo = mat.ResInterc(10, mOrient, 2)
        resIntDebVent = resS * ((1500 - mat.areaVent) / 1000 - 1) + resModo0 * (1500 - mat.areaVent) / 1000 + resComplessivo * (mat.areaVent - 500) / 1000
        ' A negative first estimate is recomputed with resS weighted positively, and the True
        ' return tells CalcU to restart its sums at this layer.
        If resIntDebVent < 0 Then
            resIntDebVent = resS * (1500 - mat.areaVent) / 1000 + resModo0 * (1500 - mat.areaVent) / 1000 + resComplessivo * (mat.areaVent - 500) / 1000
            bSchermo = True
        End If
        mat.resDebVent = resIntDebVent
        ' Lambda is rewritten so that Spess/Lambda reproduces the interpolated resistance. This is
        ' skipped when the result is not positive.
        If mat.resDebVent > 0 Then mat.Lambda = mat.Spess / mat.resDebVent
        Dim orientAdj As Integer = mOrient
        ' Codes below 1 are mapped for the Est pass: 0 → −1, −1 → 0, −2 → 1. Code 1 and above stay
        ' unchanged.
        If orientAdj < 1 Then orientAdj = -1 - mOrient
        resModo0 = mat.ResInterc(27, orientAdj, 0)
        resComplessivo = mat.ResInterc(27, orientAdj, 2)
        resIntDebVent = resSest * ((1500 - mat.areaVent) / 1000 - 1) + resModo0 * (1500 - mat.areaVent) / 1000 + resComplessivo * (mat.areaVent - 500) / 1000
        If resIntDebVent < 0 Then resIntDebVent = resSest * (1500 - mat.areaVent) / 1000 + resModo0 * (1500 - mat.areaVent) / 1000 + resComplessivo * (mat.areaVent - 500) / 1000
        mat.resDebVentEst = resIntDebVent
        Return bSchermo
    End Function
    ''' <summary>
    ''' Writes three parts: the layer drawing beside a numbered layer list, a per-layer data table,
    ''' and a table of steady-state values. Column headers come from legend rows with ID 27 to 37,
    ''' sorted by ID.
    ''' </summary>
    Public Overrides Sub ScriviDettaglio(sec As MigraDoc.DocumentObjectModel.Section)
        Dim imgGrf As System.Drawing.Image = Grafico()
        Dim dv As DataView = dsZenvozo.Tables("legenda").DefaultView
        Dim t As MigraDoc.DocumentObjectModel.Tables.Table
        With dv
            .RowFilter = "ID>26 AND ID<38" : .Sort = "ID ASC"
        End With
        t = sec.AddTable()
        With t
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .AddColumn("4.6cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            .AddColumn("1cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            .AddColumn("1.5cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
            .AddColumn("9.9cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
            With .AddRow
                ZenvozoRtfRep.P(.Cells(0).AddParagraph, imgGrf, 4.6)
            End With
            Dim nRigheStrati As Integer = 16
            ' Adds rows in steps of 16 until the counter passes both 175 and (Count+1)·16, giving
            ' at least 11 rows. Example: 3 layers stop at 176 with 11 rows.
            Do While (nRigheStrati < 175) Or (nRigheStrati < (Me.materiali.Count + 1) * 16)
                .AddRow() : nRigheStrati += 16
            Loop
            ' Centres the list vertically: 11 rows and 3 layers give Int(3.5) = 3, so the header
            ' goes in row 3 and the layers in rows 4 to 6.
            nRigheStrati = Int((.Rows.Count - (Me.materiali.Count) - 1) / 2)
            With .Rows(Math.Max(nRigheStrati, 0))
                .Shading.Color = ZenvozoRtfRep.lightGray : .Borders.Width = 1
                .Cells(2).AddParagraph("Tipo") : .Cells(3).AddParagraph("Descrizione")
            End With
            Dim i As Integer
            For i = 0 To Me.materiali.Count - 1
                Dim strato As ClsMateriale = Me.materiali(i)
                With .Rows(Math.Max(nRigheStrati + 1, 1)) : .Borders.Width = 1
                    .Cells(1).Shading.Color = ZenvozoRtfRep.lightGray
                    .Cells(1).AddParagraph((i + 1).ToString)
                    .Cells(2).AddParagraph(strato.cat)
                    .Cells(3).AddParagraph(strato.Descr)
                End With
                nRigheStrati += 1
            Next
            ' The drawing cell is merged down over every row and loses its shading and borders, so
            ' the list sits beside the image.
            .Item(0, 0).MergeDown = .Rows.Count - 1 : .Item(0, 0).Shading.Color = MigraDoc.DocumentObjectModel.Colors.Transparent : .Item(0, 0).Borders.Width = 0
        End With
        sec.AddParagraph()
        t = sec.AddTable()
        With t
            .Borders.Width = 1 : .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .AddColumn("1.25cm").Shading.Color = ZenvozoRtfRep.lightGray : .Columns(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            For i = 1 To 9
                .AddColumn("1.75cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
            Next
            With .AddRow
                .Shading.Color = ZenvozoRtfRep.lightGray : .Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
                For i = 1 To 9
                    Dim par As MigraDoc.DocumentObjectModel.Paragraph = .Cells(i).AddParagraph
                    ' Header cell i uses legend row i−1, so the first nine filtered rows must
                    ' exist in column order.
                    ZenvozoRtfRep.FT(par, dv(i - 1).Item("Simbolo").ToString, dv(i - 1).Item("Font").ToString)
                    ZenvozoRtfRep.FT(par, dv(i - 1).Item("Pedice").ToString, "ped")
                    ZenvozoRtfRep.T(par, String.Format("{0}[{1}]", vbCrLf, dv(i - 1).Item("Unità di misura").ToString))
                Next
            End With
            With .AddRow
                ' The Rse row comes before the layers and shows a dash when ventilation restarted
                ' the sums, as in the grid.
                .Cells(7).AddParagraph(If(Me.Bvent > 0, "-", Me.Rse.ToString("0.00")))
            End With
            For i = 1 To Me.materiali.Count
                Dim j As Integer = i - 1, strato As ClsMateriale = Me.materiali(j)
                With .AddRow
                    .Cells(0).AddParagraph(i.ToString) : .Cells(1).AddParagraph(strato.Spess.ToString("0.000"))
                    .Cells(2).AddParagraph(strato.Rho.ToString("0")) : .Cells(3).AddParagraph(strato.Lambda.ToString("0.000"))
                    .Cells(4).AddParagraph(strato.C.ToString("0")) : .Cells(5).AddParagraph(If(strato.Mu = -1, "var", strato.Mu.ToString("0")))
                    .Cells(6).AddParagraph(strato.MassaSup.ToString("0.0"))
                    ' Uses the same choice as ScriviRigaStrato for the resistance column, and also
                    ' omits SpEq on dashed rows.
                    If Bvent > i Then .Cells(7).AddParagraph("-") Else .Cells(7).AddParagraph(If(strato.cat = "INA", If(strato.Vent = 1, strato.resDebVent.ToString("0.000"), If(strato.Vent = 2, Me.Rsi.ToString("0.000"), strato.Res.ToString("0.000"))), strato.Res.ToString("0.000")))
                    If Bvent <= i Then .Cells(8).AddParagraph(strato.SpEq.ToString("0.00"))
                    .Cells(9).AddParagraph((1000000 * strato.Diff).ToString("0.000"))
                End With
            Next
            With .AddRow
                .Cells(7).AddParagraph(Me.Rsi.ToString("0.000"))
            End With
        End With
        sec.AddParagraph() : sec.AddParagraph("Parametri stazionari").Format.Font.Italic = True
        t = sec.AddTable()
        With t
            .Borders.Width = 1 : .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .AddColumn("7.5cm").Shading.Color = ZenvozoRtfRep.lightGray
            .AddColumn("9.5cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            With .AddRow
                .Cells(0).AddParagraph("Spessore [m]") : .Cells(1).AddParagraph(Me.Spess.ToString("0.000"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Massa superficiale [kg/m²]") : .Cells(1).AddParagraph(Me.MassaSup.ToString("0.0"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Massa superficiale esclusi intonaci [kg/m²]") : .Cells(1).AddParagraph(Me.MassaSupInt.ToString("0.0"))
            End With
            With .AddRow
                ' Printed as 1/U, which equals mRes whenever U is positive.
                .Cells(0).AddParagraph("Resistenza termica [m²K/W]") : .Cells(1).AddParagraph((1 / Me.U).ToString("0.00"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Trasmittanza termica [W/m²K]") : .Cells(1).AddParagraph(Me.U.ToString("0.000"))
            End With
            With .AddRow
                .Cells(0).AddParagraph("Capacità termica [kJ/m²K]") : .Cells(1).AddParagraph(Me.Chi.ToString("0.0"))
            End With
        End With
        sec.AddParagraph()
    End Sub
    ''' <summary>
    ''' After the base load, U and the inertia values are recomputed from the layers when there are
    ''' any, replacing the stored values. The surface data is then loaded for the same keys.
    ''' </summary>
    Public Overrides Sub Apri(cnn As OleDb.OleDbConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer, Optional cat As String = "")
        MyBase.Apri(cnn, tabella, tabellaMat, ID, IDpar, cat)
        If materiali.Any Then CalcU() : CalcF()
        SupEst.Apri(cnn, tabella, ID, IDpar)
    End Sub
    Public Overrides Sub Apri(cnn As SQLite.SQLiteConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer, Optional cat As String = "")
        MyBase.Apri(cnn, tabella, tabellaMat, ID, IDpar, cat)
        If materiali.Any Then CalcU() : CalcF()
        SupEst.Apri(cnn, tabella, ID, IDpar)
    End Sub
    Public Overrides Sub Apri(DR As IDataReader)
        MyBase.Apri(DR)
        ' Each column name is checked before reading, so tables without some of these columns
        ' still load and fall back to defaults.
        Dim cols = Enumerable.Range(0, DR.FieldCount).Select(Function(i) DR.GetName(i)).ToHashSet
        If cols.Contains("U") Then mU = DR("U")
        If cols.Contains("Yie") Then mYie = DR("Yie") Else mYie = 0
        If cols.Contains("Chi") Then mChi = DR("Chi") Else mChi = 0
        ' bInt is read before the CalcRs call below because CalcRs depends on it.
        If cols.Contains("bInt") Then mBint = DR("bInt") Else mBint = 0
        ' Stored Rse and Rsi are used only when both exist; otherwise they are derived from
        ' orientation and bInt. mU is read directly, so mRes is not updated here.
        If cols.Contains("Rse") AndAlso cols.Contains("Rsi") Then
            mRse = DR("Rse") : mRsi = DR("Rsi")
        Else
            CalcRs()
        End If
    End Sub


    ''' <summary>
    ''' OleDb binds parameters by position, so the AddWithValue calls must follow the placeholder
    ''' order in the UPDATE statement.
    ''' </summary>
    Public Overrides Sub Salva(cnn As OleDb.OleDbConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer)
        MyBase.Salva(cnn, tabella, tabellaMat, ID, IDpar)
        Dim strSQL As String = String.Format("UPDATE {0} SET U=@U, Yie=@Yie, chi=@chi, bInt=@bInt, Rse=@Rse, Rsi=@Rsi WHERE ID=@ID AND IDpar=@IDpar", tabella)
        Using cmd As New OleDb.OleDbCommand(strSQL, cnn)
            With cmd.Parameters
                .AddWithValue("@U", U) : .AddWithValue("@Yie", Yie) : .AddWithValue("@chi", Chi) : .AddWithValue("@bInt", Bint) : .AddWithValue("@Rse", Rse) : .AddWithValue("@Rsi", Rsi)
                .AddWithValue("@ID", ID) : .AddWithValue("@IDpar", IDpar)
            End With
            cmd.ExecuteNonQuery()
        End Using
        SupEst.Salva(cnn, tabella, ID, IDpar, 1)
    End Sub
    Public Overrides Sub Salva(cnn As SQLite.SQLiteConnection, tabella As String, tabellaMat As String, ID As Integer, IDpar As Integer)
        MyBase.Salva(cnn, tabella, tabellaMat, ID, IDpar)
        ' Writes U, Yie, chi, bInt, Rse and Rsi one field per UpdateCampo call, after the base row and
        ' layers are saved.
        UpdateCampo(cnn, tabella, "U", "DOUBLE", 0, U, ID, "IDpar", IDpar)
        UpdateCampo(cnn, tabella, "Yie", "DOUBLE", 0, Yie, ID, "IDpar", IDpar)
        UpdateCampo(cnn, tabella, "chi", "DOUBLE", 0, Chi, ID, "IDpar", IDpar)
        UpdateCampo(cnn, tabella, "bInt", "BYTE", 0, Bint, ID, "IDpar", IDpar)
        UpdateCampo(cnn, tabella, "Rse", "DOUBLE", 0, Rse, ID, "IDpar", IDpar)
        UpdateCampo(cnn, tabella, "Rsi", "DOUBLE", 0, Rsi, ID, "IDpar", IDpar)
        SupEst.Salva(cnn, tabella, ID, IDpar, 1)
    End Sub
    ''' <summary>
    ''' Creates the wall table and a companion table with a Mat suffix that holds one row per layer,
    ''' with ID, IDpar and nr columns linking it to its wall.
    ''' </summary>
    Public Overrides Sub CreaTabella(cnn As SQLite.SQLiteConnection, Optional tabella As String = "")
        Dim strsql As String = String.Format("CREATE TABLE {0} (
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
        Using cmd As New SQLite.SQLiteCommand(strsql, cnn)
        cmd.ExecuteNonQuery()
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
