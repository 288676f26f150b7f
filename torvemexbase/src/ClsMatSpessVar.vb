''' <summary>
''' Models a material layer, derived from ClsMateriale, whose thickness varies between SpessMin and
''' SpessMax. Setting either bound sets the inherited mSpess to their mean; SpessMax also calls
''' ModSpess. Setting a bound or Lambda reruns CalcRes, with A = SpessMin/λ and B =
''' (SpessMax−SpessMin)/λ. The resistance becomes B/ln(1+B/A), or A when B is 0, and LambdaEq
''' becomes mSpess divided by that resistance. Example: λ 1, 0.1 to 0.3 m gives 0.2/ln 3 ≈ 0.182 and
''' LambdaEq ≈ 1.10. A zero λ or A sets the resistance to 0 and leaves LambdaEq unchanged.
''' </summary>
Public Class ClsMatSpessVar
    Inherits ClsMateriale

    Private mSpessMin As Double, mSpessMax As Double, mResSpessVar As Double, mLambdaEq As Double


    ''' <summary>
    '''  Calcola la resistenza equivalente a spessore variabile
    ''' </summary>
    Private Sub CalcRes()

        If mLambda = 0 Then
            mResSpessVar = 0
            Exit Sub
        End If


        Dim A = mSpessMin / mLambda
        Dim B = (mSpessMax - mSpessMin) / mLambda
        If A = 0 Then
            mResSpessVar = 0
            Exit Sub
        End If

        Dim dRE As Double
        If B = 0 Then
            dRE = 1 / A
        Else
            dRE = (Math.Log(1 + B / A)) / B
        End If

        mResSpessVar = 1 / dRE


        mLambdaEq = mSpess / mResSpessVar


    End Sub

    Sub New()

    End Sub

    ReadOnly Property LambdaEq As Double
        Get
            Return mLambdaEq
        End Get
    End Property
    ReadOnly Property ResSpessVar As Double
        Get
            Return mResSpessVar
        End Get
    End Property
    Property SpessMin As Double
        Get
            Return mSpessMin
        End Get
        Set(value As Double)
            mSpessMin = value
            mSpess = (mSpessMin + mSpessMax) / 2
            Call CalcRes()
        End Set

    End Property
    Property SpessMax As Double
        Get
            Return mSpessMax
        End Get
        Set(value As Double)
            mSpessMax = value
            mSpess = (mSpessMin + mSpessMax) / 2
            ModSpess()

            Call CalcRes()
        End Set

    End Property

    Public Overrides Property Lambda As Double
        Get
            Return MyBase.Lambda
        End Get
        Set(value As Double)
            MyBase.Lambda = value
            Call CalcRes()
        End Set
    End Property

End Class
