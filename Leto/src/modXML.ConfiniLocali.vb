' Writes the XML elements that describe one heated zone: its boundary surfaces and thermal
' bridges, ventilation, internal gains and lighting. It also writes building-wide summaries:
' transport systems, and annual and monthly photovoltaic values. Every Tag routine writes an
' opening element to the shared StreamWriter, nests its children through Tag or other Tag
' routines, then writes the closing element, so the output order is exactly the call order. While
' surfaces are written, the module-level sums supOp, supVe, UmOp and UmVe collect areas and
' area-weighted transmittances. TagTrasmissione turns the U sums into averages, and
' TagAltriDatiSintetici writes them.
Imports System.IO
Imports torvemex.base
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Module modXML

    ''' <summary>
    ''' Writes the boundary toward unheated zones. Entry i-1 of zo.struttInt is read in step with
    ''' entry i-1 of Prog.edif.zoneU, so struttInt needs at least as many entries as zoneU. Only
    ''' entries whose Ht is positive are exported. The three passes write all opaque surfaces first,
    ''' then all glazed ones, then all thermal bridges, and each element carries the unheated zone's
    ''' description as idAmbienteConfinante.
    ''' </summary>
    Private Sub TagConfineAmbienteNonClimatizzato(ByRef f As StreamWriter, ByRef zo As ClsZona, ByVal bER As Byte)
        f.WriteLine("<confineAmbienteNonClimatizzato>")

        For i = 1 To Prog.edif.zoneU.Count
            If zo.struttInt(i - 1).Ht > 0 Then
                For Each Pa As ClsPareteLeto In zo.struttInt(i - 1).pareti
                    ' Orientation indices run from 0 to 8: index 0 is written with inclinazione 0,
                    ' and 1 to 8 as vertical with an azimuth. Only orientations with a positive
                    ' area produce an element.
                    For II = 0 To 8
                        If Pa.AreeOrient(II) > 0 Then
                            TagSuperficieOpaca(f, Pa, II, 1, Prog.edif.zoneU(i - 1).Descr)
                            ' UmOp holds the sum of U times area here and becomes an average only
                            ' after TagTrasmissione divides it by supOp.
                            supOp += Pa.AreeOrient(II)
                            UmOp += Pa.U * Pa.AreeOrient(II)
                        End If
                    Next
                Next
            End If
        Next

        For i = 1 To Prog.edif.zoneU.Count
            If zo.struttInt(i - 1).Ht > 0 Then
                For Each Fin As ClsFinestra In zo.struttInt(i - 1).finestre
                    For II = 0 To 8
                        If Fin.Nr(II) > 0 Then
                            TagSuperficieVetrata(f, Fin, II, 1, Prog.edif.zoneU(i - 1).Descr, bER)
                            ' The glazed area counts every copy of the window: a 1.5 m² window
                            ' with Nr 4 in this orientation adds 6 m².
                            supVe += Fin.Area * Fin.Nr(II)
                            UmVe += Fin.Ucorr * Fin.Area * Fin.Nr(II)
                        End If
                    Next
                Next
            End If
        Next

        For i = 1 To Prog.edif.zoneU.Count
            If zo.struttInt(i - 1).Ht > 0 Then
                For Each Gi As ClsGiunto In zo.struttInt(i - 1).ponti
                    TagPonteTermico(f, Gi, Prog.edif.zoneU(i - 1).Descr)
                Next
            End If
        Next

        f.WriteLine("</confineAmbienteNonClimatizzato>")
    End Sub

    ''' <summary>
    ''' Writes one thermal bridge. Its category letter code becomes an index from 0 to 7, and any
    ''' code not listed keeps the default 8; for example "Bw1" gives 1 and "Wc" gives 7.
    ''' </summary>
    Private Sub TagPonteTermico(ByRef f As StreamWriter, ByRef pon As ClsGiunto, ByVal descrAmbConf As String)
        f.WriteLine("<PonteTermico>")

        Tag(f, "descrizione", pon.Descr)

        If Not descrAmbConf = "" Then
            ' A description longer than 38 characters is cut to its first 37. A 40-character name
            ' therefore becomes 37 characters, while one of exactly 38 stays whole.
            If descrAmbConf.Length > 38 Then descrAmbConf = descrAmbConf.Substring(0, 37)
            Tag(f, "idAmbienteConfinante", descrAmbConf)
        End If

        Dim II As Integer = 8
        Select Case pon.Cat
            Case "R"
                II = 0
            Case "B", "Bw", "Bw1", "Bw2"
                II = 1
            Case "C", "Ca", "Cb"
                II = 2
            Case "IF", "SF", "NF"
                II = 3
            Case "IW", "IWb"
                II = 4
            Case "GF"
                II = 5
            Case "P"
                II = 6
            Case "W", "Wa", "Wb", "Wc", "Wd"
                II = 7
        End Select

        Tag(f, "categoria", II)

        ' The format string writes sixteen decimal places, the precision used for most numeric
        ' values in this module.
        Tag(f, "trasmittanzaLineare", pon.Psi, "0.0000000000000000")
        Tag(f, "lunghezza", pon.LunghTot, "0.0000000000000000")

        f.WriteLine("</PonteTermico>")
    End Sub

    ''' <summary>
    ''' Writes twelve monthly solar-gain values for a window: the month's irradiance for this
    ''' orientation times the shading factor and Asol, both taken per orientation and month. When
    ''' tipo is not 0, as on the unheated boundary, twelve zeros are written so the element still
    ''' has twelve children.
    ''' </summary>
    Private Sub TagApportiSolari(ByRef f As StreamWriter, ByRef fin As ClsFinestra, ByVal bOrient As Integer, ByVal tipo As Byte)
        f.WriteLine("<apportiSolari>")

        Dim Q As Double
        For i = 1 To 12
            If tipo = 0 Then
                Q = Prog.Clima.Mesi(i).Irr(bOrient) * fin.Ombre.Fsh(bOrient, i) * fin.Asol(bOrient, i)
            Else
                Q = 0
            End If
            Tag(f, "valore", Q, "0.0000000000000000")
        Next

        f.WriteLine("</apportiSolari>")
    End Sub

    ''' <summary>
    ''' When bEr is 1, writes a single scalar schermatureMobili that is the mean of the twelve
    ''' monthly FshGl values, then returns. For example, six months at 0.6 and six at 1.0 give 0.8.
    ''' Otherwise it writes a block with twelve monthly values.
    ''' </summary>
    Private Sub TagSchermatureMobili(ByRef f As StreamWriter, ByRef fin As ClsFinestra, ByVal bOrient As Integer, ByVal bEr As Byte)
        If bEr = 1 Then
            Dim R As Double
            For i = 1 To 12
                R += fin.Ombre.FshGl(bOrient, i)
            Next
            R /= 12
            Tag(f, "schermatureMobili", R, "0.0000000000000000")
            Exit Sub
        End If

        f.WriteLine("<schermatureMobili>")

        For i = 1 To 12
            Tag(f, "valore", fin.Ombre.FshGl(bOrient, i), "0.0000000000000000")
        Next

        f.WriteLine("</schermatureMobili>")
    End Sub

    ''' <summary>
    ''' The monthly extra flux multiplies the diffuse shading factor, Rse, corrected U, window area,
    ''' Eps, the month's Hr and the number of windows. Every orientation other than horizontal index
    ''' 0 is then halved.
    ''' </summary>
    Private Sub TagExtraFlusso(ByRef f As StreamWriter, ByRef fin As ClsFinestra, ByVal bOrient As Integer, ByVal tipo As Byte)
        f.WriteLine("<extraFlusso>")

        Dim Q As Double
        For i = 1 To 12
            If tipo = 0 Then
                Q = fin.Ombre.FshD(bOrient) * fin.Trasp.Rse * fin.Ucorr * fin.Area * fin.Eps * Prog.Clima.Hr(i) * fin.Nr(bOrient)
                If bOrient > 0 Then Q *= 0.5
            Else
                Q = 0
            End If
            Tag(f, "valore", Q, "0.0000000000000000")
        Next

        f.WriteLine("</extraFlusso>")
    End Sub

    Private Sub TagFattoreOmbreggiatura(ByRef f As StreamWriter, ByRef fin As ClsFinestra, ByVal bOrient As Integer)
        f.WriteLine("<fattoreOmbreggiatura>")

        For i = 1 To 12
            Tag(f, "valore", fin.Ombre.Fsh(bOrient, i), "0.0000000000000000")
        Next

        f.WriteLine("</fattoreOmbreggiatura>")
    End Sub

    ''' <summary>
    ''' Writes one glazed surface in a fixed element order. Only tipo 0 (external) writes
    ''' esposizione and the shading factors. Movable shading is written for tipo 0, or on any
    ''' boundary when bEr is 1. Extra flux and solar gains are always written, as zeros when tipo is
    ''' not 0.
    ''' </summary>
    Private Sub TagSuperficieVetrata(ByRef f As StreamWriter, ByRef fin As ClsFinestra, ByVal bOrient As Integer, ByVal tipo As Byte, ByVal descrAmbConf As String, ByVal bEr As Byte)
        f.WriteLine("<superficieVetrata>")

        Tag(f, "descrizione", fin.Descr)

        If Not descrAmbConf = "" Then
            If descrAmbConf.Length > 38 Then descrAmbConf = descrAmbConf.Substring(0, 37)
            Tag(f, "idAmbienteConfinante", descrAmbConf)
        End If

        Tag(f, "superficieDisperdente", fin.Area * fin.Nr(bOrient), "0.0000000000000000")
        Tag(f, "areaVetro", fin.Trasp.Area * fin.Nr(bOrient), "0.0000000000000000")
        Tag(f, "perimetroVetro", fin.GiuntoTrasp.LunghTot * fin.Nr(bOrient), "0.0000000000000000")

        ' A negative frame area is clamped to zero, so areaTelaio is never written as negative.
        Dim aT As Double = fin.Telaio.Area * fin.Nr(bOrient)
        If aT < 0 Then aT = 0

        Tag(f, "areaTelaio", aT, "0.0000000000000000")
        Tag(f, "trasmittanzaInfisso", fin.U, "0.0000")
        Tag(f, "trasmittanzaInfissoCorretta", fin.Ucorr, "0.0000")
        Tag(f, "fonteTrasmittanzaInfisso", 0)

        Dim Id As String = fin.Descr
        If Id.Length > 38 Then Id = Id.Substring(0, 37)

        Tag(f, "idComponenteVetrata", Id)

        Tag(f, "deltaR", fin.Oscur.DeltaR, "0.0000000000000000")

        ' The orientation index becomes an azimuth that falls by 45 degrees for each step: 1 gives
        ' 0, 2 gives 315, and so on to 8, which gives 45. Index 0 keeps the default of 0.
        If tipo = 0 Then
            Dim a As Integer = 0
            Select Case bOrient
                Case 1
                    a = 0
                Case 2
                    a = 315
                Case 3
                    a = 270
                Case 4
                    a = 225
                Case 5
                    a = 180
                Case 6
                    a = 135
                Case 7
                    a = 90
                Case 8
                    a = 45
            End Select

            Tag(f, "esposizione", a)
        End If

        If bOrient = 0 Then
            Tag(f, "inclinazione", 0)
        Else
            Tag(f, "inclinazione", 90)
        End If
        If tipo = 0 Then
            TagFattoreOmbreggiatura(f, fin, bOrient)
            Tag(f, "fattoreOmbreggiaturaDiffusa", fin.Ombre.FshD(bOrient), "0.0000000000000000")
        End If
        ' With bEr 1, the scalar form of schermatureMobili is written even on unheated boundaries,
        ' where tipo is 1.
        If tipo = 0 Or bEr = 1 Then TagSchermatureMobili(f, fin, bOrient, bEr)
        TagExtraFlusso(f, fin, bOrient, tipo)
        TagApportiSolari(f, fin, bOrient, tipo)

        f.WriteLine("</superficieVetrata>")
    End Sub

    ''' <summary>
    ''' Wall version of the solar gains. Unlike the window version, Asol is indexed by orientation
    ''' only, so only irradiance and Fsh change from month to month.
    ''' </summary>
    Private Sub TagApportiSolari(ByRef f As StreamWriter, ByRef par As ClsPareteLeto, ByVal bOrient As Integer, ByVal tipo As Byte)
        f.WriteLine("<apportiSolari>")

        Dim Q As Double
        For i = 1 To 12
            If tipo = 0 Then
                Q = Prog.Clima.Mesi(i).Irr(bOrient) * par.Ombre.Fsh(bOrient, i) * par.Asol(bOrient)
            Else
                Q = 0
            End If
            Tag(f, "valore", Q, "0.0000000000000000")
        Next

        f.WriteLine("</apportiSolari>")
    End Sub

    Private Sub TagExtraFlusso(ByRef f As StreamWriter, ByRef par As ClsPareteLeto, ByVal bOrient As Integer, ByVal tipo As Byte)
        f.WriteLine("<extraFlusso>")

        Dim Q As Double
        For i = 1 To 12
            If tipo = 0 Then
                ' The area is the wall's area in this orientation and the emissivity comes from
                ' its external surface; the result is halved for vertical orientations, as for
                ' windows.
                Q = (par.Ombre.FshD(bOrient) * par.Rse * par.U * par.AreeOrient(bOrient) * par.SupEst.Eps * Prog.Clima.Hr(i))
                If bOrient > 0 Then Q *= 0.5
            Else
                Q = 0
            End If
            Tag(f, "valore", Q, "0.0000000000000000")
        Next

        f.WriteLine("</extraFlusso>")
    End Sub

    Private Sub TagFattoreOmbreggiatura(ByRef f As StreamWriter, ByRef par As ClsPareteLeto, ByVal bOrient As Integer)
        f.WriteLine("<fattoreOmbreggiatura>")

        For i = 1 To 12
            Tag(f, "valore", par.Ombre.Fsh(bOrient, i), "0.0000000000000000")
        Next

        f.WriteLine("</fattoreOmbreggiatura>")
    End Sub

    ''' <summary>
    ''' Writes one opaque surface. The element tipo comes from the wall's Orient: -1 gives 1, 0
    ''' gives 2, and any other value gives 0. When bChius is 1 it is 3 whatever Orient is. The
    ''' parameter tipo is separate: it selects the external (0) or unheated (1) form of the element.
    ''' </summary>
    Private Sub TagSuperficieOpaca(ByRef f As StreamWriter, ByRef par As ClsPareteLeto, ByVal bOri As Integer, ByVal tipo As Byte, ByVal descrAmbConf As String)
        f.WriteLine("<superficieOpaca>")

        Tag(f, "descrizione", par.Descr)

        Dim Tipo1 As Byte
        Select Case par.Orient
            Case -1
                Tipo1 = 1
            Case 0
                Tipo1 = 2
            Case Else
                Tipo1 = 0
        End Select

        If par.bChius = 1 Then Tipo1 = 3

        If Not descrAmbConf = "" Then
            If descrAmbConf.Length > 38 Then descrAmbConf = descrAmbConf.Substring(0, 37)
            Tag(f, "idAmbienteConfinante", descrAmbConf)
        End If

        Tag(f, "tipo", Tipo1)
        Tag(f, "superficieDisperdente", par.AreeOrient(bOri), "0.0000000000000000")
        Tag(f, "trasmittanza", par.U, "0.0000")
        Tag(f, "fonteTrasmittanza", 0)

        ' Same truncation rule as for the description: longer than 38 characters becomes the first
        ' 37.
        Dim Id As String = par.Descr
        If Id.Length > 0 Then
            If Id.Length > 38 Then Id = Id.Substring(0, 37)
        End If
        Tag(f, "idComponenteStratigrafia", Id)

        If tipo = 0 Then
            ' The colour index is shifted down by one and clamped at zero, so IndCol values of 0
            ' and 1 both give colore 0.
            Dim a As Integer = par.SupEst.IndCol - 1
            If a < 0 Then a = 0
            Tag(f, "colore", a)

            Dim b As Integer = 0
            Select Case bOri
                Case 1
                    b = 0
                Case 2
                    b = 315
                Case 3
                    b = 270
                Case 4
                    b = 225
                Case 5
                    b = 180
                Case 6
                    b = 135
                Case 7
                    b = 90
                Case 8
                    b = 45
            End Select

            Tag(f, "esposizione", b)
        End If

        If bOri = 0 Then
            Tag(f, "inclinazione", 0)
        Else
            Tag(f, "inclinazione", 90)
        End If

        If tipo = 0 Then
            ' A diffuse shading factor of zero is written as the literal text "1" rather than as
            ' zero.
            If par.Ombre.FshD(bOri) = 0 Then
                Tag(f, "fattoreOmbreggiaturaDiffusa", "1")
            Else
                Tag(f, "fattoreOmbreggiaturaDiffusa", par.Ombre.FshD(bOri), "0.0000000000000000")
            End If
        End If

        ' The thermal capacity is scaled by the area in this orientation only, so a wall split
        ' over several orientations divides its capacity among the elements.
        Tag(f, "capacitaTermica", par.ChiInt * par.AreeOrient(bOri), "0.0000000000000000")

        If tipo = 0 Then TagFattoreOmbreggiatura(f, par, bOri)
        If tipo < 3 Then
            TagExtraFlusso(f, par, bOri, tipo)
            TagApportiSolari(f, par, bOri, tipo)
        End If

        f.WriteLine("</superficieOpaca>")
    End Sub

    ''' <summary>
    ''' Writes the external boundary from zo.struttEst using tipo 0 and no bordering-zone id. Each
    ''' orientation with a positive area adds to the same module-level sums as the unheated
    ''' boundary.
    ''' </summary>
    Private Sub TagConfineEsterno(ByRef f As StreamWriter, ByRef zo As ClsZona, ByVal bER As Byte)
        f.WriteLine("<confineEsterno>")

        For Each Pa As ClsPareteLeto In zo.struttEst.pareti
            For II = 0 To 8
                If Pa.AreeOrient(II) > 0 Then
                    TagSuperficieOpaca(f, Pa, II, 0, "")
                    supOp += Pa.AreeOrient(II)
                    UmOp += Pa.U * Pa.AreeOrient(II)
                End If
            Next
        Next

        For Each Fin As ClsFinestra In zo.struttEst.finestre
            For II = 0 To 8
                If Fin.Nr(II) > 0 Then
                    TagSuperficieVetrata(f, Fin, II, 0, "", bER)
                    supVe += Fin.Area * Fin.Nr(II)
                    UmVe += Fin.Ucorr * Fin.Area * Fin.Nr(II)
                End If
            Next
        Next

        For Each Gi As ClsGiunto In zo.struttEst.ponti
            TagPonteTermico(f, Gi, "")
        Next

        f.WriteLine("</confineEsterno>")
    End Sub

    ''' <summary>
    ''' Writes the five boundary kinds in a fixed order. It then turns the accumulated U sums into
    ''' area-weighted means: walls of 10 m² at U 0.3 and 20 m² at U 0.6 give (3 + 12) / 30 = 0.5.
    ''' The area checks prevent dividing by zero when no surfaces were written.
    ''' </summary>
    Private Sub TagTrasmissione(ByRef f As StreamWriter, ByRef zo As ClsZona, ByVal bER As Byte)
        f.WriteLine("<trasmissione>")

        TagConfineEsterno(f, zo, bER)
        TagConfineAmbienteNonClimatizzato(f, zo, bER)
        TagConfineAmbienteClimatizzato(f, zo)
        TagConfineTerreno(f, zo)
        TagConfineInterno(f, zo)

        If supOp > 0 Then UmOp /= supOp
        If supVe > 0 Then UmVe /= supVe

        f.WriteLine("</trasmissione>")
    End Sub

    ''' <summary>
    ''' Adds up the installed power and weights the daylight factor by area. Rooms of 10 m² at 0.5
    ''' and 30 m² at 0.1 give (5 + 3) / 40 = 0.2. A result of exactly 1 is written as 0.999, and
    ''' with no rooms both values stay 0.
    ''' </summary>
    Private Sub TagIlluminazione(ByRef f As StreamWriter, ByRef zo As ClsZona)
        Dim Pn, A, fd As Double
        For Each l As ClsLocIllum In zo.illum.locali
            Pn += l.Pn
            A += l.area
            fd += l.FdAnno * l.area
        Next
        If A > 0 Then fd /= A
        If fd = 1 Then fd = 0.999

        f.WriteLine("<illuminazione>")

        Tag(f, "potenzaInstallata", Pn, "0.0000000000000000")
        Tag(f, "fattoreLuceDiurna", fd, "0.0000000000000000")

        f.WriteLine("</illuminazione>")
    End Sub

    ''' <summary>
    ''' Index is 1-based into Prog.edif.zoneH and also forms the id, so zone 3 is written as
    ''' "locale3". Lighting is written only when DestUso is greater than 1.
    ''' </summary>
    Private Sub TagLocale(ByRef f As StreamWriter, ByVal Index As Integer, ByVal bER As Byte)
        Dim zo As ClsZona = Prog.edif.zoneH(Index - 1)

        f.WriteLine("<locale>")

        TagIdentificativo(f, "locale" & CStr(Index), zo.Descr)

        Tag(f, "superficieNetta", zo.AreaN, "0.0000000000000000")
        Tag(f, "volumeNetto", zo.VolN, "0.0000000000000000")
        Tag(f, "altezzaNettaMedia", zo.Alt, "0.0000000000000000")

        TagTrasmissione(f, zo, bER)
        TagVentilazione(f, zo)
        TagApportiInterni(f, zo)
        If zo.DestUso > 1 Then TagIlluminazione(f, zo)

        TagZoneLoc(f)

        f.WriteLine("</locale>")
    End Sub

    ''' <summary>
    ''' Each list holds exactly one local, built from the same zone as its sub-building.
    ''' </summary>
    Private Sub TagListaLocali(ByRef f As StreamWriter, ByVal Index As Integer, ByVal bER As Byte)
        f.WriteLine("<listaLocali>")

        TagLocale(f, Index, bER)

        f.WriteLine("</listaLocali>")
    End Sub

    Private Sub TagIdentificativo(ByRef f As StreamWriter, ByVal ID As String, ByVal descr As String)
        f.WriteLine("<identificativo>")

        Tag(f, "id", ID)
        Tag(f, "descrizione", descr)

        f.WriteLine("</identificativo>")
    End Sub

    ''' <summary>
    ''' Uses the same 1-based zone index as TagLocale, giving ids such as "zona3", and converts the
    ''' zone's use code through DU412.
    ''' </summary>
    Private Sub TagSubEdificio(ByRef f As StreamWriter, ByVal Index As Integer, ByVal bER As Byte)
        Dim zo As ClsZona = Prog.edif.zoneH(Index - 1)

        f.WriteLine("<subEdificio>")

        TagIdentificativo(f, "zona" & CStr(Index), zo.Descr)
        Dim II As Byte = DU412(zo.DestUso)
        Tag(f, "classificazioneDPR412", II)
        Tag(f, "superficieNetta", zo.AreaN, "0.0000000000000000")
        Tag(f, "volumeNetto", zo.VolN, "0.0000000000000000")

        TagListaLocali(f, Index, bER)

        f.WriteLine("</subEdificio>")
    End Sub

    ''' <summary>
    ''' Converts the zone use code into the output classification. Codes 1 and 2 become 0 and 1,
    ''' codes 7 to 9 become 7, codes 10 to 12 become 8, and codes 13 to 18 drop by four (15 gives
    ''' 11). Codes 3 to 6 and any others pass through unchanged.
    ''' </summary>
    Function DU412(ByVal duZona As Byte) As Byte
        Dim U As Byte = duZona
        Select Case U
            Case 1, 2
                U -= 1
            Case 7, 8, 9
                U = 7
            Case 10, 11, 12
                U = 8
            Case 13 To 18
                U -= 4
        End Select
        DU412 = U
    End Function

    ''' <summary>
    ''' Writes the totals and averages gathered while the boundaries were exported. The recovery
    ''' efficiency is averaged only over heating systems whose recuperator Eta is positive. Dividing
    ''' only when there is more than one is enough, because with one system the sum is already its
    ''' value. The element is left out when no system has a recuperator.
    ''' </summary>
    Private Sub TagAltriDatiSintetici(ByRef f As StreamWriter)
        f.WriteLine("<altriDatiSintetici>")

        Tag(f, "superficieOpacaTotale", supOp, "0.00")
        Tag(f, "superficieVetrataTotale", supVe, "0.00")
        Tag(f, "superficieOpacaTrasmittanzaMedia", UmOp, "0.0000")
        Tag(f, "superficieVetrataTrasmittanzaMedia", UmVe, "0.0000")
        Tag(f, "portataVentilazioneEffettivaTotale", qve, "0.0000000000000000")
        Tag(f, "tipologiaVentilazione", tipoVe)

        Dim Eta As Double
        Dim nVab As Integer
        For i = 1 To Prog.edif.impRisc.Count
            If Prog.edif.impRisc(i - 1).uta.rec.Eta > 0 Then
                Eta += Prog.edif.impRisc(i - 1).uta.rec.Eta
                nVab += 1
            End If
        Next
        If nVab > 1 Then Eta /= nVab

        If Eta > 0 Then
            Tag(f, "efficienzaRecuperoMedia", Eta, "0.0000000000000000")
        End If

        f.WriteLine("</altriDatiSintetici>")
    End Sub

    ''' <summary>
    ''' Writes one impianto per transport system. The letter type chooses a fixed code, except "A",
    ''' which takes the system's own TipoImp. Portata and corseGiornaliere are written only when
    ''' positive, but dislivello is always written.
    ''' </summary>
    Private Sub TagTrasporto(ByRef f As StreamWriter)
        f.WriteLine("<trasporto>")

        For Each T As ClsTrasporto In Prog.edif.trasporti
            f.WriteLine("<impianto>")

            Dim Tipo As Byte
            Select Case T.Tipo
                Case "A"
                    Tipo = T.TipoImp
                Case "H"
                    Tipo = 5
                Case "G"
                    Tipo = 6
                Case "S"
                    Tipo = 3
                Case "M"
                    Tipo = 4
            End Select

            Tag(f, "tipologia", Tipo)

            If T.P > 0 Then
                Tag(f, "portata", T.P, "0.0000000000000000")
            End If
            If T.Cd > 0 Then Tag(f, "corseGiornaliere", T.Cd)

            Tag(f, "dislivello", T.H, "0.0000000000000000")

            f.WriteLine("</impianto>")
        Next

        f.WriteLine("</trasporto>")
    End Sub

    ''' <summary>
    ''' Annual totals of photovoltaic production, the electricity used by each service and the
    ''' exported energy, each with one decimal.
    ''' </summary>
    Private Sub TagValoriAnnuali(ByRef f As StreamWriter)
        f.WriteLine("<valoriAnnuali>")

        Tag(f, "energiaProdotta", Prog.edif.FotoVoltTot.EelPvTot, "0.0")
        Tag(f, "energiaUtileH", Prog.edif.impRiscTot.QelFVtot, "0.0")
        Tag(f, "energiaUtileC", Prog.edif.impRaffrTot.QelFVtot, "0.0")
        Tag(f, "energiaUtileW", Prog.edif.impAcsTot.QelFVtot, "0.0")
        Tag(f, "energiaUtileV", Prog.edif.impVent.QelFVtot, "0.0")
        Tag(f, "energiaUtileL", Prog.edif.impIll.QelFVtot, "0.0")
        Tag(f, "energiaUtileT", Prog.edif.impTrasp.QelFVtot, "0.0")
        Tag(f, "energiaEsportata", Prog.edif.FotoVoltTot.Elettr.QexpTot, "0.0")
        f.WriteLine("</valoriAnnuali>")
    End Sub

    ''' <summary>
    ''' The same eight quantities as the annual values, read from the monthly arrays at Index.
    ''' </summary>
    Private Sub TagMese(ByRef f As StreamWriter, ByVal Index As Integer)
        f.WriteLine("<mese>")

        Tag(f, "energiaProdotta", Prog.edif.FotoVoltTot.EelPv(Index), "0.0")
        Tag(f, "energiaUtileH", Prog.edif.impRiscTot.QelFV(Index), "0.0")
        Tag(f, "energiaUtileC", Prog.edif.impRaffrTot.QelFV(Index), "0.0")
        Tag(f, "energiaUtileW", Prog.edif.impAcsTot.QelFV(Index), "0.0")
        Tag(f, "energiaUtileV", Prog.edif.impVent.QelFV(Index), "0.0")
        Tag(f, "energiaUtileL", Prog.edif.impIll.QelFV(Index), "0.0")
        Tag(f, "energiaUtileT", Prog.edif.impTrasp.QelFV(Index), "0.0")
        Tag(f, "energiaEsportata", Prog.edif.FotoVoltTot.Elettr.Qexp(Index), "0.0")

        f.WriteLine("</mese>")
    End Sub
End Module
