''' <summary>
''' Holds a 2×2 matrix of ClsCompl entries, each starting at (0, 0). Clone copies the real and
''' imaginary parts into new entries, so the copy shares no ClsCompl object.
''' </summary>
Public Class ClsMatrCompl
    Public Z11 As New ClsCompl(0, 0)
    Public Z12 As New ClsCompl(0, 0)
    Public Z21 As New ClsCompl(0, 0)
    Public Z22 As New ClsCompl(0, 0)

    Public Function Clone() As ClsMatrCompl

        Dim mm As New ClsMatrCompl
        mm.Z11.Re = Me.Z11.Re
        mm.Z11.Im = Me.Z11.Im
        mm.Z12.Re = Me.Z12.Re
        mm.Z12.Im = Me.Z12.Im
        mm.Z21.Re = Me.Z21.Re
        mm.Z21.Im = Me.Z21.Im
        mm.Z22.Re = Me.Z22.Re
        mm.Z22.Im = Me.Z22.Im
        Clone = mm

    End Function

End Class
