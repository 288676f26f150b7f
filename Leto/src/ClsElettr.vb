''' <summary>
''' Splits each month's electricity demand against local production and turns the result into
''' renewable and non-renewable primary energy. Calcola works on the private monthly arrays, which
''' are filled through the indexed properties. CalcolaRif does the same on the public reference
''' arrays, and both rebuild their totals from scratch. CalcTot only re-sums the stored monthly
''' values without recomputing them. Arrays are declared (12), so indices 1 to 12 are the months and
''' index 0 is left unused.
''' </summary>
Public Class ClsElettr
    Private mQndEl(12) As Double
    Private mQprod(12) As Double
    Private mQused(12) As Double
    Private mQdel(12) As Double
    Private mQexp(12) As Double
    Private mQpRen(12) As Double
    Private mQpNren(12) As Double
    Private mQdelTot As Double
    Private mQndElTot As Double
    Private mQprodTot As Double
    Private mQusedTot As Double
    Private mQexpTot As Double
    Private mQpRenTot As Double
    Private mQpNrenTot As Double
    ''' <summary>
    ''' FpRen defaults to 1 and FpNren to 0, so unless they are changed, self-used energy counts
    ''' wholly as renewable.
    ''' </summary>
    Private mFpRen As Double = 1.0R
    Private mFpNren As Double = 0.0R
    Private mQcgElIn(12) As Double
    Private mQcgElInTot As Double

    'Variabili di riferimento

    Public QndElRif(12) As Double
    Public QprodRif(12) As Double
    Public QusedRif(12) As Double
    Public QdelRif(12) As Double
    Public QexpRif(12) As Double
    Public QelJouleRif(12) As Double
    Public QndElRifTot As Double
    Public QprodRifTot As Double
    Public QusedRifTot As Double
    Public QdelRifTot As Double
    Public QexpRifTot As Double
    Public QpRenRif(12) As Double
    Public QpNrenRif(12) As Double
    Public QpRenRifTot As Double
    Public QpNrenRifTot As Double


    ''' <summary>
    ''' Use this after writing the monthly arrays directly through the properties; the
    ''' demand/production split itself is not redone here.
    ''' </summary>
    Public Sub CalcTot()
        mQprodTot = 0.0R
        mQndElTot = 0.0R
        mQusedTot = 0.0R
        mQdelTot = 0.0R
        mQexpTot = 0.0R
        mQpRenTot = 0.0R
        mQpNrenTot = 0.0R
        For i As Integer = 1 To 12
            mQprodTot += mQprod(i)
            mQndElTot += mQndEl(i)
            mQusedTot += mQused(i)
            mQdelTot += mQdel(i)
            mQexpTot += mQexp(i)
            mQpRenTot += mQpRen(i)
            mQpNrenTot += mQpNren(i)
        Next
    End Sub

    ''' <summary>
    ''' Example for one month: QndElRif 100 and QprodRif 30 give used 30, delivered 70 and exported
    ''' 0; with QprodRif 120 they give used 100, delivered 0 and exported 20.
    ''' </summary>
    Public Sub CalcolaRif()
        QndElRifTot = 0.0R
        QusedRifTot = 0.0R
        QdelRifTot = 0.0R
        QexpRifTot = 0.0R
        For i As Integer = 1 To 12
            QusedRif(i) = Math.Min(QndElRif(i), QprodRif(i))
            QdelRif(i) = QndElRif(i) - QusedRif(i)
            ' The clamps only matter for negative inputs, since used is already the minimum of the
            ' two values.
            If QdelRif(i) < 0.0R Then QdelRif(i) = 0.0R
            QexpRif(i) = QprodRif(i) - QusedRif(i)
            If QexpRif(i) < 0.0R Then QexpRif(i) = 0.0R
            QndElRifTot += QndElRif(i)
            QusedRifTot += QusedRif(i)
            QdelRifTot += QdelRif(i)
            QexpRifTot += QexpRif(i)
        Next
        QpNrenRifTot = 0.0R
        QpRenRifTot = 0.0R
        For i As Integer = 1 To 12
            ' Delivered energy is weighted by the first entry of fPr and fPnr, and self-used
            ' energy by FpRen and FpNren. The two loops must stay in this order because this one
            ' reads QdelRif and QusedRif from the first.
            QpRenRif(i) = QdelRif(i) * fPr(0) + QusedRif(i) * mFpRen
            QpNrenRif(i) = QdelRif(i) * fPnr(0) + QusedRif(i) * mFpNren
            QpNrenRifTot += QpNrenRif(i)
            QpRenRifTot += QpRenRif(i)
        Next
    End Sub
    ''' <summary>
    ''' Same split as CalcolaRif, applied to the private arrays, but in one loop that also fills the
    ''' primary-energy arrays and all seven totals. Example: demand 80, production 50 and FpRen 1
    ''' give used 50, delivered 30, exported 0 and QpRen = 30·fPr(0) + 50.
    ''' </summary>
    Public Sub Calcola()
        mQprodTot = 0.0R
        mQndElTot = 0.0R
        mQusedTot = 0.0R
        mQdelTot = 0.0R
        mQexpTot = 0.0R
        mQpNrenTot = 0.0R
        mQpRenTot = 0.0R
        For i As Integer = 1 To 12
            mQused(i) = Math.Min(mQndEl(i), mQprod(i))
            mQdel(i) = mQndEl(i) - mQused(i)
            If mQdel(i) < 0.0R Then mQdel(i) = 0.0R
            mQexp(i) = mQprod(i) - mQused(i)
            If mQexp(i) < 0.0R Then mQexp(i) = 0.0R
            mQpRen(i) = mQdel(i) * fPr(0) + mQused(i) * mFpRen
            mQpNren(i) = mQdel(i) * fPnr(0) + mQused(i) * mFpNren

            mQprodTot += mQprod(i)
            mQndElTot += mQndEl(i)
            mQusedTot += mQused(i)
            mQdelTot += mQdel(i)
            mQexpTot += mQexp(i)
            mQpNrenTot += mQpNren(i)
            mQpRenTot += mQpRen(i)
        Next
    End Sub
    Public Property FpRen As Double
        Get
            Return mFpRen
        End Get
        Set(value As Double)
            mFpRen = value
        End Set
    End Property
    Public Property FpNren As Double
        Get
            Return mFpNren
        End Get
        Set(value As Double)
            mFpNren = value
        End Set
    End Property

    ''' <summary>
    ''' As the default property, elettr(i) reads or writes the demand of month i; indices outside 0
    ''' to 12 throw.
    ''' </summary>
    Default Public Property QndEl(Index As Integer) As Double
        Get
            Return mQndEl(Index)
        End Get
        Set(value As Double)
            mQndEl(Index) = value
        End Set
    End Property
    Public Property Qprod(Index As Integer) As Double
        Get
            Return mQprod(Index)
        End Get
        Set(value As Double)
            mQprod(Index) = value
        End Set
    End Property
    ''' <summary>
    ''' Values set by hand through Qused, Qdel, Qexp, QpRen or QpNren are overwritten by the next
    ''' Calcola.
    ''' </summary>
    Public Property Qused(Index As Integer) As Double
        Get
            Return mQused(Index)
        End Get
        Set(value As Double)
            mQused(Index) = value
        End Set
    End Property
    Public Property Qdel(Index As Integer) As Double
        Get
            Return mQdel(Index)
        End Get
        Set(value As Double)
            mQdel(Index) = value
        End Set
    End Property
    Public Property Qexp(Index As Integer) As Double
        Get
            Return mQexp(Index)
        End Get
        Set(value As Double)
            mQexp(Index) = value
        End Set
    End Property
    Public Property QpRen(Index As Integer) As Double
        Get
            Return mQpRen(Index)
        End Get
        Set(value As Double)
            mQpRen(Index) = value
        End Set
    End Property
    Public Property QpNren(Index As Integer) As Double
        Get
            Return mQpNren(Index)
        End Get
        Set(value As Double)
            mQpNren(Index) = value
        End Set
    End Property
    ''' <summary>
    ''' Totals are only as fresh as the last Calcola or CalcTot call.
    ''' </summary>
    Public ReadOnly Property QndElTot As Double
        Get
            Return mQndElTot
        End Get
    End Property
    Public ReadOnly Property Qprodtot As Double
        Get
            Return mQprodTot
        End Get
    End Property

    Public ReadOnly Property Qusedtot As Double
        Get
            Return mQusedTot
        End Get
    End Property
    Public ReadOnly Property QdelTot As Double
        Get
            Return mQdelTot
        End Get
    End Property
    Public ReadOnly Property QexpTot As Double
        Get
            Return mQexpTot
        End Get
    End Property
    Public ReadOnly Property QpRenTot As Double
        Get
            Return mQpRenTot
        End Get
    End Property

    Public ReadOnly Property QpNrenTot As Double
        Get
            Return mQpNrenTot
        End Get
    End Property
End Class
