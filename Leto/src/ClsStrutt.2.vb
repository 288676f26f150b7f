' Totals per-element values over three public lists (opaque elements in pareti, windows in
' finestre and linear joints in ponti) into monthly and overall figures for the structure. Each
' Calc method walks the lists, reads climate data from Prog.Clima and element properties, writes
' per-element monthly results back onto the elements, and stores the sums in private fields. The
' read-only properties only return those stored sums, so the matching Calc method must run after
' the lists change and before the properties are read. The Rif variants repeat the work with
' reference values from Prog.Urif and Prog.PsiRif and store their results in the public Rif arrays
' and mHtRif.
Imports System.Math
Imports torvemex.base
Public Class ClsStrutt
    Implements ClsInvolucro.IStruttura
    Public descr As String
    Private mHt As Double
    Private mHtOpa As Double
    Private mHtFin As Double
    Private mHtPon As Double
    ''' <summary>
    ''' Monthly arrays have 13 slots. The Calc methods fill indices 1 to 12 only, so index 0 stays
    ''' 0.
    ''' </summary>
    Private mPhiExOp(12) As Double
    Private mPhiExW(12) As Double
    Private mPhiSolW(12) As Double
    Private mPhiSolOp(12) As Double
    Private mChiInt As Double
    Private mChiEst As Double
    Private mBint As Byte
    Private mGw As Double
    Private mFf As Double
    ''' <summary>
    ''' Callers fill these lists directly. Each Calc method reads them as they are at the time of
    ''' the call.
    ''' </summary>
    Public pareti As New List(Of ClsPareteLeto)
    Public finestre As New List(Of ClsFinestra)
    Public ponti As New List(Of ClsGiunto)
    Private mSup As Double
    Private mSupV As Double
    Private mAw As Double
    Private mAsolEst As Double
    Private mYie As Double
    Private mSupNnord As Double
    Private mYieMax As Double
    Private mYieMaxMs As Double
    ''' <summary>
    ''' mMsMin and mMsMinYie start at 1000000 in CalcHT. They keep that value when no element
    ''' qualifies.
    ''' </summary>
    Private mMsMin As Double
    Private mMsMinYie As Double
    Private mYieMaxOrizz As Double
    ''' <summary>
    ''' Set only by CalcHTrif.
    ''' </summary>
    Private mHtRif As Double
    ''' <summary>
    ''' Written by CalcPhiSolRif and CalcPhiExRif. They are public, so readers get whatever the last
    ''' call left.
    ''' </summary>
    Public PhiSolWrif(12) As Double
    Public PhiSolOpRif(12) As Double
    Public PhiExOpRif(12) As Double
    Public PhiExWrif(12) As Double
    ''' <summary>
    ''' Copies only the three lists, cloning each element. descr, Bint and every computed field
    ''' start at their defaults in the copy until the Calc methods run on it.
    ''' </summary>
    Public Function Clone() As ClsStrutt
        Dim s As New ClsStrutt
        With s
            For Each par In pareti
                .pareti.Add(par.Clone)
            Next
            For Each fin In finestre
                .finestre.Add(fin.Clone)
            Next
            For Each pon In ponti
                .ponti.Add(pon.Clone)
            Next
        End With
        Return s
    End Function
    ''' <summary>
    ''' For each month, the per-element value is u times the area at exposure 0, plus 0.5 times
    ''' FshD(j) times u times the area at each exposure 1 to 8. Example: u = 2, AreeOrient(0) = 10
    ''' and AreeOrient(3) = 4 with FshD(3) = 0.8 give 20 + 0.5*0.8*2*4 = 23.2.
    ''' </summary>
    Public Sub CalcPhiEx()
        For m = 1 To 12
            mPhiExOp(m) = 0
            For Each par In pareti
                ' u leaves out area, because area is applied per exposure below. Hr(m) makes the
                ' result differ from month to month.
                Dim u As Double = par.Rse * par.U * (par.SupEst.Eps * Prog.Clima.Hr(m))
                Dim f As Double = par.AreeOrient(0)
                mPhiExOp(m) += u * par.AreeOrient(0)
                par.phiEx(m) = u * par.AreeOrient(0)
                ' Exposures 1 to 8 get the 0.5 weight and the FshD factor. Exposure 0 is counted
                ' in full.
                For j = 1 To 8
                    f = par.Ombre.FshD(j)
                    f = par.AreeOrient(j)
                    mPhiExOp(m) += 0.5 * par.Ombre.FshD(j) * u * par.AreeOrient(j)
                    par.phiEx(m) += 0.5 * par.Ombre.FshD(j) * u * par.AreeOrient(j)
                Next
            Next
            mPhiExW(m) = 0
            For Each fin In finestre
                ' For windows, u already includes fin.Area, and the exposure weights are the
                ' counts Nr(j) rather than areas.
                Dim u As Double = fin.Trasp.Rse * fin.Ucorr * fin.Area * fin.Eps * Prog.Clima.Hr(m)
                mPhiExW(m) += u * fin.Nr(0)
                fin.phiEx(m) = u * fin.Nr(0)
                For j = 1 To 8
                    Dim f As Double = fin.Nr(j)
                    f = fin.Ombre.FshD(j)
                    f = fin.Nr(j)
                    mPhiExW(m) += fin.Ombre.FshD(j) * u * fin.Nr(j) * 0.5
                    fin.phiEx(m) += fin.Ombre.FshD(j) * u * fin.Nr(j) * 0.5
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Same sums as CalcPhiEx with reference U values. It writes the element-level results into the
    ''' same par.phiEx and fin.phiEx arrays, so those hold whichever of the two methods ran last.
    ''' </summary>
    Public Sub CalcPhiExRif(ByVal bAnno As Byte)
        ' bAnno is clamped to at most 1 here, and the method does not read it again.
        bAnno = Min(bAnno, 1)
        For m = 1 To 12
            PhiExOpRif(m) = 0
            For Each par In pareti
                ' Min(Orient, 1) maps orientation 0 to Urif(0) and any positive orientation to
                ' Urif(1). Elements with bChius = 1 use Urif(3) instead, which is also the value
                ' windows use.
                Dim upar As Double = Prog.Urif(Min(par.Orient, 1))
                If par.bChius = 1 Then upar = Prog.Urif(3)
                Dim u As Double = par.Rse * upar * (par.SupEst.Eps * Prog.Clima.Hr(m))
                Dim f As Double = par.AreeOrient(0)
                PhiExOpRif(m) += u * par.AreeOrient(0)
                par.phiEx(m) = u * par.AreeOrient(0)
                For j = 1 To 8
                    f = par.Ombre.FshD(j)
                    f = par.AreeOrient(j)
                    PhiExOpRif(m) += 0.5 * par.Ombre.FshD(j) * u * par.AreeOrient(j)
                    par.phiEx(m) += 0.5 * par.Ombre.FshD(j) * u * par.AreeOrient(j)
                Next
            Next
            PhiExWrif(m) = 0
            For Each fin In finestre
                Dim u As Double = fin.Trasp.Rse * Prog.Urif(3) * fin.Area * fin.Eps * Prog.Clima.Hr(m)
                PhiExWrif(m) += u * fin.Nr(0)
                fin.phiEx(m) = u * fin.Nr(0)
                For j = 1 To 8
                    Dim f As Double = fin.Nr(j)
                    f = fin.Ombre.FshD(j)
                    f = fin.Nr(j)
                    PhiExWrif(m) += fin.Ombre.FshD(j) * u * fin.Nr(j) * 0.5
                    fin.phiEx(m) += fin.Ombre.FshD(j) * u * fin.Nr(j) * 0.5
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' With no windows, the sum is 0, so mAsolEst becomes 0.
    ''' </summary>
    Public Sub CalcAsol()
        ' Uses month 7 only, and reads IrrGiorno of exposures 6 to 8 mirrored from 4 to 2 as in
        ' CalcPhiSol. The result is normalised by IrrMediaRoma.
        mAsolEst = finestre.SelectMany(Function(fi) From j In Enumerable.Range(0, 9) Select fi.Ombre.Fsh(j, 7) * fi.AsolEst(j) * Prog.Clima.Mesi(7).IrrGiorno(If(j > 5, 10 - j, j)) / (0.024 * Prog.Clima.IrrMediaRoma)).Sum()
    End Sub
    Public ReadOnly Property AsolEst() As Double
        Get
            AsolEst = mAsolEst
        End Get
    End Property
    ''' <summary>
    ''' As the default property, s(m) returns the stored total for month m. Index 0 returns 0.
    ''' </summary>
    Default Public ReadOnly Property PhiExOp(ByVal Index As Integer) As Double
        Get
            PhiExOp = mPhiExOp(Index)
        End Get
    End Property
    Public ReadOnly Property PhiExW(ByVal Index As Integer) As Double
        Get
            PhiExW = mPhiExW(Index)
        End Get
    End Property
    Public Property Bint() As Byte
        Get
            Bint = mBint
        End Get
        Set(ByVal value As Byte)
            ' Pushes the value to the walls present at the time of the call. Walls added later
            ' keep their own Bint.
            mBint = value
            For Each par In pareti
                par.Bint = mBint
            Next
        End Set
    End Property
    ''' <summary>
    ''' For each month and element, sums over the nine exposures IrrGiorno times Fsh(i, m) times
    ''' Asol, divided by 0.024. The method stores the result on the element and adds it to the
    ''' monthly total.
    ''' </summary>
    Public Sub CalcPhiSol()
        Dim i As Integer
        For m As Integer = 1 To 12
            mPhiSolOp(m) = 0
            For Each par In pareti
                par.phiSol(m) = 0
                For i = 0 To 8
                    Dim ori As Integer = i
                    ' Exposures 6, 7 and 8 read irradiance from 4, 3 and 2 (10 - i). Exposure 5
                    ' keeps its own value.
                    If ori > 5 Then ori = 10 - i
                    par.phiSol(m) += Prog.Clima.Mesi(m).IrrGiorno(ori) * par.Ombre.Fsh(i, m) * par.Asol(i) / 0.024
                Next
                mPhiSolOp(m) += par.phiSol(m)
            Next
        Next
        For m = 1 To 12
            mPhiSolW(m) = 0
            For Each fin In finestre
                fin.phiSol(m) = 0
                For i = 0 To 8
                    Dim ori As Integer = i
                    If ori > 5 Then ori = 10 - i
                    ' For windows, the Asol factor also depends on the month.
                    fin.phiSol(m) += Prog.Clima.Mesi(m).IrrGiorno(ori) * fin.Ombre.Fsh(i, m) * fin.Asol(i, m) / 0.024
                Next
                mPhiSolW(m) += fin.phiSol(m)
            Next
        Next
    End Sub
    Public ReadOnly Property PhiSolOp(ByVal Index As Integer) As Double
        Get
            PhiSolOp = mPhiSolOp(Index)
        End Get
    End Property
    Public ReadOnly Property PhiSolW(ByVal Index As Integer) As Double
        Get
            PhiSolW = mPhiSolW(Index)
        End Get
    End Property
    ''' <summary>
    ''' Recomputes every total from zero, so repeated calls do not accumulate. mHt is the sum of the
    ''' opaque, window and joint terms.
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
        mMsMin = 1000000
        mMsMinYie = 1000000
        For Each par In pareti
            mHtOpa += par.Area * par.U
            mSup += par.Area
            mChiInt += par.ChiInt * par.Area
            mChiEst += par.ChiEst * par.Area
            For i = 0 To 8
                ' Exposure 5 is left out of mYie, mSupNnord and every maximum and minimum below.
                ' Area there still counts in mSup.
                If i <> 5 Then
                    mYie += par.Yie * par.AreeOrient(i)
                    mSupNnord += par.AreeOrient(i)
                    If par.AreeOrient(i) > 0 Then
                        ' Exposure 0 feeds only mYieMaxOrizz. Exposures 1 to 8 feed mYieMax and
                        ' mYieMaxMs. A wall with area at several exposures is checked once per
                        ' exposure, which gives the same maximum.
                        If i = 0 Then
                            If par.Yie > mYieMaxOrizz Then mYieMaxOrizz = par.Yie
                        Else
                            If par.Yie > mYieMax Then mYieMax = par.Yie
                            ' Only walls with MassaSupInt below 230 count toward mYieMaxMs.
                            If par.MassaSupInt < 230 AndAlso par.Yie > mYieMaxMs Then mYieMaxMs = par.Yie
                        End If
                        If par.MassaSupInt < mMsMin Then mMsMin = par.MassaSupInt
                        ' mMsMinYie ignores walls whose Yie is 0.1 or less.
                        If par.Yie > 0.1 AndAlso par.MassaSupInt < mMsMinYie Then mMsMinYie = par.MassaSupInt
                    End If
                End If
            Next
        Next
        mHtFin = 0
        mAw = 0
        ' Windows use AreaTot, not Area. They add to mSup, mSupV and mAw alike, so mSupV and mAw
        ' always end equal.
        For Each fin In finestre
            mHtFin += fin.AreaTot * fin.Ucorr
            mSup += fin.AreaTot
            mSupV += fin.AreaTot
            mAw += fin.AreaTot
        Next
        mHtPon = 0
        For Each pon In ponti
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
    Public ReadOnly Property HtOpa() As Double Implements ClsInvolucro.IStruttura.HtOpa
        Get
            HtOpa = mHtOpa
        End Get
    End Property
    Public ReadOnly Property HtFin() As Double Implements ClsInvolucro.IStruttura.HtFin
        Get
            HtFin = mHtFin
        End Get
    End Property
    Public ReadOnly Property HtPon() As Double Implements ClsInvolucro.IStruttura.HtPon
        Get
            HtPon = mHtPon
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
    ''' Returns the largest single contribution among walls (Area*U), windows (AreaTot*Ucorr) and
    ''' joints (LunghTot*Psi). Example: wall maxima of 12, window maxima of 5 and no joints give 12.
    ''' An empty list contributes 0 through DefaultIfEmpty.
    ''' </summary>
    Public ReadOnly Property Lmax() As Double
        Get
            Dim a(2) As Double
            a(0) = pareti.Select(Function(par) par.Area * par.U).DefaultIfEmpty(0).Max
            a(1) = finestre.Select(Function(fi) fi.AreaTot * fi.Ucorr).DefaultIfEmpty(0).Max
            a(2) = ponti.Select(Function(pon) pon.LunghTot * pon.Psi).DefaultIfEmpty(0).Max
            Return a.Max
        End Get
    End Property
    ''' <summary>
    ''' The locals start at 0 on each call. Walls use Urif as in CalcPhiExRif, and windows pass
    ''' Urif(3) to UcorrRif.
    ''' </summary>
    Public Sub CalcHTrif(ByVal bAnno As Byte)
        Dim Hopa As Double
        Dim Hfin As Double
        Dim Hpon As Double
        For Each Par In pareti
            Dim u As Double
            If Par.bChius = 1 Then
                u = Prog.Urif(3)
            Else
                u = Prog.Urif(Min(Par.Orient, 1))
            End If
            Hopa += Par.Area * u
        Next
        For Each fin In finestre
            Hfin += fin.AreaTot * fin.UcorrRif(Prog.Urif(3))
        Next
        ' Joints are counted only when bAnno is 2. Otherwise Hpon stays 0 and mHtRif covers walls
        ' and windows only.
        If bAnno = 2 Then
            For Each Pon In ponti
                Hpon += Pon.LunghTot * Prog.PsiRif(Pon.Cat)
            Next
        End If
        mHtRif = Hopa + Hfin + Hpon
    End Sub
    ''' <summary>
    ''' Same summation as CalcPhiSol, using AsolRif. It writes phiSolRif on each element and fills
    ''' PhiSolOpRif and PhiSolWrif.
    ''' </summary>
    Public Sub CalcPhiSolRif(ByVal bAnno As Byte)
        Dim i As Integer
        For m As Integer = 1 To 12
            PhiSolOpRif(m) = 0
            For Each par In pareti
                par.phiSolRif(m) = 0
                For i = 0 To 8
                    Dim ori As Integer = i
                    If ori > 5 Then ori = 10 - i
                    par.phiSolRif(m) += Prog.Clima.Mesi(m).IrrGiorno(ori) * par.Ombre.Fsh(i, m) * par.AsolRif(i) / 0.024
                Next
                PhiSolOpRif(m) += par.phiSolRif(m)
            Next
        Next
        For m = 1 To 12
            PhiSolWrif(m) = 0
            For Each fin In finestre
                fin.phiSolRif(m) = 0
                ' The Ggln = 0 branch avoids a division by zero by setting FshutRif to 1. The
                ' value does not depend on the month, so each month assigns the same value again.
                If fin.Trasp.Ggln = 0 Then
                    fin.Scherm.FshutRif = 1
                Else
                    fin.Scherm.FshutRif = ZenvozoRif.GglShRif / fin.Trasp.Ggln
                End If
                For i = 0 To 8
                    Dim ori As Integer = i
                    If ori > 5 Then ori = 10 - i
                    fin.phiSolRif(m) += Prog.Clima.Mesi(m).IrrGiorno(ori) * fin.Ombre.Fsh(i, m) * fin.AsolRif(i, m) / 0.024
                Next
                PhiSolWrif(m) += fin.phiSolRif(m)
            Next
        Next
    End Sub
    Public ReadOnly Property HtRif() As Double
        Get
            HtRif = mHtRif
        End Get
    End Property
End Class
