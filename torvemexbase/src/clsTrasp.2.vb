' Models a glazed element of up to three panes and two gas gaps. It works out its thermal
' transmittance U and solar factor g and stores the element in database tables. U and g are
' cached: changing IndEps, IndSpess or IndGas sets the recompute flags, and the next read of U or
' Ggln either runs the layer calculation (CalcU, or Tau plus Q) or, when IndSpess is nonzero,
' reads a row from the Ug table. The surface resistance mRsi is shared state written by both the
' Vetro setter and CalcU, so Q sees whichever ran last. Salva, Apri and Elimina write, read and
' delete the finTrasp row by ID over OleDb or SQLite and pass the same ID on to the pane and gap
' objects.
Option Explicit On
Option Infer Off
Imports System.Data.OleDb
Imports System.Data.SQLite

Public Class ClsTrasp
    ''' <summary>
    ''' Also the lookup key of the name-based SQLite save, which refuses to run while it is empty.
    ''' </summary>
    Public Property Descr As String = ""
#Region "parametri input"
    ''' <summary>
    ''' Pane loops run 1 to NrVetri and gap loops 1 to NrVetri-1. Starting at 1 makes the
    ''' constructor treat pane 1 as both the first and the last pane.
    ''' </summary>
    Private mNrVetri As Byte = 1 'numero di vetri  
    Private mArea As Double
    Private mU As Double
    Private mGgln As Double
    Private mIncl As Double
    ''' <summary>
    ''' When True, the next read of U recomputes it. It is cleared after that computation, by the U
    ''' setter and by Apri.
    ''' </summary>
    Private _bCalcU As Boolean = False
    Private _bCalcG As Boolean = False
    ''' <summary>
    ''' Four slots with index 0 never filled. Pane 1 supplies the outer emissivity and pane NrVetri
    ''' the inner one.
    ''' </summary>
    Private mVetro() As ClsVetro = New ClsVetro(3) {}
    ''' <summary>
    ''' Three slots, gaps 1 and 2 only. Gap i sits between panes i and i+1, as the radiative term in
    ''' CalcU pairs Vetro(i).epsInt with Vetro(i+1).epsEst.
    ''' </summary>
    Private mIntGas() As ClsIntercGas = New ClsIntercGas(2) {}
#End Region
#Region "valori iniziali"
#Region "Variabili Private"
    ''' <summary>
    ''' mRse never changes. The mRsi default is replaced by the Vetro setter and again by CalcU.
    ''' </summary>
    Private mRse As Double = 0.04
    Private mRsi As Double = 0.13
    Private mEpsEst As Double = 0.837
    Private mEpsInt As Double = 0.837
#End Region
    ''' <summary>
    ''' All three panes and both gaps are created whatever NrVetri is, so any index up to 3 or 2
    ''' holds an object. Because mNrVetri is 1 here, assigning Vetro(1) also sets mEpsInt and mRsi
    ''' from that pane.
    ''' </summary>
    Public Sub New()

        mIncl = 90
        mEpsInt = 0.837
        mEpsEst = 0.837
        For Nr As Integer = 1 To 3
            Me.Vetro(Nr) = New ClsVetro
            With Me.Vetro(Nr)
                .Descr = "Vetro " & Nr.ToString
            End With
        Next
        For Nr As Integer = 1 To 2
            IntGas(Nr) = New ClsIntercGas
            With IntGas(Nr)
                .Descr = "Intercapedine"
            End With
        Next
    End Sub
#End Region
#Region "proprietà per esterno"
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

    Public Property Area As Double
        Get
            ' Raising GetArea first lets a handler push the current area in through the setter.
            ' The value returned is whatever mArea holds once the handlers return.
            RaiseEvent GetArea()
            Return mArea
        End Get
        Set(value As Double)
            mArea = value
        End Set
    End Property

    Public Property NrVetri As Byte
        Get
            Return mNrVetri
        End Get
        Set(value As Byte)
            ' Only a real change raises NrVetriChanged. It does not mark U or g for recompute.
            If mNrVetri <> value Then
                mNrVetri = value
                RaiseEvent NrVetriChanged()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Default property, so instance(i) is the same as Vetro(i).
    ''' </summary>
    Default Public Property Vetro(Index As Integer) As ClsVetro
        Get
            Return mVetro(Index)
        End Get
        Set(value As ClsVetro)
            mVetro(Index) = value
            If Index = 1 Then
                mEpsEst = Vetro(1).epsEst
            End If
            ' NrVetri is read at assignment time, so changing NrVetri afterwards does not refresh
            ' mEpsInt or mRsi. Example: epsInt 0.837 gives 1/(3.6+4.4) = 0.125; epsInt 0.1 gives
            ' 1/(3.6+0.526) ≈ 0.242.
            If Index = NrVetri Then
                mEpsInt = Vetro(Index).epsInt
                mRsi = 1 / (3.6 + 4.4 * mEpsInt / 0.837)
            End If
        End Set
    End Property

    Public Property IntGas(Index As Integer) As ClsIntercGas
        Get
            Return mIntGas(Index)
        End Get
        Set(value As ClsIntercGas)
            mIntGas(Index) = value
        End Set
    End Property

    Public Property U As Double
        Get
            If _bCalcU Then
                ' The table path returns 0 when the query fails or finds no row, and that 0 stays
                ' cached until the flag is set again.
                mU = If(IndSpess > 0, CalcUsempl(), CalcU())
                _bCalcU = False
            End If
            Return mU
        End Get
        Set(value As Double)
            ' Clearing the flag keeps a pending recompute from overwriting a value set by hand.
            If mU <> value Then
                mU = value
                _bCalcU = False
                RaiseEvent SetUcalc()
            End If
        End Set
    End Property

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

    Public ReadOnly Property Ggl As Double
        Get
            ' Example: Ggln 0.6 gives Ggl 0.54.
            Return Ggln * 0.9
        End Get
    End Property

    Public Property BcalcU As Boolean
        Get
            Return _bCalcU
        End Get
        Set(value As Boolean)
            ' SetUcalc is raised on every assignment, even an unchanged value or False.
            _bCalcU = value
            RaiseEvent SetUcalc()
        End Set
    End Property

    Public Property BcalcG As Boolean
        Get
            Return _bCalcG
        End Get
        Set(value As Boolean)
            _bCalcG = value
        End Set
    End Property
#End Region


    Private mIndEps As Byte
    Public Property IndEps As Byte
        Get
            Return mIndEps
        End Get
        Set(value As Byte)
            If mIndEps <> value Then
                mIndEps = value
                ' Maps the index to an emissivity, e.g. IndEps 2 gives 0.15; 5 or more gives 0.
                ' CalcU reads pane emissivities, not EpsEst, and the table path uses IndEps itself
                ' as the emiss key.
                Dim eps() As Double = {0.837, 0.2, 0.15, 0.1, 0.05}

                If value >= 0 AndAlso value < eps.Length Then
                    EpsEst = eps(value)
                Else
                    EpsEst = 0
                End If

                BcalcU = True
                BcalcG = True
            End If
        End Set
    End Property

    Private mIndSpess As Byte
    Public Property IndSpess As Byte
        Get
            Return mIndSpess
        End Get
        Set(value As Byte)
            ' 0 selects the layer calculation; any other value selects the Ug table and is its
            ' spess key.
            If mIndSpess <> value Then
                mIndSpess = value
                BcalcU = True
                BcalcG = True
            End If
        End Set
    End Property
    Private mIndGas As Byte
    Public Property IndGas As Byte
        Get
            Return mIndGas
        End Get
        Set(value As Byte)
            ' In the table path IndGas picks the result column, not a row.
            If mIndGas <> value Then
                mIndGas = value
                BcalcU = True
                BcalcG = True
            End If
        End Set
    End Property
#Region "funzioni private"
    ''' <summary>
    ''' formula di calcolo 
    ''' </summary>
    Private Function CalcU() As Double
        Dim D, Tm As Double
        Dim i As Integer
        Dim Ri(2), Ti(2), Rcv(2) As Double
        Dim T0, Tref, deltaT As Double
        Dim Numer As Double
        Dim Denom As Double
        Dim a, n As Double
        Dim Nu As Double
        Dim differenza As Double
        ' T0 is the mean temperature in kelvin (283.15), Tref the total temperature drop shared
        ' among the gaps, and deltaT the convergence tolerance on the summed gap resistance.
        T0 = 273.15 + 10
        Tref = 15
        deltaT = 0.0001
        ' Both branches meet at 45 degrees with a 0.1 and n 0.31. At 90 degrees the else branch
        ' gives a 0.035 and n 0.38.
        If mIncl < 45 Then
            a = -0.06 * Incl / 45 + 0.16 'come in EN673-5
            n = 0.03 * Incl / 45 + 0.28 'come in EN673-5
        Else
            a = -0.065 * Incl / 45 + 0.165 'interpolato come in EN673-5
            n = 0.07 * Incl / 45 + 0.24 'interpolato come in EN673-5
        End If

        If NrVetri > 1 Then
            For i = 1 To NrVetri - 1
                ' With both facing emissivities at 0.837 the divisor is about 1.39. The initial
                ' temperature split is even, e.g. 7.5 per gap with two gaps.
                Ri(i) = 0.0000002268 * T0 ^ 3 / (1 / Vetro(i).epsInt + 1 / Vetro(i + 1).epsEst - 1)
                Ti(i) = Tref / (NrVetri - 1)
            Next i
            Numer = 0
            differenza = 1
            ' Runs at least once because differenza starts at 1. Each pass recomputes gap R from
            ' the current Ti, then re-splits Tref in proportion to each gap's R, until the total
            ' changes by no more than deltaT.
            Do While differenza > deltaT
                For i = 1 To NrVetri - 1
                    ' Gaps with IDgas 0 or less keep the R they already hold, but still count in
                    ' the sum and in the split.
                    If IntGas(i).IDgas > 0 Then
                        D = g * IntGas(i).Spess ^ 3 * Ti(i) * IntGas(i).Rho ^ 2 / (T0 * IntGas(i).Mu ^ 2)
                        Nu = IntGas(i).Mu * IntGas(i).C / IntGas(i).Lambda
                        Tm = a * (D * Nu) ^ n
                        ' The floor of 1 keeps the convective term from dropping below plain
                        ' conduction, Lambda/Spess.
                        If Tm < 1 Then
                            Tm = 1
                        End If
                        Rcv(i) = Tm * IntGas(i).Lambda / IntGas(i).Spess
                        ' The result is stored on the gap object, so InitializeArrays later reuses
                        ' it for g.
                        IntGas(i).R = 1 / (Ri(i) + Rcv(i))
                    End If
                Next i
                Denom = 0
                For i = 1 To NrVetri - 1
                    Denom = Denom + IntGas(i).R
                Next i
                differenza = Math.Abs(Denom - Numer) 'calcolo conv.
                Numer = Denom
                For i = 1 To NrVetri - 1
                    Ti(i) = Tref * IntGas(i).R / Denom
                Next i
            Loop

            ' Gives the same sum as the last pass. With a single pane this block is skipped and
            ' Denom starts from 0.
            Denom = 0

            For i = 1 To NrVetri - 1
                Denom = Denom + IntGas(i).R
            Next i
        End If
        'aggiungo le resistenze superficiali...



        If Incl < 45 Then
            ' Overrides the mRsi set by the Vetro setter; later reads of Rsi and Q see this value.
            mRsi = 0.1
        Else
            mRsi = 0.13
        End If
        Denom = Denom + mRse + mRsi
        'e quelle dei vetri
        For i = 1 To NrVetri
            ' Example, single pane with R 0.01: Denom = 0.04 + 0.13 + 0.01 = 0.18, so U ≈ 5.56.
            Denom = Denom + Vetro(i).R
        Next i

        'trovo U come inverso e finito

        Return 1 / Denom
    End Function
    Private Function CalcUsempl() As Double
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Try
            cmd.Connection = ZenvozoIO.conn
            ' The keys are written straight into the SQL text. The result comes from the column at
            ' ordinal IndGas+4, so IndGas 0 reads the fifth column, and only the first matching
            ' row is used.
            cmd.CommandText = $"SELECT * FROM Ug WHERE nrVetri={NrVetri} AND emiss={IndEps} AND spess={IndSpess}"
            dr = cmd.ExecuteReader
        Catch
            ' Any failure opening the reader, including on the shared ZenvozoIO.conn, yields U =
            ' 0.
            Return 0
        End Try
        Using dr
            If dr IsNot Nothing AndAlso dr.HasRows Then
                dr.Read()
                Return CDbl(dr.Item(IndGas + 4))
            Else
                Return 0
            End If
        End Using
    End Function
    ''' <summary>
    ''' Absent panes keep tau 1 and rho 0, so they drop out of the three-layer formulas in Tau and
    ''' Q. rTot holds resistances between pane centres: one slot for two panes, two slots splitting
    ''' the middle pane for three, none for a single pane.
    ''' </summary>
    Private Function InitializeArrays() As (Double(), Double(), Double())
        Dim rhoV(3), tauV(3), rTot(3) As Double
        Dim i As Integer
        For i = 1 To 3
            rhoV(i) = 0
            tauV(i) = 1
            rTot(i) = 0
        Next i
        If NrVetri = 2 Then
            rTot(1) = IntGas(1).R + Vetro(1).R + Vetro(2).R
        ElseIf NrVetri = 3 Then
            rTot(1) = IntGas(1).R + Vetro(1).R + 0.5 * Vetro(2).R
            rTot(2) = IntGas(2).R + Vetro(3).R + 0.5 * Vetro(2).R
        End If
        For i = 1 To NrVetri
            tauV(i) = Vetro(i).tau
            rhoV(i) = Vetro(i).rho
        Next i
        Return (rhoV, tauV, rTot)
    End Function
#End Region
#Region "proprieta da esterno"
#Region "read only"
    ''' <summary>
    ''' Both terms rebuild the arrays on each call and use gap R as currently held, which CalcU
    ''' updates.
    ''' </summary>
    Public Function CalcG() As Double
        Return Me.Tau + Me.Q
    End Function
    Private Function CalcGsempl() As Double
        'IndSpess,IndEps,IndGas
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader
        Try
            cmd.Connection = ZenvozoIO.conn
            ' Same row lookup as CalcUsempl, but it reads the column named G and returns 0 on
            ' failure or no row.
            cmd.CommandText = $"SELECT * FROM Ug WHERE nrVetri={NrVetri} AND emiss={IndEps} AND spess={IndSpess}"
            dr = cmd.ExecuteReader
        Catch
            Return 0
        End Try
        Using dr
            If dr IsNot Nothing AndAlso dr.HasRows Then
                dr.Read()
                Return CDbl(dr.Item("G"))
            Else
                Return 0
            End If
        End Using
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

    Public ReadOnly Property Tau As Double
        Get
            Dim arr As (Double(), Double(), Double()) = InitializeArrays()
            Dim den As Double
            Dim rhoV() As Double = arr.Item1
            Dim tauV() As Double = arr.Item2
            ' Multiple-reflection denominator. Example, two panes with tau 0.8 and rho 0.1: den =
            ' 0.99 and Tau = 0.64/0.99 ≈ 0.646.
            den = (1 - rhoV(1) * rhoV(2)) * (1 - rhoV(2) * rhoV(3))
            den -= rhoV(1) * rhoV(3) * tauV(2) ^ 2
            Return tauV(1) * tauV(2) * tauV(3) / den
        End Get
    End Property

    Public ReadOnly Property Q As Double
        Get
            Dim arr As (Double(), Double(), Double()) = InitializeArrays()
            Dim den, c As Double
            Dim rhoV() As Double = arr.Item1
            Dim tauV() As Double = arr.Item2
            Dim rTot() As Double = arr.Item3
            Dim alfa(3), qi(3) As Double
            den = (1 - rhoV(1) * rhoV(2)) * (1 - rhoV(2) * rhoV(3))
            den -= rhoV(1) * rhoV(3) * tauV(2) ^ 2
            c = 1 - rhoV(2) * rhoV(3)
            For k As Integer = 1 To 3
                ' Absorptance per pane; absent panes get 0 and add nothing.
                alfa(k) = 1 - tauV(k) - rhoV(k)
            Next
            qi(1) = alfa(1) + tauV(1) * alfa(1) * (rhoV(2) * c + tauV(2) ^ 2 * rhoV(3)) / den
            qi(2) = tauV(1) * alfa(2) * (c + tauV(2) * rhoV(3)) / den
            qi(3) = tauV(1) * tauV(2) * alfa(3) / den
            ' Each absorbed share counts by the resistance between its pane and the outside over
            ' the total. Example, single pane with tau 0.8 and rho 0.1: qi(1) = 0.1, Q =
            ' 0.1×0.04/0.17 ≈ 0.024 when mRsi is 0.13.
            Return ((qi(1) + qi(2) + qi(3)) * mRse + (qi(2) + qi(3)) * rTot(1) + qi(3) * rTot(2)) / (mRse + rTot(1) + rTot(2) + mRsi)
        End Get
    End Property
#End Region


#End Region
#Region "eventi"
    Public Event NrVetriChanged()
    Public Event GetArea()
    Public Event SetUcalc()
#End Region

    Public Sub Salva(cnn As OleDbConnection, ID As Integer)
        ' The transaction covers only the finTrasp insert. Panes and gaps are saved after the
        ' commit, so a failure there leaves the main row in place.
        Dim tr As OleDbTransaction = cnn.BeginTransaction
        Dim cmd As New OleDbCommand("", cnn, tr)
        cmd.CommandText = "INSERT INTO finTrasp (ID, nrVetri, incl, Ag, Ug, descr, g) VALUES (@ID, @nrVetri, @incl, @Ag, @Ug, @descr, @g)"
        ' OleDb binds parameters by position, so this order must match the VALUES list. Reading
        ' Area raises GetArea, and reading U or Ggln may trigger a recompute.
        With cmd.Parameters
            .AddWithValue("@ID", ID)
            .AddWithValue("@nrVetri", NrVetri)
            .AddWithValue("@incl", Incl)
            .AddWithValue("@Ag", Area)
            .AddWithValue("@Ug", U)
            .AddWithValue("@descr", If(Descr, ""))
            .AddWithValue("@g", Ggln)
        End With
        Try
            cmd.ExecuteNonQuery()
            tr.Commit()
        Catch
            tr.Rollback()
            Throw
        Finally
            tr.Dispose()
        End Try
        For i As Integer = 1 To NrVetri
            Vetro(i).Salva(cnn, ID, i)
        Next
        For i As Integer = 1 To NrVetri - 1
            IntGas(i).Salva(cnn, ID, i)
        Next
    End Sub

    Public Sub Salva(cnn As SQLiteConnection, ID As Integer)
        Dim cmd As SQLiteCommand
        ' Numbers go through ZenvozoUtil.VirgPunto because they are placed in the SQL text from
        ' culture-dependent ToString.
        cmd = New SQLiteCommand With {
            .Connection = cnn,
            .CommandText = String.Format("INSERT INTO finTrasp (ID,nrVetri,incl,Ag,Ug) VALUES ({0},{1},{2},{3},{4})", ID, NrVetri, ZenvozoUtil.VirgPunto(Incl.ToString), ZenvozoUtil.VirgPunto(Area.ToString), ZenvozoUtil.VirgPunto(U.ToString))
        }
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A missing table is created and the insert repeated. Other errors try renaming an
            ' IDfin key column to ID and repeat the insert; if the rename fails, the original error
            ' is raised.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
                cmd.ExecuteNonQuery()
            Else
                Try
                    Call New SQLiteCommand("ALTER TABLE finTrasp RENAME COLUMN IDfin TO ID", cnn).ExecuteNonQuery()
                Catch
                    Throw ex
                End Try
                cmd.ExecuteNonQuery()
            End If
        End Try
        Try
            ' Parameters added here stay on cmd, so the retry after adding the column reuses them.
            cmd.CommandText = "UPDATE finTrasp SET descr=@descr WHERE ID=@ID"
            cmd.Parameters.AddWithValue("@descr", Descr)
            cmd.Parameters.AddWithValue("@ID", ID)
            cmd.ExecuteNonQuery()
        Catch
            cmd.CommandText = "ALTER TABLE finTrasp ADD descr TEXT"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE finTrasp SET descr=@descr WHERE ID=@ID"
            cmd.ExecuteNonQuery()
        End Try
        Try
            ' A failure here is ignored, so the pane and gap saves still run.
            cmd.CommandText = String.Format("UPDATE finTrasp SET g={0} WHERE ID={1}", ZenvozoUtil.VirgPunto(Ggln.ToString), ID)
            cmd.ExecuteNonQuery()
        Catch
        End Try
        ' Panes and then gaps are saved under the same ID with their index.
        For i As Integer = 1 To NrVetri
            Vetro(i).Salva(cnn, ID, i)
        Next
        For i As Integer = 1 To NrVetri - 1
            IntGas(i).Salva(cnn, ID, i)
        Next
    End Sub

    Public Sub Salva(cnn As SQLiteConnection, ByRef bSalva As ZenvozoIO.Salva)
        If String.IsNullOrEmpty(Descr) Then
            MessageBox.Show("Inserisci la descrizione dell'elemento da salvare", "!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim newID As Integer = 1
        Dim idCol As String = ""
        Try
            ' The schema-only read takes the name of the first column and uses it as the ID
            ' column, whether it is ID or IDfin.
            Dim cmd As New SQLiteCommand("SELECT * FROM finTrasp WHERE 1=0", cnn)
            Dim dr As SQLiteDataReader
            Using schema As SQLiteDataReader = cmd.ExecuteReader(CommandBehavior.SchemaOnly)
                idCol = schema.GetName(0)
            End Using
            cmd.CommandText = "SELECT * FROM finTrasp WHERE descr=@descr"
            cmd.Parameters.AddWithValue("@descr", Descr)
            dr = cmd.ExecuteReader
            If dr.HasRows Then
                ' Sì or No shows the overwrite form and stores its result in bSalva for the
                ' caller; a negative result cancels the save. Nessuna asks with a message box and
                ' turns Yes into Sì. Any other value overwrites without asking.
                If bSalva = ZenvozoIO.Salva.Sì OrElse bSalva = ZenvozoIO.Salva.No Then
                    Dim frm As New FrmSalvaProgToArch
                    frm.lblSalva.Text = String.Format("Elemento '{0}' già presente, sovrascrivere?", Descr)
                    frm.ShowDialog()
                    bSalva = frm.DR
                    frm = Nothing
                    If bSalva < 0 Then
                        dr.Close()
                        Exit Sub
                    End If
                ElseIf bSalva = ZenvozoIO.Salva.Nessuna Then
                    If MessageBox.Show(String.Format("Elemento '{0}' già presente, sovrascrivere?", Descr), "Salva", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        dr.Close()
                        Exit Sub
                    End If
                    bSalva = ZenvozoIO.Salva.Sì
                End If
                dr.Read()
                ' The existing row's ID is reused and that row deleted before reinsertion, so the
                ' element keeps its ID.
                newID = CInt(dr(idCol))
                dr.Close()
                Elimina(cnn, newID)
            Else
                dr.Close()
                cmd.CommandText = String.Format("SELECT IFNULL(MAX({0}), 0) FROM finTrasp", idCol)
                ' The next free ID is the highest plus one; an empty table gives 1.
                newID = CInt(cmd.ExecuteScalar) + 1
                If bSalva <= 0 Then
                    bSalva = ZenvozoIO.Salva.Sì
                End If
            End If
        Catch ex As Exception
            ' After a missing table is created the save still runs with newID 1. An older table
            ' without descr holds no element of this name, so it takes the next free ID. Other
            ' errors are raised to the caller.
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            ElseIf ex.Message Like "*no such column*" Then
                newID = CInt(New SQLiteCommand(String.Format("SELECT IFNULL(MAX({0}), 0) FROM finTrasp", idCol), cnn).ExecuteScalar) + 1
            Else
                Throw
            End If
        End Try
        Salva(cnn, newID)
    End Sub

    Public Sub Apri(DR As IDataReader)
        Try
            ' The descr column is optional; if it is missing, Descr keeps its current value.
            Descr = DR("descr").ToString
        Catch
        End Try
        mNrVetri = CByte(DR("nrVetri"))
        mIncl = CDbl(DR("incl"))
        mU = CDbl(DR("Ug"))
        mGgln = CDbl(DR("g"))
        ' Clearing the flags makes U and g the stored values rather than fresh results. IndEps,
        ' IndSpess and IndGas are not restored.
        _bCalcU = False
        _bCalcG = False
        ' A stored area of zero or less keeps the current area.
        If CDbl(DR("Ag")) > 0 Then
            mArea = CDbl(DR("Ag"))
        End If
    End Sub

    Public Sub Apri(cnn As OleDbConnection, ID As Integer)
        Dim sql As String = String.Format("SELECT * FROM finTrasp WHERE ID={0}", ID)
        Dim cmd As New OleDbCommand(sql, cnn)
        Dim dr As OleDbDataReader
        Try
            dr = cmd.ExecuteReader
        Catch
            ' Retries with the key column named IDfin, e.g. WHERE ID=7 becomes WHERE IDfin=7.
            cmd.CommandText = sql.Replace("ID", "IDfin")
            dr = cmd.ExecuteReader
        End Try
        If dr.HasRows Then
            dr.Read()
            Apri(dr)
            dr.Close()
            sql = String.Format("SELECT * FROM finVetri WHERE ID={0} ORDER BY nr", ID)
            cmd.CommandText = sql
            Try
                dr = cmd.ExecuteReader
            Catch
                cmd.CommandText = sql.Replace("ID", "IDfin")
                dr = cmd.ExecuteReader
            End Try
            While dr.Read
                ' Each row is loaded into the pane given by its nr column, straight from this
                ' reader.
                Vetro(CInt(dr("nr"))).Apri(dr)
            End While
            dr.Close()
            sql = String.Format("SELECT * FROM finInterc WHERE ID={0} ORDER BY nr", ID)
            cmd.CommandText = sql
            Try
                dr = cmd.ExecuteReader
            Catch
                cmd.CommandText = sql.Replace("ID", "IDfin")
                dr = cmd.ExecuteReader
            End Try
            While dr.Read
                IntGas(CInt(dr("nr"))).Apri(dr)
            End While
            dr.Close()
        Else
            dr.Close()
        End If
    End Sub

    Public Sub Apri(cnn As SQLiteConnection, ID As Integer)
        Dim cmd As New SQLiteCommand
        Dim dr As SQLiteDataReader
        Dim sql As String = String.Format("SELECT * FROM finTrasp WHERE ID={0}", ID)
        cmd.Connection = cnn
        cmd.CommandText = sql
        Try
            dr = cmd.ExecuteReader
        Catch
            cmd.CommandText = sql.Replace("ID", "IDfin")
            dr = cmd.ExecuteReader
        End Try
        If dr.HasRows Then
            dr.Read()
            Apri(dr)
            dr.Close()
            sql = String.Format("SELECT * FROM finVetri WHERE ID={0} ORDER BY nr", ID)
            cmd.CommandText = sql
            Try
                dr = cmd.ExecuteReader
            Catch
                cmd.CommandText = sql.Replace("ID", "IDfin")
                dr = cmd.ExecuteReader
            End Try
            While dr.Read
                ' Unlike the OleDb path, each pane loads itself with the connection, ID and nr
                ' instead of reading this reader.
                Vetro(CInt(dr("nr"))).Apri(cnn, ID, CInt(dr("nr")))
            End While
            dr.Close()
            sql = String.Format("SELECT * FROM finInterc WHERE ID={0} ORDER BY nr", ID)
            cmd.CommandText = sql
            Try
                dr = cmd.ExecuteReader
            Catch ex As Exception
                ' An error whose text mentions finInterc ends the load, and the gaps keep their
                ' current values.
                If ex.Message Like "*finInterc*" Then
                    Exit Sub
                End If
                cmd.CommandText = sql.Replace("ID", "IDfin")
                dr = cmd.ExecuteReader
            End Try
            While dr.Read
                IntGas(CInt(dr("nr"))).Apri(cnn, ID, CInt(dr("nr")))
            End While
            dr.Close()
        Else
            dr.Close()
        End If
    End Sub

    Public Sub Elimina(cnn As SQLiteConnection, ID As Integer)
        Dim cmd As New SQLiteCommand(String.Format("DELETE FROM finTrasp WHERE ID={0}", ID), cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            If ex.Message Like "*no such table*" Then
                CreaTabella(cnn)
            Else
                Try
                    Call New SQLiteCommand("ALTER TABLE finTrasp RENAME COLUMN IDfin TO ID", cnn).ExecuteNonQuery()
                    cmd.ExecuteNonQuery()
                Catch
                    Throw ex
                End Try
            End If
        End Try
        ' Called once on the first pane and first gap objects with the ID, not once per pane.
        Vetro(1).Elimina(cnn, ID)
        IntGas(1).Elimina(cnn, ID)
    End Sub

    Public Sub CreaTabella(cnn As SQLiteConnection)
        Dim sql As String = "CREATE TABLE finTrasp (" & vbCrLf &
            "        ID INTEGER DEFAULT 0," & vbCrLf &
            "        nrVetri TINYINT DEFAULT 0," & vbCrLf &
            "        Incl DOUBLE DEFAULT 0," & vbCrLf &
            "        Ag DOUBLE DEFAULT 0," & vbCrLf &
            "        Ug DOUBLE DEFAULT 0," & vbCrLf &
            "        descr VARCHAR(255)," & vbCrLf &
            "        g DOUBLE DEFAULT 0," & vbCrLf &
            "        bCalcU TINYINT DEFAULT 1," & vbCrLf &
            "        bCalcG TINYINT DEFAULT 1)"
        Call New SQLiteCommand(sql, cnn).ExecuteNonQuery()
        ' The pane and gap tables are created through the first pane and gap objects.
        Vetro(1).CreaTabella(cnn)
        IntGas(1).CreaTabella(cnn)
    End Sub

    Public Function Clone() As ClsTrasp
        Dim cl As New ClsTrasp
        With cl
            .Descr = Descr
            ' Fields are copied directly, so no events fire; a pending recompute of U or g stays
            ' pending. mNrVetri is set first so the Vetro setter below sees the clone's pane count.
            .mNrVetri = mNrVetri
            .mIncl = mIncl
            .mU = mU
            .mGgln = mGgln
            ._bCalcU = _bCalcU
            ._bCalcG = _bCalcG
            .mArea = mArea
            .mIndSpess = mIndSpess
            .mIndEps = mIndEps
            .mIndGas = mIndGas
            ' Going through the Vetro setter recomputes the clone's mEpsEst, mEpsInt and mRsi from
            ' the copied panes. The gaps are written straight to the field, and mEpsEst is then
            ' overwritten from the source.
            For i As Integer = 1 To 3
                .Vetro(i) = mVetro(i).Clone
            Next
            For i As Integer = 1 To 2
                .mIntGas(i) = mIntGas(i).Clone
            Next
            .mEpsEst = mEpsEst
        End With
        Return cl
    End Function
End Class
