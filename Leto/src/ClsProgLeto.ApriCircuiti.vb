' Rebuilds the circuits and pipes of the plants in edif from a project database, with one path for
' OleDb connections and one for SQLite. The OleDb ApriCircuiti reads every circuit row and files
' it under a plant and distribution chosen from bServizio, IDimp and bDistr. It then calls
' ApriTubi, which attaches pipes, insulation layers and monthly ThetaA values to those circuits by
' list position. The SQLite ApriCircuiti instead loads each circuit's pipes through an ApriTubi
' overload before filing the circuit. Both paths end by setting Bassente on impAcs plants from
' their distrPrim pipes and by calling CalcThetaAdistr on heating plants.
Imports System.Data.SQLite
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports torvemex.base

Partial Public Class ClsProgLeto
    Inherits ClsProg

#Region "Db"

#Region "Impianti"


#End Region 'Impianti

#Region "Distribuzione"

#Region "Circuiti"
    ''' <summary>
    ''' Only the distrComune lists are emptied before reading. The distrUtenza, distrPrim and
    ''' distrGener lists keep their existing entries, and distrPrim and distrGener circuits are
    ''' written into slot 0 rather than appended. ApriTubi must run after this loop, because it
    ''' finds a pipe's circuit by position in these lists.
    ''' </summary>
    Private Sub ApriCircuiti(ByVal cnn As OleDb.OleDbConnection)
        Dim circOle As New OleDb.OleDbCommand("", cnn)
        Dim rdo As OleDb.OleDbDataReader
        Dim utClima As ClsImpianto
        Dim mycircuito As ClsCircuito
        Dim myDistr As ClsDistribuzione
        Dim mybAria As Byte

        For Each ut In edif.impRisc
            ut.distrComune.circAcqua.Clear()
            ut.distrComune.circAria.Clear()
        Next
        For Each ut In edif.impAcs
            ut.distrComune.circAcqua.Clear()
        Next
        For Each ut In edif.impRaffr
            ut.distrComune.circAcqua.Clear()
            ut.distrComune.circAria.Clear()
        Next

        ' The ordering keeps rows of one plant and distribution together in ascending IDcirc.
        ' Appended distrComune circuits therefore land at position IDcirc - 1 when IDs run 1, 2, 3
        ' without gaps, and ApriTubi relies on that position.
        circOle.CommandText = "Select * FROM circuiti ORDER BY bServizio,IDimp,bDistr,IDcirc"
        rdo = circOle.ExecuteReader()


        If Not (rdo Is Nothing) Then

            While rdo.Read()

                'distribuzione

                Try
                    ' A missing or unreadable bAria falls back to 0, so the circuit is handled as
                    ' a water circuit.
                    mybAria = rdo("bAria")
                Catch ex As Exception
                    mybAria = 0
                End Try
                mycircuito = New ClsCircuito(mybAria)
                Dim myIDimp As Integer
                myIDimp = rdo("IDimp")
                ' IDimp 0 is read as the first plant. For example, bServizio 3 with IDimp 2
                ' selects impRaffr(1), while IDimp 0 or 1 selects impRaffr(0).
                If myIDimp = 0 Then myIDimp = 1
                Dim myIDcirc As Integer
                myIDcirc = rdo("IDcirc")
                Dim mybServizio As Byte
                mybServizio = rdo("bServizio")
                ' bServizio 1 picks impAcs and 3 picks impRaffr; any other value, including 0 or
                ' 2, picks impRisc.
                Select Case mybServizio
                    Case 1
                        utClima = edif.impAcs(myIDimp - 1)
                    Case 3
                        utClima = edif.impRaffr(myIDimp - 1)
                    Case Else
                        utClima = edif.impRisc(myIDimp - 1)
                End Select
                ' distrUtenza is the default: a bDistr outside 1 to 4, or one that cannot be read
                ' as a byte, leaves the circuit filed under distrUtenza.
                myDistr = utClima.distrUtenza
                Try
                    Select Case CByte(rdo("bDistr"))
                        Case 1
                            myDistr = utClima.distrUtenza
                        Case 2
                            myDistr = utClima.distrComune
                        Case 3
                            myDistr = utClima.distrPrim
                        Case 4
                            myDistr = utClima.distrGener
                    End Select
                Catch
                End Try
                ' Apri fills the circuit from the current row before it is filed.
                mycircuito.Apri(rdo)
                Dim mybDistr As Byte
                Try
                    mybDistr = CByte(rdo("bDistr"))
                Catch ex As Exception

                End Try
                ' Distributions 1 and 2 can hold many circuits and are appended to. For 3 and 4 a
                ' copy replaces slot 0. If the select throws, for instance because bDistr cannot
                ' be read or slot 0 does not exist, the circuit is appended instead, and any
                ' further failure is ignored.
                If mybAria = 1 Then
                    Try
                        Select Case CByte(rdo("bDistr"))
                            Case 1, 2
                                myDistr.circAria.Add(mycircuito)
                            Case Else
                                myDistr.circAria(0) = mycircuito.Clone
                        End Select
                    Catch ex As Exception
                        Try
                            myDistr.circAria.Add(mycircuito)
                        Catch
                        End Try
                    End Try
                Else
                    Try
                        Select Case CByte(rdo("bDistr"))
                            Case 1, 2
                                myDistr.circAcqua.Add(mycircuito)
                            Case Else
                                myDistr.circAcqua(0) = mycircuito.Clone
                        End Select
                    Catch ex As Exception
                        Try
                            myDistr.circAcqua.Add(mycircuito)
                        Catch
                        End Try
                    End Try
                End If
                Try
                    ' The prgSalva update is best-effort, and DoEvents lets the main form process
                    ' messages during long loads.
                    FrmMainLeto.prgSalva.Value += 1
                Catch
                End Try
                Application.DoEvents()

            End While
            rdo.Close()
        End If
        ' Pipes are attached only now, after every circuit row has been filed.
        ApriTubi(cnn)
        ' Bassente becomes 1 when the first water circuit of an impAcs plant's distrPrim has no
        ' pipes, for example when tubi has no bServizio 1, bDistr 3 rows. This needs slot 0 to
        ' exist for each impAcs plant.
        For Each ut In edif.impAcs
            If ut.distrPrim.circAcqua(0).tubazioni.Count = 0 Then
                ut.distrPrim.Bassente = 1
            Else
                ut.distrPrim.Bassente = 0
            End If
        Next
        ' CalcThetaAdistr runs only after circuits and pipes are loaded.
        For Each ut In edif.impRisc
            ut.CalcThetaAdistr()
        Next

    End Sub
    ''' <summary>
    ''' Reads every pipe row, builds a ClsTubo from it and appends it to the circuit already filed
    ''' at the matching plant, distribution and position. Water pipes also get their insulation
    ''' layers, then each pipe gets its ThetaA values and its Psi.
    ''' </summary>
    Private Sub ApriTubi(ByVal cnn As OleDb.OleDbConnection)
        ' Sorting by IDtubo within each circuit makes pipes append to tubazioni in pipe order.
        Dim TubOle As New OleDb.OleDbCommand("Select * FROM tubi ORDER BY bServizio, IDimp, bDistr,IDcirc, IDtubo", cnn)
        Dim rdt As OleDb.OleDbDataReader
        Dim myIDimp, myIDCirc, myIDTubo As Integer
        Dim mybServizio, mybDistr, mybAria As Byte
        Dim utClima As ClsImpianto
        rdt = TubOle.ExecuteReader()

        Try
        While rdt.Read()
            myIDimp = rdt("IDimp")
            myIDCirc = rdt("IDcirc")
            myIDTubo = rdt("IDtubo")
            mybServizio = rdt("bServizio")
            mybDistr = rdt("bDistr")
            mybAria = rdt("bAria")
            Dim tub As New ClsTubo(mybAria, mybServizio)
            tub.Apri(rdt)
            ' Water pipes with bServizio 1 and bDistr 1 get TipoCalcPsi 1. Other pipes keep
            ' whatever Apri or the constructor set.
            If mybServizio = 1 And mybAria = 0 And mybDistr = 1 Then tub.TipoCalcPsi = 1

            Select Case mybServizio
                Case 1
                    utClima = edif.impAcs(If(myIDimp = 0, 1, myIDimp) - 1)
                Case 3
                    utClima = edif.impRaffr(If(myIDimp = 0, 1, myIDimp) - 1)
                Case Else
                    utClima = edif.impRisc(If(myIDimp = 0, 1, myIDimp) - 1)
            End Select
            Dim myCirc As ClsCircuito
            ' Distributions 1 and 2 are indexed by IDcirc - 1, so IDcirc 3 maps to position 2,
            ' while 3 and 4 use position 0. A position that does not exist throws out of the loop,
            ' and the outer Finally still closes the reader.
            Select Case mybDistr
                Case 1
                    If mybAria = 1 Then
                        myCirc = utClima.distrUtenza.circAria(myIDCirc - 1)
                    Else
                        myCirc = utClima.distrUtenza.circAcqua(myIDCirc - 1)
                    End If
                Case 2
                    If mybAria = 1 Then
                        myCirc = utClima.distrComune.circAria(myIDCirc - 1)
                    Else
                        myCirc = utClima.distrComune.circAcqua(myIDCirc - 1)
                    End If
                Case 3
                    If mybAria = 1 Then
                        myCirc = utClima.distrPrim.circAria(0)
                    Else
                        myCirc = utClima.distrPrim.circAcqua(0)
                    End If
                Case Else
                    If mybAria = 1 Then
                        myCirc = utClima.distrGener.circAria(0)
                    Else
                        myCirc = utClima.distrGener.circAcqua(0)
                    End If
            End Select
            If mybAria = 0 Then
                ' Only water pipes read insulation layers.
                Dim cmdIsol As New OleDb.OleDbCommand("", cnn)
                Dim rdIsol As OleDb.OleDbDataReader

                Try
                    ' OleDb binds ? placeholders by position, not by name, so the AddWithValue
                    ' calls must follow the order of the WHERE clause. The raw IDimp is used
                    ' rather than the 0-to-1 remapping, so the keys match the tubi row as stored.
                    cmdIsol.CommandText = "Select * FROM tubiIsol WHERE IDimp=? And bServizio=? And bDistr=? And IDcirc = ? And IDtubo=? ORDER BY nr"
                    cmdIsol.Parameters.AddWithValue("?", myIDimp)
                    cmdIsol.Parameters.AddWithValue("?", CInt(mybServizio))
                    cmdIsol.Parameters.AddWithValue("?", CInt(mybDistr))
                    cmdIsol.Parameters.AddWithValue("?", myIDCirc)
                    cmdIsol.Parameters.AddWithValue("?", myIDTubo)
                    rdIsol = cmdIsol.ExecuteReader()
                Catch
                    myCirc.tubazioni.Add(tub)
                    ' If the insulation query cannot run, the pipe is stored without insulation,
                    ' ThetaA and Psi, and the next pipe row is read.
                    Continue While
                End Try
                Try
                    Dim myMat As ClsMateriale
                    ' Layers are added in nr order. A read error stops adding layers but keeps
                    ' those already added.
                    While rdIsol.Read()
                        myMat = New ClsMateriale
                        myMat.Lambda = CDbl(rdIsol("lambda"))
                        myMat.Spess = CDbl(rdIsol("spess"))
                        tub.isolanti.Add(myMat)
                    End While
                Catch ex As Exception

                Finally
                    rdIsol.Close()
                End Try
            End If
            Dim rdTtetaA As OleDb.OleDbDataReader = Nothing
            Try
                ' The placeholder order here differs from the tubiIsol query (IDimp, bDistr,
                ' IDcirc, IDtubo, bServizio, bAria), and the AddWithValue calls follow it.
                Dim cmdTetaA = New OleDb.OleDbCommand("Select * FROM tubiThetaA WHERE IDimp=? And bDistr=? And IDcirc = ? And IDtubo=? And bServizio=? And bAria=?", cnn)
                cmdTetaA.Parameters.AddWithValue("?", myIDimp)
                cmdTetaA.Parameters.AddWithValue("?", CInt(mybDistr))
                cmdTetaA.Parameters.AddWithValue("?", myIDCirc)
                cmdTetaA.Parameters.AddWithValue("?", myIDTubo)
                cmdTetaA.Parameters.AddWithValue("?", CInt(mybServizio))
                cmdTetaA.Parameters.AddWithValue("?", CInt(mybAria))
                rdTtetaA = cmdTetaA.ExecuteReader()
                rdTtetaA.Read()
                ' Months come from columns 6 to 17 of the first matching row: month 1 reads
                ' ordinal 6 and month 12 reads ordinal 17. With no row or a bad value the error is
                ' swallowed; months already read keep their new values and the rest keep their
                ' earlier ones.
                For myMese As Integer = 1 To 12
                    tub.ThetaA(myMese) = CDbl(rdTtetaA(myMese + 5))
                Next
            Catch ex As Exception
            Finally
                If rdTtetaA IsNot Nothing Then rdTtetaA.Close()
            End Try
            tub.CalcPsi()
            ' The stored U column then overwrites the Psi that CalcPsi set.
            tub.Psi = CDbl(rdt("U"))
            myCirc.tubazioni.Add(tub)
            Try
                FrmMainLeto.prgSalva.Value += 1
            Catch ex As Exception
            End Try
            Application.DoEvents()
        End While
        Finally
            ' There is no Catch here, so an exception leaves the method after the reader is
            ' closed.
            rdt.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same filing rules by bServizio, IDimp and bDistr, but fills each circuit field by
    ''' field and gives it its pipes through the ApriTubi overload before storing it. Without ORDER
    ''' BY, rows arrive in whatever order SQLite returns them.
    ''' </summary>
    Private Sub ApriCircuiti(ByVal cnn As SQLiteConnection)
        Dim circOle As New SQLiteCommand("", cnn)
        Dim rdo As SQLiteDataReader
        Dim utClima As ClsImpianto
        Dim mycircuito As ClsCircuito
        Dim myDistr As ClsDistribuzione
        Dim mybAria As Byte

        For Each ut In edif.impRisc
            ut.distrComune.circAcqua.Clear()
            ut.distrComune.circAria.Clear()
        Next
        For Each ut In edif.impAcs
            ut.distrComune.circAcqua.Clear()
        Next
        For Each ut In edif.impRaffr
            ut.distrComune.circAcqua.Clear()
            ut.distrComune.circAria.Clear()
        Next
        circOle.CommandText = "Select * FROM circuiti"
        rdo = circOle.ExecuteReader()
        If Not (rdo Is Nothing) Then

            While rdo.Read()

                'distribuzione

                Try
                    mybAria = CByte(rdo("bAria"))
                Catch ex As Exception
                    mybAria = 0
                End Try
                mycircuito = New ClsCircuito(mybAria)
                Dim myIDimp As Integer
                myIDimp = CInt(rdo("IDimp"))
                If myIDimp = 0 Then myIDimp = 1
                Dim mybServizio As Byte
                mybServizio = CByte(rdo("bServizio"))
                Select Case mybServizio
                    Case 1
                        utClima = edif.impAcs(myIDimp - 1)
                    Case 3
                        utClima = edif.impRaffr(myIDimp - 1)
                    Case Else
                        utClima = edif.impRisc(myIDimp - 1)
                End Select
                myDistr = utClima.distrUtenza
                Try
                    Select Case CByte(rdo("bDistr"))
                        Case 1
                            myDistr = utClima.distrUtenza
                        Case 2
                            myDistr = utClima.distrComune
                        Case 3
                            myDistr = utClima.distrPrim
                        Case 4
                            myDistr = utClima.distrGener
                    End Select
                Catch
                End Try
                Try
                    mycircuito.descr = rdo("descr").ToString
                Catch
                End Try
                ' With Tcost 1, ThetaWf, ThetaWr and ThetaAvg of each of the 12 months get the
                ' single values thetaFdes, thetaRdes and thetaWavg.
                If CInt(rdo("Tcost")) = 1 Then
                    For i As Integer = 1 To 12
                        mycircuito.ThetaWf(i) = CDbl(rdo("thetaFdes"))
                        mycircuito.ThetaWr(i) = CDbl(rdo("thetaRdes"))
                        mycircuito.ThetaAvg(i) = CDbl(rdo("thetaWavg"))
                    Next
                End If

                Try
                    mycircuito.IDcom = CInt(rdo("IDcom"))
                Catch
                End Try
                Dim mybDistr As Byte
                Try
                    mybDistr = CByte(rdo("bDistr"))
                Catch ex As Exception
                    mybDistr = 0
                End Try

                ' Pipes are loaded into this circuit before it is stored, so the Clone below is
                ' taken after they are added. The remapped IDimp is passed, so a stored IDimp of 0
                ' arrives as 1.
                ApriTubi(cnn, mycircuito, myIDimp, CInt(rdo("IDcirc")), mybDistr, mybServizio)
                ' Here bDistr 1 circuits replace the existing entry at IDcirc - 1 and need that
                ' slot to exist; only distrComune circuits are appended, in reader order. A
                ' failure falls back to writing at IDcirc - 1, and a second failure drops the
                ' circuit silently.
                If mybAria = 1 Then
                    Try
                        Select Case CByte(rdo("bDistr"))
                            Case 1
                                myDistr.circAria(CInt(rdo("IDcirc")) - 1) = mycircuito.Clone
                            Case 2
                                myDistr.circAria.Add(mycircuito)
                            Case Else
                                myDistr.circAria(0) = mycircuito.Clone
                        End Select
                    Catch ex As Exception
                        Try
                            myDistr.circAria(CInt(rdo("IDcirc")) - 1) = mycircuito.Clone
                        Catch
                        End Try
                    End Try
                Else
                    Try
                        Select Case CByte(rdo("bDistr"))
                            Case 1
                                myDistr.circAcqua(CInt(rdo("IDcirc")) - 1) = mycircuito.Clone
                            Case 2
                                myDistr.circAcqua.Add(mycircuito)
                            Case Else
                                myDistr.circAcqua(0) = mycircuito.Clone
                        End Select
                    Catch ex As Exception
                        Try
                            myDistr.circAcqua(CInt(rdo("IDcirc")) - 1) = mycircuito.Clone
                        Catch
                        End Try
                    End Try
                End If
            End While
            rdo.Close()
        End If

        ' Finishes like the OleDb path, with Bassente and CalcThetaAdistr run after all circuits
        ' are stored.
        For Each ut In edif.impAcs
            If ut.distrPrim.circAcqua(0).tubazioni.Count = 0 Then
                ut.distrPrim.Bassente = 1
            Else
                ut.distrPrim.Bassente = 0
            End If
        Next
        For Each ut In edif.impRisc
            ut.CalcThetaAdistr()
        Next
    End Sub
#End Region 'Circuiti

#Region "Tubazioni"

#End Region ' Tubazioni

#End Region 'Distribuzione


#End Region


End Class
