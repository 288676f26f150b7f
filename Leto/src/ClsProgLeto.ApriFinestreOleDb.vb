' Loads a project's windows from an OLE DB database into the building model. The window prototypes
' come first from one table, then each of their parts (darkening, screens, frames, panes, gaps,
' conduction, joints, panels) from its own table, matched to a prototype by a 1-based ID.
' Placement rows then put a Clone of a prototype into the window list of a zone structure, and
' orientation rows are applied to those placed windows by position. The prototype list
' edif.FinProg and the placement list arrStruttFin are shared between the stages, so prototypes
' must load before parts and placements before orientations.
Option Explicit On
Imports System.Data.OleDb
Imports torvemex.base

Partial Public Class ClsProgLeto
    Inherits ClsProg

    ''' <summary>
    ''' The caller owns cnn: the command and readers made here are released in the Finally block,
    ''' but the connection is left open.
    ''' </summary>
    Private Sub ApriFinestre(cnn As OleDbConnection)
        Dim fin As ClsFinestra
        Dim cmd As New OleDbCommand("", cnn)
        Dim dtr As OleDbDataReader = Nothing
        Dim IDfin As Integer

        Try
        Try
            ' Two column layouts are handled: the query ordered by ID is tried first, and if it
            ' throws, the same table is read ordered by IDfin instead.
            cmd.CommandText = "SELECT * FROM finestre ORDER BY ID"
            dtr = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM finestre ORDER BY IDfin"
            dtr = cmd.ExecuteReader
        End Try
        If Not dtr Is Nothing Then
            Do While dtr.Read
                ' Rows arrive in ID order, so the n-th row becomes FinProg(n - 1), which is the
                ' index the part tables below use.
                fin = New ClsFinestra(Clima)
                fin.Apri(dtr)
                edif.FinProg.Add(fin)
                Try
                    ' Errors from the progress bar are swallowed, for example when Value would
                    ' pass Maximum, so the loading never stops because of the display.
                    FrmMainLeto.prgSalva.Value += 1
                Catch ex As Exception

                End Try
                ' Pumps the message queue so the form keeps repainting during a long load.
                Application.DoEvents()
            Loop
            dtr.Close()
        End If

        'Oscuramenti
        Try
            cmd.CommandText = "SELECT * FROM finOsc ORDER BY ID"
            dtr = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM finOsc ORDER BY IDfin"
            dtr = cmd.ExecuteReader
        End Try
        Do While dtr.Read
            Try
                ' The key column is named either ID or IDfin, so a failed read of one falls back
                ' to the other.
                IDfin = CInt(dtr("ID"))
            Catch ex As Exception
                IDfin = CInt(dtr("IDfin"))
            End Try
            ' The IDs are 1-based. Example: IDfin 3 gives FinProg(2), the third prototype loaded
            ' above.
            fin = edif.FinProg(IDfin - 1)
            fin.Oscur.Apri(dtr)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try
            Application.DoEvents()
        Loop
        dtr.Close()

        'schermature
        Try
            cmd.CommandText = "SELECT * FROM finScherm ORDER BY ID"
            dtr = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM finScherm ORDER BY IDfin"
            dtr = cmd.ExecuteReader
        End Try
        Do While dtr.Read
            Try
                IDfin = CInt(dtr("ID"))
            Catch ex As Exception
                IDfin = CInt(dtr("IDfin"))
            End Try
            fin = edif.FinProg.Item(IDfin - 1)
            fin.Scherm.Apri(dtr)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try
            Application.DoEvents()
        Loop
        dtr.Close()

        'telai
        Try
            cmd.CommandText = "SELECT * FROM finTelai ORDER BY ID"
            dtr = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM finTelai ORDER BY IDfin"
            dtr = cmd.ExecuteReader
        End Try
        Do While dtr.Read
            Try
                IDfin = CInt(dtr("ID"))
            Catch ex As Exception
                IDfin = CInt(dtr("IDfin"))
            End Try
            fin = edif.FinProg.Item(IDfin - 1)
            fin.Telaio.Apri(dtr)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try
            Application.DoEvents()
        Loop
        dtr.Close()

        'vetri
        Try
            ' Rows are ordered by window and then by pane number, and nr selects the pane slot in
            ' Trasp.Vetro.
            cmd.CommandText = "SELECT * FROM finVetri ORDER BY ID,nr"
            dtr = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM finVetri ORDER BY IDfin,nr"
            dtr = cmd.ExecuteReader
        End Try
        Do While dtr.Read
            Try
                IDfin = CInt(dtr("ID"))
            Catch ex As Exception
                IDfin = CInt(dtr("IDfin"))
            End Try
            fin = edif.FinProg.Item(IDfin - 1)
            fin.Trasp.Vetro(CInt(dtr("nr"))).Apri(dtr)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try
            Application.DoEvents()
        Loop
        dtr.Close()

        'Intercapedini
        Try
            cmd.CommandText = "SELECT * FROM finInterc ORDER BY ID,nr"
            dtr = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM finInterc ORDER BY IDfin,nr"
            dtr = cmd.ExecuteReader
        End Try
        Do While dtr.Read
            Try
                IDfin = CInt(dtr("ID"))
            Catch ex As Exception
                IDfin = CInt(dtr("IDfin"))
            End Try
            fin = edif.FinProg.Item(IDfin - 1)
            ' The gap number nr indexes Trasp.IntGas in the same way as the panes above.
            fin.Trasp.IntGas(CInt(dtr("nr"))).Apri(dtr)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try
            Application.DoEvents()
        Loop
        dtr.Close()

        'Condotti
        Try
            cmd.CommandText = "SELECT * FROM finTrasp ORDER BY ID"
            dtr = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM finTrasp ORDER BY IDfin"
            dtr = cmd.ExecuteReader
        End Try
        Do While dtr.Read
            Try
                IDfin = CInt(dtr("ID"))
            Catch ex As Exception
                IDfin = CInt(dtr("IDfin"))
            End Try
            fin = edif.FinProg.Item(IDfin - 1)
            fin.Trasp.Apri(dtr)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try
            Application.DoEvents()
        Loop
        dtr.Close()

        'giunti
        Try
            cmd.CommandText = "SELECT * FROM finGiunti ORDER BY ID"
            dtr = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM finGiunti ORDER BY IDfin"
            dtr = cmd.ExecuteReader
        End Try
        Do While dtr.Read
            Try
                IDfin = CInt(dtr("ID"))
            Catch ex As Exception
                IDfin = CInt(dtr("IDfin"))
            End Try
            fin = edif.FinProg.Item(IDfin - 1)
            ' A tipo of 2 marks a panel joint, and any other value marks a transparent-part joint.
            If CByte(dtr("tipo")) = 2 Then
                fin.GiuntoPann.Apri(dtr)
            Else
                fin.GiuntoTrasp.Apri(dtr)
            End If
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try
            Application.DoEvents()
        Loop
        dtr.Close()

        'configurazione pannelli
        Try
            cmd.CommandText = "SELECT * FROM pannelli ORDER BY ID"
            dtr = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM pannelli ORDER BY IDfin"
            dtr = cmd.ExecuteReader
        End Try
        Do While dtr.Read
            Dim sMem As Double
            Dim mMem As Double
            Try
                IDfin = CInt(dtr("ID"))
            Catch ex As Exception
                IDfin = CInt(dtr("IDfin"))
            End Try
            fin = edif.FinProg.Item(IDfin - 1)
            fin.Pann.Apri(dtr)
            Try
                ' Each surface field is read in its own Try, so a file without that column keeps
                ' the value set by Pann.Apri.
                fin.Pann.SupEst.IndCol = dtr("indCol")
            Catch ex As Exception

            End Try
            Try
                fin.Pann.SupEst.Alpha = dtr("alpha")
            Catch ex As Exception

            End Try
            Try
                fin.Pann.SupEst.bIrr = dtr("bIrr")
            Catch ex As Exception
                ' bIrr may be stored as a boolean or as a number, and in the numeric case only 1
                ' counts as True.
                fin.Pann.SupEst.bIrr = (CByte(dtr("bIrr")) = 1)
            End Try
            Try
                fin.Pann.SupEst.Eps = dtr("eps")
            Catch ex As Exception

            End Try
            ' Thickness and surface mass are saved before the material layers are read and
            ' recomputed, because CalcMassaSup and CalcF may overwrite them.
            sMem = fin.Pann.Spess
            mMem = fin.Pann.MassaSup
            fin.Pann.ApriParMat(cnn, "pannelliMat", IDfin, 0)
            fin.Pann.CalcMassaSup()
            fin.Pann.CalcF()
            ' A stored value greater than zero takes priority over the computed one. Example:
            ' stored Spess 0.3 is restored after CalcF, but a stored 0 keeps the computed
            ' thickness.
            If (sMem > 0) Then fin.Pann.Spess = sMem
            If (mMem > 0) Then fin.Pann.MassaSup = mMem
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try
            Application.DoEvents()
        Loop
        dtr.Close()

        'Finestre
        FrmMainLeto.prgSalva.Value = 0
        ' The placement table is finProg in one layout and finestre in the other, and both are
        ' ordered by IDfin.
        cmd.CommandText = "SELECT * FROM finProg ORDER BY IDfin"
        Try
            dtr = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM finestre ORDER BY IDfin"
            dtr = cmd.ExecuteReader
        End Try

        ' Holds one {IDzona, IDstrutt} pair for each placed window, in read order, so the
        ' orientation loop can find where each window went.
        Dim arrStruttFin As New List(Of Integer())
        While dtr.Read
            ' A row with an IDprog of 0 or less places nothing and adds no pair, so the pairs are
            ' numbered by placed windows only.
            If CInt(dtr("IDprog")) > 0 Then
                Try
                    fin = edif.FinProg.Item(CInt(dtr("IDprog")) - 1).Clone
                Catch ex As Exception
                    ' If IDprog has no prototype in FinProg, the window is loaded directly from
                    ' the database by that ID.
                    fin = New ClsFinestra(Clima)
                    fin.Apri(cnn, CInt(dtr("IDprog")))
                End Try
                Dim IDs(1) As Integer
                IDs(0) = CInt(dtr("IDzona"))
                IDs(1) = CInt(dtr("IDstrutt"))
                arrStruttFin.Add(IDs)
                Dim zona As ClsZona
                ' Zone IDs run over the zoneH list first and then over zoneU. Example: with 3
                ' zoneH entries, IDzona 5 gives zoneU(1).
                If CInt(dtr("IDzona")) <= edif.zoneH.Count Then
                    zona = edif.zoneH.Item(CInt(dtr("IDzona")) - 1)
                Else
                    zona = edif.zoneU.Item(CInt(dtr("IDzona")) - edif.zoneH.Count - 1)
                End If
                Dim str As ClsStrutt
                ' Codes 0, -1 and -2 select the zone's fixed structures, a code in the range
                ' selects a divInt entry, and any other code selects struttInt. Example: with 2
                ' zoneU and 3 zoneH entries, IDstrutt 4 gives divInt(1) and IDstrutt 2 gives
                ' struttInt(1).
                Select Case CInt(dtr("IDstrutt"))
                    Case 0
                        str = zona.struttEst
                    Case edif.zoneU.Count + 1 To edif.zoneU.Count + edif.zoneH.Count + 1
                        str = zona.divInt.Item(CInt(dtr("IDstrutt")) - edif.zoneU.Count - 1)
                    Case -1
                        str = zona.struttTerr
                    Case -2
                        str = zona.struttVesp
                    Case Else
                        str = zona.struttInt.Item(CInt(dtr("IDstrutt")) - 1)
                End Select
                ' Windows are appended in read order, so a window's index in str.finestre matches
                ' how many earlier pairs share its zone and structure.
                str.finestre.Add(fin)
            End If
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception

            End Try
            Application.DoEvents()
        End While
        dtr.Close()

        'orientazioni
        Try
            cmd.CommandText = "SELECT * FROM finOrient ORDER BY ID, orient"
            dtr = cmd.ExecuteReader
        Catch ex As Exception
            cmd.CommandText = "SELECT * FROM finOrient ORDER BY IDfin, orient"
            dtr = cmd.ExecuteReader
        End Try
        Dim iMem As Integer = 0
        ' iMem is the window's position in its structure's list: the number of earlier
        ' windows that share its zone and structure.
        Dim j As Integer = 0
        ' Rows are ordered by window and then by orientation, so one window can receive several
        ' rows in a row.
        Do While dtr.Read
            Dim IDfin_ As Integer
            Try
                IDfin_ = CInt(dtr("ID"))
            Catch ex As Exception
                IDfin_ = CInt(dtr("IDfin"))
            End Try
            ' A higher ID moves j on by one entry in arrStruttFin, and the earlier entries with
            ' the same zone and structure are counted into iMem. Example: with pairs
            ' {1,0},{1,0},{2,3}, j = 2 gives iMem = 1.
            If IDfin_ > j Then
                j = j + 1
                iMem = 0
                For k As Integer = 0 To j - 2
                    If arrStruttFin.Item(k)(0) = arrStruttFin.Item(j - 1)(0) And
                        arrStruttFin.Item(k)(1) = arrStruttFin.Item(j - 1)(1) Then
                        iMem = iMem + 1
                    End If
                Next
            End If
            ' The j-th pair is found by position in arrStruttFin, not by the row's ID value.
            Dim IDzona As Integer = arrStruttFin.Item(j - 1)(0)
            Dim IDstrutt As Integer = arrStruttFin.Item(j - 1)(1)
            Dim zona As ClsZona
            If IDzona <= edif.zoneH.Count Then
                zona = edif.zoneH.Item(IDzona - 1)
            Else
                zona = edif.zoneU.Item(IDzona - edif.zoneH.Count - 1)
            End If
            Dim str As ClsStrutt
            Select Case IDstrutt
                Case 0
                    str = zona.struttEst
                Case edif.zoneU.Count + 1 To edif.zoneU.Count + edif.zoneH.Count + 1
                    str = zona.divInt.Item(IDstrutt - edif.zoneU.Count - 1)
                Case -1
                    str = zona.struttTerr
                Case -2
                    str = zona.struttVesp
                Case Else
                    str = zona.struttInt.Item(IDstrutt - 1)
            End Select
            ' This picks the right window only when the list held none before this load.
            Dim finDef As ClsFinestra = str.finestre.Item(iMem)
            ' Every orientation row for the same window is applied to the same finDef.
            finDef.ApriOrient(dtr)
        Loop
        Finally
            ' The reader is closed here as well, so an exception in any stage still releases both
            ' it and the command.
            If dtr IsNot Nothing Then dtr.Close()
            cmd.Dispose()
        End Try
    End Sub

End Class
