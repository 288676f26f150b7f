Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables

''' <summary>
''' A class of Shared members, not a Module: its one-letter T would otherwise be taken as the loop
''' variable of an undeclared For t (Leto ClsStruttGraf.vb); callers always write ZenvozoRtfRep.x.
''' </summary>
Public NotInheritable Class ZenvozoRtfRep
    Private Shared _table2 As Table
    Public Shared lightGray As Color = Color.FromRgb(242, 242, 242)

    ''' <summary>
    ''' Built once on first read and then shared: every caller gets the same Table instance.
    ''' </summary>
    Public Shared ReadOnly Property Table2 As Table
        Get
            If _table2 Is Nothing Then
                InitializeTable2()
            End If
            Return _table2
        End Get
    End Property

    Private Shared Sub InitializeTable2()

        _table2 = New Table()
        _table2.Borders.Width = 1
        _table2.Rows.VerticalAlignment = VerticalAlignment.Center
        ' Prima colonna (identità)
        _table2.AddColumn("5.5cm").Shading.Color = lightGray
        _table2.AddColumn("11.5cm").Format.Alignment = ParagraphAlignment.Left
    End Sub

    Public Shared Sub AddImageToParagraph(img As Image, par As Paragraph, Optional width As Double = 0, Optional align As ParagraphAlignment = ParagraphAlignment.Left)

        ' With no image or no paragraph, nothing is changed.
        If img IsNot Nothing AndAlso par IsNot Nothing Then

            par.Format.Alignment = align

            Using ms As New System.IO.MemoryStream
                ' Save to memory using the Png format
                ms.Position = 0
                img.Save(ms, Imaging.ImageFormat.Png)

                ' read to end
                Dim bytes() As Byte = ms.ToArray()

                ' MigraDoc takes the image as a "base64:" string, so the PNG bytes go straight
                ' into the document and no temporary file is needed.
                Dim objImg = par.AddImage("base64:" & Convert.ToBase64String(bytes))
                objImg.LockAspectRatio = True
                objImg.WrapFormat.Style = Shapes.WrapStyle.None

                ' A width of zero or less keeps the image's own size. Because the aspect ratio is
                ' locked, height follows the width, e.g. 8 gives "8cm".
                If width > 0 Then objImg.Width = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}cm", width) ' set width of image
            End Using
        End If
    End Sub

    Public Shared Function ChartToImage(ch As Windows.Forms.DataVisualization.Charting.Chart) As Image

        Using ms As New System.IO.MemoryStream
            ' Save to memory using the Png format
            ch.SaveImage(ms, Windows.Forms.DataVisualization.Charting.ChartImageFormat.Png)
            ' The stream must be rewound after SaveImage, or FromStream would start reading at the
            ' end.
            ms.Position = 0
            Using tmp = Image.FromStream(ms)
                ChartToImage = New System.Drawing.Bitmap(tmp)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' T and FT return the paragraph they receive so calls can be chained. FT looks tipo up in
    ''' styles (case-insensitive); any other value is applied as a document style name.
    ''' </summary>
    Public Shared Function T(p As Paragraph, testo As String) As Paragraph
        p.AddText(testo)
        Return p
    End Function

    Public Shared Function FT(p As Paragraph, testo As String, tipo As String) As Paragraph
        Dim fText = p.AddFormattedText(testo)
        If styles.ContainsKey(tipo) Then
            styles(tipo).Invoke(fText)
        Else
            fText.Style = tipo
        End If
        Return p
    End Function

    ' Mappa stile → azione da applicare al FormattedText
    Private Shared ReadOnly styles As New Dictionary(Of String, Action(Of FormattedText))(StringComparer.OrdinalIgnoreCase) From {
        {"ped", Sub(f) f.Subscript = True},
        {"sym", Sub(f) f.Font.Name = "Symbol"},
        {"Symbol", Sub(f) f.Font.Name = "Symbol"},
        {"Arial", Sub(f) f.Font.Name = "Arial"},
        {"Segoe UI Symbol", Sub(f) f.Font.Name = "Segoe UI Symbol"},
        {"Wingdings", Sub(f) f.Font.Name = "Wingdings"}
    }

End Class
