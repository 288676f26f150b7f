' Stores a building's settings in a table named edificio and reloads them, and keeps units, heated
' zones and project wall elements consistent with one another. Salva writes the row through OleDb.
' Both public Apri overloads read the first row, through OleDb or SQLite, and pass the reader to
' one private loader that fills in defaults for unreadable columns. AggiornaCert rebuilds each
' unit's zone list from the zones' 1-based IDcert, and PulisciCert drops units with no zones and
' shifts IDcert to match. The ParProg handlers keep wall descriptions unique and ask before a wall
' is replaced or removed, posting an undo if the user refuses.
Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports torvemex.base

Partial Public Class ClsEdificio
    '---------------------------------------------------------------------------------------------------------------------------------
    ' DATI
    '---------------------------------------------------------------------------------------------------------------------------------


    Private mAnno As Integer

    Private mIndAnno As Integer
    Private mQNHtot As Double
    Private mAreaN As Double
    ''' <summary>
    ''' Apri gives this a fallback when the tipoValA column cannot be read: 1 when anno is 0,
    ''' otherwise 2.
    ''' </summary>
    Private mTipoValA As Byte
    Private mDestUso As Byte


    Private mQR As Double
    Private mEPren As Double
    Private mEPnren As Double
    Private mEPtot As Double
    Private mEPHnd As Double
    Private mEPCnd As Double

    Public EPHndRif As Double
    Public EPCndRif As Double
    Public EPtotRif As Double
    Public EPrenRif As Double
    Public EPnrenRif As Double
    Public QRrif As Double

    Public EPtotClass As Double
    Public EPrenClass As Double
    Public EPnrenClass As Double
    Public QRclass As Double


    Public Tprog As Double

    '---------------------------------------------------------------------------------------------------------------------------------
    ' METODI
    '---------------------------------------------------------------------------------------------------------------------------------
    Public Sub Salva(ByVal cnn As OleDbConnection)
        Dim cmd As OleDbCommand

        ' Only descr and anno go into the INSERT, so the other columns start at their table
        ' defaults until the UPDATEs below set them. Those UPDATEs have no WHERE clause and so set
        ' the columns on every row of edificio.
        cmd = New OleDbCommand With {.CommandText = "INSERT INTO edificio (descr,anno) VALUES ('" & ZenvozoUtil.Apo2(descr) & "'," & mAnno & ")",
                    .Connection = cnn}

        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE edificio SET TipoValA=" & mTipoValA
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE edificio SET bRif=" & bAnnoRif & ", bMisInt=" & bMisInt
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE edificio SET bCalc11300=" & Bcalc11300 & ", bCalcCarichi=" & BcalcCarichi
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE edificio SET destUso=" & mDestUso
        cmd.ExecuteNonQuery()
    End Sub

    Public Sub Apri(ByVal cnn As OleDbConnection)
        Dim DR As OleDbDataReader
        Dim cmd As OleDbCommand

        ' Only the first row is read. Finally closes the reader even when the loader throws, for
        ' example on an unreadable anno.
        cmd = New OleDbCommand("SELECT * FROM edificio", cnn)
        DR = cmd.ExecuteReader
        Try
            DR.Read()
            Apri(DR)
        Finally
            DR.Close()
        End Try

    End Sub

    Public Sub Apri(ByVal cnn As SQLiteConnection)
        Dim DR As SQLiteDataReader

        Using cmdL As New SQLiteCommand("SELECT * FROM edificio", cnn)
            DR = cmdL.ExecuteReader
            Try
                DR.Read()
                Apri(DR)
            Finally
                DR.Close()
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Shared loader for both providers, working on the row the caller positioned. Each optional
    ''' column has its own Try, so a missing column or a failed conversion keeps the field's
    ''' previous value or applies a default instead of stopping the load.
    ''' </summary>
    Private Sub Apri(ByVal DR As IDataReader)


        Try
            descr = DR("descr").ToString
        Catch

        End Try

        ' anno has no Try, so a failure here goes back to the caller. The tipoValA fallback below
        ' depends on this value.
        mAnno = CInt(DR("anno"))

        Try
            mDestUso = CByte(DR("destUso"))

        Catch ex As Exception

        End Try


        ' Example: with no readable tipoValA, anno 0 gives 1 and any nonzero anno gives 2.
        Try
            mTipoValA = CByte(DR("tipoValA"))

        Catch
            If mAnno = 0 Then
                mTipoValA = 1
            Else
                mTipoValA = 2
            End If

        End Try

        ' bRif and bMisInt share one Try. If bRif fails, bMisInt is not read, and both keep their
        ' previous values.
        Try
            bAnnoRif = CByte(DR("bRif"))
            bMisInt = CByte(DR("bMisInt"))

        Catch ex As Exception

        End Try

        ' If either read fails, Catch resets both, so a bCalc11300 that was read successfully is
        ' still replaced by 1 when bCalcCarichi fails.
        Try
            Bcalc11300 = CByte(DR("bCalc11300"))
            BcalcCarichi = CByte(DR("bCalcCarichi"))
        Catch ex As Exception
            Bcalc11300 = 1
            BcalcCarichi = 0

        End Try

    End Sub

    Private Sub CreaTabella(ByVal cnn As OleDbConnection)
        Dim sSQL As String
        Dim cmd As OleDbCommand

        ' Every column except descr defaults to 0, and those defaults stay in place after Salva's
        ' INSERT until its UPDATEs run.
        sSQL = "CREATE TABLE edificio (
        descr TEXT,
        tipoValA BYTE DEFAULT 0,
        anno INTEGER DEFAULT 0,
        bRif BYTE DEFAULT 0,
        bMisInt BYTE DEFAULT 0,
        destUso BYTE DEFAULT 0,
        bCalc11300 BYTE DEFAULT 0,
        bCalcCarichi BYTE DEFAULT 0)"


        cmd = New OleDbCommand(sSQL, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub PulisciCert()
        Dim i As Integer

        ' Runs backwards so RemoveAt does not shift indices still to be visited. IDcert is
        ' 1-based, so IDcert > i selects the removed unit and later ones. The removed unit has no
        ' zones, so only later ones move down. Example: units A, B, C with B empty; removing index
        ' 1 turns IDcert 3 into 2, which still points at C.
        For i = UnitImm.Count - 1 To 0 Step -1
            ' indZone reflects the last AggiornaCert run, so calling that first keeps this test in
            ' step with the current IDcert values.
            If UnitImm(i).indZone.Count = 0 Then
                UnitImm.RemoveAt(i)
                For Each z As ClsZona In zoneH
                    If z.IDcert > i Then
                        z.IDcert -= 1
                    End If
                Next
            End If
        Next

    End Sub

    Public Sub AggiornaCert()
        Dim c As ClsCertificato
        Dim z As ClsZona

        ' Ensures at least one unit exists before zones are assigned.
        If UnitImm.Count = 0 Then
            c = New ClsCertificato
            c.Descr = "Unità immobiliare 1"
            UnitImm.Add(c)
        End If
        ' Lists are rebuilt each call, so repeated calls do not accumulate indices.
        For i As Integer = 0 To UnitImm.Count - 1
            UnitImm(i).indZone.Clear()
        Next


        ' i starts at 1, so indZone holds 1-based zone positions that match the 1-based IDcert.
        ' Example with 2 units: IDcert 5 is reset to 0 (unassigned), while IDcert 2 adds this
        ' zone's position to UnitImm(1). Values of 0 or below are skipped.
        For i As Integer = 1 To zoneH.Count
            z = zoneH(i - 1)
            If z.IDcert > UnitImm.Count Then
                z.IDcert = 0
            End If

            If z.IDcert > 0 Then
                UnitImm(z.IDcert - 1).indZone.Add(i)
            End If
        Next

    End Sub

    '------------------------------------------------------------------------------------------------------------
    ' HANDLERS
    '------------------------------------------------------------------------------------------------------------
    Public Sub ParProg_CollectionChanged(ByVal sender As Object, ByVal e As System.Collections.Specialized.NotifyCollectionChangedEventArgs) Handles ParProg.CollectionChanged

        ' Any exception, such as a failed cast of an item, is swallowed here.
        Try
            Select Case e.Action
                Case NotifyCollectionChangedAction.Add
                    ' Only the first new item is handled. Duplicates are found by reference: the
                    ' same instance added twice is renamed uniquely, while distinct objects with
                    ' equal descriptions are not checked here.
                    With DirectCast(e.NewItems(0), ClsPareteLeto)
                        If ParProg.Where(Function(p) p Is DirectCast(e.NewItems(0), ClsPareteLeto)).Count > 1 Then
                            ' duplicazione: assegna una nuova descrizione
                            .Descr = ZenvozoStringhe.GetUniqueName(ParProg, .Descr)
                        End If

                        AddHandler .PropertyChanged, AddressOf Par_PropertyChanged
                    End With

                Case NotifyCollectionChangedAction.Replace
                    Dim LN As ClsPareteLeto = DirectCast(e.NewItems(0), ClsPareteLeto)
                    Dim LV As ClsPareteLeto = DirectCast(e.OldItems(0), ClsPareteLeto)
                    Dim bUsed As Boolean = False

                    ' Gathers the walls used by zoneH and zoneU: the pareti of struttEst,
                    ' struttTerr, struttVesp, struttInt and divInt, plus Pavimento, PavSosp and
                    ' Muri of each controterra element. It keeps only those that are the old
                    ' instance.
                    Dim lParUsed As List(Of ClsPareteLeto) = Enumerable.Concat(Me.zoneH, Me.zoneU) _
                        .SelectMany(Function(zo) Enumerable.Concat(Of ClsStrutt)(New ClsStrutt() {zo.struttEst, zo.struttTerr, zo.struttVesp}, Enumerable.Concat(Of ClsStrutt)(zo.struttInt, zo.divInt)) _
                                        .SelectMany(Function(stru) stru.pareti) _
                                        .Concat(zo.controterra.SelectMany(Function(te) Enumerable.Concat(Of ClsElemTerra)(New ClsElemTerra() {te.Pavimento, te.PavSosp}, te.Muri).Cast(Of ClsPareteLeto)()))) _
                        .Where(Function(p) p Is LV).ToList
                    If Enumerable.Any(lParUsed) Then
                        ' Accepting moves the change subscription to the new instance and runs the
                        ' Descr check at once, so a new item that duplicates an existing instance
                        ' is renamed. The zones' references are not changed here.
                        If MessageBox.Show(String.Format("Elemento '{0}' utilizzato nel progetto, modificarlo ovunque?", LV.Descr), "Modifica", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            RemoveHandler LV.PropertyChanged, AddressOf Par_PropertyChanged
                            AddHandler LN.PropertyChanged, AddressOf Par_PropertyChanged
                            Par_PropertyChanged(LN, New System.ComponentModel.PropertyChangedEventArgs("Descr"))
                        Else
                            bUsed = True
                        End If
                    Else
                        If MessageBox.Show(String.Format("Modificare l'elemento '{0}'?", LV.Descr), "Modifica", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            RemoveHandler LV.PropertyChanged, AddressOf Par_PropertyChanged
                            AddHandler LN.PropertyChanged, AddressOf Par_PropertyChanged
                            Par_PropertyChanged(LN, New System.ComponentModel.PropertyChangedEventArgs("Descr"))
                        Else
                            bUsed = True
                        End If
                    End If

                    ' The undo goes through BeginInvoke on the last open form, so it runs after
                    ' this handler returns instead of changing ParProg during its own
                    ' notification. With no open form, nothing is undone. OldStartingIndex
                    ' restores the old item's position.
                    If bUsed Then
                        ' ripristina la situazione precedente
                        Dim f As Form = Enumerable.LastOrDefault(Enumerable.Cast(Of Form)(Application.OpenForms))
                        If f IsNot Nothing Then
                            f.BeginInvoke(Sub()
                                              Me.ParProg.Remove(LN)
                                              Me.ParProg.Insert(e.OldStartingIndex, LV)
                                          End Sub)
                        End If
                    End If

                ' Uses the same usage search as Replace. Accepting only detaches the change
                ' handler from the removed wall.
                Case NotifyCollectionChangedAction.Remove
                    Dim LV As ClsPareteLeto = DirectCast(e.OldItems(0), ClsPareteLeto)
                    Dim bUsed As Boolean = False

                    Dim lParUsed As List(Of ClsPareteLeto) = Enumerable.Concat(Me.zoneH, Me.zoneU) _
                        .SelectMany(Function(zo) Enumerable.Concat(Of ClsStrutt)(New ClsStrutt() {zo.struttEst, zo.struttTerr, zo.struttVesp}, Enumerable.Concat(Of ClsStrutt)(zo.struttInt, zo.divInt)) _
                                        .SelectMany(Function(stru) stru.pareti) _
                                        .Concat(zo.controterra.SelectMany(Function(te) Enumerable.Concat(Of ClsElemTerra)(New ClsElemTerra() {te.Pavimento, te.PavSosp}, te.Muri).Cast(Of ClsPareteLeto)()))) _
                        .Where(Function(p) p Is LV).ToList
                    If Enumerable.Any(lParUsed) Then
                        If MessageBox.Show(String.Format("Elemento '{0}' utilizzato nel progetto, eliminarlo ovunque?", LV.Descr), "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            RemoveHandler LV.PropertyChanged, AddressOf Par_PropertyChanged
                        Else
                            bUsed = True
                        End If
                    Else
                        If MessageBox.Show(String.Format("Eliminare l'elemento '{0}'?", LV.Descr), "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            RemoveHandler LV.PropertyChanged, AddressOf Par_PropertyChanged
                        Else
                            bUsed = True
                        End If
                    End If

                    ' Reinsertion is deferred the same way. It then passes through the Add branch,
                    ' which subscribes the wall's handler again.
                    If bUsed Then
                        ' reinserisci
                        Dim f As Form = Enumerable.LastOrDefault(Enumerable.Cast(Of Form)(Application.OpenForms))
                        If f IsNot Nothing Then
                            f.BeginInvoke(Sub()
                                              Me.ParProg.Insert(e.OldStartingIndex, LV)
                                          End Sub)
                        End If
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a wall's property change and is also called directly from the Replace branch. Only
    ''' Descr is checked. The handler is detached while the unique name is set, so that assignment
    ''' does not call this method again for the same wall.
    ''' </summary>
    Private Sub Par_PropertyChanged(sender As Object, e As ComponentModel.PropertyChangedEventArgs)
        With CType(sender, ClsPareteLeto)
            If e.PropertyName.Equals("Descr") Then
                If ParProg.Where(Function(p) p Is CType(sender, ClsPareteLeto)).Count > 1 Then
                    ' duplicazione: assegna una nuova descrizione
                    RemoveHandler CType(sender, ClsPareteLeto).PropertyChanged, AddressOf Par_PropertyChanged
                    .Descr = ZenvozoStringhe.GetUniqueName(ParProg, .Descr)
                    AddHandler CType(sender, ClsPareteLeto).PropertyChanged, AddressOf Par_PropertyChanged
                End If
            End If
        End With
    End Sub

End Class
