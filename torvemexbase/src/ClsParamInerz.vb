''' <summary>
''' Computes periodic thermal parameters of a layer list into the plain fields, or into the Est
''' fields when bEst is 1. The Est case also uses MatrEst for layers of category INA or LZR. CalcF
''' starts from a −Rsi matrix, folds in each layer from last to first, and then folds in a −Rse
''' matrix through ZenvozoUtil.ProdMat. From the result: Yie = 1/|Z12|, Fa = Yie/U, Yii and Yee are
''' |Z11| and |Z22| divided by |Z12|, and Chi = 86.4·|Z−1|/(2π·|Z12|). Phi converts Z12's angle to
''' hours through 3·atan/atan(1), adding 12 if Re&gt;0 or 24 if Re&lt;0 and Im&gt;0. If U or |Z12|
''' is 0, the selected set is zeroed.
''' </summary>
Public Class ClsParamInerz
    Protected mFa, mPhi, mYie As Double
    Protected mFaEst, mPhiEst, mYieEst As Double
    Protected mChiInt As Double
    Protected mChiEst As Double
    Protected mChiIntEst As Double
    Protected mChiEstEst As Double
    Protected mYii, mYiiEst As Double
    Protected mYee, mYeeEst As Double

    Sub CalcF(ByRef mat As List(Of ClsMateriale), U As Double, Rsi As Double, Rse As Double, bEst As Byte)

        'matrice parete
        Dim mPar As New ClsMatrCompl

        'matrice temporanea
        Dim mTemp As New ClsMatrCompl
        Dim mCC As New ClsCompl(0, 0)

        Dim Mat0 As ClsMateriale

        If U = 0 Then
            If bEst = 1 Then
                mYieEst = 0
                mYiiEst = 0
                mYeeEst = 0
                mFaEst = 0
                mPhiEst = 0
                mChiEstEst = 0
                mChiIntEst = 0
            Else
                mYie = 0
                mYii = 0
                mYee = 0
                mFa = 0
                mPhi = 0
                mChiEst = 0
                mChiInt = 0
            End If
            Exit Sub
        End If

        'inizializzazione
        mTemp.Z11.Re = 1
        mTemp.Z11.Im = 0

        mTemp.Z12.Re = -Rsi
        mTemp.Z12.Im = 0

        mTemp.Z21.Re = 0
        mTemp.Z21.Im = 0

        mTemp.Z22.Re = 1
        mTemp.Z22.Im = 0

        'loop inverso sui materiali
        For i = mat.Count To 1 Step -1
            Mat0 = mat(i - 1)

            If bEst = 1 And (Mat0.cat = "INA" Or Mat0.cat = "LZR") Then
                mPar = Mat0.MatrEst.Clone
            Else
                mPar = Mat0.Matr.Clone
            End If

            mTemp = ZenvozoUtil.ProdMat(mPar, mTemp)
        Next


        mPar.Z11.Re = 1
        mPar.Z11.Im = 0

        mPar.Z12.Re = -Rse
        mPar.Z12.Im = 0

        mPar.Z21.Re = 0
        mPar.Z21.Im = 0

        mPar.Z22.Re = 1
        mPar.Z22.Im = 0

        mTemp = ZenvozoUtil.ProdMat(mPar, mTemp)


        If bEst = 1 Then

            If mTemp.Z12.Modulo() = 0 Then
                mYiiEst = 0
                mYeeEst = 0
                mChiIntEst = 0
                mChiEstEst = 0
                mYieEst = 0
                mFaEst = 0
                mPhiEst = 0
                Exit Sub
            End If


            mYiiEst = mTemp.Z11.Modulo() / mTemp.Z12.Modulo()
            mYeeEst = mTemp.Z22.Modulo() / mTemp.Z12.Modulo()

            mCC.Re = mTemp.Z11.Re - 1
            mCC.Im = mTemp.Z11.Im
            mChiIntEst = (86.4 * mCC.Modulo() / mTemp.Z12.Modulo()) / (2 * Math.PI)

            mCC.Re = mTemp.Z22.Re - 1
            mCC.Im = mTemp.Z22.Im
            mChiEstEst = (86.4 * mCC.Modulo() / mTemp.Z12.Modulo()) / (2 * Math.PI)

            mYieEst = 1 / mTemp.Z12.Modulo()
            mFaEst = 1 / (mTemp.Z12.Modulo() * U)
            mPhiEst = 3 * Math.Atan(mTemp.Z12.Im / mTemp.Z12.Re) / Math.Atan(1)

            If mTemp.Z12.Re > 0 Then
                mPhiEst = 12 + mPhiEst
            End If

            If mTemp.Z12.Re < 0 And mTemp.Z12.Im > 0 Then
                mPhiEst = 24 + mPhiEst
            End If
        Else
            If mTemp.Z12.Modulo() = 0 Then
                mYii = 0
                mYee = 0
                mChiInt = 0
                mChiEst = 0
                mYie = 0
                mFa = 0
                mPhi = 0
                Exit Sub
            End If


            mYii = mTemp.Z11.Modulo() / mTemp.Z12.Modulo()
            mYee = mTemp.Z22.Modulo() / mTemp.Z12.Modulo()

            mCC.Re = mTemp.Z11.Re - 1
            mCC.Im = mTemp.Z11.Im
            mChiInt = (86.4 * mCC.Modulo() / mTemp.Z12.Modulo()) / (2 * Math.PI)

            mCC.Re = mTemp.Z22.Re - 1
            mCC.Im = mTemp.Z22.Im
            mChiEst = (86.4 * mCC.Modulo() / mTemp.Z12.Modulo()) / (2 * Math.PI)

            mYie = 1 / mTemp.Z12.Modulo()
            mFa = 1 / (mTemp.Z12.Modulo() * U)
            mPhi = 3 * Math.Atan(mTemp.Z12.Im / mTemp.Z12.Re) / Math.Atan(1)

            If mTemp.Z12.Re > 0 Then
                mPhi = 12 + mPhi
            End If

            If mTemp.Z12.Re < 0 And mTemp.Z12.Im > 0 Then
                mPhi = 24 + mPhi
            End If
        End If



    End Sub

    Private Sub ScriviMat(M As ClsMatrCompl)

    End Sub

    ReadOnly Property Fa As Double
        Get
            Return mFa
        End Get

    End Property

    ReadOnly Property Phi As Double
        Get
            Return mPhi
        End Get

    End Property
    ReadOnly Property Yie As Double
        Get
            Return mYie
        End Get

    End Property

    ReadOnly Property FaEst As Double
        Get
            Return mFaEst
        End Get

    End Property

    ReadOnly Property PhiEst As Double
        Get
            Return mPhiEst
        End Get

    End Property
    ReadOnly Property YieEst As Double
        Get
            Return mYieEst
        End Get

    End Property
    ReadOnly Property ChiInt As Double
        Get
            Return mChiInt
        End Get
    End Property
    ReadOnly Property ChiEst As Double
        Get
            Return mChiEst
        End Get
    End Property
    ReadOnly Property ChiIntEst As Double
        Get
            Return mChiIntEst
        End Get
    End Property
    ReadOnly Property ChiEstEst As Double
        Get
            Return mChiEstEst
        End Get
    End Property
    ReadOnly Property Yii As Double
        Get
            Return mYii
        End Get
    End Property
    ReadOnly Property YiiEst As Double
        Get
            Return mYiiEst
        End Get
    End Property
    ReadOnly Property Yee As Double
        Get
            Return mYee
        End Get
    End Property
    ReadOnly Property YeeEst As Double
        Get
            Return mYeeEst
        End Get
    End Property
End Class
