' Keeps the graphical model of one zone: a floor grid, a ceiling, a list of walls, a derived plan
' grid (Pianta) and a list of internal division triples. DefBordi walks the floor's outer edge,
' creating or reusing one wall per edge segment, and rebuilds Pianta as a floor copy with
' wall-thickness strips added. CalcAreaVol then takes gross area from the floor and net area from
' Pianta without those strips, so it needs DefBordi first for net values. Salva and Apri store
' everything in the grafStrutt and grafDivInt tables keyed by zone ID, with IDstrutt -1 for the
' floor, 0 for the ceiling and 1..n for walls.
Imports System.Data.OleDb

Public Class ClsZonaGraf
    ''' <summary>
    ''' The constructor arguments match the IDstrutt codes used in Salva and Apri: -1 for the floor,
    ''' 0 for the ceiling, and each wall's 1-based position.
    ''' </summary>
    Public Pavimento As New ClsStruttGraf(-1), Soffitto As New ClsStruttGraf(0),
           Muri As New List(Of ClsStruttGraf), Pianta As New ClsStruttGraf(-1), DivInt As New List(Of Integer())
    Private mH As Double, mAreaN, mAreaL, mVolL, mVolN As Double, mAzimut As Integer
    Public Sub CalcAreaVol()
        Dim i, j As Integer
        mAreaL = 0
        ' Gross area counts each floor cell with U > 0 as row height H(i) times column width W(j);
        ' cells with U = 0 add nothing.
        For i = 0 To Pavimento.M - 1
            For j = 0 To Pavimento.N - 1
                If Pavimento.Elementi(i)(j).U > 0 Then mAreaL += Pavimento.H(i) * Pavimento.W(j)
            Next
        Next
        ' Gross volume adds the floor and ceiling main-element thicknesses to the height: area 20,
        ' mH 3, thicknesses 0.3 and 0.2 give 20 * 3.5 = 70.
        mVolL = mAreaL * (mH + Pavimento.ElemPrinc.Spess + Soffitto.ElemPrinc.Spess)
        mAreaN = 0
        For i = 0 To Pianta.M - 1
            For j = 0 To Pianta.N - 1
                ' Net area also skips cells with bTrasp 2, which DefBordi sets on wall strips, so
                ' wall thickness is left out; net volume uses mH alone.
                If Pianta.Elementi(i)(j).U > 0 AndAlso Pianta.Elementi(i)(j).bTrasp < 2 Then mAreaN += Pianta.H(i) * Pianta.W(j)
            Next
        Next
        mVolN = mAreaN * mH
    End Sub
    Public ReadOnly Property AreaL() As Double
        Get
            Return mAreaL
        End Get
    End Property
    Public ReadOnly Property AreaN() As Double
        Get
            Return mAreaN
        End Get
    End Property
    Public ReadOnly Property VolL() As Double
        Get
            Return mVolL
        End Get
    End Property
    Public ReadOnly Property VolN() As Double
        Get
            Return mVolN
        End Get
    End Property
    Public Sub AddDivInt(ByVal indElem As Integer, ByVal indW As Integer, ByVal indH As Integer,
                         ByVal bAdd As Byte)
        ' Each triple is stored as element index, width index, height index, the order in which
        ' DefDivInt passes them to InsDiv.
        DivInt.Add({indElem, indW, indH})
    End Sub
    ''' <summary>
    ''' DefBordi replaces Pianta with a fresh floor clone, so divisions applied before it are lost
    ''' and must be applied again afterwards.
    ''' </summary>
    Public Sub DefDivInt()
        For Each dv As Integer() In DivInt
            Pianta.InsDiv(dv(0), dv(1), dv(2))
        Next
    End Sub
    Public Sub DefBordi()
        Dim cMuro As Integer, iMax, jMax, iBottom, jBottom As Integer,
            wBott(), W As Double
        Dim ip, jp, ib, jb As Integer
        Dim iPrec, jPrec As Integer
        Dim penMuro As Pen
    'cerco intersezione pavimento-perim. esterno
        iMax = Pavimento.M
        ' Scans column 0 upward from the last row for the lowest occupied cell, which becomes the
        ' perimeter start; if the whole column is empty, walls and Pianta are left untouched.
        Do While Pavimento.Elementi(iMax - 1)(0).U = 0
            iMax -= 1
            If iMax = 0 Then Exit Sub
        Loop
        iBottom = iMax
        jBottom = 0
        jMax = 0

        ' Pianta is rebuilt from the floor on every call so strips from an earlier call do not
        ' pile up.
        Pianta = Pavimento.Clone
        ' Ends once at least one wall has been handled and the position is back at (iBottom,
        ' jBottom); inside the loop iMax and jMax change only through the Riga call, and the cMuro
        ' > 100 check bounds the loop otherwise.
        Do While Not ((cMuro > 0 AndAlso iMax = iBottom) And jMax = jBottom)
            cMuro += 1

            iPrec = iMax
            jPrec = jMax
            ' Existing walls are reused in order and keep their settings; only missing ones are
            ' created, at the zone height.
            If Muri.Count < cMuro Then
                Muri.Add(New ClsStruttGraf(cMuro))
                Muri(cMuro - 1).Htot = mH
            End If
            ' The pen colour follows the wall's BambConf: 0 blue, 1 green, 2 red, anything else
            ' black.
            Select Case Muri(cMuro - 1).BambConf
                Case 0
                    penMuro = New Pen(Brushes.Blue)
                Case 1
                    penMuro = New Pen(Brushes.Green)
                Case 2
                    penMuro = New Pen(Brushes.Red)
                Case Else
                    penMuro = New Pen(Brushes.Black)
            End Select
            penMuro.Width = 2.0!
            wBott = Pavimento.Riga(iMax, jMax, cMuro, penMuro, mAzimut)
            ' Element 0 of Riga's result becomes the wall's total width and element 1 its
            ' orientation.
            Muri(cMuro - 1).Wtot = wBott(0)
            Muri(cMuro - 1).Orient = wBott(1)

            ' Both corners are turned from floor indices into Pianta indices, because Pianta gains
            ' a row or column on every pass.
            ip = iPrec
            jp = jPrec
            ' Indici tabella Pianta
            Call IndPianta(ip, jp)
            ib = iMax
            jb = jMax
            Call IndPianta(ib, jb)
            '
            If iMax = iPrec Then
                If jMax > jPrec Then
                    W = Pianta.H(ib - 1)
                    Call Pianta.DivRiga(ib)
                    Pianta.H(ib) = Muri(cMuro - 1).ElemPrinc.Spess
                    Pianta.H(ib - 1) = W - Muri(cMuro - 1).ElemPrinc.Spess
                    If jp > 0 AndAlso Pianta.Elementi(ib)(jp - 1).U > 0 Then
                        Pianta.Elementi(ib)(jp - 1) = Muri(cMuro - 1).ElemPrinc.Clone(False)
                        Pianta.Elementi(ib)(jp - 1).bTrasp = 2
                    End If
                    For j As Integer = jp To jb - 1
                        Pianta.Elementi(ib)(j) = Muri(cMuro - 1).ElemPrinc.Clone(False)
                        Pianta.Elementi(ib)(j).bTrasp = 2
                    Next
                Else
                    ' Moving left, row ib becomes the Spess-thick strip and the new row ib+1 keeps
                    ' the rest; cells jb..jp-1 are filled, plus cell jp if it is inside the grid
                    ' and occupied.
                    W = Pianta.H(ib)
                    Call Pianta.DivRiga(ib + 1)
                    Pianta.H(ib) = Muri(cMuro - 1).ElemPrinc.Spess
                    Pianta.H(ib + 1) = W - Muri(cMuro - 1).ElemPrinc.Spess
                    For j As Integer = jb To jp - 1
                        Pianta.Elementi(ib)(j) = Muri(cMuro - 1).ElemPrinc.Clone(False)
                        Pianta.Elementi(ib)(j).bTrasp = 2
                    Next
                    If jp < Pianta.N AndAlso Pianta.Elementi(ib)(jp).U > 0 Then
                        Pianta.Elementi(ib)(jp) = Muri(cMuro - 1).ElemPrinc.Clone(False)
                        Pianta.Elementi(ib)(jp).bTrasp = 2
                    End If
                End If
            ElseIf iMax < iPrec Then
                ' A falling row index means moving up: column jb-1 is split and the new column jb
                ' becomes the strip for rows ib..ip-1, plus row ip if it is inside the grid and
                ' occupied.
                W = Pianta.W(jb - 1)
                Call Pianta.DivCol(jb)
                Pianta.W(jb) = Muri(cMuro - 1).ElemPrinc.Spess
                Pianta.W(jb - 1) = W - Muri(cMuro - 1).ElemPrinc.Spess
                For i As Integer = ib To ip - 1
                    Pianta.Elementi(i)(jb) = Muri(cMuro - 1).ElemPrinc.Clone(False)
                    Pianta.Elementi(i)(jb).bTrasp = 2
                Next
                If ip < Pianta.M AndAlso Pianta.Elementi(ip)(jb).U > 0 Then
                    Pianta.Elementi(ip)(jb) = Muri(cMuro - 1).ElemPrinc.Clone(False)
                    Pianta.Elementi(ip)(jb).bTrasp = 2
                End If
            Else
                ' Otherwise moving down: column jb becomes the strip and the new column jb+1 keeps
                ' the rest; rows ip..ib-1 are filled, plus row ip-1 if it is occupied.
                W = Pianta.W(jb)
                Call Pianta.DivCol(jb + 1)
                Pianta.W(jb) = Muri(cMuro - 1).ElemPrinc.Spess
                Pianta.W(jb + 1) = W - Muri(cMuro - 1).ElemPrinc.Spess
                If ip > 0 AndAlso Pianta.Elementi(ip - 1)(jb).U > 0 Then
                    Pianta.Elementi(ip - 1)(jb) = Muri(cMuro - 1).ElemPrinc.Clone(False)
                    Pianta.Elementi(ip - 1)(jb).bTrasp = 2
                End If
                For i As Integer = ip To ib - 1
                    Pianta.Elementi(i)(jb) = Muri(cMuro - 1).ElemPrinc.Clone(False)
                    Pianta.Elementi(i)(jb).bTrasp = 2
                Next
            End If
            If cMuro > 100 Then Exit Do
        Loop

        ' Walls left over from a longer earlier perimeter are removed, going backwards so the
        ' remaining indices stay valid.
        If Muri.Count > cMuro Then
            For i As Integer = Muri.Count - 1 To cMuro Step -1
                Muri.RemoveAt(i)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Maps floor indices to Pianta indices by cumulative size. Floor widths 5,5 and Pianta widths
    ''' 4.7,0.3,5 with jP = 1 give wTmp 5; Pianta reaches only 4.7, so one more column is added and
    ''' jP becomes 2.
    ''' </summary>
    Private Sub IndPianta(ByRef iP As Integer, ByRef jP As Integer)
        Dim wTmp, wPTmp, hTmp, hPTmp, aa As Double

        wTmp = 0
        wPTmp = 0
        For j As Integer = 0 To jP - 1
            wTmp += Pavimento.W(j)
            wPTmp += Pianta.W(j)
        Next
        ' The tolerance keeps rounding in the sums from pushing the index one column or row too
        ' far.
        aa = 0.000001
        Do While wPTmp < wTmp - aa
            wPTmp += Pianta.W(jP)
            jP += 1
        Loop

        hTmp = 0
        hPTmp = 0
        For i As Integer = 0 To iP - 1
            hTmp += Pavimento.H(i)
            hPTmp += Pianta.H(i)
        Next
        Do While hPTmp < hTmp - aa
            hPTmp += Pianta.H(iP)
            iP += 1
        Loop
    End Sub
    ''' <summary>
    ''' Pianta is not copied; the clone keeps a fresh one until DefBordi runs. H and Azimut are set
    ''' through their properties, so wall heights are synced and the azimuth is normalised.
    ''' </summary>
    Public Function Clone() As ClsZonaGraf
        Dim z As New ClsZonaGraf
        z.Pavimento = Pavimento.Clone
        z.Soffitto = Soffitto.Clone
        For Each m As ClsStruttGraf In Muri
            z.Muri.Add(m.Clone)
        Next
        z.H = mH
        z.Azimut = mAzimut
        For Each d As Integer() In DivInt
            z.DivInt.Add({d(0), d(1), d(2)})
        Next
        Return z
    End Function
    Public Sub Salva(ByRef cnn As OleDbConnection, ByVal ID As Integer)
        Pavimento.Salva(cnn, ID, -1)

        ' Azimut is written onto the floor's row (IDstrutt -1), and a failure of this update is
        ' ignored.
        Dim cmd As New OleDbCommand("UPDATE grafStrutt SET azimut=" & mAzimut & " WHERE IDzona=" & ID & " AND IDstrutt=-1", cnn)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Soffitto.Salva(cnn, ID, 0)

        For i As Integer = 1 To Muri.Count
            Muri(i - 1).Salva(cnn, ID, i)
        Next

        Dim cc As Integer
        ' Divisions are inserted with IDdiv 1..n in list order, which Apri uses to read them back
        ' in the same order.
        For Each dv As Integer() In DivInt
            cc += 1
            cmd.CommandText = String.Format("INSERT INTO grafDivInt " _
                                          & "(IDzona,IDdiv,IndElem,IndW,IndH) VALUES " _
                                          & "({0},{1},{2},{3},{4})",
                                            ID, cc, dv(0), dv(1), dv(2))
            cmd.ExecuteNonQuery()
        Next

    End Sub
    Public Sub Apri(ByRef cnn As OleDbConnection, ByVal ID As Integer)
        Soffitto.Apri(cnn, ID, 0)

        Pavimento.Apri(cnn, ID, -1)
        Dim cmd As New OleDbCommand("SELECT azimut FROM grafStrutt WHERE IDzona=" & ID & " AND IDstrutt=-1", cnn)
        Try
            ' If the query fails, the azimuth falls back to 0.
            mAzimut = cmd.ExecuteScalar
        Catch ex As Exception
            mAzimut = 0
        End Try

        ' Walls are rebuilt in IDstrutt order, and each loads its own data; if the reader cannot
        ' be opened, the method returns with the wall list empty.
        Muri.Clear()
        cmd.CommandText = "SELECT * FROM grafStrutt WHERE IDzona=" & ID & " AND IDstrutt>0 ORDER BY IDstrutt"
        Dim rwStr As OleDbDataReader
        Try
            rwStr = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        Do While rwStr.Read
            Dim str As New ClsStruttGraf(rwStr.Item("IDstrutt"))
            str.Apri(cnn, ID, str.IDstrutt)
            Muri.Add(str)
        Loop
        rwStr.Close()

        DivInt.Clear()
        cmd.CommandText = String.Format("SELECT * FROM grafDivInt WHERE " _
                                      & "IDzona={0} ORDER BY IDdiv", ID)
        Try
            rwStr = cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        Do While rwStr.Read
            ' Column values are converted to Integer as the triple array is built.
            DivInt.Add({rwStr.Item("IndElem"), rwStr.Item("IndW"), rwStr.Item("IndH")})
        Loop
        rwStr.Close()
    End Sub
    Public Property H() As Double
        Get
            Return mH
        End Get
        Set(ByVal value As Double)
            mH = value
            ' Only positive heights are passed on to the walls' Htot; zero or negative values are
            ' stored but not propagated.
            If mH > 0 Then
                For Each m As ClsStruttGraf In Muri
                    m.Htot = mH
                Next
            End If
        End Set
    End Property
    Public Property Azimut() As Integer
        Get
            Return mAzimut
        End Get
        Set(ByVal value As Integer)
            mAzimut = value
            ' Normalises to 0..7 in steps of 8: -3 becomes 5 and 10 becomes 2.
            Do While mAzimut < 0
                mAzimut += 8
            Loop
            Do While mAzimut >= 8
                mAzimut -= 8
            Loop
        End Set
    End Property

    Public Sub Inizializza(ByVal AL As Double, ByVal VL As Double)
        If mH = 0 Then mH = 3
        ' Acts only on a single-cell floor of zero area. Area falls back to VL / mH, then to 1: AL
        ' 0, VL 48, mH 3 give 16, so the floor and ceiling become 4 x 4 and walls are added up to
        ' four, each 4 wide and mH high.
        If Pavimento.N * Pavimento.M = 1 And Pavimento.W(0) * Pavimento.H(0) = 0 Then
            If AL = 0 Then AL = VL / mH
            If AL = 0 Then AL = 1
            Pavimento.W(0) = Math.Sqrt(AL)
            Pavimento.H(0) = Math.Sqrt(AL)
            Soffitto.W(0) = Math.Sqrt(AL)
            Soffitto.H(0) = Math.Sqrt(AL)
            If Muri.Count < 4 Then
                Dim m As ClsStruttGraf
                For i As Integer = Muri.Count + 1 To 4
                    m = New ClsStruttGraf(i)
                    m.W(0) = Math.Sqrt(AL)
                    m.H(0) = mH
                    Muri.Add(m)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' The change is applied to every structure, Pianta included, so the plan view matches the
    ''' floor.
    ''' </summary>
    Public Sub CambiaColore(ByVal dsc As String, ByVal clr As Color, ByVal bPon As Byte)
        Pavimento.CambiaColore(dsc, clr, bPon)
        Pianta.CambiaColore(dsc, clr, bPon)
        Soffitto.CambiaColore(dsc, clr, bPon)
        For Each m As ClsStruttGraf In Muri
            m.CambiaColore(dsc, clr, bPon)
        Next
    End Sub
End Class
