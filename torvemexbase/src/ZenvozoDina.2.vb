''' <summary>
''' Draws an empty chart frame on g and fills ig with the layout needed to plot hourly series over a
''' year, a month or a day. It reads the enabled flags, minimums, maximums and units from ig, sizes
''' the side margins for their axes, and draws gridlines and labels. It then writes back the pixel
''' step dx, the 1-based hour range iIni to iFin and each series' scale, and returns ig.
''' </summary>
Public NotInheritable Class ZenvozoDina
    Public Shared Function InitG(ByRef ig As ClsImpGraf, ByRef g As Graphics, indMese As Integer, indGiorno As Integer, dimX As Integer, dimY As Integer, bOrdMese As Byte) As ClsImpGraf
        'Inizializzazione Grafico
        g.FillRectangle(Brushes.White, 0, 0, dimX, dimY)
        ' Sums the bGraf flags of series 1 to 5; each enabled series gets its own value axis, so
        ' more axes need wider left and right margins.
        Dim nAsse As Integer = 0 'Numero Assi
        For i = 1 To 5
            nAsse += ig.bGraf(i)
        Next i
        If nAsse <= 2 Then
            ig.bordoX = 65
        ElseIf nAsse <= 4 Then
            ig.bordoX = 100
        Else
            ig.bordoX = 150
        End If
        ig.bordoY = 20
        ' The plot area is inset by bordoX on both sides and by bordoY at top and bottom; every
        ' later position is measured from these borders.
        g.DrawRectangle(Pens.Black, ig.bordoX, ig.bordoY, dimX - 2 * ig.bordoX, dimY - 2 * ig.bordoY)
        'Predisposizione scale
        Dim fontAsse As New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
        Dim xx1 As Single = ig.bordoX, xx2 As Single = dimX - ig.bordoX, yy As Single = ig.bordoY
        Dim fsy As New StringFormat With {.Alignment = StringAlignment.Far}
        Dim xAsse As Single
        ' Six levels split the plot height into five bands; j=0 is the top edge and j=5 the bottom
        ' edge, which the rectangle already draws, so only levels 1 to 4 get a gridline.
        For j = 0 To 5
            If j > 0 And j < 5 Then g.DrawLine(Pens.Black, xx1, yy, xx2, yy)
            Dim ind As Integer = 0
            For i = 1 To 5
                If ig.bGraf(i) = 1 Then
                    ind += 1
                    ' ind is the series' rank among the enabled ones, not its index, and sets
                    ' where its right-aligned labels end: the first at the left border, the second
                    ' at the image's right edge, the third and fifth further left in the margin,
                    ' and the fourth inside the right margin.
                    Select Case ind
                        Case 1
                            xAsse = ig.bordoX
                        Case 2
                            xAsse = dimX
                        Case 3
                            If nAsse = 5 Then
                                xAsse = CSng(2 * ig.bordoX / 3)
                            Else
                                xAsse = CSng(ig.bordoX / 2)
                            End If
                        Case 4
                            xAsse = dimX - CSng(ig.bordoX / 2)
                        Case 5
                            xAsse = CSng(ig.bordoX / 3)
                    End Select
                    ' Brush colours follow the same series order as the col array of ClsImpGraf.
                    Dim ptr As Brush
                    Select Case i
                        Case 1
                            ptr = Brushes.Red
                        Case 2
                            ptr = Brushes.Fuchsia
                        Case 3
                            ptr = Brushes.Green
                        Case 4
                            ptr = Brushes.Blue
                        Case 5
                            ptr = Brushes.Orange
                        Case Else
                            ptr = Brushes.Black
                    End Select
                    ' The label value steps down linearly from valMax at j=0 to valMin at j=5, so
                    ' valMin 0 and valMax 50 give 50, 40, 30, 20, 10 and 0; the text is raised by
                    ' half the font height so it centres on the line.
                    g.DrawString((ig.valMax(i) - (j * (ig.valMax(i) - ig.valMin(i)) / 5)).ToString("0.0") + ig.um(i), fontAsse, ptr, xAsse, yy - (fontAsse.Height / 2), fsy)
                End If
            Next i
            yy += CSng((dimY - 2 * ig.bordoY) / 5)
        Next j
        fsy.Alignment = StringAlignment.Center
        yy = ig.bordoY
        Dim ys As Single = dimY - ig.bordoY
        xx1 = ig.bordoX
        Dim x2 As Single
        If indMese = 0 Then
            For i = 1 To 12
                x2 = xx1 + (CInt(dimX - 2 * ig.bordoX) / 12)
                If i < 12 Then g.DrawLine(Pens.Black, x2, yy, x2, ys)
                ' With bOrdMese=1 the axis is shifted: position i shows month i+9 for i up to 3
                ' and month i-3 after that, so position 1 is month 10 and position 4 is month 1.
                If bOrdMese = 1 Then
                    g.DrawString(ZenvozoUtil.Mese(CInt(IIf(i <= 3, i + 9, i - 3))).Substring(0, 3), fontAsse, Brushes.Black, (xx1 + x2) / 2, dimY - ig.bordoY, fsy)
                Else
                    g.DrawString(ZenvozoUtil.Mese(i).Substring(0, 3), fontAsse, Brushes.Black, (xx1 + x2) / 2, dimY - ig.bordoY, fsy)
                End If
                xx1 = x2
            Next i
        ElseIf indGiorno = 0 Then
            Dim nGiorni As Integer
            If bOrdMese = 1 Then
                nGiorni = ZenvozoUtil.GiorniMese(CInt(IIf(indMese <= 3, indMese + 9, indMese - 3)))
            Else
                nGiorni = ZenvozoUtil.GiorniMese(indMese)
            End If
            For i = 1 To nGiorni
                x2 = xx1 + (CInt(dimX - 2 * ig.bordoX) / nGiorni)
                If i < nGiorni Then g.DrawLine(Pens.Black, x2, yy, x2, ys)
                g.DrawString(i.ToString, fontAsse, Brushes.Black, (xx1 + x2) / 2, dimY - ig.bordoY, fsy)
                xx1 = x2
            Next i
        Else
            For i = 1 To 24
                x2 = xx1 + (CInt(dimX - 2 * ig.bordoX) / 24)
                If i < 24 Then g.DrawLine(Pens.Black, x2, yy, x2, ys)
                g.DrawString(i.ToString, fontAsse, Brushes.Black, (xx1 + x2) / 2, dimY - ig.bordoY, fsy)
                xx1 = x2
            Next i
        End If
        'Calcolo ig.dx importante per calcolare gli indici dei giorni
        If indMese = 0 Then
            ' Year view: 8760 hourly samples span 8759 intervals across the plot width.
            ig.dx = CInt(dimX - 2 * ig.bordoX) / 8759
            ig.iIni = 1
            ig.iFin = 8760
        ElseIf indGiorno = 0 Then
            ' iIni is 1 plus 24 hours for each preceding month, using the same month mapping as
            ' the axis when bOrdMese=1; without reordering, if the months before indMese=3 have 31
            ' and 28 days, iIni = 1 + 24*59 = 1417.
            ig.iIni = 1
            If bOrdMese = 1 Then
                For i = 1 To indMese - 1
                    ig.iIni += 24 * ZenvozoUtil.GiorniMese(CInt(IIf(i <= 3, i + 9, i - 3)))
                Next i
                ig.iFin = ig.iIni + 24 * ZenvozoUtil.GiorniMese(CInt(IIf(indMese <= 3, indMese + 9, indMese - 3))) - 1
                ig.dx = CInt(dimX - 2 * ig.bordoX) / (24 * ZenvozoUtil.GiorniMese(CInt(IIf(indMese <= 3, indMese + 9, indMese - 3))))
            Else
                For i = 1 To indMese - 1
                    ig.iIni += 24 * ZenvozoUtil.GiorniMese(i)
                Next i
                ig.iFin = ig.iIni + 24 * ZenvozoUtil.GiorniMese(indMese) - 1
                ig.dx = CInt(dimX - 2 * ig.bordoX) / (24 * ZenvozoUtil.GiorniMese(indMese))

            End If
        Else
            ig.dx = CInt(dimX - 2 * ig.bordoX) / 24
            ig.iIni = 1
            If bOrdMese = 1 Then
                For i = 1 To indMese - 1
                    ig.iIni += 24 * ZenvozoUtil.GiorniMese(CInt(IIf(i <= 3, i + 9, i - 3)))
                Next i
            Else
                For i = 1 To indMese - 1
                    ig.iIni += 24 * ZenvozoUtil.GiorniMese(i)
                Next i
            End If
            ' The day view adds 24 hours for each earlier day, so indMese=1 and indGiorno=2 give
            ' iIni=25 and iFin=48.
            ig.iIni += 24 * (indGiorno - 1)
            ig.iFin = ig.iIni + 23
        End If
        For i = 1 To 5
            ' The scale is pixels per data unit; a zero range gives a scale of 0 instead of a
            ' division by zero.
            If ig.valMax(i) = ig.valMin(i) Then
                ig.scala(i) = 0
            Else
                ig.scala(i) = CInt(dimY - 2 * ig.bordoY) / (ig.valMax(i) - ig.valMin(i))
            End If
        Next i
        fsy.Dispose()
        fontAsse.Dispose()
        InitG = ig
    End Function
End Class
