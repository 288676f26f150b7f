' Estimates monthly lighting energy for a group of rooms. ClsIllum holds the rooms in locali.
' Setting its DestUso fixes the yearly day and night hour totals, splits them into monthly values
' in mtD and mtN, and passes the same use code to each room then in the list. Each ClsLocIllum
' works out its occupancy factors Fo and FoRif and its twelve monthly Fd values from its byte
' indices and Prog.Clima.Lat, and recomputes them whenever an index setter or Apri runs. CalcQ
' combines rated power, these factors and the monthly hours into per-month totals, CalcQtot sums
' them, and CalcQrif repeats the room sum using FoRif. Rooms are stored in the locIllum table
' through Salva and Apri.
Imports Leto.modLeto
Imports torvemex.base
Imports torvemex.base.ZenvozoUtil
Public Class ClsIllum
    Private mDestUso As Byte
    ''' <summary>
    ''' The DestUso setter passes its code only to rooms present when it runs, so a room added later
    ''' keeps the use code it was built with.
    ''' </summary>
    Public locali As New List(Of ClsLocIllum)
    Public pZonaH As New List(Of Double)
    Private mAnno As Integer
    Private mArea As Double
    Private mAreaIll As Double
    Private mTdAnno As Double
    Private mTnAnno As Double
    ''' <summary>
    ''' The monthly arrays run from 0 to 12, but only indexes 1 to 12 are ever filled, so index 0
    ''' always reads 0 and callers pass month numbers 1–12.
    ''' </summary>
    Private mtD(12) As Double
    Private mtN(12) As Double
    Private mQill(12) As Double
    Private mQillTot As Double
    Private mQillP(12) As Double
    Private mQillPtot As Double
    Private mQel(12) As Double
    Private mQelTot As Double
    Private mQpRen(12) As Double
    Private mQpRenTot As Double
    Private mQpNren(12) As Double
    Private mQpNrenTot As Double
    ''' <summary>
    ''' Filled only by CalcQrif, month by month, in the same layout as mQel but built with each
    ''' room's FoRif instead of Fo.
    ''' </summary>
    Public QelRif(12) As Double

    ''' <summary>
    ''' Per month it adds Pn*FC*(mtD*FoRif*Fd + mtN*FoRif) over all rooms, then adds mQillP. mQillP
    ''' is set only by CalcQ and mtD/mtN only by the DestUso setter, so both must have run first or
    ''' those terms are 0. Example: Pn 1, FC 1, FoRif 0.6, Fd 0.5, day hours 200, night hours 100
    ''' give 60 + 60 = 120 for that room.
    ''' </summary>
    Public Sub CalcQrif()
        Dim q(12) As Double
        For Each l As ClsLocIllum In locali
            For n As Integer = 1 To 12
                q(n) += l.Pn * l.FC * (mtD(n) * l.FoRif * l.Fd(n) + mtN(n) * l.FoRif)
            Next
        Next
        For n As Integer = 1 To 12
            QelRif(n) = q(n) + mQillP(n)
        Next
    End Sub

    ''' <summary>
    ''' Only the rooms (each through ClsLocIllum.Clone) and the year are copied. DestUso, Area,
    ''' pZonaH and all computed arrays start empty, so DestUso must be set on the copy before CalcQ
    ''' gives non-zero hours.
    ''' </summary>
    Public Function Clone() As ClsIllum
        Dim c As New ClsIllum
        For Each l As ClsLocIllum In locali
            Dim lc As ClsLocIllum = l.Clone()
            c.locali.Add(lc)
        Next
        ' Assigning through the property applies the year normalisation again.
        c.Anno = mAnno
        Return c
    End Function

    Public Property Anno As Integer
        Get
            Return mAnno
        End Get
        Set(value As Integer)
            ' 0 becomes the current year. A value below 100 becomes 20xx, or 19xx if 20xx is later
            ' than the current year: 99 gives 2099, and then 1999 while 2099 is still in the
            ' future. The result is clamped to 1000–2100, so 150 becomes 1000 and 3000 becomes
            ' 2100.
            mAnno = value
            If mAnno = 0 Then
                mAnno = Now.Year
            End If
            If mAnno < 100 Then
                mAnno += 2000
                If mAnno > Now.Year Then
                    mAnno -= 100
                End If
            End If
            If mAnno < 1000 Then
                mAnno = 1000
            End If
            If mAnno > 2100 Then
                mAnno = 2100
            End If
        End Set
    End Property

    Public Sub CalcQ()
        ' The totals build up with +=, so they are reset first; without this, repeated calls would
        ' keep adding to earlier results.
        mAreaIll = 0
        For n As Integer = 1 To 12
            mQill(n) = 0
        Next
        For Each l As ClsLocIllum In locali
            mAreaIll += l.area
            For n As Integer = 1 To 12
                ' Room energy for month n: rated power times FC times the day hours weighted by Fo
                ' and Fd(n), plus the night hours weighted by Fo alone. Example: Pn 2, FC 1, Fo
                ' 0.8, Fd 0.5, day hours 250, night hours 100 give 2*(100 + 80) = 360.
                mQill(n) += l.Pn * l.FC * (mtD(n) * l.Fo * l.Fd(n) + mtN(n) * l.Fo)
            Next
        Next
        ' A fixed 6 per unit of summed room area, for the year. For example, an area of 120 gives
        ' 720, and month n gets the share GiorniMese(n)/365 of it.
        mQillPtot = 6 * mAreaIll
        For n As Integer = 1 To 12
            mQillP(n) = mQillPtot * GiorniMese(n) / 365
            mQel(n) = mQill(n) + mQillP(n)
            ' Primary energy is the monthly mQel scaled by fPr(0) and fPnr(0).
            mQpRen(n) = mQel(n) * fPr(0)
            mQpNren(n) = mQel(n) * fPnr(0)
        Next
        CalcQtot()
    End Sub

    ''' <summary>
    ''' Re-sums whatever the four monthly arrays hold at the time of the call. QillPtot is not
    ''' touched here, because CalcQ sets it directly. After writing Qel(n) through its setter, call
    ''' this to refresh QelTot; QpRen and QpNren keep the values CalcQ gave them.
    ''' </summary>
    Public Sub CalcQtot()
        mQillTot = 0
        mQelTot = 0
        mQpRenTot = 0
        mQpNrenTot = 0
        For n As Integer = 1 To 12
            mQillTot += mQill(n)
            mQelTot += mQel(n)
            mQpRenTot += mQpRen(n)
            mQpNrenTot += mQpNren(n)
        Next
    End Sub

    Public Property Area As Double
        Get
            Return mArea
        End Get
        Set(value As Double)
            mArea = value
        End Set
    End Property

    Public Property DestUso As Byte
        Get
            Return mDestUso
        End Get
        Set(value As Byte)
            mDestUso = value
            ' A code not listed here, such as 1 or anything above 18, leaves the previous yearly
            ' hours in place, and the monthly split below runs again on them.
            Select Case mDestUso
                Case 0, 2, 3, 5, 13
                    mTdAnno = 3000
                    mTnAnno = 2000
                Case 4
                    mTdAnno = 2250
                    mTnAnno = 250
                Case 6, 10, 11, 12
                    mTdAnno = 1250
                    mTnAnno = 1250
                Case 7, 8, 9
                    mTdAnno = 1250
                    mTnAnno = 250
                Case 14, 15, 16
                    mTdAnno = 2000
                    mTnAnno = 2000
                Case 17
                    mTdAnno = 1800
                    mTnAnno = 200
                Case 18
                    mTdAnno = 2500
                    mTnAnno = 1500
            End Select
            For n As Integer = 1 To 12
                ' Monthly hours are the yearly total times GiorniMese(n)/365. For example, 2250
                ' day hours with GiorniMese(n) = 30 give 2250*30/365 ≈ 184.9.
                mtD(n) = mTdAnno * GiorniMese(n) / 365
                mtN(n) = mTnAnno * GiorniMese(n) / 365
            Next
            For Each l As ClsLocIllum In locali
                ' Each room's DestUso setter runs its CalcFa, which needs the use code to pick the
                ' row of its occupancy table.
                l.DestUso = mDestUso
            Next
        End Set
    End Property

    Public ReadOnly Property TdAnno As Double
        Get
            Return mTdAnno
        End Get
    End Property
    Public ReadOnly Property TnAnno As Double
        Get
            Return mTnAnno
        End Get
    End Property
    ''' <summary>
    ''' Default member, so an instance indexed by n returns the day hours of month n.
    ''' </summary>
    Default Public ReadOnly Property Td(ByVal Index As Integer) As Double
        Get
            Return mtD(Index)
        End Get
    End Property
    Public ReadOnly Property Tn(ByVal Index As Integer) As Double
        Get
            Return mtN(Index)
        End Get
    End Property
    Public ReadOnly Property AreaIll As Double
        Get
            Return mAreaIll
        End Get
    End Property
    Public ReadOnly Property Qill(ByVal Index As Integer) As Double
        Get
            Return mQill(Index)
        End Get
    End Property
    Public ReadOnly Property QillTot As Double
        Get
            Return mQillTot
        End Get
    End Property
    Public ReadOnly Property QillP(ByVal Index As Integer) As Double
        Get
            Return mQillP(Index)
        End Get
    End Property
    Public ReadOnly Property QillPtot As Double
        Get
            Return mQillPtot
        End Get
    End Property
    ''' <summary>
    ''' The only monthly result that can be written from outside; see CalcQtot for refreshing the
    ''' total afterwards.
    ''' </summary>
    Public Property Qel(ByVal Index As Integer) As Double
        Get
            Return mQel(Index)
        End Get
        Set(value As Double)
            mQel(Index) = value
        End Set
    End Property
    Public ReadOnly Property QelTot As Double
        Get
            Return mQelTot
        End Get
    End Property
    Public ReadOnly Property QpRen(ByVal Index As Integer) As Double
        Get
            Return mQpRen(Index)
        End Get
    End Property
    Public ReadOnly Property QpRenTot As Double
        Get
            Return mQpRenTot
        End Get
    End Property
    Public ReadOnly Property QpNren(ByVal Index As Integer) As Double
        Get
            Return mQpNren(Index)
        End Get
    End Property
    Public ReadOnly Property QpNrenTot As Double
        Get
            Return mQpNrenTot
        End Get
    End Property

    Public Sub New()
        ' Takes the year straight from Prog.edif.Anno, so only the 0 case is normalised, not the
        ' two-digit or range rules of the Anno setter. DestUso is not set here, so the monthly
        ' hours stay 0 until it is.
        mAnno = Prog.edif.Anno
        If mAnno = 0 Then
            mAnno = Now.Year
        End If
    End Sub
End Class

''' <summary>
''' One room. Each index setter reruns the part of the factor chain that depends on it: CalcFa then
''' CalcFo and CalcFoRif; CalcCds then CalcFds then CalcFd; CalcFdc then CalcFd. The constructor
''' only stores the use code, so Fo stays 1 and every Fd stays 0 until a setter or Apri runs.
''' </summary>
Public Class ClsLocIllum
    Public descr As String

    Private mDestUso As Byte    'Destinazione d'uso secondo prospetto Uni TS 11300-2
    Private mSubDest As Byte
    Private mIndD As Byte
    Private mIndLux As Byte
    Private mBcentr As Byte
    Private mBautom As Byte
    Private mIndControlPres As Byte 'Indicafore pressenza corpi illuminanti (prosp Uni
    Public area As Double
    Public Pn As Double     'Potenza da targa degli apparecchi illuminanti
    Public FC As Double = 1     'Fattore di correzione per apparecchi con elettronica (default =1)

    Private mCds(12) As Double 'Coeff disponibilita luminosa
    Private mFoc As Double = 1      'Fattore di occupazione costante
    Private mFo As Double = 1       'Fattore di occupazione
    Private mFa As Double       'Fattore di abitatività
    Private mFds As Double      'Fattore di disponibiilà luminosa di fonte di luce
    Private mFdc As Double      'Fattore di disponibilità per controlli
    Private mFd(12) As Double      'Fatt disponibilita giornaliera
    Private mFdAnno As Double
    Private FocRif As Double = 0.9 'fattore corretto di occupazione per dest uso scolastici
    ''' <summary>
    ''' Set by CalcFoRif and read by ClsIllum.CalcQrif. It uses the same piecewise rule as Fo, but
    ''' with the fixed FocRif and without the Bcentr shortcut.
    ''' </summary>
    Public FoRif As Double

    ''' <summary>
    ''' Replaces the room's row: delete by zone and room id, and if the delete throws, run
    ''' CreaTabella and go on with the insert.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDb.OleDbConnection, ByVal IDzo As Integer, ByVal IDloc As Integer, ByVal anno As Integer)
        Dim cmd As New OleDb.OleDbCommand("DELETE FROM locIllum WHERE IDzona=" & IDzo & " AND IDloc=" & IDloc, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            CreaTabella(cnn)
        End Try
        ' The ? placeholders are bound by position in the order the three AddWithValue calls below
        ' add them (descr, area, Pn); the byte indices are written into the SQL text.
        cmd.CommandText = "INSERT INTO locIllum (IDzona,IDloc,descr,area,Pn,subDest,bCentr,indControlPres,indD,indLux,bAutom)" _
        & " VALUES (" & IDzo & "," & IDloc & ",?,?,?," _
        & mSubDest & "," & mBcentr & "," & mIndControlPres & "," & mIndD & "," & mIndLux & "," & mBautom & ")"
        cmd.Parameters.AddWithValue("descr", If(descr, ""))
        cmd.Parameters.AddWithValue("area", area)
        cmd.Parameters.AddWithValue("Pn", Pn)
        cmd.ExecuteNonQuery()
        ' The UPDATE has no placeholders, so the parameters from the insert are cleared before it
        ' runs.
        cmd.Parameters.Clear()
        cmd.CommandText = "UPDATE locIllum SET anno=" & anno & " WHERE IDzona=" & IDzo & " AND IDloc=" & IDloc
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Reads the row the caller's reader is already on, so the caller must have called Read. Byte
    ''' fields take the column values through implicit conversion.
    ''' </summary>
    Public Sub Apri(ByRef dr As OleDb.OleDbDataReader)
        'Questa, a differenza dell'altra,non legge anno
        descr = dr("descr").ToString
        area = dr("area")
        Pn = dr("Pn")
        mSubDest = dr("subDest")
        mBcentr = dr("bCentr")
        mIndControlPres = dr("indControlPres")
        mIndD = dr("indD")
        mIndLux = dr("indLux")
        mBautom = dr("bAutom")
        ' CalcFa does not depend on the others, so it can go first. The CalcCds chain ends in
        ' CalcFd using the old mFdc; CalcFdc then sets mFdc and runs CalcFd again, so Fd reflects
        ' all the loaded indices.
        CalcFa()
        CalcCds()
        CalcFdc()
    End Sub
    ''' <summary>
    ''' Selects by zone and room id and reads the first row returned; the stored year goes back to
    ''' the caller through the ByRef anno.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDb.OleDbConnection, ByVal IDzo As Integer, ByVal IDloc As Integer, ByRef anno As Integer)
        Dim cmd As New OleDb.OleDbCommand("Select * FROM locIllum WHERE IDzona=" & IDzo & " AND IDloc=" & IDloc, cnn)
        Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader()
        dr.Read()
        descr = dr("descr").ToString
        area = dr("area")
        Pn = dr("Pn")
        mSubDest = dr("subDest")
        mBcentr = dr("bCentr")
        mIndControlPres = dr("indControlPres")
        mIndD = dr("indD")
        mIndLux = dr("indLux")
        mBautom = dr("bAutom")
        anno = dr("anno")
        ' The reader is closed before the factor recalculation, which makes no database calls.
        dr.Close()
        CalcFa()
        CalcCds()
        CalcFdc()
    End Sub
    ''' <summary>
    ''' Creates locillum with every column Salva writes plus anno, then pzoneillum. A failure on the
    ''' second table is only shown in a MessageBox, so Salva still goes on to its insert.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDb.OleDbConnection)
        Dim sql As String = "CREATE TABLE locillum (
        IDzona INTEGER DEFAULT 0,
        IDloc INTEGER DEFAULT 0,
        descr TEXT,
        anno INTEGER DEFAULT 0,
        area DOUBLE DEFAULT 0,
        Pn DOUBLE DEFAULT 0,
        subDest BYTE DEFAULT 0,
        bCentr BYTE DEFAULT 0,
        indControlPres BYTE DEFAULT 0,
        indD BYTE DEFAULT 0,
        indLux BYTE DEFAULT 0,
        bAutom BYTE DEFAULT 0)"
        Dim cmd As New OleDb.OleDbCommand(sql, cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' If locillum already exists, the error is passed on and no rows are deleted.
            If ex.Message Like "*already exists*" Then
                Throw
            End If
        End Try
        sql = "CREATE TABLE pzoneillum (
        indZonaU INTEGER DEFAULT 0,
        indZonaH INTEGER DEFAULT 0)"
        cmd.CommandText = sql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Piecewise in Fa with FocRif = 0.9: Fa 0.1 gives 1 - 0.1*0.1/0.2 = 0.95, Fa 0.5 gives 0.6, Fa
    ''' 0.9 gives (7-9)*(-0.1) = 0.2, and Fa 1 gives 0. The pieces meet at Fa 0.2 (value FocRif) and
    ''' at Fa 0.9 (value FocRif - 0.7).
    ''' </summary>
    Private Sub CalcFoRif()
        Select Case mFa
            Case 0 To 0.19999
                FoRif = 1 - (1 - FocRif) * mFa / 0.2
            Case 0.2 To 0.89999
                FoRif = FocRif + 0.2 - mFa
            Case 0.9 To 1
                FoRif = (7 - 10 * FocRif) * (mFa - 1)
        End Select
    End Sub

    ''' <summary>
    ''' Builds the copy with the use code, then sets the indices through their properties so each
    ''' one triggers its recalculation. Bautom comes last, and its CalcFdc and CalcFd run after all
    ''' the inputs are copied.
    ''' </summary>
    Public Function Clone() As ClsLocIllum
        Dim l As New ClsLocIllum(mDestUso)
        l.descr = descr
        l.SubDest = mSubDest
        l.Bcentr = mBcentr
        l.IndControlPres = mIndControlPres
        l.IndD = mIndD
        l.IndLux = mIndLux
        l.Bautom = mBautom
        l.area = area
        l.Pn = Pn
        Return l
    End Function

    ''' <summary>
    ''' Picks a and b from IndLux 1–3 and IndD 1–3. Any other pair leaves both at 0, so Fds is 0 and
    ''' CalcFd gives 1 for every month. Example: IndLux 1, IndD 1 and latitude 45 give 1.2425 -
    ''' 0.0117*45 = 0.716.
    ''' </summary>
    Private Sub CalcFds()
        Dim a As Double, b As Double

        mFds = 0

        Select Case mIndLux
            Case 1
                Select Case mIndD
                    Case 1
                        a = 1.2425
                        b = -0.0117
                    Case 2
                        a = 1.3097
                        b = -0.0106
                    Case 3
                        a = 1.2904
                        b = -0.0088
                End Select
            Case 2
                Select Case mIndD
                    Case 1
                        a = 0.9432
                        b = -0.0094
                    Case 2
                        a = 1.2425
                        b = -0.0117
                    Case 3
                        a = 1.322
                        b = -0.011
                End Select
            Case 3
                Select Case mIndD
                    Case 1
                        a = 0.6692
                        b = -0.0067
                    Case 2
                        a = 1.0054
                        b = -0.0098
                    Case 3
                        a = 1.2812
                        b = -0.0121
                End Select
        End Select

        mFds = a + b * Prog.Clima.Lat

        CalcFd()
    End Sub

    ''' <summary>
    ''' Each month starts as 1 - Fds*Fdc*Cds(n). A negative month is set to 0, its shortfall goes
    ''' into ed, and that month drops out of Nront.
    ''' </summary>
    Private Sub CalcFd()
        Dim Nront As Integer = 12
        Dim ed As Double
        For n As Integer = 1 To 12
            mFd(n) = 1 - mFds * mFdc * mCds(n)
            If mFd(n) < 0 Then
                ed -= mFd(n)
                mFd(n) = 0
                Nront -= 1
            End If
        Next

        ' Spreads the shortfall evenly over the months still above 0 and repeats if that pushes
        ' more months below 0. Example: month 6 at -0.11 with eleven positive months takes 0.01
        ' off each. While any month stays positive, the yearly sum equals the sum of the unclamped
        ' values.
        Do While ed > 0 And Nront > 0
            Dim ef As Double = ed / Nront
            ed = 0
            For n As Integer = 1 To 12
                If mFd(n) > 0 Then
                    mFd(n) -= ef
                    If mFd(n) < 0 Then
                        ed -= mFd(n)
                        mFd(n) = 0
                        Nront -= 1
                    End If
                End If
            Next
        Loop

        ' Yearly value without the monthly Cds weighting: Fds 0.716 and Fdc 0.75 give 1 - 0.537 =
        ' 0.463.
        mFdAnno = 1 - mFds * mFdc
    End Sub

    ''' <summary>
    ''' Each IndD has two 12-month rows: row 0 for latitude 38 and row 1 for latitude 46. Both rows
    ''' and Prog.Clima.Lat go to Interp for each month. An IndD outside 1–3 leaves both rows at 0.
    ''' CalcFds follows because it also depends on IndD.
    ''' </summary>
    Private Sub CalcCds()
        'Fare interpolazione fra lat 38 e 46 deg
        Dim t(1, 12) As Double   'interp fra lat 38 e 46
        Dim lat1 As Double = 38
        Dim lat2 As Double = 46
        Select Case mIndD
            Case 1
                t(0, 1) = 0.65 : t(0, 2) = 0.87 : t(0, 3) = 1.08 : t(0, 4) = 1.22
                t(0, 5) = 1.25 : t(0, 6) = 1.17 : t(0, 7) = 1.24 : t(0, 8) = 1.2
                t(0, 9) = 1.04 : t(0, 10) = 0.93 : t(0, 11) = 0.75 : t(0, 12) = 0.6
                t(1, 1) = 0.49 : t(1, 2) = 0.74 : t(1, 3) = 1.09 : t(1, 4) = 1.26
                t(1, 5) = 1.35 : t(1, 6) = 1.41 : t(1, 7) = 1.38 : t(1, 8) = 1.31
                t(1, 9) = 1.09 : t(1, 10) = 0.87 : t(1, 11) = 0.56 : t(1, 12) = 0.42
            Case 2
                t(0, 1) = 0.74 : t(0, 2) = 0.91 : t(0, 3) = 1.05 : t(0, 4) = 1.13
                t(0, 5) = 1.17 : t(0, 6) = 1.15 : t(0, 7) = 1.19 : t(0, 8) = 1.14
                t(0, 9) = 1.05 : t(0, 10) = 0.95 : t(0, 11) = 0.81 : t(0, 12) = 0.69
                t(1, 1) = 0.59 : t(1, 2) = 0.84 : t(1, 3) = 1.11 : t(1, 4) = 1.21
                t(1, 5) = 1.25 : t(1, 6) = 1.27 : t(1, 7) = 1.26 : t(1, 8) = 1.25
                t(1, 9) = 1.11 : t(1, 10) = 0.94 : t(1, 11) = 0.66 : t(1, 12) = 0.51
            Case 3
                t(0, 1) = 0.83 : t(0, 2) = 0.97 : t(0, 3) = 1.05 : t(0, 4) = 1.09
                t(0, 5) = 1.1 : t(0, 6) = 1.1 : t(0, 7) = 1.1 : t(0, 8) = 1.08
                t(0, 9) = 1.05 : t(0, 10) = 0.97 : t(0, 11) = 0.87 : t(0, 12) = 0.78
                t(1, 1) = 0.7 : t(1, 2) = 0.92 : t(1, 3) = 1.1 : t(1, 4) = 1.14
                t(1, 5) = 1.17 : t(1, 6) = 1.16 : t(1, 7) = 1.17 : t(1, 8) = 1.17
                t(1, 9) = 1.1 : t(1, 10) = 0.98 : t(1, 11) = 0.76 : t(1, 12) = 0.63
        End Select
        For n As Integer = 1 To 12
            mCds(n) = Interp(Prog.Clima.Lat, lat1, lat2, t(0, n), t(1, n))
        Next
        CalcFds()
    End Sub

    Private Sub CalcFa()
        ' A use code and SubDest pair not listed keeps the previous Fa, which is 0 for a new room.
        ' Codes 5 to 16 share one three-entry table.
        Select Case mDestUso
            Case 0
                Select Case mSubDest
                    Case 1
                        mFa = 0
                    Case 2
                        mFa = 0.2
                    Case 3
                        mFa = 0.4
                    Case 4
                        mFa = 0.5
                    Case 5
                        mFa = 0.6
                    Case 6
                        mFa = 0.9
                End Select
            Case 2, 3
                Select Case mSubDest
                    Case 1
                        mFa = 0
                    Case 2
                        mFa = 0.4
                    Case 3
                        mFa = 0.5
                    Case 4
                        mFa = 0.6
                    Case 5
                        mFa = 0.9
                End Select
            Case 4
                Select Case mSubDest
                    Case 1
                        mFa = 0
                    Case 2
                        mFa = 0
                    Case 3
                        mFa = 0.1
                    Case 4
                        mFa = 0.4
                    Case 5
                        mFa = 0.5
                    Case 6
                        mFa = 0.9
                End Select
            Case 5 To 16
                Select Case mSubDest
                    Case 1
                        mFa = 0
                    Case 2
                        mFa = 0.2
                    Case 3
                        mFa = 0.9
                End Select
            Case 17
                Select Case mSubDest
                    Case 1
                        mFa = 0
                    Case 2
                        mFa = 0.4
                    Case 3
                        mFa = 0.5
                    Case 4
                        mFa = 0.9
                    Case 5
                        mFa = 0.1
                End Select
            Case 18
                Select Case mSubDest
                    Case 1
                        mFa = 0
                    Case 2
                        mFa = 0.2
                    Case 3
                        mFa = 0.5
                    Case 4
                        mFa = 0.9
                End Select
        End Select
        ' Fo and FoRif are both computed from Fa, so they are refreshed after it changes.
        CalcFo()
        CalcFoRif()
    End Sub

    Private Sub CalcFo()        'Fattore di occupazione
        ' IndControlPres values 1–6 choose Foc; any other value keeps the previous Foc.
        Select Case mIndControlPres
            Case 1
                mFoc = 1
            Case 2, 3
                mFoc = 0.95
            Case 4, 5
                mFoc = 0.9
            Case Is = 6
                mFoc = 0.8
        End Select
        ' A value of 1 forces Fo to 1 whatever Fa is; FoRif does not use this switch.
        If mBcentr = 1 Then
            mFo = 1
            Exit Sub
        End If
        ' Same piecewise rule as CalcFoRif but with Foc. Example: Foc 0.8 and Fa 0.4 give 0.8 +
        ' 0.2 - 0.4 = 0.6.
        Select Case mFa
            Case 0 To 0.19999
                mFo = 1 - (1 - mFoc) * mFa / 0.2
            Case 0.2 To 0.89999
                mFo = mFoc + 0.2 - mFa
            Case 0.9 To 1
                mFo = (7 - 10 * mFoc) * (mFa - 1)
        End Select
    End Sub

    ''' <summary>
    ''' Bautom = 1 uses the larger values for each IndD. An IndD outside 1–3 gives 0, which makes
    ''' every Fd equal to 1.
    ''' </summary>
    Private Sub CalcFdc()
        mFdc = 0
        If mBautom = 1 Then
            Select Case mIndD
                Case 1
                    mFdc = 0.75
                Case 2
                    mFdc = 0.77
                Case 3
                    mFdc = 0.85
            End Select
        Else
            Select Case mIndD
                Case 1
                    mFdc = 0.2
                Case 2
                    mFdc = 0.3
                Case 3
                    mFdc = 0.4
            End Select
        End If
        CalcFd()
    End Sub
    Public Property IndLux() As Byte
        Get
            Return mIndLux
        End Get
        Set(value As Byte)
            mIndLux = value
            ' Only Fds depends on IndLux; CalcFds then runs CalcFd.
            CalcFds()
        End Set
    End Property
    Public Property IndD() As Byte
        Get
            Return mIndD
        End Get
        Set(ByVal value As Byte)
            mIndD = value
            ' IndD feeds Cds, Fds and Fdc. CalcCds also reruns CalcFds, and CalcFdc reruns CalcFd
            ' with the new Fdc.
            CalcCds()
            CalcFdc()
        End Set
    End Property
    Public Property Bautom() As Byte
        Get
            Return mBautom
        End Get
        Set(ByVal value As Byte)
            mBautom = value
            CalcFdc()
        End Set
    End Property
    Public Property Bcentr() As Byte
        Get
            Return mBcentr
        End Get
        Set(ByVal value As Byte)
            mBcentr = value
            ' Only Fo uses Bcentr, so FoRif is left as it is.
            CalcFo()
        End Set
    End Property
    Public Property DestUso() As Byte
        Get
            Return mDestUso
        End Get
        Set(ByVal value As Byte)
            mDestUso = value
            ' The use code picks the Fa table, and CalcFa then refreshes Fo and FoRif.
            CalcFa()
        End Set
    End Property
    Public Property SubDest() As Byte
        Get
            Return mSubDest
        End Get
        Set(ByVal value As Byte)
            mSubDest = value
            CalcFa()
        End Set
    End Property
    Public Property IndControlPres() As Byte
        Get
            Return mIndControlPres
        End Get
        Set(ByVal value As Byte)
            mIndControlPres = value
            CalcFo()
            ' FoRif is refreshed along with Fo, although its formula uses the fixed FocRif rather
            ' than Foc.
            CalcFoRif()
        End Set
    End Property
    Public ReadOnly Property Foc As Double
        Get
            Return mFoc
        End Get
    End Property
    Public ReadOnly Property Fa As Double
        Get
            Return mFa
        End Get
    End Property
    Public ReadOnly Property Fo As Double
        Get
            Return mFo
        End Get
    End Property
    ''' <summary>
    ''' Default member: room(n) gives Fd for month n (1–12), the value ClsIllum multiplies into the
    ''' day hours.
    ''' </summary>
    Default Public ReadOnly Property Fd(ByVal Index As Integer) As Double
        Get
            Return mFd(Index)
        End Get
    End Property
    Public ReadOnly Property Fds As Double
        Get
            Return mFds
        End Get
    End Property
    Public ReadOnly Property Fdc As Double
        Get
            Return mFdc
        End Get
    End Property
    Public ReadOnly Property FdAnno As Double
        Get
            Return mFdAnno
        End Get
    End Property

    Public Sub New(ByVal du As Byte)
        ' Stores the code without running CalcFa, so Fa stays 0 until SubDest, DestUso or Apri
        ' triggers the chain.
        mDestUso = du
    End Sub
End Class
