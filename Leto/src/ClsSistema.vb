' Computes one system's monthly energy balance over months 1 to 12, leaving element 0 of each
' array unused. Callers fill Qout, PhiPn, active days, Waux and Eta, and the Qout and PhiPn
' setters keep the factor FC current. CalcQin then derives Ql from Eta, Qaux from Waux and FC, and
' Qin from these, and finally rebuilds every annual total through CalcQtot. The service flag given
' to the constructor chooses between the cooling formula (1) and the heating formula, which
' subtracts a share of Qaux.
Imports torvemex.base
Public Class ClsSistema
    Public descr As String
    Protected mQin(12) As Double
    Protected mQout(12) As Double
    Protected mQl(12) As Double
    Protected mQaux(12) As Double
    Protected mQpNren(12) As Double
    Protected mQpRen(12) As Double
    Protected mQlRh(12) As Double
    Protected mQlRhTot As Double
    Protected mQinTot As Double
    Protected mQoutTot As Double
    Protected mQpNrenTot As Double
    Protected mQpRenTot As Double
    Protected mQauxTot As Double
    Protected mQlTot As Double
    Protected mEta As Double
    Protected mPhiPn As Double
    Protected mWaux As Double
    ''' <summary>
    ''' Share of Qaux subtracted from Qin in heating. The constructor sets 0.85 when the service
    ''' flag is not 1 and 0 when it is 1; the Bservizio setter does not change it.
    ''' </summary>
    Protected mKaux As Double
    Protected mFrh As Double
    Protected mBservizio As Byte
    Protected mBfunz As Byte = 0
    Protected mFC(12) As Double
    ''' <summary>
    ''' Active days per month, used as the denominator of FC and as the multiplier in CalcQaux; the
    ''' GiorniAtt setter keeps mGiorniAttTot equal to their running sum.
    ''' </summary>
    Protected mGiorniAtt(12) As Integer
    Protected mGiorniAttTot As Integer
    ''' <summary>
    ''' mFpNren and mFpRen weigh QinTot in the denominator of CalcEta; with the defaults 1 and 0,
    ''' Qin counts once.
    ''' </summary>
    Protected mFpNren As Double = 1
    Protected mFpRen As Double = 0
    Protected mCO2(12) As Double
    Protected mCO2tot As Double

    Public QoutRif(12) As Double
    Public QinRif(12) As Double
    Public QpNrenRif(12) As Double
    Public QpRenRif(12) As Double
    Public QoutTotRif As Double
    Public QinTotRif As Double
    Public QpNrenTotRif As Double
    Public QpRenTotRif As Double

    Public QoutClass(12) As Double
    Public QinClass(12) As Double
    Public QpNrenClass(12) As Double
    Public QpRenClass(12) As Double
    Public QoutTotClass As Double
    Public QinTotClass As Double
    Public QpNrenTotClass As Double
    Public QpRenTotClass As Double

    Public QpNrenTot199 As Double

    Public etaRif As Double = 1
    Public etaClass As Double = 1
    Public eta199 As Double = 1

    ''' <summary>
    ''' The copy takes only descr and Eta, on an instance built with the same service flag; monthly
    ''' arrays and other settings start from constructor defaults.
    ''' </summary>
    Public Function Clone() As ClsSistema
        Clone = New ClsSistema(mBservizio)
        With Clone
            .descr = descr
            .Eta = mEta
        End With
    End Function

    ''' <summary>
    ''' Compares a month's Qout with running at PhiPn for every hour of the active days. Example:
    ''' Qout = 3600, PhiPn = 10 and 30 days give 3600/(10*24*30) = 0.5. With PhiPn at 0 or below, FC
    ''' is 1, so CalcQaux charges full Qaux.
    ''' </summary>
    Protected Sub CalcFC(ByVal Index As Integer)
        If mPhiPn > 0 Then
            If mGiorniAtt(Index) > 0 Then
                mFC(Index) = mQout(Index) / (mPhiPn * 24 * mGiorniAtt(Index))
            Else
                mFC(Index) = 0 'annulla il c.f. nei mesi non considerati nel periodo di attivazione
            End If
        Else
            mFC(Index) = 1
        End If
    End Sub

    Default Public Overridable ReadOnly Property FC(ByVal Index As Integer) As Double
        Get
            FC = mFC(Index)
        End Get
    End Property

    ''' <summary>
    ''' Order matters: CalcQl and CalcQaux must fill their arrays before Qin is formed, and CalcQtot
    ''' runs last so the totals reflect them. Heating example: Qout = 100, Ql = 25, QlRh = 0 and
    ''' Qaux = 36 give 100 + 25 - 0 - 0.85*36 = 94.4.
    ''' </summary>
    Public Overridable Sub CalcQin()
        CalcQl()
        CalcQaux()
        For ik As Integer = 1 To 12
            If mBservizio = 1 Then
                mQin(ik) = mQout(ik) + mQl(ik) 'raffrescamento
            Else 'riscaldamento
                mQin(ik) = mQout(ik) + mQl(ik) - mQlRh(ik) - mKaux * mQaux(ik)
            End If
            If mQin(ik) < 0 Then mQin(ik) = 0
        Next
        CalcQtot()
    End Sub

    ''' <summary>
    ''' Refreshes the totals first, then divides QoutTot by weighted QinTot plus QauxTot weighted by
    ''' fPnr(0) + fPr(0). When QinTot is 0 or less, Eta is left unchanged.
    ''' </summary>
    Protected Overridable Sub CalcEta()
        CalcQtot()
        If mQinTot > 0 Then mEta = mQoutTot / (mQinTot * (mFpNren + mFpRen) + (fPnr(0) + fPr(0)) * mQauxTot)
    End Sub

    ''' <summary>
    ''' Ql = Qout*(1 - Eta)/Eta, so Eta = 0.8 and Qout = 100 give 25. With Eta = 0 the array keeps
    ''' its previous values, and months with negative Qout get 0.
    ''' </summary>
    Protected Overridable Sub CalcQl()
        If mEta <> 0 Then
            For ik As Integer = 1 To 12
                If mQout(ik) < 0 Then
                    mQl(ik) = 0
                Else
                    mQl(ik) = mQout(ik) * (1 - mEta) / mEta
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' With Bfunz = 1, Qaux scales with FC capped at 1; otherwise full Waux is charged on each
    ''' active day. Example: Waux = 100, FC = 0.5 and 30 days give 100*0.5*0.024*30 = 36.
    ''' </summary>
    Protected Overridable Sub CalcQaux()
        Dim pts As Double
        For ik As Integer = 1 To 12
            If mBfunz = 1 Then
                pts = mFC(ik)
            Else
                pts = 1
            End If
            If pts > 1 Then pts = 1
            mQaux(ik) = mWaux * pts * 0.024 * mGiorniAtt(ik)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds every total from zero, replacing the running totals the QpNren and Qaux setters
    ''' keep.
    ''' </summary>
    Public Overridable Sub CalcQtot()
        mQoutTot = 0
        mQinTot = 0
        mQlTot = 0
        mQauxTot = 0
        mQpNrenTot = 0
        mQpRenTot = 0
        mCO2tot = 0
        For ik As Integer = 1 To 12
            mQoutTot += mQout(ik)
            mQlTot += mQl(ik)
            mQinTot += mQin(ik)
            mQauxTot += mQaux(ik)
            mQpNrenTot += mQpNren(ik)
            mQpRenTot += mQpRen(ik)
            mCO2tot += mCO2(ik)
        Next
        ' When Eta is still 0 and the primary totals are positive, Eta falls back to
        ' QoutTot/(QpNrenTot + QpRenTot).
        If mEta = 0 Then
            If mQpNrenTot + mQpRenTot > 0 Then
                mEta = mQoutTot / (mQpNrenTot + mQpRenTot)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every month starts fully active with FC = 1. The day counts come from GiorniMese, while the
    ''' total is set to 365 directly rather than summed.
    ''' </summary>
    Public Sub New(ByVal bs As Byte)
        mBservizio = bs
        For ik As Integer = 1 To 12
            mFC(ik) = 1
        Next
        If mBservizio = 1 Then
            mKaux = 0
        Else
            mKaux = 0.85
        End If
        For ik As Integer = 1 To 12
            mGiorniAtt(ik) = GiorniMese(ik)
        Next
        mGiorniAttTot = 365
    End Sub

    Public Property GiorniAtt(ByVal Index As Integer) As Integer
        Get
            GiorniAtt = mGiorniAtt(Index)
        End Get
        Set(ByVal Value As Integer)
            ' The total moves by the difference between the new and old values, e.g. 31 to 15
            ' lowers it by 16. FC is not recomputed here, so set active days before Qout or PhiPn.
            mGiorniAttTot -= mGiorniAtt(Index)
            mGiorniAtt(Index) = Value
            mGiorniAttTot += mGiorniAtt(Index)
        End Set
    End Property

    Public Overridable Property PhiPn() As Double
        Get
            PhiPn = mPhiPn
        End Get
        Set(ByVal Value As Double)
            ' A new PhiPn changes the denominator of FC, so all twelve months are refreshed.
            mPhiPn = Value
            For ik As Integer = 1 To 12 : CalcFC(ik) : Next
        End Set
    End Property

    Public Overridable Property Bfunz() As Byte
        Get
            Bfunz = mBfunz
        End Get
        Set(ByVal Value As Byte)
            mBfunz = Value
            ' Setting the flag reruns the whole CalcQin chain, so Qout, Eta, Waux and active days
            ' should already be in place.
            CalcQin()
        End Set
    End Property

    Public Overridable Property Bservizio() As Byte
        Get
            Bservizio = mBservizio
        End Get
        Set(ByVal Value As Byte)
            mBservizio = Value
        End Set
    End Property
    Public Overridable Property Eta() As Double
        Get
            Eta = mEta
        End Get
        Set(ByVal Value As Double)
            mEta = Value
        End Set
    End Property

    Public Property QpRen(ByVal Index As Integer) As Double
        Get
            QpRen = mQpRen(Index)
        End Get
        Set(ByVal Value As Double)
            mQpRen(Index) = Value
        End Set
    End Property

    Public Property QpNren(ByVal Index As Integer) As Double
        Get
            QpNren = mQpNren(Index)
        End Get
        Set(ByVal Value As Double)
            ' Swaps the old monthly value for the new one in mQpNrenTot; QpRen has no such update,
            ' and its total is refreshed only by CalcQtot.
            mQpNrenTot -= mQpNren(Index)
            mQpNren(Index) = Value
            mQpNrenTot += mQpNren(Index)
        End Set
    End Property

    Public Property Qout(ByVal Index As Integer) As Double
        Get
            Qout = mQout(Index)
        End Get
        Set(ByVal Value As Double)
            mQout(Index) = Value
            ' Refreshes this month's FC from the current PhiPn and active days.
            CalcFC(Index)
        End Set
    End Property

    Public Property Qin(ByVal Index As Integer) As Double
        Get
            Qin = mQin(Index)
        End Get
        Set(ByVal Value As Double)
            mQin(Index) = Value
        End Set
    End Property

    Public Property Waux() As Double
        Get
            Waux = mWaux
        End Get
        Set(ByVal Value As Double)
            mWaux = Value
        End Set
    End Property

    Public Property Qaux(ByVal Index As Integer) As Double
        Get
            Qaux = mQaux(Index)
        End Get
        Set(ByVal Value As Double)
            ' Keeps mQauxTot in step by removing the old monthly value before adding the new one.
            mQauxTot -= mQaux(Index)
            mQaux(Index) = Value
            mQauxTot += mQaux(Index)
        End Set
    End Property

    Public Property Ql(ByVal Index As Integer) As Double
        Get
            Ql = mQl(Index)
        End Get
        Set(ByVal Value As Double)
            mQl(Index) = Value
        End Set
    End Property

    Public Property Frh() As Double
        Get
            Frh = mFrh
        End Get
        Set(ByVal Value As Double)
            mFrh = Value
        End Set
    End Property

    Public ReadOnly Property GiorniAttTot() As Integer
        Get
            GiorniAttTot = mGiorniAttTot
        End Get
    End Property

    Public ReadOnly Property QlRhTot() As Double
        Get
            QlRhTot = mQlRhTot
        End Get
    End Property

    Public ReadOnly Property QlRh(ByVal Index As Integer) As Double
        Get
            QlRh = mQlRh(Index)
        End Get
    End Property

    Public Property QpRenTot() As Double
        Get
            QpRenTot = mQpRenTot
        End Get
        Set(ByVal Value As Double)
            mQpRenTot = Value
        End Set
    End Property
    Public Property QpNrenTot() As Double
        Get
            QpNrenTot = mQpNrenTot
        End Get
        Set(ByVal Value As Double)
            mQpNrenTot = Value
        End Set
    End Property
    Public ReadOnly Property QinTot() As Double
        Get
            QinTot = mQinTot
        End Get
    End Property
    Public ReadOnly Property QoutTot() As Double
        Get
            QoutTot = mQoutTot
        End Get
    End Property
    Public ReadOnly Property QauxTot() As Double
        Get
            QauxTot = mQauxTot
        End Get
    End Property

    Public ReadOnly Property QlTot() As Double
        Get
            QlTot = mQlTot
        End Get
    End Property

End Class
