''' <summary>
''' Holds the storage tanks of one system and adds their monthly losses to the demand inherited from
''' ClsSistema. Apri loads every tank row for a plant and service, then CalcQin sums each tank's Ql
''' and Qlrh per month and sets mQin = mQout + Ql − Qlrh, along with yearly totals. mQout must
''' already hold values when CalcQin runs. When Bassente is nonzero, tank losses count as zero, so
''' mQin equals mQout.
''' </summary>
Public Class ClsAccumulo
    Inherits ClsSistema
    Public serbatoi As New List(Of ClsSerbatoio)
    Public Bassente As Byte = 0
    Public Sub Salva(ByRef cnn As OleDb.OleDbConnection, IDimp As Integer)
        Dim i As Integer

        ' Tanks get IDs 1, 2, 3… in list order, and Apri reads them back ORDER BY ID, so the order
        ' survives a save and reload.
        For Each serb In serbatoi
            i = i + 1
            serb.Salva(cnn, IDimp, i, Bassente)
        Next
    End Sub
    Public Sub Apri(ByRef cnn As OleDb.OleDbConnection, IDimp As Integer, bServizio As Byte)
        Dim cmd As New OleDb.OleDbCommand("SELECT * FROM accum WHERE IDimp=" & IDimp & " AND bServizio=" & bServizio & " ORDER BY ID", cnn)
        Dim dr As OleDb.OleDbDataReader
        dr = cmd.ExecuteReader
        Do While dr.Read
            Dim serb As New ClsSerbatoio(bServizio)
            serb.Apri(cnn, IDimp, CType(dr("ID"), Integer))
            serbatoi.Add(serb)
        Loop
        dr.Close()
        CalcQin()
    End Sub
    Public Function Clone() As ClsAccumulo
        Dim NewAcc As New ClsAccumulo(mBservizio)
        With NewAcc
            .Bassente = Bassente
            For Each serb In serbatoi
                Dim newSerb As ClsSerbatoio
                newSerb = serb.Clone
                .serbatoi.Add(newSerb)
            Next
        End With
        Return NewAcc
    End Function

    Public Overrides Sub CalcQin()
        For i As Integer = 1 To 12
            mQl(i) = 0
            mQlRh(i) = 0
        Next
        If Bassente = 0 Then
            For Each serb In serbatoi
                serb.calcQl()
                For i As Integer = 1 To 12
                    mQl(i) += serb.Ql(i)
                    mQlRh(i) += serb.Qlrh(i)
                Next
            Next
        End If

        mQoutTot = 0
        mQlTot = 0
        mQinTot = 0
        mQlRhTot = 0

        For i As Integer = 1 To 12
            mQoutTot += mQout(i)
            mQlTot += mQl(i)
            mQlRhTot += mQlRh(i)
            mQin(i) = mQout(i) + mQl(i) - mQlRh(i)
            mQinTot = mQinTot + mQin(i)
        Next
    End Sub



    Public Sub New(bs As Byte)
        MyBase.New(bs)
    End Sub

End Class
