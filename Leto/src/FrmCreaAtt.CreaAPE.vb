' Builds the energy certificate (APE) for one certificate ID as a MigraDoc document and shows it
' in the form's preview control. CreaAPE sets the page styles first, then has the Scrivi helpers
' append each block of content to a single section in a fixed order. It adds page breaks and small
' spacer paragraphs between the blocks. It then serializes the document to DDL for the viewer and
' reads back the page count for the page-navigation controls. DefinisciStiliAtt is a second style
' set that uses Tahoma and a different left margin.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D


Imports MigraDoc.Rendering
Imports MigraDoc.Rendering.Forms
Imports MigraDoc.RtfRendering
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.DocumentObjectModel

Partial Public Class FrmCreaAtt
    Inherits System.Windows.Forms.Form

    'Crea APE
    Public Sub CreaAPE(ByVal IDcert As Integer)
        ' The document is built only in memory; the viewer shows nothing until the DDL string is
        ' assigned further down.
        Dim doc As New Document
        'L'attestato dovra' essere stampato a colori
        doc.UseCmykColor = True
        'Definizione stili del documento
        DefinisciStiliAPE(doc)
        'Definizione sezione
        Dim sec As Section = doc.AddSection
        'Testata
        ScriviDatiGen(sec, IDcert)
        ' An empty paragraph with a 4-point font serves as a small vertical gap between two blocks
        ' on the same page.
        sec.AddParagraph.Format.Font.Size = 4
        ScriviEPgl(sec, IDcert)
        ' The three page breaks split the output into four blocks: general data with global
        ' performance, systems with recommendations, other data with installations, and the
        ' remaining sections.
        sec.AddPageBreak()
        ScriviEPimp(sec, IDcert)
        sec.AddParagraph.Format.Font.Size = 4
        ScriviRacc(sec, IDcert)
        sec.AddPageBreak()
        ScriviAltriDati(sec, IDcert)
        sec.AddParagraph()
        ScriviImpianti(sec, IDcert)
        sec.AddPageBreak()
        ScriviMiglioramenti(sec, IDcert)
        sec.AddParagraph()
        ScriviCertificatore(sec, IDcert, 0)
        sec.AddParagraph()
        ScriviSopralluoghi(sec, IDcert)
        sec.AddParagraph()
        ScriviSoftware(sec)
        sec.AddParagraph()
        sec.AddParagraph()
        ScriviFirma(sec, IDcert)
        ' When IDcert is -1, the legend page and the break before it are skipped, so the document
        ' ends after the signature.
        If IDcert <> -1 Then
            sec.AddPageBreak()
            ScriviLegenda(sec)
        End If
        ' This call comes after all the content and before serialization, so whatever it sets on
        ' doc is included in the DDL.
        DefinisciPdpAPE(doc, IDcert)
        ' The viewer renders from DDL text rather than from the Document object, so the document
        ' is written out to a string here.
        view.Ddl = MigraDoc.DocumentObjectModel.IO.DdlWriter.WriteToString(doc)

        view.Zoom = MigraDoc.Rendering.Forms.Zoom.FullPage

        ' Jumping to the last page makes view.Page equal the page count; for example, 7 pages
        ' gives "/ 7". The viewer then returns to page 1, so txtPag shows "1".
        view.LastPage()
        pagTot = view.Page
        lblPagTot.Text = "/ " & pagTot
        view.FirstPage()
        txtPag.Text = view.Page.ToString
    End Sub

    'Definisci Stili APE
    Private Sub DefinisciStiliAPE(ByVal doc As Document)

        ' Only the top, bottom and left margins are set; the right margin keeps the library
        ' default.
        doc.DefaultPageSetup.TopMargin = "3.4cm"
        doc.DefaultPageSetup.BottomMargin = "0.1cm"
        doc.DefaultPageSetup.LeftMargin = "1.5cm"
        Dim mystyle As Style
        'Stile Normal
        mystyle = doc.Styles.Item("Normal")
        mystyle.Font.Name = "Tw Cen MT"
        mystyle.Font.Size = 10
        mystyle.Font.Color = Colors.Black
        'Stile Heading1
        mystyle = doc.Styles.Item("Heading1")
        mystyle.Font.Name = "Tw Cen MT"
        mystyle.Font.Size = 12
        mystyle.Font.Bold = True
        ' With a white font, Heading1 text shows only on a shaded background.
        mystyle.Font.Color = Colors.White

        'Stile Heading2
        mystyle = doc.Styles.Item("Heading2")
        mystyle.Font.Name = "Tw Cen MT"
        mystyle.Font.Size = 12
        mystyle.Font.Bold = True
        mystyle.Font.Color = verde
        mystyle.ParagraphFormat.SpaceAfter = "0.2cm"

        'Stile Heading3
        mystyle = doc.Styles.Item("Heading3")
        mystyle.Font.Name = "Arial"
        mystyle.Font.Size = 10
        mystyle.Font.Bold = True
        ' Plain numbers convert to MigraDoc units in points, so this adds 2pt before and after
        ' each Heading3 paragraph.
        mystyle.ParagraphFormat.SpaceBefore = 2
        mystyle.ParagraphFormat.SpaceAfter = 2
        mystyle.ParagraphFormat.Alignment = ParagraphAlignment.Left
        'Tabulazione nel Footer
        mystyle = doc.Styles.Item("Footer")
        ' In footers, text after a tab is centered on a point 8cm from the left margin.
        mystyle.ParagraphFormat.AddTabStop("8cm", MigraDoc.DocumentObjectModel.TabAlignment.Center)

    End Sub

    Public Sub ScriviRelLegge10()

    End Sub

    'Definisci Stili Attestato
    Private Sub DefinisciStiliAtt(ByVal doc As Document)

        ' Unlike the APE styles, this set leaves the top and bottom margins unchanged, and its
        ' Heading2 is white instead of the verde color.
        doc.DefaultPageSetup.LeftMargin = "1.8cm"
        Dim mystyle As Style
        'Stile Normal
        mystyle = doc.Styles.Item("Normal")
        mystyle.Font.Name = "Tahoma"
        mystyle.Font.Size = 9
        mystyle.Font.Color = Colors.Black
        'Stile Heading1
        mystyle = doc.Styles.Item("Heading1")
        mystyle.Font.Name = "Tahoma"
        mystyle.Font.Size = 14
        mystyle.Font.Bold = True
        'Stile Heading2
        mystyle = doc.Styles.Item("Heading2")
        mystyle.Font.Name = "Tahoma"
        mystyle.Font.Size = 12
        mystyle.Font.Bold = True
        mystyle.Font.Color = Colors.White
        'Stile Heading3
        mystyle = doc.Styles.Item("Heading3")
        mystyle.Font.Name = "Arial"
        mystyle.Font.Size = 10
        mystyle.Font.Bold = True
        mystyle.ParagraphFormat.SpaceBefore = 2
        mystyle.ParagraphFormat.SpaceAfter = 2
        mystyle.ParagraphFormat.Alignment = ParagraphAlignment.Left
        'Tabulazione nel Footer
        mystyle = doc.Styles.Item("Footer")
        mystyle.ParagraphFormat.AddTabStop("8cm", MigraDoc.DocumentObjectModel.TabAlignment.Center)

    End Sub

    Private Sub FrmCreaAtt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ScriviRelLeto(ByRef sec As Section)

    End Sub

    Private Sub FrmCreaAtt_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub
End Class
