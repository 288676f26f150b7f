' Models one window-type envelope element: it derives the element's thermal transmittance, its
' solar-gain terms and its shading terms, and stores or loads the element in SQLite and OleDb
' archives. The element owns a frame (Telaio), a glazing part (Trasp), a panel part (Pann), one
' joint for each of those two parts, a shutter (Oscur), a screen (Scherm) and nine shade records.
' BOpa decides which parts are present: Trasp is used when BOpa < 2 and Pann when BOpa > 0. The
' components raise events to ask the window for values it derives, such as area shares, joint
' length, psi and Fshut. Other events raise a flag so that U is computed again the next time it is
' read. Loading and saving always handle the main row first, then each component under the same
' ID.
Imports System.Data.OleDb

''' <summary>
''' Classe di vetri e loro componenti
''' </summary>
Partial Public Class ClsFinestra
    Inherits ClsInvolucro

    Implements ClsInvolucro.IFin, ClsInvolucro.IOmbra

    ''' <summary>
    ''' Set only directly or through TipoDato, which also copies it to Telaio; it is read from the
    ''' optional tipoDato column.
    ''' </summary>
    Private mTipoDato As Byte

    ''' <summary>
    ''' An explicit area in m². A value of 0 means that the Area getter falls back to Lw * Hw.
    ''' </summary>
    Private mArea As Double
#Region "Variabili"
    'indicatori generici
    Private mFf As Double = 0.2 'Rapporto telaio/area totale
    ''' <summary>
    ''' Cached result of CalcU. It is valid only while _bCalcU is False.
    ''' </summary>
    Private mU As Double
    Public phiSol(12), phiEx(12), phiSolRif(12) As Double
    Private mOscur As New ClsOscur
    Private mScherm As New ClsScherm
    ''' <summary>
    ''' The value 1 is a marker: the Q getter then takes the value from a table indexed by IndQ
    ''' instead of returning this field.
    ''' </summary>
    Private mQ As Double = 1
    Private mIndQ As Byte 'indice apertura
    ''' <summary>
    ''' Set by SetUcalc events from the components and by changes to Area. Cleared when U is read,
    ''' when U is assigned, or when a row is loaded.
    ''' </summary>
    Private _bCalcU As Boolean = False 'indica se ricalcolare o no U

    'Componenti
    Private mTelaio As New ClsTelaio
    Private mTrasp As New ClsTrasp
    ''' <summary>
    ''' Has no initializer; the constructor assigns it through the Pann property, so its GetArea
    ''' handler is attached at the same time.
    ''' </summary>
    Protected mPann As ClsPareteTermica
    ''' <summary>
    ''' Its Psi is not stored but computed by GiuntoTraspPsi when the joint raises GetPsi.
    ''' </summary>
    Private mGiuntoTrasp As New ClsGiunto With {.mTipo = ClsGiunto.eTipo.Vetro}  ' psi_g
    ''' <summary>
    ''' Its length is filled by GiuntoPannLunghTot when the joint raises GetLunghTot.
    ''' </summary>
    Private mGiuntoPann As New ClsGiunto With {.mTipo = ClsGiunto.eTipo.Pannello}    ' psi_p

    ''' <summary>
    ''' Nine entries, one per orientation index. The same index selects the column in the mFw tables
    ''' and the indOrient argument of Asol and AsolRif.
    ''' </summary>
    Private mOmbre(8) As ClsOmbra

    ''' <summary>
    ''' 12 rows by 9 columns. The row is the month minus 1 and the column is the orientation index,
    ''' as read by Asol and AsolRif. AsolEst always reads row 6.
    ''' </summary>
    Private ReadOnly mFw1 As Double(,) = {
        {0.876, 0.984, 0.943, 0.902, 0.917, 0.932, 0.917, 0.902, 0.943},
        {0.902, 0.967, 0.945, 0.923, 0.9275, 0.932, 0.9275, 0.923, 0.945},
        {0.931, 0.933, 0.9325, 0.932, 0.9315, 0.931, 0.9315, 0.932, 0.9325},
        {0.949, 0.888, 0.913, 0.938, 0.9295, 0.921, 0.9295, 0.938, 0.913},
        {0.955, 0.952, 0.9465, 0.941, 0.918, 0.895, 0.918, 0.941, 0.9465},
        {0.955, 0.838, 0.8895, 0.941, 0.909, 0.877, 0.909, 0.941, 0.8895},
        {0.956, 0.835, 0.888, 0.941, 0.909, 0.877, 0.909, 0.941, 0.888},
        {0.952, 0.861, 0.9005, 0.94, 0.9225, 0.905, 0.9225, 0.94, 0.9005},
        {0.94, 0.911, 0.923, 0.935, 0.9325, 0.93, 0.9325, 0.935, 0.923},
        {0.912, 0.957, 0.941, 0.925, 0.928, 0.931, 0.928, 0.925, 0.941},
        {0.88, 0.981, 0.9465, 0.912, 0.9215, 0.931, 0.9215, 0.912, 0.9465},
        {0.858, 0.987, 0.945, 0.903, 0.9175, 0.932, 0.9175, 0.903, 0.945}}
    Private ReadOnly mFw2 As Double(,) = {
        {0.812, 0.978, 0.9195, 0.861, 0.881, 0.901, 0.881, 0.861, 0.9195},
        {0.851, 0.95, 0.92, 0.89, 0.8955, 0.901, 0.8955, 0.89, 0.92},
        {0.895, 0.897, 0.9005, 0.904, 0.9025, 0.901, 0.9025, 0.904, 0.9005},
        {0.923, 0.833, 0.8725, 0.912, 0.901, 0.89, 0.901, 0.912, 0.8725},
        {0.933, 0.787, 0.8515, 0.916, 0.885, 0.854, 0.885, 0.916, 0.8515},
        {0.934, 0.77, 0.8425, 0.915, 0.873, 0.831, 0.873, 0.915, 0.8425},
        {0.935, 0.766, 0.8405, 0.915, 0.873, 0.831, 0.873, 0.915, 0.8405},
        {0.928, 0.797, 0.856, 0.915, 0.8925, 0.87, 0.8925, 0.915, 0.856},
        {0.909, 0.865, 0.886, 0.907, 0.903, 0.899, 0.903, 0.907, 0.886},
        {0.865, 0.933, 0.9135, 0.894, 0.897, 0.9, 0.897, 0.894, 0.9135},
        {0.818, 0.971, 0.9235, 0.876, 0.8885, 0.901, 0.8885, 0.876, 0.9235},
        {0.789, 0.982, 0.922, 0.862, 0.8815, 0.901, 0.8815, 0.862, 0.922}}
    Private ReadOnly mFw3 As Double(,) = {
        {0.77, 0.972, 0.9025, 0.833, 0.8565, 0.88, 0.8565, 0.833, 0.9025},
        {0.817, 0.937, 0.9025, 0.868, 0.874, 0.88, 0.874, 0.868, 0.9025},
        {0.871, 0.872, 0.878, 0.884, 0.8815, 0.879, 0.8815, 0.884, 0.878},
        {0.906, 0.796, 0.845, 0.894, 0.881, 0.868, 0.881, 0.894, 0.845},
        {0.918, 0.747, 0.8225, 0.898, 0.863, 0.828, 0.863, 0.898, 0.8225},
        {0.92, 0.731, 0.8145, 0.898, 0.85, 0.802, 0.85, 0.898, 0.8145},
        {0.921, 0.724, 0.811, 0.898, 0.8495, 0.801, 0.8495, 0.898, 0.811},
        {0.912, 0.756, 0.827, 0.898, 0.872, 0.846, 0.872, 0.898, 0.827},
        {0.887, 0.833, 0.8605, 0.888, 0.8825, 0.877, 0.8825, 0.888, 0.8605},
        {0.833, 0.915, 0.8935, 0.872, 0.875, 0.878, 0.875, 0.872, 0.8935},
        {0.776, 0.964, 0.9075, 0.851, 0.865, 0.879, 0.865, 0.851, 0.9075},
        {0.744, 0.977, 0.9055, 0.834, 0.857, 0.88, 0.857, 0.834, 0.9055}}
    ''' <summary>
    ''' Indexed by Trasp.NrVetri - 1, so only 1, 2 or 3 panes have a table. For example, a two-pane
    ''' glazing reads mFw2.
    ''' </summary>
    Private ReadOnly mFw As Double()(,) = {mFw1, mFw2, mFw3}

#End Region

#Region "Costruttori"
    ''' <summary>
    ''' Creates the parts and then attaches the handlers. Later replacements go through property
    ''' setters, which move the same handlers from the old object to the new one.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Pann = New ClsPareteTermica
        ' Every orientation starts with its own shade object, built with its index j and 1.
        Ombre = Enumerable.Range(0, 9).Select(Function(j) New ClsOmbra(j, 1)).ToArray()
        ' GetArea asks the window to push the frame's share of Area into Telaio.Area. The next
        ' lines do the same for glazing, joint length, joint psi and screen Fshut.
        AddHandler Me.Telaio.GetArea, AddressOf TelaioArea
        AddHandler Me.Trasp.GetArea, AddressOf TraspArea
        AddHandler Me.GiuntoTrasp.GetLunghTot, AddressOf GiuntoTraspLunghTot
        AddHandler Me.Pann.GetArea, AddressOf PannArea
        AddHandler Me.GiuntoPann.GetLunghTot, AddressOf GiuntoPannLunghTot
        AddHandler GiuntoTrasp.GetPsi, AddressOf GiuntoTraspPsi
        AddHandler Me.Scherm.GetFshut, AddressOf SchermFshut
        ' All four components report changes through one SetUcalc handler, which only marks U as
        ' out of date.
        AddHandler Trasp.SetUcalc, AddressOf SetUcalc
        AddHandler Telaio.SetUcalc, AddressOf SetUcalc
        AddHandler GiuntoTrasp.SetUcalc, AddressOf SetUcalc
        AddHandler GiuntoPann.SetUcalc, AddressOf SetUcalc

    End Sub



    ''' <summary>
    ''' Builds the base copy, then copies the fields directly, because assigning through the
    ''' properties would clear Area or reset Q as a side effect.
    ''' </summary>
    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim elCopia As ClsFinestra = DirectCast(MyBase.CreaCopia(), ClsFinestra)

        With elCopia
            .Descr = Me.Descr
            .mTipo = Me.mTipo
            .mBopa = Me.mBopa
            .mLw = Me.mLw
            .mHw = Me.mHw
            .mLg = Me.mLg
            .mHg = Me.mHg
            .mHg2 = Me.mHg2
            .mArea = Me.mArea
            .mTipoDato = Me.mTipoDato
            .mFf = Me.mFf
            .mU = Me.mU

            ' Eps is stored in Trasp.EpsEst, so this line writes into the copy's current Trasp.
            ' When BOpa < 2, that Trasp is then replaced by the clone below.
            .Eps = Me.Eps
            .mIndQ = Me.mIndQ
            .mQ = Me.mQ
            'subclass
            .Telaio = Me.mTelaio.Clone
            ' Only the parts that BOpa marks as present are cloned; an absent part keeps whatever
            ' object the copy already holds.
            If (Me.mBopa < 2) Then
                .Trasp = Me.mTrasp.Clone
                .GiuntoTrasp = Me.mGiuntoTrasp.Clone
            End If
            If (Me.mBopa > 0) Then
                .Pann = Me.mPann.Clone
                .GiuntoPann = Me.mGiuntoPann.Clone
            End If
            .mOscur = Me.mOscur.Clone
            ' A screen whose TipoCalc is 0 is not cloned; the copy keeps its own screen.
            If (Me.mScherm.TipoCalc > Int32.Zero) Then
                .Scherm = Me.mScherm.Clone()
            End If
            ' The copy's array receives the Clone of each of the nine source entries, index by
            ' index.
            For j As Integer = 0 To 8
                .Ombre(j) = Me.Ombre(j).Clone
            Next

        End With

        Return elCopia

    End Function

    ''' <summary>
    ''' Clona un oggetto ClsFinestra
    ''' </summary>
    ''' <returns></returns>
    Public Shadows Function Clone() As ClsFinestra
        ' Hides the base Clone so that callers get a ClsFinestra without casting.
        Return DirectCast(CreaCopia(), ClsFinestra)
    End Function


#End Region

#Region "Proprietà di ClsFinestra"
#Region "Maschera involucro"

    ''' <summary>
    ''' Overall width and height. Their setters reset Area so that it follows Lw * Hw.
    ''' </summary>
    Protected mLw, mHw As Double 'wall
    ''' <summary>
    ''' Leaf dimensions used only for the panel joint length. Hg is used when Tipo &lt; 5 and Hg2
    ''' otherwise.
    ''' </summary>
    Private mLg, mHg, mHg2 As Double

    Public Overridable Property Ombre As ClsOmbra() Implements ClsInvolucro.IOmbra.Ombre
        Get
            Return mOmbre
        End Get
        Set(ByVal value As ClsOmbra())
            mOmbre = value
        End Set
    End Property

    Public Overridable Property Lw As Double
        Get
            Return mLw
        End Get
        Set(ByVal value As Double)
            ' Only a real change resets Area to 0, so the Area getter returns Lw * Hw from then on
            ' and U is flagged for recalculation.
            If mLw <> value Then
                mLw = value
                Area = Nothing
            End If
        End Set
    End Property

    Public Overridable Property Hw As Double
        Get
            Return mHw
        End Get
        Set(ByVal value As Double)
            If mHw <> value Then
                mHw = value
                Area = Nothing
            End If
        End Set
    End Property

    Public Property Lg As Double
        Get
            Return mLg
        End Get
        Set(ByVal value As Double)
            mLg = value
        End Set
    End Property

    Public Property Hg As Double
        Get
            Return mHg
        End Get
        Set(ByVal value As Double)
            mHg = value
        End Set
    End Property

    Public Property Hg2 As Double
        Get
            Return mHg2
        End Get
        Set(ByVal value As Double)
            mHg2 = value
        End Set
    End Property

    ''' <summary>
    ''' For example, with mArea = 0, Lw = 1.2 and Hw = 1.5, Area is 1.8. Any positive stored value
    ''' takes precedence over the product.
    ''' </summary>
    Public Property Area As Double
        Get
            If mArea > 0 Then
                Return mArea
            Else
                Return Lw * Hw
            End If
        End Get
        Set(ByVal value As Double)
            ' Writing Nothing stores 0, which switches the getter back to Lw * Hw. Any real change
            ' marks U for recalculation.
            If mArea <> value Then
                mArea = value
                _bCalcU = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Area of one unit times the number of units over all orientations. For example, 1.8 m² × 4
    ''' gives 7.2 m².
    ''' </summary>
    Public ReadOnly Property Aw As Double Implements ClsInvolucro.IFin.Aw
        Get
            Return Area * NrTot
        End Get
    End Property
    ''' <summary>
    ''' Sums Qta over all nine shade records, each truncated by CInt.
    ''' </summary>
    Public ReadOnly Property NrTot As Integer
        Get
            Return Enumerable.Range(0, 9).Sum(Function(j) CInt(Ombre(j).Qta))
        End Get
    End Property
    ''' <summary>
    ''' Product of the combined transmittance Uw and the total area Aw.
    ''' </summary>
    Public ReadOnly Property Ht As Double Implements ClsInvolucro.IGrafico.Ht
        Get
            Return Uw * Aw
        End Get
    End Property

    Public ReadOnly Property ColoreZENVOZO As Color Implements ClsInvolucro.IGrafico.ColoreZENVOZO
        Get
            Return ZenvozoGraf.colApollo
        End Get
    End Property

    Private mTipo, mBopa As Byte
    Public Property Tipo As Byte
        Get
            Return mTipo
        End Get
        Set(ByVal value As Byte)
            mTipo = value
        End Set
    End Property
    ''' <summary>
    ''' Maps Tipo to a count by groups of four: 1–4 give themselves, 5–8 give Tipo - 4, and 9 or
    ''' more give Tipo - 8. For example, Tipo 6 gives 2.
    ''' </summary>
    Public ReadOnly Property NrAnte() As Integer 'N° di ante
        Get
            If Tipo < 5 Then
                Return Tipo
            ElseIf Tipo < 9 Then
                Return Tipo - 4
            Else
                Return Tipo - 8
            End If
        End Get
    End Property

    ''' <summary>
    ''' Chooses the parts: 0 means glazing only, 1 means glazing and panel, 2 means panel only. This
    ''' matches the checks in CreaCopia, Apri, Salva, TraspArea and PannArea.
    ''' </summary>
    Public Property BOpa As Byte
        Get
            Return mBopa
        End Get
        Set(ByVal value As Byte)
            mBopa = value
        End Set
    End Property

#End Region

    Public Property Oscur As ClsOscur
        Get
            Return mOscur
        End Get
        Set(ByVal value As ClsOscur)
            mOscur = value
        End Set
    End Property

    ''' <summary>
    ''' The setter detaches GetFshut from the current screen before attaching it to the new one, so
    ''' the old screen stops calling this window.
    ''' </summary>
    Public Property Scherm As ClsScherm
        Get
            Return mScherm
        End Get
        Set(ByVal value As ClsScherm)
            RemoveHandler Scherm.GetFshut, AddressOf SchermFshut
            mScherm = value
            AddHandler Scherm.GetFshut, AddressOf SchermFshut

        End Set
    End Property

    Public Property Telaio As ClsTelaio
        Get
            Return mTelaio
        End Get
        Set(ByVal value As ClsTelaio)
            RemoveHandler Telaio.GetArea, AddressOf TelaioArea
            RemoveHandler Telaio.SetUcalc, AddressOf SetUcalc
            mTelaio = value
            AddHandler Telaio.GetArea, AddressOf TelaioArea
            AddHandler Telaio.SetUcalc, AddressOf SetUcalc
        End Set
    End Property

    Public Property Trasp As ClsTrasp
        Get
            Return mTrasp
        End Get
        Set(ByVal value As ClsTrasp)
            RemoveHandler Trasp.GetArea, AddressOf TraspArea
            RemoveHandler Trasp.SetUcalc, AddressOf SetUcalc
            mTrasp = value
            AddHandler Trasp.GetArea, AddressOf TraspArea
            AddHandler Trasp.SetUcalc, AddressOf SetUcalc
        End Set
    End Property

    ''' <summary>
    ''' The check for Nothing is needed because mPann has no initializer, and the first assignment
    ''' in the constructor finds it empty.
    ''' </summary>
    Public Overridable Property Pann As ClsPareteTermica
        Get
            Return mPann
        End Get
        Set(ByVal value As ClsPareteTermica)
            If mPann IsNot Nothing Then
                RemoveHandler mPann.GetArea, AddressOf PannArea
            End If
            mPann = value
            AddHandler mPann.GetArea, AddressOf PannArea
        End Set
    End Property

    Public Property GiuntoTrasp As ClsGiunto
        Get
            Return mGiuntoTrasp
        End Get
        Set(ByVal value As ClsGiunto)
            RemoveHandler Me.GiuntoTrasp.GetLunghTot, AddressOf GiuntoTraspLunghTot
            RemoveHandler Me.GiuntoTrasp.GetPsi, AddressOf GiuntoTraspPsi
            RemoveHandler Me.GiuntoTrasp.SetUcalc, AddressOf SetUcalc
            mGiuntoTrasp = value
            AddHandler Me.GiuntoTrasp.GetLunghTot, AddressOf GiuntoTraspLunghTot
            AddHandler Me.GiuntoTrasp.GetPsi, AddressOf GiuntoTraspPsi
            AddHandler Me.GiuntoTrasp.SetUcalc, AddressOf SetUcalc
        End Set
    End Property

    Public Property GiuntoPann As ClsGiunto
        Get
            Return mGiuntoPann
        End Get
        Set(ByVal value As ClsGiunto)
            RemoveHandler Me.GiuntoPann.GetLunghTot, AddressOf GiuntoPannLunghTot
            RemoveHandler Me.GiuntoPann.SetUcalc, AddressOf SetUcalc
            mGiuntoPann = value
            AddHandler Me.GiuntoPann.GetLunghTot, AddressOf GiuntoPannLunghTot
            AddHandler Me.GiuntoPann.SetUcalc, AddressOf SetUcalc
        End Set
    End Property

    Public Property IndQ As Byte
        Get
            Return mIndQ
        End Get
        Set(value As Byte)
            ' Changing the index resets Q to the marker value 1, so the Q getter returns the table
            ' entry for the new index.
            If mIndQ <> value Then
                mIndQ = value
                Q = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored mQ unless it equals 1. In that case it returns the table entry for IndQ,
    ''' or 1 when IndQ is 0 or above 13. As a result, an explicit Q of exactly 1 is treated like no
    ''' value.
    ''' </summary>
    Public Property Q As Double
        Get
            If mQ <> 1 Then
                Return mQ

            Else
                ' Indexed by IndQ - 1. For example, IndQ = 4 gives 2.5.
                Dim q_u() As Double = {1, 2, 2, 2.5, 3.5, 3.5, 4, 4.5, 6, 10, 10, 10, 10}
                If (IndQ >= 1) And (IndQ <= q_u.Length) Then
                    Return q_u(IndQ - 1)
                Else
                    Return 1
                End If
            End If

        End Get
        Set(value As Double)
            mQ = value

        End Set
    End Property

    Public Property Eps As Double
        Get
            Return Trasp.EpsEst
        End Get
        Set(ByVal value As Double)
            Trasp.EpsEst = value
        End Set
    End Property

    ''' <summary>
    ''' Default indexed property. Index 0 uses U and any other value uses Ushut; the fixed 0.17 is
    ''' removed from the resistance 1/U. For example, U = 2 gives 1 / (0.5 - 0.17) ≈ 3.03.
    ''' </summary>
    Default Public ReadOnly Property Hpl(bShut As Byte) As Double
        Get
            If bShut = Int32.Zero Then
                Return 1 / (1 / U - 0.17)
            Else
                Return 1 / (1 / Ushut - 0.17)
            End If

        End Get
    End Property

    Public Property TipoDato As Byte
        Get
            Return mTipoDato
        End Get
        Set(value As Byte)
            ' Also copied to the frame, so Telaio always holds the same kind of data as the
            ' window.
            mTipoDato = value
            Telaio.TipoDato = mTipoDato
        End Set
    End Property

#End Region



#Region "Proprietà e metodi calcolo"

    ''' <summary>
    ''' Handler for the SetUcalc events of every component. It only sets the flag; the work is
    ''' deferred until U is next read.
    ''' </summary>
    Public Sub SetUcalc()

        _bCalcU = True

    End Sub

    Public Overridable Sub TelaioArea()
        ' For example, Ff = 0.2 and Area = 1.8 give a frame area of 0.36 m².
        Telaio.Area = Ff * Area
    End Sub
    Public Overridable Sub TraspArea()
        ' BOpa 2 (panel only) clears the glazing area, and BOpa 0 gives it the whole non-frame
        ' part. BOpa 1 leaves the value unchanged, so it keeps whatever was set elsewhere.
        If BOpa = 2 Then
            Trasp.Area = Nothing
        ElseIf BOpa = 0 Then
            Trasp.Area = (1 - Ff) * Area
        End If
    End Sub
    Public Overridable Sub GiuntoTraspLunghTot()

    End Sub

    Public Overridable Sub PannArea()
        ' The mirror of TraspArea: the panel gets (1 - Ff) * Area only when BOpa is 2 and is
        ' cleared when BOpa is 0.
        If BOpa = 0 Then
            Pann.Area = Nothing
        ElseIf BOpa = 2 Then

            Pann.Area = (1 - Ff) * Area
        End If
    End Sub

    Public Sub GiuntoPannLunghTot()
        ' For Tipo 9 or more, or when the BOpa condition fails, L keeps its previous value. And
        ' binds tighter than Or, so each Tipo range is paired with its own BOpa test.
        If Tipo < 9 Then
            If (Tipo < 5) And (BOpa > 0) Or (Tipo >= 5) And (BOpa = 1) Then
                ' For example, Tipo 2, Lg 0.5 and Hg 0.6 give 2 × (0.5 + 0.6) × 2 = 4.4.
                GiuntoPann.L = 2 * (Lg + If(Tipo < 5, Hg, Hg2)) * NrAnte
            End If
        End If
    End Sub

    Public Sub GiuntoTraspPsi()
        ' With a single pane there is no gap between panes, so psi is set to 0.
        If Trasp.NrVetri < 2 Then
            GiuntoTrasp.Psi = 0
        Else
            Dim rivest As Integer = Nothing
            ' Counts rivest: the first pane counts on its epsInt, the last pane on its epsEst, and
            ' each middle pane when either of its faces is at or below 0.8.
            If Trasp(1).epsInt <= 0.8 Then rivest += 1
            For j As Integer = 2 To Trasp.NrVetri
                If j = Trasp.NrVetri Then
                    If Trasp(j).epsEst <= 0.8 Then rivest += 1
                Else
                    If Trasp(j).epsInt <= 0.8 Or Trasp(j).epsEst <= 0.8 Then rivest += 1
                End If
            Next
            ' For example, with 3 panes where only pane 1 has epsInt 0.1, rivest = 1 and 3 - 1 = 2
            ' > 1, so this branch applies. With IndMat 6 and BMiglio False, psi is 0.02. BMiglio
            ' always picks the lower value of each pair.
            If Trasp.NrVetri - rivest > 1 Then
                Select Case Telaio.IndMat
                    Case 6 'alluminio
                        GiuntoTrasp.Psi = If(GiuntoTrasp.BMiglio = True, 0.01, 0.02)
                    Case 7 'acciaio
                        GiuntoTrasp.Psi = If(GiuntoTrasp.BMiglio = True, 0.06, 0.08)
                    Case Else
                        GiuntoTrasp.Psi = If(GiuntoTrasp.BMiglio = True, 0.05, 0.06)
                End Select
            Else
                Select Case Telaio.IndMat
                    Case 6
                        GiuntoTrasp.Psi = If(GiuntoTrasp.BMiglio = True, 0.04, 0.05)
                    Case 7
                        GiuntoTrasp.Psi = If(GiuntoTrasp.BMiglio = True, 0.08, 0.11)
                    Case Else
                        GiuntoTrasp.Psi = If(GiuntoTrasp.BMiglio = True, 0.06, 0.08)
                End Select
            End If
        End If
    End Sub


    Public Sub SchermFshut()
        ' Fshut is the ratio of shaded to unshaded Ggl, and 1 when Ggl is 0. For TipoCalc Big the
        ' ratio is 1. For Small, GglSh already multiplies by Fshut, so the current Fshut is
        ' returned unchanged.
        Scherm.Fshut = If(Trasp.Ggl = 0, 1, GglSh / Trasp.Ggl)
    End Sub


    Public Property Ff As Double
        'Rapporto telaio/area totale
        Get
            Return mFf
        End Get
        Set(ByVal value As Double)
            ' A change flags the frame's own recalculation through Telaio.BcalcU rather than the
            ' window's flag.
            If mFf <> value Then
                mFf = value
                Telaio.BcalcU = True
            End If
        End Set
    End Property


    Public ReadOnly Property GglnSh As Double
        Get
            Return Trasp.Ggln * Scherm.Fshut
        End Get
    End Property

    ''' <summary>
    ''' Result depends on TipoCalc. Big returns the unscreened Ggl, Small scales it by Fshut, and
    ''' fix computes it from the screen's Tau, Rho and Alpha. For fix, the formula depends on
    ''' Besterna.
    ''' </summary>
    Public ReadOnly Property GglSh As Double
        Get
            Select Case Scherm.TipoCalc
                Case ClsScherm.eTipo.Big
                    Return Trasp.Ggl
                Case ClsScherm.eTipo.Small
                    Return Trasp.Ggl * Scherm.Fshut
                Case ClsScherm.eTipo.fix
                    Dim ue, ui, uq, u As Double
                    Select Case Scherm.Besterna
                        Case ClsScherm.BesternaTipo.no
                            uq = 30
                            ' Trasp.U = 0 leaves only the fixed value 30 in series. For example,
                            ' Ggl 0.6, U 1.5, Rho 0.3 and Alpha 0.1 give u ≈ 1.429 and a result of
                            ' 0.6 × (1 - 0.18 - 0.0048) ≈ 0.489.
                            If Trasp.U = 0 Then
                                u = uq
                            Else
                                u = 1 / (1 / Trasp.U + 1 / uq)
                            End If
                            Return Trasp.Ggl * (1 - Trasp.Ggl * Scherm.Rho - Scherm.Alpha * u / uq)
                        Case ClsScherm.BesternaTipo.exposedOut
                            ue = 5
                            uq = 10
                            ' Two fixed conductances, 5 and 10, are placed in series with the
                            ' glazing U. When Trasp.U is 0, the glazing term is left out of the
                            ' sum.
                            If Trasp.U = 0 Then
                                u = 1 / (1 / ue + 1 / uq)
                            Else
                                u = 1 / (1 / Trasp.U + 1 / ue + 1 / uq)
                            End If
                            Return Scherm.Tau * Trasp.Ggl + Scherm.Alpha * u / uq + Scherm.Tau * (1 - Trasp.Ggl) * u / ue
                        Case ClsScherm.BesternaTipo.ExposedIn
                            ' The fixed value 3 is combined in series with the glazing U. Unlike
                            ' the other cases, this case has no test for Trasp.U = 0.
                            ui = 3
                            u = 1 / (1 / Trasp.U + 1 / ui)
                            Return Trasp.Ggl * Scherm.Tau + Trasp.Ggl * (Scherm.Alpha + (1 - Trasp.Ggl) * Scherm.Rho) * u / ui
                    End Select

            End Select

        End Get
    End Property

    Public ReadOnly Property Ggln As Double
        Get
            Return Trasp.Ggln
        End Get
    End Property


    ''' <summary>
    ''' Calculated lazily: the first read after the flag is set runs CalcU and clears the flag.
    ''' Later reads return the cached value until a component, Area or the loader sets the flag
    ''' again.
    ''' </summary>
    Public Property U As Double
        Get
            If _bCalcU = True Then
                CalcU()
                _bCalcU = False
            End If
            Return mU
        End Get
        Set(value As Double)
            ' Assigning a different value replaces the cached result and clears the flag, so a
            ' pending recalculation is dropped.
            If mU <> value Then

                mU = value
                _bCalcU = False
            End If
        End Set
    End Property

    Public Property BcalcU As Boolean
        Get
            Return _bCalcU
        End Get
        Set(value As Boolean)
            _bCalcU = value
        End Set
    End Property

    Public ReadOnly Property Ushut As Double
        Get
            ' Adds the shutter's extra resistance DeltaR in series with 1/U. U = 0 short-circuits
            ' to 0 to avoid dividing by zero.
            If U = 0 Then Return 0 Else Return 1 / (1 / U + Oscur.DeltaR)
        End Get
    End Property

    Public ReadOnly Property Uw As Double Implements ClsInvolucro.IFin.Uw
        Get
            ' Weights shutter-closed and shutter-open values by Oscur.Fshut. For example, U 2,
            ' DeltaR 0.2 and Fshut 0.6 give Ushut ≈ 1.429 and Uw ≈ 0.857 + 0.8 = 1.657.
            If U = 0 Then Return 0 Else Return Ushut * Oscur.Fshut + U * (1 - Oscur.Fshut)
        End Get
    End Property

    Public Function AsolEst(indOrient As Integer) As Double
        ' Uses fixed row 6 of the table and the screen's Fshut, without any shade factor. Area, (1
        ' - Ff) and the unit count of that orientation scale the result.
        Return Scherm.Fshut * Trasp.Ggln * mFw(Trasp.NrVetri - 1)(6, indOrient) * (1 - Ff) * Area * Ombre(indOrient).Qta
    End Function

    Public Function Asol(indOrient As Integer, indMese As Integer) As Double
        ' The shade factor for the month is computed first, so FshGl(indMese) is current when it
        ' is read. indMese is 1-based, because the table row is indMese - 1.
        Ombre(indOrient).CalcFshGl(Scherm.Fshut, indMese)
        Return Ombre(indOrient).FshGl(indMese) * Trasp.Ggln * mFw(Trasp.NrVetri - 1)(indMese - 1, indOrient) * (1 - Ff) * Area * Ombre(indOrient).Qta
    End Function

    Public Function AsolRif(indOrient As Integer, indMese As Integer) As Double
        ' Same as Asol, but it uses the screen's FshutRif and the reference shade factor FshGlRif.
        Ombre(indOrient).CalcFshGlRif(Scherm.FshutRif, indMese)
        Return Ombre(indOrient).FshGlRif(indMese) * Trasp.Ggln * mFw(Trasp.NrVetri - 1)(indMese - 1, indOrient) * (1 - Ff) * Area * Ombre(indOrient).Qta
    End Function

    Public Function UcorrRif(Ur As Double) As Double
        ' Ur = 0 returns 0 to avoid 1/0. Otherwise the value with the added shutter resistance is
        ' weighted by the screen's Fshut against Ur itself.
        If Ur = 0 Then Return 0
        Dim Ux As Double = 1 / (1 / Ur + Oscur.DeltaR)
        Return Scherm.Fshut * Ux + (1 - Scherm.Fshut) * Ur
    End Function
#End Region

#Region "Metodi di ClsFinestra"
    ''' <summary>
    ''' Fills a picking grid with every row of finestre, plus an unbound check column. The grid is
    ''' assumed to already have at least five columns.
    ''' </summary>
    Public Overrides Sub LoadDgv(cmd As IDbCommand, grdImp As DataGridView)
        Dim ColID As String = ""

        ' The query returns no rows and only the schema is read. It finds the name of the first
        ' column whatever that column is called, and the rows are ordered by it.
        cmd.CommandText = "SELECT * FROM finestre WHERE 1=0"
        Using readr As IDataReader = cmd.ExecuteReader(CommandBehavior.SchemaOnly)
            ColID = readr.GetSchemaTable.Rows(0)("ColumnName").ToString()
        End Using

        Dim dt As New DataTable
        cmd.CommandText = String.Format("SELECT * FROM finestre ORDER BY {0}", ColID)
        dt.Load(cmd.ExecuteReader)
        ' The key column is renamed ID in the DataTable, so grid code can always look for ID.
        dt.Columns(ColID).ColumnName = "ID"
        ' The chk column starts False for every row and feeds the checkbox in grid column 0.
        dt.Columns.Add(New DataColumn("chk", GetType(System.Boolean)) With {.DefaultValue = False})

        Try
            ' The same message is sent with False here and with True in Finally, so the pair
            ' brackets the reconfiguration even if binding throws.
            ZenvozoForm.SendMessage(grdImp.Handle, 11, False, 0)
            grdImp.SuspendLayout()

            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            grdImp.AutoGenerateColumns = False

            ' Only columns 0, 1, 3 and 4 are bound; column 2 keeps its existing setup.
            grdImp.Columns(0).DataPropertyName = "chk"
            grdImp.Columns(1).DataPropertyName = "descr"
            grdImp.Columns(3).DataPropertyName = "U"
            grdImp.Columns(4).DataPropertyName = "area"
            grdImp.Columns(3).Visible = True
            grdImp.Columns(4).Visible = True

            grdImp.Columns(3).HeaderCell.Value = "U_w" & vbCrLf & "[W/m²K]"
            grdImp.Columns(4).HeaderCell.Value = "A_w" & vbCrLf & "[m²]"
            grdImp.Columns(3).DefaultCellStyle.Format = "F3"
            grdImp.Columns(4).DefaultCellStyle.Format = "F2"

            grdImp.DataSource = dt
        Finally
            ' The Finally block restores the sizing modes switched off above, then clears the
            ' current cell.
            grdImp.ResumeLayout()
            ZenvozoForm.SendMessage(grdImp.Handle, 11, True, 0)
            grdImp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            grdImp.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            grdImp.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
            grdImp.Refresh()
            grdImp.CurrentCell = Nothing
            ' The connection is left in Tag, so later handlers of this grid can query the same
            ' archive.
            grdImp.Tag = cmd.Connection
        End Try

    End Sub
    ''' <summary>
    ''' Writes one summary row. Cell 0 holds the description, cells 1–9 the area per orientation, 10
    ''' Aw, 11 Uw and 12 the bar value from GrafH(Hmax).
    ''' </summary>
    Public Overrides Sub ScriviRiga(grd As DataGridView, rowIndex As Integer, elIndex As Integer, Hmax As Double)

        With grd.Rows(rowIndex)
            ' The row header shows the 1-based position of the element.
            .HeaderCell.Value = (elIndex + 1).ToString

            .Cells(0).Value = Descr
            'indice ombre
            For j As Integer = 0 To 8
                ' An orientation with Qta 0 gets DBNull, so the cell is empty instead of showing
                ' 0.
                .Cells(1 + j).Value = If(Ombre(j).Qta > 0, CObj(Ombre(j).Qta * Area), DBNull.Value)

            Next
            .Cells(10).Value = Aw
            .Cells(11).Value = Uw
            .Cells(12).Value = GrafH(Hmax)

            grd.CurrentCell = .Cells(0)
        End With
    End Sub


    ''' <summary>
    ''' Loads the window by ID from an OleDb archive, then each present component under the same ID.
    ''' If no row is found, nothing changes.
    ''' </summary>
    Public Overrides Sub Apri(cnn As OleDbConnection, ID As Integer)
        Dim cmd As New OleDbCommand
        Dim DR As OleDb.OleDbDataReader
        Dim query As String = String.Format("SELECT * FROM finestre WHERE ID={0}", ID)
        cmd.Connection = cnn
        cmd.CommandText = query
        Try
            ' When the query on ID fails, it is retried with the key named IDfin.
            DR = cmd.ExecuteReader
        Catch e As Exception
            cmd.CommandText = query.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader
        End Try


        If DR.HasRows Then
            DR.Read()
            Apri(DR)
            ' The reader is closed before the components run their own queries on the same
            ' connection.
            DR.Close()
            Telaio.Apri(cnn, ID)
            If BOpa < 2 Then
                Trasp.Apri(cnn, ID)
                GiuntoTrasp.Apri(cnn, ID)
            End If
            If BOpa > 0 Then
                Pann.Apri(cnn, "pannelli", "pannelliMat", ID, 0, "")
                GiuntoPann.Apri(cnn, ID)
            End If
            ' Shutter and screen are loaded whatever BOpa is.
            Oscur.Apri(cnn, ID)
            Scherm.Apri(cnn, ID)
        Else
            DR.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as the OleDb overload, including the IDfin retry, against a SQLite connection.
    ''' </summary>
    Public Overrides Sub Apri(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand
        Dim DR As SQLite.SQLiteDataReader
        Dim query As String = String.Format("SELECT * FROM finestre WHERE ID={0}", ID)
        cmd.Connection = cnn
        cmd.CommandText = query
        Try
            DR = cmd.ExecuteReader
        Catch e As Exception
            cmd.CommandText = query.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader
        End Try


        If DR.HasRows Then
            DR.Read()
            Apri(DR)
            DR.Close()
            Telaio.Apri(cnn, ID)
            If BOpa < 2 Then
                Trasp.Apri(cnn, ID)
                GiuntoTrasp.Apri(cnn, ID)
            End If
            If BOpa > 0 Then
                Pann.Apri(cnn, "pannelli", "pannelliMat", ID, 0, "")
                GiuntoPann.Apri(cnn, ID)
            End If
            Oscur.Apri(cnn, ID)
            Scherm.Apri(cnn, ID)
        Else
            DR.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads the current row into fields. Columns added over time are read only when the reader has
    ''' them, while descr, area and U are always required.
    ''' </summary>
    Public Overrides Sub Apri(DR As IDataReader)


        With DR
            Descr = .Item("descr").ToString

            ' Set of the column names in this row, used to detect the optional column groups.
            Dim hs As HashSet(Of String) = Enumerable.Range(0, DR.FieldCount).Select(Function(i) DR.GetName(i)).ToHashSet

            If hs.Contains("tipo") Then
                ' Geometry and BOpa are read only when tipo exists; otherwise they keep their
                ' current values.
                mTipo = .Item("tipo")
                mLw = .Item("Lw")
                mHw = .Item("Hw")
                mLg = .Item("Lg")
                mHg = .Item("Hg")
                mHg2 = .Item("Hg2")

                mBopa = .Item("opa")
            End If




            ' Written to the field, so a stored 0 lets Area fall back to Lw * Hw.
            mArea = .Item("area")

            If hs.Contains("tipoDato") Then

                mTipoDato = .Item("tipoDato")
            End If

            If hs.Contains("indSpess") Then

                Trasp.IndSpess = .Item("indSpess")
                Trasp.IndEps = .Item("indEps")
                Trasp.IndGas = .Item("indGas")
                mFf = .Item("Ff")
                ' Goes through the Eps property, so the value is stored in Trasp.EpsEst.
                Eps = .Item("eps")
            End If
            mU = .Item("U")
            If hs.Contains("indQ") Then
                mIndQ = .Item("indQ")
                mQ = .Item("Q")
            End If
            ' Cleared last, after the Trasp assignments. Any recalculation request raised while
            ' loading is dropped, and the stored U is returned until something changes.
            _bCalcU = False


        End With

    End Sub


    ''' <summary>
    ''' Saves the window under its description. An existing row with the same descr is replaced
    ''' after the user confirms, otherwise a new ID is taken. bSalva carries the answer back to the
    ''' caller for later elements.
    ''' </summary>
    Public Overrides Sub Salva(cnn As SQLite.SQLiteConnection, ByRef bSalva As ZenvozoIO.Salva)
        Dim cmd As New SQLite.SQLiteCommand("SELECT * FROM finestre WHERE descr=@descr", cnn)
        cmd.Parameters.AddWithValue("@descr", If(Descr, ""))
        Dim dr As SQLite.SQLiteDataReader
        Dim id As Integer = 1

        Try

            dr = cmd.ExecuteReader
            If dr.HasRows Then
                ' With Sì or No the dialog is shown, and its result replaces bSalva. A negative
                ' result aborts without writing.
                If bSalva = ZenvozoIO.Salva.Sì Or bSalva = ZenvozoIO.Salva.No Then
                    Dim frmSalva As New FrmSalvaProgToArch
                    frmSalva.lblSalva.Text = "Elemento '" & Descr & "' già presente, sovrascrivere?"
                    frmSalva.ShowDialog()
                    bSalva = frmSalva.DR
                    frmSalva = Nothing
                    If bSalva < 0 Then
                        dr.Close()
                        Exit Sub
                    End If

                ElseIf bSalva = Int32.Zero Then
                    ' With 0, a plain Yes/No box decides. Yes becomes Sì, so later calls that
                    ' receive the same bSalva go to the dialog branch.
                    If MessageBox.Show("Elemento '" & Descr & "' già presente, sovrascrivere?", "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        dr.Close()
                        Exit Sub
                    Else
                        bSalva = ZenvozoIO.Salva.Sì
                    End If
                End If
                dr.Read()
                Try
                    ' The key column may be named ID or IDfin; the second is tried when the first
                    ' is missing.
                    id = dr!ID
                Catch ex As Exception
                    id = dr!IDfin
                End Try

                dr.Close()
                ' The old row and its components are removed, and the same id is then reused for
                ' the new write.
                Elimina(cnn, id)
            Else
                dr.Close()
                ' The same command object is reused, so the descr parameter is cleared before the
                ' MAX query.
                cmd.CommandText = "SELECT MAX(ID) FROM finestre"
                cmd.Parameters.Clear()
                Try
                    ' On an empty table MAX returns a null, CInt throws, and both tries fail; id
                    ' then stays 1.
                    id = CInt(cmd.ExecuteScalar) + 1
                Catch ex As Exception
                    cmd.CommandText = cmd.CommandText.Replace("ID", "IDfin")
                    Try
                        id = CInt(cmd.ExecuteScalar) + 1
                    Catch

                    End Try
                End Try
                If bSalva <= Int32.Zero Then bSalva = ZenvozoIO.Salva.Sì
            End If
        Catch ex As Exception
            ' A missing table is created here. id stays 1 and the final Salva writes the first
            ' row.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            End If
            If bSalva <= Int32.Zero Then bSalva = ZenvozoIO.Salva.Sì

        End Try
        ' Runs in every path that did not exit above, including after a lookup failure.
        Salva(cnn, id)
    End Sub

    ''' <summary>
    ''' Inserts the core columns first, then writes the other columns with separate UPDATEs, so a
    ''' table that lacks some of them can be handled column by column.
    ''' </summary>
    Public Overrides Sub Salva(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmdB As SQLite.SQLiteCommand
        Dim cmd As New SQLite.SQLiteCommand("", cnn)

        ' Numbers are formatted with the current culture and passed through ZenvozoUtil.VirgPunto
        ' into the SQL text; only descr is a parameter.
        cmd.CommandText = String.Format("INSERT INTO finestre (ID,descr,area,Ff,U,eps) VALUES ({0},@descr,{1},{2},{3},{4})", ID, ZenvozoUtil.VirgPunto(Area.ToString), ZenvozoUtil.VirgPunto(Ff.ToString), ZenvozoUtil.VirgPunto(U.ToString), ZenvozoUtil.VirgPunto(Eps.ToString))
        cmd.Parameters.AddWithValue("@descr", If(Descr, ""))
        cmdB = cmd
        Try
            ' On failure the table is created, or the IDfin key is renamed to ID. The insert is
            ' then retried once, and a second failure propagates.
            cmdB.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            Else
                'correggo nome di colonna ID se falliva
                Try
                    Dim cmd1 As New SQLite.SQLiteCommand("ALTER TABLE finestre RENAME COLUMN IDfin TO ID", cnn)
                    cmd1.ExecuteNonQuery()
                Catch
                    'nulla, non è andata ma non mi interessa
                End Try
            End If
            cmdB.ExecuteNonQuery()
        End Try
        ' The descr parameter is removed before the command text is reused for UPDATEs built by
        ' string formatting.
        cmdB.Parameters.Clear()

        Try
            ' An error here is ignored, so a table without tipoDato still saves the rest.
            cmdB.CommandText = String.Format("UPDATE finestre SET tipoDato={0} WHERE ID={1}", TipoDato, ID)
            cmdB.ExecuteNonQuery()
        Catch
        End Try

        ' No fallback here: a table without these columns makes the save throw at this point.
        cmdB.CommandText = String.Format("UPDATE finestre SET indSpess={0}, indEps={1}, indGas={2} WHERE ID={3}", Trasp.IndSpess, Trasp.IndEps, Trasp.IndGas, ID)
        cmdB.ExecuteNonQuery()
        Try
            cmdB.CommandText = String.Format("UPDATE finestre SET indQ={0} WHERE ID={1}", IndQ, ID)
            cmdB.ExecuteNonQuery()
        Catch ex As Exception
            ' When indQ is missing, the column is added, every row is set to 0, and then this
            ' row's index is written.
            cmdB.CommandText = "ALTER TABLE finestre ADD indQ INTEGER DEFAULT 0"
            cmdB.ExecuteNonQuery()
            cmdB.CommandText = "UPDATE finestre SET indQ=0"
            cmdB.ExecuteNonQuery()
            cmdB.CommandText = String.Format("UPDATE finestre SET indQ={0} WHERE ID={1}", IndQ, ID)
            cmdB.ExecuteNonQuery()
        End Try
        Try
            cmdB.CommandText = "UPDATE finestre SET Q=@Q WHERE ID=@ID"
            cmdB.Parameters.AddWithValue("@Q", Q)
            cmdB.Parameters.AddWithValue("@ID", ID)
            cmdB.ExecuteNonQuery()
        Catch
            ' Tables without Q (older archives, whose indQ is added above) get the column, and
            ' then this row's value is written.
            cmdB.CommandText = "ALTER TABLE finestre ADD Q DOUBLE DEFAULT 1"
            cmdB.ExecuteNonQuery()
            cmdB.CommandText = "UPDATE finestre SET Q=@Q WHERE ID=@ID"
            cmdB.ExecuteNonQuery()
        End Try
        ' Clears @Q and @ID before the next statement, which is built by string formatting.
        cmdB.Parameters.Clear()


        ' Each number goes through VirgPunto, like the insert, so the SQL text is not affected by
        ' the decimal separator of the current culture.
        cmdB.CommandText = String.Format("UPDATE finestre SET tipo={0},opa={1},Lw={2},Hw={3},Lg={4},Hg={5},Hg2={6} WHERE ID={7}", Tipo, BOpa, ZenvozoUtil.VirgPunto(Lw.ToString), ZenvozoUtil.VirgPunto(Hw.ToString), ZenvozoUtil.VirgPunto(Lg.ToString), ZenvozoUtil.VirgPunto(Hg.ToString), ZenvozoUtil.VirgPunto(Hg2.ToString), ID)
        cmdB.ExecuteNonQuery()
        ' Components are saved under the same ID as the main row, following the same BOpa rules as
        ' loading.
        Telaio.Salva(cnn, ID)
        If BOpa < 2 Then
            Trasp.Salva(cnn, ID)
            GiuntoTrasp.Salva(cnn, ID, 1, "finGiunti")
        End If
        If BOpa > 0 Then
            Pann.Salva(cnn, "pannelli", "pannelliMat", ID, Nothing)
            GiuntoPann.Salva(cnn, ID, 2, "finGiunti")
        End If

        Oscur.Salva(cnn, ID)
        If Scherm.TipoCalc > 0 Then
            Scherm.Salva(cnn, ID)
        End If

    End Sub

    ''' <summary>
    ''' Writes the whole row in one INSERT inside a transaction. A failure rolls the transaction
    ''' back and is rethrown, so no partial main row remains.
    ''' </summary>
    Public Overrides Sub Salva(cnn As OleDbConnection, ID As Integer)
        Dim trn As OleDbTransaction
        Dim cmd As OleDbCommand
        trn = cnn.BeginTransaction
        cmd = New OleDbCommand("", cnn, trn)
        cmd.CommandText = "INSERT INTO finestre " &
                "(ID, Descr, Area, Ff, U, Eps, TipoDato, " &
                "IndSpess, IndEps, IndGas, IndQ, Q, " &
                "Tipo, opa, " &
                "Lw, Hw, Lg, Hg, Hg2) " &
                "VALUES (@ID, @descr, @area, @Ff, @U, @eps, @tipoDato, " &
                "@indSpess, @indEps, @indGas, @indQ, @Q, " &
                "@tipo, @opa, @Lw, @Hw, @Lg, @Hg, @Hg2)"
        ' OleDb binds these parameters by position, not by name, so their order must match the
        ' column list above.
        With cmd.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@descr", If(Descr, ""))
            .AddWithValue("@area", Area)
            .AddWithValue("@Ff", Ff)
            .AddWithValue("@U", U)
            .AddWithValue("@eps", Eps)
            .AddWithValue("@tipoDato", TipoDato)
            .AddWithValue("@indSpess", Trasp.IndSpess)
            .AddWithValue("@indEps", Trasp.IndEps)
            .AddWithValue("@indGas", Trasp.IndGas)
            .AddWithValue("@indQ", Me.IndQ)
            .AddWithValue("@Q", Me.Q)
            .AddWithValue("@tipo", Tipo)
            .AddWithValue("@opa", BOpa)
            .AddWithValue("@Lw", Lw)
            .AddWithValue("@Hw", Hw)
            .AddWithValue("@Lg", Lg)
            .AddWithValue("@Hg", Hg)
            .AddWithValue("@Hg2", Hg2)
        End With
        Try
            cmd.ExecuteNonQuery()
        Catch
            trn.Rollback()
            Throw
        End Try
        ' Only the main row is in the transaction; the component saves after the commit run
        ' outside it.
        trn.Commit()
        Telaio.Salva(cnn, ID)
        If BOpa < 2 Then
            Trasp.Salva(cnn, ID)
            GiuntoTrasp.Salva(cnn, ID, 1, "finGiunti", 0)
        End If
        If BOpa > 0 Then
            Pann.Salva(cnn, "pannelli", "pannelliMat", ID, Nothing)
            GiuntoPann.Salva(cnn, ID, 2, "finGiunti", 0)
        End If
        Oscur.Salva(cnn, ID)
        If Scherm.TipoCalc > Int32.Zero Then
            Scherm.Salva(cnn, ID)
        End If
    End Sub

    ''' <summary>
    ''' Records where the window is used by linking zone, structure, window and project. It then
    ''' saves the nine shade records under the window ID.
    ''' </summary>
    Public Overrides Sub Salva(cnn As OleDbConnection, IDzona As Integer, IDstrutt As Integer, IDfin As Integer, IDprog As Integer)
        Dim cmd As New OleDbCommand("INSERT INTO finProg " &
                                    "(IDzona, IDstrutt, IDfin, IDprog) " &
                                    "VALUES (@IDzona, @IDstrutt, @IDfin, @IDprog)", cnn)
        With cmd.Parameters
            .AddWithValue("@IDzona", IDzona)
            .AddWithValue("@IDstrutt", IDstrutt)
            .AddWithValue("@IDfin", IDfin)
            .AddWithValue("@IDprog", IDprog)
        End With
        cmd.ExecuteNonQuery()

        For j As Integer = 0 To 8
            Ombre(j).Salva(cnn, IDfin)
        Next

    End Sub

    ''' <summary>
    ''' Deletes the main row, then every component row with this ID. The joint kinds 1 and 2 are the
    ''' same values that Salva uses.
    ''' </summary>
    Public Overrides Sub Elimina(cnn As SQLite.SQLiteConnection, ID As Integer)
        Dim cmd As New SQLite.SQLiteCommand("DELETE FROM finestre WHERE ID=" & ID, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' After a missing table is created or the rename is tried, the delete is retried; if
            ' that fails, the original error is raised.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            Else
                'correggo nome di colonna ID se falliva
                Try
                    Dim cmd1 As New SQLite.SQLiteCommand("ALTER TABLE finestre RENAME COLUMN IDfin TO ID", cnn)
                    cmd1.ExecuteNonQuery()
                    cmd.ExecuteNonQuery()
                Catch
                    Throw ex
                End Try
            End If
        End Try
        ' Components are deleted regardless of BOpa.
        Telaio.Elimina(cnn, ID)
        Trasp.Elimina(cnn, ID)
        GiuntoTrasp.Elimina(cnn, ID, 1)
        Pann.Elimina(cnn, ID)
        GiuntoPann.Elimina(cnn, ID, 2)


        Oscur.Elimina(cnn, ID)
        Scherm.Elimina(cnn, ID)
    End Sub


    ''' <summary>
    ''' Creates finestre with every column that Salva writes and Apri reads, then asks each
    ''' component to create its own table. The default Q of 1 matches the marker that makes the Q
    ''' getter use IndQ.
    ''' </summary>
    Public Overrides Sub CreaTabella(cnn As SQLite.SQLiteConnection, Optional tabella As String = "")
        Dim cmd As String

        cmd = "CREATE TABLE finestre (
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

        Call New SQLite.SQLiteCommand(cmd, cnn).ExecuteNonQuery()

        Telaio.CreaTabella(cnn)
        Trasp.CreaTabella(cnn)
        ' One table, finGiunti, holds both joints; they are told apart by the kind 1 or 2 passed
        ' on save and delete. For this reason GiuntoPann creates no table of its own.
        GiuntoTrasp.CreaTabella(cnn, "finGiunti")
        Pann.CreaTabella(cnn, "pannelli")
        Oscur.CreaTabella(cnn)
        Scherm.CreaTabella(cnn)

    End Sub

    ''' <summary>
    ''' Blends a fixed diffuse factor of 0.8 with a direct factor that depends on the sun angle, Q
    ''' and the number of panes. The blend is weighted by the two irradiances.
    ''' </summary>
    Public Function Fw(Idiff As Double, Idir As Double, angSole As Double) As Double
        Dim ggldiff As Double = 0.8
        Dim a As Double = angSole / 90
        Dim ggldir As Double = 1 - 0.25 / Q * a * a
        If a > 0 Then
            ' Exp(k * Log(a)) computes a to the power k. The guard a > 0 keeps Log away from 0,
            ' and at a = 0 the direct factor stays 1.
            ggldir = ggldir - 8 * Math.Exp((5.2 + 0.7 * Q) * Math.Log(a)) + (7 + 0.25 / Q) * Math.Exp((5.26 + 0.06 * Trasp.NrVetri + (0.73 + 0.04 * Trasp.NrVetri) * Q) * Math.Log(a))
        End If
        ' The polynomial can go negative at large angles, so the direct factor is clamped at 0.
        If ggldir < 0 Then ggldir = 0
        ' For example, angSole 0, Idiff 100 and Idir 300 give (0.8 × 100 + 1 × 300) / 400 = 0.95.
        Return (ggldiff * Idiff + ggldir * Idir) / (Idiff + Idir)
    End Function

#End Region

End Class
