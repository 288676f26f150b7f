' Holds one auxiliary consumer and keeps its power figures consistent. Whenever an input is set
' through a property, CalcWaux recomputes Phi, Eta and Waux. It uses the air formulas when the
' constructor's flag is 0 and the water formulas otherwise. Both Apri overloads load a row of the
' auxDistr table keyed by IDimp, IDaux and bServizio, and Salva writes that row back by deleting
' and reinserting it, creating the table if the delete fails. Loading assigns fields directly
' without running CalcWaux, so Phi keeps its previous value (0 on a new instance). The monthly
' Qout array is copied by Clone but is neither saved nor loaded.
Imports System.Data.OleDb
Imports torvemex.base
Public Class ClsAuxDistr
    Public descr As String
    ''' <summary>
    ''' Fixed by the constructor and exposed read-only; 0 selects the air branch of CalcWaux, any
    ''' other value the water branch. Salva writes it as bAria, but Apri does not read it back.
    ''' </summary>
    Private mBaria As Byte
    Public bFunz As Byte
    Public bTipo As Byte
    Private mEta As Double
    Private mPhi As Double
    Private mRho As Double
    Private mV As Double
    Private mH As Double
    Private mBtrifase As Byte
    Private mBcalcW As Byte
    ''' <summary>
    ''' Multiplier used by the electrical Waux formula: 1.73 when mBtrifase is 1 and 1 otherwise.
    ''' The Btrifase setter and both Apri overloads keep it in step, since it is not stored in the
    ''' table.
    ''' </summary>
    Private mK As Double
    Private mTV As Double
    Private mI As Double
    Private mAngPhi As Double
    Private mWaux As Double
    Private mPhiSc As Double
    Private mIndGen As Byte
    ''' <summary>
    ''' Monthly values addressed 1 to 12 through the default Qout property.
    ''' </summary>
    Dim mQout(12) As Double

    Public Sub Salva(ByRef cnn As OleDbConnection, ByVal IDimp As Integer, ByVal IDaux As Integer, ByVal bServizio As Byte)
        Dim cmd As New OleDbCommand("DELETE FROM auxDistr WHERE IDimp=" & IDimp & " AND IDaux=" & IDaux & " AND bServizio=" & bServizio, cnn)
        'chiave primaria impone delete
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' If the DELETE throws, the table is assumed missing: CreaTabella builds it and the
            ' INSERT below runs on the new empty table.
            CreaTabella(cnn)
        End Try
        ' Only descr goes in as a positional ? parameter, because OleDb binds by order rather than
        ' by the @descr name. A Nothing description is stored as an empty string, and the key
        ' values and bFunz are concatenated into the text.
        cmd.CommandText = "INSERT INTO auxDistr (IDimp,IDaux,bServizio,descr,bFunz) VALUES (" & IDimp & "," & IDaux & "," & bServizio & _
            ",?," & bFunz & ")"
        cmd.Parameters.AddWithValue("@descr", If(descr, ""))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

        ' The remaining columns are written by separate UPDATEs on the same key, so they depend on
        ' the INSERT above having created the row. Double values pass through VirgPunto before
        ' concatenation.
        cmd.CommandText = "UPDATE auxDistr SET bAria=" & mBaria & " WHERE IDimp=" & IDimp & _
            " AND IDaux=" & IDaux & " AND bServizio=" & bServizio
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE auxDistr SET V=" & VirgPunto(mV.ToString) & ",H=" & VirgPunto(mH.ToString) & ",eta=" & VirgPunto(mEta.ToString) & _
            ",bTrifase=" & mBtrifase & ",TV=" & VirgPunto(mTV.ToString) & ",I=" & VirgPunto(mI.ToString) & ",angPhi=" & VirgPunto(mAngPhi.ToString) & _
            " WHERE IDimp=" & IDimp & " AND IDaux=" & IDaux & " AND bServizio=" & bServizio
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE auxDistr SET bCalcW=" & mBcalcW & " WHERE IDimp=" & IDimp & _
            " AND IDaux=" & IDaux & " AND bServizio=" & bServizio
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE auxDistr SET Waux=" & VirgPunto(mWaux.ToString) & " WHERE IDimp=" & IDimp & _
            " AND IDaux=" & IDaux & " AND bServizio=" & bServizio
        cmd.ExecuteNonQuery()
        ' bTipo, indGen and PhiSc are saved only for rows with bServizio = 1; rows for other
        ' services keep the column defaults.
        If bServizio = 1 Then
            cmd.CommandText = "UPDATE auxDistr SET bTipo=" & bTipo & " WHERE IDimp=" & IDimp & _
                " AND IDaux=" & IDaux & " AND bServizio=" & bServizio
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE auxDistr SET indGen=" & mIndGen & " WHERE IDimp=" & IDimp & _
                " AND IDaux=" & IDaux & " AND bServizio=" & bServizio
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE auxDistr SET PhiSc=" & VirgPunto(mPhiSc.ToString) & " WHERE IDimp=" & IDimp & _
                " AND IDaux=" & IDaux & " AND bServizio=" & bServizio
            cmd.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Reads the current row of a reader the caller has already positioned with Read. Columns
    ''' wrapped in Try are optional: if reading one throws (absent column, or DBNull that CByte/CDbl
    ''' cannot convert), the field keeps its previous value and the load goes on.
    ''' </summary>
    Public Sub Apri(ByRef dr As OleDbDataReader)
        descr = dr("descr").ToString
        bFunz = CByte(dr("bFunz"))
        Try
            bTipo = CByte(dr("bTipo"))
        Catch
        End Try
        Try
            mIndGen = CByte(dr("indGen"))
        Catch
        End Try
        mV = CDbl(dr("V"))
        mH = CDbl(dr("H"))
        Try
            mBcalcW = CByte(dr("bCalcW"))
        Catch ex As Exception

        End Try
        mBtrifase = CByte(dr("bTrifase"))
        ' mK is rebuilt here because it is not stored; CalcWaux is not called, so Phi is not
        ' recomputed on load.
        If mBtrifase = 1 Then mK = 1.73 Else mK = 1
        mTV = CDbl(dr("TV"))
        mI = CDbl(dr("I"))
        mAngPhi = CDbl(dr("angPhi"))
        mEta = CDbl(dr("eta"))
        Try
            mWaux = CDbl(dr("Waux"))
        Catch ex As Exception

        End Try
        Try
            mPhiSc = CDbl(dr("PhiSc"))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same field mapping as the reader overload, but selects the row itself by key. When
    ''' no row matches, every field keeps its current value.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDbConnection, ByVal IDimp As Integer, ByVal IDaux As Integer, ByVal bServizio As Byte)
        Dim cmd As New OleDbCommand("SELECT * FROM auxDistr WHERE IDimp=" & IDimp & " AND IDaux=" & IDaux & " AND bServizio=" & bServizio, cnn)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            descr = dr("descr").ToString
            bFunz = CByte(dr("bFunz"))
            Try
                bTipo = CByte(dr("bTipo"))
            Catch
            End Try
            Try
                mIndGen = CByte(dr("indGen"))
            Catch
            End Try
            mV = CDbl(dr("V"))
            mH = CDbl(dr("H"))
            Try
                mBcalcW = CByte(dr("bCalcW"))
            Catch ex As Exception

            End Try
            mBtrifase = CByte(dr("bTrifase"))
            If mBtrifase = 1 Then mK = 1.73 Else mK = 1
            mTV = CDbl(dr("TV"))
            mI = CDbl(dr("I"))
            mAngPhi = CDbl(dr("angPhi"))
            mEta = CDbl(dr("eta"))
            Try
                mWaux = CDbl(dr("Waux"))
            Catch ex As Exception

            End Try
            Try
                mPhiSc = CDbl(dr("PhiSc"))
            Catch ex As Exception

            End Try
        End If
        dr.Close()
    End Sub

    ''' <summary>
    ''' Creates auxDistr with every column Salva writes, all numeric columns defaulting to 0. A
    ''' failure is only shown in a message box and not rethrown, so Salva continues either way.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDbConnection)
        Dim sqlcc As String = "CREATE TABLE auxDistr (" & vbNewLine & _
        "        IDimp INTEGER DEFAULT  0," & vbNewLine & _
        "        bServizio BYTE DEFAULT  0," & vbNewLine & _
        "        IDaux INTEGER DEFAULT  0," & vbNewLine & _
        "        descr TEXT," & vbNewLine & _
        "        bAria BYTE DEFAULT 0," & vbNewLine & _
        "        bFunz BYTE DEFAULT 0," & vbNewLine & _
        "        bTipo BYTE DEFAULT 0," & vbNewLine & _
        "        bCalcW BYTE DEFAULT 0," & vbNewLine & _
        "        V DOUBLE DEFAULT 0," & vbNewLine & _
        "        H DOUBLE DEFAULT 0," & vbNewLine & _
        "        eta DOUBLE DEFAULT 0," & vbNewLine & _
        "        bTrifase BYTE DEFAULT 0," & vbNewLine & _
        "        TV DOUBLE DEFAULT 0," & vbNewLine & _
        "        I DOUBLE DEFAULT 0," & vbNewLine & _
        "        angPhi DOUBLE DEFAULT 0," & vbNewLine & _
        "        PhiSc DOUBLE DEFAULT 0," & vbNewLine & _
        "        Waux DOUBLE DEFAULT 0," & vbNewLine & _
        "        indGen BYTE DEFAULT 0)"

        Dim cmdcc As New OleDbCommand(sqlcc, cnn)
        Try
            cmdcc.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The copy is filled through the property setters, so CalcWaux runs repeatedly while it is
    ''' built. Phi, and in air mode Eta, are recomputed from the copied inputs. Waux is assigned
    ''' after them, so the clone keeps the source's stored Waux.
    ''' </summary>
    Public Function Clone() As ClsAuxDistr
        Clone = New ClsAuxDistr(mBaria)
        With Clone
            .descr = descr
            .bTipo = bTipo
            .bFunz = bFunz
            .BcalcW = mBcalcW
            .V = mV
            .H = mH
            .Btrifase = mBtrifase
            .TV = mTV
            .I = mI
            .AngPhi = mAngPhi
            .Eta = mEta
            .Waux = mWaux
            .PhiSc = mPhiSc
            .IndGen = mIndGen
            For ik As Integer = 1 To 12
                .Qout(ik) = mQout(ik)
            Next
        End With
    End Function

    ''' <summary>
    ''' The flag switches the water branch of CalcWaux between computing Waux from the electrical
    ''' data (1) and from Phi and Eta (any other value), and Waux is refreshed at once.
    ''' </summary>
    Public Property BcalcW() As Byte
        Get
            BcalcW = mBcalcW
        End Get
        Set(ByVal Value As Byte)
            mBcalcW = Value
            CalcWaux()
        End Set
    End Property

    Public Property IndGen() As Byte
        Get
            IndGen = mIndGen
        End Get
        Set(ByVal Value As Byte)
            mIndGen = Value
        End Set
    End Property

    Public ReadOnly Property Baria() As Byte
        Get
            Baria = mBaria
        End Get
    End Property

    ''' <summary>
    ''' Default indexer, so obj(3) reads month 3. The index is not checked, so any value outside 0
    ''' to 12 throws IndexOutOfRangeException.
    ''' </summary>
    Default Public Property Qout(ByVal Index As Integer) As Double
        Get
            Qout = mQout(Index)
        End Get
        Set(ByVal Value As Double)
            mQout(Index) = Value
        End Set
    End Property

    Public Property V() As Double
        Get
            V = mV
        End Get
        Set(ByVal Value As Double)
            mV = Value
            CalcWaux()
        End Set
    End Property

    Public Property H() As Double
        Get
            H = mH
        End Get
        Set(ByVal Value As Double)
            mH = Value
            CalcWaux()
        End Set
    End Property

    Public Property Btrifase() As Byte
        Get
            Btrifase = mBtrifase
        End Get
        Set(ByVal Value As Byte)
            mBtrifase = Value
            ' mK must be updated before CalcWaux runs, because the electrical formula reads it.
            If mBtrifase = 1 Then
                mK = 1.73
            Else
                mK = 1
            End If
            CalcWaux()
        End Set
    End Property

    Public Property TV() As Double
        Get
            TV = mTV
        End Get
        Set(ByVal Value As Double)
            mTV = Value
            CalcWaux()
        End Set
    End Property

    Public Property I() As Double
        Get
            I = mI
        End Get
        Set(ByVal Value As Double)
            mI = Value
            CalcWaux()
        End Set
    End Property

    Public Property AngPhi() As Double
        Get
            AngPhi = mAngPhi
        End Get
        Set(ByVal Value As Double)
            mAngPhi = Value
            CalcWaux()
        End Set
    End Property

    ''' <summary>
    ''' In air mode CalcWaux overwrites the value just set with one derived from Phi, and in water
    ''' mode with bCalcW = 1 it resets Eta to 0. Only the water branch with bCalcW other than 1
    ''' keeps the assigned efficiency and divides by it.
    ''' </summary>
    Public Property Eta() As Double
        Get
            Eta = mEta
        End Get
        Set(ByVal Value As Double)
            mEta = Value
            CalcWaux()
        End Set
    End Property

    ''' <summary>
    ''' Derived value, assigned only inside CalcWaux, so it changes only when a setter triggers that
    ''' method.
    ''' </summary>
    Public ReadOnly Property Phi() As Double
        Get
            Phi = mPhi
        End Get
    End Property

    ''' <summary>
    ''' Recomputes Phi, Eta and Waux from the current inputs; the setters of V, H, TV, I, AngPhi,
    ''' Eta, Btrifase and BcalcW each call it.
    ''' </summary>
    Private Sub CalcWaux()
        If mBaria = 0 Then 'aria,determinazione di Phi
            mRho = 1
            ' Air example: V = 2 and H = 183.6 give Phi = 1*2*183.6/367.2 = 1, which falls in the
            ' first band.
            mPhi = mRho * mV * mH / 367.2
            Dim ma As Double
            Dim mb As Double
            ' Select Case takes the first matching range, so a boundary value such as exactly 50
            ' uses the lower band. Negative Phi and Phi above 1000 both reach Case Else.
            Select Case mPhi
                Case 0# To 50#
                    ma = 0.5
                    mb = 0.03927729772191673
                Case 50# To 250#
                    ma = 0.26
                    mb = 0.09505703422053233
                Case 250# To 1000#
                    ma = 0.4
                    mb = 0.03812428516965307
                Case Else
                    ma = 0
                    mb = 0.6
            End Select
            ' The guard keeps Log away from zero and negative Phi; those cases report Eta and Waux
            ' as 0.
            If mPhi > 0 Then
                ' Exp(a*Log(Phi)) equals Phi raised to a, so Eta = b*Phi^a. For Phi = 1 this gives
                ' Eta ≈ 0.0393 and Waux ≈ 25.5. In Case Else a = 0, so Eta is the constant 0.6.
                mEta = mb * Math.Exp(ma * Math.Log(mPhi))
                mWaux = mPhi / mEta
            Else
                mEta = 0
                mWaux = 0
            End If
        Else 'acqua
            If mBcalcW = 1 Then 'calcolo di Waux
                mPhi = 0
                mEta = 0
                ' The angle is converted from degrees to radians for Cos. Example: single phase
                ' (mK = 1), TV = 230, I = 10, AngPhi = 60 gives 1*230*10*0.5 = 1150.
                mWaux = mK * mTV * mI * System.Math.Cos(mAngPhi * Math.PI / 180)
            Else 'calcolo di Phi
                ' Water example: V = 0.0102 and H = 10 give Phi = 1000*0.102/102 = 1, and with Eta
                ' = 0.5, Waux = 2. Here Eta is an input, and an Eta of zero or less yields Waux =
                ' 0 instead of a division by zero.
                mPhi = 1000 * mV * mH / 102
                If mEta > 0 Then
                    mWaux = mPhi / mEta
                Else
                    mWaux = 0
                End If
            End If
        End If
    End Sub

    Public Property Waux() As Double
        Get
            Waux = mWaux
        End Get
        Set(ByVal Value As Double)
            ' Stores the value as is without touching Phi or Eta; the next run of CalcWaux
            ' replaces it.
            mWaux = Value
        End Set
    End Property

    Public Property PhiSc() As Double
        Get
            PhiSc = mPhiSc
        End Get
        Set(ByVal Value As Double)
            mPhiSc = Value
        End Set
    End Property

    ''' <summary>
    ''' The air/water choice cannot change after construction; every other field starts at 0 until
    ''' set or loaded.
    ''' </summary>
    Public Sub New(ByVal ba As Byte)
        mBaria = ba
    End Sub
End Class
