Imports System.Data.OleDb
Imports System.IO
Imports System.Net
Imports System.Text
Imports torvemex.base
Imports Newtonsoft.Json

Public Class ClsCertificato

    ''' <summary>
    ''' Free-text description of the certificate; Salva writes it through a query parameter and Apri
    ''' reads it back from the descr column.
    ''' </summary>
    Private mDescr As String = ""
    ''' <summary>
    ''' Residential flag set by CalcTot: 1 when the first listed zone has DestUso 1, otherwise 0.
    ''' VerBquasiZero passes it to Prog.AsolLim to choose the solar-gain limit.
    ''' </summary>
    Private mBresid As Byte
    ''' <summary>
    ''' DestUso of the first listed zone, copied by CalcTot. CalcEPglNrenENEA sends it to the
    ''' service through DU412.
    ''' </summary>
    Private mDestUso As Byte
    ''' <summary>
    ''' Holds 1-based positions into Prog.edif.zoneH, so every loop reads zoneH(i - 1). Only the
    ''' first entry decides mBresid and mDestUso. When the list is empty, Calcola returns without
    ''' recomputing anything, because CalcTot reads indZone(0).
    ''' </summary>
    Public indZone As New List(Of Integer)
    Private mSup As Double
    Private mSupL As Double
    Private mVolL As Double
    ''' <summary>
    ''' Dispersing surface over heated volume. CalcTot computes it only when mVolL &gt; 0. For
    ''' example, 400 m² over 1000 m³ gives 0.4. It is one of the inputs sent to the
    ''' reference-buildings service.
    ''' </summary>
    Private mSV As Double
    Private mAreaN As Double
    Private mSupV As Double 'sup. dispersante verticale (x sup nord)
    ''' <summary>
    ''' mSupV divided by mSup, set in CalcTot when mSup &gt; 0. VerBquasiZero uses it instead of mSV
    ''' as the argument of the H1T limit in one case.
    ''' </summary>
    Private mSupVsup As Double
    ''' <summary>
    ''' Sum of the zones' HT divided by the total dispersing surface mSup. It is 0 when mSup is 0.
    ''' </summary>
    Private mH1T As Double
    ''' <summary>
    ''' Sum of each zone's struttEst.AsolEst, refreshed by CalcAsolEst. VerBquasiZero and
    ''' CalcPrestInvol compare it as a ratio to mAreaN.
    ''' </summary>
    Private mAsolEst As Double
    ''' <summary>
    ''' The Yie and Ms values are filled only by CalcPrestInvol. mYie becomes a ratio to the summed
    ''' SupNnord, and the Max/Min fields become extremes over the eligible zones.
    ''' </summary>
    Private mYie As Double
    Private mYieMax As Double
    Private mYieMaxOrizz As Double
    Private mYieMaxMs As Double
    Private mMsMin As Double
    Private mMsMinYie As Double

    ''' <summary>
    ''' Overall nearly-zero-energy result. VerBquasiZero produces 0 or 1. A value of 2 or more given
    ''' through the BnZeb setter is kept unchanged, and it is also the value saved as bNzeb.
    ''' </summary>
    Private mBnZeb As Byte
    ''' <summary>
    ''' Six pass flags, where 1 is pass. Index 1 is H1T, 2 is the solar ratio, 3 is heating or
    ''' cooling need, 4 is total EP and 5 is the three efficiencies. VerBquasiZero sets index 0 to 1
    ''' and none of its checks clears it.
    ''' </summary>
    Private mVerNZeb(5) As Byte

    ''' <summary>
    ''' Envelope check result from CalcPrestInvol: 1 passes, 0 fails.
    ''' </summary>
    Public bVerEst As Byte
    ''' <summary>
    ''' Heating-need band from CalcPrestInvol: 1 up to the reference, 2 up to 1.7 times it, 3 above
    ''' that.
    ''' </summary>
    Public indHnd As Integer
    ''' <summary>
    ''' Band from 1 to 3 built by CalcPrestInvol from the solar-gain ratio and the mean Yie.
    ''' </summary>
    Public indCnd As Integer

    '--- EP fabbisogni
    Private mQHndFabbr As Double
    Private mQCndFabbr As Double
    '--- EP energia fornita dai servizi
    Private mQHndImp As Double
    Private mQCndImp As Double
    ''' <summary>
    ''' Summed QhwTot of the zones. CalcEP works on hot water only when this is positive.
    ''' </summary>
    Private mQWnd As Double
    Public QHndRif As Double
    Public QCndRif As Double
    Public QWndRif As Double ' (oggi nn calcola il rif.).
    Public QHndClass As Double
    Public QCndClass As Double
    Public QWndClass As Double 'Classif. nn calcola oggi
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
    Private mUsoCombust(14) As Double

    'Emissioni
    Private mCO2H As Double
    Private mCO2C As Double
    Private mCO2W As Double
    Private mCO2V As Double
    Private mCO2L As Double
    Private mCO2T As Double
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

    'Indici di prestazione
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
    'Classificaz. energetica
    Public QPHnren199 As Double
    Public QPCnren199 As Double
    Public QPWnren199 As Double
    Public EPnren199 As Double
    ''' <summary>
    ''' Upper limits of the classes, recomputed by CalcEPclass as multiples of EPnrenClass. Entries
    ''' 1 to 9 feed CalcClasse, and entry 10 is never assigned.
    ''' </summary>
    Public classiLim(10) As Double
    ''' <summary>
    ''' Class label of the actual building, taken from mEPnren. classeRif holds the label for
    ''' EPnrenRif against the same limits.
    ''' </summary>
    Public classe As String
    Public indClasse As Integer
    Public classeRif As String
    Public indClasseRif As Integer

    ''' <summary>
    ''' Global efficiency per service: delivered energy divided by primary energy (renewable plus
    ''' non-renewable). It is 0 when the service uses no primary energy.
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


    'Indici di requisito
    Private mQR28 As Double
    Private mQRW As Double
    Private mQRH As Double
    Private mQRC As Double
    Private mQRV As Double
    Private mQRL As Double
    Private mQRT As Double
    Private mQRtot As Double

    'Altri risultati
    Private mAreaVetro As Double 'Area vetro tenendo conto dei fattori telaio
    Private mAreaTelaio As Double 'Area telaio
    Private mAreaOmbre As Double 'somma delle aree considerando le ombre
    'dati descrittivi analisi:
    Public datiCert As New ClsDatiCert
    Public datiRel As New ClsDatiRel
    ''' <summary>
    ''' Six 0/1 multipliers for heating, cooling, hot water, ventilation, lighting and transport.
    ''' CalcEP and CalcEPclass multiply each service's primary energy by its flag, so a 0 drops that
    ''' service from EPren, EPnren and their class versions.
    ''' </summary>
    Public BservAnte() As Byte = {1, 1, 1, 1, 1, 1}

    ''' <summary>
    ''' 1 only when every listed zone reports BriscAssente other than 0; CalcTot clears it as soon
    ''' as one zone reports 0. mBacsAssente follows the same rule for hot water.
    ''' </summary>
    Private mBriscAssente As Byte
    Private mBacsAssente As Byte

    'Dati dopo calcolo opere
    Public PhiTiePar As Double
    Public PhiTieFin As Double
    Public PhiTiePon As Double
    Public PhiTie As Double
    Public PhiTiaeU As Double
    Public PhiTiaeA As Double
    Public PhiTiaBE As Double
    Public PhiTig As Double
    Public PhiHL As Double
    Public PhiT As Double 'trasmissione
    Public PhiV As Double 'ventilazione
    Public PhiHU As Double 'totale perdite utili
    Public PhiGain As Double ' apporti interni
    Private mAreaRaffr As Double
    Private mVolRaffr As Double
    ''' <summary>
    ''' Non-renewable global EP returned by the reference-buildings service. It is 0 when the reply
    ''' lacks a 200 status or the epglnren key.
    ''' </summary>
    Private mEpglnRenENEA As Double
    ''' <summary>
    ''' Maps 1 to 10 onto the class labels, from the A4 entry through G.
    ''' </summary>
    Public Classi As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String) From
            {{1, "A4."}, {2, "A3"}, {3, "A2"}, {4, "A1"}, {5, "B"}, {6, "C"}, {7, "D"}, {8, "E"}, {9, "F"}, {10, "G"}}

    Public ReadOnly Property EPglNrenENEA() As Double
        Get
            Return mEpglnRenENEA
        End Get
    End Property
    ''' <summary>
    ''' Sends climate zone, use class, construction type, heated surface, heated volume and S/V to
    ''' the reference-buildings service, then pulls epglnren out of the raw JSON text. mSupL, mVolL
    ''' and mSV must already hold CalcTot's results.
    ''' </summary>
    Public Sub CalcEPglNrenENEA()
        Dim eneaReq As New EneaBody
        eneaReq.zona_climatica = Prog.Clima.ZC
        eneaReq.classificazione_dpr412 = DU412(mDestUso).ToString
        eneaReq.tipologia_costruttiva = datiCert.IDtipoCostr.ToString
        ' Numbers are formatted with fixed decimals before ZenvozoUtil.VirgPunto is applied.
        ' Surface and volume use two decimals and S/V uses four, so 0.41237 is sent from "0.4124".
        eneaReq.superficie_riscaldata = ZenvozoUtil.VirgPunto(mSupL.ToString("0.00"))
        eneaReq.volume_riscaldato = ZenvozoUtil.VirgPunto(mVolL.ToString("0.00"))
        eneaReq.rapporto_sv = ZenvozoUtil.VirgPunto(mSV.ToString("0.0000"))

        ' JSON POST. InsertBody must write the body before GetResponse is called, because the
        ' request stream cannot be opened after the response is requested.
        Dim request As WebRequest = WebRequest.Create("https://services-duee.enea.it/api/edificisimili/request")
        request.Method = "POST"
        request.ContentType = "application/json; charset=utf-8"
        InsertBody(request, eneaReq)

        Dim response As WebResponse
        Dim serviceResponse As String
        Try
            response = request.GetResponse
            Dim SR As StreamReader
            SR = New StreamReader(response.GetResponseStream)
            serviceResponse = SR.ReadToEnd
            SR.Close()

            ' Reset only after a reply has been read, so a failure in GetResponse leaves the
            ' earlier value in place.
            mEpglnRenENEA = 0
            ' Reads the three characters that start 13 positions after the statusCode key begins,
            ' which depends on the exact spacing of the reply text. A non-numeric slice makes CInt
            ' throw, and the Catch below handles it.
            If CInt(serviceResponse.Substring(serviceResponse.IndexOf("statusCode") + 13, 3)) = 200 Then
                If serviceResponse.IndexOf("epglnren") > 0 Then
                    ' Takes seven characters starting 12 positions after the epglnren key. The key
                    ' must occur after position 0, since IndexOf returns 0 only for a match at the
                    ' very start.
                    Dim EP As String = serviceResponse.Substring(serviceResponse.IndexOf("epglnren") + 12, 7)
                    'qui puo rimanere attaccato un valore alla fine e dobbiamo togliere ciò che non è parte di un numero. 
                    'per cui deve togliere tutto ciò che è alla fine e non è un numero:
                    Do Until Char.IsNumber(EP.Last)
                        ' Strips trailing characters that are not digits. For example, a slice of
                        ' 45.67", loses the comma and the quote and leaves 45.67. A slice with no
                        ' digit at all empties the string, and Last then throws into the Catch.
                        EP = EP.Substring(0, EP.Length - 1)
                    Loop

                    mEpglnRenENEA = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(EP))
                End If
            End If
        Catch e1 As Exception
            ' Shows any failure in reading or parsing the reply as an error box. Errors raised
            ' while the request body is being written are outside this Try and reach the caller.
            MessageBox.Show(e1.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Serialises the body with Json.NET and writes it as the request content.
    ''' </summary>
    Private Sub InsertBody(ByVal request As WebRequest, ByVal body As EneaBody)
        'serialize json:
        Dim jsonString As String
        jsonString = JsonConvert.SerializeObject(body)
        'ottengo stringa json

        'write the body to the request
        Dim byteArray As Byte() = New ASCIIEncoding().GetBytes(jsonString)
        ' The length is set from the byte count before the request stream is opened, so the
        ' declared length matches what is written.
        request.ContentLength = CLng(byteArray.Length)
        Dim bodyStream As Stream = request.GetRequestStream()
        bodyStream.Write(byteArray, 0, byteArray.Length)
        bodyStream.Close()
    End Sub
    ''' <summary>
    ''' Saves the certificate row, then lets datiCert and datiRel save their own data under the same
    ''' ID. The caller must supply an open connection.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDbConnection, ByVal ID As Integer)
        ' Deleting first turns a save into an overwrite, so saving the same ID twice leaves a
        ' single row.
        Dim cmd As New OleDbCommand("DELETE FROM certificati WHERE ID=" & ID, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed delete is taken to mean the table is missing, so it is created and the
            ' insert below runs against the new table.
            CreaTabella(cnn)
        End Try
        ' descr goes in as a positional ? parameter. OLE DB binds parameters by order, so the
        ' "@descr" name below does not matter.
        cmd.CommandText = "INSERT INTO certificati (ID,descr,bNzeb) " _
            & "VALUES (" & ID & ",?," & mBnZeb & ")"
        cmd.Parameters.AddWithValue("@descr", mDescr)
        cmd.ExecuteNonQuery()
        ' Runs after the main row is written. If the insert throws, the detail data is not saved.
        datiCert.Salva(cnn, ID)
        datiRel.Salva(cnn, ID)
    End Sub

    ''' <summary>
    ''' Loads description and NZEB flag for ID, then lets datiCert and datiRel load theirs. When no
    ''' row exists, nothing changes and the detail objects are not opened.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDbConnection, ByVal ID As Integer)
        Dim cmd As New OleDbCommand("Select * FROM certificati WHERE ID=" & ID, cnn)
        Dim rs As OleDbDataReader
        rs = cmd.ExecuteReader
        If rs.HasRows Then
            rs.Read()
            mDescr = rs("descr").ToString
            Try
                ' Writes the field directly, bypassing the BnZeb setter, so no NZEB check runs on
                ' load. A value that cannot be converted, such as a null column, leaves mBnZeb
                ' unchanged.
                mBnZeb = CByte(rs("bNzeb"))
            Catch ex As Exception
            End Try
            datiCert.Apri(cnn, ID)
            datiRel.Apri(cnn, ID)
        End If
        rs.Close()
    End Sub

    ''' <summary>
    ''' New certificate with the description, NZEB flag and datiCert of this one. Zone list,
    ''' datiRel, BservAnte and all computed results start from their defaults.
    ''' </summary>
    Public Function Clone() As ClsCertificato
        Clone = New ClsCertificato
        Clone.Descr = mDescr
        ' Goes through the BnZeb setter. A copied 0 or 1 is therefore replaced by VerBquasiZero
        ' run on the new object's own fields, while 2 or more is copied unchanged.
        Clone.BnZeb = mBnZeb
        Clone.datiCert = datiCert.Clone
    End Function

    Public Property Descr() As String
        Get
            Return mDescr
        End Get
        Set(ByVal Value As String)
            mDescr = Value
        End Set
    End Property

    ''' <summary>
    ''' Creates the certificati table with ID, descr and bNzeb. Errors are ignored, including the
    ''' case where the table already exists.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDbConnection)
        Dim strSQL As String = "CREATE TABLE certificati (
	    ID INTEGER DEFAULT 0,
	    descr TEXT,
        bNzeb BYTE DEFAULT 0)"
        Dim cmd As New OleDbCommand(strSQL, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Totals net area and volume of the listed zones that have a cooling system (IDimpRaffr &gt;
    ''' 0). Calcola does not call it, so AreaRaffr and VolRaffr change only when a caller runs it.
    ''' </summary>
    Public Sub CalcAreaRaffr()
        Dim z As ClsZona
        mAreaRaffr = 0
        mVolRaffr = 0
        For i As Integer = 0 To indZone.Count - 1
            z = Prog.edif.zoneH(indZone(i) - 1)
            If z.IDimpRaffr > 0 Then
                mAreaRaffr += z.AreaN
                mVolRaffr += z.VolL
            End If
            z = Nothing
        Next i
    End Sub


    Public ReadOnly Property AreaRaffr As Double
        Get
            Return mAreaRaffr
        End Get
    End Property
    Public ReadOnly Property VolRaffr As Double
        Get
            Return mVolRaffr
        End Get
    End Property

    ''' <summary>
    ''' Sum of all six services' renewable and non-renewable primary energy from CalcEP, without the
    ''' BservAnte weighting.
    ''' </summary>
    Public ReadOnly Property QPtot As Double
        Get
            Return mQPtot
        End Get
    End Property

    ''' <summary>
    ''' The per-service totals below add renewable and non-renewable primary energy as last set by
    ''' CalcEP.
    ''' </summary>
    Public ReadOnly Property QPHtot As Double
        Get
            Return mQPHren + mQPHnren
        End Get
    End Property
    Public ReadOnly Property QPCtot As Double
        Get
            Return mQPCren + mQPCnren
        End Get
    End Property
    Public ReadOnly Property QPWtot As Double
        Get
            Return mQPWren + mQPWnren
        End Get
    End Property
    Public ReadOnly Property QPVtot As Double
        Get
            Return mQPVren + mQPVnren
        End Get
    End Property
    Public ReadOnly Property QPLtot As Double
        Get
            Return mQPLren + mQPLnren
        End Get
    End Property
    Public ReadOnly Property QPTtot As Double
        Get
            Return mQPTren + mQPTnren
        End Get
    End Property

    ''' <summary>
    ''' Runs the nearly-zero-energy checks. Each failure clears the returned result and, for most
    ''' checks, its slot in mVerNZeb. It relies on CalcTot, CalcAsolEst, CalcEP and CalcEPrif having
    ''' run, since it compares actual values with the reference ones.
    ''' </summary>
    Private Function VerBquasiZero() As Byte
        Dim Bnzeb As Byte = 1
        Dim Hmin As Double
        Dim Smin As Double

        ' All flags start as passing, so only checks that fail this time clear them.
        For i As Integer = 0 To 5
            mVerNZeb(i) = 1
        Next

        ' S/V is the usual argument of the H1T limit. When Prog.AnnoLim is 3 and the intervention
        ' is Sostituzione, the next line switches to SupVsup.
        Hmin = mSV
        'Dal 2021 (legge bilancio) si usa S
        If Prog.AnnoLim = 3 And Prog.TipoInterv = ClsProg.TipoIntervento.Sostituzione Then Hmin = SupVsup

        ' Fails when the mean transmission coefficient exceeds the limit that Prog.H1Tlim gives
        ' for the chosen argument.
        If mH1T > Prog.H1Tlim(Hmin) Then
            Bnzeb = 0
            mVerNZeb(1) = 0
        End If

        ' Skipped when the net area is 0, so an empty area never fails the solar check.
        If mAreaN > 0 Then
            ' For example, 6 m² of solar area over 200 m² gives 0.03, which is compared with
            ' Prog.AsolLim(mBresid).
            If mAsolEst / mAreaN > Prog.AsolLim(mBresid) Then
                Bnzeb = 0
                mVerNZeb(2) = 0
            End If
        End If
        ' Heating need and cooling need share flag 3, so either one exceeding its reference clears
        ' it.
        If mEPHnd > EPHndRif Then
            Bnzeb = 0
            mVerNZeb(3) = 0
        End If
        If mEPCnd > EPCndRif Then
            Bnzeb = 0
            mVerNZeb(3) = 0
        End If
        If mEPtot > EPtotRif Then
            Bnzeb = 0
            mVerNZeb(4) = 0
        End If

        ' A service with no primary energy has efficiency 0 both actual and reference, and 0 < 0
        ' is false, so an absent service passes. The three efficiencies share flag 5.
        If mEtaHgl < etaHglRif Then
            Bnzeb = 0
            mVerNZeb(5) = 0
        End If
        If mEtaCgl < etaCglRif Then
            Bnzeb = 0
            mVerNZeb(5) = 0
        End If
        If mEtaWgl < etaWglRif Then
            Bnzeb = 0
            mVerNZeb(5) = 0
        End If

        ' Renewable shares are fractions here. For example, 0.45 becomes 45 before it is compared
        ' with QRlim(4). These two checks affect only the overall result and clear no flag.
        If 100 * mQR28 < QRlim(4) Then Bnzeb = 0
        If 100 * mQRW < QRlim(4) Then Bnzeb = 0

        Return Bnzeb
    End Function

    ''' <summary>
    ''' Reading returns the stored flag. Writing 0 or 1 triggers a fresh check.
    ''' </summary>
    Public Property BnZeb() As Byte
        Get
            Return mBnZeb
        End Get
        Set(ByVal Value As Byte)
            mBnZeb = Value
            ' Values of 2 or more are stored unchanged and survive until Calcola or a later set of
            ' 0 or 1 overwrites them.
            If mBnZeb < 2 Then
                mBnZeb = VerBquasiZero()
            End If

        End Set
    End Property

    ''' <summary>
    ''' Default indexed access to the six NZEB flags. Valid indexes are 0 to 5, and any other index
    ''' raises IndexOutOfRangeException.
    ''' </summary>
    Default Public Property VerNzeb(ByVal Index As Integer) As Byte
        Get
            Return mVerNZeb(Index)
        End Get
        Set(ByVal Value As Byte)
            mVerNZeb(Index) = Value
        End Set
    End Property

    Private Sub CalcH1T()
        Dim i As Integer
        Dim z As ClsZona

        mH1T = 0
        For Each i In indZone
            z = Prog.edif.zoneH(i - 1)
            mH1T += z.HT
        Next

        CalcTot()

        ' With no dispersing surface the coefficient is left at 0 rather than divided.
        If mSup = 0 Then
            mH1T = 0
        Else
            mH1T /= mSup
        End If
    End Sub

    ''' <summary>
    ''' Recomputes group totals from the listed zones: volume, net area, surfaces, HT, needs,
    ''' delivered energies and absence flags. It then derives S/V, SupVsup and H1T. indZone must not
    ''' be empty, because the first zone is read before the loop.
    ''' </summary>
    Public Sub CalcTot()
        Dim i As Integer
        Dim z As ClsZona

        ' Zeroes the accumulators so that repeated calls do not add onto earlier totals.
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

        'Verifica se residenziale o no
        If Prog.edif.zoneH(indZone(0) - 1).DestUso = 1 Then
            mBresid = 1
        Else
            mBresid = 0
        End If
        mDestUso = Prog.edif.zoneH(indZone(0) - 1).DestUso

        ' Verifica se manca impianto riscaldamento o acqua calda 
        ' su una zona per calcolo fabb. solo
        mBriscAssente = 1
        mBacsAssente = 1

        ' Both absence flags start at 1 and drop to 0 when any zone reports 0.
        For Each i In indZone

            z = Prog.edif.zoneH(i - 1)
            ' Zone surfaces are refreshed first, so the totals below use current geometry.
            z.CalcSup()

            mVolL += z.VolL
            mAreaN += z.AreaN
            mSup += z.Sup
            mSupL += z.SupL
            mSupV += z.SupV
            mH1T += z.HT

            mQHndFabbr += z.QHndFabbTot
            mQCndFabbr += z.QCndFabbTot
            mQHndImp += z.QHndimpTot
            mQCndImp += z.QCndImpTot
            mQWnd += z.QhwTot

            If z.BriscAssente = 0 Then mBriscAssente = 0
            If z.BacsAssente = 0 Then mBacsAssente = 0
        Next

        ' S/V is computed only for a positive volume. When bMisInt is 0, the gross surface
        ' replaces SupL before the ratio is taken. For example, Sup 400 and VolL 1000 give 0.4 and
        ' set SupL to 400.
        If mVolL > 0 Then
            If Prog.edif.bMisInt = 0 Then
                mSV = mSup / mVolL
                mSupL = mSup
            Else
                mSV = mSupL / mVolL
            End If
        End If
        ' SupVsup and H1T become ratios to the total surface only when that surface is positive.
        ' Otherwise H1T keeps the raw sum of the zones' HT.
        If mSup > 0 Then
            mSupVsup = mSupV / mSup
            mH1T = mH1T / mSup
        End If

    End Sub

    ''' <summary>
    ''' Area-weighted mean U of external walls whose Orient is 0, using Ombre(0).Qta as each wall's
    ''' area. For example, 50 m² at 0.3 and 30 m² at 0.5 give 30/80 = 0.375. It returns 0 when no
    ''' such wall exists.
    ''' </summary>
    Public Function Ucopert() As Double
        Dim z As ClsZona
        Dim p As ClsPareteLeto
        Dim Ui As Double
        Dim Sup As Double

        For Each i As Integer In Me.indZone
            z = Prog.edif.zoneH(i - 1)
            For Each p In z.struttEst.pareti
                If p.Orient = 0 Then
                    Sup += p.Ombre(0).Qta
                    Ui += p.Ombre(0).Qta * p.U
                End If
            Next p
        Next
        If Sup = 0 Then
            Ucopert = 0

        Else
            Ucopert = Ui / Sup
        End If
    End Function

    ''' <summary>
    ''' Area-weighted mean U of every external window over AreaTot. For example, 2 m² at 1.4 and 3
    ''' m² at 1.9 give 8.5/5 = 1.7. It returns 0 when there are no windows.
    ''' </summary>
    Public Function Ufin() As Double
        Dim z As ClsZona
        Dim f As ClsFinestra
        Dim Ui As Double
        Dim Sup As Double

        For Each i As Integer In Me.indZone
            z = Prog.edif.zoneH(i - 1)
            For Each f In z.struttEst.finestre
                Sup += f.AreaTot
                Ui += f.AreaTot * f.U
            Next f
        Next
        If Sup = 0 Then
            Ufin = 0

        Else
            Ufin = Ui / Sup
        End If
    End Function

    ''' <summary>
    ''' Area-weighted mean U of the floor elements toward the ground. It returns 0 when no area is
    ''' found.
    ''' </summary>
    Public Function Ubasam() As Double
        Dim z As ClsZona
        Dim p As ClsPareteLeto
        Dim TC As ClsTerra
        Dim Ui As Double
        Dim Sup As Double

        For Each i As Integer In Me.indZone
            z = Prog.edif.zoneH(i - 1)

            ' In simplified mode the elements come from struttTerr and struttVesp parts whose
            ' Orient is -1, weighted by Ombre(0).Qta.
            If z.BsemplTerr = 1 Then
                For Each p In z.struttTerr.pareti
                    If p.Orient = -1 Then
                        Sup += p.Ombre(0).Qta
                        Ui += p.Ombre(0).Qta * p.U
                    End If
                Next p
                For Each p In z.struttVesp.pareti
                    If p.Orient = -1 Then
                        Sup += p.Ombre(0).Qta
                        Ui += p.Ombre(0).Qta * p.U
                    End If
                Next p
            Else
                ' Otherwise each ground element contributes its suspended floor when Bvesp is 1,
                ' and its ordinary floor when not.
                For Each TC In z.controterra
                    If TC.Bvesp = 1 Then
                        ' Area comes through ClsPareteLeto and U through ClsPareteTermica. An
                        ' object that is not of those types makes CType raise
                        ' InvalidCastException.
                        Sup += CType(TC.PavSosp, ClsPareteLeto).Area
                        Ui += CType(TC.PavSosp, ClsPareteLeto).Area * CType(TC.PavSosp, ClsPareteTermica).U
                    Else
                        Sup += CType(TC.Pavimento, ClsPareteLeto).Area
                        Ui += CType(TC.Pavimento, ClsPareteLeto).Area * CType(TC.Pavimento, ClsPareteTermica).U
                    End If
                Next TC
            End If
        Next

        If Sup = 0 Then
            Ubasam = 0

        Else
            Ubasam = Ui / Sup
        End If

    End Function

    Public ReadOnly Property BriscAssente() As Byte
        Get
            Return mBriscAssente
        End Get
    End Property

    Public ReadOnly Property BacsAssente() As Byte
        Get
            Return mBacsAssente
        End Get
    End Property

    Public ReadOnly Property H1T As Double
        Get
            Return mH1T
        End Get
    End Property

    Public ReadOnly Property SV As Double
        Get
            Return mSV
        End Get
    End Property

    Public ReadOnly Property SupVsup As Double
        Get
            Return mSupVsup
        End Get
    End Property
    Public ReadOnly Property Sup() As Double
        Get
            Return mSup
        End Get
    End Property
    Public ReadOnly Property VolL() As Double
        Get
            Return mVolL
        End Get
    End Property
    Public ReadOnly Property AreaN As Double
        Get
            Return mAreaN
        End Get
    End Property

    Public ReadOnly Property DestUso As Byte
        Get
            Return mDestUso
        End Get
    End Property

    Public ReadOnly Property SupL As Double
        Get
            Return mSupL
        End Get
    End Property

    Private Sub CalcAsolEst()
        Dim i As Integer
        Dim z As ClsZona

        mAsolEst = 0
        For Each i In indZone
            z = Prog.edif.zoneH(i - 1)
            z.struttEst.CalcAsol()
            mAsolEst += z.struttEst.AsolEst
        Next

    End Sub
    Public ReadOnly Property AsolEst As Double
        Get
            Return mAsolEst
        End Get
    End Property
    Public ReadOnly Property Yie As Double
        Get
            Return mYie
        End Get
    End Property
    Public ReadOnly Property YieMax As Double
        Get
            Return mYieMax
        End Get
    End Property
    Public ReadOnly Property YieMaxMs As Double
        Get
            Return mYieMaxMs
        End Get
    End Property
    Public ReadOnly Property YieMaxOrizz As Double
        Get
            Return mYieMaxOrizz
        End Get
    End Property

    Public ReadOnly Property MsMin As Double
        Get
            Return mMsMin
        End Get
    End Property
    Public ReadOnly Property MsMinYie As Double
        Get
            Return mMsMinYie
        End Get
    End Property
    ''' <summary>
    ''' Runs the full calculation for the listed zones. The order matters. Totals come first. Actual
    ''' EP comes next, then the reference, because CalcEPclass ranks mEPnren and EPnrenRif.
    ''' CalcPrestInvol needs EPHndRif. The NZEB check comes last, since it reads all of these.
    ''' </summary>
    Public Sub Calcola()
        If Me.indZone.Count <> 0 Then

            ' A missing flag array is restored to all ones, counting every service.
            If Me.BservAnte Is Nothing Then Me.BservAnte = {1, 1, 1, 1, 1, 1}
            CalcTot()
            CalcAsolEst()
            CalcEP(BservAnte)
            CalcEPrif()
            CalcEPclass(BservAnte)
            CalcPrestInvol()
            CalcAreaFin()
            '-------VERIFICA quasi zero energy building
            If Prog.Clima.ZC <> " " Then
                Try
                    ' Failures outside the method's own Try, such as errors while writing the
                    ' request body, are silenced here, and the NZEB check still runs.
                    CalcEPglNrenENEA()
                Catch ex As Exception

                End Try

                ' Assigns the field directly, so a manual value of 2 or more set earlier is
                ' overwritten by the computed result.
                mBnZeb = VerBquasiZero()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Splits window area into frame and glass by the frame fraction Ff, and sums glass area
    ''' weighted by shading. For example, AreaTot 2 with Ff 0.25 gives 0.5 m² of frame and 1.5 m² of
    ''' glass.
    ''' </summary>
    Private Sub CalcAreaFin()
        Dim z As ClsZona
        Dim f As ClsFinestra
        Dim iz As Integer

        mAreaVetro = 0
        mAreaTelaio = 0
        mAreaOmbre = 0

        For Each iz In indZone
            z = Prog.edif.zoneH(iz - 1)

            For Each f In z.struttEst.finestre
                mAreaTelaio += f.AreaTot * f.Ff
                mAreaVetro += f.AreaTot * (1 - f.Ff)
                ' Adds Area × Qta × (1 - Ff) × FshAnno for each of the nine shading entries (0 to
                ' 8) of every window.
                For j As Integer = 0 To 8
                    mAreaOmbre += f.Area * f.Ombre(j).Qta * (1 - f.Ff) * f.Ombre(j).FshAnno
                Next j
            Next f
        Next iz
    End Sub

    Public ReadOnly Property AreaTelaio() As Double
        Get
            Return mAreaTelaio
        End Get
    End Property
    Public ReadOnly Property AreaVetro() As Double
        Get
            Return mAreaVetro
        End Get
    End Property

    Public ReadOnly Property AreaOmbre() As Double
        Get
            Return mAreaOmbre
        End Get
    End Property

    ''' <summary>
    ''' Sets the heating-need band, the cooling band and the envelope check from EPHnd, the solar
    ''' ratio and each zone's struttEst dynamic values. EPHndRif, mAsolEst and mAreaN must already
    ''' be computed.
    ''' </summary>
    Private Sub CalcPrestInvol()
        Dim i As Integer
        Dim z As ClsZona
        Dim s As ClsStrutt

        Dim SupTot As Double

        ' Example with EPHndRif 50: 40 gives band 1, 60 gives band 2 (at most 85), and 90 gives
        ' band 3. A negative need fails both tests and lands in band 3.
        If mEPHnd >= 0 And mEPHnd <= EPHndRif Then
            indHnd = 1
        ElseIf mEPHnd >= EPHndRif And mEPHnd <= 1.7 * EPHndRif Then
            indHnd = 2
        Else
            indHnd = 3
        End If

        ' The maxima start at 0 and the minima at 1000000, so the first eligible zone replaces
        ' them. With no eligible zone, the envelope check below sees YieMax 0.
        mYie = 0 : mYieMax = 0 : mYieMaxMs = 0 : mYieMaxOrizz = 0
        mMsMin = 1000000 : mMsMinYie = 1000000

        For Each i In indZone
            z = Prog.edif.zoneH(i - 1)
            s = z.struttEst

            ' Sums every zone's Yie and SupNnord. The destination-use exclusion below applies only
            ' to the maxima and minima.
            mYie += s.Yie
            SupTot += s.SupNnord

            'Nota che per le serre, "rimesse o autorimesse" non contano il NORD
            If z.DestUso <> 14 And z.DestUso <> 15 And z.DestUso <> 16 And z.DestUso <> 17 Then
                ' Only zones with some non-north surface take part in the extremes.
                If s.SupNnord > 0 Then
                    If s.YieMax > mYieMax Then mYieMax = s.YieMax
                    If s.YieMaxOrizz > mYieMaxOrizz Then mYieMaxOrizz = s.YieMaxOrizz
                    If s.YieMaxMs > mYieMaxMs Then mYieMaxMs = s.YieMaxMs
                    If s.MsMin < mMsMin Then mMsMin = s.MsMin
                    If s.MsMinYie < mMsMinYie Then mMsMinYie = s.MsMinYie
                End If
            End If

            s = Nothing
        Next

        ' Modifica per gestire il caso di "assenza di struttura"
        ' Yie calcolato sarebbe cmq ma superiore al valore limite, per cui va bene cmq
        If SupTot = 0 Then
            mYie = 0.14
        Else
            mYie = mYie / SupTot

        End If

        ' With mAreaN at 0, floating-point division yields Infinity or NaN instead of an error,
        ' and either one takes the Else branch. Example: ratio 0.02 with Yie 0.12 gives band 1,
        ' and ratio 0.05 with Yie 0.2 gives band 3.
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

        'Verifica prestazione involucro
        If mYieMax < 0.1 Or mMsMin > 230 Then
            ' Passes when the largest Yie is under 0.1 or the smallest Ms is over 230. Otherwise
            ' it passes when both the Ms-related Yie is under 0.1 and the Yie-related Ms is over
            ' 230. A YieMaxOrizz above 0.18 then fails it regardless.
            bVerEst = 1
        ElseIf mYieMaxMs < 0.1 And mMsMinYie > 230 Then
            bVerEst = 1
        Else
            bVerEst = 0
        End If

        'Verifica prestazione involucro: solai orizzontali, verif. su copertura
        If mYieMaxOrizz > 0.18 Then bVerEst = 0

    End Sub
    Public ReadOnly Property Bresid As Byte
        Get
            Return mBresid
        End Get
    End Property

    ''' <summary>
    ''' Splits each system's primary energy and CO2 among the listed zones by each zone's share of
    ''' that system's delivered output. It then derives per-area EP (weighted by the BservAnte
    ''' flags), global efficiencies and renewable shares. CalcTot must run first for the needs, the
    ''' delivered energies and mAreaN.
    ''' </summary>
    Private Sub CalcEP(ByVal BservAnte() As Byte)

        Dim i As Integer
        Dim z As ClsZona
        Dim imp As ClsImpianto

        Dim Qcool As Double 'Solo per calcolo rendimento impianti concorrenti
        Dim k As Integer
        Dim Vimm As ClsVentilatore
        Dim Qpervent As Double

        ' All primary-energy and CO2 accumulators are zeroed so that repeated runs do not add up.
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

        '----> Riscaldamento     ...........
        If mQHndImp > 0 Then
            For Each i In indZone
                z = Prog.edif.zoneH(i - 1)

                ' A zone flagged as missing its own heating system takes its share of the
                ' building-wide impRiscTot in proportion to its delivered heat.
                If z.BriscAssente = 1 Then
                    If Prog.edif.impRiscTot.QoutTot > 0 Then
                        mQPHnren += Prog.edif.impRiscTot.QpNrenTot * z.QHndimpTot / Prog.edif.impRiscTot.QoutTot
                        mQPHren += Prog.edif.impRiscTot.QpRenTot * z.QHndimpTot / Prog.edif.impRiscTot.QoutTot
                        mCO2H += Prog.edif.impRiscTot.CO2tot * z.QHndimpTot / Prog.edif.impRiscTot.QoutTot
                    End If
                Else
                    ' Otherwise each heating system with a positive maxImpRisc entry for this zone
                    ' contributes. The regol list of each system is read at the zone's own
                    ' position, i - 1.
                    For k = 1 To Prog.edif.impRisc.Count
                        If z.maxImpRisc(k - 1) > 0 Then
                            imp = Prog.edif.impRisc(k - 1)

                            'Calcolo con rendimento variabile in funzione carichi su tutto impianto
                            If imp.distrUtenza.QoutTot > 0 Then
                                ' Example: QpNrenTot 10000 and a zone regol input of 3000 over
                                ' distribution output 12000 give the zone 2500 of non-renewable
                                ' primary energy.
                                mQPHnren += imp.QpNrenTot * imp.regol(i - 1).QinTot / imp.distrUtenza.QoutTot
                                mQPHren += imp.QpRenTot * imp.regol(i - 1).QinTot / imp.distrUtenza.QoutTot
                                mCO2H += imp.CO2tot * imp.regol(i - 1).QinTot / imp.distrUtenza.QoutTot
                            End If

                        End If
                    Next
                End If

            Next
        End If
        '----> Raffrescamento    ...........
        Qcool = 0
        If mQCndImp > 0 Then
            For Each i In indZone
                z = Prog.edif.zoneH(i - 1)
                ' IDimpRaffr is 1-based. Zones with 0 or an out-of-range ID get no cooling share.
                If z.IDimpRaffr > 0 And z.IDimpRaffr <= Prog.edif.impRaffr.Count Then
                    imp = Prog.edif.impRaffr(z.IDimpRaffr - 1)
                    'Calcolo con rendimento variabile in funzione carichi su tutto impianto
                    If imp.distrUtenza.QoutTot > 0 Then
                        mQPCnren += imp.QpNrenTot * imp.regol(i - 1).QinTot / imp.distrUtenza.QoutTot
                        mQPCren += imp.QpRenTot * imp.regol(i - 1).QinTot / imp.distrUtenza.QoutTot
                        ' Qcool collects the zone's share of the system's QvTot. It does not enter
                        ' EP and is used only in the cooling efficiency below.
                        Qcool += imp.QvTot * imp.regol(i - 1).QinTot / imp.distrUtenza.QoutTot
                        mCO2C += imp.CO2tot * imp.regol(i - 1).QinTot / imp.distrUtenza.QoutTot

                    End If


                End If
            Next
        End If

        '----> A. S. Q.          ...........
        If mQWnd > 0 Then
            For Each i In indZone
                z = Prog.edif.zoneH(i - 1)
                ' Hot water follows the heating pattern. Zones without their own system share the
                ' building-wide impAcsTot, and the others take their IDimpAcs system, split by
                ' QhwTot over QoutTot.
                If z.BacsAssente = 1 Then
                    If Prog.edif.impAcsTot.QoutTot > 0 Then
                        mQPWnren += Prog.edif.impAcsTot.QpNrenTot * z.QhwTot / Prog.edif.impAcsTot.QoutTot
                        mQPWren += Prog.edif.impAcsTot.QpRenTot * z.QhwTot / Prog.edif.impAcsTot.QoutTot
                        mCO2W += Prog.edif.impAcsTot.CO2tot * z.QhwTot / Prog.edif.impAcsTot.QoutTot
                    End If
                ElseIf z.IDimpAcs > 0 And z.IDimpAcs <= Prog.edif.impAcs.Count Then
                    If Prog.edif.impAcs(z.IDimpAcs - 1).QoutTot > 0 Then
                        mQPWnren += Prog.edif.impAcs(z.IDimpAcs - 1).QpNrenTot * z.QhwTot / Prog.edif.impAcs(z.IDimpAcs - 1).QoutTot
                        mQPWren += Prog.edif.impAcs(z.IDimpAcs - 1).QpRenTot * z.QhwTot / Prog.edif.impAcs(z.IDimpAcs - 1).QoutTot
                        mCO2W += Prog.edif.impAcs(z.IDimpAcs - 1).CO2tot * z.QhwTot / Prog.edif.impAcs(z.IDimpAcs - 1).QoutTot
                    End If
                End If
            Next
        End If

        '----> Ventilazione      ...........
        If Prog.edif.impVent.QinTot > 0 Then
            For Each i In indZone
                z = Prog.edif.zoneH(i - 1)
                ' Only ventilated zones with a fan take part.
                If z.vent.TipoVent > 0 Then
                    If z.IDimpVent > 0 Then
                        Vimm = Prog.edif.ventilatori(z.IDimpVent - 1)
                        ' The share is the larger of the zone's effective supply and extract flows
                        ' divided by the fan's nominal flow. For example, max(300, 250) over 600
                        ' gives half of the ventilation totals.
                        Qpervent = Math.Max(z.vent.QveSupEff, z.vent.QveExtEff) / Vimm.QveN
                        mQPVnren += Prog.edif.impVent.QpNrenTot * Qpervent
                        mQPVren += Prog.edif.impVent.QpRenTot * Qpervent
                        mCO2V += Prog.edif.impVent.CO2tot * Qpervent

                    End If

                End If
            Next
        End If

        '----> Illuminazione     ...........
        If Prog.edif.impIll.QinTot > 0 Then
            For Each i In indZone
                z = Prog.edif.zoneH(i - 1)

                ' Lighting is split by the zone's electric use over the whole lighting input.
                mQPLnren += Prog.edif.impIll.QpNrenTot * z.illum.QelTot / Prog.edif.impIll.QinTot
                mQPLren += Prog.edif.impIll.QpRenTot * z.illum.QelTot / Prog.edif.impIll.QinTot
                mCO2L += Prog.edif.impIll.CO2tot * z.illum.QelTot / Prog.edif.impIll.QinTot

            Next
        End If

        '----> Trasporto         ...........
        If Prog.edif.impTrasp.QinTot > 0 Then
            ' Every transport entry is applied to every listed zone.
            For Each tr In Prog.edif.trasporti
                For Each i In indZone
                    z = Prog.edif.zoneH(i - 1)
                    ' A building with exactly one zone takes the full transport totals. Otherwise
                    ' each zone takes half the sum of its pMill and pPiano weights. Each entry
                    ' counts with its share of the transport electricity. For example, 0.2 and 0.3
                    ' give a 0.25 share.
                    If Prog.edif.zoneH.Count = 1 Then
                        mQPTnren += Prog.edif.impTrasp.QpNrenTot * tr.QelTot / Prog.edif.impTrasp.QinTot
                        mQPTren += Prog.edif.impTrasp.QpRenTot * tr.QelTot / Prog.edif.impTrasp.QinTot
                        mCO2T += Prog.edif.impTrasp.CO2tot * tr.QelTot / Prog.edif.impTrasp.QinTot
                    Else
                        'Energia elettrica divisa a metà ....
                        mQPTnren += Prog.edif.impTrasp.QpNrenTot * 0.5 * (tr.pMill(i - 1) + tr.pPiano(i - 1)) * tr.QelTot / Prog.edif.impTrasp.QinTot
                        mQPTren += Prog.edif.impTrasp.QpRenTot * 0.5 * (tr.pMill(i - 1) + tr.pPiano(i - 1)) * tr.QelTot / Prog.edif.impTrasp.QinTot
                        mCO2T += Prog.edif.impTrasp.CO2tot * 0.5 * (tr.pMill(i - 1) + tr.pPiano(i - 1)) * tr.QelTot / Prog.edif.impTrasp.QinTot
                    End If
                Next
            Next
        End If

        ' Unweighted total of all services. BservAnte affects only EPren and EPnren below.
        mQPtot = mQPHren + mQPCren + mQPWren + mQPVren + mQPLren + mQPTren _
            + mQPHnren + mQPCnren + mQPWnren + mQPVnren + mQPLnren + mQPTnren

        ' Per-area indices are updated only when there is net area. Otherwise they keep their
        ' earlier values.
        If mAreaN > 0 Then
            mEPHnd = mQHndFabbr / mAreaN
            mEPCnd = mQCndFabbr / mAreaN
            ' Each service's primary energy is multiplied by its 0/1 flag. Heating 8000 and
            ' cooling 2000 with flags 1 and 0 over 100 m² give 80, not 100.
            mEPren = (BservAnte(0) * mQPHren + BservAnte(1) * mQPCren + BservAnte(2) * mQPWren _
                    + BservAnte(3) * mQPVren + BservAnte(4) * mQPLren + BservAnte(5) * mQPTren) / mAreaN
            mEPnren = (BservAnte(0) * mQPHnren + BservAnte(1) * mQPCnren + BservAnte(2) * mQPWnren _
                    + BservAnte(3) * mQPVnren + BservAnte(4) * mQPLnren + BservAnte(5) * mQPTnren) / mAreaN
            mEPtot = mEPren + mEPnren

            ' CO2 is divided by area but not weighted by BservAnte.
            mCO2tot = (mCO2H + mCO2C + mCO2W + mCO2V + mCO2L + mCO2T) / mAreaN
        End If

        'Rendimento Riscaldamento: Ricalcolo ...................
        Dim bImpR As Boolean
        Dim QHglTot As Double
        Dim QCglTot As Double
        Dim QWglTot As Double
        ' Collects delivered energy only for zones that actually have each service, to serve as
        ' the efficiency numerators.
        For Each i In indZone
            z = Prog.edif.zoneH(i - 1)
            'Ad alcune ZONE possono mancare richieste Fabbisogni ma IMP equilibrati
            bImpR = z.BriscAssente = 1
            ' A zone counts for heating if it relies on the building-wide system or any heating
            ' system has a positive maxImpRisc entry for it.
            For k = 0 To z.maxImpRisc.Count - 1
                If z.maxImpRisc(k) > 0 Then
                    bImpR = True
                    Exit For
                End If
            Next
            If bImpR Then QHglTot += z.QHnd1tot
            If z.IDimpRaffr > 0 Then QCglTot += z.QCndImpTot
            ' Hot water counts for zones with their own system or relying on the shared one,
            ' matching how primary energy was assigned above.
            If z.IDimpAcs > 0 Or z.BacsAssente = 1 Then QWglTot += z.QhwTot

            z = Nothing
        Next

        ' Example: 20000 delivered over 25000 of primary energy gives 0.8. Without primary energy
        ' the efficiency is 0, which VerBquasiZero treats as a pass when the reference is also 0.
        If mQPHren + mQPHnren > 0 Then
            mEtaHgl = QHglTot / (mQPHren + mQPHnren)
        Else
            mEtaHgl = 0
        End If

        ' The cooling numerator adds the Qcool shares to the zones' delivered cooling.
        If mQPCren + mQPCnren > 0 Then
            mEtaCgl = (QCglTot + Qcool) / (mQPCren + mQPCnren)
        Else
            mEtaCgl = 0
        End If

        If mQPWren + mQPWnren > 0 Then
            mEtaWgl = QWglTot / (mQPWren + mQPWnren)
        Else
            mEtaWgl = 0
        End If

        Dim a1 As Double = (mQPHren + mQPCren + mQPWren + mQPHnren + mQPCnren + mQPWnren)
        ' QR28 covers only heating, cooling and hot water, while QRtot below covers all six
        ' services. Neither uses BservAnte.
        If a1 > 0 Then mQR28 = (mQPHren + mQPCren + mQPWren) / a1
        If mQPHnren + mQPHren > 0 Then mQRH = mQPHren / (mQPHnren + mQPHren)
        If mQPCnren + mQPCren > 0 Then mQRC = mQPCren / (mQPCnren + mQPCren)
        If mQPWnren + mQPWren > 0 Then mQRW = mQPWren / (mQPWnren + mQPWren)
        If mQPVnren + mQPVren > 0 Then mQRV = mQPVren / (mQPVnren + mQPVren)
        If mQPLnren + mQPLren > 0 Then mQRL = mQPLren / (mQPLnren + mQPLren)
        If mQPTnren + mQPTren > 0 Then mQRT = mQPTren / (mQPTnren + mQPTren)

        Dim a3 As Double = (mQPHren + mQPCren + mQPWren + mQPVren + mQPLren + mQPTren _
                            + mQPHnren + mQPCnren + mQPWnren + mQPVnren + mQPLnren + mQPTnren)
        If a3 > 0 Then
            mQRtot = (mQPHren + mQPCren + mQPWren + mQPVren + mQPLren + mQPTren) / a3
        End If
    End Sub
    Public ReadOnly Property QHndimp() As Double
        Get
            Return mQHndImp
        End Get
    End Property
    Public ReadOnly Property QCndimp() As Double
        Get
            Return mQCndImp
        End Get
    End Property
    Public ReadOnly Property QWnd() As Double
        Get
            Return mQWnd
        End Get
    End Property
    ''' <summary>
    ''' These per-area getters divide the stored primary energies by mAreaN and return 0 when the
    ''' net area is 0. They ignore BservAnte, unlike EPren and EPnren.
    ''' </summary>
    Public ReadOnly Property EPHren As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return mQPHren / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPHnren As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return mQPHnren / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPH As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (mQPHnren + mQPHren) / mAreaN
            End If
        End Get
    End Property
    ''' <summary>
    ''' The reference values are divided by the same net area as the actual ones, so both stay
    ''' comparable.
    ''' </summary>
    Public ReadOnly Property EPHrenRif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPHrenRif / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPHnrenRif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPHnrenRif / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPHrif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (QPHnrenRif + QPHrenRif) / mAreaN
            End If
        End Get
    End Property
    ''' <summary>
    ''' Renewable share of the reference primary energy for each service. It is 0 when the service
    ''' has none. Example: 300 renewable and 700 non-renewable give 0.3.
    ''' </summary>
    Public ReadOnly Property QRHrif As Double
        Get
            If QPHnrenRif + QPHrenRif = 0 Then
                Return 0
            Else
                Return QPHrenRif / (QPHnrenRif + QPHrenRif)
            End If
        End Get
    End Property
    Public ReadOnly Property QRCrif As Double
        Get
            If QPCnrenRif + QPCrenRif = 0 Then
                Return 0
            Else
                Return QPCrenRif / (QPCnrenRif + QPCrenRif)
            End If
        End Get
    End Property
    Public ReadOnly Property QRWrif As Double
        Get
            If QPWnrenRif + QPWrenRif = 0 Then
                Return 0
            Else
                Return QPWrenRif / (QPWnrenRif + QPWrenRif)
            End If
        End Get
    End Property
    Public ReadOnly Property QRVrif As Double
        Get
            If QPVnrenRif + QPVrenRif = 0 Then
                Return 0
            Else
                Return QPVrenRif / (QPVnrenRif + QPVrenRif)
            End If
        End Get
    End Property
    Public ReadOnly Property QRLrif As Double
        Get
            If QPLnrenRif + QPLrenRif = 0 Then
                Return 0
            Else
                Return QPLrenRif / (QPLnrenRif + QPLrenRif)
            End If
        End Get
    End Property
    Public ReadOnly Property QRTrif As Double
        Get
            If QPTnrenRif + QPTrenRif = 0 Then
                Return 0
            Else
                Return QPTrenRif / (QPTnrenRif + QPTrenRif)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Overall reference share is taken from the per-area indices, which divide numerator and
    ''' denominator alike by the net area.
    ''' </summary>
    Public ReadOnly Property QRrif As Double
        Get
            If EPnrenRif + EPrenRif = 0 Then
                Return 0
            Else
                Return EPrenRif / (EPnrenRif + EPrenRif)
            End If
        End Get
    End Property
    Public ReadOnly Property EPCrenRif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPCrenRif / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPCnrenRif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPCnrenRif / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPCrif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (QPCnrenRif + QPCrenRif) / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPWrenRif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPWrenRif / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPWnrenRif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPWnrenRif / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPWrif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (QPWnrenRif + QPWrenRif) / mAreaN
            End If
        End Get
    End Property

    Public ReadOnly Property EPVrenRif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPVrenRif / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPVnrenRif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPVnrenRif / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPVrif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (QPVnrenRif + QPVrenRif) / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPLrenRif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPLrenRif / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPLnrenRif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPLnrenRif / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPLrif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (QPLnrenRif + QPLrenRif) / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPTrenRif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPTrenRif / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPTnrenRif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPTnrenRif / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPTrif As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (QPTnrenRif + QPTrenRif) / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPCren As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return mQPCren / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPCnren As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return mQPCnren / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPC As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (mQPCnren + mQPCren) / mAreaN
            End If
        End Get
    End Property

    Public ReadOnly Property EPWren As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return mQPWren / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPWnren As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return mQPWnren / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPW As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (mQPWnren + mQPWren) / mAreaN
            End If
        End Get
    End Property

    Public ReadOnly Property EPVren As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return mQPVren / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPVnren As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return mQPVnren / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPV As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (mQPVnren + mQPVren) / mAreaN
            End If
        End Get
    End Property

    Public ReadOnly Property EPLren As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return mQPLren / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPLnren As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return mQPLnren / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPL As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (mQPLnren + mQPLren) / mAreaN
            End If
        End Get
    End Property

    Public ReadOnly Property EPTren As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return mQPTren / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPTnren As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return mQPTnren / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPT As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (mQPTnren + mQPTren) / mAreaN
            End If
        End Get
    End Property

    Public ReadOnly Property EPHrenClass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPHrenClass / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPHnrenClass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPHnrenClass / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPHclass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (QPHnrenClass + QPHrenClass) / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property QRHclass As Double
        Get
            If QPHnrenClass + QPHrenClass = 0 Then
                Return 0
            Else
                Return QPHrenClass / (QPHnrenClass + QPHrenClass)
            End If
        End Get
    End Property
    Public ReadOnly Property EPCrenClass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPCrenClass / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPCnrenClass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPCnrenClass / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPCclass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (QPCnrenClass + QPCrenClass) / mAreaN
            End If
        End Get
    End Property
    '------------- dopo rilascio legge 199/2022
    Public ReadOnly Property EPHnren199 As Double
        Get
            ' Per-area non-renewable primary energy from the 199 accumulators filled by
            ' CalcEPclass. It is 0 without net area.
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPHnren199 / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPCnren199 As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPCnren199 / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPWnren199 As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPWnren199 / mAreaN
            End If
        End Get
    End Property

    Public ReadOnly Property QRCclass As Double
        Get
            If QPCnrenClass + QPCrenClass = 0 Then
                Return 0
            Else
                Return QPCrenClass / (QPCnrenClass + QPCrenClass)
            End If
        End Get
    End Property

    Public ReadOnly Property EPWrenClass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPWrenClass / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPWnrenClass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPWnrenClass / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPWclass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (QPWnrenClass + QPWrenClass) / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property QRWclass As Double
        Get
            If QPWnrenClass + QPWrenClass = 0 Then
                Return 0
            Else
                Return QPWrenClass / (QPWnrenClass + QPWrenClass)
            End If
        End Get
    End Property

    Public ReadOnly Property EPVrenClass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPVrenClass / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPVnrenClass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPVnrenClass / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPVclass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (QPVnrenClass + QPVrenClass) / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property QRVclass As Double
        Get
            If QPVnrenClass + QPVrenClass = 0 Then
                Return 0
            Else
                Return QPVrenClass / (QPVnrenClass + QPVrenClass)
            End If
        End Get
    End Property

    Public ReadOnly Property EPLrenClass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPLrenClass / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPLnrenClass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPLnrenClass / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPLclass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (QPLnrenClass + QPLrenClass) / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property QRLclass As Double
        Get
            If QPLnrenClass + QPLrenClass = 0 Then
                Return 0
            Else
                Return QPLrenClass / (QPLnrenClass + QPLrenClass)
            End If
        End Get
    End Property
    Public ReadOnly Property EPTrenClass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPTrenClass / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPTnrenClass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return QPTnrenClass / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property EPTclass As Double
        Get
            If mAreaN = 0 Then
                Return 0
            Else
                Return (QPTnrenClass + QPTrenClass) / mAreaN
            End If
        End Get
    End Property
    Public ReadOnly Property QRTclass As Double
        Get
            If QPTnrenClass + QPTrenClass = 0 Then
                Return 0
            Else
                Return QPTrenClass / (QPTnrenClass + QPTrenClass)
            End If
        End Get
    End Property
    Public ReadOnly Property QRclass As Double
        Get
            If EPnrenClass + EPrenClass = 0 Then
                Return 0
            Else
                Return EPrenClass / (EPnrenClass + EPrenClass)
            End If
        End Get
    End Property
    Public ReadOnly Property CO2 As Double
        Get
            Return mCO2tot
        End Get
    End Property
    Public ReadOnly Property CO2h As Double
        Get
            Return mCO2H
        End Get
    End Property
    Public ReadOnly Property CO2c As Double
        Get
            Return mCO2C
        End Get
    End Property
    Public ReadOnly Property CO2w As Double
        Get
            Return mCO2W
        End Get
    End Property
    Public ReadOnly Property CO2v As Double
        Get
            Return mCO2V
        End Get
    End Property

    Public ReadOnly Property CO2l As Double
        Get
            Return mCO2L
        End Get
    End Property

    Public ReadOnly Property CO2t As Double
        Get
            Return mCO2T
        End Get
    End Property

    Public ReadOnly Property QRH As Double
        Get
            Return mQRH
        End Get
    End Property
    ''' <summary>
    ''' Renewable share of heating and hot water taken together. For example, 3000 renewable over
    ''' 10000 total gives 0.3. It is 0 when neither service uses primary energy.
    ''' </summary>
    Public ReadOnly Property QRHW As Double
        Get
            Dim Qtot As Double

            Qtot = mQPHren + mQPWren + mQPHnren + mQPWnren
            If Qtot > 0 Then
                Return (mQPHren + mQPWren) / Qtot
            Else
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property QRC As Double
        Get
            Return mQRC
        End Get
    End Property
    Public ReadOnly Property QRW As Double
        Get
            Return mQRW
        End Get
    End Property
    Public ReadOnly Property QRV As Double
        Get
            Return mQRV
        End Get
    End Property
    Public ReadOnly Property QRL As Double
        Get
            Return mQRL
        End Get
    End Property
    Public ReadOnly Property QRT As Double
        Get
            Return mQRT
        End Get
    End Property
    Public ReadOnly Property QRtot As Double
        Get
            Return mQRtot
        End Get
    End Property

    Public ReadOnly Property QR28 As Double
        Get
            Return mQR28
        End Get
    End Property

    Public ReadOnly Property EtaHgl() As Double
        Get
            Return mEtaHgl
        End Get
    End Property

    Public ReadOnly Property EtaWgl() As Double
        Get
            Return mEtaWgl
        End Get
    End Property

    Public ReadOnly Property EtaCgl() As Double
        Get
            Return mEtaCgl
        End Get
    End Property

    Public ReadOnly Property EPHnd As Double
        Get
            Return mEPHnd
        End Get
    End Property

    Public ReadOnly Property EPCnd As Double
        Get
            Return mEPCnd
        End Get
    End Property

    Public ReadOnly Property EPnren As Double
        Get
            Return mEPnren
        End Get
    End Property

    Public ReadOnly Property EPren As Double
        Get
            Return mEPren
        End Get
    End Property

    Public ReadOnly Property EPtot As Double
        Get
            Return mEPtot
        End Get
    End Property

    ''' <summary>
    ''' Computes the reference building's needs, primary energy per service, per-area EP and global
    ''' efficiencies from the zones' Rif values and each system's Rif totals. It must run after
    ''' CalcTot, which supplies mAreaN and mVolL, and before VerBquasiZero and CalcPrestInvol, which
    ''' compare against its results.
    ''' </summary>
    Private Sub CalcEPrif()
        Dim i As Integer
        Dim z As ClsZona
        Dim imp As ClsImpianto

        QHndRif = 0
        QCndRif = 0

        QPHrenRif = 0 : QPHnrenRif = 0 : QPCrenRif = 0 : QPCnrenRif = 0
        QPWrenRif = 0 : QPWnrenRif = 0 : QPVrenRif = 0 : QPVnrenRif = 0
        QPLrenRif = 0 : QPLnrenRif = 0 : QPTrenRif = 0 : QPTnrenRif = 0

        CO2Hrif = 0 : CO2Crif = 0
        CO2Wrif = 0 : CO2Vrif = 0
        CO2Lrif = 0 : CO2Trif = 0

        ' Reference needs are plain sums of the zones' reference demands.
        For Each i In indZone
            z = Prog.edif.zoneH(i - 1)

            QHndRif += z.QHndFabbTotRif
            QCndRif += z.QCndFabbTotRif

        Next


        '----> Riscaldamento (vedi impianto concorrente!).

        For Each i In indZone

            z = Prog.edif.zoneH(i - 1)
            ' Zones without their own heating share impRiscTot by reference demand over reference
            ' output.
            If z.BriscAssente = 1 Then
                If Prog.edif.impRiscTot.QoutTotRif > 0 Then
                    QPHnrenRif += Prog.edif.impRiscTot.QpNrenTotRif * z.QHndFabbTotRif / Prog.edif.impRiscTot.QoutTotRif
                    QPHrenRif += Prog.edif.impRiscTot.QpRenTotRif * z.QHndFabbTotRif / Prog.edif.impRiscTot.QoutTotRif
                End If
            Else
                For k = 1 To Prog.edif.impRisc.Count
                    If z.maxImpRisc(k - 1) > 0 Then
                        imp = Prog.edif.impRisc(k - 1)
                        If imp.QoutTotRif > 0 Then
                            ' Here the split uses the zone's own QHnd1totRif over the system's
                            ' reference output instead of the regol inputs used in CalcEP.
                            QPHnrenRif += imp.QpNrenTotRif * z.QHnd1totRif / imp.QoutTotRif
                            QPHrenRif += imp.QpRenTotRif * z.QHnd1totRif / imp.QoutTotRif
                        End If
                    End If
                Next
            End If
        Next


        '----> Raffrescamento    ...........
        Dim Qcool As Double 'Calcolo potenza frigorifera richiesta servizio
        Qcool = 0
        For Each i In indZone
            z = Prog.edif.zoneH(i - 1)
            If z.IDimpRaffr > 0 And z.IDimpRaffr <= Prog.edif.impRaffr.Count Then
                imp = Prog.edif.impRaffr(z.IDimpRaffr - 1)
                If imp.QoutTotRif > 0 Then
                    ' Reference primary energy uses the zone's reference delivered cooling over
                    ' the system's reference output.
                    QPCnrenRif += imp.QpNrenTotRif * z.QCndImpTotRif / imp.QoutTotRif
                    QPCrenRif += imp.QpRenTotRif * z.QCndImpTotRif / imp.QoutTotRif
                End If

                ' Qcool uses the actual system figures, the same as in CalcEP, and feeds only the
                ' reference cooling efficiency.
                If imp.distrUtenza.QoutTot > 0 Then
                    Qcool += imp.QvTot * imp.regol(i - 1).QinTot / imp.distrUtenza.QoutTot
                End If
            End If

        Next

        '----> A. S. Q.          ...........
        For Each i In indZone
            z = Prog.edif.zoneH(i - 1)
            If z.BacsAssente = 1 Then
                If Prog.edif.impAcsTot.QoutTot > 0 Then
                    ' Hot water takes the systems' reference primary energies but splits them by
                    ' the actual QhwTot and QoutTot.
                    QPWnrenRif += Prog.edif.impAcsTot.QpNrenTotRif * z.QhwTot / Prog.edif.impAcsTot.QoutTot
                    QPWrenRif += Prog.edif.impAcsTot.QpRenTotRif * z.QhwTot / Prog.edif.impAcsTot.QoutTot
                End If

            ElseIf z.IDimpAcs > 0 And z.IDimpAcs <= Prog.edif.impAcs.Count Then
                If Prog.edif.impAcs(z.IDimpAcs - 1).QoutTot > 0 Then
                    QPWnrenRif += Prog.edif.impAcs(z.IDimpAcs - 1).QpNrenTotRif * z.QhwTot / Prog.edif.impAcs(z.IDimpAcs - 1).QoutTot
                    QPWrenRif += Prog.edif.impAcs(z.IDimpAcs - 1).QpRenTotRif * z.QhwTot / Prog.edif.impAcs(z.IDimpAcs - 1).QoutTot
                End If
            End If
        Next
        '----> Ventilazione
        If Prog.edif.impVent.QinTot > 0 Then
            ' Ventilation energy is split by each zone's share of the summed reference heating and
            ' cooling ventilation losses. It is skipped when that sum is 0.
            Dim Qventtot As Double
            For Each i In indZone
                z = Prog.edif.zoneH(i - 1)
                Qventtot += z.QHveRifTot + z.QCveRifTot
            Next
            If Qventtot > 0 Then
                For Each i In indZone
                    z = Prog.edif.zoneH(i - 1)
                    QPVnrenRif += Prog.edif.impVent.QpNrenTotRif * (z.QHveRifTot + z.QCveRifTot) / Qventtot
                    QPVrenRif += Prog.edif.impVent.QpRenTotRif * (z.QHveRifTot + z.QCveRifTot) / Qventtot
                Next
            End If
        End If

        '----> Illuminazione     ...........
        If Prog.edif.impIll.QinTot > 0 Then
            For Each i In indZone
                z = Prog.edif.zoneH(i - 1)

                QPLnrenRif += Prog.edif.impIll.QpNrenTotRif * z.illum.QelTot / Prog.edif.impIll.QinTot
                QPLrenRif += Prog.edif.impIll.QpRenTotRif * z.illum.QelTot / Prog.edif.impIll.QinTot
            Next
        End If

        '----> Trasporto         ...........
        If Prog.edif.impTrasp.QinTot > 0 Then
            For Each i In indZone
                z = Prog.edif.zoneH(i - 1)
                ' Transport is split by heated-volume share. For example, a 300 m³ zone in a 1000
                ' m³ group takes 30%.
                QPTnrenRif += Prog.edif.impTrasp.QpNrenTotRif * z.VolL / mVolL
                QPTrenRif += Prog.edif.impTrasp.QpRenTotRif * z.VolL / mVolL
            Next
        End If

        ' The reference totals add all six services without BservAnte weighting.
        If mAreaN > 0 Then
            EPHndRif = QHndRif / mAreaN
            EPCndRif = QCndRif / mAreaN
            EPrenRif = (QPHrenRif + QPCrenRif + QPWrenRif + QPVrenRif + QPLrenRif + QPTrenRif) / mAreaN
            EPnrenRif = (QPHnrenRif + QPCnrenRif + QPWnrenRif + QPVnrenRif + QPLnrenRif + QPTnrenRif) / mAreaN
            EPtotRif = EPrenRif + EPnrenRif

        End If

        Dim QtotHnd, QtotCnd, QtotAcs As Double

        For Each i In indZone
            z = Prog.edif.zoneH(i - 1)
            ' QHnd1totRif is added once for each heating system serving the zone.
            For k = 1 To Prog.edif.impRisc.Count
                If z.maxImpRisc(k - 1) > 0 Then QtotHnd += z.QHnd1totRif
            Next
            If z.IDimpRaffr > 0 And z.IDimpRaffr <= Prog.edif.impRaffr.Count Then QtotCnd += z.QCndImpTotRif
            If z.IDimpAcs > 0 And z.IDimpAcs <= Prog.edif.impAcs.Count Then QtotAcs += z.QhwTot
            z = Nothing
        Next

        ' Each reference efficiency is 0 when that service has no reference primary energy.
        If QPHrenRif + QPHnrenRif > 0 Then
            etaHglRif = QtotHnd / (QPHrenRif + QPHnrenRif)
        Else
            etaHglRif = 0
        End If

        If QPCrenRif + QPCnrenRif > 0 Then
            etaCglRif = (QtotCnd + Qcool) / (QPCrenRif + QPCnrenRif)
        Else
            etaCglRif = 0
        End If

        If QPWrenRif + QPWnrenRif > 0 Then
            etaWglRif = QtotAcs / (QPWrenRif + QPWnrenRif)
        Else
            etaWglRif = 0
        End If
    End Sub
    ''' <summary>
    ''' Repeats the split for the classification values (the Class totals), also builds the 199
    ''' non-renewable sums, and ends by filling classiLim and ranking the actual and reference EP.
    ''' It needs mEPnren from CalcEP and EPnrenRif from CalcEPrif.
    ''' </summary>
    Private Sub CalcEPclass(ByVal bServAnte() As Byte)
        Dim i As Integer
        Dim z As ClsZona
        Dim imp As ClsImpianto
        Dim StSomma As Double
        Dim Qtot As Double
        Dim QsomRaff As Double
        Dim QtotAcs As Double

        QHndClass = 0
        QCndClass = 0

        QPHrenClass = 0 : QPHnrenClass = 0 : QPCrenClass = 0 : QPCnrenClass = 0
        QPWrenClass = 0 : QPWnrenClass = 0 : QPVrenClass = 0 : QPVnrenClass = 0
        QPLrenClass = 0 : QPLnrenClass = 0 : QPTrenClass = 0 : QPTnrenClass = 0

        ' The 199 sums collect only non-renewable energy for heating, cooling and hot water, and
        ' only from zones with their own systems.
        QPHnren199 = 0 : QPCnren199 = 0 : QPWnren199 = 0

        For Each i In indZone
            z = Prog.edif.zoneH(i - 1)

            QHndClass += z.QHndFabbTotClass
            QCndClass += z.QCndFabbTotClass

        Next

        '----> Eventuali correzioni all'EP: per ora nn considero l'impianto solare.

        '----> Riscaldamento (vedi impianto concorrente!).

        For Each i In indZone
            z = Prog.edif.zoneH(i - 1)
            If z.BriscAssente = 1 Then
                If Prog.edif.impRiscTot.QoutTotClass > 0 Then
                    QPHnrenClass += Prog.edif.impRiscTot.QpNrenTotClass * z.QHndFabbTotClass / Prog.edif.impRiscTot.QoutTotClass
                    QPHrenClass += Prog.edif.impRiscTot.QpRenTotClass * z.QHndFabbTotClass / Prog.edif.impRiscTot.QoutTotClass
                End If
            Else
                For k = 1 To Prog.edif.impRisc.Count
                    If z.maxImpRisc(k - 1) > 0 Then
                        StSomma = 0
                        ' The divisor sums over every zone of the building, not only the listed
                        ' ones, weighting each zone's class demand by its maxImpRisc entry for
                        ' this system.
                        For Each z1 As ClsZona In Prog.edif.zoneH
                            StSomma += z1.QHndImpTotClass * z1.maxImpRisc(k - 1)
                        Next
                        ' A system with no weighted demand adds nothing.
                        If StSomma = 0 Then
                            QPHnrenClass += 0
                            QPHrenClass += 0
                        Else
                            imp = Prog.edif.impRisc(k - 1)
                            ' The zone's share is its class demand over that weighted sum. For
                            ' example, zones of 6000 and 4000, both with entry 1, give this zone
                            ' 60% when it is the first.
                            QPHnrenClass += imp.QpNrenTotClass * z.QHndImpTotClass / StSomma
                            QPHrenClass += imp.QpRenTotClass * z.QHndImpTotClass / StSomma
                            QPHnren199 += imp.QpNrenTot199 * z.QHndImpTotClass / StSomma

                        End If

                    End If
                Next
            End If
        Next


        '----> Raffrescamento    ...........
        For Each i In indZone
            z = Prog.edif.zoneH(i - 1)
            If z.IDimpRaffr > 0 And z.IDimpRaffr <= Prog.edif.impRaffr.Count Then
                If Prog.edif.impRaffr(z.IDimpRaffr - 1).QoutTotClass > 0 Then
                    QPCnrenClass += Prog.edif.impRaffr(z.IDimpRaffr - 1).QpNrenTotClass * z.QCndImpTotClass / Prog.edif.impRaffr(z.IDimpRaffr - 1).QoutTotClass
                    QPCrenClass += Prog.edif.impRaffr(z.IDimpRaffr - 1).QpRenTotClass * z.QCndImpTotClass / Prog.edif.impRaffr(z.IDimpRaffr - 1).QoutTotClass
                    ' Cooling class energy is split by the zone's class delivered cooling over the
                    ' system's class output.
                    QPCnren199 += Prog.edif.impRaffr(z.IDimpRaffr - 1).QpNrenTot199 * z.QCndImpTotClass / Prog.edif.impRaffr(z.IDimpRaffr - 1).QoutTotClass

                End If
            End If
        Next


        '----> A. S. Q.          ...........
        For Each i In indZone
            z = Prog.edif.zoneH(i - 1)
            If z.BacsAssente = 1 Then
                If Prog.edif.impAcsTot.QoutTot > 0 Then
                    QPWnrenClass += Prog.edif.impAcsTot.QpNrenTotClass * z.QhwTot / Prog.edif.impAcsTot.QoutTot
                    QPWrenClass += Prog.edif.impAcsTot.QpRenTotClass * z.QhwTot / Prog.edif.impAcsTot.QoutTot
                End If

            ElseIf z.IDimpAcs > 0 And z.IDimpAcs <= Prog.edif.impAcs.Count Then
                If Prog.edif.impAcs(z.IDimpAcs - 1).QoutTot > 0 Then
                    QPWnrenClass += Prog.edif.impAcs(z.IDimpAcs - 1).QpNrenTotClass * z.QhwTot / Prog.edif.impAcs(z.IDimpAcs - 1).QoutTot
                    QPWrenClass += Prog.edif.impAcs(z.IDimpAcs - 1).QpRenTotClass * z.QhwTot / Prog.edif.impAcs(z.IDimpAcs - 1).QoutTot
                    ' Hot water class energy uses class primary energies split by actual QhwTot
                    ' over actual QoutTot.
                    QPWnren199 += Prog.edif.impAcs(z.IDimpAcs - 1).QpNrenTot199 * z.QhwTot / Prog.edif.impAcs(z.IDimpAcs - 1).QoutTot
                End If
            End If
        Next
        '----> Ventilazione
        If Prog.edif.impVent.QinTot > 0 Then
            Dim Qventtot As Double
            For Each i In indZone
                z = Prog.edif.zoneH(i - 1)
                Qventtot += z.QHveRifTot + z.QCveRifTot
            Next
            If Qventtot > 0 Then
                For Each i In indZone
                    z = Prog.edif.zoneH(i - 1)
                    ' Ventilation uses the same reference-loss shares as CalcEPrif.
                    QPVnrenClass += Prog.edif.impVent.QpNrenTotClass * (z.QHveRifTot + z.QCveRifTot) / Qventtot

                    QPVrenClass += Prog.edif.impVent.QpRenTotClass * (z.QHveRifTot + z.QCveRifTot) / Qventtot
                Next
            End If
        End If

        '----> Illuminazione     ...........
        If Prog.edif.impIll.QinTot > 0 Then
            For Each i In indZone
                z = Prog.edif.zoneH(i - 1)

                QPLnrenClass += Prog.edif.impIll.QpNrenTotClass * z.illum.QelTot / Prog.edif.impIll.QinTot
                QPLrenClass += Prog.edif.impIll.QpRenTotClass * z.illum.QelTot / Prog.edif.impIll.QinTot
            Next
        End If

        '----> Trasporto         ...........
        If Prog.edif.impTrasp.QinTot > 0 Then
            For Each i In indZone
                z = Prog.edif.zoneH(i - 1)
                QPTnrenClass += Prog.edif.impTrasp.QpNrenTotClass * z.VolL / mVolL
                QPTrenClass += Prog.edif.impTrasp.QpRenTotClass * z.VolL / mVolL
            Next
        End If

        If mAreaN > 0 Then
            EPHndClass = QHndClass / mAreaN
            EPCndClass = QCndClass / mAreaN
            ' Class EP applies the same BservAnte weighting as CalcEP, so a service excluded there
            ' is excluded here too.
            EPrenClass = (bServAnte(0) * QPHrenClass + bServAnte(1) * QPCrenClass + bServAnte(2) * QPWrenClass _
                        + bServAnte(3) * QPVrenClass + bServAnte(4) * QPLrenClass + bServAnte(5) * QPTrenClass) / mAreaN
            EPnrenClass = (bServAnte(0) * QPHnrenClass + bServAnte(1) * QPCnrenClass + bServAnte(2) * QPWnrenClass _
                        + bServAnte(3) * QPVnrenClass + bServAnte(4) * QPLnrenClass + bServAnte(5) * QPTnrenClass) / mAreaN
            EPtotClass = EPrenClass + EPnrenClass
            ' EPnren199 covers only heating, cooling and hot water and ignores BservAnte.
            EPnren199 = (QPHnren199 + QPCnren199 + QPWnren199) / mAreaN

        End If

        Dim Qcool As Double

        Qcool = 0 : Qtot = 0 : QsomRaff = 0 : QtotAcs = 0
        For Each i In indZone
            z = Prog.edif.zoneH(i - 1)
            ' The efficiency numerators follow the same zone tests as the class primary energy
            ' above. Class heating demand is added once per serving system.
            For k = 1 To Prog.edif.impRisc.Count
                If z.maxImpRisc(k - 1) > 0 Then
                    Qtot += z.QHndImpTotClass
                End If
            Next
            ' Qcool again comes from the actual system figures.
            If z.IDimpRaffr > 0 And z.IDimpRaffr <= Prog.edif.impRaffr.Count Then
                QsomRaff += z.QCndImpTotClass
                imp = Prog.edif.impRaffr(z.IDimpRaffr - 1)
                If imp.distrUtenza.QoutTot > 0 Then
                    Qcool += imp.QvTot * imp.regol(i - 1).QinTot / imp.distrUtenza.QoutTot
                End If
            End If
            If z.IDimpAcs > 0 And z.IDimpAcs <= Prog.edif.impAcs.Count Then
                QtotAcs += z.QhwTot

            End If
            z = Nothing
        Next

        If QPHrenClass + QPHnrenClass > 0 Then
            etaHglClass = Qtot / (QPHrenClass + QPHnrenClass)
        Else
            etaHglClass = 0
        End If

        If QPCrenClass + QPCnrenClass > 0 Then
            etaCglClass = (QsomRaff + Qcool) / (QPCrenClass + QPCnrenClass)
        Else
            etaCglClass = 0
        End If

        If QPWrenClass + QPWnrenClass > 0 Then
            etaWglClass = QtotAcs / (QPWrenClass + QPWnrenClass)
        Else
            etaWglClass = 0
        End If

        '-------------- Determino classe
        classiLim(0) = 0
        ' The limits are fixed multiples of EPnrenClass. With 100 they are 40, 60, 80, 100, 120,
        ' 150, 200, 260 and 350.
        classiLim(1) = 0.4 * EPnrenClass
        classiLim(2) = 0.6 * EPnrenClass
        classiLim(3) = 0.8 * EPnrenClass
        classiLim(4) = EPnrenClass
        classiLim(5) = 1.2 * EPnrenClass
        classiLim(6) = 1.5 * EPnrenClass
        classiLim(7) = 2.0 * EPnrenClass
        classiLim(8) = 2.6 * EPnrenClass
        classiLim(9) = 3.5 * EPnrenClass
        ' The actual building is ranked by its BservAnte-weighted mEPnren and the reference by
        ' EPnrenRif, both against the same limits. With the limits above, 130 gives C.
        classe = CalcClasse(mEPnren)
        indClasse = CalcIndClasse(classe)
        classeRif = CalcClasse(EPnrenRif)
        indClasseRif = CalcIndClasse(classeRif)
    End Sub
    ''' <summary>
    ''' Maps an EP value onto a class label using classiLim, which CalcEPclass must have filled
    ''' first.
    ''' </summary>
    Public Function CalcClasse(ByVal EP As Double) As String
        'Date classi limite dal prossimo anno si basano sul riferimento congelato al massimo            
        CalcClasse = ""
        ' Cases are tested in order and their ranges include both ends, so a value on a boundary
        ' takes the better class. For example, 60 with the limits above gives A3, not A2.
        Select Case EP
            ' 0 up to the first limit is A4. If EPnrenClass is 0, every limit is 0, so 0 gives A4
            ' and any positive value falls through to G.
            Case 0 To classiLim(1)
                CalcClasse = "A4"
            Case classiLim(1) To classiLim(2)
                CalcClasse = "A3"
            Case classiLim(2) To classiLim(3)
                CalcClasse = "A2"
            Case classiLim(3) To classiLim(4)
                CalcClasse = "A1"
            Case classiLim(4) To classiLim(5)
                CalcClasse = "B"
            Case classiLim(5) To classiLim(6)
                CalcClasse = "C"
            Case classiLim(6) To classiLim(7)
                CalcClasse = "D"
            Case classiLim(7) To classiLim(8)
                CalcClasse = "E"
            Case classiLim(8) To classiLim(9)
                CalcClasse = "F"
            ' Values above the ninth limit, and negative values, fall here.
            Case Else
                CalcClasse = "G"
        End Select

    End Function

End Class
