' Models one transport unit whose type code, fixed in the constructor, picks between two data
' sets: codes S and M use the scaleMob fields and formulas, every other code uses the ascensori
' ones. It computes a daily energy figure Ed, the monthly need Qel and its split into QpRen and
' QpNren. Each public setter stores its input and then calls private Calc routines that end by
' calling the next one, for example CalcParam, then CalcEspc, CalcEcm, CalcEd, CalcolaQ and
' CalcQp. This way any input change reaches the monthly totals. Salva writes the inputs to the
' table that matches the type, Apri reads them back into the backing fields and recomputes, and
' Clone copies an object through its setters.
Imports torvemex.base.ZenvozoUtil

Public Class ClsTrasporto


#Region "Proprietà serializzate e non"
    'Proprietà generali
    Public descr As String
    ''' <summary>
    ''' Set only in the constructor. Almost every branch reads it, so a unit's type cannot change
    ''' after creation.
    ''' </summary>
    Private mTipo As String 'H,G,A,S
    Private mIndFreq As Byte 'max,medio,min,min opz
    Private mP As Double 'Potenza
    Private mH As Double 'Altezza piano
    Private mNrFerm As Byte 'Nr. piani casa
    Private mAnno As Integer 'Anno installazione
    Private mEcm As Double 'Energia richiesta meccanica
    Private mEspc As Double 'Energia spec trasporto
    Private mEapp As Double 'Energia pulsante spegn.
    Private mEill As Double 'Energia illuminazione
    Private mEaltri As Double 'Energia altri dispositivi
    Private mCd As Integer 'Porta definita
    ''' <summary>
    ''' Running total of the month days. The Dmese setter keeps it up to date by subtracting the old
    ''' month value and adding the new one, and the Dtot setter spreads it back over the months.
    ''' </summary>
    Private mDtot As Integer = 365 'Giorni utilizzo totale
    ''' <summary>
    ''' Declared with upper bound 12, so there are 13 slots. Only indices 1 to 12, one per month,
    ''' are used. Slot 0 stays unused, just as it does in the other monthly arrays.
    ''' </summary>
    Private mDmese(12) As Integer
    ''' <summary>
    ''' Set by CalcHm as a fraction of mH that depends on mNrFerm and, for four stops, on mIndFreq.
    ''' CalcEcm multiplies it into mEcm.
    ''' </summary>
    Private mHm As Double 'Prod. h per nrferm-1
    Private mZperc As Double 'Percentuale dissipazione
    Private mGamma As Double 'Perc. carico motore
    Private mK As Double 'Valore visibile perdita
    Private mCrs, mCrd As Double
    Private mChi As Double 'Fatt. modo uso
    Private mTipoImp As Byte 'C.C. motore
    Private mTipoArg As Byte 'Tipo manovra
    Private mBmassaBil As Byte 'Con/senza contrappeso
    Private mIndQuadro As Byte 'Config.alim.quadro elettr.
    Private mBinverter As Byte '0=No,1=presente
    Private mTipoIll As Byte 'Tipo accens. illuminaz. (1=Neon,2=CFL,3.LED)
    Private mBspegn As Byte 'S/N spegnimento pulsante
    Private mNrImp As Byte = 1 'Nr. impianti
    Private mBmanovraColl As Byte 'S/N manovra collettiva (solo 1 ascensore in servizio contemp.ato)

    ''' <summary>
    ''' Three parallel lists with one entry per zone of Prog.edif.zoneH. The constructor fills them
    ''' with zeros, and Clone copies them into new lists.
    ''' </summary>
    Public bZona As New List(Of Byte)
    Public pPiano As New List(Of Double) 'Numero di piani relativo ad ogni zona
    Public pMill As New List(Of Double)

    ''' <summary>
    ''' Saved by Salva and read back by Apri inside a Try, so a missing or unreadable column keeps
    ''' this default.
    ''' </summary>
    Public Mill As Double = 1000 'Millesimo alloggi relativo
    'Proprietà per le sole scale mobili
    Private mtAttesa, mtAuto, mtBv, mtAv As Double
    Private mEattesa, mEauto, mEbv, mEcsc, mEccc As Double
    Private mL As Double 'Lunghezza scala
    Private mAlpha As Double 'Sex
    Private mWcsc As Double 'Aree civette
    Private mBinclin As Integer 'Se scala inclinata,con inclin opz.
    ''' <summary>
    ''' CalcolaQ sets each month of mQelRif and mQelClass equal to mQel.
    ''' </summary>
    Private mQel(12), mQelRif(12), mQelClass(12) As Double 'Array valori fabbisogno mensili
    Private mEd As Double 'Energia primaria specifica giornaliera

    ''' <summary>
    ''' Kept as a running sum: a single-month recalculation in CalcolaQ subtracts the old month
    ''' value before adding the new one.
    ''' </summary>
    Private mQelTot As Double 'Valore totale fabb.ann.
    Private mQpRen(12), mQpNren(12) As Double
    Private mQpRenTot, mQpNrenTot As Double

#End Region
#Region "Interrogazione Base Dati"
    ''' <summary>
    ''' Persists the inputs under the given ID. Types S and M go to scaleMob and all others to
    ''' ascensori. The row is deleted and reinserted with ID, tipo and descr, and every other column
    ''' is then filled by a series of UPDATE statements on the same ID. Derived values such as Ed or
    ''' Qel are not written, because Apri recomputes them.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal ID As Integer)

        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("", cnn)
        ' Deleting first keeps one row per ID, since the INSERT below always adds a new one.
        If mTipo = "S" Or Tipo = "M" Then
            cmd.CommandText = "DELETE FROM scaleMob WHERE ID=" & ID
        Else
            cmd.CommandText = "DELETE FROM ascensori WHERE ID=" & ID
        End If
        Try

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Any failure of the DELETE is taken to mean the tables are absent, so CreaTabella
            ' builds them before the INSERT runs.
            CreaTabella(cnn)
        End Try
        If mTipo = "S" Or mTipo = "M" Then
            cmd.CommandText = "INSERT INTO scaleMob (ID,tipo,descr) VALUES (" & ID & ",'" & mTipo & "','" & Apo2(descr) & "')"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE scaleMob SET anno=" & mAnno & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
            ' Doubles go through VirgPunto before being placed in the SQL text, while Byte and
            ' Integer fields are concatenated directly.
            cmd.CommandText = "UPDATE scaleMob SET mill=" & VirgPunto(Mill.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE scaleMob Set indFreq=" & mIndFreq & ", cd=" & mCd & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE scaleMob Set tattesa=" & VirgPunto(mtAttesa.ToString) & ", tauto=" & VirgPunto(mtAuto.ToString) & ", tbv=" & VirgPunto(mtBv.ToString) & ", tav=" & VirgPunto(mtAv.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE scaleMob Set bInclin=" & mBinclin & ", H=" & VirgPunto(mH.ToString) & ", alpha=" & VirgPunto(mAlpha.ToString) & ", L=" & VirgPunto(mL.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE scaleMob Set Ealtri=" & VirgPunto(mEaltri.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
            For i As Integer = 1 To 12
                ' The column name is D followed by the first three characters of Mese(i). These
                ' must match the month columns that CreaTabella creates, or the UPDATE fails.
                cmd.CommandText = "UPDATE scaleMob Set D" & Mese(i).Substring(0, 3) & "=" & mDmese(i) & " WHERE ID=" & ID
                cmd.ExecuteNonQuery()
            Next
        Else  'Ascensori
            cmd.CommandText = "INSERT INTO ascensori (ID,tipo,descr) VALUES (" & ID & ",'" & mTipo & "','" & Apo2(descr) & "')"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ascensori SET anno=" & mAnno & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ascensori SET mill=" & VirgPunto(Mill.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ascensori SET indFreq=" & mIndFreq & ", cd=" & mCd & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ascensori SET nrFerm=" & mNrFerm & ",h=" & VirgPunto(mH.ToString) & ",P=" & VirgPunto(mP.ToString) & ",tipoImp=" & mTipoImp & ",tipoArg=" & mTipoArg & ",bMassaBil=" & mBmassaBil & ",k=" & VirgPunto(mK.ToString) & ",Espc=" & VirgPunto(mEspc.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ascensori SET indQuadro=" & mIndQuadro & ",bInverter=" & mBinverter & ",tipoIll=" & mTipoIll & ",bSpegn=" & mBspegn & "  WHERE ID=" & ID
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ascensori SET nrImp=" & mNrImp & ", bManovraColl=" & mBmanovraColl.ToString & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
            cmd.CommandText = "UPDATE ascensori SET Eapp=" & VirgPunto(mEapp.ToString) & ", Eill=" & VirgPunto(mEill.ToString) & ", Ealtri=" & VirgPunto(mEaltri.ToString) & " WHERE ID=" & ID
            cmd.ExecuteNonQuery()
            For i As Integer = 1 To 12
                cmd.CommandText = "UPDATE ascensori SET D" & Mese(i).Substring(0, 3) & "=" & mDmese(i) & " WHERE ID=" & ID
                cmd.ExecuteNonQuery()
            Next
        End If

    End Sub
    ''' <summary>
    ''' Fields are read straight into the backing variables, bypassing the setters, but for P and
    ''' BmassaBil, whose setters derive mGamma and the motor's mChi, mZperc, mCrs, mCrd (the stored
    ''' K and Espc read after them win). mHm comes from CalcHm at the end.
    ''' </summary>
    Public Sub Apri(ByRef DR As OleDb.OleDbDataReader)
        descr = DR("descr").ToString
        ' anno and mill are read inside Try blocks, so a missing column or a value that cannot be
        ' converted keeps the current field value. The other columns have no such guard, and any
        ' missing one raises an exception.
        Try
            mAnno = DR("anno")
        Catch ex As Exception
        End Try
        Try
            Mill = DR("mill")
        Catch ex As Exception
        End Try

        mIndFreq = DR("indFreq")
        mCd = DR("cd")
        ' The branch depends on mTipo, so the object must already have been constructed with the
        ' type of the table the reader came from.
        If mTipo = "S" Or mTipo = "M" Then
            mtAttesa = DR("tattesa")
            mtAuto = DR("tauto")
            mtBv = DR("tbv")
            mtAv = DR("tav")
            mBinclin = DR("bInclin")
            mH = DR("H")
            mAlpha = DR("alpha")
            mL = DR("L")
            mEaltri = DR("Ealtri")
            For i As Integer = 1 To 12
                Try
                    ' Each month is converted with CByte inside its own Try, so a bad month keeps
                    ' the value from the constructor, the number of days of that month.
                    mDmese(i) = CByte(DR("D" & Mese(i).Substring(0, 3)))
                Catch
                End Try
            Next
            ' CalcWcsc must run before CalcEccc, because both end in CalcEd and the escalator part
            ' of Ed uses mWcsc. Running both leaves Ed and Qel consistent with the loaded fields.
            CalcWcsc()
            CalcEccc()
        Else
            mNrFerm = DR("nrFerm")
            mH = DR("h")
            P = DR("P")
            mTipoImp = DR("tipoImp")
            mTipoArg = DR("tipoArg")
            BmassaBil = DR("bMassaBil")
            mK = DR("k")
            mEspc = DR("Espc")
            mIndQuadro = DR("indQuadro")
            mBinverter = DR("bInverter")
            mTipoIll = DR("tipoIll")
            mBspegn = DR("bSpegn")
            mNrImp = DR("nrImp")
            mBmanovraColl = DR("bManovraColl")
            ' Eapp and Eill share one Try. If Eapp is unreadable, Eill is not read either, and
            ' both keep their previous values.
            Try
                mEapp = DR("Eapp")
                mEill = DR("Eill")
            Catch

            End Try

            mEaltri = DR("Ealtri")
            For i As Integer = 1 To 12
                Try
                    mDmese(i) = CByte(DR("D" & Mese(i).Substring(0, 3)))
                Catch
                End Try
            Next
            ' Run last so that mHm, and through CalcEcm and CalcEd also Ed and Qel, reflect all
            ' the fields read above.
            CalcHm()
        End If
    End Sub

    ''' <summary>
    ''' Selects the row by ID from the table that matches mTipo and hands the positioned reader to
    ''' the other Apri. If there is no row, the object is left unchanged.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal ID As Integer)

        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("", cnn)
        If mTipo = "S" Or mTipo = "M" Then
            cmd.CommandText = "Select * FROM scaleMob WHERE ID=" & ID
        Else
            cmd.CommandText = "Select * FROM ascensori WHERE ID=" & ID
        End If
        Dim DR As OleDb.OleDbDataReader = cmd.ExecuteReader
        If DR.HasRows = True Then
            DR.Read()
            Apri(DR)
            DR.Close()
        End If
    End Sub


    ''' <summary>
    ''' Creates the scaleMob, ascensori and pzonetrasp tables. The month columns default to the day
    ''' counts of each month, and nrImp defaults to 1, matching the field initial values.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
        Dim stmt As String

        stmt = "CREATE TABLE scaleMob (
            ID INTEGER DEFAULT 0,
            tipo TEXT,
            descr TEXT,
            anno INTEGER DEFAULT 0,
            mill DOUBLE DEFAULT 0,
            indFreq BYTE DEFAULT 0,
            cd INTEGER DEFAULT 0,
            tattesa DOUBLE DEFAULT 0,
            tauto DOUBLE DEFAULT 0,
            tbv DOUBLE DEFAULT 0,
            tav DOUBLE DEFAULT 0,
            bInclin BYTE DEFAULT 0,
            H DOUBLE DEFAULT 0,
            alpha DOUBLE DEFAULT 0,
            L DOUBLE DEFAULT 0,
            Ealtri DOUBLE DEFAULT 0,
            Dgen BYTE DEFAULT 31,
            Dfeb BYTE DEFAULT 28,
            Dmar BYTE DEFAULT 31,
            Dapr BYTE DEFAULT 30,
            Dmag BYTE DEFAULT 31,
            Dgiu BYTE DEFAULT 30,
            Dlug BYTE DEFAULT 31,
            Dago BYTE DEFAULT 31,
            Dset BYTE DEFAULT 30,
            Dott BYTE DEFAULT 31,
            Dnov BYTE DEFAULT 30,
            Ddic BYTE DEFAULT 31)"


        Dim cmd1 As New OleDb.OleDbCommand(stmt, cnn)
        ' A failure here, for example when the table already exists, is ignored so that creation
        ' of the remaining tables still runs.
        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        stmt = "CREATE TABLE ascensori (
            ID INTEGER DEFAULT 0,
            Tipo TEXT,
            descr TEXT,
            Anno INTEGER DEFAULT 0,
            mill DOUBLE DEFAULT 0,
            IndFreq BYTE DEFAULT 0,
            Cd INTEGER DEFAULT 0,
            NrFerm BYTE DEFAULT 0,
            H DOUBLE DEFAULT 0,
            P DOUBLE DEFAULT 0,
            TipoImp BYTE DEFAULT 0,
            TipoArg BYTE DEFAULT 0,
            BmassaBil BYTE DEFAULT 0,
            k DOUBLE DEFAULT 0,
            Espc DOUBLE DEFAULT 0,
            indQuadro BYTE DEFAULT 0,
            Binverter BYTE DEFAULT 0,
            tipoIll BYTE DEFAULT 0,
            Bspegn BYTE DEFAULT 0,
            nrImp BYTE DEFAULT 1,
            BmanovraColl BYTE DEFAULT 0,
            Eapp DOUBLE DEFAULT 0,
            Eill DOUBLE DEFAULT 0,
            Ealtri DOUBLE DEFAULT 0,
            Dgen BYTE DEFAULT 31,
            Dfeb BYTE DEFAULT 28,
            Dmar BYTE DEFAULT 31,
            Dapr BYTE DEFAULT 30,
            Dmag BYTE DEFAULT 31,
            Dgiu BYTE DEFAULT 30,
            Dlug BYTE DEFAULT 31,
            Dago BYTE DEFAULT 31,
            Dset BYTE DEFAULT 30,
            Dott BYTE DEFAULT 31,
            Dnov BYTE DEFAULT 30,
            Ddic BYTE DEFAULT 31)"

        cmd1.CommandText = stmt
        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        stmt =
            "CREATE TABLE pzonetrasp (
        indTrasp INTEGER DEFAULT 0,
        indZonaH INTEGER DEFAULT 0)"

        cmd1.CommandText = stmt
        Try
            ' Unlike the two statements above, a failure creating pzonetrasp is shown to the user
            ' in a message box.
            cmd1.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Returns a new object of the same type, with its inputs copied through the public setters, so
    ''' each assignment triggers the same recalculation chain as user input. The order of
    ''' assignments matters: later ones overwrite values that earlier setters derived.
    ''' </summary>
    Public Function Clone() As ClsTrasporto
        Dim Dest As ClsTrasporto
        Dest = New ClsTrasporto(mTipo)
        With Dest
            .descr = descr
            ' Goes through the Anno setter, so the copied year is normalised and clamped again.
            .Anno = mAnno
            ' IndFreq comes before Cd because its setter overwrites mCd from a table. The explicit
            ' Cd that follows restores the copied value.
            .IndFreq = mIndFreq
            .Cd = mCd
            ' H comes before Alpha and L: the Alpha setter recomputes mL from mH, and the L
            ' assignment that follows restores the copied length.
            .H = mH
            .Mill = Mill
            If mTipo = "S" Or mTipo = "M" Then
                .Binclin = mBinclin
                .Alpha = mAlpha
                .L = mL
                .Tattesa = mtAttesa
                .Tauto = mtAuto
                .Tbv = mtBv
                .Tav = mtAv
            Else

                .NrFerm = mNrFerm
                .P = mP
                .TipoImp = mTipoImp
                .TipoArg = mTipoArg
                .BmassaBil = mBmassaBil
                ' K and Espc come after TipoImp, TipoArg and BmassaBil, whose CalcParam overwrites
                ' mK and mEspc. Espc comes last, because the K setter also recomputes mEspc.
                .K = mK
                .Espc = mEspc
                .IndQuadro = mIndQuadro
                .Binverter = mBinverter
                .TipoIll = mTipoIll
                .Bspegn = mBspegn
                .NrImp = mNrImp
                .BmanovraColl = mBmanovraColl
                ' Eapp and Eill come after IndQuadro, Binverter, TipoIll and Bspegn, whose setters
                ' recompute them from tables. This way the copied values win.
                .Eapp = mEapp
                .Eill = mEill

            End If
            .Ealtri = mEaltri
            For i As Integer = 1 To 12
                ' Goes through the Dmese setter, which also keeps the clone's mDtot in step and
                ' recomputes that month's Q.
                .Dmese(i) = mDmese(i)
            Next
            ' New lists are made so the clone and the source do not share zone data.
            .bZona = New List(Of Byte)(bZona)
            .pPiano = New List(Of Double)(pPiano)
            .pMill = New List(Of Double)(pMill)
        End With
        Return Dest
    End Function

#End Region
#Region "Property"

    ReadOnly Property Wcsc() As Double
        Get
            Return mWcsc
        End Get
    End Property

#End Region
#Region "Proprietà pubbliche per il calcolo"

    Public ReadOnly Property Tipo As String
        Get
            Return mTipo
        End Get
    End Property

    ''' <summary>
    ''' Default indexed property, so obj(i) returns the monthly need for month i, from 1 to 12.
    ''' </summary>
    Default ReadOnly Property Qel(ByVal Index As Integer) As Double
        Get
            Return mQel(Index)
        End Get

    End Property

    ReadOnly Property QelTot() As Double
        Get
            Return mQelTot
        End Get
    End Property
    ReadOnly Property QelRif(ByVal Index As Integer) As Double
        Get
            Return mQelRif(Index)
        End Get
    End Property
    ReadOnly Property QelClass(ByVal Index As Integer) As Double
        Get
            Return mQelClass(Index)
        End Get
    End Property
    ReadOnly Property QpRen(ByVal Index As Integer) As Double
        Get
            Return mQpRen(Index)
        End Get
    End Property
    ReadOnly Property QpNren(ByVal Index As Integer) As Double
        Get
            Return mQpNren(Index)
        End Get
    End Property
    ReadOnly Property QpRenTot() As Double
        Get
            Return mQpRenTot
        End Get
    End Property
    ReadOnly Property QpNrenTot() As Double
        Get
            Return mQpNrenTot
        End Get
    End Property
    ReadOnly Property Eattesa As Double
        Get
            Return mEattesa
        End Get
    End Property
    ReadOnly Property Eauto As Double
        Get
            Return mEauto
        End Get
    End Property
    ReadOnly Property Ebv As Double
        Get
            Return mEbv
        End Get
    End Property
    ReadOnly Property Ecsc As Double
        Get
            Return mEcsc
        End Get
    End Property
    ReadOnly Property Eccc As Double
        Get
            Return mEccc
        End Get
    End Property
    ReadOnly Property Ecm As Double
        Get
            Return mEcm
        End Get
    End Property
    ReadOnly Property Ed As Double
        Get
            Return mEd
        End Get
    End Property
    ''' <summary>
    ''' Normalises the year. Zero becomes the current year. A value below 100 gets 2000 added, and
    ''' loses 100 again if the result lies after the current year. The result is finally clamped to
    ''' the range 1000 to 2100.
    ''' </summary>
    Public Property Anno() As Integer
        Get
            Return mAnno
        End Get
        Set(value As Integer)
            mAnno = value
            If mAnno = 0 Then
                mAnno = Now.Year
            End If
            If mAnno < 100 Then  'Anno Breve
                mAnno += 2000
                If mAnno > Now.Year Then mAnno -= 100
            End If
            If mAnno < 1000 Then mAnno = 1000
            If mAnno > 2100 Then mAnno = 2100
        End Set
    End Property
    ''' <summary>
    ''' The four time setters only feed the S/M branch of CalcEd, which then refreshes Qel through
    ''' CalcolaQ.
    ''' </summary>
    Public Property Tattesa As Double
        Get
            Return mtAttesa
        End Get
        Set(value As Double)
            mtAttesa = value
            CalcEd()
        End Set
    End Property
    Public Property Tauto As Double
        Get
            Return mtAuto
        End Get
        Set(value As Double)
            mtAuto = value
            CalcEd()
        End Set
    End Property
    Public Property Tbv As Double
        Get
            Return mtBv
        End Get
        Set(value As Double)
            mtBv = value
            CalcEd()
        End Set
    End Property
    Public Property Tav As Double
        Get
            Return mtAv
        End Get
        Set(value As Double)
            mtAv = value
            CalcEd()
        End Set
    End Property
    ''' <summary>
    ''' For types S and M the frequency level sets mCd through CalcNrPass. For other types CalcCd
    ''' sets mCd, and CalcHm reruns because mHm depends on the level when there are four stops.
    ''' </summary>
    Public Property IndFreq() As Byte
        Get
            Return mIndFreq
        End Get
        Set(ByVal value As Byte)
            mIndFreq = value
            If mTipo = "S" Or mTipo = "M" Then
                CalcNrPass()
            Else
                CalcCd()
                CalcHm()
            End If

        End Set
    End Property

    Public Property Binclin() As Integer
        Get
            Return mBinclin
        End Get
        Set(ByVal value As Integer)
            mBinclin = value
            CalcEccc()
        End Set
    End Property
    ''' <summary>
    ''' Updates one month. mDtot is adjusted by the difference between the new and old values, and
    ''' only that month of Qel and Qp is recomputed.
    ''' </summary>
    Property Dmese(ByVal Index As Integer) As Integer
        Get
            Return mDmese(Index)
        End Get
        Set(value As Integer)
            mDtot -= mDmese(Index)
            mDmese(Index) = value
            mDtot += mDmese(Index)
            CalcolaQ(Index)
        End Set
    End Property
    ''' <summary>
    ''' Spreads the given total over the twelve months in proportion to GiorniMese(i) / 365, then
    ''' recomputes all of Q.
    ''' </summary>
    Property Dtot() As Integer
        Get
            Return mDtot
        End Get
        Set(value As Integer)
            mDtot = value
            Dim Som As Integer = 0
            For i As Integer = 1 To 12
                ' The Double result is rounded on assignment to the Integer array, so the twelve
                ' values may not add up to mDtot.
                mDmese(i) = mDtot * GiorniMese(i) / 365
                Som += mDmese(i)
            Next
            ' The rounding difference is removed one day per month, starting from month 1.
            ' Example: if the months add up to 2 fewer than mDtot, months 1 and 2 each get one
            ' more day.
            If Som < mDtot Then 'Arrotondamenti
                For i As Integer = 1 To (mDtot - Som)
                    mDmese(i) += 1
                Next
            ElseIf Som > mDtot Then
                For i As Integer = 1 To (Som - mDtot)
                    mDmese(i) -= 1
                Next
            End If
            CalcolaQ(0)
        End Set
    End Property
    ''' <summary>
    ''' For type A the power sets mGamma in bands. For H and G, mGamma keeps the value set in the
    ''' constructor. The new power then also feeds Espc and Eapp.
    ''' </summary>
    Public Property P() As Double
        Get
            Return mP
        End Get
        Set(ByVal value As Double)
            mP = value
            If mTipo = "A" Then
                ' Select Case takes the first matching case, so the shared boundary belongs to the
                ' lower band. Example: P = 400 gives 0.12, and P = 630 gives 0.08.
                Select Case mP
                    Case 0 To 400
                        mGamma = 0.12
                    Case 400 To 800
                        mGamma = 0.08
                    Case Else
                        mGamma = 0.06
                End Select
            End If
            CalcEspc()
            CalcEapp()
        End Set
    End Property
    ''' <summary>
    ''' When the angle is positive, the length is derived as H / sin(alpha in degrees). Example: H =
    ''' 4.5 and alpha = 30 give L = 4.5 / 0.5 = 9. A zero angle leaves mL as it was.
    ''' </summary>
    Public Property Alpha() As Double
        Get
            Return mAlpha
        End Get
        Set(ByVal value As Double)
            mAlpha = value
            If mAlpha > 0 Then
                mL = mH / Math.Sin(Math.PI * mAlpha / 180)
            End If

            CalcEccc()
        End Set
    End Property
    ''' <summary>
    ''' For types S and M the height drives L (when alpha &gt; 0), Wcsc and Eccc. For other types it
    ''' only drives mHm through CalcHm.
    ''' </summary>
    Public Property H() As Double
        Get
            Return mH
        End Get
        Set(ByVal value As Double)
            mH = value
            If mTipo = "S" Or mTipo = "M" Then
                If mAlpha > 0 Then
                    mL = mH / Math.Sin(Math.PI * mAlpha / 180)
                End If

                CalcWcsc()
                CalcEccc()
            Else
                CalcHm()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Setting L directly overrides any length derived from H and Alpha, and it recomputes Wcsc and
    ''' Eccc from it.
    ''' </summary>
    Public Property L() As Double
        Get
            Return mL
        End Get
        Set(ByVal value As Double)
            mL = value
            CalcWcsc()
            CalcEccc()
        End Set
    End Property
    Public Property NrFerm() As Byte
        Get
            Return mNrFerm
        End Get
        Set(ByVal value As Byte)
            mNrFerm = value
            CalcHm()
        End Set
    End Property
    Public Property NrImp() As Byte
        Get
            Return mNrImp
        End Get
        Set(ByVal value As Byte)
            mNrImp = value
            CalcEd()
        End Set
    End Property
    ''' <summary>
    ''' Sets the specific energy directly and recomputes only Ecm and the values below it. It is
    ''' overwritten again by any later call to CalcEspc, through K, P, TipoImp, TipoArg or
    ''' BmassaBil.
    ''' </summary>
    Public Property Espc As Double
        Get
            Return mEspc
        End Get
        Set(value As Double)
            mEspc = value
            CalcEcm()
        End Set
    End Property
    ''' <summary>
    ''' The user value of K lasts only until CalcParam runs again, because TipoImp, TipoArg and
    ''' BmassaBil all reset mK.
    ''' </summary>
    Public Property K() As Double
        Get
            Return mK
        End Get
        Set(ByVal value As Double)
            mK = value
            CalcEspc()
        End Set
    End Property
    ''' <summary>
    ''' TipoImp, TipoArg and BmassaBil all rerun CalcParam, which resets mZperc, mK, mCrs, mCrd and
    ''' mChi and then recomputes Espc.
    ''' </summary>
    Public Property TipoImp() As Byte
        Get
            Return mTipoImp
        End Get
        Set(ByVal value As Byte)
            mTipoImp = value
            CalcParam()
        End Set
    End Property
    Public Property TipoArg() As Byte
        Get
            Return mTipoArg
        End Get
        Set(ByVal value As Byte)
            mTipoArg = value
            CalcParam()
        End Set
    End Property
    Public Property BmassaBil() As Byte
        Get
            Return mBmassaBil
        End Get
        Set(ByVal value As Byte)
            mBmassaBil = value
            CalcParam()
        End Set
    End Property
    ''' <summary>
    ''' Together with NrImp, this sets the factor fm used in CalcEd.
    ''' </summary>
    Public Property BmanovraColl() As Byte
        Get
            Return mBmanovraColl
        End Get
        Set(ByVal value As Byte)
            mBmanovraColl = value
            CalcEd()
        End Set
    End Property
    Public Property IndQuadro() As Byte
        Get
            Return mIndQuadro
        End Get
        Set(ByVal value As Byte)
            mIndQuadro = value
            CalcEapp()
        End Set
    End Property
    Public Property Binverter() As Byte
        Get
            Return mBinverter
        End Get
        Set(ByVal value As Byte)
            mBinverter = value
            CalcEapp()
        End Set
    End Property
    Public Property TipoIll() As Byte
        Get
            Return mTipoIll
        End Get
        Set(ByVal value As Byte)
            mTipoIll = value
            CalcEill()
        End Set
    End Property
    Public Property Bspegn() As Byte
        Get
            Return mBspegn
        End Get
        Set(ByVal value As Byte)
            mBspegn = value
            CalcEill()
        End Set
    End Property
    Public Property Eapp() As Double
        Get
            Return mEapp
        End Get
        Set(ByVal value As Double)
            mEapp = value
            CalcEd()
        End Set
    End Property
    Public Property Eill() As Double
        Get
            Return mEill
        End Get
        Set(ByVal value As Double)
            mEill = value
            CalcEd()
        End Set
    End Property
    Public Property Ealtri() As Double
        Get
            Return mEaltri
        End Get
        Set(ByVal value As Double)
            mEaltri = value
            CalcEd()
        End Set
    End Property
    ''' <summary>
    ''' A direct Cd is kept only until IndFreq is set again, because CalcNrPass and CalcCd overwrite
    ''' mCd.
    ''' </summary>
    Public Property Cd() As Integer
        Get
            Return mCd
        End Get
        Set(ByVal value As Integer)
            mCd = value
            CalcEd()
        End Set
    End Property
#End Region
#Region "Proprietà private per il calcolo"
    ''' <summary>
    ''' Maps frequency levels 1 to 4 to a fixed mCd. Any other level leaves mCd unchanged. CalcEccc
    ''' then uses the new mCd.
    ''' </summary>
    Private Sub CalcNrPass()
        Select Case mIndFreq
            Case 1 'basso
                mCd = 3000
            Case 2 'medio
                mCd = 10000
            Case 3 'alto
                mCd = 15000
            Case 4 'altissimo
                mCd = 20000
        End Select
        CalcEccc()
    End Sub
    ''' <summary>
    ''' Type H has a table for levels 1 to 4, and other types have one for levels 1 to 7. A level
    ''' outside the table leaves mCd unchanged. Example: a type A unit at level 3 gets mCd = 75.
    ''' </summary>
    Private Sub CalcCd()
        If mTipo = "H" Then
            Select Case mIndFreq
                Case 1
                    mCd = 5
                Case 2
                    mCd = 8
                Case 3
                    mCd = 15
                Case 4
                    mCd = 20

            End Select
        Else
            Select Case mIndFreq
                Case 1
                    mCd = 15
                Case 2
                    mCd = 35
                Case 3
                    mCd = 75
                Case 4
                    mCd = 130
                Case 5
                    mCd = 300
                Case 6
                    mCd = 750
                Case 7
                    mCd = 1500
            End Select
        End If
        CalcEd()
    End Sub
    ''' <summary>
    ''' Index 0 recomputes all twelve months and the total from scratch. Any other index recomputes
    ''' only that month, correcting mQelTot by the difference. In both cases Qel(i) = Ed × days of
    ''' month i.
    ''' </summary>
    Private Sub CalcolaQ(Optional ByVal Index As Integer = 0)
        If Index = 0 Then
            mQelTot = 0
            For i As Integer = 1 To 12
                mQel(i) = mEd * mDmese(i)
                mQelTot += mQel(i)
                mQelRif(i) = mQel(i)
                mQelClass(i) = mQel(i)
            Next
            CalcQp(0)
        Else
            mQelTot -= mQel(Index)
            mQel(Index) = mEd * mDmese(Index)
            mQelTot += mQel(Index)
            mQelRif(Index) = mQel(Index)
            mQelClass(Index) = mQel(Index)
            CalcQp(Index)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as CalcolaQ. Each month's Qel is multiplied by the factors fPr(0) and fPnr(0),
    ''' and the two annual totals are kept as sums of the monthly values.
    ''' </summary>
    Private Sub CalcQp(Optional ByVal Index As Integer = 0)
        If Index = 0 Then
            mQpRenTot = 0
            mQpNrenTot = 0
            For i As Integer = 1 To 12
                mQpRen(i) = mQel(i) * fPr(0)
                mQpNren(i) = mQel(i) * fPnr(0)
                mQpRenTot += mQpRen(i)
                mQpNrenTot += mQpNren(i)
            Next
        Else
            mQpRenTot -= mQpRen(Index)
            mQpNrenTot -= mQpNren(Index)
            mQpRen(Index) = mQel(Index) * fPr(0)
            mQpNren(Index) = mQel(Index) * fPnr(0)
            mQpRenTot += mQpRen(Index)
            mQpNrenTot += mQpNren(Index)
        End If
    End Sub
    ''' <summary>
    ''' For types S and M, Ed is the sum of the standby, automatic and two Wcsc-weighted running
    ''' terms, plus Eccc and Ealtri. Example: tAttesa 10, tAuto 5, Wcsc 2.5, tBv 4, tAv 2, with Eccc
    ''' and Ealtri 0, gives 2 + 1.5 + 5 + 5 = 13.5.
    ''' </summary>
    Private Sub CalcEd()
        If mTipo = "S" Or mTipo = "M" Then
            mEattesa = 0.2 * mtAttesa
            mEauto = 0.3 * mtAuto
            mEbv = 0.5 * mWcsc * mtBv
            mEcsc = mWcsc * mtAv
            mEd = mEattesa + mEauto + mEbv + mEcsc + mEccc + mEaltri
        Else
            ' With a single unit fm is 1. With more units it is NrImp × 0.85 when BmanovraColl =
            ' 1, otherwise NrImp × 1.15. Example: 3 units give 2.55 or 3.45.
            Dim fm As Double
            If mNrImp = 1 Then
                fm = 1
            Else
                If mBmanovraColl = 1 Then
                    fm = mNrImp * 0.85
                Else
                    fm = mNrImp * 1.15
                End If
            End If
            ' Example with one unit: Ecm 40000, Cd 75, Eapp 0.8, Eill 2 and Ealtri 0 give 0.5 ×
            ' 40000 × 75 × 1e-6 + 2.8 = 1.5 + 2.8 = 4.3.
            mEd = fm * (0.5 * mEcm * mCd * 0.000001) + mNrImp * (mEapp + mEill + mEaltri)
        End If
        ' Every path through the calculation chain ends here, so Qel and Qp are always refreshed
        ' after Ed changes.
        CalcolaQ(0) 'Aggiorna automaticamente anche Q

    End Sub
    ''' <summary>
    ''' The local constants set the load, loss factor and efficiency. mAlpha = 0 is handled
    ''' separately so that tan(0) is never a divisor. Example for case 1: Cd 10000, H 4.5 and alpha
    ''' 30 give 10000 × 75 × 9.81 × 4.5 × (1 + 0.05 / 0.577) / 2,700,000 ≈ 13.3.
    ''' </summary>
    Private Sub CalcEccc()
        Dim mTr As Double = 75, mlamdA As Double = 0.05, mEtamot As Double = 0.75

        Dim mtan As Double
        mtan = Math.Tan(Math.PI * mAlpha / 180)
        ' Only -1, 0 and 1 are handled. Any other mBinclin leaves mEccc at its previous value.
        Select Case mBinclin
            Case 1
                If mAlpha = 0 Then
                    mEccc = 0
                Else
                    mEccc = mCd * mTr * 9.81 * mH * (1 + mlamdA / mtan) / (3600 * 1000 * mEtamot)
                End If
            Case -1
                If mAlpha = 0 Then
                    mEccc = 0
                Else
                    Dim mFriv As Double = 0
                    ' mFriv stays 0 unless mCd exceeds 10000, so in this case Eccc is 0 up to
                    ' 10000. Above that, the factor (-1 + 0.05 / tan) is negative for usual
                    ' angles, so Eccc becomes negative.
                    If mCd > 10000 Then
                        mFriv = 0.5
                    End If
                    mEccc = mCd * mTr * 9.81 * mH * mEtamot * mFriv * (-1 + mlamdA / mtan) / (3600 * 1000)
                End If
            Case 0
                ' With mBinclin = 0, type S contributes nothing. Other types use the length L
                ' instead of the height, with only the loss term 0.05.
                If mTipo = "S" Then
                    mEccc = 0
                Else
                    mEccc = mCd * mTr * 9.81 * mL * mlamdA / (3600 * 1000 * mEtamot)
                End If


        End Select
        CalcEd()
    End Sub
    ''' <summary>
    ''' Type H takes a value from a four-entry table, and Bspegn = 1 zeroes it. Other types use a
    ''' five-entry table, and Bspegn = 1 cuts it to a tenth. Example: type A with TipoIll 1 and
    ''' Bspegn 1 gives 4 × 0.1 = 0.4. An unlisted TipoIll leaves mEill as it was.
    ''' </summary>
    Private Sub CalcEill()
        If mTipo = "H" Then
            Select Case mTipoIll
                Case 1
                    mEill = 1
                Case 2
                    mEill = 0.8
                Case 3
                    mEill = 1
                Case 4
                    mEill = 5
            End Select
            If mBspegn = 1 Then
                mEill = 0
            End If
        Else
            Select Case mTipoIll
                Case 1
                    mEill = 4
                Case 2
                    mEill = 2
                Case 3
                    mEill = 1.5
                Case 4
                    mEill = 2
                Case 5
                    mEill = 0.7

            End Select
            If mBspegn = 1 Then
                mEill *= 0.1
            End If
        End If
        CalcEd()


    End Sub
    ''' <summary>
    ''' Starts from 0.8, 1.2 or 0 by IndQuadro. An inverter then adds 1.2 for type H, or a value by
    ''' power band for other types. Example: IndQuadro 2 with an inverter and P = 630 gives 1.2 +
    ''' 1.5 = 2.7.
    ''' </summary>
    Private Sub CalcEapp()
        Select Case mIndQuadro
            Case 1
                mEapp = 0.8
            Case 2
                mEapp = 1.2
            Case Else
                mEapp = 0
        End Select
        If mBinverter = 1 Then
            If mTipo = "H" Then
                mEapp += 1.2
            Else
                Select Case mP
                    ' As in the P setter, a boundary value such as 480 falls in the lower band.
                    Case 0 To 480
                        mEapp += 1
                    Case 480 To 1000
                        mEapp += 1.5
                    Case Else
                        mEapp += 2
                End Select

            End If
        End If
        CalcEd()
    End Sub

    ''' <summary>
    ''' Ecm = 2 × P × Hm × Espc, so a zero mHm, for example with more than four stops, makes the
    ''' whole motion term of Ed zero. Example: P 630, Hm 3 and Espc 1.008 give about 3810.
    ''' </summary>
    Private Sub CalcEcm()
        mEcm = 2 * mP * mHm * mEspc
        CalcEd()
    End Sub
    ''' <summary>
    ''' Sets the loss and motor coefficients for TipoImp 1 to 4. For types 2 and 3, mZperc is 0.3
    ''' only for non-H units with BmassaBil = 1. Any other TipoImp leaves all five coefficients
    ''' unchanged before Espc is recomputed.
    ''' </summary>
    Private Sub CalcParam()
        Select Case mTipoImp
            Case 1
                mZperc = 1
                mK = 0.45
                mCrs = 0
                mCrd = 1
                If mTipo = "H" Then
                    mChi = 0.5
                Else
                    ' A TipoArg outside 1 to 4 leaves mChi unchanged. On a new object mChi is
                    ' still 0, so CalcEspc then gives 0.
                    Select Case mTipoArg
                        Case 1
                            mChi = 0.5
                        Case 2
                            mChi = 0.65
                        Case 3
                            mChi = 0.7
                        Case 4
                            mChi = 0.8
                    End Select
                End If
            Case 2
                If mTipo = "H" Then
                    mZperc = 0
                Else
                    If mBmassaBil = 1 Then
                        mZperc = 0.3
                    Else
                        mZperc = 0
                    End If
                End If

                mK = 0
                mCrs = 1
                mCrd = 0
                mChi = 0.45
            Case 3
                If mTipo = "H" Then
                    mZperc = 0
                Else
                    If mBmassaBil = 1 Then
                        mZperc = 0.3
                    Else
                        mZperc = 0
                    End If
                End If

                mK = 0
                mCrs = 1
                mCrd = 0
                If mTipo = "H" Then
                    mChi = 0.3
                Else
                    mChi = 0.45
                End If
            Case 4
                mZperc = 0
                mK = 0
                mCrs = 1
                mCrd = 0
                mChi = 0.45
        End Select
        CalcEspc()
    End Sub
    ''' <summary>
    ''' Espc = 1000 × (1 − Zperc + Gamma − K) × (Crs − Crd) × 9.81 / (7200 × Chi). Example: TipoImp
    ''' 1, TipoArg 1 and Gamma 0.08 give 1000 × (−0.37) × (−1) × 9.81 / 3600 ≈ 1.008. TipoImp 2 with
    ''' a counterweight gives 1000 × 0.78 × 9.81 / 3240 ≈ 2.36.
    ''' </summary>
    Private Sub CalcEspc()
        If mChi > 0 Then
            mEspc = 1000 * (1 - mZperc + (mGamma - mK)) * (mCrs - mCrd) * 9.81 / (2 * mChi * 3600)
        Else
            mEspc = 0
        End If
        CalcEcm()
    End Sub
    Private Sub CalcHm()
        ' Two stops use the full height, and three use 0.67 of it. Four stops use 0.67 for type H;
        ' for other types they use 0.49, 0.44 or 0.39 by frequency level, and 0 for an unlisted
        ' level. Any other stop count gives 0. Example: H = 3 with four stops at level 5 gives
        ' 1.32.
        Select Case mNrFerm
            Case 2
                mHm = mH
            Case 3
                mHm = 0.67 * mH
            Case 4
                If mTipo = "H" Then
                    mHm = 0.67 * mH
                Else
                    Select Case mIndFreq
                        Case 1 To 4
                            mHm = 0.49 * mH
                        Case 5
                            mHm = 0.44 * mH
                        Case 6, 7
                            mHm = 0.39 * mH
                        Case Else
                            mHm = 0
                    End Select
                End If

            Case Else
                mHm = 0
        End Select
        CalcEcm()
    End Sub
    ''' <summary>
    ''' Chooses two points (x1, y1) and (x2, y2) from a small table and passes mH or mL to Interp
    ''' with them. Type S bands on the height, and a Select Case places a boundary such as 4.5 in
    ''' the lower band. Other types use the length when mBinclin = 0 and the height otherwise.
    ''' </summary>
    Private Sub CalcWcsc()
        Dim x1, x2, y1, y2 As Double
        If mTipo = "S" Then
            Select Case mH
                Case 0 To 4.5
                    x1 = 3
                    x2 = 4.5
                    y1 = 2.2
                    y2 = 2.5
                Case 4.5 To 6
                    x1 = 4.5
                    x2 = 6
                    y1 = 2.5
                    y2 = 2.8
                Case Else
                    x1 = 6
                    x2 = 8
                    y1 = 2.8
                    y2 = 3.1
            End Select
            mWcsc = Interp(mH, x1, x2, y1, y2)

        Else
            If mBinclin = 0 Then
                If mL < 45 Then
                    x1 = 30
                    x2 = 45
                    y1 = 3.3
                    y2 = 4.4
                Else
                    x1 = 45
                    x2 = 60
                    y1 = 4.4
                    y2 = 5.4
                End If
                mWcsc = Interp(mL, x1, x2, y1, y2)
            Else
                If mH < 3.3 Then
                    x1 = 3
                    x2 = 4.5
                    y1 = 2.8
                    y2 = 3.3
                Else
                    x1 = 4.5
                    x2 = 6
                    y1 = 3.3
                    y2 = 3.9
                End If
                mWcsc = Interp(mH, x1, x2, y1, y2)
            End If
        End If

        CalcEd()
    End Sub
    ''' <summary>
    ''' Only fixes the type, the starting year, mGamma for H and G, the month days and the zone
    ''' lists. No Calc routine runs, so all derived energies remain 0 until a setter or Apri is
    ''' called.
    ''' </summary>
    Sub New(ByVal ti As String)
        ' The year is copied from Prog.edif without going through the Anno setter, so only the
        ' zero case is handled here.
        mAnno = Prog.edif.Anno
        If mAnno = 0 Then
            mAnno = Now.Year
        End If
        mTipo = ti
        Select Case mTipo
            Case "H"
                mGamma = 0.15
            Case "G"
                mGamma = 0.25
        End Select
        For i As Integer = 1 To 12
            mDmese(i) = GiorniMese(i)
        Next
        ' One zero entry is added to each of the three lists for each zone, which keeps them the
        ' same length and aligned with zoneH.
        For Each Z In Prog.edif.zoneH
            bZona.Add(0)
            pPiano.Add(0)
            pMill.Add(0)
        Next


    End Sub
#End Region

End Class
