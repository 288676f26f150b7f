''' <summary>
''' Models one layer of a building element and keeps its derived thermal values in step with its
''' inputs. The setters for thickness, conductivity, density, heat capacity, emissivities,
''' ventilation and orientation each rerun some of ModSpess, CalcRes, CalcMatr and CalcNd. This
''' keeps resistance, the periodic transfer matrix, node count, surface mass, equivalent thickness
''' and heat capacity current. Categories INA and LZR are air layers whose resistance comes from
''' ResInterc rather than thickness over conductivity. Apri fills the fields from a database row and
''' recomputes once at the end. Salva inserts the core row, then updates optional columns, adding a
''' missing column and retrying on failure.
''' </summary>
Public Class ClsMateriale
    ''' <summary>
    ''' cat drives most branching. "INA" and "LZR" select the air-layer formulas, "INA" alone
    ''' decides whether Salva writes emissivities and ventilation, and ZenvozoGraf.Colore(cat)
    ''' supplies the fallback colour.
    ''' </summary>
    Public Property cat As String = ""
    Public Property Descr As String = ""
    ''' <summary>
    ''' Written only by the SQLite Salva, and read by Apri only when the row has a descrMulti
    ''' column.
    ''' </summary>
    Public descrMulti As String = ""
    ''' <summary>
    ''' When it equals 1, both Salva overloads write the bUte column and fill azienda with "UTE".
    ''' </summary>
    Public bUte As Byte
    Public azienda As String = ""
    ''' <summary>
    ''' Thickness. When it is zero, CalcNd gives 0 nodes, CalcMatr leaves the solid matrix untouched
    ''' and ResInterc uses no conduction term.
    ''' </summary>
    Protected mSpess As Double
    Protected mB As Double
    ''' <summary>
    ''' Product of density and thickness, refreshed by ModSpess and the Rho setter. The MassaSup
    ''' setter can overwrite it until the next such refresh.
    ''' </summary>
    Protected mMassaSup As Double
    ''' <summary>
    ''' Internal-side resistance. Solid layers use thickness over lambda. Air layers use ResInterc
    ''' at 10 degrees with the layer's own orientation.
    ''' </summary>
    Private mRes As Double
    ''' <summary>
    ''' Product of mu and thickness, refreshed by ModSpess and the Mu setter. The Rho and C setters
    ''' leave it alone.
    ''' </summary>
    Private mSpEq As Double
    Protected mLambda As Double
    Protected mRho As Double
    Protected mMu As Double
    Protected mC As Double
    ''' <summary>
    ''' lambda/(rho*C). It is updated only when CalcMatr takes the solid branch with all four inputs
    ''' non-zero.
    ''' </summary>
    Private mDiff As Double
    ''' <summary>
    ''' rho*C*thickness/1000. With rho 2000, C 1000 and thickness 0.2 this gives 400.
    ''' </summary>
    Private mChi As Double
    Private mNd As Integer
    Private mP As Double
    ''' <summary>
    ''' Two-by-two complex matrix Z11..Z22 for the internal side. The Matr property hands out this
    ''' same instance, not a copy.
    ''' </summary>
    Public mMatr As New ClsMatrCompl
    ''' <summary>
    ''' Filled only in the air-layer branch of CalcMatr, from mResEst or resDebVentEst. Solid layers
    ''' leave it as first constructed.
    ''' </summary>
    Private mMatrEst As New ClsMatrCompl
    Protected mOrient As Integer = 1 'utile solo se flusso HRFI
    ''' <summary>
    ''' 1 makes CalcMatr use resDebVent and resDebVentEst as the resistances. 2 makes ResInterc use
    ''' fixed convective values and internal-only radiation. Any other value uses the computed
    ''' resistances.
    ''' </summary>
    Protected mVent As Byte
    Protected mEpsEst As Double = 0.9
    Protected mEpsInt As Double = 0.9
    Private mColore As System.Drawing.Color = Color.White
    ''' <summary>
    ''' Kept, loaded and saved with vent. No calculation in this class reads it.
    ''' </summary>
    Public areaVent As Double
    ''' <summary>
    ''' External-side air-layer resistance. It comes from ResInterc at 27 degrees with the
    ''' orientation remapped as in CalcRes.
    ''' </summary>
    Private mResEst As Double
    ''' <summary>
    ''' No code in this class computes these two values. CalcMatr copies whichever value they hold,
    ''' negated, into Z12 when mVent is 1.
    ''' </summary>
    Public resDebVent As Double
    Public resDebVentEst As Double
    Public CarDina As New ClsCarDina
    Public DatiSost As New ClsMatSost
    ''' <summary>
    ''' Loaded from and saved to the rigDin column. No calculation here uses it.
    ''' </summary>
    Protected mRigDin As Double
    Public ID As Integer
    Public nX As Integer
    Public nY As Integer
    Public deltaX As Double
    Public deltaY As Double
    Public W() As Double ' <-- quota in peso calcolata
    Public Function SdVar(urel As Double) As Double
        Return CarDina.Sd.V(urel)
    End Function
    ''' <summary>
    ''' Sums W. W stays Nothing until something assigns an array, and Sum on Nothing throws
    ''' ArgumentNullException.
    ''' </summary>
    Public ReadOnly Property Wtot As Double
        Get
            Return W.Sum()
        End Get
    End Property
    Private mTcp() As Double
    Private mCp() As Double
    Private mCpDec() As Double
    Private mDimVett As Integer
    ''' <summary>
    ''' Default indexer, so material(i) reads or writes mTcp(i). The array must already exist and i
    ''' must lie inside its bounds, otherwise an exception is thrown.
    ''' </summary>
    Default Public Property Tcp(Index As Integer) As Double
        Get
            Return mTcp(Index)
        End Get
        Set(value As Double)
            mTcp(Index) = value
        End Set
    End Property

    Public Property Cp(Index As Integer) As Double
        Get
            Return mCp(Index)
        End Get
        Set(value As Double)
            mCp(Index) = value
        End Set
    End Property
    Public Property CpDec(Index As Integer) As Double
        Get
            Return mCpDec(Index)
        End Get
        Set(value As Double)
            mCpDec(Index) = value
        End Set
    End Property
    Public ReadOnly Property DimVett As Integer
        Get
            Return mDimVett
        End Get
    End Property

    ''' <summary>
    ''' Copies through the public setters, so each assignment reruns its recalculation in
    ''' initializer order. Spess runs first on default values, and the later Lambda, Rho, C, Orient,
    ''' EpsEst, EpsInt and Vent setters leave resistance, matrix and node count consistent with the
    ''' copied inputs. Colore is assigned after cat, so a white or empty colour maps to the category
    ''' default. W, the Tcp arrays, DatiSost, nX, nY, deltaX, deltaY and the resDebVent values are
    ''' not copied, and DatiSost stays a fresh instance.
    ''' </summary>
    Public Function Clone() As ClsMateriale
        Return New ClsMateriale With {
            .cat = Me.cat, .Descr = Me.Descr, .descrMulti = Me.descrMulti, .Spess = Me.mSpess, .B = Me.mB, .Lambda = Me.mLambda, .Rho = Me.mRho, .C = Me.mC, .Mu = Me.mMu,
            .Orient = Me.mOrient, .EpsEst = Me.mEpsEst, .EpsInt = Me.mEpsInt, .Vent = Me.mVent, .areaVent = Me.areaVent, .bUte = Me.bUte, .azienda = Me.azienda, .mRigDin = Me.mRigDin, .ID = Me.ID,
            .Colore = Me.mColore, .CarDina = Me.CarDina.Clone}

    End Function

    ''' <summary>
    ''' Hyperbolic cosine and sine built from Math.Exp. For |x| above about 710 the exponentials
    ''' overflow to infinity.
    ''' </summary>
    Private Function Ch(ByVal x As Double) As Double
        Ch = (Math.Exp(x) + Math.Exp(-x)) / 2.0#
    End Function
    Private Function Sh(ByVal x As Double) As Double
        Sh = (Math.Exp(x) - Math.Exp(-x)) / 2.0#
    End Function
    ''' <summary>
    ''' Returns the air-layer resistance 1/(hc+hr) for mean temperature T and flux direction fl,
    ''' with v as the ventilation code. hr is radiative, and hc is conductive/convective with a
    ''' floor chosen by fl. When T is below 15 it also overwrites mLambda with an equivalent
    ''' conductivity. For that reason callers make the 10-degree call after the 27-degree one.
    ''' </summary>
    Public Function ResInterc(ByVal T As Double, ByVal fl As Integer, v As Byte) As Double
        'if flusso >0 flusso ascendente
        'if flusso<0 funzionamento discendente
        'if T>=15 metodo AverageTemperature (UNI 10351, appendice C)
        'if T<15 metodo AverageFlux (UNI 10351, appendice C)
        Dim b As Double
        Dim eps As Double
        Dim hc As Double
        Dim hcLim As Double
        Dim hr As Double

        eps = 1.0#
        ' Geometric factor from thickness over width. With mB 0 it stays 1. With mB equal to
        ' mSpess, sqrt(2)=1.414 gives 2/(1+1.414-1)=1.414, which enlarges the denominator and
        ' lowers hr. As mB grows, eps tends back to 1.
        If Me.mB > 0 Then eps = 2.0# / (1.0# + Math.Sqrt(1.0# + (mSpess ^ 2.0#) / Me.mB ^ 2.0) - mSpess / Me.mB)
        ' 2.268E-07 equals the 4 * sigma used in the Vent 2 branch. Worked example: T 10,
        ' both emissivities 0.9, eps 1 gives 2.268E-07*283^3/1.222 ≈ 4.21.
        hr = 2.268E-07 * (T + 273.0#) ^ 3.0# / (1.0# / Me.mEpsEst + 1.0# / Me.mEpsInt - 2.0# + eps)

        ' Conduction through still air is 0.025 over thickness. A thickness of 0.05 gives 0.5,
        ' which the floor below usually overrides.
        If Me.mSpess = 0.0# Then
            hc = 0.0#
        Else
            hc = 0.025 / Me.mSpess
        End If

        ' 0 is horizontal, 1 upward and -1 downward flux. Any other fl leaves hcLim at 0, so hc
        ' stays the conduction value.
        Select Case fl
            Case Is = 0
                hcLim = 1.95
            Case Is = 1
                hcLim = 1.25
            Case Is = -1
                ' Downward floor of 0.12*thickness^-0.44. For thickness 0.05, ln 0.05 = -2.996
                ' gives exp(1.318)=3.74 and a floor of 0.448, below hc 0.5, so hc stays 0.5. A
                ' zero thickness makes Log return minus infinity, the floor infinite and b 0.
                hcLim = 0.12 * Math.Exp(-0.44 * Math.Log(Me.mSpess))
        End Select

        If hc < hcLim Then hc = hcLim
        ' The strongly ventilated case replaces both terms. Radiation uses only the internal
        ' emissivity and ignores eps, and hc takes fixed values of 5, 2.5 or 0.7 by flux
        ' direction.
        If v = 2 Then '--- veneziana esterna in ventilazione forte 
            hr = Me.mEpsInt * 4 * sigma * (T + 273) ^ 3
            Select Case fl
                Case Is = 0
                    hc = 5
                Case Is = 1
                    hc = 2.5
                Case Is = -1
                    hc = 0.7
            End Select
        End If
        ' Example with fl 0, thickness 0.05, T 10 and both emissivities 0.9: hc is raised to 1.95,
        ' hr is about 4.21, and b = 1/6.16 ≈ 0.162.
        b = 1.0# / (hc + hr)
        ' Continuing the example, T 10 is below 15, so mLambda becomes 0.05/0.162 ≈ 0.308. At 27
        ' degrees mLambda is not touched.
        If b > 0# And T < 15 Then mLambda = Me.mSpess / b
        Return b
    End Function
    ''' <summary>
    ''' Builds the 24-hour transfer matrix. Air layers get a pure-resistance matrix. Solid layers
    ''' get the closed form for a homogeneous slab. Both use Z12 = -R at low frequency, so they
    ''' share one sign convention. It reads mRes and mResEst, so those must be refreshed first.
    ''' </summary>
    Private Sub CalcMatr()
        If Me.cat = "INA" Or Me.cat = "LZR" Then
            Me.mMatr.Z11.Re = 1
            Me.mMatr.Z11.Im = 0
            ' Ventilation code 1 replaces the computed resistance with resDebVent. Other codes use
            ' mRes from ResInterc.
            If Me.mVent = 1 Then
                Me.mMatr.Z12.Re = -resDebVent
            Else
                Me.mMatr.Z12.Re = -mRes
            End If

            Me.mMatr.Z12.Im = 0
            Me.mMatr.Z21.Re = 0
            Me.mMatr.Z21.Im = 0
            Me.mMatr.Z22.Re = 1
            Me.mMatr.Z22.Im = 0


            Me.mMatrEst.Z11.Re = 1
            Me.mMatrEst.Z11.Im = 0
            If Me.mVent = 1 Then
                Me.mMatrEst.Z12.Re = -resDebVentEst
            Else
                Me.mMatrEst.Z12.Re = -mResEst
            End If

            Me.mMatrEst.Z12.Im = 0
            Me.mMatrEst.Z21.Re = 0
            Me.mMatrEst.Z21.Im = 0
            Me.mMatrEst.Z22.Re = 1
            Me.mMatrEst.Z22.Im = 0

        Else

            ' If any of lambda, thickness, C or rho is zero, nothing is written, and mMatr and
            ' mDiff keep their previous values.
            If Not (mLambda = 0 Or mSpess = 0 Or mC = 0 Or Me.mRho = 0) Then
                Me.mDiff = Me.mLambda / (Me.mRho * Me.mC)
                ' P is thickness divided by the periodic penetration depth
                ' sqrt(lambda*PeriodoH24/(pi*rho*C)). This ratio is the only frequency-dependent
                ' quantity in the matrix.
                Me.mP = Math.Sqrt(Math.PI * Me.mSpess * Me.mSpess * Me.mRho * Me.mC / (PeriodoH24 * Me.mLambda))

                ' Z11 is cos(P)cosh(P) + i sin(P)sinh(P), which is cosh(P(1+i)). It tends to 1 as
                ' P tends to 0, matching the air-layer diagonal.
                Me.mMatr.Z11.Re = Math.Cos(Me.mP) * Me.Ch(Me.mP)
                Me.mMatr.Z11.Im = Math.Sin(Me.mP) * Me.Sh(Me.mP)
                ' Z12 is the slab's complex resistance. For small P, cosh·sin + sinh·cos ≈ 2P, so
                ' the real part tends to -thickness/lambda = -mRes and the imaginary part tends to
                ' 0.
                Me.mMatr.Z12.Re = -Me.mSpess * (Ch(Me.mP) * Math.Sin(mP) + Sh(mP) * Math.Cos(mP)) / (2 * Me.mP * mLambda)
                Me.mMatr.Z12.Im = -mSpess * (Ch(mP) * Math.Sin(mP) - Sh(mP) * Math.Cos(mP)) / (2 * Me.mP * mLambda)
                ' Z21 is the complex admittance term. For small P its bracket cancels to first
                ' order, so it tends to 0 like the air layer's Z21.
                Me.mMatr.Z21.Re = -Me.mLambda * Me.mP * (Me.Sh(mP) * Math.Cos(mP) - Me.Ch(mP) * Math.Sin(mP)) / Me.mSpess
                Me.mMatr.Z21.Im = -mLambda * mP * (Sh(Me.mP) * Math.Cos(mP) + Ch(mP) * Math.Sin(mP)) / Me.mSpess
                ' A homogeneous slab is symmetric, so Z22 equals Z11.
                Me.mMatr.Z22.Re = mMatr.Z11.Re
                Me.mMatr.Z22.Im = mMatr.Z11.Im
            End If

        End If
    End Sub
    ''' <summary>
    ''' Refreshes both air-layer resistances whenever emissivity, ventilation or orientation
    ''' changes. For other categories it does nothing, because their resistance depends only on
    ''' thickness and lambda.
    ''' </summary>
    Private Sub CalcRes()
        If Me.cat = "INA" Or Me.cat = "LZR" Then
            Dim orientEst As Integer = Me.mOrient
            ' External orientation remap: 0 becomes -1, -1 becomes 0, and 1 stays 1. Horizontal
            ' and downward swap for the external side.
            If orientEst < 1 Then orientEst = -1 - Me.mOrient
            Me.mResEst = ResInterc(27, orientEst, Me.mVent) ' Sostituito con UNI 10351 20161018
            ' Must come after the 27-degree call, since only calls below 15 degrees write mLambda,
            ' and the 10-degree equivalent lambda must be the value left behind.
            Me.mRes = ResInterc(10, Me.mOrient, Me.mVent)
        End If
    End Sub
    ''' <summary>
    ''' Chooses the number of nodes for discretising the layer. Zero thickness gives 0. A zero rho,
    ''' C or lambda gives 1. Otherwise the count comes from a dimensionless ratio with a floor of 1.
    ''' </summary>
    Private Sub CalcNd()
        Dim a As Double = 0.5
        Dim b As Double
        If mSpess = 0 Then
            Me.mNd = 0
        ElseIf mRho * mC * mLambda = 0 Then
            Me.mNd = 1
        ElseIf mRho * mC * mSpess <> 0 Then

            ' Ratio of lambda·3600 to rho·C·thickness². Example: lambda 1, rho 2000, C 1000 and
            ' thickness 0.2 give 3600/80000 = 0.045.
            b = 3600 * Me.mLambda / (Me.mRho * Me.mC * Me.mSpess * Me.mSpess)
            If b >= 0 Then
                ' Continuing, 0.5/0.045 = 11.11, plus 0.999999 is 12.11, and sqrt gives 3.48.
                ' Storing that in the Integer field rounds to nearest, giving 3 nodes.
                Me.mNd = Math.Sqrt(a / b + 0.999999)
                If mNd < 1 Then mNd = 1
            End If
        End If

    End Sub
    ''' <summary>
    ''' Recomputes everything that depends on thickness: surface mass, equivalent thickness, heat
    ''' capacity and resistance. Apri and the Spess setter call it before CalcMatr, because the
    ''' matrix reads mRes, mResEst and, for air layers, the mLambda written here.
    ''' </summary>
    Protected Sub ModSpess()
        Me.mMassaSup = Me.mRho * Me.mSpess
        Me.mSpEq = Me.mMu * Me.mSpess
        Me.mChi = Me.mRho * Me.mC * Me.mSpess / 1000.0
        If Me.cat = "INA" Or Me.cat = "LZR" Then
            Dim orientEst As Integer = Me.mOrient
            If orientEst < 1 Then orientEst = -1 - Me.mOrient
            Me.mResEst = ResInterc(27, orientEst, Me.mVent) ' Sostituito con UNI 10351 20161018
            Me.mRes = ResInterc(10, Me.mOrient, Me.mVent)
        Else
            ' A zero or negative lambda leaves mRes unchanged.
            If Me.mLambda > 0.0# Then Me.mRes = Me.mSpess / Me.mLambda
        End If

    End Sub

    ''' <summary>
    ''' Clears identity and the main thermal values only. Thickness, density, C, emissivities and
    ''' the matrix keep their values, and nothing is recomputed.
    ''' </summary>
    Public Sub Annulla()
        Me.cat = ""
        Me.Descr = ""
        Me.mLambda = 0
        Me.mRes = 0
        Me.mMu = 1
        Me.mColore = Color.White

    End Sub
    Public ReadOnly Property ResEst As Double
        Get
            Return Me.mResEst
        End Get
    End Property
    Public Property Colore() As System.Drawing.Color
        Get
            Return Me.mColore
        End Get
        Set(value As System.Drawing.Color)
            Me.mColore = value
            If Me.cat = "" Then
                Me.mColore = Color.White
            Else
                If (Me.mColore.A = 0 And Me.mColore.B = 0 And Me.mColore.G = 0 And Me.mColore.R = 0) Or Me.mColore = Color.White Then
                    Me.mColore = ZenvozoGraf.Colore(Me.cat)

                End If
            End If
        End Set
    End Property
    Public ReadOnly Property Matr As ClsMatrCompl
        Get
            Return Me.mMatr
        End Get
    End Property
    Public ReadOnly Property MatrEst As ClsMatrCompl
        Get
            Return Me.mMatrEst
        End Get

    End Property
    ''' <summary>
    ''' Changing mu refreshes only the equivalent thickness. Resistance, matrix and node count do
    ''' not depend on it.
    ''' </summary>
    Public Property Mu() As Double
        Get
            Return Me.mMu
        End Get
        Set(ByVal Value As Double)
            Me.mMu = Value
            Me.mSpEq = Me.mMu * Me.mSpess

        End Set
    End Property

    Public ReadOnly Property Diff() As Double
        Get
            Return Me.mDiff
        End Get
    End Property


    Public ReadOnly Property P() As Double
        Get
            Return Me.mP
        End Get
    End Property

    ''' <summary>
    ''' Order matters. ModSpess refreshes resistances and, for air layers, mLambda, then CalcMatr
    ''' uses them, then CalcNd uses lambda and thickness.
    ''' </summary>
    Public Property Spess() As Double
        Get
            Return mSpess
        End Get
        Set(ByVal Value As Double)
            mSpess = Value
            Call ModSpess()
            Call CalcMatr()
            Call CalcNd()
        End Set
    End Property
    ''' <summary>
    ''' Recomputes only the internal resistance, always with ventilation code 0 whatever mVent
    ''' holds. mResEst and the matrix stay as they were until another setter runs CalcRes and
    ''' CalcMatr.
    ''' </summary>
    Public Property B() As Double
        Get
            Return mB
        End Get
        Set(ByVal Value As Double)
            mB = Value
            mRes = ResInterc(10, Me.mOrient, 0)
        End Set
    End Property


    ''' <summary>
    ''' A positive value sets mRes to thickness over lambda and rebuilds the matrix. Zero or
    ''' negative sets mRes to 0 and keeps the old matrix. In both cases the node count is
    ''' recomputed.
    ''' </summary>
    Public Overridable Property Lambda() As Double
        Get
            Return Me.mLambda
        End Get
        Set(ByVal Value As Double)
            Me.mLambda = Value
            If mLambda > 0.0# Then
                Me.mRes = Me.mSpess / Me.mLambda
                Call CalcMatr()
            Else
                Me.mRes = 0.0#
            End If
            Call CalcNd()

        End Set
    End Property
    ''' <summary>
    ''' Refreshes surface mass and heat capacity, but not mSpEq. It then rebuilds the matrix and
    ''' node count, which both depend on density.
    ''' </summary>
    Public Property Rho() As Double
        Get
            Return Me.mRho
        End Get
        Set(ByVal Value As Double)
            Me.mRho = Value
            Me.mMassaSup = Me.mRho * Me.mSpess
            Me.mChi = Me.mRho * Me.mC * Me.mSpess / 1000.0
            Call CalcMatr()
            Call CalcNd()
        End Set
    End Property
    Public Property C() As Double
        Get
            Return Me.mC
        End Get
        Set(ByVal Value As Double)
            Me.mC = Value
            ' Values below 10 are scaled by CalToJ, so 0 stays 0. Apri applies the same rule, and
            ' both Salva overloads store C divided by CalToJ.
            If Me.mC < 10 Then Me.mC *= CalToJ
            Me.mChi = Me.mRho * Me.mC * Me.mSpess / 1000.0
            Call CalcMatr()
            Call CalcNd()
        End Set
    End Property

    ''' <summary>
    ''' CalcRes must run before CalcMatr, because the air-layer matrix copies mRes and mResEst. The
    ''' same order applies to EpsInt, Vent and Orient.
    ''' </summary>
    Public Property EpsEst() As Double
        Get
            Return mEpsEst
        End Get
        Set(ByVal Value As Double)
            mEpsEst = Value
            Call CalcRes()
            Call CalcMatr()
        End Set
    End Property

    Public Property EpsInt() As Double
        Get
            Return mEpsInt
        End Get
        Set(ByVal Value As Double)
            mEpsInt = Value
            Call CalcRes()
            Call CalcMatr()
        End Set
    End Property

    Public Property Vent() As Byte
        Get
            Return mVent
        End Get
        Set(ByVal Value As Byte)
            mVent = Value
            Call CalcRes()
            Call CalcMatr()
        End Set
    End Property

    Public Property Orient() As Integer
        Get
            Return mOrient
        End Get
        Set(ByVal Value As Integer)
            mOrient = Value
            Call CalcRes()
            Call CalcMatr()
        End Set
    End Property

    ''' <summary>
    ''' Overrides the stored surface mass only. The next change of thickness or density recomputes
    ''' it from rho times thickness.
    ''' </summary>
    Public Property MassaSup() As Double
        Get
            Return Me.mMassaSup
        End Get
        Set(ByVal Value As Double)
            Me.mMassaSup = Value
        End Set
    End Property

    Public ReadOnly Property Nd() As Integer
        Get
            Return Me.mNd
        End Get
    End Property

    Public ReadOnly Property Res() As Double
        Get
            Return Me.mRes
        End Get
    End Property

    Public ReadOnly Property SpEq() As Double
        Get
            Return Me.mSpEq
        End Get
    End Property

    Public ReadOnly Property Chi() As Double
        Get
            Return Me.mChi
        End Get
    End Property

    Public Overridable Property RigDin() As Double
        Get
            Return mRigDin
        End Get
        Set(ByVal Value As Double)
            mRigDin = Value
        End Set
    End Property
    ''' <summary>
    ''' Builds a filter on ID, adds IDpar and nr only when they are positive, and adds norma and cat
    ''' only when they are non-empty. The cat parameter shadows the cat field here, so the field is
    ''' not part of the filter. With no matching row it returns silently and leaves every field as
    ''' it was.
    ''' </summary>
    Public Sub Apri(ByVal cnn As OleDb.OleDbConnection, ByVal tabella As String, ByVal ID As Integer,
                          ByVal IDpar As Integer, ByVal nr As Integer, ByVal norma As String, Optional ByRef cat As String = "")
        Dim stm As String
        stm = String.Format("SELECT * FROM {0} WHERE ID={1}", tabella, ID)
        If IDpar > 0 Then stm &= String.Format(" AND IDpar={0}", IDpar)
        If nr > 0 Then stm &= String.Format(" AND nr={0}", nr)
        ' OleDb placeholders are positional, so the parameters below must be added in the same
        ' order the ? marks appear: norma before cat.
        If Not String.IsNullOrEmpty(norma) Then stm &= " AND norma=?"
        If Not String.IsNullOrEmpty(cat) Then stm &= " AND cat=?"

        Dim CMD As New OleDb.OleDbCommand(stm, cnn)
        If Not String.IsNullOrEmpty(norma) Then CMD.Parameters.AddWithValue("@norma", norma)
        If Not String.IsNullOrEmpty(cat) Then CMD.Parameters.AddWithValue("@cat", cat)
        Dim DR As OleDb.OleDbDataReader = CMD.ExecuteReader()
        If Not DR.Read() Then
            DR.Close()
            Exit Sub
        End If
        Me.Apri(DR)
        ' The dynamic data and the declared-unit data load only when flags read from the row are
        ' positive. The reader stays open until after these loads.
        If Me.CarDina.Bdina > 0 Then Me.CarDina.Apri(cnn, ID, IDpar, nr)
        If Me.DatiSost.TipoUnitDich > 0 Then Me.DatiSost.Apri(cnn, ID, IDpar, nr)
        DR.Close()
    End Sub
    ''' <summary>
    ''' Like the OleDb overload, except that the filter uses the current azienda and cat fields.
    ''' Callers can narrow the lookup by setting them first. A missing row shows a message box
    ''' instead of returning silently.
    ''' </summary>
    Public Sub Apri(ByVal cnn As SQLite.SQLiteConnection, ByVal tabella As String, ByVal ID As Integer,
                          ByVal IDpar As Integer, ByVal nr As Integer)
        Dim stm As String
        stm = String.Format("SELECT * FROM {0} WHERE ID={1}", tabella, ID)
        If IDpar > 0 Then stm &= String.Format(" AND IDpar={0}", IDpar)
        If nr > 0 Then stm &= String.Format(" AND nr={0}", nr)
        If Not String.IsNullOrEmpty(Me.azienda) Then stm &= " AND azienda=@azienda"
        If Not String.IsNullOrEmpty(Me.cat) Then stm &= " AND cat=@cat"
        Dim CMD As New SQLite.SQLiteCommand(stm, cnn)
        If Not String.IsNullOrEmpty(Me.azienda) Then CMD.Parameters.AddWithValue("@azienda", Me.azienda)
        If Not String.IsNullOrEmpty(Me.cat) Then CMD.Parameters.AddWithValue("@cat", Me.cat)
        Dim DR As SQLite.SQLiteDataReader = CMD.ExecuteReader()
        If Not DR.HasRows Then
            MessageBox.Show("Materiale non trovato")
            DR.Close()
            Exit Sub

        End If
        DR.Read()
        Me.Apri(DR)
        If Me.CarDina.Bdina > 0 Then Me.CarDina.Apri(cnn, ID, IDpar, nr)
        If Me.DatiSost.TipoUnitDich > 0 Then Me.DatiSost.Apri(cnn, ID, IDpar, nr)
        DR.Close()
    End Sub
    ''' <summary>
    ''' Fills fields directly, not through setters, so nothing is recomputed per column. The
    ''' calculations run once at the end. Optional columns are probed through the header set. cat,
    ''' descr, rho, C and mu are required, plus lambda for non-air layers, and a DBNull in any of
    ''' them fails the implicit conversion to Double.
    ''' </summary>
    Public Sub Apri(ByVal DR As IDataReader)
        ' Case-insensitive header names, so optional columns are found whatever case the table
        ' uses.
        Dim headers As HashSet(Of String) = Enumerable.Range(0, DR.FieldCount).Select(AddressOf DR.GetName).ToHashSet(StringComparer.OrdinalIgnoreCase)
        Me.cat = DR("cat").ToString()
        Me.Descr = DR("descr").ToString()
        If headers.Contains("descrMulti") Then
            Me.descrMulti = DR("descrMulti").ToString()
        End If
        ' A missing spess column gives thickness 0, which later yields 0 nodes and no solid
        ' matrix.
        Me.mSpess = If(headers.Contains("spess"), DR("spess"), 0)
        If headers.Contains("b") AndAlso Not IsDBNull(DR("b")) Then Me.mB = CDbl(DR("b"))
        Me.mRho = DR("rho")
        Me.mC = DR("C")
        ' Same scaling rule as the C setter. Values below 10 are multiplied by CalToJ.
        If Me.mC < 10 Then Me.mC *= CalToJ
        Me.mMu = DR("mu")
        If Me.cat = "INA" Or Me.cat = "LZR" Then
            ' Without a vent column the code is taken from the description: text containing
            ' "fortemente" gives 2, checked before "debolmente", which gives 1. Anything else
            ' gives 0.
            If headers.Contains("vent") Then
                Me.mVent = DR("vent")
            Else
                If Me.Descr Like "*fortemente*" Then
                    Me.mVent = 2
                ElseIf Me.Descr Like "*debolmente*" Then
                    Me.mVent = 1
                Else
                    Me.mVent = 0
                End If
            End If
            If headers.Contains("areaVent") Then
                Me.areaVent = DR("areaVent")
            End If
            ' Columns epsEst and epsInt take priority, with epsE and epsI accepted instead. If
            ' neither pair is present, the current emissivities, 0.9 by default, stay.
            If headers.Contains("epsEst") AndAlso headers.Contains("epsInt") Then
                mEpsEst = DR("epsEst")
                mEpsInt = DR("epsInt")
            ElseIf headers.Contains("epsE") AndAlso headers.Contains("epsI") Then
                mEpsEst = DR("epsE")
                mEpsInt = DR("epsI")
            End If
        Else
            ' Non-air layers read lambda. Air layers leave it to ResInterc, called from ModSpess
            ' below.
            Me.mLambda = DR("lambda")
        End If
        Me.mRigDin = If(headers.Contains("rigDin"), DR("rigDin"), 0)
        ' Black (sum 0) and pure white both map to the category default. So does any failure here,
        ' such as missing colour columns or DBNull values.
        Try
            Dim nC As Integer = CInt(DR("colR")) + CInt(DR("colG")) + CInt(DR("colB"))
            If nC = 0 Or (CInt(DR("colR")) = 255 And CInt(DR("colG")) = 255 And CInt(DR("colB")) = 255) Then
                mColore = ZenvozoGraf.Colore(cat)
            Else

                Me.mColore = System.Drawing.Color.FromArgb(CInt(DR("colR")), CInt(DR("colG")), CInt(DR("colB")))
            End If
        Catch
            mColore = ZenvozoGraf.Colore(cat)
        End Try
        ' A DBNull bUte is read as 0.
        If headers.Contains("bUte") Then Me.bUte = If(IsDBNull(DR("bUte")), 0, DR("bUte"))
        If headers.Contains("azienda") Then
            azienda = DR("azienda").ToString
        End If
        ' A missing bDina column gives -1. Both Salva overloads turn a negative value into 0
        ' before deciding whether to save dynamic data.
        Me.CarDina.Bdina = If(headers.Contains("bDina"), CByte(DR("bDina")), -1)
        If headers.Contains("tipoUnitDich") AndAlso headers.Contains("valUnitDich") AndAlso headers.Contains("bAgg") Then
            Me.DatiSost.TipoUnitDich = DR("tipoUnitDich")
            Me.DatiSost.ValUnitDich = DR("valUnitDich")
            Me.DatiSost.Bagg = Convert.ToBoolean(DR("bAgg"))
        End If
        ' Recompute in the same order as the Spess setter: resistances first, then the matrix that
        ' reads them, then node count.
        Me.ModSpess()
        Me.CalcMatr()
        Me.CalcNd()
    End Sub

    ''' <summary>
    ''' Inserts the core columns, then writes each optional column with an UPDATE keyed on ID,
    ''' IDpar, nr and cat. When an UPDATE fails, the missing column is added and the UPDATE retried.
    ''' Values are embedded with String.Format, with numbers passed through ZenvozoUtil.VirgPunto
    ''' and text through ZenvozoUtil.Apo2.
    ''' </summary>
    Public Sub Salva(ByVal cnn As OleDb.OleDbConnection, ByVal tabella As String, ByVal ID As Integer, ByVal IDpar As Integer, ByVal nr As Integer)
        Dim STM As String
        Dim OCMD As New OleDb.OleDbCommand("", cnn)
        Try
            STM = String.Format("INSERT INTO {0} (ID,IDpar,nr,cat,descr,spess,rho,lambda,mu,C) VALUES ({1},{2},{3},'{4}','{5}',{6},{7},{8},{9},{10})", tabella, ID, IDpar, nr, ZenvozoUtil.Apo2(cat),
                                ZenvozoUtil.Apo2(Descr), ZenvozoUtil.VirgPunto(Me.Spess.ToString), ZenvozoUtil.VirgPunto(Me.Rho.ToString),
                                     ZenvozoUtil.VirgPunto(Me.Lambda.ToString), ZenvozoUtil.VirgPunto(Me.Mu.ToString), ZenvozoUtil.VirgPunto((Me.C / CalToJ).ToString))
            OCMD.CommandText = STM : OCMD.ExecuteNonQuery()
        Catch ex As Exception
            ' Failure dispatch on message text. "*IDpar*" is tested before "*ID*" because every
            ' message naming IDpar also matches the shorter pattern. Unrecognised messages lead to
            ' creating the table.
            If ex.Message Like "*Nessun valore*" Then
                Try
                    OCMD.CommandText = String.Format("ALTER TABLE {0} ADD IDpar INTEGER DEFAULT 0", tabella) : OCMD.ExecuteNonQuery()
                Catch
                    Try
                        OCMD.CommandText = (String.Format("ALTER TABLE {0} ADD ID INTEGER DEFAULT 0", tabella)) : OCMD.ExecuteNonQuery()
                    Catch
                    End Try
                End Try
            ElseIf ex.Message Like "*IDpar*" Then
                OCMD.CommandText = String.Format("ALTER TABLE {0} ADD IDpar INTEGER DEFAULT 0", tabella) : OCMD.ExecuteNonQuery()
            ElseIf ex.Message Like "*ID*" Then
                OCMD.CommandText = String.Format("ALTER TABLE {0} ADD ID INTEGER DEFAULT 0", tabella) : OCMD.ExecuteNonQuery()

            Else
                CreaTabella(cnn, tabella)
            End If
            ' One retry only. If the insert fails again, the message is shown and nothing else is
            ' saved.
            Try
                OCMD.CommandText = String.Format("INSERT INTO {0} (ID,IDpar,nr,cat,descr,spess,rho,lambda,mu,C) VALUES ({1},{2},{3},'{4}','{5}',{6},{7},{8},{9},{10})", tabella, ID, IDpar, nr, ZenvozoUtil.Apo2(cat),
                                ZenvozoUtil.Apo2(Descr), ZenvozoUtil.VirgPunto(Me.Spess.ToString), ZenvozoUtil.VirgPunto(Me.Rho.ToString),
                                     ZenvozoUtil.VirgPunto(Me.Lambda.ToString), ZenvozoUtil.VirgPunto(Me.Mu.ToString), ZenvozoUtil.VirgPunto((Me.C / CalToJ).ToString))
                OCMD.ExecuteNonQuery()
            Catch ex1 As Exception
                MessageBox.Show(ex1.Message)
                Exit Sub
            End Try


        End Try
        ' Here azienda is overwritten with "UTE" whenever bUte is 1. The SQLite overload fills it
        ' only when it is empty.
        If Me.bUte = 1 Then
            Me.azienda = "UTE"
            Try
                OCMD.CommandText = String.Format("UPDATE {0} SET bUte={1} WHERE ID={2} AND IDpar={3} AND nr={4} AND cat='{5}'", tabella, bUte, ID, IDpar, nr, ZenvozoUtil.Apo2(cat))
                OCMD.ExecuteNonQuery()
            Catch
                Try
                    OCMD.CommandText = String.Format("ALTER TABLE {0} ADD bUte BYTE DEFAULT 0", tabella) : OCMD.ExecuteNonQuery()
                    OCMD.CommandText = String.Format("UPDATE {0} SET bUte={1} WHERE ID={2} AND IDpar={3} AND nr={4} AND cat='{5}'", tabella, bUte, ID, IDpar, nr, ZenvozoUtil.Apo2(cat))
                    OCMD.ExecuteNonQuery()
                Catch
                End Try
            End Try
        End If
        If Not String.IsNullOrEmpty(Me.azienda) Then
            Try
                OCMD.CommandText = String.Format("UPDATE {0} SET azienda='{1}' WHERE ID={2} AND IDpar={3} AND nr={4} AND cat='{5}'", tabella, ZenvozoUtil.Apo2(azienda), ID, IDpar, nr, ZenvozoUtil.Apo2(cat))
                OCMD.ExecuteNonQuery()
            Catch
                Try
                    OCMD.CommandText = String.Format("ALTER TABLE {0} ADD azienda VARCHAR(255) DEFAULT 'UTE'", tabella) : OCMD.ExecuteNonQuery()
                    OCMD.CommandText = String.Format("UPDATE {0} SET azienda='{1}' WHERE ID={2} AND IDpar={3} AND nr={4} AND cat='{5}'", tabella, ZenvozoUtil.Apo2(azienda), ID, IDpar, nr, ZenvozoUtil.Apo2(cat))
                    OCMD.ExecuteNonQuery()
                Catch
                End Try
            End Try
        End If

        ' Only INA layers persist emissivities and ventilation. LZR layers are reloaded with
        ' default emissivities and a vent code taken from the description.
        If Me.cat = "INA" Then
            Try
                OCMD.CommandText = String.Format("UPDATE {0} SET epsEst={1}, epsInt={2} WHERE ID={3} AND IDpar={4} AND nr={5} AND cat='{6}'", tabella,
                                                ZenvozoUtil.VirgPunto(Me.mEpsEst.ToString), ZenvozoUtil.VirgPunto(Me.mEpsInt.ToString),
                                                ID, IDpar, nr, ZenvozoUtil.Apo2(cat))
                OCMD.ExecuteNonQuery()
            Catch
                Try
                    OCMD.CommandText = String.Format("UPDATE {0} SET epsE={1}, epsI={2} WHERE ID={3} AND IDpar={4} AND nr={5} AND cat='{6}'", tabella,
                                                    ZenvozoUtil.VirgPunto(Me.mEpsEst.ToString), ZenvozoUtil.VirgPunto(Me.mEpsInt.ToString),
                                                    ID, IDpar, nr, ZenvozoUtil.Apo2(cat))
                    OCMD.ExecuteNonQuery()
                Catch
                    ' Neither column name worked, so the newer pair is added with the same 0.9
                    ' default that the fields start with.
                    OCMD.CommandText = String.Format("ALTER TABLE {0} ADD epsEst DOUBLE DEFAULT 0.9", tabella) : OCMD.ExecuteNonQuery()
                    OCMD.CommandText = String.Format("ALTER TABLE {0} ADD epsInt DOUBLE DEFAULT 0.9", tabella) : OCMD.ExecuteNonQuery()
                    OCMD.CommandText = String.Format("UPDATE {0} SET epsEst={1}, epsInt={2} WHERE ID={3} AND IDpar={4} AND nr={5} AND cat='{6}'", tabella,
                                                   ZenvozoUtil.VirgPunto(Me.mEpsEst.ToString), ZenvozoUtil.VirgPunto(Me.mEpsInt.ToString),
                                                   ID, IDpar, nr, ZenvozoUtil.Apo2(cat))

                    OCMD.ExecuteNonQuery()

                End Try
            End Try

            Try
                OCMD.CommandText = String.Format("UPDATE {0} SET vent={1}, areaVent={2} WHERE ID={3} AND IDpar={4} AND nr={5} AND cat='{6}'", tabella,
                                         Me.mVent, ZenvozoUtil.VirgPunto(Me.areaVent.ToString), ID, IDpar, nr, ZenvozoUtil.Apo2(cat)) : OCMD.ExecuteNonQuery()
            Catch ex As Exception
                OCMD.CommandText = String.Format("ALTER TABLE {0} ADD vent BYTE DEFAULT 0", tabella) : OCMD.ExecuteNonQuery()
                OCMD.CommandText = String.Format("ALTER TABLE {0} ADD areaVent DOUBLE DEFAULT 0", tabella) : OCMD.ExecuteNonQuery()
                OCMD.CommandText = String.Format("UPDATE {0} SET vent={1}, areaVent={2} WHERE ID={3} AND IDpar={4} AND nr={5} AND cat='{6}'", tabella,
                       Me.mVent, ZenvozoUtil.VirgPunto(Me.areaVent.ToString), ID, IDpar, nr, ZenvozoUtil.Apo2(cat)) : OCMD.ExecuteNonQuery()
            End Try

        End If

        Try
            OCMD.CommandText = String.Format("UPDATE {0} SET rigDin={1} WHERE ID={2} AND IDpar={3} AND nr={4} AND cat='{5}'", tabella, ZenvozoUtil.VirgPunto(Me.RigDin.ToString), ID, IDpar, nr, ZenvozoUtil.Apo2(cat))
            OCMD.ExecuteNonQuery()
        Catch
            OCMD.CommandText = String.Format("ALTER TABLE {0} ADD rigDin DOUBLE DEFAULT 0", tabella)
            OCMD.ExecuteNonQuery()
            OCMD.CommandText = String.Format("UPDATE {0} SET rigDin={1} WHERE ID={2} AND IDpar={3} AND nr={4} AND cat='{5}'", tabella, ZenvozoUtil.VirgPunto(Me.RigDin.ToString), ID, IDpar, nr, ZenvozoUtil.Apo2(cat))
            OCMD.ExecuteNonQuery()
        End Try
        ' Clamps the -1 from a row without bDina to 0 before the save decision.
        If Me.CarDina.Bdina < 0 Then Me.CarDina.Bdina = 0
        If Me.CarDina.Bdina > 0 Then
            Try
                OCMD.CommandText = String.Format("UPDATE {0} SET bDina={1} WHERE ID={2} AND IDpar={3} AND nr={4} AND cat='{5}'", tabella, Me.CarDina.Bdina, ID, IDpar, nr, ZenvozoUtil.Apo2(cat)) : OCMD.ExecuteNonQuery()
            Catch ex As Exception

                ' After the column is added, every row is set explicitly to 0 before this row gets
                ' its value, so older rows never read an undefined flag.
                OCMD.CommandText = String.Format("ALTER TABLE {0} ADD bDina BYTE DEFAULT 0", tabella) : OCMD.ExecuteNonQuery()
                OCMD.CommandText = String.Format("UPDATE {0} SET bDina=0", tabella) : OCMD.ExecuteNonQuery()
                OCMD.CommandText = String.Format("UPDATE {0} SET bDina={1} WHERE ID={2} AND IDpar={3} AND nr={4} AND cat='{5}'", tabella, Me.CarDina.Bdina, ID, IDpar, nr, ZenvozoUtil.Apo2(cat)) : OCMD.ExecuteNonQuery()
            End Try

            ' Dynamic data is saved only after the flag column holds a positive value.
            Me.CarDina.Salva(cnn, ID, IDpar, nr)
        End If
        ' Same add-column-then-retry pattern as bDina. New columns are zeroed across the whole
        ' table before this row is updated.
        If Me.DatiSost.TipoUnitDich > 0 Then
            Try
                OCMD.CommandText = String.Format("UPDATE {0} SET tipoUnitDich={1}, valUnitDich={2}  WHERE ID={3} AND IDpar={4} AND nr={5} AND cat='{6}'", tabella,
                                         Me.DatiSost.TipoUnitDich, ZenvozoUtil.VirgPunto(Me.DatiSost.ValUnitDich.ToString), ID, IDpar, nr, ZenvozoUtil.Apo2(cat))
                OCMD.ExecuteNonQuery()
            Catch ex As Exception
                OCMD.CommandText = String.Format("ALTER TABLE {0} ADD tipoUnitDich BYTE DEFAULT 0", tabella)
                OCMD.ExecuteNonQuery()
                OCMD.CommandText = String.Format("ALTER TABLE {0} ADD valUnitDich DOUBLE DEFAULT 0", tabella)
                OCMD.ExecuteNonQuery()
                OCMD.CommandText = String.Format("UPDATE {0} SET tipoUnitDich=0, valUnitDich=0", tabella)
                OCMD.ExecuteNonQuery()

                OCMD.CommandText = String.Format("UPDATE {0} SET tipoUnitDich={1}, valUnitDich={2}  WHERE ID={3} AND IDpar={4} AND nr={5} AND cat='{6}'", tabella,
                    Me.DatiSost.TipoUnitDich, ZenvozoUtil.VirgPunto(Me.DatiSost.ValUnitDich.ToString), ID, IDpar, nr, ZenvozoUtil.Apo2(cat))
                OCMD.ExecuteNonQuery()
            End Try
            Try
                OCMD.CommandText = String.Format("UPDATE {0} SET bAgg={1} WHERE ID={2} AND IDpar={3} AND nr={4} AND cat='{5}'", tabella,
                                         Me.DatiSost.Bagg, ID, IDpar, nr, ZenvozoUtil.Apo2(cat))
                OCMD.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    OCMD.CommandText = String.Format("ALTER TABLE {0} ADD bAgg BOOLEAN DEFAULT 0", tabella)
                    OCMD.ExecuteNonQuery()
                    OCMD.CommandText = String.Format("UPDATE {0} SET bAgg=0", tabella)
                    OCMD.ExecuteNonQuery()
                    OCMD.CommandText = String.Format("UPDATE {0} SET bAgg={1} WHERE ID={2} AND IDpar={3} AND nr={4} AND cat='{5}'", tabella,
                                         Me.DatiSost.Bagg, ID, IDpar, nr, ZenvozoUtil.Apo2(cat))
                    OCMD.ExecuteNonQuery()
                Catch
                End Try

            End Try
            ' Declared-unit data is saved only when TipoUnitDich is positive.
            Me.DatiSost.Salva(cnn, ID, IDpar, nr)
        End If
    End Sub

    Public Sub Salva(ByVal cnn As SQLite.SQLiteConnection, ByVal tabella As String, ByVal ID As Integer, ByVal IDpar As Integer, ByVal nr As Integer)
        Dim Occmd As New SQLite.SQLiteCommand
        Dim stm As String
        stm = String.Format("INSERT INTO {0} (ID, IDpar, nr, cat, descr, descrMulti, spess, rho, lambda, mu, C) ", tabella) &
            "VALUES (@ID, @IDpar, @nr, @cat, @descr, @descrMulti, @spess, @rho, @lambda, @mu, @C)"

        Occmd.CommandText = stm
        Occmd.Connection = cnn
        With Occmd.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@IDpar", IDpar)
            .AddWithValue("@nr", nr)
            .AddWithValue("@cat", cat)
            .AddWithValue("@descr", Descr)
            .AddWithValue("@descrMulti", descrMulti)
            .AddWithValue("@spess", Spess)
            .AddWithValue("@rho", Rho)
            .AddWithValue("@lambda", Lambda)
            .AddWithValue("@mu", Mu)
            ' Stored divided by CalToJ, mirroring the scaling applied on load.
            .AddWithValue("@C", C / CalToJ)
        End With
        Try

            Occmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A missing table is created. Any other failure is treated as an old layout and walked
            ' through the column fixes below, each of which ignores its own failure.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn, tabella)
            Else
                Dim Occmd1 As New SQLite.SQLiteCommand("", cnn)
                Try

                    Try
                        ' First attempt renames IDpc to ID. If that fails, a rename specific to
                        ' one product name is tried for tables ending in Mat, then ID is added as
                        ' a new column.
                        Occmd1.CommandText = String.Format("ALTER TABLE {0} RENAME IDpc TO ID", tabella)
                        Occmd1.ExecuteNonQuery()
                    Catch ex1 As Exception
                        If UCase(My.Application.Info.ProductName).Equals("APOLLO") Then
                            If tabella.EndsWith("Mat") Then
                                Try
                                    Occmd1.CommandText = ("ALTER TABLE pannMat RENAME pannelliMat") : Occmd1.ExecuteNonQuery()

                                    Occmd1.CommandText = String.Format("ALTER TABLE {0} RENAME IDfin TO ID", tabella) : Occmd1.ExecuteNonQuery()
                                Catch
                                End Try
                            End If

                        End If

                        Try
                            Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD ID INTEGER DEFAULT 0", tabella)
                            Occmd1.ExecuteNonQuery()
                        Catch

                        End Try
                    End Try
                Catch

                End Try

                ' For one product name and tables ending in Mat, the old nr column becomes IDpar
                ' and a fresh nr is added. GoTo conta skips the generic IDpar and nr additions
                ' below.
                If UCase(My.Application.Info.ProductName).Equals("ECHO") Then
                    If tabella.EndsWith("Mat") Then

                        Try
                            Occmd1.CommandText = String.Format("ALTER TABLE {0} RENAME nr TO IDpar", tabella) : Occmd1.ExecuteNonQuery()
                            Try
                                Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD nr INTEGER DEFAULT 0", tabella) : Occmd1.ExecuteNonQuery()
                            Catch

                            End Try
                            Try
                                Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD IDpar INTEGER DEFAULT 0", tabella) : Occmd1.ExecuteNonQuery()
                            Catch

                            End Try
                        Catch

                        End Try
                        GoTo conta
                    End If
                End If

                Try
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD IDpar INTEGER DEFAULT 0", tabella) : Occmd1.ExecuteNonQuery()
                Catch

                End Try
                Try
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD nr INTEGER DEFAULT 0", tabella) : Occmd1.ExecuteNonQuery()
                Catch
                End Try
' Every layout path ends here, adding the data columns one by one, each ignoring a failure when
' the column already exists.
conta:
                Try
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD descrMulti VARCHAR(255)", tabella) : Occmd1.ExecuteNonQuery()
                Catch

                End Try
                Try
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD rho DOUBLE DEFAULT 0", tabella) : Occmd1.ExecuteNonQuery()
                Catch

                End Try
                Try
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD lambda DOUBLE DEFAULT 0", tabella) : Occmd1.ExecuteNonQuery()

                Catch

                End Try
                Try
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD mu DOUBLE DEFAULT 0", tabella) : Occmd1.ExecuteNonQuery()
                Catch

                End Try

                Try
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD C DOUBLE DEFAULT 0", tabella) : Occmd1.ExecuteNonQuery()
                Catch

                End Try
            End If

            Occmd.ExecuteNonQuery()
        End Try

        ' bUte 1 marks the row as "UTE" only when no azienda is set, so an existing value is kept.
        If String.IsNullOrEmpty(Me.azienda) AndAlso Me.bUte = 1 Then Me.azienda = "UTE"
        If Me.bUte = 1 Then
            Try
                Occmd.Parameters.AddWithValue("@bUte", Me.bUte)
                ' Reuses the @ID, @IDpar, @cat and @nr parameters still attached from the insert.
                ' The catch adds the column and reruns this same command text.
                Occmd.CommandText = String.Format("UPDATE {0} SET bUte=@bUte WHERE ID=@ID AND IDpar=@IDpar AND cat=@cat AND nr=@nr", tabella) : Occmd.ExecuteNonQuery()
            Catch
                Try
                    Dim OC As New SQLite.SQLiteCommand(String.Format("ALTER TABLE {0} ADD bUte BYTE DEFAULT 0", tabella), cnn)
                    OC.ExecuteNonQuery()
                    Occmd.ExecuteNonQuery()
                Catch
                End Try
            End Try
        End If
        If Not String.IsNullOrEmpty(Me.azienda) Then
            Try
                ' The catch reruns Occmd unchanged. This works because CommandText still holds
                ' this UPDATE after the column is added.
                Occmd.CommandText = String.Format("UPDATE {0} SET azienda='{1}' WHERE ID={2} AND IDpar={3} AND cat=@cat AND nr={4}", tabella, ZenvozoUtil.Apo2(Me.azienda), ID, IDpar, nr) : Occmd.ExecuteNonQuery()
            Catch
                Try
                    Dim OC As New SQLite.SQLiteCommand(String.Format("ALTER TABLE {0} ADD azienda VARCHAR(255) DEFAULT 'UTE'", tabella), cnn)
                    OC.ExecuteNonQuery()
                    Occmd.ExecuteNonQuery()
                Catch
                End Try
            End Try
        End If
        ' Width is saved only when positive, so a zero width never adds the b column.
        If Me.mB > 0 Then
            Try
                Occmd.CommandText = String.Format("UPDATE {0} SET b={1} WHERE ID={2} AND IDpar={3} AND cat=@cat AND nr={4}", tabella, ZenvozoUtil.VirgPunto(Me.mB.ToString), ID, IDpar, nr) : Occmd.ExecuteNonQuery()
            Catch ex As Exception
                Dim OC As New SQLite.SQLiteCommand(String.Format("ALTER TABLE {0} ADD b DOUBLE DEFAULT 0", tabella), cnn) : OC.ExecuteNonQuery()
                Occmd.ExecuteNonQuery()
            End Try
        End If
        ' A colour is written only when it differs from the category default. Otherwise the
        ' columns keep their 255 default, which Apri maps back to ZenvozoGraf.Colore(cat), so the
        ' round trip holds.
        If Me.mColore <> ZenvozoGraf.Colore(Me.cat) Then
            Try
                Occmd.CommandText = String.Format("UPDATE {0} SET colR={1}, colG={2}, colB={3} WHERE ID={4} AND IDpar={5} AND cat=@cat AND nr={6}", tabella, Me.mColore.R, Me.mColore.G, Me.mColore.B, ID, IDpar, nr)
                Occmd.ExecuteNonQuery()
            Catch
                Dim Occmd1 As New SQLite.SQLiteCommand("", cnn)
                Try
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD colR INTEGER DEFAULT 255", tabella) : Occmd1.ExecuteNonQuery()
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD colG INTEGER DEFAULT 255", tabella) : Occmd1.ExecuteNonQuery()
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD colB INTEGER DEFAULT 255", tabella) : Occmd1.ExecuteNonQuery()
                    Occmd.ExecuteNonQuery()
                Catch

                End Try
            End Try

        End If
        If Me.cat = "INA" Then

            Try
                Occmd.CommandText = String.Format("UPDATE {0} SET epsEst={1}, epsInt={2} WHERE ID={3} AND IDpar={4} AND nr={5} AND cat=@cat", tabella,
                                                ZenvozoUtil.VirgPunto(mEpsEst.ToString), ZenvozoUtil.VirgPunto(mEpsInt.ToString),
                                                ID, IDpar, nr)
                Occmd.ExecuteNonQuery()
            Catch ex As Exception
                Dim Occmd1 As New SQLite.SQLiteCommand("", cnn)
                Try
                    ' Renaming epsE and epsI is tried first, so old values survive. If that fails,
                    ' new columns with default 0.9 are added, and the UPDATE still held in Occmd
                    ' is rerun.
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} RENAME COLUMN epsE TO epsEst", tabella) : Occmd1.ExecuteNonQuery()

                    Occmd1.CommandText = String.Format("ALTER TABLE {0} RENAME COLUMN epsI TO epsInt", tabella) : Occmd1.ExecuteNonQuery()
                Catch
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD epsEst DOUBLE DEFAULT 0.9", tabella) : Occmd1.ExecuteNonQuery()
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD epsInt DOUBLE DEFAULT 0.9", tabella) : Occmd1.ExecuteNonQuery()
                End Try
                Occmd.ExecuteNonQuery()
            End Try

            Try
                Occmd.CommandText = String.Format("UPDATE {0} SET vent={1}, areaVent={2} WHERE ID={3} AND IDpar={4} AND cat=@cat AND nr={5}", tabella,
                                                  Me.mVent, ZenvozoUtil.VirgPunto(Me.areaVent.ToString), ID, IDpar, nr) : Occmd.ExecuteNonQuery()
            Catch exz As Exception
                Dim Occmd1 As New SQLite.SQLiteCommand("", cnn)
                Try
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD areaVent DOUBLE DEFAULT 0", tabella) : Occmd1.ExecuteNonQuery()
                    Occmd1.CommandText = String.Format("ALTER TABLE {0} ADD vent BYTE DEFAULT 0", tabella) : Occmd1.ExecuteNonQuery()
                    Occmd.ExecuteNonQuery()
                Catch
                    Occmd.ExecuteNonQuery()

                End Try

            End Try
        End If

        ' rigDin is always saved. A failure adds the column and reruns the same UPDATE.
        Try
            Occmd.CommandText = String.Format("UPDATE {0} SET rigDin={1} WHERE ID={2} AND IDpar={3} AND cat=@cat AND nr={4}", tabella, ZenvozoUtil.VirgPunto(Me.RigDin.ToString), ID, IDpar, nr)
            Occmd.ExecuteNonQuery()
        Catch
            Dim occmd1 As New SQLite.SQLiteCommand("", cnn)
            occmd1.CommandText = String.Format("ALTER TABLE {0} ADD rigDin DOUBLE DEFAULT 0", tabella)
            occmd1.ExecuteNonQuery()
            Occmd.ExecuteNonQuery()
        End Try
        ' Same clamp and flag pattern as the OleDb overload, including resetting every row's bDina
        ' to 0 when the column is first added.
        If Me.CarDina.Bdina < 0 Then Me.CarDina.Bdina = 0
        If Me.CarDina.Bdina > 0 Then
            Try
                Occmd.CommandText = String.Format("UPDATE {0} SET bDina={1} WHERE ID={2} AND IDpar={3} AND nr={4} AND cat=@cat", tabella, Me.CarDina.Bdina.ToString, ID, IDpar, nr)
                Occmd.ExecuteNonQuery()
            Catch ex As Exception
                Occmd.CommandText = String.Format("ALTER TABLE {0} ADD bDina BYTE DEFAULT 0", tabella) : Occmd.ExecuteNonQuery()
                Occmd.CommandText = String.Format("UPDATE {0} SET bDina=0", tabella) : Occmd.ExecuteNonQuery()
                Occmd.CommandText = String.Format("UPDATE {0} SET bDina={1} WHERE ID={2} AND IDpar={3} AND nr={4} AND cat=@cat", tabella, Me.CarDina.Bdina.ToString, ID, IDpar, nr) : Occmd.ExecuteNonQuery()
            End Try

            Me.CarDina.Salva(cnn, ID, IDpar, nr)
        End If
        ' Saved only when a declared-unit type is set. The catch adds both columns, zeroes them
        ' table-wide, then writes this row.
        If Me.DatiSost.TipoUnitDich > 0 Then
            Try
                Occmd.CommandText = String.Format("UPDATE {0} SET tipoUnitDich={1}, valUnitDich={2}  WHERE ID={3} AND IDpar={4} AND nr={5} AND cat=@cat", tabella,
                                         Me.DatiSost.TipoUnitDich, ZenvozoUtil.VirgPunto(Me.DatiSost.ValUnitDich.ToString), ID, IDpar, nr)
                Occmd.ExecuteNonQuery()
            Catch ex As Exception
                Occmd.CommandText = String.Format("ALTER TABLE {0} ADD tipoUnitDich BYTE DEFAULT 0", tabella)
                Occmd.ExecuteNonQuery()
                Occmd.CommandText = String.Format("ALTER TABLE {0} ADD valUnitDich DOUBLE DEFAULT 0", tabella)
                Occmd.ExecuteNonQuery()
                Occmd.CommandText = String.Format("UPDATE {0} SET tipoUnitDich=0, valUnitDich=0", tabella)
                Occmd.ExecuteNonQuery()

                Occmd.CommandText = String.Format("UPDATE {0} SET tipoUnitDich={1}, valUnitDich={2}  WHERE ID={3} AND IDpar={4} AND nr={5} AND cat=@cat", tabella,
                    Me.DatiSost.TipoUnitDich, ZenvozoUtil.VirgPunto(Me.DatiSost.ValUnitDich.ToString), ID, IDpar, nr)
                Occmd.ExecuteNonQuery()
            End Try
            Try
                Occmd.CommandText = String.Format("UPDATE {0} SET bAgg={1}  WHERE ID={2} AND IDpar={3} AND nr={4} AND cat=@cat", tabella,
                                        Me.DatiSost.Bagg, ID, IDpar, nr)
                Occmd.ExecuteNonQuery()
            Catch ex As Exception
                Try

                    Occmd.CommandText = String.Format("ALTER TABLE {0} ADD bAgg BOOLEAN DEFAULT 0", tabella)
                    Occmd.ExecuteNonQuery()
                    Occmd.CommandText = String.Format("UPDATE {0} SET bAgg=0", tabella)
                    Occmd.ExecuteNonQuery()
                    Occmd.CommandText = String.Format("UPDATE {0} SET bAgg={1}  WHERE ID={2} AND IDpar={3} AND nr={4} AND cat=@cat", tabella,
                                        Me.DatiSost.Bagg, ID, IDpar, nr)
                    Occmd.ExecuteNonQuery()

                Catch
                End Try

            End Try

            Me.DatiSost.Salva(cnn, ID, IDpar, nr)
        End If
    End Sub
    ''' <summary>
    ''' Saves by cat and description rather than by ID. A match is overwritten under the same ID,
    ''' and otherwise the next free ID is used. bSalva is ByRef, so the caller gets the mode that
    ''' results from the prompt.
    ''' </summary>
    Public Sub Salva(cnn As SQLite.SQLiteConnection, ByVal tabella As String, Optional ByRef bSalva As ZenvozoIO.Salva = ZenvozoIO.Salva.Nessuna)
        Dim Occmd As New SQLite.SQLiteCommand(String.Format("SELECT * FROM {0} WHERE cat=@cat AND descr=@descr", tabella), cnn)
        Occmd.Parameters.AddWithValue("@cat", cat)
        Occmd.Parameters.AddWithValue("@descr", Descr)
        Dim ID As Integer
        Dim reader As SQLite.SQLiteDataReader
        reader = Occmd.ExecuteReader
        If reader.HasRows Then

            ' Sì and No open the overwrite dialog, and its DR result becomes the new mode. A
            ' negative result cancels before anything is deleted.
            If bSalva = ZenvozoIO.Salva.Sì Or bSalva = ZenvozoIO.Salva.No Then
                Dim Fsalva As New FrmSalvaProgToArch
                Fsalva.lblSalva.Text = String.Format("Materiale '{0}' già presente, sovrascrivere?", Me.Descr)
                Fsalva.ShowDialog() : bSalva = Fsalva.DR
                Fsalva.Dispose()
                Fsalva = Nothing
                If bSalva < 0 Then
                    reader.Close()
                    Exit Sub
                End If
            ElseIf bSalva = ZenvozoIO.Salva.Chiedi Then
                ' Chiedi asks once with a yes/no box. No cancels, and Yes changes the mode to Sì
                ' for the caller.
                If MessageBox.Show(String.Format("Materiale '{0}' già presente, sovrascrivere?", Me.Descr), "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    reader.Close()
                    Exit Sub
                Else
                    bSalva = ZenvozoIO.Salva.Sì
                End If
            End If

            ' Only the first matching row's ID is taken. The reader is closed before Occmd is
            ' reused for the delete.
            reader.Read()
            ID = reader("ID")
            reader.Close()
            ' Deletes every row with this cat and ID, whatever its IDpar or nr, before the new row
            ' is written with IDpar 0 and nr 0.
            Occmd.CommandText = String.Format("DELETE FROM {0} WHERE cat=@cat AND ID={1}", tabella, ID) : Occmd.ExecuteNonQuery()

        Else
            reader.Close()
            Occmd.CommandText = String.Format("SELECT MAX(ID) FROM {0}", tabella)
            Try
                ' An empty table makes MAX return NULL. CInt of that throws, and the catch starts
                ' numbering at 1.
                ID = CInt(Occmd.ExecuteScalar) + 1
            Catch
                ID = 1
            End Try

        End If
        Me.Salva(cnn, tabella, ID, 0, 0)
        ' The completion message appears only when the mode after the prompt is not positive.
        If bSalva <= 0 Then
            MessageBox.Show("Salvataggio completato")
        End If
    End Sub

    ''' <summary>
    ''' Creates the table with the core and most optional columns. Columns such as b, the colour
    ''' columns and the declared-unit columns are absent here, so Salva adds them on first use.
    ''' </summary>
    Public Shared Sub CreaTabella(ByVal cnn As OleDb.OleDbConnection, ByVal tabella As String)
        Dim stm = String.Format("CREATE TABLE {0}(
        ID INT DEFAULT 0,
        IDpar INT DEFAULT 0,
        nr INT DEFAULT 0,
        cat VARCHAR(3),
        descr VARCHAR(255), 
        spess DOUBLE DEFAULT 0,
        rho DOUBLE DEFAULT 0,
        lambda DOUBLE DEFAULT 0,
        C DOUBLE DEFAULT 0,
        mu DOUBLE DEFAULT 0,

        azienda VARCHAR(255), 
        bUte BYTE DEFAULT 0,
        bDina BYTE DEFAULT 0,

        epsEst DOUBLE DEFAULT 0.9,
        epsInt DOUBLE DEFAULT 0.9,
        vent BYTE DEFAULT 0,
        areaVent DOUBLE DEFAULT 0,

        rigDin DOUBLE DEFAULT 0)", tabella)
        Dim occmd As New OleDb.OleDbCommand(stm, cnn)
        occmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Same layout as the OleDb version, plus descrMulti. The colour, width and declared-unit
    ''' columns are still left to Salva's add-column fallbacks.
    ''' </summary>
    Public Shared Sub CreaTabella(ByVal cnn As SQLite.SQLiteConnection, ByVal tabella As String)
        'Colonna bUte usata se inserito materiale UTE (Colonna Azienda)
        Dim stm = String.Format("CREATE TABLE {0}(
        ID INT DEFAULT 0,
        IDpar INT DEFAULT 0,
        nr INT DEFAULT 0,
        cat VARCHAR(3),
        descr VARCHAR(255), 
        descrMulti VARCHAR(255), 
        spess DOUBLE DEFAULT 0,
        rho DOUBLE DEFAULT 0,
        lambda DOUBLE DEFAULT 0,
        C DOUBLE DEFAULT 0,
        mu DOUBLE DEFAULT 0,

        azienda VARCHAR(255), 
        bUte BYTE DEFAULT 0,
        bDina TINYINT DEFAULT 0,

        epsEst DOUBLE DEFAULT 0.9,
        epsInt DOUBLE DEFAULT 0.9,
        vent BYTE DEFAULT 0,
        areaVent DOUBLE DEFAULT 0,

        rigDin DOUBLE DEFAULT 0)", tabella)
        Dim OCMD As New SQLite.SQLiteCommand(stm, cnn)
        OCMD.ExecuteNonQuery()
    End Sub


End Class
