' Computes a generator's monthly energy balance, with its COP taken either from GUE times a load
' correction or from an EER curve times an efficiency looked up in the eta1aria or eta1acqua
' tables, and in both cases scaled by correction factors 2 to 7. Apri loads the pompe,
' pompeThetaInOut and pompeEta rows for service 3 through OleDb or SQLite and then rebuilds the
' derived state (SelTipoGen, CalcEERrif, SelThetaMese, CalcCorrEta; the OleDb version also runs
' SelValCorrDef). Salva writes the same rows back. Property setters recompute the cached factors
' as inputs change. CalcQin reads the monthly loads held by the base class, fills the monthly and
' total results, and finishes with CalcQp and CalcQHW.
Option Strict Off
Option Explicit On

Imports torvemex.base

Public Class ClsPompaC
    Inherits ClsPompa

    ''' <summary>
    ''' Monthly EER, indices 1 to 12, filled by CalcEER by interpolating on the load factor mFC.
    ''' </summary>
    Private mEER(12) As Double
    ''' <summary>
    ''' Reference EER points. Indices 1 to 4 are stored and loaded; CalcEERrif derives 5 to 10 from
    ''' index 4. CalcEER uses index 1 at full load down to index 10 near zero load.
    ''' </summary>
    Private mEERrif(10) As Double
    ''' <summary>
    ''' Monthly efficiency multiplier from the eta1 tables, set by CalcEta1. New starts every month
    ''' at 1.
    ''' </summary>
    Private mEta1(12) As Double
    ''' <summary>
    ''' Correction factors by index 1 to 7. CalcQin multiplies only indices 2 to 7; a factor is 1
    ''' whenever its flag in mBcorrEta is 0.
    ''' </summary>
    Private mCorrEta(7) As Double
    Private mGUE As Double
    ''' <summary>
    ''' Monthly load correction for the GUE path, set by CalcCorrGue from mFC and the base class's
    ''' mCdGue table.
    ''' </summary>
    Private mCorrGue(12) As Double
    ''' <summary>
    ''' Per-index on/off flags for the corrections. Indices 8 and 9 of pompeEta are not kept here;
    ''' they go to mBsettIns and mBvalv.
    ''' </summary>
    Private mBcorrEta(7) As Byte
    ''' <summary>
    ''' Flag that makes correction 5 a flat 0.93 for sources other than mIndElemIn = 2. Stored as
    ''' pompeEta row ID 8.
    ''' </summary>
    Private mBsettIns As Byte
    ''' <summary>
    ''' When set to 1 through Bvalv, corrections 5 to 7 are switched off. Stored as pompeEta row ID
    ''' 9.
    ''' </summary>
    Private mBvalv As Byte
    ''' <summary>
    ''' Input value for each correction, looked up in CalcCorrEta's tables. -1 means unset, and
    ''' SelValCorrDef replaces it with a default.
    ''' </summary>
    Private mValEta(7) As Double
    ''' <summary>
    ''' CalcEERrif reads only columns 5 to 10, as scale factors on mEERrif(4). Columns 0 to 4 are
    ''' all 1 and are not read by that loop.
    ''' </summary>
    Private mFeer(,) As Double = {{1, 1, 1, 1, 1, 0.94, 0.85, 0.73, 0.5, 0.26, 0.14}, {1, 1, 1, 1, 1, 0.95, 0.94, 0.87, 0.71, 0.46, 0.29}}      'primo indice Indelem out (1=aria, 2=acqua); convA solo caldo, in alternativa allo split

    ''' <summary>
    ''' Saves by deleting and re-inserting rows keyed on IDimp and IDgen, with bServizio 3, then
    ''' filling columns with separate UPDATEs. Numbers pass through ZenvozoUtil.VirgPunto before
    ''' being joined into the SQL text.
    ''' </summary>
    Public Overrides Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        Dim str As String
        Dim i As Integer, j As Integer
        Dim cmd As OleDb.OleDbCommand
        Dim ex As Exception

        MyBase.Salva(cnn, IDimp, IDgen)

        ' A failing DELETE is taken to mean the table is missing, so CreaTabella is called and the
        ' INSERT below then runs against the new table.
        str = "DELETE FROM pompe WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=3"
        cmd = New OleDb.OleDbCommand(str, cnn)
        Try : cmd.ExecuteNonQuery()
        Catch ex
            Call CreaTabella(cnn)
        End Try

        ' The bare key row must exist before the UPDATEs below, because each of them matches it on
        ' IDimp, ID and bServizio=3.
        cmd.CommandText = "INSERT INTO pompe (IDimp,ID,bServizio) VALUES (" & IDimp & "," & IDgen & ",3)"
        cmd.ExecuteNonQuery()

        'generatore
        cmd.CommandText = "UPDATE pompe SET bMod=" & mBmod & ",sorgFd=" & mIndElemIn & ",pozzoCd=" & mIndElemOut & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=3"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE pompe SET Wint=" & ZenvozoUtil.VirgPunto(mWint.ToString) & ",Waux= " & ZenvozoUtil.VirgPunto(mWaux.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=3"
        cmd.ExecuteNonQuery()

        'zone climatiche
        If mBthetaDef = 0 Then
            ' Custom temperatures are rewritten as two rows, 'in' and 'out', with one column per
            ' month named by ZenvozoUtil.Mese. With default temperatures this table is left
            ' untouched.
            cmd.CommandText = "DELETE FROM pompeThetaInOut WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServizio=3"
            Try : cmd.ExecuteNonQuery()
            Catch ex
            End Try

            cmd.CommandText = "INSERT INTO pompeThetaInOut (IDimp,IDgen,bServizio,tipo) VALUES (" & IDimp & "," & IDgen & ",3,'in')"
            cmd.ExecuteNonQuery()

            For i = 1 To 12
                cmd.CommandText = "UPDATE pompeThetaInOut SET " & ZenvozoUtil.Mese(i) & "=" & ZenvozoUtil.VirgPunto(mThetaIn(i).ToString) & " WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServizio=3 AND tipo='in'"
                cmd.ExecuteNonQuery()
            Next

            cmd.CommandText = "INSERT INTO pompeThetaInOut (IDimp,IDgen,bServizio,tipo) VALUES (" & IDimp & "," & IDgen & ",3,'out')"
            cmd.ExecuteNonQuery()

            For i = 1 To 12
                cmd.CommandText = "UPDATE pompeThetaInOut SET " & ZenvozoUtil.Mese(i) & "=" & ZenvozoUtil.VirgPunto(mThetaOut(i).ToString) & " WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServizio=3 AND tipo='out'"
                cmd.ExecuteNonQuery()
            Next
        End If

        Try
            'EER
            cmd.CommandText = "UPDATE pompe SET EER1=" & ZenvozoUtil.VirgPunto(mEERrif(1).ToString) & ", " & "EER2=" & ZenvozoUtil.VirgPunto(mEERrif(2).ToString) & ", " & "EER3=" & ZenvozoUtil.VirgPunto(mEERrif(3).ToString) & ", " & "EER4=" & ZenvozoUtil.VirgPunto(mEERrif(4).ToString) & ", GUE=" & ZenvozoUtil.VirgPunto(mGUE.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=3"
            cmd.ExecuteNonQuery()
        Catch ex                            'per upgrade dati
            ' If the UPDATE fails, the EER and GUE columns are taken as missing. They are added,
            ' every row is set to 0, and then this row is written from mEERrif.
            cmd.CommandText = "ALTER TABLE pompe ADD EER1 DOUBLE DEFAULT 0, EER2 DOUBLE DEFAULT 0, EER3 DOUBLE DEFAULT 0, EER4 DOUBLE DEFAULT 0, GUE DOUBLE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE pompe SET EER1=0, EER2=0, EER3=0, EER4=0, GUE=0"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "UPDATE pompe SET EER1=" & ZenvozoUtil.VirgPunto(mEERrif(1).ToString) & ", " & "EER2=" & ZenvozoUtil.VirgPunto(mEERrif(2).ToString) & ", " & "EER3=" & ZenvozoUtil.VirgPunto(mEERrif(3).ToString) & ", " & "EER4=" & ZenvozoUtil.VirgPunto(mEERrif(4).ToString) & ", GUE=" & ZenvozoUtil.VirgPunto(mGUE.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=3"
            cmd.ExecuteNonQuery()
        End Try

        'rendimenti e correz
        Try
            ' Removes every correction row for this IDimp/IDgen pair. Unlike the other tables, no
            ' bServizio filter is applied.
            cmd.CommandText = "DELETE FROM pompeEta WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen
            cmd.ExecuteNonQuery()
        Catch ex
        End Try

        'rendimenti e correz
        For i = 1 To 7
            ' One row per correction index 1 to 7, holding its flag and its input value. valEta is
            ' written even when the flag is 0.
            cmd.CommandText = "INSERT INTO pompeEta (IDimp,IDgen,ID,bCorrEta,valEta) VALUES (" & IDimp & "," & IDgen & "," & i & "," & mBcorrEta(i).ToString & "," & ZenvozoUtil.VirgPunto(mValEta(i).ToString) & ")"
            cmd.ExecuteNonQuery()
        Next

        ' Rows 8 and 9 reuse the bCorrEta column to hold mBsettIns and mBvalv, and they have no
        ' valEta. Apri tells them apart by ID.
        cmd.CommandText = "INSERT INTO pompeEta (IDimp,IDgen,ID,bCorrEta) VALUES (" & IDimp & "," & IDgen & ",8," & mBsettIns.ToString & ")"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "INSERT INTO pompeEta (IDimp,IDgen,ID,bCorrEta) VALUES (" & IDimp & "," & IDgen & ",9," & mBvalv.ToString & ")"
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Loads in three stages: the main pompe row, then the monthly temperatures, then the
    ''' correction rows. Derived values are rebuilt after each stage, because fields are written
    ''' directly and the property setters that would normally recompute them are skipped.
    ''' </summary>
    Public Overrides Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        Dim Str As String
        Dim i As Integer, j As Integer
        Dim rs As OleDb.OleDbDataReader
        Dim cmd As OleDb.OleDbCommand
        Dim ex As Exception

        MyBase.Apri(cnn, IDimp, IDgen)

        'generatore
        Str = "Select * FROM pompe WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=3"
        cmd = New OleDb.OleDbCommand(Str, cnn)
        ' If the bServizio query throws, it is retried against a bServ column using the base
        ' class's mBservizio.
        Try
            rs = cmd.ExecuteReader
        Catch ex
            cmd.CommandText = "SELECT * FROM pompe WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
            rs = cmd.ExecuteReader
        End Try
        If rs.HasRows Then
            rs.Read()
            ' These are direct field writes, so the IndElemIn/IndElemOut setter logic does not
            ' run. SelTipoGen, CalcEERrif and the forced correction 3 below repeat that logic by
            ' hand.
            mBmod = rs("bMod")
            mIndElemIn = rs("sorgFd")
            mIndElemOut = rs("pozzoCd")
            ' BthetaDef may be absent from the row. In that case the field keeps its earlier
            ' value, and the theta stage below sets it again anyway.
            Try : mBthetaDef = rs("BthetaDef")
            Catch ex
            End Try
            mWint = rs("Wint")
            mWaux = rs("Waux")
            ' When the EER/GUE columns are missing, any points already read stay set and the rest
            ' keep their previous values.
            Try
                For i = 1 To 4
                    mEERrif(i) = rs("EER" & i)
                Next
                mGUE = rs("GUE")
            Catch
            End Try
        End If
        rs.Close()
        ' CalcEERrif indexes mFeer with mIndElemOut - 1, so it is called only for a positive
        ' mIndElemOut.
        Call SelTipoGen()
        If mIndElemOut > 0 Then Call CalcEERrif()

        ' Mirrors CalcCorrEta, which keeps correction 3 active whenever mIndElemOut is 2.
        If mIndElemOut = 2 Then
            mBcorrEta(3) = 1
        End If

        'theta 
        Try
            cmd.CommandText = "Select * FROM pompeThetaInOut WHERE IDimp=" & IDimp & " And IDgen = " & IDgen & " And bServizio=3"
            Try
                rs = cmd.ExecuteReader
            Catch ex
                cmd.CommandText = "SELECT * FROM pompeThetaInOut WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServ =" & mBservizio
                rs = cmd.ExecuteReader
            End Try
            ' The presence of any theta rows decides between custom temperatures (0) and default
            ' temperatures (1). This overrides any BthetaDef read from pompe.
            If rs.HasRows Then
                mBthetaDef = 0
                Do While rs.Read
                    ' Every row whose tipo is not 'in' is loaded as the outgoing series.
                    If rs("tipo").ToString = "in" Then
                        For i = 1 To 12
                            ' Month values are read by ordinal: month i is at column i + 3. This
                            ' expects the twelve month columns to follow the first four columns,
                            ' IDimp, IDgen, bServizio and tipo.
                            mThetaIn(i) = rs(i + 3)
                        Next
                    Else
                        For i = 1 To 12
                            mThetaOut(i) = rs(i + 3)
                        Next
                    End If
                Loop
            Else
                mBthetaDef = 1
            End If
            rs.Close()
        Catch ex
            ' Closes whichever reader is still open if either the query or the reading fails part
            ' way through.
            If Not rs.IsClosed Then rs.Close()
        End Try
        ' With default temperatures, SelThetaMese fills mThetaIn/mThetaOut in place of the stored
        ' rows.
        If mBthetaDef = 1 Then Call SelThetaMese()

        'rendimenti e correz
        Try
            cmd.CommandText = "Select * FROM pompeEta WHERE IDimp=" & IDimp & " And IDgen=" & IDgen & " ORDER BY ID"
            rs = cmd.ExecuteReader()
            Do While rs.Read
                ' ORDER BY ID returns indices 1 to 7 first, then the two flag rows 8 and 9.
                Select Case CInt(rs("ID"))
                    Case 8 : mBsettIns = rs("bCorrEta")
                    Case 9 : mBvalv = rs("bCorrEta")
                    Case Else
                        mBcorrEta(rs("ID")) = rs("bCorrEta")
                        ' valEta is read only for active corrections. Inactive ones keep -1 from
                        ' New, and SelValCorrDef then turns that into a default.
                        If mBcorrEta(rs("ID")) = 1 Then mValEta(rs("ID")) = rs("valEta")
                End Select
            Loop
            rs.Close()
        Catch ex
        End Try
        ' SelValCorrDef runs before the corrections are computed, so that CalcCorrEta finds a
        ' default value and not -1 for every unset index.
        Call SelValCorrDef()

        'correzione rendimento
        For i = 2 To 7
            ' Correction 1 has no table in CalcCorrEta, so it is skipped here. The other six are
            ' computed only now, once the element indices, mBsettIns and all values are loaded.
            Call CalcCorrEta(i)
        Next
    End Sub

    ''' <summary>
    ''' Writes the same tables and rows as the OleDb Salva, with SQLite commands.
    ''' </summary>
    Public Overrides Sub Salva(ByRef cnn As SQLite.SQLiteConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        Dim str As String
        Dim i As Integer, j As Integer
        Dim cmd As SQLite.SQLiteCommand
        Dim ex As Exception

        MyBase.Salva(cnn, IDimp, IDgen)

        str = "DELETE FROM pompe WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=3"
        cmd = New SQLite.SQLiteCommand(str, cnn)
        Try : cmd.ExecuteNonQuery()
        Catch ex
            Call CreaTabella(cnn)
        End Try

        cmd.CommandText = "INSERT INTO pompe (IDimp,ID,bServizio) VALUES (" & IDimp & "," & IDgen & ",3)"
        cmd.ExecuteNonQuery()

        'generatore
        cmd.CommandText = "UPDATE pompe SET bMod=" & mBmod & ",sorgFd=" & mIndElemIn & ",pozzoCd=" & mIndElemOut & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=3"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE pompe SET Wint=" & ZenvozoUtil.VirgPunto(mWint.ToString) & ",Waux= " & ZenvozoUtil.VirgPunto(mWaux.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=3"
        cmd.ExecuteNonQuery()

        'zone climatiche
        If mBthetaDef = 0 Then
            cmd.CommandText = "DELETE FROM pompeThetaInOut WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServizio=3"
            Try : cmd.ExecuteNonQuery()
            Catch ex
            End Try

            cmd.CommandText = "INSERT INTO pompeThetaInOut (IDimp,IDgen,bServizio,tipo) VALUES (" & IDimp & "," & IDgen & ",3,'in')"
            cmd.ExecuteNonQuery()

            For i = 1 To 12
                cmd.CommandText = "UPDATE pompeThetaInOut SET " & ZenvozoUtil.Mese(i) & "=" & ZenvozoUtil.VirgPunto(mThetaIn(i).ToString) & " WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServizio=3 AND tipo='in'"
                cmd.ExecuteNonQuery()
            Next

            cmd.CommandText = "INSERT INTO pompeThetaInOut (IDimp,IDgen,bServizio,tipo) VALUES (" & IDimp & "," & IDgen & ",3,'out')"
            cmd.ExecuteNonQuery()

            For i = 1 To 12
                cmd.CommandText = "UPDATE pompeThetaInOut SET " & ZenvozoUtil.Mese(i) & "=" & ZenvozoUtil.VirgPunto(mThetaOut(i).ToString) & " WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServizio=3 AND tipo='out'"
                cmd.ExecuteNonQuery()
            Next
        End If

        Try
            'EER
            cmd.CommandText = "UPDATE pompe SET EER1=" & ZenvozoUtil.VirgPunto(mEERrif(1).ToString) & ", " & "EER2=" & ZenvozoUtil.VirgPunto(mEERrif(2).ToString) & ", " & "EER3=" & ZenvozoUtil.VirgPunto(mEERrif(3).ToString) & ", " & "EER4=" & ZenvozoUtil.VirgPunto(mEERrif(4).ToString) & ", GUE=" & ZenvozoUtil.VirgPunto(mGUE.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=3"
            cmd.ExecuteNonQuery()
        Catch ex                            'per upgrade dati
            ' Each column is added in its own statement, because SQLite's ALTER TABLE ADD COLUMN
            ' accepts one column at a time.
            For i = 1 To 4
                cmd.CommandText = "ALTER TABLE pompe ADD EER" & i & " DOUBLE DEFAULT 0"
                cmd.ExecuteNonQuery()
            Next
            cmd.CommandText = "ALTER TABLE pompe ADD GUE DOUBLE DEFAULT 0"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE pompe SET EER1=0, EER2=0, EER3=0, EER4=0, GUE=0"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "UPDATE pompe SET EER1=" & ZenvozoUtil.VirgPunto(mEERrif(1).ToString) & ", " & "EER2=" & ZenvozoUtil.VirgPunto(mEERrif(2).ToString) & ", " & "EER3=" & ZenvozoUtil.VirgPunto(mEERrif(3).ToString) & ", " & "EER4=" & ZenvozoUtil.VirgPunto(mEERrif(4).ToString) & ", GUE=" & ZenvozoUtil.VirgPunto(mGUE.ToString) & " WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServizio=3"
            cmd.ExecuteNonQuery()
        End Try

        'rendimenti e correz
        Try
            cmd.CommandText = "DELETE FROM pompeEta WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen
            cmd.ExecuteNonQuery()
        Catch ex
        End Try

        'rendimenti e correz
        For i = 1 To 7
            cmd.CommandText = "INSERT INTO pompeEta (IDimp,IDgen,ID,bCorrEta,valEta) VALUES (" & IDimp & "," & IDgen & "," & i & "," & mBcorrEta(i).ToString & "," & ZenvozoUtil.VirgPunto(mValEta(i).ToString) & ")"
            cmd.ExecuteNonQuery()
        Next

        cmd.CommandText = "INSERT INTO pompeEta (IDimp,IDgen,ID,bCorrEta) VALUES (" & IDimp & "," & IDgen & ",8," & mBsettIns.ToString & ")"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "INSERT INTO pompeEta (IDimp,IDgen,ID,bCorrEta) VALUES (" & IDimp & "," & IDgen & ",9," & mBvalv.ToString & ")"
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Loads the same three stages as the OleDb Apri. This version reads valEta for every
    ''' correction row and does not call SelValCorrDef.
    ''' </summary>
    Public Overrides Sub Apri(ByRef cnn As SQLite.SQLiteConnection, ByVal IDimp As Integer, ByVal IDgen As Integer)
        Dim Str As String
        Dim i As Integer, j As Integer
        Dim rs As SQLite.SQLiteDataReader
        Dim cmd As SQLite.SQLiteCommand
        Dim ex As Exception

        MyBase.Apri(cnn, IDimp, IDgen)

        'generatore
        Str = "Select * FROM pompe WHERE IDimp=" & IDimp & " And ID = " & IDgen & " And bServizio=3"
        cmd = New SQLite.SQLiteCommand(Str, cnn)
        Try
            rs = cmd.ExecuteReader
        Catch ex
            cmd.CommandText = "SELECT * FROM pompe WHERE IDimp=" & IDimp & " AND ID=" & IDgen & " AND bServ =" & mBservizio
            rs = cmd.ExecuteReader
        End Try
        If rs.HasRows Then
            rs.Read()
            mBmod = rs("bMod")
            mIndElemIn = rs("sorgFd")
            mIndElemOut = rs("pozzoCd")
            Try : mBthetaDef = rs("BthetaDef")
            Catch ex
            End Try
            mWint = rs("Wint")
            mWaux = rs("Waux")
            Try
                For i = 1 To 4
                    mEERrif(i) = rs("EER" & i)
                Next
                mGUE = rs("GUE")
            Catch
            End Try
        End If
        rs.Close()
        Call SelTipoGen()
        If mIndElemOut > 0 Then Call CalcEERrif()

        If mIndElemOut = 2 Then
            mBcorrEta(3) = 1
        End If

        'theta 
        Try
            cmd.CommandText = "Select * FROM pompeThetaInOut WHERE IDimp=" & IDimp & " And IDgen = " & IDgen & " And bServizio=3"
            Try
                rs = cmd.ExecuteReader
            Catch ex
                cmd.CommandText = "SELECT * FROM pompeThetaInOut WHERE IDimp=" & IDimp & " AND IDgen=" & IDgen & " AND bServ =" & mBservizio
                rs = cmd.ExecuteReader
            End Try
            If rs.HasRows Then
                mBthetaDef = 0
                Do While rs.Read
                    If rs("tipo").ToString = "in" Then
                        For i = 1 To 12
                            mThetaIn(i) = rs(i + 3)
                        Next
                    Else
                        For i = 1 To 12
                            mThetaOut(i) = rs(i + 3)
                        Next
                    End If
                Loop
            Else
                mBthetaDef = 1
            End If
            rs.Close()
        Catch ex
            If Not rs.IsClosed Then rs.Close()
        End Try
        If mBthetaDef = 1 Then Call SelThetaMese()

        'rendimenti e correz
        Try
            cmd.CommandText = "Select * FROM pompeEta WHERE IDimp=" & IDimp & " And IDgen=" & IDgen & " ORDER BY ID"
            rs = cmd.ExecuteReader()
            Do While rs.Read
                Select Case CInt(rs("ID"))
                    Case 8 : mBsettIns = rs("bCorrEta")
                    Case 9 : mBvalv = rs("bCorrEta")
                    Case Else
                        mBcorrEta(rs("ID")) = rs("bCorrEta")
                        ' valEta is taken whatever the flag, so an inactive correction keeps its
                        ' stored value here, where the OleDb version would leave -1.
                        mValEta(rs("ID")) = rs("valEta")
                End Select
            Loop
            rs.Close()
        Catch ex
        End Try

        'correzione rendimento
        For i = 2 To 7
            Call CalcCorrEta(i)
        Next
    End Sub

    ''' <summary>
    ''' Reading returns the stored flag only.
    ''' </summary>
    Public Property Bvalv() As Byte
        Get
            Bvalv = mBvalv
        End Get
        Set(ByVal value As Byte)
            Dim i As Integer

            mBvalv = value
            ' A value of 1 turns corrections 5 to 7 off and sets their factors to 1. Setting the
            ' flag back to 0 does not turn them on again; BcorrEta must be set for each of them.
            If mBvalv = 1 Then
                For i = 5 To 7
                    mBcorrEta(i) = 0
                    mCorrEta(i) = 1
                Next
            End If
        End Set
    End Property

    Public Property BsettIns() As Byte
        Get
            BsettIns = mBsettIns
        End Get
        Set(ByVal value As Byte)
            ' Correction 5 reads mBsettIns for sources other than 2, so its factor is recomputed
            ' right away.
            mBsettIns = value
            Call CalcCorrEta(5)
        End Set
    End Property

    ''' <summary>
    ''' Default indexed property over indices 1 to 7. Setting a flag recomputes that correction at
    ''' once, but CalcCorrEta puts index 2 back to 1, and also index 3 when mIndElemOut is 2.
    ''' </summary>
    Default Public Property BcorrEta(ByVal Index As Integer) As Byte
        Get
            BcorrEta = mBcorrEta(Index)
        End Get
        Set(ByVal value As Byte)
            mBcorrEta(Index) = value
            Call CalcCorrEta(Index)
        End Set
    End Property

    Public Property ValEta(ByVal Index As Integer) As Double
        Get
            ValEta = mValEta(Index)
        End Get
        Set(ByVal value As Double)
            ' Each new input value goes straight through the correction table for that index.
            mValEta(Index) = value
            Call CalcCorrEta(Index)
        End Set
    End Property

    Public Property GUE() As Double
        Get
            GUE = mGUE
        End Get
        Set(ByVal value As Double)
            mGUE = value
        End Set
    End Property

    ''' <summary>
    ''' Only writing index 4 with a positive mIndElemOut rebuilds points 5 to 10. Writes to points 1
    ''' to 3 are only stored. Direct writes to 5 to 10 last until the next CalcEERrif.
    ''' </summary>
    Public Property EERrif(ByVal Index As Integer) As Double
        Get
            EERrif = mEERrif(Index)
        End Get
        Set(ByVal value As Double)
            mEERrif(Index) = value
            ' Both operands are numeric, so And here is a bitwise/logical And and does not
            ' short-circuit, which does no harm in this case.
            If Index = 4 And mIndElemOut > 0 Then
                Call CalcEERrif()
            End If
        End Set
    End Property

    Public ReadOnly Property EER(ByVal Index As Integer) As Double
        Get
            EER = mEER(Index)
        End Get
    End Property

    Public ReadOnly Property CorrEta(ByVal Index As Integer) As Double
        Get
            CorrEta = mCorrEta(Index)
        End Get
    End Property

    Public ReadOnly Property Eta1(ByVal Index As Integer) As Double
        Get
            Eta1 = mEta1(Index)
        End Get
    End Property

    ''' <summary>
    ''' Maps mValEta(Index) to mCorrEta(Index) through piecewise tables chosen by mIndElemOut and
    ''' mIndElemIn. In each If chain the first matching range wins, so a shared boundary such as 4
    ''' in case 2 takes the lower branch. Any value below 0, including an unset -1, fails every
    ''' "&gt;= 0" test and lands in the final Else.
    ''' </summary>
    Private Sub CalcCorrEta(ByVal Index As Integer)

        Dim pVal As Double

        ' Correction 2 cannot be switched off: its flag is forced to 1 before the check below.
        If Index = 2 Then mBcorrEta(Index) = 1      'la correz ETA2 è sempre attiva
        If Index = 3 And mIndElemOut = 2 Then mBcorrEta(Index) = 1      'la correz ETA3 è sempre attiva

        ' Index 1, and any index with no Case below, keeps its previous factor when the flag is 1.
        If mBcorrEta(Index) = 0 Then
            mCorrEta(Index) = 1
        Else
            Select Case Index
                Case 2      'regolazione temp ritorno bollitore
                    ' With mIndElemOut = 2 the value is looked up by range. For example, 4.5 falls
                    ' in the 4 to 5 branch, and Interp is given the end values 0.99 and 1.
                    If mIndElemOut = 2 Then         'bolltore
                        pVal = mValEta(2)
                        If pVal >= 0 And pVal <= 4 Then
                            mCorrEta(2) = 0.99
                        ElseIf pVal >= 4 And pVal <= 5 Then
                            mCorrEta(2) = ZenvozoUtil.Interp(mValEta(2), 4, 5, 0.99, 1)
                        ElseIf pVal >= 5 And pVal <= 6 Then
                            mCorrEta(2) = ZenvozoUtil.Interp(mValEta(2), 5, 6, 1, 1.01)
                        ElseIf pVal >= 6 And pVal <= 7 Then
                            mCorrEta(2) = ZenvozoUtil.Interp(mValEta(2), 6, 7, 1.01, 1.03)
                        Else
                            mCorrEta(2) = 1.03
                        End If
                    Else
                        ' Here only the exact values 0, 1 and 2 match. Any other value leaves
                        ' mCorrEta(2) as it was.
                        Select Case mValEta(2)
                            Case 0 : mCorrEta(2) = 1
                            Case 1 : mCorrEta(2) = 0.99
                            Case 2 : mCorrEta(2) = 0.98
                        End Select
                    End If
                Case 3      'perdite termico
                    If mIndElemOut = 2 Then         'bolltore
                        pVal = mValEta(3)
                        ' Default 0.04403 from SelValCorrDef fails the first test and matches the
                        ' upper end of the second branch, so Interp gets x equal to its upper
                        ' bound.
                        If pVal >= 0 And pVal <= 0.02202 Then
                            mCorrEta(3) = 1.007
                        ElseIf pVal >= 0.02202 And pVal <= 0.04403 Then
                            mCorrEta(3) = ZenvozoUtil.Interp(mValEta(3), 0.02202, 0.04403, 1.007, 1)
                        ElseIf pVal >= 0.04403 And pVal <= 0.08806 Then
                            mCorrEta(3) = ZenvozoUtil.Interp(mValEta(3), 0.04403, 0.08806, 1, 0.986)
                        ElseIf pVal >= 0.08806 And pVal <= 0.13209 Then
                            mCorrEta(3) = ZenvozoUtil.Interp(mValEta(3), 0.08806, 0.13209, 0.986, 0.974)
                        ElseIf pVal >= 0.13209 And pVal <= 0.17612 Then
                            mCorrEta(3) = ZenvozoUtil.Interp(mValEta(3), 0.13209, 0.17612, 0.974, 0.95)
                        Else
                            mCorrEta(3) = 0.95
                        End If
                    Else
                        pVal = mValEta(3)
                        ' The default 0.75 set by SelValCorrDef for mIndElemOut = 1 falls in the
                        ' first range and gives 1.04.
                        If pVal >= 0 And pVal <= 3 Then
                            mCorrEta(3) = 1.04
                        ElseIf pVal >= 3 And pVal <= 7.5 Then
                            mCorrEta(3) = ZenvozoUtil.Interp(mValEta(3), 3, 7.5, 1.04, 1)
                        ElseIf pVal >= 7.5 And pVal <= 10 Then
                            mCorrEta(3) = ZenvozoUtil.Interp(mValEta(3), 7.5, 10, 1, 0.975)
                        ElseIf pVal >= 10 And pVal <= 15 Then
                            mCorrEta(3) = ZenvozoUtil.Interp(mValEta(3), 10, 15, 0.975, 0.955)
                        ElseIf pVal >= 15 And pVal <= 20 Then
                            mCorrEta(3) = ZenvozoUtil.Interp(mValEta(3), 15, 20, 0.955, 0.94)
                        ElseIf pVal >= 20 And pVal <= 30 Then
                            mCorrEta(3) = ZenvozoUtil.Interp(mValEta(3), 20, 30, 0.94, 0.915)
                        ElseIf pVal >= 30 And pVal <= 40 Then
                            mCorrEta(3) = ZenvozoUtil.Interp(mValEta(3), 30, 40, 0.915, 0.875)
                        ElseIf pVal >= 40 And pVal <= 50 Then
                            mCorrEta(3) = ZenvozoUtil.Interp(mValEta(3), 40, 50, 0.875, 0.81)
                        Else
                            mCorrEta(3) = 0.81
                        End If
                    End If
                Case 4      'regolazione
                    If mIndElemOut = 2 Then         'bolltore
                        ' The default 0 from SelValCorrDef gives the flat 0.986.
                        pVal = mValEta(4)
                        If pVal >= 0 And pVal <= 10 Then
                            mCorrEta(4) = 0.986
                        ElseIf pVal >= 10 And pVal <= 20 Then
                            mCorrEta(4) = ZenvozoUtil.Interp(mValEta(4), 10, 20, 0.986, 0.977)
                        ElseIf pVal >= 20 And pVal <= 30 Then
                            mCorrEta(4) = ZenvozoUtil.Interp(mValEta(4), 20, 30, 0.977, 0.969)
                        Else
                            mCorrEta(4) = 0.969
                        End If
                    Else
                        pVal = mValEta(4)
                        ' The default 100 matches the 90 to 100 branch at its upper end, with end
                        ' values 0.98 and 1.
                        If pVal >= 0 And pVal <= 80 Then
                            mCorrEta(4) = 0.96
                        ElseIf pVal >= 80 And pVal <= 90 Then
                            mCorrEta(4) = ZenvozoUtil.Interp(mValEta(4), 80, 90, 0.96, 0.98)
                        ElseIf pVal >= 90 And pVal <= 100 Then
                            mCorrEta(4) = ZenvozoUtil.Interp(mValEta(4), 90, 100, 0.98, 1)
                        ElseIf pVal >= 100 And pVal <= 110 Then
                            mCorrEta(4) = ZenvozoUtil.Interp(mValEta(4), 100, 110, 1, 1.02)
                        ElseIf pVal >= 110 And pVal <= 120 Then
                            mCorrEta(4) = ZenvozoUtil.Interp(mValEta(4), 110, 120, 1.02, 1.03)
                        Else
                            mCorrEta(4) = 1.03
                        End If
                    End If
                ' Four tables, chosen by output element (2 or not) and source element (2 or not).
                ' For sources other than 2, a settIns flag of 1 replaces the table with 0.93.
                Case 5      'sist di integrazionie
                    If mIndElemOut = 2 Then         'bollitore
                        If mIndElemIn = 2 Then      'acqua di falda
                            pVal = mValEta(5)
                            If pVal >= 0 And pVal <= 3 Then
                                mCorrEta(5) = 1.047
                            ElseIf pVal >= 3 And pVal <= 4 Then
                                mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 3, 4, 1.047, 1.021)
                            ElseIf pVal >= 4 And pVal <= 5 Then
                                mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 4, 5, 1.021, 1)
                            ElseIf pVal >= 5 And pVal <= 6 Then
                                mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 5, 6, 1, 0.966)
                            ElseIf pVal >= 6 And pVal <= 7 Then
                                mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 6, 7, 0.966, 0.956)
                            ElseIf pVal >= 7 And pVal <= 8 Then
                                mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 7, 8, 0.956, 0.929)
                            ElseIf pVal >= 8 And pVal <= 9 Then
                                mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 8, 9, 0.929, 0.907)
                            ElseIf pVal >= 9 And pVal <= 10 Then
                                mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 9, 10, 0.907, 0.88)
                            Else
                                mCorrEta(5) = 0.88
                            End If
                        Else
                            If mBsettIns = 1 Then
                                mCorrEta(5) = 0.93
                            Else
                                pVal = mValEta(5)
                                If pVal >= 0 And pVal <= 80 Then
                                    mCorrEta(5) = 0.96
                                ElseIf pVal >= 80 And pVal <= 90 Then
                                    mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 80, 90, 0.96, 0.98)
                                ElseIf pVal >= 90 And pVal <= 100 Then
                                    mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 90, 100, 0.98, 1)
                                ElseIf pVal >= 100 And pVal <= 110 Then
                                    mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 100, 110, 1, 1.02)
                                ElseIf pVal >= 110 And pVal <= 120 Then
                                    mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 110, 120, 1.02, 1.03)
                                Else
                                    mCorrEta(5) = 1.03
                                End If
                            End If
                        End If
                    Else                            'aria in aria
                        ' This is the mIndElemOut ≠ 2 branch with source 2. The ranges start at
                        ' 65, so values from 0 to 65 give a flat 0.91.
                        If mIndElemIn = 2 Then      'acqua di falda
                            pVal = mValEta(5)
                            If pVal >= 0 And pVal <= 65 Then
                                mCorrEta(5) = 0.91
                            ElseIf pVal >= 65 And pVal <= 100 Then
                                mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 65, 100, 0.91, 1)
                            ElseIf pVal >= 100 And pVal <= 130 Then
                                mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 100, 130, 1, 1.05)
                            Else
                                mCorrEta(5) = 1.05
                            End If
                        Else
                            If mBsettIns = 1 Then
                                mCorrEta(5) = 0.93
                            Else
                                pVal = mValEta(5)
                                If pVal >= 0 And pVal <= 80 Then
                                    mCorrEta(5) = 0.94
                                ElseIf pVal >= 80 And pVal <= 90 Then
                                    mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 80, 90, 0.94, 0.97)
                                ElseIf pVal >= 90 And pVal <= 100 Then
                                    mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 90, 100, 0.97, 1)
                                ElseIf pVal >= 100 And pVal <= 110 Then
                                    mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 100, 110, 1, 1.02)
                                ElseIf pVal >= 110 And pVal <= 120 Then
                                    mCorrEta(5) = ZenvozoUtil.Interp(mValEta(5), 110, 120, 1.02, 1.04)
                                Else
                                    mCorrEta(5) = 1.04
                                End If
                            End If
                        End If
                    End If
                Case 6          'perdite fonte esterna
                    ' Source 2 is tested before output 2, so when both are 2 the source table is
                    ' used.
                    If mIndElemIn = 2 Then       'acqua di falda
                        pVal = mValEta(6)
                        If pVal >= 0 And pVal <= 0.02202 Then
                            mCorrEta(6) = 1.006
                        ElseIf pVal >= 0.02202 And pVal <= 0.04403 Then
                            mCorrEta(6) = ZenvozoUtil.Interp(mValEta(6), 0.02202, 0.04403, 1.006, 1)
                        ElseIf pVal >= 0.04403 And pVal <= 0.08806 Then
                            mCorrEta(6) = ZenvozoUtil.Interp(mValEta(6), 0.04403, 0.08806, 1, 0.961)
                        ElseIf pVal >= 0.08806 And pVal <= 0.13209 Then
                            mCorrEta(6) = ZenvozoUtil.Interp(mValEta(6), 0.08806, 0.13209, 0.961, 0.934)
                        ElseIf pVal >= 0.13209 And pVal <= 0.17612 Then
                            mCorrEta(6) = ZenvozoUtil.Interp(mValEta(6), 0.13209, 0.17612, 0.934, 0.907)
                        Else
                            mCorrEta(6) = 0.907
                        End If
                    ElseIf mIndElemOut = 2 Then      'bollitore
                        pVal = mValEta(6)
                        If pVal >= 0 And pVal <= 10 Then
                            mCorrEta(6) = 0.974
                        ElseIf pVal >= 10 And pVal <= 15 Then
                            mCorrEta(6) = ZenvozoUtil.Interp(mValEta(6), 10, 15, 0.974, 0.953)
                        ElseIf pVal >= 15 And pVal <= 20 Then
                            mCorrEta(6) = ZenvozoUtil.Interp(mValEta(6), 15, 20, 0.953, 0.937)
                        ElseIf pVal >= 20 And pVal <= 30 Then
                            mCorrEta(6) = ZenvozoUtil.Interp(mValEta(6), 20, 30, 0.937, 0.908)
                        ElseIf pVal >= 30 And pVal <= 40 Then
                            mCorrEta(6) = ZenvozoUtil.Interp(mValEta(6), 30, 40, 0.908, 0.866)
                        ElseIf pVal >= 40 And pVal <= 50 Then
                            mCorrEta(6) = ZenvozoUtil.Interp(mValEta(6), 40, 50, 0.866, 0.801)
                        Else
                            mCorrEta(6) = 0.801
                        End If
                    Else
                        mCorrEta(6) = 1
                    End If
                Case 7      'perdite stoccaggio
                    ' Only source 2 has a table. Every other source gets a factor of 1 while the
                    ' flag is on.
                    If mIndElemIn = 2 Then       'acqua di falda
                        pVal = mValEta(7)
                        If pVal >= 0 And pVal <= 10 Then
                            mCorrEta(7) = 0.991
                        ElseIf pVal >= 10 And pVal <= 20 Then
                            mCorrEta(7) = ZenvozoUtil.Interp(mValEta(7), 10, 20, 0.991, 0.989)
                        ElseIf pVal >= 20 And pVal <= 30 Then
                            mCorrEta(7) = ZenvozoUtil.Interp(mValEta(7), 20, 30, 0.989, 0.985)
                        Else
                            mCorrEta(7) = 0.985
                        End If
                    Else
                        mCorrEta(7) = 1
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Extends the EER curve below the fourth reference point by scaling mEERrif(4) with the mFeer
    ''' row for mIndElemOut. mIndElemOut must be 1 or 2 here, because mFeer has only rows 0 and 1.
    ''' </summary>
    Private Sub CalcEERrif()
        Dim i As Integer

        'i=4 è ridondante, ma per coerenza coi dati caricati come costanti
        For i = 5 To 10
            ' Example: with mIndElemOut = 1 and mEERrif(4) = 3, point 5 is 3 × 0.94 = 2.82 and
            ' point 10 is 3 × 0.14 = 0.42.
            mEERrif(i) = mEERrif(4) * mFeer(mIndElemOut - 1, i)
        Next

    End Sub

    ''' <summary>
    ''' Interpolates the GUE load correction for month Index over ten 0.1-wide bands of mFC, with
    ''' mCdGue(i - 1) and mCdGue(i) at the band ends.
    ''' </summary>
    Private Sub CalcCorrGue(ByVal Index As Integer)
        Dim i As Integer

        For i = 1 To 10
            ' A value on a band edge, such as 0.3, matches two bands, and the later one writes
            ' last. An mFC outside 0 to 1 matches no band, so mCorrGue keeps its old value.
            If mFC(Index) >= 0.1 * (i - 1) And mFC(Index) <= 0.1 * i Then
                mCorrGue(Index) = ZenvozoUtil.Interp(mFC(Index), 0.1 * (i - 1), 0.1 * i, mCdGue(i - 1), mCdGue(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds each month's EER from the reference curve: zero at FC 0, mEERrif(10) at 0.01, and so
    ''' on up to mEERrif(1) at FC 1.
    ''' </summary>
    Private Sub CalcEER()
        Dim i As Integer

        For i = 1 To 12
            ' Select Case ranges are inclusive and the first match wins, so 0.25 uses the 0.2 to
            ' 0.25 band. For example, mFC = 0.3 falls in the 0.25 to 0.5 band, between mEERrif(4)
            ' and mEERrif(3).
            Select Case mFC(i)
                Case 0 To 0.01
                    mEER(i) = ZenvozoUtil.Interp(mFC(i), 0, 0.01, 0, mEERrif(10))
                Case 0.01 To 0.02
                    mEER(i) = ZenvozoUtil.Interp(mFC(i), 0.01, 0.02, mEERrif(10), mEERrif(9))
                Case 0.02 To 0.05
                    mEER(i) = ZenvozoUtil.Interp(mFC(i), 0.02, 0.05, mEERrif(9), mEERrif(8))
                Case 0.05 To 0.1
                    mEER(i) = ZenvozoUtil.Interp(mFC(i), 0.05, 0.1, mEERrif(8), mEERrif(7))
                Case 0.1 To 0.15
                    mEER(i) = ZenvozoUtil.Interp(mFC(i), 0.1, 0.15, mEERrif(7), mEERrif(6))
                Case 0.15 To 0.2
                    mEER(i) = ZenvozoUtil.Interp(mFC(i), 0.15, 0.2, mEERrif(6), mEERrif(5))
                Case 0.2 To 0.25
                    mEER(i) = ZenvozoUtil.Interp(mFC(i), 0.2, 0.25, mEERrif(5), mEERrif(4))
                Case 0.25 To 0.5
                    mEER(i) = ZenvozoUtil.Interp(mFC(i), 0.25, 0.5, mEERrif(4), mEERrif(3))
                Case 0.5 To 0.75
                    mEER(i) = ZenvozoUtil.Interp(mFC(i), 0.5, 0.75, mEERrif(3), mEERrif(2))
                Case 0.75 To 1
                    mEER(i) = ZenvozoUtil.Interp(mFC(i), 0.75, 1, mEERrif(2), mEERrif(1))
                ' Negative loads, and loads above 1, both take the full-load point mEERrif(1).
                Case Else
                    mEER(i) = mEERrif(1)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Looks up the month's efficiency in eta1acqua or eta1aria over up to three axes: load factor
    ''' FC, outgoing temperature Tout and incoming temperature Tin. It fetches the two bracketing FC
    ''' and Tout rows and picks the two bracketing Tin columns. It then interpolates on Tin first,
    ''' then Tout, then FC.
    ''' </summary>
    Private Sub CalcEta1(ByVal Index As Integer)
        Dim rs As OleDb.OleDbDataReader
        Dim str As String = ""
        Dim i As Integer
        Dim fcMin As Double, fcMax As Double, toutMin As Double, toutMax As Double, tinMin As Double, tinMax As Double, etaMin As Double, etaMax As Double, etaMin2 As Double, etaMax2 As Double
        Dim etaMat(,) As Double

        ' Both element indices are needed to choose the table and the indOut filter. Without them
        ' mEta1 keeps its previous value.
        If mIndElemIn = 0 Or mIndElemOut = 0 Then Exit Sub

        ' A month with no load gets an efficiency of 0, and no query is run.
        If mFC(Index) = 0 Then
            mEta1(Index) = 0
            Exit Sub
        End If

        If mIndElemIn = 2 Then
            str = "SELECT * FROM eta1acqua "
        Else
            str = "SELECT * FROM eta1aria "
        End If
        str = str & "WHERE indOut=" & mIndElemOut

        ' Loads up to 0.25 use only the 0.25 row, and loads above 1 use only the 1 row. A negative
        ' mFC also falls in Case Else and is treated as FC 1.
        Select Case mFC(Index)
            Case 0 To 0.25                          'range FC
                str = str & " AND FC=0.25"
                fcMin = 0.25
                fcMax = 0.25
            Case 0.25 To 0.5
                str = str & " AND (FC=0.25 OR FC=0.5)"
                fcMin = 0.25
                fcMax = 0.5
            Case 0.5 To 0.75
                str = str & " AND (FC=0.5 OR FC=0.75)"
                fcMin = 0.5
                fcMax = 0.75
            Case 0.75 To 1
                str = str & " AND (FC=0.75 OR FC=1)"
                fcMin = 0.75
                fcMax = 1
            Case Else
                str = str & " AND FC=1"
                fcMin = 1
                fcMax = 1
        End Select

        ' With mIndElemOut = 2, Tout is bracketed by whole degrees from 4 to 10. Any other output
        ' uses the fixed steps 16, 18, 19, 20 and 22.
        If mIndElemOut = 2 Then         'range Tout
            Select Case mThetaOut(Index)
                Case 0 To 4
                    str = str & " AND Tout=4"
                    toutMin = 4
                    toutMax = 4
                Case 4 To 10
                    ' Example: 6.3 gives toutMin 6 and toutMax 7. Exactly 10 gives Min(11, 10) =
                    ' 10 for both, so only one Tout is fetched and no Tout interpolation is done.
                    toutMin = Int(mThetaOut(Index))
                    toutMax = Math.Min(Int(mThetaOut(Index)) + 1, 10)
                    str = str & " AND (Tout=" & toutMin & " OR Tout=" & toutMax & ")"
                Case Else
                    str = str & " AND Tout=10"
                    toutMin = 10
                    toutMax = 10
            End Select

        Else
            Select Case mThetaOut(Index)
                Case 0 To 16
                    str = str & " AND Tout=16"
                    toutMin = 16
                    toutMax = 16
                Case 16 To 18
                    str = str & " AND (Tout=16 OR Tout=18)"
                    toutMin = 16
                    toutMax = 18
                Case 18 To 19
                    str = str & " AND (Tout=18 OR Tout=19)"
                    toutMin = 18
                    toutMax = 19
                Case 19 To 20
                    str = str & " AND (Tout=19 OR Tout=20)"
                    toutMin = 19
                    toutMax = 20
                Case 20 To 22
                    str = str & " AND (Tout=20 OR Tout=22)"
                    toutMin = 20
                    toutMax = 22
                Case Else
                    str = str & " AND Tout=22"
                    toutMin = 22
                    toutMax = 22
            End Select
        End If

        str = str & " ORDER BY FC,Tout"

        ' Room for up to five rows and two Tin columns. With two FC and two Tout values, ORDER BY
        ' FC,Tout gives rows 0 to 3 as (fcMin,toutMin), (fcMin,toutMax), (fcMax,toutMin),
        ' (fcMax,toutMax), and the interpolation below depends on that order.
        ReDim etaMat(4, 1)

        ' The lookup tables are read through connLeto, not through the project connection passed
        ' to Apri/Salva.
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(str, connLeto)
        rs = cmd.ExecuteReader
        i = 0
        Do While rs.Read
            If mIndElemIn = 2 Then      'acqua di falda
                ' Tin bounds are the same for every row, so setting them inside the loop only
                ' repeats the same assignment. A negative mThetaIn falls in Case Else and uses the
                ' highest Tin column.
                Select Case mThetaIn(Index)                     'range Tin
                    Case 0 To 18
                        etaMat(i, 0) = rs("etaTin18")
                        tinMin = 18
                        tinMax = 18
                    Case 18 To 22
                        etaMat(i, 0) = rs("etaTin18")
                        etaMat(i, 1) = rs("etaTin22")
                        tinMin = 18
                        tinMax = 22
                    Case 22 To 26
                        etaMat(i, 0) = rs("etaTin22")
                        etaMat(i, 1) = rs("etaTin26")
                        tinMin = 22
                        tinMax = 26
                    Case 26 To 30
                        etaMat(i, 0) = rs("etaTin26")
                        etaMat(i, 1) = rs("etaTin30")
                        tinMin = 26
                        tinMax = 30
                    Case 30 To 32
                        etaMat(i, 0) = rs("etaTin30")
                        etaMat(i, 1) = rs("etaTin32")
                        tinMin = 30
                        tinMax = 32
                    Case Else
                        etaMat(i, 0) = rs("etaTin32")
                        tinMin = 32
                        tinMax = 32
                End Select
            Else                        'aria
                Select Case mThetaIn(Index)                     'range Tin
                    Case 0 To 15
                        etaMat(i, 0) = rs("etaTin15")
                        tinMin = 15
                        tinMax = 15
                    Case 15 To 20
                        etaMat(i, 0) = rs("etaTin15")
                        etaMat(i, 1) = rs("etaTin20")
                        tinMin = 15
                        tinMax = 20
                    Case 20 To 25
                        etaMat(i, 0) = rs("etaTin20")
                        etaMat(i, 1) = rs("etaTin25")
                        tinMin = 20
                        tinMax = 25
                    Case 25 To 30
                        etaMat(i, 0) = rs("etaTin25")
                        etaMat(i, 1) = rs("etaTin30")
                        tinMin = 25
                        tinMax = 30
                    Case 30 To 35
                        etaMat(i, 0) = rs("etaTin30")
                        etaMat(i, 1) = rs("etaTin35")
                        tinMin = 30
                        tinMax = 35
                    Case 35 To 40
                        etaMat(i, 0) = rs("etaTin35")
                        etaMat(i, 1) = rs("etaTin40")
                        tinMin = 35
                        tinMax = 40
                    Case 40 To 45
                        etaMat(i, 0) = rs("etaTin40")
                        etaMat(i, 1) = rs("etaTin45")
                        tinMin = 40
                        tinMax = 45
                    Case Else
                        etaMat(i, 0) = rs("etaTin45")
                        tinMin = 45
                        tinMax = 45
                End Select
            End If
            i += 1
        Loop
        rs.Close()

        'interpolazione
        If fcMin = fcMax Then
            ' When only one of FC and Tout has two values, the rows that vary are 0 and 1. That is
            ' why these branches read etaMat(0, x) and etaMat(1, x).
            If toutMin = toutMax Then
                If tinMin = tinMax Then                                                     'no interpolation
                    mEta1(Index) = etaMat(0, 0)
                Else                                                                        'no inter Tout, si inter Tin
                    mEta1(Index) = ZenvozoUtil.Interp(mThetaIn(Index), tinMin, tinMax, etaMat(0, 0), etaMat(0, 1))
                End If
            Else
                If tinMin = tinMax Then                                                     'si interp Tout, no inter Tin
                    mEta1(Index) = ZenvozoUtil.Interp(mThetaOut(Index), toutMin, toutMax, etaMat(0, 0), etaMat(1, 0))
                Else                                                                        'si interp Tout, si inter Tin
                    etaMin = ZenvozoUtil.Interp(mThetaIn(Index), tinMin, tinMax, etaMat(0, 0), etaMat(0, 1))
                    etaMax = ZenvozoUtil.Interp(mThetaIn(Index), tinMin, tinMax, etaMat(1, 0), etaMat(1, 1))
                    mEta1(Index) = ZenvozoUtil.Interp(mThetaOut(Index), toutMin, toutMax, etaMin, etaMax)
                End If
            End If
        Else
            If toutMin = toutMax Then
                If tinMin = tinMax Then                                                     'si inter FC, no inter Tout, no interp Tin
                    mEta1(Index) = ZenvozoUtil.Interp(mFC(Index), fcMin, fcMax, etaMat(0, 0), etaMat(1, 0))
                Else                                                                        'si inter FC, no inter Tout, si interp Tin
                    etaMin = ZenvozoUtil.Interp(mThetaIn(Index), tinMin, tinMax, etaMat(0, 0), etaMat(0, 1))
                    etaMax = ZenvozoUtil.Interp(mThetaIn(Index), tinMin, tinMax, etaMat(1, 0), etaMat(1, 1))
                    mEta1(Index) = ZenvozoUtil.Interp(mFC(Index), fcMin, fcMax, etaMin, etaMax)
                End If
            Else
                If tinMin = tinMax Then                                                     'si inter FC, si inter Tout, no interp Tin
                    etaMin = ZenvozoUtil.Interp(mThetaOut(Index), toutMin, toutMax, etaMat(0, 0), etaMat(1, 0))
                    etaMax = ZenvozoUtil.Interp(mThetaOut(Index), toutMin, toutMax, etaMat(2, 0), etaMat(3, 0))
                    mEta1(Index) = ZenvozoUtil.Interp(mFC(Index), fcMin, fcMax, etaMin, etaMax)
                Else
                    'eta1
                    etaMin = ZenvozoUtil.Interp(mThetaIn(Index), tinMin, tinMax, etaMat(0, 0), etaMat(0, 1))
                    ' Tin is collapsed first for all four rows. The Tout step then pairs rows 0–1
                    ' and 2–3, and the FC step interpolates between those two results.
                    etaMax = ZenvozoUtil.Interp(mThetaIn(Index), tinMin, tinMax, etaMat(1, 0), etaMat(1, 1))
                    etaMin2 = ZenvozoUtil.Interp(mThetaIn(Index), tinMin, tinMax, etaMat(2, 0), etaMat(2, 1))
                    etaMax2 = ZenvozoUtil.Interp(mThetaIn(Index), tinMin, tinMax, etaMat(3, 0), etaMat(3, 1))

                    etaMin = ZenvozoUtil.Interp(mThetaOut(Index), toutMin, toutMax, etaMin, etaMax)
                    etaMax = ZenvozoUtil.Interp(mThetaOut(Index), toutMin, toutMax, etaMin2, etaMax2)
                    mEta1(Index) = ZenvozoUtil.Interp(mFC(Index), fcMin, fcMax, etaMin, etaMax)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Per month, picks a COP, splits the load into what the generator covers and what is left
    ''' over, and takes self-produced electricity out of the remainder. It then sums the twelve
    ''' months into totals, a mean COP and an efficiency, and finishes with CalcQp and CalcQHW.
    ''' </summary>
    Public Overrides Sub CalcQin()
        Dim i As Integer

        'generatore
        If mBthetaDef = 1 Then Call SelThetaMese()
        ' All twelve EER values are computed before the month loop, because CalcEta1 and the COP
        ' product read the current mFC, mThetaIn and mThetaOut.
        Call CalcEER()

        For i = 1 To 12
            ' mTipoGen 2 takes the GUE path with a load correction. Every other type uses EER ×
            ' Eta1. Both paths multiply corrections 2 to 7.
            If mTipoGen = 2 Then        'COP caldaia
                CalcCorrGue(i)
                mCOP(i) = mGUE * mCorrGue(i) * mCorrEta(2) * mCorrEta(3) * mCorrEta(4) * mCorrEta(5) * mCorrEta(6) * mCorrEta(7)
            Else
                Call CalcEta1(i)
                mCOP(i) = mEER(i) * mEta1(i) * mCorrEta(2) * mCorrEta(3) * mCorrEta(4) * mCorrEta(5) * mCorrEta(6) * mCorrEta(7)
            End If

            ' A COP of 0 zeroes input and remainder, even when mQout is not 0.
            If mCOP(i) = 0 Then         'QHout=0
                mQin(i) = 0
                mQres(i) = 0
            ElseIf mFC(i) < 1 Then      'Qf<Qhp
                ' Below full load (mFC < 1) the generator covers all of mQout.
                mQin(i) = mQout(i) / mCOP(i)
                mQres(i) = 0
            Else                        'Qf>Qhp
                ' At full load it covers mPhiPn × 24 × days. Example: mPhiPn 10 and 30 days give
                ' 7200, so a mQout of 8000 leaves mQres 800.
                mQin(i) = mPhiPn * 24 * mGiorniAtt(i) / mCOP(i)
                mQres(i) = mQout(i) - mPhiPn * 24 * mGiorniAtt(i)
            End If

            'energia elettrica autoprodotta
            If mQres(i) > 0 Then
                ' The remainder is first met by mWint × 24 × days of self-produced electricity.
                ' Example: mWint 1 over 30 days gives 720, so a remainder of 800 becomes mQelettr
                ' 720 and mQres 80.
                If mQres(i) > mWint * 24 * mGiorniAtt(i) Then
                    mQelettr(i) = mWint * 24 * mGiorniAtt(i)
                    mQres(i) -= mWint * 24 * mGiorniAtt(i)
                Else
                    mQelettr(i) = mQres(i)
                    mQres(i) = 0
                End If
            Else
                mQelettr(i) = 0
            End If

            'energia ausiliari
            Call CalcQaux()
        Next

        'eta
        mQoutTot = 0
        mQinTot = 0
        mQHinTot = 0
        mQresTot = 0
        mQelettrTot = 0
        mQauxTot = 0
        mQlTot = 0
        ' mQl is the input minus the heat actually delivered by the generator, and it is 0 for
        ' months with no input.
        For i = 1 To 12
            If mQin(i) = 0 Then
                mQl(i) = 0
            Else
                mQl(i) = mQin(i) - (mQout(i) - mQres(i))
            End If
            mQoutTot += mQout(i)
            mQinTot += mQin(i)
            mQHinTot += mQHin(i)
            mQresTot += mQres(i)
            mQelettrTot += mQelettr(i)
            mQauxTot += mQaux(i)
            mQlTot += mQl(i)
        Next

        'cop medio
        If mQinTot = 0 Then
            mEta = 0
            mCOPm = 0
        Else
            ' Mean COP counts only the heat from the generator itself, leaving out both the
            ' remainder and the self-produced electricity.
            mCOPm = (mQoutTot - mQresTot - mQelettrTot) / mQinTot
            ' Electricity and auxiliaries are weighted by the sum of the two grid factors fPr(0)
            ' and fPnr(0) in the denominator.
            mEta = (mQoutTot - mQresTot) / (mQinTot + (fPr(0) + fPnr(0)) * mQelettrTot + (fPr(0) + fPnr(0)) * mQauxTot)
        End If

        'qp
        Call CalcQp()

        'conto termico
        Call CalcQHW()
    End Sub

    ''' <summary>
    ''' Splits each month's primary energy into non-renewable and renewable parts, using the
    ''' generator factors mFpNren/mFpRen on the input and the grid factors on auxiliary plus
    ''' self-produced electricity.
    ''' </summary>
    Protected Overrides Sub CalcQp()
        Dim i As Integer
        Dim fpRen As Double

        mQpNrenTot = 0
        mQpRenTot = 0

        For i = 1 To 12
            ' For mTipoGen 1, SelTipoGen sets mFpNren equal to fPnr(0), so the input and the
            ' electricity are then weighted alike.
            mQpNren(i) = mQin(i) * mFpNren + (mQaux(i) + mQelettr(i)) * fPnr(0)

            'energia elettrica autoprodotto non considerato
            fpRen = 0

            'per ora non considero l'export
            mQpRen(i) = (mQout(i) - mQres(i) - mQelettr(i)) * fpRen + mQin(i) * mFpRen + (mQaux(i) + mQelettr(i)) * fPr(0)
            ' With fpRen at 0 the first term drops out. The clamp keeps a month from adding a
            ' negative renewable share to the total.
            If mQpRen(i) < 0 Then mQpRen(i) = 0

            mQpNrenTot += mQpNren(i)
            mQpRenTot += mQpRen(i)
        Next
    End Sub


    ''' <summary>
    ''' The base class is built with 3, the same bServizio value used by every query in Salva and
    ''' Apri.
    ''' </summary>
    Public Sub New()
        MyBase.New(3)
        Dim i As Integer

        mCatGen = EnumCatGen.PompaCalore
        For i = 1 To 12
            mEta1(i) = 1
        Next i
        For i = 1 To 7
            mCorrEta(i) = 1
            ' -1 marks each correction value as unset until SelValCorrDef or a loaded row fills
            ' it.
            mValEta(i) = -1
        Next i
        ' Correction 2 starts active, matching the rule CalcCorrEta enforces.
        mBcorrEta(2) = 1
    End Sub

    ''' <summary>
    ''' Copies through the public properties, so the setters recompute derived state in the clone.
    ''' Assignment order matters: the element indices come before temperatures, EER points and
    ''' corrections, so each later setter sees the right configuration.
    ''' </summary>
    Public Function Clone() As ClsPompaC
        Dim i As Integer
        Dim cg As ClsPompaC = New ClsPompaC

        With cg
            .descr = descr
            .Bservizio = mBservizio
            .IndCombust = mIndCombust
            .PhiPn = mPhiPn
            .anno = mAnno
            .catasto = catasto

            .TipoCalc = mTipoCalc
            .TipoGen = mTipoGen
            .TipoGen = mTipoGen
            .Bmod = mBmod
            ' These setters run SelValCorrDef in the clone. It fills defaults for the -1 values
            ' from New and, for outputs other than 1, rewrites mThetaIn; the copies below then
            ' overwrite both.
            .IndElemIn = mIndElemIn
            .IndElemOut = mIndElemOut
            .Wint = mWint
            .Waux = mWaux

            For i = 1 To 12
                ' Only differing values are assigned, so unchanged months do not run the
                ' ThetaWf/ThetaIn/ThetaOut setters.
                If .ThetaWf(i) <> mThetaWf(i) Then .ThetaWf(i) = mThetaWf(i)
                If .ThetaIn(i) <> mThetaIn(i) Then .ThetaIn(i) = mThetaIn(i)
                If .ThetaOut(i) <> mThetaOut(i) Then .ThetaOut(i) = mThetaOut(i)
            Next i

            .BcdUte = mbCdUte
            ' Custom GUE curve points 1 to 10 are copied only when the user flag is 1.
            If mbCdUte = 1 Then
                For i = 1 To 10
                    .CdGue(i) = mCdGue(i)
                Next i
            End If

            ' Assigning point 4 rebuilds points 5 to 10 in the clone, because IndElemOut was set
            ' earlier.
            For i = 1 To 4
                .EERrif(i) = mEERrif(i)
            Next i

            ' Setting each flag and then each value recomputes every correction with the copied
            ' inputs.
            For i = 1 To 7
                .BcorrEta(i) = mBcorrEta(i)
                .ValEta(i) = mValEta(i)
            Next i

            .BsettIns = mBsettIns
            ' Bvalv is assigned last, so that a value of 1 switches corrections 5 to 7 off after
            ' they have been copied.
            .Bvalv = mBvalv
        End With

        Return cg
    End Function

    Public Property IndElemOut() As Byte
        Get
            IndElemOut = mIndElemOut
        End Get
        Set(ByVal Value As Byte)
            Dim i As Integer

            mIndElemOut = Value
            ' Setting 0 only stores the value. Any other value refreshes defaults, the EER tail,
            ' the forced correction 3, corrections 2 to 7 and, with default temperatures, the
            ' monthly temperatures.
            If mIndElemOut <> 0 Then
                Call SelValCorrDef()
                Call CalcEERrif()
                If mIndElemOut = 2 Then
                    mBcorrEta(3) = 1
                End If
                For i = 2 To 7
                    Call CalcCorrEta(i)
                Next
                If mBthetaDef = 1 Then Call SelThetaMese()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fills defaults only where a correction value is still -1. Nothing happens while either
    ''' element index is 0.
    ''' </summary>
    Private Sub SelValCorrDef()          'solo valori correz default
        If mIndElemIn * mIndElemOut <> 0 Then
            ' Output 1 has defaults for corrections 3 to 5. Every other output also sets 2 and
            ' rewrites mThetaIn.
            If mIndElemOut = 1 Then     'aria-aria
                If mValEta(3) = -1 Then mValEta(3) = 0.75
                If mValEta(4) = -1 Then mValEta(4) = 100
                If mValEta(5) = -1 Then mValEta(5) = 100
            Else
                Dim i As Integer
                ' mThetaIn is overwritten every time, not just when unset: each month takes the
                ' mean of the previous month's Te and the Tme value from Prog.Clima, and January
                ' uses month 12.
                With Prog.Clima                  'aria-acqua
                    For i = 2 To 12
                        mThetaIn(i) = (.Mesi(i - 1).Te + .Tme) / 2
                    Next
                    mThetaIn(1) = (.Mesi(12).Te + .Tme) / 2
                End With
                ' Correction 5's default depends on the source: 100 for source 1 and 5 for any
                ' other.
                If mValEta(2) = -1 Then mValEta(2) = 5
                If mValEta(3) = -1 Then mValEta(3) = 0.04403
                If mValEta(4) = -1 Then mValEta(4) = 0
                If mValEta(5) = -1 Then
                    If mIndElemIn = 1 Then      'acqua-acqua//acqua-aria
                        mValEta(5) = 100
                    Else
                        mValEta(5) = 5
                    End If
                End If
            End If
            ' Correction 6 gets a default only for source 2, the only source with a value-based
            ' table in CalcCorrEta.
            If mIndElemIn = 2 Then
                If mValEta(6) = -1 Then mValEta(6) = 0.04403
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike IndElemOut, any value, 0 included, reruns defaults, corrections 2 to 7 and, when
    ''' default temperatures apply, the monthly temperatures.
    ''' </summary>
    Public Property IndElemIn() As Byte
        Get
            IndElemIn = mIndElemIn
        End Get
        Set(ByVal Value As Byte)
            Dim i As Integer

            mIndElemIn = Value
            Call SelValCorrDef()
            For i = 2 To 7
                Call CalcCorrEta(i)
            Next
            If mBthetaDef = 1 Then Call SelThetaMese()
        End Set
    End Property

    Public Overrides Property TipoGen() As Byte
        Get
            TipoGen = mTipoGen
        End Get
        Set(ByVal Value As Byte)
            ' The type is stored before SelTipoGen reads it to set the reference efficiency and
            ' factors.
            mTipoGen = Value
            Call SelTipoGen()
        End Set
    End Property

    ''' <summary>
    ''' Type 1 gets mIndCombust 0 and primary energy factors equal to the grid ones fPnr(0)/fPr(0).
    ''' Types 1 to 3 each set etaRif, and any other type leaves it unchanged.
    ''' </summary>
    Private Sub SelTipoGen()
        If mTipoGen = 1 Then
            mIndCombust = 0     'aria
            mFpNren = fPnr(0)
            mFpRen = fPr(0)
        End If
        Select Case mTipoGen
            Case 1 : etaRif = 2.5   '2009: bassa entalpia è 3.2 (caldo+freddo)
            Case 2 : etaRif = 0.6
            Case 3 : etaRif = 1
        End Select
    End Sub
    Public Overrides Property ThetaWf(ByVal Index As Integer) As Double
        Get
            ThetaWf = mThetaWf(Index)
        End Get
        Set(ByVal value As Double)
            mThetaWf(Index) = value
            ' With output 2 and default temperatures, each mThetaOut month follows the value just
            ' set.
            If mIndElemOut = 2 And mBthetaDef = 1 Then mThetaOut(Index) = mThetaWf(Index)
        End Set
    End Property

End Class
