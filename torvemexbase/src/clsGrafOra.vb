' Renders charts into an in-memory bitmap exposed through img. One of the Init methods must run
' first: it sizes and whitens the bitmap, creates the Graphics g, rounds the value ranges and
' fixes the pixels-per-unit scales that the drawing methods then reuse. InitDisegnoXtempo prepares
' a time axis for DisegnaVett and DisegnaStep. InitFirma and InitComfort go through InitGraf to
' prepare an X-Y plot for DisegnaFirma and DisegnaComfort, and InitFreq prepares the percentage
' chart for DisegnaFreq. A value v maps to pixel row hImg - ofY - (v - mValMin) * mScalaY, so
' larger values sit higher, and an X value x maps to column ofX + (x - mAscMin) * mScalaX.
Imports System.Drawing
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

''' <summary>
''' classe per gestire disegni grafici
''' </summary>
Public Class ClsGrafOra
    Protected x0 As Integer
    Protected y0 As Integer
    ''' <summary>
    ''' Image height and width in pixels, set by the public Init methods before the bitmap is
    ''' created; InitGraf relies on its callers having set them.
    ''' </summary>
    Protected hImg As Integer
    Protected wImg As Integer
    ''' <summary>
    ''' Pixels per unit on each axis, computed by the Init methods from the rounded ranges, so
    ''' drawing before any Init has run places nothing meaningfully.
    ''' </summary>
    Protected mScalaX As Single
    Protected mScalaY As Single
    Public img As Drawing.Image
    ''' <summary>
    ''' Bound to img and replaced whenever an Init creates a new bitmap; if the Bitmap constructor
    ''' throws, the Init returns early and img, g and the scales keep their previous values.
    ''' </summary>
    Private g As Drawing.Graphics
    ''' <summary>
    ''' Y range rounded outward by CalcIntMinMax; mValMin is the value that lands on row hImg - ofY.
    ''' </summary>
    Private mValMax As Double
    Private mValMin As Double
    ''' <summary>
    ''' X range for the scatter and percentage charts, rounded in InitGraf or fixed at 0 to 100 by
    ''' InitFreq; InitDisegnoXtempo leaves it untouched.
    ''' </summary>
    Private mAscMax As Double
    Private mAscMin As Double
    ''' <summary>
    ''' Left/right and top/bottom margins in pixels kept free for axis labels; ofY being 20 is why
    ''' the label row hImg - 20 used by InitGraf and InitFreq coincides with hImg - ofY.
    ''' </summary>
    Private ReadOnly ofX As Integer = 60
    Private ReadOnly ofY As Integer = 20
    Protected nx() As Single
    Protected ny() As Single

    ''' <summary>
    ''' disegna uno step tra due valori
    ''' </summary>
    ''' <param name="passo">valore rappresentato come X</param>
    ''' <param name="passo0">valore rappresentato come 0</param>
    ''' <param name="val1">valore iniziale</param>
    ''' <param name="val2">valore finale</param>
    ''' <param name="valMin">valore minimo</param>
    ''' <param name="penna">penna per il disegno</param>
    Public Sub DisegnaStep(passo As Integer, passo0 As Integer, val1 As Double, val2 As Double, valMin As Double, ByRef penna As Pen)
        Dim v1 As Single
        Dim v0 As Single
        Dim v2 As Single
        Dim v3 As Single

        ' The segment runs from step passo - 1 to step passo, counted from passo0 at the left
        ' margin; for example passo0 = 100, passo = 101 and mScalaX = 2 give x from 60 to 62.
        v0 = ofX + (passo - 1 - passo0) * mScalaX
        v3 = ofX + (passo - passo0) * mScalaX
        ' Y is flipped because GDI+ rows grow downward.
        v1 = hImg - ofY - CSng(mScalaY * (val1 - mValMin))
        v2 = hImg - ofY - CSng(mScalaY * (val2 - mValMin))
        ' Any exception from DrawLine is caught and discarded, so a caller looping over many steps
        ' keeps going.
        Try
            g.DrawLine(penna, v0, v1, v3, v2)
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Draws Vett(oraIni) through Vett(oraFin) as one connected line, each value multiplied by
    ''' molt, with a pen built from col, ds and spess; Vett needs at least oraFin + 1 elements, and
    ''' x comes from the step count since oraIni rather than from the rounded X range.
    ''' </summary>
    Public Sub DisegnaVett(oraIni As Integer, oraFin As Integer, ByRef Vett As Double(), molt As Double, col As Color, ds As Drawing2D.DashStyle, spess As Single)
        Dim p As New Pen(col)
        p.Width = spess
        p.DashStyle = ds
        For i = oraIni + 1 To oraFin
            DisegnaStep(i, oraIni, Vett(i - 1) * molt, Vett(i) * molt, ValMin, p)
        Next
    End Sub
    ''' <summary>
    ''' Plots one marker per point (VettX(i), VettY(i)) for i from oraIni + 1 to oraFin, so index
    ''' oraIni itself is not drawn. Points whose Phi(i) is zero get a filled circle and all others
    ''' an outlined one. The bounding box starts at the mapped point, so each marker of radius r = 3
    ''' sits 3 pixels right of and below the exact coordinate.
    ''' </summary>
    Public Sub DisegnaComfort(oraIni As Integer, oraFin As Integer, ByRef VettX As Double(), ByRef VettY As Double(), ByRef Phi As Double(), col As Color)
        Dim v0 As Single
        Dim v1 As Single
        Dim r As Single = 3
        Dim bs = New SolidBrush(col)
        Dim pn = New Pen(bs)
        For i = oraIni + 1 To oraFin
            v0 = ofX + CSng((VettX(i) - mAscMin) * mScalaX)
            v1 = hImg - ofY - CSng((VettY(i) - mValMin) * mScalaY)
            If Phi(i) = 0 Then
                g.FillEllipse(bs, v0, v1, 2 * r, 2 * r)
            ElseIf Phi(i) < 0 Then
                g.DrawEllipse(pn, v0, v1, 2 * r, 2 * r)
            Else
                g.DrawEllipse(pn, v0, v1, 2 * r, 2 * r)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Uses the same mapping and marker size as DisegnaComfort, but draws filled circles only for
    ''' points whose Y value is nonzero.
    ''' </summary>
    Public Sub DisegnaFirma(oraIni As Integer, oraFin As Integer, ByRef VettX As Double(), ByRef VettY As Double(), col As Color)
        Dim v0 As Single
        Dim v1 As Single
        Dim r As Single = 3
        Dim bs = New SolidBrush(col)
        Dim pn = New Pen(bs)
        For i = oraIni + 1 To oraFin
            v0 = ofX + CSng((VettX(i) - mAscMin) * mScalaX)
            v1 = hImg - ofY - CSng((VettY(i) - mValMin) * mScalaY)
            If VettY(i) <> 0 Then
                g.FillEllipse(bs, v0, v1, 2 * r, 2 * r)
            End If
        Next
    End Sub
    ''' <summary>
    ''' crea rappresentazione grafica frequenze annue
    ''' </summary>
    ''' <param name="Ind">indice della barra ravvicinata 0,1...NrDiv-1 dove dividere intorno vuole dire 100%</param>
    Public Sub DisegnaFreq(Ind As Integer, NrDiv As Integer, freqH As Double, freqC As Double)
        Dim spessore As Integer
        Dim xVal As Integer
        Dim yVal As Integer
        Dim altezzah As Integer
        Dim altezza As Integer
        Dim f As New Font("Microsoft Sans Serif", 9, FontStyle.Regular)

        ' The plot width wImg - 2 * ofX is split into NrDiv equal slots, matching the 100 / nrDiv
        ' step labelled by InitFreq; the red bar starts 10% into slot Ind and the blue one at 50%,
        ' each 40% of the slot wide. Example: wImg = 800 and NrDiv = 10 give 68-pixel slots, so
        ' for Ind = 2 the red bar starts at 60 + 2.1 * 68 = 202.8, stored as 203, and is 27 wide,
        ' while the blue one starts at 230.
        xVal = ofX + (Ind + 0.1) * (wImg - 2 * ofX) / NrDiv
        spessore = 0.4 * (wImg - 2 * ofX) / NrDiv
        ' The top edge is the mapped freqH and the height is freqH in pixels, so the bottom lands
        ' on the row of value 0; with InitFreq's mValMin of -nIntY that row sits nIntY * mScalaY
        ' above the drawn axis.
        yVal = hImg - ofY - CSng(mScalaY * (freqH - mValMin))
        altezzah = mScalaY * freqH
        Dim rh = New Rectangle(xVal, yVal, spessore, altezzah)
        Dim bs = New SolidBrush(Color.Red)
        g.FillRectangle(bs, rh)
        g.DrawRectangle(Pens.Black, rh)
        ' Only bars taller than 10 pixels get a value label.
        If altezzah > 10 Then g.DrawString(freqH.ToString("0"), f, Brushes.Black, xVal, yVal)

        xVal = ofX + (Ind + 0.5) * (wImg - 2 * ofX) / NrDiv
        spessore = 0.4 * (wImg - 2 * ofX) / NrDiv
        yVal = hImg - ofY - CSng(mScalaY * (freqC - mValMin))
        altezza = mScalaY * freqC
        Dim r = New Rectangle(xVal, yVal, spessore, altezza)
        bs = New SolidBrush(Color.Blue)

        g.FillRectangle(bs, r)
        g.DrawRectangle(Pens.Black, r)
        If altezza > 10 Then g.DrawString(freqC.ToString("0"), f, Brushes.DarkGray, xVal, yVal)
    End Sub

    Public Sub DisegnaBilMese(IndMese As Integer, Qtr As Double, Qve As Double, QtrNeg As Double, QveNeg As Double, QsolW As Double, QsolOp As Double, Qint As Double, Qnd0 As Double, Qnd As Double, Qdel0 As Double, Qdel As Double)
        Dim spessore As Integer
        Dim xVal As Integer
        Dim yVal As Integer
        Dim altezza As Integer
        Dim f As New Font("Microsoft Sans Serif", 9, FontStyle.Regular)

        ' Each month IndMese, from 1 to 12, owns a twelfth of the plot width; the bars start a
        ' quarter into that slot and are half a slot wide, so they are centred, and the two
        ' markers further down sit at the slot centre.
        xVal = ofX + (IndMese - 1 + 0.25) * (wImg - 2 * ofX) / 12
        spessore = ((wImg - 2 * ofX) / 24)

        ' Qtr and Qve stack upward from value 0, with Qve's top at Qtr + Qve; labels show the
        ' values divided by 1000 with one decimal.
        yVal = hImg - ofY - CSng(mScalaY * (Qtr - mValMin))
        altezza = mScalaY * Qtr
        Dim r = New Rectangle(xVal, yVal, spessore, altezza)
        Dim bs = New SolidBrush(Color.Blue)
        g.FillRectangle(bs, r)
        g.DrawRectangle(Pens.Black, r)
        If altezza > 10 Then g.DrawString((Qtr / 1000).ToString("0.0"), f, Brushes.White, xVal, yVal)

        yVal = hImg - ofY - CSng(mScalaY * (Qtr + Qve - mValMin))
        altezza = mScalaY * Qve
        r = New Rectangle(xVal, yVal, spessore, altezza)
        bs = New SolidBrush(Color.Cyan)
        g.FillRectangle(bs, r)
        g.DrawRectangle(Pens.Black, r)
        If altezza > 10 Then g.DrawString((Qve / 1000).ToString("0.0"), f, Brushes.Black, xVal, yVal)

        ' The remaining bars stack downward from value 0: each top edge is the mapped negative sum
        ' of the bars above it and each height is the amount itself, so QsolW, QsolOp, Qint,
        ' QtrNeg and QveNeg are expected as positive magnitudes. Example: mScalaY = 0.01 and QsolW
        ' = 2000 give a 20-pixel yellow bar labelled 2.0 near its bottom edge.
        yVal = hImg - ofY - CSng(mScalaY * (-mValMin))
        altezza = mScalaY * QsolW
        r = New Rectangle(xVal, yVal, spessore, altezza)
        bs = New SolidBrush(Color.Yellow)
        g.FillRectangle(bs, r)
        g.DrawRectangle(Pens.Black, r)
        If altezza > 10 Then g.DrawString((QsolW / 1000).ToString("0.0"), f, Brushes.Black, xVal, yVal + altezza - 15)

        yVal = hImg - ofY - CSng(mScalaY * (-QsolW - mValMin))
        altezza = mScalaY * QsolOp
        r = New Rectangle(xVal, yVal, spessore, altezza)
        bs = New SolidBrush(Color.Orange)
        g.FillRectangle(bs, r)
        g.DrawRectangle(Pens.Black, r)
        If altezza > 10 Then g.DrawString((QsolOp / 1000).ToString("0.0"), f, Brushes.White, xVal, yVal + altezza - 15)

        yVal = hImg - ofY - CSng(mScalaY * (-QsolW - QsolOp - mValMin))
        altezza = mScalaY * Qint
        r = New Rectangle(xVal, yVal, spessore, altezza)
        bs = New SolidBrush(Color.Red)
        g.FillRectangle(bs, r)
        g.DrawRectangle(Pens.Black, r)
        If altezza > 10 Then g.DrawString((Qint / 1000).ToString("0.0"), f, Brushes.White, xVal, yVal + altezza - 15)

        ' Drawn only for positive amounts, continuing the downward stack below Qint.
        If QtrNeg > 0 Then
            yVal = hImg - ofY - CSng(mScalaY * (-QsolW - QsolOp - Qint - mValMin))
            altezza = mScalaY * QtrNeg
            r = New Rectangle(xVal, yVal, spessore, altezza)
            bs = New SolidBrush(Color.Blue)
            g.FillRectangle(bs, r)
            g.DrawRectangle(Pens.Black, r)
            If altezza > 10 Then g.DrawString((QtrNeg / 1000).ToString("0.0"), f, Brushes.White, xVal, yVal + altezza - 15)
        End If
        If QveNeg > 0 Then
            yVal = hImg - ofY - CSng(mScalaY * (-QsolW - QsolOp - Qint - QtrNeg - mValMin))
            altezza = mScalaY * QveNeg
            r = New Rectangle(xVal, yVal, spessore, altezza)
            bs = New SolidBrush(Color.Cyan)
            g.FillRectangle(bs, r)
            g.DrawRectangle(Pens.Black, r)
            If altezza > 10 Then g.DrawString((QveNeg / 1000).ToString("0.0"), f, Brushes.White, xVal, yVal + altezza - 15)
        End If

        ' A grey dot of diameter 8 centred on Qnd at the slot centre.
        xVal = ofX + (IndMese - 1 + 0.5) * (wImg - 2 * ofX) / 12
        yVal = hImg - ofY - CSng(mScalaY * (Qnd - mValMin))
        bs = New SolidBrush(Color.Gray)
        g.FillEllipse(bs, xVal - 4, yVal - 4, 8, 8)
        If Qdel <> 0 Then
            f = New Font(f, FontStyle.Bold)
            g.DrawString((Qnd / 1000).ToString("0.0"), f, Brushes.Gray, xVal + 10, yVal - 10)
        End If
        ' From the second month on, a 2-pixel line joins the previous month's Qnd0 at the previous
        ' slot centre to this point; the pen is built from bs after bs became grey, so the line
        ' matches the dot and this order must be kept.
        If IndMese > 1 Then
            Dim xVal0 As Integer = ofX + (IndMese - 2 + 0.5) * (wImg - 2 * ofX) / 12
            Dim yVal0 As Integer = hImg - ofY - CSng(mScalaY * (Qnd0 - mValMin))
            xVal = ofX + (IndMese - 1 + 0.5) * (wImg - 2 * ofX) / 12
            yVal = hImg - ofY - CSng(mScalaY * (Qnd - mValMin))
            Dim p As New Pen(bs)
            p.Width = 2
            g.DrawLine(p, xVal0, yVal0, xVal, yVal)
        End If


        ' The black dot and connecting line for Qdel and Qdel0 are built the same way as the grey
        ' Qnd series.
        xVal = ofX + (IndMese - 1 + 0.5) * (wImg - 2 * ofX) / 12
        yVal = hImg - ofY - CSng(mScalaY * (Qdel - mValMin))
        bs = New SolidBrush(Color.Black)
        g.FillEllipse(bs, xVal - 4, yVal - 4, 8, 8)
        If Qdel <> 0 Then
            f = New Font(f, FontStyle.Bold)
            g.DrawString((Qdel / 1000).ToString("0.0"), f, Brushes.Black, xVal + 10, yVal - 10)
        End If
        If IndMese > 1 Then
            Dim xVal0 As Integer = ofX + (IndMese - 2 + 0.5) * (wImg - 2 * ofX) / 12
            Dim yVal0 As Integer = hImg - ofY - CSng(mScalaY * (Qdel0 - mValMin))
            xVal = ofX + (IndMese - 1 + 0.5) * (wImg - 2 * ofX) / 12
            yVal = hImg - ofY - CSng(mScalaY * (Qdel - mValMin))
            Dim p As New Pen(bs)
            p.Width = 2
            g.DrawLine(p, xVal0, yVal0, xVal, yVal)
        End If

    End Sub
    ''' <summary>
    ''' Rounds the Y range outward to multiples of passo, always adding one extra step past each end
    ''' because Fix truncates toward zero. Example: Vmin = -37, Vmax = 245 and passo = 10 give
    ''' mValMax = 10 * (24 + 1) = 250 and mValMin = 10 * (-3 - 1) = -40; a Vmin of 0 gives -passo.
    ''' </summary>
    Private Sub CalcIntMinMax(Vmin As Double, Vmax As Double, passo As Integer)
        mValMax = passo * (Fix(Vmax / passo) + 1)
        mValMin = passo * (Fix(Vmin / passo) - 1)
    End Sub

    ''' <summary>
    ''' Prepares a time-series chart of dimX by dimY pixels for values from Vmin to Vmax in unit ui,
    ''' drawing vertical grid lines per month, per day or per hor step depending on whether dtIni
    ''' and dtFin share a month or a day.
    ''' </summary>
    Public Sub InitDisegnoXtempo(dimX As Integer, dimY As Integer, dtIni As Date, dtFin As Date, Vmin As Double, Vmax As Double, ui As String)

        Dim nIntY As Integer
        Dim nIntX As Integer
        Dim p As Drawing.Pen
        Dim hi As Integer
        Dim hf As Integer
        Dim xA As Single
        Dim xB As Single
        Dim yB As Single
        Dim Font As Font

        wImg = dimX
        hImg = dimY
        Try
            img = New Bitmap(wImg, hImg)
        Catch ex As Exception
            Return
        End Try
        g = Graphics.FromImage(img)
        g.FillRectangle(Brushes.White, 0, 0, wImg, hImg)

        ' Grows the grid step tenfold until the range needs at most 30 steps, so a range of 282
        ' stops at 10; an empty or inverted range keeps 1.
        nIntY = 1
        While ((Vmax - Vmin) / nIntY) > 30
            nIntY = nIntY * 10
        End While
        CalcIntMinMax(Vmin, Vmax, nIntY)

        'disegno assi
        p = New Drawing.Pen(Drawing.Color.Black, 2)
        ' This time axis is drawn at dimY - 2 * ofY, above the dimY - ofY row that the Y mapping
        ' assigns to mValMin.
        g.DrawLine(p, 0, dimY - ofY - ofY, dimX, dimY - ofY - ofY)
        g.DrawLine(p, ofX, 0, ofX, dimY)

        ' hi and hf come from ZenvozoUtil.DataToOra, with hi moved back 24 units; the grid is
        ' drawn only when both the rounded value range and hf - hi are positive.
        hi = ZenvozoUtil.DataToOra(dtIni) - 24
        hf = ZenvozoUtil.DataToOra(dtFin)
        If mValMax - mValMin > 0 And hi < hf Then
            'scrittura del reticolo del grafico
            p = New Drawing.Pen(Drawing.Color.Gray, 1)
            Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)

            'giorni
            'verticali
            mScalaX = (dimX - 2 * ofX) / (hf - hi)
            Dim hor, gg As Integer
            ' gg sums GiorniMese(i) * 24 for months 1 through dtIni.Month; gg - hi, times the
            ' mScalaX derived from hf - hi, places the first vertical line to the right of the
            ' margin.
            For i As Integer = 1 To dtIni.Month
                gg += ZenvozoUtil.GiorniMese(i) * 24
            Next

            xA = ofX
            xB = xA + (gg - hi) * mScalaX
            g.DrawLine(p, xB, ofY, xB, dimY - ofY)
            ' ZenvozoUtil.Mese labels are written only when the range crosses months, each at the
            ' left edge of its span; the middle loop covers only months strictly between the two,
            ' so it runs zero times when dtFin.Month is not past dtIni.Month + 1.
            If dtFin.Month <> dtIni.Month Then g.DrawString(ZenvozoUtil.Mese(dtIni.Month), Font, Brushes.Black, xA, dimY - ofY)
            xA = xB
            For i As Integer = dtIni.Month + 1 To dtFin.Month - 1
                xB = xA + ZenvozoUtil.GiorniMese(i) * mScalaX * 24
                g.DrawLine(p, xB, ofY, xB, dimY - ofY)
                g.DrawString(ZenvozoUtil.Mese(i), Font, Brushes.Black, xA, dimY - ofY)
                xA = xB
            Next
            If dtFin.Month <> dtIni.Month Then g.DrawString(ZenvozoUtil.Mese(dtFin.Month), Font, New SolidBrush(Color.Black), xA, dimY - ofY)


            ' Within one month gg goes back by that month's total and then forward 24 for each of
            ' 1 through dtIni.Day, giving the first line; later lines follow every 24 units.
            If (dtFin.Month = dtIni.Month) Then
                gg = gg - ZenvozoUtil.GiorniMese(dtIni.Month) * 24
                For i As Integer = 1 To dtIni.Day
                    gg += 24
                Next
                xA = ofX
                xB = xA + (gg - hi) * mScalaX
                g.DrawLine(p, xB, ofY, xB, dimY - ofY)
                If dtFin.Day <> dtIni.Day Then g.DrawString(dtIni.Day, Font, Brushes.Black, xA, dimY - ofY)
                xA = xB
                For i As Integer = dtIni.Day + 1 To dtFin.Day - 1
                    xB = xA + mScalaX * 24
                    g.DrawLine(p, xB, ofY, xB, dimY - ofY)
                    g.DrawString(i, Font, Brushes.Black, xA, dimY - ofY)
                    xA = xB
                Next
                If dtFin.Day <> dtIni.Day Then g.DrawString(dtFin.Day, Font, New SolidBrush(Color.Black), xA, dimY - ofY)

                ' Within one day gg steps back 24 to the day's start and 24 lines follow, one
                ' mScalaX apart, labelled 0 to 24; these labels sit right of each line, unlike the
                ' day and Mese labels.
                If (dtFin.Day = dtIni.Day) Then
                    gg = gg - 24
                    xA = ofX
                    xB = xA + (gg - hi) * mScalaX
                    g.DrawLine(p, xB, ofY, xB, dimY - ofY)
                    g.DrawString(0, Font, Brushes.Black, xA, dimY - ofY)
                    xA = xB
                    For hor = 1 To 23
                        xB = xA + mScalaX
                        g.DrawLine(p, xB, ofY, xB, dimY - ofY)
                        g.DrawString(hor, Font, Brushes.Black, xB, dimY - ofY)
                        xA = xB
                    Next hor
                    xB = xA + mScalaX
                    g.DrawString(24, Font, New SolidBrush(Color.Black), xB, dimY - ofY)
                End If


            End If

            'orizzontali
            mScalaY = (dimY - 2 * ofY) / (mValMax - mValMin)
            ' xo holds the previous grid row, starting at ofY, which is the row of mValMax; yB is
            ' still 0 here, so the unit caption goes at the top.
            Dim xo As Single = ofY

            Dim sopra As Double = mValMax
            g.DrawString("[" & ui & "]", Font, Brushes.Black, 0, yB)
            ' Each pass draws the next row nIntY units lower and labels it with the decremented
            ' value, stopping once another full step would pass dimY - 2 * ofY; for W and Wh the
            ' label is divided by 1000 and given a k suffix.
            Do While (yB < dimY - 2 * ofY - nIntY * mScalaY)
                yB = xo + nIntY * mScalaY
                g.DrawLine(p, ofX, yB, dimX - ofX, yB)
                sopra = sopra - nIntY
                If (ui = "W") Or (ui = "Wh") Then
                    g.DrawString(sopra / 1000 & " k", Font, Brushes.Black, 0, yB)
                Else
                    g.DrawString(sopra & " ", Font, Brushes.Black, 0, yB)
                End If

                xo = yB
            Loop

        End If
    End Sub
    ''' <summary>
    ''' Common setup for the X-Y charts: it expects wImg and hImg already set by its callers, rounds
    ''' both ranges with the same tenfold step search, and draws vertical lines labelled in °C
    ''' whatever UiY is, plus horizontal lines labelled with UiY, divided by 1000 when UiY is kW.
    ''' </summary>
    Private Sub InitGraf(Xmin As Double, Xmax As Double, Ymin As Double, Ymax As Double, UiY As String)
        Dim p As Drawing.Pen
        Dim nIntY As Integer
        Dim nIntX As Integer
        Dim yA As Single
        Dim yB As Single
        Dim xA As Single
        Dim xB As Single

        Try
            img = New Bitmap(wImg, hImg)
        Catch ex As Exception
            Return
        End Try
        g = Graphics.FromImage(img)
        g.FillRectangle(Brushes.White, 0, 0, wImg, hImg)

        nIntY = 1
        While ((Ymax - Ymin) / nIntY) > 30
            nIntY = nIntY * 10
        End While
        CalcIntMinMax(Ymin, Ymax, nIntY)
        nIntX = 1
        While ((Xmax - Xmin) / nIntX) > 30
            nIntX = nIntX * 10
        End While
        ' Applies the same outward rounding as CalcIntMinMax to the X range.
        mAscMax = nIntX * (Fix(Xmax / nIntX) + 1)
        mAscMin = nIntX * (Fix(Xmin / nIntX) - 1)

        'disegno assi
        p = New Drawing.Pen(Drawing.Color.Black, 2)
        g.DrawLine(p, 0, hImg - ofY, wImg, hImg - ofY)
        g.DrawLine(p, ofX, 0, ofX, hImg)

        If mValMax - mValMin > 0 And mAscMax - mAscMin > 0 Then
            'scrittura del reticolo del grafico
            p = New Drawing.Pen(Drawing.Color.Gray, 1)
            Dim font As Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)

            'verticali
            mScalaX = (wImg - 2 * ofX) / (mAscMax - mAscMin)

            xA = ofX
            Dim v As Double = mAscMin
            ' xB starts at 0, so lines are laid from the left margin one nIntX step at a time
            ' until another step would pass wImg - 2 * ofX.
            Do While (xB < (wImg - 2 * ofX) - nIntX * mScalaX)
                xB = xA + nIntX * mScalaX
                g.DrawLine(p, xB, ofY, xB, hImg - ofY)
                v = v + nIntX
                g.DrawString(v & "°C", font, Brushes.Black, xB, hImg - 20)
                xA = xB
            Loop

            'orizzontali
            mScalaY = (hImg - 2 * ofY) / (mValMax - mValMin)
            Dim xo As Single = ofY

            v = mValMax
            Do While (yB < hImg - 2 * ofY - nIntY * mScalaY)
                yB = xo + nIntY * mScalaY
                g.DrawLine(p, ofX, yB, wImg - ofX, yB)

                v = v - nIntY
                If UiY = "kW" Then
                    g.DrawString(v / 1000 & UiY, font, Brushes.Black, 0, yB)
                Else
                    g.DrawString(v & UiY, font, Brushes.Black, 0, yB)
                End If
                xo = yB
            Loop

        End If
    End Sub

    ''' <summary>
    ''' Sets the image size first because InitGraf needs it, and labels the Y axis in kW.
    ''' </summary>
    Public Sub InitFirma(dimX As Integer, dimY As Integer, Xmin As Double, Xmax As Double, Ymin As Double, Ymax As Double)
        wImg = dimX
        hImg = dimY
        InitGraf(Xmin, Xmax, Ymin, Ymax, "kW")
    End Sub

    ''' <summary>
    ''' inizializza grafico annuale delle frequenze
    ''' </summary>
    ''' <param name="nrDiv">numero di divisioni verticali cui Fino alla prima rappresento con spessore e non più sovrapposte</param>
    Public Sub InitFreq(dimX As Integer, dimY As Integer, Ymax As Double, nrDiv As Integer)
        Dim p As Drawing.Pen
        Dim nIntY As Integer
        Dim nIntX As Integer
        Dim yA As Single
        Dim yB As Single
        Dim xA As Single
        Dim xB As Single
        Dim passoX As Double

        wImg = dimX
        hImg = dimY
        Try
            img = New Bitmap(wImg, hImg)
        Catch ex As Exception
            Return
        End Try
        g = Graphics.FromImage(img)
        g.FillRectangle(Brushes.White, 0, 0, wImg, hImg)

        nIntY = 1
        While Ymax / nIntY > 30
            nIntY = nIntY * 10
        End While
        CalcIntMinMax(0, Ymax, nIntY)
        passoX = 100 / nrDiv
        mAscMax = 100
        mAscMin = 0

        'disegno assi
        p = New Drawing.Pen(Drawing.Color.Black, 2)
        g.DrawLine(p, 0, hImg - ofY, wImg, hImg - ofY)
        g.DrawLine(p, ofX, 0, ofX, hImg)

        If mValMax - mValMin > 0 And mAscMax - mAscMin > 0 Then
            'scrittura del reticolo del grafico
            p = New Drawing.Pen(Drawing.Color.Gray, 1)
            Dim font As Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)

            'verticali
            mScalaX = (wImg - 2 * ofX) / (mAscMax - mAscMin)
            If mScalaX >= 0 Then
                xA = ofX
                Dim v As Double = mAscMin
                ' The <= lets the last label reach 100%. Example: wImg = 800 and nrDiv = 4 give
                ' mScalaX = 6.8 and 170-pixel steps, so labels land at 230, 400, 570 and 740 for
                ' 25% to 100%, and the loop stops once xB exceeds 570.
                Do While (xB <= (wImg - ofX) - passoX * mScalaX)
                    xB = xA + passoX * mScalaX
                    v = v + passoX
                    g.DrawString(v.ToString("0") & "%", font, Brushes.Black, xB - 10, hImg - 20)
                    xA = xB
                Loop

                'orizzontali
                mScalaY = (hImg - 2 * ofY) / (mValMax - mValMin)
                Dim xo As Single = ofY

                v = mValMax
                Do While (yB < hImg - 2 * ofY - nIntY * mScalaY)
                    yB = xo + nIntY * mScalaY
                    ' Unlike the other charts, these horizontal lines run to the image's right
                    ' edge, and their labels carry the suffix ore.
                    g.DrawLine(p, ofX, yB, wImg, yB)

                    v = v - nIntY
                    g.DrawString(v & " ore", font, Brushes.Black, 0, yB)
                    xo = yB
                Loop

            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the °C chart through InitGraf, then overlays a green 2-pixel line through
    ''' ZenvozoUtil.Tcomfort at X = 12.5 and X = 30, extended flat to both plot edges.
    ''' </summary>
    Public Sub InitComfort(dimX As Integer, dimY As Integer, Xmin As Double, Xmax As Double, Ymin As Double, Ymax As Double, cat As Byte)
        Dim font As Font
        Dim p As Pen
        Dim xA As Single, xB As Single, yA As Single, yB As Single
        Dim t As Double

        wImg = dimX
        hImg = dimY
        InitGraf(Xmin, Xmax, Ymin, Ymax, "°C")
        If mValMax - mValMin > 0 And mAscMax - mAscMin > 0 Then
            'scrittura del reticolo del grafico
            p = New Drawing.Pen(Drawing.Color.Gray, 1)
            'fascia centrale
            xA = ofX + CSng((12.5 - mAscMin) * mScalaX)
            xB = ofX + CSng((30 - mAscMin) * mScalaX)
            t = ZenvozoUtil.Tcomfort(12.5)
            yA = hImg - ofY - CSng((t - mValMin) * mScalaY)
            t = ZenvozoUtil.Tcomfort(30)
            yB = hImg - ofY - CSng((t - mValMin) * mScalaY)
            p = New Drawing.Pen(Drawing.Color.Green, 2)
            g.DrawLine(p, xA, yA, xB, yB)
            ' The flat extensions are drawn only when the line's end points fall inside the plot.
            If xA > ofX Then g.DrawLine(p, ofX, yA, xA, yA)
            If xB < dimX - ofX Then g.DrawLine(p, xB, yB, dimX - ofX, yB)
            ' When cat is above 0, two 1-pixel lines reuse the green pen: one shifted cat + 1
            ' units down, starting at X = 15, and one shifted cat + 1 units up, starting at X =
            ' 10, both ending at X = 30 and extended flat like the central line. Example: cat = 1
            ' offsets each by 2 * mScalaY pixels.
            If cat > 0 Then
                p.Width = 1
                'fascia cat.l
                xA = ofX + CSng((15 - mAscMin) * mScalaX)
                t = ZenvozoUtil.Tcomfort(15)
                yA = hImg - ofY - CSng((t - mValMin) * mScalaY)
                g.DrawLine(p, xA, yA + (cat + 1) * mScalaY, xB, yB + (cat + 1) * mScalaY)
                If xA > ofX Then g.DrawLine(p, ofX, yA + (cat + 1) * mScalaY, xA, yA + (cat + 1) * mScalaY)
                If xB < dimX - ofX Then g.DrawLine(p, xB, yB + (cat + 1) * mScalaY, dimX - ofX, yB + (cat + 1) * mScalaY)
                xA = ofX + CSng((10 - mAscMin) * mScalaX)
                t = ZenvozoUtil.Tcomfort(10)
                yA = hImg - ofY - CSng((t - mValMin) * mScalaY)
                g.DrawLine(p, xA, yA - (cat + 1) * mScalaY, xB, yB - (cat + 1) * mScalaY)
                If xA > ofX Then g.DrawLine(p, ofX, yA - (cat + 1) * mScalaY, xA, yA - (cat + 1) * mScalaY)
                If xB < dimX - ofX Then g.DrawLine(p, xB, yB - (cat + 1) * mScalaY, dimX - ofX, yB - (cat + 1) * mScalaY)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Rounded lower Y bound from the last Init; DisegnaVett passes it on to DisegnaStep.
    ''' </summary>
    Public ReadOnly Property ValMin As Double
        Get
            Return mValMin
        End Get

    End Property
    Public ReadOnly Property ValMax As Double
        Get
            Return mValMax
        End Get

    End Property

End Class
