' Prepares a GDI+ surface for plotting up to five time series. It clears the surface, draws the
' plot frame and five horizontal bands labelled with each enabled series' value range, and draws
' vertical divisions for a year, a month or a day. It then stores margins, the x step per hour,
' the hour index range and the per-series vertical scales in the ClsImpGraf, which is both changed
' in place and returned. When bOrdMese is 1, months are counted from month 10: position 1 maps to
' 10, position 3 to 12 and position 4 to 1.
Imports System.Drawing
Public NotInheritable Class ZenvozoDina
    Public Shared Function InitG(ByRef ig As ClsImpGraf, ByRef g As Graphics, ByVal indMese As Integer, ByVal indGiorno As Integer, ByVal dimX As Integer, ByVal dimY As Integer, ByVal bOrdMese As Byte) As ClsImpGraf
        g.FillRectangle(Brushes.White, 0, 0, dimX, dimY)
        Dim n As Integer, i As Integer, x As Single, y As Single, xx As Single, yy As Single
        Dim ft As Font, sf As StringFormat, b As Brush, z As Single
        ' n is the sum of bGraf(1..5). More series need wider side margins for their label
        ' columns: a sum up to 2 gives 65 px, up to 4 gives 100 px, and anything higher gives 150
        ' px.
        For i = 1 To 5
            n = n + ig.bGraf(i)
        Next
        If n <= 2 Then
            ig.bordoX = 65
        ElseIf n <= 4 Then
            ig.bordoX = 100
        Else
            ig.bordoX = 150
        End If
        ig.bordoY = 20
        ' The frame is inset by the margins on all sides.
        g.DrawRectangle(Pens.Black, ig.bordoX, ig.bordoY, dimX - 2 * ig.bordoX, dimY - 2 * ig.bordoY)

        ft = New System.Drawing.Font("Microsoft Sans Serif", 8, System.Drawing.FontStyle.Regular)
        ' Here xx and yy are the left and right x of the horizontal grid lines. z steps down from
        ' the top border in fifths of the plot height.
        xx = ig.bordoX
        yy = dimX - ig.bordoX
        z = ig.bordoY
        sf = New StringFormat
        sf.Alignment = StringAlignment.Far

        ' There are six levels, i from 0 to 5. The first and last coincide with the frame, so only
        ' the inner four get lines. Each level shows valMax minus i fifths of the range; for
        ' example, valMax 30 and valMin 10 at i = 2 gives 30 - 2*4 = 22.0.
        For i = 0 To 5
            If i > 0 And i < 5 Then
                g.DrawLine(Pens.Black, xx, z, yy, z)
            End If
            Dim k As Integer = 0
            For j = 1 To 5
                If ig.bGraf(j) = 1 Then
                    k = k + 1
                    ' k is the position among enabled series, not the series number. Text is
                    ' right-aligned at x: the first label column ends at the left border and the
                    ' second at the image's right edge. Further columns end partway into the left
                    ' or right margin.
                    Select Case k
                        Case 1

                            x = ig.bordoX
                        Case 2

                            x = dimX
                        Case 3
                            If n = 5 Then
                                x = CSng(2 * ig.bordoX / 3)
                            Else
                                x = CSng(ig.bordoX / 2)
                            End If
                        Case 4
                            x = dimX - CSng(ig.bordoX / 2)
                        Case 5
                            x = CSng(ig.bordoX / 3)
                    End Select
                    ' The colour follows the series number j and matches ClsImpGraf.col.
                    Select Case j
                        Case 1
                            b = Brushes.Red
                        Case 2
                            b = Brushes.Fuchsia
                        Case 3
                            b = Brushes.Green
                        Case 4
                            b = Brushes.Blue
                        Case 5
                            b = Brushes.Orange
                        Case Else
                            b = Brushes.Black
                    End Select
                    ' Subtracting half the font height centres the label vertically on the grid
                    ' line.
                    g.DrawString((ig.valMax(j) - i * (ig.valMax(j) - ig.valMin(j)) / 5).ToString("0.0") & ig.um(j), ft, b, x, CSng(z - (ft.Height / 2)), sf)
                End If
            Next
            z = z + CSng((dimY - 2 * ig.bordoY) / 5)
        Next
        ' The roles now change: yy and xx are the top and bottom y of the vertical lines, and z
        ' steps rightward from the left border.
        sf.Alignment = StringAlignment.Center
        yy = ig.bordoY
        xx = dimY - ig.bordoY
        z = ig.bordoX
        ' indMese 0 means a whole year in 12 columns. Otherwise, indGiorno 0 means one month split
        ' into its days; anything else means one day in 24 columns. The last division is skipped
        ' because the frame already draws it. Labels sit at column centres on the bottom border.
        If indMese = 0 Then
            For i = 1 To 12
                y = CSng(z + ((dimX - 2 * ig.bordoX) / 12))
                If i < 12 Then g.DrawLine(Pens.Black, y, yy, y, xx)
                If bOrdMese = 1 Then
                    g.DrawString(ZenvozoUtil.Mese(IIf(i <= 3, i + 9, i - 3)).Substring(0, 3), ft, Brushes.Black, CSng((z + y) / 2), CSng(dimY - ig.bordoY), sf)
                Else
                    g.DrawString(ZenvozoUtil.Mese(i).Substring(0, 3), ft, Brushes.Black, CSng((z + y) / 2), CSng(dimY - ig.bordoY), sf)
                End If
                z = y
            Next
        ElseIf indGiorno = 0 Then
            Dim gg As Integer, j As Integer
            If bOrdMese = 1 Then
                ' The day count comes from the shifted month when bOrdMese is 1.
                gg = ZenvozoUtil.GiorniMese(IIf(indMese <= 3, indMese + 9, indMese - 3))
            Else
                gg = ZenvozoUtil.GiorniMese(indMese)
            End If
            For j = 1 To gg
                y = CSng(z + ((dimX - 2 * ig.bordoX) / gg))
                If j < gg Then g.DrawLine(Pens.Black, y, yy, y, xx)
                g.DrawString(j.ToString, ft, Brushes.Black, CSng((z + y) / 2), CSng(dimY - ig.bordoY), sf)
                z = y
            Next
        Else
            For i = 1 To 24
                y = CSng(z + ((dimX - 2 * ig.bordoX) / 24))
                If i < 24 Then
                    g.DrawLine(Pens.Black, y, yy, y, xx)
                End If
                g.DrawString(i.ToString, ft, Brushes.Black, CSng((z + y) / 2), CSng(dimY - ig.bordoY), sf)
                z = y
            Next
        End If

        ' Sets the hour index range. A year covers 1 to Nt, with the plot width spread over 8759
        ' intervals. A month starts after the hours of every earlier month in the chosen order and
        ' spans 24 hours per day.
        If indMese = 0 Then
            ig.dx = CSng((dimX - 2 * ig.bordoX) / 8759)
            ig.iIni = 1
            ig.iFin = Nt
        ElseIf indGiorno = 0 Then
            ig.iIni = 1
            If bOrdMese = 1 Then
                For i = 1 To indMese - 1
                    ig.iIni += (24 * ZenvozoUtil.GiorniMese(IIf(i <= 3, i + 9, i - 3)))
                Next
                ig.iFin = ig.iIni + (24 * ZenvozoUtil.GiorniMese(IIf(indMese <= 3, indMese + 9, indMese - 3))) - 1
                ig.dx = (dimX - 2 * ig.bordoX) / (24 * ZenvozoUtil.GiorniMese(IIf(indMese <= 3, indMese + 9, indMese - 3)))
            Else
                For i = 1 To indMese - 1
                    ig.iIni += (24 * ZenvozoUtil.GiorniMese(i))
                Next
                ig.iFin = ig.iIni + (24 * ZenvozoUtil.GiorniMese(indMese)) - 1
                ig.dx = (dimX - 2 * ig.bordoX) / (24 * ZenvozoUtil.GiorniMese(indMese))
            End If
        Else
            ig.dx = CSng((dimX - 2 * ig.bordoX) / 24)
            ig.iIni = 1
            If bOrdMese = 1 Then
                For i = 1 To indMese - 1
                    ig.iIni += 24 * ZenvozoUtil.GiorniMese(IIf(i <= 3, i + 9, i - 3))
                Next
            Else
                For i = 1 To indMese - 1
                    ig.iIni += 24 * ZenvozoUtil.GiorniMese(i)
                Next
            End If
            ' A day starts (indGiorno - 1) * 24 hours after its month's start and spans 24 hours.
            ' For example, indMese 1, bOrdMese 0 and indGiorno 3 give iIni 49 and iFin 72.
            ig.iIni += (indGiorno - 1) * 24
            ig.iFin = ig.iIni + 23
        End If

        ' scala is pixels per value unit over the plot height; for example, a height of 400 and a
        ' range of 0 to 20 gives 20. A zero range gives 0 instead of a division by zero.
        For i = 1 To 5
            If ig.valMax(i) = ig.valMin(i) Then
                ig.scala(i) = 0
            Else
                ig.scala(i) = (dimY - 2 * ig.bordoY) / (ig.valMax(i) - ig.valMin(i))
            End If
        Next
        ' Only the font and StringFormat created here are disposed. The brushes and pens used are
        ' shared system objects.
        ft.Dispose()
        sf.Dispose()
        Return ig
    End Function
End Class
