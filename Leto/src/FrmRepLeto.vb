Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.RtfRendering
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering

Imports System.Drawing.Printing
Imports System.Drawing.Image
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmRepLeto
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose runs even if disposing the components throws.
        Try
            ' components stays Nothing when the designer created nothing that needs disposing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRepLeto))
        Me.pnlView = New System.Windows.Forms.Panel()
        Me.btnRTF = New System.Windows.Forms.Button()
        Me.btnPDF = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPagTot = New System.Windows.Forms.Label()
        Me.txtPag = New System.Windows.Forms.TextBox()
        Me.btnFirst = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnLast = New System.Windows.Forms.Button()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.btnZoomMeno = New System.Windows.Forms.Button()
        Me.btnZoomPiu = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'pnlView
        '
        Me.pnlView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.pnlView.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.pnlView.Location = New System.Drawing.Point(0, 0)
        Me.pnlView.Name = "pnlView"
        Me.pnlView.Size = New System.Drawing.Size(645, 504)
        Me.pnlView.TabIndex = 0
        '
        'btnRTF
        '
        Me.btnRTF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRTF.BackColor = System.Drawing.Color.White
        Me.btnRTF.Location = New System.Drawing.Point(656, 12)
        Me.btnRTF.Name = "btnRTF"
        Me.btnRTF.Size = New System.Drawing.Size(80, 40)
        Me.btnRTF.TabIndex = 1
        Me.btnRTF.Text = "Esporta RTF"
        Me.btnRTF.UseVisualStyleBackColor = False
        '
        'btnPDF
        '
        Me.btnPDF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPDF.BackColor = System.Drawing.Color.White
        Me.btnPDF.Location = New System.Drawing.Point(656, 68)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Size = New System.Drawing.Size(80, 40)
        Me.btnPDF.TabIndex = 2
        Me.btnPDF.Text = "Esporta PDF"
        Me.btnPDF.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.BackColor = System.Drawing.Color.White
        Me.btnPrint.Location = New System.Drawing.Point(656, 186)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 40)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "Stampa"
        Me.btnPrint.UseVisualStyleBackColor = False
        Me.btnPrint.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 517)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Pagina"
        '
        'lblPagTot
        '
        Me.lblPagTot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPagTot.AutoSize = True
        Me.lblPagTot.Location = New System.Drawing.Point(90, 518)
        Me.lblPagTot.Name = "lblPagTot"
        Me.lblPagTot.Size = New System.Drawing.Size(12, 13)
        Me.lblPagTot.TabIndex = 5
        Me.lblPagTot.Text = "/"
        '
        'txtPag
        '
        Me.txtPag.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPag.Location = New System.Drawing.Point(56, 515)
        Me.txtPag.Name = "txtPag"
        Me.txtPag.Size = New System.Drawing.Size(31, 20)
        Me.txtPag.TabIndex = 6
        Me.txtPag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnFirst
        '
        Me.btnFirst.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFirst.BackColor = System.Drawing.Color.White
        Me.btnFirst.BackgroundImage = CType(resources.GetObject("btnFirst.BackgroundImage"), System.Drawing.Image)
        Me.btnFirst.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFirst.Location = New System.Drawing.Point(141, 515)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(20, 20)
        Me.btnFirst.TabIndex = 7
        Me.btnFirst.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBack.BackColor = System.Drawing.Color.White
        Me.btnBack.BackgroundImage = CType(resources.GetObject("btnBack.BackgroundImage"), System.Drawing.Image)
        Me.btnBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBack.Location = New System.Drawing.Point(167, 515)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(20, 20)
        Me.btnBack.TabIndex = 8
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackColor = System.Drawing.Color.White
        Me.btnNext.BackgroundImage = CType(resources.GetObject("btnNext.BackgroundImage"), System.Drawing.Image)
        Me.btnNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnNext.Location = New System.Drawing.Point(193, 515)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(20, 20)
        Me.btnNext.TabIndex = 9
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnLast
        '
        Me.btnLast.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLast.BackColor = System.Drawing.Color.White
        Me.btnLast.BackgroundImage = CType(resources.GetObject("btnLast.BackgroundImage"), System.Drawing.Image)
        Me.btnLast.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLast.Location = New System.Drawing.Point(219, 515)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(20, 20)
        Me.btnLast.TabIndex = 10
        Me.btnLast.UseVisualStyleBackColor = False
        '
        'btnChiudi
        '
        Me.btnChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChiudi.BackColor = System.Drawing.Color.White
        Me.btnChiudi.Location = New System.Drawing.Point(656, 464)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me.btnChiudi.TabIndex = 28
        Me.btnChiudi.Text = "Chiudi"
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'btnZoomMeno
        '
        Me.btnZoomMeno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnZoomMeno.BackColor = System.Drawing.Color.White
        Me.btnZoomMeno.BackgroundImage = CType(resources.GetObject("btnZoomMeno.BackgroundImage"), System.Drawing.Image)
        Me.btnZoomMeno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnZoomMeno.Location = New System.Drawing.Point(384, 511)
        Me.btnZoomMeno.Name = "btnZoomMeno"
        Me.btnZoomMeno.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomMeno.TabIndex = 29
        Me.btnZoomMeno.UseVisualStyleBackColor = False
        '
        'btnZoomPiu
        '
        Me.btnZoomPiu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnZoomPiu.BackColor = System.Drawing.Color.White
        Me.btnZoomPiu.BackgroundImage = CType(resources.GetObject("btnZoomPiu.BackgroundImage"), System.Drawing.Image)
        Me.btnZoomPiu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnZoomPiu.Location = New System.Drawing.Point(353, 511)
        Me.btnZoomPiu.Name = "btnZoomPiu"
        Me.btnZoomPiu.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomPiu.TabIndex = 30
        Me.btnZoomPiu.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(306, 517)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Zoom"
        '
        'FrmRepLeto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(748, 541)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnZoomPiu)
        Me.Controls.Add(Me.btnZoomMeno)
        Me.Controls.Add(Me.btnLast)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnFirst)
        Me.Controls.Add(Me.txtPag)
        Me.Controls.Add(Me.lblPagTot)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnPDF)
        Me.Controls.Add(Me.btnRTF)
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.pnlView)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmRepLeto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Relazione"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach to these controls, and
    ''' InitializeComponent assigns each of them before adding it to the form's Controls collection,
    ''' so they are Nothing until that call has run.
    ''' </summary>
    Friend WithEvents pnlView As System.Windows.Forms.Panel
    Friend WithEvents btnRTF As System.Windows.Forms.Button
    Friend WithEvents btnPDF As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPagTot As System.Windows.Forms.Label
    Friend WithEvents txtPag As System.Windows.Forms.TextBox
    Friend WithEvents btnFirst As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnLast As System.Windows.Forms.Button
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnZoomMeno As System.Windows.Forms.Button
    Friend WithEvents btnZoomPiu As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label

    Private pagTot As Integer

    ''' <summary>
    ''' Writes the intro page of annex nrAll into sec; the wording varies with clima.Regione. nrAll
    ''' must be 1, 2 or 3. Any other value adds no subtitle or description, and the formatting meant
    ''' for them falls on the last paragraph added.
    ''' </summary>
    Private Sub ScriviIntro(ByRef sec As Section, ByVal nrAll As Byte)
        Dim par As Paragraph
        ' Lombardy and Aosta Valley get no "ALLEGATO n" heading. Regions are matched against exact
        ' uppercase literals, and any other value gets the national text.
        If Not (clima.Regione = "LOMBARDIA" Or clima.Regione = "VAL D'AOSTA") Then
            ' The annex number is written exactly as passed, with no range check. For example,
            ' nrAll = 2 gives the right-aligned heading "ALLEGATO 2".
            par = sec.AddParagraph("ALLEGATO " & nrAll.ToString())
            par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
            par.Format.Font.Size = 14
            par.Format.Font.Bold = True
            ' Empty paragraphs act as vertical spacing between blocks.
            sec.AddParagraph()
        End If

        ' The split into Lombardy, Aosta Valley and everything else repeats in the If test above,
        ' in the nested Select Case blocks below and in the closing sentence. A new region needs
        ' matching branches in each of these places, or it falls back to the national wording
        ' there.
        Select Case clima.Regione
            Case "LOMBARDIA"
                par = sec.AddParagraph("RELAZIONE TECNICA DI CUI AL PUNTO 4.8 DELL'ALLEGATO 1 DEL DECRETO ATTUATIVO DELLA DGR 3868 DEL 17.7.2015")
            Case "VAL D'AOSTA"
                par = sec.AddParagraph("RELAZIONE TECNICA DI CUI AL PUNTO 7.1 DELL'ALLEGATO ALLA D.G.R. 272/2016, ATTESTANTE LA RISPONDENZA ALLE PRESCRIZIONI IN MATERIA DI CONTENIMENTO DEL CONSUMO ENERGETICO DEGLI EDIFICI")
            Case Else
                par = sec.AddParagraph("RELAZIONE TECNICA DI CUI AL COMMA 1 DELL’ARTICOLO 8 DEL DECRETO LEGISLATIVO 19 AGOSTO 2005, N. 192, ATTESTANTE LA RISPONDENZA ALLE PRESCRIZIONI IN MATERIA DI CONTENIMENTO DEL CONSUMO ENERGETICO DEGLI EDIFICI")
        End Select
        ' Case Else always assigns par, so this line never formats a stale paragraph.
        par.Format.Font.Bold = True
        ' The title is bold at size 11, below the size 14 annex heading and the size 13 subtitle
        ' that follows.
        par.Format.Font.Size = 11
        sec.AddParagraph()

        ' Each case replaces par with a new paragraph. The formatting lines after End Select act
        ' on whatever par holds when the Select ends.
        Select Case nrAll
            Case 1
                par = sec.AddParagraph("Nuove costruzioni, ristrutturazioni importanti di primo livello, edifici ad energia quasi zero")
            Case 2
                par = sec.AddParagraph("Riqualificazione energetica e ristrutturazioni importanti di secondo livello. Costruzioni esistenti con con riqualificazione dell'involucro edilizio e di impianti termici.")
            Case 3
                par = sec.AddParagraph("Riqualificazione energetica degli impianti termici")
        End Select
        ' When nrAll is outside 1..3, this italic size 13 formatting is applied to the title
        ' paragraph instead.
        par.Format.Font.Italic = True
        par.Format.Font.Bold = True
        par.Format.Font.Size = 13
        sec.AddParagraph()

        ' Together with the empty paragraph just above, this leaves a double gap before the
        ' description of the intervention type.
        sec.AddParagraph()
        Select Case nrAll
            Case 1
                ' Only the regulatory reference after this sentence differs by region.
                par = sec.AddParagraph("Un edificio esistente è sottoposto a ristrutturazione importante di primo livello quando l’intervento ricade nelle tipologie ")
                ' par is the paragraph created just above, so AddText continues that same sentence
                ' with the region's reference.
                Select Case clima.Regione
                    Case "LOMBARDIA"
                        par.AddText("definite nell'Allegato A del decreto attuativo della DGR 3868 del 17.7.2015.")
                    Case "VAL D'AOSTA"
                        par.AddText("indicate al punto 3.2, lettera b), punto i) dell'allegato alla d.G.r. 272/2016")
                    Case Else
                        par.AddText("indicate al paragrafo 1.4.1, comma 3, lettera a) dell’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005.")
                End Select
            ' The references in this case end with a comma rather than a full stop, because the
            ' shared clause appended after End Select completes the sentence.
            Case 2
                par = sec.AddParagraph("Un edificio esistente è sottoposto a riqualificazione energetica quando i lavori, in qualunque modo denominati, a titolo indicativo e non esaustivo: manutenzione ordinaria o straordinaria, ristrutturazione e risanamento conservativo, ricadono nelle tipologie ")
                Select Case clima.Regione
                    Case "LOMBARDIA"
                        par.AddText("definite nell’Allegato A del decreto attuativo della DGR 3868 del 17.7.2015,")
                    Case "VAL D'AOSTA"
                        par.AddText("indicate al punto 3.2, lettera c) dell’allegato alla d.G.r. 272/2016,")
                    Case Else
                        par.AddText("indicate al paragrafo 1.4.2 dell’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005,")
                End Select

                ' This clause is appended for every region, after the region-specific reference.
                par.AddText(" ed insistono su elementi edilizi facenti parte dell'involucro edilizio che racchiude il volume condizionato e/o impianti aventi proprio consumo energetico.")
            ' Case 3 has no region-specific reference. Every region gets this one sentence.
            Case 3
                par = sec.AddParagraph("Un edificio esistente è sottoposto a riqualificazione energetica degli impianti tecnici quando i lavori in qualunque modo denominati, a titolo indicativo e non esaustivo: manutenzione ordinaria o straordinaria, ristrutturazione e risanamento conservativo, insistono su impianti aventi proprio consumo energetico.")
        End Select
        ' When nrAll is outside 1..3, size 9 overrides the size 13 formatting of the last
        ' paragraph added.
        par.Format.Font.Size = 9
        ' This empty paragraph separates the size 9 description from the bold italic closing note.
        sec.AddParagraph()


        ' Every later AddText extends this one paragraph. The size, bold and italic settings below
        ' apply to the paragraph format, so they cover all of its text, whichever region branch
        ' added it.
        par = sec.AddParagraph("Il seguente schema di relazione tecnica contiene le informazioni minime necessarie per accertare l’osservanza delle norme vigenti da parte degli organismi pubblici competenti.")
        ' Aosta Valley gets only the first sentence. The other regions also get the sentence
        ' naming the decree the scheme applies to.
        If clima.Regione <> "VAL D'AOSTA" Then
            ' For Lombardy the paragraph becomes "...integrale del decreto attuativo della DGR
            ' 3868 del 17.7.2015". Any other region except Aosta Valley ends with "...decreto
            ' legislativo 192/2005.".
            par.AddText(" Lo schema di relazione tecnica si riferisce all'applicazione integrale del decreto ")
            If clima.Regione = "LOMBARDIA" Then
                par.AddText("attuativo della DGR 3868 del 17.7.2015")
            Else
                par.AddText("legislativo 192/2005.")
            End If
        End If
        par.Format.Font.Size = 11
        par.Format.Font.Bold = True
        par.Format.Font.Italic = True
        sec.AddParagraph()

    End Sub

End Class
