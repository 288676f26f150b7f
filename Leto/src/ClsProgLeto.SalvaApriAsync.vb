' Saves a project to an OLE DB database and loads it back from either an OLE DB or a SQLite
' database, and also looks up a value in a table by type code and climate zone letter. Each save
' or load runs its per-section work on a thread-pool task, section by section, in a fixed order.
' It reports progress to the main form through a setStep delegate that marshals label and
' progress-bar updates onto the UI thread. Both load paths finish by recalculating the building
' until its total value settles. Errors are shown in a message box, and the connection is always
' closed in Finally.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports ClosedXML.Excel
Imports Newtonsoft.Json
Imports torvemex.base

Partial Public Class ClsProgLeto
    Inherits ClsProg


    ''' <summary>
    ''' Returns the cell of mPsiRif(edif.bMisInt) chosen by a row from the type code and a column
    ''' from the climate zone letter; an unrecognised code returns 0 before the table is touched.
    ''' </summary>
    Public Function PsiRif(ct As String) As Double
        Dim ir As Integer = 0
        ' "Wa" and "W" share row 1, so both codes give the same result; for example "Wb" gives row
        ' 2.
        Select Case ct
            Case "B"
                ir = 0
            Case "Wa", "W"
                ir = 1
            Case "Wb"
                ir = 2
            Case "Wc"
                ir = 3
            Case "Wd"
                ir = 4
            Case Else
                Return 0
        End Select

        ' The column is the zone letter's distance from "A": zone "A" gives 0 and zone "D" gives
        ' 3, so "Wb" in zone "D" reads cell (2, 3).
        Dim idx As Integer = Asc(Clima.ZC) - Asc("A")

        ' A letter that sorts before "A" gives a negative index, which returns 0 instead of
        ' indexing the array; a letter past the table width is not checked here.
        Return If(idx < 0, 0, mPsiRif(edif.bMisInt)(ir, Asc(Clima.ZC) - Asc("A")))

    End Function


    ''' <summary>
    ''' Writes the prog header row and then each section through its own Salva method on the same
    ''' open connection; the progress bar runs on a 0–1000 scale.
    ''' </summary>
    Public Overrides Async Function SalvaAsync(conn As OleDbConnection) As Task

        ' The connection is opened here and closed only in Finally, so every Salva call inside the
        ' task relies on it staying open.
        conn.Open()
        Dim el As FrmMainLeto = FrmMainLeto
        Try
            el.prgSalva.Value = 0
            el.prgSalva.Maximum = 1000
            el.pnlTempo.Visible = True
            el.inizioSalv = Now
            el.Timer1.Start()

            ' The saves run on a thread-pool thread, so UI controls are updated only through
            ' el.Invoke; calling them directly from the task would touch controls from the wrong
            ' thread.
            Dim setStep As Action(Of String, Integer) = Sub(stStep As String, progress As Integer)
                                                            el.Invoke(Sub()
                                                                          el.lblStep.Text = stStep
                                                                          el.prgSalva.Value = progress
                                                                      End Sub)
                                                        End Sub

            ' The order matters to the saved data: the prog row is inserted first, then registry,
            ' climate, building and the dependent sections. The last five saves after the 1000
            ' step report no further progress.
            Await Task.Run(Sub()

                               ' Salvataggio della programmazione
                               Dim com As New OleDbCommand("", conn)
                               ' Parameter values are bound in the same order as the column list;
                               ' OLE DB matches these parameters by position, not by name.
                               com.CommandText = "INSERT INTO prog (descr, tipoProg, bDetr, destUso, annoLim) VALUES (@descr, @tipoProg, @bDetr, @destUso, @annoLim)"
                               With com.Parameters
                                   .AddWithValue("@descr", Descr)
                                   .AddWithValue("@tipoProg", TipoInterv)
                                   .AddWithValue("@bDetr", Bdetr)
                                   .AddWithValue("@destUso", DestUsoIsPriv)
                                   .AddWithValue("@annoLim", AnnoLim)
                               End With
                               com.ExecuteNonQuery()
                               Anagr.Salva(conn)

                               setStep("Salva dati climatici", 50)

                               Clima.Salva(conn)

                               setStep("Salva edificio", 100)
                               edif.Salva(conn)

                               SalvaFp(conn)

                               setStep("Salva zone termiche", 200)

                               SalvaZone(conn)

                               SalvaVent(conn)

                               setStep("Salva strutture opache", 500)

                               SalvaPareti(conn)

                               setStep("Salva serramenti", 600)

                               SalvaFinestre(conn)

                               setStep("Salva ponti termici", 800)

                               SalvaPonti(conn)

                               setStep("Salva controterra", 900)

                               SalvaControterra(conn)

                               setStep("Salva impianti", 1000)

                               SalvaImpianti(conn)

                               SalvaIllum(conn)

                               SalvaFotovolt(conn)

                               SalvaTrasporto(conn)

                               SalvaCertif(conn)

                               SalvaCarichi(conn)
                           End Sub).ConfigureAwait(False)

        Catch e As Exception
            ' Any exception from the task ends the save at that section; rows already written are
            ' left in the database, and the error is only shown, not rethrown.
            MessageBox.Show(String.Format("Errore durante il salvataggio: {0}", e.Message), "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success and on failure. Because of ConfigureAwait(False) this may not be the
            ' UI thread, which is why the timer and panel are changed through Invoke.
            conn.Close()
            el.Invoke(Sub()
                          el.Timer1.Stop()
                          el.pnlTempo.Visible = False
                      End Sub)
        End Try

    End Function

    ''' <summary>
    ''' Loads a project from SQLite on a 0–2000 progress scale and returns this same instance, even
    ''' after a failed load, so the caller may receive a partly filled object.
    ''' </summary>
    Public Overrides Async Function ApriAsync(cnn As SQLiteConnection) As Task(Of ClsProg)

        Await cnn.OpenAsync()
        Dim el As FrmMainLeto = FrmMainLeto
        Try
            el.prgSalva.Value = 0
            el.prgSalva.Maximum = 2000
            el.pnlTempo.Visible = True
            el.inizioSalv = Now
            el.Timer1.Start()

            Dim setStep As Action(Of String, Integer) = Sub(stStep As String, progress As Integer)
                                                            el.Invoke(Sub()
                                                                          el.lblStep.Text = stStep
                                                                          el.prgSalva.Value = progress
                                                                      End Sub)
                                                        End Sub

            ' Load order is a dependency chain: climate must be loaded before the building so that
            ' Tprog can be copied across, and units come before zones.
            Await Task.Run(Sub()


                               Anagr.Apri(cnn)

                               setStep("Apri dati climatici", 50)
                               Clima.Apri(cnn)

                               setStep("Apri edificio", 100)
                               edif.Apri(cnn)
                               ' The building's Tprog is taken from the climate data, so a later
                               ' change to the climate Tprog is not seen by the building unless it
                               ' is copied again.
                               edif.Tprog = Clima.Tprog

                               ApriDatiRelDM(cnn)

                               setStep("Apri unità immobiliari", 150)
                               ApriCertif(cnn)

                               setStep("Apri zone termiche", 200)
                               ApriZone(cnn)

                               ApriVent(cnn)

                               setStep("Apri strutture opache", 400)
                               ApriPareti(cnn)

                               setStep("Apri serramenti", 500)

                               ApriFinestre(cnn)

                               setStep("Apri ponti termici", 800)
                               ApriPonti(cnn)

                               setStep("Apri controterra", 900)
                               ApriControterra(cnn)

                               setStep("Apri impianti", 1000)

                               ApriImpianti(cnn)

                               setStep("Apri erogazione", 1100)

                               ApriErog(cnn)

                               setStep("Apri distribuzione", 1200)

                               ApriDistr(cnn)

                               ApriUta(cnn)

                               setStep("Apri accumulo", 1300)

                               ApriAccum(cnn)

                               ApriFp(cnn)

                               setStep("Apri generazione", 1400)
                               ApriGener(cnn)

                               ApriCircuiti(cnn)

                               setStep("Apri illuminazione", 1500)
                               ApriIllum(cnn)

                               setStep("Apri fotovoltaico", 1600)
                               ApriFotovolt(cnn)

                               setStep("Apri trasporto", 1700)
                               ApriTrasporto(cnn)

                               setStep("Carica progetto", 2000)

                               ' Calcola is repeated until EPtot changes by no more than 0.0001
                               ' between runs. For example, 120.5 then 120.50005 differs by
                               ' 0.00005 and stops the loop. The first pass compares against the
                               ' value held before any calculation.
                               Dim Eold As Double = edif.EPtot
                               Dim conv As Double = 1
                               While conv > 0.0001
                                   edif.Calcola()
                                   conv = Math.Abs(edif.EPtot - Eold)
                                   Eold = edif.EPtot
                               End While


                           End Sub).ConfigureAwait(False)

        Catch e As Exception
            ' A failure at any step leaves the sections loaded so far in place, and Return Me
            ' below still hands back the object.
            MessageBox.Show(String.Format("Errore durante l'apertura: {0}", e.Message), "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnn.Close()
            el.Invoke(Sub()
                          el.Timer1.Stop()
                          el.pnlTempo.Visible = False
                      End Sub)
        End Try

        Return Me
    End Function
    ''' <summary>
    ''' OLE DB variant of the load. It also reads the prog header row, zone graphics, ventilators
    ''' and loads, on the same 0–2000 progress scale.
    ''' </summary>
    Public Overrides Async Function ApriAsync(cnn As OleDbConnection) As Task(Of ClsProg)
        Await cnn.OpenAsync()
        Dim el As FrmMainLeto = FrmMainLeto
        Try
            el.prgSalva.Value = 0
            el.prgSalva.Maximum = 2000
            el.pnlTempo.Visible = True
            el.inizioSalv = Now
            el.Timer1.Start()

            Dim setStep As Action(Of String, Integer) = Sub(stStep As String, progress As Integer)
                                                            el.Invoke(Sub()
                                                                          el.lblStep.Text = stStep
                                                                          el.prgSalva.Value = progress
                                                                      End Sub)
                                                        End Sub

            Await Task.Run(Sub()


                               Anagr.Apri(cnn)

                               ' The first prog row is passed to the base class to fill the shared
                               ' project fields. Any error here, including an empty table, is
                               ' swallowed so the rest of the load goes ahead with those fields
                               ' unchanged.
                               Dim com As New OleDbCommand("SELECT * FROM prog", cnn)

                               Try
                                   Using myReader As OleDbDataReader = com.ExecuteReader()
                                   myReader.Read()

                                   MyBase.Apri(myReader)
                                   End Using

                               Catch e As Exception
                               End Try

                               setStep("Apri dati climatici", 50)

                               Clima.Apri(cnn)

                               setStep("Apri edificio", 100)
                               edif.Apri(cnn)
                               edif.Tprog = Clima.Tprog

                               setStep("Apri unità immobiliari", 150)
                               ApriCertif(cnn)

                               setStep("Apri zone termiche", 200)
                               ApriZone(cnn)

                               ' another patch for the missing destUso in the whole edifice (only the one of the first zone thermic)
                               If edif.DestUso = 0 AndAlso edif.zoneH.Count > 0 Then edif.DestUso = edif.zoneH(0).DestUso

                               ' Zone graphics are optional for the load; an exception from
                               ' ApriZoneGraf is discarded and loading continues with ventilation.
                               Try
                                   ApriZoneGraf(cnn)
                               Catch
                               End Try

                               ApriVent(cnn)

                               setStep("Apri strutture opache", 400)

                               ApriPareti(cnn)

                               setStep("Apri serramenti", 500)

                               ApriFinestre(cnn)

                               ' The progress bar is set to 900 here and to 800 at the next step,
                               ' so the bar moves backwards briefly during this stretch.
                               setStep("Apri controterra", 900)

                               ApriControterra(cnn)

                               setStep("Apri ponti termici", 800)
                               ApriPonti(cnn)


                               setStep("Apri impianti", 1000)

                               ApriImpianti(cnn)

                               setStep("Apri erogazione", 1100)

                               ApriErog(cnn)

                               setStep("Apri distribuzione", 1200)

                               ApriDistr(cnn)


                               ApriUta(cnn)

                               setStep("Apri accumulo", 1300)

                               ApriAccum(cnn)

                               ApriFp(cnn)

                               setStep("Apri generazione", 1400)

                               ApriGener(cnn)

                               setStep("Apri illuminazione", 1500)

                               ApriIllum(cnn)

                               setStep("Apri fotovoltaico", 1600)

                               ApriFotovolt(cnn)

                               setStep("Apri trasporto", 1700)

                               ApriTrasporto(cnn)

                               setStep("Apri ventilatori", 1800)

                               ApriVentilatori(cnn)


                               setStep("Apri carichi", 1900)

                               ApriCarichi(cnn)

                               setStep("Carica progetto", 2000)


                               ' Same settling loop as the SQLite load: it recalculates until
                               ' consecutive EPtot values differ by no more than 0.0001.
                               Dim Eold As Double = edif.EPtot
                               Dim conv As Double = 1
                               While conv > 0.0001
                                   edif.Calcola()
                                   conv = Math.Abs(edif.EPtot - Eold)
                                   Eold = edif.EPtot
                               End While


                           End Sub).ConfigureAwait(False)

        Catch e As Exception
            MessageBox.Show(String.Format("Errore durante l'apertura: {0}", e.Message), "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The connection and UI cleanup run whatever the outcome; the returned instance
            ' reflects every section read before any failure.
            cnn.Close()
            el.Invoke(Sub()
                          el.Timer1.Stop()
                          el.pnlTempo.Visible = False
                      End Sub)
        End Try

        Return Me

    End Function

End Class
