Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables

Public Module ZenvozoRtfRep
    Private _table2 As Table
    Public lightGray As Color = Color.FromRgb(242, 242, 242)

    ''' <summary>
    ''' Built once on first read and then shared: every caller gets the same Table instance.
    ''' </summary>
    Public ReadOnly Property Table2 As Table
        Get
            If _table2 Is Nothing Then
                InitializeTable2()
            End If
            Return _table2
        End Get
    End Property

    Private Sub InitializeTable2()

        _table2 = New Table()
        _table2.Borders.Width = 1
        _table2.Rows.VerticalAlignment = VerticalAlignment.Center
        ' Prima colonna (identità)
        _table2.AddColumn("5.5cm").Shading.Color = lightGray
        _table2.AddColumn("11.5cm").Format.Alignment = ParagraphAlignment.Left
    End Sub

    Public Sub AddImageToParagraph(img As Image, par As Paragraph, Optional width As Double = 0, Optional align As ParagraphAlignment = ParagraphAlignment.Left)

        ' With no image or no paragraph, nothing is changed.
        If img IsNot Nothing AndAlso par IsNot Nothing Then

            par.Format.Alignment = align

            Using ms As New IO.MemoryStream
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
                If width > 0 Then objImg.Width = String.Format("{0}cm", width) ' set width of image
            End Using
        End If
    End Sub

    Public Function ChartToImage(ch As Windows.Forms.DataVisualization.Charting.Chart) As Image

        Using ms As New IO.MemoryStream
            ' Save to memory using the Png format
            ch.SaveImage(ms, Windows.Forms.DataVisualization.Charting.ChartImageFormat.Png)
            ' The stream must be rewound after SaveImage, or FromStream would start reading at the
            ' end.
            ms.Position = 0
            ChartToImage = Image.FromStream(ms)
        End Using
    End Function

End Module
