''' <summary>
''' Works out a daily hot-water volume Vw and its heat need QwDay from a use category (DestUso,
''' SubDest), floor areas, an apartment count and a recovery fraction Cr. Every setter stores its
''' value and recomputes at once. Eps, NdRec, NdNrec and Nv go through CalcRecDocce, which rebuilds
''' Cr and then calls CalcQwDay. The other inputs call CalcQwDay directly, and the Vw setter
''' recomputes only QwDay. So the last setter called wins, and in Clone the final .Vw assignment
''' overrides the volume computed from the earlier assignments.
''' </summary>
Public Class ClsFabbAcs
    Private mThetaEr As Double
    Private mDestUso As Byte
    Private mNrApp As Byte
    Private mArea As Double
    Private mAreaUI As Double
    Private mSubDest As Byte
    Private mBcalcNu As Byte
    Private mNu As Double
    Private mA, mB As Double
    Private mVw As Double
    Private mQwDay As Double
    Private mCr As Double
    Private mEps As Double = 0.3
    Private mNdRec As Integer
    Private mNdNrec As Integer
    Private mNv As Integer

    Function Clone() As ClsFabbAcs
        Return New ClsFabbAcs With {.DestUso = mDestUso, .SubDest = mSubDest, .NrApp = mNrApp, .Nu = mNu, 
                                    .Area = mArea, .BcalcNu = mBcalcNu, .AreaUI = mAreaUI,
                                    .Eps = mEps, .NdRec = mNdRec, .NdNrec = mNdNrec, .Nv = mNv, .Vw = mVw}
    End Function
    Public Property Eps As Double
        Get
            Return mEps
        End Get
        Set(value As Double)
            mEps = value
            CalcRecDocce()
        End Set
    End Property
    Public Property NdRec As Integer
        Get
            Return mNdRec
        End Get
        Set(value As Integer)
            mNdRec = value
            CalcRecDocce()
        End Set
    End Property
    Public Property NdNrec As Integer
        Get
            Return mNdNrec
        End Get
        Set(value As Integer)
            mNdNrec = value
            CalcRecDocce()
        End Set
    End Property
    Public Property Nv As Integer
        Get
            Return mNv
        End Get
        Set(value As Integer)
            mNv = value
            CalcRecDocce()
        End Set
    End Property
    Public ReadOnly Property Cr As Double
        Get
            Return mCr
        End Get
    End Property
    Public ReadOnly Property ThetaEr As Double
        Get
            Return mThetaEr
        End Get
    End Property
    ''' <summary>
    ''' Vw = A*Nu + B, with B reset to 0 so only categories 1 and 2 add a constant. The first
    ''' matching Case wins, so AreaUI 35 takes the 0 To 35 branch and 50 takes 35 To 50. Example:
    ''' AreaUI 80 gives 1.067*80 + 36.67 = 122.03.
    ''' </summary>
    Private Sub CalcQwDay()
        mB = 0
        Select Case mDestUso
            Case 1, 2
                ' Uses 1 apartment when the count is 0, so the multiplication at the end never
                ' zeroes the volume.
                If mNrApp = 0 Then mNrApp = 1
                Select Case mAreaUI
                    Case 0 To 35
                        mA = 0
                        mB = 50
                    Case 35 To 50
                        mA = 2.667
                        mB = -43.33
                    Case 50 To 199
                        mA = 1.067
                        mB = 36.67
                    Case Else
                        mA = 0
                        mB = 250
                End Select
                mNu = mAreaUI
            Case 3
                ' A SubDest not listed leaves mA at its previous value, and Nu keeps whatever was
                ' last set.
                Select Case mSubDest
                    Case 1
                        mA = 40
                    Case 2
                        mA = 60
                    Case 3
                        mA = 80
                    Case 11
                        mA = 90
                    Case 12
                        mA = 110
                    Case 13
                        mA = 130
                End Select
            Case 4
                mA = 0.2
                mNu = mArea
            Case 5
                Select Case mSubDest
                    Case 1
                        mA = 80
                    Case 2
                        mA = 15
                End Select
            Case 10
                mA = 25
                If mBcalcNu = 1 Then mNu = 0.9 * mArea
            Case 11
                mA = 65
                If mBcalcNu = 1 Then mNu = 1.2 * mArea
            Case 13
                Select Case mSubDest
                    Case 1
                        mA = 0
                    Case 2
                        mA = 0.2
                        mNu = mArea
                    Case 3
                        mA = 200
                End Select
            Case 14, 15, 16
                mA = 50
            Case 17
                Select Case mSubDest
                    Case 1
                        mA = 0.2
                    Case 2
                        mA = 8
                End Select
            Case 18
                mA = 10
            Case Else
                mA = 0
        End Select
        mVw = mA * mNu + mB
        ' For categories below 3 (including 0, which yields 0), a per-unit volume is scaled to the
        ' whole building. It is multiplied by NrApp when the unit area is smaller than Area,
        ' otherwise by Area/AreaUI, guarded against division by zero.
        If mDestUso < 3 Then
            If mAreaUI < mArea Then
                mVw *= mNrApp
            ElseIf mAreaUI > 0 Then
                mVw *= mArea / mAreaUI
            End If
        End If
        ' 4184 is water's specific heat in J/(kg·K). Dividing by 3600 gives watt-hours when Vw is
        ' a mass in kilograms, and (1 - Cr) removes the recovered share.
        mQwDay = 4184 * mVw * (mThetaEr - Prog.Clima.Tme) * (1 - mCr) / 3600
    End Sub
    ''' <summary>
    ''' Phi weights NdRec by 0.4. Example: NdRec 2, NdNrec 0, Nv 1, Eps 0.3 gives Phi = 0.8/1.8 =
    ''' 0.444 and Cr = 0.3*0.85*0.444 ≈ 0.113.
    ''' </summary>
    Private Sub CalcRecDocce()
        Const mDelta As Double = 0.85
        Dim n0 As Double = (mNdRec + NdNrec + mNv)
        Dim mPhi As Double
        ' All three counts zero would make the denominator zero, so Phi is forced to 0.
        If n0 = 0 Then
            mPhi = 0
        Else
            mPhi = 0.4 * mNdRec / (0.4 * (mNdRec + NdNrec) + mNv)
        End If
        mCr = mEps * mDelta * mPhi
        CalcQwDay()
    End Sub

    Public Property DestUso As Byte
        Get
            Return mDestUso
        End Get
        Set(value As Byte)
            mDestUso = value
            CalcQwDay()
        End Set
    End Property
    Public Property SubDest As Byte
        Get
            Return mSubDest
        End Get
        Set(value As Byte)
            mSubDest = value
            CalcQwDay()
        End Set
    End Property
    Public Property BcalcNu As Byte
        Get
            Return mBcalcNu
        End Get
        Set(value As Byte)
            mBcalcNu = value
            CalcQwDay()
        End Set
    End Property
    Public Property Nu As Double
        Get
            Return mNu
        End Get
        Set(value As Double)
            mNu = value
            CalcQwDay()
        End Set
    End Property
    Public Property NrApp As Byte
        Get
            Return mNrApp
        End Get
        Set(value As Byte)
            mNrApp = value
            ' A single apartment makes AreaUI at least Area. A larger count splits Area evenly,
            ' for example 300/4 = 75. A count of 0 leaves AreaUI unchanged.
            If mNrApp = 1 Then
                If mAreaUI < mArea Then mAreaUI = mArea
            Else
                If mNrApp > 0 Then
                    mAreaUI = mArea / mNrApp
                End If
            End If
            CalcQwDay()
        End Set
    End Property
    Public Property Area As Double
        Get
            Return mArea
        End Get
        Set(value As Double)
            mArea = value
            CalcQwDay()
        End Set
    End Property
    Public Property AreaUI As Double
        Get
            Return mAreaUI
        End Get
        Set(value As Double)
            mAreaUI = value
            CalcQwDay()
        End Set
    End Property
    Public Property Vw As Double
        Get
            Return mVw
        End Get
        Set(value As Double)
            ' Overrides the computed volume. Any later call to CalcQwDay replaces it again.
            mVw = value
            mQwDay = 4184 * mVw * (mThetaEr - Prog.Clima.Tme) * (1 - mCr) / 3600
        End Set
    End Property
    Public ReadOnly Property QwDay As Double
        Get
            Return mQwDay
        End Get
    End Property
    ''' <summary>
    ''' Fixes ThetaEr at 40, which has no setter. QwDay stays 0 until the first setter runs.
    ''' </summary>
    Sub New()
        mThetaEr = 40
        mNrApp = 1
    End Sub
End Class
