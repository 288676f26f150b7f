' Models a wall, floor or ceiling as a grid of elements, stores it in OleDb tables and draws it on
' a bitmap. Elementi holds rows of ClsElemGraf cells, W holds one width per column and H one
' height per row, and M and N are read from Elementi, so the two lists must stay aligned with the
' grid. ImpostaGraf must run before Disegna, because it creates the Graphics in g, the scale
' mScala and the pixel origin x0,y0 that DefNxy turns into the edge arrays nx and ny. A mouse
' position goes through CoordGrafToFis and then PuntoToInd, and the signed index pair it returns
' is what EvidPon, EvidMat, BaddMat, InsPon, SelPon, InsDiv and the delete methods take. Salva and
' Apri use the same keys: cells are saved 1-based, and the main element ElemPrinc is saved at
' i=j=0.
Imports System.Windows.Forms
Imports torvemex.base
Imports System.Data.OleDb
Imports System.Drawing

''' <summary>
''' Grid geometry is in model units, and drawing converts it to pixels through mScala. In the index
''' pairs used by the selection methods, a positive value names a grid line and a negative value
''' names a span between lines.
''' </summary>
Public Class ClsStruttGraf
    ''' <summary>
    ''' Reference element for the whole structure. ElimDiv copies it back into a cell when a
    ''' partition is removed, and it is stored at position (0,0).
    ''' </summary>
    Public ElemPrinc As New ClsElemGraf
    ''' <summary>
    ''' Outer list is rows (index i, height H(i)) and inner lists are columns (index j, width W(j)).
    ''' The constructor guarantees at least one row with one cell.
    ''' </summary>
    Public Elementi As New List(Of List(Of ClsElemGraf))
    Private mIDstrutt As Integer
    Public W As New List(Of Double)
    Public H As New List(Of Double)
    Public img As Image
    ''' <summary>
    ''' Pixel origin of the grid's top-left corner, drawn size of the grid, and bitmap size. All are
    ''' set by ImpostaGraf.
    ''' </summary>
    Private x0, y0, hPix, wPix, hImg, wImg As Integer
    Private mScala As Double
    Private nx(), ny() As Single '-- coordinate spigoli elementi nella griglia
    ''' <summary>
    ''' Holds the index pairs currently selected. Its count decides whether Disegna draws joints and
    ''' whether ElimElem offers to delete a row or column.
    ''' </summary>
    Public SelMat As New List(Of Integer())  '-- matrice selezionata (coord puntamento mouse)
    ''' <summary>
    ''' Used as the index into a joint's Perc array. Apri, InsPon and Disegna read it, so it must be
    ''' set before they run.
    ''' </summary>
    Public Orient As Integer = 0
    Public BambConf As Integer     '-- zona non riscaldata/riscaldata confinante
    Public IDzoConf As Integer     '-- zona confinante
    Private mArea As Double
    Private mHt As Double
    Private g As Graphics
    ''' <summary>
    ''' Only cells with U &gt; 0 count. Area is the sum of their width times height, and Ht is the
    ''' same sum weighted by U. Example: one 2×3 cell with U=0.5 gives Area 6 and Ht 3.
    ''' </summary>
    Public Sub CalcArea()
        mArea = 0 : mHt = 0
        For i = 0 To M - 1
            For j = 0 To N - 1
                If Elementi(i)(j).U > 0 Then
                    mArea += W(j) * H(i)
                    mHt += Elementi(i)(j).U * W(j) * H(i)
                End If
            Next
        Next
    End Sub
    Public ReadOnly Property Area() As Double
        Get
            Area = mArea
        End Get
    End Property

    Public ReadOnly Property Ht() As Double
        Get
            Ht = mHt
        End Get
    End Property

    Public ReadOnly Property IDstrutt() As Integer
        Get
            IDstrutt = mIDstrutt
        End Get
    End Property

    ''' <summary>
    ''' Deep copy: every cell is cloned and the W and H values are copied into fresh lists. The
    ''' graphic state (img, g, nx, ny, scale) and SelMat are not copied, so the clone needs
    ''' ImpostaGraf before drawing.
    ''' </summary>
    Public Function Clone() As ClsStruttGraf
        Clone = New ClsStruttGraf(mIDstrutt)
        Clone.ElemPrinc = ElemPrinc.Clone(False)
        ' The constructor has already put one default cell and one zero width and height in the
        ' clone. Clearing first keeps those out of the copy.
        Clone.Elementi.Clear()
        For Each colonna In Elementi
            Clone.Elementi.Add(New List(Of ClsElemGraf))
            For Each riga As ClsElemGraf In colonna
                Clone.Elementi.Last.Add(riga.Clone(True))
            Next
        Next
        Clone.W.Clear()
        For Each elem In W
            Clone.W.Add(elem)
        Next
        Clone.H.Clear()
        For Each elem In H
            Clone.H.Add(elem)
        Next

        Clone.Orient = Orient
        Clone.BambConf = BambConf
        Clone.IDzoConf = IDzoConf
    End Function

    ''' <summary>
    ''' Replaces this structure's rows in three tables by deleting and then inserting. The spess
    ''' rows use tipo 0 for column widths and tipo 1 for row heights, with nr counting from 1.
    ''' </summary>
    Public Sub Salva(ByRef cnn As OleDbConnection, ByVal IDzona As Integer, ByVal IDstrutt As Integer)
        Dim Cmd As New OleDbCommand("DELETE FROM grafStrutt WHERE IDzona=" & IDzona & " AND IDstrutt=" & IDstrutt, cnn)
        Try
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' A failing DELETE is taken to mean the tables are missing, so they are created and
            ' the INSERT below runs on the new table.
            CreaTabella(cnn)
        End Try
        Cmd.CommandText = "INSERT INTO grafStrutt (IDzona,IDstrutt,bAmbConf,IDzoConf) " &
                        "VALUES (" & IDzona & "," & IDstrutt & "," & BambConf & "," & IDzoConf & ")"
        Cmd.ExecuteNonQuery()

        Cmd.CommandText = "DELETE FROM grafSpess WHERE IDzona=" & IDzona & " AND IDstrutt=" & IDstrutt
        Try
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        For i = 1 To N
            Cmd.CommandText = "INSERT INTO grafSpess (IDzona,IDstrutt,tipo,nr,spess) " &
                            "VALUES (" & IDzona & "," & IDstrutt & ","
            Cmd.CommandText &= "0," & i & "," & ZenvozoUtil.VirgPunto(W(i - 1).ToString) & ")"
            Cmd.ExecuteNonQuery()
        Next
        For i = 1 To M
            Cmd.CommandText = "INSERT INTO grafSpess (IDzona,IDstrutt,tipo,nr,spess) " &
                            "VALUES (" & IDzona & "," & IDstrutt & ","
            Cmd.CommandText &= "1," & i & "," & ZenvozoUtil.VirgPunto(H(i - 1).ToString) & ")"
            Cmd.ExecuteNonQuery()
        Next


        Cmd.CommandText = "DELETE FROM grafElem WHERE IDzona=" & IDzona & " AND IDstrutt=" & IDstrutt
        Try
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Creation of the grafElem table is handled by the element class, so any cell instance
            ' can do it.
            Elementi(0)(0).CreaTabella(cnn)
        End Try
        ' Position (0,0) marks the main element. Apri sends any row with i*j = 0 back to
        ' ElemPrinc.
        ElemPrinc.Salva(cnn, IDzona, IDstrutt, 0, 0)
        For i = 1 To Elementi.Count
            For j = 1 To Elementi(0).Count
                Elementi(i - 1)(j - 1).Salva(cnn, IDzona, IDstrutt, i, j)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the tables in a fixed order: connection data, then sizes, then cells,
    ''' then joints. Any query that throws ends the load early and leaves what was already read in
    ''' place.
    ''' </summary>
    Public Sub Apri(ByRef cnn As OleDbConnection, ByVal IDzona As Integer, ByVal IDstrutt As Integer)
        Dim Cmd As New OleDbCommand("SELECT * FROM grafStrutt WHERE IDzona=" & IDzona & " AND IDstrutt=" & IDstrutt, cnn)
        Dim RS As OleDbDataReader
        Try
            RS = Cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        RS.Read()
        BambConf = RS("bAmbConf")
        IDzoConf = RS("IDzoConf")
        RS.Close()

        ' Ordering by tipo puts all widths (tipo 0) before heights (tipo 1), and nr keeps each
        ' list in saved order.
        Cmd.CommandText = "SELECT * FROM grafSpess WHERE IDzona=" & IDzona & " AND IDstrutt=" & IDstrutt & " ORDER BY tipo,nr"
        Try
            RS = Cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        H.Clear() : W.Clear()
        Do While RS.Read
            If RS("tipo") = 1 Then
                H.Add(RS("spess"))
            Else
                W.Add(RS("spess"))
            End If
        Loop
        RS.Close()

        ' The grid shape comes only from the numbers of stored heights and widths. Cells with no
        ' saved row stay as default elements.
        Elementi.Clear()
        For i = 1 To H.Count
            Elementi.Add(New List(Of ClsElemGraf))
            For j = 1 To W.Count
                Elementi(i - 1).Add(New ClsElemGraf)
            Next
        Next

        Cmd.CommandText = "SELECT * FROM grafElem WHERE IDzona=" & IDzona & " AND IDstrutt=" & IDstrutt & " ORDER BY i,j"
        Try
            RS = Cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        Do While RS.Read
            Dim e As New ClsElemGraf
            e.Apri(RS)
            If RS("i") * RS("j") = 0 Then
                ElemPrinc = e.Clone(False)
            Else
                Elementi(RS("i") - 1)(RS("j") - 1) = e.Clone(False)
            End If
        Loop
        RS.Close()

        Cmd.CommandText = "SELECT * FROM grafPonti WHERE IDzona=" & IDzona & " AND IDstrutt=" & IDstrutt & " ORDER BY i,j,bTipo"
        Try
            RS = Cmd.ExecuteReader
        Catch ex As Exception
            Exit Sub
        End Try
        Do While RS.Read
            Dim e As New ClsGiunto
            e.Apri(RS)

            ' Joints are stored with their percentage in slot 0. For an oriented structure that
            ' value is moved to the slot for the current Orient.
            If Orient > 0 Then
                e.Perc(Orient) = e.Perc(0)
                e.Perc(0) = 0
            End If
            If RS("i") * RS("j") > 0 Then
                With Elementi(RS("i") - 1)(RS("j") - 1)
                    ' bTipo picks the edge: 1 is the top edge (ponteH), 2 the left edge (ponteV),
                    ' 3 the bottom edge (ponteH1) and 4 the right edge (ponteV1). This is how
                    ' DisegnaPonti draws them.
                    Select Case RS("bTipo")
                        Case 1 : .ponteH = e.Clone
                        Case 2 : .ponteV = e.Clone
                        Case 3 : .ponteH1 = e.Clone
                        Case 4 : .ponteV1 = e.Clone
                    End Select
                End With
            End If
        Loop
        RS.Close()
    End Sub

    ''' <summary>
    ''' Creates grafStrutt and grafSpess only. Each CREATE reports its own error, so a failure on
    ''' the first does not stop the second.
    ''' </summary>
    Private Sub CreaTabella(ByRef cnn As OleDbConnection)
        Dim Sql As String
        Sql = "CREATE TABLE grafStrutt (
        IDzona INTEGER DEFAULT 0,
        IDstrutt INTEGER DEFAULT 0,
        bAmbConf INTEGER DEFAULT 0,
        IDzoConf INTEGER DEFAULT 0)"
        Dim Cmd As New OleDbCommand(Sql, cnn)
        Try
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Sql = "CREATE TABLE grafSpess (
        IDzona INTEGER DEFAULT 0,
        IDstrutt INTEGER DEFAULT 0,
        tipo BYTE DEFAULT 0,
        nr INTEGER DEFAULT 0,
        spess DOUBLE DEFAULT 0)"
        Cmd.CommandText = Sql
        Try
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts as a single 1×1 cell with zero width and height, so M and N are always at least 1 and
    ''' row 0 always exists.
    ''' </summary>
    Public Sub New(ByVal ts As Integer)
        mIDstrutt = ts
        Elementi.Add(New List(Of ClsElemGraf))
        Elementi(0).Add(New ClsElemGraf)
        W.Add(0) : H.Add(0)
    End Sub

    Public ReadOnly Property M() As Integer
        Get
            M = Elementi.Count
        End Get
    End Property

    Public ReadOnly Property N() As Integer
        Get
            N = Elementi(0).Count
        End Get
    End Property

    Public Property Wtot() As Double
        Get
            Wtot = 0
            For t = 0 To W.Count - 1
                Wtot += W(t)
            Next
        End Get
        Set(ByVal value As Double)
            Dim ws As Double = 0
            Dim i As Integer = 0
            Do While ws <= value And i < W.Count
                ws += W(i) : i += 1
            Loop
            i -= 1
            ws -= W(i)
            W(i) = value - ws
            For t = i + 1 To W.Count - 1
                W(t) = 0
            Next
        End Set
    End Property

    Public Property Htot() As Double
        Get
            Htot = 0
            For t = 0 To H.Count - 1
                Htot += H(t)
            Next
        End Get
        Set(ByVal value As Double)
            Dim hs As Double = 0
            Dim i As Integer = H.Count - 1
            Do While hs <= value And i >= 0
                hs += H(i) : i -= 1
            Loop
            i += 1
            hs -= H(i)
            H(i) = value - hs
            For t = 0 To i - 1
                H(t) = 0
            Next
        End Set
    End Property

    ''' <summary>
    ''' Prepares a bitmap of the given size and fits the whole grid inside it with margins ofX and
    ''' ofY on each side. If the bitmap cannot be created, or the total width or height is 0, g is
    ''' left Nothing and Disegna does nothing.
    ''' </summary>
    Public Sub ImpostaGraf(ByVal dimX As Integer, ByVal dimY As Integer, Optional ByVal ofX As Integer = 40, Optional ByVal ofY As Integer = 40)
        wImg = dimX : hImg = dimY

        Try
            img = New Bitmap(wImg, hImg)
        Catch ex As Exception
            g = Nothing
            Exit Sub
        End Try
        g = Graphics.FromImage(img)
        g.FillRectangle(Brushes.White, 0, 0, wImg, hImg)
        If Htot * Wtot = 0 Then g = Nothing : Exit Sub
        Dim wf, hf As Double

        wf = CSng((wImg - 2 * ofX) / Wtot)
        hf = CSng((hImg - 2 * ofY) / Htot)
        ' The smaller of the two ratios is used so the grid fits both ways without distortion.
        ' Example: a 400×300 image with 40 margins and a 4×2 grid gives wf=80 and hf=110, so the
        ' scale is 80, the grid is 320×160 pixels and the origin is (40,70).
        If hf < wf Then
            mScala = hf
        Else
            mScala = wf
        End If
        wPix = Wtot * mScala
        hPix = Htot * mScala
        y0 = (hImg - hPix) / 2
        x0 = (wImg - wPix) / 2

        DefNxy()
    End Sub

    ''' <summary>
    ''' Draws joints as 3-pixel lines on cell edges, coloured by the joint that owns the edge. Outer
    ''' edges are drawn whenever the adjoining cell has U &gt; 0. An inner edge is drawn only if a
    ''' cell on either side has U &gt; 0 and either the owning cell's joint has Psi ≠ 0 or the two
    ''' cells' descriptions differ.
    ''' </summary>
    Public Sub DisegnaPonti()
        Dim p As New Pen(Brushes.Black, 3)

        For j = 0 To N - 1
            If Elementi(0)(j).U > 0 Then
                p.Color = Elementi(0)(j).ponteH.Colore
                g.DrawLine(p, nx(j), ny(0), nx(j + 1), ny(0))
            End If
        Next
        For i = 1 To M - 1
            For j = 0 To N - 1
                If Elementi(i)(j).U + Elementi(i - 1)(j).U > 0 AndAlso
                        (Elementi(i)(j).ponteH.Psi <> 0 Or Elementi(i)(j).Descr <> Elementi(i - 1)(j).Descr) Then
                    p.Color = Elementi(i)(j).ponteH.Colore
                    g.DrawLine(p, nx(j), ny(i), nx(j + 1), ny(i))
                End If
            Next
        Next
        For j = 0 To N - 1
            If Elementi(M - 1)(j).U > 0 Then
                p.Color = Elementi(M - 1)(j).ponteH1.Colore
                g.DrawLine(p, nx(j), ny(M), nx(j + 1), ny(M))
            End If
        Next

        For i = 0 To M - 1
            If Elementi(i)(0).U > 0 Then
                p.Color = Elementi(i)(0).ponteV.Colore
                g.DrawLine(p, nx(0), ny(i), nx(0), ny(i + 1))
            End If
        Next
        For j = 1 To N - 1
            For i = 0 To M - 1
                If Elementi(i)(j - 1).U + Elementi(i)(j).U > 0 AndAlso
                        (Elementi(i)(j).ponteV.Psi <> 0 Or Elementi(i)(j - 1).Descr <> Elementi(i)(j).Descr) Then
                    p.Color = Elementi(i)(j).ponteV.Colore
                    g.DrawLine(p, nx(j), ny(i), nx(j), ny(i + 1))
                End If
            Next
        Next
        For i = 0 To M - 1
            If Elementi(i)(N - 1).U > 0 Then
                p.Color = Elementi(i)(N - 1).ponteV1.Colore
                g.DrawLine(p, nx(N), ny(i), nx(N), ny(i + 1))
            End If
        Next
        p.Dispose()
    End Sub

    ''' <summary>
    ''' Pixel positions of the grid lines. nx has W.Count+1 entries, with nx(j) as the left edge of
    ''' column j and nx(N) as the right border; ny works the same way for rows.
    ''' </summary>
    Public Sub DefNxy()
        ReDim nx(0 To W.Count), ny(0 To H.Count)
        nx(0) = x0 : ny(0) = y0
        For j = 1 To W.Count
            nx(j) = nx(j - 1) + CSng(W(j - 1) * mScala)
        Next
        For i = 1 To H.Count
            ny(i) = ny(i - 1) + CSng(H(i - 1) * mScala)
        Next
    End Sub

    ''' <summary>
    ''' bP selects the drawing mode. bP=1 draws the cells in grey, adds the numbers, and draws
    ''' joints when nothing is selected. bP=0 draws colours with numbers. Any bP of 2 or more draws
    ''' only the cells.
    ''' </summary>
    Public Sub Disegna(ByVal bP As Byte)
        If g Is Nothing Then Exit Sub
        DefNxy()
        g.FillRectangle(Brushes.White, 0, 0, wImg, hImg)
        Dim x1, x2, y1, y2 As Single
        Dim br As SolidBrush
        Dim clr As New Color
        For i = 1 To H.Count
            y1 = ny(i - 1)
            y2 = ny(i)
            For j = 1 To N
                x1 = nx(j - 1)
                x2 = nx(j)
                If Elementi(i - 1)(j - 1).U > 0 Then
                    ' A transparent or pure black colour counts as unset. The default chosen here
                    ' is written back into the element, so it stays after drawing.
                    If Elementi(i - 1)(j - 1).Colore = Color.Transparent Or
                            (Elementi(i - 1)(j - 1).Colore.R = 0 AndAlso Elementi(i - 1)(j - 1).Colore.G = 0 AndAlso
                             Elementi(i - 1)(j - 1).Colore.B = 0) Then

                        If Orient <= 0 And Elementi(i - 1)(j - 1).bTrasp < 2 Then
                            Elementi(i - 1)(j - 1).Colore = ZenvozoGraf.Colore("CLS")
                        Else
                            Elementi(i - 1)(j - 1).Colore = ZenvozoGraf.Colore("MUR")
                        End If
                    End If
                    clr = Elementi(i - 1)(j - 1).Colore
                    If bP = 1 Then clr = ZenvozoGraf.Grigio(clr)
                    br = New SolidBrush(clr)
                Else
                    ' Cells with U = 0 get a transparent fill but still get the black outline, so
                    ' the full grid stays visible.
                    br = New SolidBrush(Color.Transparent)
                End If
                If Not br Is Nothing Then
                    g.FillRectangle(br, x1, y1, x2 - x1, y2 - y1)
                    g.DrawRectangle(Pens.Black, x1, y1, x2 - x1, y2 - y1)
                    br.Dispose()
                End If
            Next
        Next
        If bP < 2 Then ScriviNumeri()
        If bP = 1 And SelMat.Count = 0 Then
            DisegnaPonti()
        End If
        Try
            g.Flush()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes row numbers to the right of the grid, column numbers below it, and a title at the
    ''' top-left. The title depends on mIDstrutt (-1 floor, 0 ceiling, otherwise a wall) and, for
    ''' walls, on BambConf.
    ''' </summary>
    Protected Sub ScriviNumeri()
        Dim f As New Font("Microsoft Sans Serif", 10)
        Dim xn As Single = x0 + wPix + 10
        Dim y1 As Single = ny(0)
        For i = 1 To M
            ' This local y0 hides the field only inside the loop. The yn computation below uses
            ' the field y0 again.
            Dim y0 As Single = y1
            y1 = y0 + CSng(H(i - 1) * mScala)
            g.DrawString(i.ToString, f, Brushes.Black, xn, (y0 + y1) / 2 - f.Size)
        Next

        Dim yn As Single = y0 + hPix + 10
        Dim x1 As Single = nx(0)
        For j = 1 To N
            Dim x0 As Single = x1
            x1 = x0 + CSng(W(j - 1) * mScala)
            g.DrawString(j.ToString, f, Brushes.Black, (x0 + x1) / 2 - f.Size / 2, yn)
        Next

        f = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
        Dim x As String
        Select Case mIDstrutt
            Case -1 : x = "Pavimento"
            Case 0 : x = "Soffitto"
            Case Else
                x = "Parete " & mIDstrutt & vbCrLf
                Select Case BambConf
                    Case 0
                        x &= "verso " & ZenvozoStringhe.Sorient(Orient, 0)
                    Case 1
                        ' IDzoConf 0 means a generic adjoining zone. Other values are 1-based
                        ' indices into the zone lists.
                        If IDzoConf = 0 Then
                            x &= "verso zona non riscaldata"
                        Else
                            x &= "verso " & Prog.edif.zoneU(IDzoConf - 1).Descr
                        End If
                    Case 2
                        If IDzoConf = 0 Then
                            x &= "verso zona riscaldata"
                        Else
                            x &= "verso " & Prog.edif.zoneH(IDzoConf - 1).Descr
                        End If
                    Case -1
                        x &= "controterra"
                End Select
        End Select
        g.DrawString(x, f, Brushes.Black, 0, 0)
    End Sub

    ''' <summary>
    ''' Follows the outline of the filled cells from grid node (i,j) in one straight run, draws it
    ''' with pen P and a label k, and returns {length in model units, direction}. Because i and j
    ''' are ByRef and end at the last node reached, repeated calls walk around the outline.
    ''' </summary>
    Public Function Riga(ByRef i As Integer, ByRef j As Integer, ByVal k As Integer, ByVal P As Pen, ByVal azim As Integer) As Double()
        Dim l As Double
        Dim bro As Integer     '--orientamento del percorso solo per la quota

        Dim xi As Single = nx(j)
        Dim yi As Single = ny(i)
        ' Codes 1, 3, 5 and 7 mean moving right along a bottom edge, up along a right edge, left
        ' along a top edge and down along a left edge, each time with a filled cell on one side
        ' and an empty cell or the border on the other. If no case matches, the length is 0, i and
        ' j are unchanged and bro stays 0.
        If j < N And i > 0 AndAlso (Elementi(i - 1)(j).U > 0 AndAlso (i = M OrElse Elementi(i)(j).U = 0)) Then
            Do While j < N And i > 0 AndAlso (Elementi(i - 1)(j).U > 0 AndAlso (i = M OrElse Elementi(i)(j).U = 0))
                l += W(j) : j += 1
            Loop
            bro = 1
        ElseIf j > 0 And i > 0 AndAlso (Elementi(i - 1)(j - 1).U > 0 AndAlso (j = N OrElse Elementi(i - 1)(j).U = 0)) Then
            Do While j > 0 And i > 0 AndAlso (Elementi(i - 1)(j - 1).U > 0 AndAlso (j = N OrElse Elementi(i - 1)(j).U = 0))
                l += H(i - 1) : i = i - 1
            Loop
            bro = 3
        ElseIf i < M And j > 0 AndAlso (Elementi(i)(j - 1).U > 0 AndAlso (i = 0 OrElse Elementi(i - 1)(j - 1).U = 0)) Then
            Do While i < M And j > 0 AndAlso (Elementi(i)(j - 1).U > 0 AndAlso (i = 0 OrElse Elementi(i - 1)(j - 1).U = 0))
                l += W(j - 1) : j = j - 1
            Loop
            bro = 5
        ElseIf i < M And j < N AndAlso (Elementi(i)(j).U > 0 AndAlso (j = 0 OrElse Elementi(i)(j - 1).U = 0)) Then
            Do While i < M And j < N AndAlso (Elementi(i)(j).U > 0 AndAlso (j = 0 OrElse Elementi(i)(j - 1).U = 0))
                l += H(i) : i = i + 1
            Loop
            bro = 7
        End If
        Dim xf As Single = nx(j)
        Dim yf As Single = ny(i)
        g.DrawLine(P, xi, yi, xf, yf)
        Dim f As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        ' The direction is made relative to azim and wrapped into 1..8. Example: bro=3 and azim=5
        ' gives -2, which becomes 6.
        Dim az As Integer = bro - azim
        If az < 1 Then az += 8
        If az > 8 Then az -= 8
        Dim q As String = k.ToString
        ' The direction name is added to the label only when the pen colour's Name equals this
        ' value.
        If P.Color.Name = "ff0000ff" Then
            q &= " (" & ZenvozoStringhe.Sorient(az, 1) & ")"
        End If
        g.DrawString(q, f, P.Brush, (xi + xf) / 2, (yi + yf) / 2)
        Riga = {l, az}
    End Function

    ''' <summary>
    ''' Turns model coordinates {x,y} into 1-based indices {column, row}. A point outside the grid,
    ''' or with y ≤ 0, gives {-1,-1}. A point exactly on a vertical line belongs to the column on
    ''' its right (&gt;=), while a point on a horizontal line belongs to the row above (&gt;).
    ''' </summary>
    Public Function PuntoToInd(ByVal coord() As Double, Optional bPon As Boolean = False) As Integer()
        Dim i = -1, j = -1
        Dim eps As Double = 0.1
        If coord(1) > 0 And coord(1) <= Htot And coord(0) >= 0 And coord(0) <= Wtot Then
            Dim ct As Double = W(0)
            j = 1
            While coord(0) >= ct
                If j >= N Then Exit While
                ct += W(j) : j += 1
            End While
            ' When picking joints, the pair is changed to name a line. A positive column means the
            ' vertical line at the left edge of that column, with N+1 meaning the right border. A
            ' column more than eps from either vertical edge is made negative. Example: W={2,3},
            ' x=2.05 gives column 2, the line at nx(1).
            If bPon Then
                If ct - coord(0) < eps Then
                    j += 1
                ElseIf coord(0) - (ct - W(j - 1)) > eps Then
                    j = -j
                End If
            End If
            ct = H(0) : i = 1
            While coord(1) > ct
                If i >= M Then Exit While
                ct += H(i) : i += 1
            End While
            If bPon Then
                If ct - coord(1) < eps Then
                    i += 1
                ElseIf coord(1) - (ct - H(i - 1)) > eps Then
                    i = -i
                End If
            End If
        End If
        If bPon Then
            ' Near a corner, both indices would name lines, so the vertical line is kept by making
            ' the row negative. A clamp keeps the bottom border row from giving -(M+1).
            If j > 0 AndAlso i > 0 Then
                i = -i : If i = -(M + 1) Then i = -M
            End If
        End If
        Return {j, i}
    End Function

    ''' <summary>
    ''' Inverse of the DefNxy mapping. The result feeds PuntoToInd.
    ''' </summary>
    Public Function CoordGrafToFis(ByVal pX As Single, ByVal pY As Single) As Double()
        Dim y As Double = (pY - y0) / mScala
        Dim x As Double = (pX - x0) / mScala
        Return {x, y}
    End Function

    ''' <summary>
    ''' Uses the PuntoToInd joint convention. A positive indX draws the vertical line at nx(indX-1)
    ''' across row -indY; otherwise it draws the horizontal line at ny(indY-1) across column -indX.
    ''' It draws with its own Graphics, so the field g is not touched.
    ''' </summary>
    Public Sub EvidPon(ByVal indX As Integer, ByVal indY As Integer)
        If indX >= 1 Or indY >= 1 Then
            Dim g As Graphics = Graphics.FromImage(img)
            Dim xi, xf, yi, yf As Single
            If indX > 0 Then
                xi = nx(indX - 1) : xf = nx(indX - 1)
                yi = ny(-indY - 1) : yf = ny(-indY)
            Else
                xi = nx(-indX - 1) : xf = nx(-indX)
                yi = ny(indY - 1) : yf = ny(indY - 1)
            End If
            Dim P As New Pen(Color.Black, 3)
            g.DrawLine(P, xi, yi, xf, yf)
            P.Dispose()
            g.Dispose()
        End If
    End Sub

    Public Sub EvidMat(ByVal indX As Integer, ByVal indY As Integer)
        If indX >= 1 And indY >= 1 Then
            Dim g As Graphics = Graphics.FromImage(img)
            Dim x1, x2, y1, y2 As Single
            x1 = nx(indX - 1)
            x2 = nx(indX)
            y1 = ny(indY - 1)
            y2 = ny(indY)
            Dim P As New Pen(Color.Black, 3)
            g.DrawRectangle(P, x1, y1, x2 - x1, y2 - y1)
            P.Dispose()
            g.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Splits a row into two equal halves, and the new row repeats the row's elements. Example: a
    ''' height of 4 becomes two rows of 2.
    ''' </summary>
    Public Sub DivRiga(ByVal Index As Integer)
        H(Index - 1) = 0.5 * H(Index - 1)
        H.Insert(Index - 1, H(Index - 1))
        InsRiga(Index, 1)
    End Sub

    Public Sub DivCol(ByVal Index As Integer)
        W(Index - 1) = 0.5 * W(Index - 1)
        W.Insert(Index - 1, W(Index - 1))
        InsColonna(Index, 1)
    End Sub

    ''' <summary>
    ''' Assigns a copy of a project joint (IndElem counts from 1) to the line given in the
    ''' PuntoToInd joint convention. A percentage outside (0,1] is stored as 1, in the slot for the
    ''' current Orient.
    ''' </summary>
    Public Sub InsPon(ByVal IndElem As Integer, ByVal IndW As Integer, ByVal IndH As Integer, ByVal perc As Double)
        Dim p As ClsGiunto = Prog.edif.PonProg(IndElem - 1)
        If perc <= 0 Or perc > 1 Then perc = 1
        p.Perc(Orient) = perc
        If IndW > 0 Then
            ' A column index past N is the right border, which belongs to the last column's
            ' ponteV1. Likewise a row index past M is the bottom border, held in ponteH1.
            If IndW > N Then
                Elementi(-IndH - 1)(IndW - 2).ponteV1 = p.Clone
            Else
                Elementi(-IndH - 1)(IndW - 1).ponteV = p.Clone
            End If
        ElseIf IndH > 0 Then
            If IndH > M Then
                Elementi(IndH - 2)(-IndW - 1).ponteH1 = p.Clone
            Else
                Elementi(IndH - 1)(-IndW - 1).ponteH = p.Clone
            End If
        End If
    End Sub

    ''' <summary>
    ''' Places a copy of a project window in the cell (IndW,IndH). A window with no dimensions
    ''' becomes a square of the same area.
    ''' </summary>
    Public Sub InsFin(ByVal IndElem As Integer, ByVal IndW As Integer, ByVal IndH As Integer)
        Dim f As ClsFinestra = Prog.edif.FinProg(IndElem - 1).Clone
        If f.Lw * f.Hw = 0 Then
            Dim l As Double = Math.Sqrt(f.Area) : f.Lw = l : f.Hw = l
        End If


        ' If the column is not wider than the window, it is set to the window width. Otherwise it
        ' is split into margin, window and margin. Example: width 3 and window 1 gives {1,1,1},
        ' and IndW moves to the middle column.
        If W(IndW - 1) <= f.Lw Then
            W(IndW - 1) = f.Lw
        Else
            W(IndW - 1) = (W(IndW - 1) - f.Lw) / 2
            W.Insert(IndW, f.Lw) : W.Insert(IndW + 1, W(IndW - 1))
            InsColonna(IndW, 1) : InsColonna(IndW, 1)
            IndW += 1
        End If
        If H(IndH - 1) <= f.Hw Then
            H(IndH - 1) = f.Hw
        Else
            H(IndH - 1) = (H(IndH - 1) - f.Hw) / 2
            H.Insert(IndH, f.Hw) : H.Insert(IndH + 1, H(IndH - 1))
            InsRiga(IndH, 1) : InsRiga(IndH, 1)
            IndH += 1
        End If
        Elementi(IndH - 1)(IndW - 1) = New ClsElemGraf(f)
    End Sub

    ''' <summary>
    ''' Inserts a row of N cells at Index, or appends it when Index ≥ M. With Bfill=1 and a positive
    ''' Index, the new cells are copies of the row above; otherwise they are new default elements.
    ''' </summary>
    Private Sub InsRiga(ByVal Index As Integer, ByVal Bfill As Byte)
        If Index >= M Then
            Index = M
            Elementi.Add(New List(Of ClsElemGraf))
        Else
            Elementi.Insert(Index, New List(Of ClsElemGraf))
        End If
        If Index > 0 And Bfill = 1 Then
            For j = 0 To N - 1
                Elementi(Index).Add(Elementi(Index - 1)(j).Clone(False))
            Next
        Else
            For j = 0 To N - 1
                Elementi(Index).Add(New ClsElemGraf)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds a default cell at Index in every row, or appends when Index ≥ N. With Bfill=1 and a
    ''' positive Index, each new cell is then replaced by a copy of its left neighbour.
    ''' </summary>
    Private Sub InsColonna(ByVal Index As Integer, ByVal Bfill As Byte)
        If Index >= N Then
            Index = N
            For i = 0 To M - 1
                Elementi(i).Add(New ClsElemGraf)
            Next
        Else
            For i = 0 To M - 1
                Elementi(i).Insert(Index, New ClsElemGraf)
            Next
        End If
        If Index > 0 And Bfill = 1 Then
            For i = 0 To M - 1
                Elementi(i)(Index) = Elementi(i)(Index - 1).Clone(False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Decides whether a pick may be added to the selection. In joint mode (bP=1) the two cells on
    ''' either side of the picked inner line must both have U &gt; 0, with e1 being a normal cell or
    ''' a partition (bTrasp 3) and e2 a normal cell. Picking next to a partition also clears the
    ''' current selection.
    ''' </summary>
    Public Function BaddMat(ByVal IndW As Integer, ByVal IndH As Integer, ByVal bP As Byte) As Boolean
        If bP = 1 Then
            Dim e1 As New ClsElemGraf
            Dim e2 As New ClsElemGraf
            If IndW > 1 And IndW <= N Then
                e1 = Elementi(-IndH - 1)(IndW - 1)
                e2 = Elementi(-IndH - 1)(IndW - 2)
            ElseIf IndH > 1 And IndH <= M Then
                e1 = Elementi(IndH - 1)(-IndW - 1)
                e2 = Elementi(IndH - 2)(-IndW - 1)
            End If
            If e1.U > 0 And e2.U > 0 And (e1.bTrasp = 0 Or e1.bTrasp = 3) And e2.bTrasp = 0 Then
                If e1.bTrasp = 3 Then SelMat.Clear()
                BaddMat = True
            Else
                BaddMat = False
            End If
        Else
            ' In cell mode, a pick outside the grid is refused, and on a ceiling (mIDstrutt 0) so
            ' is an empty cell.
            If (IndW = -1 And IndH = -1) OrElse (mIDstrutt = 0 And Elementi(IndH - 1)(IndW - 1).U = 0) Then
                BaddMat = False
            Else
                BaddMat = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the joint object stored on the cell for the given line, using the same rules as
    ''' InsPon. When neither index is positive it returns a new default joint.
    ''' </summary>
    Public Function SelPon(ByVal IndW As Integer, ByVal IndH As Integer) As ClsGiunto
        Dim g As New ClsGiunto
        If IndW > 0 Then
            If IndW > N Then
                g = Elementi(-IndH - 1)(IndW - 2).ponteV1
            Else
                g = Elementi(-IndH - 1)(IndW - 1).ponteV
            End If
        ElseIf IndH > 0 Then
            If IndH > M Then
                g = Elementi(IndH - 2)(-IndW - 1).ponteH1
            Else
                g = Elementi(IndH - 1)(-IndW - 1).ponteH
            End If
        End If
        SelPon = g
    End Function

    ''' <summary>
    ''' Inserts a project partition. If the chosen column (or row) is thicker than the partition, it
    ''' is split into the partition's thickness followed by the remainder. Example: 0.5 with
    ''' thickness 0.1 gives 0.1 and 0.4. The first of the two parts then holds the partition, marked
    ''' with bTrasp = 3.
    ''' </summary>
    Public Sub InsDiv(ByVal IndElem As Integer, ByVal IndW As Integer, ByVal IndH As Integer)
        Dim d As ClsPareteLeto = Prog.edif.ParProg(IndElem - 1)
        If IndW > 0 And IndW <= N Then
            Dim s As Double = W(IndW - 1)
            If s > d.Spess Then
                DivCol(IndW) : W(IndW - 1) = d.Spess : W(IndW) = s - d.Spess
            End If
        ElseIf IndH > 0 And IndH <= M Then
            Dim s As Double = H(IndH - 1)
            If s > d.Spess Then
                DivRiga(IndH) : H(IndH - 1) = d.Spess : H(IndH) = s - d.Spess
            End If
        End If
        Elementi(Math.Abs(IndH) - 1)(Math.Abs(IndW) - 1) = New ClsElemGraf(d)
        Elementi(Math.Abs(IndH) - 1)(Math.Abs(IndW) - 1).bTrasp = 3
    End Sub

    ''' <summary>
    ''' Resets the selected joint in place to an empty one (no description, Psi 0, every orientation
    ''' at 1, black), so nothing is drawn for it. Only joints with Psi &gt; 0 are affected, and the
    ''' dialog appears only if bChiedi is set.
    ''' </summary>
    Public Sub ElimPon(ByVal IndW As Integer, ByVal IndH As Integer, Optional bChiedi As Boolean = True)
        Dim p As ClsGiunto = SelPon(IndW, IndH)
        If p.Psi > 0 Then
            Dim r As DialogResult = DialogResult.Yes
            If bChiedi Then r = MessageBox.Show(String.Format("Eliminare '{0}'?", p.Descr), "Elimina",
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If r <> DialogResult.No Then
                p.Descr = "" : p.Psi = 0
                For i = 0 To 8
                    p.Perc(i) = 1
                Next
                p.Colore = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only cells marked as partitions (bTrasp 3) are affected. They are replaced by a copy of the
    ''' main element.
    ''' </summary>
    Public Sub ElimDiv(ByVal IndW As Integer, ByVal IndH As Integer, Optional bChiedi As Boolean = True)
        Dim e As ClsElemGraf = Elementi(Math.Abs(IndH) - 1)(Math.Abs(IndW) - 1)
        If e.bTrasp = 3 Then
            e.bTrasp = 0
            Elementi(Math.Abs(IndH) - 1)(Math.Abs(IndW) - 1) = ElemPrinc.Clone(False)
        End If
    End Sub

    ''' <summary>
    ''' A filled cell is emptied after confirmation. An empty cell with exactly one selection opens
    ''' a dialog that can delete its whole row or column without a further prompt.
    ''' </summary>
    Public Sub ElimElem(ByVal indOrizz As Integer, ByVal indVert As Integer, Optional bChiedi As Boolean = True)
        If Elementi(indVert - 1)(indOrizz - 1).U > 0 Then
            Dim r As DialogResult = DialogResult.Yes
            If bChiedi Then r = MessageBox.Show(String.Format("Eliminare '{0}'?",
                                                              Elementi(indVert - 1)(indOrizz - 1).Descr), "Elimina",
                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If r <> DialogResult.No Then
                Elementi(indVert - 1)(indOrizz - 1) = New ClsElemGraf
            End If
        ElseIf SelMat.Count = 1 Then
            FrmElimRigaCol.ShowDialog()
            Select Case FrmElimRigaCol.Belim
                Case 1 : EliminaRiga(indVert, 0)
                Case 2 : EliminaCol(indOrizz, 0)
            End Select
            FrmElimRigaCol.Close()
        End If
    End Sub

    ''' <summary>
    ''' For walls (mIDstrutt &gt; 0) the total height is put back after the removal through the Htot
    ''' setter, so the top row takes the removed height. Example: removing the middle of {1,2,3}
    ''' gives {3,3}. Floors and ceilings just get shorter.
    ''' </summary>
    Private Sub EliminaRiga(ByVal Index As Integer, ByVal Bmsg As Byte)
        If Bmsg = 1 AndAlso MessageBox.Show("Eliminare l'intera riga?", "Elimina",
                                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Elementi.RemoveAt(Index - 1)
        Dim ht As Double = Htot
        H.RemoveAt(Index - 1)
        If mIDstrutt > 0 Then Htot = ht
    End Sub

    ''' <summary>
    ''' Same as EliminaRiga for columns. For walls the Wtot setter gives the removed width to the
    ''' last column.
    ''' </summary>
    Private Sub EliminaCol(ByVal Index As Integer, ByVal Bmsg As Byte)
        If Bmsg = 1 AndAlso MessageBox.Show("Eliminare l'intera colonna?", "Elimina",
                                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        For i = 0 To Elementi.Count - 1
            Elementi(i).RemoveAt(Index - 1)
        Next
        Dim wt As Double = Wtot
        W.RemoveAt(Index - 1)
        If mIDstrutt > 0 Then Wtot = wt
    End Sub

    ''' <summary>
    ''' Sets colour clr on every item whose description equals dsc. With bPon=1 this covers all four
    ''' joints of each cell; otherwise it covers the main element and the cells.
    ''' </summary>
    Public Sub CambiaColore(ByVal dsc As String, ByVal clr As Color, ByVal bPon As Byte)
        If bPon = 1 Then
            For i = 0 To M - 1
                For j = 0 To N - 1
                    If Elementi(i)(j).ponteH.Descr = dsc Then Elementi(i)(j).ponteH.Colore = clr
                    If Elementi(i)(j).ponteH1.Descr = dsc Then Elementi(i)(j).ponteH1.Colore = clr
                    If Elementi(i)(j).ponteV.Descr = dsc Then Elementi(i)(j).ponteV.Colore = clr
                    If Elementi(i)(j).ponteV1.Descr = dsc Then Elementi(i)(j).ponteV1.Colore = clr
                Next
            Next
        Else
            If ElemPrinc.Descr = dsc Then ElemPrinc.Colore = clr
            For i = 0 To M - 1
                For j = 0 To N - 1
                    If Elementi(i)(j).Descr = dsc Then Elementi(i)(j).Colore = clr
                Next
            Next
        End If
    End Sub
End Class
