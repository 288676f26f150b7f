''' <summary>
''' Extends the thermal wall with a length that is carried into full copies; it also offers a copy
''' that keeps only the layer thicknesses, and a length recomputed from those thicknesses.
''' </summary>
Public Class ClsPareteIris
    Inherits ClsPareteTermica
    Protected mLungh As Double = 1.0

    Protected Overrides Function CreaCopia() As ClsInvolucro
        Dim o As ClsPareteIris = MyBase.CreaCopia
        o.Lungh = mLungh
        Return o
    End Function

    Public Function Clone() As ClsPareteIris
        Return CreaCopia()
    End Function
    Public Function CloneSpess() As ClsPareteIris

        ' The copy has zero length, and each layer gets only its thickness.
        Dim o As New ClsPareteIris With {
            .Lungh = 0,
            .Orient = mOrient
        }
        For Each Mt As ClsMateriale In materiali
            o.materiali.Add(New ClsMateriale With {.Spess = Mt.Spess})
        Next
        Return o
    End Function
    Public Property Lungh As Double
        Get
            Lungh = mLungh
        End Get
        Set(value As Double)
            mLungh = value
        End Set
    End Property

    Public Sub CalcLungh()
        ' Only a positive length is reset to 1, raised to three times the thickness; for example,
        ' 0.5 total gives 1.5.
        If mLungh > 0 Then
            mLungh = 1
            If mLungh < 3 * SpessMat() Then mLungh = 3 * SpessMat()
        End If
    End Sub
    Public Function SpessMat(Optional bterr As Byte = 0) As Double
        ' Sums the thicknesses of layers with positive Lambda; "TRN" layers count only when bterr
        ' is 1.
        Return materiali.Where(Function(mt As ClsMateriale) mt.Lambda > 0 AndAlso (bterr = 1 OrElse mt.cat <> "TRN")).Sum(Function(mt As ClsMateriale) mt.Spess)
    End Function

End Class
