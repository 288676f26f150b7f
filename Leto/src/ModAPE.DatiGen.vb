' Appends the "general data" block of a certificate page to a MigraDoc Section as four stacked
' tables: a header band, a checkbox grid for use, object and reason, the identification data with
' photo, location, sizes and cadastral references, and the energy services present. IDcert selects
' which ClsCertificato is rendered. Its datiCert supplies the form answers, and the certificate
' itself supplies zone indices, areas, volumes and service totals. Building and climate data are
' read from the shared Prog.edif and Prog.Clima. Each checkbox is a crossed or empty image loaded
' from the Resources\APE folder under ZenvozoIO.percorsoAppl. Cert.CalcAreaRaffr is called partway
' through, before the cooled area and volume are printed.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables

Imports torvemex.base


Partial Module ModAPE


  ''' <summary>
  ''' The Section is only appended to, never replaced, so ByRef has no visible effect here. IDcert
  ''' -1 selects certConv, 0 selects certEdif, and any other value n selects UnitImm(n - 1). For
  ''' example, IDcert = 3 renders UnitImm(2).
  ''' </summary>
  Private Sub ScriviDatiGen(ByRef sec As Section, ByVal IDcert As Integer)

    Dim Cert As New ClsCertificato
    ' Every branch assigns Cert, so the instance created above is always replaced before use.
    Select Case IDcert
      Case -1
        Cert = Prog.edif.certConv
      Case 0
        Cert = Prog.edif.certEdif
      Case Else
        Cert = Prog.edif.UnitImm(IDcert - 1)
    End Select
    ' c holds the form answers (tipoCert, tipoOgg, photo, address, cadastral data). Areas, volumes
    ' and service totals are read from Cert itself.
    Dim c As ClsDatiCert = Cert.datiCert

    'tabella intesta
    Dim tab As Table = sec.AddTable
    ' The two columns total 18.4cm, the same width as every table below, so the stacked tables
    ' line up. Only a 3pt green top rule is drawn.
    With tab
      .AddColumn(System.Convert.ToString("4.5cm"))
      .AddColumn(System.Convert.ToString("13.9cm"))
      .Borders.Width = 0
      .Borders.Top.Width = 3
      .Borders.Color = verde
    End With

    Dim rig As Row = tab.AddRow()
    With rig(0)
      .Shading.Color = verde
      .VerticalAlignment = VerticalAlignment.Center
      .Format.Alignment = ParagraphAlignment.Center
      .AddParagraph("DATI GENERALI")
      .Style = "Heading1"
    End With

    ' Only the IDcert = -1 certificate gets the restriction note in the right-hand cell.
    If IDcert = -1 Then
      rig(1).AddParagraph("Utilizzabile solo ai fini delle detrazioni fiscali del 110%")
      rig(1).Format.Font.Size = 12
    End If

    ' A 2pt empty paragraph acts as a thin spacer, so consecutive tables do not touch.
    Dim dep = sec.AddParagraph()
    dep.Format.Font.Size = 2

    'TABELLE CLASSIFICAZIONE EDIFICIO

    tab = sec.AddTable
    ' Seven columns form three checkbox-plus-label groups: 0-1 for intended use, 3-4 for the
    ' certificate object and 5-6 for the reason. Column 2 is a 0.1cm gap that keeps the boxes
    ' apart. The widths add up to 18.4cm.
    With tab
      .AddColumn(System.Convert.ToString("0.6cm"))
      .AddColumn(System.Convert.ToString("5.5cm"))
      .AddColumn(System.Convert.ToString("0.1cm"))
      .AddColumn(System.Convert.ToString("0.6cm"))
      .AddColumn(System.Convert.ToString("5.5cm"))
      .AddColumn(System.Convert.ToString("0.6cm"))
      .AddColumn(System.Convert.ToString("5.5cm"))
      .Borders.Width = 0
      .Borders.Color = verde
      .Format.Font.Size = 11
      .Columns(6).Format.Font.Size = 9
    End With

    ' Each group is drawn as a box by setting left and right borders on its cells row by row.
    ' Column 2 has its top border cleared so the gap stays open.
    rig = tab.AddRow()
    rig.Borders.Top.Width = 1.0
    rig.VerticalAlignment = VerticalAlignment.Center

    With rig(0)
      .MergeRight = 1
      .Borders.Left.Width = 1
      .Borders.Right.Width = 1
      .AddParagraph("Destinazione d'uso")
      .Style = "Heading2"
    End With

    rig(2).Borders.Top.Width = 0

    With rig(3)
      .MergeRight = 1
      .Borders.Left.Width = 1
      .Borders.Right.Width = 1
      .AddParagraph("Oggetto dell'attestato")
      .Style = "Heading2"
    End With

    ' tipoCert picks the reason checkbox: 1 new construction, 2 transfer of ownership, 3 rental, 4
    ' major renovation, 5 energy requalification, and 6 or more "Altro".
    With rig(5)
      If c.tipoCert = 1 Then .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
      .Borders.Left.Width = 1
    End With

    With rig(6)
      .AddParagraph("Nuova costruzione")
      .Borders.Right.Width = 1
    End With

    rig = tab.AddRow()
    With rig(0)
      Dim destU As Byte = 0
      ' Residential is crossed if any zone listed in Cert.indZone has DestUso 1. indZone holds
      ' 1-based indices into zoneH, hence the -1. The loop stops at the first match.
      For z = 0 To Cert.indZone.Count - 1
        If Prog.edif.zoneH(Cert.indZone.Item(z) - 1).DestUso = 1 Then
          destU = 1
          Exit For
        End If
      Next
      If destU = 1 Then .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
      .Borders.Left.Width = 1
    End With
    With rig(1)
      .AddParagraph("Residenziale")
      .Borders.Right.Width = 1
    End With

    ' tipoOgg selects the object checkbox: 1 whole building, 2 single unit, 3 group of units.
    With rig(3)
      If c.tipoOgg = 1 Then .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
      .Borders.Left.Width = 1
    End With
    With rig(4)
      .AddParagraph("Intero edificio")
      .Borders.Right.Width = 1
    End With
    With rig(5)
      If c.tipoCert = 2 Then .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
      .Borders.Left.Width = 1
    End With
    With rig(6)
      .AddParagraph("Passaggio di proprietà")
      .Borders.Right.Width = 1
    End With

    rig = tab.AddRow()
    With rig(0)
      Dim destU As Byte = 0
      ' Non-residential is crossed when any zone has DestUso above 1. Both loops test
      ' independently, so a mix of zones with DestUso 1 and 3 crosses both boxes.
      For z = 0 To Cert.indZone.Count - 1
        If Prog.edif.zoneH(Cert.indZone.Item(z) - 1).DestUso > 1 Then
          destU = 1
        End If
      Next
      If destU = 1 Then .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
      .Borders.Left.Width = 1
    End With
    With rig(1)
      .AddParagraph("Non residenziale")
      .Borders.Right.Width = 1
    End With

    With rig(3)
      If c.tipoOgg = 2 Then .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
      .Borders.Left.Width = 1
    End With
    With rig(4)
      .AddParagraph("Unità immobiliare")
      .Borders.Right.Width = 1
    End With
    With rig(5)
      If c.tipoCert = 3 Then .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
      .Borders.Left.Width = 1
    End With
    With rig(6)
      .AddParagraph("Locazione")
      .Borders.Right.Width = 1
    End With

    ' The fourth row leaves the use group empty and only carries its side borders so that box
    ' continues.
    rig = tab.AddRow()
    rig(0).Borders.Left.Width = 1
    rig(1).Borders.Right.Width = 1

    With rig(3)
      If c.tipoOgg = 3 Then .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
      .Borders.Left.Width = 1
    End With
    With rig(4)
      .AddParagraph("Gruppo di unità immobiliare")
      .Borders.Right.Width = 1
    End With
    With rig(5)
      If c.tipoCert = 4 Then .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
      .Borders.Left.Width = 1
    End With
    With rig(6)
      .AddParagraph("Ristrutturazione importante")
      .Borders.Right.Width = 1
    End With


    rig = tab.AddRow()
    With rig(0)
      .MergeRight = 1
      ' Builds a comma-separated list of Sclass412 labels, one per distinct DestUso, in order of
      ' first appearance. Zones with DestUso 1, 3, 1 give "Sclass412(1), Sclass412(3)". Item(0) is
      ' read unconditionally, so indZone must have at least one entry.
      Dim cl As String = Sclass412(Prog.edif.zoneH(Cert.indZone.Item(0) - 1).DestUso)
      For z = 1 To Cert.indZone.Count - 1
        Dim g As Boolean = False
        For j = 0 To z - 1
          If Prog.edif.zoneH(Cert.indZone.Item(j) - 1).DestUso = Prog.edif.zoneH(Cert.indZone.Item(z) - 1).DestUso Then
            g = True
            Exit For
          End If
        Next
        If g = False Then
          cl &= ", " & Sclass412(Prog.edif.zoneH(Cert.indZone.Item(z) - 1).DestUso)
        End If
      Next
      .AddParagraph("Classificazione D.P.R. 412/93: ")
      .AddParagraph(cl)
      .Borders.Left.Width = 1
      .Borders.Right.Width = 1
      .Format.Font.Size = 10
    End With

    ' MergeDown = 1 makes the unit-count cell span this row and the next, with the text aligned to
    ' the bottom.
    With rig(3)
      .MergeRight = 1
      .AddParagraph("Numero di unità immobiliari di cui è composto l'edificio: " & c.nrApp)
      .Borders.Left.Width = 1
      .Borders.Right.Width = 1
      .Format.Font.Size = 9
      .MergeDown = 1
      .VerticalAlignment = VerticalAlignment.Bottom
    End With
    With rig(5)

      If c.tipoCert = 5 Then .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
      .Borders.Left.Width = 1
    End With
    With rig(6)
      .AddParagraph("Riqualificazione energetica")
      .Borders.Right.Width = 1
    End With

    ' The last row draws the bottom border that closes all three boxes. The gap column has its
    ' bottom border cleared.
    rig = tab.AddRow()
    rig.Borders.Bottom.Width = 1
    With rig(0)
      .MergeRight = 1
      .Borders.Left.Width = 1
      .Borders.Right.Width = 1
    End With
    rig(2).Borders.Bottom.Width = 0
    With rig(5)
      ' Any tipoCert of 6 or more crosses "Altro". Value 6 prints the free text certAltro, and 10
      ' and 11 print fixed superbonus labels. Every other value, including 7 to 9 and anything
      ' below 6, prints a blank underline.
      If c.tipoCert >= 6 Then .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else .AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
      .Borders.Left.Width = 1
    End With
    With rig(6)
      Dim a As Paragraph = .AddParagraph("Altro: ")

      Select Case c.tipoCert
        Case 6
          a.AddFormattedText(c.certAltro, TextFormat.Bold)
        Case 10
          a.AddFormattedText("Superbonus ante-intervento", TextFormat.Bold)
        Case 11
          a.AddFormattedText("Superbonus post-intervento", TextFormat.Bold)
        Case Else
          a.AddFormattedText("__________")
      End Select

      .Borders.Right.Width = 1
    End With

    dep = sec.AddParagraph()
    dep.Format.Font.Size = 2

    'tabella dati identificativi

    tab = sec.AddTable
    ' Column 0 is a 0.2cm margin that carries the green left border. Column 1 holds the photo,
    ' columns 2-3 hold location labels and values, and columns 4-5 hold size labels and values.
    With tab
      .AddColumn(System.Convert.ToString("0.2cm"))
      .AddColumn(System.Convert.ToString("3.4cm"))
      .AddColumn(System.Convert.ToString("2.6cm"))
      .AddColumn(System.Convert.ToString("3.8cm"))
      .AddColumn(System.Convert.ToString("4.8cm"))
      .AddColumn(System.Convert.ToString("3.6cm"))
      .Borders.Color = verde
      .Borders.Width = 0
      .BottomPadding = "0.2cm"
    End With

    rig = tab.AddRow()
    rig.Borders.Top.Width = 1
    ' The title spans columns 0-3. Column 5 separately gets the right border so the box is closed
    ' on the title row.
    With rig(0)
      .MergeRight = 3
      .Borders.Left.Width = 1
      .Borders.Right.Width = 1
      .AddParagraph("Dati identificativi")
      .Style = "Heading2"
    End With
    rig(5).Borders.Right.Width = 1

    rig = tab.AddRow()
    rig(0).Borders.Left.Width = 1

    With rig(1)
      ' The photo cell spans this row and the five below it (Comune, Indirizzo, Piano, Interno,
      ' Coordinate). An empty c.foto shows a bold light-gray placeholder instead of an image.
      .MergeDown = 5
      .Borders.Width = 2
      .VerticalAlignment = VerticalAlignment.Center
      .Format.Alignment = ParagraphAlignment.Center
      If c.foto = "" Then
        .AddParagraph("FOTO EDIFICIO")
        .Format.Font.Color = Colors.LightGray
        .Format.Font.Bold = True
      Else
        .AddImage(ZenvozoGraf.RidFoto(c.foto, 3.1, 0))
      End If

    End With
    rig(2).AddParagraph("Regione:")
    Dim s As String = Prog.Clima.Regione
    ' Only these two stored short region names are expanded to their full names. Every other value
    ' is printed as stored.
    If s = "FRIULI" Then s = "FRIULI VENEZIA GIULIA"
    If s = "EMILIA" Then s = "EMILIA ROMAGNA"
    rig(3).AddParagraph(s)
    rig(4).AddParagraph("Zona climatica:")

    rig(5).AddParagraph(Prog.Clima.ZC)
    rig(4).Borders.Left.Width = 1
    rig(5).Borders.Right.Width = 1

    rig = tab.AddRow()
    rig(0).Borders.Left.Width = 1
    rig(2).AddParagraph("Comune:")
    rig(3).AddParagraph(Prog.Clima.Comune)
    rig(4).AddParagraph("Anno di costruzione: ")
    ' A year of 0 is treated as not set, and the current year is printed instead.
    If Prog.edif.Anno = 0 Then
      rig(5).AddParagraph(Now.Year.ToString)
    Else
      rig(5).AddParagraph(Prog.edif.Anno.ToString)
    End If
    rig(4).Borders.Left.Width = 1
    rig(5).Borders.Right.Width = 1

    rig = tab.AddRow()
    rig(0).Borders.Left.Width = 1
    rig(2).AddParagraph("Indirizzo:")
    rig(3).AddParagraph(c.indirEdif)
    rig(4).AddParagraph("Superficie utile riscaldata (m²):")
    ' Formatted with one decimal. The decimal separator follows the current culture.
    rig(5).AddParagraph(Cert.AreaN.ToString("0.0"))
    rig(4).Borders.Left.Width = 1
    rig(5).Borders.Right.Width = 1

    rig = tab.AddRow()
    rig(0).Borders.Left.Width = 1
    rig(2).AddParagraph("Piano:")
    rig(3).AddParagraph(c.pianoEdif)

    '10cert vers 16
    Cert.CalcAreaRaffr()
    rig(4).AddParagraph("Superficie utile raffrescata (m²):")
    rig(5).AddParagraph(Cert.AreaRaffr.ToString("0.0"))
    rig(4).Borders.Left.Width = 1
    rig(5).Borders.Right.Width = 1

    rig = tab.AddRow()
    rig(0).Borders.Left.Width = 1
    rig(2).AddParagraph("Interno:")
    rig(3).AddParagraph(c.internoEdif)
    rig(4).AddParagraph("Volume lordo riscaldato (m³):")
    rig(5).AddParagraph(Cert.VolL.ToString("0.0"))
    rig(4).Borders.Left.Width = 1
    rig(5).Borders.Right.Width = 1

    rig = tab.AddRow()
    rig.VerticalAlignment = VerticalAlignment.Top
    rig(0).Borders.Left.Width = 1
    rig(2).AddParagraph("Coordinate GIS:")
    With rig(3)
      ' When the two minute fields sum to zero, the coordinates are printed as decimal degrees
      ' with six places. Otherwise they are printed as degrees and minutes. For example, LatMin 0
      ' and LongMin 0 select the decimal form.
      If Prog.Clima.LatMin + Prog.Clima.LongMin = 0 Then
        .AddParagraph("Latitudine: " & Prog.Clima.Lat.ToString("0.000000"))
        .AddParagraph("Longitudine: " & Prog.Clima.Longitudine.ToString("0.000000"))
      Else
        .AddParagraph("Latitudine: " & Prog.Clima.LatGr.ToString & "° " & Prog.Clima.LatMin & "'")
        .AddParagraph("Longitudine: " & Prog.Clima.LongGr.ToString & "° " & Prog.Clima.LongMin & "'")
      End If
    End With
    rig(4).AddParagraph("Volume lordo raffrescato (m³):")
    rig(5).AddParagraph(Cert.VolRaffr.ToString("0.0"))
    rig(4).Borders.Left.Width = 1
    rig(5).Borders.Right.Width = 1


    ' A 2pt-high row with only side borders closes this block. The bottom edge is left to the
    ' cadastral grid that follows.
    rig = tab.AddRow()
    rig.Format.Font.Size = 2
    rig.BottomPadding = 0
    rig(0).Borders.Left.Width = 1
    rig(5).Borders.Right.Width = 1

    tab = sec.AddTable
    ' There are 23 columns: a 0.2cm margin, a 3cm label, twenty 0.75cm cells and a 0.2cm margin,
    ' giving 18.4cm. Black 1pt borders frame the grid. The margin columns have their top and
    ' bottom borders cleared and green side borders, continuing the box above.
    With tab
      .AddColumn(System.Convert.ToString("0.2cm"))
      .AddColumn(System.Convert.ToString("3cm"))
      For j As Integer = 1 To 20
        .AddColumn(System.Convert.ToString("0.75cm"))
      Next
      .AddColumn(System.Convert.ToString("0.2cm"))

      .Borders.Width = 1
      .BottomPadding = "0.1cm"
    End With

    rig = tab.AddRow()
    rig(0).Borders.Top.Width = 0
    rig(0).Borders.Bottom.Width = 0
    rig(0).Borders.Left.Color = verde
    With rig(1)
      ' The merges split the first row into label 1-3, comune 4-9, and three label/value pairs at
      ' 10-13, 14-17 and 18-21. Only Catasto(0) is printed.
      .MergeRight = 2
      .Shading.Color = Colors.LightGray
      .AddParagraph("Comune catastale")
    End With
    With rig(4)
      .MergeRight = 5
      .AddParagraph(c.Catasto(0).comune)
    End With
    With rig(10)
      .MergeRight = 1
      .Shading.Color = Colors.LightGray
      .AddParagraph("Sezione")
    End With
    With rig(12)
      .MergeRight = 1
      .AddParagraph(c.Catasto(0).sezione)
    End With
    With rig(14)
      .MergeRight = 1
      .Shading.Color = Colors.LightGray
      .AddParagraph("Foglio")
    End With
    With rig(16)
      .MergeRight = 1
      .AddParagraph(c.Catasto(0).foglio)
    End With
    With rig(18)
      .MergeRight = 1
      .Shading.Color = Colors.LightGray
      .AddParagraph("Particella")
    End With
    With rig(20)
      .MergeRight = 1
      .AddParagraph(c.Catasto(0).particella)
    End With
    rig(22).Borders.Top.Width = 0
    rig(22).Borders.Bottom.Width = 0
    rig(22).Borders.Right.Color = verde

    rig = tab.AddRow()
    rig(0).Borders.Top.Width = 0
    rig(0).Borders.Bottom.Width = 0
    rig(0).Borders.Left.Color = verde
    With rig(1)
      .Shading.Color = Colors.LightGray
      .AddParagraph("Subalterni")
    End With
    ' The four subaltern ranges use five cells each: "da" label, value, "a" label, value, and a
    ' gray separator. Range k uses subDa(k) and subA(k), starting at column 2 + 5·(k-1).
    With rig(2)
      .Shading.Color = Colors.LightGray
      .AddParagraph("da")
    End With
    rig(3).AddParagraph(c.Catasto(0).subDa(1))
    With rig(4)
      .Shading.Color = Colors.LightGray
      .AddParagraph("a")
    End With
    rig(5).AddParagraph(c.Catasto(0).subA(1))
    rig(6).Shading.Color = Colors.Gray
    With rig(7)
      .Shading.Color = Colors.LightGray
      .AddParagraph("da")
    End With
    rig(8).AddParagraph(c.Catasto(0).subDa(2))
    With rig(9)
      .Shading.Color = Colors.LightGray
      .AddParagraph("a")
    End With
    rig(10).AddParagraph(c.Catasto(0).subA(2))
    rig(11).Shading.Color = Colors.Gray
    With rig(12)
      .Shading.Color = Colors.LightGray
      .AddParagraph("da")
    End With
    rig(13).AddParagraph(c.Catasto(0).subDa(3))
    With rig(14)
      .Shading.Color = Colors.LightGray
      .AddParagraph("a")
    End With
    rig(15).AddParagraph(c.Catasto(0).subA(3))
    rig(16).Shading.Color = Colors.Gray
    With rig(17)
      .Shading.Color = Colors.LightGray
      .AddParagraph("da")
    End With
    rig(18).AddParagraph(c.Catasto(0).subDa(4))
    With rig(19)
      .Shading.Color = Colors.LightGray
      .AddParagraph("a")
    End With
    rig(20).AddParagraph(c.Catasto(0).subA(4))
    rig(21).Shading.Color = Colors.Gray
    rig(22).Borders.Top.Width = 0
    rig(22).Borders.Bottom.Width = 0
    rig(22).Borders.Right.Color = verde

    rig = tab.AddRow()
    rig(0).Borders.Top.Width = 0
    rig(0).Borders.Bottom.Width = 0
    rig(0).Borders.Left.Color = verde
    With rig(1)
      .Shading.Color = Colors.LightGray
      .AddParagraph("Altri subalterni")
    End With
    ' subalterni(1) to subalterni(20) fill columns 2 to 21, one value per narrow cell.
    For j As Integer = 1 To 20
      rig(j + 1).AddParagraph(c.Catasto(0).subalterni(j))
    Next
    rig(22).Borders.Top.Width = 0
    rig(22).Borders.Bottom.Width = 0
    rig(22).Borders.Right.Color = verde

    ' A 2pt closing row with a green bottom border ends the green box around the cadastral grid.
    rig = tab.AddRow()
    rig.Format.Font.Size = 2
    rig.Borders.Color = verde
    rig.Borders.Width = 0
    rig.Borders.Bottom.Width = 1

    rig(0).Borders.Left.Width = 1
    rig(22).Borders.Right.Width = 1

    dep = sec.AddParagraph()
    dep.Format.Font.Size = 2

    tab = sec.AddTable
    ' Three groups of checkbox (0.6cm), icon (1cm) and label make up the nine columns, again
    ' totalling 18.4cm.
    With tab
      .AddColumn(System.Convert.ToString("0.6cm"))
      .AddColumn(System.Convert.ToString("1cm"))
      .AddColumn(System.Convert.ToString("4.3cm"))
      .AddColumn(System.Convert.ToString("0.6cm"))
      .AddColumn(System.Convert.ToString("1cm"))
      .AddColumn(System.Convert.ToString("4.7cm"))
      .AddColumn(System.Convert.ToString("0.6cm"))
      .AddColumn(System.Convert.ToString("1cm"))
      .AddColumn(System.Convert.ToString("4.6cm"))

      .Borders.Color = verde
      .Borders.Width = 0
      .BottomPadding = "0.1cm"
      .Format.Font.Size = 11
    End With

    rig = tab.AddRow()
    rig.Borders.Top.Width = 1
    With rig(0)
      .MergeRight = 8
      .Borders.Left.Width = 1
      .Borders.Right.Width = 1
      .AddParagraph("Servizi energetici presenti")
      .Style = "Heading2"
    End With
    rig(8).Borders.Right.Width = 1


    rig = tab.AddRow()
    rig.VerticalAlignment = VerticalAlignment.Center
    rig(0).Borders.Left.Width = 1
    ' A service is crossed only when its computed total is positive and its BservAnte flag equals
    ' 1. For example, QPHtot = 1200 with BservAnte(0) = 0 leaves the box empty. VB's And evaluates
    ' both sides.
    If Cert.QPHtot > 0 And Cert.BservAnte(0) = 1 Then rig(0).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else rig(0).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
    rig(1).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\risc.png"))
    rig(2).AddParagraph("Climatizzazione invernale")
    ' The flag indices pair with totals as follows: 0 QPHtot (winter), 1 QPCtot (summer), 2 QPWtot
    ' (hot water), 3 QPVtot (ventilation), 4 QPLtot (lighting), 5 QPTtot (transport).
    If Cert.QPVtot > 0 And Cert.BservAnte(3) = 1 Then rig(3).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else rig(3).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
    rig(4).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\vent.png"))
    rig(5).AddParagraph("Ventilazione meccanica")
    If Cert.QPLtot > 0 And Cert.BservAnte(4) = 1 Then rig(6).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else rig(6).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
    rig(7).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\illum.png"))
    rig(8).AddParagraph("Illuminazione")
    rig(8).Borders.Right.Width = 1

    rig = tab.AddRow()
    rig.VerticalAlignment = VerticalAlignment.Center
    rig(0).Borders.Left.Width = 1
    If Cert.QPCtot > 0 And Cert.BservAnte(1) = 1 Then rig(0).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else rig(0).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
    rig(1).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\raffr.png"))
    rig(2).AddParagraph("Climatizzazione estiva")
    If Cert.QPWtot > 0 And Cert.BservAnte(2) = 1 Then rig(3).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else rig(3).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
    rig(4).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\acs.png"))
    rig(5).AddParagraph("Prod. acqua calda sanitaria")
    If Cert.QPTtot > 0 And Cert.BservAnte(5) = 1 Then rig(6).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrCroce.png")) Else rig(6).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\quadrato.png"))
    rig(7).AddImage(ZenvozoIO.percorsoAppl & System.Convert.ToString("\Resources\APE\trasp.png"))
    rig(8).AddParagraph("Trasporto di persone o cose")
    rig(8).Borders.Right.Width = 1
    ' The bottom border on the second services row closes the box. Nothing is drawn under the
    ' header row.
    rig.Borders.Bottom.Width = 1

  End Sub


End Module
