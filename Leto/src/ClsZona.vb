Imports System.Data.OleDb
Imports System.Data.SQLite
Imports torvemex.base

Public Class ClsZona

    ''' <summary>
    ''' External envelope. CalcHue takes its Ht, CalcSup its Sup and SupV, CalcAlpha its Aw, and
    ''' CalcPhiSol and CalcPhiSolRif its finestre and pareti. StruttToTab fills it for layout
    ''' surfaces whose BambConf is 0.
    ''' </summary>
    Public struttEst As New ClsStrutt
    ''' <summary>
    ''' Structures toward other zones. StruttToTab addresses them as struttInt(IDzoConf - 1), so
    ''' entry 0 belongs to IDzoConf 1, and CalcSup adds each one's Sup to the zone total.
    ''' </summary>
    Public struttInt As New List(Of ClsStrutt)
    ''' <summary>
    ''' The constructor puts one empty entry here so that index 0 exists. StruttToTab indexes this
    ''' list by IDzoConf with no offset, and DivToTab by the IDzo it is given.
    ''' </summary>
    Public divInt As New List(Of ClsStrutt) 'contiene le pareti suddivise per zona
    ''' <summary>
    ''' Ground-contact elements, used by CalcHue and CalcSup only when BsemplTerr is not 1; with
    ''' that simplification on, struttTerr and struttVesp take their place.
    ''' </summary>
    Public controterra As New List(Of ClsTerra)
    ''' <summary>
    ''' Simplified ground structures. CalcHue weighs struttTerr by 0.45 and struttVesp by 0.8, and
    ''' StruttToTab fills them only while BsemplTerr is 1.
    ''' </summary>
    Public struttTerr As New ClsStrutt
    Public struttVesp As New ClsStrutt
    Private mDescr As String 'descrizione in breve
    Private mTipo As Byte 'risc. cont. raff. scal.
    Private mDestUso As Byte 'destinazione d'uso
    ''' <summary>
    ''' Filled only by CalcSup. The Csup setter multiplies it, together with mSupDivOrizz, into C,
    ''' and the SupL getter returns it whenever bMisInt is not 1.
    ''' </summary>
    Private mSup As Double 'Area risultante compreso spazi non riscaldati
    Private mSupV As Double 'Area risultante pareti verticali
    ''' <summary>
    ''' Stored by the SupL setter but returned by its getter only when Prog.edif.bMisInt is 1.
    ''' </summary>
    Private mSupL As Double 'Area di partecipazione
    Private mSupDivOrizz As Double 'Somma delle aree delle divisioni orizzontali
    Private mVolL As Double 'Volume di partecipazione
    Private mVolN As Double 'Volume netto
    Public piano As Integer '0= Terra; -1 = interrato; 1 = primo piano
    Public vent As New ClsVent
    ''' <summary>
    ''' Written only by CalcHV, which then re-runs CalcAlpha, so tau and the gamma limits follow
    ''' every change of ventilation.
    ''' </summary>
    Private mHV As Double '=1200*vent%Qve_rif
    Public Batd As Byte 'Coefficiente corrett. temperatura
    Private mSpessM As Double 'Spessore muri del volume riscaldato
    Private mAreaL As Double 'Area di partecipazione
    Private mAreaN As Double 'Area netta (vuoto per pieno)
    Public mill As Double 'ingombro al suolo
    Private mAreaTot As Double 'Area utile abitabile totale
    ''' <summary>
    ''' With mBcalcAn at 1, CalcAreaN derives mAreaN from mAreaL and mSpessM. With mBcalcVn at 1,
    ''' CalcAltVolN derives mVolN from AreaN and Alt; at 0 it derives Alt from the volume instead.
    ''' </summary>
    Private mBcalcAn As Byte '0= Area netta di riferimento; 1= Calcolata con la formula
    Private mBcalcVn As Byte '0= Volume netto di riferimento; 1= Calcolato come h*An
    ''' <summary>
    ''' Starts at 1. Apri keeps this default when the stored nrApp is 0, and the AreaN setter and
    ''' CalcAreaN turn 0 back into 1. AggDestUso and the AreaTot setter divide mAreaN by this count
    ''' whenever it is not 1.
    ''' </summary>
    Private mNrApp As Byte = 1
    Private mPhiInt As Double 'Potenza termica apporti interni
    Private mAppMedio As Double 'Potenza apporto medio
    Public phiIntU As Double 'potenza termica interna per utilizzazione 
    ''' <summary>
    ''' mTintI and mTintE are reset to 20 and 26, or to the pair for the zone's use, every time
    ''' AggDestUso runs. mTintC follows mTintI only when the two were equal before that reset, or
    ''' when Tipo is set to 0.
    ''' </summary>
    Private mTintI As Double = 20 'Temperatura interno da procedura di calcolo
    Private mTintE As Double = 26 'Temperatura estate
    Private mTintC As Double = 20 'Temperatura interno di utilizzo
    Private mBcalcTCU As Byte = 1 '0 = temperatura calcolata
    Private mBbagno As Byte = 0 '0 = Nessuna zona adiacente
    Private mHT As Double 'Coefficiente di scambio termico per trasmissione
    Private mC As Double 'Capacit terminca areica zona
    Private mCsup As Double 'Capacit areica per mq di superficie (escluse superfici perimetrali rivolte verso zone non riscaldate)
    Private mIDint As Integer 'identificativo intonaco
    Private mIDiso As Integer 'identificativo isolamento
    Private mIDparEst As Integer 'identificativo parete esterna
    Private mIDpav As Integer 'identificativo tipo pavimento
    Private mIDpiani As Integer 'identificativo intercapedine tipo pavimento 
    ''' <summary>
    ''' Month arrays declared (12) have slots 0 to 12, and the month loops in this class use 1 to
    ''' 12. The Mese arrays and their MeseTot totals are written only by QHmese and QCmese, which
    ''' keep each total equal to the sum of what was stored.
    ''' </summary>
    Private mQHtrMese(12) As Double
    Private mQHexMese(12) As Double
    Private mQHveMese(12) As Double
    Private mQHtrMeseTot As Double
    Private mQHexMeseTot As Double
    Private mQHveMeseTot As Double
    Private mQCtrMese(12) As Double
    Private mQCexMese(12) As Double
    Private mQCveMese(12) As Double
    Private mQCtrMeseTot As Double
    Private mQCexMeseTot As Double
    Private mQCveMeseTot As Double
    Private mQHsolWMese(12) As Double
    Private mQHsolOpMese(12) As Double
    Private mQHintMese(12) As Double
    Private mQHsolWMeseTot As Double
    Private mQHsolOpMeseTot As Double
    Private mQHintMeseTot As Double
    Private mQCsolWMese(12) As Double
    Private mQCsolOpMese(12) As Double
    Private mQCintMese(12) As Double
    Private mQCsolWMeseTot As Double
    Private mQCsolOpMeseTot As Double
    Private mQCintMeseTot As Double
    ''' <summary>
    ''' mQHtr, mQHex, mQHveRif, mQHint, mQHsolW and mQHsolOp hold the components passed to CalcQHnd
    ''' with bImp 0, and mQHveEff holds the ventilation passed with bImp 1. InitRisc clears them and
    ''' CalcQHndTot sums them into the Tot fields.
    ''' </summary>
    Private mQHtr(12) As Double
    Private mQHex(12) As Double
    Private mQHveRif(12) As Double
    Private mQHveEff(12) As Double
    Private mQHtrTot As Double
    Private mQHexTot As Double
    Private mQHveRifTot As Double
    Private mQHveEffTot As Double
    ''' <summary>
    ''' Cooling counterparts, written by CalcQCnd, cleared by InitRaffr and summed by CalcQCndTot in
    ''' the same way.
    ''' </summary>
    Private mQCtr(12) As Double
    Private mQCex(12) As Double
    Private mQCveRif(12) As Double
    Private mQCveEff(12) As Double
    Private mQCtrTot As Double
    Private mQCexTot As Double
    Private mQCveRifTot As Double
    Private mQCveEffTot As Double
    Private mQHsolW(12) As Double
    Private mQHsolOp(12) As Double
    Private mQHint(12) As Double
    Private mQHsolWtot As Double
    Private mQHsolOpTot As Double
    Private mQHintTot As Double
    Private mQCsolW(12) As Double
    Private mQCsolOp(12) As Double
    Private mQCint(12) As Double
    Private mQCsolWtot As Double
    Private mQCsolOpTot As Double
    Private mQCintTot As Double
    ''' <summary>
    ''' Monthly needs after the eta factor has been applied to gains, floored at zero. The Imp pair
    ''' comes from bImp 1 calls and the Fabb pair from bImp 0 calls of CalcQHnd and CalcQCnd.
    ''' </summary>
    Private mQHndImp(12) As Double
    Private mQCndImp(12) As Double
    Private mQHndFabb(12) As Double
    Private mQCndFabb(12) As Double
    Private mQHndImpTot As Double
    Private mQHndFabbTot As Double
    Private mQCndImpTot As Double
    Private mQCndFabbtot As Double
    Public QHnd1(12) As Double
    Public QHnd1tot As Double
    ''' <summary>
    ''' CalcAlpha and CalcAlphaRif compute alphaH as 1 + tau / tauH_0 and alphaC as alphaC_0 + tau /
    ''' tauC_0. With tau 30 these give 3 and about 9.86.
    ''' </summary>
    Const alphaH_0 As Double = 1
    Const tauH_0 As Double = 15
    Const alphaC_0 As Double = 8.1
    Const tauC_0 As Double = 17

    ''' <summary>
    ''' Set by CalcAlpha from alphaH and alphaC. CalcGiorniRisc and CalcGiorniRaffr compare the
    ''' monthly gammas against these values to decide how much of each month lies in the season.
    ''' </summary>
    Private mGammaHlim As Double
    Private mGammaClim As Double
    Private mTau As Double
    Private mAlphaH As Double
    Private mAlphaC As Double

    ''' <summary>
    ''' Monthly ratios of gains to losses written by CalcGamma, Fabb for bImp 0 and Imp for bImp 1.
    ''' The matching eta arrays are recomputed from them at once, using whatever alpha is current at
    ''' that moment.
    ''' </summary>
    Private mGammaHfabb(12) As Double
    Private mGammaCfabb(12) As Double

    Private mEtaHfabb(12) As Double
    Private mEtaCfabb(12) As Double
    Private mEtaHimp(12) As Double
    Private mEtaCimp(12) As Double

    Private mGammaHimp(12) As Double
    Private mGammaCimp(12) As Double

    ''' <summary>
    ''' These flags switch methods to simplified paths. mSemplTerr picks struttTerr and struttVesp
    ''' over controterra, mSemplCap lets the Csup setter drive C and lets Apri call CalcCsup, and
    ''' mSemplHU makes the Btr getter return BtrSempl.
    ''' </summary>
    Private mSemplTerr As Byte 'semplificazione terrapieno
    Private mSemplCap As Byte 'semplificazione capacitivita
    Private mSemplHU As Byte 'semplificazione ponti termici

    ''' <summary>
    ''' The default of 1 is what Btr returns while BsemplHU is 0 and before any stored Btr has been
    ''' read.
    ''' </summary>
    Private mBtr As Double = 1 'Coefficiente di temperatura zona adiacente
    Private mHiu As Double 'perdita zona adiacente
    Private mHue As Double 'perdita verso il terreno per unit di temperatura

    ''' <summary>
    ''' BtrSempl treats 0 with the temperature ratio and looks up the values 1 to 4 in tables chosen
    ''' by the zone Tipo.
    ''' </summary>
    Private mTipoAmb As Integer '0= contatto con estreno 1= contatto con ambiente freddo 2 = contatto con scala 3 = contatto con cantina 4 = contatto con soffitta
    Private mBriscAssente As Byte
    Private mBacsAssente As Byte

    ''' <summary>
    ''' One entry per heating capacity, summed by CopertRisc. Setting BriscAssente to 1 zeroes each
    ''' entry but keeps the count.
    ''' </summary>
    Public maxImpRisc As New List(Of Double)
    ''' <summary>
    ''' Set only by CalcPhiVol: the annual system need divided by the product of 0.024, the
    ''' system-season days and VolL.
    ''' </summary>
    Private mPhiVolH As Double 'Flusso termico specifico offerto
    Private mPhiVolC As Double
    Public IDimpRaffr As Integer
    Public fabbAcs As New ClsFabbAcs
    Private mQhw(12) As Double
    Private mQhwTot As Double
    Public IDimpAcs As Integer 'indice impianto ACS
    ''' <summary>
    ''' Day counts per month written by CalcGiorniRaffr. The Ini and Fin month and day fields and
    ''' mDraffr describe the season it finds, and CalcClimaMesi reads both.
    ''' </summary>
    Private mRaffrFabb(12) As Integer
    Private mRaffrImp(12) As Integer
    Private mRaffrMeseIniFabb As Integer
    Private mRaffrMeseFinFabb As Integer
    Private mRaffrGiornoIniFabb As Integer
    Private mRaffrGiornoFinFabb As Integer
    Private mDraffrFabb As Integer
    Private mRaffrMeseIniImp As Integer
    Private mRaffrMeseFinImp As Integer
    Private mRaffrGiornoIniImp As Integer
    Private mRaffrGiornoFinImp As Integer
    Private mDraffrImp As Integer
    ''' <summary>
    ''' The constructor seeds this array from Prog.Clima.Risc, so it holds values before any call to
    ''' CalcGiorniRisc. InitRisc(0) clears it and CalcGiorniRisc(0) rewrites each month.
    ''' </summary>
    Private mRiscFabb(12) As Integer 'giorni di riscaldamento
    Private mRiscImp(12) As Integer 'giorni di riscaldamento
    Private mRiscMeseIniFabb As Integer '1= gennaio..
    Private mRiscMeseFinFabb As Integer
    Private mRiscGiornoIniFabb As Integer
    Private mRiscGiornoFinFabb As Integer
    Private mDriscFabb As Integer
    Private mRiscMeseIniImp As Integer '1= gennaio..
    Private mRiscMeseFinImp As Integer
    Private mRiscGiornoIniImp As Integer
    Private mRiscGiornoFinImp As Integer
    Private mDriscImp As Integer
    Public IDcert As Integer
    Private mCO2 As Double
    Private mCO2i As Double
    Private mCO2acs As Double
    Public IDimpVent As Integer
    Public illum As New ClsIllum
    ''' <summary>
    ''' CalcPhiSol replaces this array with a new one of 12 entries, so afterwards index 0 holds
    ''' month 1 and index 11 holds month 12, unlike the 1-to-12 arrays around it. PhiSol reads it by
    ''' that index.
    ''' </summary>
    Private mPhiSol(12) As Double 'apporto solare su base annua per mese
    Public phiSolU(12) As Double 'apporto solare utilizzato giornaliero
    Public phiExU(12) As Double 'serve per il calcolo delle superfici vetrate perch contiene i giorni per progetto di raffrescamento

    ''' <summary>
    ''' Climate averages over the season days of the first and last month of the season, filled by
    ''' CalcClimaMesi for each of the four season and purpose combinations. The irradiance arrays
    ''' hold nine values, at indices 0 to 8.
    ''' </summary>
    Private mTmeseRiscIniFabb As Double
    Private mTmeseRiscFinFabb As Double
    Private mIrrMeseRiscIniFabb(8) As Double '0=Nord; 1=NE;...
    Private mIrrMeseRiscFinFabb(8) As Double

    Private mTmeseRaffrIniFabb As Double
    Private mTmeseRaffrFinFabb As Double
    Private mIrrMeseRaffrIniFabb(8) As Double '0=Nord; 1=NE;...
    Private mIrrMeseRaffrFinFabb(8) As Double

    Private mTmeseRiscIniImp As Double
    Private mTmeseRiscFinImp As Double
    Private mIrrMeseRiscIniImp(8) As Double '0=Nord; 1=NE;...
    Private mIrrMeseRiscFinImp(8) As Double


    Private mTmeseRaffrIniImp As Double
    Private mTmeseRaffrFinImp As Double
    Private mIrrMeseRaffrIniImp(8) As Double '0=Nord; 1=NE;...
    Private mIrrMeseRaffrFinImp(8) As Double

    Public Graf As New ClsZonaGraf

    ''' <summary>
    ''' Reference counterparts, filled by the Rif methods with mHTrif in place of mHT. They share
    ''' mC, mHV, mAreaN and struttEst with the main calculation.
    ''' </summary>
    Private mPhiSolRif(12) As Double 'serve per il prospetto
    Private mHTrif As Double 'Coefficiente di scambio termico per trasmissione di riferimento
    Private mGammaHlimRif As Double
    Private mGammaClimRif As Double
    Private mAlphaHrif As Double
    Private mAlphaCrif As Double
    Private mGammaHfabbRif(12) As Double 'gamma di riferimento diviso per azione fabbisogni thermik
    Private mGammaCfabbRif(12) As Double
    Private mGammaHimpRif(12) As Double 'gamma di riferimento diviso per azione impianti
    Private mGammaCimpRif(12) As Double

    Private mEtaHfabbRif(12) As Double
    Private mEtaCfabbRif(12) As Double
    Private mEtaHimpRif(12) As Double
    Private mEtaCimpRif(12) As Double
    Public riscRif(12) As Integer 'giorni di riscaldamento
    ''' <summary>
    ''' The first index is the bAnno passed to CalcGiorniRiscRif, from 0 to 2. The season bounds
    ''' declared below are single values, overwritten on each call.
    ''' </summary>
    Public riscImpRif(2, 12) As Integer 'giorni di riscaldamento: fisso 2 le condizioni climatiche
    Public riscMeseIniFabbRif As Integer '1= gennaio..0=none
    Public riscMeseFinFabbRif As Integer
    Private mRiscGiornoIniFabbRif As Integer
    Private mRiscGiornoFinFabbRif As Integer
    Private mDriscFabbRif As Integer
    Public riscMeseIniImpRif As Integer '1= gennaio..0=none
    Public riscMeseFinImpRif As Integer
    Private mRiscGiornoIniImpRif As Integer
    Private mRiscGiornoFinImpRif As Integer
    Private mDriscImpRif As Integer
    Public raffrRif(12) As Integer
    Public raffrImpRif(12) As Integer
    Public raffrMeseIniFabbRif As Integer '1= gennaio..0=none
    Public raffrMeseFinFabbRif As Integer
    Private mRaffrGiornoIniFabbRif As Integer
    Private mRaffrGiornoFinFabbRif As Integer
    Private mDraffrFabbRif As Integer
    Public raffrMeseIniImpRif As Integer
    Public raffrMeseFinImpRif As Integer
    Private mRaffrGiornoIniImpRif As Integer
    Private mRaffrGiornoFinImpRif As Integer
    Private mDraffrImpRif As Integer
    Public TmeseRiscIniFabbRif As Double
    Public TmeseRiscFinFabbRif As Double
    Public irrMeseRiscIniFabbRif(8) As Double '0=Nord; 1=NE;...
    Public irrMeseRiscFinFabbRif(8) As Double

    Public TmeseRaffrIniFabbRif As Double
    Public TmeseRaffrFinFabbRif As Double
    Public irrMeseRaffrIniFabbRif(8) As Double '0=Nord; 1=NE;...
    Public irrMeseRaffrFinFabbRif(8) As Double


    Public TmeseRiscIniImpRif As Double
    Public TmeseRiscFinImpRif As Double
    Public irrMeseRiscIniImpRif(8) As Double '0=Nord; 1=NE;...
    Public irrMeseRiscFinImpRif(8) As Double


    Public TmeseRaffrIniImpRif As Double
    Public TmeseRaffrFinImpRif As Double
    Public irrMeseRaffrIniImpRif(8) As Double '0=Nord; 1=NE;...
    Public irrMeseRaffrFinImpRif(8) As Double

    Private mQHtrRif(12) As Double
    Private mQHexRif(12) As Double
    Private mQHveRifRif(12) As Double
    Private mQHveEffRif(12) As Double
    Private mQHtrTotRif As Double
    Private mQHexTotRif As Double
    Private mQHveRifTotRif As Double
    Private mQHveEffTotRif As Double
    Private mQCtrRif(12) As Double
    Private mQCexRif(12) As Double
    Private mQCveRifRif(12) As Double
    Private mQCveEffRif(12) As Double
    Private mQCtrTotRif As Double
    Private mQCexTotRif As Double
    Private mQCveRifTotRif As Double
    Private mQCveEffTotRif As Double
    Private mQHsolWrif(12) As Double
    Private mQHsolOpRif(12) As Double
    Private mQHintRif(12) As Double
    Private mQHsolWtotRif As Double
    Private mQHsolOpTotRif As Double
    Private mQHintTotRif As Double
    Private mQCsolWrif(12) As Double
    Private mQCsolOpRif(12) As Double
    Private mQCintRif(12) As Double
    Private mQCsolWtotRif As Double
    Private mQCsolOpTotRif As Double
    Private mQCintTotRif As Double
    ''' <summary>
    ''' Reference needs keep one row per bAnno (0 to 2), while the component arrays above are single
    ''' and are overwritten by each CalcQHndRif or CalcQCndRif call.
    ''' </summary>
    Private mQHndImpRif(2, 12) As Double
    Private mQCndImpRif(2, 12) As Double
    Private mQHndFabbRif(2, 12) As Double
    Private mQCndFabbRif(2, 12) As Double
    Private mQHndImpTotRif(2) As Double
    Private mQHndFabbTotRif(2) As Double
    Private mQCndImpTotRif(2) As Double
    Private mQCndFabbtotRif(2) As Double

    Public QHnd1Rif(2, 12) As Double
    Public QHnd1totRif(2) As Double
    ''' <summary>
    ''' Rewrites the zone's row. The row with this ID is deleted, then inserted with the core
    ''' columns, then extended by a series of UPDATEs. Any exception from the first DELETE leads to
    ''' CreaTabella, so the INSERT then targets a freshly created table. Numbers pass through
    ''' ZenvozoUtil.VirgPunto before being concatenated into the SQL; only the description travels
    ''' as a parameter.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDbConnection, ByVal ID As Integer)
        Dim clsC As New OleDbCommand("DELETE FROM zoneHU WHERE ID=" & ID, cnn)
        Try
            clsC.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try

        ' Only ID, descr, tipo, destUso, areaN and IDcert go into the INSERT. Every other column
        ' keeps the table's default until the UPDATEs below set it.
        clsC.CommandText = "INSERT INTO zoneHU (ID,descr,tipo,destUso,areaN,IDcert) VALUES (" & ID & ",?," &
            mTipo & "," &
            mDestUso & "," &
            ZenvozoUtil.VirgPunto(mAreaN.ToString) & "," &
            IDcert & ")"
        ' OleDb binds parameters by position, so this single parameter fills the one ? in the
        ' INSERT. A Nothing description is stored as an empty string.
        clsC.Parameters.AddWithValue("@descr", If(mDescr, ""))
        clsC.ExecuteNonQuery()
        ' Cleared because the same command object is reused for the UPDATEs that follow, which
        ' have no placeholders.
        clsC.Parameters.Clear()

        ' The simplification flags are written for every zone type, although Apri reads them back
        ' only when Prog.edif.TipoValA exceeds 1.
        clsC.CommandText = "UPDATE zoneHU SET bSemplHU=" & BsemplHU & ", bSemplTerr=" &
            BsemplTerr & ", bSemplCap=" & BsemplCap & " WHERE ID=" & ID
        clsC.ExecuteNonQuery()

        ' Tint and TintE are also written for every zone, but Apri reads them back only when
        ' TipoValA is 3.
        clsC.CommandText = "UPDATE zoneHU SET Tint=" & ZenvozoUtil.VirgPunto(mTintI.ToString) &
            ", TintE=" & ZenvozoUtil.VirgPunto(mTintE.ToString) & " WHERE ID=" & ID
        clsC.ExecuteNonQuery()

        clsC.CommandText = "UPDATE zoneHU SET PhiInt=" & ZenvozoUtil.VirgPunto(mPhiInt.ToString) & ", Gwv=" &
            ZenvozoUtil.VirgPunto(vent.Gwv.ToString) & ", Vw=" & ZenvozoUtil.VirgPunto(fabbAcs.Vw.ToString) &
            " WHERE ID=" & ID
        clsC.ExecuteNonQuery()

        ' TintC is not among CreaTabella's columns. It is written through ZenvozoIO.UpdateCampo,
        ' which is given the column type DOUBLE and the default 20 along with the value.
        ZenvozoIO.UpdateCampo(cnn, "zoneHU", "TintC", "DOUBLE", "20", ZenvozoUtil.VirgPunto(mTintC.ToString), ID, "", 0)

        ' Zones with Tipo above 0 store only their environment type, Btr and volumes. Tipo 0 zones
        ' store the area and volume options, capacity IDs, hot-water data, plant IDs and absence
        ' flags in the Else branch.
        If mTipo > 0 Then
            clsC.CommandText = "UPDATE zoneHU SET tipoAmb=" & mTipoAmb & " WHERE ID=" & ID
            clsC.ExecuteNonQuery()
            clsC.CommandText = "UPDATE zoneHU SET Btr=" & ZenvozoUtil.VirgPunto(mBtr.ToString) &
                " WHERE ID=" & ID
            clsC.ExecuteNonQuery()
            clsC.CommandText = "UPDATE zoneHU SET volN=" & ZenvozoUtil.VirgPunto(mVolN.ToString) &
                 ", volL=" & ZenvozoUtil.VirgPunto(mVolL.ToString) &
                 " WHERE ID=" & ID
            clsC.ExecuteNonQuery()
        Else
            clsC.CommandText = "UPDATE zoneHU SET bCalcAn=" & mBcalcAn &
                 ", bCalcVn=" & mBcalcVn & " WHERE ID=" & ID
            clsC.ExecuteNonQuery()

            ' areaL and spessM are written only when the net area is derived from them, the same
            ' condition under which CalcAreaN uses them.
            If mBcalcAn = 1 Then
                clsC.CommandText = "UPDATE zoneHU SET areaL=" & ZenvozoUtil.VirgPunto(mAreaL.ToString) &
                 ", spessM=" & ZenvozoUtil.VirgPunto(mSpessM.ToString) &
                 " WHERE ID=" & ID
                clsC.ExecuteNonQuery()
            End If

            clsC.CommandText = "UPDATE zoneHU SET nrApp=" & mNrApp &
                 ", volN=" & ZenvozoUtil.VirgPunto(mVolN.ToString) &
                 ", volL=" & ZenvozoUtil.VirgPunto(mVolL.ToString) &
                 " WHERE ID=" & ID
            clsC.ExecuteNonQuery()

            clsC.CommandText = "UPDATE zoneHU SET IDint=" & mIDint & ", IDiso=" & mIDiso & ", IDparEst=" &
                mIDparEst & ", IDpav=" & mIDpav & ", IDpiani=" & mIDpiani &
                " WHERE ID=" & ID
            clsC.ExecuteNonQuery()

            clsC.CommandText = "UPDATE zoneHU SET supDivOrizz=" & ZenvozoUtil.VirgPunto(mSupDivOrizz.ToString) &
                " WHERE ID=" & ID
            clsC.ExecuteNonQuery()

            ' Hot-water data stored in the zone row are read back by Apri into fabbAcs, most of
            ' them inside Try blocks.
            With fabbAcs
                clsC.CommandText = "UPDATE zoneHU SET Nu=" & ZenvozoUtil.VirgPunto(.Nu.ToString) &
                     ", IDimpAcs=" & IDimpAcs &
                     " WHERE ID=" & ID
                clsC.ExecuteNonQuery()

                clsC.CommandText = "UPDATE zoneHU SET bCalcNu=" & .BcalcNu &
                      ", subDest=" & .SubDest &
                     " WHERE ID=" & ID
                clsC.ExecuteNonQuery()

                clsC.CommandText = "UPDATE zoneHU SET epsRecDocce=" & ZenvozoUtil.VirgPunto(.Eps.ToString) &
                 " WHERE ID=" & ID
                clsC.ExecuteNonQuery()
                clsC.CommandText = "UPDATE zoneHU SET NdRec=" & .NdRec & ", NdNrec=" & .NdNrec &
                     ", Nv=" & .Nv &
                     " WHERE ID=" & ID
                clsC.ExecuteNonQuery()
            End With
            clsC.CommandText = "UPDATE zoneHU Set areaTot=" & ZenvozoUtil.VirgPunto(mAreaTot.ToString) &
                 " WHERE ID=" & ID
            clsC.ExecuteNonQuery()
            clsC.CommandText = "UPDATE zoneHU Set IDimpRaffr=" & IDimpRaffr &
                   " WHERE ID=" & ID
            clsC.ExecuteNonQuery()
            ' The SupL getter is used here, so the stored supL is mSup rather than mSupL whenever
            ' Prog.edif.bMisInt is not 1.
            clsC.CommandText = "UPDATE zoneHU Set supL=" & ZenvozoUtil.VirgPunto(SupL.ToString) &
                " WHERE ID=" & ID
            clsC.ExecuteNonQuery()
            clsC.CommandText = "UPDATE zoneHU Set piano=" & piano.ToString &
                " WHERE ID=" & ID
            clsC.ExecuteNonQuery()
            clsC.CommandText = "UPDATE zoneHU Set mill=" & ZenvozoUtil.VirgPunto(mill.ToString) &
                " WHERE ID=" & ID
            clsC.ExecuteNonQuery()
            clsC.CommandText = "UPDATE zoneHU SET bRiscAssente=" & mBriscAssente &
                ", bAcsAssente=" & mBacsAssente &
                     " WHERE ID=" & ID
            clsC.ExecuteNonQuery()
            clsC.CommandText = "UPDATE zoneHU Set IDimpVent=" & IDimpVent &
                  " WHERE ID=" & ID
            clsC.ExecuteNonQuery()
        End If

        ' Graf is saved only when the first W and H of Graf.Pavimento add up to more than 0.
        If Graf.Pavimento.W(0) + Graf.Pavimento.H(0) > 0 Then
            Graf.Salva(cnn, ID)
        End If
    End Sub
    ''' <summary>
    ''' Reads the row through SQLite and fills the fields through Apri(IDataReader). Unlike the
    ''' OleDb overload, it does not load vent or Graf and does not call CalcHV afterwards. The row
    ''' for ID is expected to exist, because the reader is used straight after Read.
    ''' </summary>
    Public Sub Apri(ByRef cnn As SQLiteConnection, ByVal ID As Integer)
        Dim clsC As New SQLiteCommand("Select * FROM zoneHU WHERE ID=" & ID, cnn)
        Dim DR As SQLiteDataReader
        DR = clsC.ExecuteReader
        DR.Read()
        Apri(DR)
        DR.Close()
    End Sub
    Public Sub Apri(ByRef cnn As OleDbConnection, ByVal ID As Integer)
        Dim clsC As New OleDbCommand("Select * FROM zoneHU WHERE ID=" & ID, cnn)
        Dim DR As OleDbDataReader
        DR = clsC.ExecuteReader
        DR.Read()
        Apri(DR)
        DR.Close()
        clsC.Dispose()
        ' vent is opened with 0 for Tipo 0 zones and with 1 otherwise. CalcHV runs after it, so
        ' HV, tau and alpha use the loaded ventilation data, and Graf is opened last.
        If mTipo = 0 Then
            vent.Apri(cnn, ID, 0)
        Else
            vent.Apri(cnn, ID, 1)
        End If
        CalcHV()
        Graf.Apri(cnn, ID)
    End Sub
    ''' <summary>
    ''' Copies one zoneHU row into the fields. Columns read inside Try blocks may be absent; when
    ''' one is, the field keeps its current value, or for TintC the value of mTintI. Fields are
    ''' assigned directly rather than through setters, and AggDestUso then runs once to pass area,
    ''' volume and use to vent, fabbAcs and illum and to recompute PhiInt and HV.
    ''' </summary>
    Public Sub Apri(ByVal DR As IDataReader)
        mDescr = DR("descr").ToString
        mTipo = DR("tipo")
        IDimpAcs = DR("IDimpAcs")
        Try
            IDimpRaffr = DR("IDimpRaffr")
        Catch ex As Exception

        End Try
        Try
            IDimpVent = DR("IDimpVent")
        Catch ex As Exception

        End Try
        mDestUso = DR("destUso")
        Try
            mBcalcAn = DR("bCalcAn")
        Catch ex As Exception

        End Try
        Try
            mBcalcVn = DR("bCalcVn")
        Catch ex As Exception

        End Try

        mVolL = DR("VolL")
        mVolN = DR("VolN")
        ' Height is derived from the stored volume and net area; for example, VolN 270 and areaN
        ' 100 give 2.7. A zero area leaves Graf.H unchanged.
        If CDbl(DR("areaN")) > 0 Then
            Graf.H = CDbl(DR("VolN")) / CDbl(DR("areaN"))
        End If
        mAreaL = DR("areaL")
        mSpessM = DR("spessM")
        mAreaN = DR("areaN")
        ' A stored 0 is ignored so that mNrApp stays at least 1; AggDestUso divides mAreaN by it
        ' whenever it is not 1.
        If CByte(DR("nrApp")) > 0 Then
            mNrApp = DR("nrApp")
        End If
        Try
            mAreaTot = DR("areaTot")
        Catch ex As Exception

        End Try
        Try
            piano = DR("piano")
        Catch ex As Exception

        End Try
        Try
            mill = DR("mill")
        Catch ex As Exception

        End Try
        ' tipoAmb, Nu, destUso and the volume and area columns are read outside any Try, so those
        ' columns must exist in the row.
        mTipoAmb = DR("tipoAmb")

        Try
            mBtr = DR("Btr")
        Catch ex As Exception

        End Try
        fabbAcs.Nu = DR("Nu")
        Try
            fabbAcs.BcalcNu = DR("bCalcNu")
            fabbAcs.SubDest = DR("subDest")
        Catch ex As Exception
        End Try
        Try
            fabbAcs.Eps = DR("epsRecDocce")
            fabbAcs.NdRec = DR("NdRec")
            fabbAcs.NdNrec = DR("NdNrec")
            fabbAcs.Nv = DR("Nv")
        Catch ex As Exception
        End Try

        illum.Area = mAreaN
        ' AggDestUso resets mTintI and mTintE to the defaults for mDestUso, so the stored Tint and
        ' TintE, read below only when TipoValA is 3, must be read after it.
        AggDestUso()
        ' The simplification flags and capacity IDs are read only when Prog.edif.TipoValA exceeds
        ' 1. The IDs go straight into the fields, so CalcCsup is called here, and only when
        ' mSemplCap is 1, instead of once from each ID setter.
        If Prog.edif.TipoValA > 1 Then
            mSemplHU = DR("bSemplHU")
            mSemplTerr = DR("bSemplTerr")
            mSemplCap = DR("bSemplCap")

            mIDint = DR("IDint")
            mIDiso = DR("IDiso")
            mIDparEst = DR("IDparEst")
            mIDpav = DR("IDpav")
            mIDpiani = DR("IDpiani")
            If mSemplCap = 1 Then
                CalcCsup()
            End If
            Try
                mSupDivOrizz = DR("supDivOrizz")
            Catch ex As Exception

            End Try
            If Prog.edif.TipoValA = 3 Then
                Try
                    mTintI = DR("Tint")
                    mTintE = DR("TintE")
                Catch ex As Exception

                End Try

                Try
                    mPhiInt = DR("PhiInt")
                    vent.Gwv = DR("Gwv")
                    fabbAcs.Vw = DR("Vw")
                Catch ex As Exception

                End Try
            End If
        End If
        ' When TintC cannot be read, the usage temperature falls back to the calculation
        ' temperature already loaded.
        Try
            mTintC = DR("TintC")
        Catch ex As Exception
            mTintC = mTintI
        End Try

        IDcert = DR("IDcert")
        ' A zero IDcert falls back to the IDcertDM column, when that column exists.
        If IDcert = 0 Then
            Try
                IDcert = DR("IDcertDM")
            Catch ex As Exception

            End Try
        End If

        Try
            ' Goes through the SupL setter, which only stores mSupL.
            SupL = DR("supL")
        Catch ex As Exception

        End Try
        Try
            mBriscAssente = DR("bRiscAssente")
            mBacsAssente = DR("bAcsAssente")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates zoneHU with every column that Salva's statements name, except TintC. The DEFAULT
    ''' values for Tint (20) and TintE (26) match the field initialisers. A failure is shown in a
    ''' message box, and Salva then carries on with its INSERT.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDbConnection)
        Dim s As String = "CREATE TABLE zoneHU (
        ID INTEGER DEFAULT 0,
        descr TEXT,
        tipo TINYINT DEFAULT 0,
        destUso INTEGER DEFAULT 0,
        areaN DOUBLE DEFAULT 0,
        areaL DOUBLE DEFAULT 0,
        spessM DOUBLE DEFAULT 0,
        nrApp INTEGER DEFAULT 0,
        volN DOUBLE DEFAULT 0,
        volL DOUBLE DEFAULT 0,
        tipoVol TINYINT DEFAULT 0,
        bSemplPonti TINYINT DEFAULT 0,
        bSemplHU TINYINT DEFAULT 0,
        bSemplTerr TINYINT DEFAULT 0,
        bSemplCap TINYINT DEFAULT 0,
        IDint TINYINT DEFAULT 0,
        IDiso TINYINT DEFAULT 0,
        IDparEst TINYINT DEFAULT 0,
        IDpav TINYINT DEFAULT 0,
        IDpiani TINYINT DEFAULT 0,
        supDivOrizz DOUBLE DEFAULT 0,
        Nu DOUBLE DEFAULT 0,
        bCalcNu TINYINT DEFAULT 0,
        subDest TINYINT DEFAULT 0,
        IDimpAcs INTEGER DEFAULT 0,
        IDimpVent INTEGER DEFAULT 0,
        tipoAmb INTEGER DEFAULT 0,
        Btr DOUBLE DEFAULT 0,
        IDcert INTEGER DEFAULT 0,
        bCalcAn TINYINT DEFAULT 0,
        bCalcVn TINYINT DEFAULT 0,
        IDimpRaffr INTEGER DEFAULT 0,
        IDcertDM INTEGER DEFAULT 0,
        supL DOUBLE DEFAULT 0,
        areaTot DOUBLE DEFAULT 0,
        piano INTEGER DEFAULT 0,
        mill DOUBLE DEFAULT 0,
        epsRecDocce DOUBLE DEFAULT 0.3,
        NdRec INTEGER DEFAULT 0,
        NdNrec INTEGER DEFAULT 0,
        Nv INTEGER DEFAULT 0,
        Tint DOUBLE DEFAULT 20,
        TintE DOUBLE DEFAULT 26,
        PhiInt DOUBLE DEFAULT 0,
        Gwv DOUBLE DEFAULT 0,
        Vw DOUBLE DEFAULT 0,
        bRiscAssente TINYINT DEFAULT 0,
        bAcsAssente TINYINT DEFAULT 0)"
        Dim clsC As New OleDbCommand(s, cnn)
        Try
            clsC.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Total heating capacity, as the plain sum of maxImpRisc; an empty list gives 0.
    ''' </summary>
    Public Function CopertRisc() As Double
        Dim Ris As Double = 0
        For Each val As Double In maxImpRisc
            Ris += val
        Next
        Return Ris
    End Function
    ''' <summary>
    ''' Applies the consequences of mDestUso. It sets the default temperatures 20 and 26 with
    ''' overrides for uses 14, 15 and 18, sets the factor mAppMedio that CalcPhiInt multiplies by
    ''' AreaN for non-residential uses, and sets the unit area mAreaTot. It then hands use, type,
    ''' areas and volume to vent, fabbAcs and illum, and recomputes PhiInt and HV. Uses not listed
    ''' keep the previous mAppMedio.
    ''' </summary>
    Private Sub AggDestUso()
        ' Captured before the reset, so a usage temperature that tracked mTintI keeps tracking it,
        ' while one set to a different value survives a change of use.
        Dim bP As Boolean = (mTintC = mTintI)
        mTintI = 20
        mTintE = 26
        Select Case mDestUso
            ' mAppMedio is 0 for residential use because CalcPhiInt uses its area formula for use
            ' 1 and never reads mAppMedio there.
            Case 1 'residenziale
                mAppMedio = 0
            Case 2, 3, 4 'uffici
                mAppMedio = 6
            Case 5 To 9 'Scuole
                mAppMedio = 8
            Case 10 To 12 'comm
                mAppMedio = 10
            Case 13 'colletivit
                mAppMedio = 8
            Case 14 'serra
                mTintI = 28
                mTintE = 28
                mAppMedio = 10
            Case 15 'magazzini
                mTintI = 18
                mTintE = 24
                mAppMedio = 5
            Case 16, 17 'rurali
                mAppMedio = 4
            Case 18
                mTintI = 18
                mTintE = 26
                mAppMedio = 6
        End Select
        If bP Then
            mTintC = mTintI
        End If
        vent.DestUso = mDestUso
        vent.TipoZona = mTipo
        vent.Area = mAreaN
        ' With one unit, mAreaTot is at least mAreaN. With several units, the net area is split
        ' evenly whatever was stored; for example, 300 over 3 units gives 100.
        If mNrApp = 1 Then
            If mAreaTot < mAreaN Then
                mAreaTot = mAreaN
            End If
        Else
            mAreaTot = mAreaN / mNrApp
        End If
        vent.AreaTot = mAreaTot
        vent.Vol = mVolN

        fabbAcs.DestUso = mDestUso
        fabbAcs.Area = mAreaN
        fabbAcs.AreaUI = mAreaTot

        illum.DestUso = mDestUso

        ' CalcPhiInt needs the mAreaTot just set. CalcHV reads vent.QveRif, so it comes after vent
        ' has been given the new use, areas and volume.
        CalcPhiInt()
        CalcHV()
    End Sub
    Public Property BriscAssente() As Byte 'Riscaldamento assente
        Get
            Return mBriscAssente
        End Get
        Set(ByVal value As Byte)
            ' Turning heating off zeroes each capacity in maxImpRisc, so CopertRisc returns 0.
            ' Setting the flag back to 0 does not restore the capacities.
            mBriscAssente = value
            If mBriscAssente = 1 Then
                For i As Integer = 0 To maxImpRisc.Count - 1
                    maxImpRisc.Item(i) = 0
                Next
            End If
        End Set
    End Property
    Public Property BacsAssente() As Byte 'ACS assente
        Get
            Return mBacsAssente
        End Get
        Set(ByVal value As Byte)
            ' Turning hot water off also drops the link to the hot-water plant, and IDimpAcs is
            ' not restored when the flag is cleared.
            mBacsAssente = value
            If mBacsAssente = 1 Then
                IDimpAcs = 0
            End If
        End Set
    End Property
    ''' <summary>
    ''' Default property, so indexing the zone reads PhiSol. Once CalcPhiSol has run, index 0 is
    ''' month 1.
    ''' </summary>
    Default Public ReadOnly Property PhiSol(ByVal Index As Integer) As Double
        Get
            Return mPhiSol(Index)
        End Get
    End Property
    Public Property Tipo() As Byte
        Get
            Return mTipo
        End Get
        Set(ByVal value As Byte)
            ' A Tipo 0 zone uses its calculation temperature as usage temperature. Any other type
            ' takes the climate's Tprog, so BtrSempl with TipoAmb 0 gives (Ti - Tprog) / (Ti -
            ' Tprog) = 1 until TintC is changed.
            mTipo = value
            vent.TipoZona = mTipo
            If mTipo = 0 Then
                mTintC = mTintI
            Else
                mTintC = Prog.Clima.Tprog
            End If
        End Set
    End Property
    Public ReadOnly Property DriscFabb() As Integer
        Get
            Return mDriscFabb
        End Get
    End Property
    Public ReadOnly Property DriscImp() As Integer
        Get
            Return mDriscImp
        End Get
    End Property
    Public ReadOnly Property RiscFabb(ByVal Index As Integer) As Integer
        Get
            Return mRiscFabb(Index)
        End Get
    End Property
    Public ReadOnly Property RiscImp(ByVal Index As Integer) As Integer
        Get
            Return mRiscImp(Index)
        End Get
    End Property
    Public ReadOnly Property RiscGiornoIniFabb() As Integer
        Get
            Return mRiscGiornoIniFabb
        End Get
    End Property
    Public ReadOnly Property RiscGiornoIniImp() As Integer
        Get
            Return mRiscGiornoIniImp
        End Get
    End Property
    Public ReadOnly Property RiscGiornoFinFabb() As Integer
        Get
            Return mRiscGiornoFinFabb
        End Get
    End Property
    Public ReadOnly Property RiscGiornoFinImp() As Integer
        Get
            Return mRiscGiornoFinImp
        End Get
    End Property
    Public ReadOnly Property RiscMeseIniFabb() As Integer
        Get
            Return mRiscMeseIniFabb
        End Get
    End Property
    Public ReadOnly Property RiscMeseIniImp() As Integer
        Get
            Return mRiscMeseIniImp
        End Get
    End Property
    Public ReadOnly Property RiscMeseFinFabb() As Integer
        Get
            Return mRiscMeseFinFabb
        End Get
    End Property
    Public ReadOnly Property RiscMeseFinImp() As Integer
        Get
            Return mRiscMeseFinImp
        End Get
    End Property

    ''' <summary>
    ''' Set only by CalcHue, which must be called again after the structures' data change.
    ''' </summary>
    Public ReadOnly Property Hue() As Double
        Get
            Return mHue
        End Get
    End Property
    Public Property Hiu() As Double
        Get
            Return mHiu
        End Get
        Set(ByVal value As Double)
            mHiu = value
        End Set
    End Property
    Public Property Btr() As Double
        Get
            ' With BsemplHU at 1, the value is recomputed from the tables on each read, and the
            ' stored mBtr, which Salva writes, is bypassed.
            If mSemplHU = 1 Then
                Return BtrSempl()
            Else
                Return mBtr
            End If
        End Get
        Set(ByVal value As Double)
            mBtr = value
        End Set
    End Property
    Public Property TipoAmb() As Integer
        Get
            Return mTipoAmb
        End Get
        Set(ByVal value As Integer)
            mTipoAmb = value

        End Set
    End Property

    ''' <summary>
    ''' Temperature-correction factor. For TipoAmb 0 it is the ratio (TintI - TintC) / (TintI -
    ''' Tprog); for example, 20, 10 and 0 give 0.5. Otherwise it reads a small table by zone Tipo (1
    ''' to 5) and TipoAmb. Any pair not listed, including every pair with Tipo 0, returns 1.
    ''' </summary>
    Public Function BtrSempl() As Double
        Dim iRis As Double = 1
        If mTipoAmb = 0 Then
            iRis = (mTintI - mTintC) / (mTintI - Prog.Clima.Tprog)
        Else
            Select Case mTipo
                Case 1
                    Select Case mTipoAmb
                        Case 1
                            iRis = 0.5
                        Case 2
                            iRis = 0.8
                    End Select
                Case 2, 3
                    Select Case mTipoAmb
                        Case 1
                            iRis = 0.4
                        Case 2
                            iRis = 0.5
                        Case 3
                            iRis = 0.6
                        Case 4
                            iRis = 0.8
                    End Select
                Case 4
                    Select Case mTipoAmb
                        Case 1
                            iRis = 1
                        Case 2
                            iRis = 0.9
                        Case 3
                            iRis = 0.7
                    End Select
                Case 5
                    Select Case mTipoAmb
                        Case 1
                            iRis = 0
                        Case 2
                            iRis = 1
                    End Select
            End Select
        End If
        Return iRis
    End Function
    ''' <summary>
    ''' Both setters keep this value equal to CO2i + CO2acs; for example, 120 and 30 give 150.
    ''' </summary>
    Public ReadOnly Property CO2() As Double
        Get
            Return mCO2
        End Get
    End Property
    Public Property CO2i() As Double
        Get
            Return mCO2i
        End Get
        Set(ByVal value As Double)
            mCO2i = value
            mCO2 = mCO2i + mCO2acs
        End Set
    End Property
    Public Property CO2acs() As Double
        Get
            Return mCO2acs
        End Get
        Set(ByVal value As Double)
            mCO2acs = value
            mCO2 = mCO2i + mCO2acs
        End Set
    End Property
    Public ReadOnly Property RaffrMeseIniFabb() As Integer
        Get
            Return mRaffrMeseIniFabb
        End Get
    End Property
    Public ReadOnly Property RaffrMeseIniImp() As Integer
        Get
            Return mRaffrMeseIniImp
        End Get
    End Property
    Public ReadOnly Property RaffrMeseFinFabb() As Integer
        Get
            Return mRaffrMeseFinFabb
        End Get
    End Property
    Public ReadOnly Property RaffrMeseFinImp() As Integer
        Get
            Return mRaffrMeseFinImp
        End Get
    End Property
    Public ReadOnly Property RaffrGiornoIniFabb() As Integer
        Get
            Return mRaffrGiornoIniFabb
        End Get
    End Property
    Public ReadOnly Property RaffrGiornoIniImp() As Integer
        Get
            Return mRaffrGiornoIniImp
        End Get
    End Property
    Public ReadOnly Property RaffrGiornoFinFabb() As Integer
        Get
            Return mRaffrGiornoFinFabb
        End Get
    End Property
    Public ReadOnly Property RaffrGiornoFinImp() As Integer
        Get
            Return mRaffrGiornoFinImp
        End Get
    End Property
    Public ReadOnly Property DraffrFabb() As Integer
        Get
            Return mDraffrFabb
        End Get

    End Property
    Public ReadOnly Property DraffrImp() As Integer
        Get
            Return mDraffrImp
        End Get

    End Property
    Public ReadOnly Property RaffrFabb(ByVal Index As Integer) As Integer
        Get
            Return mRaffrFabb(Index)
        End Get

    End Property
    Public ReadOnly Property RaffrImp(ByVal Index As Integer) As Integer
        Get
            Return mRaffrImp(Index)
        End Get

    End Property

    Public Property Qhw(ByVal Index As Integer) As Double
        Get
            Return mQhw(Index)
        End Get
        Set(ByVal value As Double)
            mQhw(Index) = value
        End Set
    End Property
    Public Property QhwTot() As Double
        Get
            Return mQhwTot
        End Get
        Set(ByVal value As Double)
            mQhwTot = value
        End Set
    End Property

    Public Property VolN() As Double
        Get
            Return mVolN
        End Get
        Set(ByVal value As Double)
            ' Stores the volume, passes it to vent and refreshes HV and alpha. When the volume is
            ' entered rather than derived (BcalcVn 0), CalcAltVolN sets the height to VolN /
            ' AreaN.
            mVolN = value
            vent.Vol = mVolN
            CalcHV()
            If BcalcVn = 0 Then
                CalcAltVolN()
            End If

        End Set
    End Property
    Public ReadOnly Property HV() As Double
        Get
            Return mHV
        End Get
    End Property
    Public Property AreaN() As Double
        Get
            Return mAreaN
        End Get
        Set(ByVal value As Double)
            ' Cascade for a new net area: PhiInt, vent, HV, illum and fabbAcs follow, an mNrApp of
            ' 0 becomes 1, and CalcAltVolN then derives either the volume or the height. mAreaTot
            ' is not recomputed here, so CalcPhiInt scales with the previous unit area.
            mAreaN = value
            CalcPhiInt()
            vent.Area = mAreaN
            CalcHV()
            illum.Area = mAreaN
            If mNrApp = 0 Then
                mNrApp = 1
            End If
            fabbAcs.Area = mAreaN
            CalcAltVolN()
        End Set
    End Property
    Public Property AreaTot() As Double
        Get
            Return mAreaTot
        End Get
        Set(ByVal value As Double)
            ' The value given survives only for a single unit and only if it is not below mAreaN.
            ' With AreaN 80 and one unit, 60 becomes 80; with 2 units the result is 40 whatever
            ' value was passed.
            mAreaTot = value
            If mNrApp = 1 Then
                If mAreaTot < mAreaN Then
                    mAreaTot = mAreaN
                End If
            Else
                mAreaTot = mAreaN / mNrApp
            End If
            ' fabbAcs and vent receive the adjusted unit area, not the value passed in.
            fabbAcs.AreaUI = mAreaTot
            vent.AreaTot = mAreaTot
            CalcPhiInt()
        End Set
    End Property
    Public Property AreaL() As Double
        Get
            Return mAreaL
        End Get
        Set(ByVal value As Double)
            ' Re-derives AreaN only when mBcalcAn is 1; otherwise the gross area is just stored,
            ' for Salva and Clone to use.
            mAreaL = value
            If mBcalcAn = 1 Then
                CalcAreaN()
            End If
        End Set
    End Property
    Public Property SpessM() As Double
        Get
            Return mSpessM
        End Get
        Set(ByVal value As Double)
            mSpessM = value
            If mBcalcAn = 1 Then
                CalcAreaN()
            End If
        End Set
    End Property
    Public Property HT() As Double ' Coefficiente di perdita
        Get
            Return mHT
        End Get
        Set(ByVal value As Double)
            ' Re-runs CalcAlpha, so C and HV should be set first. Setting C alone does not refresh
            ' tau or alpha.
            mHT = value
            CalcAlpha()
        End Set
    End Property
    ''' <summary>
    ''' Read-only views of the last balance run, indexed by month from 1 to 12.
    ''' </summary>
    Public ReadOnly Property QHtr(ByVal Index As Integer) As Double
        Get
            Return mQHtr(Index)
        End Get
    End Property
    Public ReadOnly Property QHveRif(ByVal Index As Integer) As Double
        Get
            Return mQHveRif(Index)
        End Get
    End Property
    Public ReadOnly Property QHveEff(ByVal Index As Integer) As Double
        Get
            Return mQHveEff(Index)
        End Get
    End Property
    Public ReadOnly Property QHsolW(ByVal Index As Integer) As Double
        Get
            Return mQHsolW(Index)
        End Get
    End Property
    Public ReadOnly Property QHsolOp(ByVal Index As Integer) As Double
        Get
            Return mQHsolOp(Index)
        End Get
    End Property
    Public ReadOnly Property QCsolW(ByVal Index As Integer) As Double
        Get
            Return mQCsolW(Index)
        End Get
    End Property
    Public ReadOnly Property QCsolOp(ByVal Index As Integer) As Double
        Get
            Return mQCsolOp(Index)
        End Get
    End Property
    Public ReadOnly Property QHint(ByVal Index As Integer) As Double
        Get
            Return mQHint(Index)
        End Get
    End Property
    Public ReadOnly Property QHex(ByVal Index As Integer) As Double
        Get
            Return mQHex(Index)
        End Get
    End Property
    Public ReadOnly Property QCex(ByVal Index As Integer) As Double
        Get
            Return mQCex(Index)
        End Get
    End Property
    Public ReadOnly Property QCint(ByVal Index As Integer) As Double
        Get
            Return mQCint(Index)
        End Get
    End Property
    Public ReadOnly Property QHndImp(ByVal Index As Integer) As Double 'apporto termico trasmesso
        Get
            Return mQHndImp(Index)
        End Get
    End Property
    Public ReadOnly Property QCndImp(ByVal Index As Integer) As Double 'apporto termico frigorifero
        Get
            Return mQCndImp(Index)
        End Get
    End Property
    Public ReadOnly Property QHndFabb(ByVal Index As Integer) As Double 'apporto termico trasmesso
        Get
            Return mQHndFabb(Index)
        End Get
    End Property
    Public ReadOnly Property QCndFabb(ByVal Index As Integer) As Double 'apporto termico frigorifero
        Get
            Return mQCndFabb(Index)
        End Get
    End Property
    Public ReadOnly Property QCtr(ByVal Index As Integer) As Double
        Get
            Return mQCtr(Index)
        End Get
    End Property
    Public ReadOnly Property QHtrTot() As Double
        Get
            Return mQHtrTot
        End Get
    End Property
    Public ReadOnly Property QHsolWtot() As Double
        Get
            Return mQHsolWtot
        End Get
    End Property
    Public ReadOnly Property QHsolOpTot() As Double
        Get
            Return mQHsolOpTot
        End Get
    End Property
    Public ReadOnly Property QCtrTot() As Double
        Get
            Return mQCtrTot
        End Get
    End Property
    Public ReadOnly Property QCsolWtot() As Double
        Get
            Return mQCsolWtot
        End Get
    End Property
    Public ReadOnly Property QCsolOpTot() As Double
        Get
            Return mQCsolOpTot
        End Get
    End Property
    Public ReadOnly Property QCveRif(ByVal Index As Integer) As Double
        Get
            Return mQCveRif(Index)
        End Get
    End Property
    Public ReadOnly Property QCveEff(ByVal Index As Integer) As Double
        Get
            Return mQCveEff(Index)
        End Get
    End Property
    Public ReadOnly Property GammaCfabb(ByVal Index As Integer) As Double
        Get
            Return mGammaCfabb(Index)
        End Get
    End Property
    Public Property Csup() As Double
        Get
            Return mCsup
        End Get
        Set(ByVal value As Double)
            ' With the capacity simplification, C follows as Csup × (Sup + SupDivOrizz); for
            ' example, 100 × (200 + 50) = 25000. CalcSup must have run for Sup to be current.
            ' CalcCsup writes mCsup directly and does not update C.
            mCsup = value
            If mSemplCap = 1 Then
                mC = mCsup * (mSup + mSupDivOrizz)
            End If
        End Set
    End Property
    Public Property C() As Double
        Get
            Return mC
        End Get
        Set(ByVal value As Double)
            ' Does not re-run CalcAlpha; tau follows only on the next HT assignment or CalcHV.
            mC = value
        End Set
    End Property

    Public Property PhiInt() As Double
        Get
            Return mPhiInt
        End Get
        Set(ByVal value As Double)
            ' A value set here lasts only until the next CalcPhiInt, which the AreaN, AreaTot,
            ' NrApp and DestUso setters and CalcAreaN each trigger.
            mPhiInt = value
        End Set
    End Property
    Public ReadOnly Property QHndimpTot() As Double
        Get
            Return mQHndImpTot
        End Get
    End Property
    Public ReadOnly Property QCndImpTot() As Double
        Get
            Return mQCndImpTot
        End Get
    End Property
    Public ReadOnly Property QHndFabbTot() As Double
        Get
            Return mQHndFabbTot
        End Get
    End Property
    Public ReadOnly Property QCndFabbTot() As Double
        Get
            Return mQCndFabbtot
        End Get
    End Property
    Public ReadOnly Property GammaHfabb(ByVal Index As Integer) As Double
        Get
            Return mGammaHfabb(Index)
        End Get
    End Property
    Public ReadOnly Property GammaHimp(ByVal Index As Integer) As Double
        Get
            Return mGammaHimp(Index)
        End Get
    End Property
    Public ReadOnly Property EtaHfabb(ByVal Index As Integer) As Double
        Get
            Return mEtaHfabb(Index)
        End Get
    End Property
    Public ReadOnly Property EtaHimp(ByVal Index As Integer) As Double
        Get
            Return mEtaHimp(Index)
        End Get
    End Property
    Public ReadOnly Property EtaCfabb(ByVal Index As Integer) As Double
        Get
            Return mEtaCfabb(Index)
        End Get
    End Property
    Public ReadOnly Property EtaCimp(ByVal Index As Integer) As Double
        Get
            Return mEtaCimp(Index)
        End Get
    End Property
    ''' <summary>
    ''' Values stored by QHmese and QCmese, with totals kept by the same calls.
    ''' </summary>
    Public ReadOnly Property QHtrMese(ByVal Index As Integer) As Double
        Get
            Return mQHtrMese(Index)
        End Get
    End Property
    Public ReadOnly Property QHtrMeseTot() As Double
        Get
            Return mQHtrMeseTot
        End Get
    End Property
    Public ReadOnly Property QHveMese(ByVal Index As Integer) As Double
        Get
            Return mQHveMese(Index)
        End Get
    End Property
    Public ReadOnly Property QHveMeseTot() As Double
        Get
            Return mQHveMeseTot
        End Get
    End Property
    Public ReadOnly Property QHexMese(ByVal Index As Integer) As Double
        Get
            Return mQHexMese(Index)
        End Get
    End Property
    Public ReadOnly Property QHexMeseTot() As Double
        Get
            Return mQHexMeseTot
        End Get
    End Property
    Public ReadOnly Property QHsolWmese(ByVal Index As Integer) As Double
        Get
            Return mQHsolWMese(Index)
        End Get
    End Property
    Public ReadOnly Property QHsolWmeseTot() As Double
        Get
            Return mQHsolWMeseTot
        End Get
    End Property
    Public ReadOnly Property QHsolOpMese(ByVal Index As Integer) As Double
        Get
            Return mQHsolOpMese(Index)
        End Get
    End Property
    Public ReadOnly Property QHsolOpMeseTot() As Double
        Get
            Return mQHsolOpMeseTot
        End Get
    End Property
    Public ReadOnly Property QHintMese(ByVal Index As Integer) As Double
        Get
            Return mQHintMese(Index)
        End Get
    End Property
    Public ReadOnly Property QHintMeseTot() As Double
        Get
            Return mQHintMeseTot
        End Get
    End Property
    Public ReadOnly Property QCtrMese(ByVal Index As Integer) As Double
        Get
            Return mQCtrMese(Index)
        End Get
    End Property
    Public ReadOnly Property QCtrMeseTot() As Double
        Get
            Return mQCtrMeseTot
        End Get
    End Property
    Public ReadOnly Property QCveMese(ByVal Index As Integer) As Double
        Get
            Return mQCveMese(Index)
        End Get
    End Property

    Public ReadOnly Property QCveMeseTot() As Double
        Get
            Return mQCveMeseTot
        End Get
    End Property
    Public ReadOnly Property QCexMese(ByVal Index As Integer) As Double
        Get
            Return mQCexMese(Index)
        End Get
    End Property
    Public ReadOnly Property QCexMeseTot() As Double
        Get
            Return mQCexMeseTot
        End Get
    End Property
    Public ReadOnly Property QCsolWmese(ByVal Index As Integer) As Double
        Get
            Return mQCsolWMese(Index)
        End Get
    End Property
    Public ReadOnly Property QCsolWmeseTot() As Double
        Get
            Return mQCsolWMeseTot
        End Get
    End Property
    Public ReadOnly Property QCsolOpMese(ByVal Index As Integer) As Double
        Get
            Return mQCsolOpMese(Index)
        End Get
    End Property
    Public ReadOnly Property QCsolOpMeseTot() As Double
        Get
            Return mQCsolOpMeseTot
        End Get
    End Property
    Public ReadOnly Property QCintMese(ByVal Index As Integer) As Double
        Get
            Return mQCintMese(Index)
        End Get
    End Property
    Public ReadOnly Property QCintMeseTot() As Double
        Get
            Return mQCintMeseTot
        End Get
    End Property
    Public Property VolL() As Double
        Get
            Return mVolL
        End Get
        Set(ByVal value As Double)
            ' Recomputes the specific fluxes, which divide by VolL.
            mVolL = value
            CalcPhiVol()
        End Set
    End Property
    Public Property BcalcVn() As Byte
        Get
            Return mBcalcVn
        End Get
        Set(ByVal value As Byte)
            ' Applying the mode runs CalcAltVolN at once: 1 recomputes VolN from AreaN and Alt,
            ' and 0 recomputes Alt from VolN.
            mBcalcVn = value
            CalcAltVolN()
        End Set
    End Property
    Public Property BcalcAn() As Byte
        Get
            Return mBcalcAn
        End Get
        Set(ByVal value As Byte)
            ' CalcAreaN derives AreaN only when the flag is 1, but it runs CalcAltVolN in both
            ' cases.
            mBcalcAn = value
            CalcAreaN()
        End Set
    End Property
    Public Property SupL() As Double
        Get
            ' The area reported depends on the building's bMisInt flag: 1 gives the stored mSupL,
            ' and any other value gives the computed mSup.
            If Prog.edif.bMisInt = 1 Then
                Return mSupL
            Else
                Return mSup
            End If
        End Get
        Set(ByVal value As Double)
            mSupL = value
        End Set
    End Property
    ''' <summary>
    ''' Filled by CalcSup, so it is current only after that method has run.
    ''' </summary>
    Public ReadOnly Property Sup() As Double
        Get
            Return mSup
        End Get
    End Property
    Public ReadOnly Property SupV() As Double
        Get
            Return mSupV
        End Get
    End Property
    ''' <summary>
    ''' Stored directly; it enters C only through the Csup setter and CalcSup's caller.
    ''' </summary>
    Public Property SupDivOrizz() As Double
        Get
            Return mSupDivOrizz
        End Get
        Set(ByVal value As Double)
            mSupDivOrizz = value
        End Set
    End Property
    Public Property DestUso() As Byte
        Get
            Return mDestUso
        End Get
        Set(ByVal value As Byte)
            ' AggDestUso resets TintI and TintE, so temperatures set before a change of use are
            ' lost.
            mDestUso = value
            AggDestUso()
        End Set
    End Property


    Public Property TintC() As Double
        Get
            Return mTintC
        End Get
        Set(ByVal value As Double)
            mTintC = value
        End Set
    End Property
    Public Property TintI() As Double
        Get
            Return mTintI
        End Get
        Set(ByVal value As Double)
            mTintI = value
        End Set
    End Property
    Public Property TintE() As Double
        Get
            Return mTintE
        End Get
        Set(ByVal value As Double)
            mTintE = value
        End Set
    End Property
    ''' <summary>
    ''' Changing this flag does not re-run CalcSup or CalcHue; they must be called afterwards for
    ''' Sup and Hue to reflect it.
    ''' </summary>
    Public Property BsemplTerr() As Byte
        Get
            Return mSemplTerr
        End Get
        Set(ByVal value As Byte)
            mSemplTerr = value
        End Set
    End Property
    ''' <summary>
    ''' Changing this flag does not recompute C; only the Csup setter does, and Apri calls CalcCsup
    ''' when the flag is 1.
    ''' </summary>
    Public Property BsemplCap() As Byte
        Get
            Return mSemplCap
        End Get
        Set(ByVal value As Byte)
            mSemplCap = value
        End Set
    End Property
    ''' <summary>
    ''' Takes effect at once through the Btr getter, which checks this flag on every read.
    ''' </summary>
    Public Property BsemplHU() As Byte
        Get
            Return mSemplHU
        End Get
        Set(ByVal value As Byte)
            mSemplHU = value

        End Set
    End Property
    Public Property NrApp() As Byte
        Get
            Return mNrApp
        End Get
        Set(ByVal value As Byte)
            ' Refreshes PhiInt but not mAreaTot. The unit count reaches fabbAcs only for uses
            ' below 3.
            mNrApp = value
            CalcPhiInt()

            If mDestUso < 3 Then
                fabbAcs.NrApp = mNrApp
            End If

        End Set
    End Property
    Public Property Alt() As Double
        Get
            Return Graf.H
        End Get
        Set(ByVal value As Double)
            ' The height is kept in Graf.H. With BcalcVn at 1 the volume follows it. With BcalcVn
            ' at 0, CalcAltVolN sets Alt itself, and this setter does not call back in that mode,
            ' so there is no loop.
            Graf.H = value
            If mBcalcVn = 1 Then
                CalcAltVolN()
            End If
        End Set
    End Property
    Public Function PhiVolH() As Double
        Return mPhiVolH
    End Function
    ''' <summary>
    ''' Specific flux per unit volume: annual system need / (0.024 × system-season days × VolL); for
    ''' example, 12000 over 0.024 × 100 × 500 = 1200 gives 10. A zero day count or VolL gives 0
    ''' instead of a division by zero. Heating and cooling are both recomputed, whichever total
    ''' changed.
    ''' </summary>
    Private Sub CalcPhiVol()
        If mDriscImp * mVolL = 0 Then
            mPhiVolH = 0
        Else
            mPhiVolH = mQHndImpTot / (0.024 * mDriscImp * mVolL)
        End If
        If mDraffrImp * mVolL = 0 Then
            mPhiVolC = 0
        Else
            mPhiVolC = mQCndImpTot / (0.024 * mDraffrImp * mVolL)
        End If

    End Sub
    Public Function PhiVolC() As Double
        Return mPhiVolC
    End Function

    ''' <summary>
    ''' Each capacity-ID setter re-runs CalcCsup. That method queries the database once all the IDs
    ''' it needs are non-zero, and it updates mCsup only, not C.
    ''' </summary>
    Public Property IDint() As Integer
        Get
            Return mIDint
        End Get
        Set(ByVal value As Integer)
            mIDint = value
            CalcCsup()
        End Set
    End Property
    Public Property IDiso() As Integer
        Get
            Return mIDiso
        End Get
        Set(ByVal value As Integer)
            mIDiso = value
            CalcCsup()
        End Set
    End Property
    Public Property IDparEst() As Integer
        Get
            Return mIDparEst
        End Get
        Set(ByVal value As Integer)
            mIDparEst = value
            CalcCsup()
        End Set
    End Property
    Public Property IDpav() As Integer
        Get
            Return mIDpav
        End Get
        Set(ByVal value As Integer)
            mIDpav = value
            CalcCsup()
        End Set
    End Property
    Public Property IDpiani() As Integer
        Get
            Return mIDpiani
        End Get
        Set(ByVal value As Integer)
            mIDpiani = value
            CalcCsup()
        End Set
    End Property
    Public ReadOnly Property QHintTot() As Double
        Get
            Return mQHintTot
        End Get
    End Property
    Public ReadOnly Property QCintTot() As Double
        Get
            Return mQCintTot
        End Get
    End Property
    Public ReadOnly Property QHveRifTot() As Double
        Get
            Return mQHveRifTot
        End Get
    End Property
    Public ReadOnly Property QHveEffTot() As Double
        Get
            Return mQHveEffTot
        End Get
    End Property
    Public ReadOnly Property QCveRifTot() As Double
        Get
            Return mQCveRifTot
        End Get
    End Property
    Public ReadOnly Property QCveEffTot() As Double
        Get
            Return mQCveEffTot
        End Get
    End Property
    Public ReadOnly Property QHexTot() As Double
        Get
            Return mQHexTot
        End Get
    End Property
    Public ReadOnly Property QCexTot() As Double
        Get
            Return mQCexTot
        End Get
    End Property
    ''' <summary>
    ''' Read-only views of what CalcClimaMesi last wrote for each season and purpose.
    ''' </summary>
    Public ReadOnly Property TmeseRiscIniFabb() As Double
        Get
            Return mTmeseRiscIniFabb
        End Get
    End Property
    Public ReadOnly Property TmeseRiscFinFabb() As Double
        Get
            Return mTmeseRiscFinFabb
        End Get
    End Property
    Public ReadOnly Property IrrMeseRiscIniFabb(ByVal Index As Integer) As Double
        Get
            Return mIrrMeseRiscIniFabb(Index)
        End Get
    End Property
    Public ReadOnly Property IrrMeseRiscFinFabb(ByVal Index As Integer) As Double
        Get
            Return mIrrMeseRiscFinFabb(Index)
        End Get
    End Property

    Public ReadOnly Property TmeseRaffrIniFabb() As Double
        Get
            Return mTmeseRaffrIniFabb
        End Get
    End Property
    Public ReadOnly Property TmeseRaffrFinFabb() As Double
        Get
            Return mTmeseRaffrFinFabb
        End Get
    End Property
    Public ReadOnly Property IrrMeseRaffrIniFabb(ByVal Index As Integer) As Double
        Get
            Return mIrrMeseRaffrIniFabb(Index)
        End Get
    End Property
    Public ReadOnly Property IrrMeseRaffrFinFabb(ByVal Index As Integer) As Double
        Get
            Return mIrrMeseRaffrFinFabb(Index)
        End Get
    End Property

    Public ReadOnly Property TmeseRiscIniImp() As Double
        Get
            Return mTmeseRiscIniImp
        End Get
    End Property
    Public ReadOnly Property TmeseRiscFinImp() As Double
        Get
            Return mTmeseRiscFinImp
        End Get
    End Property
    Public ReadOnly Property IrrMeseRiscIniImp(ByVal Index As Integer) As Double
        Get
            Return mIrrMeseRiscIniImp(Index)
        End Get
    End Property
    Public ReadOnly Property IrrMeseRiscFinImp(ByVal Index As Integer) As Double
        Get
            Return mIrrMeseRiscFinImp(Index)
        End Get
    End Property

    Public ReadOnly Property TmeseRaffrIniImp() As Double
        Get
            Return mTmeseRaffrIniImp
        End Get
    End Property
    Public ReadOnly Property TmeseRaffrFinImp() As Double
        Get
            Return mTmeseRaffrFinImp
        End Get
    End Property
    Public ReadOnly Property IrrMeseRaffrIniImp(ByVal Index As Integer) As Double
        Get
            Return mIrrMeseRaffrIniImp(Index)
        End Get
    End Property
    Public ReadOnly Property IrrMeseRaffrFinImp(ByVal Index As Integer) As Double
        Get
            Return mIrrMeseRaffrFinImp(Index)
        End Get
    End Property
    ''' <summary>
    ''' Stores the six monthly heating components for Index and keeps each total current by removing
    ''' the old value and adding the new one. With a total of 100 and 30 already stored, writing 45
    ''' gives 115, so a repeated call for the same month replaces the value rather than counting it
    ''' twice.
    ''' </summary>
    Public Sub QHmese(ByVal QT As Double, ByVal QV As Double, ByVal Qex As Double,
        ByVal QSolW As Double, ByVal QSolOp As Double, ByVal QI As Double, ByVal Index As Integer)
        mQHtrMeseTot -= mQHtrMese(Index)
        mQHtrMese(Index) = QT
        mQHtrMeseTot += mQHtrMese(Index)

        mQHveMeseTot -= mQHveMese(Index)
        mQHveMese(Index) = QV
        mQHveMeseTot += mQHveMese(Index)

        mQHexMeseTot -= mQHexMese(Index)
        mQHexMese(Index) = Qex
        mQHexMeseTot += mQHexMese(Index)

        mQHsolWMeseTot -= mQHsolWMese(Index)
        mQHsolWMese(Index) = QSolW
        mQHsolWMeseTot += mQHsolWMese(Index)

        mQHsolOpMeseTot -= mQHsolOpMese(Index)
        mQHsolOpMese(Index) = QSolOp
        mQHsolOpMeseTot += mQHsolOpMese(Index)

        mQHintMeseTot -= mQHintMese(Index)
        mQHintMese(Index) = QI
        mQHintMeseTot += mQHintMese(Index)

    End Sub
    ''' <summary>
    ''' Same bookkeeping for the six cooling components and their totals.
    ''' </summary>
    Public Sub QCmese(ByVal QT As Double, ByVal QV As Double, ByVal Qex As Double,
        ByVal QSolW As Double, ByVal QSolOp As Double, ByVal QI As Double, ByVal Index As Integer)
        mQCtrMeseTot -= mQCtrMese(Index)
        mQCtrMese(Index) = QT
        mQCtrMeseTot += mQCtrMese(Index)

        mQCveMeseTot -= mQCveMese(Index)
        mQCveMese(Index) = QV
        mQCveMeseTot += mQCveMese(Index)

        mQCexMeseTot -= mQCexMese(Index)
        mQCexMese(Index) = Qex
        mQCexMeseTot += mQCexMese(Index)

        mQCsolWMeseTot -= mQCsolWMese(Index)
        mQCsolWMese(Index) = QSolW
        mQCsolWMeseTot += mQCsolWMese(Index)

        mQCsolOpMeseTot -= mQCsolOpMese(Index)
        mQCsolOpMese(Index) = QSolOp
        mQCsolOpMeseTot += mQCsolOpMese(Index)

        mQCintMeseTot -= mQCintMese(Index)
        mQCintMese(Index) = QI
        mQCintMeseTot += mQCintMese(Index)

    End Sub
    ''' <summary>
    ''' Days per month on which vent runs outside the plant seasons: the month length, minus the
    ''' system heating days when vent.Brisc is 1, minus the system cooling days when vent.Braffr is
    ''' 1, floored at 0. January with 31 days, 20 heating days and no cooling gives 11. It reads
    ''' mRiscImp and mRaffrImp, so CalcGiorniRisc(1) and CalcGiorniRaffr(1) call it after writing
    ''' those counts.
    ''' </summary>
    Public Sub CalcGiorniVent()

        For indMese As Integer = 1 To 12
            vent.GiorniAtt(indMese) = ZenvozoUtil.GiorniMese(indMese)

            If vent.Brisc = 1 Then
                vent.GiorniAtt(indMese) -= mRiscImp(indMese)
            End If
            If vent.Braffr = 1 Then
                vent.GiorniAtt(indMese) -= mRaffrImp(indMese)
            End If
            If vent.GiorniAtt(indMese) < 0 Then
                vent.GiorniAtt(indMese) = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' Computes the mean outdoor temperature and the nine irradiance values over only the season
    ''' days of the first and last month of the season selected by bRaff and bImp. The end month is
    ''' summed from day 1 to its end day, and the start month from its start day to the end of the
    ''' month. Each sum is then divided by that month's count of season days. It reads the bounds
    ''' set by CalcGiorniRisc or CalcGiorniRaffr, so it must run after them.
    ''' </summary>
    Public Sub CalcClimaMesi(ByVal bRaff As Byte, ByVal bImp As Byte) 'bRaff: 0=riscaldamento; 1=raffrescamento, bImp: 0=fabbisogno; 1=impianti
        If bRaff = 1 Then 'raffrescamento
            If bImp = 1 Then
                mTmeseRaffrFinImp = 0
                mTmeseRaffrIniImp = 0
                For i As Integer = 0 To 8
                    mIrrMeseRaffrIniImp(i) = 0
                    mIrrMeseRaffrFinImp(i) = 0
                Next
                With Prog.Clima
                    ' For example, a season ending on day 15 of its last month sums days 1 to 15
                    ' and divides by that month's 15 season days.
                    For indGiorno As Integer = 1 To mRaffrGiornoFinImp
                        mTmeseRaffrFinImp += .TeDay(mRaffrMeseFinImp, indGiorno)
                        For i As Integer = 0 To 8
                            mIrrMeseRaffrFinImp(i) += .IrrDay(mRaffrMeseFinImp, indGiorno, i)
                        Next
                    Next
                    ' The guard skips the division when the month has no season days.
                    If mRaffrImp(mRaffrMeseFinImp) > 0 Then
                        mTmeseRaffrFinImp /= mRaffrImp(mRaffrMeseFinImp)
                        For i As Integer = 0 To 8
                            mIrrMeseRaffrFinImp(i) = mIrrMeseRaffrFinImp(i) / mRaffrImp(mRaffrMeseFinImp)
                        Next
                    End If

                    ' For example, 10 season days in October give a start day of 22, so days 22 to
                    ' 31 are summed and divided by 10.
                    For indGiorno As Integer = mRaffrGiornoIniImp To ZenvozoUtil.GiorniMese(mRaffrMeseIniImp)
                        mTmeseRaffrIniImp += .TeDay(mRaffrMeseIniImp, indGiorno)
                        For i As Integer = 0 To 8
                            mIrrMeseRaffrIniImp(i) += .IrrDay(mRaffrMeseIniImp, indGiorno, i)
                        Next
                    Next
                    If mRaffrImp(mRaffrMeseIniImp) > 0 Then
                        mTmeseRaffrIniImp /= mRaffrImp(mRaffrMeseIniImp)
                        For i As Integer = 0 To 8
                            mIrrMeseRaffrIniImp(i) = mIrrMeseRaffrIniImp(i) / mRaffrImp(mRaffrMeseIniImp)
                        Next
                    End If

                End With
            Else
                mTmeseRaffrFinFabb = 0
                mTmeseRaffrIniFabb = 0
                For i As Integer = 0 To 8
                    mIrrMeseRaffrIniFabb(i) = 0
                    mIrrMeseRaffrFinFabb(i) = 0
                Next

                With Prog.Clima
                    For indGiorno As Integer = 1 To mRaffrGiornoFinFabb
                        mTmeseRaffrFinFabb += .TeDay(mRaffrMeseFinFabb, indGiorno)
                        For i As Integer = 0 To 8
                            mIrrMeseRaffrFinFabb(i) += .IrrDay(mRaffrMeseFinFabb, indGiorno, i)
                        Next
                    Next
                    If mRaffrFabb(mRaffrMeseFinFabb) > 0 Then
                        mTmeseRaffrFinFabb /= mRaffrFabb(mRaffrMeseFinFabb)
                        For i As Integer = 0 To 8
                            mIrrMeseRaffrFinFabb(i) = mIrrMeseRaffrFinFabb(i) / mRaffrFabb(mRaffrMeseFinFabb)
                        Next
                    End If

                    For indGiorno As Integer = mRaffrGiornoIniFabb To ZenvozoUtil.GiorniMese(mRaffrMeseIniFabb)
                        mTmeseRaffrIniFabb += .TeDay(mRaffrMeseIniFabb, indGiorno)
                        For i As Integer = 0 To 8
                            mIrrMeseRaffrIniFabb(i) += .IrrDay(mRaffrMeseIniFabb, indGiorno, i)
                        Next
                    Next
                    If mRaffrFabb(mRaffrMeseIniFabb) > 0 Then
                        mTmeseRaffrIniFabb /= mRaffrFabb(mRaffrMeseIniFabb)
                        For i As Integer = 0 To 8
                            mIrrMeseRaffrIniFabb(i) = mIrrMeseRaffrIniFabb(i) / mRaffrFabb(mRaffrMeseIniFabb)
                        Next
                    End If

                End With
            End If
        Else 'riscaldamento
            If bImp = 1 Then
                mTmeseRiscFinImp = 0
                mTmeseRiscIniImp = 0
                For i As Integer = 0 To 8
                    mIrrMeseRiscIniImp(i) = 0
                    mIrrMeseRiscFinImp(i) = 0
                Next

                With Prog.Clima
                    For indGiorno As Integer = 1 To mRiscGiornoFinImp
                        mTmeseRiscFinImp += .TeDay(mRiscMeseFinImp, indGiorno)
                        For i As Integer = 0 To 8
                            mIrrMeseRiscFinImp(i) += .IrrDay(mRiscMeseFinImp, indGiorno, i)
                        Next
                    Next
                    If mRiscImp(mRiscMeseFinImp) > 0 Then
                        mTmeseRiscFinImp /= mRiscImp(mRiscMeseFinImp)
                        For i As Integer = 0 To 8
                            mIrrMeseRiscFinImp(i) = mIrrMeseRiscFinImp(i) / mRiscImp(mRiscMeseFinImp)
                        Next
                    End If

                    For indGiorno As Integer = mRiscGiornoIniImp To ZenvozoUtil.GiorniMese(mRiscMeseIniImp)
                        mTmeseRiscIniImp += .TeDay(mRiscMeseIniImp, indGiorno)
                        For i As Integer = 0 To 8
                            mIrrMeseRiscIniImp(i) += .IrrDay(mRiscMeseIniImp, indGiorno, i)
                        Next
                    Next
                    If mRiscImp(mRiscMeseIniImp) > 0 Then
                        mTmeseRiscIniImp /= mRiscImp(mRiscMeseIniImp)
                        For i As Integer = 0 To 8
                            mIrrMeseRiscIniImp(i) = mIrrMeseRiscIniImp(i) / mRiscImp(mRiscMeseIniImp)
                        Next
                    End If

                End With
            Else
                mTmeseRiscFinFabb = 0
                mTmeseRiscIniFabb = 0
                For i As Integer = 0 To 8
                    mIrrMeseRiscIniFabb(i) = 0
                    mIrrMeseRiscFinFabb(i) = 0
                Next

                With Prog.Clima
                    For indGiorno As Integer = 1 To mRiscGiornoFinFabb
                        mTmeseRiscFinFabb += .TeDay(mRiscMeseFinFabb, indGiorno)
                        For i As Integer = 0 To 8
                            mIrrMeseRiscFinFabb(i) += .IrrDay(mRiscMeseFinFabb, indGiorno, i)
                        Next
                    Next
                    If mRiscFabb(mRiscMeseFinFabb) > 0 Then
                        mTmeseRiscFinFabb /= mRiscFabb(mRiscMeseFinFabb)
                        For i As Integer = 0 To 8
                            mIrrMeseRiscFinFabb(i) = mIrrMeseRiscFinFabb(i) / mRiscFabb(mRiscMeseFinFabb)
                        Next
                    End If

                    For indGiorno As Integer = mRiscGiornoIniFabb To ZenvozoUtil.GiorniMese(mRiscMeseIniFabb)
                        mTmeseRiscIniFabb += .TeDay(mRiscMeseIniFabb, indGiorno)
                        For i As Integer = 0 To 8
                            mIrrMeseRiscIniFabb(i) += .IrrDay(mRiscMeseIniFabb, indGiorno, i)
                        Next
                    Next
                    If mRiscFabb(mRiscMeseIniFabb) > 0 Then
                        mTmeseRiscIniFabb /= mRiscFabb(mRiscMeseIniFabb)
                        For i As Integer = 0 To 8
                            mIrrMeseRiscIniFabb(i) = mIrrMeseRiscIniFabb(i) / mRiscFabb(mRiscMeseIniFabb)
                        Next
                    End If
                End With

            End If
        End If
    End Sub
    ''' <summary>
    ''' Loss coefficient toward outside and ground. It starts from struttEst's Ht after CalcHT.
    ''' Under the ground simplification it adds 0.45 times struttTerr's Ht and 0.8 times
    ''' struttVesp's Ht; otherwise it adds each ClsTerra's Hg after CalcLs. For example, 150, 40 and
    ''' 20 give 150 + 18 + 16 = 184.
    ''' </summary>
    Public Sub CalcHue()
        struttEst.CalcHT()
        mHue = struttEst.Ht
        If BsemplTerr = 1 Then
            struttTerr.CalcHT()
            struttVesp.CalcHT()
            mHue += 0.45 * struttTerr.Ht + 0.8 * struttVesp.Ht
        Else
            For Each ct As ClsTerra In controterra
                ct.CalcLs()
                mHue += ct.Hg
            Next
        End If

    End Sub
    ''' <summary>
    ''' Relies on Prog.Clima and Prog.edif already existing. The monthly heating days are seeded
    ''' from the climate, and illum gets one 0 in pZonaH for each zone already in Prog.edif.zoneH.
    ''' </summary>
    Public Sub New()
        'riportato in clone
        divInt.Add(New ClsStrutt)
        For indMese As Integer = 1 To 12
            mRiscFabb(indMese) = Prog.Clima.Risc(indMese)
        Next
        For Each zo As ClsZona In Prog.edif.zoneH
            illum.pZonaH.Add(0)
        Next
    End Sub
    ''' <summary>
    ''' Builds the copy through property setters, so their cascades run in this order. Structures,
    ''' vent, Graf and fabbAcs are cloned, and maxImpRisc is copied value by value.
    ''' </summary>
    Public Function Clone() As ClsZona
        Dim Ogg As New ClsZona
        With Ogg
            .Descr = mDescr
            .Tipo = Tipo
            .IDcert = IDcert
            .fabbAcs = fabbAcs.Clone
            .IDimpAcs = IDimpAcs
            .IDimpRaffr = IDimpRaffr
            .IDimpVent = IDimpVent
            For i As Integer = 1 To maxImpRisc.Count
                .maxImpRisc.Add(maxImpRisc.Item(i - 1))
            Next
            .BriscAssente = mBriscAssente
            .BacsAssente = mBacsAssente

            ' DestUso is set early so that its reset of TintI and TintE is overwritten by the
            ' temperatures copied at the end. AreaL and SpessM do not re-derive AreaN here,
            ' because the new object's mBcalcAn is still 0.
            .DestUso = mDestUso
            .VolL = mVolL
            .VolN = mVolN
            .AreaL = mAreaL
            .SpessM = mSpessM
            .AreaN = mAreaN
            .AreaL = mAreaL
            ' NrApp comes before AreaTot so that the AreaTot setter splits the area by the copied
            ' unit count.
            .NrApp = mNrApp
            .AreaTot = mAreaTot
            .PhiInt = mPhiInt
            .TipoAmb = mTipoAmb
            .Btr = mBtr
            .BsemplHU = mSemplHU
            .BsemplTerr = mSemplTerr
            .BsemplCap = mSemplCap

            .IDint = mIDint
            .IDiso = mIDiso
            .IDparEst = mIDparEst
            .IDpav = mIDpav
            .IDpiani = mIDpiani
            .SupDivOrizz = mSupDivOrizz
            .struttEst = struttEst.Clone
            For Each str As ClsStrutt In struttInt
                .struttInt.Add(str.Clone)
            Next
            .divInt.Clear() ' the constructor's entry: the copies take its place
            For Each str As ClsStrutt In divInt
                .divInt.Add(str.Clone)
            Next
            For Each ct As ClsTerra In controterra
                .controterra.Add(ct.Clone)
            Next
            .struttTerr = struttTerr.Clone
            .struttVesp = struttVesp.Clone

            .vent = vent.Clone
            .Graf = Graf.Clone

            ' Copied to the fields rather than through BcalcAn and BcalcVn, whose setters would
            ' re-derive AreaN, VolN or Alt from values already copied.
            .mBcalcAn = mBcalcAn
            .mBcalcVn = mBcalcVn
            .TintI = mTintI
            .TintE = mTintE
            .TintC = mTintC
            .piano = piano
            .mill = mill
            ' The setter stores mSupL, so the raw field is copied whatever bMisInt is.
            .SupL = mSupL

        End With
        Return Ogg
    End Function
    Public Property Descr() As String
        Get
            Return mDescr
        End Get
        Set(ByVal value As String)
            mDescr = value
        End Set
    End Property
    ''' <summary>
    ''' Eta factor for heating, from the month's gamma and mAlphaH. Gamma 1 gives a / (1 + a), where
    ''' the general formula would give 0/0. A positive gamma gives (1 - gamma^a) / (1 -
    ''' gamma^(a+1)), written with Exp and Log. Zero or negative gamma gives 1. With a = 2 and gamma
    ''' = 0.5: 0.75 / 0.875 ≈ 0.857.
    ''' </summary>
    Private Sub CalcEtaH(ByVal Index As Integer, ByVal bImp As Byte)
        If bImp = 1 Then
            If mGammaHimp(Index) = 1 Then
                mEtaHimp(Index) = mAlphaH / (1 + mAlphaH)
            ElseIf mGammaHimp(Index) > 0 Then
                mEtaHimp(Index) = (1 - Math.Exp(mAlphaH * Math.Log(mGammaHimp(Index)))) /
                    (1 - Math.Exp((mAlphaH + 1) * Math.Log(mGammaHimp(Index))))
            Else
                mEtaHimp(Index) = 1
            End If
        Else
            If mGammaHfabb(Index) = 1 Then
                mEtaHfabb(Index) = mAlphaH / (1 + mAlphaH)
            ElseIf mGammaHfabb(Index) > 0 Then
                mEtaHfabb(Index) = (1 - Math.Exp(mAlphaH * Math.Log(mGammaHfabb(Index)))) /
                    (1 - Math.Exp((mAlphaH + 1) * Math.Log(mGammaHfabb(Index))))
            Else
                mEtaHfabb(Index) = 1
            End If
        End If

    End Sub
    ''' <summary>
    ''' Cooling counterpart with negative exponents, using mAlphaC: (1 - gamma^-a) / (1 -
    ''' gamma^-(a+1)). With a = 1 and gamma = 0.5: (1 - 2) / (1 - 4) ≈ 0.333. Gamma 1 gives a / (1 +
    ''' a), and gamma 0 or below gives 1.
    ''' </summary>
    Private Sub CalcEtaC(ByVal Index As Integer, ByVal bImp As Byte)
        If bImp = 1 Then
            If mGammaCimp(Index) = 1 Then
                mEtaCimp(Index) = mAlphaC / (1 + mAlphaC)
            ElseIf mGammaCimp(Index) > 0 Then
                mEtaCimp(Index) = (1 - Math.Exp(-mAlphaC * Math.Log(mGammaCimp(Index)))) /
                    (1 - Math.Exp(-(mAlphaC + 1) * Math.Log(mGammaCimp(Index))))
            Else
                mEtaCimp(Index) = 1
            End If
        Else
            If mGammaCfabb(Index) = 1 Then
                mEtaCfabb(Index) = mAlphaC / (1 + mAlphaC)
            ElseIf mGammaCfabb(Index) > 0 Then
                mEtaCfabb(Index) = (1 - Math.Exp(-mAlphaC * Math.Log(mGammaCfabb(Index)))) /
                    (1 - Math.Exp(-(mAlphaC + 1) * Math.Log(mGammaCfabb(Index))))
            Else
                mEtaCfabb(Index) = 1
            End If
        End If

    End Sub
    ''' <summary>
    ''' Stores gains over losses, (QI + QS) / (QT + QV), in the array chosen by bRaffr and bImp,
    ''' then recomputes that month's eta. For example, gains of 200 + 300 over losses of 800 + 200
    ''' give 0.5, and zero losses give 1. Eta uses the current alpha, so CalcAlpha, reached through
    ''' HT or CalcHV, must have run first.
    ''' </summary>
    Public Sub CalcGamma(ByVal QT As Double, ByVal QV As Double, ByVal QS As Double, ByVal QI As Double,
        ByVal indMese As Integer, ByVal bRaffr As Byte, ByVal bImp As Byte)
        Dim Gamma As Double
        If QT + QV = 0 Then
            Gamma = 1
        Else
            Gamma = (QI + QS) / (QT + QV)
        End If
        If bRaffr = 1 Then
            If bImp = 0 Then
                mGammaCfabb(indMese) = Gamma
            Else
                mGammaCimp(indMese) = Gamma
            End If
            CalcEtaC(indMese, bImp)
        Else
            If bImp = 0 Then
                mGammaHfabb(indMese) = Gamma
            Else
                mGammaHimp(indMese) = Gamma
            End If
            CalcEtaH(indMese, bImp)
        End If
    End Sub
    ''' <summary>
    ''' Turns the monthly heating gammas into heated days per month and into season bounds. Each
    ''' month's boundaries are the means with the previous and next month, with December and January
    ''' wrapping, ordered low to high and compared with mGammaHlim. Both at or below the limit means
    ''' the whole month; both at or above means none; otherwise a half-month linear share applies.
    ''' </summary>
    Public Sub CalcGiorniRisc(ByVal bImp As Byte) 'bimp: 0= fabbisogni; 1= impianti
        Dim Q1, Q2, Q3 As Double
        Dim vG(12) As Double
        If bImp = 1 Then
            vG = mGammaHimp
        Else
            vG = mGammaHfabb
        End If
        ' A January gamma of 0 means the gammas have not been filled, so the method returns
        ' without touching the day counts or the bounds.
        If vG(1) = 0 OrElse vG(1) = 0 Then Exit Sub
        For indMese As Integer = 1 To 12
            If indMese = 1 Then
                Q1 = (vG(12) + vG(indMese)) / 2
            Else
                Q1 = (vG(indMese - 1) + vG(indMese)) / 2
            End If
            If indMese = 12 Then
                Q2 = (vG(indMese) + vG(1)) / 2
            Else
                Q2 = (vG(indMese) + vG(indMese + 1)) / 2
            End If
            If Q1 > Q2 Then
                Dim scambio As Double = Q1
                Q1 = Q2
                Q2 = scambio
            End If


            ' For example, with a limit of 2 and gammas 1, 1.5 and 3 for the previous, current and
            ' next month, Q1 is 1.25 and Q2 is 2.25. Since 1.5 is below the limit, Q3 = 0.5 + 0.5
            ' × 0.5 / 0.75 ≈ 0.833, which is 25.8 days in January, stored as 26 in the Integer
            ' array.
            If Q2 <= mGammaHlim Then
                Q3 = 1
            ElseIf Q1 >= mGammaHlim Then
                Q3 = 0
            ElseIf vG(indMese) > mGammaHlim Then
                Q3 = 0.5 * (mGammaHlim - Q1) / (vG(indMese) - Q1)
            Else
                Q3 = 0.5 + 0.5 * (mGammaHlim - vG(indMese)) / (Q2 - vG(indMese))
            End If

            If bImp = 1 Then
                mRiscImp(indMese) = Q3 * ZenvozoUtil.GiorniMese(indMese)
                ' The computed days are capped by the climate's own heating days for the month.
                If mRiscImp(indMese) > Prog.Clima.Risc(indMese) Then
                    mRiscImp(indMese) = Prog.Clima.Risc(indMese)
                End If
            Else
                mRiscFabb(indMese) = Q3 * ZenvozoUtil.GiorniMese(indMese)
                If mRiscFabb(indMese) > Prog.Clima.Risc(indMese) Then
                    mRiscFabb(indMese) = Prog.Clima.Risc(indMese)
                End If
            End If
        Next

        ' The bounds assume a season that wraps over the new year. The forward scan from January
        ' adds days until the first empty month and takes the month before it as the end. The
        ' backward scan from December adds days until an empty month and takes the month after it
        ' as the start, with start day = month length - count + 1. Heating in January to April, 10
        ' days in October and all of November and December gives end month 4, start month 10 and
        ' start day 22.
        If bImp = 1 Then

            CalcGiorniVent()

            mRiscGiornoIniImp = 0
            mRiscMeseIniImp = 0
            mRiscGiornoFinImp = 0
            mRiscMeseFinImp = 0
            mDriscImp = 0

            For indMese As Integer = 1 To 12
                mDriscImp += mRiscImp(indMese)
                If mRiscImp(indMese) = 0 Then
                    If indMese > 1 Then
                        mRiscMeseFinImp = indMese - 1
                        mRiscGiornoFinImp = mRiscImp(indMese - 1)
                    End If
                    Exit For
                End If
            Next
            ' When January is empty, no end is set and the backward scan is skipped. When no month
            ' is empty, the forward scan has already added all twelve months and no bound is set.
            ' Days in months between the two runs are not counted.
            If mRiscMeseFinImp > 0 Then
                For indMese As Integer = 12 To 1 Step -1
                    mDriscImp += mRiscImp(indMese)
                    If mRiscImp(indMese) = 0 Then
                        If indMese < 12 Then
                            mRiscMeseIniImp = indMese + 1
                            mRiscGiornoIniImp = ZenvozoUtil.GiorniMese(indMese + 1) - mRiscImp(indMese + 1) + 1
                        End If
                        Exit For
                    End If
                Next
            End If
        Else
            mRiscGiornoIniFabb = 0
            mRiscMeseIniFabb = 0
            mRiscGiornoFinFabb = 0
            mRiscMeseFinFabb = 0
            mDriscFabb = 0
            For indMese As Integer = 1 To 12
                mDriscFabb += mRiscFabb(indMese)
                If mRiscFabb(indMese) = 0 Then
                    If indMese > 1 Then
                        mRiscMeseFinFabb = indMese - 1
                        mRiscGiornoFinFabb = mRiscFabb(indMese - 1)
                    End If
                    Exit For
                End If
            Next
            If mRiscMeseFinFabb > 0 Then
                For indMese As Integer = 12 To 1 Step -1
                    mDriscFabb += mRiscFabb(indMese)
                    If mRiscFabb(indMese) = 0 Then
                        If indMese < 12 Then
                            mRiscMeseIniFabb = indMese + 1
                            mRiscGiornoIniFabb = ZenvozoUtil.GiorniMese(indMese + 1) - mRiscFabb(indMese + 1) + 1
                        End If
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Cooling counterpart of CalcGiorniRisc, working on reciprocals. The boundaries are harmonic
    ''' means 2 / (1/a + 1/b) with the neighbouring months, ordered high to low, and 1/gamma is
    ''' compared with 1/mGammaClim, so gains high relative to losses mean cooling days. With a limit
    ''' of 0.8 and three months at gamma 1, 1/1 ≤ 1.25, so the whole month counts. Day counts are
    ''' not capped by the climate table.
    ''' </summary>
    Public Sub CalcGiorniRaffr(ByVal bImp As Byte)
        Dim Q1, Q2, Q3 As Double
        Dim vG(12) As Double
        If bImp = 1 Then
            vG = mGammaCimp
        Else
            vG = mGammaCfabb
        End If

        ' A January gamma of 0 stops the method; the reciprocals below need non-zero gammas.
        If vG(1) = 0 Then Exit Sub
        For indMese As Integer = 1 To 12
            If indMese = 1 Then
                Q1 = 2 / (1 / vG(12) + 1 / vG(indMese))
            Else
                Q1 = 2 / (1 / vG(indMese - 1) + 1 / vG(indMese))
            End If
            If indMese = 12 Then
                Q2 = 2 / (1 / vG(indMese) + 1 / vG(1))
            Else
                Q2 = 2 / (1 / vG(indMese) + 1 / vG(indMese + 1))
            End If
            If Q1 < Q2 Then
                Dim scambio As Double = Q1
                Q1 = Q2
                Q2 = scambio
            End If


            If 1 / Q2 <= 1 / mGammaClim Then
                Q3 = 1
            ElseIf 1 / Q1 >= 1 / mGammaClim Then
                Q3 = 0
            ElseIf vG(indMese) < mGammaClim Then
                Q3 = 0.5 * (1 / mGammaClim - 1 / Q1) / (1 / vG(indMese) - 1 / Q1)
            Else
                Q3 = 0.5 + 0.5 * (1 / mGammaClim - 1 / vG(indMese)) / (1 / Q2 - 1 / vG(indMese))
            End If
            If bImp = 1 Then
                mRaffrImp(indMese) = Q3 * ZenvozoUtil.GiorniMese(indMese)
            Else
                mRaffrFabb(indMese) = Q3 * ZenvozoUtil.GiorniMese(indMese)
            End If

        Next


        ' Cooling is treated as one run inside the year. The total adds every month. The start is
        ' the first month with days, with start day = length - count + 1, and the end is the last
        ' such month, recorded only when it is before December. A season that starts and ends in
        ' the same month is centred: 11 days in a 31-day July run from day 10 to day 20.
        If bImp = 1 Then

            CalcGiorniVent()

            mRaffrGiornoIniImp = 0
            mRaffrMeseIniImp = 0
            mRaffrGiornoFinImp = 0
            mRaffrMeseFinImp = 0
            mDraffrImp = 0

            For indMese As Integer = 1 To 12
                mDraffrImp += mRaffrImp(indMese)
            Next
            For indMese As Integer = 1 To 12
                If mRaffrImp(indMese) > 0 Then
                    mRaffrMeseIniImp = indMese
                    mRaffrGiornoIniImp = ZenvozoUtil.GiorniMese(indMese) - mRaffrImp(indMese) + 1
                    Exit For
                End If
            Next
            ' When no month has cooling days, every bound stays at 0.
            If mRaffrMeseIniImp > 0 Then

                For indMese As Integer = 12 To 1 Step -1
                    If mRaffrImp(indMese) > 0 Then
                        If indMese < 12 Then
                            mRaffrMeseFinImp = indMese
                            mRaffrGiornoFinImp = mRaffrImp(indMese)
                        End If
                        Exit For
                    End If
                Next
                If mRaffrMeseIniImp = mRaffrMeseFinImp Then
                    mRaffrGiornoIniImp = (ZenvozoUtil.GiorniMese(mRaffrMeseIniImp) - mRaffrImp(mRaffrMeseIniImp)) / 2
                    mRaffrGiornoFinImp = mRaffrGiornoIniImp + mRaffrImp(mRaffrMeseIniImp) - 1
                End If

            End If
        Else
            mRaffrGiornoIniFabb = 0
            mRaffrMeseIniFabb = 0
            mRaffrGiornoFinFabb = 0
            mRaffrMeseFinFabb = 0
            mDraffrFabb = 0

            For indMese As Integer = 1 To 12
                mDraffrFabb += mRaffrFabb(indMese)
            Next
            For indMese As Integer = 1 To 12
                If mRaffrFabb(indMese) > 0 Then
                    mRaffrMeseIniFabb = indMese
                    mRaffrGiornoIniFabb = ZenvozoUtil.GiorniMese(indMese) - mRaffrFabb(indMese) + 1
                    Exit For
                End If
            Next
            If mRaffrMeseIniFabb > 0 Then

                For indMese As Integer = 12 To 1 Step -1
                    If mRaffrFabb(indMese) > 0 Then
                        If indMese < 12 Then
                            mRaffrMeseFinFabb = indMese
                            mRaffrGiornoFinFabb = mRaffrFabb(indMese)
                        End If
                        Exit For
                    End If
                Next
                If mRaffrMeseIniFabb = mRaffrMeseFinFabb Then
                    mRaffrGiornoIniFabb = (ZenvozoUtil.GiorniMese(mRaffrMeseIniFabb) - mRaffrFabb(mRaffrMeseIniFabb)) / 2
                    mRaffrGiornoFinFabb = mRaffrGiornoIniFabb + mRaffrFabb(mRaffrMeseIniFabb) - 1
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Transmission term HT × (Ti - Te) × 0.024 × days; for example, 100 × 15 × 0.024 × 30 = 1080.
    ''' </summary>
    Public Function CalcQT(ByVal Ti As Double, ByVal Te As Double, ByVal nGiorni As Integer) As Double
        Return mHT * (Ti - Te) * 0.024 * nGiorni
    End Function
    ''' <summary>
    ''' Same form using capAriaJ times the airflow: vent.QveRif when bRif is 1, otherwise the
    ''' month's vent.Qve.
    ''' </summary>
    Public Function CalcQve(ByVal indMese As Integer, ByVal Ti As Double, ByVal Te As Double,
        ByVal nGiorni As Integer, ByVal bRif As Byte) As Double
        If bRif = 1 Then
            Return capAriaJ * vent.QveRif * (Ti - Te) * 0.024 * nGiorni
        Else
            Return capAriaJ * vent.Qve(indMese) * (Ti - Te) * 0.024 * nGiorni
        End If
    End Function
    ''' <summary>
    ''' Clears one side of the heating balance before a run. bImp 1 clears only the effective
    ''' ventilation and the system season bounds. bImp 0 clears the need components, the need season
    ''' bounds and the monthly day counts. Monthly needs are not cleared; CalcQHnd overwrites each
    ''' month it is called for.
    ''' </summary>
    Public Sub InitRisc(ByVal bImp As Byte) 'bimp: 0= fabbisogno; 1= impianti
        Dim i As Integer
        If bImp = 1 Then
            For i = 1 To 12
                mQHveEff(i) = 0
            Next
            mRiscGiornoIniImp = 0
            mRiscMeseIniImp = 0
            mRiscGiornoFinImp = 0
            mRiscMeseFinImp = 0
            mDriscImp = 0
        Else
            For i = 1 To 12
                mQHtr(i) = 0
                mQHex(i) = 0
                mQHveRif(i) = 0
                mQHint(i) = 0
                mQHsolW(i) = 0
                mQHsolOp(i) = 0
            Next
            mRiscGiornoIniFabb = 0
            mRiscMeseIniFabb = 0
            mRiscGiornoFinFabb = 0
            mRiscMeseFinFabb = 0
            mDriscFabb = 0
            For i = 1 To 12
                mRiscFabb(i) = 0
            Next
        End If
    End Sub
    ''' <summary>
    ''' Monthly heating need QT + Qex - QSop + QV - eta × (QSw + QI), floored at 0. bImp 1 uses
    ''' mEtaHimp and records only QV; bImp 0 records every component for the totals. For example,
    ''' 1000 + 100 - 50 + 300 - 0.9 × (400 + 200) = 810. Eta must have been set for Index by
    ''' CalcGamma first.
    ''' </summary>
    Public Sub CalcQHnd(ByVal Index As Integer, ByVal QT As Double, ByVal Qex As Double, ByVal QV As Double,
        ByVal QI As Double, ByVal QSw As Double, ByVal QSop As Double, ByVal bimp As Byte)
        If bimp = 1 Then
            mQHveEff(Index) = QV
            mQHndImp(Index) = QT + Qex - QSop + QV - mEtaHimp(Index) * (QSw + QI)
            If mQHndImp(Index) < 0 Then
                mQHndImp(Index) = 0
            End If
        Else
            mQHtr(Index) = QT
            mQHex(Index) = Qex
            mQHveRif(Index) = QV
            mQHint(Index) = QI
            mQHsolW(Index) = QSw
            mQHsolOp(Index) = QSop
            mQHndFabb(Index) = mQHtr(Index) + mQHex(Index) - mQHsolOp(Index) + mQHveRif(Index) -
                mEtaHfabb(Index) * (mQHsolW(Index) + mQHint(Index))
            If mQHndFabb(Index) < 0 Then
                mQHndFabb(Index) = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Monthly cooling need QSw + QI - eta × (QT + Qex - QSop + QV), floored at 0, with the same
    ''' bImp split. For example, 600 + 300 - 0.5 × (800 + 0 - 100 + 200) = 450.
    ''' </summary>
    Public Sub CalcQCnd(ByVal Index As Integer, ByVal QT As Double, ByVal Qex As Double, ByVal QV As Double,
        ByVal QI As Double, ByVal QSw As Double, ByVal QSop As Double, ByVal bImp As Byte)
        If bImp = 1 Then
            mQCveEff(Index) = QV
            mQCndImp(Index) = QSw + QI - mEtaCimp(Index) * (QT + Qex - QSop + mQCveEff(Index))
            If mQCndImp(Index) < 0 Then
                mQCndImp(Index) = 0
            End If
        Else

            mQCtr(Index) = QT
            mQCex(Index) = Qex
            mQCveRif(Index) = QV
            mQCint(Index) = QI
            mQCsolW(Index) = QSw
            mQCsolOp(Index) = QSop
            mQCndFabb(Index) = mQCsolW(Index) + mQCint(Index) - mEtaCfabb(Index) * (mQCtr(Index) + mQCex(Index) - mQCsolOp(Index) + mQCveRif(Index))

            If mQCndFabb(Index) < 0 Then
                mQCndFabb(Index) = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Re-sums every heating monthly array into its total over months 1 to 12, then refreshes both
    ''' specific fluxes through CalcPhiVol.
    ''' </summary>
    Public Sub CalcQHndTot()
        mQHintTot = 0
        mQHsolWtot = 0
        mQHsolOpTot = 0
        mQHtrTot = 0
        mQHexTot = 0
        mQHveRifTot = 0
        mQHveEffTot = 0
        mQHndFabbTot = 0
        mQHndImpTot = 0
        For i As Integer = 1 To 12
            mQHintTot += mQHint(i)
            mQHsolWtot += mQHsolW(i)
            mQHsolOpTot += mQHsolOp(i)
            mQHtrTot += mQHtr(i)
            mQHexTot += mQHex(i)
            mQHveRifTot += mQHveRif(i)
            mQHveEffTot += mQHveEff(i)
            mQHndFabbTot += mQHndFabb(i)
            mQHndImpTot += mQHndImp(i)
        Next
        CalcPhiVol()
    End Sub
    ''' <summary>
    ''' Cooling counterpart of InitRisc, with the same split between bImp 1 and bImp 0.
    ''' </summary>
    Public Sub InitRaffr(ByVal bImp As Byte)
        Dim i As Integer
        If bImp = 1 Then
            For i = 1 To 12
                mQCveEff(i) = 0
            Next
            mRaffrGiornoIniImp = 0
            mRaffrMeseIniImp = 0
            mRaffrGiornoFinImp = 0
            mRaffrMeseFinImp = 0
            mDraffrImp = 0
        Else
            For i = 1 To 12
                mQCtr(i) = 0
                mQCex(i) = 0
                mQCveRif(i) = 0
                mQCint(i) = 0
                mQCsolW(i) = 0
                mQCsolOp(i) = 0
            Next
            mRaffrGiornoIniFabb = 0
            mRaffrMeseIniFabb = 0
            mRaffrGiornoFinFabb = 0
            mRaffrMeseFinFabb = 0
            mDraffrFabb = 0
            For i = 1 To 12
                mRaffrFabb(i) = 0
            Next
        End If
    End Sub
    ''' <summary>
    ''' Cooling counterpart of CalcQHndTot; CalcPhiVol again refreshes both the heating and the
    ''' cooling flux.
    ''' </summary>
    Public Sub CalcQCndTot()
        mQCintTot = 0
        mQCsolWtot = 0
        mQCsolOpTot = 0
        mQCtrTot = 0
        mQCexTot = 0
        mQCveRifTot = 0
        mQCveEffTot = 0
        mQCndImpTot = 0
        mQCndFabbtot = 0
        For i As Integer = 1 To 12
            mQCintTot += mQCint(i)
            mQCsolWtot += mQCsolW(i)
            mQCsolOpTot += mQCsolOp(i)
            mQCtrTot += mQCtr(i)
            mQCexTot += mQCex(i)
            mQCveRifTot += mQCveRif(i)
            mQCveEffTot += mQCveEff(i)
            mQCndImpTot += mQCndImp(i)
            mQCndFabbtot += mQCndFabb(i)
        Next
        CalcPhiVol()
    End Sub
    ''' <summary>
    ''' Total surface for the zone. It adds struttEst, each internal structure, and the ground part.
    ''' Under the ground simplification the ground part is struttTerr plus struttVesp; otherwise,
    ''' for each ClsTerra, it is the PavSosp area when Bvesp is 1, or the floor area plus Z × P.
    ''' SupV takes only struttEst's SupV.
    ''' </summary>
    Public Sub CalcSup()
        mSup = struttEst.Sup
        mSupV = struttEst.SupV
        For i As Integer = 0 To struttInt.Count - 1
            mSup += struttInt(i).Sup
        Next
        If mSemplTerr = 1 Then
            mSup += struttTerr.Sup + struttVesp.Sup
        Else
            For Each ct As ClsTerra In controterra
                If ct.Bvesp = 1 Then
                    mSup += ct.PavSosp.Area
                Else
                    mSup += ct.Pavimento.Area + ct.Z * ct.P
                End If

            Next
        End If
    End Sub
    ''' <summary>
    ''' Computes tau = C / (3.6 × (HT + HV)), or 0 with no losses, then alphaH = 1 + tau / 15 and
    ''' alphaC = 8.1 + tau / 17. When AreaN is positive, alphaC is reduced by 13 × struttEst's Aw /
    ''' AreaN and floored at 0. The limits follow as gammaHlim = (alphaH + 1) / alphaH and gammaClim
    ''' = alphaC / (alphaC + 1). For example, C 10800, HT 70, HV 30, Aw 20 and AreaN 100 give tau
    ''' 30, alphaH 3, alphaC ≈ 7.26, and limits ≈ 1.333 and 0.879.
    ''' </summary>
    Public Sub CalcAlpha()
        If mHV + mHT > 0 Then
            mTau = mC / (3.6 * (mHT + mHV))
        Else
            mTau = 0
        End If

        mAlphaH = 1 + mTau / tauH_0
        mAlphaC = alphaC_0 + mTau / tauC_0
        If mAreaN > 0 Then
            mAlphaC -= (13 * struttEst.Aw / mAreaN)
            If mAlphaC < 0 Then
                mAlphaC = 0
            End If
        End If
        mGammaHlim = (mAlphaH + 1) / mAlphaH
        mGammaClim = mAlphaC / (mAlphaC + 1)

    End Sub
    Public ReadOnly Property GammaHlim() As Double
        Get
            Return mGammaHlim
        End Get
    End Property
    Public ReadOnly Property GammaClim() As Double
        Get
            Return mGammaClim
        End Get
    End Property
    Public ReadOnly Property Tau() As Double
        Get
            Return mTau
        End Get
    End Property
    Public ReadOnly Property AlphaH() As Double
        Get
            Return mAlphaH
        End Get
    End Property
    Public ReadOnly Property AlphaC() As Double
        Get
            Return mAlphaC
        End Get
    End Property
    ''' <summary>
    ''' Internal gains. For residential use the value is 450 per unit above a unit area of 120;
    ''' otherwise it is, per unit, 7.987 A - 0.0353 A², so A = 100 gives 445.7. It is then scaled by
    ''' AreaN / AreaTot when the net area is smaller, so 80/100 gives 356.56. For other uses it is
    ''' AreaN × mAppMedio, for example 200 × 6 = 1200.
    ''' </summary>
    Private Sub CalcPhiInt()
        If mDestUso = 1 Then 'residenziale
            If mAreaTot > 120 Then
                mPhiInt = 450 * mNrApp
            Else
                'secondo la 5d.m.febbraio 2016
                mPhiInt = mNrApp * (7.987 * mAreaTot - 0.0353 * mAreaTot ^ 2)
            End If
            If mAreaN < mAreaTot Then
                mPhiInt = mPhiInt * mAreaN / mAreaTot
            End If
        Else
            mPhiInt = mAreaN * mAppMedio
        End If
    End Sub
    ''' <summary>
    ''' HV follows vent's reference airflow. CalcAlpha then re-derives tau and the gamma limits, and
    ''' vent.CalcQhum is called.
    ''' </summary>
    Public Sub CalcHV()
        '=1200*Qve_rif
        mHV = capAriaJ * vent.QveRif
        CalcAlpha()
        vent.CalcQhum()
    End Sub
    ''' <summary>
    ''' With mBcalcAn at 1, the net area comes from the gross area and the wall thickness as AreaL ×
    ''' (0.9761 - 0.3055 × SpessM); for example, 100 and 0.3 give about 88.45. The AreaN cascade
    ''' then follows, except for mAreaTot, and fabbAcs gets the area only for uses up to 4.
    ''' CalcAltVolN runs in every case.
    ''' </summary>
    Private Sub CalcAreaN()
        If mBcalcAn = 1 Then
            mAreaN = mAreaL * (0.9761 - 0.3055 * mSpessM)
            CalcPhiInt()
            vent.Area = mAreaN
            CalcHV()
            illum.Area = mAreaN
            If mDestUso <= 3 Or mDestUso = 4 Then
                If mNrApp = 0 Then
                    mNrApp = 1
                End If

                fabbAcs.Area = mAreaN

            End If
        End If
        CalcAltVolN()
    End Sub
    ''' <summary>
    ''' Keeps volume, area and height consistent in one direction. With BcalcVn at 1 it sets VolN =
    ''' AreaN × Alt, for example 88 × 2.7 = 237.6, and refreshes vent and HV, but only when Alt is
    ''' positive. With BcalcVn at 0 it sets Alt = VolN / AreaN when both are positive.
    ''' </summary>
    Private Sub CalcAltVolN()
        If mBcalcVn = 1 Then
            If Alt > 0 Then
                mVolN = mAreaN * Alt
                vent.Vol = mVolN
                CalcHV()
            End If
        Else
            If mAreaN > 0 AndAlso mVolN > 0 Then
                Alt = mVolN / mAreaN
            End If

        End If
    End Sub
    ''' <summary>
    ''' Looks up the capacity per unit surface in table C of connLeto by the five IDs. A zero int,
    ''' iso, pav or piani, or iso 2 without parEst, gives 0 without a query. For iso 1, parEst is
    ''' left out of the filter. The first row read is used, so a matching row must exist and
    ''' connLeto must be open.
    ''' </summary>
    Private Sub CalcCsup()
        If mIDint = 0 Or mIDiso = 0 Or mIDpav = 0 Or mIDpiani = 0 Then
            mCsup = 0
            Exit Sub
        End If
        If mIDiso = 2 And mIDparEst = 0 Then
            mCsup = 0
            Exit Sub
        End If
        Dim sSql As String
        If mIDiso = 1 Then
            sSql = "SELECT * FROM C WHERE int = " & mIDint & " AND iso = 1 AND pav = " & mIDpav & " AND piani = " & mIDpiani
        Else
            sSql = "SELECT * FROM C WHERE int = " & mIDint & " AND iso = 2 AND parEst = " & mIDparEst & "  AND pav = " & mIDpav & " AND piani = " & mIDpiani

        End If


        Dim clsC As New OleDbCommand(sSql, connLeto)
        Dim DR As OleDbDataReader
        DR = clsC.ExecuteReader
        DR.Read()
        mCsup = DR("C")
        DR.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the structure tables from the drawn layout. Walls, windows and thermal bridges are
    ''' cleared from every structure list; struttTerr and struttVesp have only walls and bridges
    ''' cleared. Then the floor, the ceiling and each wall of Graf are folded in by StruttToTab, and
    ''' the partitions by DivToTab. Areas and volumes are copied from Graf straight into the fields,
    ''' so none of the setter cascades run: PhiInt, HV and vent are not refreshed by this method.
    ''' </summary>
    Public Sub GrafToTab(ByVal IDzo As Integer)
        struttEst.pareti.Clear()
        struttEst.finestre.Clear()
        struttEst.ponti.Clear()
        For Each sz As ClsStrutt In struttInt
            sz.pareti.Clear()
            sz.finestre.Clear()
            sz.ponti.Clear()
        Next
        For Each sz As ClsStrutt In divInt
            sz.pareti.Clear()
            sz.finestre.Clear()
            sz.ponti.Clear()
        Next
        struttTerr.pareti.Clear()
        struttTerr.ponti.Clear()
        struttVesp.pareti.Clear()
        struttVesp.ponti.Clear()


        StruttToTab(Graf.Pavimento)
        StruttToTab(Graf.Soffitto)
        For i As Integer = 0 To Graf.Muri.Count - 1
            StruttToTab(Graf.Muri(i))
        Next
        DivToTab(IDzo) 'lasciare alla fine
        mAreaL = Graf.AreaL
        mAreaN = Graf.AreaN
        mVolL = Graf.VolL
        mVolN = Graf.VolN
        MessageBox.Show("Operazione completata")

    End Sub
    ''' <summary>
    ''' Collects the partition walls drawn in the plan into divInt(IDzo); IDzo must be a valid
    ''' index, and the constructor provides only entry 0. Each cell with bTrasp 3 is matched by
    ''' description in Prog.edif.ParProg and cloned, and is skipped when no match is found. Walls
    ''' with the same description are merged by adding their areas.
    ''' </summary>
    Private Sub DivToTab(ByVal IDzo As Integer)
        divInt(IDzo).pareti.Clear()
        Dim PP As New ClsPareteLeto(Prog.Clima)

        For indFascia As Integer = 0 To Graf.Pianta.H.Count - 1
            For indCol As Integer = 0 To Graf.Pianta.W.Count - 1
                If Graf.Pianta.Elementi(indFascia)(indCol).bTrasp = 3 Then
                    PP = Nothing
                    For Each pp1 As ClsPareteLeto In Prog.edif.ParProg
                        If pp1.Descr = Graf.Pianta.Elementi(indFascia)(indCol).Descr Then
                            PP = pp1.Clone
                            Exit For
                        End If
                    Next
                    If PP Is Nothing Then Continue For
                    ' When the cell's H is no more than the wall thickness, the area is the
                    ' column's W times Graf.H; when its W is, the area is its H times Graf.H;
                    ' otherwise the clone keeps its own value. For example, a cell H of 0.2 under
                    ' a thickness of 0.3, a column W of 4 and a Graf.H of 2.7 give 10.8.
                    If Graf.Pianta.H(indFascia) <= PP.Spess Then
                        PP.AreeOrient(0) = Graf.Pianta.W(indCol) * Graf.H
                    ElseIf Graf.Pianta.W(indCol) <= PP.Spess Then
                        PP.AreeOrient(0) = Graf.Pianta.H(indFascia) * Graf.H
                    End If

                    ' bTr holds the found index plus one, so 0 means not found; StruttToTab and
                    ' InsPonte use the same convention.
                    Dim bTr As Integer = 0
                    For i As Integer = 0 To divInt(IDzo).pareti.Count - 1
                        If divInt(IDzo).pareti(i).Descr = Graf.Pianta.Elementi(indFascia)(indCol).Descr Then
                            bTr = i + 1
                            Exit For
                        End If
                    Next
                    If bTr = 0 Then
                        divInt(IDzo).pareti.Add(PP)
                    Else
                        divInt(IDzo).pareti(bTr - 1).AreeOrient(0) += PP.AreeOrient(0)
                    End If

                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Folds one drawn surface into the structure chosen by its BambConf. The value 0 selects the
    ''' external structure. The value 1 selects struttInt(IDzoConf - 1) and is skipped when IDzoConf
    ''' is 0. The value 2 selects divInt(IDzoConf), and -1 and -2 select the simplified ground
    ''' structures. Since stru starts as a new ClsStrutt, other BambConf values, or -1 and -2
    ''' without BsemplTerr, collect into that local object and are not kept.
    ''' </summary>
    Private Sub StruttToTab(ByRef sg As ClsStruttGraf)
        Dim stru As New ClsStrutt
        Select Case sg.BambConf
            Case 0
                stru = struttEst
            Case 1
                If sg.IDzoConf = 0 Then Exit Sub
                stru = struttInt(sg.IDzoConf - 1)
            Case 2
                stru = divInt(sg.IDzoConf)
            Case -1
                If BsemplTerr = 1 Then
                    stru = struttTerr
                End If
            Case -2
                If BsemplTerr = 1 Then
                    stru = struttVesp
                End If
        End Select
        If stru Is Nothing Then Exit Sub

        Dim PL As ClsPareteLeto
        Dim fin As ClsFinestra
        For indFascia As Integer = 0 To sg.M - 1
            For indCol As Integer = 0 To sg.N - 1
                ' Only elements with a positive U add walls or windows, while the thermal bridges
                ' below are added for every element. A window counts once per element for the
                ' surface's orientation, and a wall adds the element's H × W to that orientation's
                ' area. Each item is cloned from the project list on first use and matched by
                ' description afterwards; descriptions missing from the project lists are ignored.
                If sg.Elementi(indFascia)(indCol).U > 0 Then
                    If sg.Elementi(indFascia)(indCol).bTrasp = 1 Then

                        Dim bTr As Integer = 0
                        For i As Integer = 0 To Prog.edif.FinProg.Count - 1
                            If Prog.edif.FinProg(i).Descr = sg.Elementi(indFascia)(indCol).Descr Then
                                bTr = i + 1
                                Exit For
                            End If
                        Next
                        Dim bIns As Integer = 0
                        For i As Integer = 0 To stru.finestre.Count - 1
                            If stru.finestre(i).Descr = sg.Elementi(indFascia)(indCol).Descr Then
                                bIns = i + 1
                                Exit For
                            End If
                        Next
                        If bTr > 0 Then
                            If bIns = 0 Then
                                fin = Prog.edif.FinProg(bTr - 1).Clone
                                stru.finestre.Add(fin)
                            Else
                                fin = stru.finestre(bIns - 1)
                            End If
                            fin.Nr(sg.Orient) += 1
                        End If
                    Else
                        Dim bTr As Integer = 0
                        For i As Integer = 0 To Prog.edif.ParProg.Count - 1
                            If Prog.edif.ParProg(i).Descr = sg.Elementi(indFascia)(indCol).Descr Then
                                bTr = i + 1
                                Exit For
                            End If
                        Next
                        Dim bIns As Integer = 0
                        For i As Integer = 0 To stru.pareti.Count - 1
                            If stru.pareti(i).Descr = sg.Elementi(indFascia)(indCol).Descr Then
                                bIns = i + 1
                                Exit For
                            End If
                        Next
                        If bTr > 0 Then
                            If bIns = 0 Then
                                PL = Prog.edif.ParProg(bTr - 1).Clone
                                stru.pareti.Add(PL)
                            Else
                                PL = stru.pareti(bIns - 1)
                            End If
                            PL.AreeOrient(sg.Orient) += sg.H(indFascia) * sg.W(indCol)
                        End If
                    End If
                End If
                If sg.Elementi(indFascia)(indCol).ponteH.Psi <> 0 Then
                    InsPonte(sg.Elementi(indFascia)(indCol).ponteH, stru, sg.Orient, sg.W(indCol))
                End If
                If sg.Elementi(indFascia)(indCol).ponteV.Psi <> 0 Then
                    InsPonte(sg.Elementi(indFascia)(indCol).ponteV, stru, sg.Orient, sg.H(indFascia))
                End If
                ' On the last row and the last column, the far-edge bridges ponteH1 and ponteV1
                ' are added as well, in addition to each element's ponteH and ponteV.
                If indFascia = sg.M - 1 Then
                    If sg.Elementi(indFascia)(indCol).ponteH1.Psi <> 0 Then
                        InsPonte(sg.Elementi(indFascia)(indCol).ponteH1, stru, sg.Orient, sg.W(indCol))
                    End If
                End If
                If indCol = sg.N - 1 Then
                    If sg.Elementi(indFascia)(indCol).ponteV1.Psi <> 0 Then
                        InsPonte(sg.Elementi(indFascia)(indCol).ponteV1, stru, sg.Orient, sg.H(indFascia))
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Adds a length of thermal bridge to stru, with the bridge type taken from Prog.edif.PonProg
    ''' by description. An existing entry is reused only when both the description and its Perc for
    ''' this orientation match; otherwise a clone carrying that Perc is added. Lengths accumulate
    ''' per orientation, so segments of 3.0 and 2.5 give 5.5. Unknown descriptions are ignored.
    ''' </summary>
    Private Sub InsPonte(ByRef ponte As ClsGiunto, ByRef stru As ClsStrutt, ByVal orient As Integer, ByVal lungh As Double)
        Dim bTr As Integer = 0
        For i As Integer = 0 To Prog.edif.PonProg.Count - 1
            If Prog.edif.PonProg(i).Descr = ponte.Descr Then
                bTr = i + 1
                Exit For
            End If
        Next
        Dim bIns As Integer = 0
        For i As Integer = 0 To stru.ponti.Count - 1
            If stru.ponti(i).Descr = ponte.Descr And stru.ponti(i).Perc(orient) = ponte.Perc(orient) Then
                bIns = i + 1
                Exit For
            End If
        Next
        If bTr > 0 Then
            Dim G As ClsGiunto
            If bIns = 0 Then
                G = Prog.edif.PonProg(bTr - 1).Clone
                G.Perc(orient) = ponte.Perc(orient)
                stru.ponti.Add(G)
            Else
                G = stru.ponti(bIns - 1)
            End If
            G.Lungh(orient) += lungh
        End If

    End Sub
    ''' <summary>
    ''' Reference results indexed by bAnno, from 0 to 2, and by month.
    ''' </summary>
    Public ReadOnly Property QCndImpRif(ByVal bAnno As Byte, ByVal Index As Integer) As Double
        Get
            Return mQCndImpRif(bAnno, Index)
        End Get
    End Property
    Public ReadOnly Property QHndFabbRif(ByVal bAnno As Byte, ByVal Index As Integer) As Double
        Get
            Return mQHndFabbRif(bAnno, Index)
        End Get
    End Property
    Public ReadOnly Property QCndFabbRif(ByVal bAnno As Byte, ByVal Index As Integer) As Double
        Get
            Return mQCndFabbRif(bAnno, Index)
        End Get
    End Property

    ''' <summary>
    ''' Like HT, this triggers CalcAlphaRif, which also reads mC, mHV, mAreaN and struttEst, so
    ''' those should be current first.
    ''' </summary>
    Public Property HTrif() As Double ' Coefficiente di perdita
        Get
            Return mHTrif
        End Get
        Set(ByVal value As Double)
            mHTrif = value
            CalcAlphaRif()
        End Set
    End Property
    Public ReadOnly Property QHndImpTotRif(ByVal bAnno As Byte) As Double
        Get
            Return mQHndImpTotRif(bAnno)
        End Get
    End Property
    Public ReadOnly Property QCndImpTotRif(ByVal bAnno As Byte) As Double
        Get
            Return mQCndImpTotRif(bAnno)
        End Get
    End Property
    Public ReadOnly Property QHndImpRif(ByVal bAnno As Byte, ByVal Index As Integer) As Double
        Get
            Return mQHndImpRif(bAnno, Index)
        End Get
    End Property
    ''' <summary>
    ''' Same formulas as CalcAlpha, using mHTrif. Tau is a local variable here and is not stored, so
    ''' the Tau property always reports the main calculation's value.
    ''' </summary>
    Private Sub CalcAlphaRif()
        Dim Tau As Double
        If mHV + mHTrif > 0 Then
            Tau = mC / (3.6 * (mHTrif + mHV))
        Else
            Tau = 0
        End If

        mAlphaHrif = 1 + Tau / tauH_0
        mAlphaCrif = alphaC_0 + Tau / tauC_0
        If mAreaN > 0 Then
            mAlphaCrif -= (13 * struttEst.Aw / mAreaN)
            If mAlphaCrif < 0 Then
                mAlphaCrif = 0
            End If
        End If
        mGammaHlimRif = (mAlphaHrif + 1) / mAlphaHrif
        mGammaClimRif = mAlphaCrif / (mAlphaCrif + 1)

    End Sub

    ''' <summary>
    ''' bImp 1 clears only the riscImpRif row for bAnno, together with the system bounds. bImp 0
    ''' also clears mQHveEffRif along with the need components and riscRif.
    ''' </summary>
    Public Sub InitRiscRif(ByVal bImp As Byte, ByVal bAnno As Byte)
        Dim i As Integer
        If bImp = 1 Then
            For i = 1 To 12
                mQHveEffRif(i) = 0
            Next
            mRiscGiornoIniImpRif = 0
            riscMeseIniImpRif = 0
            mRiscGiornoFinImpRif = 0
            riscMeseFinImpRif = 0
            mDriscImpRif = 0
            For i = 1 To 12
                riscImpRif(bAnno, i) = 0
            Next
        Else
            For i = 1 To 12
                mQHtrRif(i) = 0
                mQHexRif(i) = 0
                mQHveEffRif(i) = 0
                mQHveRifRif(i) = 0
                mQHintRif(i) = 0
                mQHsolWrif(i) = 0
                mQHsolOpRif(i) = 0
            Next
            mRiscGiornoIniFabbRif = 0
            riscMeseIniFabbRif = 0
            mRiscGiornoFinFabbRif = 0
            riscMeseFinFabbRif = 0
            mDriscFabbRif = 0
            For i = 1 To 12
                riscRif(i) = 0
            Next
        End If
    End Sub
    ''' <summary>
    ''' CalcQT using mHTrif in place of mHT.
    ''' </summary>
    Public Function CalcQTrif(ByVal Ti As Double, ByVal Te As Double, ByVal nGiorni As Integer) As Double
        Return mHTrif * (Ti - Te) * 0.024 * nGiorni
    End Function
    ''' <summary>
    ''' Same as CalcGamma on the Rif arrays; eta uses the alphas set by CalcAlphaRif.
    ''' </summary>
    Public Sub CalcGammaRif(ByVal QT As Double, ByVal QV As Double, ByVal QS As Double, ByVal QI As Double,
        ByVal indMese As Integer, ByVal bRaffr As Byte, ByVal bImp As Byte)
        Dim Gamma As Double
        If QT + QV = 0 Then
            Gamma = 1
        Else
            Gamma = (QI + QS) / (QT + QV)
        End If
        If bRaffr = 1 Then
            If bImp = 0 Then
                mGammaCfabbRif(indMese) = Gamma

            Else
                mGammaCimpRif(indMese) = Gamma
            End If
            CalcEtaCrif(indMese, bImp)
        Else
            If bImp = 0 Then
                mGammaHfabbRif(indMese) = Gamma
            Else
                mGammaHimpRif(indMese) = Gamma
            End If
            CalcEtaHrif(indMese, bImp)
        End If
    End Sub
    Private Sub CalcEtaHrif(ByVal Index As Integer, ByVal bImp As Byte)
        If bImp = 1 Then
            If mGammaHimpRif(Index) = 1 Then
                mEtaHimpRif(Index) = mAlphaHrif / (1 + mAlphaHrif)
            ElseIf mGammaHimpRif(Index) > 0 Then
                mEtaHimpRif(Index) = (1 - Math.Exp(mAlphaHrif * Math.Log(mGammaHimpRif(Index)))) /
                    (1 - Math.Exp((mAlphaHrif + 1) * Math.Log(mGammaHimpRif(Index))))
            Else
                mEtaHimpRif(Index) = 1
            End If
        Else
            If mGammaHfabbRif(Index) = 1 Then
                mEtaHfabbRif(Index) = mAlphaHrif / (1 + mAlphaHrif)
            ElseIf mGammaHfabbRif(Index) > 0 Then
                mEtaHfabbRif(Index) = (1 - Math.Exp(mAlphaHrif * Math.Log(mGammaHfabbRif(Index)))) /
                    (1 - Math.Exp((mAlphaHrif + 1) * Math.Log(mGammaHfabbRif(Index))))
            Else
                mEtaHfabbRif(Index) = 1
            End If
        End If
    End Sub
    Private Sub CalcEtaCrif(ByVal Index As Integer, ByVal bImp As Byte)
        If bImp = 1 Then
            If mGammaCimpRif(Index) = 1 Then
                mEtaCimpRif(Index) = mAlphaCrif / (1 + mAlphaCrif)

            ElseIf mGammaCimpRif(Index) > 0 Then
                mEtaCimpRif(Index) = (1 - Math.Exp(-mAlphaCrif * Math.Log(mGammaCimpRif(Index)))) /
                (1 - Math.Exp(-(mAlphaCrif + 1) * Math.Log(mGammaCimpRif(Index))))

            Else
                mEtaCimpRif(Index) = 1
            End If
        Else
            If mGammaCfabbRif(Index) = 1 Then
                mEtaCfabbRif(Index) = mAlphaCrif / (1 + mAlphaCrif)
            ElseIf mGammaCfabbRif(Index) > 0 Then
                mEtaCfabbRif(Index) = (1 - Math.Exp(-mAlphaCrif * Math.Log(mGammaCfabbRif(Index)))) /
                (1 - Math.Exp(-(mAlphaCrif + 1) * Math.Log(mGammaCfabbRif(Index))))

            Else
                mEtaCfabbRif(Index) = 1
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reference counterpart of CalcGiorniRisc: system days go into the bAnno row of riscImpRif,
    ''' and need days into riscRif. Unlike CalcGiorniRisc, the boundary tests are strict, so a mean
    ''' exactly equal to mGammaHlimRif goes to the interpolation branches. A January gamma of 0
    ''' again leaves everything unchanged.
    ''' </summary>
    Public Sub CalcGiorniRiscRif(ByVal bImp As Byte, ByVal bAnno As Byte)
        Dim Q1, Q2, Q3 As Double
        Dim vG(12) As Double
        If bImp = 1 Then
            vG = mGammaHimpRif
        Else
            vG = mGammaHfabbRif
        End If
        If vG(1) <> 0 Then

            For indMese As Integer = 1 To 12
                If indMese = 1 Then
                    Q1 = (vG(12) + vG(indMese)) / 2
                Else
                    Q1 = (vG(indMese - 1) + vG(indMese)) / 2
                End If
                If indMese = 12 Then
                    Q2 = (vG(indMese) + vG(1)) / 2
                Else
                    Q2 = (vG(indMese) + vG(indMese + 1)) / 2
                End If
                If Q1 > Q2 Then
                    Dim scambio As Double = Q1
                    Q1 = Q2
                    Q2 = scambio
                End If
                If Q2 < mGammaHlimRif Then
                    Q3 = 1
                ElseIf Q1 > mGammaHlimRif Then
                    Q3 = 0
                ElseIf vG(indMese) > mGammaHlimRif Then
                    Q3 = 0.5 * (mGammaHlimRif - Q1) / (vG(indMese) - Q1)
                Else
                    Q3 = 0.5 + 0.5 * (mGammaHlimRif - vG(indMese)) / (Q2 - vG(indMese))
                End If

                If bImp = 1 Then
                    riscImpRif(bAnno, indMese) = Q3 * ZenvozoUtil.GiorniMese(indMese)
                    If riscImpRif(bAnno, indMese) > Prog.Clima.Risc(indMese) Then
                        riscImpRif(bAnno, indMese) = Prog.Clima.Risc(indMese)
                    End If
                Else
                    riscRif(indMese) = Q3 * ZenvozoUtil.GiorniMese(indMese)
                    If riscRif(indMese) > Prog.Clima.Risc(indMese) Then
                        riscRif(indMese) = Prog.Clima.Risc(indMese)
                    End If
                End If
            Next

            If bImp = 1 Then
                CalcGiorniVent()

                mRiscGiornoIniImpRif = 0
                riscMeseIniImpRif = 0
                mRiscGiornoFinImpRif = 0
                riscMeseFinImpRif = 0
                mDriscImpRif = 0
                For indMese As Integer = 1 To 12
                    mDriscImpRif += riscImpRif(bAnno, indMese)
                    If riscImpRif(bAnno, indMese) = 0 Then
                        If indMese > 1 Then
                            riscMeseFinImpRif = indMese - 1
                            mRiscGiornoFinImpRif = riscImpRif(bAnno, indMese - 1)
                        End If
                        Exit For
                    End If
                Next
                If riscMeseFinImpRif > 0 Then
                    For indMese As Integer = 12 To 1 Step -1
                        mDriscImpRif += riscImpRif(bAnno, indMese)
                        If riscImpRif(bAnno, indMese) = 0 Then
                            If indMese < 12 Then
                                riscMeseIniImpRif = indMese + 1
                                mRiscGiornoIniImpRif = ZenvozoUtil.GiorniMese(indMese + 1) - riscImpRif(bAnno, indMese + 1) + 1
                            End If
                            Exit For
                        End If
                    Next
                End If

            Else
                mRiscGiornoIniFabbRif = 0
                riscMeseIniFabbRif = 0
                mRiscGiornoFinFabbRif = 0
                riscMeseFinFabbRif = 0
                mDriscFabbRif = 0
                For indMese As Integer = 1 To 12
                    mDriscFabbRif += riscRif(indMese)
                    If riscRif(indMese) = 0 Then
                        If indMese > 1 Then
                            riscMeseFinFabbRif = indMese - 1
                            mRiscGiornoFinFabbRif = riscRif(indMese - 1)
                        End If
                        Exit For
                    End If
                Next
                If riscMeseFinFabbRif > 0 Then
                    For indMese As Integer = 12 To 1 Step -1
                        mDriscFabbRif += riscRif(indMese)
                        If riscRif(indMese) = 0 Then
                            If indMese < 12 Then
                                riscMeseIniFabbRif = indMese + 1
                                mRiscGiornoIniFabbRif = ZenvozoUtil.GiorniMese(indMese + 1) - riscRif(indMese + 1) + 1
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Reference counterpart of CalcGiorniRaffr. raffrImpRif and raffrRif have no bAnno dimension,
    ''' so a later call overwrites an earlier one.
    ''' </summary>
    Public Sub CalcGiorniRaffrRif(ByVal bImp As Byte)
        Dim Q1, Q2, Q3 As Double
        Dim vG(12) As Double
        If bImp = 1 Then
            vG = mGammaCimpRif
        Else
            vG = mGammaCfabbRif
        End If

        If vG(1) <> 0 Then

            For indMese As Integer = 1 To 12
                If indMese = 1 Then
                    Q1 = 2 / (1 / vG(12) + 1 / vG(indMese))
                Else
                    Q1 = 2 / (1 / vG(indMese - 1) + 1 / vG(indMese))
                End If
                If indMese = 12 Then
                    Q2 = 2 / (1 / vG(indMese) + 1 / vG(1))
                Else
                    Q2 = 2 / (1 / vG(indMese) + 1 / vG(indMese + 1))
                End If
                If Q1 < Q2 Then
                    Dim scambio As Double = Q1
                    Q1 = Q2
                    Q2 = scambio
                End If
                If 1 / Q2 <= 1 / mGammaClimRif Then
                    Q3 = 1
                ElseIf 1 / Q1 >= 1 / mGammaClimRif Then
                    Q3 = 0
                ElseIf vG(indMese) < mGammaClimRif Then
                    Q3 = 0.5 * (1 / mGammaClimRif - 1 / Q1) / (1 / vG(indMese) - 1 / Q1)
                Else
                    Q3 = 0.5 + 0.5 * (1 / mGammaClimRif - 1 / vG(indMese)) /
                        (1 / Q2 - 1 / vG(indMese))
                End If
                ' Months with no cooling share are not written. The array must be zeroed
                ' beforehand, which InitRaffrRif does for both arrays, or an earlier count
                ' would remain.
                If Q3 > 0 Then
                    If bImp = 1 Then
                        raffrImpRif(indMese) = Q3 * ZenvozoUtil.GiorniMese(indMese)
                    Else
                        raffrRif(indMese) = Q3 * ZenvozoUtil.GiorniMese(indMese)
                    End If

                End If
            Next
            If bImp = 1 Then

                CalcGiorniVent()

                mRaffrGiornoIniImpRif = 0
                raffrMeseIniImpRif = 0
                mRaffrGiornoFinImpRif = 0
                raffrMeseFinImpRif = 0
                mDraffrImpRif = 0

                For indMese As Integer = 1 To 12
                    mDraffrImpRif += raffrImpRif(indMese)
                Next
                For indMese As Integer = 1 To 12
                    If raffrImpRif(indMese) > 0 Then
                        raffrMeseIniImpRif = indMese
                        mRaffrGiornoIniImpRif = ZenvozoUtil.GiorniMese(indMese) - raffrImpRif(indMese) + 1
                        Exit For
                    End If
                Next
                If raffrMeseIniImpRif > 0 Then

                    For indMese As Integer = 12 To 1 Step -1
                        If raffrImpRif(indMese) > 0 Then
                            If indMese < 12 Then
                                raffrMeseFinImpRif = indMese
                                mRaffrGiornoFinImpRif = raffrImpRif(indMese)
                            End If
                            Exit For
                        End If
                    Next
                    ' A single-month season is centred, as in CalcGiorniRaffr.
                    If raffrMeseIniImpRif = raffrMeseFinImpRif Then
                        mRaffrGiornoIniImpRif = (ZenvozoUtil.GiorniMese(raffrMeseIniImpRif) - raffrImpRif(raffrMeseIniImpRif)) / 2
                        mRaffrGiornoFinImpRif = mRaffrGiornoIniImpRif + raffrImpRif(raffrMeseIniImpRif) - 1
                    End If

                End If
            Else
                mRaffrGiornoIniFabbRif = 0
                raffrMeseIniFabbRif = 0
                mRaffrGiornoFinFabbRif = 0
                raffrMeseFinFabbRif = 0
                mDraffrFabbRif = 0

                For indMese As Integer = 1 To 12
                    mDraffrFabbRif += raffrRif(indMese)
                Next
                For indMese As Integer = 1 To 12
                    If raffrRif(indMese) > 0 Then
                        raffrMeseIniFabbRif = indMese
                        mRaffrGiornoIniFabbRif = ZenvozoUtil.GiorniMese(indMese) - raffrRif(indMese) + 1
                        Exit For
                    End If
                Next
                If raffrMeseIniFabbRif > 0 Then

                    For indMese As Integer = 12 To 1 Step -1
                        If raffrRif(indMese) > 0 Then
                            If indMese < 12 Then
                                raffrMeseFinFabbRif = indMese
                                mRaffrGiornoFinFabbRif = raffrRif(indMese)
                            End If
                            Exit For
                        End If
                    Next
                    If raffrMeseIniFabbRif = raffrMeseFinFabbRif Then
                        mRaffrGiornoIniFabbRif = (ZenvozoUtil.GiorniMese(raffrMeseIniFabbRif) - raffrRif(raffrMeseIniFabbRif)) / 2
                        mRaffrGiornoFinFabbRif = mRaffrGiornoIniFabbRif + raffrRif(raffrMeseIniFabbRif) - 1
                    End If

                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Reference counterpart of CalcClimaMesi, reading the Rif season bounds. The heating-system
    ''' branch divides by the bAnno row of riscImpRif, so it must follow CalcGiorniRiscRif with the
    ''' same bAnno.
    ''' </summary>
    Public Sub CalcClimaMesiRif(ByVal bRaff As Byte, ByVal bImp As Byte, ByVal bAnno As Byte)
        If bRaff = 1 Then 'raffrescamento
            If bImp = 1 Then
                TmeseRaffrFinImpRif = 0
                TmeseRaffrIniImpRif = 0
                For i As Integer = 0 To 8
                    irrMeseRaffrIniImpRif(i) = 0
                    irrMeseRaffrFinImpRif(i) = 0
                Next
                With Prog.Clima
                    For indGiorno As Integer = 1 To mRaffrGiornoFinImpRif
                        TmeseRaffrFinImpRif += .TeDay(raffrMeseFinImpRif, indGiorno)
                        For i As Integer = 0 To 8
                            irrMeseRaffrFinImpRif(i) += .IrrDay(raffrMeseFinImpRif, indGiorno, i)
                        Next
                    Next
                    If raffrImpRif(raffrMeseFinImpRif) > 0 Then
                        TmeseRaffrFinImpRif /= raffrImpRif(raffrMeseFinImpRif)
                        For i As Integer = 0 To 8
                            irrMeseRaffrFinImpRif(i) = irrMeseRaffrFinImpRif(i) / raffrImpRif(raffrMeseFinImpRif)
                        Next

                    End If
                    For indGiorno As Integer = mRaffrGiornoIniImpRif To ZenvozoUtil.GiorniMese(raffrMeseIniImpRif)
                        TmeseRaffrIniImpRif += .TeDay(raffrMeseIniImpRif, indGiorno)
                        For i As Integer = 0 To 8
                            irrMeseRaffrIniImpRif(i) += .IrrDay(raffrMeseIniImpRif, indGiorno, i)
                        Next
                    Next
                    If raffrImpRif(raffrMeseIniImpRif) > 0 Then
                        TmeseRaffrIniImpRif /= raffrImpRif(raffrMeseIniImpRif)
                        For i As Integer = 0 To 8
                            irrMeseRaffrIniImpRif(i) = irrMeseRaffrIniImpRif(i) / raffrImpRif(raffrMeseIniImpRif)
                        Next

                    End If
                End With
            Else
                TmeseRaffrFinFabbRif = 0
                TmeseRaffrIniFabbRif = 0
                For i As Integer = 0 To 8
                    irrMeseRaffrIniFabbRif(i) = 0
                    irrMeseRaffrFinFabbRif(i) = 0
                Next
                With Prog.Clima
                    For indGiorno As Integer = 1 To mRaffrGiornoFinFabbRif
                        TmeseRaffrFinFabbRif += .TeDay(raffrMeseFinFabbRif, indGiorno)
                        For i As Integer = 0 To 8
                            irrMeseRaffrFinFabbRif(i) += .IrrDay(raffrMeseFinFabbRif, indGiorno, i)
                        Next
                    Next
                    If raffrRif(raffrMeseFinFabbRif) > 0 Then
                        TmeseRaffrFinFabbRif /= raffrRif(raffrMeseFinFabbRif)
                        For i As Integer = 0 To 8
                            irrMeseRaffrFinFabbRif(i) = irrMeseRaffrFinFabbRif(i) / raffrRif(raffrMeseFinFabbRif)
                        Next
                    End If
                    For indGiorno As Integer = mRaffrGiornoIniFabbRif To ZenvozoUtil.GiorniMese(raffrMeseIniFabbRif)
                        TmeseRaffrIniFabbRif += .TeDay(raffrMeseIniFabbRif, indGiorno)
                        For i As Integer = 0 To 8
                            irrMeseRaffrIniFabbRif(i) += .IrrDay(raffrMeseIniFabbRif, indGiorno, i)
                        Next
                    Next
                    If raffrRif(raffrMeseIniFabbRif) > 0 Then
                        TmeseRaffrIniFabbRif /= raffrRif(raffrMeseIniFabbRif)
                        For i As Integer = 0 To 8
                            irrMeseRaffrIniFabbRif(i) = irrMeseRaffrIniFabbRif(i) / raffrRif(raffrMeseIniFabbRif)
                        Next

                    End If
                End With
            End If
        Else 'riscaldamento
            If bImp = 1 Then
                TmeseRiscFinImpRif = 0
                TmeseRiscIniImpRif = 0
                For i As Integer = 0 To 8
                    irrMeseRiscIniImpRif(i) = 0
                    irrMeseRiscFinImpRif(i) = 0
                Next
                With Prog.Clima
                    For indGiorno As Integer = 1 To mRiscGiornoFinImpRif
                        TmeseRiscFinImpRif += .TeDay(riscMeseFinImpRif, indGiorno)
                        For i As Integer = 0 To 8
                            irrMeseRiscFinImpRif(i) += .IrrDay(riscMeseFinImpRif, indGiorno, i)
                        Next

                    Next
                    If riscImpRif(bAnno, riscMeseFinImpRif) > 0 Then
                        TmeseRiscFinImpRif /= riscImpRif(bAnno, riscMeseFinImpRif)
                        For i As Integer = 0 To 8
                            irrMeseRiscFinImpRif(i) = irrMeseRiscFinImpRif(i) / riscImpRif(bAnno, riscMeseFinImpRif)
                        Next
                    End If
                    For indGiorno As Integer = mRiscGiornoIniImpRif To ZenvozoUtil.GiorniMese(riscMeseIniImpRif)
                        TmeseRiscIniImpRif += .TeDay(riscMeseIniImpRif, indGiorno)
                        For i As Integer = 0 To 8
                            irrMeseRiscIniImpRif(i) += .IrrDay(riscMeseIniImpRif, indGiorno, i)
                        Next
                    Next
                    If riscImpRif(bAnno, riscMeseIniImpRif) > 0 Then
                        TmeseRiscIniImpRif /= riscImpRif(bAnno, riscMeseIniImpRif)
                        For i As Integer = 0 To 8
                            irrMeseRiscIniImpRif(i) = irrMeseRiscIniImpRif(i) / riscImpRif(bAnno, riscMeseIniImpRif)
                        Next
                    End If
                End With
            Else
                TmeseRiscFinFabbRif = 0
                TmeseRiscIniFabbRif = 0
                For i As Integer = 0 To 8
                    irrMeseRiscIniFabbRif(i) = 0
                    irrMeseRiscFinFabbRif(i) = 0
                Next
                With Prog.Clima
                    For indGiorno As Integer = 1 To mRiscGiornoFinFabbRif
                        TmeseRiscFinFabbRif += .TeDay(riscMeseFinFabbRif, indGiorno)
                        For i As Integer = 0 To 8
                            irrMeseRiscFinFabbRif(i) += .IrrDay(riscMeseFinFabbRif, indGiorno, i)
                        Next
                    Next
                    If riscRif(riscMeseFinFabbRif) > 0 Then
                        TmeseRiscFinFabbRif /= riscRif(riscMeseFinFabbRif)
                        For i As Integer = 0 To 8
                            irrMeseRiscFinFabbRif(i) = irrMeseRiscFinFabbRif(i) / riscRif(riscMeseFinFabbRif)
                        Next
                    End If
                    For indGiorno As Integer = mRiscGiornoIniFabbRif To ZenvozoUtil.GiorniMese(riscMeseIniFabbRif)
                        TmeseRiscIniFabbRif += .TeDay(riscMeseIniFabbRif, indGiorno)
                        For i As Integer = 0 To 8
                            irrMeseRiscIniFabbRif(i) += .IrrDay(riscMeseIniFabbRif, indGiorno, i)
                        Next
                    Next
                    If riscRif(riscMeseIniFabbRif) > 0 Then
                        TmeseRiscIniFabbRif /= riscRif(riscMeseIniFabbRif)
                        For i As Integer = 0 To 8
                            irrMeseRiscIniFabbRif(i) = irrMeseRiscIniFabbRif(i) / riscRif(riscMeseIniFabbRif)
                        Next
                    End If
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' CalcQHnd on the Rif arrays. The need goes into the bAnno row, while the component arrays are
    ''' shared by all bAnno values and overwritten.
    ''' </summary>
    Public Sub CalcQHndRif(ByVal Index As Integer, ByVal QT As Double, ByVal Qex As Double, ByVal QV As Double,
        ByVal QI As Double, ByVal QSw As Double, ByVal QSop As Double, ByVal bimp As Byte, ByVal bAnno As Byte)
        If bimp = 1 Then
            mQHveEffRif(Index) = QV
            mQHndImpRif(bAnno, Index) = QT + Qex - QSop + QV - mEtaHimpRif(Index) * (QSw + QI)
            If mQHndImpRif(bAnno, Index) < 0 Then
                mQHndImpRif(bAnno, Index) = 0
            End If
        Else
            mQHtrRif(Index) = QT
            mQHexRif(Index) = Qex
            mQHveRifRif(Index) = QV
            mQHintRif(Index) = QI
            mQHsolWrif(Index) = QSw
            mQHsolOpRif(Index) = QSop
            mQHndFabbRif(bAnno, Index) = mQHtrRif(Index) + mQHexRif(Index) - mQHsolOpRif(Index) +
            mQHveRifRif(Index) - mEtaHfabbRif(Index) * (mQHsolWrif(Index) + mQHintRif(Index))

            If mQHndFabbRif(bAnno, Index) < 0 Then
                mQHndFabbRif(bAnno, Index) = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' CalcQCnd on the Rif arrays, with the need in the bAnno row and shared component arrays.
    ''' </summary>
    Public Sub CalcQCndRif(ByVal Index As Integer, ByVal QT As Double, ByVal Qex As Double, ByVal QV As Double,
        ByVal QI As Double, ByVal QSw As Double, ByVal QSop As Double, ByVal bImp As Byte, ByVal bAnno As Byte)
        If bImp = 1 Then
            mQCveEffRif(Index) = QV
            mQCndImpRif(bAnno, Index) = QSw + QI - mEtaCimpRif(Index) * (QT + Qex - QSop + mQCveEffRif(Index))
            If mQCndImpRif(bAnno, Index) < 0 Then
                mQCndImpRif(bAnno, Index) = 0
            End If
        Else
            mQCtrRif(Index) = QT
            mQCexRif(Index) = Qex
            mQCveRifRif(Index) = QV
            mQCintRif(Index) = QI
            mQCsolWrif(Index) = QSw
            mQCsolOpRif(Index) = QSop
            mQCndFabbRif(bAnno, Index) = mQCsolWrif(Index) + mQCintRif(Index) -
            mEtaCfabbRif(Index) * (mQCtrRif(Index) + mQCexRif(Index) - mQCsolOpRif(Index) + mQCveRifRif(Index))
            If mQCndFabbRif(bAnno, Index) < 0 Then
                mQCndFabbRif(bAnno, Index) = 0
            End If
        End If
    End Sub
    Public ReadOnly Property QHndFabbTotRif(ByVal bAnno As Byte) As Double
        Get
            Return mQHndFabbTotRif(bAnno)
        End Get
    End Property
    Public ReadOnly Property QCndFabbTotRif(ByVal bAnno As Byte) As Double
        Get
            Return mQCndFabbtotRif(bAnno)
        End Get
    End Property

    ''' <summary>
    ''' Sums the components into single totals, overwritten on each call, and the needs into the
    ''' bAnno slot. Unlike CalcQHndTot, it does not call CalcPhiVol.
    ''' </summary>
    Public Sub CalcQHndTotRif(ByVal bAnno As Byte)
        mQHintTotRif = 0
        mQHsolWtotRif = 0
        mQHsolOpTotRif = 0
        mQHtrTotRif = 0
        mQHexTotRif = 0
        mQHveRifTotRif = 0
        mQHveEffTotRif = 0
        mQHndFabbTotRif(bAnno) = 0
        mQHndImpTotRif(bAnno) = 0

        For i As Integer = 1 To 12
            mQHintTotRif += mQHintRif(i)
            mQHsolWtotRif += mQHsolWrif(i)
            mQHsolOpTotRif += mQHsolOpRif(i)
            mQHtrTotRif += mQHtrRif(i)
            mQHexTotRif += mQHexRif(i)
            mQHveRifTotRif += mQHveRifRif(i)
            mQHveEffTotRif += mQHveEffRif(i)
            mQHndFabbTotRif(bAnno) += mQHndFabbRif(bAnno, i)
            mQHndImpTotRif(bAnno) += mQHndImpRif(bAnno, i)
        Next
    End Sub
    ''' <summary>
    ''' Cooling counterpart of CalcQHndTotRif, with the same split between shared totals and
    ''' per-bAnno needs.
    ''' </summary>
    Public Sub CalcQCndTotRif(ByVal bAnno As Byte)
        mQCintTotRif = 0
        mQCsolWtotRif = 0
        mQCsolOpTotRif = 0
        mQCtrTotRif = 0
        mQCexTotRif = 0
        mQCveRifTotRif = 0
        mQCveEffTotRif = 0
        mQCndImpTotRif(bAnno) = 0
        mQCndFabbtotRif(bAnno) = 0

        For indMese As Integer = 1 To 12
            mQCintTotRif += mQCintRif(indMese)
            mQCsolWtotRif += mQCsolWrif(indMese)
            mQCsolOpTotRif += mQCsolOpRif(indMese)
            mQCtrTotRif += mQCtrRif(indMese)
            mQCexTotRif += mQCexRif(indMese)
            mQCveRifTotRif += mQCveRifRif(indMese)
            mQCveEffTotRif += mQCveEffRif(indMese)
            mQCndImpTotRif(bAnno) += mQCndImpRif(bAnno, indMese)
            mQCndFabbtotRif(bAnno) += mQCndFabbRif(bAnno, indMese)
        Next
    End Sub

    ''' <summary>
    ''' bImp 1 clears raffrImpRif and mQCveEffRif together with the system bounds; bImp 0 clears the
    ''' need components, the need bounds and raffrRif.
    ''' </summary>
    Public Sub InitRaffrRif(ByVal bImp As Byte)
        Dim i As Integer
        If bImp = 1 Then
            For i = 1 To 12
                mQCveEffRif(i) = 0
            Next
            mRaffrGiornoIniImpRif = 0
            raffrMeseIniImpRif = 0
            mRaffrGiornoFinImpRif = 0
            raffrMeseFinImpRif = 0
            mDraffrImpRif = 0
            For i = 1 To 12
                raffrImpRif(i) = 0
            Next
        Else
            For i = 1 To 12
                mQCtrRif(i) = 0
                mQCexRif(i) = 0
                mQCveRifRif(i) = 0
                mQCintRif(i) = 0
                mQCsolWrif(i) = 0
                mQCsolOpRif(i) = 0
            Next
            mRaffrGiornoIniFabbRif = 0
            raffrMeseIniFabbRif = 0
            mRaffrGiornoFinFabbRif = 0
            raffrMeseFinFabbRif = 0
            mDraffrFabbRif = 0
            For i = 1 To 12
                raffrRif(i) = 0
            Next
        End If
    End Sub
    ''' <summary>
    ''' Monthly solar flux on the envelope. For each month from 1 to 12, it sums over each external
    ''' window IrrGiorno(k) × Fsh(k, month) × Asol(k, month) / 0.024 for k from 0 to 8, and adds the
    ''' same sum over each external wall using its month-independent Asol(k). The result is a new
    ''' 12-entry array, with index 0 for month 1. One window with a single non-zero term of 2.4 ×
    ''' 0.5 × 1 gives 50 for that month.
    ''' </summary>
    Public Sub CalcPhiSol()
        mPhiSol = (From i As Integer In Enumerable.Range(1, 12)
                Select (From fin As ClsFinestra In struttEst.finestre
                        Select (From k As Integer In Enumerable.Range(0, 9)
                                Select Prog.Clima.Mesi(i).IrrGiorno(k) * fin.Ombre.Fsh(k, i) * fin.Asol(k, i) / 0.024).Sum).Sum +
                                   (From par As ClsPareteLeto In struttEst.pareti
                        Select (From k As Integer In Enumerable.Range(0, 9)
                                Select Prog.Clima.Mesi(i).IrrGiorno(k) * par.Ombre.Fsh(k, i) * par.Asol(k) / 0.024).Sum).Sum).ToArray
    End Sub
    ''' <summary>
    ''' Same sum using AsolRif, written into mPhiSolRif, which keeps the 1-to-12 month indexing of
    ''' the declared array. Each month is reset to 0 before summing, so repeated calls do not
    ''' accumulate.
    ''' </summary>
    Public Sub CalcPhiSolRif(ByVal bAnno As Byte)
        'Utilizza i dati ombreggiatura mensili e quindi deve essere eseguita dopo le verifiche
        'bAnno=0 Media; 1 Estivo; 2 Invernale
        For indMese As Integer = 1 To 12
            mPhiSolRif(indMese) = 0
            For Each fin As ClsFinestra In struttEst.finestre
                For k As Integer = 0 To 8
                    mPhiSolRif(indMese) += Prog.Clima.Mesi(indMese).IrrGiorno(k) * fin.Ombre.Fsh(k, indMese) *
                        fin.AsolRif(k, indMese) / 0.024
                Next
            Next
            For Each par As ClsPareteLeto In struttEst.pareti
                For k As Integer = 0 To 8
                    mPhiSolRif(indMese) += Prog.Clima.Mesi(indMese).IrrGiorno(k) * par.Ombre.Fsh(k, indMese) *
                        par.AsolRif(k) / 0.024
                Next
            Next
        Next
    End Sub
End Class
