' Computes the energy-certificate results for a group of zones (indZone) taken from the shared
' Prog.edif building model, and saves the certificate header to an OleDb table. Calcola runs the
' steps in a fixed order. CalcTot sums geometry and needs, CalcAsolEst sums solar area, and CalcEP
' splits each plant's primary energy and CO2 among the zones. CalcEPrif and CalcEPclass repeat
' that split with reference and classification values, CalcPrestInvol grades the envelope, and
' VerBquasiZero sets the bNzeb result. Later steps read fields that earlier ones set (mAreaN,
' mVolL, mEPnren, EPnrenRif, mEPHnd, EPHndRif), so changing the order gives stale or zero results.
' Most read-only properties either return a stored field or divide a stored total by mAreaN,
' giving 0 when that area is 0.
Imports System.Data.OleDb
Imports torvemex.base

Public Class ClsCertificato
    Private mDescr As String = ""
    Private mBresid As Byte 'Edificio residenziale =1, non resid =0
    ''' <summary>
    ''' Copied by CalcTot from the first zone in indZone; mBresid is 1 only when this value is 1.
    ''' </summary>
    Private mDestUso As Byte
    ''' <summary>
    ''' Zone numbers counted from 1: every loop reads Prog.edif.zoneH(n - 1). CalcTot takes mBresid
    ''' and mDestUso from the first entry alone and reads indZone(0) without a check, so Calcola
    ''' returns early when the list is empty.
    ''' </summary>
    Public indZone As New List(Of Integer)

    Private mSup As Double
    Private mSupL As Double
    Private mVolL As Double
    Private mSV As Double
    Private mAreaN As Double
    Private mSupV As Double
    Private mSupVsup As Double
    Private mH1T As Double
    Private mAsolEst As Double
    Private mYie As Double
    Private mYieMax As Double
    Private mYieMaxOrizz As Double
    Private mYieMaxMs As Double
    Private mMsMin As Double
    Private mMsMinYie As Double
    Private mBnZeb As Byte ' Cert Bilancio quasi zero L.dgs 63/2020
    ''' <summary>
    ''' Six pass flags written by VerBquasiZero, each reset to 1 and cleared when its check fails: 1
    ''' for H1T, 2 for solar area, 3 for both need indices, 4 for total EP, 5 for all three global
    ''' efficiencies. Index 0 is set to 1 there and never cleared.
    ''' </summary>
    Private mVerNZeb(0 To 5) As Byte
    ''' <summary>
    ''' Set by CalcPrestInvol from the extreme Yie and Ms values of the qualifying zones: 1 when the
    ''' envelope test passes, 0 when it fails.
    ''' </summary>
    Public bVerEst As Byte ' Verifica requisiti minimi involucro
    Public indHnd As Integer
    Public indCnd As Integer
    ''' <summary>
    ''' Envelope quality: 1 winter (indHnd), 2 summer (indCnd); 1 high, 2 medium, 3 low, 0 not worked out.
    ''' </summary>
    Public Property Qualita(ByVal i As Integer) As Integer
        Get
            ' Any index other than 1 reads and writes the summer value, so 0 or 3 also reach
            ' indCnd.
            Return If(i = 1, indHnd, indCnd)
        End Get
        Set(value As Integer)
            If i = 1 Then indHnd = value Else indCnd = value
        End Set
    End Property
    ''' <summary>
    ''' Building totals summed over indZone by CalcTot: the Fabbr values give the need indices, and
    ''' the Imp values and mQWnd gate the heating, cooling and hot-water loops in CalcEP, which run
    ''' only when the matching total is above 0.
    ''' </summary>
    Private mQHndFabbr As Double
    Private mQCndFabbr As Double
    Private mQHndImp As Double
    Private mQCndImp As Double
    Private mQWnd As Double
    ''' <summary>
    ''' QHndRif and QCndRif are filled by CalcEPrif and QHndClass and QCndClass by CalcEPclass, both
    ''' from the zones' reference need for the chosen year.
    ''' </summary>
    Public QHndRif As Double
    Public QCndRif As Double
    Public QWndRif As Double
    Public QHndClass As Double
    Public QCndClass As Double
    Public QWndClass As Double
    ''' <summary>
    ''' Primary energy per service, with the letters following the sections of CalcEP (H winter
    ''' heating, C summer plant, W hot water, V ventilation, L lighting, T transport), each split
    ''' into renewable (ren) and non-renewable (nren) parts. CalcEP resets all of them to 0 before
    ''' summing.
    ''' </summary>
    Private mQPHren As Double
    Private mQPHnren As Double
    Private mQPCren As Double
    Private mQPCnren As Double
    Private mQPWren As Double
    Private mQPWnren As Double
    Private mQPVren As Double
    Private mQPVnren As Double
    Private mQPLren As Double
    Private mQPLnren As Double
    Private mQPTren As Double
    Private mQPTnren As Double
    ''' <summary>
    ''' Sum of all twelve parts, with no BservAnte weighting.
    ''' </summary>
    Private mQPtot As Double
    Public QPHrenRif As Double
    Public QPHnrenRif As Double
    Public QPCrenRif As Double
    Public QPCnrenRif As Double
    Public QPWrenRif As Double
    Public QPWnrenRif As Double
    Public QPVrenRif As Double
    Public QPVnrenRif As Double
    Public QPLrenRif As Double
    Public QPLnrenRif As Double
    Public QPTrenRif As Double
    Public QPTnrenRif As Double
    Public QPHrenClass As Double
    Public QPHnrenClass As Double
    Public QPCrenClass As Double
    Public QPCnrenClass As Double
    Public QPWrenClass As Double
    Public QPWnrenClass As Double
    Public QPVrenClass As Double
    Public QPVnrenClass As Double
    Public QPLrenClass As Double
    Public QPLnrenClass As Double
    Public QPTrenClass As Double
    Public QPTnrenClass As Double
    Private mUsoCombust(0 To 14) As Double 'Consumi convenzionali di combustibile per risc.inv.acs
    Private mCo2H As Double
    Private mCO2C As Double
    Private mCO2W As Double
    Private mCO2V As Double
    Private mCO2L As Double
    Private mCO2T As Double
    ''' <summary>
    ''' CalcEP divides only this total by mAreaN; mCO2H to mCO2T stay building sums, and the CO2h to
    ''' CO2t properties return them unscaled.
    ''' </summary>
    Private mCO2tot As Double
    Public CO2Hrif As Double
    Public CO2Crif As Double
    Public CO2Wrif As Double
    Public CO2Vrif As Double
    Public CO2Lrif As Double
    Public CO2Trif As Double
    Public CO2totRif As Double
    Public CO2Hclass As Double
    Public CO2Cclass As Double
    Public CO2Wclass As Double
    Public CO2Vclass As Double
    Public CO2Lclass As Double
    Public CO2Tclass As Double
    Public CO2totClass As Double
    Private mEPHnd As Double
    Private mEPCnd As Double
    Private mEPren As Double
    Private mEPnren As Double
    Private mEPtot As Double
    Public EPHndRif As Double
    Public EPCndRif As Double
    Public EPtotRif As Double
    Public EPrenRif As Double
    Public EPnrenRif As Double
    Public EPHndClass As Double
    Public EPCndClass As Double
    Public EPtotClass As Double
    Public EPrenClass As Double
    Public EPnrenClass As Double
    ''' <summary>
    ''' Non-renewable primary energy from the plants' ...199 totals, for heating, cooling and hot
    ''' water only. CalcEPclass fills these and divides their sum by mAreaN into EPnren199.
    ''' </summary>
    Public QPHnren199 As Double
    Public QPCnren199 As Double
    Public QPWnren199 As Double
    Public EPnren199 As Double
    ''' <summary>
    ''' Upper band limits that CalcClasse reads. CalcEPclass writes indices 0 to 9 as multiples of
    ''' EPnrenClass and leaves index 10 unwritten.
    ''' </summary>
    Public classiLim(0 To 10) As Double ' prm: classificazione energetica
    ''' <summary>
    ''' Class of this building, graded from mEPnren, and of the reference, graded from EPnrenRif,
    ''' both against the same classiLim. The indices come from CalcIndClasse.
    ''' </summary>
    Public classe As String
    Public indClasse As Integer
    Public classeRif As String
    Public indClasseRif As Integer
    ''' <summary>
    ''' Global efficiencies: useful energy for a service divided by the primary energy of that
    ''' service. Each is 0 when that primary energy is 0.
    ''' </summary>
    Private mEtaHgl As Double
    Private mEtaCgl As Double
    Private mEtaWgl As Double
    Public etaHglRif As Double
    Public etaCglRif As Double
    Public etaWglRif As Double
    Public etaHglClass As Double
    Public etaCglClass As Double
    Public etaWglClass As Double
    ''' <summary>
    ''' Renewable shares as fractions from 0 to 1, computed at the end of CalcEP. A share whose
    ''' denominator is 0 keeps its value from the previous call.
    ''' </summary>
    Private mQR28 As Double
    Private mQRW As Double
    Private mQRH As Double
    Private mQRC As Double
    Private mQRV As Double
    Private mQRL As Double
    Private mQRT As Double
    Private mQRtot As Double
    ''' <summary>
    ''' Window areas from CalcAreaFin: the frame part, the glass part, and the glass weighted by the
    ''' FshAnno factors.
    ''' </summary>
    Private mAreaVetro As Double
    Private mAreaTelaio As Double
    Private mAreaOmbre As Double
    Public datiCert As New ClsDatiCert
    Public datiRel As New ClsDatiRel
    ''' <summary>
    ''' Six 0/1 weights, one per service in the order listed above CalcEP. They multiply each
    ''' service into EPren/EPnren and EPrenClass/EPnrenClass. All are 1 by default, so every service
    ''' counts.
    ''' </summary>
    Public BservAnte() As Byte = {1, 1, 1, 1, 1, 1}
    ''' <summary>
    ''' CalcTot sets each of these to 1 only when every zone in indZone has its own flag at 1.
    ''' </summary>
    Private mBriscAssente As Byte
    Private mBacsAssente As Byte
    Public PhiTiePar As Double
    Public PhiTieFin As Double
    Public PhiTiePon As Double
    Public PhiTie As Double
    Public PhiTiaeU As Double
    Public PhiTiaeA As Double
    Public PhiTiaBE As Double
    Public PhiTig As Double
    Public PhiHL As Double
    Public PhiT As Double
    Public PhiV As Double
    Public PhiHU As Double
    Public PhiGain As Double
    ''' <summary>
    ''' Filled only by CalcAreaRaffr, which Calcola does not call.
    ''' </summary>
    Private mAreaRaffr As Double
    Private mVolRaffr As Double
    ''' <summary>
    ''' Maps 1 to 10 to class labels in the same order as the bands of CalcClasse, with G as the
    ''' last entry.
    ''' </summary>
    Public Classi As New Dictionary(Of Integer, String) From {{1, "A4."}, {2, "A3"}, {3, "A2"}, {4, "A1"}, {5, "B"}, {6, "C"}, {7, "D"}, {8, "E"}, {9, "F"}, {10, "G"}}

    ''' <summary>
    ''' Replaces the row for ID. The DELETE also acts as a probe: any failure there is taken to mean
    ''' the table is missing, and CreaTabella builds it before the INSERT. datiCert and datiRel then
    ''' save their own data under the same ID, so one ID ties the three stores together.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDbConnection, ID As Integer)
        Dim comm As New OleDbCommand("DELETE FROM certificati WHERE ID=" & ID, cnn)
        Try
            comm.ExecuteNonQuery()
        Catch ex As Exception
            Me.CreaTabella(cnn)
        End Try
        ' ID and mBnZeb are numbers and go straight into the SQL text. Only the free-text
        ' description is passed as a parameter, and OleDb binds ? parameters by position, so the
        ' name @descr plays no part.
        comm.CommandText = "INSERT INTO certificati (ID,descr,bNzeb) VALUES (" & ID & ",?," & mBnZeb & ")"
        comm.Parameters.AddWithValue("@descr", If(mDescr, ""))
        comm.ExecuteNonQuery()
        datiCert.Salva(cnn, ID)
        datiRel.Salva(cnn, ID)
    End Sub
    ''' <summary>
    ''' Loads the first row for ID. When no row exists, every field keeps its previous value and
    ''' datiCert and datiRel are not read.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDb.OleDbConnection, ID As Integer)
        Dim comm As New OleDbCommand("Select * FROM certificati WHERE ID=" & ID, cnn)
        Dim reader As OleDbDataReader = comm.ExecuteReader
        If reader.HasRows Then
            reader.Read()
            mDescr = reader("descr").ToString
            Try
                ' The flag goes straight into the field, so the BnZeb setter's recalculation does
                ' not run. A read failure here, such as a missing column or a value that cannot
                ' convert, is ignored and the previous flag stays.
                mBnZeb = reader("bNzeb")
            Catch ex As Exception

            End Try

            datiCert.Apri(cnn, ID)
            datiRel.Apri(cnn, ID)
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' datiCert is copied through its own Clone, so editing the clone's data leaves this object's alone.
    ''' </summary>
    Function Clone() As ClsCertificato
        ' indZone and all computed values start empty in the copy, so it needs zones and a Calcola
        ' call before its results mean anything.
        Dim cert As New ClsCertificato
        cert.Descr = mDescr
        ' This goes through the BnZeb property, so a value below 2 is recomputed by VerBquasiZero
        ' on the new object rather than copied. Values of 2 or more are copied as they are.
        cert.BnZeb = mBnZeb
        cert.datiCert = datiCert.Clone
        Return cert
    End Function
    Public Property Descr As String
        Get
            Return mDescr
        End Get
        Set(ByVal value As String)
            mDescr = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the certificati table with the three columns that Salva and Apri use. Any error is
    ''' swallowed, so a failed creation only shows up at Salva's following INSERT.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
        Dim SQL As String = "CREATE TABLE certificati (
	    ID INTEGER DEFAULT 0,
	    descr TEXT,
        bNzeb BYTE DEFAULT 0)"
        Dim cmd As New OleDbCommand(SQL, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Sums net area and volume over the zones whose IDimpRaffr is above 0. It must be called
    ''' before AreaRaffr or VolRaffr are read, because Calcola does not run it.
    ''' </summary>
    Sub CalcAreaRaffr()
        mAreaRaffr = 0
        mVolRaffr = 0
        For i As Integer = 0 To indZone.Count - 1
            With Prog.edif.zoneH(indZone(i) - 1)
                If .IDimpRaffr > 0 Then
                    mAreaRaffr += .AreaN
                    mVolRaffr += .VolL
                End If
            End With
        Next
    End Sub
    ReadOnly Property AreaRaffr As Double
        Get
            Return mAreaRaffr
        End Get
    End Property
    ReadOnly Property VolRaffr As Double
        Get
            Return mVolRaffr
        End Get
    End Property

    ReadOnly Property QPtot As Double
        Get
            Return mQPtot
        End Get
    End Property
    ''' <summary>
    ''' Each of these per-service totals adds the renewable and non-renewable parts, without
    ''' BservAnte weighting.
    ''' </summary>
    ReadOnly Property QPHtot As Double
        Get
            Return mQPHren + mQPHnren
        End Get
    End Property
    ReadOnly Property QPCtot As Double
        Get
            Return mQPCren + mQPCnren
        End Get
    End Property
    ReadOnly Property QPWtot As Double
        Get
            Return mQPWren + mQPWnren
        End Get
    End Property
    ReadOnly Property QPVtot As Double
        Get
            Return mQPVren + mQPVnren
        End Get
    End Property
    ReadOnly Property QPLtot As Double
        Get
            Return mQPLren + mQPLnren
        End Get
    End Property
    ReadOnly Property QPTtot As Double
        Get
            Return mQPTren + mQPTnren
        End Get
    End Property

    ' Verifica bilancio quasi zero Requisiti minimi
    Private Function VerBquasiZero() As Byte
        ' Starts as passing, and any failed check sets it to 0. Every check still runs, so each
        ' mVerNZeb flag reports its own test and not just the first failure.
        Dim ris As Byte = 1 ' cerificabile zeb
        For i As Integer = 0 To 5
            mVerNZeb(i) = 1
        Next
        ' H1T is compared with the limit that Prog.H1Tlim returns for this building's mSV and
        ' SupVsup, both set by CalcTot.
        If mH1T > Prog.H1Tlim(mSV, SupVsup) Then
            ris = 0
            mVerNZeb(1) = 0
        End If
        ' Solar area per unit of net area is compared with Prog.AsolLim for the residential flag.
        ' The mAreaN guard skips the test when there is no net area, so that case passes.
        If mAreaN > 0 AndAlso (mAsolEst / mAreaN) > Prog.AsolLim(mBresid) Then
            ris = 0
            mVerNZeb(2) = 0
        End If
        ' The heating and cooling need indices are compared with the reference indices from
        ' CalcEPrif, and both report through flag 3.
        If mEPHnd > EPHndRif Then
            ris = 0
            mVerNZeb(3) = 0
        End If
        If mEPCnd > EPCndRif Then
            ris = 0
            mVerNZeb(3) = 0
        End If
        If mEPtot > EPtotRif Then
            ris = 0
            mVerNZeb(4) = 0
        End If
        ' Each efficiency fails when it is below its reference value from CalcEPrif, and all three
        ' report through flag 5.
        If mEtaHgl < etaHglRif Then
            ris = 0
            mVerNZeb(5) = 0
        End If
        If mEtaCgl < etaCglRif Then
            ris = 0
            mVerNZeb(5) = 0
        End If
        If mEtaWgl < etaWglRif Then
            ris = 0
            mVerNZeb(5) = 0
        End If
        'verifica QR
        If mQR28 * 100 < QRlim(4) Then
            ' mQR28 and mQRW are fractions, so they are scaled by 100 before comparison with
            ' QRlim(4). These two checks change only the result, not any mVerNZeb flag.
            ris = 0
        End If
        If mQRW * 100 < QRlim(4) Then
            ris = 0
        End If


        Return ris
    End Function
    ''' <summary>
    ''' Setting 0 or 1 runs VerBquasiZero and stores its result instead of the given value. Values
    ''' of 2 or more are stored unchanged.
    ''' </summary>
    Property BnZeb As Byte
        Get
            Return mBnZeb
        End Get
        Set(ByVal value As Byte)
            mBnZeb = value
            If mBnZeb < 2 Then
                mBnZeb = VerBquasiZero()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Default indexed property over the six check flags. Indices outside 0 to 5 throw
    ''' IndexOutOfRangeException.
    ''' </summary>
    Default Property VerNzeb(Index As Integer) As Byte
        Get
            Return mVerNZeb(Index)
        End Get
        Set(ByVal value As Byte)
            mVerNZeb(Index) = value
        End Set
    End Property

    Private Sub CalcH1T()
        mH1T = 0
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                mH1T += .HT
            End With
        Next
        CalcTot()
        If mSup = 0 Then
            mH1T = 0
        Else
            mH1T = mH1T / mSup
        End If
    End Sub
    ''' <summary>
    ''' Resets and re-sums the geometry, the needs and the absence flags over indZone, then derives
    ''' S/V, the glazed ratio and H1T. It reads indZone(0) directly, so it needs at least one zone.
    ''' The ratios at the end are updated only when their divisor is positive; otherwise mSV and
    ''' mSupVsup keep the values from an earlier call.
    ''' </summary>
    Public Sub CalcTot()
        mVolL = 0
        mAreaN = 0
        mSup = 0
        mSupL = 0
        mSupV = 0
        mH1T = 0
        mQHndFabbr = 0
        mQCndFabbr = 0
        mQHndImp = 0
        mQCndImp = 0
        mQWnd = 0
        ' The first zone alone decides the residential flag: DestUso 1 gives 1, and any other
        ' value gives 0.
        If Prog.edif.zoneH(indZone(0) - 1).DestUso = 1 Then
            mBresid = 1
        Else
            mBresid = 0
        End If
        mDestUso = Prog.edif.zoneH(indZone(0) - 1).DestUso
        ' Both flags start at 1, and any zone with 0 clears them, so 1 means every zone has the
        ' flag set.
        mBriscAssente = 1
        mBacsAssente = 1
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                ' The zone recomputes its surfaces here, before its Sup, SupL and SupV are read.
                .CalcSup()
                mVolL += .VolL
                mAreaN += .AreaN
                mSup += .Sup
                mSupL += .SupL
                mSupV += .SupV
                mH1T += .HT

                mQHndFabbr += .QHndFabbTot
                mQCndFabbr += .QCndFabbTot
                mQHndImp += .QHndimpTot
                mQCndImp += .QCndImpTot
                mQWnd += .QhwTot
                If .BriscAssente = 0 Then
                    mBriscAssente = 0
                End If
                If .BacsAssente = 0 Then
                    mBacsAssente = 0
                End If
            End With
        Next
        If mVolL > 0 Then
            ' With bMisInt 0, Sup is used for S/V and also replaces the summed SupL; Sup 300 and
            ' VolL 600 give mSV 0.5. Otherwise the summed SupL is used.
            If Prog.edif.bMisInt = 0 Then ' misure esterne
                mSV = mSup / mVolL
                mSupL = mSup
            Else
                mSV = mSupL / mVolL
            End If
        End If

        ' mH1T becomes the summed HT per unit of Sup, so HT 150 over Sup 300 gives 0.5. mSupVsup
        ' is SupV over Sup in the same way.
        If mSup > 0 Then
            mSupVsup = mSupV / mSup
            mH1T = mH1T / mSup
        End If
    End Sub

    ''' <summary>
    ''' Area-weighted mean U of the external walls whose Orient is 0, using AreeOrient(0) as the
    ''' area. Areas 100 at U 0.3 and 50 at U 0.6 give (30 + 30) / 150 = 0.4. Returns 0 when there is
    ''' no such area.
    ''' </summary>
    Public Function Ucopert() As Double
        Dim UA As Double = 0
        Dim A As Double = 0
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                For Each par As ClsPareteLeto In .struttEst.pareti
                    If par.Orient = 0 Then
                        A += par.AreeOrient(0)
                        UA += par.AreeOrient(0) * par.U
                    End If
                Next
            End With
        Next
        If A = 0 Then Return 0
        Return UA / A
    End Function
    ''' <summary>
    ''' Area-weighted mean U of every window in the zones, weighted by AreaTot. Returns 0 when there
    ''' are no windows.
    ''' </summary>
    Public Function Ufin() As Double
        Dim UA As Double = 0
        Dim A As Double = 0
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                For Each fin As ClsFinestra In .struttEst.finestre
                    A += fin.AreaTot
                    UA += fin.AreaTot * fin.U
                Next
            End With
        Next
        If A = 0 Then Return 0
        Return UA / A
    End Function
    ''' <summary>
    ''' Area-weighted U of the floor elements. Zones with BsemplTerr 1 take the Orient -1 elements
    ''' of struttTerr and struttVesp. Other zones take each controterra entry's PavSosp when Bvesp
    ''' is 1, and its Pavimento otherwise. Returns 0 when the summed area is 0.
    ''' </summary>
    Public Function Ubasam() As Double
        Dim UA As Double = 0
        Dim A As Double = 0
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                If .BsemplTerr = 1 Then
                    For Each par As ClsPareteLeto In .struttTerr.pareti
                        If par.Orient = -1 Then
                            A += par.AreeOrient(0)
                            UA += par.AreeOrient(0) * par.U
                        End If
                    Next
                    For Each par As ClsPareteLeto In .struttVesp.pareti
                        If par.Orient = -1 Then
                            A += par.AreeOrient(0)
                            UA += par.AreeOrient(0) * par.U
                        End If
                    Next
                Else
                    For Each controt As ClsTerra In .controterra
                        If controt.Bvesp = 1 Then
                            A += controt.PavSosp.Area
                            UA += controt.PavSosp.Area * controt.PavSosp.U
                        Else
                            A += controt.Pavimento.Area
                            UA += controt.Pavimento.Area * controt.Pavimento.U
                        End If
                    Next
                End If
            End With
        Next
        If A = 0 Then Return 0
        Return UA / A
    End Function

    ReadOnly Property BriscAssente As Byte
        Get
            Return mBriscAssente
        End Get
    End Property
    ReadOnly Property BacsAssente As Byte
        Get
            Return mBacsAssente
        End Get
    End Property
    ReadOnly Property H1T As Double
        Get
            Return mH1T
        End Get
    End Property
    ReadOnly Property SV As Double
        Get
            Return mSV
        End Get
    End Property
    ReadOnly Property SupVsup As Double
        Get
            Return mSupVsup
        End Get
    End Property
    ReadOnly Property Sup As Double
        Get
            Return mSup
        End Get
    End Property
    ReadOnly Property VolL As Double
        Get
            Return mVolL
        End Get
    End Property
    ReadOnly Property AreaN As Double
        Get
            Return mAreaN
        End Get
    End Property

    ReadOnly Property DestUso As Byte
        Get
            Return mDestUso
        End Get
    End Property

    ReadOnly Property SupL As Double
        Get
            Return mSupL
        End Get
    End Property
    ''' <summary>
    ''' Asks each zone's external structure to recompute AsolEst before adding it, so the total does
    ''' not depend on an earlier call. CalcPrestInvol and VerBquasiZero read the result.
    ''' </summary>
    Private Sub CalcAsolEst()
        mAsolEst = 0

        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                .struttEst.CalcAsol()
                mAsolEst += .struttEst.AsolEst
            End With
        Next
    End Sub
    ReadOnly Property AsolEst() As Double
        Get
            Return mAsolEst
        End Get
    End Property
    ReadOnly Property Yie As Double
        Get
            Return mYie
        End Get
    End Property
    ReadOnly Property YieMax As Double
        Get
            Return mYieMax
        End Get
    End Property
    ReadOnly Property YieMaxMs As Double
        Get
            Return mYieMaxMs
        End Get
    End Property
    ReadOnly Property YieMaxOrizz As Double
        Get
            Return mYieMaxOrizz
        End Get
    End Property
    ReadOnly Property MsMin As Double
        Get
            Return mMsMin
        End Get
    End Property
    ReadOnly Property MsMinYie As Double
        Get
            Return mMsMinYie
        End Get
    End Property
    ''' <summary>
    ''' Runs the whole chain for the zones in indZone, and does nothing when the list is empty.
    ''' </summary>
    Public Sub Calcola()
        If indZone.Count = 0 Then Return
        ' A Nothing array is rebuilt as six 1s, because CalcEP and CalcEPclass index it from 0 to
        ' 5.
        If BservAnte Is Nothing Then
            ReDim BservAnte(0 To 5)
            For k As Integer = 0 To 5
                BservAnte(k) = 1
            Next
        End If

        ' The order matters. CalcTot sets mAreaN, mVolL and the need totals that later steps
        ' divide by or test. CalcEPclass grades mEPnren from CalcEP and EPnrenRif from CalcEPrif.
        ' CalcPrestInvol compares mEPHnd with EPHndRif. VerBquasiZero reads all of these.
        CalcTot()
        CalcAsolEst()
        CalcEP(BservAnte)
        CalcEPrif()
        CalcEPclass(BservAnte)
        CalcPrestInvol()

        CalcAreaFin()
        ' Writing the field directly replaces any stored value, including the values of 2 or more
        ' that the BnZeb setter would keep.
        mBnZeb = VerBquasiZero()


    End Sub

    ''' <summary>
    ''' Ff is used as the frame fraction of each window's AreaTot. The shaded glass sums, over k
    ''' from 0 to 8, Area × Nr(k) × glass fraction × FshAnno(k). With Area 2, Nr 1 at a single k, Ff
    ''' 0.2 and FshAnno 0.5, the sum is 2 × 1 × 0.8 × 0.5 = 0.8.
    ''' </summary>
    Private Sub CalcAreaFin()
        mAreaVetro = 0
        mAreaTelaio = 0
        mAreaOmbre = 0
        For Each i As Integer In indZone
            With Prog.edif.zoneH(i - 1)
                For Each fin As ClsFinestra In .struttEst.finestre
                    mAreaTelaio += fin.AreaTot * fin.Ff
                    mAreaVetro += fin.AreaTot * (1 - fin.Ff)
                    For k As Integer = 0 To 8
                        mAreaOmbre += fin.Area * fin.Nr(k) * (1 - fin.Ff) * fin.Ombre.FshAnno(k)
                    Next
                Next
            End With
        Next
    End Sub
    ReadOnly Property AreaTelaio() As Double
        Get
            Return mAreaTelaio
        End Get
    End Property
    ReadOnly Property AreaVetro() As Double
        Get
            Return mAreaVetro
        End Get
    End Property
    ReadOnly Property AreaOmbre() As Double
        Get
            Return mAreaOmbre
        End Get
    End Property


    ''' <summary>
    ''' Grades the envelope: indHnd from the heating need index against its reference, indCnd from
    ''' the solar ratio and mean Yie, and bVerEst from the extreme Yie and Ms values. It needs
    ''' mEPHnd from CalcEP, EPHndRif from CalcEPrif, and mAsolEst and mAreaN from the earlier steps.
    ''' </summary>
    Private Sub CalcPrestInvol()
        Dim A_Orizz As Double
        Dim A As Double = mEPHnd
        ' With EPHndRif 50: 40 gives 1, 70 gives 2 (up to 85), and 90 gives 3. A negative value
        ' also falls to 3, and a value exactly equal to the reference meets the first test and
        ' gets 1.
        If A >= 0 AndAlso A <= EPHndRif Then
            indHnd = 1
        ElseIf A >= EPHndRif AndAlso A <= 1.7 * EPHndRif Then
            indHnd = 2
        Else
            indHnd = 3
        End If
        mYie = 0
        mYieMax = 0
        mYieMaxMs = 0
        mYieMaxOrizz = 0
        ' The minimums start at 1.0E+06 so that any qualifying zone lowers them. If no zone
        ' qualifies they stay there, and that value passes the MsMin > 230 test below.
        mMsMin = 1.0E+06
        mMsMinYie = 1.0E+06
        For Each indZona As Integer In indZone
            Dim zona As ClsZona = Prog.edif.zoneH(indZona - 1)
            With zona.struttEst
                mYie += .Yie
                A_Orizz += .SupNnord
                ' Zones with DestUso 14 to 17, or with no SupNnord, still add to the Yie sum and
                ' to A_Orizz, but not to the maxima and minima.
                If Not (zona.DestUso = 14 Or zona.DestUso = 15 Or zona.DestUso = 16 Or zona.DestUso = 17) AndAlso .SupNnord > 0 Then
                    If .YieMax > mYieMax Then mYieMax = .YieMax
                    If .YieMaxOrizz > mYieMaxOrizz Then mYieMaxOrizz = .YieMaxOrizz
                    If .YieMaxMs > mYieMaxMs Then mYieMaxMs = .YieMaxMs
                    If .MsMin < mMsMin Then mMsMin = .MsMin
                    If .MsMinYie < mMsMinYie Then mMsMinYie = .MsMinYie
                End If
            End With
        Next
        ' Yie becomes the summed Yie per unit of SupNnord. With no such area it is set to 0.14,
        ' which meets the <= 0.14 tests below.
        If A_Orizz = 0 Then
            mYie = 0.14
        Else
            mYie = mYie / A_Orizz
        End If


        ' Solar ratio below 0.03 and Yie at most 0.14 gives 1. One of the two failing gives 2, and
        ' both failing gives 3.
        If mAsolEst / mAreaN < 0.03 Then
            If mYie <= 0.14 Then
                indCnd = 1
            Else
                indCnd = 2
            End If
        Else
            If mYie <= 0.14 Then
                indCnd = 2
            Else
                indCnd = 3
            End If
        End If
        ' Passes when YieMax is below 0.1 or MsMin is above 230. Otherwise it passes when YieMaxMs
        ' is below 0.1 and MsMinYie is above 230. A YieMaxOrizz above 0.18 then fails it whatever
        ' the earlier result.
        If mYieMax < 0.1 Or mMsMin > 230 Then
            bVerEst = 1
        ElseIf mYieMaxMs < 0.1 And mMsMinYie > 230 Then
            bVerEst = 1
        Else
            bVerEst = 0
        End If
        If mYieMaxOrizz > 0.18 Then
            bVerEst = 0
        End If
    End Sub

    ReadOnly Property Bresid As Byte
        Get
            Return mBresid
        End Get

    End Property

    ' servAnte(0) Hnd
    ' servAnte(1) Cnd
    ' servAnte(2) Whot
    ' servAnte(3) Venti
    ' servAnte(4) Luce
    ' servAnte(5) Trasp
    Private Sub CalcEP(ByVal BservAnte() As Byte)
        mQPHren = 0
        mQPHnren = 0
        mQPCren = 0
        mQPCnren = 0
        mQPWren = 0
        mQPWnren = 0
        mQPVren = 0
        mQPVnren = 0
        mQPLren = 0
        mQPLnren = 0
        mQPTren = 0
        mQPTnren = 0
        mCO2H = 0
        mCO2C = 0
        mCO2W = 0
        mCO2V = 0
        mCO2L = 0
        mCO2T = 0

        Dim dbl2 As Double
        Dim QrenTot As Double
        Dim QcTot As Double

        Dim Qhtot As Double

        'Energia primaria per Risc inverno
        If mQHndImp > 0 Then
            For Each indZona As Integer In indZone
                With Prog.edif.zoneH(indZona - 1)
                    ' Zones flagged BriscAssente take a share of the building-wide impRiscTot in
                    ' proportion to their served need: QpNrenTot 10000, zone QHndimpTot 3000 and
                    ' QoutTot 12000 give 2500. Other zones take a share from each heating plant j
                    ' whose maxImpRisc(j - 1) is above 0. That share is the part of the plant's
                    ' distribution output that reaches the zone's regol entry.
                    If .BriscAssente = 1 Then
                        If Prog.edif.impRiscTot.QoutTot > 0 Then
                            mQPHnren += Prog.edif.impRiscTot.QpNrenTot * .QHndimpTot / Prog.edif.impRiscTot.QoutTot
                            mQPHren += Prog.edif.impRiscTot.QpRenTot * .QHndimpTot / Prog.edif.impRiscTot.QoutTot
                            mCO2H += Prog.edif.impRiscTot.CO2tot * .QHndimpTot / Prog.edif.impRiscTot.QoutTot
                        End If
                    Else
                        For j As Integer = 1 To Prog.edif.impRisc.Count
                            If .maxImpRisc(j - 1) > 0 Then
                                With Prog.edif.impRisc(j - 1)

                                    If .distrUtenza.QoutTot > 0 Then
                                        mQPHnren += .QpNrenTot * .regol(indZona - 1).QinTot / .distrUtenza.QoutTot
                                        mQPHren += .QpRenTot * .regol(indZona - 1).QinTot / .distrUtenza.QoutTot
                                        mCO2H += .CO2tot * .regol(indZona - 1).QinTot / .distrUtenza.QoutTot
                                    End If
                                End With
                            End If
                        Next

                    End If
                End With
            Next
        End If

        'Energia primaria per Risc estate
        Dim QndUnd As Double = 0
        If mQCndImp > 0 Then
            For Each indZona As Integer In indZone
                With Prog.edif.zoneH(indZona - 1)
                    ' IDimpRaffr counts from 1 and must lie within impRaffr. Besides primary
                    ' energy and CO2, the zone's share of QvTot goes into QndUnd, which is later
                    ' added to the useful energy for mEtaCgl.
                    If .IDimpRaffr > 0 And .IDimpRaffr <= Prog.edif.impRaffr.Count Then
                        With Prog.edif.impRaffr(.IDimpRaffr - 1)

                            If .distrUtenza.QoutTot > 0 Then
                                mQPCnren += .QpNrenTot * .regol(indZona - 1).QinTot / .distrUtenza.QoutTot
                                mQPCren += .QpRenTot * .regol(indZona - 1).QinTot / .distrUtenza.QoutTot
                                QndUnd += .QvTot * .regol(indZona - 1).QinTot / .distrUtenza.QoutTot
                                mCO2C += .CO2tot * .regol(indZona - 1).QinTot / .distrUtenza.QoutTot
                            End If
                        End With
                    End If
                End With
            Next
        End If

        'Energia primaria per Whot
        If mQWnd > 0 Then
            For Each indZona As Integer In indZone
                With Prog.edif.zoneH(indZona - 1)
                    ' Same split for hot water. Zones with BacsAssente use impAcsTot, and other
                    ' zones use their own impAcs plant IDimpAcs, counted from 1. Each share is the
                    ' zone's QhwTot over the plant's QoutTot.
                    If .BacsAssente = 1 Then
                        If Prog.edif.impAcsTot.QoutTot > 0 Then
                            mQPWnren += Prog.edif.impAcsTot.QpNrenTot * .QhwTot / Prog.edif.impAcsTot.QoutTot
                            mQPWren += Prog.edif.impAcsTot.QpRenTot * .QhwTot / Prog.edif.impAcsTot.QoutTot
                            mCO2W += Prog.edif.impAcsTot.CO2tot * .QhwTot / Prog.edif.impAcsTot.QoutTot
                        End If
                    Else
                        If .IDimpAcs > 0 And .IDimpAcs <= Prog.edif.impAcs.Count Then
                            If Prog.edif.impAcs(.IDimpAcs - 1).QoutTot > 0 Then
                                mQPWnren += Prog.edif.impAcs(.IDimpAcs - 1).QpNrenTot * .QhwTot / Prog.edif.impAcs(.IDimpAcs - 1).QoutTot
                                mQPWren += Prog.edif.impAcs(.IDimpAcs - 1).QpRenTot * .QhwTot / Prog.edif.impAcs(.IDimpAcs - 1).QoutTot
                                mCO2W += Prog.edif.impAcs(.IDimpAcs - 1).CO2tot * .QhwTot / Prog.edif.impAcs(.IDimpAcs - 1).QoutTot
                            End If
                        End If
                    End If
                End With
            Next
        End If

        'Energia primaria per ventilazione
        If Prog.edif.impVent.QinTot > 0 Then
            For Each indZona As Integer In indZone
                With Prog.edif.zoneH(indZona - 1)
                    ' Zones with a ventilation type and a ventilator take a share of impVent. The
                    ' share is the larger of their effective supply and extract flows over that
                    ' ventilator's QveN: max(200, 150) over 400 gives 0.5.
                    If .vent.TipoVent > 0 AndAlso .IDimpVent > 0 Then
                        Dim vent1 As ClsVentilatore = Prog.edif.ventilatori(.IDimpVent - 1)
                        Dim quotaPortata As Double = (Math.Max(.vent.QveSupEff, .vent.QveExtEff)) / vent1.QveN
                        mQPVnren += Prog.edif.impVent.QpNrenTot * quotaPortata
                        mQPVren += Prog.edif.impVent.QpRenTot * quotaPortata
                        mCO2V += Prog.edif.impVent.CO2tot * quotaPortata
                    End If
                End With
            Next
        End If


        'Energia primaria per illuminazione
        If Prog.edif.impIll.QinTot > 0 Then
            For Each i As Integer In indZone
                With Prog.edif.zoneH(i - 1)
                    ' Lighting shares follow each zone's illum.QelTot over impIll.QinTot, so the
                    ' zones of the whole building would together take the full impIll totals.
                    mQPLnren += Prog.edif.impIll.QpNrenTot * .illum.QelTot / Prog.edif.impIll.QinTot
                    mQPLren += Prog.edif.impIll.QpRenTot * .illum.QelTot / Prog.edif.impIll.QinTot
                    mCO2L += Prog.edif.impIll.CO2tot * .illum.QelTot / Prog.edif.impIll.QinTot
                End With
            Next
        End If

        'Energia primaria per trasporto
        If Prog.edif.impTrasp.QinTot > 0 Then
            For Each trasp As ClsTrasporto In Prog.edif.trasporti
                'Calcolo % del trasporto assegnato alla zona
                For Each i As Integer In indZone
                    With Prog.edif.zoneH(i - 1)
                        ' A building with a single zone takes the full transport totals, once (with
                        ' the first item). Otherwise the share averages pMill and pPiano for the
                        ' zone: 0.2 and 0.4 give 0.3. Each item counts with its share of the transport
                        ' electricity.
                        If Prog.edif.zoneH.Count = 1 Then
                            If trasp IsNot Prog.edif.trasporti(0) Then Exit For
                            ' se edificio monozona prendo tutti i trasporti
                            mQPTnren += Prog.edif.impTrasp.QpNrenTot
                            mQPTren += Prog.edif.impTrasp.QpRenTot
                            mCO2T += Prog.edif.impTrasp.CO2tot
                        Else
                            ' pMill and pPiano are indexed by zone number minus 1, in the same way
                            ' as zoneH.
                            mQPTnren += Prog.edif.impTrasp.QpNrenTot * 0.5 * (trasp.pMill(i - 1) + trasp.pPiano(i - 1)) * trasp.QelTot / Prog.edif.impTrasp.QinTot
                            mQPTren += Prog.edif.impTrasp.QpRenTot * 0.5 * (trasp.pMill(i - 1) + trasp.pPiano(i - 1)) * trasp.QelTot / Prog.edif.impTrasp.QinTot
                            mCO2T += Prog.edif.impTrasp.CO2tot * 0.5 * (trasp.pMill(i - 1) + trasp.pPiano(i - 1)) * trasp.QelTot / Prog.edif.impTrasp.QinTot
                        End If

                    End With
                Next

            Next
        End If
        mQPtot = mQPHren + mQPCren + mQPWren + mQPVren + mQPLren + mQPTren + mQPHnren + mQPCnren + mQPWnren + _
        mQPVnren + mQPLnren + mQPTnren
        ' When mAreaN is 0, the indices below keep their values from the previous call. The need
        ' indices use the Fabbr totals, not the plant-served ones. A BservAnte weight of 0 drops
        ' that service from EPren, EPnren and mEPtot, while mQPtot and the per-service EP
        ' properties still include it.
        If mAreaN > 0 Then
            mEPHnd = mQHndFabbr / mAreaN
            mEPCnd = mQCndFabbr / mAreaN
            mEPren = (BservAnte(0) * mQPHren + _
            BservAnte(1) * mQPCren + _
            BservAnte(2) * mQPWren + _
            BservAnte(3) * mQPVren + _
            BservAnte(4) * mQPLren + _
            BservAnte(5) * mQPTren) / mAreaN
            mEPnren = (BservAnte(0) * mQPHnren + _
            BservAnte(1) * mQPCnren + _
            BservAnte(2) * mQPWnren + _
            BservAnte(3) * mQPVnren + _
            BservAnte(4) * mQPLnren + _
            BservAnte(5) * mQPTnren) / mAreaN
            mEPtot = mEPren + mEPnren + 0

            mCO2tot = (mCO2H + mCO2C + mCO2W + mCO2V + mCO2L + mCO2T) / mAreaN
        End If

        ' Useful energy for the efficiencies. A zone's QHnd1tot counts once if the zone has
        ' BriscAssente or any heating plant. QCndImpTot counts for zones with a positive
        ' IDimpRaffr, and QhwTot for zones with an impAcs id or BacsAssente.
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                Dim verRisc As Boolean = .BriscAssente = 1

                For j As Integer = 0 To .maxImpRisc.Count - 1
                    If .maxImpRisc(j) > 0 Then
                        verRisc = True
                        Exit For
                    End If
                Next
                If verRisc Then Qhtot += .QHnd1tot
                If .IDimpRaffr > 0 Then
                    QcTot += .QCndImpTot
                End If
                If .IDimpAcs > 0 Or .BacsAssente = 1 Then QrenTot += .QhwTot
            End With
        Next

        ' Calcolo indici globali di ogni zona
        If mQPHren + mQPHnren > 0 Then
            ' Useful energy over primary energy: 8000 over 10000 gives 0.8.
            mEtaHgl = Qhtot / (mQPHren + mQPHnren)
        Else
            mEtaHgl = 0
        End If
        If mQPCren + mQPCnren > 0 Then
            mEtaCgl = (QcTot + QndUnd) / (mQPCren + mQPCnren)
        Else
            mEtaCgl = 0
        End If
        If mQPWren + mQPWnren > 0 Then
            mEtaWgl = QrenTot / (mQPWren + mQPWnren)
        Else
            mEtaWgl = 0
        End If


        ' Calcolo quota rinnovabile al 2.028
        dbl2 = mQPHren + mQPCren + mQPWren + mQPHnren + mQPCnren + mQPWnren
        ' mQR28 is the renewable share of heating, cooling and hot water only: 3000 renewable out
        ' of 10000 gives 0.3. mQRtot below computes the same share over all six services.
        If dbl2 > 0 Then
            mQR28 = (mQPHren + mQPCren + mQPWren) / dbl2
        End If

        ' Per-service renewable shares, each updated only when its service has some primary
        ' energy.
        If mQPHnren + mQPHren > 0 Then mQRH = mQPHren / (mQPHnren + mQPHren)
        If mQPCnren + mQPCren > 0 Then mQRC = mQPCren / (mQPCnren + mQPCren)
        If mQPWnren + mQPWren > 0 Then mQRW = mQPWren / (mQPWnren + mQPWren)
        If mQPVnren + mQPVren > 0 Then mQRV = mQPVren / (mQPVnren + mQPVren)
        If mQPLnren + mQPLren > 0 Then mQRL = mQPLren / (mQPLnren + mQPLren)
        If mQPTnren + mQPTren > 0 Then mQRT = mQPTren / (mQPTnren + mQPTren)

        dbl2 = mQPHren + mQPCren + mQPWren + mQPVren + mQPLren + mQPTren + mQPHnren + mQPCnren + mQPWnren + _
        mQPVnren + mQPLnren + mQPTnren
        If dbl2 > 0 Then
            mQRtot = (mQPHren + mQPCren + mQPWren + mQPVren + mQPLren + mQPTren) / dbl2
        End If
    End Sub

    ReadOnly Property QHndimp As Double
        Get
            Return mQHndImp
        End Get
    End Property
    ReadOnly Property QCndimp As Double
        Get
            Return mQCndImp
        End Get
    End Property
    ReadOnly Property QWnd As Double
        Get
            Return mQWnd
        End Get
    End Property

    ''' <summary>
    ''' Like the other EP properties that follow, this divides a stored total by mAreaN on each read
    ''' and returns 0 when mAreaN is 0. The Rif and Class versions divide the totals from CalcEPrif
    ''' and CalcEPclass by this certificate's area.
    ''' </summary>
    ReadOnly Property EPHren As Double
        Get
            If mAreaN = 0 Then Return 0
            Return mQPHren / mAreaN
        End Get
    End Property
    ReadOnly Property EPHnren As Double
        Get
            If mAreaN = 0 Then Return 0
            Return mQPHnren / mAreaN
        End Get
    End Property
    ReadOnly Property EPH As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (mQPHnren + mQPHren) / mAreaN
        End Get
    End Property
    ReadOnly Property EPHrenRif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPHrenRif / mAreaN
        End Get
    End Property
    ReadOnly Property EPHnrenRif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPHnrenRif / mAreaN
        End Get
    End Property
    ReadOnly Property EPHrif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (QPHnrenRif + QPHrenRif) / mAreaN
        End Get
    End Property
    ''' <summary>
    ''' Renewable share of the reference heating energy, as a fraction, and 0 when there is none.
    ''' The other QR...rif and QR...class properties follow the same form.
    ''' </summary>
    ReadOnly Property QRHrif As Double
        Get
            If QPHnrenRif + QPHrenRif = 0 Then Return 0
            Return QPHrenRif / (QPHnrenRif + QPHrenRif)
        End Get
    End Property
    ReadOnly Property QRCrif As Double
        Get
            If QPCnrenRif + QPCrenRif = 0 Then Return 0
            Return QPCrenRif / (QPCnrenRif + QPCrenRif)
        End Get
    End Property
    ReadOnly Property QRWrif As Double
        Get
            If QPWnrenRif + QPWrenRif = 0 Then Return 0
            Return QPWrenRif / (QPWnrenRif + QPWrenRif)
        End Get
    End Property
    ReadOnly Property QRVrif As Double
        Get
            If QPVnrenRif + QPVrenRif = 0 Then Return 0
            Return QPVrenRif / (QPVnrenRif + QPVrenRif)
        End Get
    End Property
    ReadOnly Property QRLrif As Double
        Get
            If QPLnrenRif + QPLrenRif = 0 Then Return 0
            Return QPLrenRif / (QPLnrenRif + QPLrenRif)
        End Get
    End Property
    ReadOnly Property QRTrif As Double
        Get
            If QPTnrenRif + QPTrenRif = 0 Then Return 0
            Return QPTrenRif / (QPTnrenRif + QPTrenRif)
        End Get
    End Property
    ''' <summary>
    ''' Uses the per-area reference indices. Both are divided by the same mAreaN, so the ratio
    ''' equals the renewable share of the summed totals.
    ''' </summary>
    ReadOnly Property QRrif As Double
        Get
            If EPnrenRif + EPrenRif = 0 Then Return 0
            Return EPrenRif / (EPnrenRif + EPrenRif)
        End Get
    End Property
    ReadOnly Property EPCrenRif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPCrenRif / mAreaN
        End Get
    End Property
    ReadOnly Property EPCnrenRif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPCnrenRif / mAreaN
        End Get
    End Property
    ReadOnly Property EPCrif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (QPCnrenRif + QPCrenRif) / mAreaN
        End Get
    End Property

    ReadOnly Property EPWrenRif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPWrenRif / mAreaN
        End Get
    End Property
    ReadOnly Property EPWnrenRif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPWnrenRif / mAreaN
        End Get
    End Property
    ReadOnly Property EPWrif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (QPWnrenRif + QPWrenRif) / mAreaN
        End Get
    End Property
    ReadOnly Property EPVrenRif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPVrenRif / mAreaN
        End Get
    End Property
    ReadOnly Property EPVnrenRif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPVnrenRif / mAreaN
        End Get
    End Property
    ReadOnly Property EPVrif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (QPVnrenRif + QPVrenRif) / mAreaN
        End Get
    End Property
    ReadOnly Property EPLrenRif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPLrenRif / mAreaN
        End Get
    End Property
    ReadOnly Property EPLnrenRif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPLnrenRif / mAreaN
        End Get
    End Property
    ReadOnly Property EPLrif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (QPLnrenRif + QPLrenRif) / mAreaN
        End Get
    End Property
    ReadOnly Property EPTrenRif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPTrenRif / mAreaN
        End Get
    End Property
    ReadOnly Property EPTnrenRif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPTnrenRif / mAreaN
        End Get
    End Property
    ReadOnly Property EPTrif As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (QPTnrenRif + QPTrenRif) / mAreaN
        End Get
    End Property
    ReadOnly Property EPCren As Double
        Get
            If mAreaN = 0 Then Return 0
            Return mQPCren / mAreaN
        End Get
    End Property
    ReadOnly Property EPCnren As Double
        Get
            If mAreaN = 0 Then Return 0
            Return mQPCnren / mAreaN
        End Get
    End Property
    ReadOnly Property EPC As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (mQPCnren + mQPCren) / mAreaN
        End Get
    End Property

    ReadOnly Property EPWren As Double
        Get
            If mAreaN = 0 Then Return 0
            Return mQPWren / mAreaN
        End Get
    End Property
    ReadOnly Property EPWnren As Double
        Get
            If mAreaN = 0 Then Return 0
            Return mQPWnren / mAreaN
        End Get
    End Property
    ReadOnly Property EPW As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (mQPWnren + mQPWren) / mAreaN
        End Get
    End Property
    ReadOnly Property EPVren As Double
        Get
            If mAreaN = 0 Then Return 0
            Return mQPVren / mAreaN
        End Get
    End Property
    ReadOnly Property EPVnren As Double
        Get
            If mAreaN = 0 Then Return 0
            Return mQPVnren / mAreaN
        End Get
    End Property
    ReadOnly Property EPV As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (mQPVnren + mQPVren) / mAreaN
        End Get
    End Property
    ReadOnly Property EPLren As Double
        Get
            If mAreaN = 0 Then Return 0
            Return mQPLren / mAreaN
        End Get
    End Property
    ReadOnly Property EPLnren As Double
        Get
            If mAreaN = 0 Then Return 0
            Return mQPLnren / mAreaN
        End Get
    End Property
    ReadOnly Property EPL As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (mQPLnren + mQPLren) / mAreaN
        End Get
    End Property
    ReadOnly Property EPTren As Double
        Get
            If mAreaN = 0 Then Return 0
            Return mQPTren / mAreaN
        End Get
    End Property
    ReadOnly Property EPTnren As Double
        Get
            If mAreaN = 0 Then Return 0
            Return mQPTnren / mAreaN
        End Get
    End Property
    ReadOnly Property EPT As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (mQPTnren + mQPTren) / mAreaN
        End Get
    End Property
    ReadOnly Property EPHrenClass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPHrenClass / mAreaN
        End Get
    End Property
    ReadOnly Property EPHnrenClass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPHnrenClass / mAreaN
        End Get
    End Property
    ReadOnly Property EPHclass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (QPHnrenClass + QPHrenClass) / mAreaN
        End Get
    End Property
    ReadOnly Property QRHclass As Double
        Get
            If QPHnrenClass + QPHrenClass = 0 Then Return 0
            Return QPHrenClass / (QPHnrenClass + QPHrenClass)
        End Get
    End Property
    ReadOnly Property EPCrenClass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPCrenClass / mAreaN
        End Get
    End Property
    ReadOnly Property EPCnrenClass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPCnrenClass / mAreaN
        End Get
    End Property
    ReadOnly Property EPCclass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (QPCnrenClass + QPCrenClass) / mAreaN
        End Get
    End Property

    ReadOnly Property EPHnren199 As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPHnren199 / mAreaN
        End Get
    End Property

    ReadOnly Property EPCnren199 As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPCnren199 / mAreaN
        End Get
    End Property

    ReadOnly Property EPWnren199 As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPWnren199 / mAreaN
        End Get
    End Property

    ReadOnly Property QRCclass As Double
        Get
            If QPCnrenClass + QPCrenClass = 0 Then Return 0
            Return QPCrenClass / (QPCnrenClass + QPCrenClass)
        End Get
    End Property
    ReadOnly Property EPWrenClass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPWrenClass / mAreaN
        End Get
    End Property
    ReadOnly Property EPWnrenClass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPWnrenClass / mAreaN
        End Get
    End Property
    ReadOnly Property EPWclass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (QPWnrenClass + QPWrenClass) / mAreaN
        End Get
    End Property
    ReadOnly Property QRWclass As Double
        Get
            If QPWnrenClass + QPWrenClass = 0 Then Return 0
            Return QPWrenClass / (QPWnrenClass + QPWrenClass)
        End Get
    End Property
    ReadOnly Property EPVrenClass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPVrenClass / mAreaN
        End Get
    End Property
    ReadOnly Property EPVnrenClass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPVnrenClass / mAreaN
        End Get
    End Property
    ReadOnly Property EPVclass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (QPVnrenClass + QPVrenClass) / mAreaN
        End Get
    End Property
    ReadOnly Property QRVclass As Double
        Get
            If QPVnrenClass + QPVrenClass = 0 Then Return 0
            Return QPVrenClass / (QPVnrenClass + QPVrenClass)
        End Get
    End Property
    ReadOnly Property EPLrenClass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPLrenClass / mAreaN
        End Get
    End Property
    ReadOnly Property EPLnrenClass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPLnrenClass / mAreaN
        End Get
    End Property
    ReadOnly Property EPLclass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (QPLnrenClass + QPLrenClass) / mAreaN
        End Get
    End Property
    ReadOnly Property QRLclass As Double
        Get
            If QPLnrenClass + QPLrenClass = 0 Then Return 0
            Return QPLrenClass / (QPLnrenClass + QPLrenClass)
        End Get
    End Property
    ReadOnly Property EPTrenClass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPTrenClass / mAreaN
        End Get
    End Property
    ReadOnly Property EPTnrenClass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return QPTnrenClass / mAreaN
        End Get
    End Property
    ReadOnly Property EPTclass As Double
        Get
            If mAreaN = 0 Then Return 0
            Return (QPTnrenClass + QPTrenClass) / mAreaN
        End Get
    End Property
    ReadOnly Property QRTclass As Double
        Get
            If QPTnrenClass + QPTrenClass = 0 Then Return 0
            Return QPTrenClass / (QPTnrenClass + QPTrenClass)
        End Get
    End Property
    ReadOnly Property QRclass As Double
        Get
            If EPnrenClass + EPrenClass = 0 Then Return 0
            Return EPrenClass / (EPnrenClass + EPrenClass)
        End Get
    End Property

    ''' <summary>
    ''' Per unit of net area, unlike CO2h to CO2t, which return the building sums.
    ''' </summary>
    ReadOnly Property CO2 As Double
        Get
            Return mCO2tot
        End Get
    End Property
    ReadOnly Property CO2h As Double
        Get
            Return mCO2H
        End Get
    End Property
    ReadOnly Property CO2c As Double
        Get
            Return mCO2C
        End Get
    End Property
    ReadOnly Property CO2w As Double
        Get
            Return mCO2W
        End Get
    End Property
    ReadOnly Property CO2v As Double
        Get
            Return mCO2V
        End Get
    End Property
    ReadOnly Property CO2l As Double
        Get
            Return mCO2L
        End Get
    End Property
    ReadOnly Property CO2t As Double
        Get
            Return mCO2T
        End Get
    End Property

    ReadOnly Property QRH As Double
        Get
            Return mQRH
        End Get
    End Property
    ''' <summary>
    ''' Renewable share of heating and hot water together: (2000 + 1000) renewable out of 6000 +
    ''' 4000 gives 0.3. Returns 0 when neither service has any energy.
    ''' </summary>
    ReadOnly Property QRHW As Double
        Get
            Dim den As Double = mQPHren + mQPWren + mQPHnren + mQPWnren
            If den > 0 Then
                Return (mQPHren + mQPWren) / den
            Else
                Return 0
            End If
        End Get
    End Property
    ReadOnly Property QRC As Double
        Get
            Return mQRC
        End Get
    End Property
    ReadOnly Property QRW As Double
        Get
            Return mQRW
        End Get
    End Property
    ReadOnly Property QRV As Double
        Get
            Return mQRV
        End Get
    End Property
    ReadOnly Property QRL As Double
        Get
            Return mQRL
        End Get
    End Property
    ReadOnly Property QRT As Double
        Get
            Return mQRT
        End Get
    End Property
    ReadOnly Property QRtot As Double
        Get
            Return mQRtot
        End Get
    End Property

    ReadOnly Property QR28 As Double
        Get
            Return mQR28
        End Get
    End Property
    ReadOnly Property EtaHgl As Double
        Get
            Return mEtaHgl
        End Get
    End Property
    ReadOnly Property EtaWgl As Double
        Get
            Return mEtaWgl
        End Get
    End Property
    ReadOnly Property EtaCgl As Double
        Get
            Return mEtaCgl
        End Get
    End Property
    ReadOnly Property EPHnd As Double
        Get
            Return mEPHnd
        End Get
    End Property
    ReadOnly Property EPCnd As Double
        Get
            Return mEPCnd
        End Get
    End Property
    ReadOnly Property EPnren As Double
        Get
            Return mEPnren
        End Get
    End Property
    ReadOnly Property EPren As Double
        Get
            Return mEPren
        End Get
    End Property
    ReadOnly Property EPtot As Double
        Get
            Return mEPtot
        End Get
    End Property
    ''' <summary>
    ''' Same split as CalcEP, but with the plants' reference (Rif) results for the year index
    ''' Prog.edif.bAnnoRif and without BservAnte weights. Some shares still use actual values: hot
    ''' water weights by QhwTot over the plants' QoutTot, and QndUnd uses the actual QvTot
    ''' distribution. Needs mAreaN and mVolL from CalcTot.
    ''' </summary>
    Private Sub CalcEPrif()

        Dim dbl As Double
        Dim dbl2 As Double
        Dim QrenTot As Double

        QHndRif = 0
        QCndRif = 0
        QPHrenRif = 0
        QPHnrenRif = 0
        QPCrenRif = 0
        QPCnrenRif = 0
        QPWrenRif = 0
        QPWnrenRif = 0
        QPVrenRif = 0
        QPVnrenRif = 0
        QPLrenRif = 0
        QPLnrenRif = 0
        QPTrenRif = 0
        QPTnrenRif = 0

        CO2Hrif = 0
        CO2Crif = 0
        CO2Wrif = 0
        CO2Vrif = 0
        CO2Lrif = 0
        CO2Trif = 0


        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                ' The summed reference needs become EPHndRif and EPCndRif, which CalcPrestInvol
                ' and VerBquasiZero use as limits.
                QHndRif += .QHndFabbTotRif(Prog.edif.bAnnoRif)
                QCndRif += .QCndFabbTotRif(Prog.edif.bAnnoRif)
            End With

        Next
        'Energia primaria per Risc inverno
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                ' Zones with BriscAssente weight impRiscTot by their reference need. Other zones
                ' weight each of their heating plants by QHnd1totRif over that plant's QoutTotRif.
                If .BriscAssente = 1 Then
                    If Prog.edif.impRiscTot.QoutTotRif > 0 Then
                        QPHnrenRif += Prog.edif.impRiscTot.QpNrenTotRif * .QHndFabbTotRif(Prog.edif.bAnnoRif) / Prog.edif.impRiscTot.QoutTotRif
                        QPHrenRif += Prog.edif.impRiscTot.QpRenTotRif * .QHndFabbTotRif(Prog.edif.bAnnoRif) / Prog.edif.impRiscTot.QoutTotRif
                    End If
                Else
                    For j As Integer = 1 To Prog.edif.impRisc.Count
                        If .maxImpRisc(j - 1) > 0 Then
                            With Prog.edif.impRisc(j - 1)

                                If .QoutTotRif > 0 Then
                                    QPHnrenRif += .QpNrenTotRif * Prog.edif.zoneH(indZona - 1).QHnd1totRif(Prog.edif.bAnnoRif) / .QoutTotRif
                                    QPHrenRif += .QpRenTotRif * Prog.edif.zoneH(indZona - 1).QHnd1totRif(Prog.edif.bAnnoRif) / .QoutTotRif
                                End If
                            End With
                        End If
                    Next

                End If

            End With
        Next
        'Energia primaria per Risc estate
        Dim QndUnd As Double = 0
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                If .IDimpRaffr > 0 And .IDimpRaffr <= Prog.edif.impRaffr.Count Then
                    Dim QCndZona As Double = .QCndImpTotRif(Prog.edif.bAnnoRif)
                    With Prog.edif.impRaffr(.IDimpRaffr - 1)

                        If .QoutTotRif > 0 Then
                            QPCnrenRif += .QpNrenTotRif * QCndZona / .QoutTotRif
                            QPCrenRif += .QpRenTotRif * QCndZona / .QoutTotRif

                        End If
                        If .distrUtenza.QoutTot > 0 Then
                            QndUnd += .QvTot * .regol(indZona - 1).QinTot / .distrUtenza.QoutTot
                        End If
                    End With
                End If
            End With
        Next
        'Energia primaria per Whot
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                If .BacsAssente = 1 Then
                    If Prog.edif.impAcsTot.QoutTot > 0 Then
                        QPWnrenRif += Prog.edif.impAcsTot.QpNrenTotRif * .QhwTot / Prog.edif.impAcsTot.QoutTot
                        QPWrenRif += Prog.edif.impAcsTot.QpRenTotRif * .QhwTot / Prog.edif.impAcsTot.QoutTot

                    End If
                Else
                    If .IDimpAcs > 0 And .IDimpAcs <= Prog.edif.impAcs.Count Then
                        If Prog.edif.impAcs(.IDimpAcs - 1).QoutTot > 0 Then
                            QPWnrenRif += Prog.edif.impAcs(.IDimpAcs - 1).QpNrenTotRif * .QhwTot / Prog.edif.impAcs(.IDimpAcs - 1).QoutTot
                            QPWrenRif += Prog.edif.impAcs(.IDimpAcs - 1).QpRenTotRif * .QhwTot / Prog.edif.impAcs(.IDimpAcs - 1).QoutTot

                        End If
                    End If

                End If
            End With
        Next

        'Energia primaria per ventilazione

        If Prog.edif.impVent.QinTot > 0 Then
            ' Reference ventilation energy is divided among this certificate's zones by their
            ' QHveRifTot + QCveRifTot. The fractions add up to 1 over indZone, so these zones
            ' together take all of impVent's reference energy.
            Dim QveTot As Double = 0
            For Each indZona As Integer In indZone
                With Prog.edif.zoneH(indZona - 1)
                    QveTot += (.QHveRifTot + .QCveRifTot)

                End With

            Next

            If QveTot > 0 Then
                For Each indZona As Integer In indZone
                    With Prog.edif.zoneH(indZona - 1)
                        QPVnrenRif += Prog.edif.impVent.QpNrenTotRif * (.QHveRifTot + .QCveRifTot) / QveTot
                        QPVrenRif += Prog.edif.impVent.QpRenTotRif * (.QHveRifTot + .QCveRifTot) / QveTot
                    End With
                Next
            End If


        End If


        'Energia primaria per illuminazione
        If Prog.edif.impIll.QinTot > 0 Then
            For Each i As Integer In indZone
                With Prog.edif.zoneH(i - 1)
                    QPLnrenRif += Prog.edif.impIll.QpNrenTotRif * .illum.QelTot / Prog.edif.impIll.QinTot
                    QPLrenRif += Prog.edif.impIll.QpRenTotRif * .illum.QelTot / Prog.edif.impIll.QinTot

                End With
            Next
        End If

        'Energia primaria per trasporto
        If Prog.edif.impTrasp.QinTot > 0 Then
            For Each i As Integer In indZone
                With Prog.edif.zoneH(i - 1)

                    ' Transport is split by volume: a zone with VolL 300 out of mVolL 1200 takes a
                    ' quarter. These fractions also add up to 1 over indZone.
                    QPTnrenRif += Prog.edif.impTrasp.QpNrenTotRif * .VolL / mVolL
                    QPTrenRif += Prog.edif.impTrasp.QpRenTotRif * .VolL / mVolL

                End With
            Next
        End If

        '-----------------------------
        If mAreaN > 0 Then
            EPHndRif = QHndRif / mAreaN
            EPCndRif = QCndRif / mAreaN

            EPrenRif = (QPHrenRif + QPCrenRif + QPWrenRif + QPVrenRif + QPLrenRif + QPTrenRif) / mAreaN
            EPnrenRif = (QPHnrenRif + QPCnrenRif + QPWnrenRif + QPVnrenRif + QPLnrenRif + QPTnrenRif) / mAreaN
            EPtotRif = EPrenRif + EPnrenRif + 0

        End If

        ' Useful reference energy for etaHglRif adds a zone's QHnd1totRif once for each heating
        ' plant j with a positive maxImpRisc(j - 1). Cooling and hot water count only zones whose
        ' plant id lies within range.
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                For j As Integer = 1 To Prog.edif.impRisc.Count
                    If .maxImpRisc(j - 1) > 0 Then
                        dbl += .QHnd1totRif(Prog.edif.bAnnoRif)
                    End If
                Next

                If .IDimpRaffr > 0 And .IDimpRaffr <= Prog.edif.impRaffr.Count Then
                    dbl2 += .QCndImpTotRif(Prog.edif.bAnnoRif)
                End If

                If .IDimpAcs > 0 And .IDimpAcs <= Prog.edif.impAcs.Count Then
                    QrenTot += .QhwTot
                End If

            End With
        Next
        ' Calcolo indici globali di ogni zona
        If QPHrenRif + QPHnrenRif > 0 Then
            etaHglRif = dbl / (QPHrenRif + QPHnrenRif)
        Else
            etaHglRif = 0
        End If
        If QPCrenRif + QPCnrenRif > 0 Then
            etaCglRif = (dbl2 + QndUnd) / (QPCrenRif + QPCnrenRif)
        Else
            etaCglRif = 0
        End If
        If QPWrenRif + QPWnrenRif > 0 Then
            etaWglRif = QrenTot / (QPWrenRif + QPWnrenRif)
        Else
            etaWglRif = 0
        End If


    End Sub
    ' servAnte(0) Hnd
    ' servAnte(1) Cnd
    ' servAnte(2) Whot
    ' servAnte(3) Venti
    ' servAnte(4) Luce
    ' servAnte(5) Trasp
    Private Sub CalcEPclass(ByVal bServAnte() As Byte)
        QHndClass = 0
        QCndClass = 0
        QPHrenClass = 0
        QPHnrenClass = 0
        QPCrenClass = 0
        QPCnrenClass = 0
        QPWrenClass = 0
        QPWnrenClass = 0
        QPVrenClass = 0
        QPVnrenClass = 0
        QPLrenClass = 0
        QPLnrenClass = 0
        QPTrenClass = 0
        QPTnrenClass = 0
        QPHnren199 = 0
        QPCnren199 = 0
        QPWnren199 = 0
        Dim annoRif As Byte = Prog.edif.bAnnoRif ' bAnnoRif =0 => 2016 =1 => 2018 =2 => 2021
        ' The 0 to 1 change applies only to this method; CalcEPrif passes bAnnoRif unchanged.
        If annoRif = 0 Then annoRif = 1
        Dim dbl As Double
        Dim dbl2 As Double
        Dim QhTot As Double
        Dim QcTot As Double
        Dim QwTot As Double
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                QHndClass += .QHndFabbTotRif(annoRif)
                QCndClass += .QCndFabbTotRif(annoRif)

            End With
        Next

        'Energia primaria per Risc inverno
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                If .BriscAssente = 1 Then
                    If Prog.edif.impRiscTot.QoutTotClass > 0 Then
                        QPHnrenClass += Prog.edif.impRiscTot.QpNrenTotClass * .QHndFabbTotRif(annoRif) / Prog.edif.impRiscTot.QoutTotClass
                        QPHrenClass += Prog.edif.impRiscTot.QpRenTotClass * .QHndFabbTotRif(annoRif) / Prog.edif.impRiscTot.QoutTotClass
                    End If
                Else
                    For j As Integer = 1 To Prog.edif.impRisc.Count
                        If .maxImpRisc(j - 1) > 0 Then
                            dbl = 0
                            ' For plant j, dbl sums QHndImpTotRif × maxImpRisc(j - 1) over every
                            ' zone of the building, not only indZone. The zone's share is its own
                            ' QHndImpTotRif over that sum. With zones at 3000 and 1000 (both
                            ' weights 1) and a plant QpNrenTotClass of 20000, the first zone takes
                            ' 15000.
                            For Each z As ClsZona In Prog.edif.zoneH
                                dbl += z.QHndImpTotRif(annoRif) * z.maxImpRisc(j - 1)
                            Next

                            If dbl = 0 Then
                                QPHnrenClass += 0
                                QPHrenClass += 0
                            Else
                                QPHnrenClass += Prog.edif.impRisc(j - 1).QpNrenTotClass * .QHndImpTotRif(annoRif) / dbl
                                QPHrenClass += Prog.edif.impRisc(j - 1).QpRenTotClass * .QHndImpTotRif(annoRif) / dbl

                                QPHnren199 += Prog.edif.impRisc(j - 1).QpNrenTot199 * .QHndImpTotRif(annoRif) / dbl

                            End If

                        End If
                    Next

                End If
            End With
        Next

        'Energia primaria per Risc estate
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                If .IDimpRaffr > 0 And .IDimpRaffr <= Prog.edif.impRaffr.Count Then
                    ' Cooling shares divide by each plant's QoutTotClass, and the 199 value uses
                    ' the same divisor.
                    If Prog.edif.impRaffr(.IDimpRaffr - 1).QoutTotClass > 0 Then
                        QPCnrenClass += Prog.edif.impRaffr(.IDimpRaffr - 1).QpNrenTotClass * .QCndImpTotRif(annoRif) / Prog.edif.impRaffr(.IDimpRaffr - 1).QoutTotClass
                        QPCrenClass += Prog.edif.impRaffr(.IDimpRaffr - 1).QpRenTotClass * .QCndImpTotRif(annoRif) / Prog.edif.impRaffr(.IDimpRaffr - 1).QoutTotClass
                        QPCnren199 += Prog.edif.impRaffr(.IDimpRaffr - 1).QpNrenTot199 * .QCndImpTotRif(annoRif) / Prog.edif.impRaffr(.IDimpRaffr - 1).QoutTotClass

                    End If
                End If
            End With
        Next
        'Energia primaria per Whot
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                If .BacsAssente = 1 Then
                    If Prog.edif.impAcsTot.QoutTot > 0 Then
                        ' The Class ratios are applied to QhwTot over the plant's actual QoutTot,
                        ' as in CalcEPrif.
                        QPWnrenClass += Prog.edif.impAcsTot.QpNrenTotClass * .QhwTot / Prog.edif.impAcsTot.QoutTot
                        QPWrenClass += Prog.edif.impAcsTot.QpRenTotClass * .QhwTot / Prog.edif.impAcsTot.QoutTot

                    End If
                Else
                    If .IDimpAcs > 0 And .IDimpAcs <= Prog.edif.impAcs.Count Then
                        If Prog.edif.impAcs(.IDimpAcs - 1).QoutTot > 0 Then
                            QPWnrenClass += Prog.edif.impAcs(.IDimpAcs - 1).QpNrenTotClass * .QhwTot / Prog.edif.impAcs(.IDimpAcs - 1).QoutTot
                            QPWrenClass += Prog.edif.impAcs(.IDimpAcs - 1).QpRenTotClass * .QhwTot / Prog.edif.impAcs(.IDimpAcs - 1).QoutTot

                            QPWnren199 += Prog.edif.impAcs(.IDimpAcs - 1).QpNrenTot199 * .QhwTot / Prog.edif.impAcs(.IDimpAcs - 1).QoutTot

                        End If
                    End If

                End If
            End With
        Next
        'Energia primaria per ventilazione
        If Prog.edif.impVent.QinTot > 0 Then
            ' Ventilation and transport reuse the zone fractions of CalcEPrif, applied to the
            ' Class totals.
            Dim QveTot As Double = 0

            For Each indZona As Integer In indZone
                With Prog.edif.zoneH(indZona - 1)
                    QveTot += (.QHveRifTot + .QCveRifTot)
                End With
            Next

            If QveTot > 0 Then
                For Each indZona As Integer In indZone
                    With Prog.edif.zoneH(indZona - 1)
                        QPVnrenClass += Prog.edif.impVent.QpNrenTotClass * (.QHveRifTot + .QCveRifTot) / QveTot
                        QPVrenClass += Prog.edif.impVent.QpRenTotClass * (.QHveRifTot + .QCveRifTot) / QveTot
                    End With
                Next
            End If

        End If


        'Energia primaria per illuminazione
        If Prog.edif.impIll.QinTot > 0 Then
            For Each indZona As Integer In indZone
                With Prog.edif.zoneH(indZona - 1)
                    QPLnrenClass += Prog.edif.impIll.QpNrenTotClass * .illum.QelTot / Prog.edif.impIll.QinTot
                    QPLrenClass += Prog.edif.impIll.QpRenTotClass * .illum.QelTot / Prog.edif.impIll.QinTot

                End With
            Next
        End If

        'Energia primaria per trasporto
        If Prog.edif.impTrasp.QinTot > 0 Then
            For Each indZona As Integer In indZone
                With Prog.edif.zoneH(indZona - 1)
                    QPTnrenClass += Prog.edif.impTrasp.QpNrenTotClass * .VolL / mVolL
                    QPTrenClass += Prog.edif.impTrasp.QpRenTotClass * .VolL / mVolL

                End With
            Next
        End If
        '-----------------------------
        If mAreaN > 0 Then
            EPHndClass = QHndClass / mAreaN
            EPCndClass = QCndClass / mAreaN

            EPrenClass = (bServAnte(0) * QPHrenClass + _
            bServAnte(1) * QPCrenClass + _
            bServAnte(2) * QPWrenClass + _
            bServAnte(3) * QPVrenClass + _
            bServAnte(4) * QPLrenClass + _
            bServAnte(5) * QPTrenClass) / mAreaN
            EPnrenClass = (bServAnte(0) * QPHnrenClass + _
            bServAnte(1) * QPCnrenClass + _
            bServAnte(2) * QPWnrenClass + _
            bServAnte(3) * QPVnrenClass + _
            bServAnte(4) * QPLnrenClass + _
            bServAnte(5) * QPTnrenClass) / mAreaN
            EPtotClass = EPrenClass + EPnrenClass + 0


            ' EPnren199 covers heating, cooling and hot water only, without BservAnte weights.
            EPnren199 = (QPHnren199 + QPCnren199 + QPWnren199) / mAreaN

        End If
        ' dbl2 is reset here because this step reuses it for the QvTot shares in the cooling
        ' efficiency.
        dbl2 = 0
        For Each indZona As Integer In indZone
            With Prog.edif.zoneH(indZona - 1)
                For j As Integer = 1 To Prog.edif.impRisc.Count
                    If .maxImpRisc(j - 1) > 0 Then
                        QhTot += .QHnd1totRif(annoRif)
                    End If
                Next
                If .IDimpRaffr > 0 And .IDimpRaffr <= Prog.edif.impRaffr.Count Then
                    QcTot += .QCndImpTotRif(annoRif)
                    With Prog.edif.impRaffr(.IDimpRaffr - 1)
                        If .distrUtenza.QoutTot > 0 Then
                            dbl2 += .QvTot * .regol(indZona - 1).QinTot / .distrUtenza.QoutTot
                        End If
                    End With

                End If

                If .IDimpAcs > 0 And .IDimpAcs <= Prog.edif.impAcs.Count Then
                    QwTot += .QhwTot
                End If

            End With
        Next

        If QPHrenClass + QPHnrenClass > 0 Then
            etaHglClass = QhTot / (QPHrenClass + QPHnrenClass)
        Else
            etaHglClass = 0
        End If
        If QPCrenClass + QPCnrenClass > 0 Then
            etaCglClass = (QcTot + dbl2) / (QPCrenClass + QPCnrenClass)
        Else
            etaCglClass = 0
        End If
        If QPWrenClass + QPWnrenClass > 0 Then
            etaWglClass = QwTot / (QPWrenClass + QPWnrenClass)
        Else
            etaWglClass = 0
        End If

        ' calcolo limiti delle classi
        classiLim(0) = 0
        ' The limits are multiples of EPnrenClass. With 100 they are 40, 60, 80, 100, 120, 150,
        ' 200, 260 and 350, so an mEPnren of 90 falls in A1 and any value above 350 in G.
        classiLim(1) = 0.4 * EPnrenClass    ' classe A4
        classiLim(2) = 0.6 * EPnrenClass    ' classe A3
        classiLim(3) = 0.8 * EPnrenClass   'a2
        classiLim(4) = 1.0 * EPnrenClass    'A1
        classiLim(5) = 1.2 * EPnrenClass    'B
        classiLim(6) = 1.5 * EPnrenClass    'C
        classiLim(7) = 2.0 * EPnrenClass    'D
        classiLim(8) = 2.6 * EPnrenClass    'E
        classiLim(9) = 3.5 * EPnrenClass    'F
        ' calcolo classe certificato
        classe = Me.CalcClasse(mEPnren)
        indClasse = CalcIndClasse(classe)

        ' calcolo classe certificato riferimento
        classeRif = Me.CalcClasse(EPnrenRif)
        indClasseRif = CalcIndClasse(classeRif)
    End Sub
    ''' <summary>
    ''' Select Case takes the first matching range, so a value exactly on a limit gets the better
    ''' class: with limits 40 and 60, 40 gives A4 and 60 gives A3. Values below 0 or above
    ''' classiLim(9) fall to G. When EPnrenClass is 0 every limit is 0, so 0 gives A4 and any
    ''' positive value gives G.
    ''' </summary>
    Function CalcClasse(ByVal EP As Double) As String
        Dim res As String = ""

        Select Case EP
            Case 0 To classiLim(1)
                res = "A4"
            Case classiLim(1) To classiLim(2)
                res = "A3"
            Case classiLim(2) To classiLim(3)
                res = "A2"
            Case classiLim(3) To classiLim(4)
                res = "A1"
            Case classiLim(4) To classiLim(5)
                res = "B"
            Case classiLim(5) To classiLim(6)
                res = "C"
            Case classiLim(6) To classiLim(7)
                res = "D"
            Case classiLim(7) To classiLim(8)
                res = "E"
            Case classiLim(8) To classiLim(9)
                res = "F"
            Case Else
                res = "G"
        End Select
        Return res
    End Function
End Class
