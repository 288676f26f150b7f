' Holds one recommendation row (intervento, EP, classe, anni, bRistrutt) and stores it in an OleDb
' table named raccom, keyed by IDcert and nr. Salva deletes any row with that key and then inserts
' the fields. If the delete fails, it calls CreaTabella before inserting. Apri loads the first
' matching row into the fields and leaves them unchanged when there is none. Clone copies all five
' fields into a new instance.
Option Strict Off
Imports System.Data.OleDb
Imports torvemex.base.ZenvozoUtil

Public Class ClsRaccom

    Public intervento As String = ""
    Public EP As Double
    Public classe As String = ""
    Public anni As Integer
    Public bRistrutt As Byte

    Public Sub Salva(ByRef cnn As OleDbConnection, IDcert As Integer, nr As Integer)

        ' Deleting first makes saving the same IDcert and nr twice leave a single row.
        Dim cmdUpd As New OleDbCommand("DELETE FROM raccom WHERE IDcert=" & IDcert & " AND nr=" & nr, cnn)
        Try
            cmdUpd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try

        cmdUpd.CommandText = "INSERT INTO raccom (IDcert,nr,intervento,EP,classe,anni) " _
            & "VALUES (" & IDcert & "," & nr & ",'" & Apo2(intervento) & "'," & VirgPunto(EP.ToString) & ",'" _
             & Apo2(classe) & "','" & anni & "')"
        cmdUpd.ExecuteNonQuery()
        ' bRistrutt is written by a second statement that matches the row just inserted on the
        ' same key.
        cmdUpd.CommandText = "UPDATE raccom SET bRistrutt=" & bRistrutt _
            & " WHERE IDcert=" & IDcert & " AND nr=" & nr
        cmdUpd.ExecuteNonQuery()

    End Sub

    Public Sub Apri(ByRef cnn As OleDbConnection, IDcert As Integer, nr As Integer)

        Dim cmdRd As New OleDbCommand("Select * FROM raccom WHERE IDcert=" & IDcert & " AND nr=" & nr, cnn)
        Dim rdDati As OleDbDataReader = cmdRd.ExecuteReader()

        If rdDati.HasRows Then
            rdDati.Read()

            intervento = rdDati("intervento").ToString
            ' Option Strict Off lets these Object values convert implicitly to Double and Integer.
            EP = rdDati("EP")
            classe = rdDati("classe").ToString
            anni = rdDati("anni")
            ' If bRistrutt cannot be read, the error is ignored and the field keeps its previous
            ' value.
            Try
                bRistrutt = rdDati("bRistrutt")
            Catch ex As Exception
            End Try
        End If
        rdDati.Close()


    End Sub

    Private Sub CreaTabella(ByRef cnn As OleDbConnection)
        Dim stm As String, cmd As OleDbCommand

        stm = "CREATE TABLE raccom (
        IDcert INTEGER DEFAULT 0,
        nr INTEGER DEFAULT 0,
        intervento TEXT,
        EP DOUBLE DEFAULT 0,
        classe TEXT, 
        anni INTEGER DEFAULT 0,
        bRistrutt BYTE DEFAULT 0)"

        cmd = New OleDbCommand(stm, cnn)
        ' Errors from CREATE TABLE are ignored, so any failure shows up at the INSERT in Salva.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    Public Function Clone() As ClsRaccom

        Return New ClsRaccom With {.intervento = Me.intervento, .EP = Me.EP, .classe = Me.classe, .anni = Me.anni, .bRistrutt = Me.bRistrutt}
    End Function
End Class
