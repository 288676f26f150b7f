' Computes monthly solar irradiation on a surface with tilt Beta and orientation Gamma, using the
' climate in Prog.Clima. The angles are stored in radians and exposed in degrees. Setting either
' angle reruns CalcIrr, which refills the arrays for months 1 to 12 and their totals. Index 0 of
' each array stays unused.
Imports System.Math
Imports System.Double
Imports torvemex.base.ZenvozoUtil


Public Class ClsSupIncl

    Protected mBeta As Double
    Protected mGamma As Double
    Public Overridable Property Beta As Double
        Get
            ' Converts to degrees, so an mBeta of PI / 2 reads as 90.
            Beta = mBeta * 180 / PI
        End Get
        Set(ByVal Value As Double)
            mBeta = Value * PI / 180
            ' The recalculation uses the current mGamma, which is 0 until Gamma is set.
            CalcIrr()
        End Set
    End Property

    Public Overridable Property Gamma As Double
        Get
            Gamma = mGamma * 180 / PI
        End Get
        Set(ByVal Value As Double)
            mGamma = Value * PI / 180
            CalcIrr()
        End Set
    End Property

    Private mH(12) As Double    'irradiazione mensile media al giorno J/m2/gg       
    Private mIm(12) As Double     'irradiazione mensile media  W/m2
    Private mItot As Double
    Private mIriscTot As Double
    Private mQtot As Double

    Protected mQ(12) As Double    'irradiazione mensile media al mese J/m2/M
    Default Public ReadOnly Property Q(Index As Integer) As Double
        Get
            Q = mQ(Index)
        End Get
    End Property
    Public ReadOnly Property Qtot As Double
        Get
            Qtot = mQtot
        End Get
    End Property

    Public ReadOnly Property Im(Index As Integer) As Double
        Get
            Im = mIm(Index)
        End Get
    End Property

    Public ReadOnly Property Itot As Double
        Get
            Itot = mItot
        End Get
    End Property

    Public ReadOnly Property IriscTot As Double
        Get
            IriscTot = mIriscTot
        End Get
    End Property
    Protected Sub CalcIrr()
        mH = Prog.Clima.IrradiazioneGiorno(mBeta, mGamma)
        mItot = 0
        mIriscTot = 0
        mQtot = 0
        For i = 1 To 12
            ' Divides the daily value by 24 hours, so an mH of 2.4E6 gives 1E5.
            mIm(i) = mH(i) / 24
            mItot += mIm(i)
            ' Each month is weighted by Prog.Clima.Risc(i), so a month whose Risc is 0 adds
            ' nothing.
            mIriscTot += mIm(i) * Prog.Clima.Risc(i)
            ' Multiplies the daily value by the days in the month, so a 31-day month gives 31 ×
            ' mH(i).
            mQ(i) = mH(i) * GiorniMese(i)
            mQtot += mQ(i)
        Next
    End Sub


End Class
