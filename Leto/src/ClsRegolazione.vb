''' <summary>
''' Stores one regol row for each IDimp, IDzona and service code, and turns its IDreg, carReg and
''' tipoEmiss codes into the inherited mEta, from which the monthly mQl and mQin values are derived.
''' Both Apri overloads load the codes and then call CalcEta before CalcQin, because CalcQl divides
''' by mEta. CalcEta uses fixed values when mBservizio is 3 and reads the etaRg table on
''' modIO.connLeto otherwise. The setters for the codes rerun CalcEta, and the Bcontab setter reruns
''' CalcQin. Salva deletes the row and writes it again, and creates the table when the delete fails.
''' </summary>
Public Class ClsRegolazione : Inherits ClsSistema

    Private mIDreg As Byte
    Private mCarReg As Byte
    Private mTipoEmiss As Byte

    Private mEtaCorr(0 To 12) As Double
    Private mBcontab As Byte

    ''' <summary>
    ''' Deleting and then inserting keeps one row per IDimp, IDzona and bServizio. Any failure of
    ''' the DELETE is treated as a missing table, so CreaTabella runs and the INSERT goes ahead on
    ''' the new table.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer, ByVal IDzo As Integer)

        Dim dbCmd As New OleDb.OleDbCommand("DELETE FROM regol WHERE IDimp=" & CStr(IDimp) _
                                            & " AND IDzona=" & CStr(IDzo) & " AND bServizio=" & mBservizio, cnn)
        Try

            dbCmd.ExecuteNonQuery()

        Catch ex As Exception

            CreaTabella(cnn)

        End Try

        dbCmd.CommandText = "INSERT INTO regol (IDimp, IDzona, bServizio, IDreg, carReg) VALUES (" _
                             & IDimp & ", " & IDzo & ", " & mBservizio & ", " _
                             & mIDreg & ", " & mCarReg & ")"
        dbCmd.ExecuteNonQuery()

        ' The tipoEmiss and bContab UPDATEs match the same three keys, so they fill in the row
        ' that was just inserted.
        dbCmd.CommandText = "UPDATE regol SET tipoEmiss=" & mTipoEmiss _
               & " WHERE IDimp=" & IDimp & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
        dbCmd.ExecuteNonQuery()

        dbCmd.CommandText = "UPDATE regol SET bContab=" & mBcontab _
                   & " WHERE IDimp=" & IDimp & " AND IDzona=" & IDzo & " AND bServizio=" & mBservizio
        dbCmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Expects a reader the caller has already moved onto a row. A stored tipoEmiss of 0 or 1
    ''' leaves the current field as it is. A missing or unreadable tipoEmiss is ignored, while the
    ''' same case for bContab resets it to 0.
    ''' </summary>
    Public Sub Apri(ByRef dr As OleDb.OleDbDataReader)

        mIDreg = dr("IDreg")
        mCarReg = dr("carReg")
        Try
            If CByte(dr("tipoEmiss")) > 1 Then mTipoEmiss = dr("tipoEmiss")
        Catch ex As Exception

        End Try

        Try
            mBcontab = dr("bContab")
        Catch ex As Exception
            mBcontab = 0
        End Try

        ' The order matters: CalcQl uses mEta, and when mEta is 0 it leaves mQl unchanged.
        CalcEta()
        CalcQin()

    End Sub

    Public Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer, ByVal IDzo As Integer)

        Dim dbCmd As New OleDb.OleDbCommand("SELECT * FROM regol WHERE IDimp=" & CStr(IDimp) _
                                            & " AND IDzona=" & CStr(IDzo) & " AND bServizio=" & mBservizio, cnn)
        Dim dr As OleDb.OleDbDataReader = dbCmd.ExecuteReader

        Try
        dr.Read()
        mIDreg = dr("IDreg")
        mCarReg = dr("carReg")
        Try
            If CByte(dr("tipoEmiss")) > 1 Then mTipoEmiss = dr("tipoEmiss")
        Catch ex As Exception

        End Try

        Try
            mBcontab = dr("bContab")
        Catch ex As Exception
            mBcontab = 0
        End Try

        Finally
        dr.Close()
        End Try

        CalcEta()
        CalcQin()

    End Sub

    ''' <summary>
    ''' A failure here is shown in a message box and not rethrown, so the INSERT that follows in
    ''' Salva is the statement that raises.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)

        Dim sSQL As String

        sSQL = "CREATE TABLE regol (
        IDimp INTEGER Default 0,
        IDzona INTEGER Default 0,
        Bservizio BYTE Default 0,

        IDreg DOUBLE Default 0,
        CarReg DOUBLE Default 0,

        tipoEmiss BYTE Default 1,
        bContab BYTE Default 0)"

        Dim dbCmd As New OleDb.OleDbCommand(sSQL, cnn)

        Try
            dbCmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Public Property Bcontab As Byte
        Set(ByVal value As Byte)
            mBcontab = value
            CalcQin()
        End Set
        Get
            Bcontab = mBcontab
        End Get
    End Property

    ''' <summary>
    ''' CalcQl reads months 1 to 12, and slot 0 is not used there. The setter does not recalculate,
    ''' so CalcQin must be called after changing these values.
    ''' </summary>
    Default Public Shadows Property EtaCorr(ByVal Index As Integer) As Double
        Get
            EtaCorr = mEtaCorr(Index)
        End Get
        Set(ByVal Value As Double)
            mEtaCorr(Index) = Value
        End Set
    End Property

    Public Property IDreg As Byte
        Set(ByVal value As Byte)
            mIDreg = value
            ' The code setters refresh only mEta, and mQl and mQin catch up on the next CalcQin.
            CalcEta()
        End Set
        Get
            IDreg = mIDreg
        End Get
    End Property

    Public Property CarReg As Byte
        Set(ByVal value As Byte)
            mCarReg = value
            CalcEta()
        End Set
        Get
            CarReg = mCarReg
        End Get
    End Property

    Public Property TipoEmiss As Byte
        Set(ByVal value As Byte)
            mTipoEmiss = value
            CalcEta()
        End Set
        Get
            TipoEmiss = mTipoEmiss
        End Get
    End Property

    ''' <summary>
    ''' The initializer goes through each setter, so the copy recomputes mEta and mQin from the
    ''' codes. mEtaCorr values are not copied.
    ''' </summary>
    Public Function Clone() As ClsRegolazione

        Clone = New ClsRegolazione(mBservizio) With {.IDreg = mIDreg, .CarReg = mCarReg,
            .TipoEmiss = mTipoEmiss, .Bcontab = mBcontab}


    End Function
    Protected Overrides Sub CalcEta()

        'eta convenzionale di Regolazione

        If mBservizio = 3 Then

            ' Combinations that are not listed, such as IDreg 0 or carReg 0, leave the previous
            ' mEta in place.
            Select Case mIDreg
                Case 1

                    Select Case mCarReg
                        Case 1
                            mEta = 0.84
                        Case 2, 3
                            mEta = 0.9
                    End Select

                Case 2
                    Select Case mCarReg
                        Case 1
                            mEta = 0.93
                        Case 2
                            mEta = 0.95
                        Case 3
                            mEta = 0.97
                    End Select

                Case 3
                    Select Case mCarReg
                        Case 1
                            mEta = 0.94
                        Case 2
                            mEta = 0.96
                        Case 3
                            mEta = 0.98
                    End Select

            End Select

        Else

            Dim dbCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("", modIO.connLeto)
            Dim dr As OleDb.OleDbDataReader

            ' IDreg 0 and 1 both read the reg 1 row whatever carReg is. Higher IDreg values also
            ' filter on car.
            If (mIDreg < 2) Then
                dbCmd.CommandText = "SELECT * FROM etaRg WHERE reg = 1"
            Else
                dbCmd.CommandText = "SELECT * FROM etaRg WHERE reg = " & CStr(mIDreg) & " AND car=" & CStr(mCarReg)
            End If

            dr = dbCmd.ExecuteReader

            If mTipoEmiss = 0 Then mTipoEmiss = 1

            If dr.HasRows Then
                dr.Read()
                ' The column is picked by position: tipoEmiss 1 reads column 3 and tipoEmiss 2
                ' reads column 4.
                mEta = dr(2 + mTipoEmiss)
            Else
                mEta = 0.0
            End If

            dr.Close()

            ' IDreg 0 reuses the reg 1 row and is then lowered, so a stored 0.92 becomes 0.87.
            If (mIDreg = 0) Then mEta -= 0.05

        End If

    End Sub

    Public Overrides Sub CalcQin()

        Dim M As Integer

        CalcQl()
        CalcQaux()
        For M = 1 To 12
            If (mBservizio = 1) Then
                mQin(M) = mQout(M) + mQl(M)
            Else
                ' Example: Qout 100, Ql 10, QlRh 5, Kaux 0.5 and Qaux 4 give 100 + 10 − 5 − 2 =
                ' 103. With bContab 1 this becomes 92.7.
                mQin(M) = mQout(M) + mQl(M) - mQlRh(M) - mKaux * mQaux(M)
            End If
            If mQin(M) < 0 Then mQin(M) = 0
            If mBcontab = 1 Then mQin(M) *= 0.9
        Next

        CalcQtot()

    End Sub

    Protected Overrides Sub CalcQl()

        Dim M As Integer

        ' When mEta is 0, mQl and mQlTot keep their earlier values.
        If mEta <> 0 Then

            If (mIDreg <= 1 And mBservizio = 0) Then
                For M = 1 To 12
                    If mEtaCorr(M) = 0 Then
                        mQl(M) = 0
                    Else
                        ' This makes Qout + Ql equal Qout / eta, so eta 0.9 with Qout 90 gives Ql
                        ' 10. A month whose mEtaCorr is 0 gets no loss.
                        mQl(M) = mQout(M) * (1 - mEtaCorr(M)) / mEtaCorr(M)
                    End If
                Next
            Else
                For M = 1 To 12
                    mQl(M) = mQout(M) * (1 - mEta) / mEta
                Next
            End If

            mQlTot = 0
            For M = 1 To 12
                mQlTot += mQl(M)
            Next

        End If

    End Sub

	''' <summary>
	''' Because CalcEta runs here, any service code other than 3 queries etaRg through
	''' modIO.connLeto, so that connection must already be open.
	''' </summary>
	Public Sub New(ByVal bs As Byte)

		MyBase.New(bs)
		CalcEta() ' IDreg 0 is a category too (heating: manual only), as Apri computes it

	End Sub

End Class
