''' <summary>
''' Lets the user link pipes of other air circuits to one target pipe, given by IDcirc and IDtubo,
''' in heating system IDimp. Carica fills grdTubi with the pipes of the target circuit and of every
''' circuit in the tiers before it, keeping only pipes whose Bestraz equals bEstraz. Each row keeps
''' the global circuit number in cell 0's Tag and the 1-based pipe index in cell 2's Tag.
''' BtnOK_Click uses those tags to find each pipe again and set or clear its link. The public fields
''' must be set before the form loads.
''' </summary>
Public Class FrmAssocTubiAria
    Public IDcirc As Integer
    Public IDtubo As Integer
    Public IDimp As Integer
    Public bEstraz As Byte
    Private risc As ClsImpianto

    Private Sub FrmAssocTubiAria_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Runs once when the form loads, so the grid is built from the saved links. IDimp is 1-based.
        risc = Prog.edif.impRisc(IDimp - 1)
        Carica()
    End Sub
    Private Sub Carica()
        Dim circ As ClsCircuito
        circ = modLeto.SelCircTheta(IDcirc, IDimp)
        grdTubi.Rows.Clear()

        ' Circuits are numbered globally: zones first, then common circuits, then one primary,
        ' then generation. With 3 zones and 2 common circuits, IDcirc 4–5 is common, 6 is primary
        ' and 7 or more is generation.
        If IDcirc <= Prog.edif.zoneH.Count Then
            CaricaCirc(circ, 1, IDcirc, IDtubo)
        ElseIf IDcirc <= Prog.edif.zoneH.Count + risc.distrComune.circAria.Count Then
            CaricaDistr(1)
            CaricaCirc(circ, 2, IDcirc, IDtubo)
        ElseIf IDcirc = Prog.edif.zoneH.Count + risc.distrComune.circAria.Count + 1 Then
            CaricaDistr(1)
            CaricaDistr(2)
            CaricaCirc(circ, 3, IDcirc, IDtubo)
        Else
            CaricaDistr(1)
            CaricaDistr(2)
            ' The primary circuit is numbered IDcirc - 1 because generation directly follows it.
            ' IDtu 0 hides none of its pipes.
            CaricaCirc(risc.distrPrim.circAria(0), 3, IDcirc - 1, 0)
            CaricaCirc(circ, 4, IDcirc, IDtubo)
        End If
    End Sub

    Private Sub CaricaCirc(ByRef circ As ClsCircuito, tipoDistr As Integer, IDci As Integer, IDtu As Integer)
        Dim i As Integer
        i = 0
        For Each tb As ClsTubo In circ.tubazioni
            i += 1
            ' Pipe positions start at 1, so IDtu = 0 keeps every pipe. A nonzero IDtu hides only
            ' the target pipe itself.
            If i <> IDtu And tb.Bestraz = bEstraz Then
                With grdTubi
                    .Rows.Add()
                    Select Case tipoDistr
                        Case 1
                            .Rows(.Rows.Count - 1).Cells(0).Value = "Circuito utenza zona " & Prog.edif.zoneH(IDci - 1).Descr
                        Case 2
                            .Rows(.Rows.Count - 1).Cells(0).Value = "Circuito comune " & circ.descr
                        Case 3
                            .Rows(.Rows.Count - 1).Cells(0).Value = "Circuito primario"
                        Case 4
                            .Rows(.Rows.Count - 1).Cells(0).Value = "Circuito di generazione"
                    End Select
                    .Rows(.Rows.Count - 1).Cells(0).Tag = IDci
                    ' The box starts ticked when this pipe is already linked to the target.
                    If tb.IDcircTheta = IDcirc And tb.IDtuboTheta = IDtubo Then
                        DirectCast(.Rows(.Rows.Count - 1).Cells(1), DataGridViewCheckBoxCell).Value = True
                    Else
                        DirectCast(.Rows(.Rows.Count - 1).Cells(1), DataGridViewCheckBoxCell).Value = False
                    End If

                    .Rows(.Rows.Count - 1).Cells(2).Value = circ.tubazioni(i - 1).descr
                    ' The 1-based position is what BtnOK_Click turns back into an index with k -
                    ' 1.
                    .Rows(.Rows.Count - 1).Cells(2).Tag = i
                End With
            End If
        Next
    End Sub
    Private Sub CaricaDistr(tipoDistr As Integer)
        Dim distr As ClsDistribuzione
        Dim j As Integer
        Select Case tipoDistr
            Case 1
                distr = risc.distrUtenza
                j = 0
            Case 2
                distr = risc.distrComune
                ' Starting j at the zone count makes the common circuits' numbers follow the
                ' zones' numbers.
                j = Prog.edif.zoneH.Count
            Case Else
                distr = risc.distrUtenza
                j = 0
        End Select

        For Each circ As ClsCircuito In distr.circAria
            j += 1
            CaricaCirc(circ, tipoDistr, j, 0)
        Next
    End Sub

    Public Sub New()

        InitializeComponent()
        Prog.ColForm(Me)
    End Sub

    ''' <summary>
    ''' Nothing is written until OK, so closing here discards the ticks.
    ''' </summary>
    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub
    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim tb As New ClsTubo(1, 0)
        Dim j As Integer
        Dim i As Integer, k As Integer

        For j = 0 To grdTubi.Rows.Count - 1
            i = CInt(grdTubi.Rows(j).Cells(0).Tag)
            k = CInt(grdTubi.Rows(j).Cells(2).Tag)
            ' These ranges mirror the numbering in Carica. Any number past the primary maps to
            ' generation circuit 0.
            Select Case i
                Case 1 To Prog.edif.zoneH.Count
                    tb = risc.distrUtenza.circAria(i - 1).tubazioni(k - 1)
                Case Prog.edif.zoneH.Count + 1 To Prog.edif.zoneH.Count + risc.distrComune.circAria.Count
                    tb = risc.distrComune.circAria(i - Prog.edif.zoneH.Count - 1).tubazioni(k - 1)
                Case Prog.edif.zoneH.Count + risc.distrComune.circAria.Count + 1
                    tb = risc.distrPrim.circAria(0).tubazioni(k - 1)
                Case Else
                    tb = risc.distrGener.circAria(0).tubazioni(k - 1)
            End Select
            ' An unticked pipe is cleared only if it points at this target, so links to other
            ' targets survive.
            If CBool(grdTubi.Rows(j).Cells(1).Value) Then
                tb.IDcircTheta = IDcirc
                tb.IDtuboTheta = IDtubo
            ElseIf tb.IDcircTheta = IDcirc And tb.IDtuboTheta = IDtubo Then
                tb.IDcircTheta = 0
                tb.IDtuboTheta = 0
            End If
        Next
        Me.Close()
    End Sub
End Class
