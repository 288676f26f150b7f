' Complex number stored as real and imaginary parts. Each operation returns a new object and
' leaves the receiver unchanged. CotgH and ACotgH build the hyperbolic cotangent and its inverse
' from Espon, Opposto and Logar together with the Somma, Div and Prod helpers.
Imports System.Math
Public Class ClsCompl
    Public Re As Double, Im As Double
    Sub New(ByVal x As Double, ByVal y As Double)
        Re = x
        Im = y
    End Sub
    Function Clone() As ClsCompl
        Dim k As New ClsCompl(0, 0)
        k.Re = Re
        k.Im = Im
        Return k
    End Function
    Function Opposto() As ClsCompl
        Dim a As New ClsCompl(0, 0)
        a.Re = -Re
        a.Im = -Im
        Return a
    End Function
    Function Modulo() As Double
        Return Sqrt(Re * Re + Im * Im)
    End Function
    ''' <summary>
    ''' Angle from Atan(Im/Re), in the range −π/2 to π/2. When Re is zero, it returns π/2 whatever
    ''' the sign of Im.
    ''' </summary>
    Function Argom() As Double
        Dim an As Double
        If Re = 0 Then
            an = PI / 2
        Else
            an = Atan(Im / Re)
        End If
        Return an
    End Function
    Function Espon() As ClsCompl
        Dim ris As New ClsCompl(0, 0)
        ris.Re = Exp(Re) * Cos(Im)
        ris.Im = Exp(Re) * Sin(Im)
        Return ris
    End Function
    Function Logar() As ClsCompl
        Dim ris As New ClsCompl(0, 0)
        ris.Re = Log(Modulo())
        ris.Im = Argom()
        Return ris
    End Function
    Function CotgH() As ClsCompl
        ' (e^z + e^−z) / (e^z − e^−z).
        Return DivCompl(SommaCompl(Espon, Opposto.Espon), SommaCompl(Espon, Opposto.Espon.Opposto))
    End Function
    Function ACotgH() As ClsCompl
        Dim ris As New ClsCompl(0, 0)
        Dim un As New ClsCompl(1, 0)
        ' ½·ln((z+1)/(z−1)), with the logarithm's angle taken from Argom.
        ris = DivCompl(SommaCompl(Me, un), SommaCompl(Me, un.Opposto)).Logar
        ris = ProdCompl(New ClsCompl(0.5, 0), ris)
        Return ris
    End Function
End Class
