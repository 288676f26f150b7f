' Builds the general-data part of an energy certificate as MigraDoc tables appended to a document
' section. ScriviDatiGen picks a certificate from the shared edif object by index and reads its
' datiCert record, its zone list, the climate data in clima and the certificate's energy totals.
' It turns these into five blocks, one after another: a heading bar, a grid for use, object and
' reason, identification data with the building photo, a cadastral grid, and a checklist of energy
' services. Option boxes are drawn by inserting one of two PNGs from the application's
' Resources\APE folder. Every table adds up to 18.4 cm wide so the blocks line up, and tiny
' 2-point paragraphs keep them apart.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization
Imports MigraDoc.Rendering
Imports MigraDoc.RtfRendering
Imports torvemex.base
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables


Partial Public Class FrmCreaAtt
    Inherits System.Windows.Forms.Form


#Region "Scrittura attestato"
    ''' <summary>
    ''' Appends all general-data content to sec in a fixed order. IDcert chooses the source: -1 is
    ''' certConv, 0 is certEdif, and n ≥ 1 is certificati(n-1), so IDcert 3 reads certificati(2).
    ''' The content depends only on that certificate, edif, clima and verde.
    ''' </summary>
    Private Sub ScriviDatiGen(ByRef sec As Section, ByVal IDcert As Integer)
        ' The new ClsCertificato is replaced by the Select Case below; dat is taken from whichever
        ' certificate is chosen.
        Dim cert As New ClsCertificato, dat As ClsDatiCert
        Select Case IDcert
            Case -1 : cert = edif.certConv
            Case 0 : cert = edif.certEdif
            Case Else : cert = edif.certificati(IDcert - 1)
        End Select
        ' All form-level choices below (tipoCert, tipoOgg, nrApp, foto, address fields, Catasto)
        ' come from this one record.
        dat = cert.datiCert
        'DATI GENERALI
        Dim tab As Table = sec.AddTable
        ' Heading table of 4.5 + 13.9 = 18.4 cm. Only its top border is drawn, 3 points thick, in
        ' verde.
        With tab
            .AddColumn("4.5cm")
            .AddColumn("13.9cm")
            .Borders.Width = 0
            .Borders.Top.Width = 3
            .Borders.Color = verde
            Dim R As Row = tab.AddRow
            ' The left cell is a filled verde bar with the Heading1 title.
            With R(0) 'primo rigo
                .Shading.Color = verde
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Left
                .AddParagraph("DATI GENERALI")
                .Style = "Heading1"
            End With
            ' Only the certConv case (IDcert = -1) adds the 110% deduction note beside the
            ' heading.
            If IDcert = -1 Then
                R(1).AddParagraph("Utilizzabile solo ai fini delle detrazioni fiscali del 110%")
                R(1).Format.Font.Size = 12
            End If
        End With

        ' A 2-point empty paragraph gives a thin gap between tables. The same spacer is repeated
        ' before each later block.
        Dim par As Paragraph = sec.AddParagraph
        par.Format.Font.Size = 2

        tab = sec.AddTable
        ' Seven columns of 0.6+5.5+0.1+0.6+5.5+0.6+5.5 = 18.4 cm. Columns 0–1 form the use box,
        ' column 2 is a narrow gap, columns 3–4 form the object box, and columns 5–6 form the
        ' reason box. Boxes are outlined by setting left and right borders on each cell.
        With tab
            .AddColumn("0.6cm")
            .AddColumn("5.5cm")
            .AddColumn("0.1cm")
            .AddColumn("0.6cm")
            .AddColumn("5.5cm")
            .AddColumn("0.6cm")
            .AddColumn("5.5cm")
            .Borders.Width = 0
            .Borders.Color = verde
            .Format.Font.Size = 11
            ' Reason labels in column 6 are set smaller than the 11-point table default.
            .Columns(6).Format.Font.Size = 9
            'destinazione d'uso
            Dim R As Row = tab.AddRow
            ' The row-level top border closes the top of all three boxes. The gap cell clears it
            ' again below so the line does not run across the gap.
            R.Borders.Top.Width = 1
            R.VerticalAlignment = VerticalAlignment.Center
            With R(0)
                .MergeRight = 1
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
                .AddParagraph("Destinazione d'uso")
                .Style = "Heading2"
            End With
            R(2).Borders.Top.Width = 0
            With R(3)
                .MergeRight = 1
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
                .AddParagraph("Oggetto dell'attestato")
                .Style = "Heading2"
            End With
            With R(5)
                ' Reason checkbox: tipoCert 1 to 5 each select one row of this column, and 6 or
                ' more selects "Altro" in the last row.
                If dat.tipoCert = 1 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
                .Borders.Left.Width = 1
            End With
            With R(6)
                .AddParagraph("Nuova costruzione")
                .Borders.Right.Width = 1
            End With
            R = tab.AddRow
            With R(0)
                Dim IdTerz As Byte = 0
                ' Residential is ticked when any zone of this certificate has DestUso = 1. indZone
                ' holds 1-based indexes into edif.zoneH, so an entry of 3 reads zoneH(2).
                For i As Integer = 0 To cert.indZone.Count - 1
                    If edif.zoneH(cert.indZone(i) - 1).DestUso = 1 Then
                        IdTerz = 1 : Exit For
                    End If
                Next
                If IdTerz = 1 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
                .Borders.Left.Width = 1
            End With
            With R(1)
                .AddParagraph("Residenziale")
                .Borders.Right.Width = 1
            End With
            With R(3)
                ' Object checkbox: tipoOgg 1, 2 and 3 tick whole building, housing unit and group
                ' of units. Any other value leaves all three unticked.
                If dat.tipoOgg = 1 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
                .Borders.Left.Width = 1
            End With
            With R(4)
                .AddParagraph("Intero edificio")
                .Borders.Right.Width = 1
            End With
            With R(5)
                If dat.tipoCert = 2 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
                .Borders.Left.Width = 1
            End With
            With R(6)
                .AddParagraph("Passaggio di proprietà")
                .Borders.Right.Width = 1
            End With
            R = tab.AddRow
            With R(0)
                Dim IdTerz As Byte = 0
                ' Non-residential is ticked when any zone has DestUso > 1. A certificate with
                ' zones of use 1 and 2 therefore ticks both boxes. DestUso 0 ticks neither.
                For i As Integer = 0 To cert.indZone.Count - 1
                    If edif.zoneH(cert.indZone(i) - 1).DestUso > 1 Then
                        IdTerz = 1
                    End If
                Next
                If IdTerz = 1 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
                .Borders.Left.Width = 1
            End With
            With R(1)
                .AddParagraph("Non residenziale")
                .Borders.Right.Width = 1
            End With
            With R(3)
                If dat.tipoOgg = 2 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
                .Borders.Left.Width = 1
            End With
            With R(4)
                .AddParagraph("Unità immobiliare")
                .Borders.Right.Width = 1
            End With
            With R(5)
                If dat.tipoCert = 3 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
                .Borders.Left.Width = 1
            End With
            With R(6)
                .AddParagraph("Locazione")
                .Borders.Right.Width = 1
            End With
            R = tab.AddRow
            ' This row has no use option, so only the side borders of the use box are drawn.
            R(0).Borders.Left.Width = 1
            R(1).Borders.Right.Width = 1
            With R(3)
                If dat.tipoOgg = 3 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
                .Borders.Left.Width = 1
            End With
            With R(4)
                .AddParagraph("Gruppo di unità immobiliare")
                .Borders.Right.Width = 1
            End With
            With R(5)
                If dat.tipoCert = 4 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
                .Borders.Left.Width = 1
            End With
            With R(6)
                .AddParagraph("Ristrutturazione importante")
                .Borders.Right.Width = 1
            End With
            R = tab.AddRow
            With R(0)
                .MergeRight = 1
                ' Lists each distinct DestUso once, in order of first appearance, through
                ' Sclass412. For zones with uses 1, 1, 3 it gives Sclass412(1) & ", " &
                ' Sclass412(3). indZone(0) is read directly, so the certificate needs at least one
                ' zone.
                Dim ClAtt As String = Sclass412(edif.zoneH(cert.indZone(0) - 1).DestUso)
                For i As Integer = 1 To cert.indZone.Count - 1
                    Dim ClTrovata As Boolean = False
                    ' Checks every earlier zone for the same use. Only a use not seen before is
                    ' appended.
                    For ii As Integer = 0 To i - 1
                        If edif.zoneH(cert.indZone(ii) - 1).DestUso = edif.zoneH(cert.indZone(i) - 1).DestUso Then
                            ClTrovata = True : Exit For
                        End If
                    Next
                    If ClTrovata = False Then
                        ClAtt &= ", " & Sclass412(edif.zoneH(cert.indZone(i) - 1).DestUso)
                    End If
                Next
                .AddParagraph("Classificazione D.P.R. 412/93: ")
                .AddParagraph(ClAtt)
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
                .Format.Font.Size = 10
            End With
            With R(3)
                .MergeRight = 1
                .AddParagraph("Numero di unità immobiliari di cui è composto l'edificio: " & dat.nrApp)
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
                .Format.Font.Size = 9
                ' MergeDown spans this row and the last one, so the unit count is aligned to the
                ' bottom of a two-row cell. This is why the last row does not fill R(3).
                .MergeDown = 1
                .VerticalAlignment = VerticalAlignment.Bottom
            End With
            With R(5)
                If dat.tipoCert = 5 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
                .Borders.Left.Width = 1
            End With
            With R(6)
                .AddParagraph("Riqualificazione energetica")
                .Borders.Right.Width = 1
            End With
            R = tab.AddRow
            ' The row-level bottom border closes all boxes. The gap cell clears it so the boxes
            ' stay separate.
            R.Borders.Bottom.Width = 1
            With R(0)
                .MergeRight = 1
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
            End With
            R(2).Borders.Bottom.Width = 0
            With R(5)
                ' Any tipoCert of 6 or more ticks "Altro". The label depends on the value: 6
                ' prints the free text certAltro, 10 and 11 print the Superbonus phases, and any
                ' other value prints a blank underline. With tipoCert 10, for example, the box is
                ' ticked and "Superbonus ante-intervento" appears in bold.
                If dat.tipoCert >= 6 Then
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
                Else
                    .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
                End If
                .Borders.Left.Width = 1
            End With
            With R(6)
                Dim p As Paragraph = .AddParagraph("Altro: ")
                Select Case dat.tipoCert
                    Case 6 : p.AddFormattedText(dat.certAltro, TextFormat.Bold)
                    Case 10 : p.AddFormattedText("Superbonus ante-intervento", TextFormat.Bold)
                    Case 11 : p.AddFormattedText("Superbonus post-intervento", TextFormat.Bold)
                    Case Else : p.AddFormattedText("__________")
                End Select
                .Borders.Right.Width = 1
            End With
        End With

        par = sec.AddParagraph
        par.Format.Font.Size = 2

        'DATI IDENTIFICATIVI
        tab = sec.AddTable
        ' Identification table of 0.2+3.4+2.6+3.8+4.8+3.6 = 18.4 cm. Column 0 is a margin, column
        ' 1 holds the photo, columns 2–3 hold location labels and values, and columns 4–5 hold
        ' climate and size labels and values.
        With tab
            .AddColumn("0.2cm") : .AddColumn("3.4cm") : .AddColumn("2.6cm") : .AddColumn("3.8cm")
            .AddColumn("4.8cm") : .AddColumn("3.6cm")
            .Borders.Color = verde
            .Borders.Width = 0
            .BottomPadding = "0.2cm"
            Dim R As Row = tab.AddRow
            R.Borders.Top.Width = 1
            With R(0)
                ' The heading spans cells 0–3. Cell 5 gets its own right border so the frame stays
                ' closed across the unmerged cells.
                .MergeRight = 3
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
                .AddParagraph("Dati identificativi")
                .Style = "Heading2"
            End With
            R(5).Borders.Right.Width = 1
            R = tab.AddRow
            R(0).Borders.Left.Width = 1
            With R(1)
                ' The photo cell spans this row and the next five, one for each location row down
                ' to the GIS coordinates.
                .MergeDown = 5
                .Borders.Width = 2
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Left
                ' With no photo path, a light-grey bold placeholder text is shown. Otherwise the
                ' string returned by ZenvozoGraf.RidFoto is passed to AddImage as the image file.
                If dat.foto = "" Then
                    .AddParagraph("FOTO EDIFICIO")
                    .Format.Font.Color = Colors.LightGray
                    .Format.Font.Bold = True
                Else
                    .AddImage(ZenvozoGraf.RidFoto(dat.foto, 3.1, 0))
                End If
            End With
            R(2).AddParagraph("Regione:")
            Dim reg As String = clima.Regione
            ' Two short region values held in clima are printed with their full names. Every other
            ' value is printed as stored.
            If reg = "FRIULI" Then reg = "FRIULI VENEZIA GIULIA"
            If reg = "EMILIA" Then reg = "EMILIA ROMAGNA"
            R(3).AddParagraph(reg)
            R(4).AddParagraph("Zona climatica:")
            R(5).AddParagraph(clima.Zc)
            R(4).Borders.Left.Width = 1
            R(5).Borders.Right.Width = 1
            R = tab.AddRow
            R(0).Borders.Left.Width = 1
            R(2).AddParagraph("Comune:")
            R(3).AddParagraph(clima.Comune)
            R(4).AddParagraph("Anno di costruzione: ")
            ' A stored year of 0 is printed as the current calendar year.
            If edif.Anno = 0 Then
                R(5).AddParagraph(Now.Year.ToString)
            Else
                R(5).AddParagraph(edif.Anno.ToString)
            End If
            R(4).Borders.Left.Width = 1
            R(5).Borders.Right.Width = 1
            R = tab.AddRow
            R(0).Borders.Left.Width = 1
            R(2).AddParagraph("Indirizzo:")
            R(3).AddParagraph(dat.indirEdif)
            R(4).AddParagraph("Superficie utile riscaldata (m²):")
            ' Areas and volumes are printed with one decimal, so 85.27 becomes "85.3", using the
            ' current culture's decimal separator.
            R(5).AddParagraph(cert.AreaN.ToString("0.0"))
            R(4).Borders.Left.Width = 1
            R(5).Borders.Right.Width = 1
            R = tab.AddRow
            R(0).Borders.Left.Width = 1
            R(2).AddParagraph("Piano:")
            R(3).AddParagraph(dat.pianoEdif)
            ' AreaRaffr is read only after CalcAreaRaffr has run on the same certificate. Keep
            ' this order when moving these lines.
            cert.CalcAreaRaffr()
            R(4).AddParagraph("Superficie utile raffrescata (m²):")
            R(5).AddParagraph(cert.AreaRaffr.ToString("0.0"))
            R(4).Borders.Left.Width = 1
            R(5).Borders.Right.Width = 1
            R = tab.AddRow
            R(0).Borders.Left.Width = 1
            R(2).AddParagraph("Interno:")
            R(3).AddParagraph(dat.internoEdif)
            R(4).AddParagraph("Volume lordo riscaldato (m³):")
            R(5).AddParagraph(cert.VolL.ToString("0.0"))
            R(4).Borders.Left.Width = 1
            R(5).Borders.Right.Width = 1
            R = tab.AddRow
            R.VerticalAlignment = VerticalAlignment.Top
            R(0).Borders.Left.Width = 1
            R(2).AddParagraph("Coordinate GIS:")
            With R(3)
                ' When both minute fields sum to zero, decimal degrees are printed with six
                ' decimals, so 41.9 becomes "41.900000". Otherwise the degrees-and-minutes pair is
                ' printed, for example 41° 54'.
                If (clima.LatMin + clima.LongMin) = 0 Then
                    .AddParagraph("Latitudine: " & clima.Lat.ToString("0.000000"))
                    .AddParagraph("Longitudine: " & clima.Longitudine.ToString("0.000000"))
                Else
                    .AddParagraph("Latitudine: " & clima.LatGr.ToString & "° " & clima.LatMin & "'")
                    .AddParagraph("Longitudine: " & clima.LongGr.ToString & "° " & clima.LongMin & "'")
                End If
            End With
            R(4).AddParagraph("Volume lordo raffrescato (m³):")
            R(5).AddParagraph(cert.VolRaffr.ToString("0.0"))
            R(4).Borders.Left.Width = 1
            R(5).Borders.Right.Width = 1
            ' A 2-point closing row with no padding carries the side borders down to the cadastral
            ' table that follows.
            R = tab.AddRow
            R.Format.Font.Size = 2
            R.BottomPadding = 0
            R(0).Borders.Left.Width = 1
            R(5).Borders.Right.Width = 1
            ' tab now points to a new table. The enclosing With block still refers to the
            ' identification table, so the code below uses tab explicitly.
            tab = sec.AddTable
            With tab
                ' 0.2 + 3 + 20 × 0.75 + 0.2 = 18.4 cm, for 23 columns (0–22). Columns 0 and 22 are
                ' edge strips that continue the green frame, and columns 1–21 form the grid.
                .AddColumn("0.2cm")
                .AddColumn("3cm")
                For i = 1 To 20
                    .AddColumn("0.75cm")
                Next
                .AddColumn("0.2cm")
                .Borders.Width = 1
                .BottomPadding = "0.1cm"
            End With
            ' Edge cells clear their top and bottom borders and colour only the outer side verde.
            ' The inner grid keeps the table's 1-point borders in their default colour.
            With tab.AddRow
                'inizio con gli estremi catastali, il primo
                .Cells(0).Borders.Top.Width = 0
                .Cells(0).Borders.Bottom.Width = 0
                .Cells(0).Borders.Left.Color = verde
                With .Cells(1)
                    ' Merges split columns 1–21 into label and value pairs: 1–3 and 4–9 for the
                    ' municipality, 10–11 and 12–13 for the section, 14–15 and 16–17 for the
                    ' sheet, and 18–19 and 20–21 for the parcel. Only the first Catasto entry is
                    ' printed.
                    .MergeRight = 2
                    .Shading.Color = Colors.LightGray
                    .AddParagraph("Comune catastale")
                End With
                .Cells(4).MergeRight = 5
                .Cells(4).AddParagraph(dat.Catasto(0).comune)
                With .Cells(10)
                    .MergeRight = 1
                    .Shading.Color = Colors.LightGray
                    .AddParagraph("Sezione")
                End With
                .Cells(12).MergeRight = 1
                .Cells(12).AddParagraph(dat.Catasto(0).sezione)
                With .Cells(14)
                    .MergeRight = 1
                    .Shading.Color = Colors.LightGray
                    .AddParagraph("Foglio")
                End With
                .Cells(16).MergeRight = 1
                .Cells(16).AddParagraph(dat.Catasto(0).foglio)
                With .Cells(18)
                    .MergeRight = 1
                    .Shading.Color = Colors.LightGray
                    .AddParagraph("Particella")
                End With
                .Cells(20).MergeRight = 1
                .Cells(20).AddParagraph(dat.Catasto(0).particella)
                .Cells(22).Borders.Top.Width = 0
                .Cells(22).Borders.Bottom.Width = 0
                .Cells(22).Borders.Right.Color = verde
            End With
            With tab.AddRow
                .Cells(0).Borders.Top.Width = 0
                .Cells(0).Borders.Bottom.Width = 0
                .Cells(0).Borders.Left.Color = verde
                .Cells(1).Shading.Color = Colors.LightGray
                .Cells(1).AddParagraph("Subalterni")
                .Cells(2).Shading.Color = Colors.LightGray
                .Cells(2).AddParagraph("da")
                ' Four from/to ranges, subDa(k) and subA(k) for k = 1..4, fill cells 2–6, 7–11,
                ' 12–16 and 17–21. A grey cell closes each range. Index 0 of these arrays is not
                ' read.
                .Cells(3).AddParagraph(dat.Catasto(0).subDa(1))
                .Cells(4).Shading.Color = Colors.LightGray
                .Cells(4).AddParagraph("a")
                .Cells(5).AddParagraph(dat.Catasto(0).subA(1))
                .Cells(6).Shading.Color = Colors.Gray
                .Cells(7).Shading.Color = Colors.LightGray
                .Cells(7).AddParagraph("da")
                .Cells(8).AddParagraph(dat.Catasto(0).subDa(2))
                .Cells(9).Shading.Color = Colors.LightGray
                .Cells(9).AddParagraph("a")
                .Cells(10).AddParagraph(dat.Catasto(0).subA(2))
                .Cells(11).Shading.Color = Colors.Gray
                .Cells(12).Shading.Color = Colors.LightGray
                .Cells(12).AddParagraph("da")
                .Cells(13).AddParagraph(dat.Catasto(0).subDa(3))
                .Cells(14).Shading.Color = Colors.LightGray
                .Cells(14).AddParagraph("a")
                .Cells(15).AddParagraph(dat.Catasto(0).subA(3))
                .Cells(16).Shading.Color = Colors.Gray
                .Cells(17).Shading.Color = Colors.LightGray
                .Cells(17).AddParagraph("da")
                .Cells(18).AddParagraph(dat.Catasto(0).subDa(4))
                .Cells(19).Shading.Color = Colors.LightGray
                .Cells(19).AddParagraph("a")
                .Cells(20).AddParagraph(dat.Catasto(0).subA(4))
                .Cells(21).Shading.Color = Colors.Gray
                .Cells(22).Borders.Top.Width = 0
                .Cells(22).Borders.Bottom.Width = 0
                .Cells(22).Borders.Right.Color = verde
            End With
            With tab.AddRow
                .Cells(0).Borders.Top.Width = 0
                .Cells(0).Borders.Bottom.Width = 0
                .Cells(0).Borders.Left.Color = verde
                With .Cells(1)
                    .Shading.Color = Colors.LightGray
                    .AddParagraph("Altri subalterni")
                End With
                ' subalterni(1) to subalterni(20) fill cells 2 to 21, one per 0.75 cm column.
                For i As Integer = 1 To 20
                    .Cells(i + 1).AddParagraph(dat.Catasto(0).subalterni(i))
                Next
                .Cells(22).Borders.Top.Width = 0
                .Cells(22).Borders.Bottom.Width = 0
                .Cells(22).Borders.Right.Color = verde
            End With
            ' The closing 2-point row removes the inner grid and draws only the bottom and outer
            ' sides in verde, which closes the frame.
            With tab.AddRow
                .Format.Font.Size = 2
                .Borders.Color = verde
                .Borders.Width = 0
                .Borders.Bottom.Width = 1
                .Cells(0).Borders.Left.Width = 1
                .Cells(22).Borders.Right.Width = 1
            End With
        End With

        par = sec.AddParagraph
        par.Format.Font.Size = 2

        'SERVIZI ENERGETICI
        tab = sec.AddTable
        ' Services table of 0.6+1+4.3+0.6+1+4.7+0.6+1+4.6 = 18.4 cm: three groups, each made of a
        ' checkbox, an icon and a label.
        With tab
            .AddColumn("0.6cm")
            .AddColumn("1cm")
            .AddColumn("4.3cm")
            .AddColumn("0.6cm")
            .AddColumn("1cm")
            .AddColumn("4.7cm")
            .AddColumn("0.6cm")
            .AddColumn("1cm")
            .AddColumn("4.6cm")
            .Borders.Color = verde
            .Borders.Width = 0
            .BottomPadding = "0.1cm"
            .Format.Font.Size = 11
            Dim R As Row = tab.AddRow
            R.Borders.Top.Width = 1
            With R(0)
                .MergeRight = 8
                .Borders.Left.Width = 1
                .Borders.Right.Width = 1
                .AddParagraph("Servizi energetici presenti")
                .Style = "Heading2"
            End With
            R(8).Borders.Right.Width = 1
            R = tab.AddRow
            R.VerticalAlignment = VerticalAlignment.Center
            R(0).Borders.Left.Width = 1
            ' A service is ticked only when its total is positive and its BservAnte flag equals 1.
            ' The flag indexes do not follow display order: 0 winter, 3 ventilation, 4 lighting, 1
            ' summer, 2 hot water, 5 transport. For example, QPCtot = 0 leaves summer cooling
            ' unticked even when BservAnte(1) = 1.
            If cert.QPHtot > 0 And cert.BservAnte(0) = 1 Then
                R(0).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            Else
                R(0).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            End If
            R(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\risc.png")
            R(2).AddParagraph("Climatizzazione invernale")
            If cert.QPVtot > 0 And cert.BservAnte(3) = 1 Then
                R(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            Else
                R(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            End If
            R(4).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\vent.png")
            R(5).AddParagraph("Ventilazione meccanica")
            If cert.QPLtot > 0 And cert.BservAnte(4) = 1 Then
                R(6).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            Else
                R(6).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            End If
            R(7).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\illum.png")
            R(8).AddParagraph("Illuminazione")
            R(8).Borders.Right.Width = 1
            R = tab.AddRow
            R.VerticalAlignment = VerticalAlignment.Center
            R(0).Borders.Left.Width = 1
            ' Second row, paired as QPCtot with flag 1, QPWtot with flag 2 and QPTtot with flag 5.
            If cert.QPCtot > 0 And cert.BservAnte(1) = 1 Then
                R(0).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            Else
                R(0).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            End If
            R(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\raffr.png")
            R(2).AddParagraph("Climatizzazione estiva")
            If cert.QPWtot > 0 And cert.BservAnte(2) = 1 Then
                R(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            Else
                R(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            End If
            R(4).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\acs.png")
            R(5).AddParagraph("Prod. acqua calda sanitaria")
            If cert.QPTtot > 0 And cert.BservAnte(5) = 1 Then
                R(6).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            Else
                R(6).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            End If
            R(7).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\trasp.png")
            R(8).AddParagraph("Trasporto di persone o cose")
            R(8).Borders.Right.Width = 1
            ' The bottom border on this last row closes the services box.
            R.Borders.Bottom.Width = 1
        End With

    End Sub


#End Region

End Class
