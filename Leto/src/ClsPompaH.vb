' Models a heat pump generator on top of ClsPompa. It stores a grid of capacity (Phi) and COP
' values measured at reference source temperatures (ThetaFrif) and sink temperatures (ThetaCrif),
' and keeps that grid aligned as reference temperatures are added or removed. It saves and loads
' the grid and its other settings through either OleDb or SQLite, and Apri ends by calling
' CalcQin. For each index 1 to 12, CalcQin spreads the required output over temperature bins or
' evaluates it at one point, and calls CalcQinBin for the input, auxiliary, residual and backup
' energies. CalcQinBin reads the grid through bracketing indices chosen by its caller and corrects
' COP through CorrCOPc, CorrCOPf and CorrCOPcr according to mTipoGen. Each change to mDimFrif or
' mDimCrif is followed by a ReDim of the theta array and a call to RidimRif, so the arrays stay
' sized to the counts.
Imports torvemex.base
Imports System.Data.SQLite
Imports System.Data.OleDb

Public Class ClsPompaH
    Inherits ClsPompa
    ''' <summary>
    ''' Number of source-side reference temperatures. mThetaFrif and the first dimension of
    ''' mPhiRif/mCOPrif use indices 1 to mDimFrif, and index 0 is left unused.
    ''' </summary>
    Private mDimFrif As Integer
    ''' <summary>
    ''' Number of sink-side reference temperatures. mThetaCrif and the second dimension of the grids
    ''' use indices 1 to mDimCrif.
    ''' </summary>
    Private mDimCrif As Integer
    ''' <summary>
    ''' Sink reference temperatures, indexed from 1. CalcQin and AggTc expect them in ascending
    ''' order.
    ''' </summary>
    Private mThetaCrif(0) As Double
    ''' <summary>
    ''' Source reference temperatures, indexed from 1 and kept ascending by AggTf.
    ''' </summary>
    Private mThetaFrif(0) As Double
    ''' <summary>
    ''' COP grid indexed (source index, sink index), always redimensioned together with mPhiRif so
    ''' both keep the same shape.
    ''' </summary>
    Private mCOPrif(1, 1) As Double
    ''' <summary>
    ''' Capacity grid indexed (source index, sink index). IndPnF/IndPnC read mPhiPn from it, and
    ''' CalcQinBin takes Phi from it for each evaluation.
    ''' </summary>
    Private mPhiRif(1, 1) As Double
    ''' <summary>
    ''' Results of CalcQin for indices 1 to 12. In the bin branch they are weighted by hours and
    ''' divided by the total hours of the period.
    ''' </summary>
    Private mPhi(12) As Double
    ''' <summary>
    ''' Load ratio results of CalcQin, filled from element 4 of the CalcQinBin result, which is tv
    ''' and not the raw average power.
    ''' </summary>
    Private mCR(12) As Double
    Private mThetaGen As Double
    ''' <summary>
    ''' Source temperature below which CalcQinBin treats the machine as off and sends all demand to
    ''' Qres/QHin.
    ''' </summary>
    Private mThetaCutOff As Double = zeroAss
    ''' <summary>
    ''' Upper bin temperature used to weight heating demand in the bin method, capped at
    ''' Prog.Clima.BinMax.
    ''' </summary>
    Private mThetaOffH As Double = 20
    ''' <summary>
    ''' Upper bin temperature used for every service other than heating in the bin method, also
    ''' capped at BinMax.
    ''' </summary>
    Private mThetaOffW As Double = 55
    ''' <summary>
    ''' Part-load coefficient used by CorrCOPcr case 1. The IndElemOut setter presets it to 0.9 or
    ''' 0.25.
    ''' </summary>
    Private mCcr As Double
    ''' <summary>
    ''' Load ratio below which CalcQinBin applies CorrCOPcr, except for tipo 4 where the correction
    ''' is applied at every part load. The Bmod setter presets it to 0.5 or 1.
    ''' </summary>
    Private mCRmin As Double
    ''' <summary>
    ''' Load ratio points of the tipo 4 correction table. It is paired index by index with fCop, so
    ''' both lists must keep the same length and CrF must be ascending.
    ''' </summary>
    Public CrF As New List(Of Double)
    Public fCop As New List(Of Double) 'solo per Tipo f(CR)
    ''' <summary>
    ''' Grid indices of the nominal point. When both are positive, the IndPnF/IndPnC setters copy
    ''' mPhiRif at that point into mPhiPn.
    ''' </summary>
    Private mIndPnF As Integer
    Private mIndPnC As Integer
    Private mWsuppl As Double
    ''' <summary>
    ''' Supplementary energy per index, filled only where CalcQinBin returns a non-zero element 8,
    ''' which happens only for tipo 3.
    ''' </summary>
    Private mQsuppl(12) As Double
    Private mQsupplTot As Double
    ''' <summary>
    ''' Persists the base data, then this class's fields into tables pompe, pompeThetaInOut,
    ''' pompeThetaRif, pompeValRif, pompeCd and pompeFcop. Every table is cleared for the key before
    ''' its rows are rewritten, so saving twice leaves one set of rows.
    ''' </summary>
    Public Overrides Sub Salva(ByRef cnn As OleDbConnection, IDimp As Integer, IDgen As Integer)
        Dim cmd As OleDbCommand
        Dim indElIn As Byte
        Dim i, k, num As Integer

        ' The base class saves first. Its work is independent of the rows written below.
        MyBase.Salva(cnn, IDimp, IDgen)
        cmd = New OleDbCommand("DELETE FROM pompe WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & Bservizio, cnn)
        ' A failing DELETE is taken to mean the table does not exist, so CreaTabella builds it
        ' before the INSERT that follows.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try

        ' The row is inserted with key columns only, and the remaining columns are filled by the
        ' UPDATE statements below that use the same key.
        cmd.CommandText = "INSERT INTO pompe (IDimp,ID,bServizio) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & ")"
        cmd.ExecuteNonQuery()
        indElIn = mIndElemIn
        ' Internal air is stored by writing 10 into sorgFd. Apri decodes a stored 10 back into
        ' mIndElemIn = 1 and mBariaInt = 1.
        If mBariaInt = 1 Then indElIn = 10
        cmd.CommandText = "UPDATE pompe SET bMod=" & mBmod & ",sorgFd=" & indElIn & ",pozzoCd=" & mIndElemOut & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE pompe SET Wint=" & ZenvozoUtil.VirgPunto(mWint.ToString) & ",Waux= " & ZenvozoUtil.VirgPunto(mWaux.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE pompe SET WSuppl=" & ZenvozoUtil.VirgPunto(mWsuppl.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE pompe SET dimFrif=" & mDimFrif & ",dimCrif=" & mDimCrif & ",thetaCutOff=" & ZenvozoUtil.VirgPunto(mThetaCutOff.ToString) & ",thetaGen=" & ZenvozoUtil.VirgPunto(mThetaGen.ToString) & ",indPnF=" & mIndPnF & ",indPnC=" & mIndPnC & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE pompe SET Ccr=" & ZenvozoUtil.VirgPunto(mCcr.ToString) & ",CRmin=" & ZenvozoUtil.VirgPunto(mCRmin.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()

        'Output
        cmd.CommandText = "DELETE FROM pompeThetaInOut WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServizio=" & Bservizio
        ' Errors from clearing the secondary tables are swallowed, so a missing table there is not
        ' created here.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' Per-index temperatures are written only when they are user-defined (mBthetaDef = 0).
        ' Apri sets mBthetaDef back to 1 when no rows are found.
        If mBthetaDef = 0 Then
            'salva input
            cmd.CommandText = "INSERT INTO pompeThetaInOut (IDimp,IDgen,bServizio,tipo) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & ",'in')"
            cmd.ExecuteNonQuery()
            For i = 1 To 12
                cmd.CommandText = "UPDATE pompeThetaInOut SET " & ZenvozoUtil.Mese(i) & "=" & ZenvozoUtil.VirgPunto(mThetaIn(i).ToString) & " WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServizio=" & mBservizio & " AND tipo='in'"
                cmd.ExecuteNonQuery()
            Next
            'salva output
            cmd.CommandText = "INSERT INTO pompeThetaInOut (IDimp,IDgen,bServizio,tipo) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & ",'out')"
            cmd.ExecuteNonQuery()
            For i = 1 To 12
                cmd.CommandText = "UPDATE pompeThetaInOut SET " & ZenvozoUtil.Mese(i) & "=" & ZenvozoUtil.VirgPunto(mThetaOut(i).ToString) & " WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServizio=" & mBservizio & " AND tipo='out'"
                cmd.ExecuteNonQuery()
            Next
        End If

        'riferimenti
        cmd.CommandText = "DELETE FROM pompeThetaRif WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & Bservizio
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' num becomes the larger of the two reference counts, or 0. For example, mDimFrif = 4 and
        ' mDimCrif = 2 give rows nr 1 and 2 with both temperatures and rows 3 and 4 with thetaFrif
        ' only.
        num = 0
        If num < mDimFrif Then num = mDimFrif
        If num < mDimCrif Then num = mDimCrif
        For i = 1 To num
            ' Only the columns that exist for row nr are written, and the other column is left out
            ' of the INSERT. Apri reads each column only when nr is within the matching count.
            If i <= mDimFrif And i <= mDimCrif Then
                cmd.CommandText = "INSERT INTO pompeThetaRif (IDimp,ID,bServizio,nr,thetaFrif,thetaCrif) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & i & "," & ZenvozoUtil.VirgPunto(mThetaFrif(i).ToString) & "," & ZenvozoUtil.VirgPunto(mThetaCrif(i).ToString) & ")"
            ElseIf i <= mDimFrif Then
                cmd.CommandText = "INSERT INTO pompeThetaRif (IDimp,ID,bServizio,nr,thetaFrif) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & i & "," & ZenvozoUtil.VirgPunto(mThetaFrif(i).ToString) & ")"
            ElseIf i <= mDimCrif Then
                cmd.CommandText = "INSERT INTO pompeThetaRif (IDimp,ID,bServizio,nr,thetaCrif) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & i & "," & ZenvozoUtil.VirgPunto(mThetaCrif(i).ToString) & ")"
            Else
                cmd.CommandText = "INSERT INTO pompeThetaRif (IDimp,ID,bServizio,nr) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & i & ")"
            End If
            cmd.ExecuteNonQuery()
        Next

        cmd.CommandText = "DELETE FROM pompeValRif WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & Bservizio
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' The full mDimFrif by mDimCrif grid is written, one row per (indF, indC) pair holding
        ' both Phi and COP.
        For i = 1 To mDimFrif
            For k = 1 To mDimCrif
                cmd.CommandText = "INSERT INTO pompeValRif (IDimp,ID,bServizio,indF,indC,Phi,COP) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & i & "," & k & "," & ZenvozoUtil.VirgPunto(mPhiRif(i, k).ToString) & "," & ZenvozoUtil.VirgPunto(mCOPrif(i, k).ToString) & ")"
                cmd.ExecuteNonQuery()
            Next
        Next
        'Cd
        cmd.CommandText = "DELETE FROM pompeCd WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & Bservizio
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' User correction points are stored only when mbCdUte = 1. There are 11 rows at CR 0, 0.1,
        ' up to 1.0 with mCdGue(0..10), and Apri reloads them in CR order.
        If mbCdUte = 1 Then
            For i = 0 To 10
                cmd.CommandText = "INSERT INTO pompeCd (IDimp,ID,bServizio,CR,CD) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & ZenvozoUtil.VirgPunto((0.1 * i).ToString) & "," & ZenvozoUtil.VirgPunto(mCdGue(i).ToString) & ")"
                cmd.ExecuteNonQuery()
            Next
        End If

        'fCop
        cmd.CommandText = "DELETE FROM pompeFcop WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & Bservizio
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' The f(CR) table is stored only for tipo 4, with nr starting at 0 to match the list
        ' index.
        If mTipoGen = 4 Then
            For k = 0 To CrF.Count - 1
                cmd.CommandText = "INSERT INTO pompeFcop (IDimp,ID,bServizio,nr,CR,Fcop) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & k & "," & ZenvozoUtil.VirgPunto(CrF(k).ToString) & "," & ZenvozoUtil.VirgPunto(fCop(k).ToString) & ")"
                cmd.ExecuteNonQuery()
            Next
        End If

    End Sub
    ''' <summary>
    ''' SQLite twin of the OleDb Salva above, with the same statements, order and table creation on
    ''' a failed first DELETE.
    ''' </summary>
    Public Overrides Sub Salva(ByRef cnn As SQLiteConnection, IDimp As Integer, IDgen As Integer)
        Dim cmd As SQLiteCommand
        Dim indElIn As Byte
        Dim i, k, num As Integer

        MyBase.Salva(cnn, IDimp, IDgen)
        ' The first DELETE failing leads to CreaTabella, as in the OleDb version.
        cmd = New SQLiteCommand("DELETE FROM pompe WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & Bservizio, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try

        cmd.CommandText = "INSERT INTO pompe (IDimp,ID,bServizio) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & ")"
        cmd.ExecuteNonQuery()
        indElIn = mIndElemIn
        ' Same encoding of internal air as the value 10 in sorgFd.
        If mBariaInt = 1 Then indElIn = 10
        cmd.CommandText = "UPDATE pompe SET bMod=" & mBmod & ",sorgFd=" & indElIn & ",pozzoCd=" & mIndElemOut & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE pompe SET Wint=" & ZenvozoUtil.VirgPunto(mWint.ToString) & ",Waux= " & ZenvozoUtil.VirgPunto(mWaux.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE pompe SET WSuppl=" & ZenvozoUtil.VirgPunto(mWsuppl.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE pompe SET dimFrif=" & mDimFrif & ",dimCrif=" & mDimCrif & ",thetaCutOff=" & ZenvozoUtil.VirgPunto(mThetaCutOff.ToString) & ",thetaGen=" & ZenvozoUtil.VirgPunto(mThetaGen.ToString) & ",indPnF=" & mIndPnF & ",indPnC=" & mIndPnC & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()
        cmd.CommandText = "UPDATE pompe SET Ccr=" & ZenvozoUtil.VirgPunto(mCcr.ToString) & ",CRmin=" & ZenvozoUtil.VirgPunto(mCRmin.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & mBservizio
        cmd.ExecuteNonQuery()

        'Output
        cmd.CommandText = "DELETE FROM pompeThetaInOut WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServizio=" & Bservizio
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' Per-index temperatures are written only when user-defined.
        If mBthetaDef = 0 Then
            'salva input
            cmd.CommandText = "INSERT INTO pompeThetaInOut (IDimp,IDgen,bServizio,tipo) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & ",'in')"
            cmd.ExecuteNonQuery()
            For i = 1 To 12
                cmd.CommandText = "UPDATE pompeThetaInOut SET " & ZenvozoUtil.Mese(i) & "=" & ZenvozoUtil.VirgPunto(mThetaIn(i).ToString) & " WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServizio=" & mBservizio & " AND tipo='in'"
                cmd.ExecuteNonQuery()
            Next
            'salva output
            cmd.CommandText = "INSERT INTO pompeThetaInOut (IDimp,IDgen,bServizio,tipo) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & ",'out')"
            cmd.ExecuteNonQuery()
            For i = 1 To 12
                cmd.CommandText = "UPDATE pompeThetaInOut SET " & ZenvozoUtil.Mese(i) & "=" & ZenvozoUtil.VirgPunto(mThetaOut(i).ToString) & " WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServizio=" & mBservizio & " AND tipo='out'"
                cmd.ExecuteNonQuery()
            Next
        End If

        'riferimenti
        cmd.CommandText = "DELETE FROM pompeThetaRif WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & Bservizio
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' num is the larger reference count, so each nr row holds whichever temperatures exist for
        ' it.
        num = 0
        If num < mDimFrif Then num = mDimFrif
        If num < mDimCrif Then num = mDimCrif
        For i = 1 To num
            If i <= mDimFrif And i <= mDimCrif Then
                cmd.CommandText = "INSERT INTO pompeThetaRif (IDimp,ID,bServizio,nr,thetaFrif,thetaCrif) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & i & "," & ZenvozoUtil.VirgPunto(mThetaFrif(i).ToString) & "," & ZenvozoUtil.VirgPunto(mThetaCrif(i).ToString) & ")"
            ElseIf i <= mDimFrif Then
                cmd.CommandText = "INSERT INTO pompeThetaRif (IDimp,ID,bServizio,nr,thetaFrif) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & i & "," & ZenvozoUtil.VirgPunto(mThetaFrif(i).ToString) & ")"
            ElseIf i <= mDimCrif Then
                cmd.CommandText = "INSERT INTO pompeThetaRif (IDimp,ID,bServizio,nr,thetaCrif) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & i & "," & ZenvozoUtil.VirgPunto(mThetaCrif(i).ToString) & ")"
            Else
                cmd.CommandText = "INSERT INTO pompeThetaRif (IDimp,ID,bServizio,nr) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & i & ")"
            End If
            cmd.ExecuteNonQuery()
        Next

        cmd.CommandText = "DELETE FROM pompeValRif WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & Bservizio
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' Writes the complete Phi/COP grid, one row per cell.
        For i = 1 To mDimFrif
            For k = 1 To mDimCrif
                cmd.CommandText = "INSERT INTO pompeValRif (IDimp,ID,bServizio,indF,indC,Phi,COP) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & i & "," & k & "," & ZenvozoUtil.VirgPunto(mPhiRif(i, k).ToString) & "," & ZenvozoUtil.VirgPunto(mCOPrif(i, k).ToString) & ")"
                cmd.ExecuteNonQuery()
            Next
        Next
        'Cd
        cmd.CommandText = "DELETE FROM pompeCd WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & Bservizio
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' Writes the 11 correction points only when they are user-defined.
        If mbCdUte = 1 Then
            For i = 0 To 10
                cmd.CommandText = "INSERT INTO pompeCd (IDimp,ID,bServizio,CR,CD) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & ZenvozoUtil.VirgPunto((0.1 * i).ToString) & "," & ZenvozoUtil.VirgPunto(mCdGue(i).ToString) & ")"
                cmd.ExecuteNonQuery()
            Next
        End If

        'fCop
        cmd.CommandText = "DELETE FROM pompeFcop WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=" & Bservizio
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' Writes the f(CR) table only for tipo 4.
        If mTipoGen = 4 Then
            For k = 0 To CrF.Count - 1
                cmd.CommandText = "INSERT INTO pompeFcop (IDimp,ID,bServizio,nr,CR,Fcop) VALUES (" & IDimp & "," & IDgen & "," & mBservizio & "," & k & "," & ZenvozoUtil.VirgPunto(CrF(k).ToString) & "," & ZenvozoUtil.VirgPunto(fCop(k).ToString) & ")"
                cmd.ExecuteNonQuery()
            Next
        End If

    End Sub
    ''' <summary>
    ''' Loads the data saved by Salva for the same key. The grids are resized before their rows are
    ''' read, and the method ends with CalcQin so every result array matches the loaded data.
    ''' </summary>
    Public Overrides Sub Apri(ByRef cnn As OleDbConnection, IDimp As Integer, IDgen As Integer)
        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Dim i As Integer
        Dim pnSave As Double

        MyBase.Apri(cnn, IDimp, IDgen)
        ' SelTipoGen runs before the rows are read, so for tipo 4 a missing table leaves the seed
        ' entry while the later fCop block clears both lists.
        SelTipoGen()
        cmd = New OleDbCommand("Select * FROM pompe WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & mBservizio, cnn)

        ' If the query on bServizio fails, the same query is retried on column bServ. The same
        ' fallback is repeated for each table below.
        Try
            rd = cmd.ExecuteReader()
        Catch ex As Exception
            'vecchio db
            cmd.CommandText = "SELECT * FROM pompe WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
            rd = cmd.ExecuteReader()
        End Try


        If rd IsNot Nothing Then
            If rd.HasRows Then
                rd.Read()
                mBmod = CByte(rd("bMod"))
                mIndElemIn = CByte(rd("sorgFd"))
                ' A stored 10 marks internal air and is split back into mIndElemIn = 1 plus
                ' mBariaInt = 1. This is the inverse of the encoding in Salva.
                If mIndElemIn = 10 Then
                    mIndElemIn = 1
                    mBariaInt = 1
                Else
                    mBariaInt = 0
                End If
                mIndElemOut = CByte(rd("pozzoCd"))
                mDimFrif = rd("dimFrif")
                mDimCrif = rd("dimCrif")
                mThetaCutOff = rd("thetaCutOff")
                mThetaGen = rd("thetaGen")
                ' The fields are assigned directly, so the IndPnF/IndPnC setters do not run.
                ' mPhiPn is saved and restored around these lines so it keeps the value it had
                ' before them.
                pnSave = mPhiPn
                mIndPnF = rd("indPnF")
                mIndPnC = rd("indPnC")
                mPhiPn = pnSave
                mWint = rd("Wint")
                mWaux = rd("Waux")
                mWsuppl = rd("Wsuppl")
                mCcr = rd("Ccr")
                mCRmin = rd("CRmin")
            End If
            rd.Close()
        End If
        ' The arrays must match the loaded counts before the reference rows below are read into
        ' them. Without this resize an index beyond the old bounds would throw.
        ReDim Preserve mThetaFrif(mDimFrif)
        ReDim Preserve mThetaCrif(mDimCrif)
        RidimRif()

        'Output (buttata dentro prima è un tipo di dato nullable)
        Try
            'nuovo db
            cmd.CommandText = "Select * FROM pompeThetaInOut WHERE IDimp=" & IDimp & " And IDgen = " & IDgen & " And bServizio=" & mBservizio
            Try
                rd = cmd.ExecuteReader()
            Catch ex As Exception
                'vecchio db
                cmd.CommandText = "SELECT * FROM pompeThetaInOut WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServ =" & mBservizio
                rd = cmd.ExecuteReader()
            End Try

            ' Any stored row means the temperatures are user-defined (mBthetaDef = 0). No rows
            ' means defaults are used (1).
            If rd.HasRows Then
                mBthetaDef = 0
                Do While rd.Read()
                    If rd("tipo").ToString = "in" Then
                        For i = 1 To 12
                            ' Values are read by ordinal i + 3, so index 1 is the fifth column.
                            ' This assumes the table has exactly four columns before the twelve
                            ' values, matching IDimp, IDgen, bServizio and tipo.
                            mThetaIn(i) = rd(i + 3)
                        Next
                    Else
                        For i = 1 To 12
                            mThetaOut(i) = rd(i + 3)
                        Next
                    End If
                Loop
            Else
                mBthetaDef = 1
            End If
            rd.Close()
        Catch ex As Exception
            ' On any failure the reader is closed only if still open, so the next query can run on
            ' the same command.
            If rd.IsClosed = False Then rd.Close()
        End Try

        'riferimenti
        cmd.CommandText = "Select * FROM pompeThetaRif WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & mBservizio & " ORDER BY nr"
        Try
            rd = cmd.ExecuteReader()
        Catch ex As Exception
            'vecchio db
            cmd.CommandText = "SELECT * FROM pompeThetaRif WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
            rd = cmd.ExecuteReader()
        End Try

        If rd IsNot Nothing Then
            Do While rd.Read()
                ' Each column is read only when nr is within its count, which skips the null
                ' column of rows written with one temperature only.
                If CInt(rd("nr")) <= mDimFrif Then
                    mThetaFrif(rd("nr")) = CDbl(rd("thetaFrif"))
                End If
                If CInt(rd("nr")) <= mDimCrif Then
                    mThetaCrif(rd("nr")) = CDbl(rd("thetaCrif"))
                End If
            Loop
            rd.Close()
        End If

        cmd.CommandText = "Select * FROM pompeValRif WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & mBservizio & " ORDER BY indF,indC"
        Try
            rd = cmd.ExecuteReader()
        Catch ex As Exception
            'vecchio db
            cmd.CommandText = "SELECT * FROM pompeValRif WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
            rd = cmd.ExecuteReader()
        End Try

        If rd IsNot Nothing Then
            Do While rd.Read()
                ' Cells outside the current grid raise an exception that is ignored, so extra
                ' stored cells are dropped.
                Try
                    PhiRif(rd("indF"), rd("indC")) = rd("Phi")
                    COPrif(rd("indF"), rd("indC")) = rd("COP")
                Catch ex As Exception

                End Try
            Loop
            rd.Close()
        End If

        'Cd Gue
        Try
            cmd.CommandText = "Select * FROM pompeCd WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & mBservizio & " ORDER BY CR"
            Try
                rd = cmd.ExecuteReader()
            Catch ex As Exception
                'vecchio db
                cmd.CommandText = "SELECT * FROM pompeCd WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
                rd = cmd.ExecuteReader()
            End Try
            If rd IsNot Nothing Then
                ' Having no rows switches back to the built-in correction points (mbCdUte = 0).
                ' Otherwise the stored CD values fill mCdGue from index 0 in CR order.
                If Not rd.HasRows Then
                    mbCdUte = 0
                Else
                    mbCdUte = 1
                    i = 0
                    Do While rd.Read()
                        mCdGue(i) = rd("CD")
                        i += 1
                    Loop
                End If
                rd.Close()
            End If
        Catch ex As Exception

        End Try
        'fCop
        Try
            cmd.CommandText = "Select * FROM pompeFcop WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & mBservizio & " ORDER BY nr"
            Try
                rd = cmd.ExecuteReader()
            Catch ex As Exception
                'vecchio db
                cmd.CommandText = "SELECT * FROM pompeFcop WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
                rd = cmd.ExecuteReader()
            End Try

            ' Both lists are cleared before loading. If the table has no rows they stay empty, and
            ' CorrCOPcr then uses coefficient 1.
            CrF.Clear()
            fCop.Clear()
            Do While rd.Read()
                CrF.Add(CDbl(rd("CR")))
                fCop.Add(CDbl(rd("Fcop")))
            Loop
            rd.Close()
        Catch ex As Exception

        End Try

        ' Recomputes all monthly and total results from the loaded settings.
        CalcQin()
    End Sub
    ''' <summary>
    ''' SQLite twin of the OleDb Apri, differing only in its early exit when the pompe table is
    ''' missing.
    ''' </summary>
    Public Overrides Sub Apri(ByRef cnn As SQLiteConnection, IDimp As Integer, IDgen As Integer)
        Dim cmd As SQLiteCommand
        Dim rd As SQLiteDataReader
        Dim i As Integer
        Dim pnSave As Double

        MyBase.Apri(cnn, IDimp, IDgen)
        SelTipoGen()
        cmd = New SQLiteCommand("Select * FROM pompe WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & mBservizio, cnn)

        Try
            rd = cmd.ExecuteReader()
        Catch ex As Exception
            ' When the pompe table is missing, the method returns with only the base data loaded.
            ' No further table is read and CalcQin is not called.
            If ex.Message Like "*no such table*" Then Exit Sub
            'vecchio db
            cmd.CommandText = "SELECT * FROM pompe WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
            rd = cmd.ExecuteReader()
        End Try


        If rd IsNot Nothing Then
            If rd.HasRows Then
                rd.Read()
                mBmod = CByte(rd("bMod"))
                mIndElemIn = CByte(rd("sorgFd"))
                ' Decodes the stored value 10 into internal air, as in the OleDb version.
                If mIndElemIn = 10 Then
                    mIndElemIn = 1
                    mBariaInt = 1
                Else
                    mBariaInt = 0
                End If
                mIndElemOut = CByte(rd("pozzoCd"))
                mDimFrif = rd("dimFrif")
                mDimCrif = rd("dimCrif")
                mThetaCutOff = rd("thetaCutOff")
                mThetaGen = rd("thetaGen")
                ' mPhiPn is preserved across the direct assignment of the nominal-point indices.
                pnSave = mPhiPn
                mIndPnF = rd("indPnF")
                mIndPnC = rd("indPnC")
                mPhiPn = pnSave
                mWint = rd("Wint")
                mWaux = rd("Waux")
                mWsuppl = rd("Wsuppl")
                mCcr = rd("Ccr")
                mCRmin = rd("CRmin")
            End If
            rd.Close()
        End If
        ' The arrays are resized to the loaded counts before the rows that index into them are
        ' read.
        ReDim Preserve mThetaFrif(mDimFrif)
        ReDim Preserve mThetaCrif(mDimCrif)
        RidimRif()

        'Output (buttata dentro prima è un tipo di dato nullable)
        Try
            'nuovo db
            cmd.CommandText = "Select * FROM pompeThetaInOut WHERE IDimp=" & IDimp & " And IDgen = " & IDgen & " And bServizio=" & mBservizio
            Try
                rd = cmd.ExecuteReader()
            Catch ex As Exception
                'vecchio db
                cmd.CommandText = "SELECT * FROM pompeThetaInOut WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServ =" & mBservizio
                rd = cmd.ExecuteReader()
            End Try

            ' Having rows sets user-defined temperatures. No rows sets defaults.
            If rd.HasRows Then
                mBthetaDef = 0
                Do While rd.Read()
                    If rd("tipo").ToString = "in" Then
                        For i = 1 To 12
                            ' Reads by ordinal i + 3, which relies on four leading columns in the
                            ' table.
                            mThetaIn(i) = rd(i + 3)
                        Next
                    Else
                        For i = 1 To 12
                            mThetaOut(i) = rd(i + 3)
                        Next
                    End If
                Loop
            Else
                mBthetaDef = 1
            End If
            rd.Close()
        Catch ex As Exception
            If rd.IsClosed = False Then rd.Close()
        End Try

        'riferimenti
        cmd.CommandText = "Select * FROM pompeThetaRif WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & mBservizio & " ORDER BY nr"
        Try
            rd = cmd.ExecuteReader()
        Catch ex As Exception
            'vecchio db
            cmd.CommandText = "SELECT * FROM pompeThetaRif WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
            rd = cmd.ExecuteReader()
        End Try


        If rd IsNot Nothing Then
            Do While rd.Read()
                ' Reads only the columns that were written for row nr.
                If CInt(rd("nr")) <= mDimFrif Then
                    mThetaFrif(rd("nr")) = CDbl(rd("thetaFrif"))
                End If
                If CInt(rd("nr")) <= mDimCrif Then
                    mThetaCrif(rd("nr")) = CDbl(rd("thetaCrif"))
                End If
            Loop
            rd.Close()
        End If

        cmd.CommandText = "Select * FROM pompeValRif WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & mBservizio & " ORDER BY indF,indC"
        Try
            rd = cmd.ExecuteReader()
        Catch ex As Exception
            'vecchio db
            cmd.CommandText = "SELECT * FROM pompeValRif WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
            rd = cmd.ExecuteReader()
        End Try


        If rd IsNot Nothing Then
            Do While rd.Read()
                ' Rows outside the grid are ignored through the empty Catch.
                Try
                    PhiRif(rd("indF"), rd("indC")) = rd("Phi")
                    COPrif(rd("indF"), rd("indC")) = rd("COP")
                Catch ex As Exception

                End Try
            Loop
            rd.Close()
        End If

        'Cd Gue
        Try
            cmd.CommandText = "Select * FROM pompeCd WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & mBservizio & " ORDER BY CR"
            Try
                rd = cmd.ExecuteReader()
            Catch ex As Exception
                'vecchio db
                cmd.CommandText = "SELECT * FROM pompeCd WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
                rd = cmd.ExecuteReader()
            End Try
            If rd IsNot Nothing Then
                ' Switches between stored and built-in correction points depending on whether rows
                ' exist.
                If Not rd.HasRows Then
                    mbCdUte = 0
                Else
                    mbCdUte = 1
                    i = 0
                    Do While rd.Read()
                        mCdGue(i) = rd("CD")
                        i += 1
                    Loop
                End If
                rd.Close()
            End If
        Catch ex As Exception

        End Try

        'fCop
        Try
            cmd.CommandText = "Select * FROM pompeFcop WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=" & mBservizio & " ORDER BY nr"
            Try
                rd = cmd.ExecuteReader()
            Catch ex As Exception
                'vecchio db
                cmd.CommandText = "SELECT * FROM pompeFcop WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
                rd = cmd.ExecuteReader()
            End Try

            ' An empty table leaves both lists empty, and CorrCOPcr then falls back to coefficient
            ' 1.
            CrF.Clear()
            fCop.Clear()
            Do While rd.Read()
                CrF.Add(CDbl(rd("CR")))
                fCop.Add(CDbl(rd("Fcop")))
            Loop
            rd.Close()
        Catch ex As Exception

        End Try

        ' Recomputes the results from what was loaded.
        CalcQin()
    End Sub
    ''' <summary>
    ''' Inserts a source reference temperature and keeps the array ascending. For example,
    ''' {-7,2,7,12} plus 5 finds 7 at position 3, shifts 7 and 12 up and stores 5 there, giving
    ''' {-7,2,5,7,12}. A new empty grid row is opened at position 3.
    ''' </summary>
    Public Sub AggTf(Tf As Double)
        Dim i, indInsert As Integer

        indInsert = 0
        For i = 1 To mDimFrif
            ' An exact duplicate is rejected with a message and nothing changes. The first larger
            ' value marks the insertion point.
            If Tf = mThetaFrif(i) Then
                MessageBox.Show("Temperatura già presente")
                Exit Sub
            ElseIf Tf < mThetaFrif(i) Then
                indInsert = i
                Exit For
            End If
        Next
        mDimFrif += 1
        ' No larger value means the new temperature goes after the last one.
        If indInsert = 0 Then indInsert = mDimFrif
        ReDim Preserve mThetaFrif(mDimFrif)
        ' The shift runs from the top down so no value is overwritten before it is moved.
        For i = mDimFrif To indInsert + 1 Step -1
            mThetaFrif(i) = mThetaFrif(i - 1)
        Next
        mThetaFrif(indInsert) = Tf
        ' A positive index tells RidimRif to open an empty row at that position, so the existing
        ' Phi/COP rows stay matched to their temperatures.
        RidimRif(indInsert)
    End Sub
    ''' <summary>
    ''' Removes the source reference temperature at Index, from 1 to mDimFrif, by shifting later
    ''' values down. The matching grid row is then removed.
    ''' </summary>
    Public Sub DelTf(Index As Integer)
        Dim i As Integer

        For i = Index To mDimFrif - 1
            mThetaFrif(i) = mThetaFrif(i + 1)
        Next
        mDimFrif -= 1
        ReDim Preserve mThetaFrif(mDimFrif)
        ' A negative index tells RidimRif to delete that row rather than insert one.
        RidimRif(-Index)
    End Sub
    ''' <summary>
    ''' Inserts a sink reference temperature in ascending order, rejecting duplicates, the same way
    ''' AggTf does on the source side.
    ''' </summary>
    Public Sub AggTc(Tc As Double)
        Dim i, indInsert As Integer

        indInsert = 0
        For i = 1 To mDimCrif
            If Tc = mThetaCrif(i) Then
                MessageBox.Show("Temperatura già presente")
                Exit Sub
            ElseIf Tc < mThetaCrif(i) Then
                indInsert = i
                Exit For
            End If
        Next
        mDimCrif += 1
        If indInsert = 0 Then indInsert = mDimCrif
        ReDim Preserve mThetaCrif(mDimCrif)
        For i = mDimCrif To indInsert + 1 Step -1
            mThetaCrif(i) = mThetaCrif(i - 1)
        Next
        mThetaCrif(indInsert) = Tc
        ' The positive index goes to the second optional argument so RidimRif opens an empty
        ' column at that position.
        RidimRif(, indInsert)
    End Sub
    ''' <summary>
    ''' Removes the sink reference temperature at Index by shifting later values down, then deletes
    ''' the matching grid column.
    ''' </summary>
    Public Sub DelTc(Index As Integer)
        Dim i As Integer

        For i = Index To mDimCrif - 1
            mThetaCrif(i) = mThetaCrif(i + 1)
        Next
        mDimCrif -= 1
        ReDim Preserve mThetaCrif(mDimCrif)
        ' A negative second argument deletes the grid column.
        RidimRif(, -Index)
    End Sub
    ''' <summary>
    ''' Rebuilds mPhiRif and mCOPrif at the current mDimFrif by mDimCrif size. A positive indF or
    ''' indC inserts an empty row or column there, and a negative one removes row or column -indF or
    ''' -indC. With neither, overlapping cells are copied by position. Omitted arguments are 0, and
    ''' the calls shown pass at most one non-zero value.
    ''' </summary>
    Private Sub RidimRif(Optional indF As Integer = Nothing, Optional indC As Integer = Nothing)
        Dim i, k As Integer
        Dim phiRifTr(,) As Double
        Dim copRifTr(,) As Double

        ' The old grids are copied to temporary arrays because the ReDim below, without Preserve,
        ' clears both. Both temporaries take mPhiRif's shape, which mCOPrif always shares.
        ReDim phiRifTr(mPhiRif.GetLength(0) - 1, mPhiRif.GetLength(1) - 1)
        ReDim copRifTr(mPhiRif.GetLength(0) - 1, mPhiRif.GetLength(1) - 1)
        For i = 1 To mPhiRif.GetLength(0) - 1
            For k = 1 To mPhiRif.GetLength(1) - 1
                phiRifTr(i, k) = mPhiRif(i, k)
                copRifTr(i, k) = mCOPrif(i, k)
            Next
        Next
        ReDim mPhiRif(mDimFrif, mDimCrif)
        ReDim mCOPrif(mDimFrif, mDimCrif)
        ' No change position is given, so cells are copied by position. Growing pads with zeros
        ' and shrinking drops the outer rows or columns.
        If indF = Nothing And indC = Nothing Then
            For i = 1 To mDimFrif
                If i < phiRifTr.GetLength(0) Then
                    For k = 1 To mDimCrif
                        If k < phiRifTr.GetLength(1) Then
                            mPhiRif(i, k) = phiRifTr(i, k)
                            mCOPrif(i, k) = copRifTr(i, k)
                        End If
                    Next
                End If
            Next
        End If
        ' Insert row indF. Rows before it are copied and rows after it come from one index lower,
        ' leaving row indF at zero.
        If indF > 0 Then
            For i = 1 To indF - 1
                For k = 1 To mDimCrif
                    mPhiRif(i, k) = phiRifTr(i, k)
                    mCOPrif(i, k) = copRifTr(i, k)
                Next
            Next
            For i = indF + 1 To mDimFrif
                For k = 1 To mDimCrif
                    mPhiRif(i, k) = phiRifTr(i - 1, k)
                    mCOPrif(i, k) = copRifTr(i - 1, k)
                Next
            Next
        End If
        ' Insert column indC, shifting later columns up by one and leaving column indC at zero.
        If indC > 0 Then
            For k = 1 To indC - 1
                For i = 1 To mDimFrif
                    mPhiRif(i, k) = phiRifTr(i, k)
                    mCOPrif(i, k) = copRifTr(i, k)
                Next
            Next
            For k = indC + 1 To mDimCrif
                For i = 1 To mDimFrif
                    mPhiRif(i, k) = phiRifTr(i, k - 1)
                    mCOPrif(i, k) = copRifTr(i, k - 1)
                Next
            Next
        End If
        ' Delete row -indF. Later rows move down one, so with 4 rows and indF = -2 the new rows 2
        ' and 3 come from the old rows 3 and 4.
        If indF < 0 Then
            For i = 1 To -indF - 1
                For k = 1 To mDimCrif
                    mPhiRif(i, k) = phiRifTr(i, k)
                    mCOPrif(i, k) = copRifTr(i, k)
                Next
            Next
            For i = -indF To mDimFrif
                For k = 1 To mDimCrif
                    mPhiRif(i, k) = phiRifTr(i + 1, k)
                    mCOPrif(i, k) = copRifTr(i + 1, k)
                Next
            Next
        End If
        ' Delete column -indC, moving later columns down by one.
        If indC < 0 Then
            For k = 1 To -indC - 1
                For i = 1 To mDimFrif
                    mPhiRif(i, k) = phiRifTr(i, k)
                    mCOPrif(i, k) = copRifTr(i, k)
                Next
            Next
            For k = -indC To mDimCrif
                For i = 1 To mDimFrif
                    mPhiRif(i, k) = phiRifTr(i, k + 1)
                    mCOPrif(i, k) = copRifTr(i, k + 1)
                Next
            Next
        End If

    End Sub
    ''' <summary>
    ''' Computes the energies for each index 1 to 12, then the totals, mCOPm and mEta, and finally
    ''' CalcQp and CalcQHW, which run after mCOPm is set.
    ''' </summary>
    Public Overrides Sub CalcQin()
        ' One weight per bin, indexed by bin - BinMin.
        Dim Qout(Prog.Clima.BinMax - Prog.Clima.BinMin) As Double 'calore rilasciato a un delta theta da 1 a BinMax

        ' SelThetaMese runs first so mThetaIn and mThetaOut are current before they are used
        ' below.
        SelThetaMese()
        Dim sum As Double
        Dim i, ind, np As Integer
        Dim indTC1, indTc2, indTF1, indTF2 As Integer
        Dim Qoutvar As Double
        Dim bin, indF, indC As Integer
        Dim xr() As Double
        Dim DentroRegimazione() As Double
        Dim WoraAcqua As Double
        For i = 1 To 12

            ' Finds the sink bracket. ind is the first reference above ThetaOut and indTC1 is the
            ' one below it. For example, refs {35,45,55} with ThetaOut 50 give 45..55. A ThetaOut
            ' of 60 clamps both to the top reference and 30 clamps both to the first.
            ind = 0
            For np = 1 To mDimCrif
                If mThetaOut(i) < mThetaCrif(np) Then
                    ind = np
                    Exit For
                End If
            Next
            If ind = 0 Then
                indTC1 = mDimCrif
                ind = indTC1
            ElseIf ind = 1 Then
                indTC1 = 1
            Else
                indTC1 = ind - 1
            End If
            ' The bin method over source temperature is used for mIndElemIn = 1, except for
            ' service acs with internal air. Every other case is evaluated at one source
            ' temperature, mThetaIn(i).
            If mIndElemIn = 1 And Not (mBservizio = enumServ.acs And mBariaInt = 1) Then
                mQin(i) = 0
                mQHin(i) = 0
                mQaux(i) = 0
                mQelettr(i) = 0
                mQres(i) = 0
                mCR(i) = 0
                mCOP(i) = 0
                mPhi(i) = 0
                mQsuppl(i) = 0
                ' The bins are processed only for a non-zero service or when Risc(i) is positive,
                ' otherwise this index keeps the zeros set above.
                If mBservizio > 0 Or Prog.Clima.Risc(i) > 0 Then
                    sum = 0
                    If mBservizio = enumServ.risc Then
                        WoraAcqua = mThetaOffH
                    Else
                        WoraAcqua = mThetaOffW
                    End If
                    If WoraAcqua > Prog.Clima.BinMax Then WoraAcqua = Prog.Clima.BinMax
                    ' Each bin's weight is its hours times its distance below the limit. For
                    ' example, with limit 20, bin 18 with 10 hours weighs 20 and bin 20 weighs 0.
                    ' sum totals the weights used to split mQout.
                    For bin = Prog.Clima.BinMin To WoraAcqua
                        If mBservizio = enumServ.risc Then
                            Qout(bin - Prog.Clima.BinMin) = Prog.Clima.TbinH(i, bin - Prog.Clima.BinMin) * (WoraAcqua - bin)
                        Else
                            Qout(bin - Prog.Clima.BinMin) = Prog.Clima.TbinW(i, bin - Prog.Clima.BinMin) * (WoraAcqua - bin)
                        End If
                        sum += Qout(bin - Prog.Clima.BinMin)
                    Next

                    ' Finds the source bracket for this bin on mThetaFrif, clamped at both ends
                    ' like the sink bracket.
                    For bin = Prog.Clima.BinMin To WoraAcqua
                        indTF1 = 0
                        For indF = 1 To mDimFrif
                            If bin < mThetaFrif(indF) Then
                                indTF1 = indF
                                Exit For
                            End If
                        Next
                        If indTF1 = 0 Then
                            indTF2 = mDimFrif
                            indTF1 = indTF2
                        ElseIf indTF1 = 1 Then
                            indTF2 = 1
                        Else
                            indTF2 = indTF1 - 1
                        End If

                        If mBservizio = 2 Then 'Clima Freddo
                            ' Two passes are run. The first covers mQout - mQHout over the bin
                            ' hours. The second covers mQHout over the hours left after the first
                            ' pass's equivalent running hours (element 7).
                            Qoutvar = (mQout(i) - mQHout(i)) * Qout(bin - Prog.Clima.BinMin) / sum
                            xr = CalcQinBin(Qoutvar, bin, mThetaOut(i), Prog.Clima.TbinW(i, bin - Prog.Clima.BinMin), indTC1, ind, indTF2, indTF1)
                            DentroRegimazione = xr
                            Qoutvar = mQHout(i) * Qout(bin - Prog.Clima.BinMin) / sum
                            xr = CalcQinBin(Qoutvar, bin, mThetaOut(i), Prog.Clima.TbinW(i, bin - Prog.Clima.BinMin) - DentroRegimazione(7), indTC1, ind, indTF2, indTF1)
                            mQHin(i) += xr(0)
                            mQin(i) += xr(0) + DentroRegimazione(0)
                            mQaux(i) += xr(1) + DentroRegimazione(1)
                            mQelettr(i) += xr(2) + DentroRegimazione(2)
                            mQres(i) += xr(3) + DentroRegimazione(3)
                            ' CR, COP and Phi are weighted by the hours of each pass, then turned
                            ' into an average below.
                            mCR(i) += xr(4) * (Prog.Clima.TbinW(i, bin - Prog.Clima.BinMin) - DentroRegimazione(7)) + DentroRegimazione(4) * DentroRegimazione(7)
                            mCOP(i) += xr(5) * (Prog.Clima.TbinW(i, bin - Prog.Clima.BinMin) - DentroRegimazione(7)) + DentroRegimazione(5) * DentroRegimazione(7)
                            mPhi(i) += xr(6) * (Prog.Clima.TbinW(i, bin - Prog.Clima.BinMin) - DentroRegimazione(7)) + DentroRegimazione(6) * DentroRegimazione(7)
                        Else
                            ' This bin's share of the demand is its weight over sum.
                            Qoutvar = mQout(i) * Qout(bin - Prog.Clima.BinMin) / sum
                            If mBservizio = enumServ.risc Then
                                xr = CalcQinBin(Qoutvar, bin, mThetaOut(i), Prog.Clima.TbinH(i, bin - Prog.Clima.BinMin), indTC1, ind, indTF2, indTF1)
                            Else
                                xr = CalcQinBin(Qoutvar, bin, mThetaOut(i), Prog.Clima.TbinW(i, bin - Prog.Clima.BinMin), indTC1, ind, indTF2, indTF1)
                            End If
                            mQin(i) += xr(0)
                            mQaux(i) += xr(1)
                            mQelettr(i) += xr(2)
                            mQres(i) += xr(3)
                            If mBservizio = enumServ.risc Then
                                mCR(i) += xr(4) * Prog.Clima.TbinH(i, bin - Prog.Clima.BinMin)
                                mCOP(i) += xr(5) * Prog.Clima.TbinH(i, bin - Prog.Clima.BinMin)
                                mPhi(i) += xr(6) * Prog.Clima.TbinH(i, bin - Prog.Clima.BinMin)
                                mQsuppl(i) += xr(8)
                            Else
                                mCR(i) += xr(4) * Prog.Clima.TbinW(i, bin - Prog.Clima.BinMin)
                                mCOP(i) += xr(5) * Prog.Clima.TbinW(i, bin - Prog.Clima.BinMin)
                                mPhi(i) += xr(6) * Prog.Clima.TbinW(i, bin - Prog.Clima.BinMin)
                            End If
                        End If
                    Next
                    ' Dividing by every hour of the period gives an hour-weighted average over the
                    ' whole period, so hours without demand pull the value down.
                    mCR(i) /= 24 * ZenvozoUtil.GiorniMese(i)
                    mCOP(i) /= 24 * ZenvozoUtil.GiorniMese(i)
                    mPhi(i) /= 24 * ZenvozoUtil.GiorniMese(i)
                End If
            Else
                ' Single-point case. The source bracket is found from mThetaIn(i), with the same
                ' clamping as above.
                indTF1 = 0
                For indF = 1 To mDimFrif
                    If mThetaIn(i) < mThetaFrif(indF) Then
                        indTF1 = indF
                        Exit For
                    End If
                Next
                If indTF1 = 0 Then
                    indTF2 = mDimFrif
                    indTF1 = indTF2
                ElseIf indTF1 = 1 Then
                    indTF2 = 1
                Else
                    indTF2 = indTF1 - 1
                End If

                If mBservizio = 2 Then 'Clima Freddo
                    ' Same two-pass split as in the bin branch, with the first pass over all hours
                    ' of the period and the second over 24 * Risc(i) minus the first pass's
                    ' running hours.
                    xr = CalcQinBin(mQout(i) - mQHout(i), mThetaIn(i), mThetaOut(i), 24 * ZenvozoUtil.GiorniMese(i), indTC1, ind, indTF2, indTF1)
                    DentroRegimazione = xr
                    xr = CalcQinBin(mQHout(i), mThetaIn(i), mThetaOut(i), 24 * Prog.Clima.Risc(i) - DentroRegimazione(7), indTC1, ind, indTF2, indTF1)
                    mQHin(i) = xr(0)
                    mQin(i) = xr(0) + DentroRegimazione(0)
                    mQaux(i) = xr(1) + DentroRegimazione(1)
                    mQelettr(i) = xr(2) + DentroRegimazione(2)
                    mQres(i) = xr(3) + DentroRegimazione(3)
                    mCR(i) = (xr(4) * (24 * Prog.Clima.Risc(i) - DentroRegimazione(7)) + DentroRegimazione(4) * DentroRegimazione(7)) / (24 * ZenvozoUtil.GiorniMese(i))
                    mCOP(i) = (xr(5) * (24 * Prog.Clima.Risc(i) - DentroRegimazione(7)) + DentroRegimazione(5) * DentroRegimazione(7)) / (24 * ZenvozoUtil.GiorniMese(i))
                    mPhi(i) = (xr(6) * (24 * Prog.Clima.Risc(i) - DentroRegimazione(7)) + DentroRegimazione(6) * DentroRegimazione(7)) / (24 * ZenvozoUtil.GiorniMese(i))
                Else
                    ' Service acs runs over all hours of the period, other services over 24 *
                    ' Risc(i) hours. In this branch the CalcQinBin results are stored without
                    ' averaging.
                    If mBservizio = enumServ.acs Then
                        xr = CalcQinBin(mQout(i), mThetaIn(i), mThetaOut(i), 24 * ZenvozoUtil.GiorniMese(i), indTC1, ind, indTF2, indTF1)
                    Else
                        xr = CalcQinBin(mQout(i), mThetaIn(i), mThetaOut(i), 24 * Prog.Clima.Risc(i), indTC1, ind, indTF2, indTF1)
                    End If
                    mQin(i) = xr(0)
                    mQaux(i) = xr(1)
                    mQelettr(i) = xr(2)
                    mQres(i) = xr(3)
                    mCR(i) = xr(4)
                    mCOP(i) = xr(5)
                    mPhi(i) = xr(6)
                    mQsuppl(i) = xr(8)
                End If
            End If

        Next
        mQoutTot = 0
        mQinTot = 0
        mQHinTot = 0
        mQresTot = 0
        mQelettrTot = 0
        mQauxTot = 0
        mQlTot = 0
        mQsupplTot = 0
        For i = 1 To 12
            ' mQl is input plus electrical energy minus the output actually supplied by the pump,
            ' that is mQout less mQres.
            mQl(i) = mQin(i) - (mQout(i) - mQres(i)) + mQelettr(i)
            mQoutTot += mQout(i)
            mQinTot += mQin(i)
            mQHinTot += mQHin(i)
            mQresTot += mQres(i)
            mQelettrTot += mQelettr(i)
            mQauxTot += mQaux(i)
            mQlTot += mQl(i)
            mQsupplTot += mQsuppl(i)
        Next
        ' No input energy means no meaningful ratio, so both indicators are set to 0 rather than
        ' dividing by zero.
        If mQinTot = 0 Then
            mEta = 0
            mCOPm = 0
        Else
            ' mCOPm excludes residual and electrical output from the numerator. mEta weights
            ' electrical and auxiliary energy with the sum fPr(0) + fPnr(0).
            mCOPm = (mQoutTot - mQresTot - mQelettrTot) / (mQinTot)
            mEta = (mQoutTot - mQresTot) / (mQinTot + (fPr(0) + fPnr(0)) * mQelettrTot + (fPr(0) + fPnr(0)) * mQauxTot)
        End If
        CalcQp()
        CalcQHW()

    End Sub
    ''' <summary>
    ''' Splits primary energy per index into non-renewable and renewable parts. The renewable part
    ''' counts the fraction 1 - 1/mCOPm of the output delivered by the pump.
    ''' </summary>
    Protected Overrides Sub CalcQp()
        Dim i As Integer
        Dim rre As Double

        mQpNrenTot = 0
        mQpRenTot = 0
        ' The renewable share counts only when mCOPm exceeds 1.15 times mFpNren. For example,
        ' mFpNren = 2 needs mCOPm above 2.3, and mCOPm = 3 then gives rre = 1 - 1/3 = 0.667.
        If mCOPm > 1.15 * mFpNren Then
            rre = 1 - 1 / mCOPm
        Else
            rre = 0
        End If

        For i = 1 To 12
            mQpNren(i) = mQin(i) * mFpNren + (mQaux(i) + mQelettr(i)) * fPnr(0)
            mQpRen(i) = (mQout(i) - mQres(i) - mQelettr(i)) * rre + mQin(i) * mFpRen + (mQaux(i) + mQelettr(i)) * fPr(0)
            ' Negative renewable energy is clamped to 0.
            If mQpRen(i) < 0 Then mQpRen(i) = 0
            mQpNrenTot += mQpNren(i)
            mQpRenTot += mQpRen(i)
        Next

    End Sub
    ''' <summary>
    ''' Reference version of CalcQp. It uses etaRif, set by SelTipoGen, in place of mCOPm and
    ''' applies this object's electrical energy without the auxiliary term.
    ''' </summary>
    Protected Overrides Sub CalcQpRif()
        Dim i As Integer
        Dim rre As Double

        For i = 1 To 12
            QpNrenRif(i) = QinRif(i) * mFpNren + mQelettr(i) * fPnr(0)
            ' Same threshold as CalcQp, applied to etaRif.
            If etaRif > 1.15 * mFpNren Then
                rre = 1 - 1 / etaRif
            Else
                rre = 0
            End If
            QpRenRif(i) = (QoutRif(i) - QresRif(i) - mQelettr(i)) * rre + QinRif(i) * mFpRen + mQelettr(i) * fPr(0)
            If QpRenRif(i) < 0 Then QpRenRif(i) = 0
        Next
    End Sub
    ''' <summary>
    ''' Evaluates one operating case: output Qout over t hours at source temperature Tf and sink
    ''' temperature Tc, using the grid brackets passed in. It returns {Qin, Qaux, Qres, QHin, tv,
    ''' COP, Phi, CdB, Qsuppl}. Element 4 is the load ratio tv and element 7 the equivalent running
    ''' hours.
    ''' </summary>
    Private Function CalcQinBin(Qout As Double, Tf As Double, Tc As Double, t As Double, indCmin As Integer, indCmax As Integer, indFmin As Integer, indFmax As Integer) As Double()
        Dim Qin As Double
        Dim Qaux As Double
        Dim Qres As Double
        Dim QHin As Double
        Dim Phi As Double
        Dim CR As Double
        Dim CdB As Double
        Dim tv As Double
        Dim COP As Double
        Dim PCOPc1, PCOPc2 As Double
        Dim Qsuppl As Double

        ' Below the cut-off temperature, or with no hours, the pump is off. Output up to mWint * t
        ' goes to Qres and the rest to QHin. With t = 0, Qout/t is infinite or NaN, so the
        ' comparison fails, Qres becomes 0 and all of Qout goes to QHin.
        If Tf < mThetaCutOff Or t <= 0 Then
            Qin = 0
            Qaux = 0
            If Qout / t <= mWint Then
                Qres = Qout
                QHin = 0
            Else
                Qres = mWint * t
                QHin = Qout - Qres
            End If
            tv = 0
            CdB = 0
            Phi = 0
        Else
            ' CR is the average power required over the t hours.
            CR = Qout / t
            Dim Ptc1, Ptc2 As Double
            ' Phi comes from the grid in two steps. First it is taken along the sink temperatures
            ' for both bracketing source rows, then along the source temperature between those two
            ' results.
            Ptc1 = ZenvozoUtil.Interp(Tc, mThetaCrif(indCmin), mThetaCrif(indCmax), mPhiRif(indFmin, indCmin), mPhiRif(indFmin, indCmax))
            Ptc2 = ZenvozoUtil.Interp(Tc, mThetaCrif(indCmin), mThetaCrif(indCmax), mPhiRif(indFmax, indCmin), mPhiRif(indFmax, indCmax))
            Phi = ZenvozoUtil.Interp(Tf, mThetaFrif(indFmin), mThetaFrif(indFmax), Ptc1, Ptc2)
            ' Tipo 3 reads COP straight from the grid the same way. Other types correct each grid
            ' COP for temperature through CorrCOPc and then CorrCOPf.
            If mTipoGen = 3 Then
                PCOPc1 = ZenvozoUtil.Interp(Tc, mThetaCrif(indCmin), mThetaCrif(indCmax), mCOPrif(indFmin, indCmin), mCOPrif(indFmin, indCmax))
                PCOPc2 = ZenvozoUtil.Interp(Tc, mThetaCrif(indCmin), mThetaCrif(indCmax), mCOPrif(indFmax, indCmin), mCOPrif(indFmax, indCmax))
                COP = ZenvozoUtil.Interp(Tf, mThetaFrif(indFmin), mThetaFrif(indFmax), PCOPc1, PCOPc2)
            Else
                PCOPc1 = CorrCOPc(Tc, mThetaFrif(indFmin), mThetaCrif(indCmin), mThetaCrif(indCmax), mCOPrif(indFmin, indCmin), mCOPrif(indFmin, indCmax))
                PCOPc2 = CorrCOPc(Tc, mThetaFrif(indFmax), mThetaCrif(indCmin), mThetaCrif(indCmax), mCOPrif(indFmax, indCmin), mCOPrif(indFmax, indCmax))
                COP = CorrCOPf(Tc, Tf, mThetaFrif(indFmin), mThetaFrif(indFmax), PCOPc1, PCOPc2)
            End If
            ' A zero capacity makes the load ratio 0 rather than dividing by zero.
            If Phi = 0 Then
                tv = 0
            Else
                tv = CR / Phi
            End If
            ' Part load (tv below 1): the pump covers all demand. CdB = Qout/Phi gives
            ' full-capacity hours, so Qout 100, t 10 and Phi 20 give CR 10, tv 0.5 and CdB 5.
            If tv < 1 Then
                ' The part-load correction applies below mCRmin, or at every part load for tipo 4.
                If tv < mCRmin Or mTipoGen = 4 Then
                    COP = CorrCOPcr(COP, tv)
                End If
                ' A non-positive COP yields zero input rather than a negative or infinite value.
                If COP <= 0 Then
                    COP = 0
                    Qin = 0
                Else
                    Qin = Qout / COP
                End If
                ' For tipo 3, mWaux and mWsuppl are percentages of the delivered energy Phi * t *
                ' tv. For other types, mWaux is a power drawn over the running share of t.
                If mTipoGen = 3 Then
                    Qaux = 0.01 * mWaux * Phi * t * tv
                    Qsuppl = 0.01 * mWsuppl * Phi * t * tv
                Else
                    Qaux = mWaux * t * tv
                End If
                Qres = 0
                QHin = 0
                If Phi = 0 Then
                    CdB = 0
                Else
                    CdB = Qout / Phi
                End If
            Else
                ' Full load (tv of 1 or more): the pump delivers Phi * t and the shortfall goes to
                ' Qres, capped at mWint * t, with any excess to QHin. For example, Qout 300, t 10,
                ' Phi 20 and mWint 5 give Qres 50 and QHin 50.
                If COP <= 0 Then
                    COP = 0
                    Qin = 0
                Else
                    Qin = Phi * t / COP
                End If
                If mTipoGen = 3 Then
                    Qaux = 0.01 * mWaux * t * Phi
                    Qsuppl = 0.01 * mWsuppl * t * Phi
                Else
                    Qaux = mWaux * t
                End If
                Qres = Qout - Phi * t
                If Qres / t <= mWint Then
                    QHin = 0
                Else
                    QHin = Qres - mWint * t
                    Qres = mWint * t
                End If
                ' At full load the pump runs for all t hours.
                CdB = t
            End If
        End If
        Return {Qin, Qaux, Qres, QHin, tv, COP, Phi, CdB, Qsuppl}
    End Function
    ''' <summary>
    ''' Corrects COP for sink temperature thetaC at source temperature thetaF. Each grid COP is
    ''' turned into its fraction of (thetaC + 273.15)/(thetaC - thetaF), that fraction is taken at
    ''' thetaC between the two references, and the result is converted back. At a reference point
    ''' the grid COP comes back unchanged: COP 3 at 35 with source 7 gives 3 * 28 / 308.15 = 0.2726,
    ''' and back 0.2726 * 308.15 / 28 = 3.
    ''' </summary>
    Private Function CorrCOPc(thetaC As Double, thetaF As Double, thetaC1 As Double, thetaC2 As Double, COP1 As Double, COP2 As Double) As Double
        Dim Pcop1, Pcop2 As Double
        Dim PCOPc1 As Double
        Dim pCOPf As Double

        Pcop1 = COP1 * (thetaC1 - thetaF) / (thetaC1 + 273.15)
        Pcop2 = COP2 * (thetaC2 - thetaF) / (thetaC2 + 273.15)
        ' For tipo 2 the fractions are rescaled by the factor built from mThetaGen. The rescaling
        ' is skipped when mThetaGen equals thetaF, to avoid dividing by zero.
        If mTipoGen = 2 Then
            If mThetaGen <> thetaF Then
                Pcop1 = Pcop1 * (mThetaGen + 273.15) / (mThetaGen - thetaF)
                Pcop2 = Pcop2 * (mThetaGen + 273.15) / (mThetaGen - thetaF)
            End If
        End If

        ' Outside the two references the fraction is held at the nearer end rather than extended.
        ' This also covers the clamped case where both references are the same.
        If thetaC >= thetaC1 And thetaC <= thetaC2 Then
            PCOPc1 = ZenvozoUtil.Interp(thetaC, thetaC1, thetaC2, Pcop1, Pcop2)
        ElseIf thetaC < thetaC1 Then
            PCOPc1 = Pcop1
        Else
            PCOPc1 = Pcop2
        End If
        ' Equal sink and source temperatures give 0 rather than a division by zero.
        If thetaC = thetaF Then
            pCOPf = 0
        Else
            pCOPf = PCOPc1 * (thetaC + 273.15) / (thetaC - thetaF)
        End If
        If mTipoGen = 2 Then
            pCOPf = pCOPf * (mThetaGen - thetaF) / (mThetaGen + 273.15)
        End If
        Return pCOPf

    End Function
    ''' <summary>
    ''' Same correction along the source temperature at a fixed thetaC. Subtracting zeroAss converts
    ''' to kelvin.
    ''' </summary>
    Private Function CorrCOPf(thetaC As Double, thetaF As Double, thetaF1 As Double, thetaF2 As Double, COP1 As Double, COP2 As Double) As Double
        ' COP1 and COP2 are the values already corrected to thetaC by CorrCOPc, so here only the
        ' source temperature is varied between thetaF1 and thetaF2.
        Dim Pcop1, Pcop2 As Double
        Dim PCOPc1 As Double
        Dim COPf As Double

        Pcop1 = COP1 * (thetaC - thetaF1) / (thetaC - zeroAss)
        Pcop2 = COP2 * (thetaC - thetaF2) / (thetaC - zeroAss)
        ' For tipo 2 each end is rescaled with mThetaGen. Each end is guarded on its own, since
        ' the two source temperatures differ.
        If mTipoGen = 2 Then
            If mThetaGen <> thetaF1 Then
                Pcop1 = Pcop1 * (mThetaGen - zeroAss) / (mThetaGen - thetaF1)
            End If
            If mThetaGen <> thetaF2 Then
                Pcop2 = Pcop2 * (mThetaGen - zeroAss) / (mThetaGen - thetaF2)
            End If
        End If
        ' Outside thetaF1..thetaF2 the nearer end's fraction is used unchanged.
        If thetaF >= thetaF1 And thetaF <= thetaF2 Then
            PCOPc1 = ZenvozoUtil.Interp(thetaF, thetaF1, thetaF2, Pcop1, Pcop2)
        ElseIf thetaF < thetaF1 Then
            PCOPc1 = Pcop1
        Else
            PCOPc1 = Pcop2
        End If
        ' thetaC equal to thetaF gives 0 rather than a division by zero.
        If thetaC = thetaF Then
            COPf = 0
        Else
            COPf = PCOPc1 * (thetaC - zeroAss) / (thetaC - thetaF)
        End If
        If mTipoGen = 2 Then
            COPf = COPf * (mThetaGen - thetaF) / (mThetaGen - zeroAss)
        End If
        Return COPf
    End Function
    ''' <summary>
    ''' Returns COP1 times a part-load coefficient for load ratio CR, chosen by mTipoGen. The
    ''' coefficient stays 1 for other types and for ratios no branch covers.
    ''' </summary>
    Private Function CorrCOPcr(COP1 As Double, CR As Double) As Double
        Dim coeff As Double = 1

        Select Case mTipoGen
            Case 1
                ' Case 1: with mIndElemOut = 1, coefficient = 1 - Ccr * (1 - CR), so Ccr 0.25 and
                ' CR 0.4 give 0.85. Otherwise coefficient = CR / (1 - Ccr + CR * Ccr), so Ccr 0.9
                ' and CR 0.4 give 0.4 / 0.46 = 0.87.
                If mIndElemOut = 1 Then
                    coeff = 1 - mCcr * (1 - CR)
                Else
                    If 1 - mCcr + CR * mCcr = 0 Then
                        coeff = 1
                    Else
                        coeff = CR / (1 - mCcr + CR * mCcr)
                    End If
                End If
            Case 2
                ' Case 2: mCdGue holds the coefficient at CR 0, 0.1, up to 1.0. The loop does not
                ' stop at the first match, so a CR on a step boundary takes the later segment.
                For i = 1 To 10
                    If CR >= 0.1 * (i - 1) And CR <= 0.1 * i Then
                        coeff = ZenvozoUtil.Interp(CR, 0.1 * (i - 1), 0.1 * (i), mCdGue(i - 1), mCdGue(i))
                    End If
                Next
            Case 3
                Dim CR1, CR2, PCR1, PCR2 As Double
                ' Case 3: CRmin exactly 0.5 or 0.7 uses the stored point as a constant
                ' coefficient.
                If mCRmin = 0.5 Then
                    coeff = mCdGue(5)
                ElseIf mCRmin = 0.7 Then
                    coeff = mCdGue(7)
                Else
                    ' Otherwise the curve runs through (0,0), (CRmin, mCdGue(0)), (0.5,
                    ' mCdGue(5)), (0.7, mCdGue(7)) and (1,1), with CRmin placed in order. For
                    ' example, CRmin 0.3 and CR 0.4 fall between mCdGue(0) and mCdGue(5).
                    If mCRmin >= 0 And mCRmin <= 0.5 Then
                        If CR >= 0 And CR <= mCRmin Then
                            CR1 = 0
                            CR2 = mCRmin
                            PCR1 = 0
                            PCR2 = mCdGue(0)
                        ElseIf CR >= mCRmin And CR <= 0.5 Then
                            CR1 = mCRmin
                            CR2 = 0.5
                            PCR1 = mCdGue(0)
                            PCR2 = mCdGue(5)
                        ElseIf CR >= 0.5 And CR <= 0.7 Then
                            CR1 = 0.5
                            CR2 = 0.7
                            PCR1 = mCdGue(5)
                            PCR2 = mCdGue(7)
                        ElseIf CR >= 0.7 And CR <= 1 Then
                            CR1 = 0.7
                            CR2 = 1
                            PCR1 = mCdGue(7)
                            PCR2 = 1
                        End If
                    ElseIf mCRmin >= 0.5 And mCRmin <= 0.7 Then
                        If CR >= 0 And CR <= 0.5 Then
                            CR1 = 0
                            CR2 = 0.5
                            PCR1 = 0
                            PCR2 = mCdGue(5)
                        ElseIf CR >= 0.5 And CR <= mCRmin Then
                            CR1 = 0.5
                            CR2 = mCRmin
                            PCR1 = mCdGue(5)
                            PCR2 = mCdGue(0)
                        ElseIf CR >= mCRmin And CR <= 0.7 Then
                            CR1 = mCRmin
                            CR2 = 0.7
                            PCR1 = mCdGue(0)
                            PCR2 = mCdGue(7)
                        ElseIf CR >= 0.7 And CR <= 1 Then
                            CR1 = 0.7
                            CR2 = 1
                            PCR1 = mCdGue(7)
                            PCR2 = 1
                        End If
                    ElseIf mCRmin >= 0.7 And mCRmin <= 1 Then
                        If CR >= 0 And CR <= 0.5 Then
                            CR1 = 0
                            CR2 = 0.5
                            PCR1 = 0
                            PCR2 = mCdGue(5)
                        ElseIf CR >= 0.5 And CR <= 0.7 Then
                            CR1 = 0.5
                            CR2 = 0.7
                            PCR1 = mCdGue(5)
                            PCR2 = mCdGue(7)
                        ElseIf CR >= 0.7 And CR <= mCRmin Then
                            CR1 = 0.7
                            CR2 = mCRmin
                            PCR1 = mCdGue(7)
                            PCR2 = mCdGue(0)
                        ElseIf CR >= mCRmin And CR <= 1 Then
                            CR1 = mCRmin
                            CR2 = 1
                            PCR1 = mCdGue(0)
                            PCR2 = 1
                        End If
                    End If
                    coeff = ZenvozoUtil.Interp(CR, CR1, CR2, PCR1, PCR2)
                End If
            ' Case 4 uses the CrF/fCop table, with fewer than two points meaning coefficient 1.
            Case 4 'modelli equeb
                Dim i As Integer
                If CrF.Count <= 1 Then
                    coeff = 1
                Else
                    ' At or below the first point the first segment is extended. Between points
                    ' the enclosing segment is used, above the last point the last fCop value is
                    ' used, and negative results are clamped to 0.
                    If CR <= CrF(0) Then
                        coeff = ZenvozoUtil.Interp(CR, CrF(0), CrF(1), fCop(0), fCop(1))
                    Else
                        For i = 0 To fCop.Count - 2
                            If CR > CrF(i) And CR <= CrF(i + 1) Then
                                coeff = ZenvozoUtil.Interp(CR, CrF(i), CrF(i + 1), fCop(i), fCop(i + 1))
                                Exit For
                            End If
                        Next
                        If CR > CrF(fCop.Count - 1) Then coeff = fCop(fCop.Count - 1)
                    End If
                    If coeff < 0 Then coeff = 0
                End If
        End Select

        Return COP1 * coeff
    End Function
    ''' <summary>
    ''' Builds a pump for service bs with a default hot water temperature of 45, and a one-point
    ''' f(CR) table giving coefficient 1 at CR 1.
    ''' </summary>
    Public Sub New(bs As Byte)
        MyBase.New(bs)
        mThetaAcs = 45
        ' For service acs all three water temperature arrays start at that 45 for every index.
        If mBservizio = enumServ.acs Then
            For i = 1 To 12
                mThetaWavg(i) = mThetaAcs
                mThetaWf(i) = mThetaAcs
                mThetaWr(i) = mThetaAcs
            Next
        End If
        mCatGen = EnumCatGen.PompaCalore
        CrF.Add(1) : fCop.Add(1)
    End Sub
    ''' <summary>
    ''' Returns a new object with the same settings. Properties are assigned in an order that lets
    ''' later assignments override the side effects of earlier setters.
    ''' </summary>
    Public Function Clone() As ClsPompaH
        'clona i dati
        Dim clsnew As New ClsPompaH(mBservizio)

        With clsnew
            .descr = Me.descr
            .Bservizio = Me.mBservizio
            .IndCombust = Me.mIndCombust
            ' The private fields are set directly so the IndPnF/IndPnC setters don't recompute
            ' mPhiPn, which is copied explicitly on the next line.
            .mIndPnF = Me.mIndPnF
            .mIndPnC = Me.mIndPnC
            .PhiPn = Me.mPhiPn
            .ThetaAcs = Me.mThetaAcs
            .Anno = Me.mAnno
            .catasto = Me.catasto
            .TipoCalc = Me.mTipoCalc
            ' The TipoGen setter reruns SelTipoGen on the new object.
            .TipoGen = Me.mTipoGen
            .Bmod = Me.mBmod
            .IndElemIn = Me.mIndElemIn
            ' The IndElemOut setter presets Ccr, so Ccr is copied afterwards to keep this object's
            ' value. Bmod likewise presets CRmin, which is also copied later.
            .IndElemOut = Me.mIndElemOut
            .BariaInt = Me.mBariaInt
            ' The DimFrif/DimCrif setters resize the arrays and grids before the temperatures and
            ' cells below are copied into them.
            .DimFrif = Me.mDimFrif
            .DimCrif = Me.mDimCrif
            .ThetaCutOff = Me.mThetaCutOff
            .ThetaGen = Me.mThetaGen
            .Ccr = Me.mCcr
            .CRmin = Me.mCRmin
            .Wint = Me.mWint
            .Waux = Me.mWaux
            .Wsuppl = Me.mWsuppl
            .BthetaDef = Me.mBthetaDef
            For i = 1 To 12
                ' Only differing values are written.
                If .ThetaIn(i) <> Me.mThetaIn(i) Then .ThetaIn(i) = Me.mThetaIn(i)
                If .ThetaOut(i) <> Me.mThetaOut(i) Then .ThetaOut(i) = Me.mThetaOut(i)
            Next
            For i = 1 To Me.mDimFrif
                .ThetaFrif(i) = Me.mThetaFrif(i)
            Next
            For i = 1 To Me.mDimCrif
                .ThetaCrif(i) = Me.mThetaCrif(i)
            Next
            For i = 1 To Me.mDimFrif
                For k = 1 To Me.mDimCrif
                    .PhiRif(i, k) = Me.mPhiRif(i, k)
                    .COPrif(i, k) = Me.mCOPrif(i, k)
                Next
            Next
            .BcdUte = Me.mbCdUte
            ' The correction points are copied only when user-defined. Otherwise the new object
            ' keeps its own.
            If Me.mbCdUte = 1 Then
                For i = 0 To 10
                    .CdGue(i) = Me.mCdGue(i)
                Next
            End If
            For i = 1 To 12
                .QWout(i) = Me.mQWout(i)
            Next
            ' The lists are cleared first so the constructor's seed entry does not remain, then
            ' refilled pairwise from this object.
            .CrF.Clear() : .fCop.Clear()
            For i = 0 To CrF.Count - 1
                .CrF.Add(Me.CrF.Item(i))
                .fCop.Add(Me.fCop.Item(i))
            Next
        End With
        Return clsnew

    End Function
    Public Overloads Property Wsuppl As Double
        Get
            Return mWsuppl
        End Get
        Set(value As Double)
            mWsuppl = value
        End Set
    End Property
    ''' <summary>
    ''' Default indexed property: the supplementary energy for index 1 to 12 from the last CalcQin.
    ''' </summary>
    Default Public Overloads ReadOnly Property Qsuppl(Index As Integer) As Double
        Get
            Return mQsuppl(Index)
        End Get
    End Property
    Public Overloads ReadOnly Property QsupplTot As Double
        Get
            Return mQsupplTot
        End Get
    End Property
    Public Overloads Property IndPnC As Integer
        Get
            Return mIndPnC
        End Get
        Set(value As Integer)
            ' Once both indices are positive, mPhiPn is taken from the grid. An index outside the
            ' grid leaves mPhiPn unchanged.
            mIndPnC = value
            If mIndPnC > 0 And mIndPnF > 0 Then
                Try
                    mPhiPn = mPhiRif(mIndPnF, mIndPnC)
                Catch ex As Exception

                End Try
            End If
        End Set
    End Property
    Public Overloads Property IndPnF As Integer
        Get
            Return mIndPnF
        End Get
        Set(value As Integer)
            ' Same update of mPhiPn as the IndPnC setter, and an out-of-range pair is likewise
            ' ignored.
            mIndPnF = value
            If mIndPnC > 0 And mIndPnF > 0 Then
                Try
                    mPhiPn = mPhiRif(mIndPnF, mIndPnC)
                Catch ex As Exception

                End Try
            End If
        End Set
    End Property
    Public Overloads Property ThetaCutOff As Double
        Get
            Return mThetaCutOff
        End Get
        Set(value As Double)
            mThetaCutOff = value
        End Set
    End Property
    Public Overloads Property ThetaGen As Double
        Get
            Return mThetaGen
        End Get
        Set(value As Double)
            mThetaGen = value
        End Set
    End Property
    Public Overloads Property DimFrif As Integer
        Get
            Return mDimFrif
        End Get
        Set(value As Integer)
            ' Changing the count resizes the temperature array, keeping the existing values, and
            ' rebuilds the grid with overlapping cells kept by position.
            mDimFrif = value
            ReDim Preserve mThetaFrif(mDimFrif)
            RidimRif()
        End Set
    End Property
    Public Overloads Property DimCrif As Integer
        Get
            Return mDimCrif
        End Get
        Set(value As Integer)
            ' Same resize for the sink side, keeping overlapping grid cells.
            mDimCrif = value
            ReDim Preserve mThetaCrif(mDimCrif)
            RidimRif()
        End Set
    End Property
    Public Overloads ReadOnly Property Phi(Index As Integer) As Double
        Get
            Return mPhi(Index)
        End Get
    End Property
    Public Overloads ReadOnly Property CR(Index As Integer) As Double
        Get
            Return mCR(Index)
        End Get
    End Property
    Public Overloads Property PhiRif(IndF As Integer, IndC As Integer) As Double
        Get
            Return mPhiRif(IndF, IndC)
        End Get
        Set(value As Double)
            mPhiRif(IndF, IndC) = value
        End Set
    End Property
    Public Overloads Property COPrif(IndF As Integer, IndC As Integer) As Double
        Get
            Return mCOPrif(IndF, IndC)
        End Get
        Set(value As Double)
            mCOPrif(IndF, IndC) = value
        End Set
    End Property
    Public Overloads Property ThetaFrif(Index As Integer) As Double
        Get
            Return mThetaFrif(Index)
        End Get
        Set(value As Double)
            mThetaFrif(Index) = value
        End Set
    End Property
    Public Overloads Property ThetaCrif(Index As Integer) As Double
        Get
            Return mThetaCrif(Index)
        End Get
        Set(value As Double)
            mThetaCrif(Index) = value
        End Set
    End Property
    Public Overloads Property IndElemOut As Byte
        Get
            Return mIndElemOut
        End Get
        Set(value As Byte)
            ' A non-zero value presets Ccr to 0.9 for 2 and to 0.25 otherwise, and seeds sink
            ' temperatures only when none exist yet.
            mIndElemOut = value
            If mIndElemOut <> 0 Then
                If mIndElemOut = 2 Then
                    mCcr = 0.9
                Else
                    mCcr = 0.25
                End If
                If mDimCrif = 0 Then InitTempRif(2)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Seeds default reference temperatures: sink temperatures when bTipo is 2, otherwise source
    ''' temperatures by mIndElemIn. The grid is rebuilt afterwards, keeping old cells by position.
    ''' </summary>
    Public Sub InitTempRif(bTipo As Byte)
        If bTipo = 2 Then
            ' With mIndElemOut = 2 the sink references are 35/45/55 for service 2 and 45/55
            ' otherwise. Any other value gets one reference at 20.
            If mIndElemOut = 2 Then
                If mBservizio = 2 Then
                    mDimCrif = 3
                    ReDim mThetaCrif(3)
                    mThetaCrif(1) = 35
                    mThetaCrif(2) = 45
                    mThetaCrif(3) = 55
                Else
                    mDimCrif = 2
                    ReDim mThetaCrif(2)
                    mThetaCrif(1) = 45
                    mThetaCrif(2) = 55
                End If
            Else
                mDimCrif = 1
                ReDim mThetaCrif(1)
                mThetaCrif(1) = 20
            End If
        Else
            ' An mIndElemIn outside 1 to 3 leaves the source temperatures unchanged.
            Select Case mIndElemIn
                Case 1
                    mDimFrif = 4
                    ReDim mThetaFrif(4)
                    mThetaFrif(1) = -7
                    mThetaFrif(2) = 2
                    mThetaFrif(3) = 7
                    mThetaFrif(4) = 12
                Case 2
                    mDimFrif = 3
                    ReDim mThetaFrif(3)
                    mThetaFrif(1) = 5
                    mThetaFrif(2) = 10
                    mThetaFrif(3) = 15
                Case 3
                    mDimFrif = 4
                    ReDim mThetaFrif(4)
                    mThetaFrif(1) = -5
                    mThetaFrif(2) = 0
                    mThetaFrif(3) = 5
                    mThetaFrif(4) = 10
            End Select
        End If
        RidimRif()

    End Sub
    Public Overloads Property IndElemIn As Byte
        Get
            Return mIndElemIn
        End Get
        Set(value As Byte)
            ' Source references are seeded only when none exist, and default monthly temperatures
            ' are refreshed only when mBthetaDef is 1.
            mIndElemIn = value
            If mDimFrif = 0 Then InitTempRif(1)
            If mBthetaDef = 1 Then SelThetaMese()
        End Set
    End Property
    Public Overloads Property BariaInt As Byte
        Get
            Return mBariaInt
        End Get
        Set(value As Byte)
            ' Refreshes the default monthly temperatures when they are not user-defined.
            mBariaInt = value
            If mBthetaDef = 1 Then SelThetaMese()
        End Set
    End Property
    Public Overrides Property TipoGen As Byte
        Get
            Return mTipoGen
        End Get
        Set(value As Byte)
            mTipoGen = value
            SelTipoGen()
        End Set
    End Property
    ''' <summary>
    ''' Sets the fields that depend on mTipoGen, mainly etaRif for CalcQpRif, with lower values for
    ''' service acs.
    ''' </summary>
    Private Sub SelTipoGen()
        Select Case mTipoGen
            ' Types 1 and 4 take their primary energy factors from fPnr(0)/fPr(0) and clear
            ' mIndCombust.
            Case 1, 4
                mIndCombust = 0
                mFpNren = fPnr(0)
                mFpRen = fPr(0)
                If mBservizio = enumServ.acs Then
                    etaRif = 2.5
                Else
                    etaRif = 3
                End If
                If mTipoGen = 4 Then
                    ' Tipo 4 needs at least one table point. An empty CrF is reseeded with (1, 1),
                    ' and fCop is cleared first so the two lists stay the same length.
                    If CrF.Count = 0 Then
                        CrF.Add(1) : fCop.Clear() : fCop.Add(1)
                    End If
                End If
            Case 2
                If mBservizio = enumServ.acs Then
                    etaRif = 1.1
                Else
                    etaRif = 1.2
                End If
            Case 3
                ' Tipo 3 always uses the correction points in mCdGue, so mbCdUte is set to 1.
                mbCdUte = 1
                If mBservizio = enumServ.acs Then
                    etaRif = 1.05
                Else
                    etaRif = 1.15
                End If
        End Select

    End Sub
    Public Overrides Property Bmod As Byte
        Get
            Return mBmod
        End Get
        Set(value As Byte)
            ' The base setter stores the value first. A value of 1 then sets mCRmin to 0.5.
            ' Otherwise mCRmin is 1, so every part load gets the CorrCOPcr correction, and for
            ' tipo 3 the point at CRmin is set to 1.
            MyBase.Bmod = value
            If mBmod = 1 Then
                mCRmin = 0.5
            Else
                mCRmin = 1
                If mTipoGen = 3 Then mCdGue(0) = 1
            End If
        End Set
    End Property
    Public Overloads Property Ccr As Double
        Get
            Return mCcr
        End Get
        Set(value As Double)
            mCcr = value
        End Set
    End Property
    Public Overloads Property CRmin As Double
        Get
            Return mCRmin
        End Get
        Set(value As Double)
            mCRmin = value
        End Set
    End Property
End Class
