Imports torvemex.base
Partial Public Class ClsProgLeto
    Inherits ClsProg

    ''' <summary>
    ''' Makes Clima hourly (ClsClimaOra) when bOra, monthly (ClsClima) otherwise, as CreaClima
    ''' builds it; a climate of that kind is kept. The climate's own event passes its kind, so it
    ''' keeps the climate it is raised from.
    ''' </summary>
    Public Sub ApriClima(ByVal bOra As Boolean)
        If (TypeOf Clima Is ClsClimaOra) <> bOra Then Clima = CreaClima(bOra)
    End Sub

    ''' <summary>
    ''' Limit of H'T from the shape factor sv, or from the glazed ratio supV where the rule reads
    ''' that (TipoInterv 2 with AnnoLim 3).
    ''' </summary>
    Public Overloads Function H1Tlim(ByVal sv As Double, ByVal supV As Double) As Double
        Return H1Tlim(If(TipoInterv Mod 10 = 2 AndAlso AnnoLim = 3, supV, sv))
    End Function
End Class
