' Exports a certificate to an XML file. XMLemilia asks for a path, opens a UTF-8 writer and passes
' it to ScriviXMLemilia, which writes the declaration and the Cert2016 root around the body
' produced by ScriviTagEmilia. TagEmilia adds the mstns prefix to tag names.
Partial Module modXMLemilia

#Region "XML"
    Public Sub ScriviXMLemilia(ByRef f As System.IO.StreamWriter, ByRef cert As ClsCertificato)

        f.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
        f.WriteLine("<!-- XML file generato da LETO " & My.Application.Info.Version.ToString & " (http://www.zenvozo.it)-->")
        ' Single quotes become double quotes after the string is built, so the attributes come out
        ' double-quoted.
        f.WriteLine("<mstns:Cert2016 xsi:schemaLocation='http://simatica.it/SaCe SaceCertificato.xsd' xmlns:mstns='http://simatica.it/SaCe' xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance'>".Replace("'", """"))

        ScriviTagEmilia(f, cert)

        f.WriteLine("</mstns:Cert2016>")

    End Sub
    Public Sub XMLemilia(ByRef cert As ClsCertificato)    'esportazione struttura XML

        Dim salva As New SaveFileDialog
        salva.Filter = "File XML (*.xml)|*.xml"
        salva.ShowDialog(FrmMainLeto)
        Dim fileName As String = salva.FileName

        ' A cancelled dialog leaves FileName empty, so nothing is written.
        If fileName = "" Then Exit Sub

        Dim f As System.IO.StreamWriter
        ' False leaves out the byte-order mark, so the file begins directly with the XML
        ' declaration.
        Dim enc As New System.Text.UTF8Encoding(False)

        ' False overwrites any existing file instead of appending to it.
        f = My.Computer.FileSystem.OpenTextFileWriter(fileName, False, enc)
        ScriviXMLemilia(f, cert)
        f.Flush()
        f.Close()
        f.Dispose()
        f = Nothing

        MessageBox.Show("Esportazione completata")

    End Sub
    Public Sub TagEmilia(ByRef f As System.IO.StreamWriter, sTag As String, sVal As String)
        Call Tag(f, "mstns:" & sTag, sVal)
    End Sub
#End Region

End Module
