Imports System.Data.OleDb

''' <summary>
''' Holds one glazing build-up of up to three panes and two gas gaps. It computes U either from a
''' gap heat-balance iteration or from a lookup table, and g as transmittance plus the absorbed
''' share passed inward. It saves, loads and deletes the build-up as a header row plus pane and gap
''' rows keyed by the same ID.
''' </summary>
Public Class ClsTrasp
    Property Descr As String = ""
    ''' <summary>
    ''' Pane count, 1 to 3. It bounds every pane loop and picks which gaps and resistances take
    ''' part.
    ''' </summary>
    Private mNrVetri As Byte = 1
    Private mArea As Double, mU As Double, mGgln As Double, mIncl As Double
    ''' <summary>
    ''' When set, the next read of U recomputes it instead of returning the stored value.
    ''' </summary>
    Private _bCalcU As Boolean = False
    Private _bCalcG As Boolean = False
    ''' <summary>
    ''' Panes use slots 1 to 3 and gaps use slots 1 to 2; slot 0 is never filled.
    ''' </summary>
    Private mVetro(3) As ClsVetro
    Private mIntGas(2) As ClsIntercGas
    Private mRse As Double = 0.04
    Private mRsi As Double = 0.13
    ''' <summary>
    ''' These copy the outer emissivity of pane 1 and the inner emissivity of the innermost pane,
    ''' kept in step by the Vetro setter.
    ''' </summary>
    Private mEpsEst As Double = 0.837
    Private mEpsInt As Double = 0.837
    Public Event NrVetriChanged()
    Public Event GetArea()
    Public Event SetUcalc()
    ''' <summary>
    ''' Writes the header row inside a transaction and commits it before the pane and gap rows are
    ''' written, so those rows are not part of the transaction. Each child row gets its 1-based
    ''' position as its number.
    ''' </summary>
    Public Sub Salva(cnn As OleDbConnection, ID As Integer)
        Dim t As OleDbTransaction
        t = cnn.BeginTransaction
        Dim cmd As New OleDbCommand("", cnn, t)
        Dim cmdStr As String
        cmdStr = "INSERT INTO finTrasp (ID, nrVetri, incl, Ag, Ug, descr, g) VALUES (@ID, @nrVetri, @incl, @Ag, @Ug, @descr, @g)"
        Try
        With cmd
            .CommandText = cmdStr
            With .Parameters
                .AddWithValue("@ID", ID)
                .AddWithValue("@nrVetri", NrVetri)
                .AddWithValue("@incl", Incl)
                .AddWithValue("@Ag", Area)
                .AddWithValue("@Ug", U)
                .AddWithValue("@descr", If(Descr, ""))
                .AddWithValue("@g", Ggln)
            End With
            .ExecuteNonQuery()
        End With
        t.Commit()
        Catch
            t.Rollback()
            Throw
        Finally
            t.Dispose()
        End Try
        For i As Integer = 1 To NrVetri
            Vetro(i).Salva(cnn, ID, i)
        Next
        For i As Integer = 1 To NrVetri - 1
            IntGas(i).Salva(cnn, ID, i)
        Next
    End Sub
    ''' <summary>
    ''' Inserts the core columns with numbers passed through ZenvozoUtil.VirgPunto. It then sets
    ''' descr and g in separate updates, so a table lacking those columns can still take the row.
    ''' </summary>
    Public Sub Salva(cnn As System.Data.SQLite.SQLiteConnection, ID As Integer)
        Dim cmdStr As String
        Dim cmd As New System.Data.SQLite.SQLiteCommand
        cmd.Connection = cnn
        cmdStr = String.Format("INSERT INTO finTrasp (ID,nrVetri,incl,Ag,Ug) VALUES ({0},{1},{2},{3},{4})",
                               ID, NrVetri, ZenvozoUtil.VirgPunto(Incl.ToString), ZenvozoUtil.VirgPunto(Area.ToString), ZenvozoUtil.VirgPunto(U.ToString))
        With cmd
            .CommandText = cmdStr
            Try
                .ExecuteNonQuery()
            Catch ex As Exception
                ' A missing table is created here. Any other error is treated as a table whose key
                ' column is still IDfin: the column is renamed and the insert rerun, and failures
                ' are passed on to the caller.
                If ex.Message Like "*no such table*" Then
                    CreaTabella(cnn)
                    .ExecuteNonQuery()
                Else
                    Try
                        Dim cmd3 As New SQLite.SQLiteCommand("ALTER TABLE finTrasp RENAME COLUMN IDfin TO ID", cnn)
                        cmd3.ExecuteNonQuery()
                        .ExecuteNonQuery()
                    Catch
                        Throw
                    End Try
                End If
            End Try
            Try
                .CommandText = String.Format("UPDATE finTrasp SET descr=@descr WHERE ID={0}", ID)
                .Parameters.AddWithValue("@descr", If(Descr, ""))
                .ExecuteNonQuery()
            Catch
                .Parameters.Clear()
                .CommandText = "ALTER TABLE finTrasp ADD descr TEXT"
                .ExecuteNonQuery()
                .CommandText = String.Format("UPDATE finTrasp SET descr=@descr WHERE ID={0}", ID)
                .Parameters.AddWithValue("@descr", If(Descr, ""))
                .ExecuteNonQuery()
            End Try
            ' Parameters are cleared so the leftover @descr does not go along with the g update.
            .Parameters.Clear()
            Try
                .CommandText = String.Format("UPDATE finTrasp SET g={0} WHERE ID={1}", ZenvozoUtil.VirgPunto(Ggln.ToString), ID)
                .ExecuteNonQuery()
            Catch
            End Try

        End With
        For i As Integer = 1 To NrVetri
            Vetro(i).Salva(cnn, ID, i)
        Next
        For i As Integer = 1 To NrVetri - 1
            IntGas(i).Salva(cnn, ID, i)
        Next
    End Sub
    ''' <summary>
    ''' Saves under the description, which acts as the unique name. An existing row with that
    ''' description is replaced under its own ID, and a new description gets max ID + 1. bSalva
    ''' carries the overwrite answer across calls, so a batch can ask once.
    ''' </summary>
    Public Sub Salva(cnn As System.Data.SQLite.SQLiteConnection, ByRef bSalva As ZenvozoIO.Salva)
        If String.IsNullOrEmpty(Descr) Then
            System.Windows.Forms.MessageBox.Show("Inserisci la descrizione dell'elemento da salvare", "!",
                                                 System.Windows.Forms.MessageBoxButtons.OK,
                                                 System.Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Stays 1 if the table is missing, so the first row saved into a newly created table gets
        ' ID 1.
        Dim id As Integer = 1
        Dim cmd As System.Data.SQLite.SQLiteCommand
        Dim colID As String = ""
        Try
            ' A schema-only query gives the name of the first column, ID or IDfin depending on the
            ' table's age, which is then used as the key.
            cmd = New System.Data.SQLite.SQLiteCommand("SELECT * FROM finTrasp WHERE 1=0", cnn)
            Using DR1 As System.Data.SQLite.SQLiteDataReader = cmd.ExecuteReader(CommandBehavior.SchemaOnly)
                colID = DR1.GetName(0)
            End Using
            cmd.CommandText = "SELECT * FROM finTrasp WHERE descr=@descr"
            cmd.Parameters.AddWithValue("@descr", Descr)
            Dim DR As SQLite.SQLiteDataReader = cmd.ExecuteReader
            If DR.HasRows Then
                ' Sì or No modes open the dialog, whose answer is stored back into bSalva. A
                ' negative answer aborts the save.
                If bSalva = ZenvozoIO.Salva.Sì OrElse bSalva = ZenvozoIO.Salva.No Then
                    Dim frmS As New FrmSalvaProgToArch
                    frmS.lblSalva.Text = String.Format("Elemento '{0}' già presente, sovrascrivere?", Descr)
                    frmS.ShowDialog()
                    bSalva = frmS.DR
                    frmS = Nothing
                    If bSalva < 0 Then
                        DR.Close()
                        Exit Sub
                    End If
                ElseIf bSalva = ZenvozoIO.Salva.Boh Then
                    If MessageBox.Show(String.Format("Elemento '{0}' già presente, sovrascrivere?", Descr), "Salva",
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        DR.Close()
                        Exit Sub
                    End If
                    bSalva = ZenvozoIO.Salva.Sì
                End If
                DR.Read()
                id = CInt(DR(colID))
                DR.Close()
                ' The old header, pane and gap rows are removed before the row is rewritten under
                ' the same ID.
                Elimina(cnn, id)
            Else
                DR.Close()
                cmd.Parameters.Clear()
                ' IFNULL makes an empty table give 0, so the first ID is 1.
                cmd.CommandText = String.Format("SELECT IFNULL(MAX({0}), 0) FROM finTrasp", colID)
                id = CInt(cmd.ExecuteScalar) + 1
                If bSalva <= 0 Then bSalva = ZenvozoIO.Salva.Sì
            End If
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            ElseIf ex.Message Like "*no such column*" Then
                ' An older table without descr holds no element of this name: the next free ID.
                cmd.Parameters.Clear()
                cmd.CommandText = String.Format("SELECT IFNULL(MAX({0}), 0) FROM finTrasp", colID)
                id = CInt(cmd.ExecuteScalar) + 1
            Else
                Throw
            End If
        End Try
        ' Every path that did not exit ends here, including the one where the table was just
        ' created.
        Salva(cnn, id)
    End Sub


    ''' <summary>
    ''' Reads the header from a positioned reader. Clearing both flags keeps the stored U and g
    ''' instead of recomputing them. A missing descr column is tolerated.
    ''' </summary>
    Public Sub Apri(DR As IDataReader)
        Try
            Descr = DR("descr").ToString
        Catch
        End Try
        mNrVetri = DR("nrVetri")
        mIncl = DR("incl")
        mU = DR("Ug")
        mGgln = DR("g")
        _bCalcU = False
        _bCalcG = False
        ' A zero or negative stored area leaves the current area as it was.
        If CDbl(DR("Ag")) > 0 Then mArea = DR("Ag")
    End Sub
    ''' <summary>
    ''' Loads the header, then panes and gaps ordered by nr into the matching slots. Each query is
    ''' retried with IDfin as the key column if the ID form fails. Nothing changes when no header
    ''' row exists.
    ''' </summary>
    Public Sub Apri(cnn As OleDbConnection, ID As Integer)
        Dim cmdStr As String
        Dim cmd As OleDbCommand
        Dim DR As OleDbDataReader
        cmdStr = String.Format("SELECT * FROM finTrasp WHERE ID={0}", ID)
        cmd = New OleDbCommand(cmdStr, cnn)
        Try
            DR = cmd.ExecuteReader
        Catch
            cmd.CommandText = cmdStr.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader
        End Try
        If DR.HasRows Then
            DR.Read()
            Me.Apri(DR)
            DR.Close()
            cmdStr = String.Format("SELECT * FROM finVetri WHERE ID={0} ORDER BY nr", ID)
            cmd.CommandText = cmdStr
            Try
                DR = cmd.ExecuteReader
            Catch
                cmd.CommandText = cmdStr.Replace("ID", "IDfin")
                DR = cmd.ExecuteReader
            End Try
            While DR.Read
                ' nr from the row picks the slot, so stored numbers must lie within 1 to 3.
                Vetro(DR("nr")).Apri(DR)
            End While
            DR.Close()
            cmdStr = String.Format("SELECT * FROM finInterc WHERE ID={0} ORDER BY nr", ID)
            cmd.CommandText = cmdStr
            Try
                DR = cmd.ExecuteReader
            Catch
                cmd.CommandText = cmdStr.Replace("ID", "IDfin")
                DR = cmd.ExecuteReader
            End Try
            While DR.Read
                IntGas(DR("nr")).Apri(DR)
            End While
            DR.Close()
        Else
            DR.Close()
        End If
    End Sub
    ''' <summary>
    ''' Works like the OLE DB overload, but each pane and gap reloads itself from the connection
    ''' using the ID and its number. The reader is used only to list which numbers exist.
    ''' </summary>
    Public Sub Apri(cnn As System.Data.SQLite.SQLiteConnection, ID As Integer)
        Dim cmd As New System.Data.SQLite.SQLiteCommand
        Dim DR As System.Data.SQLite.SQLiteDataReader
        Dim cmdStr As String
        cmdStr = String.Format("SELECT * FROM finTrasp WHERE ID={0}", ID)
        cmd.Connection = cnn
        cmd.CommandText = cmdStr
        Try
            DR = cmd.ExecuteReader
        Catch
            cmd.CommandText = cmdStr.Replace("ID", "IDfin")
            DR = cmd.ExecuteReader
        End Try
        If DR.HasRows Then
            DR.Read()
            Me.Apri(DR)
            DR.Close()
            cmdStr = String.Format("SELECT * FROM finVetri WHERE ID={0} ORDER BY nr", ID)
            cmd.CommandText = cmdStr
            Try
                DR = cmd.ExecuteReader
            Catch
                cmd.CommandText = cmdStr.Replace("ID", "IDfin")
                DR = cmd.ExecuteReader
            End Try
            While DR.Read
                Vetro(DR("nr")).Apri(cnn, ID, DR("nr"))
            End While
            DR.Close()
            cmdStr = String.Format("SELECT * FROM finInterc WHERE ID={0} ORDER BY nr", ID)
            cmd.CommandText = cmdStr
            Try
                DR = cmd.ExecuteReader
            Catch ex As Exception
                ' An error naming the gap table ends the load, so the gaps keep the values they
                ' had before.
                If ex.Message Like "*finInterc*" Then
                    Exit Sub
                Else
                    cmd.CommandText = cmdStr.Replace("ID", "IDfin")
                    DR = cmd.ExecuteReader
                End If
            End Try
            While DR.Read
                IntGas(DR("nr")).Apri(cnn, ID, DR("nr"))
            End While
            DR.Close()
        Else
            DR.Close()
        End If
    End Sub
    ''' <summary>
    ''' Deletes the header row, with the same table-creation and column-rename fallback as the
    ''' insert. Pane and gap rows for the ID are deleted through slot 1's objects.
    ''' </summary>
    Public Sub Elimina(Cnn As System.Data.SQLite.SQLiteConnection, ID As Integer)
        Dim Cmd As New System.Data.SQLite.SQLiteCommand(String.Format("DELETE FROM finTrasp WHERE ID={0}", ID), Cnn)
        Try
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(Cnn)
            Else
                Try
                    Dim cmd3 As New SQLite.SQLiteCommand("ALTER TABLE finTrasp RENAME COLUMN IDfin TO ID", Cnn)
                    cmd3.ExecuteNonQuery()
                    Cmd.ExecuteNonQuery()
                Catch
                    Throw ex
                End Try
            End If
        End Try
        Vetro(1).Elimina(Cnn, ID)
        IntGas(1).Elimina(Cnn, ID)
    End Sub
    ''' <summary>
    ''' Creates the header table, then the pane and gap tables through the slot 1 objects.
    ''' </summary>
    Public Sub CreaTabella(Cnn As System.Data.SQLite.SQLiteConnection)
        Dim Sql As String
        Dim cmd As SQLite.SQLiteCommand
        Sql = "CREATE TABLE finTrasp (
        ID INTEGER DEFAULT 0,
        nrVetri TINYINT DEFAULT 0,
        Incl DOUBLE DEFAULT 0,
        Ag DOUBLE DEFAULT 0,
        Ug DOUBLE DEFAULT 0,
        descr VARCHAR(255),
        g DOUBLE DEFAULT 0,
        bCalcU TINYINT DEFAULT 1,
        bCalcG TINYINT DEFAULT 1)"
        cmd = New SQLite.SQLiteCommand(Sql, Cnn)
        cmd.ExecuteNonQuery()
        Vetro(1).CreaTabella(Cnn)
        IntGas(1).CreaTabella(Cnn)
    End Sub
    ''' <summary>
    ''' The scalar settings are copied and each pane and gap is cloned.
    ''' </summary>
    Public Function Clone() As ClsTrasp
        Dim oTrasp As New ClsTrasp
        With oTrasp
            .Descr = Me.Descr
            ' The pane count is copied before the panes, because the Vetro setter checks NrVetri
            ' to decide which pane sets the inner emissivity and Rsi.
            .mNrVetri = Me.mNrVetri
            .mIncl = Me.mIncl
            .mU = Me.mU
            .mGgln = Me.mGgln
            ._bCalcU = Me._bCalcU
            ._bCalcG = Me._bCalcG
            .mArea = Me.mArea
            .mIndSpess = Me.mIndSpess
            .mIndEps = Me.mIndEps
            .mIndGas = Me.mIndGas
            For i As Integer = 1 To 3
                .Vetro(i) = Me.mVetro(i).Clone
            Next
            For i As Integer = 1 To 2
                .mIntGas(i) = Me.mIntGas(i).Clone
            Next
            .mEpsEst = Me.mEpsEst
        End With
        Return oTrasp
    End Function
    ''' <summary>
    ''' The getter first raises GetArea so a handler can push a fresh value through the setter
    ''' before it is returned.
    ''' </summary>
    Public Property Area As Double
        Get
            RaiseEvent GetArea()
            Return mArea
        End Get
        Set(ByVal value As Double)
            mArea = value
        End Set
    End Property
    Public Property NrVetri() As Byte
        Get
            Return mNrVetri
        End Get
        Set(ByVal value As Byte)
            ' The event fires only on an actual change.
            If mNrVetri <> value Then
                mNrVetri = value
                RaiseEvent NrVetriChanged()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Assigning pane 1 updates the exterior emissivity. Assigning the innermost pane updates the
    ''' interior emissivity and Rsi: at 0.837 Rsi = 1/(3.6 + 4.4) = 0.125, and at 0.1 it is 1/(3.6 +
    ''' 0.526) ≈ 0.242.
    ''' </summary>
    Default Property Vetro(Index As Integer) As ClsVetro
        Get
            Return mVetro(Index)
        End Get
        Set(value As ClsVetro)
            mVetro(Index) = value
            If Index = 1 Then
                mEpsEst = Vetro(1).epsEst
            End If
            If Index = NrVetri Then
                mEpsInt = Vetro(Index).epsInt
                mRsi = 1 / (3.6 + 4.4 * mEpsInt / 0.837)
            End If
        End Set
    End Property
    Property IntGas(Index As Integer) As ClsIntercGas
        Get
            Return mIntGas(Index)
        End Get
        Set(value As ClsIntercGas)
            mIntGas(Index) = value
        End Set
    End Property
    ''' <summary>
    ''' Computed lazily. A nonzero IndSpess picks the table value, otherwise the physical
    ''' calculation runs. The flag is cleared after one computation.
    ''' </summary>
    Public Property U As Double
        Get
            If _bCalcU Then
                mU = If(IndSpess > 0, CalcUsempl(), CalcU())
                _bCalcU = False
            End If
            Return mU
        End Get
        Set(ByVal value As Double)
            ' Setting a different value by hand cancels any pending recompute.
            If mU <> value Then
                mU = value
                _bCalcU = False
                RaiseEvent SetUcalc()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same lazy pattern as U, choosing between the table value and Tau + Q.
    ''' </summary>
    Public Property Ggln As Double
        Get
            If _bCalcG Then
                mGgln = If(IndSpess > 0, CalcGsempl(), CalcG())
                _bCalcG = False
            End If
            Return mGgln
        End Get
        Set(value As Double)
            If mGgln <> value Then
                mGgln = value
                _bCalcG = False
            End If
        End Set
    End Property
    ReadOnly Property Ggl As Double
        Get
            Return Ggln * 0.9
        End Get
    End Property
    Public Property BcalcU As Boolean
        Get
            Return _bCalcU
        End Get
        Set(ByVal value As Boolean)
            ' SetUcalc is raised on every assignment, even when the value does not change.
            _bCalcU = value
            RaiseEvent SetUcalc()
        End Set
    End Property
    Public Property BcalcG As Boolean
        Get
            Return _bCalcG
        End Get
        Set(ByVal value As Boolean)
            _bCalcG = value
        End Set
    End Property
    Private mIndEps As Byte
    ''' <summary>
    ''' Index into the emissivity list: 0 gives 0.837, 4 gives 0.05, and anything higher gives 0. A
    ''' change sets EpsEst and schedules U and g for recomputation.
    ''' </summary>
    Public Property IndEps As Byte
        Get
            Return mIndEps
        End Get
        Set(ByVal value As Byte)
            If mIndEps <> value Then
                mIndEps = value
                Dim vEps() As Double = {0.837, 0.2, 0.15, 0.1, 0.05}
                If value >= 0 AndAlso value < vEps.Length Then
                    EpsEst = vEps(value)
                Else
                    EpsEst = 0
                End If
                BcalcU = True
                BcalcG = True
            End If
        End Set
    End Property
    Private mIndSpess As Byte
    ''' <summary>
    ''' Any nonzero value switches U and g to the table lookup, and is also part of its key.
    ''' </summary>
    Public Property IndSpess() As Byte
        Get
            Return mIndSpess
        End Get
        Set(ByVal value As Byte)
            If mIndSpess <> value Then
                mIndSpess = value
                BcalcU = True
                BcalcG = True
            End If
        End Set
    End Property
    Private mIndGas As Byte
    ''' <summary>
    ''' Chooses which value column of the table row gives U.
    ''' </summary>
    Public Property IndGas As Byte
        Get
            Return mIndGas
        End Get
        Set(ByVal value As Byte)
            If mIndGas <> value Then
                mIndGas = value
                BcalcU = True
                BcalcG = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Gives U as 1 over the total resistance. Each gap's resistance comes from a radiative part,
    ''' set by the facing emissivities, and a convective part, set by the temperature drop across
    ''' that gap. The drops depend on the resistances, so the two are iterated until they agree.
    ''' </summary>
    Private Function CalcU() As Double
        Dim Suma As Double
        Dim mq(2) As Double, hqc(2) As Double, hqr(2) As Double
        Dim Gr As Double, Prandtl As Double, Ra As Double, Nusselt As Double
        Dim i As Integer
        Dim hc(3) As Double
        Dim tm0 As Double = 283.15
        Dim dt As Double = 15
        Dim iter As Double = 0.0001, titer As Double, OldSuma As Double
        Dim A As Double, B As Double
        ' Tilt sets the convection coefficients: 0° gives A = 0.16, B = 0.28; 45° gives A = 0.1, B
        ' = 0.31; 90° gives A = 0.035, B = 0.38.
        If mIncl < 45 Then
            A = -0.06 * Incl / 45 + 0.16
            B = 0.03 * Incl / 45 + 0.28
        Else
            A = -0.065 * Incl / 45 + 0.165
            B = 0.07 * Incl / 45 + 0.24
        End If
        If NrVetri > 1 Then
            For i = 1 To NrVetri - 1
                hqr(i) = 0.0000002268 * tm0 ^ 3 / (1 / Vetro(i).epsInt + 1 / Vetro(i + 1).epsEst - 1)
                ' The 15 K total drop is first split evenly, for example 7.5 K per gap with three
                ' panes.
                mq(i) = dt / (NrVetri - 1)
            Next
            OldSuma = 0
            titer = 1
            Do While titer > iter
                For i = 1 To NrVetri - 1
                    ' A gap with IDgas 0 is not recalculated and keeps whatever R it already has.
                    If IntGas(i).IDgas > 0 Then
                        Gr = 9.81 * IntGas(i).Spess ^ 3 * mq(i) * IntGas(i).Rho ^ 2 / (tm0 * IntGas(i).Mu ^ 2)
                        Prandtl = IntGas(i).Mu * IntGas(i).C / IntGas(i).Lambda
                        Ra = A * (Gr * Prandtl) ^ B
                        ' Clamping Ra to 1 keeps Nusselt at least 1, so a gap never conducts less
                        ' than still gas.
                        If Ra < 1 Then Ra = 1
                        Nusselt = Ra
                        hqc(i) = Nusselt * IntGas(i).Lambda / IntGas(i).Spess
                        IntGas(i).R = 1 / (hqr(i) + hqc(i))
                    End If
                Next
                Suma = 0
                For i = 1 To NrVetri - 1
                    Suma = Suma + IntGas(i).R
                Next
                ' The loop ends once total gap resistance changes by no more than 0.0001 between
                ' passes.
                titer = Math.Abs(Suma - OldSuma)
                OldSuma = Suma
                For i = 1 To NrVetri - 1
                    ' Each gap's share of the drop is set in proportion to its resistance for the
                    ' next pass.
                    mq(i) = dt * IntGas(i).R / Suma
                Next
            Loop
            Suma = 0
            For i = 1 To NrVetri - 1
                Suma = Suma + IntGas(i).R
            Next
        End If
        ' Rsi is set by tilt here, replacing the value the Vetro setter derived from emissivity.
        If Incl < 45 Then
            mRsi = 0.1
        Else
            mRsi = 0.13
        End If
        ' Single-pane example at 90°: Suma = 0.04 + 0.13 + R1. With R1 = 0.004 that is 0.174, so U
        ' ≈ 5.75.
        Suma = Suma + mRse + mRsi
        For i = 1 To NrVetri
            Suma = Suma + Vetro(i).R
        Next
        Return 1 / Suma
    End Function
    ''' <summary>
    ''' Looks up the row for pane count, emissivity index and thickness index. It returns the value
    ''' at column ordinal IndGas + 4, or 0 when the query fails or finds no row.
    ''' </summary>
    Private Function CalcUsempl() As Double
        Dim cmd As New OleDbCommand
        Dim DR As OleDbDataReader
        Try
            cmd.Connection = ZenvozoIO.conn
            cmd.CommandText = String.Format("SELECT * FROM Ug WHERE nrVetri={0} AND emiss={1} AND spess={2}", NrVetri, IndEps, IndSpess)
            DR = cmd.ExecuteReader
        Catch
            Return 0
        End Try
        Try
            If DR IsNot Nothing AndAlso DR.HasRows Then
                DR.Read()
                Return DR(IndGas + 4)
            Else
                Return 0
            End If
        Finally
            If DR IsNot Nothing Then DR.Close()
        End Try
    End Function
    ''' <summary>
    ''' Solar factor as direct transmittance plus the absorbed share passed inward.
    ''' </summary>
    Public Function CalcG() As Double
        Return Tau + Q
    End Function
    ''' <summary>
    ''' Same row as CalcUsempl, but reads column G. It returns 0 on failure or when no row is found.
    ''' </summary>
    Private Function CalcGsempl() As Double
        Dim cmd As New OleDbCommand
        Dim DR As OleDbDataReader
        Try
            cmd.Connection = ZenvozoIO.conn
            cmd.CommandText = String.Format("SELECT * FROM Ug WHERE nrVetri={0} AND emiss={1} AND spess={2}", NrVetri, IndEps, IndSpess)
            DR = cmd.ExecuteReader
        Catch
            Return 0
        End Try
        Try
            If DR IsNot Nothing AndAlso DR.HasRows Then
                DR.Read()
                Return DR("G")
            Else
                Return 0
            End If
        Finally
            If DR IsNot Nothing Then DR.Close()
        End Try
    End Function
    Public ReadOnly Property Rsi As Double
        Get
            Return mRsi
        End Get
    End Property
    Public ReadOnly Property Rse As Double
        Get
            Return mRse
        End Get
    End Property
    ''' <summary>
    ''' Filling every pane and gap slot up front means the indexers never return Nothing for indexes
    ''' 1 to 3 and 1 to 2. With one pane during construction, Vetro(1) sets both emissivities and
    ''' Rsi.
    ''' </summary>
    Public Sub New()
        mIncl = 90
        mEpsInt = 0.837
        mEpsEst = 0.837
        For i As Integer = 1 To 3
            Vetro(i) = New ClsVetro With {.Descr = "Vetro " & i.ToString}
        Next
        For i As Integer = 1 To 2
            IntGas(i) = New ClsIntercGas With {.Descr = "Intercapedine"}
        Next
    End Sub
    Public Property EpsEst As Double
        Get
            Return mEpsEst
        End Get
        Set(value As Double)
            mEpsEst = value
        End Set
    End Property
    Public Property Incl As Double
        Get
            Return mIncl
        End Get
        Set(value As Double)
            mIncl = value
        End Set
    End Property


    ''' <summary>
    ''' Unused panes default to tau 1 and rho 0 so the three-pane formulas collapse correctly. With
    ''' three panes the middle pane's resistance is split half to each side, so R(1) and R(2) are
    ''' the resistances outside and inside the middle pane.
    ''' </summary>
    Private Function InitializeArrays() As (Rho As Double(), Tau As Double(), R As Double())
        Dim rho(3) As Double
        Dim tau(3) As Double
        Dim r(3) As Double

        For i = 1 To 3
            rho(i) = 0
            tau(i) = 1
            r(i) = 0
        Next

        If NrVetri = 2 Then
            r(1) = IntGas(1).R + Vetro(1).R + Vetro(2).R
        ElseIf NrVetri = 3 Then
            r(1) = IntGas(1).R + Vetro(1).R + 0.5 * Vetro(2).R
            r(2) = IntGas(2).R + Vetro(3).R + 0.5 * Vetro(2).R
        End If

        For i = 1 To NrVetri
            tau(i) = Vetro(i).Tau
            rho(i) = Vetro(i).Rho
        Next

        Return (rho, tau, r)
    End Function

    ''' <summary>
    ''' Transmittance of the stack including inter-reflections. With two panes of tau 0.8 and rho
    ''' 0.1: D = 0.99 and Tau = 0.64 / 0.99 ≈ 0.646.
    ''' </summary>
    Public ReadOnly Property Tau As Double
        Get
            Dim values = InitializeArrays()
            Dim D As Double
            Dim vRho() As Double = values.Rho
            Dim vTau() As Double = values.Tau

            D = (1 - vRho(1) * vRho(2)) * (1 - vRho(2) * vRho(3))
            D = D - vRho(1) * vRho(3) * (vTau(2)) ^ 2

            Return vTau(1) * vTau(2) * vTau(3) / D
        End Get
    End Property

    ''' <summary>
    ''' Each pane's absorbed fraction is weighted by the resistance lying outward of it, then
    ''' divided by the total resistance. mRsi is whatever the last Vetro assignment or CalcU left,
    ''' so the call order changes the result.
    ''' </summary>
    Public ReadOnly Property Q As Double
        Get
            Dim values = InitializeArrays()
            Dim D As Double, A2 As Double
            Dim vRho() As Double = values.Rho
            Dim vTau() As Double = values.Tau
            Dim R() As Double = values.R
            Dim A(3) As Double, vQ(3) As Double

            D = (1 - vRho(1) * vRho(2)) * (1 - vRho(2) * vRho(3))
            D = D - vRho(1) * vRho(3) * (vTau(2)) ^ 2
            A2 = 1 - vRho(2) * vRho(3)

            For i = 1 To 3
                A(i) = 1 - vTau(i) - vRho(i)
            Next

            vQ(1) = A(1) + vTau(1) * A(1) * (vRho(2) * A2 + (vTau(2)) ^ 2 * vRho(3)) / D
            vQ(2) = vTau(1) * A(2) * (A2 + vTau(2) * vRho(3)) / D
            vQ(3) = vTau(1) * vTau(2) * A(3) / D

            ' One pane with tau 0.8 and rho 0.1 gives vQ(1) = 0.1, so Q = 0.1 × 0.04 / (0.04 +
            ' 0.13) ≈ 0.0235 and g ≈ 0.824.
            Return ((vQ(1) + vQ(2) + vQ(3)) * mRse + (vQ(2) + vQ(3)) * R(1) + vQ(3) * R(2)) / (mRse + R(1) + R(2) + mRsi)
        End Get
    End Property

End Class
