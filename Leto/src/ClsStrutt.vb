' Gathers the walls, windows and joints (ponti) of an envelope and turns them into monthly
' radiative losses, monthly solar gains and a total transmission coefficient. Each Calc method
' walks the lists and reads element data and the monthly climate from Prog. It writes a per-month
' value onto each wall or window and sums totals into arrays indexed by month 1 to 12, which the
' read-only properties expose. The reference variants replace element transmittances with values
' from Prog.Urif or Prog.Uclass. Apart from Lmax, no property recomputes anything, so each Calc
' method must run after the lists change and before its results are read.
Imports MigraDoc.DocumentObjectModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient
Imports System.Math
Imports ClosedXML
Imports ClosedXML.Excel
Imports torvemex.base


Public Class ClsStrutt
    Implements torvemex.base.ClsInvolucro.IStruttura

    Public descr As String

    'Dati Involucro storici 
    Private mHt, mHtOpa, mHtFin, mHtPon As Double
    ''' <summary>
    ''' Monthly arrays are sized 13 so that months map directly to indexes 1 to 12; index 0 is never
    ''' written and stays 0.
    ''' </summary>
    Private mPhiExOp(12) As Double, mPhiExW(12) As Double
    Private mPhiSolW(12) As Double, mPhiSolOp(12) As Double
    ''' <summary>
    ''' These are area-weighted sums of the walls' ChiInt and ChiEst, not averages; CalcHT rebuilds
    ''' them.
    ''' </summary>
    Private mChiInt, mChiEst As Double
    Private mBint As Byte

    Private mGw, mFf As Double

    ''' <summary>
    ''' Every wall and window is read through Ombre entries 0 to 8, one per exposure, whose Qta, Fsh
    ''' and FshD weight each flux computed below.
    ''' </summary>
    Public pareti As New List(Of ClsPareteLeto)                 'Dichiarazione Collection Pareti
    Public finestre As New List(Of ClsFinestra)                 'Dichiarazione Collection Finestre
    Public ponti As New List(Of ClsGiunto)                 'Dichiarazione Collection Ponti

    ''' <summary>
    ''' Only the three lists are copied, each element through its own Clone. descr, Bint and every
    ''' computed total keep their defaults, so the Calc methods must run again on the copy before
    ''' its results mean anything.
    ''' </summary>
    Public Function Clone() As ClsStrutt
        'copia il valore delle proprieta
        Clone = New ClsStrutt
        'di pareti fare un  clone della lista
        With Clone
            For Each Par As ClsPareteLeto In pareti
                .pareti.Add(Par.Clone)
            Next
            For Each fin As ClsFinestra In finestre
                .finestre.Add(fin.Clone)
            Next
            For Each pon As torvemex.base.ClsGiunto In ponti
                .ponti.Add(pon.Clone)
            Next
        End With

    End Function

    ''' <summary>
    ''' For each month, every wall contributes Rse × U × Eps × Hr. The exposure 0 share counts in
    ''' full, and shares 1 to 8 count at half weight scaled by FshD. Example: a base flux of 10 with
    ''' Ombre(0).Qta 2 and Ombre(1) with FshD 0.8 and Qta 3 gives 20 + 0.5 × 0.8 × 10 × 3 = 32. The
    ''' value is stored on the wall's phiEx and added to the total; windows follow the same rule
    ''' with their own Rse, Ucorr, Area and Eps.
    ''' </summary>
    Public Sub CalcPhiEx()
        For Mese = 1 To 12
            ' The total is reset each month and each element's phiEx is reassigned from its
            ' exposure 0 term, so repeated calls do not accumulate.
            mPhiExOp(Mese) = 0
            For Each Parete As torvemex.base.ClsPareteLeto In pareti
                Dim PhiEx As Double = Parete.Rse * Parete.U * Parete.SupEst.Eps * Prog.Clima.Hr(Mese)
                Dim PhiExIbr As Double = PhiEx * Parete.Ombre(0).Qta        'Flusso fisso non collegato ad IBR
                mPhiExOp(Mese) += PhiEx * Parete.Ombre(0).Qta
                Parete.phiEx(Mese) = PhiEx * Parete.Ombre(0).Qta
                For Ibr = 1 To 8
                    PhiExIbr = Parete.Ombre(Ibr).FshD * PhiEx * Parete.Ombre(Ibr).Qta
                    'flusso radiante totale   
                    mPhiExOp(Mese) += 0.5 * Parete.Ombre(Ibr).FshD * PhiEx * Parete.Ombre(Ibr).Qta
                    Parete.phiEx(Mese) += 0.5 * Parete.Ombre(Ibr).FshD * PhiEx * Parete.Ombre(Ibr).Qta
                Next

            Next
            mPhiExW(Mese) = 0
            For Each Fin As ClsFinestra In finestre
                Dim PhiEx As Double = Fin.Trasp.Rse * Fin.Ucorr * Fin.Area * Fin.Eps * Prog.Clima.Hr(Mese)     'innesca calcolo asolest
                mPhiExW(Mese) += PhiEx * Fin.Ombre(0).Qta
                Fin.phiEx(Mese) = PhiEx * Fin.Ombre(0).Qta
                For Ibr = 1 To 8
                    mPhiExW(Mese) += Fin.Ombre(Ibr).FshD * PhiEx * Fin.Ombre(Ibr).Qta * 0.5
                    Fin.phiEx(Mese) += Fin.Ombre(Ibr).FshD * PhiEx * Fin.Ombre(Ibr).Qta * 0.5
                    'flusso radiante totale di Opache e Vetri
                Next

            Next
        Next
    End Sub

    ''' <summary>
    ''' Applies the same weighting as CalcPhiEx, but U comes from Prog.Uclass when bClass is set and
    ''' from Prog.Urif otherwise; totals go to the public PhiExOpRif and PhiExWrif arrays. It
    ''' overwrites the same per-element phiEx arrays that CalcPhiEx fills, so whichever of the two
    ''' runs last decides what the walls and windows hold.
    ''' </summary>
    Public Sub CalcPhiExRif(bClass As Boolean)
        For Mese = 1 To 12
            PhiExOpRif(Mese) = 0
            For Each Parete As torvemex.base.ClsPareteLeto In pareti
                'calcolo Uclass o Urif

                Dim U As Double
                If bClass Then
                    ' Min(Orient, 1) folds orientation into two slots: Orient 0 reads index 0,
                    ' while Orient 1, 2 or higher all read index 1.
                    U = Prog.Uclass(Min(Parete.Orient, 1))
                Else
                    U = Prog.Urif(Min(Parete.Orient, 1))
                End If
                ' A Bchius of 1 overrides the orientation choice and takes index 3, the same slot
                ' that windows use.
                If Parete.Bchius = 1 Then
                    If bClass Then
                        U = Prog.Uclass(3)
                    Else
                        U = Prog.Urif(3)
                    End If
                End If
                Dim PhiEx As Double = Parete.Rse * U * Parete.SupEst.Eps * Prog.Clima.Hr(Mese)
                Dim PhiExIbr As Double = PhiEx * Parete.Ombre(0).Qta        'Flusso fisso non collegato ad IBR
                PhiExOpRif(Mese) += PhiEx * Parete.Ombre(0).Qta
                Parete.phiEx(Mese) = PhiEx * Parete.Ombre(0).Qta
                For Ibr = 1 To 8
                    PhiExIbr = Parete.Ombre(Ibr).FshD * PhiEx * Parete.Ombre(Ibr).Qta
                    'flusso radiante totale   
                    PhiExOpRif(Mese) += 0.5 * Parete.Ombre(Ibr).FshD * PhiEx * Parete.Ombre(Ibr).Qta
                    Parete.phiEx(Mese) += 0.5 * Parete.Ombre(Ibr).FshD * PhiEx * Parete.Ombre(Ibr).Qta
                Next
            Next
            PhiExWrif(Mese) = 0
            For Each Fin As ClsFinestra In finestre
                Dim PhiEx As Double = Fin.Trasp.Rse * If(bClass, Prog.Uclass(3), Prog.Urif(3)) * Fin.Area * Fin.Eps * Prog.Clima.Hr(Mese)     'innesca calcolo asolest
                PhiExWrif(Mese) += PhiEx * Fin.Ombre(0).Qta
                ' Every window uses Prog.Urif(3), or Prog.Uclass(3) when bClass is set.
                Fin.phiEx(Mese) = PhiEx * Fin.Ombre(0).Qta
                For Ibr = 1 To 8
                    PhiExWrif(Mese) += Fin.Ombre(Ibr).FshD * PhiEx * Fin.Ombre(Ibr).Qta * 0.5
                    Fin.phiEx(Mese) += Fin.Ombre(Ibr).FshD * PhiEx * Fin.Ombre(Ibr).Qta * 0.5
                    'flusso radiante totale di Opache e Vetri
                Next
            Next
        Next
    End Sub





    ''' <summary>
    ''' Each window adds, for exposures 0 to 8, Fsh × AsolEst × daily irradiance, and the result is
    ''' divided by 0.024 × Prog.Clima.IrrMediaRoma; the sum only feeds the AsolEst property.
    ''' </summary>
    Public Sub CalcAsol()
        ' Only month 7 is used, and exposures 6 to 8 read the irradiance of 4, 3 and 2 as in
        ' CalcPhiSol. With no windows the sum is 0.
        mAsolEst = finestre.SelectMany(Function(fi) Enumerable.Range(0, 9).Select(Function(j) fi.Ombre(j).Fsh(7) * fi.AsolEst(j) * Prog.Clima.Mesi(7).IrrGiorno(If(j > 5, 10 - j, j)) / (0.024 * Prog.Clima.IrrMediaRoma))).Sum
    End Sub

    'Proprietà 
    Public ReadOnly Property AsolEst() As Double
        Get
            AsolEst = mAsolEst
        End Get
    End Property

    'Dati Involucro storici 
    Private mSup, mSupV, mAw, mAsolEst, mYie, mSupNnord, mYieMAx, mYieMaxMs, mMsMin, mMsMinYie, mYieMaxOrizz, mHtRif, mHtClass As Double

    ''' <summary>
    ''' Because this is the Default property, indexing an instance directly, as in s(3), returns the
    ''' opaque flux for month 3; an index above 12 throws.
    ''' </summary>
    Default Public ReadOnly Property PhiExOp(Index As Integer) As Double
        Get
            PhiExOp = mPhiExOp(Index)
        End Get

    End Property
    Public ReadOnly Property PhiExW(Index As Integer) As Double
        Get
            PhiExW = mPhiExW(Index)
        End Get
    End Property

    ''' <summary>
    ''' The setter copies the value to every wall currently in the list; walls added later keep
    ''' their own value until Bint is set again.
    ''' </summary>
    Public Property Bint As Byte
        Get
            Bint = mBint
        End Get
        Set(value As Byte)
            mBint = value
            For Each par As ClsPareteTermica In pareti
                par.Bint = mBint
            Next
        End Set
    End Property

    ''' <summary>
    ''' For each month, a wall's phiSol sums over exposures 0 to 8 the daily irradiance × that
    ''' month's Fsh × Asol / 0.024. Windows do the same, but their Asol also depends on the month.
    ''' Totals accumulate in mPhiSolOp and mPhiSolW.
    ''' </summary>
    Public Sub CalcPhiSol()
        Dim Gln, Ibr As Integer
        For Mese As Integer = 1 To 12
            'calcolo phisol opache al mese
            mPhiSolOp(Mese) = 0
            For Each Par As ClsPareteLeto In pareti
                Par.phiSol(Mese) = 0
                For Ibr = 0 To 8
                    Gln = Ibr
                    ' Above 5 the irradiance index folds to 10 − Ibr, so exposure 5 is the only
                    ' one that reaches index 5 and no index above 5 is ever read.
                    If Gln > 5 Then Gln = 10 - Ibr
                    Par.phiSol(Mese) += Prog.Clima.Mesi(Mese).IrrGiorno(Gln) * Par.Ombre(Ibr).Fsh(Mese) * Par.Asol(Ibr) / 0.024
                Next
                mPhiSolOp(Mese) += Par.phiSol(Mese)
            Next

        Next
        For Mese As Integer = 1 To 12
            mPhiSolW(Mese) = 0
            For Each Fin As ClsFinestra In finestre
                Fin.phiSol(Mese) = 0
                For Ibr = 0 To 8
                    Gln = Ibr
                    If Gln > 5 Then Gln = 10 - Ibr
                    Fin.phiSol(Mese) += Prog.Clima.Mesi(Mese).IrrGiorno(Gln) * Fin.Ombre(Ibr).Fsh(Mese) * Fin.Asol(Ibr, Mese) / 0.024
                    'solo fsh cambia tra Ibr calcolati nel 7!

                Next
                mPhiSolW(Mese) += Fin.phiSol(Mese)
            Next
        Next
    End Sub

    Public ReadOnly Property PhiSolOp(Index As Integer) As Double
        Get
            PhiSolOp = mPhiSolOp(Index)
        End Get
    End Property
    Public ReadOnly Property PhiSolW(Index As Integer) As Double
        Get
            PhiSolW = mPhiSolW(Index)
        End Get
    End Property

    ''' <summary>
    ''' Sums walls as Area × U, windows as AreaTot × Ucorr and joints as LunghTot × Psi into HtOpa,
    ''' HtFin and HtPon, with Ht as their total. Sup collects wall and window areas, while SupV and
    ''' Aw collect window areas only. Walls also feed the Yie and mass statistics.
    ''' </summary>
    Public Sub CalcHT()
        mSup = 0
        mSupV = 0
        mHtOpa = 0
        mChiInt = 0
        mChiEst = 0
        mSupNnord = 0
        mYie = 0
        mYieMax = 0
        mYieMaxMs = 0
        mYieMaxOrizz = 0
        ' 1000000 is a starting value that any real mass undercuts. MsMin keeps it when no wall
        ' exposure has a positive Qta, and MsMinYie also keeps it when no such wall has Yie above
        ' 0.1.
        mMsMin = 1000000
        mMsMinYie = 1000000

        For Each par As ClsPareteLeto In pareti
            mHtOpa += par.Area * par.U
            mSup += par.Area
            mChiInt += par.ChiInt * par.Area
            mChiEst += par.ChiEst * par.Area
            For ibr = 0 To 8
                ' Exposure 5 is left out of Yie, SupNnord and all the maxima and minima.
                If ibr = 5 Then Continue For

                ' mYie is a Qta-weighted sum and SupNnord collects the same Qta values; neither is
                ' divided here.
                mYie += par.Yie * par.Ombre(ibr).Qta
                mSupNnord += par.Ombre(ibr).Qta
                'cerco valore max Yie
                If par.Ombre(ibr).Qta > 0 Then
                    If ibr = 0 Then 'orizzontali
                        If par.Yie > mYieMaxOrizz Then
                            mYieMaxOrizz = par.Yie
                        End If
                    Else
                        If par.Yie > mYieMAx Then
                            mYieMAx = par.Yie
                        End If
                        If par.MassaSupInt < 230 AndAlso par.Yie > mYieMaxMs Then
                            mYieMaxMs = par.Yie
                        End If
                    End If
                    'cerco minima trasmittanza con YIE>0.1 e MS<230
                    If par.MassaSupInt < mMsMin Then
                        mMsMin = par.MassaSupInt
                    End If
                    If par.Yie > 0.1 AndAlso par.MassaSupInt < mMsMinYie Then
                        mMsMinYie = par.MassaSupInt
                    End If
                End If
            Next
        Next
        mHtFin = 0
        mAw = 0
        For Each Fin As ClsFinestra In finestre
            mHtFin += Fin.AreaTot * Fin.Ucorr
            mSup += Fin.AreaTot
            mSupV += Fin.AreaTot
            mAw += Fin.AreaTot
        Next
        mHtPon = 0
        For Each pon As ClsGiunto In ponti
            mHtPon += pon.LunghTot * pon.Psi
        Next
        mHt = mHtOpa + mHtFin + mHtPon
    End Sub
    Public ReadOnly Property YieMax() As Double
        Get
            YieMax = mYieMax
        End Get
    End Property
    Public ReadOnly Property YieMaxMs() As Double
        Get
            YieMaxMs = mYieMaxMs
        End Get
    End Property
    Public ReadOnly Property YieMaxOrizz() As Double
        Get
            YieMaxOrizz = mYieMaxOrizz
        End Get
    End Property
    Public ReadOnly Property MsMin() As Double
        Get
            MsMin = mMsMin
        End Get
    End Property
    Public ReadOnly Property MsMinYie() As Double
        Get
            MsMinYie = mMsMinYie
        End Get
    End Property

    Public ReadOnly Property Aw() As Double
        Get
            Aw = mAw
        End Get
    End Property
    Public ReadOnly Property ChiInt() As Double
        Get
            ChiInt = mChiInt
        End Get
    End Property
    Public ReadOnly Property ChiEst() As Double
        Get
            ChiEst = mChiEst
        End Get
    End Property


    Public ReadOnly Property Ht() As Double
        Get
            Ht = mHt
        End Get
    End Property
    Public ReadOnly Property HtOpa() As Double
        Get
            Return mHtOpa
        End Get
    End Property
    Public ReadOnly Property HtFin() As Double
        Get
            Return mHtFin
        End Get
    End Property
    Public ReadOnly Property HtPon() As Double
        Get
            Return mHtPon
        End Get
    End Property

    Public ReadOnly Property G() As Double
        Get
            G = mGw
        End Get
    End Property

    Public ReadOnly Property Ff() As Double
        Get
            Ff = mFf
        End Get
    End Property

    Public ReadOnly Property Sup() As Double
        Get
            Sup = mSup
        End Get
    End Property
    Public ReadOnly Property SupV() As Double
        Get
            SupV = mSupV
        End Get
    End Property
    Public ReadOnly Property Yie() As Double
        Get
            Yie = mYie
        End Get
    End Property
    Public ReadOnly Property SupNnord() As Double
        Get
            SupNnord = mSupNnord
        End Get
    End Property
    ''' <summary>
    ''' Returns the largest single contribution among all walls, windows and joints, computed on
    ''' every read and so independent of CalcHT. DefaultIfEmpty(0) makes an empty list count as 0
    ''' instead of throwing. Example: a largest wall of 12, a largest window of 8 and no joints
    ''' gives 12.
    ''' </summary>
    Public ReadOnly Property Lmax As Double
        Get
            Dim VetMax(2) As Double
            VetMax(0) = pareti.Select(Function(par) par.Area * par.U).DefaultIfEmpty(0).Max
            VetMax(1) = finestre.Select(Function(fi) fi.AreaTot * fi.Ucorr).DefaultIfEmpty(0).Max
            VetMax(2) = ponti.Select(Function(pon) pon.LunghTot * pon.Psi).DefaultIfEmpty(0).Max
            Return VetMax.Max
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds HtRif from scratch on each call, since the locals start at 0. Walls use Prog.Urif
    ''' with the same orientation and Bchius rule as CalcPhiExRif, and windows pass Prog.Urif(3) to
    ''' UcorrRif. Joints add LunghTot × PsiRif(Cat) only when Prog.AnnoLim is 3 and contribute 0
    ''' otherwise.
    ''' </summary>
    Public Sub CalcHTrif()
        Dim Htp, Htf, Htpt, URif As Double
        For Each par As ClsPareteLeto In pareti
            If par.Bchius = 1 Then
                URif = Prog.Urif(3)
            Else
                URif = Prog.Urif(Min(par.Orient, 1))
            End If
            Htp += par.Area * URif
        Next
        For Each fin As ClsFinestra In finestre
            Htf += fin.AreaTot * fin.UcorrRif(Prog.Urif(3))
        Next
        If Prog.AnnoLim = 3 Then 'calcolo Htr per ponti solo in fase di certificazione 
            For Each ponte As ClsGiunto In ponti
                Htpt += ponte.LunghTot * Prog.PsiRif(ponte.Cat)
            Next
        End If
        mHtRif = Htp + Htf + Htpt
    End Sub

    ''' <summary>
    ''' Follows the same steps as CalcHTrif with Prog.Uclass in place of Prog.Urif; the joints still
    ''' use Prog.PsiRif.
    ''' </summary>
    Public Sub CalcHTclass()
        Dim Htp, Htf, Htpt, Uclass As Double
        For Each par As ClsPareteLeto In pareti
            If par.Bchius = 1 Then
                Uclass = Prog.Uclass(3)
            Else
                Uclass = Prog.Uclass(Min(par.Orient, 1))
            End If
            Htp += par.Area * Uclass
        Next
        For Each fin As ClsFinestra In finestre
            Htf += fin.AreaTot * fin.UcorrRif(Prog.Uclass(3))
        Next
        If Prog.AnnoLim = 3 Then 'calcolo Htr per ponti solo in fase di certificazione 
            For Each ponte As ClsGiunto In ponti
                Htpt += ponte.LunghTot * Prog.PsiRif(ponte.Cat)
            Next
        End If
        mHtClass = Htp + Htf + Htpt
    End Sub

    ''' <summary>
    ''' Public reference arrays for months 1 to 12, filled by CalcPhiSolRif and CalcPhiExRif; index
    ''' 0 stays 0.
    ''' </summary>
    Public PhiSolWrif(12) As Double
    Public PhiSolOpRif(12) As Double
    Public PhiExOpRif(12) As Double
    Public PhiExWrif(12) As Double
    ''' <summary>
    ''' Computes the same sums as CalcPhiSol, using the walls' AsolRif (which takes bclass) and the
    ''' windows' AsolRif. Results land in phiSolRif on each element and in PhiSolOpRif and
    ''' PhiSolWrif.
    ''' </summary>
    Public Sub CalcPhiSolRif(bclass As Boolean)
        Dim Gln, Ibr As Integer
        For Mese As Integer = 1 To 12
            'calcolo phisol opache al mese
            PhiSolOpRif(Mese) = 0
            For Each Par As ClsPareteLeto In pareti
                Par.phiSolRif(Mese) = 0
                For Ibr = 0 To 8
                    Gln = Ibr
                    If Gln > 5 Then Gln = 10 - Ibr
                    Par.phiSolRif(Mese) += Prog.Clima.Mesi(Mese).IrrGiorno(Gln) * Par.Ombre(Ibr).Fsh(Mese) * Par.AsolRif(Ibr, bclass) / 0.024
                Next
                PhiSolOpRif(Mese) += Par.phiSolRif(Mese)
            Next
        Next
        For Mese As Integer = 1 To 12
            PhiSolWrif(Mese) = 0
            For Each Fin As ClsFinestra In finestre
                Fin.phiSolRif(Mese) = 0
                ' Before a window's exposures are summed, its FshutRif is set to
                ' ZenvozoRif.GglShRif divided by its own Ggln. A Ggln of 0 falls back to 1, so the
                ' division is never done by zero.
                If Fin.Trasp.Ggln = 0 Then
                    Fin.Scherm.FshutRif = 1
                Else
                    Fin.Scherm.FshutRif = ZenvozoRif.GglShRif / Fin.Trasp.Ggln
                End If
                For Ibr = 0 To 8
                    Gln = Ibr
                    If Gln > 5 Then Gln = 10 - Ibr
                    Fin.phiSolRif(Mese) += Prog.Clima.Mesi(Mese).IrrGiorno(Gln) * Fin.Ombre(Ibr).Fsh(Mese) * Fin.AsolRif(Ibr, Mese) / 0.024
                    'solo fsh cambia tra Ibr calcolati nel 7!

                Next
                PhiSolWrif(Mese) += Fin.phiSolRif(Mese)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Holds the last CalcHTrif result and stays 0 until that method has run.
    ''' </summary>
    Public ReadOnly Property HtRif() As Double
        Get
            HtRif = mHtRif
        End Get
    End Property

    Public ReadOnly Property HtClass() As Double
        Get
            HtClass = mHtClass
        End Get
    End Property

End Class
