' Models one window type as a set of sub-components (Telaio, Trasp, Pann, GiuntoTrasp, GiuntoPann,
' Oscur, Scherm, Ombre) and derives from them an area-weighted U value and solar gains per
' orientation and month. The components do not work out their own areas, lengths or Psi values.
' Instead they raise events such as GetArea, GetLunghTot, GetPsi and GetFshut, and the handlers
' here push back values derived from this window's Area, Ff, Tipo and BOpa. Their SetUcalc events
' only mark the cached U as stale, and U is recomputed on the next read. Persistence uses the
' finestre table plus per-component tables, with separate OleDb and SQLite paths. In loading,
' saving and cloning alike, BOpa decides whether the glazed parts, the panel parts or both take
' part.
Imports System.Data.SQLite
Imports System.Data.OleDb

Public Class ClsFinestra
    Inherits ClsInvolucro


    ' 1=aggettante; 2=ad eliminazione; 3=con veneziana; 4=esterna
    Public Overridable Sub ScriviRiga(ByRef grd As DataGridView, index As Integer)

    End Sub

    ''' <summary>
    ''' The ?. operator passes Nothing to the other constructor when ZenvozoIO.Prog is Nothing, so
    ''' the shading object is then built without a climate.
    ''' </summary>
    Public Sub New()
        Me.New(ZenvozoIO.Prog?.Clima)
    End Sub
    Public Sub New(ByRef cli As ClsClima)
        ' Pann must be created here because its field has no initializer, and it has to exist
        ' before InitHandler subscribes to its GetArea event.
        Pann = New ClsPareteTermica
        InitHandler()
        ' The shading object is bound to the given climate, with a fixed second argument of 1.
        mOmbre = New ClsOmbre(cli, 1)
    End Sub



    ''' <summary>
    ''' Wires the events of the components that exist at construction time. Each component setter
    ''' below repeats the same unsubscribe/subscribe pairs when a component is replaced, so a new
    ''' event added here must also be added to the matching setter.
    ''' </summary>
    Private Sub InitHandler()
        AddHandler Telaio.GetArea, AddressOf TelaioArea
        AddHandler Trasp.GetArea, AddressOf TraspArea
        AddHandler GiuntoTrasp.GetLunghTot, AddressOf GiuntoTraspLunghTot
        AddHandler Pann.GetArea, AddressOf PannArea
        AddHandler GiuntoPann.GetLunghTot, AddressOf GiuntoPannLunghTot
        AddHandler GiuntoTrasp.GetPsi, AddressOf GiuntoTraspPsi
        AddHandler Scherm.GetFshut, AddressOf SchermFshut

        AddHandler Trasp.SetUcalc, AddressOf SetUcalc
        AddHandler Telaio.SetUcalc, AddressOf SetUcalc
        AddHandler GiuntoTrasp.SetUcalc, AddressOf SetUcalc
        AddHandler GiuntoPann.SetUcalc, AddressOf SetUcalc
    End Sub


    Protected Overrides Function CreaCopia() As ClsInvolucro
        ' The copy is built against the same climate as this window's shading object, not against
        ' the current program.
        Dim tmp As New ClsFinestra(mOmbre.Clima)
        With tmp
            ' Scalar state goes straight into the backing fields, so setter side effects such as
            ' the Area reset in Lw/Hw and the U stale flags do not fire on the copy.
            .Descr = Me.Descr
            .mTipo = Me.mTipo
            .mBopa = Me.mBopa
            .mLw = Me.mLw : .mHw = Me.mHw : .mLg = Me.mLg : .mHg = Me.mHg : .mHg2 = Me.mHg2
            .mArea = Me.mArea
            .mTipoDato = Me.mTipoDato
            .mFf = Me.mFf
            ' The cached mU is copied while the copy's stale flag starts False, so the copy
            ' reports the same U without recalculating.
            .mU = Me.mU
            ' Eps writes into the copy's current Trasp. When BOpa < 2 that Trasp is replaced by
            ' the clone a few lines below, so the surviving value is the clone's own EpsEst.
            .Eps = Me.Eps
            .mIndQ = Me.mIndQ : .mQ = Me.mQ
            ' Components are assigned through the properties so that the copy's handlers are
            ' attached to the clones rather than to this window's objects.
            .Telaio = mTelaio.Clone()
            ' Glazed parts are cloned only for BOpa 0 or 1 and panel parts only for BOpa 1 or 2.
            ' In the other cases the copy keeps the defaults it built in its own constructor.
            If mBopa < 2 Then
                .Trasp = mTrasp.Clone()
                .GiuntoTrasp = mGiuntoTrasp.Clone()
            End If
            If mBopa > 0 Then
                .Pann = mPann.Clone()
                .GiuntoPann = mGiuntoPann.Clone()
            End If
            .mOscur = Me.mOscur.Clone
            ' Scherm is cloned only when TipoCalc is above 0; otherwise the copy keeps a new
            ' ClsScherm.
            If Me.mScherm.TipoCalc > 0 Then .Scherm = Me.mScherm.Clone
            Dim i As Integer
            ' Copies the counts for orientations 0 to 8 and gives the copy a cloned shading
            ' object.
            For i = 0 To 8
                .mNr(i) = Me.mNr(i) : .mOmbre = Me.mOmbre.Clone
            Next
        End With
        Return tmp
    End Function

    Public Function Clone() As ClsFinestra
        ' The cast holds because CreaCopia in this class always returns a ClsFinestra; an override
        ' in a derived class must do the same.
        Return CType(CreaCopia(), ClsFinestra)
    End Function

#Region "Property"

    Protected mLw As Double
    Overridable Property Lw() As Double
        Get
            Return mLw
        End Get
        Set(ByVal value As Double)
            ' Setting an equal value does nothing. A change writes Area = 0, which clears any
            ' stored area so Area falls back to Lw * Hw. If mArea was already 0, the Area setter
            ' sees no change and does not flag U.
            If mLw <> value Then
                mLw = value
                Area = 0
            End If
        End Set
    End Property

    Protected mHw As Double
    Overridable Property Hw() As Double
        Get
            Return mHw
        End Get
        Set(ByVal value As Double)
            ' Same rule as Lw: a change clears the stored area, and U is flagged only if mArea was
            ' nonzero before.
            If mHw <> value Then
                mHw = value
                Area = 0
            End If
        End Set
    End Property

    ''' <summary>
    ''' Lg, Hg and Hg2 are plain stores with no invalidation. In this class they feed only
    ''' GiuntoPannLunghTot and the database, so a change reaches GiuntoPann.LunghTot only when that
    ''' component next raises GetLunghTot.
    ''' </summary>
    Private mLg As Double
    Public Property Lg() As Double
        Get
            Return mLg
        End Get
        Set
            mLg = Value
        End Set
    End Property

    Private mHg As Double
    Public Property Hg() As Double
        Get
            Return mHg
        End Get
        Set
            mHg = Value
        End Set
    End Property

    ''' <summary>
    ''' Takes the place of Hg in the panel joint perimeter when Tipo is 5 or above.
    ''' </summary>
    Private mHg2 As Double
    Public Property Hg2() As Double
        Get
            Return mHg2
        End Get
        Set
            mHg2 = Value
        End Set
    End Property

    Private mArea As Double
    Public Property Area() As Double
        Get
            ' A positive stored area wins; zero or a negative value falls back to Lw * Hw.
            ' Example: mArea = 0, Lw = 1.2, Hw = 1.5 gives 1.8.
            If mArea > 0 Then Return mArea Else Return Lw * Hw
        End Get
        Set(ByVal value As Double)
            ' Any real change of the stored area marks U stale, because the frame, glass and panel
            ' shares all scale with Area.
            If Me.mArea <> value Then
                mArea = value
                BcalcU = True
            End If
        End Set
    End Property

    Private Function AreaOrient(ByVal i As Integer) As Double
        ' Me(i) goes through the default Nr property, so this is the area of one window times the
        ' count at orientation i.
        Return Area * Me(i)
    End Function
    Public ReadOnly Property AreaTot() As Double
        Get
            ' Sums AreaOrient over orientations 0 to 8. Example: Area 1.8 with 2 windows at index
            ' 0 and 1 at index 3 gives 5.4.
            Return Enumerable.Range(0, 9).Sum(AddressOf AreaOrient)
        End Get
    End Property

    ''' <summary>
    ''' Bound 8 gives nine slots, indices 0 to 8; any other index passed to Nr throws.
    ''' </summary>
    Protected mNr(8) As Integer

    ''' <summary>
    ''' As the default property, Me(i) anywhere in this class reads or writes mNr(i).
    ''' </summary>
    Default Public Property Nr(ByVal Index As Integer) As Integer
        Get
            Return mNr(Index)
        End Get
        Set(ByVal value As Integer)
            mNr(Index) = value
        End Set
    End Property

    Private Function NrOrient(ByVal i As Integer) As Integer
        Return Me(i)
    End Function
    Public ReadOnly Property NrTot() As Integer
        Get
            ' Total count over all nine orientations, built the same way as AreaTot.
            Return Enumerable.Range(0, 9).Sum(AddressOf NrOrient)
        End Get
    End Property

    '0=SxAgg; 1=DxAgg; 2=SxEliminaz; 3=DxEliminaz; 4=SxVeneziana; 5=DxVeneziana
    '6=SxPersSuper; 7=DxPersSuper; 8=SxEst; 9=DxEst
    Private mTipo As Byte
    ''' <summary>
    ''' Stored without flagging U, even though NrAnte and GiuntoPannLunghTot depend on it.
    ''' </summary>
    Property Tipo() As Byte
        Get
            Return mTipo
        End Get
        Set(ByVal value As Byte)
            mTipo = value
        End Set
    End Property

    ReadOnly Property NrAnte() As Integer
        Get
            ' Maps Tipo to a count: 0-4 return Tipo itself, 5-8 return Tipo - 4, and 9 and up
            ' return Tipo - 8. Example: Tipo 7 gives 3, Tipo 10 gives 2.
            If Me.Tipo < 5 Then Return Me.Tipo
            If Me.Tipo < 9 Then Return Me.Tipo - 4 Else Return Me.Tipo - 8
        End Get
    End Property


    '0=non opaco, 1=singolo opaco, 2=doppio opaco
    Private mBopa As Byte
    ''' <summary>
    ''' Stored without flagging U. TraspArea and PannArea read it, so the new split takes effect
    ''' only when those components next raise GetArea.
    ''' </summary>
    Property BOpa() As Byte
        Get
            Return mBopa
        End Get
        Set(ByVal value As Byte)
            mBopa = value
        End Set
    End Property

    Private mOmbre As ClsOmbre
    Public Property Ombre() As ClsOmbre
        Get
            Return mOmbre
        End Get
        Set
            mOmbre = Value
        End Set
    End Property

    Public phiSol(12) As Double
    Public phiEx(12) As Double
    Public phiSolRif(12) As Double

    Private mOscur As New ClsOscur
    ''' <summary>
    ''' The setter does no event wiring, because this class subscribes to no Oscur events.
    ''' </summary>
    Public Property Oscur() As ClsOscur
        Get
            Return mOscur
        End Get
        Set(ByVal value As ClsOscur)
            mOscur = value
        End Set
    End Property

    Private mScherm As New ClsScherm
    Public Property Scherm() As ClsScherm
        Get
            Return mScherm
        End Get
        Set
            ' Unsubscribes from the outgoing object before replacing it, so the old Scherm can no
            ' longer call back into this window and only the new one does.
            RemoveHandler mScherm.GetFshut, AddressOf SchermFshut
            mScherm = Value
            AddHandler mScherm.GetFshut, AddressOf SchermFshut
        End Set
    End Property

    Private mTelaio As New ClsTelaio
    Public Property Telaio() As ClsTelaio
        Get
            Return mTelaio
        End Get
        Set(ByVal value As ClsTelaio)
            ' Detaching first keeps a discarded Telaio from still writing its area or flagging
            ' this window's U.
            RemoveHandler mTelaio.GetArea, AddressOf TelaioArea
            RemoveHandler mTelaio.SetUcalc, AddressOf SetUcalc
            mTelaio = value
            AddHandler mTelaio.GetArea, AddressOf TelaioArea
            AddHandler mTelaio.SetUcalc, AddressOf SetUcalc
        End Set
    End Property

    Private mTrasp As New ClsTrasp
    Public Property Trasp() As ClsTrasp
        Get
            Return mTrasp
        End Get
        Set(ByVal value As ClsTrasp)
            RemoveHandler mTrasp.GetArea, AddressOf TraspArea
            RemoveHandler mTrasp.SetUcalc, AddressOf SetUcalc
            mTrasp = value
            AddHandler mTrasp.GetArea, AddressOf TraspArea
            AddHandler mTrasp.SetUcalc, AddressOf SetUcalc
        End Set
    End Property

    ''' <summary>
    ''' Has no initializer. The constructor creates it, which is why the setter tolerates an old
    ''' value of Nothing.
    ''' </summary>
    Protected mPann As ClsPareteTermica
    Public Overridable Property Pann() As ClsPareteTermica
        Get
            Return mPann
        End Get
        Set(ByVal value As ClsPareteTermica)
            If mPann IsNot Nothing Then RemoveHandler mPann.GetArea, AddressOf PannArea
            mPann = value
            AddHandler mPann.GetArea, AddressOf PannArea
        End Set
    End Property

    Private mGiuntoTrasp As New ClsGiunto
    Public Property GiuntoTrasp() As ClsGiunto
        Get
            Return mGiuntoTrasp
        End Get
        Set(ByVal value As ClsGiunto)
            ' GiuntoTrasp is the only joint with a GetPsi handler, so all three of its events are
            ' moved together.
            RemoveHandler mGiuntoTrasp.GetLunghTot, AddressOf GiuntoTraspLunghTot
            RemoveHandler mGiuntoTrasp.GetPsi, AddressOf GiuntoTraspPsi
            RemoveHandler mGiuntoTrasp.SetUcalc, AddressOf SetUcalc
            mGiuntoTrasp = value
            AddHandler mGiuntoTrasp.GetLunghTot, AddressOf GiuntoTraspLunghTot
            AddHandler mGiuntoTrasp.GetPsi, AddressOf GiuntoTraspPsi
            AddHandler mGiuntoTrasp.SetUcalc, AddressOf SetUcalc
        End Set
    End Property

    Private mGiuntoPann As New ClsGiunto
    Public Property GiuntoPann() As ClsGiunto
        Get
            Return mGiuntoPann
        End Get
        Set(ByVal value As ClsGiunto)
            RemoveHandler mGiuntoPann.GetLunghTot, AddressOf GiuntoPannLunghTot
            RemoveHandler mGiuntoPann.SetUcalc, AddressOf SetUcalc
            mGiuntoPann = value
            AddHandler mGiuntoPann.GetLunghTot, AddressOf GiuntoPannLunghTot
            AddHandler mGiuntoPann.SetUcalc, AddressOf SetUcalc
        End Set
    End Property

    '0=non gestire; 1=calcola il rapporto interno/esterno di apertura delle finestre
    Private mIndQ As Byte
    Public Property IndQ() As Byte
        Get
            Return mIndQ
        End Get
        Set(ByVal value As Byte)
            ' A change resets Q to 1, which the Q getter treats as unset, so Q then comes from the
            ' table for the new index.
            If mIndQ <> value Then
                mIndQ = value
                Q = 1
            End If
        End Set
    End Property

    Private mQ As Double = 1
    Public Property Q() As Double
        Get
            ' Any stored value other than 1 overrides the table, so an explicit Q of exactly 1
            ' cannot be told apart from unset.
            If mQ <> 1 Then Return mQ
            Dim valoriQ() As Double = {1, 2, 2, 2.5, 3.5, 3.5, 4, 4.5, 6, 10, 10, 10, 10}
            ' Falls back to valoriQ(IndQ - 1), and IndQ 0 or above 13 gives 1. Example: mQ = 1 and
            ' IndQ = 4 return valoriQ(3) = 2.5.
            If IndQ >= 1 AndAlso IndQ <= valoriQ.Length Then Return valoriQ(IndQ - 1) Else Return 1
        End Get
        Set(ByVal value As Double)
            mQ = value
        End Set
    End Property


    ''' <summary>
    ''' Has no field of its own. It reads and writes the EpsEst of whichever Trasp is current, so
    ''' assigning a new Trasp changes Eps.
    ''' </summary>
    Public Property Eps() As Double
        Get
            Return Trasp.EpsEst
        End Get
        Set(ByVal value As Double)
            Trasp.EpsEst = value
        End Set
    End Property

    ReadOnly Property Hpl(ByVal bShut As Byte) As Double
        Get
            ' Inverts 1/U minus 0.17, or 1/Ushut minus 0.17 when bShut is nonzero. Example: U = 2
            ' gives 1 / (0.5 - 0.17) ≈ 3.03. With Double arithmetic, U = 0 gives 1/Infinity = 0.
            If bShut = 0 Then Return 1.0 / (1 / U - 0.17) Else Return 1.0 / (1 / Ushut - 0.17)
        End Get
    End Property

    Private mTipoDato As Byte
    Public Property TipoDato() As Byte
        Get
            Return mTipoDato
        End Get
        Set(ByVal value As Byte)
            mTipoDato = value
            ' Also pushes the value into the current Telaio. A Telaio assigned later does not
            ' receive it until TipoDato is set again.
            Telaio.TipoDato = mTipoDato
        End Set
    End Property

#End Region

#Region "Metodi pubblici"

    ''' <summary>
    ''' Stale flag for the cached mU. It is set by SetUcalc, BcalcU and Area changes, and cleared
    ''' when U is read (after CalcU), written with a new value, or loaded by Apri(DR).
    ''' </summary>
    Private _bCalcU As Boolean = False
    ''' <summary>
    ''' Shared handler for the SetUcalc events of Trasp, Telaio and both joints.
    ''' </summary>
    Public Sub SetUcalc()
        _bCalcU = True
    End Sub

    Public Overridable Sub TelaioArea()
        ' The frame gets fraction Ff of the window area. Example: Area 1.8 with Ff 0.2 gives 0.36.
        Telaio.Area = Ff * Area
    End Sub
    Public Overridable Sub TraspArea()
        ' BOpa 2 gives the glass no area. BOpa 0 gives it the rest, (1 - Ff) * Area, which is 1.44
        ' in the example above. BOpa 1 leaves Trasp.Area unchanged.
        If BOpa = 2 Then Trasp.Area = 0 : Exit Sub
        If BOpa = 0 Then Trasp.Area = (1 - Ff) * Area
    End Sub
    ''' <summary>
    ''' Sets nothing, so GiuntoTrasp.LunghTot stays at whatever value the component holds or was
    ''' loaded with.
    ''' </summary>
    Public Overridable Sub GiuntoTraspLunghTot()
    End Sub
    Public Overridable Sub PannArea()
        ' Mirror of TraspArea: BOpa 0 zeroes the panel area, BOpa 2 gives it (1 - Ff) * Area, and
        ' BOpa 1 leaves it as it is.
        If BOpa = 0 Then Pann.Area = 0 : Exit Sub
        If BOpa = 2 Then Pann.Area = (1 - Ff) * Area
    End Sub
    Public Sub GiuntoPannLunghTot()
        ' Tipo 9 and up leave the length untouched.
        If Tipo >= 9 Then Exit Sub
        ' Tipo below 5 needs any opaque part (BOpa above 0), while Tipo 5-8 needs BOpa exactly 1.
        ' The perimeter 2 * (Lg + height) is multiplied by NrAnte, using Hg for Tipo below 5 and
        ' Hg2 otherwise. Example: Tipo 2, BOpa 2, Lg 0.6, Hg 1.4 gives 2 * 2.0 * 2 = 8.
        If (Tipo < 5 AndAlso BOpa > 0) OrElse (Tipo >= 5 AndAlso BOpa = 1) Then
            ' tutto il perimetro della parete
            GiuntoPann.LunghTot = 2 * (Lg + If(Tipo < 5, Hg, Hg2)) * NrAnte
        End If
    End Sub

    Public Sub GiuntoTraspPsi()
        ' Single glazing, or no panes at all, gives Psi 0 before any pane is indexed.
        If Trasp.NrVetri < 2 Then GiuntoTrasp.Psi = 0 : Exit Sub
        ' Counts panes with a face at emissivity 0.8 or below. Panes are indexed from 1: the first
        ' is tested on epsInt, the last on epsEst, and middle panes on either face.
        Dim nBasso As Integer = 0
        If Trasp(1).epsInt <= 0.8 Then nBasso += 1
        For i As Integer = 2 To Trasp.NrVetri
            If i = Trasp.NrVetri Then
                If Trasp(i).epsEst <= 0.8 Then nBasso += 1
            ElseIf Trasp(i).epsInt <= 0.8 Or Trasp(i).epsEst <= 0.8 Then
                nBasso += 1
            End If
        Next
        ' With more than one pane lacking such a face, the first table applies, chosen by
        ' Telaio.IndMat (6, 7 or other) and by whether GiuntoTrasp.BMiglio is 1. Example: 2 panes,
        ' first epsInt 0.9 and second epsEst 0.84, give nBasso 0 and 2 - 0 > 1, so IndMat 6 with
        ' BMiglio 0 yields 0.02.
        If Trasp.NrVetri - nBasso > 1 Then
            Select Case Telaio.IndMat
                Case 6
                    GiuntoTrasp.Psi = If(GiuntoTrasp.BMiglio = 1, 0.01, 0.02)
                Case 7
                    GiuntoTrasp.Psi = If(GiuntoTrasp.BMiglio = 1, 0.06, 0.08)
                Case Else
                    GiuntoTrasp.Psi = If(GiuntoTrasp.BMiglio = 1, 0.05, 0.06)
            End Select
            ' Exit Sub keeps the second table below from overwriting the value just set.
            Exit Sub
        End If
        Select Case Telaio.IndMat
            Case 6
                GiuntoTrasp.Psi = If(GiuntoTrasp.BMiglio = 1, 0.04, 0.05)
            Case 7
                GiuntoTrasp.Psi = If(GiuntoTrasp.BMiglio = 1, 0.08, 0.11)
            Case Else
                GiuntoTrasp.Psi = If(GiuntoTrasp.BMiglio = 1, 0.06, 0.08)
        End Select
    End Sub

    Public Sub SchermFshut()
        ' Ratio of shaded to unshaded Ggl, with a zero Trasp.Ggl giving 1. With TipoCalc 1, GglSh
        ' itself reads Scherm.Fshut, so the ratio equals the current Fshut and leaves it
        ' unchanged.
        Scherm.Fshut = If(Trasp.Ggl = 0, 1.0, GglSh / Trasp.Ggl)
    End Sub

    Private mFf As Double = 0.2
    Property Ff() As Double
        Get
            Return mFf
        End Get
        Set(ByVal value As Double)
            ' A change flags Telaio.BcalcU rather than this window's own stale flag.
            If Me.mFf <> value Then
                mFf = value
                Telaio.BcalcU = True
            End If
        End Set
    End Property

    ReadOnly Property GglnSh() As Double
        Get
            ' Normal-incidence value scaled by the current screen factor, with no recalculation of
            ' Fshut here.
            Return Trasp.Ggln * Scherm.Fshut
        End Get
    End Property

    ReadOnly Property GglSh() As Double
        Get
            ' TipoCalc 0 ignores the screen, 1 scales Ggl by Fshut, and 2 applies one of three
            ' formulas chosen by Besterna, each with fixed h and uEst constants. Any other
            ' TipoCalc or Besterna value leaves the implicit return value at 0.
            Select Case Scherm.TipoCalc
                Case 0
                    GglSh = Trasp.Ggl
                Case 1
                    GglSh = Trasp.Ggl * Scherm.Fshut
                Case 2
                    Dim uEst, ufs, h As Double
                    Select Case Scherm.Besterna
                        Case 0
                            h = 30
                            ' A zero Trasp.U drops the glass resistance term. Example: U 1.2 gives
                            ' ufs = 1 / (0.833 + 0.033) ≈ 1.154, and with Ggl 0.6, Rho 0.3, Alpha
                            ' 0.2 the result is 0.6 * (1 - 0.18 - 0.0077) ≈ 0.487.
                            If Trasp.U = 0 Then ufs = h Else ufs = 1 / (1 / Trasp.U + 1 / h)
                            GglSh = Trasp.Ggl * (1 - Trasp.Ggl * Scherm.Rho - Scherm.Alpha * ufs / h)
                        Case 1
                            uEst = 5
                            h = 10
                            ' Besterna 1 puts the series resistance of glass, uEst and h into ufs;
                            ' without a glass U only the two fixed terms remain.
                            If Trasp.U = 0 Then ufs = 1 / (1 / uEst + 1 / h) Else ufs = 1 / (1 / Trasp.U + 1 / uEst + 1 / h)
                            GglSh = Scherm.Tau * Trasp.Ggl + Scherm.Alpha * ufs / h + Scherm.Tau * (1 - Trasp.Ggl) * ufs / uEst
                        Case 2
                            ' Besterna 2 combines only the glass and uEst, so ufs / uEst is at
                            ' most 1 and equals 1 when Trasp.U is 0.
                            uEst = 3 : If Trasp.U = 0 Then ufs = uEst Else ufs = 1 / (1 / Trasp.U + 1 / uEst)
                            GglSh = Trasp.Ggl * Scherm.Tau + Trasp.Ggl * (Scherm.Alpha + (1 - Trasp.Ggl) * Scherm.Rho) * ufs / uEst
                    End Select
            End Select

        End Get
    End Property

    ReadOnly Property Ggln() As Double
        Get
            Return Trasp.Ggln
        End Get
    End Property

    Private mU As Double
    Property U() As Double
        Get
            ' A read recomputes only when something has flagged the cache, then clears the flag so
            ' repeated reads stay cheap.
            If _bCalcU Then
                CalcU()
                _bCalcU = False
            End If
            Return mU
        End Get
        Set(ByVal value As Double)
            ' An equal write changes nothing, so a pending recalculation stays pending. A
            ' different value is taken as authoritative and cancels it.
            If mU <> value Then
                mU = value
                _bCalcU = False
            End If
        End Set
    End Property

    Property BcalcU As Boolean
        Get
            Return _bCalcU
        End Get
        Set(ByVal value As Boolean)
            _bCalcU = value
        End Set
    End Property

    Private Sub CalcU()
        ' Zero Area returns 0 instead of dividing by zero.
        If Area = 0 Then mU = 0 : Exit Sub
        ' Area-weighted sum of each component's U times its Area, plus each joint's Psi times
        ' LunghTot, divided by the window Area. Example: glass 1.1 * 1.44, frame 1.6 * 0.36, joint
        ' 0.06 * 4.8, no panel, Area 1.8: (1.584 + 0.576 + 0.288) / 1.8 = 1.36.
        mU = (Trasp.U * Trasp.Area _
            + Telaio.U * Telaio.Area _
            + Pann.U * Pann.Area _
            + GiuntoTrasp.Psi * GiuntoTrasp.LunghTot _
            + GiuntoPann.Psi * GiuntoPann.LunghTot) / Area
    End Sub

    ReadOnly Property Ushut() As Double
        Get
            ' Adds Oscur.DeltaR to the resistance 1/U. Example: U 2 with DeltaR 0.15 gives 1 /
            ' 0.65 ≈ 1.54, and U 0 gives 0.
            If U = 0 Then Return 0 Else Return 1 / (1 / U + Oscur.DeltaR)
        End Get
    End Property

    'Trasmittanza corretta con oscuratore/i aggiuntivo/i e non trasparente/i
    ReadOnly Property Ucorr() As Double
        Get
            ' Weights Ushut and U by Oscur.Fshut. Example: Ushut 1.54, U 2, Fshut 0.6 give 0.924 +
            ' 0.8 = 1.724.
            If U = 0 Then Return 0 Else Return Ushut * Oscur.Fshut + U * (1 - Oscur.Fshut)
        End Get
    End Property

    'Calcola l’Fw  fattore che rappresenta la parte di energia smaterializzata nella trasmittanza calcolata agli angoli di Norma
    'Parametri: angSole:0-90
    Function Fw(ByVal Idiff As Double, ByVal Idir As Double,
                ByVal angSole As Double) As Double
        '- Fwdiff è il fattore smaterializzato del flusso radiativo diffuso pari a 0,8;
        '- Idiff  è il flusso solare diffuso entrante nella finestra [W / m2];
        '- Fwdir  è il fattore smaterializzato del flusso radiativo diretto;
        ' Idir    è il flusso solare diretto entrante nella finestra [W / m2];
        '- Q    è il caratteristico   rapporto in  piano tra  il vetrocamera aperto e il  vetrocamera chiuso, nella posizione che  comporta la   trasmittanza minore;
        '- asole   è l’angolo del sole rispetto alla normale alla finestra [°]. L’angolo ha il seguente intervallo di variabilità: –90°<  asole <  90°. Ai fini del calcolo si prende il valore assoluto.


        Dim Fwdiff As Double = 0.8
        Dim Fwdir As Double
        Dim a As Double

        ' The angle is used as given and no absolute value is taken. A value in 0..90 maps a to
        ' 0..1, while a negative angle makes a negative and skips the power terms below.
        a = angSole / 90
        Fwdir = 1 - 0.25 / Q * a * a
        ' Math.Exp(k * Math.Log(a)) raises a to the power k, and the a > 0 guard avoids Log(0).
        ' Both exponents grow with Q, and the second also grows with Trasp.NrVetri.
        If a > 0 Then Fwdir += -8 * Math.Exp((5.2 + 0.7 * Q) * Math.Log(a)) + _
        (7 + 0.25 / Q) * Math.Exp((5.26 + 0.06 * Trasp.NrVetri + (0.73 + 0.04 * Trasp.NrVetri) * Q) * Math.Log(a))
        ' Clamped at 0 so that large angles, where the polynomial can drop below zero, never give
        ' a negative factor.
        If Fwdir < 0 Then Fwdir = 0
        ' Flux-weighted mean of the diffuse and direct factors. Example: angSole 0 gives Fwdir 1,
        ' and Idiff 100 with Idir 300 gives (80 + 300) / 400 = 0.95. Zero total flux gives 0/0,
        ' which is NaN for Double.
        Fw = (Fwdiff * Idiff + Fwdir * Idir) / (Idiff + Idir)
    End Function

    ''' <summary>
    ''' Rows 0 to 11 are indexed by indMese - 1 in Asol and AsolRif, and columns 0 to 8 by the
    ''' orientation index.
    ''' </summary>
    Private ReadOnly mFw1(,) As Double = _
     {{0.876, 0.984, 0.943, 0.902, 0.917, 0.932, 0.917, 0.902, 0.943}, _
    {0.902, 0.967, 0.945, 0.923, 0.9275, 0.932, 0.9275, 0.923, 0.945}, _
    {0.931, 0.933, 0.9325, 0.932, 0.9315, 0.931, 0.9315, 0.932, 0.9325}, _
    {0.949, 0.888, 0.913, 0.938, 0.9295, 0.921, 0.9295, 0.938, 0.913}, _
    {0.955, 0.952, 0.9465, 0.941, 0.918, 0.895, 0.918, 0.941, 0.9465}, _
    {0.955, 0.838, 0.8895, 0.941, 0.909, 0.877, 0.909, 0.941, 0.8895}, _
    {0.956, 0.835, 0.888, 0.941, 0.909, 0.877, 0.909, 0.941, 0.888}, _
    {0.952, 0.861, 0.9005, 0.94, 0.9225, 0.905, 0.9225, 0.94, 0.9005}, _
    {0.94, 0.911, 0.923, 0.935, 0.9325, 0.93, 0.9325, 0.935, 0.923}, _
    {0.912, 0.957, 0.941, 0.925, 0.928, 0.931, 0.928, 0.925, 0.941}, _
    {0.88, 0.981, 0.9465, 0.912, 0.9215, 0.931, 0.9215, 0.912, 0.9465}, _
    {0.858, 0.987, 0.945, 0.903, 0.9175, 0.932, 0.9175, 0.903, 0.945}}

    Private ReadOnly mFw2(,) As Double = _
    {{0.812, 0.978, 0.9195, 0.861, 0.881, 0.901, 0.881, 0.861, 0.9195}, _
    {0.851, 0.95, 0.92, 0.89, 0.8955, 0.901, 0.8955, 0.89, 0.92}, _
    {0.895, 0.897, 0.9005, 0.904, 0.9025, 0.901, 0.9025, 0.904, 0.9005}, _
    {0.923, 0.833, 0.8725, 0.912, 0.901, 0.89, 0.901, 0.912, 0.8725}, _
    {0.933, 0.787, 0.8515, 0.916, 0.885, 0.854, 0.885, 0.916, 0.8515}, _
    {0.934, 0.77, 0.8425, 0.915, 0.873, 0.831, 0.873, 0.915, 0.8425}, _
    {0.935, 0.766, 0.8405, 0.915, 0.873, 0.831, 0.873, 0.915, 0.8405}, _
    {0.928, 0.797, 0.856, 0.915, 0.8925, 0.87, 0.8925, 0.915, 0.856}, _
    {0.909, 0.865, 0.886, 0.907, 0.903, 0.899, 0.903, 0.907, 0.886}, _
    {0.865, 0.933, 0.9135, 0.894, 0.897, 0.9, 0.897, 0.894, 0.9135}, _
    {0.818, 0.971, 0.9235, 0.876, 0.8885, 0.901, 0.8885, 0.876, 0.9235}, _
    {0.789, 0.982, 0.922, 0.862, 0.8815, 0.901, 0.8815, 0.862, 0.922}}

    Private ReadOnly mFw3(,) As Double = _
             {{0.77, 0.972, 0.9025, 0.833, 0.8565, 0.88, 0.8565, 0.833, 0.9025}, _
    {0.817, 0.937, 0.9025, 0.868, 0.874, 0.88, 0.874, 0.868, 0.9025}, _
    {0.871, 0.872, 0.878, 0.884, 0.8815, 0.879, 0.8815, 0.884, 0.878}, _
    {0.906, 0.796, 0.845, 0.894, 0.881, 0.868, 0.881, 0.894, 0.845}, _
    {0.918, 0.747, 0.8225, 0.898, 0.863, 0.828, 0.863, 0.898, 0.8225}, _
    {0.92, 0.731, 0.8145, 0.898, 0.85, 0.802, 0.85, 0.898, 0.8145}, _
    {0.921, 0.724, 0.811, 0.898, 0.8495, 0.801, 0.8495, 0.898, 0.811}, _
    {0.912, 0.756, 0.827, 0.898, 0.872, 0.846, 0.872, 0.898, 0.827}, _
    {0.887, 0.833, 0.8605, 0.888, 0.8825, 0.877, 0.8825, 0.888, 0.8605}, _
    {0.833, 0.915, 0.8935, 0.872, 0.875, 0.878, 0.875, 0.872, 0.8935}, _
    {0.776, 0.964, 0.9075, 0.851, 0.865, 0.879, 0.865, 0.851, 0.9075}, _
    {0.744, 0.977, 0.9055, 0.834, 0.857, 0.88, 0.857, 0.834, 0.9055}}

    ''' <summary>
    ''' Trasp.NrVetri 1, 2 or 3 selects the table through index NrVetri - 1, and other pane counts
    ''' fall outside the array. The field must stay after the three tables, because instance
    ''' initializers run in textual order and would otherwise capture Nothing.
    ''' </summary>
    Private ReadOnly mFw()(,) As Double = {mFw1, mFw2, mFw3}

    Function AsolEst(ByVal indOrient As Integer) As Double
        ' Uses fixed table row 6 instead of a month, and Scherm.Fshut instead of the shading
        ' object. The product ends with the glazed area (1 - Ff) * Area times the count at that
        ' orientation.
        Return Scherm.Fshut * Trasp.Ggln * mFw(Trasp.NrVetri - 1)(6, indOrient) _
        * (1 - Ff) * Area * Me(indOrient)
    End Function

    'ClsFinestra
    Function Asol(ByVal indOrient As Integer, ByVal indMese As Integer) As Double
        ' CalcFshGl must run before FshGl is read, so that the factor for this orientation and
        ' month reflects the current Scherm.Fshut. indMese runs from 1 to 12.
        Ombre.CalcFshGl(Scherm.Fshut, indOrient, indMese)
        Return Ombre.FshGl(indOrient, indMese) * Trasp.Ggln * mFw(Trasp.NrVetri - 1)(indMese - 1, indOrient) * (1 - Ff) * Area * Me(indOrient)
    End Function

    Function AsolRif(ByVal indOrient As Integer, ByVal indMese As Integer) As Double
        ' Same sequence as Asol, but it feeds FshutRif into the separate reference factors, so the
        ' two results do not overwrite each other.
        Ombre.CalcFshGlRif(Scherm.FshutRif, indOrient, indMese)
        Return Ombre.FshGlRif(indOrient, indMese) * Trasp.Ggln * mFw(Trasp.NrVetri - 1)(indMese - 1, indOrient) * (1 - Ff) * Area * Me(indOrient)
    End Function

    Function UcorrRif(ByVal Ur As Double) As Double
        ' Same blend as Ucorr, but on a supplied Ur and weighted by Scherm.Fshut instead of
        ' Oscur.Fshut. Example: Ur 2, DeltaR 0.15, Fshut 0.5 give Ush ≈ 1.538 and a result of ≈
        ' 1.769.
        If Ur = 0 Then Return 0
        Dim Uf As Double, Ush As Double
        Ush = 1 / (1 / Ur + Oscur.DeltaR)
        Uf = Scherm.Fshut * Ush + (1 - Scherm.Fshut) * Ur
        Return Uf
    End Function

    Public Overrides Sub LoadDgv(ByVal cmd As IDbCommand, ByRef grdImp As DataGridView)
        Dim nome As String = ""
        ' A schema-only query with an always-false WHERE reveals the first column's name without
        ' reading any rows. This lets the list work whether that key column is called ID or
        ' something else.
        cmd.CommandText = "SELECT * FROM finestre WHERE 1=0"
        Using dr As IDataReader = cmd.ExecuteReader(CommandBehavior.SchemaOnly)
            nome = dr.GetSchemaTable.Rows(0)("ColumnName").ToString()
        End Using
        Dim dt As New DataTable
        cmd.CommandText = String.Format("SELECT * FROM finestre ORDER BY {0}", nome)
        dt.Load(cmd.ExecuteReader)
        ' The key is renamed to ID in the DataTable only, and the added chk column starts False on
        ' every row so nothing is preselected.
        dt.Columns(nome).ColumnName = "ID"
        dt.Columns.Add(New DataColumn("chk", GetType(Boolean)) With {.DefaultValue = False})
        Try
            ' Redraw and auto-sizing are turned off while columns are rebound and the source is
            ' set. The Finally restores them even if binding throws.
            ZenvozoForm.SendMessage(grdImp.Handle, ZenvozoForm.WM_SETREDRAW, False, 0)
            grdImp.SuspendLayout()
            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            grdImp.AutoGenerateColumns = False
            ' Binds by fixed position to grid columns 0, 1, 3 and 4, leaving column 2 as it is.
            ' The grid must already have at least five columns.
            grdImp.Columns(0).DataPropertyName = "chk"
            grdImp.Columns(1).DataPropertyName = "descr"
            grdImp.Columns(3).DataPropertyName = "U" : grdImp.Columns(4).DataPropertyName = "area"
            grdImp.Columns(3).Visible = True : grdImp.Columns(4).Visible = True
            grdImp.Columns(3).HeaderCell.Value = "Uw" & vbCrLf & "[W/m²K]" : grdImp.Columns(4).HeaderCell.Value = "Aw" & vbCrLf & "[m²]"
            grdImp.Columns(3).DefaultCellStyle.Format = "F3" : grdImp.Columns(4).DefaultCellStyle.Format = "F2"
            grdImp.DataSource = dt
        Finally
            grdImp.ResumeLayout()
            ZenvozoForm.SendMessage(grdImp.Handle, ZenvozoForm.WM_SETREDRAW, True, 0)
            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            If grdImp.Rows.Count > 0 Then grdImp.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders) ' Mono throws on an empty grid
            grdImp.Refresh()
            grdImp.CurrentCell = Nothing
            grdImp.Tag = cmd.Connection
        End Try
    End Sub

    Overloads Overrides Sub Apri(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDb.OleDbCommand, sSQL As String
        Dim DR As OleDb.OleDbDataReader
        ' The ID is an Integer, so formatting it into the SQL yields only digits.
        sSQL = String.Format("SELECT * FROM finestre WHERE ID={0}", ID)
        cmd.Connection = cnn
        cmd.CommandText = sSQL
        Try
            ' A failed query is retried with the key column IDfin. The case-sensitive Replace
            ' touches only the WHERE key, since the table name contains no "ID".
            DR = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = sSQL.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader
        End Try
        If DR.HasRows() Then
            DR.Read()
            ' Must run before the BOpa checks below, because it is what loads mBopa from the row.
            Apri(DR)
            ' The reader is closed before the component loads, which issue their own commands on
            ' cnn.
            DR.Close()
            Telaio.Apri(cnn, ID)
            ' The glazed parts and their joint load only for BOpa 0 or 1, and the panel parts only
            ' for BOpa 1 or 2, matching Salva and CreaCopia.
            If BOpa < 2 Then
                Trasp.Apri(cnn, ID)
                GiuntoTrasp.Apri(cnn, ID, 1, "finGiunti", 0)
            End If
            If BOpa > 0 Then
                Pann.Apri(cnn, "pannelli", "pannelliMat", ID, 0)
                GiuntoPann.Apri(cnn, ID, 2, "finGiunti", 0)
            End If
            Oscur.Apri(cnn, ID)
            Scherm.Apri(cnn, ID)
        Else
            DR.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as the OleDb overload; only the joint loads omit the trailing argument.
    ''' </summary>
    Overloads Overrides Sub Apri(ByVal cnn As System.Data.SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLiteCommand, sSQL As String
        Dim DRsq As SQLiteDataReader
        sSQL = String.Format("SELECT * FROM finestre WHERE ID={0}", ID)
        cmd.Connection = cnn
        cmd.CommandText = sSQL
        Try
            DRsq = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = sSQL.Replace("ID", "IDfin")
            DRsq = cmd.ExecuteReader
        End Try
        If DRsq.HasRows() Then
            DRsq.Read()
            Apri(DRsq)
            DRsq.Close()
            Telaio.Apri(cnn, ID)
            If BOpa < 2 Then
                Trasp.Apri(cnn, ID)
                GiuntoTrasp.Apri(cnn, ID, 1, "finGiunti")
            End If
            If BOpa > 0 Then
                Pann.Apri(cnn, "pannelli", "pannelliMat", ID, 0)
                GiuntoPann.Apri(cnn, ID, 2, "finGiunti")
            End If
            Oscur.Apri(cnn, ID)
            Scherm.Apri(cnn, ID)
        Else
            DRsq.Close()
        End If
    End Sub

    Overloads Overrides Sub Apri(ByVal DR As System.Data.IDataReader)
        ' Columns that some tables may lack sit inside empty Try blocks. The first block stops at
        ' its first missing column, so the ones after it keep their current values, while area,
        ' the Trasp indices, Ff, U and eps are required and throw if absent.
        Descr = DR("descr").ToString
        Try
            mTipo = DR("tipo")
            mLw = DR("Lw") : mHw = DR("Hw") : mLg = DR("Lg") : mHg = DR("Hg") : mHg2 = DR("Hg2")
            mBopa = DR("opa")
        Catch : End Try
        mArea = DR("area")
        Try
            '2.5 qui
            Me.mTipoDato = DR("tipoDato")
        Catch : End Try
        Trasp.IndSpess = DR("indSpess")
        Trasp.IndEps = DR("indEps")
        Trasp.IndGas = DR("indGas")
        mFf = DR("Ff")
        ' The stored U is trusted and the stale flag is cleared at the end, so U returns the saved
        ' value until something flags it again.
        mU = DR("U")
        ' Goes through the Eps property into the EpsEst of the current Trasp.
        Eps = DR("eps")
        Try
            mIndQ = DR("indQ") : mQ = DR("Q")
        Catch : End Try
        _bCalcU = False
    End Sub

    ''' <summary>
    ''' One row per orientation, ordered by orient. Each row sets that count and is handed to Ombre.
    ''' If both key names fail, the method returns with counts and shading untouched.
    ''' </summary>
    Overloads Overrides Sub ApriOrient(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDb.OleDbCommand(String.Format( _
        "SELECT * FROM finOrient WHERE ID={0} ORDER BY orient", ID), cnn)
        Dim DR As OleDb.OleDbDataReader
        Try
            DR = cmd.ExecuteReader()
        Catch ex As Exception
            Try
                cmd.CommandText = String.Format( _
                    "SELECT * FROM finOrient WHERE IDfin={0} ORDER BY orient", ID)
                DR = cmd.ExecuteReader
            Catch
                Exit Sub
            End Try
        End Try

        Do While DR.Read
            '2.5 modif.
            Me(CInt(DR("orient"))) = CInt(DR("nr"))
            Ombre.Apri(DR)
        Loop
        DR.Close()
    End Sub

    Overloads Overrides Sub ApriOrient(ByVal cnn As System.Data.SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLiteCommand(String.Format( _
        "SELECT * FROM finOrient WHERE ID={0} ORDER BY orient", ID), cnn)
        Dim DR As SQLiteDataReader
        Try
            DR = cmd.ExecuteReader
        Catch ex As Exception
            ' Only the key changes, since "finOrient" contains no "ID". Unlike the OleDb overload,
            ' a failure of this retry propagates.
            cmd.CommandText = cmd.CommandText.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader
        End Try

        Do While DR.Read
            '2.5 modif.
            Me(CInt(DR("orient"))) = CInt(DR("nr"))
            Ombre.Apri(DR)
        Loop
        DR.Close()
    End Sub

    Overloads Overrides Sub ApriOrient(ByVal DR As System.Data.IDataReader)
        Dim orient As Integer
        ' Reads one orientation row into the count and into the shading object's L, H and Ang
        ' arrays.
        orient = DR("orient")
        Me(orient) = DR("nr")
        With Ombre
            Dim i As Integer
            For i = 0 To 2
                ' L0-L2 and H0-H2 are optional, one Try per index, so a missing L skips that
                ' index's H too. The three angle columns after the loop are required.
                Try
                    .L(i, orient) = DR(String.Format("L{0}", i))
                    .H(i, orient) = DR(String.Format("H{0}", i))
                Catch
                End Try
            Next
            .Ang(0, orient) = DR("angOstrEst")
            .Ang(1, orient) = DR("angAggOrizz")
            .Ang(2, orient) = DR("angAggVert")
        End With
    End Sub

    Overloads Overrides Sub Salva(ByVal cnn As System.Data.SQLite.SQLiteConnection, ByRef bSalva As ZenvozoIO.Salva)
        ' Looks for a row with the same descr. A match leads to an overwrite that reuses its ID;
        ' no match takes the next ID after the current maximum.
        Dim cmd As New SQLiteCommand("SELECT * FROM finestre WHERE descr=@descr", cnn)
        cmd.Parameters.AddWithValue("@descr", Descr & "")
        Dim DR As SQLiteDataReader, ID As Integer = 1
        Try
            DR = cmd.ExecuteReader
            If DR.HasRows Then
                ' bSalva carries the user's choice across calls through ByRef. Sì or No shows the
                ' dialog and stores its answer, Nessuna uses a yes/no box, and any other value
                ' overwrites without asking.
                If bSalva = ZenvozoIO.Salva.Sì OrElse bSalva = ZenvozoIO.Salva.No Then
                    Dim FSavePrg2Arch As New FrmSalvaProgToArch
                    FSavePrg2Arch.lblSalva.Text = String.Format("Elemento '{0}' già presente, sovrascrivere?", Descr)
                    FSavePrg2Arch.ShowDialog()
                    bSalva = FSavePrg2Arch.DR
                    ' A negative dialog result cancels this save, so nothing is written.
                    If bSalva < 0 Then DR.Close() : Exit Sub
                ElseIf bSalva = ZenvozoIO.Salva.Nessuna Then
                    If MessageBox.Show(String.Format("Elemento '{0}' già presente, sovrascrivere?", Descr), _
                                        "Salva", MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        DR.Close()
                        Exit Sub
                    Else
                        bSalva = ZenvozoIO.Salva.Sì
                    End If
                End If

                DR.Read()
                Try
                    ' Reads the key under either column name, whichever the table has.
                    ID = DR("ID")
                Catch
                    ID = DR("IDfin")
                End Try
                DR.Close()
                ' Deleting the old row and all its component rows first lets the following INSERT
                ' reuse the ID without duplicates.
                Elimina(cnn, ID)
            Else
                DR.Close()
                cmd.Parameters.Clear()
                cmd.CommandText = "SELECT MAX(ID) FROM finestre"
                Try
                    ' On an empty table MAX returns NULL and CInt throws; the IDfin retry then
                    ' also fails, so ID stays 1.
                    ID = CInt(cmd.ExecuteScalar) + 1
                Catch
                    cmd.CommandText = cmd.CommandText.Replace("ID", "IDfin")
                    Try
                        ID = CInt(cmd.ExecuteScalar) + 1
                    Catch
                    End Try
                End Try
                ' A value of 0 or below is written back as Sì so the caller sees the save as
                ' confirmed.
                If bSalva <= 0 Then bSalva = ZenvozoIO.Salva.Sì
            End If
        Catch ex As Exception
            ' A missing table is created here and ID stays 1, so the first window saved into a new
            ' archive gets ID 1.
            If ex.Message Like "*no such table*" Then CreaTabella(cnn)
            If bSalva <= 0 Then bSalva = ZenvozoIO.Salva.Sì
        End Try
        Salva(cnn, ID)
    End Sub

    Overloads Overrides Sub Salva(ByVal cnn As System.Data.SQLite.SQLiteConnection, ByVal ID As Integer)
        Dim cmd As New SQLiteCommand("", cnn)
        ' Inserts the core columns first; the rest follow as separate UPDATEs so each newer column
        ' can be handled on its own. Numbers go through ZenvozoUtil.VirgPunto before being put
        ' into the SQL text.
        cmd.CommandText = String.Format( _
            "INSERT INTO finestre (ID,descr,area,Ff,U,eps) " _
            & "VALUES ({0},@descr,{1},{2},{3},{4})", ID, _
            ZenvozoUtil.VirgPunto(Area.ToString), ZenvozoUtil.VirgPunto(Ff.ToString), _
            ZenvozoUtil.VirgPunto(U.ToString), ZenvozoUtil.VirgPunto(Eps.ToString))
        cmd.Parameters.AddWithValue("@descr", Descr & "")
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Creates a missing table, or else tries to rename an IDfin key column to ID, then
            ' retries the insert once. A second failure propagates.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            Else
                Try
                    Dim c As New SQLiteCommand("ALTER TABLE finestre RENAME COLUMN IDfin TO ID", cnn) : c.ExecuteNonQuery()
                Catch : End Try
            End If
            cmd.ExecuteNonQuery()
        End Try
        cmd.Parameters.Clear()

        Try
            ' A failure here is ignored, leaving tipoDato at its column default.
            cmd.CommandText = String.Format("UPDATE finestre SET tipoDato={0} WHERE ID={1}", TipoDato, ID)
            cmd.ExecuteNonQuery()
        Catch
        End Try

        cmd.CommandText = _
           String.Format("UPDATE finestre SET indSpess={0}, indEps={1}, indGas={2} WHERE ID={3}", _
                        Trasp.IndSpess, Trasp.IndEps, Trasp.IndGas, ID)
        cmd.ExecuteNonQuery()

        Try
            cmd.CommandText = String.Format("UPDATE finestre SET indQ={0} WHERE ID={1}", IndQ, ID)
            cmd.ExecuteNonQuery()
        Catch
            ' The column is added with default 0 and every row set to 0 before this row's value is
            ' written.
            cmd.CommandText = "ALTER TABLE finestre ADD indQ INTEGER DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE finestre SET indQ=0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = String.Format("UPDATE finestre SET indQ={0} WHERE ID={1}", IndQ, ID)
            cmd.ExecuteNonQuery()
        End Try
        Try
            ' Q is passed as a parameter, so its decimal separator does not depend on string
            ' formatting.
            cmd.CommandText = "UPDATE finestre SET Q=@Q WHERE ID=@ID"
            cmd.Parameters.AddWithValue("@Q", Q)
            cmd.Parameters.AddWithValue("@ID", ID)
            cmd.ExecuteNonQuery()
        Catch
            ' Tables without Q (older archives, whose indQ is added above) get the column, and
            ' then this row's value is written.
            cmd.CommandText = "ALTER TABLE finestre ADD Q DOUBLE DEFAULT 1"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE finestre SET Q=@Q WHERE ID=@ID"
            cmd.ExecuteNonQuery()
        End Try
        ' Cleared because the next command is plain formatted text.
        cmd.Parameters.Clear()

        cmd.CommandText = String.Format( _
         "UPDATE finestre SET tipo={0},opa={1},Lw={2},Hw={3},Lg={4},Hg={5},Hg2={6} WHERE ID={7}", _
         Tipo, BOpa, ZenvozoUtil.VirgPunto(Lw.ToString), ZenvozoUtil.VirgPunto(Hw.ToString), _
         ZenvozoUtil.VirgPunto(Lg.ToString), ZenvozoUtil.VirgPunto(Hg.ToString), _
         ZenvozoUtil.VirgPunto(Hg2.ToString), ID)
        cmd.ExecuteNonQuery()

        ' Component rows follow the same BOpa rule as Apri, and Scherm is saved only when TipoCalc
        ' is above 0.
        Telaio.Salva(cnn, ID)
        If BOpa < 2 Then Trasp.Salva(cnn, ID) : GiuntoTrasp.Salva(cnn, ID, 1, "finGiunti")
        If BOpa > 0 Then Pann.Salva(cnn, "pannelli", "pannelliMat", ID, 0) : GiuntoPann.Salva(cnn, ID, 2, "finGiunti")

        Oscur.Salva(cnn, ID)
        If Scherm.TipoCalc > 0 Then Scherm.Salva(cnn, ID)
    End Sub

    Overloads Overrides Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim trn As OleDbTransaction, cmd As OleDbCommand
        ' OleDb binds parameters by position, so the AddWithValue calls must follow the order of
        ' the VALUES list.
        trn = cnn.BeginTransaction() : cmd = New OleDbCommand("", cnn, trn)
        cmd.CommandText = _
         "INSERT INTO finestre " _
         & "(ID, Descr, Area, Ff, U, Eps, TipoDato, IndSpess, IndEps, IndGas, IndQ, Q, " _
         & "Tipo, opa, Lw, Hw, Lg, Hg, Hg2) " _
         & "VALUES (@ID, @descr, @area, @Ff, @U, @eps, @tipoDato, @indSpess, @indEps, @indGas, @indQ, @Q, " _
         & "@tipo, @opa, @Lw, @Hw, @Lg, @Hg, @Hg2)"
        With cmd.Parameters

            .AddWithValue("@ID", ID)
            '2.5.10 modif.
            .AddWithValue("@descr", Descr & "")
            .AddWithValue("@area", Area)
            .AddWithValue("@Ff", Ff)
            .AddWithValue("@U", U)
            .AddWithValue("@eps", Eps)
            '2.5 modif.
            .AddWithValue("@tipoDato", TipoDato)
            .AddWithValue("@indSpess", Trasp.IndSpess)
            .AddWithValue("@indEps", Trasp.IndEps)
            .AddWithValue("@indGas", Trasp.IndGas)
            .AddWithValue("@indQ", IndQ)
            .AddWithValue("@Q", Q)
            .AddWithValue("@tipo", Tipo)
            .AddWithValue("@opa", BOpa)
            .AddWithValue("@Lw", Lw)
            .AddWithValue("@Hw", Hw)
            .AddWithValue("@Lg", Lg)
            .AddWithValue("@Hg", Hg)
            .AddWithValue("@Hg2", Hg2)
        End With
        Try
            ' Only the main row is inside the transaction. On failure it is rolled back and the
            ' error rethrown before any component is saved.
            cmd.ExecuteNonQuery() : trn.Commit()
        Catch
            trn.Rollback()
            Throw
        End Try
        ' The component saves run after the commit and outside the transaction.
        Telaio.Salva(cnn, ID)
        If BOpa < 2 Then Trasp.Salva(cnn, ID) : GiuntoTrasp.Salva(cnn, ID, 1, "finGiunti", 0)
        If BOpa > 0 Then Pann.Salva(cnn, "pannelli", "pannelliMat", ID, 0) : GiuntoPann.Salva(cnn, ID, 2, "finGiunti", 0)

        Oscur.Salva(cnn, ID)
        If Scherm.TipoCalc > 0 Then Scherm.Salva(cnn, ID)
    End Sub

    Overloads Overrides Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal IDzona As Integer, ByVal IDstrutt As Integer, ByVal IDfin As Integer, ByVal IDprog As Integer)
        Dim cmd As OleDbCommand
        ' Links the window to its zone, structure and project in finProg.
        cmd = New OleDbCommand( _
            "INSERT INTO finProg (IDzona, IDstrutt, IDfin, IDprog) VALUES (@IDzona, @IDstrutt, @IDfin, @IDprog)", cnn)
        With cmd.Parameters
            .AddWithValue("@IDzona", IDzona)
            .AddWithValue("@IDstrutt", IDstrutt)
            .AddWithValue("@IDfin", IDfin)
            .AddWithValue("@IDprog", IDprog)
        End With
        cmd.ExecuteNonQuery()
        ' Writes all nine orientation rows, including those with count 0, keyed by IDfin. The
        ' parameters are cleared on each pass because the same command object is reused.
        For i As Integer = 0 To 8
            cmd.CommandText = "INSERT INTO finOrient (ID, orient, nr, angOstrEst, angAggOrizz, angAggVert) VALUES (@ID, @orient, @nr, @angOstrEst, @angAggOrizz, @angAggVert)"
            With cmd.Parameters
                .Clear()
                .AddWithValue("@ID", IDfin)
                .AddWithValue("@orient", i)
                .AddWithValue("@nr", Me(i))
                .AddWithValue("@angOstrEst", Ombre.Ang(0, i))
                .AddWithValue("@angAggOrizz", Ombre.Ang(1, i))
                .AddWithValue("@angAggVert", Ombre.Ang(2, i))
            End With
            cmd.ExecuteNonQuery()
        Next
    End Sub

    Overloads Overrides Sub SalvaOrient(ByVal cnn As OleDb.OleDbConnection, ByVal ID As Integer)
        Dim i As Integer
        For i = 0 To 8
            ' Only orientations with a positive count are touched. Each saves the shading data
            ' first, then updates nr on a finOrient row that must already exist, as Salva with
            ' IDzona creates them.
            If mNr(i) > 0 Then
                Ombre.Salva(cnn, ID, i)
                Dim cmd As New OleDbCommand("", cnn)
                cmd.CommandText = _
                    "UPDATE finOrient SET nr=@nr WHERE ID=@ID AND orient=@orient"
                ' Under OleDb the parameters bind by position, so their names are not matched
                ' against those in the SQL.
                With cmd.Parameters
                    .AddWithValue("@area", Me(i))
                    .AddWithValue("@IDpar", ID)
                    .AddWithValue("@orient", i)
                    cmd.ExecuteNonQuery()
                End With
            End If
        Next
    End Sub

    Overloads Overrides Sub Elimina(ByVal cnn As System.Data.SQLite.SQLiteConnection, ByVal ID As Integer, Optional ByVal tabella As String = "", Optional ByVal sPrimaryKey As String = "")
        ' Deletes the window row, then every component's rows for the ID, whatever the value of
        ' BOpa.
        Dim cmd As New SQLiteCommand(String.Format("DELETE FROM finestre WHERE ID={0}", ID), cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                ' A missing table is created, so a later delete or insert on it can succeed.
                CreaTabella(cnn)
            Else
                Try
                    ' Renames an old IDfin key to ID and retries. If that also fails, Throw ex
                    ' rethrows the original delete error, not the rename error.
                    Dim c As New SQLiteCommand("ALTER TABLE finestre RENAME COLUMN IDfin TO ID", cnn) : c.ExecuteNonQuery()
                    cmd.ExecuteNonQuery()
                Catch
                    Throw ex
                End Try
            End If
        End Try
        Telaio.Elimina(cnn, ID) : Trasp.Elimina(cnn, ID) : GiuntoTrasp.Elimina(cnn, ID, CByte(1))
        Pann.Elimina(cnn, ID, "pannelli", "ID") : GiuntoPann.Elimina(cnn, ID, CByte(2))
        Oscur.Elimina(cnn, ID) : Scherm.Elimina(cnn, ID)
    End Sub

    Overloads Overrides Sub CreaTabella(ByVal cnn As System.Data.SQLite.SQLiteConnection, Optional ByVal tabella As String = "")
        Dim sSQL As String
        ' Holds every column Salva writes, with Q defaulting to 1 to match the unset value of the
        ' Q getter. CREATE TABLE has no IF NOT EXISTS here, so it throws if finestre already
        ' exists.
        sSQL = "CREATE TABLE finestre (
        ID INT DEFAULT 0,
        descr VARCHAR(255),
        area DOUBLE DEFAULT 0,
        Ff DOUBLE DEFAULT 0,
        U DOUBLE DEFAULT 0,
        eps DOUBLE DEFAULT 0,

        tipoDato TINYINT DEFAULT 0,
        indSpess TINYINT DEFAULT 0,
        indEps TINYINT DEFAULT 0,
        indGas TINYINT DEFAULT 0,

        tipo TINYINT DEFAULT 0,
        opa TINYINT DEFAULT 0,
        Lw DOUBLE DEFAULT 0,
        Hw DOUBLE DEFAULT 0,
        Lg DOUBLE DEFAULT 0,
        Hg DOUBLE DEFAULT 0,
        Hg2 DOUBLE DEFAULT 0,

        indQ TINYINT DEFAULT 0,
        Q DOUBLE DEFAULT 1)"

        Dim cmd As New SQLiteCommand(sSQL, cnn)
        cmd.ExecuteNonQuery()
        ' Creates the component tables, with the joint and panel tables under the same names that
        ' Salva and Apri use.
        Telaio.CreaTabella(cnn) : Trasp.CreaTabella(cnn) : GiuntoTrasp.CreaTabella(cnn, "finGiunti")
        Pann.CreaTabella(cnn, "pannelli") : Oscur.CreaTabella(cnn) : Scherm.CreaTabella(cnn)
    End Sub

#End Region

End Class
