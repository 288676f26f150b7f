Imports System.Data.SQLite

''' <summary>
''' Specialises the base window so that its nine shading elements are ClsOmbraOra objects. They are
''' created in the constructor and take on the new width or height whenever Lw or Hw changes. The
''' glazing, panel and joint routines act only on types below 9. For types 5 and up, the second
''' height Hg2 goes to the glazed or the opaque part according to BOpa. Apri fills the fields from a
''' data reader row.
''' </summary>
Public Class ClsFinestraOra
    Inherits ClsFinestra

#Region "Properties"


    Public Overloads Property Ombre As ClsOmbraOra()
        Get
            Return MyBase.Ombre
        End Get
        Set
            MyBase.Ombre = Value
        End Set
    End Property
#End Region
    Sub New()
        MyBase.New
        ' Builds exactly nine elements, indexed 0 to 8, because the Lw and Hw setters loop over
        ' that fixed range.
        MyBase.Ombre = (From j In Enumerable.Range(0, 9) Select New ClsOmbraOra(j, 1)).ToArray
    End Sub
    Protected Overrides Function CreaCopia() As ClsInvolucro
        Return CType(MyBase.CreaCopia, ClsFinestraOra)
    End Function
    Public Overloads Function Clone() As ClsFinestraOra
        Return CreaCopia()
    End Function
    Public ReadOnly Property TipoDescr As String
        Get
            ' An opaque closure overrides the type, so types 1–4 read as window and 5–8 as French
            ' window only when transparent.
            If BOpa = TipoBOpa.Opaca Then
                Return "Chiusura opaca"
            Else
                Select Case Tipo
                    Case 1 To 4
                        Return "Finestra"
                    Case 5 To 8
                        Return "Porta-finestra"
                    Case Else
                        Return "Serramento"
                End Select
            End If
        End Get
    End Property
    Public Overrides Property Lw As Double
        Get
            Return mLw
        End Get
        Set(ByVal value As Double)
            ' Propagates only on an actual change, so assigning the same value leaves shadings and
            ' Area untouched.
            If Not mLw = value Then
                mLw = value
                For i As Integer = 0 To 8
                    Ombre(i).Lw = Lw
                Next
                Area = 0
            End If
        End Set
    End Property
    Public Overrides Property Hw As Double
        Get
            Return mHw
        End Get
        Set(ByVal value As Double)
            If Not mHw = value Then
                mHw = value
                For i As Integer = 0 To 8
                    Ombre(i).Hw = Hw
                Next
                Area = 0
            End If
        End Set
    End Property
    Public Overrides Sub TraspArea()
        ' Example: Tipo 6, transparent, Lg 0.8, Hg 1.2, Hg2 0.9, NrAnte 2 gives 0.8 × 2.1 × 2 =
        ' 3.36.
        If Tipo < 9 Then Trasp.Area = Lg * (Hg + If(BOpa = TipoBOpa.Trasparente AndAlso 5 <= Tipo, Hg2, 0)) * NrAnte
    End Sub
    Public Overrides Sub PannArea()
        If Tipo < 9 Then Pann.Area = Lg * (Hg + If(BOpa = TipoBOpa.Opaca AndAlso 5 <= Tipo, Hg2, 0)) * NrAnte
    End Sub
    Public Overrides Sub GiuntoTraspLunghTot()

        If Tipo < 9 Then
            ' Types below 5 that are opaque get no assignment; Tipo 5 transparent with Lg 0.8, Hg
            ' 1.2, Hg2 0.9, NrAnte 1 gives 7.4.
            If Tipo < 5 AndAlso BOpa = TipoBOpa.Trasparente Then
                GiuntoTrasp.L = 2 * (Lg + Hg) * NrAnte
            ElseIf 5 <= Tipo Then
                GiuntoTrasp.L = If(BOpa = TipoBOpa.Trasparente, 2 * (2 * Lg + Hg + Hg2) * NrAnte, 2 * (Lg + Hg) * NrAnte)
            End If
        End If
    End Sub
    Public Overrides Sub Apri(ByVal DR As IDataReader)
        Descr = DR("descr").ToString
        ' A failed read or conversion skips the remaining fields in this block, yet area and U are
        ' still read.
        Try
            Tipo = CByte(DR("tipo"))

            Lw = CDbl(DR("Lw"))
            Hw = CDbl(DR("Hw"))

            Lg = CDbl(DR("Lg"))

            Hg = CDbl(DR("Hg"))
            Hg2 = CDbl(DR("Hg2"))

            BOpa = CByte(DR("opa"))

        Catch
        End Try
        Area = CDbl(DR("area"))
        U = CDbl(DR("U"))
    End Sub
End Class
