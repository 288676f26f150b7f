' Stores one unit's settings (flags, water and flow figures, monthly temperatures and operating
' days) and derives monthly figures for months 1 to 12 plus yearly totals, using climate data from
' Prog.Clima and the Eta of the attached rec object. Each setter stores its field and then reruns
' the calculations that read it, so derived values follow property changes but not Apri, which
' assigns fields directly. CalcQnd ends by calling CalcQp, while CalcQhumEl and CalcQaux each
' rebuild their own arrays and totals. Salva and Apri persist the scalar settings in table uta
' keyed by IDimp and pass the same IDimp on to rec.
Imports torvemex.base

Public Class ClsUta
    ''' <summary>
    ''' Used as a multiplier in CalcQp, so 0 zeroes every Qp value and 1 passes Qnd through to the
    ''' fPr/fPnr factors unchanged.
    ''' </summary>
    Private mBelettr As Byte
    ''' <summary>
    ''' Its Eta sets the recovered outlet temperature in CalcQnd.
    ''' </summary>
    Public rec As New ClsRecuperatore
    ''' <summary>
    ''' Starts at 1 so the scaling in CalcQnd and CalcQaux has no effect until it is set.
    ''' </summary>
    Private mFve As Double = 1
    ''' <summary>
    ''' Monthly arrays have 13 slots but every loop uses indices 1 to 12, so the loops never touch
    ''' slot 0.
    ''' </summary>
    Private mThetaExt(12) As Double
    Private mThetaImm(12) As Double
    Private mQveExt As Double
    Private mQveImm As Double
    Private mGiorniAtt(12) As Integer
    Private mThetaOutRe(12) As Double
    Private mQnd(12) As Double
    ''' <summary>
    ''' Kept as a running total: CalcQnd subtracts each month's old value before adding the new one,
    ''' so it equals the sum of mQnd(1..12) only while nothing else writes mQnd.
    ''' </summary>
    Private mQndTot As Double
    Private mQpRen(12) As Double
    Private mQpRenTot As Double
    Private mQpNren(12) As Double
    Private mQpNrenTot As Double 'fabbisogno lordo di PE non rinnovabile per vent. nat.
    Private mBumid As Byte
    Private mGwv As Double
    Private mGh2o As Double
    Private mWdir As Double
    Private mWind As Double
    Private mWaux As Double 'Fabbisogno acqua per raffrescamento evaporativo
    ''' <summary>
    ''' Divisor in CalcQhumEl; a value of 0 yields zero humidification need instead of a division.
    ''' </summary>
    Private mEtaWv As Double = 0.93
    Private mQhumEl(12) As Double 'fabbisogno specifico di PE redidenziale per umidificazione
    Private mQhumElTot As Double
    Private mQhumPren(12) As Double 'fabbisogno lordo di PE rinnovabile per umidificazione
    Private mQhumPrenTot As Double
    Private mQhumPnRen(12) As Double 'fabbisogno lordo di PE non rinnovabile per umidificazione
    Private mQhumPnRenTot As Double
    Private mQaux(12) As Double
    Private mQauxTot As Double
    Private mQauxPren(12) As Double 'fabbisogno lordo di PE rinnovabile per umidificazione
    Private mQauxPrenTot As Double
    Private mQauxPnRen(12) As Double 'fabbisogno lordo di PE non rinnovabile per umidificazione
    Private mQauxPnRenTot As Double
    Public Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer)
        ' Removes any earlier row first, so saving again does not leave two rows for one IDimp.
        Dim cmd As New OleDb.OleDbCommand("DELETE FROM uta WHERE IDimp=" & IDimp, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A failing DELETE is treated as a missing table; CreaTabella swallows its own errors,
            ' so any remaining problem surfaces at the INSERT.
            CreaTabella(cnn)
        End Try
        ' The row has to exist before the UPDATEs below, which only match on IDimp.
        cmd.CommandText = "INSERT INTO uta (IDimp,bElettr) VALUES (" & IDimp _
            & "," & mBelettr & ")"
        cmd.ExecuteNonQuery()
        ' Double.ToString uses the current culture's decimal separator, and the text goes through
        ' ZenvozoUtil.VirgPunto before being embedded in the SQL.
        cmd.CommandText = "UPDATE uta SET Gh2o=" & ZenvozoUtil.VirgPunto(mGh2o.ToString) _
            & ", Wdir=" & ZenvozoUtil.VirgPunto(mWdir.ToString) _
            & ", Wind=" & ZenvozoUtil.VirgPunto(mWind.ToString) _
            & " WHERE IDimp=" & IDimp
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE uta SET bUmid=" & mBumid & " WHERE IDimp=" & IDimp
        cmd.ExecuteNonQuery()
        rec.Salva(cnn, IDimp)
    End Sub
    ''' <summary>
    ''' Expects a reader the caller has already moved onto a uta row; fields are set directly, so no
    ''' setter runs and no derived figure is refreshed.
    ''' </summary>
    Public Sub Apri(ByRef dr As OleDb.OleDbDataReader)
        mBelettr = dr("bElettr")
        mGh2o = dr("Gh2o")
        mWdir = dr("Wdir")
        mWind = dr("Wind")
        mBumid = dr("bUmid")
    End Sub
    Public Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer)
        Dim cmd As New OleDb.OleDbCommand("SELECT * FROM uta WHERE IDimp=" & IDimp, cnn)
        Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
        ' With no matching row the fields keep their current values, yet rec is still loaded and
        ' the zones are still recalculated.
        If dr.HasRows Then
            dr.Read()
            mBelettr = dr("bElettr")
            mGh2o = dr("Gh2o")
            mWdir = dr("Wdir")
            mWind = dr("Wind")
            mBumid = dr("bUmid")
        End If
        dr.Close()
        rec.Apri(cnn, IDimp)
        ' Runs after rec.Apri, over zones numbered from 1 to Count.
        For j As Integer = 1 To Prog.edif.zoneH.Count
            Prog.edif.CalcThetaSupVent(j)
        Next
    End Sub
    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
        ' Columns mirror the scalar settings written by Salva, each defaulting to 0.
        Dim sTesto As String = "CREATE TABLE uta (
        IDimp INTEGER DEFAULT 0,
        Belettr BYTE DEFAULT 0,
        Gh2o DOUBLE DEFAULT 0,
        Wdir DOUBLE DEFAULT 0,
        Wind DOUBLE DEFAULT 0,
        bUmid BYTE DEFAULT 0)"
        Dim cmd As New OleDb.OleDbCommand(sTesto, cnn)
        ' Every error is ignored, including when the table already exists.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies only scalar settings, each through its property, so the copy recomputes on every
    ''' assignment; monthly temperatures come from the copy's constructor, while Gwv, QveImm,
    ''' QveExt, GiorniAtt and rec's data are not copied.
    ''' </summary>
    Public Function Clone() As ClsUta
        Dim u As New ClsUta
        u.Belettr = mBelettr
        u.EtaWv = mEtaWv
        u.Fve = mFve
        u.Bumid = mBumid
        u.Gh2o = mGh2o
        u.Wdir = mWdir
        u.Wind = mWind
        Return u
    End Function
    Public Sub CalcQnd()
        For j As Integer = 1 To 12
            ' Moves outdoor Te toward ThetaExt by rec.Eta: Te 0, ThetaExt 20, Eta 0.75 gives 15.
            mThetaOutRe(j) = Prog.Clima.Mesi(j).Te + rec.Eta * (mThetaExt(j) - Prog.Clima.Mesi(j).Te)
            mQndTot -= mQnd(j)
            ' Scales the indoor-to-recovered temperature difference by flow, Fve and operating
            ' days; GiorniAtt 0 gives 0 for that month, and ThetaImm below ThetaOutRe gives a
            ' negative value.
            mQnd(j) = capAriaJ * mQveImm * mFve * (mThetaImm(j) - mThetaOutRe(j)) * 0.024 * mGiorniAtt(j) / 3600 'WhConv
            mQndTot += mQnd(j)
        Next
        CalcQp()
    End Sub
    Private Sub CalcQp()
        For j As Integer = 1 To 12
            ' Only slot 0 of fPr and fPnr is read.
            mQpRen(j) = mQnd(j) * mBelettr * fPr(0)
        Next
        ' Totals come from mQndTot rather than from summing the monthly results.
        mQpRenTot = mQndTot * mBelettr * fPr(0)
        For j As Integer = 1 To 12
            mQpNren(j) = mQnd(j) * mBelettr * fPnr(0)
        Next
        mQpNrenTot = mQndTot * mBelettr * fPnr(0)
    End Sub
    Private Sub CalcQhumEl()
        ' Totals are cleared first so repeated calls do not accumulate.
        mQhumElTot = 0
        mQhumPrenTot = 0
        mQhumPnRenTot = 0
        If mBumid = 1 Then
            For j As Integer = 1 To 12
                If mEtaWv = 0 Then
                    mQhumEl(j) = 0
                Else
                    ' Example: Gwv 0.01, Risc 100, EtaWv 0.93 gives 0.7*0.01*0.24*100/0.93, about
                    ' 0.181.
                    mQhumEl(j) = 0.7 * mGwv * 0.24 * Prog.Clima.Risc(j) / mEtaWv '[Gwv] = kg/kg [Dp]=kPa Gwv=0.7*Gwv*0.24*[Dp]/etaWv (UNI-TS 11300-4
                End If
                mQhumPren(j) = mQhumEl(j) * fPr(0)
                mQhumPnRen(j) = mQhumEl(j) * fPnr(0)
                mQhumElTot += mQhumEl(j)
                mQhumPrenTot += mQhumPren(j)
                mQhumPnRenTot += mQhumPnRen(j)
            Next
        Else
            ' Totals were already zeroed above, so clearing the arrays leaves everything
            ' consistent at zero.
            For j As Integer = 1 To 12
                mQhumEl(j) = 0
                mQhumPren(j) = 0
                mQhumPnRen(j) = 0
            Next
        End If
    End Sub
    Private Sub CalcQaux()
        If mBumid = 1 Then
            ' A single yearly value: Gh2o 2, Wdir 3, Wind 1 gives 8.
            mWaux = mGh2o * (mWdir + mWind) 'in questo caso dovrebbe variabile a livello mensile
        Else
            mWaux = 0
        End If
        mQauxTot = 0
        mQauxPrenTot = 0
        mQauxPnRenTot = 0
        For j As Integer = 1 To 12
            ' Example: Fve 1, Waux 8, Risc 100 gives 8*0.024*100 = 19.2; a month with Risc 0 adds
            ' nothing.
            mQaux(j) = mFve * mWaux * 0.024 * Prog.Clima.Risc(j)
            mQauxTot += mQaux(j)
            mQauxPren(j) = mQaux(j) * fPr(0)
            mQauxPrenTot += mQauxPren(j)
            mQauxPnRen(j) = mQaux(j) * fPnr(0)
            mQauxPnRenTot += mQauxPnRen(j)
        Next
    End Sub
    ''' <summary>
    ''' Frazione di umidità per avvezione latente sensibile residua nella corrente di aria da trattare nella batteria di umidificazione
    ''' </summary>
    Public Property Gwv() As Double
        Get
            Return mGwv
        End Get
        Set(ByVal Value As Double)
            mGwv = Value
            ' Only the humidification figures depend on Gwv.
            CalcQhumEl()
        End Set
    End Property
    Public Property Wdir() As Double
        Get
            Return mWdir
        End Get
        Set(ByVal Value As Double)
            mWdir = Value
            ' Wdir, Wind and Gh2o feed only Waux, so only CalcQaux reruns.
            CalcQaux()
        End Set
    End Property
    Public Property Wind() As Double
        Get
            Return mWind
        End Get
        Set(ByVal Value As Double)
            mWind = Value
            CalcQaux()
        End Set
    End Property
    Public Property Gh2o() As Double
        Get
            Return mGh2o
        End Get
        Set(ByVal Value As Double)
            mGh2o = Value
            CalcQaux()
        End Set
    End Property
    Public Property EtaWv() As Double
        Get
            Return mEtaWv
        End Get
        Set(ByVal Value As Double)
            mEtaWv = Value
            CalcQhumEl()
        End Set
    End Property
    Public Property Belettr() As Byte
        Get
            Return mBelettr
        End Get
        Set(ByVal Value As Byte)
            mBelettr = Value
            ' CalcQnd also reruns CalcQp, where this flag is applied.
            CalcQnd()
        End Set
    End Property
    Public Property Fve() As Double
        Get
            Return mFve
        End Get
        Set(ByVal Value As Double)
            mFve = Value
            ' Fve scales both Qnd and Qaux, so both calculations rerun.
            CalcQnd()
            CalcQaux()
        End Set
    End Property
    ''' <summary>
    ''' Default property, so instance(j) reads or writes ThetaExt(j); an index outside 0 to 12
    ''' raises IndexOutOfRangeException.
    ''' </summary>
    Default Public Property ThetaExt(ByVal Index As Integer) As Double
        Get
            Return mThetaExt(Index)
        End Get
        Set(ByVal Value As Double)
            mThetaExt(Index) = Value
            CalcQnd()
        End Set
    End Property
    Public Property ThetaImm(ByVal Index As Integer) As Double
        Get
            Return mThetaImm(Index)
        End Get
        Set(ByVal Value As Double)
            mThetaImm(Index) = Value
            CalcQnd()
        End Set
    End Property
    Public Property QveImm() As Double
        Get
            Return mQveImm
        End Get
        Set(ByVal Value As Double)
            mQveImm = Value
            CalcQnd()
        End Set
    End Property
    Public Property QveExt() As Double
        Get
            Return mQveExt
        End Get
        Set(ByVal Value As Double)
            mQveExt = Value
            CalcQnd()
        End Set
    End Property
    Public Property Bumid() As Byte
        Get
            Return mBumid
        End Get
        Set(ByVal Value As Byte)
            mBumid = Value
            ' The flag gates both humidification energy and water use, so both reruns are needed.
            CalcQhumEl()
            CalcQaux()
        End Set
    End Property
    Public Property GiorniAtt(ByVal Index As Integer) As Integer
        Get
            Return mGiorniAtt(Index)
        End Get
        Set(ByVal Value As Integer)
            mGiorniAtt(Index) = Value
            ' Changing one month reruns all twelve.
            CalcQnd()
        End Set
    End Property
    ''' <summary>
    ''' Read-only results hold whatever the last calculation stored and are not recomputed when
    ''' read.
    ''' </summary>
    Public ReadOnly Property QhumEl(ByVal Index As Integer) As Double
        Get
            Return mQhumEl(Index)
        End Get
    End Property
    Public ReadOnly Property QhumElTot() As Double
        Get
            Return mQhumElTot
        End Get
    End Property
    Public ReadOnly Property QhumPren(ByVal Index As Integer) As Double
        Get
            Return mQhumPren(Index)
        End Get
    End Property
    Public ReadOnly Property QhumPrenTot() As Double
        Get
            Return mQhumPrenTot
        End Get
    End Property
    Public ReadOnly Property QhumPnRen(ByVal Index As Integer) As Double
        Get
            Return mQhumPnRen(Index)
        End Get
    End Property
    Public ReadOnly Property QhumPnRenTot() As Double
        Get
            Return mQhumPnRenTot
        End Get
    End Property
    Public ReadOnly Property QauxPren(ByVal Index As Integer) As Double
        Get
            Return mQauxPren(Index)
        End Get
    End Property
    Public ReadOnly Property QauxPrenTot() As Double
        Get
            Return mQauxPrenTot
        End Get
    End Property
    Public ReadOnly Property QauxPnRen(ByVal Index As Integer) As Double
        Get
            Return mQauxPnRen(Index)
        End Get
    End Property
    Public ReadOnly Property QauxPnRenTot() As Double
        Get
            Return mQauxPnRenTot
        End Get
    End Property
    Public ReadOnly Property Qaux(ByVal Index As Integer) As Double
        Get
            Return mQaux(Index)
        End Get
    End Property
    Public ReadOnly Property QauxTot() As Double
        Get
            Return mQauxTot
        End Get
    End Property
    Public ReadOnly Property Waux() As Double
        Get
            ' Stays 0 until a setter has run CalcQaux.
            Return mWaux
        End Get
    End Property
    Public ReadOnly Property ThetaOutRe(ByVal Index As Integer) As Double
        Get
            Return mThetaOutRe(Index)
        End Get
    End Property
    Public ReadOnly Property QpRen(ByVal Index As Integer) As Double
        Get
            Return mQpRen(Index)
        End Get
    End Property
    Public ReadOnly Property QpRenTot() As Double
        Get
            Return mQpRenTot
        End Get
    End Property
    Public ReadOnly Property QpNren(ByVal Index As Integer) As Double
        Get
            Return mQpNren(Index)
        End Get
    End Property
    Public ReadOnly Property QpNrenTot() As Double
        Get
            Return mQpNrenTot
        End Get
    End Property
    Public ReadOnly Property Qnd(ByVal Index As Integer) As Double
        Get
            Return mQnd(Index)
        End Get
    End Property
    Public ReadOnly Property QndTot() As Double
        Get
            Return mQndTot
        End Get
    End Property
    ''' <summary>
    ''' Only with Prog and Prog.Clima available; otherwise both temperature arrays stay at 0.
    ''' </summary>
    Public Sub New()
        If Prog IsNot Nothing AndAlso Prog.Clima IsNot Nothing Then
            For j As Integer = 1 To 12
                ' A positive Risc(j) takes Tint for the month; any other value takes TintE.
                If Prog.Clima.Risc(j) > 0 Then 'di stagione 
                    mThetaExt(j) = Prog.Clima.Tint
                    mThetaImm(j) = Prog.Clima.Tint
                Else 'di clima 
                    mThetaExt(j) = Prog.Clima.TintE
                    mThetaImm(j) = Prog.Clima.TintE
                End If
            Next
        End If
    End Sub
End Class
