Imports torvemex.base

Partial Public Class ClsEdificio


#Region "Variabili Generali Edificio"

#End Region


#Region "Variabili Zone Edificio"

#End Region


#Region "Variabili Impianto Edificio"

#End Region

    ''' <summary> Calcolo delle Dispersioni per trasmissione, ventilazione, solari, interne e extra in export
    ''' </summary>
    ''' <param name="Index">Indice della zona termica che si vuole calcolare</param>
    ''' <param name="bImp">0 = transmittanze medie, dati sulle partizioni dell'involucro; <br></br>
    ''' 1 = transmittanze della configurazione impiantistica che asserve la zona termica</param>
    ''' <remarks></remarks>
    Public Sub CalcQHndRif(ByVal Index As Integer, ByVal bImp As Byte, ByVal bAnno As Byte)

        Dim zona As ClsZona = Me.zoneH(Index)

        ' CalcHTrif and the init run before both monthly passes, which call CalcQTrif on this
        ' zone.
        Me.CalcHTrif(Index, bAnno)

        zona.InitRiscRif(bImp, bAnno)


#Region "Calcolo mese per mese del rapporto e delle costanti temporali della zona"

        Dim QTrasp As Double
        Dim Qve As Double
        Dim Qext As Double
        Dim Qsol As Double
        Dim QsolOp As Double
        Dim Qint As Double

        Dim irr(8) As Double
        Dim iOrient As Integer
        Dim iIrr As Integer


        '   Calcola gamma e a per ogni mese
        For mese As Integer = 1 To 12

            '   Calcola dispersioni per trasmissione
            QTrasp = zona.CalcQTrif(zona.TintI, Prog.Clima.Mesi(mese).Te, ZenvozoUtil.GiorniMese(mese))

            '   Calcola dispersioni per ventilazione
            If bImp = 1 Then
                If zona.vent.Brisc = 0 Then
                    ' The last argument is 0 for the plant configuration and 1 for the envelope
                    ' data. With vent.Brisc nonzero, the plant configuration counts no ventilation
                    ' loss at all.
                    Qve = zona.CalcQve(mese, zona.TintI, Prog.Clima.Mesi(mese).Te, ZenvozoUtil.GiorniMese(mese), 0)
                Else
                    Qve = 0
                End If
            Else
                Qve = zona.CalcQve(mese, zona.TintI, Prog.Clima.Mesi(mese).Te, ZenvozoUtil.GiorniMese(mese), 1)
            End If

            '   Calcola dispersioni per extraflusso
            Qext = Me.CalcQexRif(Index, mese, ZenvozoUtil.GiorniMese(mese), bAnno)

            '   Calcola apporti solari
            For iOrient = 0 To 8
                iIrr = iOrient
                ' Orientations 6 to 8 reuse the climate irradiance of 4, 3 and 2 (index 10 - i).
                ' IrrGiorno is only read at indices 0 to 5, and all 9 slots of irr are always
                ' filled.
                If iIrr > 5 Then iIrr = 10 - iIrr
                irr(iOrient) = Prog.Clima.Mesi(mese).IrrGiorno(iIrr)
            Next

            Qsol = Me.CalcQsolWrif(Index, mese, irr, ZenvozoUtil.GiorniMese(mese))

            '   Calcola apporti solari (opache)
            QsolOp = Me.CalcQsolOpRif(Index, mese, irr, ZenvozoUtil.GiorniMese(mese), bAnno)

            '   Calcola apporti interni
            Qint = Me.CalcQint(Index, ZenvozoUtil.GiorniMese(mese))

            '   Calcola costante di tempo della zona...
            If QTrasp + Qve <> 0 Then
                ' The extra-flow loss is added to the loss term and the opaque solar gain is
                ' subtracted from it, not added to the gains. Months whose transmission plus
                ' ventilation loss is exactly zero are skipped, so CalcGammaRif never receives a
                ' zero loss.
                zona.CalcGammaRif(QTrasp + Qext - QsolOp, Qve, Qsol, Qint, mese, 0, bImp)
            End If

        Next

        '   Calcola le condizioni di inizio e fine periodo
        zona.CalcGiorniRiscRif(bImp, bAnno)

#End Region


#Region "Calcolo delle temperature medie mensili"

        ' The first pass works on whole months to find the period boundaries. This call and the
        ' second pass then work on the hours inside the period.
        zona.CalcClimaMesiRif(0, bImp, bAnno)

#End Region


#Region "Calcolo delle dispersioni mese per mese"

        Dim TzetaEsterno As Double
        Dim TzetaInterno As Double

        Dim irrIn(8) As Double
        Dim irrFin(8) As Double

        Dim nOre As Integer
        Dim iMeseIn As Integer
        Dim iMeseFin As Integer

        If bImp = 1 Then

            ' TzetaEsterno is loaded from the start-month value and TzetaInterno from the
            ' end-month value. The start and end branches of the loop below depend on this
            ' pairing.
            TzetaEsterno = zona.TmeseRiscIniImpRif
            TzetaInterno = zona.TmeseRiscFinImpRif

            For iOrient = 0 To 8
                irrIn(iOrient) = zona.irrMeseRiscIniImpRif(iOrient)
                irrFin(iOrient) = zona.irrMeseRiscFinImpRif(iOrient)
            Next

            iMeseIn = zona.riscMeseIniImpRif
            iMeseFin = zona.riscMeseFinImpRif

        Else

            TzetaEsterno = zona.TmeseRiscIniFabbRif
            TzetaInterno = zona.TmeseRiscFinFabbRif

            For iOrient = 0 To 8
                irrIn(iOrient) = zona.irrMeseRiscIniFabbRif(iOrient)
                irrFin(iOrient) = zona.irrMeseRiscFinFabbRif(iOrient)
            Next

            iMeseIn = zona.riscMeseIniFabbRif
            iMeseFin = zona.riscMeseFinFabbRif

        End If


        For mese As Integer = 1 To 12

            '   Numero di ore
            If bImp = 1 Then
                ' Hours inside the heating period for this month. The plant table also varies by
                ' year; the envelope table does not.
                nOre = zona.riscImpRif(bAnno, mese)
            Else
                nOre = zona.riscRif(mese)
            End If

            '   Mese di fine 
            If mese = iMeseFin Then
                QTrasp = zona.CalcQTrif(zona.TintI, TzetaInterno, nOre)
                '   Calcola dispersioni per ventilazione
                If bImp = 1 Then
                    If zona.vent.Brisc = 0 Then
                        Qve = zona.CalcQve(mese, zona.TintI, TzetaInterno, nOre, 0)
                    Else
                        Qve = 0
                    End If
                Else
                    Qve = zona.CalcQve(mese, zona.TintI, TzetaInterno, nOre, 1)
                End If

                '   Calcola apporti solari
                Qsol = Me.CalcQsolWrif(Index, mese, irrFin, nOre)
                '   Calcola apporti solari (opache)
                QsolOp = Me.CalcQsolOpRif(Index, mese, irrFin, nOre, bAnno)

                '   Mese di inizio 
            ElseIf mese = iMeseIn Then
                QTrasp = zona.CalcQTrif(zona.TintI, TzetaEsterno, nOre)
                '   Calcola dispersioni per ventilazione
                If bImp = 1 Then
                    If zona.vent.Brisc = 0 Then
                        Qve = zona.CalcQve(mese, zona.TintI, TzetaEsterno, nOre, 0)
                    Else
                        Qve = 0
                    End If
                Else
                    Qve = zona.CalcQve(mese, zona.TintI, TzetaEsterno, nOre, 1)
                End If

                '   Calcola apporti solari
                Qsol = Me.CalcQsolWrif(Index, mese, irrIn, nOre)
                '   Calcola apporti solari (opache)
                QsolOp = Me.CalcQsolOpRif(Index, mese, irrIn, nOre, bAnno)

                '   Mese intermedio
            Else
                QTrasp = zona.CalcQTrif(zona.TintI, Prog.Clima.Mesi(mese).Te, nOre)
                '   Calcola dispersioni per ventilazione
                If bImp = 1 Then
                    If zona.vent.Brisc = 0 Then
                        Qve = zona.CalcQve(mese, zona.TintI, Prog.Clima.Mesi(mese).Te, nOre, 0)
                    Else
                        Qve = 0
                    End If
                Else
                    Qve = zona.CalcQve(mese, zona.TintI, Prog.Clima.Mesi(mese).Te, nOre, 1)
                End If

                '   Calcola apporti solari
                For iOrient = 0 To 8
                    iIrr = iOrient
                    If iIrr > 5 Then iIrr = 10 - iIrr
                    irr(iOrient) = Prog.Clima.Mesi(mese).IrrGiorno(iIrr)
                Next
                Qsol = Me.CalcQsolWrif(Index, mese, irr, nOre)
                '   Calcola apporti solari (opache)
                QsolOp = Me.CalcQsolOpRif(Index, mese, irr, nOre, bAnno)

            End If

            '   Calcola dispersioni per extraflusso
            Qext = Me.CalcQexRif(Index, mese, nOre, bAnno)
            '   Calcola apporti interni
            Qint = Me.CalcQint(Index, nOre)

            ' Gamma is recomputed for the same month from the period-length values before
            ' CalcQHndRif receives them.
            If QTrasp + Qve <> 0 Then
                zona.CalcGammaRif(QTrasp + Qext - QsolOp, Qve, Qsol, Qint, mese, 0, bImp)
            End If

            zona.CalcQHndRif(mese, QTrasp, Qext, Qve, Qint, Qsol, QsolOp, bImp, bAnno)

        Next


#End Region

        ' The total is built only after all 12 months have been passed to CalcQHndRif.
        zona.CalcQHndTotRif(bAnno)

    End Sub

    ''' <summary> Calcolo delle Dispersioni per trasmissione, ventilazione, solari, interne e extra in export 
    ''' </summary>
    ''' <param name="Index">Indice della zona termica che si vuole calcolare</param>
    ''' <param name="bImp">0 = transmittanze medie, dati sulle partizioni dell'involucro; <br></br>
    ''' 1 = transmittanze della configurazione impiantistica che asserve la zona termica</param>
    ''' <remarks></remarks>
    Public Sub CalcQCndRif(ByVal Index As Integer, ByVal bImp As Byte, ByVal bAnno As Byte)

        Dim zona As ClsZona = Me.zoneH(Index)

        Me.CalcHTrif(Index, bAnno)

        ' Unlike heating, cooling init, period and hour tables take no year, and raffrImpRif is
        ' indexed by month only.
        zona.InitRaffrRif(bImp)


#Region "Calcolo mese per mese del rapporto e delle costanti temporali della zona"

        Dim QTrasp As Double
        Dim Qve As Double
        Dim Qext As Double
        Dim Qsol As Double
        Dim QsolOp As Double
        Dim Qint As Double

        Dim irr(8) As Double
        Dim iOrient As Integer
        Dim iIrr As Integer


        '   Calcola gamma e a per ogni mese
        For mese As Integer = 1 To 12

            '   Calcola dispersioni per trasmissione
            QTrasp = zona.CalcQTrif(zona.TintE, Prog.Clima.Mesi(mese).Te, ZenvozoUtil.GiorniMese(mese))
            '   Calcola dispersioni per extraflusso
            Qext = Me.CalcQexRif(Index, mese, ZenvozoUtil.GiorniMese(mese), bAnno)

            '   Calcola dispersioni per ventilazione
            If bImp = 1 Then
                If zona.vent.Braffr = 0 Then
                    Qve = zona.CalcQve(mese, zona.TintE, Prog.Clima.Mesi(mese).Te, ZenvozoUtil.GiorniMese(mese), 0)
                Else
                    Qve = 0
                End If
            Else
                Qve = zona.CalcQve(mese, zona.TintE, Prog.Clima.Mesi(mese).Te, ZenvozoUtil.GiorniMese(mese), 1)
            End If

            '   Calcola apporti solari
            For iOrient = 0 To 8
                iIrr = iOrient
                If iIrr > 5 Then iIrr = 10 - iIrr
                irr(iOrient) = Prog.Clima.Mesi(mese).IrrGiorno(iIrr)
            Next
            Qsol = Me.CalcQsolWrif(Index, mese, irr, ZenvozoUtil.GiorniMese(mese))

            '   Calcola apporti solari (opache)
            QsolOp = Me.CalcQsolOpRif(Index, mese, irr, ZenvozoUtil.GiorniMese(mese), bAnno)

            '   Calcola apporti interni
            Qint = Me.CalcQint(Index, ZenvozoUtil.GiorniMese(mese))

            '   Calcola costante di tempo della zona...
            If QTrasp + Qve <> 0 Then
                ' The sixth argument is 1 for cooling and 0 for heating. The same flag goes to
                ' CalcClimaMesiRif below.
                zona.CalcGammaRif(QTrasp + Qext - QsolOp, Qve, Qsol, Qint, mese, 1, bImp)
            End If

        Next

        '   Calcola le condizioni di inizio e fine periodo
        zona.CalcGiorniRaffrRif(bImp)

#End Region


#Region "Calcolo delle temperature medie mensili"

        zona.CalcClimaMesiRif(1, bImp, bAnno)

#End Region


#Region "Calcolo delle dispersioni mese per mese"

        Dim TzetaEsterno As Double
        Dim TzetaInterno As Double

        Dim irrIn(8) As Double
        Dim irrFin(8) As Double

        Dim nOre As Integer
        Dim iMeseIn As Integer
        Dim iMeseFin As Integer

        If bImp = 1 Then

            TzetaEsterno = zona.TmeseRaffrIniImpRif
            TzetaInterno = zona.TmeseRaffrFinImpRif

            For iOrient = 0 To 8
                irrIn(iOrient) = zona.irrMeseRaffrIniImpRif(iOrient)
                irrFin(iOrient) = zona.irrMeseRaffrFinImpRif(iOrient)
            Next

            iMeseIn = zona.raffrMeseIniImpRif
            iMeseFin = zona.raffrMeseFinImpRif

        Else

            TzetaEsterno = zona.TmeseRaffrIniFabbRif
            TzetaInterno = zona.TmeseRaffrFinFabbRif

            For iOrient = 0 To 8
                irrIn(iOrient) = zona.irrMeseRaffrIniFabbRif(iOrient)
                irrFin(iOrient) = zona.irrMeseRaffrFinFabbRif(iOrient)
            Next

            iMeseIn = zona.raffrMeseIniFabbRif
            iMeseFin = zona.raffrMeseFinFabbRif

        End If


        For mese As Integer = 1 To 12

            '   Numero di ore
            If bImp = 1 Then
                nOre = zona.raffrImpRif(mese)
            Else
                nOre = zona.raffrRif(mese)
            End If

            '   Mese di fine 
            If mese = iMeseFin Then
                QTrasp = zona.CalcQTrif(zona.TintE, TzetaInterno, nOre)
                Qve = zona.CalcQve(mese, zona.TintE, TzetaInterno, nOre, 1)
                If bImp = 1 Then
                    If zona.vent.Braffr = 0 Then
                        Qve = zona.CalcQve(mese, zona.TintE, TzetaInterno, nOre, 0)
                    Else
                        Qve = 0
                    End If
                Else
                    Qve = zona.CalcQve(mese, zona.TintE, TzetaInterno, nOre, 1)
                End If

                '   Calcola apporti solari
                Qsol = Me.CalcQsolWrif(Index, mese, irrFin, nOre)
                '   Calcola apporti solari (opache)
                QsolOp = Me.CalcQsolOpRif(Index, mese, irrFin, nOre, bAnno)

                '   Mese di inizio 
            ElseIf mese = iMeseIn Then
                QTrasp = zona.CalcQTrif(zona.TintE, TzetaEsterno, nOre)

                '   Calcola dispersioni per ventilazione
                If bImp = 1 Then
                    If zona.vent.Braffr = 0 Then
                        Qve = zona.CalcQve(mese, zona.TintE, TzetaEsterno, nOre, 0)
                    Else
                        Qve = 0
                    End If
                Else
                    Qve = zona.CalcQve(mese, zona.TintE, TzetaEsterno, nOre, 1)
                End If

                '   Calcola apporti solari
                Qsol = Me.CalcQsolWrif(Index, mese, irrIn, nOre)
                '   Calcola apporti solari (opache)
                QsolOp = Me.CalcQsolOpRif(Index, mese, irrIn, nOre, bAnno)

                '   Mese intermedio
            Else
                QTrasp = zona.CalcQTrif(zona.TintE, Prog.Clima.Mesi(mese).Te, nOre)
                '   Calcola dispersioni per ventilazione

                If bImp = 1 Then
                    If zona.vent.Braffr = 0 Then
                        Qve = zona.CalcQve(mese, zona.TintE, Prog.Clima.Mesi(mese).Te, nOre, 0)
                    Else
                        Qve = 0
                    End If
                Else
                    Qve = zona.CalcQve(mese, zona.TintE, Prog.Clima.Mesi(mese).Te, nOre, 1)
                End If
                '   Calcola apporti solari
                For iOrient = 0 To 8
                    iIrr = iOrient
                    If iIrr > 5 Then iIrr = 10 - iIrr
                    irr(iOrient) = Prog.Clima.Mesi(mese).IrrGiorno(iIrr)
                Next
                Qsol = Me.CalcQsolWrif(Index, mese, irr, nOre)
                '   Calcola apporti solari (opache)
                QsolOp = Me.CalcQsolOpRif(Index, mese, irr, nOre, bAnno)

            End If

            '   Calcola dispersioni per extraflusso
            Qext = Me.CalcQexRif(Index, mese, nOre, bAnno)
            '   Calcola apporti interni
            Qint = Me.CalcQint(Index, nOre)

            If QTrasp + Qve <> 0 Then
                zona.CalcGammaRif(QTrasp + Qext - QsolOp, Qve, Qsol, Qint, mese, 1, bImp)
            End If

            zona.CalcQCndRif(mese, QTrasp, Qext, Qve, Qint, Qsol, QsolOp, bImp, bAnno)

        Next


#End Region

        zona.CalcQCndTotRif(bAnno)

    End Sub


#Region "Apporti gratuiti in export"

    ''' <summary> Calcola gli apporti solari attraverso le finestre in export
    ''' </summary>
    ''' <param name="Index">Indice della zona termica che si vuole calcolare</param>
    ''' <param name="indMese">Indice del mese di riferimento</param>
    ''' <param name="irr">Valore medio mensile dell'irraggiamento, per ogni orientamento [kWh/m2]</param>
    ''' <param name="nGiorni">Numero di giorni di riferimento [giorni/mese]</param>
    ''' <returns>Il valore degli apporti solari attraverso le finestre [kWh]</returns>
    ''' <remarks></remarks>
    Public Function CalcQsolWrif(ByVal Index As Integer, ByVal indMese As Integer, ByVal irr() As Double, ByVal nGiorni As Integer) As Double

        ' A negative index yields zero gain. Any other index must exist in zoneH.
        If Index < 0 Then Return 0

        Dim zona As ClsZona = Me.zoneH(Index)

        Dim qTot As Double = 0
        Dim aOmb As Double
        Dim qOmb As Double
        Dim iOrient As Integer

        For Each finestra As ClsFinestra In zona.struttEst.finestre


            ' The stored monthly solar flux is reset only when the period equals the whole month,
            ' as in the first pass.
            If nGiorni = ZenvozoUtil.GiorniMese(indMese) Then
                finestra.phiSolRif(indMese) = 0

            End If

            If finestra.Trasp.Ggln = 0 Then
                aOmb = 1
            Else
                ' The shading ratio scales the reference value by the window's own value. Example:
                ' 0.35 / 0.7 gives 0.5. Ggln = 0 falls back to 1, avoiding a division by zero.
                aOmb = ZenvozoRif.GglShRif / finestra.Trasp.Ggln
            End If

            '   Per ogni orientamento
            For iOrient = 0 To 8

                '   Calcola i fattori di ombreggiatura...e assegna il valore
                finestra.Ombre.CalcFshGlRif(aOmb, iOrient, indMese)

                '   Legge i dati di irradiazione relativi al mese
                qOmb = irr(iOrient) * finestra.Ombre.Fsh(iOrient, indMese) * finestra.AsolRif(iOrient, indMese)

                '   Calcola dispersioni
                qTot += qOmb * nGiorni

            Next

        Next

        Dim qTotPar As Double = 0
        Dim AolParete As Double = 0
        Dim FshAolParete As Double = 0

        ' Pareti verso locali interni
        Dim iz As Integer
        For iz = 0 To zoneU.Count - 1

            If zoneU(iz).Tipo = 2 Then

                ' struttInt is indexed with the unconditioned-zone index, so it needs one entry
                ' per element of zoneU, in the same order.
                Dim str As ClsStrutt = zona.struttInt(iz)
                If str.Ht > 0 Then
                    qTotPar = 0
                    AolParete = 0
                    FshAolParete = 0
                    For Each finestra As ClsFinestra In str.finestre
                        For iOrient = 0 To 8
                            qOmb = irr(iOrient) * finestra.Ombre.Fsh(iOrient, indMese) * finestra.AsolRif(iOrient, indMese) * nGiorni
                            qTotPar += qOmb
                        Next
                    Next
                    For Each finestra As ClsFinestra In zoneU(iz).struttEst.finestre
                        For iOrient = 0 To 8
                            FshAolParete += finestra.Ombre.Fsh(iOrient, indMese) * finestra.AsolRif(iOrient, indMese)
                            AolParete += finestra.Area * finestra.Nr(iOrient)
                        Next
                    Next
                    If AolParete > 0 Then
                        ' Gains through the internal partition windows are scaled by the shaded
                        ' share of the unconditioned zone's outer window area. Example: 3 / 6
                        ' halves qTotPar. The step is skipped while no outer window area has been
                        ' summed.
                        qTot += qTotPar * FshAolParete / AolParete
                    End If
                End If

            End If

        Next


        Return qTot

    End Function

    ''' <summary> Calcola gli apporti solari attraverso le pareti opache in export
    ''' </summary>
    ''' <param name="Index">Indice della zona termica che si vuole calcolare</param>
    ''' <param name="indMese">Indice del mese di riferimento</param>
    ''' <param name="irr">Valore medio mensile dell'irraggiamento, per ogni orientamento [kWh/m2]</param>
    ''' <param name="nGiorni">Numero di giorni di riferimento [giorni/mese]</param>
    ''' <returns>Il valore degli apporti solari attraverso le pareti opache [kWh]</returns>
    ''' <remarks></remarks>
    Public Function CalcQsolOpRif(ByVal Index As Integer, ByVal indMese As Integer, ByVal irr() As Double, ByVal nGiorni As Integer, ByVal bAnno As Byte) As Double

        If Index < 0 Then Return 0

        Dim zona As ClsZona = Me.zoneH(Index)

        zona.struttEst.CalcPhiSolRif(Me.bAnnoRif)

        Dim qTot As Double = 0
        Dim qOmb As Double
        Dim iOrient As Integer


        '   Pareti Opache
        For Each parete As ClsPareteLeto In zona.struttEst.pareti

            ' As for windows, the stored flux is reset only on whole-month calls.
            If nGiorni = ZenvozoUtil.GiorniMese(indMese) Then parete.phiSolRif(indMese) = 0

            '   Per ogni orientamento
            For iOrient = 0 To 8

                '   Legge i dati di irradiazione relativi al mese
                qOmb = irr(iOrient) * parete.Ombre.Fsh(iOrient, indMese) * parete.AsolRif(iOrient)

                '   Calcola dispersioni
                qTot += qOmb * nGiorni

            Next

        Next


        '   Contributo delle coperture e pareti opache 

        Dim str As ClsStrutt
        Dim q3 As Double
        Dim areaTot As Double = 0
        Dim fshGl As Double = 0
        Dim qApLna As Double = 0
        Dim aolGl As Double = 0

        '   1.   Pareti verso esterno
        For iz As Integer = 0 To zoneU.Count - 1
            ' CalcBtr runs for every unconditioned zone, including those skipped below, so Btr is
            ' current before it is read.
            Call CalcBtr(iz)


            '   Solo se la pareti verso esterno è efficace e ci sono partizioni verso esterno
            If zoneU(iz).BsemplHU = 0 Then
                str = zona.struttInt(iz)
                If str.Ht > 0 Then
                    areaTot = 0
                    fshGl = 0
                    qApLna = 0
                    aolGl = 0

                    Dim strext As ClsStrutt = zoneU(iz).struttEst

                    '   Apporti diretti
                    Dim qApDir As Double = 0

                    For Each finestra As ClsFinestra In strext.finestre

                        For iOrient = 0 To 8
                            qOmb = irr(iOrient) * finestra.Ombre.Fsh(iOrient, indMese) * finestra.AsolRif(iOrient, indMese) * nGiorni
                            qApDir += qOmb

                            If zoneU(iz).Tipo = 2 Then
                                '   Fattore di ombreggiatura generale
                                If iOrient = 0 Then areaTot += finestra.AreaTot
                                fshGl += finestra.Ombre.Fsh(iOrient, indMese) * finestra.AsolRif(iOrient, indMese)
                            End If
                        Next

                    Next

                    For Each parete As ClsPareteLeto In strext.pareti
                        For iOrient = 0 To 8
                            qOmb = irr(iOrient) * parete.Ombre.Fsh(iOrient, indMese) * parete.AsolRif(iOrient) * nGiorni
                            qApDir += qOmb
                        Next
                    Next


                    '   Di tutto ciò che di scalda la parte che perviene all'interno dell'edificio
                    q3 = str.HtRif / zoneU(iz).Hiu * (1 - zoneU(iz).Btr) * qApDir
                    qTot += q3

                    '   Quella parte che perviene al LNA

                    If zoneU(iz).Tipo = 2 AndAlso areaTot > 0 Then

                        '   Contributo dell'area di solar nella stanza di attraversamento
                        For cdz As Integer = 0 To zoneH.Count - 1
                            ' Every heated zone facing this unconditioned zone adds to qApLna, not
                            ' only the zone being computed.
                            If zoneH(cdz).struttInt(iz).HtRif > 0 Then
                                For Each parete As ClsPareteLeto In zoneH(cdz).struttInt(iz).pareti
                                    For iOrient = 0 To 8
                                        ' Each wall in these lists must be a ClsPareteTermica;
                                        ' otherwise CType throws InvalidCastException.
                                        qOmb = irr(iOrient) * parete.Ombre.Fsh(iOrient, indMese) * parete.SupEst.Alpha * parete.AreeOrient(iOrient) * nGiorni
                                        qApLna += qOmb
                                    Next
                                    '   Solo per la stanza stessa aggiunge il contributo dell'area di parete opaca verso esterno
                                    If cdz = Index Then
                                        For iOrient = 0 To 8
                                            aolGl += irr(iOrient) * parete.Ombre.Fsh(iOrient, indMese) * parete.AsolRif(iOrient) * nGiorni
                                        Next
                                    End If
                                Next
                            End If
                        Next

                        '   Contributo dell'area di solar nel L.N.A.
                        For Each parete As ClsPareteLeto In zoneU(iz).divInt(0).pareti
                            For iOrient = 0 To 8
                                qOmb = irr(iOrient) * parete.Ombre.Fsh(iOrient, indMese) * parete.SupEst.Alpha * parete.AreeOrient(iOrient) * nGiorni
                                qApLna += qOmb
                            Next
                        Next

                        ' BsemplTerr = 1 reads the detailed ground and crawl-space structures.
                        ' Otherwise each ground element contributes once, using irr(0) and no
                        ' shading factor: the suspended floor when Bvesp = 1, the floor otherwise.
                        If zoneU(iz).BsemplTerr = 1 Then
                            '   Pavimento a terra (schemi reali)
                            For Each parete As ClsPareteLeto In zoneU(iz).struttTerr.pareti
                                For iOrient = 0 To 8
                                    qOmb = irr(iOrient) * parete.Ombre.Fsh(iOrient, indMese) * parete.SupEst.Alpha * parete.AreeOrient(iOrient) * nGiorni
                                    qApLna += qOmb
                                Next
                            Next
                            '   Pavimento di divisione con vespaio (schemi reali)
                            For Each parete As ClsPareteLeto In zoneU(iz).struttVesp.pareti
                                For iOrient = 0 To 8
                                    qOmb = irr(iOrient) * parete.Ombre.Fsh(iOrient, indMese) * parete.SupEst.Alpha * parete.AreeOrient(iOrient) * nGiorni
                                    qApLna += qOmb
                                Next
                            Next
                        Else
                            '   Pavimento a terra (schemi semplificati)
                            For Each terra As ClsTerra In zoneU(iz).controterra
                                If terra.Bvesp = 1 Then
                                    '   Pavimento di divisione con vespaio 
                                    qApLna += irr(0) * terra.PavSosp.Alpha * terra.PavSosp.Area * nGiorni

                                Else
                                    '   Pavimento a terra
                                    qApLna += irr(0) * terra.Pavimento.Alpha * terra.Pavimento.Area * nGiorni
                                End If
                            Next
                        End If

                        '   Di tutto ciò che si scalda la parte che perviene all'interno dell'edificio
                        q3 = (str.HtRif / zoneU(iz).Hiu * (1 - zoneU(iz).Btr) * qApLna + zoneU(iz).Btr * aolGl) * fshGl / areaTot
                        qTot += q3

                    End If

                End If
            End If

        Next

        Return qTot

    End Function

    ''' <summary>
    ''' Calcola i fabbisogni degli impianti di ACS e di riscaldamento per ogni zona termica in export
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CalcQwRif(bAnno As Byte)

        Dim iImp As Integer, iMese As Integer

        Dim den As Double, num As Double

        '   CALCOLA Qzacs.rif PER TUTTI GLI IMPIANTI DI ACS
        Dim nImp As Integer = Me.impAcs.Count
        ' ACS plants are processed first, with a 1-based index. The heating loop below reads their
        ' output and distribution and storage losses.
        For iImp = 1 To nImp
            Me.CalcQinAcsRif(iImp)
        Next


        Dim imp As ClsImpianto

        '   CALCOLA Qzrisc.rif PER TUTTI GLI IMPIANTI
        nImp = Me.impRisc.Count
        ' With no heating plants, QHnd1Rif and QHnd1totRif are left untouched for every zone.
        For iImp = 1 To nImp

            imp = Me.impRisc(iImp - 1)
            '   Inizializza
            For iMese = 1 To 12
                imp.QoutRif(iMese) = 0
            Next

            '   Per ogni zona
            For Each zona As ClsZona In Me.zoneH


                For iMese = 1 To 12
                    '   Se presente rete ACS
                    If zona.BacsAssente = 0 And zona.IDimpAcs > 0 And zona.IDimpAcs <= Me.impAcs.Count Then

                        With Me.impAcs(zona.IDimpAcs - 1)

                            '   Se alimentazione da ACS al riscaldamento...
                            If zona.riscImpRif(bAnno, iMese) > 0 And .Qout(iMese) > 0 Then

                                '   Perdite a carico al denominatore 
                                den = .distrUtenza.QlRh(iMese) + .distrPrim.QlRh(iMese) + .distrGener.QlRh(iMese) _
                                          + .accumulo.QlRh(iMese)

                                ' Recovered ACS losses are taken off the zone need in proportion
                                ' to heating hours: need - hours * Qhw * losses / (Qout * days).
                                ' Example: 1000 - 600 * 10 * 50 / (300 * 30) = 1000 - 33.3 =
                                ' 966.7. Multiplication binds before the subtraction, so only the
                                ' recovered part is subtracted.
                                num = zona.QHndImpRif(bAnno, iMese) - zona.riscImpRif(bAnno, iMese) _
                                     * zona.Qhw(iMese) * den / (.Qout(iMese) * ZenvozoUtil.GiorniMese(iMese))

                                ' When recovered losses exceed the need, the month's need is
                                ' clamped to zero instead of going negative.
                                If num < 0 Then num = 0

                                zona.QHnd1Rif(bAnno, iMese) = num

                            Else

                                zona.QHnd1Rif(bAnno, iMese) = zona.QHndImpRif(bAnno, iMese)

                            End If

                        End With

                    Else

                        zona.QHnd1Rif(bAnno, iMese) = zona.QHndImpRif(bAnno, iMese)

                    End If

                    ' The zone need is weighted by its maxImpRisc entry for this plant, so zones
                    ' with a zero entry add nothing to it.
                    imp.QoutRif(iMese) += zona.maxImpRisc(iImp - 1) * zona.QHnd1Rif(bAnno, iMese)

                Next

                ' The zone total is rebuilt from the 12 monthly values on every pass over the
                ' plants.
                zona.QHnd1totRif(bAnno) = 0
                For iMese = 1 To 12
                    zona.QHnd1totRif(bAnno) += zona.QHnd1Rif(bAnno, iMese)
                Next

            Next

        Next


    End Sub


    ''' <summary> 
    ''' Calcolo delle grandezze energetiche in ingresso un impianto corrente di ACS (export)
    ''' </summary>
    ''' <param name="Index">Indice dell'impianto di ACS da calcolare</param>
    ''' <remarks></remarks>
    Public Sub CalcQinAcsRif(ByVal Index As Integer)

        Dim imp As ClsImpianto = Me.impAcs(Index - 1)
        '   Aggiorna l'output
        For im As Integer = 1 To 12
            ' The reference ACS output is the actual output, month by month.
            imp.QoutRif(im) = imp.Qout(im)
        Next

        imp.CalcQgnOutRif()

        '   Calcola le grandezze legate al generatore
        For Each gen As ClsGeneratore In imp.generazione.generatori

            ' AndAlso stops before the lookup when either 1-based index is out of range. CatGen =
            ' 0 marks an ACS generator linked to a heating generator.
            If gen.CatGen = 0 AndAlso _
               gen.IndImpH <= Me.impRisc.Count AndAlso gen.IndGenH > 0 AndAlso _
                gen.IndImpH > 0 AndAlso gen.IndGenH <= Me.impRisc(gen.IndImpH - 1).generazione.generatori.Count Then

                Dim genR As ClsGeneratore = Me.impRisc(gen.IndImpH - 1).generazione.generatori(gen.IndGenH - 1)

                '   riferimento al generatore Risc
                Select Case genR.CatGen

                    Case 1, 3 ' Caldaie
                        '   parametro come per Boyler
                        Select Case genR.IndCombust
                            Case 1
                                gen.etaRif = 0.85
                            Case 2, 3, 4
                                gen.etaRif = 0.8
                            Case 5
                                gen.etaRif = 0.7
                            Case 6
                                gen.etaRif = 0.65
                            Case 7
                                gen.etaRif = 0.75
                        End Select

                    Case 2
                        '   prestazioni come specificate 
                        Select Case genR.TipoGen
                            Case 1, 4
                                gen.etaRif = 2.5
                            Case 2
                                gen.etaRif = 1.1
                            Case 3
                                gen.etaRif = 1.05
                        End Select

                    Case 4 ' a Biomassa
                        gen.etaRif = 0.55

                    Case 5 ' cogeneratori
                        gen.etaRif = 0.97

                    Case 6 ' solari
                        gen.etaRif = 0.3

                        ' Months use indices 1 to 12; index 0 is unused.
                        Dim rend(12) As Double
                        With CType(genR, ClsSolTerm)

                            For iMese As Integer = 1 To 12

                                ' gen.QoutRif must already be set by CalcQgnOutRif above.
                                gen.QinRif(iMese) = gen.QoutRif(iMese)

                                '   Calcola prestazioni
                                rend(iMese) = .pannello(iMese) * .Area * gen.etaRif * .Pw(iMese)
                                ' Example: output 100, solar yield 40 gives residual 60 and input
                                ' 40. A yield of 120 gives residual 0 and input 100.
                                gen.QresRif(iMese) = gen.QinRif(iMese) - rend(iMese)

                                '   Aggiornamento dati
                                If gen.QresRif(iMese) < 0 Then
                                    gen.QresRif(iMese) = 0
                                Else
                                    gen.QinRif(iMese) = rend(iMese)
                                End If

                                ' All solar input counts as renewable primary energy.
                                gen.QpNrenRif(iMese) = 0        ' (espressi direttamente in kWh, al massimo li si considera EP_RISC)
                                gen.QpRenRif(iMese) = gen.QinRif(iMese)

                            Next

                        End With

                End Select

                ' FP rif
                gen.FpNren = genR.FpNren
                ' Both primary-energy factors are copied from the linked heating generator
                ' whatever its category.
                gen.FpRen = genR.FpRen

            End If

        Next

        '   Calcola le grandezze in ingresso al suo interno
        imp.CalcQinRif()


    End Sub


    ''' <summary> Calcolo delle grandezze legati ai generatori funzionanti dell'acqua calda 
    ''' e le renditebilità degli impianti in export
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CalcQimpHacsRif()

        '   Calcola le grandezze legate al generatore degli impianti di riscaldamento
        For Each imp As ClsImpianto In Me.impRisc
            ' Heating generator output is computed before the ACS plants.
            imp.CalcQgnOutRif()
        Next


        For Each imp As ClsImpianto In Me.impAcs
            '   Calcola le grandezze legate al generatore degli impianti di ACS
            imp.CalcQgnOutRif()
            imp.CalcQinRif()
        Next


        Dim nImp As Integer = Me.impRisc.Count
        For iImp As Integer = 1 To nImp

            '   Calcola le perdite distributive
            Me.impRisc(iImp - 1).uta.Gwv = CalcGwv(iImp)
            Me.impRisc(iImp - 1).CalcQinRif()

        Next


    End Sub


    ''' <summary>  
    ''' Calcola le grandezze energetiche in ingresso un impianto degli iomianti di condizionamento (export)
    ''' </summary>
    ''' <param name="Index">Indice dell'impianto di condizionamento da calcolare</param>
    ''' <remarks></remarks>
    Public Sub CalcQimpCrif(ByVal Index As Integer)

        Dim imp As ClsImpianto = Me.impRaffr(Index - 1)
        '   Aggiorna l'output
        For im As Integer = 1 To 12
            ' The monthly and yearly outputs are reset because the zone loop below adds to them.
            imp.QoutRif(im) = 0
        Next
        imp.QoutTotRif = 0


        '   Calcola le grandezze legate al generatore

        '   somma dei fabbisogni mensili delle zone alimentate dall'impianto
        Dim zona As ClsZona
        For iz As Integer = 0 To Me.zoneH.Count - 1
            zona = Me.zoneH(iz)
            ' IDimpRaffr is compared with the 1-based plant index. A zone with any other value
            ' does not feed this plant.
            If zona.IDimpRaffr = Index Then

                For iMese As Integer = 1 To 12
                    ' The year comes from the bAnnoRif field, since this method takes none.
                    imp.QoutRif(iMese) += zona.QCndImpRif(bAnnoRif, iMese)
                    imp.QoutTotRif += zona.QCndImpRif(bAnnoRif, iMese)
                Next

            End If
        Next


        ' Generator output must be computed before the input quantities that derive from it.
        imp.CalcQgnOutRif()

        '   le grandezze a valle Qin dipendono da tutti Qout che può 
        '   soddisfare la sua potenza
        imp.CalcQinRif()


    End Sub

#End Region


End Class
